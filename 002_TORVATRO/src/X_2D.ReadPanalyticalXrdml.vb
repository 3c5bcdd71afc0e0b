' Reads a PANalytical XRDML measurement file, which is XML, into an array of Scan records (one per
' "scan" element) and then copies the header values of the first scan into the class's own fields.
' The whole file is loaded into an XmlDocument first, then queried tag by tag: sample and comment
' text, measurement status, tube wavelengths, beam-path optics, and finally each scan's positions
' and intensities. Tube voltage, current and wavelengths are gathered in a local Xray_Tube value
' and copied into every scan, so the tube tags must be parsed before the scan loop. The ByRef
' Retour flag reports the outcome: it is set to False with an early return when a status is not
' "Completed" or when the user declines a non-area detector, and it is set to True only at the
' very end.
Imports System.IO
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.StartPanel
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Window
Imports System.Xml
Imports NationalInstruments.DAQmx
Imports System.IO.BinaryReader
Imports TORVATRO.X_2D_Pana_T_DPL
Imports TORVATRO.Form1
Imports Accord.Math
Imports System.Linq
Imports TORVATRO.X_2D_Pana_UXD
Imports System.Windows.Interop
Imports TORVATRO.X_2D_Pana_XRDML

Partial Public Class X_2D
#Region "File"
#Region "READ"
    ''' <summary>
    ''' Nom_Fichier is the path that is opened. Retour is written only on the early-return paths and
    ''' on the final line, so callers should test it rather than assume the record array is
    ''' complete. The code reads the first xrdMeasurement element directly, so the file needs at
    ''' least one.
    ''' </summary>
    Public Sub read_Panalitycal_XRDML(Nom_Fichier As String, Nom_Sans_Ext As String, ByRef Retour As Boolean)

        ''''''' RESULTS PANalytical Structure: one measurement, several sample included on the xml file

        Dim i As Integer
        Dim aux_pos_ini As Single
        Dim aux_pos_fin As Single
        Dim kV As Integer
        Dim mA As Integer
        Dim lambda_a_1 As Double
        Dim lambda_a_2 As Double
        Dim lambda_b As Double
        Dim ratio_lambda As Double
        Dim Xray_Tube As X_2D_Pana_XRDML.Xray_Tube
        Dim largColl As Single
        Dim hautColl As Single
        Dim nom_Manip As Integer
        Dim THETA_Lu_R4 As Single
        Dim THETA_Lu As Single
        Dim xmlDoc As XmlDocument = New XmlDocument()
        Dim xnList As XmlNodeList
        Dim xn As XmlNode
        Dim xn1 As XmlNode
        Dim xn2 As XmlNode
        Dim xnlAttrs As XmlAttributeCollection
        Dim xnAttr As XmlAttribute
        Dim chaine As String
        ' Each Split call below replaces this array with a new one, so its initial size of 1001
        ' does not limit how many points a scan can hold.
        Dim data() As String = New String(1000) {}
        ' This is the fallback mean wavelength, used for a scan only when the value derived from
        ' the usedWavelength tag is still zero.
        Dim lambda As Double = 1.540598
        ' A VB upper bound of 3 gives four elements, which matches the 0-to-3 copy loops into each
        ' scan's tube and Unite_Long_Onde fields.
        Dim Unite_long_onde() As Char = New Char(3) {}
        Dim tube() As Char = New Char(3) {}
        Dim used_Wavelength As String = ""
        ' These sizes (90, 10, 10 and 240 characters) match the bounds of the copy loops from the
        ' first scan at the end of the method.
        Dim Commentaires() As Char = New Char(89) {}
        Dim Datte() As Char = New Char(9) {}
        Dim Heure() As Char = New Char(9) {}
        Dim Echantillon() As Char = New Char(239) {}


        ' FileMode.Open throws if the file does not exist. The Finally block releases the stream
        ' even when Load throws on malformed XML.
        Dim Fichier_xrdml As FileStream = New FileStream(Nom_Fichier, FileMode.Open, FileAccess.Read)

        ' Data file read first, mainly for header and needed for binary file
        Try
            xmlDoc.Load(Fichier_xrdml)
        Finally
            Fichier_xrdml.Close()
        End Try


        ' header elements on sample are needed
        xnList = xmlDoc.GetElementsByTagName("comment")
        ' the elements for one sample 
        Dim texte_comment As String
        ' Only the first comment element is walked, because i still holds its default of zero at
        ' this point. Each entry's trimmed text is followed by a carriage return. For example,
        ' entries "a" and "b" give "a" CR "b" CR.
        texte_comment = ""

        'note xslt/xsl processing for more complex xml files

        For Each xn In xnList(i).ChildNodes
            Select Case xn.Name
                Case "entry"
                    chaine = xn.InnerText.Trim
                    texte_comment = texte_comment + chaine + Chr(13)
            End Select
        Next

        'Potentially several sample elements in one xml file
        xnList = xmlDoc.GetElementsByTagName("sample")


        ' Every sample element is visited, so when there are several, later samples overwrite the
        ' buffers written by earlier ones.
        For i = 0 To xnList.Count - 1


            For Each xn In xnList(i).ChildNodes
                xnlAttrs = xn.Attributes
                For Each xnAttr In xnlAttrs
                    Select Case xnAttr.Name
                        Case "Standard"

                        Case "To be analyzed"

                    End Select
                Next
                Select Case xn.Name
                    Case "id"
                        If xn.InnerText <> "" Then
                            chaine = xn.InnerText.Trim
                        Else
                            ' An empty id falls back to the fixed text 1111, which is then copied
                            ' like any other id.
                            chaine = "1111"
                        End If
                        ' Mid is 1-based, hence ii + 1. Math.Min caps the index at 89, so an id
                        ' longer than 90 characters is truncated. For example, "AB" fills slots 0
                        ' and 1 and leaves the other slots as they were.
                        For ii As Integer = 0 To Math.Min(chaine.Length - 1, 89)
                            Commentaires(ii) = CChar(Mid(chaine, ii + 1, 1))
                        Next
                    Case "name"
                        If xn.InnerText <> "" Then
                            chaine = xn.InnerText.Trim
                            For ii As Integer = 0 To Math.Min(chaine.Length - 1, 239)
                                Echantillon(ii) = CChar(Mid(chaine, ii + 1, 1))
                            Next
                        Else
                            ' An empty name writes the six letters of "Sample" into slots 0 to 5.
                            ' The remaining slots are left as they were.
                            Echantillon(0) = "S"
                            Echantillon(1) = "a"
                            Echantillon(2) = "m"
                            Echantillon(3) = "p"
                            Echantillon(4) = "l"
                            Echantillon(5) = "e"
                        End If
                    Case "preparedBy"
                        If xn.InnerText <> "" Then
                            Dim preparedBy As String = xn.InnerText.Trim
                        End If
                End Select
            Next

        Next

        ' sample and specimen port OK

        '' xrdMeasurement : there may be several measurements on one XML file : to be taken into account
        xnList = xmlDoc.GetElementsByTagName("xrdMeasurement")
        ' Extra measurements only trigger a warning. Reading continues, and only the first
        ' element's attributes are checked below.
        If xnList.Count > 1 Then MsgBox("This version is limited to one 'xrdMeasurement' tag")

        'only one xMeasurement : several scans in the data
        xnlAttrs = xnList(0).Attributes
        For Each xnAttr In xnlAttrs
            Select Case xnAttr.Name
                Case "status"
                    If xnAttr.Value <> "Completed" Then
                        Dim objectForm5 As New MessageBox("Incomplete measurement, the file could not be read to the end.", False, False, "echec")
                        Dim result5 = objectForm5.ShowDialog()
                        Select Case result5
                            Case DialogResult.Yes

                            Case DialogResult.No

                        End Select

                        ' The method stops here before any scan is built, so the class fields keep
                        ' whatever values they held before the call.
                        Retour = False
                        Return
                    End If
                Case "measurementType" 'Scan
                    If xnAttr.Value <> "Scan" Then

                    End If
                Case "sampleMode" 'Reflection
                    If xnAttr.Value <> "Reflection" Then

                    End If
            End Select
        Next

        'x_ray source: parameters of the tube
        xnList = xmlDoc.GetElementsByTagName("usedWavelength")
        ' This is only a warning. The loop below still processes every usedWavelength element, and
        ' later ones overwrite the tube values set by earlier ones.
        If xnList.Count > 1 Then MsgBox("This version is limited to one 'usedWavelength' tag")

        For i = 0 To xnList.Count - 1

            xnlAttrs = xnList(i).Attributes
            For Each xnAttr In xnlAttrs
                Select Case xnAttr.Name
                    Case "intended" 'K-Alpha 1  K-Alpha 2 K-Beta
                        '?? last, i.e. K-alpha 2 overwrites K-alpha 1
                        Xray_Tube.used_Wavelength = xnAttr.Value
                End Select
            Next
            For Each xn In xnList(i).ChildNodes
                Select Case xn.Name
                    Case "kAlpha1"  '1.5405600
                        ' These string-to-number conversions use Val, which always reads a dot as
                        ' the decimal separator.
                        Xray_Tube.Long_Onde_Ka1 = Val(xn.InnerText)

                    Case "kAlpha2"  '1.5444300
                        Xray_Tube.Long_Onde_Ka2 = Val(xn.InnerText)

                    Case "kBeta" '1.3925700
                        Xray_Tube.Long_Onde_Kb = Val(xn.InnerText)

                    Case "ratioKAlpha2KAlpha1" '$0.5
                        Xray_Tube.Ratio_Long_Onde = Val(xn.InnerText)

                End Select
            Next
            ''??Last
            Select Case Xray_Tube.used_Wavelength
                ' Plain "K-Alpha", and any other or missing intended value through Case Else,
                ' gives the intensity-weighted mean of the two alpha lines. With the sample values
                ' 1.54056, 1.54443 and ratio 0.5, this is (1.54056 + 0.772215) / 1.5 = 1.54185.
                Case "K-Alpha"  '1.5405600
                    Xray_Tube.Long_Onde_Moy = (Xray_Tube.Long_Onde_Ka1 + Xray_Tube.Long_Onde_Ka2 * Xray_Tube.Ratio_Long_Onde) / (1 + Xray_Tube.Ratio_Long_Onde)

                Case "K-Alpha 1"  '1.5405600
                    ' A single named line takes its own wavelength unchanged, with no weighting.
                    Xray_Tube.Long_Onde_Moy = Xray_Tube.Long_Onde_Ka1

                Case "K-Alpha 2"  '1.5444300
                    Xray_Tube.Long_Onde_Moy = Xray_Tube.Long_Onde_Ka2

                Case "K-Beta" '1.3925700
                    Xray_Tube.Long_Onde_Moy = Xray_Tube.Long_Onde_Kb

                Case Else
                    Xray_Tube.Long_Onde_Moy = (Xray_Tube.Long_Onde_Ka1 + Xray_Tube.Long_Onde_Ka2 * Xray_Tube.Ratio_Long_Onde) / (1 + Xray_Tube.Ratio_Long_Onde)

            End Select


        Next

        ' Unlike the Val calls above, the string assignments in this block and in the scan loop
        ' use VB implicit conversion, which follows the current culture's decimal separator.
        xnList = xmlDoc.GetElementsByTagName("incidentBeamPath")
        If xnList.Count > 1 Then MsgBox("This version is limited to one 'incidentBeamPath' tag")
        For i = 0 To xnList.Count - 1

            For Each xn In xnList(i).ChildNodes
                Select Case xn.Name
                    Case "radius"
                        Dim aux_lecture As Single = xn.InnerText
                    Case "xRayTube"
                        For Each xn1 In xn.ChildNodes
                            Select Case xn1.Name
                                Case "tension"
                                    ' Tension and current land in Xray_GV and Xray_GC. These
                                    ' become each scan's kV and mA in the With block further down.
                                    Xray_Tube.Xray_GV = xn1.InnerText
                                Case "current"
                                    Xray_Tube.Xray_GC = xn1.InnerText
                                Case "anodeMaterial"
                                    ' A new four-slot array is allocated every time anodeMaterial
                                    ' appears. Longer material names are cut to four characters by
                                    ' the Math.Min bound.
                                    Xray_Tube.Anode = New Char(3) {}
                                    chaine = xn1.InnerText
                                    For ii As Integer = 0 To Math.Min(Len(chaine) - 1, 3)
                                        Xray_Tube.Anode(ii) = CChar(Mid(chaine, ii + 1, 1))
                                    Next
                                Case "focus"
                                    xnlAttrs = xn1.Attributes
                                    ' The focus name is taken from the first attribute by
                                    ' position, whatever that attribute is called, so the focus
                                    ' element must carry at least one attribute.
                                    Xray_Tube.Focus_Name = xnlAttrs(0).Value

                                    For Each xn2 In xn1.ChildNodes
                                        Select Case xn2.Name
                                            Case "length"
                                                Xray_Tube.Focus_Hauteur = xn2.InnerText
                                            Case "width"
                                                Xray_Tube.Focus_Largeur = xn2.InnerText
                                            Case "takeOffAngle"
                                                Xray_Tube.Focus_Angle = xn2.InnerText
                                        End Select
                                    Next
                            End Select
                        Next
                    ' Among the incident-path children, only the xRayTube branch stores values.
                    ' The mirror, monochromator and slit elements are matched, but nothing from
                    ' them reaches the scans.
                    Case "xRayMirror" '?? a priori information in other related file: mirrorConfigable and measurement ?
                        For Each xn1 In xn.ChildNodes
                            Select Case xn1.Name
                                Case "crystal"

                                Case "acceptanceAngle"
                                Case "length"
                                Case "hybrid"
                            End Select
                        Next
                    Case "monochromator"
                        For Each xn1 In xn.ChildNodes
                            Select Case xn1.Name
                                Case "crystal"
                                Case "numberOfReflections"
                                Case "hkl"
                                Case "hybrid"
                            End Select
                        Next
                    Case "capillaryOptics"

                    Case "filter"

                    Case "sollerSlit"

                    Case "mask"

                    Case "antiScatterSlit"

                    Case "divergenceSlit"
                    Case "beamAttenuator"

                End Select
            Next

        Next
        '<diffractedBeamPath xmlns="urn:PanalyticalDataFile-1.1">
        xnList = xmlDoc.GetElementsByTagName("diffractedBeamPath")
        ' As with the other header tags, duplicates only trigger a warning, and each
        ' diffractedBeamPath element is walked in turn.
        If xnList.Count > 1 Then MsgBox("This version is limited to one 'diffractedBeamPath' tag")
        For i = 0 To xnList.Count - 1

            For Each xn In xnList(i).ChildNodes
                Select Case xn.Name
                    Case "radius"
                        Dim aux_lecture As Single = xn.InnerText
                    Case "antiScatterSlit" '<antiScatterSlit autoMounted="true">
                        For Each xn1 In xn.ChildNodes
                            Select Case xn1.Name
                                Case "height"
                                    Dim aux_lecture_int As Single = CInt(xn1.InnerText)
                                    ' CInt rounds to the nearest integer, sending halves to the
                                    ' even neighbour: "0.5" becomes 0 and "1.5" becomes 2. The
                                    ' result is kept in largColl and copied into every scan.
                                    largColl = CInt(xn1.InnerText)
                            End Select
                        Next
                    Case "monochromator"

                    Case "receivingSlit"
                    Case "detector"
                        For Each xn1 In xn.ChildNodes
                            Select Case xn1.Name
                                Case "phd" '<phd range="automatic">
                                    For Each xn2 In xn1.ChildNodes
                                        Select Case xn2.Name
                                            Case "lowerLevel"
                                            Case "upperLevel"
                                        End Select
                                    Next
                                Case "mode"
                                    ' InStr returns 0 when the mode text does not contain "area".
                                    ' Answering Yes lets reading continue as a 2D file, while No
                                    ' or Cancel sets Retour to False and leaves.
                                    If InStr(xn1.InnerText, "area") = 0 Then
                                        Dim objectForm5 As New MessageBox("This file does not contain 2D Xray diffraction data. If you wish to opening the file as a set of 2Theta scans, import it via Profile", True, True, "info")
                                        Dim result5 = objectForm5.ShowDialog()
                                        Select Case result5
                                            Case DialogResult.Yes


                                            Case DialogResult.No

                                                Retour = False
                                                Return
                                            Case DialogResult.Cancel
                                                Retour = False
                                                Return
                                        End Select

                                    End If
                                Case "activeChannelsEquatorial"
                                    Dim aux_chan As Integer = xn1.InnerText
                                Case "activeChannelsAxial"
                                    Dim aux_chan As Integer = xn1.InnerText
                                Case "pitchEquatorial"
                                    Dim aux_pitch As Single = xn1.InnerText
                                Case "pitchAxial"
                                    Dim aux_pitch As Single = xn1.InnerText
                                Case "readOutPeriod"

                            End Select
                        Next
                End Select
            Next

        Next
        '<scan status="Completed" usedDataPoints="151" usedAdditionalCountingTime="0" scanAxis="Gonio" measurementDate="2023-06-22T17:08:57Z" unit="deg">


        xnList = xmlDoc.GetElementsByTagName("scan")
        ' can be a sequence of 2Theta or 2D sets
        Dim nb_scan As Integer = xnList.Count
        ' These per-scan tables are sized by the number of scan elements. tab_Chi receives each
        ' scan's Khi at the end of its loop pass.
        Dim tab_Chi(nb_scan - 1) As Single
        Dim tab_Phi(nb_scan - 1) As Single

        Dim manip() As Scan = New Scan(nb_scan - 1) {}
        ' Each scan element gets a fresh Scan record. Its fields are filled from the child nodes
        ' in document order, so later children can depend on values set by earlier ones.
        For j = 0 To xnList.Count - 1
            manip(j) = New Scan
            For Each xn In xnList(j).ChildNodes
                xnlAttrs = xn.Attributes
                ' The status test here reads attributes of each child of the scan element, and any
                ' child whose status is not "Completed" ends the whole read with Retour False.
                For Each xnAttr In xnlAttrs
                    Select Case xnAttr.Name
                        Case "status" 'Completed
                            If xnAttr.Value <> "Completed" Then
                                Dim objectForm5 As New MessageBox("Incomplete measurement, the file could not be read to the end.", False, False, "echec")
                                Dim result5 = objectForm5.ShowDialog()
                                Select Case result5
                                    Case DialogResult.Yes

                                    Case DialogResult.No
                                End Select

                                Retour = False
                                Return
                            End If

                        Case "scanAxis" 'Gonio
                        Case "unit" '
                    End Select
                Next


                Select Case xn.Name
                    Case "dataPoints"

                        For Each xn1 In xn.ChildNodes
                            Select Case xn1.Name
                                Case "positions"
                                    xnlAttrs = xn1.Attributes
                                    For Each xnAttr In xnlAttrs
                                        ' The branch is chosen by attribute value rather than
                                        ' name, so any attribute of positions equal to "2Theta",
                                        ' "Omega" and so on selects that axis.
                                        Select Case xnAttr.Value ' is this node always first ?
                                            Case "2Theta"
                                                For Each xn2 In xn1.ChildNodes
                                                    Select Case xn2.Name
                                                        Case "startPosition"
                                                            manip(j).Deux_theta_Ini = xn2.InnerText
                                                        Case "endPosition"
                                                            manip(j).Deux_theta_Fin = xn2.InnerText
                                                        Case "listPositions"
                                                            chaine = xn2.InnerText
                                                            ' The point count is the number of
                                                            ' single-space-separated tokens in the list. The
                                                            ' explicit angles are stored as given, and
                                                            ' Pas_Regulier is set to False.
                                                            data = chaine.Split(" ")
                                                            manip(j).Nb_Donnees_lu = data.Length
                                                            ReDim manip(j).Deux_theta(0 To manip(j).Nb_Donnees_lu - 1)
                                                            manip(j).Pas_Regulier = False
                                                            For ii As Long = 0 To manip(j).Nb_Donnees_lu - 1
                                                                manip(j).Deux_theta(ii) = data(ii)


                                                            Next

                                                            manip(j).Deux_theta_Ini = manip(j).Deux_theta(0)
                                                            manip(j).Deux_theta_Fin = manip(j).Deux_theta(manip(j).Nb_Donnees_lu - 1)


                                                            manip(j).Pas2theta = (manip(j).Deux_theta_Fin - manip(j).Deux_theta_Ini) / data.Length

                                                    End Select
                                                Next


                                            ' The Omega branch compares its range against the
                                            ' 2Theta range already stored, so the 2Theta positions
                                            ' must come first for the 1D test to see them.
                                            Case "Omega"
                                                For Each xn2 In xn1.ChildNodes
                                                    Select Case xn2.Name
                                                        Case "startPosition"
                                                            aux_pos_ini = xn2.InnerText
                                                        Case "endPosition"
                                                            aux_pos_fin = xn2.InnerText
                                                        Case "listPositions"

                                                    End Select
                                                Next

                                                ' A scan counts as 1D when each Omega end lies
                                                ' within 1 degree of half the matching 2Theta end.
                                                ' For example, 2Theta 10 to 40 with Omega 5 to 20
                                                ' gives differences of 0 and 0, so type_scan becomes
                                                ' 1. Omega 15 to 20 gives a difference of 20 and
                                                ' leaves type_scan unchanged.
                                                If (Math.Abs(2 * aux_pos_ini - manip(j).Deux_theta_Ini) < 1) And (Math.Abs(2 * aux_pos_fin - manip(j).Deux_theta_Fin) < 1) Then
                                                    '1 D scan
                                                    manip(j).Theta_Lu = 0
                                                    manip(j).Theta_Lu_R4 = 0
                                                    manip(j).type_scan = 1
                                                Else
                                                    '2 D scan
                                                End If

                                            Case "Phi"
                                                ' The text of the whole positions element is
                                                ' converted, so this works only when that text is a
                                                ' single number.
                                                manip(j).Phi = xn1.InnerText
                                            Case "Psi", "Chi"
                                                manip(j).Khi = xn1.InnerText
                                            Case "Gamma" 'Mirror elevation
                                                manip(j).hautColl = xn1.InnerText

                                        End Select
                                    Next

                                Case "commonCountingTime"
                                    ' The common counting time is stored per scan as Temps_PPas.
                                    manip(j).Temps_PPas = xn1.InnerText
                                Case "intensities"  '3 unique data : min, max, mean needed ??
                                    chaine = xn1.InnerText
                                    data = chaine.Split(" ")
                                    manip(j).Nb_Donnees_lu = data.Length
                                    ' When the angle list does not match the intensity count, for
                                    ' example because no listPositions was read, a regular grid
                                    ' replaces it. With 2Theta from 10 to 40 and 151 intensities,
                                    ' the step is 30 / 150 = 0.2, so the first and last angles
                                    ' fall exactly on the stated ends.
                                    If manip(j).Deux_theta.Length <> manip(j).Nb_Donnees_lu Then


                                        manip(j).Pas_Regulier = True


                                        manip(j).Pas2theta = (manip(j).Deux_theta_Fin - manip(j).Deux_theta_Ini) / (data.Length - 1)

                                        ReDim manip(j).Deux_theta(0 To manip(j).Nb_Donnees_lu - 1)
                                        For ii As Long = 0 To manip(j).Nb_Donnees_lu - 1
                                            ' Each angle is rebuilt as start + index * step.
                                            ' Example: start 10, step 0.2, index 150 gives
                                            ' 40.
                                            manip(j).Deux_theta(ii) = manip(j).Deux_theta_Ini + ii * manip(j).Pas2theta
                                        Next


                                    End If

                                    ' Intensities are converted one token at a time into
                                    ' X_intensTOUT, which has the same length as Deux_theta after
                                    ' the check above.
                                    ReDim manip(j).X_intensTOUT(0 To manip(j).Nb_Donnees_lu - 1)
                                    For ii As Long = 0 To manip(j).Nb_Donnees_lu - 1
                                        manip(j).X_intensTOUT(ii) = data(ii)
                                    Next
                                ' The counts branch always rebuilds both arrays on a regular grid
                                ' from start to end, replacing any explicit listPositions angles
                                ' read earlier.
                                Case "counts"
                                    chaine = xn1.InnerText
                                    data = chaine.Split(" ")
                                    manip(j).Nb_Donnees_lu = data.Length
                                    ReDim manip(j).Deux_theta(0 To manip(j).Nb_Donnees_lu - 1)
                                    ReDim manip(j).X_intensTOUT(0 To manip(j).Nb_Donnees_lu - 1)

                                    manip(j).Pas_Regulier = True
                                    manip(j).Pas2theta = (manip(j).Deux_theta_Fin - manip(j).Deux_theta_Ini) / (data.Length - 1)
                                    For ii As Long = 0 To manip(j).Nb_Donnees_lu - 1
                                        manip(j).X_intensTOUT(ii) = data(ii)
                                        manip(j).Deux_theta(ii) = manip(j).Deux_theta_Ini + ii * manip(j).Pas2theta
                                    Next
                            End Select
                        Next

                End Select

            Next

            'Parameters necessary for other functions
            With manip(j)
                ' Fixed values and placeholder words are written into the header text fields of
                ' every scan, whatever the file contains.
                .Code_Calibration = 0 ' Unused
                .Num_Manip = 1001                 ' 8 chars strings
                .Commentaires(0) = "I"
                .Commentaires(1) = "m"
                .Commentaires(2) = "p"
                .Commentaires(3) = "o"
                .Commentaires(4) = "r"
                .Commentaires(5) = "t"
                .Datte(0) = "D"              ' 8 chars 
                .Datte(1) = "a"
                .Datte(2) = "t"
                .Datte(3) = "e"

                .Heure(0) = "H"                  ' 8 chars
                .Heure(1) = "o"
                .Heure(2) = "u"
                .Heure(3) = "r"

                .Echantillon(0) = "S"                  ' 8 chars
                .Echantillon(1) = "a"
                .Echantillon(2) = "m"
                .Echantillon(3) = "p"
                .Echantillon(4) = "l"
                .Echantillon(5) = "e"

                .largColl = largColl
                ' Every scan gets the same tube settings, taken from the last tube and wavelength
                ' tags parsed above.
                .kV = Xray_Tube.Xray_GV
                .mA = Xray_Tube.Xray_GC

                ' If no usable wavelength was parsed, so that the mean is still zero, the default
                ' lambda declared at the top is used instead.
                .Long_Onde_Moy = If(Xray_Tube.Long_Onde_Moy <> 0, Xray_Tube.Long_Onde_Moy, lambda)
                .Long_Onde_Ka1 = Xray_Tube.Long_Onde_Ka1
                .Long_Onde_Ka2 = Xray_Tube.Long_Onde_Ka2
                .Long_Onde_Kb = Xray_Tube.Long_Onde_Kb
                ' The local tube and Unite_long_onde buffers are copied four characters at a time
                ' into the scan.
                For col As Integer = 0 To 3
                    .tube(col) = tube(col)
                Next
                For col As Integer = 0 To 3
                    .Unite_Long_Onde(col) = Unite_long_onde(col)
                Next
                .Ratio_Long_Onde = Xray_Tube.Ratio_Long_Onde

            End With
            'Fin des parametres necessaires pour les autres fonctions

            'Lecture dans le fichier XML du parametre de commande khi, que l'on va placer dan *.XRDML "Psi", "Chi"  

            'Global Khi value is taken for the first 2D bin. May be not the same for other 2D bins. But it is the case for PANAlytical data
            tab_Chi(j) = manip(j).Khi

            ' Only the first character of the calibration file name is set, to a blank.
            manip(j).Nom_Fichier_Calibration(0) = " "



            ' The background and calculated-profile arrays are sized to the point count of this
            ' scan and start zero-filled.
            manip(j).BkGd_intens = New Single(0 To manip(j).Nb_Donnees_lu - 1) {}
            manip(j).BkGd_2theta = New Single(0 To manip(j).Nb_Donnees_lu - 1) {}
            manip(j).I_Calcul = New Single(0 To manip(j).Nb_Donnees_lu - 1) {}
            manip(j).DeuxTheta_Calcul = New Single(0 To manip(j).Nb_Donnees_lu - 1) {}

            manip(j).BkGd_intens = New Single(0 To manip(j).Nb_Donnees_lu - 1) {}
            manip(j).BkGd_2theta = New Single(0 To manip(j).Nb_Donnees_lu - 1) {}


            'Data type
            manip(j).type_gonio = 1
            manip(j).type_optics = 1            'Bragg-Brentano
            manip(j).type_detector = 1 ' Simple detector
            manip(j).Fit_Nb_Calls = 5000                ' Default value
            manip(j).Fit_Loops = 5                ' Default value
            manip(j).Fit_Big_Loops = 5                ' Default value
            manip(j).Fit_precision = 0.00001                ' Default value

            'Fit initialisation
            For i = 0 To manip(j).Code_Phase.Length - 1
                manip(j).Code_Phase(i) = 7
                manip(j).fit_delta_param_a(i) = 0.5
                manip(j).fit_delta_param_b(i) = 0.5
                manip(j).fit_delta_param_c(i) = 0.5
                manip(j).fit_delta_param_alpha(i) = 0.5
                manip(j).fit_delta_param_beta(i) = 0.5
                manip(j).fit_delta_param_gamma(i) = 0.5
                manip(j).fit_delta_fact_form(i) = 0.002
                manip(j).Fit_nb_planParPhase(i) = 1

                For indice_plan As Integer = 0 To manip(j).Fit_peak_deb.GetLength(1) - 1
                    ' The peak window skips two points at each end of the angle array. With 151
                    ' points, it runs from index 2 to index 148. A scan needs at least three
                    ' points for these indexes to exist.
                    manip(j).Fit_peak_deb(i, indice_plan) = manip(j).Deux_theta(2)
                    manip(j).Fit_peak_fin(i, indice_plan) = manip(j).Deux_theta(manip(j).Nb_Donnees_lu - 3)
                    manip(j).Fit_hkl(i, indice_plan, 0) = 2
                    manip(j).Fit_hkl(i, indice_plan, 1) = 1
                    manip(j).Fit_hkl(i, indice_plan, 3) = 1

                    manip(j).Fit_FWHM(i, indice_plan) = 2.0
                    manip(j).Fit_intens(i, indice_plan) = 100.0

                    manip(j).fit_delta_FWHM(i, indice_plan) = 50
                    manip(j).fit_delta_intens(i, indice_plan) = 50
                Next

            Next

            ' After the per-phase defaults, only one phase is declared active, and its slot 0 is
            ' written again with the same starting values.
            manip(j).Fit_nb_phase = 1

            manip(j).Code_Phase(0) = 7
            manip(j).fit_delta_param_a(0) = 0.5
            manip(j).fit_delta_param_b(0) = 0.5
            manip(j).fit_delta_param_c(0) = 0.5
            manip(j).fit_delta_param_alpha(0) = 0.5
            manip(j).fit_delta_param_beta(0) = 0.5
            manip(j).fit_delta_param_gamma(0) = 0.5
            manip(j).fit_delta_fact_form(0) = 0.002
            manip(j).Fit_nb_planParPhase(0) = 1

            manip(j).Fit_peak_deb(0, 0) = manip(j).Deux_theta(2)
            manip(j).Fit_peak_fin(0, 0) = manip(j).Deux_theta(manip(j).Nb_Donnees_lu - 3)
            manip(j).Fit_hkl(0, 0, 0) = 2
            manip(j).Fit_hkl(0, 0, 1) = 1
            manip(j).Fit_hkl(0, 0, 3) = 1

            manip(j).fit_delta_FWHM(0, 0) = 50
            manip(j).fit_delta_intens(0, 0) = 50

            ' The region of interest covers the full angular range. Its index bounds are 1-based,
            ' so 151 points give ROI_Indice_debut 1 and ROI_Indice_fin 151, while the arrays
            ' themselves run from 0 to 150.
            manip(j).ROI_deb = manip(j).Deux_theta(0)
            manip(j).ROI_fin = manip(j).Deux_theta(manip(j).Nb_Donnees_lu - 1)
            manip(j).ROI_Indice_debut = 1
            manip(j).ROI_Indice_fin = manip(j).Nb_Donnees_lu

            ' The 2Theta offset starts at zero for every imported scan.
            manip(j).Deux_theta_Offset = 0.0
        Next

        Fichier_xrdml.Close()
        Fichier_xrdml.Dispose()

        ' Only the first scan feeds the class-level header state. Fields such as type_scan,
        ' type_gonio, type_optics and type_detector are not declared in this method, so these
        ' assignments change state that the other X_2D methods share.
        With manip(0)
            nom_Manip = .Num_Manip

            ' The copy bounds 89, 9 and 239 match the local buffer sizes, so each scan's
            ' Commentaires, Datte, Heure and Echantillon arrays must be at least that long.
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

            THETA_Lu_R4 = .Theta_Lu_R4
            ' CSng narrows Theta_Lu to Single for the local THETA_Lu.
            THETA_Lu = CSng(.Theta_Lu)

            largColl = .largColl
            hautColl = .hautColl

            kV = .kV
            mA = .mA

            type_scan = .type_scan
            type_gonio = .type_gonio
            type_optics = .type_optics
            type_detector = .type_detector
        End With

        ' This line is reached only when no early return fired, so a True result means every scan
        ' element was parsed and given its defaults.
        Retour = True


    End Sub

#End Region


#End Region


End Class
