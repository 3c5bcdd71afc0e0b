' Holds one pole-figure dataset (a sample with its phase, a list of pole figures and an ODF) and
' moves it between a binary file, a save through Save_un_dataset_h5, a text report and a weighted
' merge of two datasets. Read_XIPF fills NBpolefigure, Lo_Sample, Les_figure_pole and l_ODF from
' an open file in one fixed order, and the other methods read those same members. Save_As_TORVATRO
' picks what to write from NBpolefigure. Merge_2_XIPF fills a fresh instance from two loaded ones
' after checking that they match. Both Read_XIPF and Merge_2_XIPF append to Les_figure_pole, so
' they expect an instance whose list is still empty.
Partial Public Class XIPF
    Public Lo_Sample As New Sample

    Public l_ODF As New CLMN

    Public Euler_Phi1() As Single
    Public Euler_Phi() As Single
    Public Euler_Phi2() As Single
    Public Poids() As Single

    Public current_Map_Value() As Single

    Public Euler_Phi1_Max As Single
    Public Euler_Phi1_Min As Single
    Public Euler_Phi_Max As Single
    Public Euler_Phi_Min As Single
    Public Euler_Phi2_Max As Single
    Public Euler_Phi2_Min As Single
    Public Poids_Max As Single
    Public Poids_Min As Single

    Public current_Map_Value_Max As Single
    Public current_Map_Value_Min As Single


    Public DirProj_Stepsize As Integer
    Public Color_Map() As System.Drawing.Color
    Public Color_Channel As String

    Public NBpolefigure As Integer
    Public Les_figure_pole As New List(Of Pole_Figure)

    Public Les_figure_pole_inverse As New List(Of Inverse_Pole_Figure)

    Public Data_Selected_EBSD As Boolean
    Private Prem_Point_clique As PointF
    Private Secon_Point_clique As PointF

    ''' <summary>
    ''' Starts at 0 and is paired with a step of 2 in pas_omega below.
    ''' </summary>
    Private omega As Single = 0
    Private pas_omega As Single = 2

    ''' <summary>
    ''' Starts True and Oreintation_trouvee starts False; the _prem and _secd groups below mirror
    ''' each other field for field.
    ''' </summary>
    Private Premier_Point As Boolean = True
    Private Oreintation_trouvee As Boolean = False
    Private ph3_prem As Single
    Private pk3_prem As Single
    Private pl3_prem As Single
    Private ph_prem As Single
    Private pk_prem As Single
    Private pl_prem As Single
    Private r1_prem As Single
    Private r2_prem As Single
    Private r3_prem As Single

    Private ph3_secd As Single
    Private pk3_secd As Single
    Private pl3_secd As Single
    Private ph_secd As Single
    Private pk_secd As Single
    Private pl_secd As Single
    Private r1_secd As Single
    Private r2_secd As Single
    Private r3_secd As Single

    Private LesMatSyms As DataTable
    ''' <summary>
    ''' VB array bounds are upper indices, so this holds 10 by 3 Integers, indexed 0..9 and 0..2.
    ''' </summary>
    Private IPF_xyz(9, 2) As Integer
    ''' <summary>
    ''' Upper bound 230 gives 231 flags, indexed 0 through 230.
    ''' </summary>
    Private Rhombo(230) As Boolean
    Public Sub Save_As_TORVATRO(ByVal Nom_Fichier As String)
        Dim Num_File As Integer
        Num_File = FreeFile()
        ' The value -1000 sends only l_ODF to Save_un_dataset_h5. Any other count, including zero,
        ' takes the Else branch and saves the pole figures wrapped in an EXPF.
        If NBpolefigure = -1000 Then
            Save_un_dataset_h5(l_ODF, True)
        Else
            ' lo_EXPF is declared elsewhere, and this replaces whatever it held, so each save
            ' starts from an empty figure list.
            lo_EXPF = New EXPF
            lo_EXPF.List_PF = New List(Of Pole_Figure)
            ' Each figure is tagged with the pole-figure origin, the target file name as its
            ' sample, and the sample's phase before it is added to the wrapper.
            For Each lo_pole In Les_figure_pole
                lo_pole.Origine_Data = "Pole Figures"
                lo_pole.Sample = Nom_Fichier
                lo_pole.la_phase = Lo_Sample.la_Phase
                lo_EXPF.List_PF.Add(lo_pole)
            Next

            lo_EXPF.la_phase = Lo_Sample.la_Phase
            ' The count is taken from the list actually built, not from NBpolefigure.
            lo_EXPF.Nb_Pole_Fig = lo_EXPF.List_PF.Count
            Save_un_dataset_h5(lo_EXPF, True)
        End If
    End Sub

    ''' <summary>
    ''' Reads from a file already opened by the caller. The order of reads must match the writer:
    ''' the figure count, the sample, then each figure preceded by its own index, then the ODF.
    ''' </summary>
    Public Sub Read_XIPF(ByVal Num_Fichier As Integer)

        FileGet(Num_Fichier, NBpolefigure)
        ' This only warns and reading carries on. A negative count makes the For loop below run
        ' zero times, so the empty-list warning follows and the ODF is still read.
        If NBpolefigure < 0 Then
            MsgBox("Pb during reading pole figure: the number of pole figures is egal to zero. ")
        End If
        Lo_Sample.read_bin(Num_Fichier)
        ' Runs after Lo_Sample.read_bin so that it gets the space group value the file just
        ' supplied.
        Lo_Sample.la_Phase.rempli_structure_phase_from_space_groupe(Lo_Sample.la_Phase.Spatial_Grp)

        Dim NO_Pole As Integer
        Dim lo_pole As Pole_Figure

        ' Figures are numbered from 1 in the file. For example, with NBpolefigure = 3, the index
        ' records must read 1, 2 and 3.
        For il = 1 To NBpolefigure
            lo_pole = New Pole_Figure
            FileGet(Num_Fichier, NO_Pole)
            ' A mismatched index only raises a message. The figure is still read, so the file
            ' position keeps advancing through the stored data.
            If NO_Pole <> il Then
                MsgBox("Pb during reading pole figure num. " + il.ToString)
            End If
            lo_pole.read_bin(Num_Fichier)
            ' Normalised right after reading, before the phase is attached or the figure is added
            ' to the list.
            lo_pole.Normalise_FDP()
            lo_pole.la_phase = Lo_Sample.la_Phase
            Les_figure_pole.Add(lo_pole)
        Next

        If Les_figure_pole.Count <= 0 Then
            MsgBox("Pb during reading pole figure: no pole figures to read. ")
        End If


        ' The ODF block comes last, so it is only reached after every figure record has been
        ' consumed.
        l_ODF.read_bin(Num_Fichier)

    End Sub
    ''' <summary>
    ''' Builds a plain-text report by string concatenation, one "label = value" line per field with
    ''' CR-LF endings. It reads the object named lo_XIPF, not necessarily Me, so the report reflects
    ''' whatever instance that name refers to.
    ''' </summary>
    Public Function Txt_Info_Data() As String
        Dim txt As String
        txt = ""
        With lo_XIPF
            txt = txt + "Sample :" + vbCrLf
            txt = txt + " - Name = " + .Lo_Sample.Nom + vbCrLf
            txt = txt + " - Width = " + .Lo_Sample.Width.ToString + vbCrLf
            txt = txt + " - Height = " + .Lo_Sample.Height.ToString + vbCrLf
            txt = txt + " - Thickness = " + .Lo_Sample.Thickness.ToString + vbCrLf
            txt = txt + " - Absorbtion Coeff. = " + .Lo_Sample.Coef_Abs.ToString + vbCrLf
            txt = txt + " - Rotation/Z. = " + .Lo_Sample.Rotation_Z.ToString + vbCrLf
            txt = txt + " - Symmetry = " + .Lo_Sample.Sample_Symmetry + vbCrLf

            txt = txt + "Phase :" + vbCrLf
            txt = txt + " - Name = " + .Lo_Sample.la_Phase.Nom + vbCrLf
            txt = txt + " - Comment = " + .Lo_Sample.la_Phase.Comment + vbCrLf
            txt = txt + " - source = " + .Lo_Sample.la_Phase.source + vbCrLf
            txt = txt + " - temperature = " + .Lo_Sample.la_Phase.temperature + vbCrLf
            txt = txt + " - Space Group = " + .Lo_Sample.la_Phase.Spatial_Grp.ToString + vbCrLf
            txt = txt + " - Lattice a = " + .Lo_Sample.la_Phase.latt_a.ToString + vbCrLf
            txt = txt + " - Lattice b = " + .Lo_Sample.la_Phase.Latt_b.ToString + vbCrLf
            txt = txt + " - Lattice c = " + .Lo_Sample.la_Phase.latt_c.ToString + vbCrLf
            txt = txt + " - Lattice alpha = " + .Lo_Sample.la_Phase.latt_al.ToString + vbCrLf
            txt = txt + " - Lattice beta = " + .Lo_Sample.la_Phase.latt_be.ToString + vbCrLf
            txt = txt + " - Lattice gamma = " + .Lo_Sample.la_Phase.latt_ga.ToString + vbCrLf

            txt = txt + " - Crystal System = " + .Lo_Sample.la_Phase.SystemCrist + vbCrLf
            txt = txt + " - Mode=: " + .Lo_Sample.la_Phase.ModeReseau + vbCrLf
            txt = txt + " - Laue Group = " + CStr(.Lo_Sample.la_Phase.Laue_Grp) + vbCrLf
            txt = txt + " - Motif = " + .Lo_Sample.la_Phase.Motif + vbCrLf
            txt = txt + " - Sym/X = " + .Lo_Sample.la_Phase.El_Sym_X + vbCrLf
            txt = txt + " - Sym/Y = " + .Lo_Sample.la_Phase.El_Sym_Y + vbCrLf
            txt = txt + " - Sym/Z = " + .Lo_Sample.la_Phase.El_Sym_Z + vbCrLf
            txt = txt + " - Point Group 1 = " + .Lo_Sample.la_Phase.Groupe_Ponc1 + vbCrLf
            txt = txt + " - Point Group 2 = " + .Lo_Sample.la_Phase.Groupe_Ponc2 + vbCrLf

            txt = txt + " - Max Euler Phi1 = " + .Lo_Sample.la_Phase.eul_max_phi1.ToString + vbCrLf
            txt = txt + " - Max Euler Phi = " + .Lo_Sample.la_Phase.eul_max_phi0.ToString + vbCrLf
            txt = txt + " - Max Euler Phi2 = " + .Lo_Sample.la_Phase.eul_max_phi2.ToString + vbCrLf
            txt = txt + " - Max desorientation angle = " + .Lo_Sample.la_Phase.maxdeso.ToString + vbCrLf

            txt = txt + " - SYM = " + .Lo_Sample.la_Phase.SYM + vbCrLf
            txt = txt + " - Convention for Hexagonal = " + .Lo_Sample.la_Phase.hexa_conv + vbCrLf

            txt = txt + " - Flag Atom positions = " + CStr(.Lo_Sample.la_Phase.flag_pos_atom) + vbCrLf
            ' Atom lines appear only when flag_pos_atom is set. They cover indices 0 to NbAtome-1,
            ' so a count of 0 adds nothing.
            If .Lo_Sample.la_Phase.flag_pos_atom Then
                For il As Integer = 0 To .Lo_Sample.la_Phase.NbAtome - 1
                    txt = txt + " - Atom number = " + il.ToString + vbCrLf
                    txt = txt + " - Element = " + .Lo_Sample.la_Phase.symbol(il) + vbCrLf
                    txt = txt + " - Wyckoff = " + CStr(.Lo_Sample.la_Phase.wyckoff_multi(il)) + .Lo_Sample.la_Phase.wyckoff_letter(il) + vbCrLf
                    txt = txt + " - Occupancy = " + .Lo_Sample.la_Phase.Occupancy(il).ToString + vbCrLf
                    txt = txt + " - Coord_X = " + CStr(.Lo_Sample.la_Phase.Coord_X(il)) + vbCrLf
                    txt = txt + " - Coord_Y = " + CStr(.Lo_Sample.la_Phase.Coord_Y(il)) + vbCrLf
                    txt = txt + " - Coord_Z = " + CStr(.Lo_Sample.la_Phase.Coord_Z(il)) + vbCrLf

                Next

            End If

            txt = txt + "ODF parameters :" + vbCrLf
            txt = txt + " - initial even Lmax = " + .l_ODF.Lmaxp.ToString + vbCrLf
            txt = txt + " - improved even Lmax = " + .l_ODF.lmaxpp.ToString + vbCrLf
            txt = txt + " - odd Lmax = " + .l_ODF.lmaxi.ToString + vbCrLf

            txt = txt + "Pole Figures :" + vbCrLf
            txt = txt + " - Number of P.F. = " + .NBpolefigure.ToString + vbCrLf
            Dim Num As Integer
            ' Num starts at 0 and is incremented before printing, so figures are labelled from 1.
            For Each lo_PF In .Les_figure_pole
                Num = Num + 1
                txt = txt + " Pole figure num. : " + Num.ToString + vbCrLf
                txt = txt + " - P.F. type = " + lo_PF.PF_Type + vbCrLf
                txt = txt + " - Experimental = " + CStr(lo_PF.Experimental) + vbCrLf
                txt = txt + " - Normalized = " + CStr(lo_PF.Normalized) + vbCrLf
                ' Indices 0, 1 and 3 are printed with no separators. For example, hkl = (1,1,x,0)
                ' prints as "(110)", and index 2 is left out.
                txt = txt + " - (hkl) = (" + CStr(lo_PF.hkl(0)) + CStr(lo_PF.hkl(1)) + CStr(lo_PF.hkl(3)) + ")" + vbCrLf
                ' The multi-reflection block is written only when more than one (hkl) is combined;
                ' a count of 0 or 1 adds nothing.
                If lo_PF.hkl_multi_Nb > 1 Then
                    txt = txt + " - Number of Multi (hkl) = " + CStr(lo_PF.hkl_multi_Nb) + vbCrLf
                    For il As Integer = 0 To lo_PF.hkl_multi_Nb - 1
                        txt = txt + " - Multi (hkl) = " + CStr(lo_PF.hkl_multi(il, 0)) + CStr(lo_PF.hkl_multi(il, 1)) + CStr(lo_PF.hkl_multi(il, 3)) + ")" + vbCrLf
                        txt = txt + " - Weigth = " + CStr(lo_PF.hkl_poids(il)) + vbCrLf
                    Next
                End If

                txt = txt + " - Regular Grid = " + CStr(lo_PF.Regular_Grid) + vbCrLf
                txt = txt + " - 2Theta = " + lo_PF.tet2.ToString + vbCrLf
                txt = txt + " - Theta = " + lo_PF.tet.ToString + vbCrLf
                txt = txt + " - BkGd left 2Theta = " + lo_PF.tet2bdf_inf.ToString + vbCrLf
                txt = txt + " - BkGd right 2Theta = " + lo_PF.tet2bdf_sup.ToString + vbCrLf

                ' Regular grids report their Chi and Phi steps and counts. Any other grid reports
                ' only the point count in nbpo_crm.
                If lo_PF.Regular_Grid Then
                    txt = txt + " - Chi step = " + lo_PF.PasKhi.ToString + vbCrLf
                    txt = txt + " - Scan Code = " + lo_PF.ICode_Scan.ToString + vbCrLf
                    txt = txt + " - Phi step = " + lo_PF.PasPhi.ToString + vbCrLf
                    txt = txt + " - Number of Chi = " + lo_PF.Nbe_Cour.ToString + vbCrLf
                    txt = txt + " - Number of Phi = " + lo_PF.Nbe_Cases.ToString + vbCrLf
                Else
                    txt = txt + " - Number of Points = " + lo_PF.nbpo_crm.ToString + vbCrLf
                End If

                txt = txt + " - Time per step =: " + lo_PF.Temps_Pas.ToString + vbCrLf
                txt = txt + " - Time per step for BkGd = " + lo_PF.Temps_BDF.ToString + vbCrLf
                txt = txt + " - Time per step for Defocussing = " + lo_PF.Temps_Defoc.ToString + vbCrLf
                txt = txt + " - Collimator Hight = " + lo_PF.Collimateur_Hauteur.ToString + vbCrLf
                txt = txt + " - Collimator Width = " + lo_PF.Collimateur_Largeur.ToString + vbCrLf
                txt = txt + " - Slices Hight = " + lo_PF.Fentes_Hauteur.ToString + vbCrLf
                txt = txt + " - Slices Width = " + lo_PF.Fentes_Largeur.ToString + vbCrLf

                txt = txt + " - Norme = " + lo_PF.Norme.ToString + vbCrLf
                txt = txt + " - Max. Intensity = " + lo_PF.Intens_Max.ToString + vbCrLf
                txt = txt + " - Min. Intensity = " + lo_PF.Intens_Min.ToString + vbCrLf
                txt = txt + " - Min. Chi = " + lo_PF.Min_Khi.ToString + vbCrLf
                txt = txt + " - Max. Chi = " + lo_PF.Max_Khi.ToString + vbCrLf

            Next

        End With

        Return txt
    End Function

    ''' <summary>
    ''' Fills Me with a weighted sum of two datasets: result = Coeff_1 * first + Coeff_2 * second,
    ''' cell by cell. Merge_succes is False unless every check passes and the sums complete. Any
    ''' failed check shows one message and leaves Me as it was.
    ''' </summary>
    Public Sub Merge_2_XIPF(ByRef lo_XIPF_1 As XIPF,
                            ByRef lo_XIPF_2 As XIPF,
                            ByRef Coeff_1 As Single,
                            ByRef Coeff_2 As Single,
                            Optional ByRef Merge_succes As Boolean = True)
        Merge_succes = False
        Dim message As String
        Dim reponse As DialogResult

        ' Or does not short-circuit, so both counts are always evaluated. A zero in either dataset
        ' fails before any per-figure check runs.
        If lo_XIPF_1.NBpolefigure = 0 Or lo_XIPF_2.NBpolefigure = 0 Then
            message = "The merge function failed, one or both of the files contains no pole figure."

        ElseIf lo_XIPF_1.NBpolefigure <> lo_XIPF_2.NBpolefigure Then
            message = "The merge function failed, the number of pole figures is not the same in the files."
        Else

            ' Figures are paired by position, not by (hkl). The first mismatch jumps straight to
            ' the error dialog, skipping the phase checks.
            For il As Integer = 1 To lo_XIPF_1.NBpolefigure

                ' All four index slots 0 to 3 must match, unlike the report above, which prints
                ' only three of them.
                If lo_XIPF_1.Les_figure_pole(il - 1).hkl(0) <> lo_XIPF_2.Les_figure_pole(il - 1).hkl(0) Or
                        lo_XIPF_1.Les_figure_pole(il - 1).hkl(1) <> lo_XIPF_2.Les_figure_pole(il - 1).hkl(1) Or
                        lo_XIPF_1.Les_figure_pole(il - 1).hkl(2) <> lo_XIPF_2.Les_figure_pole(il - 1).hkl(2) Or
                        lo_XIPF_1.Les_figure_pole(il - 1).hkl(3) <> lo_XIPF_2.Les_figure_pole(il - 1).hkl(3) Then
                    message = "The merge function failed, there are discrepancies in the Miller indices (hkl) of the pole figures."
                    GoTo Exit_on_error

                ElseIf lo_XIPF_1.Les_figure_pole(il - 1).PF_Type <> lo_XIPF_2.Les_figure_pole(il - 1).PF_Type Then
                    message = "The merge function failed, the pole figure types are different."
                    GoTo Exit_on_error

                ElseIf lo_XIPF_1.Les_figure_pole(il - 1).Regular_Grid <> lo_XIPF_2.Les_figure_pole(il - 1).Regular_Grid Then
                    message = "The merge function failed, the measurement grids are different."
                    GoTo Exit_on_error

                ElseIf lo_XIPF_1.Les_figure_pole(il - 1).PasKhi <> lo_XIPF_2.Les_figure_pole(il - 1).PasKhi Then
                    message = "The merge function failed, the measurement grids are different."
                    GoTo Exit_on_error

                ElseIf lo_XIPF_1.Les_figure_pole(il - 1).PasPhi <> lo_XIPF_2.Les_figure_pole(il - 1).PasPhi Then
                    message = "The merge function failed, the measurement grids are different."
                    GoTo Exit_on_error

                ElseIf lo_XIPF_2.Les_figure_pole(il - 1).Nbe_Cour < lo_XIPF_1.Les_figure_pole(il - 1).Nbe_Cour Or
                        lo_XIPF_2.Les_figure_pole(il - 1).Nbe_Cases < lo_XIPF_1.Les_figure_pole(il - 1).Nbe_Cases Then
                    message = "The merge function failed, the measurement grids are different."
                    GoTo Exit_on_error

                End If

            Next il


            ' Phase checks run only once every figure has passed. A failure here sets message and
            ' falls through to the error label rather than using GoTo.
            If lo_XIPF_1.Lo_Sample.la_Phase.Spatial_Grp <> lo_XIPF_2.Lo_Sample.la_Phase.Spatial_Grp Then
                message = "The merge function failed, the phases have different space group."

            ElseIf lo_XIPF_1.Lo_Sample.la_Phase.latt_a <> lo_XIPF_2.Lo_Sample.la_Phase.latt_a Or
                    lo_XIPF_1.Lo_Sample.la_Phase.Latt_b <> lo_XIPF_2.Lo_Sample.la_Phase.Latt_b Or
                    lo_XIPF_1.Lo_Sample.la_Phase.latt_c <> lo_XIPF_2.Lo_Sample.la_Phase.latt_c Or
                    lo_XIPF_1.Lo_Sample.la_Phase.latt_al <> lo_XIPF_2.Lo_Sample.la_Phase.latt_al Or
                    lo_XIPF_1.Lo_Sample.la_Phase.latt_be <> lo_XIPF_2.Lo_Sample.la_Phase.latt_be Or
                    lo_XIPF_1.Lo_Sample.la_Phase.latt_ga <> lo_XIPF_2.Lo_Sample.la_Phase.latt_ga Then
                message = "The merge function failed, the phases have different lattice parameters."

            Else ' The check is finished

                ' The check part is ok. 
                ' Copy of the general data
                NBpolefigure = lo_XIPF_1.NBpolefigure
                ' The sample, phase and figure metadata all come from the first dataset. The
                ' second contributes only intensities.
                Lo_Sample = lo_XIPF_1.Lo_Sample

                ' The new list of pole figures is built
                For Each lo_pole_fig In lo_XIPF_1.Les_figure_pole
                    Les_figure_pole.Add(lo_pole_fig.Clone())
                Next

                ' Copy of the ODF data.
                l_ODF = lo_XIPF_1.l_ODF.Clone()
                ' The ODF keeps the first dataset's other fields but is reset to fixed orders 22,
                ' 22 and 21.
                l_ODF.Lmaxp = 22
                l_ODF.lmaxpp = 22
                l_ODF.lmaxi = 21
                ' ReDim takes an upper bound, so lmaxpp = 22 gives arrays indexed 0 to 20, which
                ' is 21 elements. Any values they held are discarded.
                ReDim l_ODF.Spectre_Reel(l_ODF.lmaxpp - 2)
                ReDim l_ODF.Spectre_Imag(l_ODF.lmaxpp - 2)
                l_ODF.Nb_Iteration = 1
                ' With Nb_Iteration = 1, this holds a single element at index 0.
                ReDim l_ODF.Sum_Neg_Values(l_ODF.Nb_Iteration - 1)
                l_ODF.Fdeg_Min = 0.0
                l_ODF.Fdeg_Min = 1.0
                l_ODF.Texture_Index = 1.0

                ' The next step is to merge the pole figures
                For il_PF As Integer = 0 To NBpolefigure - 1
                    ' The merged figure gets its own arrays, so the sums leave the first set's data as it is.
                    Les_figure_pole(il_PF).intensite_reg = CType(Les_figure_pole(il_PF).intensite_reg?.Clone(), Single(,))
                    Les_figure_pole(il_PF).bdf_inf_reg = CType(Les_figure_pole(il_PF).bdf_inf_reg?.Clone(), Single(,))
                    Les_figure_pole(il_PF).bdf_sup_reg = CType(Les_figure_pole(il_PF).bdf_sup_reg?.Clone(), Single(,))
                    ' Grid indices start at 1 and run to Nbe_Cour for Chi and Nbe_Cases for Phi.
                    ' The bounds come from the figures taken from the first set. The second set's
                    ' figures are indexed with the same counts, since their counts were checked
                    ' to be at least as large.
                    For il_CH As Integer = 1 To Les_figure_pole(il_PF).Nbe_Cour
                        For il_PH As Integer = 1 To Les_figure_pole(il_PF).Nbe_Cases

                            ' Worked example: Coeff_1 = 0.5, Coeff_2 = 0.5, with cells 100 and 60,
                            ' gives 80. Coeff_1 = 1 with Coeff_2 = -1 gives a difference of 40.
                            Les_figure_pole(il_PF).intensite_reg(il_CH, il_PH) =
                                Coeff_1 * lo_XIPF_1.Les_figure_pole(il_PF).intensite_reg(il_CH, il_PH) +
                                Coeff_2 * lo_XIPF_2.Les_figure_pole(il_PF).intensite_reg(il_CH, il_PH)
                            Les_figure_pole(il_PF).bdf_inf_reg(il_CH, il_PH) =
                                Coeff_1 * lo_XIPF_1.Les_figure_pole(il_PF).bdf_inf_reg(il_CH, il_PH) +
                                Coeff_2 * lo_XIPF_2.Les_figure_pole(il_PF).bdf_inf_reg(il_CH, il_PH)
                            Les_figure_pole(il_PF).bdf_sup_reg(il_CH, il_PH) =
                                Coeff_1 * lo_XIPF_1.Les_figure_pole(il_PF).bdf_sup_reg(il_CH, il_PH) +
                                Coeff_2 * lo_XIPF_2.Les_figure_pole(il_PF).bdf_sup_reg(il_CH, il_PH)

                        Next
                    Next
                Next

                ' Success is flagged only after every cell has been written, and Exit Sub keeps
                ' the success path away from the error dialog below.
                Merge_succes = True
                Exit Sub

            End If

        End If

' Reached either by GoTo from a figure check or by falling through from a count or phase check. In
' both cases message is already set and Merge_succes is still False.
Exit_on_error:
        ' The dialog is titled "echec" and shows the message from the failed check. Nothing in Me
        ' has been modified by this point.
        Dim Boite As New MessageBox(message, False, False, "echec")
        reponse = Boite.ShowDialog()

        If ( _
             reponse = DialogResult.Yes _
             ) Then

        ElseIf ( _
             reponse = DialogResult.No _
             ) Then

        End If

    End Sub
End Class
