' Validates the run settings, writes the solver input files, runs the external VPSC solver and
' then loads its binary results into per-pixel EBSD maps. The click handler stops at the first
' failed check, and every one of its dialogs leads to an exit whatever the answer. If the texture
' file is written, it launches VPSC_Fortran and then calls read_results. read_results reads
' Fichier_res.bin in a fixed order: the point count, the system counts, four 3x3 tensors, the slip
' and twin indices, and then one block per per-point quantity. It converts the stresses to
' Cartesian and von Mises values and scatters every point into the form-level CP_EBSD_* and
' CP_STRESS_* arrays through loc_indice_pix. It records min/max ranges and redraws the maps with
' Trace_les_carto, so the read order must match the file's layout exactly.
Imports System.IO
Imports System.Math

Partial Public Class Crystal_Plasticity_EBSD
    Inherits System.Windows.Forms.Form


    Private Sub Btn_Run_Simu_Click(sender As Object, e As EventArgs) Handles Btn_Run_Simu.Click
        ' CheckIfRunning is given the solver's process name; while it returns True the handler
        ' stops, because the Yes branch, the empty No branch and the fall-through all exit.
        If Public_Functions.CheckIfRunning("Fortran_VPSC_EBSD") = True Then
            Dim the_choice As DialogResult = New MessageBox("Another calculation is running, please wait for its end before launch another." & vbCrLf & "We also recommand to don't have the sets of date in the same folder", False, False, "echec").ShowDialog
            If the_choice = Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
            If the_choice = Windows.Forms.DialogResult.No Then

            End If
            Exit Sub
        End If
        ' nbcomp of zero means no slip system family is selected, so there is nothing to simulate.
        If nbcomp = 0 Then
            Dim the_choice As DialogResult = New MessageBox("Please select at least one slip system family", False, False, "info").ShowDialog
            If the_choice = Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
            If the_choice = Windows.Forms.DialogResult.No Then

            End If
            Exit Sub
        End If

        ' Only with the velocity-gradient option is velgrad.dat under mypath\vpsc required;
        ' otherwise its absence is ignored.
        If RB_UseVelGrad.Checked = True Then
            If File.Exists(mypath & "\vpsc\velgrad.dat") = False Then
                Dim the_choice As DialogResult = New MessageBox("Please laod the velocity gradient file, you can generate it in flowline simulations", False, False, "info").ShowDialog
                If the_choice = Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                End If
                If the_choice = Windows.Forms.DialogResult.No Then

                End If
                Exit Sub
            End If
        End If


        flag_Energy = False
        flag_Energy = True

        ' nb_tot_SS_and_TW counts slip and twin systems together; zero stops the run before any
        ' file is written.
        If nb_tot_SS_and_TW = 0 Then
            Dim the_choice As DialogResult = New MessageBox("Please select first the slip systems", False, False, "info").ShowDialog
            If the_choice = Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
            If the_choice = Windows.Forms.DialogResult.No Then

            End If
            Exit Sub
        End If

        ' The button is disabled before the input files are written and is re-enabled on the
        ' success path after results are read.
        Btn_Run_Simu.Enabled = False

        ' The control file is written first, then the texture file, and only then is the solver
        ' started, so the solver sees both inputs of this run.
        writeCTL_EBSD()

        ' The solver runs only when writesmt_EBSD returns True for texin.dat.
        If writesmt_EBSD(mypath & "\vpsc\texin.dat") = True Then

            Dim VPSC_Me As New VPSC_Fortran

            VPSC_Me.Calcul_VPSC_Fortran(outputtextbox, False, False)

            ' read_results follows the solver call directly and reads the result file that this
            ' call produced.
            Call read_results()
            Btn_Run_Simu.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Reads file number 55 sequentially. Each FileGet advances the position, so moving, adding or
    ''' removing any read shifts every later value.
    ''' </summary>
    Private Sub read_results()
        Dim a, nbx As Integer
        Try
            ' If the open fails, the method returns at once and the existing maps and ranges stay
            ' as they were.
            FileOpen(55, mypath & "\vpsc\Fichier_res.bin", OpenMode.Binary, OpenAccess.Default, OpenShare.Default, -1)
        Catch ex As Exception
            FileClose(55)
            Exit Sub
        End Try
        Try

        ' a is the number of simulated points; it sizes every per-point array and bounds the
        ' scatter loop below.
        FileGet(55, a, -1)

        ' In the file, Nb_G_Sys and Nb_Fam_G include the twin counts; they are reduced to
        ' slip-only counts further down.
        FileGet(55, les_param_SC.Nb_G_Sys, -1)
        FileGet(55, les_param_SC.Nb_T_Sys, -1)
        FileGet(55, les_param_SC.Nb_Fam_G, -1)
        FileGet(55, les_param_SC.Nb_Fam_T, -1)

        Dim mymacro(2, 2) As Single
        Dim mymacro_for_stress(2, 2) As Single
        Dim summean_depsp(2, 2) As Single
        Dim EPS(2, 2) As Single

        ' Each 3x3 tensor is stored row by row, (0,0),(0,1),(0,2),(1,0)… and all four must be read
        ' to reach the counts that follow.
        FileGet(55, mymacro(0, 0), -1)
        FileGet(55, mymacro(0, 1), -1)
        FileGet(55, mymacro(0, 2), -1)
        FileGet(55, mymacro(1, 0), -1)
        FileGet(55, mymacro(1, 1), -1)
        FileGet(55, mymacro(1, 2), -1)
        FileGet(55, mymacro(2, 0), -1)
        FileGet(55, mymacro(2, 1), -1)
        FileGet(55, mymacro(2, 2), -1)

        FileGet(55, mymacro_for_stress(0, 0), -1)
        FileGet(55, mymacro_for_stress(0, 1), -1)
        FileGet(55, mymacro_for_stress(0, 2), -1)
        FileGet(55, mymacro_for_stress(1, 0), -1)
        FileGet(55, mymacro_for_stress(1, 1), -1)
        FileGet(55, mymacro_for_stress(1, 2), -1)
        FileGet(55, mymacro_for_stress(2, 0), -1)
        FileGet(55, mymacro_for_stress(2, 1), -1)
        FileGet(55, mymacro_for_stress(2, 2), -1)

        FileGet(55, summean_depsp(0, 0), -1)
        FileGet(55, summean_depsp(0, 1), -1)
        FileGet(55, summean_depsp(0, 2), -1)
        FileGet(55, summean_depsp(1, 0), -1)
        FileGet(55, summean_depsp(1, 1), -1)
        FileGet(55, summean_depsp(1, 2), -1)
        FileGet(55, summean_depsp(2, 0), -1)
        FileGet(55, summean_depsp(2, 1), -1)
        FileGet(55, summean_depsp(2, 2), -1)

        FileGet(55, EPS(0, 0), -1)
        FileGet(55, EPS(0, 1), -1)
        FileGet(55, EPS(0, 2), -1)
        FileGet(55, EPS(1, 0), -1)
        FileGet(55, EPS(1, 1), -1)
        FileGet(55, EPS(1, 2), -1)
        FileGet(55, EPS(2, 0), -1)
        FileGet(55, EPS(2, 1), -1)
        FileGet(55, EPS(2, 2), -1)

        Dim NORM_macro As Single
        Dim NORM_macro_for_stress As Single
        NORM_macro = summean_depsp(0, 0) ^ 2 + summean_depsp(0, 1) ^ 2 + summean_depsp(0, 2) ^ 2 +
                     summean_depsp(1, 0) ^ 2 + summean_depsp(1, 1) ^ 2 + summean_depsp(1, 2) ^ 2 +
                     summean_depsp(2, 0) ^ 2 + summean_depsp(2, 1) ^ 2 + summean_depsp(2, 2) ^ 2

        NORM_macro_for_stress = mymacro_for_stress(0, 0) ^ 2 + mymacro_for_stress(0, 1) ^ 2 + mymacro_for_stress(0, 2) ^ 2 +
                                mymacro_for_stress(1, 0) ^ 2 + mymacro_for_stress(1, 1) ^ 2 + mymacro_for_stress(1, 2) ^ 2 +
                                mymacro_for_stress(2, 0) ^ 2 + mymacro_for_stress(2, 1) ^ 2 + mymacro_for_stress(2, 2) ^ 2

        ' Equivalent-strain form sqrt(2/3·Σd²): with only d11 = 1.5, this gives sqrt(2/3·2.25) =
        ' sqrt(1.5) ≈ 1.2247.
        NORM_macro = Sqrt(2 / 3 * NORM_macro)
        ' sqrt(3/2·Σs²) is the von Mises value for a deviatoric tensor: for a deviator of
        ' 100·(2/3, −1/3, −1/3), Σs² = 10000·6/9, so SVM = 100.
        NORM_macro_for_stress = Sqrt(3 / 2 * NORM_macro_for_stress)

        ' The label shows the diagonal, the three shear terms and SVM, each rounded to 4 decimals;
        ' S31 is read from the (2,0) entry.
        lbl_stresses.Text = "--> Macroscopic Stress Tensor [MPa]: S11 = " & Math.Round(mymacro_for_stress(0, 0), 4) & " S22 = " & Math.Round(mymacro_for_stress(1, 1), 4) & " S33 = " & Math.Round(mymacro_for_stress(2, 2), 4) & " S12 = " & Math.Round(mymacro_for_stress(0, 1), 4) & " S23 = " & Math.Round(mymacro_for_stress(1, 2), 4) & " S31 = " & Math.Round(mymacro_for_stress(2, 0), 4) & " SVM = " & Math.Round(NORM_macro_for_stress, 4)
        lbl_stresses.Visible = True

        ' Subtracting the twin counts leaves slip-only counts; for example, 15 systems in the file
        ' with 3 twins gives Nb_G_Sys = 12.
        les_param_SC.Nb_G_Sys = les_param_SC.Nb_G_Sys - les_param_SC.Nb_T_Sys
        les_param_SC.Nb_Fam_G = les_param_SC.Nb_Fam_G - les_param_SC.Nb_Fam_T

        ' With Nb_Fam_T = 0 this dimensions an empty array, and the twin-family loop below does
        ' not run.
        ReDim les_param_SC.Nb_SysG_Fam(les_param_SC.Nb_Fam_G - 1)
        ReDim les_param_SC.Nb_SysT_Fam(les_param_SC.Nb_Fam_T - 1)
        For i = 0 To les_param_SC.Nb_Fam_G - 1
            FileGet(55, les_param_SC.Nb_SysG_Fam(i), -1)
        Next
        For i = 0 To les_param_SC.Nb_Fam_T - 1
            FileGet(55, les_param_SC.Nb_SysT_Fam(i), -1)
        Next

        ' Slip_Systems holds every slip system first and then every twin system; le_comp_SS is the
        ' running index across both loops.
        ReDim les_param_SC.Slip_Systems(les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys - 1)
        Dim le_comp_SS As Integer = -1
        For i = 0 To les_param_SC.Nb_Fam_G - 1
            For j = 0 To les_param_SC.Nb_SysG_Fam(i) - 1
                le_comp_SS = le_comp_SS + 1
                ' hkl holds the plane normal and uvw the direction, three components each, read in
                ' that order.
                ReDim les_param_SC.Slip_Systems(le_comp_SS).hkl(2)
                ReDim les_param_SC.Slip_Systems(le_comp_SS).uvw(2)
                FileGet(55, les_param_SC.Slip_Systems(le_comp_SS).hkl(0), -1)
                FileGet(55, les_param_SC.Slip_Systems(le_comp_SS).hkl(1), -1)
                FileGet(55, les_param_SC.Slip_Systems(le_comp_SS).hkl(2), -1)
                FileGet(55, les_param_SC.Slip_Systems(le_comp_SS).uvw(0), -1)
                FileGet(55, les_param_SC.Slip_Systems(le_comp_SS).uvw(1), -1)
                FileGet(55, les_param_SC.Slip_Systems(le_comp_SS).uvw(2), -1)
            Next
        Next
        For i = 0 To les_param_SC.Nb_Fam_T - 1
            For j = 0 To les_param_SC.Nb_SysT_Fam(i) - 1
                le_comp_SS = le_comp_SS + 1
                ReDim les_param_SC.Slip_Systems(le_comp_SS).hkl(2)
                ReDim les_param_SC.Slip_Systems(le_comp_SS).uvw(2)
                FileGet(55, les_param_SC.Slip_Systems(le_comp_SS).hkl(0), -1)
                FileGet(55, les_param_SC.Slip_Systems(le_comp_SS).hkl(1), -1)
                FileGet(55, les_param_SC.Slip_Systems(le_comp_SS).hkl(2), -1)
                FileGet(55, les_param_SC.Slip_Systems(le_comp_SS).uvw(0), -1)
                FileGet(55, les_param_SC.Slip_Systems(le_comp_SS).uvw(1), -1)
                FileGet(55, les_param_SC.Slip_Systems(le_comp_SS).uvw(2), -1)
            Next
        Next


        ' Per-point arrays of length a; the file stores each quantity as one contiguous block of a
        ' values, not point by point.
        Dim phi1(a - 1) As Single
        Dim PHI(a - 1) As Single
        Dim phi2(a - 1) As Single
        Dim wgt(a - 1) As Single
        Dim mtf(a - 1) As Single
        Dim en_map(a - 1) As Single
        Dim omg1(a - 1) As Single
        Dim omg2(a - 1) As Single
        Dim omg3(a - 1) As Single

        ' Gamma_s and tau_s are indexed (point, system), with systems ordered as in Slip_Systems.
        Dim Gamma_s(a - 1, les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys - 1) As Single
        Dim tau_s(a - 1, les_param_SC.Nb_T_Sys + les_param_SC.Nb_G_Sys - 1) As Single
        Dim ldsp(a - 1) As Single

        For i = 0 To a - 1
            FileGet(55, phi1(i), -1)
        Next
        For i = 0 To a - 1
            FileGet(55, PHI(i), -1)
        Next
        For i = 0 To a - 1
            FileGet(55, phi2(i), -1)
        Next
        For i = 0 To a - 1
            FileGet(55, wgt(i), -1)
        Next
        For i = 0 To a - 1
            FileGet(55, mtf(i), -1)
        Next
        For i = 0 To a - 1
            FileGet(55, en_map(i), -1)
        Next
        For i = 0 To a - 1
            FileGet(55, omg1(i), -1)
        Next
        For i = 0 To a - 1
            FileGet(55, omg2(i), -1)
        Next
        For i = 0 To a - 1
            FileGet(55, omg3(i), -1)
        Next

        ' Each point's stress comes as five components that are converted to a symmetric Cartesian
        ' tensor below.
        Dim stress1(a - 1) As Single
        Dim stress2(a - 1) As Single
        Dim stress3(a - 1) As Single
        Dim stress4(a - 1) As Single
        Dim stress5(a - 1) As Single
        For i = 0 To a - 1
            FileGet(55, stress1(i), -1)
        Next
        For i = 0 To a - 1
            FileGet(55, stress2(i), -1)
        Next
        For i = 0 To a - 1
            FileGet(55, stress3(i), -1)
        Next
        For i = 0 To a - 1
            FileGet(55, stress4(i), -1)
        Next
        For i = 0 To a - 1
            FileGet(55, stress5(i), -1)
        Next

        Dim sigv11(a - 1) As Single
        Dim sigv22(a - 1) As Single
        Dim sigv33(a - 1) As Single
        Dim sigv12(a - 1) As Single
        Dim sigv23(a - 1) As Single
        Dim sigv31(a - 1) As Single
        Dim sqrt2 As Single = Sqrt(2)
        Dim sqrt3 As Single = Sqrt(3)
        ' These formulas give sigv11 + sigv22 + sigv33 = 0. With stress1 = 0 and stress2 = √6, the
        ' diagonal becomes (−1, −1, 2).
        For i = 0 To a - 1
            sigv11(i) = (-stress1(i) - stress2(i) / sqrt3) / sqrt2
        Next
        For i = 0 To a - 1
            sigv22(i) = (stress1(i) - stress2(i) / sqrt3) / sqrt2
        Next
        For i = 0 To a - 1
            sigv33(i) = stress2(i) * sqrt2 / sqrt3
        Next
        For i = 0 To a - 1
            ' The three shear components are the vector entries divided by √2.
            sigv23(i) = stress3(i) / sqrt2
        Next
        For i = 0 To a - 1
            sigv31(i) = stress4(i) / sqrt2
        Next
        For i = 0 To a - 1
            sigv12(i) = stress5(i) / sqrt2
        Next
        Dim stresma(a - 1) As Single
        For i = 0 To a - 1
            ' The sum covers all nine entries of the symmetric tensor, so each shear term appears
            ' twice. For the diagonal (−1, −1, 2), the sum is 6, and sqrt(1.5·6) = 3.
            stresma(i) = Sqrt(1.5 * (sigv11(i) ^ 2 + sigv12(i) ^ 2 + sigv31(i) ^ 2 + sigv12(i) ^ 2 + sigv22(i) ^ 2 + sigv23(i) ^ 2 + sigv31(i) ^ 2 + sigv23(i) ^ 2 + sigv33(i) ^ 2))
        Next

        ' Slip and shear values are stored system by system, all points for system 0 first, which
        ' is why the system index is in the outer loop.
        For i = 0 To les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys - 1
            For j = 0 To a - 1
                FileGet(55, Gamma_s(j, i), -1)
            Next
        Next
        For i = 0 To les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys - 1
            For j = 0 To a - 1
                FileGet(55, tau_s(j, i), -1)
            Next
        Next
        FileClose(55)

        For i = 0 To a - 1
            ' ldsp is the Euclidean norm of the three omega components; for example, (3, 4, 0)
            ' gives 5.
            ldsp(i) = Sqrt(omg1(i) * omg1(i) + omg2(i) * omg2(i) + omg3(i) * omg3(i))
        Next

        ' These ranges are taken over the a simulated points only, before scattering into the full
        ' pixel grid.
        CP_EBSD_TAYLOR_FACTOR_min = Minifromarray1D(mtf)
        CP_EBSD_ENERGY_MAP_min = Minifromarray1D(en_map)
        CP_EBSD_PLAST_SPIN_min = Minifromarray1D(ldsp)

        CP_EBSD_TAYLOR_FACTOR_max = Maxifromarray1D(mtf)
        CP_EBSD_ENERGY_MAP_max = Maxifromarray1D(en_map)
        CP_EBSD_PLAST_SPIN_max = Maxifromarray1D(ldsp)

        ' ReDim without Preserve clears the previous run's maps; every map covers all
        ' lo_EBSD.nbpix pixels.
        ReDim CP_EBSD_Phi1(lo_EBSD.nbpix - 1)
        ReDim CP_EBSD_Phi0(lo_EBSD.nbpix - 1)
        ReDim CP_EBSD_Phi2(lo_EBSD.nbpix - 1)
        ReDim CP_EBSD_wgt(lo_EBSD.nbpix - 1)
        ReDim CP_EBSD_Omega1(lo_EBSD.nbpix - 1)
        ReDim CP_EBSD_Omega2(lo_EBSD.nbpix - 1)
        ReDim CP_EBSD_Omega3(lo_EBSD.nbpix - 1)
        ReDim CP_EBSD_TAYLOR_FACTOR(lo_EBSD.nbpix - 1)
        ReDim CP_EBSD_ENERGY_MAP(lo_EBSD.nbpix - 1)
        ReDim CP_EBSD_PLAST_SPIN(lo_EBSD.nbpix - 1)
        ReDim CP_EBSD_LATTICE_ROT(lo_EBSD.nbpix - 1)
        ReDim CP_EBSD_GAMMA_S(lo_EBSD.nbpix - 1, les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys - 1)
        ReDim CP_EBSD_TAU_S(lo_EBSD.nbpix - 1, les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys - 1)
        ReDim CP_STRESS_00(lo_EBSD.nbpix - 1)
        ReDim CP_STRESS_11(lo_EBSD.nbpix - 1)
        ReDim CP_STRESS_22(lo_EBSD.nbpix - 1)
        ReDim CP_STRESS_01(lo_EBSD.nbpix - 1)
        ReDim CP_STRESS_12(lo_EBSD.nbpix - 1)
        ReDim CP_STRESS_20(lo_EBSD.nbpix - 1)
        ReDim CP_STRESS_VM(lo_EBSD.nbpix - 1)

        ' loc_indice_pix(i) is the pixel index of point i and must lie in 0..nbpix−1. With NbpixX
        ' = 100, index 250 is row 2, column 50.
        For i = 0 To a - 1
            nbx = Int(loc_indice_pix(i) Mod lo_EBSD.NbpixX)
            Dim ligne As Integer = Int(loc_indice_pix(i) / lo_EBSD.NbpixX)
            Dim indice As Integer = loc_indice_pix(i)

            ' The CP_STRESS_ab suffixes are zero-based tensor indices, so CP_STRESS_00 holds
            ' sigv11.
            CP_STRESS_00(indice) = sigv11(i)
            CP_STRESS_11(indice) = sigv22(i)
            CP_STRESS_22(indice) = sigv33(i)
            CP_STRESS_01(indice) = sigv12(i)
            CP_STRESS_12(indice) = sigv23(i)
            CP_STRESS_20(indice) = sigv31(i)
            CP_STRESS_VM(indice) = stresma(i)

            CP_EBSD_Phi1(indice) = phi1(i)
            CP_EBSD_Phi0(indice) = PHI(i)
            CP_EBSD_Phi2(indice) = phi2(i)
            CP_EBSD_wgt(indice) = wgt(i)
            CP_EBSD_Omega1(indice) = omg1(i)
            CP_EBSD_Omega2(indice) = omg2(i)
            CP_EBSD_Omega3(indice) = omg3(i)
            CP_EBSD_TAYLOR_FACTOR(indice) = mtf(i)
            CP_EBSD_ENERGY_MAP(indice) = en_map(i)
            CP_EBSD_PLAST_SPIN(indice) = ldsp(i)

            For j = 0 To les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys - 1
                ' When checked, slip (CB_gam_pos) or resolved shear (CB_tau_pos) is stored as a
                ' magnitude, so the sign is lost in the maps.
                If CB_gam_pos.Checked = True Then
                    CP_EBSD_GAMMA_S(indice, j) = Abs(Gamma_s(i, j))
                Else
                    CP_EBSD_GAMMA_S(indice, j) = Gamma_s(i, j)
                End If
            Next
            For j = 0 To les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys - 1
                If CB_tau_pos.Checked = True Then
                    CP_EBSD_TAU_S(indice, j) = Abs(tau_s(i, j))
                Else
                    CP_EBSD_TAU_S(indice, j) = tau_s(i, j)
                End If

            Next
        Next


        ' The stress ranges are taken over the full pixel arrays, so pixels that no point maps to
        ' add their default 0 to the min/max.
        CP_STRESS_00_min = Minifromarray1D(CP_STRESS_00)
        CP_STRESS_00_max = Maxifromarray1D(CP_STRESS_00)
        CP_STRESS_11_min = Minifromarray1D(CP_STRESS_11)
        CP_STRESS_11_max = Maxifromarray1D(CP_STRESS_11)
        CP_STRESS_22_min = Minifromarray1D(CP_STRESS_22)
        CP_STRESS_22_max = Maxifromarray1D(CP_STRESS_22)
        CP_STRESS_01_min = Minifromarray1D(CP_STRESS_01)
        CP_STRESS_01_max = Maxifromarray1D(CP_STRESS_01)
        CP_STRESS_12_min = Minifromarray1D(CP_STRESS_12)
        CP_STRESS_12_max = Maxifromarray1D(CP_STRESS_12)
        CP_STRESS_20_min = Minifromarray1D(CP_STRESS_20)
        CP_STRESS_20_max = Maxifromarray1D(CP_STRESS_20)
        CP_STRESS_VM_min = Minifromarray1D(CP_STRESS_VM)
        CP_STRESS_VM_max = Maxifromarray1D(CP_STRESS_VM)

        ' Trace_les_carto runs only after all map arrays and their min/max values are set for this
        ' run.
        Call Trace_les_carto()

        Btn_Run_Simu.Enabled = True
        btn_scale_bar.Visible = True

        Finally
            ' Runs on any exit from the read block, including an exception partway through the
            ' file; the exception still propagates because there is no Catch.
            FileClose(55)
        End Try

    End Sub


End Class
