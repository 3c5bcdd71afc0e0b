''' <summary>
''' Reads pole-figure measurements from tab-separated text files with "#MeasParameter",
''' "#TextureParameter" and "#Values" blocks, and converts them to and from an XIPF object. Values
''' are held in fixed-size arrays indexed from 1 by figure, khi ring and phi point. read_PF_NJA must
''' run first; Convert_to_TORVATRO then builds one Pole_Figure per figure read.
''' Add_Correct_to_TORVATRO and Add_Defuck_to_TORVATRO later write background and defocusing values
''' into that same XIPF, matching list entries to array slots by position. NBpolefigure is the count
''' shared by all of these steps; Read_From_XIPF sets it and copies only grid sizes, hkl and
''' counting time back into the arrays.
''' </summary>
Public Class SEIFERT_File

    'Total entries on the file header (not exceed in the number of lines) 
    'used for XRD Pole figures (PF)
    Dim Number_Blocs As Integer 'Number of records
    Dim NbePF As Integer 'Number of blocs (Pole figures)
    ''' <summary>
    ''' Bounds the figure index: arrays of this size accept figures 1 to 12, with slot 0 unused. A
    ''' thirteenth figure raises an index error, which read_PF_NJA reports through its general error
    ''' message.
    ''' </summary>
    Const nbe_fig_max = 12 'Max number of blocs (Pole figures)
    Const nbe_cour_max = 90
    Const nbe_cases_max = 180

    'Axis description
    Public Axis_Name_Internal As String
    Public Axis_Offset As Single
    Public Axis_Position As Single
    Public Axis_Index As Integer
    Public Data_Type As String
    Public ThetaTwoTheta_PF As Single
    Public ThetaTwoTheta_ini As Single
    Public ThetaTwoTheta_end As Single
    Dim Texte_Entier() As String
    Dim num_cour As Integer

    'XRD signal (PF)
    Dim Nbe_cases(nbe_fig_max) As Integer
    Dim nbe_cour(nbe_fig_max) As Integer
    Dim tempsCompt(nbe_fig_max) As Single
    Dim pasphi(nbe_fig_max) As Single
    Dim pasKhi(nbe_fig_max) As Single
    ''' <summary>
    ''' Measured grid, indexed (figure, ring, point) from 1; more than 90 rings or 180 points per
    ''' ring overflows these arrays.
    ''' </summary>
    Dim khi2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Dim Phix2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Dim bdf_inf2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Dim bdf_sup2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Dim syma, symb, symc, symal, symbe, symga As Single
    Dim khi(nbe_fig_max, nbe_cour_max) As Single
    Dim bdf_inf(nbe_fig_max, nbe_cour_max) As Single
    Dim bdf_sup(nbe_fig_max, nbe_cour_max) As Single
    Dim tet2bdf_inf(nbe_fig_max) As Single 'ouveture bdf inf 
    Dim tet2bdf_sup(nbe_fig_max) As Single 'ouveture bdf sup 
    Dim intensite(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Dim Title(20) As String
    Dim ttt As String
    Dim caract(99) As Char
    Dim test_caract(3) As Char
    Dim num_fig As Integer
    Dim idumI(nbe_cour_max), idumS(nbe_cour_max) As Single
    ''' <summary>
    ''' read_PF_NJA fills indices 0, 1 and 3 with two characters each from the texture line and
    ''' always writes "0" at index 2.
    ''' </summary>
    Dim hkl(nbe_fig_max, 3) As String
    Dim commentaire(5) As String
    ''' <summary>
    ''' Running total of figures. Each file that opens in read_PF_NJA increments it, and it is not
    ''' reset between calls, so a second call appends after the figures already held.
    ''' </summary>
    Dim NBpolefigure As Integer
    Dim tet2(nbe_fig_max), tet(nbe_fig_max) As Single
    Dim XRY_Collimateur_Largeur(nbe_fig_max) As Single
    Dim XRY_Collimateur_Hauteur(nbe_fig_max) As Single
    Dim XRY_Fentes_Largeur(nbe_fig_max) As Single
    Dim XRY_Fentes_Hauteur(nbe_fig_max) As Single
    Dim timeperstep(nbe_fig_max) As Single
    Dim hkltcf(nbe_fig_max, 4) As Integer
    Dim hkltcfDF(nbe_fig_max, 4) As Integer
    Dim nbpftcf As Integer = 0
    Dim nbpftcfDF As Integer = 0
    Dim defuck(nbe_fig_max, nbe_cour_max) As Single
    ''' <summary>
    ''' One defocusing coefficient per figure and ring; Add_Defuck_to_TORVATRO applies the same
    ''' value to every point of that ring.
    ''' </summary>
    Dim defucktcf(nbe_fig_max, nbe_cour_max) As Single


    'BDF (XRD signal)
    Dim nbe_courBG(nbe_fig_max) As Integer
    Dim nbe_courDF(nbe_fig_max) As Integer
    Dim pasKhiBG(nbe_fig_max) As Single
    Dim pasKhiDF(nbe_fig_max) As Single
    Dim timeperstepBG(nbe_fig_max) As Single
    ''' <summary>
    ''' Background grids that Add_Correct_to_TORVATRO copies into an XIPF, replacing the ones
    ''' Convert_to_TORVATRO took from bdf_inf2 and bdf_sup2.
    ''' </summary>
    Dim bdf_inf2read(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Dim bdf_sup2read(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single

#Region "Seifert"
    Dim Nb_ligne(nbe_fig_max) As Long 'Number of lines of the header
    Dim Nb_Ligne_Max As Long
    Dim Num_ligne_bloc_start(nbe_fig_max) As Long 'Starting line line of 
    Dim Num_ligne_bloc_end(nbe_fig_max) As Long   'Ending line line of
    Dim Start_Range_header(500) As Integer
    Dim End_Range_header(500) As Integer
    Dim Start_Range_data(500) As Integer
    Dim End_Range_data(500) As Integer
    Dim Header() As String 'Is the entire file (XRD, NRA and STRESS)

    Public Nb_Ranges As Integer 'XRD Pole Figures (PF_n, n=2,...) Stress, 
    Public Nb_Data_Blocs As Integer  'number of 
#End Region


#Region "SEIFERT_File.XRD"
    'Data File structure Pole figures (PF_n, n=2) for X-ray diffraction
    Dim PRF_Khi() As Single 'Khi angles (Default -90 to 90, pas and values are free, can be 0 data point)
    Dim PRF_Phi() As Single 'Phi angles (Default 360, pas and values are free, can be 0 data point)
    Dim PRF_Rayon_gonio As Single 'Rayon on the goniometer [mm]
    Dim PRF_Long_Onde_Moy As Single 'line Wavelength [nm]
    Dim PRF_mA As Single 'Tube current [mA]
    Dim PRF_kV As Single 'Tube voltage [kV]
    Dim PRF_Pas2theta As Single 'Not used step size envelop [deg]
    Dim PRF_2theta_Ini As Single 'Not used 2TwoTheta initial value [deg]
    Dim PRF_2theta_Fin As Single 'Not used 2theta final value [deg]
    Dim PRF_Nb_Donnees_lu As Integer 'Number of data lines
    Dim PRF_Temps_PPas As Single 'Acquisition time per step [min]
    Dim PRF_intensTOUT(,) As Single 'Acquired normalized intensity
#End Region

    ''' <summary>
    ''' Reads each named file in turn: the whole text goes into Ligne_header, then a cursor i walks
    ''' the expected block layout, filling header values and the intensity grid for the current
    ''' figure. A file that cannot be opened is named in a message box and skipped without being
    ''' counted. Any later exception, such as a field that cannot become a number, ends the whole
    ''' call with a general message and leaves figures already read in place.
    ''' </summary>
    Public Sub read_PF_NJA(ByVal Nom_Fichier() As String)
        'Subroutine designed to read Seifert files .Nja

        'AAA - Déclaration des variables et constantes
        Dim fichdata As Integer
        Dim nbefich As Integer
        Dim ifig, iz, i, nbe_Fich, j, k, nbe_Ranges, m, Ranges_index, n As Integer
        Dim Num_ligne, nbre_lignes_header, nbre_lignes_DP As Integer
        Dim istat As Integer
        Dim phi_ini, phi_fin, psi_ini, psi_fin, bio As Single
        Dim Ligne_header(5000) As String
        Dim ligne_data_set(1000) As String

        Try
            'Number of files to read (1 to m)
            nbe_Fich = Nom_Fichier.Count
            ' Files are numbered from 1 so that ifig - 1 indexes the zero-based name array.
            For ifig = 1 To nbe_Fich
                'Opens the file
                fichdata = FreeFile()
                Try
                    FileOpen(fichdata, Nom_Fichier(ifig - 1), OpenMode.Input, OpenAccess.Read)
                Catch ex As Exception
                    MsgBox(Nom_Fichier(ifig - 1))
                    Continue For
                End Try
                NBpolefigure = NBpolefigure + 1
                'Reads the Header of the file
                Num_ligne = -1
                Do
                    Num_ligne = Num_ligne + 1
                    Ligne_header(Num_ligne) = LineInput(fichdata)
                    If EOF(fichdata) Or (Num_ligne = 5000) Then
                        If Num_ligne = 5000 Then
                            MsgBox("The header of the file is much larger than expected. Unable to read the file.", MsgBoxStyle.Information, "TORVATRO")
                            FileClose(fichdata)
                            Exit Sub
                        End If
                        Exit Do
                    End If
                Loop
                i = 0
                Do
                    'for now, we only stack all the data in the system 
                    If Mid(Ligne_header(i), 1, 14) = "#MeasParameter" Then
                        i = i + (8)
                    End If
                    If Mid(Ligne_header(i), 1, 17) = "#TextureParameter" Then
                        i = i + (1)
                        ' The hkl fields are tab-separated, and each value is taken from
                        ' characters 4 and 5 of its field.
                        ligne_data_set = Ligne_header(i).Split(Chr(9))
                        hkl(NBpolefigure, 0) = Mid(ligne_data_set(0), 4, 2)
                        hkl(NBpolefigure, 1) = Mid(ligne_data_set(1), 4, 2)
                        hkl(NBpolefigure, 2) = "0"
                        hkl(NBpolefigure, 3) = Mid(ligne_data_set(2), 4, 2)

                        i = i + 1
                        ' Any mode other than reflection only triggers a warning; parsing carries
                        ' on in the same way.
                        If Mid(Ligne_header(i), 1, 10) <> "&Mode=REFL" Then
                            MsgBox("It is not a pole figure ...")
                        End If
                        i = i + 1
                        If Mid(Ligne_header(i), 1, 16) = "&Raster=CIRCULAR" Then
                            i = i + 1
                            If Mid(Ligne_header(i), 1, nbe_fig_max) = "&AlphaStart=" Then
                                ' Splitting on both '=' and tab puts start, end and step in fields
                                ' 1, 3 and 5. For example, khi from 0 to 70 in steps of 5 gives
                                ' (70-0)/5+1 = 15 rings; a non-integer quotient is rounded when
                                ' stored in the Integer.
                                ligne_data_set = Ligne_header(i).Split({"="c, Chr(9)})
                                psi_ini = ligne_data_set(1)
                                psi_fin = ligne_data_set(3)
                                pasKhi(NBpolefigure) = ligne_data_set(5)
                                nbe_cour(NBpolefigure) = (psi_fin - psi_ini) / pasKhi(NBpolefigure) + 1
                            End If
                            i = i + 1
                            If Mid(Ligne_header(i), 1, 11) = "&BetaStart=" Then
                                ligne_data_set = Ligne_header(i).Split({"="c, Chr(9)})
                                phi_ini = ligne_data_set(1)
                                phi_fin = ligne_data_set(3)
                                pasphi(NBpolefigure) = ligne_data_set(5)
                                ' Same rule for phi: 0 to 360 in steps of 5 gives 73 points per
                                ' ring, both ends included.
                                Nbe_cases(NBpolefigure) = (phi_fin - phi_ini) / pasphi(NBpolefigure) + 1
                            End If
                            i = i + 1
                            If Mid(Ligne_header(i), 1, 8) = "&2Theta=" Then
                                ligne_data_set = Ligne_header(i).Split({"="c, Chr(9)})
                                tet2(NBpolefigure) = ligne_data_set(1)
                            End If
                            i = i + 1
                            If Mid(Ligne_header(i), 1, 6) = "&Time=" Then
                                ligne_data_set = Ligne_header(i).Split({"="c, Chr(9)})
                                timeperstep(NBpolefigure) = ligne_data_set(1)
                            End If
                            i = i + 1
                            ' Fields 1, 3 and 5 of the background line hold the lower and upper
                            ' background positions and the background counting time.
                            If Mid(Ligne_header(i), 1, 8) = "&BGLeft=" Then
                                ligne_data_set = Ligne_header(i).Split({"="c, Chr(9)})
                                tet2bdf_inf(NBpolefigure) = ligne_data_set(1)
                                tet2bdf_sup(NBpolefigure) = ligne_data_set(3)
                                timeperstepBG(NBpolefigure) = ligne_data_set(5)
                            End If
                        End If
                    End If
                    ' Two lines are skipped before looking for the values block, whether or not a
                    ' texture block was found, so parsing depends on the exact line spacing of the
                    ' file.
                    i = i + 2
                    If Mid(Ligne_header(i), 1, 7) = "#Values" Then
                        i = i + 1
                        If Mid(Ligne_header(i), 1, 10) = "&NoValues=" Then
                            ligne_data_set = Ligne_header(i).Split({"="c, Chr(9)})
                            ' The loop below reads rings times points lines rather than the
                            ' declared count. Data lines must therefore follow in ring order, with
                            ' phi varying fastest inside each ring.
                            nbre_lignes_DP = ligne_data_set(1)
                            i = i + 1
                            For j = 1 To nbe_cour(NBpolefigure)
                                For k = 1 To Nbe_cases(NBpolefigure)
                                    ligne_data_set = Ligne_header(i).Split({"="c, Chr(9)})
                                    i = i + 1
                                    ' Three fields mean khi, phi and intensity with no background,
                                    ' stored as zero; five fields add lower and upper background.
                                    ' A line with any other field count still advances i but
                                    ' leaves that cell at its previous value.
                                    If ligne_data_set.Length = 3 Then
                                        khi2(NBpolefigure, j, k) = ligne_data_set(0)
                                        Phix2(NBpolefigure, j, k) = ligne_data_set(1)
                                        intensite(NBpolefigure, j, k) = ligne_data_set(2)
                                        bdf_inf2(NBpolefigure, j, k) = 0
                                        bdf_sup2(NBpolefigure, j, k) = 0
                                    End If
                                    If ligne_data_set.Length = 5 Then
                                        khi2(NBpolefigure, j, k) = ligne_data_set(0)
                                        Phix2(NBpolefigure, j, k) = ligne_data_set(1)
                                        intensite(NBpolefigure, j, k) = ligne_data_set(2)
                                        bdf_inf2(NBpolefigure, j, k) = ligne_data_set(3)
                                        bdf_sup2(NBpolefigure, j, k) = ligne_data_set(4)
                                    End If
                                Next k 'Loop for phi (k)
                            Next j 'Loop for khi (j)
                        End If
                    End If
                Loop While i < Num_ligne

                ' With 73 points from 0 to 360, Nbe_cases becomes 72. Convert_to_TORVATRO copies
                ' only points 1 to 72, so the point at the end of the phi range stays in the
                ' arrays but is not passed on.
                Nbe_cases(NBpolefigure) = Nbe_cases(NBpolefigure) - 1
                FileClose(fichdata)
            Next ifig 'Loop for number of file to read (ifig)
        Catch ex As Exception
            ' fichdata is still zero only if no file was opened, so a nonzero handle is closed
            ' before the message is shown.
            If fichdata <> 0 Then FileClose(fichdata)
            MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
        End Try
        ReDim Ligne_header(0)
    End Sub


    ''' <summary>
    ''' Builds a new XIPF with the phase reset to the default cubic one, plus one experimental,
    ''' regular-grid Pole_Figure per figure held, in reading order. Grids are sized (rings, points)
    ''' with index 0 unused, so the 1-based source indices carry over unchanged.
    ''' </summary>
    Public Function Convert_to_TORVATRO() As XIPF
        'Read from SEIFERT file (*.PF1, *PF2, *.BDF) and convert to TORVATRO intern format
        'AAA - Declaration of variables and constants.
        Dim nbetable, cour, iz As Integer
        Dim delta_phi, delta_khi As Single

        'XIPF
        Dim Le_XIPF As New XIPF
        Dim LaPlaquette As Pole_Figure
        Le_XIPF.Lo_Sample.la_Phase.Set_Phase_to_default_Cubic()
        Le_XIPF.NBpolefigure = NBpolefigure

        For cour = 1 To NBpolefigure
            LaPlaquette = New Pole_Figure
            With LaPlaquette
                .PF_Type = "EXP"
                .Regular_Grid = True
                .Nbe_Cour = nbe_cour(cour)
                .Nbe_Cases = Nbe_cases(cour)
                .Temps_Pas = timeperstep(cour)
                .hkl(0) = hkl(cour, 0)
                .hkl(1) = hkl(cour, 1)
                .hkl(3) = hkl(cour, 3)
                .tet = tet(cour)
                .tet2 = tet2(cour)
                .PasKhi = pasKhi(cour)
                .PasPhi = pasphi(cour)
                .tet2bdf_inf = tet2bdf_inf(cour)
                .tet2bdf_sup = tet2bdf_sup(cour)
                ' Maximum khi is taken as the khi of the first point on the last ring.
                .Max_Khi = khi2(cour, nbe_cour(cour), 1)
                .Fentes_Hauteur = XRY_Fentes_Hauteur(cour)
                ReDim .khi_reg(.Nbe_Cour, .Nbe_Cases)
                ReDim .Phi_reg(.Nbe_Cour, .Nbe_Cases)
                ReDim .intensite_reg(.Nbe_Cour, .Nbe_Cases)
                ReDim .bdf_inf_reg(.Nbe_Cour, .Nbe_Cases)
                ReDim .bdf_sup_reg(.Nbe_Cour, .Nbe_Cases)
                ReDim .Coef_Cor_reg(.Nbe_Cour, .Nbe_Cases)
                ReDim .Coef_Defocalisation(.Nbe_Cour)
                For iz = 1 To nbe_cour(cour)
                    For j = 1 To Nbe_cases(cour)
                        .khi_reg(iz, j) = khi2(cour, iz, j)
                        .Phi_reg(iz, j) = Phix2(cour, iz, j)
                        .intensite_reg(iz, j) = intensite(cour, iz, j)
                        .bdf_inf_reg(iz, j) = bdf_inf2(cour, iz, j)
                        .bdf_sup_reg(iz, j) = bdf_sup2(cour, iz, j)
                        ' A factor of 1 means no correction until Add_Defuck_to_TORVATRO overwrites
                        ' it.
                        .Coef_Cor_reg(iz, j) = 1
                    Next j
                Next iz
                ' The scan code depends only on the first phi value: below 0.2 it is 0, otherwise
                ' 1. A scan starting at phi 0 gets 0, and one starting at 2.5 gets 1.
                If Phix2(cour, 1, 1) < 0.2 Then
                    .ICode_Scan = 0
                Else
                    .ICode_Scan = 1
                End If

            End With
            Le_XIPF.Les_figure_pole.Add(LaPlaquette)
        Next cour

        Return Le_XIPF
    End Function

    ''' <summary>
    ''' Overwrites background counting time, background positions and both background grids of every
    ''' figure with the values held here, leaving intensities untouched. With no XIPF given, it only
    ''' shows a message.
    ''' </summary>
    Public Sub Add_Correct_to_TORVATRO(ByRef Le_XIPF As XIPF)
        Dim m, iz As Integer
        m = 0
        If Le_XIPF Is Nothing Then
            MsgBox("No way to add corrections to an empty pole figure file, please load pole figures first.", MsgBoxStyle.Information, "TORVATRO")
            Exit Sub
        End If
        ' List entries are matched to the arrays by position (m runs from 1). The XIPF must hold
        ' this instance's figures in reading order, with arrays already sized as Convert_to_TORVATRO
        ' does.
        For Each Laplaquette As Pole_Figure In Le_XIPF.Les_figure_pole
            m = m + 1
            Laplaquette.Temps_BDF = timeperstepBG(m)
            Laplaquette.tet2bdf_inf = tet2bdf_inf(m)
            Laplaquette.tet2bdf_sup = tet2bdf_sup(m)
            For iz = 1 To nbe_cour(m)
                For j = 1 To Nbe_cases(m)
                    Laplaquette.bdf_inf_reg(iz, j) = bdf_inf2read(m, iz, j)
                    Laplaquette.bdf_sup_reg(iz, j) = bdf_sup2read(m, iz, j)
                Next j
            Next iz
        Next Laplaquette
    End Sub

    ''' <summary>
    ''' Marks each figure with defocusing mode 2 and writes one coefficient per ring into
    ''' Coef_Defocalisation and into every point of that ring in Coef_Cor_reg, replacing the factor
    ''' 1 set by Convert_to_TORVATRO. Like Add_Correct_to_TORVATRO, it pairs list entries with array
    ''' slots by position.
    ''' </summary>
    Public Sub Add_Defuck_to_TORVATRO(ByRef Le_XIPF As XIPF)
        Dim m, iz As Integer
        m = 0
        If Le_XIPF Is Nothing Then
            MsgBox("No way to add corrections to an empty pole figure file, please load pole figures first.")
            Exit Sub
        End If
        For Each Laplaquette As Pole_Figure In Le_XIPF.Les_figure_pole
            m = m + 1
            Laplaquette.Defocalisation = 2
            For iz = 1 To nbe_cour(m)
                Laplaquette.Coef_Defocalisation(iz) = defucktcf(m, iz)
                For j = 1 To Nbe_cases(m)
                    Laplaquette.Coef_Cor_reg(iz, j) = defucktcf(m, iz)
                Next j
            Next iz
        Next Laplaquette
    End Sub
    ''' <summary>
    ''' Copies back only grid sizes, all four hkl entries and counting time per step from each
    ''' Pole_Figure, shifting the zero-based list index to the 1-based array slot; angles and
    ''' intensities stay as they were. Because NBpolefigure is set here, a later read_PF_NJA appends
    ''' its figures after these.
    ''' </summary>
    Sub Read_From_XIPF(ByRef Le_XIPF As XIPF)
        'Convert XIPF to SEIFERT for pole figures only
        NBpolefigure = Le_XIPF.NBpolefigure
        For nw = 0 To (Le_XIPF.NBpolefigure - 1)
            nbe_cour(nw + 1) = Le_XIPF.Les_figure_pole(nw).Nbe_Cour
            Nbe_cases(nw + 1) = Le_XIPF.Les_figure_pole(nw).Nbe_Cases
            hkl(nw + 1, 0) = Le_XIPF.Les_figure_pole(nw).hkl(0)
            hkl(nw + 1, 1) = Le_XIPF.Les_figure_pole(nw).hkl(1)
            hkl(nw + 1, 2) = Le_XIPF.Les_figure_pole(nw).hkl(2)
            hkl(nw + 1, 3) = Le_XIPF.Les_figure_pole(nw).hkl(3)
            timeperstep(nw + 1) = Le_XIPF.Les_figure_pole(nw).Temps_Pas
        Next nw

    End Sub

End Class
