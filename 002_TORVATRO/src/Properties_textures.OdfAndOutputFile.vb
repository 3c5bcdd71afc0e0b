' Computes orientation-distribution sections for the loaded texture data, derives polycrystal
' physical properties from them, and records the results. Btn_prop_Click drives the run. It clears
' the pole-figure list and calls Calcul_ODF, which builds lo_ODF_Sections_properties according to
' the data type code. It then copies that object's Euler grid counts and steps into shared
' variables, runs the calculations whose check boxes are ticked, and finally calls
' write_output_file. Put_Param_CLMN mirrors stored ODF parameters into the form's controls, and
' Put_XIPF turns the laprp grid into a regular pole figure appended to Lo_XIPF_Properties for
' display. Calcul_ODF must run before the shared grid variables are read, because they come from
' the section object it creates.
Option Strict Off
Option Explicit On
Imports System.IO
Partial Public Class Properties_textures
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds a new Euler_Section for the current data type code and computes its sections on a
    ''' 5-degree grid, with phi1 and phi2 up to 360 and Phi up to 180. For a code that is not
    ''' listed, nothing is assigned, so lo_ODF_Sections_properties keeps whatever it already held.
    ''' It is Nothing only if no earlier run set it, and Btn_prop_Click relies on that Nothing to
    ''' detect missing data.
    ''' </summary>
    Private Sub Calcul_ODF()
        'CALCUL des SECTIONS de l'ODF
        Select Case lecode_type_data
            ' Coefficient-based data: the ODF parameters already held in lo_odf_properties are
            ' first shown in the form controls, then the sections are computed by the
            ' CLMN-specific routine rather than from discrete orientations.
            Case Is = "CLMN"
                Put_Param_CLMN(lo_odf_properties.lmaxpp, lo_odf_properties.lmaxi, lo_odf_properties.Isotropic_Part, lo_odf_properties.Gauss_Phi_0, lo_odf_properties.Sample_Symetry, lo_odf_properties.Boxing, lo_odf_properties.Box_Size)
                lo_ODF_Sections_properties = New Euler_Section
                lo_ODF_Sections_properties.l_ODF = lo_odf_properties
                lo_ODF_Sections_properties.Type = 1
                ' The three steps and three maxima must be set before the section routine runs on
                ' the next lines; the same six values are repeated in every branch, so a change to
                ' the grid has to be made in all four.
                lo_ODF_Sections_properties.Pas_Phi1 = 5.0
                lo_ODF_Sections_properties.Pas_Phi0 = 5.0
                lo_ODF_Sections_properties.Pas_Phi2 = 5.0
                lo_ODF_Sections_properties.Phi1MaxVal = 360.0
                lo_ODF_Sections_properties.Phi0MaxVal = 180.0
                lo_ODF_Sections_properties.Phi2MaxVal = 360.0
                lo_ODF_Sections_properties.Calcul_Sections_CLMN_VB(mypath, DirName_TORVATRO_properties)
            ' Orientation-list data: the Euler angles, weights and map values of Lo_xipf_trace are
            ' copied with Clone, so the section object gets its own Single arrays and later
            ' changes to their elements do not alter the trace arrays.
            Case Is = "ORLI"
                lo_ODF_Sections_properties = New Euler_Section
                ODF_CLMN.Read_Param_CLMN("properties")
                lo_ODF_Sections_properties.Euler_Phi1 = CType(Lo_xipf_trace.Euler_Phi1.Clone, Single())
                lo_ODF_Sections_properties.Euler_Phi = CType(Lo_xipf_trace.Euler_Phi.Clone, Single())
                lo_ODF_Sections_properties.Euler_Phi2 = CType(Lo_xipf_trace.Euler_Phi2.Clone, Single())
                lo_ODF_Sections_properties.Poids = CType(Lo_xipf_trace.Poids.Clone, Single())
                lo_ODF_Sections_properties.current_Map_Value = CType(Lo_xipf_trace.current_Map_Value.Clone, Single())
                ' Unlike the arrays, l_ODF is assigned straight from the trace and the phase is
                ' then set through the section's l_ODF; for ORLI the phase comes from lo_ORLI.
                lo_ODF_Sections_properties.l_ODF = Lo_xipf_trace.l_ODF
                lo_ODF_Sections_properties.l_ODF.la_phase = lo_ORLI.laphase
                lo_ODF_Sections_properties.Type = 1
                lo_ODF_Sections_properties.Pas_Phi1 = 5.0
                lo_ODF_Sections_properties.Pas_Phi0 = 5.0
                lo_ODF_Sections_properties.Pas_Phi2 = 5.0
                lo_ODF_Sections_properties.Phi1MaxVal = 360.0
                lo_ODF_Sections_properties.Phi0MaxVal = 180.0
                lo_ODF_Sections_properties.Phi2MaxVal = 360.0
                ' The discrete-orientation branches use Calcul_Sections_VB, while the CLMN branch
                ' uses Calcul_Sections_CLMN_VB.
                lo_ODF_Sections_properties.Calcul_Sections_VB(mypath, DirName_TORVATRO_properties)
            ' EBSD and E_3D are identical to each other; they differ from ORLI only in taking the
            ' phase from the trace's sample instead of lo_ORLI.
            Case Is = "EBSD"
                lo_ODF_Sections_properties = New Euler_Section
                ODF_CLMN.Read_Param_CLMN("properties")
                lo_ODF_Sections_properties.Euler_Phi1 = CType(Lo_xipf_trace.Euler_Phi1.Clone, Single())
                lo_ODF_Sections_properties.Euler_Phi = CType(Lo_xipf_trace.Euler_Phi.Clone, Single())
                lo_ODF_Sections_properties.Euler_Phi2 = CType(Lo_xipf_trace.Euler_Phi2.Clone, Single())
                lo_ODF_Sections_properties.Poids = CType(Lo_xipf_trace.Poids.Clone, Single())
                lo_ODF_Sections_properties.current_Map_Value = CType(Lo_xipf_trace.current_Map_Value.Clone, Single())
                lo_ODF_Sections_properties.l_ODF = Lo_xipf_trace.l_ODF
                lo_ODF_Sections_properties.l_ODF.la_phase = Lo_xipf_trace.Lo_Sample.la_Phase
                lo_ODF_Sections_properties.Type = 1
                lo_ODF_Sections_properties.Pas_Phi1 = 5.0
                lo_ODF_Sections_properties.Pas_Phi0 = 5.0
                lo_ODF_Sections_properties.Pas_Phi2 = 5.0
                lo_ODF_Sections_properties.Phi1MaxVal = 360.0
                lo_ODF_Sections_properties.Phi0MaxVal = 180.0
                lo_ODF_Sections_properties.Phi2MaxVal = 360.0
                lo_ODF_Sections_properties.Calcul_Sections_VB(mypath, DirName_TORVATRO_properties)
            Case Is = "E_3D"
                lo_ODF_Sections_properties = New Euler_Section
                ODF_CLMN.Read_Param_CLMN("properties")
                lo_ODF_Sections_properties.Euler_Phi1 = CType(Lo_xipf_trace.Euler_Phi1.Clone, Single())
                lo_ODF_Sections_properties.Euler_Phi = CType(Lo_xipf_trace.Euler_Phi.Clone, Single())
                lo_ODF_Sections_properties.Euler_Phi2 = CType(Lo_xipf_trace.Euler_Phi2.Clone, Single())
                lo_ODF_Sections_properties.Poids = CType(Lo_xipf_trace.Poids.Clone, Single())
                lo_ODF_Sections_properties.current_Map_Value = CType(Lo_xipf_trace.current_Map_Value.Clone, Single())
                lo_ODF_Sections_properties.l_ODF = Lo_xipf_trace.l_ODF
                lo_ODF_Sections_properties.l_ODF.la_phase = Lo_xipf_trace.Lo_Sample.la_Phase
                lo_ODF_Sections_properties.Type = 1
                lo_ODF_Sections_properties.Pas_Phi1 = 5.0
                lo_ODF_Sections_properties.Pas_Phi0 = 5.0
                lo_ODF_Sections_properties.Pas_Phi2 = 5.0
                lo_ODF_Sections_properties.Phi1MaxVal = 360.0
                lo_ODF_Sections_properties.Phi0MaxVal = 180.0
                lo_ODF_Sections_properties.Phi2MaxVal = 360.0
                lo_ODF_Sections_properties.Calcul_Sections_VB(mypath, DirName_TORVATRO_properties)
        End Select
    End Sub
    ''' <summary>
    ''' Shows ODF parameters in the numeric and combo controls, converting each to Decimal because
    ''' NumericUpDown.Value is Decimal. A value outside a control's Minimum..Maximum makes the
    ''' assignment throw ArgumentOutOfRangeException. An empty symmetry string leaves the current
    ''' combo selection. When boxing is False, neither the method combo nor the box size is touched,
    ''' so both keep their previous state.
    ''' </summary>
    Private Sub Put_Param_CLMN(lmaxpp As Integer, lmaxi As Integer, isotropic_part As Single, Gauss_Phi As Single, Sample_Symetry As String, boxing As Boolean, Box_Size As Single)
        NUD_rang_pair_properties.Value = CDec(lmaxpp)
        NUD_rang_impair_properties.Value = CDec(lmaxi)
        NUD_Isotropic_Part_properties.Value = CDec(isotropic_part)
        NUD_Gauss_properties.Value = CDec(Gauss_Phi)
        If Sample_Symetry <> "" Then CB_Sample_Sym_properties.SelectedItem = Sample_Symetry
        If boxing Then
            CB_method_properties.SelectedItem = "Boxing"
            NUD_Box_properties.Value = CDec(Box_Size)
        End If
    End Sub
    ''' <summary>
    ''' Appends one regular-grid pole figure of type PRP, titled with titre, built from the laprp
    ''' intensity grid. It uses the shared sizes nbalpha, nbbeta and stepprop and the extremes
    ''' lemaxprop and leminprop. The target's ODF fields are reset to fixed small values before the
    ''' figure is added.
    ''' </summary>
    Private Sub Put_XIPF(titre As String)
        ' The phase is read from the section object, so Calcul_ODF must have created
        ' lo_ODF_Sections_properties first; while it is still Nothing this line raises
        ' NullReferenceException.
        Lo_XIPF_Properties.Lo_Sample.la_Phase = lo_ODF_Sections_properties.Lo_Sample.la_Phase
        With Lo_XIPF_Properties.l_ODF
            .lmaxi = 0
            .Lmaxp = 0
            .lmaxpp = 2
            .Nb_Iteration = 1
            ' ReDim without Preserve discards the previous array and leaves a single element,
            ' index 0, which the next line sets to 0.
            ReDim .Sum_Neg_Values(0)
            .Sum_Neg_Values(0) = 0
            .Texture_Index = 0
        End With
        ' The count is taken before the Add at the end, so after this call NBpolefigure equals the
        ' number of figures in the list: with two figures already stored it becomes 3, and the
        ' list grows to 3.
        Lo_XIPF_Properties.NBpolefigure = Lo_XIPF_Properties.Les_figure_pole.Count + 1
        Dim Pole_Figure As Pole_Figure = New Pole_Figure
        With Pole_Figure
            .PF_Type = "PRP"
            .Experimental = False
            .Regular_Grid = True
            .PasKhi = stepprop
            .PasPhi = stepprop
            ' Each grid size is its step count plus one, so both end points are covered: with
            ' nbalpha = 72 and stepprop = 5 there are 73 columns and phi runs from 0 to 360.
            .Nbe_Cases = nbalpha + 1
            .Nbe_Cour = nbbeta + 1
            .hkl(0) = 1
            .hkl(1) = 0
            .hkl(2) = 0
            .Norme = 1.0
            .Intens_Max = lemaxprop
            .Intens_Min = leminprop
            .message.Texte = titre
            ' Arrays are dimensioned 0..Nbe_Cour by 0..Nbe_Cases, but the loops fill only indices
            ' from 1 up, so row 0 and column 0 keep their default zeros.
            ReDim .khi_reg(.Nbe_Cour, .Nbe_Cases)
            ReDim .Phi_reg(.Nbe_Cour, .Nbe_Cases)
            ReDim .intensite_reg(.Nbe_Cour, .Nbe_Cases)
            ReDim .bdf_inf_reg(.Nbe_Cour, .Nbe_Cases)
            ReDim .bdf_sup_reg(.Nbe_Cour, .Nbe_Cases)
            ReDim .Coef_Cor_reg(.Nbe_Cour, .Nbe_Cases)
            For nalpha As Integer = 1 To .Nbe_Cases
                For beta As Integer = 1 To .Nbe_Cour
                    ' Phi follows the column index and khi the row index, and both are 0 at index
                    ' 1.
                    .Phi_reg(beta, nalpha) = (nalpha - 1) * .PasPhi
                    .khi_reg(beta, nalpha) = (beta - 1) * .PasKhi
                    ' The laprp row index is reversed: with Nbe_Cour = 19, beta = 1 (khi 0) reads
                    ' laprp(nalpha - 1, 18) and beta = 19 reads laprp(nalpha - 1, 0). laprp must
                    ' therefore span at least 0..nbalpha by 0..nbbeta.
                    .intensite_reg(beta, nalpha) = laprp(nalpha - 1, .Nbe_Cour - beta)
                    ' Every point gets zero error bands and a unit correction factor, matching the
                    ' non-experimental flag set above.
                    .bdf_inf_reg(beta, nalpha) = 0
                    .bdf_sup_reg(beta, nalpha) = 0
                    .Coef_Cor_reg(beta, nalpha) = 1
                Next beta
            Next nalpha
        End With
        Lo_XIPF_Properties.Les_figure_pole.Add(Pole_Figure)
    End Sub
    ''' <summary>
    ''' Runs one complete property calculation. Clearing the pole-figure list first means the count
    ''' tested before showing Properties_Figures reflects only figures added during this click.
    ''' </summary>
    Private Sub Btn_prop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Btn_prop.Click
        Lo_XIPF_Properties.Les_figure_pole.Clear()
        Calcul_ODF()
        'VERIF ###########################################################
        If lo_ODF_Sections_properties Is Nothing Then
            ' Reached when Calcul_ODF assigned nothing. Whatever the dialog returns, the handler
            ' ends without computing or writing the file, since no code follows the If block.
            Dim reponse_YN As DialogResult
            reponse_YN = New MessageBox("Please first load your data.", False, False, "info").ShowDialog
            Select Case reponse_YN
                Case Is = DialogResult.Yes
                Case Is = DialogResult.No
                Case Else
                    Exit Sub
            End Select
        Else
            '#################################################################
            nb_phi1 = lo_ODF_Sections_properties.Nb_Phi1
            ' The counts and steps of the freshly computed sections are copied into shared
            ' form-level variables before any calculation routine runs.
            nb_phi = lo_ODF_Sections_properties.Nb_Phi0
            nb_phi2 = lo_ODF_Sections_properties.Nb_Phi2
            pas_fi1 = lo_ODF_Sections_properties.Pas_Phi1
            pas_fi = lo_ODF_Sections_properties.Pas_Phi0
            pas_fi2 = lo_ODF_Sections_properties.Pas_Phi2
            ' Scales the constant by the fraction of the full 360 x 180 x 360 degree Euler space
            ' that the grid spans, taking (n - 1) steps times the step size for each angle. With
            ' 73, 37 and 73 points at 5 degrees, the products are 360, 180 and 360, the ratio is
            ' 1, and volume equals the constant; halving the phi1 range halves it.
            volume = (78.956835208714864 * (nb_phi1 - 1) * (nb_phi - 1) * (nb_phi2 - 1) * pas_fi1 * pas_fi * pas_fi2 / 360.0 / 180.0 / 360.0)
            ' Step angles are converted to radians, so 5 degrees gives about 0.0873.
            pas_fi1rad = pas_fi1 * Math.PI / 180
            pas_fi0rad = pas_fi * Math.PI / 180
            pas_fi2rad = pas_fi2 * Math.PI / 180

            ' The boxes are tested independently, so any combination runs, always in this fixed
            ' order.
            If CB_E.Checked Then vazycalculE()
            ' The thermal box runs two routines, because in a single-line If every statement after
            ' Then, including the one after the colon, is conditional.
            If CB_Tprop.Checked Then vazycalculA() : vazycalculTC()
            If CB_Eprop.Checked Then vazycalculER()
            If CB_Mprop.Checked Then vazycalculML()
            ' The figure window is shown only if at least one pole figure was appended since the
            ' Clear at the start of the click.
            If Lo_XIPF_Properties.Les_figure_pole.Count > 0 Then Properties_Figures.Show()
            ' The file is written on every run that reaches this point, even when no box is
            ' ticked.
            write_output_file()
            ' CB_SSSS becomes visible only after a run has completed, and the default pointer is
            ' restored once all the work is done.
            CB_SSSS.Visible = True
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If

    End Sub
    ''' <summary>
    ''' Writes the displayed inputs and results to TORVATRO_OUT_PROPERTIES_odf.txt in the working
    ''' directory, replacing any existing file. Matrix values come from control text, so they keep
    ''' the on-screen formatting, including stale values for properties not computed this run.
    ''' </summary>
    Private Sub write_output_file()
        ' The path is joined with a backslash, so DirName_TORVATRO_properties is expected without
        ' a trailing separator; one already present gives a doubled backslash.
        Dim output As StreamWriter = New StreamWriter(DirName_TORVATRO_properties & "\" & "TORVATRO_OUT_PROPERTIES_odf.txt")
        output.WriteLine("C in Voigt matrix representation (GPa)")
        ' Input stiffness rows end with a trailing four-space separator, unlike the result rows
        ' below, so a parser that splits on spaces must tolerate it.
        output.WriteLine(TB_vel00.Text & "    " & TB_vel01.Text & "    " & TB_vel02.Text & "    " & TB_vel03.Text & "    " & TB_vel04.Text & "    " & TB_vel05.Text & "    ")
        output.WriteLine(TB_vel10.Text & "    " & TB_vel11.Text & "    " & TB_vel12.Text & "    " & TB_vel13.Text & "    " & TB_vel14.Text & "    " & TB_vel15.Text & "    ")
        output.WriteLine(TB_vel20.Text & "    " & TB_vel21.Text & "    " & TB_vel22.Text & "    " & TB_vel23.Text & "    " & TB_vel24.Text & "    " & TB_vel25.Text & "    ")
        output.WriteLine(TB_vel30.Text & "    " & TB_vel31.Text & "    " & TB_vel32.Text & "    " & TB_vel33.Text & "    " & TB_vel34.Text & "    " & TB_vel35.Text & "    ")
        output.WriteLine(TB_vel40.Text & "    " & TB_vel41.Text & "    " & TB_vel42.Text & "    " & TB_vel43.Text & "    " & TB_vel44.Text & "    " & TB_vel45.Text & "    ")
        output.WriteLine(TB_vel50.Text & "    " & TB_vel51.Text & "    " & TB_vel52.Text & "    " & TB_vel53.Text & "    " & TB_vel54.Text & "    " & TB_vel55.Text & "    ")
        output.WriteLine("Voigt")
        ' The Voigt, Reuss and Hill blocks are copied from the labels as displayed, six rows of
        ' six values each, with no trailing separator.
        output.WriteLine(lbl_ResV_00.Text & "    " & lbl_ResV_01.Text & "    " & lbl_ResV_02.Text & "    " & lbl_ResV_03.Text & "    " & lbl_ResV_04.Text & "    " & lbl_ResV_05.Text)
        output.WriteLine(lbl_ResV_10.Text & "    " & lbl_ResV_11.Text & "    " & lbl_ResV_12.Text & "    " & lbl_ResV_13.Text & "    " & lbl_ResV_14.Text & "    " & lbl_ResV_15.Text)
        output.WriteLine(lbl_ResV_20.Text & "    " & lbl_ResV_21.Text & "    " & lbl_ResV_22.Text & "    " & lbl_ResV_23.Text & "    " & lbl_ResV_24.Text & "    " & lbl_ResV_25.Text)
        output.WriteLine(lbl_ResV_30.Text & "    " & lbl_ResV_31.Text & "    " & lbl_ResV_32.Text & "    " & lbl_ResV_33.Text & "    " & lbl_ResV_34.Text & "    " & lbl_ResV_35.Text)
        output.WriteLine(lbl_ResV_40.Text & "    " & lbl_ResV_41.Text & "    " & lbl_ResV_42.Text & "    " & lbl_ResV_43.Text & "    " & lbl_ResV_44.Text & "    " & lbl_ResV_45.Text)
        output.WriteLine(lbl_ResV_50.Text & "    " & lbl_ResV_51.Text & "    " & lbl_ResV_52.Text & "    " & lbl_ResV_53.Text & "    " & lbl_ResV_54.Text & "    " & lbl_ResV_55.Text)
        output.WriteLine("Reuss")
        output.WriteLine(lbl_ResR_00.Text & "    " & lbl_ResR_01.Text & "    " & lbl_ResR_02.Text & "    " & lbl_ResR_03.Text & "    " & lbl_ResR_04.Text & "    " & lbl_ResR_05.Text)
        output.WriteLine(lbl_ResR_10.Text & "    " & lbl_ResR_11.Text & "    " & lbl_ResR_12.Text & "    " & lbl_ResR_13.Text & "    " & lbl_ResR_14.Text & "    " & lbl_ResR_15.Text)
        output.WriteLine(lbl_ResR_20.Text & "    " & lbl_ResR_21.Text & "    " & lbl_ResR_22.Text & "    " & lbl_ResR_23.Text & "    " & lbl_ResR_24.Text & "    " & lbl_ResR_25.Text)
        output.WriteLine(lbl_ResR_30.Text & "    " & lbl_ResR_31.Text & "    " & lbl_ResR_32.Text & "    " & lbl_ResR_33.Text & "    " & lbl_ResR_34.Text & "    " & lbl_ResR_35.Text)
        output.WriteLine(lbl_ResR_40.Text & "    " & lbl_ResR_41.Text & "    " & lbl_ResR_42.Text & "    " & lbl_ResR_43.Text & "    " & lbl_ResR_44.Text & "    " & lbl_ResR_45.Text)
        output.WriteLine(lbl_ResR_50.Text & "    " & lbl_ResR_51.Text & "    " & lbl_ResR_52.Text & "    " & lbl_ResR_53.Text & "    " & lbl_ResR_54.Text & "    " & lbl_ResR_55.Text)
        output.WriteLine("Hill")
        output.WriteLine(lbl_ResH_00.Text & "    " & lbl_ResH_01.Text & "    " & lbl_ResH_02.Text & "    " & lbl_ResH_03.Text & "    " & lbl_ResH_04.Text & "    " & lbl_ResH_05.Text)
        output.WriteLine(lbl_ResH_10.Text & "    " & lbl_ResH_11.Text & "    " & lbl_ResH_12.Text & "    " & lbl_ResH_13.Text & "    " & lbl_ResH_14.Text & "    " & lbl_ResH_15.Text)
        output.WriteLine(lbl_ResH_20.Text & "    " & lbl_ResH_21.Text & "    " & lbl_ResH_22.Text & "    " & lbl_ResH_23.Text & "    " & lbl_ResH_24.Text & "    " & lbl_ResH_25.Text)
        output.WriteLine(lbl_ResH_30.Text & "    " & lbl_ResH_31.Text & "    " & lbl_ResH_32.Text & "    " & lbl_ResH_33.Text & "    " & lbl_ResH_34.Text & "    " & lbl_ResH_35.Text)
        output.WriteLine(lbl_ResH_40.Text & "    " & lbl_ResH_41.Text & "    " & lbl_ResH_42.Text & "    " & lbl_ResH_43.Text & "    " & lbl_ResH_44.Text & "    " & lbl_ResH_45.Text)
        output.WriteLine(lbl_ResH_50.Text & "    " & lbl_ResH_51.Text & "    " & lbl_ResH_52.Text & "    " & lbl_ResH_53.Text & "    " & lbl_ResH_54.Text & "    " & lbl_ResH_55.Text)

        output.WriteLine("Compliance - Voigt")
        ' Compliance matrices are read directly from the 1-based arrays CompliV, CompliR and
        ' CompliH, indices 1 to 6. They are formatted with ToString, which follows the machine's
        ' culture settings, including the decimal separator.
        output.WriteLine(CompliV(1, 1).ToString & "    " & CompliV(1, 2).ToString & "    " & CompliV(1, 3).ToString & "    " & CompliV(1, 4).ToString & "    " & CompliV(1, 5).ToString & "    " & CompliV(1, 6).ToString)
        output.WriteLine(CompliV(2, 1).ToString & "    " & CompliV(2, 2).ToString & "    " & CompliV(2, 3).ToString & "    " & CompliV(2, 4).ToString & "    " & CompliV(2, 5).ToString & "    " & CompliV(2, 6).ToString)
        output.WriteLine(CompliV(3, 1).ToString & "    " & CompliV(3, 2).ToString & "    " & CompliV(3, 3).ToString & "    " & CompliV(3, 4).ToString & "    " & CompliV(3, 5).ToString & "    " & CompliV(3, 6).ToString)
        output.WriteLine(CompliV(4, 1).ToString & "    " & CompliV(4, 2).ToString & "    " & CompliV(4, 3).ToString & "    " & CompliV(4, 4).ToString & "    " & CompliV(4, 5).ToString & "    " & CompliV(4, 6).ToString)
        output.WriteLine(CompliV(5, 1).ToString & "    " & CompliV(5, 2).ToString & "    " & CompliV(5, 3).ToString & "    " & CompliV(5, 4).ToString & "    " & CompliV(5, 5).ToString & "    " & CompliV(5, 6).ToString)
        output.WriteLine(CompliV(6, 1).ToString & "    " & CompliV(6, 2).ToString & "    " & CompliV(6, 3).ToString & "    " & CompliV(6, 4).ToString & "    " & CompliV(6, 5).ToString & "    " & CompliV(6, 6).ToString)

        output.WriteLine("Compliance - Reuss")
        output.WriteLine(CompliR(1, 1).ToString & "    " & CompliR(1, 2).ToString & "    " & CompliR(1, 3).ToString & "    " & CompliR(1, 4).ToString & "    " & CompliR(1, 5).ToString & "    " & CompliR(1, 6).ToString)
        output.WriteLine(CompliR(2, 1).ToString & "    " & CompliR(2, 2).ToString & "    " & CompliR(2, 3).ToString & "    " & CompliR(2, 4).ToString & "    " & CompliR(2, 5).ToString & "    " & CompliR(2, 6).ToString)
        output.WriteLine(CompliR(3, 1).ToString & "    " & CompliR(3, 2).ToString & "    " & CompliR(3, 3).ToString & "    " & CompliR(3, 4).ToString & "    " & CompliR(3, 5).ToString & "    " & CompliR(3, 6).ToString)
        output.WriteLine(CompliR(4, 1).ToString & "    " & CompliR(4, 2).ToString & "    " & CompliR(4, 3).ToString & "    " & CompliR(4, 4).ToString & "    " & CompliR(4, 5).ToString & "    " & CompliR(4, 6).ToString)
        output.WriteLine(CompliR(5, 1).ToString & "    " & CompliR(5, 2).ToString & "    " & CompliR(5, 3).ToString & "    " & CompliR(5, 4).ToString & "    " & CompliR(5, 5).ToString & "    " & CompliR(5, 6).ToString)
        output.WriteLine(CompliR(6, 1).ToString & "    " & CompliR(6, 2).ToString & "    " & CompliR(6, 3).ToString & "    " & CompliR(6, 4).ToString & "    " & CompliR(6, 5).ToString & "    " & CompliR(6, 6).ToString)

        output.WriteLine("Compliance - Hill")
        output.WriteLine(CompliH(1, 1).ToString & "    " & CompliH(1, 2).ToString & "    " & CompliH(1, 3).ToString & "    " & CompliH(1, 4).ToString & "    " & CompliH(1, 5).ToString & "    " & CompliH(1, 6).ToString)
        output.WriteLine(CompliH(2, 1).ToString & "    " & CompliH(2, 2).ToString & "    " & CompliH(2, 3).ToString & "    " & CompliH(2, 4).ToString & "    " & CompliH(2, 5).ToString & "    " & CompliH(2, 6).ToString)
        output.WriteLine(CompliH(3, 1).ToString & "    " & CompliH(3, 2).ToString & "    " & CompliH(3, 3).ToString & "    " & CompliH(3, 4).ToString & "    " & CompliH(3, 5).ToString & "    " & CompliH(3, 6).ToString)
        output.WriteLine(CompliH(4, 1).ToString & "    " & CompliH(4, 2).ToString & "    " & CompliH(4, 3).ToString & "    " & CompliH(4, 4).ToString & "    " & CompliH(4, 5).ToString & "    " & CompliH(4, 6).ToString)
        output.WriteLine(CompliH(5, 1).ToString & "    " & CompliH(5, 2).ToString & "    " & CompliH(5, 3).ToString & "    " & CompliH(5, 4).ToString & "    " & CompliH(5, 5).ToString & "    " & CompliH(5, 6).ToString)
        output.WriteLine(CompliH(6, 1).ToString & "    " & CompliH(6, 2).ToString & "    " & CompliH(6, 3).ToString & "    " & CompliH(6, 4).ToString & "    " & CompliH(6, 5).ToString & "    " & CompliH(6, 6).ToString)

        ' StreamWriter opened from a path uses UTF-8 by default, so the µ and ° characters in
        ' these headers are written as multi-byte UTF-8 sequences.
        output.WriteLine("Thermal Expansion Coefficient (µstrain/°C)")
        ' Three-by-three tensors follow in pairs: the single-crystal input from the text boxes,
        ' then the polycrystal result from the labels.
        output.WriteLine(TB_Alpha00.Text & "    " & TB_Alpha01.Text & "    " & TB_Alpha02.Text)
        output.WriteLine(TB_Alpha10.Text & "    " & TB_Alpha11.Text & "    " & TB_Alpha12.Text)
        output.WriteLine(TB_Alpha20.Text & "    " & TB_Alpha21.Text & "    " & TB_Alpha22.Text)

        output.WriteLine("Thermal Expansion Coefficient (µstrain/°C) - Polycrystal")
        output.WriteLine(lbl_Alpha_00.Text & "    " & lbl_Alpha_01.Text & "    " & lbl_Alpha_02.Text)
        output.WriteLine(lbl_Alpha_10.Text & "    " & lbl_Alpha_11.Text & "    " & lbl_Alpha_12.Text)
        output.WriteLine(lbl_Alpha_20.Text & "    " & lbl_Alpha_21.Text & "    " & lbl_Alpha_22.Text)

        output.WriteLine("Thermal Conductivity (W/m.°C)")
        output.WriteLine(TB_TC00.Text & "    " & TB_TC01.Text & "    " & TB_TC02.Text)
        output.WriteLine(TB_TC10.Text & "    " & TB_TC11.Text & "    " & TB_TC12.Text)
        output.WriteLine(TB_TC20.Text & "    " & TB_TC21.Text & "    " & TB_TC22.Text)

        output.WriteLine("Thermal Conductivity (W/m.°C) - Polycrystal")
        output.WriteLine(lbl_TC_00.Text & "    " & lbl_TC_01.Text & "    " & lbl_TC_02.Text)
        output.WriteLine(lbl_TC_10.Text & "    " & lbl_TC_11.Text & "    " & lbl_TC_12.Text)
        output.WriteLine(lbl_TC_20.Text & "    " & lbl_TC_21.Text & "    " & lbl_TC_22.Text)

        output.WriteLine("Electrical Resistivity (µohm.cm)")
        output.WriteLine(TB_ER00.Text & "    " & TB_ER01.Text & "    " & TB_ER02.Text)
        output.WriteLine(TB_ER10.Text & "    " & TB_ER11.Text & "    " & TB_ER12.Text)
        output.WriteLine(TB_ER20.Text & "    " & TB_ER21.Text & "    " & TB_ER22.Text)

        output.WriteLine("Electrical Resistivity (µohm.cm) - Polycrystal")
        output.WriteLine(lbl_ER_00.Text & "    " & lbl_ER_01.Text & "    " & lbl_ER_02.Text)
        output.WriteLine(lbl_ER_10.Text & "    " & lbl_ER_11.Text & "    " & lbl_ER_12.Text)
        output.WriteLine(lbl_ER_20.Text & "    " & lbl_ER_21.Text & "    " & lbl_ER_22.Text)

        output.WriteLine("Mechanical Loss Coefficients (tan delta)")
        output.WriteLine(TB_ML00.Text & "    " & TB_ML01.Text & "    " & TB_ML02.Text)
        output.WriteLine(TB_ML10.Text & "    " & TB_ML11.Text & "    " & TB_ML12.Text)
        output.WriteLine(TB_ML20.Text & "    " & TB_ML21.Text & "    " & TB_ML22.Text)

        output.WriteLine("Mechanical Loss Coefficients (tan delta) - Polycrystal")
        output.WriteLine(lbl_ML_00.Text & "    " & lbl_ML_01.Text & "    " & lbl_ML_02.Text)
        output.WriteLine(lbl_ML_10.Text & "    " & lbl_ML_11.Text & "    " & lbl_ML_12.Text)
        output.WriteLine(lbl_ML_20.Text & "    " & lbl_ML_21.Text & "    " & lbl_ML_22.Text)

        ' Close flushes and releases the file before the confirmation dialog opens, so the file is
        ' complete on disk while the message is shown.
        output.Close()

        Dim reponse_YN As DialogResult
        ' As in the click handler, every dialog result leads to the end of the method, because
        ' nothing follows the Select block.
        reponse_YN = New MessageBox("The file TORVATRO_OUT_PROPERTIES_odf.TXT has been created in your working directory", False, False, "succes").ShowDialog
        Select Case reponse_YN
            Case Is = DialogResult.Yes
            Case Is = DialogResult.No
            Case Else
                Exit Sub
        End Select

    End Sub

End Class
