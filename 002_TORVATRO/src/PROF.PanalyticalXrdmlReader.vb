' Loads a PANalytical XRDML measurement into this PROF object. The whole file is parsed into an
' XML DOM. The sample, wavelength, incident-beam and diffracted-beam elements fill class-level
' header fields, and then each scan element becomes a new Scan that is appended to les_scans. Each
' scan copies its instrument values from those class fields after its own data are read, so the
' header sections must be processed first. At the end, the header of the scan at index 0 of
' les_scans is copied back into the class fields. Retour is False when the user declines a 2D file
' or a scan is incomplete, and True only when every scan has been added.
Imports System.IO
Imports System.Xml


Partial Public Class PROF

    ' -------------------------------------------------------------------------
    '''<summary>
    ''' lecture d'un fichier Panalytical .xrdml
    '''</summary>
    Public Sub read_Panalitycal_XRDML(ByVal Nom_Fichier As String, ByRef Retour As Boolean)

        ' The DOM holds the complete file in memory, and every later section searches it by tag
        ' name anywhere in the tree, not by path.
        Dim xrdmlDOC As New Xml.XmlDocument
        Dim anode, b_node, c_node As Xml.XmlNode
        Dim anodes As Xml.XmlNodeList
        Dim attribute As XmlAttributeCollection
        Dim item As XmlAttribute

        Dim i As Integer
        ' l and m hold the Omega start and end. They are declared outside the scan loop, so a scan
        ' without them keeps the values from an earlier scan.
        Dim l, m As Single
        Dim tt As String
        Dim result As DialogResult
        ' tab_ch is replaced by each Split result, so its initial 1001 entries place no limit on
        ' how many points a scan can hold.
        Dim tab_ch(1000) As String

        Avec_Strain = 0
        'ouverture du fichier en lecture seule
        Dim flux As New System.IO.FileStream(Nom_Fichier, IO.FileMode.Open, IO.FileAccess.Read)

        ' The stream is closed in Finally, so the file handle is released even when Load throws on
        ' malformed XML. The exception still reaches the caller because there is no Catch.
        Try
            xrdmlDOC.Load(flux)
        Finally
            flux.Close()
        End Try

        'définitions attribute ou name

        'doc / function / X2teta / P_S_D / P / S_D/ sample / id ou name (obligatoire) / preparedBy

        anodes = xrdmlDOC.GetElementsByTagName("sample")
        ' Every sample element is visited, so if there are several, the later ones overwrite what
        ' the earlier ones wrote.
        For i = 0 To anodes.Count - 1
            For Each anode In anodes(i).ChildNodes
                Select Case anode.Name
                    Case "id"
                        ' An empty id falls back to "1111". At most 90 characters are copied, one
                        ' per element of Commentaires, and elements beyond the copied length keep
                        ' their previous content.
                        If anode.InnerText <> "" Then tt = anode.InnerText.Trim Else tt = "1111"
                        For j = 0 To Math.Min(tt.Length - 1, 89)
                            Commentaires(j) = Mid(tt, j + 1, 1)
                        Next
                    Case "name"
                        If anode.InnerText <> "" Then
                            tt = anode.InnerText.Trim
                            ' Echantillon takes up to 240 characters. An empty name writes
                            ' "Sample" into the first six elements only.
                            For j = 0 To Math.Min(tt.Length - 1, 239)
                                Echantillon(j) = Mid(tt, j + 1, 1)
                            Next
                        Else
                            Echantillon(0) = "S"
                            Echantillon(1) = "a"
                            Echantillon(2) = "m"
                            Echantillon(3) = "p"
                            Echantillon(4) = "l"
                            Echantillon(5) = "e"
                        End If
                    Case "preparedBy"
                        If anode.InnerText <> "" Then User = anode.InnerText.Trim Else User = "User: Nobody"
                End Select
            Next
        Next

        'calcul de la longueur d'onde utilisée
        'doc / function / X2teta / P_S_D / P / X_ra / Wave_lengh

        anodes = xrdmlDOC.GetElementsByTagName("usedWavelength") 'recherche toutes les balises demandées
        ' After each usedWavelength element, the mean wavelength is the Kα1/Kα2 average weighted
        ' by the intensity ratio. For example, Kα1 1.54056, Kα2 1.54439 and a ratio of 0.5 give
        ' (1.54056 + 0.772195) / 1.5 ≈ 1.54184.
        For i = 0 To anodes.Count - 1
            For Each anode In anodes(i).ChildNodes
                Select Case anode.Name
                    ' CDbl throws on a missing or non-numeric value, which aborts the whole read.
                    Case "kAlpha1" : Long_Onde_Ka1 = CDbl(anode.InnerText)
                    Case "kAlpha2" : Long_Onde_Ka2 = CDbl(anode.InnerText)
                    Case "kBeta" : Long_Onde_Kb = CDbl(anode.InnerText)
                    ' Reading the Kα2/Kα1 ratio also resets the Kβ ratio to 0.3. That value stays
                    ' unless a ratioKBetaKAlpha1 element comes after it.
                    Case "ratioKAlpha2KAlpha1" : Ratio_Long_Onde = CDbl(anode.InnerText) : Ratio_Long_Onde_Beta = 0.3
                    Case "ratioKBetaKAlpha1" : Ratio_Long_Onde_Beta = CDbl(anode.InnerText)
                End Select
            Next
            '1.54056 et 1.54439 => Moy= 1.54178
            Long_Onde_Moy = (Long_Onde_Ka1 + Long_Onde_Ka2 * Ratio_Long_Onde) / (1.0 + Ratio_Long_Onde)
        Next

        'lecture diffractomètre:
        'doc / function / X2teta / P_S_D/ P / S_D / incidentBeamPath / radius   => rayon du Gonio (only one)
        'doc / function / X2teta / P_S_D/ P / S_D / incidentBeamPath / Xraytube / tension  et current
        'doc / function / X2teta / P_S_D/ P / S_D / incidentBeamPath / Xraytube / Xray_spectrum / anodeMaterial

        anodes = xrdmlDOC.GetElementsByTagName("incidentBeamPath") 'recherche toutes les balises demandées
        For i = 0 To anodes.Count - 1
            For Each anode In anodes(i).ChildNodes
                Select Case anode.Name
                    ' Rayon_gonio set here is replaced by a radius found later under
                    ' diffractedBeamPath.
                    Case "radius" : Rayon_gonio = CSng(anode.InnerText)
                    Case "xRayTube"
                        For Each b_node In anode
                            Select Case b_node.Name
                                ' CInt rounds half values to the nearest even integer, so "40.5"
                                ' becomes 40.
                                Case "tension" : kV = CInt(b_node.InnerText)
                                Case "current" : mA = CInt(b_node.InnerText)
                                Case "anodeMaterial"
                                    tt = b_node.InnerText
                                    ' Only the first four characters of the anode material go into
                                    ' tube. A shorter name leaves the remaining elements as they
                                    ' were.
                                    For j = 0 To Math.Min(Len(tt) - 1, 3)
                                        tube(j) = Mid(tt, j + 1, 1)
                                    Next
                            End Select
                        Next
                    Case "sollerSlit"
                End Select
            Next
        Next

        'lire les données de diffractomètre qui sont sous  doc / function / X2teta / P_S_D / P / S_D / diffractedBeamPath /
        anodes = xrdmlDOC.GetElementsByTagName("diffractedBeamPath") 'recherche toutes les balises demandées
        For i = 0 To anodes.Count - 1
            For Each anode In anodes(i).ChildNodes
                        'radius
                        'antiScatterSlit
                        '    height
                        'rieSlit
                        'monochromator
                        'receivingSlit
                        '    height
                        'detector
                        '    validation
                        '    phd
                        '        lowerLevel
                        '        upperLevel
                        '    mode
                        '    activeChannelsEquatorial
                        '    activeChannelsAxial
                        '    pitchEquatorial
                        '    pitchAxial
                Select Case anode.Name
                    ' This writes the same field as the incident-path radius, so when both are
                    ' present this value wins.
                    Case "radius" : Rayon_gonio = CSng(anode.InnerText)
                    Case "antiScatterSlit"
                        For Each b_node In anode
                            Select Case b_node.Name
                                ' The anti-scatter slit height, rounded by CInt, is stored as both
                                ' the collimator height and its width.
                                Case "height" : hautColl = CInt(b_node.InnerText) : largColl = CInt(b_node.InnerText)
                            End Select
                        Next
                    Case "monochromator"
                        'monochromator / validation / radius / psi / twoThetaOffset
                    Case "receivingSlit"
                    Case "detector"
                        For Each b_node In anode
                            Select Case b_node.Name
                                Case "phd"
                                    For Each c_node In b_node
                                        Select Case c_node.Name
                                            Case "lowerLevel" '251.40
                                            Case "upperLevel" '828.53
                                        End Select
                                    Next
                                Case "mode"
                                    ' Scanning_mode keeps the detector mode text, and the check
                                    ' below looks for "area" inside it.
                                    Scanning_mode = b_node.InnerText
                                Case "activeChannelsEquatorial"
                                    ' On et dans le cas d'une mesure 2D alors Le_detetcteur_2D n'a pas encore été crée
                                    Le_detecteur_2D.NbpixX_CCD = CInt(b_node.InnerText)
                                Case "activeChannelsAxial"
                                    Le_detecteur_2D.NbpixY_CCD = CInt(b_node.InnerText)
                                Case "pitchEquatorial"
                                    Le_detecteur_2D.pixel_size_X_mm = CSng(b_node.InnerText)
                                Case "pitchAxial"
                                    Le_detecteur_2D.pixel_size_Y_mm = CSng(b_node.InnerText)
                                Case "readOutPeriod"
                            End Select
                        Next
                End Select
                ' The check runs after every child of diffractedBeamPath, so it acts once mode has
                ' been read. Yes carries on treating the data as ordinary 2Theta scans. No or
                ' Cancel returns with Retour False before any scan is created.
                If InStr(Scanning_mode, "area") > 0 Then
                    result = (New MessageBox("This file contains 2D Xray diffraction data. You wish to continue opening the file as a set of 2Theta scans?", True, True, "info")).ShowDialog()
                    Select Case result
                        Case DialogResult.Yes
                        Case DialogResult.No : Retour = False : Exit Sub
                        Case DialogResult.Cancel : Retour = False : Exit Sub
                    End Select
                End If
            Next
        Next

        'définitions attribute ou name

        'doc / dataAcquisition / scan / dataPoints / commonCountingTime
        '                                        / positions / 2theta / startPosition
        '                                                               / endPosition
        '                                        / intensities
        'doc / dataAcquisition / scan / dataPoints / spinner



        anodes = xrdmlDOC.GetElementsByTagName("scan") 'recherche toutes les balises demandées
        ' Nb_Scans counts every scan element, including ones that may later prove incomplete. khi
        ' and phi get one slot per scan, indexed by its position in the file.
        Nb_Scans = anodes.Count
        NB_Zones = 1

        ReDim khi(Nb_Scans - 1)
        ReDim phi(Nb_Scans - 1)
        For i = 0 To anodes.Count - 1

            ' A new Scan is created on each pass, so each scan element fills its own object.
            Dim myScan As Scan
            myScan = New Scan
            For Each anode In anodes(i).ChildNodes
                attribute = anode.Attributes
                For Each item In attribute
                    ' A status attribute other than "Completed" on any child of the scan stops the
                    ' whole read. Scans already added stay in les_scans, but Retour is False and
                    ' the final header copy is skipped.
                    If item.Name = "status" AndAlso item.Value <> "Completed" Then
                        ' The dialog only informs: whatever button is pressed, the method exits.
                        result = (New MessageBox("Incomplete measurement, the file could not be read to the end.", False, False, "echec")).ShowDialog()
                        Select Case result
                            Case DialogResult.Yes
                            Case DialogResult.No
                        End Select
                        Retour = False
                        Exit Sub
                    End If
                Next
                Select Case anode.Name '
                    Case "dataPoints"
                        For Each b_node In anode
                            Select Case b_node.Name
                                Case "positions"
                                    attribute = b_node.Attributes
                                    For Each item In attribute
                                        ' The branch is chosen by the value of any attribute on
                                        ' positions, so each axis name lands in its own case, and
                                        ' an unknown axis is ignored.
                                        Select Case item.Value
                                            Case "2Theta"
                                                'jusqu'à présent dans mon traitement de fichiers X2Theta, 2Theta est
                                                'toujours = à Theta fois 2 compté à partir de la position du
                                                'capteur quand il est à zéro.

                                                For Each c_node In b_node
                                                    Select Case c_node.Name
                                                        Case "startPosition"
                                                            ' With only start and end given, these values wait
                                                            ' until intensities or counts builds an evenly
                                                            ' spaced grid from them, so positions must come
                                                            ' before the intensity data.
                                                            myScan.Deux_theta_Ini = CSng(c_node.InnerText)
                                                        Case "endPosition"
                                                            myScan.Deux_theta_Fin = CSng(c_node.InnerText)
                                                        Case "listPositions"
                                                            tt = c_node.InnerText
                                                            ' The text is split on single spaces. Two spaces in
                                                            ' a row produce an empty entry, which CSng cannot
                                                            ' convert, so the read throws.
                                                            tab_ch = tt.Split(" "c) 'séparateur = espace
                                                            myScan.Nb_Donnees_lu = tab_ch.Length
                                                            ReDim myScan.Deux_theta(myScan.Nb_Donnees_lu - 1)
                                                            myScan.Pas_Regulier = False
                                                            For j = 0 To myScan.Nb_Donnees_lu - 1
                                                                myScan.Deux_theta(j) = CSng(tab_ch(j))
                                                            Next
                                                            myScan.Deux_theta_Ini = myScan.Deux_theta(0)
                                                            myScan.Deux_theta_Fin = myScan.Deux_theta(myScan.Nb_Donnees_lu - 1)
                                                            ' For a listed axis the step is the span divided by
                                                            ' the count; for example, 10, 10.5 and 11 give 1 / 3
                                                            ' ≈ 0.333. A positive value here tells the
                                                            ' intensities branch to keep the listed positions.
                                                            myScan.Pas2theta = (myScan.Deux_theta_Fin - myScan.Deux_theta_Ini) / tab_ch.Length
                                                    End Select
                                                Next
                                            Case "Omega"
                                                For Each c_node In b_node
                                                    Select Case c_node.Name
                                                        Case "startPosition" : l = CSng(c_node.InnerText)
                                                        Case "endPosition" : m = CSng(c_node.InnerText)
                                                        Case "listPositions"
                                                    End Select
                                                Next
                                                ' A scan counts as coupled when Omega is half of
                                                ' 2Theta at both ends, within 1 degree. For example,
                                                ' 2Theta 20–80 with Omega 10–40 gives differences of
                                                ' 0 and 0, so type_scan becomes 1. A fixed Omega of
                                                ' 15–15 fails the test. The 2Theta positions must
                                                ' already have been read for this comparison to mean
                                                ' anything.
                                                If Math.Abs(2 * l - myScan.Deux_theta_Ini) < 1 And Math.Abs(2 * m - myScan.Deux_theta_Fin) < 1 Then
                                                    myScan.Theta_Lu = 0.0
                                                    myScan.Theta_Lu_R4 = 0.0
                                                    myScan.type_scan = 1
                                                Else
                                                    'c'est un diffractogramme à Omega fixe
                                                End If
                                            Case "Phi"
                                                ' The InnerText of the whole positions element is
                                                ' parsed, which works when it holds one value, such
                                                ' as a single common position.
                                                myScan.Phi = CSng(b_node.InnerText)
                                            Case "Psi", "Chi" 'mais attention si chi = 0 ou 90° ça casse tous les programmes de dépouillement!!!
                                                myScan.Khi = CSng(b_node.InnerText)
                                            Case "Gamma"
                                                ' The Gamma position is stored in the scan's
                                                ' hautColl.
                                                myScan.hautColl = CSng(b_node.InnerText)
                                        End Select
                                    Next
                                Case "commonCountingTime" : myScan.Temps_PPas = CSng(b_node.InnerText)
                                Case "intensities"
                                    tt = b_node.InnerText
                                    tab_ch = tt.Split(" "c)
                                    myScan.Nb_Donnees_lu = tab_ch.Length
                                    ' Deux_theta is allocated here only when no listPositions came
                                    ' first.
                                    If myScan.Deux_theta Is Nothing Then ReDim myScan.Deux_theta(myScan.Nb_Donnees_lu - 1)
                                    ' Listed positions are kept only when they were irregular and
                                    ' rising (Pas2theta > 0). Otherwise a regular grid built from
                                    ' start and end replaces them, so a descending list is also
                                    ' regenerated.
                                    If Not (myScan.Pas_Regulier = False And myScan.Pas2theta > 0) Then
                                        myScan.Pas_Regulier = True
                                        ' The span is divided by the count less one. For example,
                                        ' start 20, end 80 and 601 intensities give a step of 0.1,
                                        ' so the last point sits at 80.
                                        myScan.Pas2theta = (myScan.Deux_theta_Fin - myScan.Deux_theta_Ini) / (tab_ch.Length - 1)
                                        ReDim myScan.Deux_theta(myScan.Nb_Donnees_lu - 1)
                                        For n = 0 To myScan.Nb_Donnees_lu - 1
                                            myScan.Deux_theta(n) = myScan.Deux_theta_Ini + n * myScan.Pas2theta
                                        Next
                                    End If
                                    ' The number of intensities now sets Nb_Donnees_lu, replacing
                                    ' any count taken from listPositions.
                                    ReDim myScan.X_intensTOUT(myScan.Nb_Donnees_lu - 1)
                                    For n = 0 To myScan.Nb_Donnees_lu - 1
                                        myScan.X_intensTOUT(n) = CSng(tab_ch(n))
                                    Next
                                ' counts is read like intensities, but it always rebuilds a
                                ' regular grid from start and end, discarding any listed
                                ' positions.
                                Case "counts"
                                    tt = b_node.InnerText
                                    tab_ch = tt.Split(" "c)
                                    myScan.Nb_Donnees_lu = tab_ch.Length
                                    ReDim myScan.Deux_theta(myScan.Nb_Donnees_lu - 1)
                                    ReDim myScan.X_intensTOUT(myScan.Nb_Donnees_lu - 1)
                                    myScan.Pas_Regulier = True
                                    myScan.Pas2theta = (myScan.Deux_theta_Fin - myScan.Deux_theta_Ini) / (tab_ch.Length - 1)
                                    For n = 0 To myScan.Nb_Donnees_lu - 1
                                        myScan.X_intensTOUT(n) = CSng(tab_ch(n))
                                        myScan.Deux_theta(n) = myScan.Deux_theta_Ini + n * myScan.Pas2theta
                                    Next

                            End Select
                        Next
                End Select

            Next

            ' The header strings written into the scan are fixed labels, not text from the file.
            With myScan
                .Code_Calibration = 0
                .Num_Manip = 1001
                .Commentaires(0) = "I"
                .Commentaires(1) = "m"
                .Commentaires(2) = "p"
                .Commentaires(3) = "o"
                .Commentaires(4) = "r"
                .Commentaires(5) = "t"
                .Datte(0) = "D"
                .Datte(1) = "a"
                .Datte(2) = "t"
                .Datte(3) = "e"
                .Heure(0) = "H"
                .Heure(1) = "o"
                .Heure(2) = "u"
                .Heure(3) = "r"
                .Echantillon(0) = "S"
                .Echantillon(1) = "a"
                .Echantillon(2) = "m"
                .Echantillon(3) = "p"
                .Echantillon(4) = "l"
                .Echantillon(5) = "e"
                ' Instrument values come from the class fields filled by the earlier sections, so
                ' every scan from this file gets the same tube, wavelengths, slit width and tube
                ' settings.
                .largColl = largColl : .kV = kV : .mA = mA : .Long_Onde_Moy = Long_Onde_Moy
                .Long_Onde_Ka1 = Long_Onde_Ka1 : .Long_Onde_Ka2 = Long_Onde_Ka2 : .Long_Onde_Kb = Long_Onde_Kb
                For j = 0 To 3
                    .tube(j) = tube(j)
                Next
                For j = 0 To 3
                    .Unite_Long_Onde(j) = Unite_Long_Onde(j)
                Next
                .Ratio_Long_Onde = Ratio_Long_Onde
                ' khi(i) records this scan's tilt at the scan's own index.
                khi(i) = .Khi
                .Nom_Fichier_Calibration(0) = " "
                ' The background and calculated-profile arrays get one slot per data point read.
                ReDim .BkGd_intens(.Nb_Donnees_lu - 1) : ReDim .BkGd_2theta(.Nb_Donnees_lu - 1) : ReDim .I_Calcul(.Nb_Donnees_lu - 1) : ReDim .DeuxTheta_Calcul(.Nb_Donnees_lu - 1)
                ReDim .BkGd_intens(.Nb_Donnees_lu - 1) : ReDim .BkGd_2theta(.Nb_Donnees_lu - 1)
                .type_gonio = 301 : .type_optics = 1 : .type_detector = 301
                .Zone_Index = 1
                ' These are the starting settings for the peak fitter, the same for every imported
                ' scan.
                .Fit_Nb_Calls = 5000 : .Fit_Loops = 5 : .Fit_Big_Loops = 5 : .Fit_precision = 0.00001
                ' Every phase slot and every peak slot gets the same start values. The fit window
                ' runs from the third point to the third-from-last point, so a scan needs at least
                ' three points or this indexing throws.
                For j = 0 To .Code_Phase.Length - 1
                    .Code_Phase(j) = 7 : .fit_delta_param_a(j) = 0.5 : .fit_delta_param_b(j) = 0.5 : .fit_delta_param_c(j) = 0.5 : .fit_delta_param_alpha(j) = 0.5 : .fit_delta_param_beta(j) = 0.5 : .fit_delta_param_gamma(j) = 0.5 : .fit_delta_fact_form(j) = 0.002 : .Fit_nb_planParPhase(j) = 1
                    For k = 0 To .Fit_peak_deb.GetLength(1) - 1
                        .Fit_peak_deb(j, k) = .Deux_theta(2) : .Fit_peak_fin(j, k) = .Deux_theta(.Nb_Donnees_lu - 3)
                        .Fit_hkl(j, k, 0) = 2 : .Fit_hkl(j, k, 1) = 1 : .Fit_hkl(j, k, 3) = 1 : .Fit_FWHM(j, k) = 2 : .Fit_intens(j, k) = 100 : .fit_delta_FWHM(j, k) = 50 : .fit_delta_intens(j, k) = 50
                    Next
                Next
                ' The scan is then limited to one phase, and slot 0 restates the same defaults.
                .Fit_nb_phase = 1 : .Code_Phase(0) = 7 : .fit_delta_param_a(0) = 0.5 : .fit_delta_param_b(0) = 0.5 : .fit_delta_param_c(0) = 0.5 : .fit_delta_param_alpha(0) = 0.5 : .fit_delta_param_beta(0) = 0.5 : .fit_delta_param_gamma(0) = 0.5 : .fit_delta_fact_form(0) = 0.002 : .Fit_nb_planParPhase(0) = 1
                .Fit_peak_deb(0, 0) = .Deux_theta(2) : .Fit_peak_fin(0, 0) = .Deux_theta(.Nb_Donnees_lu - 3)
                .Fit_hkl(0, 0, 0) = 2 : .Fit_hkl(0, 0, 1) = 1 : .Fit_hkl(0, 0, 3) = 1 : .fit_delta_FWHM(0, 0) = 50 : .fit_delta_intens(0, 0) = 50
                ' The region of interest starts as the whole scan, and its index bounds count from
                ' 1 up to Nb_Donnees_lu.
                .ROI_deb = .Deux_theta(0) : .ROI_fin = .Deux_theta(.Nb_Donnees_lu - 1)
                .ROI_Indice_debut = 1 : .ROI_Indice_fin = .Nb_Donnees_lu
                .Deux_theta_Offset = 0.0
            End With

            ' les_scans is only appended to here, so these scans follow any already in the list.
            les_scans.Add(myScan)

        Next  'le fichier XRDML peut posséder plusieurs balises scan dans lequel chaque fois peut être présent un phi ou psi ou Khi ....
        flux.Close()
        flux.Dispose()

        '===============================================================================================
        'on fait des choix sur certaines des données enregistrées dans les différents scans (généralement
        'ce sont les mêmes que celles de la première mesure)

        '=====================================================================================================

        ReDim La_Somme.X_intensTOUT(Nb_Donnees_lu - 1)
        ' La_Somme is sized from the class-level Nb_Donnees_lu, not from the count of any scan
        ' read above.
        ReDim La_Somme.Deux_theta(Nb_Donnees_lu - 1)
        ' The object-level header is taken from les_scans(0). Commentaires and Echantillon are
        ' overwritten with that scan's arrays, whose first elements hold the "Import" and "Sample"
        ' labels, replacing the id and name read from the sample element.
        With les_scans(0)
            Num_Manip = .Num_Manip
            For i = 0 To 89
                Commentaires(i) = .Commentaires(i)
            Next
            For i = 0 To 9
                Datte(i) = .Datte(i)
            Next
            For i = 0 To 9
                Heure(i) = .Heure(i)
            Next
            For i = 0 To 239
                Echantillon(i) = .Echantillon(i)
            Next
            Theta_Lu_R4 = .Theta_Lu_R4
            Theta_Lu = .Theta_Lu
            ' Settings such as type_scan and hautColl come from the first scan only, even though
            ' each scan may have stored its own Gamma or Omega result.
            largColl = .largColl : hautColl = .hautColl : kV = .kV : mA = .mA : type_scan = .type_scan : type_gonio = .type_gonio : type_optics = .type_optics : type_detector = .type_detector
        End With

        ' This line is reached only when neither the 2D prompt nor an incomplete status ended the
        ' read early.
        Retour = True
    End Sub


End Class
