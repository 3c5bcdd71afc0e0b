' Builds the starting orientation set for a VPSC run and drives the run from the form. Each of
' three generators (a regular Euler-angle grid, a random set, or one orientation) fills a fresh
' lo_ORLI with angles in radians and unit volume fractions, then rewrites vpsc\texin.dat through
' writesmt. The run button checks the inputs, writes the control file, shows the starting texture,
' resets the shared result arrays and lo_VPSC, and calls the Fortran calculation. Unless a
' Lankford or yield-surface run is flagged, it then stores lo_VPSC in a new or existing .h5atex
' file. update_panels keeps the option panels in step with the selected mode.
Imports HDF.PInvoke
Imports NationalInstruments
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Byte
Imports System.Drawing.Color
Imports Accord.Video.FFMPEG

Partial Public Class VPSC_Interface
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Texture simulation enables the velocity-gradient options and shows either the constant or
    ''' the file panel. Lankford and yield-surface modes force the constant strain path and disable
    ''' the file option. The two blocks are separate If statements, so if both were true the second
    ''' would win. In any other mode nothing changes.
    ''' </summary>
    Private Sub update_panels()
        If RB_texture_simulation.Checked Then
            Panel_vel_grad_tensor.Enabled = True
            RB_UseVelGrad.Enabled = True
            If RB_VPSC.Checked Then
                Panel_VPSC.Visible = True
            Else
                Panel_VPSC.Visible = False
            End If
            If RB_constantSP.Checked Then
                Panel_vel_grad_constant.Visible = True
                Panel_vel_grad_file.Visible = False
            Else
                Panel_vel_grad_constant.Visible = False
                Panel_vel_grad_file.Visible = True
            End If
            If CB_hardening.Checked Then
                Panel_hardenning.Visible = True
            Else
                Panel_hardenning.Visible = False
            End If
        End If
        If RB_lankford.Checked Or RB_yield_surface.Checked Then
            RB_constantSP.Checked = True
            RB_UseVelGrad.Enabled = False
            Panel_vel_grad_tensor.Enabled = False
            Panel_vel_grad_file.Visible = False
            If RB_VPSC.Checked Then
                Panel_VPSC.Visible = True
            Else
                Panel_VPSC.Visible = False
            End If
            If CB_hardening.Checked Then
                Panel_hardenning.Visible = True
            Else
                Panel_hardenning.Visible = False
            End If
        End If
    End Sub

    Private Sub genere_stability_texture()
        lo_ORLI = New ORLI
        lo_ORLI.laphase = la_phase_vpsc
        ' The step is whole degrees and serves both as the divisor for the point count and as the
        ' Decimal step of the three loops.
        Dim step_deg As Integer = CInt(NUD_Stab_Step.Value)
        ' Each axis contributes floor((max-min)/step)+1 values. For example, phi1 0–90, phi0 0–45
        ' and phi2 0–90 at step 15 give 7*4*7 = 196 points. The loops below visit exactly these
        ' values, so compteur ends at nbpoint_orli-1.
        lo_ORLI.nbpoint_orli = CInt((Math.Floor((NUD_Stab_phi1_max.Value - NUD_Stab_phi1_min.Value) / step_deg) + 1) * _
                                    (Math.Floor((NUD_Stab_phi0_max.Value - NUD_Stab_phi0_min.Value) / step_deg) + 1) * _
                                    (Math.Floor((NUD_Stab_phi2_max.Value - NUD_Stab_phi2_min.Value) / step_deg) + 1))

        ' ReDim takes an upper bound, so each array gets nbpoint_orli+1 slots, of which indices 0
        ' to nbpoint_orli-1 are filled.
        ReDim lo_ORLI.phi1(lo_ORLI.nbpoint_orli)
        ReDim lo_ORLI.phi0(lo_ORLI.nbpoint_orli)
        ReDim lo_ORLI.phi2(lo_ORLI.nbpoint_orli)
        ReDim lo_ORLI.volfrac(lo_ORLI.nbpoint_orli)

        ReDim lo_ORLI.C1(lo_ORLI.nbpoint_orli)
        ReDim lo_ORLI.C2(lo_ORLI.nbpoint_orli)
        ReDim lo_ORLI.C3(lo_ORLI.nbpoint_orli)
        ReDim lo_ORLI.C4(lo_ORLI.nbpoint_orli)
        ReDim lo_ORLI.C5(lo_ORLI.nbpoint_orli)

        ReDim phi1plot(lo_ORLI.nbpoint_orli)

        ' Starts at -1 so the first increment lands on index 0.
        Dim compteur As Integer = -1
        For phi1 As Decimal = CDec(NUD_Stab_phi1_min.Value) To CDec(NUD_Stab_phi1_max.Value) Step step_deg
            For phi0 As Decimal = CDec(NUD_Stab_phi0_min.Value) To CDec(NUD_Stab_phi0_max.Value) Step step_deg
                For phi2 As Decimal = CDec(NUD_Stab_phi2_min.Value) To CDec(NUD_Stab_phi2_max.Value) Step step_deg
                    compteur = compteur + 1
                    ' Degrees become radians minus 0.0001 rad. For example, 90° gives 1.5707963 -
                    ' 0.0001 = 1.5706963.
                    lo_ORLI.phi1(compteur) = CSng((CDbl(phi1) * Math.PI / 180) - 0.0001)
                    lo_ORLI.phi0(compteur) = CSng((CDbl(phi0) * Math.PI / 180) - 0.0001)
                    lo_ORLI.phi2(compteur) = CSng((CDbl(phi2) * Math.PI / 180) - 0.0001)
                    ' Every grid point gets the same weight.
                    lo_ORLI.volfrac(compteur) = 1.0
                Next
            Next
        Next

        ' The old texin.dat is deleted before writesmt writes the new set from lo_ORLI.
        deletefichier(mypath & "\vpsc\texin.dat")
        writesmt(mypath & "\vpsc\texin.dat")
    End Sub

    Private Sub genere_random_texture()
        lo_ORLI = New ORLI
        lo_ORLI.laphase = la_phase_vpsc

        ' With N points requested, upper bound N-1 gives exactly N slots, matching nbpoint_orli =
        ' N below.
        ReDim lo_ORLI.phi1(CInt(NuD_generate_Random.Value - 1))
        ReDim lo_ORLI.phi0(CInt(NuD_generate_Random.Value - 1))
        ReDim lo_ORLI.phi2(CInt(NuD_generate_Random.Value - 1))
        ReDim lo_ORLI.volfrac(CInt(NuD_generate_Random.Value - 1))
        ReDim lo_ORLI.C1(CInt(NuD_generate_Random.Value - 1))
        ReDim lo_ORLI.C2(CInt(NuD_generate_Random.Value - 1))
        ReDim lo_ORLI.C3(CInt(NuD_generate_Random.Value - 1))
        ReDim lo_ORLI.C4(CInt(NuD_generate_Random.Value - 1))
        ReDim lo_ORLI.C5(CInt(NuD_generate_Random.Value - 1))

        ReDim phi1plot(CInt(NuD_generate_Random.Value - 1))

        lo_ORLI.nbpoint_orli = CInt(NuD_generate_Random.Value)

        For i As Decimal = 0 To NuD_generate_Random.Value - 1
            ' phi1 and phi2 are uniform in [0, 2π). phi0 is acos of a value uniform in [-1, 1), so
            ' cos(phi0) is uniform and orientations spread evenly over rotation space instead of
            ' bunching near phi0 = 0 or π. For example, Rnd = 0.75 gives acos(0.5) = 1.047 rad.
            lo_ORLI.phi1(CInt(i)) = CSng(Rnd() * 2 * Math.PI)
            lo_ORLI.phi0(CInt(i)) = CSng(Math.Acos(Rnd() * 2 - 1.0))
            lo_ORLI.phi2(CInt(i)) = CSng(Rnd() * 2 * Math.PI)
            lo_ORLI.volfrac(CInt(i)) = 1
            ' phi1plot keeps a copy of each phi1 value.
            phi1plot(CInt(i)) = lo_ORLI.phi1(CInt(i))
        Next
        deletefichier(mypath & "\vpsc\texin.dat")
        writesmt(mypath & "\vpsc\texin.dat")
    End Sub

    Private Sub genere_singleOR_texture()
        lo_ORLI = New ORLI
        lo_ORLI.laphase = la_phase_vpsc

        ReDim lo_ORLI.phi1(0)
        ReDim lo_ORLI.phi0(0)
        ReDim lo_ORLI.phi2(0)
        ReDim lo_ORLI.volfrac(0)
        ReDim lo_ORLI.C1(0)
        ReDim lo_ORLI.C2(0)
        ReDim lo_ORLI.C3(0)
        ReDim lo_ORLI.C4(0)
        ReDim lo_ORLI.C5(0)

        lo_ORLI.nbpoint_orli = 1
        ReDim phi1plot(lo_ORLI.nbpoint_orli - 1)

        ' Plain degree-to-radian conversion with no offset, so 45° becomes 0.7854 rad.
        lo_ORLI.phi1(0) = CSng(CDbl(NUD_phi1.Value) * Math.PI / 180)
        lo_ORLI.phi0(0) = CSng(CDbl(NUD_phi0.Value) * Math.PI / 180)
        lo_ORLI.phi2(0) = CSng(CDbl(NUD_phi2.Value) * Math.PI / 180)
        lo_ORLI.volfrac(0) = CSng(1)

        phi1plot(0) = lo_ORLI.phi1(0)
        deletefichier(mypath & "\vpsc\texin.dat")
        writesmt(mypath & "\vpsc\texin.dat")
    End Sub

    Private Sub Btn_Run_Simu_Click(sender As Object, e As EventArgs) Handles Btn_Run_Simu.Click

        Dim filename As String
        Dim fichierinfoid As Long

        ' Checks run in order: loaded texture, at least one slip system family, velocity-gradient
        ' file, output target. Each one shows a message and leaves on any answer, because the Exit
        ' Sub after the If covers the empty Yes branch as well.
        If (Not flaginputtexture) And RB_Init_Texture_Laod.Checked Then
            Dim MyMessageBox As New MessageBox("Please load the input texture", False, False, "info")
            Dim result As DialogResult = MyMessageBox.ShowDialog()
            If result = System.Windows.Forms.DialogResult.Yes Then
            ElseIf result = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Exit Sub
        ElseIf nbcomp = 0 Then
            Dim MyMessageBox As New MessageBox("Please select at least one slip system family", False, False, "info")
            Dim result As DialogResult = MyMessageBox.ShowDialog()
            If result = System.Windows.Forms.DialogResult.Yes Then
            ElseIf result = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Exit Sub
        End If

        If RB_UseVelGrad.Checked Then
            If Not IO.File.Exists(mypath & "\vpsc\velgrad.dat") Then
                Dim MyMessageBox As New MessageBox("Please laod the velocity gradient file, you can generate it in flowline simulations", False, False, "info")
                Dim result As DialogResult = MyMessageBox.ShowDialog()
                If result = System.Windows.Forms.DialogResult.Yes Then
                ElseIf result = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
                Exit Sub
            End If
        End If

        ' One of these is needed: a directory for a new file, or an existing h5atex file to append
        ' to.
        If dirname_texin = "" And dirname_h5 = "" Then
            Dim MyMessageBox As New MessageBox("Please select an output directory or an h5atex file", False, False, "info")
            Dim result As DialogResult = MyMessageBox.ShowDialog()
            If result = System.Windows.Forms.DialogResult.Yes Then
            ElseIf result = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Exit Sub
        End If

        ' Generated textures get a fixed base name for the output file. For a loaded texture,
        ' FileSansExt is left as it stands.
        If RB_Init_Texture_random.Checked Then
            FileSansExt = "RANDOM"
        End If

        If RB_Init_Texture_singleOR.Checked Then
            FileSansExt = "SINGLEOR"
        End If
        flag_Energy = False
        ' Stability runs use one increment and an equivalent strain of 0.001. These form values
        ' are set before writeCTL is called.
        If CB_stability.Checked Then
            NUD_nbincrem.Value = 1
            TB_EqvM.Text = "0.001"
        End If
        ' The crystal system comes from a text comparison of a and c, so "3" and "3.0" count as
        ' different and the label becomes Hexagonal.
        lbl_systcrist.Text = "Cubic"
        If TB_a.Text <> TB_c.Text Then
            lbl_systcrist.Text = "Hexagonal"
        End If

        writeCTL()

        If CB_stability.Checked = False Then
            draw_texture_init()
        End If

        Tab_Control_VPSC.SelectedTab = TP_RESULTS
        ' change the color menu
        Call color_bouton_menu(FlowLayoutPanel10, 0)

        Dim color1 As Color

        Dim tempbtn As Object
        ' Every menu button is reset to the plain look, then only the results button is
        ' highlighted below.
        For Each tempbtn In FlowLayoutPanel10.Controls
            If (TypeOf tempbtn Is Button) Then
                tempbtn.ForeColor = Color.GhostWhite
                tempbtn.FlatAppearance.BorderSize = 0
            End If
        Next

        ' FromArgb(255, colour) gives a fully opaque copy of the button's back colour.
        color1 = Color.FromArgb(255, Btn_menu_RESULTS.BackColor)
        Btn_menu_RESULTS.ForeColor = color1
        Btn_menu_RESULTS.FlatAppearance.BorderColor = color1
        Btn_menu_RESULTS.FlatAppearance.BorderSize = 1

        ' The shared strain tensor (3x3) and activity arrays are cleared before each run.
        ReDim ladef(2, 2)
        ReDim vonmisesstrainacti(0)
        ReDim acti(0)

        ' lo_VPSC is created anew on each click, so the object written to HDF5 later starts with
        ' empty image lists.
        lo_VPSC = New VPSC
        lo_VPSC.ImageList_Chart_Stress = New List(Of Bitmap)
        lo_VPSC.ImageList_Chart_VelGra = New List(Of Bitmap)
        lo_VPSC.ImageList_Chart_Taylor = New List(Of Bitmap)
        lo_VPSC.ImageList_Chart_Activi = New List(Of Bitmap)
        lo_VPSC.ImageList_Mater_Element = New List(Of Bitmap)

        Dim local_VPSC_FORTRAN = New VPSC_Fortran
        Call local_VPSC_FORTRAN.Calcul_VPSC_Fortran(outputtextbox, True, CB_movie.Checked)
        ' Lankford and yield-surface runs skip the HDF5 save.
        If Not (flag_lankford Or flag_yield_surface) Then
            ' Slashes and colons are replaced because Windows file names can't contain them. For
            ' example, a time of 14:05:09 becomes 14_05_09.
            Dim date2 As String = LADATE & "_" & TimeString
            date2 = date2.Replace("/", "_")
            date2 = date2.Replace(":", "_")
            filename = dirname_texin & "\" + FileSansExt & "_" & date2 & ".h5atex"
            lo_VPSC.Origine = TB_sim_name.Text

            Try
                ' With no h5atex file chosen, a new file is made in dirname_texin. Otherwise the
                ' results go into the chosen file.
                If (datafilefull_h5 = "") Then
                    ' On a name clash, the dated name is dropped for the first free numbered one.
                    ' If RANDOM_1 and RANDOM_2 exist, RANDOM_3.h5atex is used.
                    If IO.File.Exists(filename) Then
                        Dim nb As Integer = 1
                        While IO.File.Exists(dirname_texin & "\" + FileSansExt & "_" & nb.ToString + ".h5atex")
                            nb = nb + 1
                        End While
                        filename = dirname_texin + "\" + FileSansExt & "_" & nb.ToString + ".h5atex"
                    End If
                    ' ACC_TRUNC empties any file of that name, but by this point the name is
                    ' unused.
                    fichierinfoid = H5FCreateUTF8(filename, H5F.ACC_TRUNC, 0, 0)
                    ' Only a new file gets the header. The existing-file branch writes just the
                    ' VPSC results, with the same -1 argument.
                    Call write_enetete_dans_H5atex(fichierinfoid)
                    Call write_torvatro_hdf5_VPSC(fichierinfoid, lo_VPSC, -1)
                    Call H5_CloseAllObjects(fichierinfoid)
                    Dim MyMessageBox As New MessageBox(filename & " file has been created in your working directory, you can now open it", True, True, "succes")
                    Dim result As DialogResult = MyMessageBox.ShowDialog()
                    If result = System.Windows.Forms.DialogResult.Yes Then
                        Call H5_CloseAllObjects(fichierinfoid)
                        ' Only a Yes answer opens the file in the main window. Every answer closes
                        ' the HDF5 objects again first.
                        MAIN.OPEN_H5TORVATRO_FILE(filename, Nothing)
                    ElseIf result = System.Windows.Forms.DialogResult.No Then
                        Call H5_CloseAllObjects(fichierinfoid)
                    ElseIf result = System.Windows.Forms.DialogResult.Cancel Then
                        Call H5_CloseAllObjects(fichierinfoid)
                    Else
                        Call H5_CloseAllObjects(fichierinfoid)
                    End If
                Else
                    ' The existing file is opened read-write so the new results are added to it.
                    fichierinfoid = H5FOpenUTF8(datafilefull_h5, H5F.ACC_RDWR, 0)
                    Call write_torvatro_hdf5_VPSC(fichierinfoid, lo_VPSC, -1)
                    Call H5_CloseAllObjects(fichierinfoid)
                    Dim MyMessageBox As New MessageBox(datafilefull_h5 & " file has been created in your working directory, you can now open it", True, True, "succes")
                    Dim result As DialogResult = MyMessageBox.ShowDialog()
                    If result = System.Windows.Forms.DialogResult.Yes Then
                        Call H5_CloseAllObjects(fichierinfoid)
                        MAIN.OPEN_H5TORVATRO_FILE(datafilefull_h5, Nothing)
                    ElseIf result = System.Windows.Forms.DialogResult.No Then
                        Call H5_CloseAllObjects(fichierinfoid)
                    ElseIf result = System.Windows.Forms.DialogResult.Cancel Then
                        Call H5_CloseAllObjects(fichierinfoid)
                    Else
                        Call H5_CloseAllObjects(fichierinfoid)
                    End If
                End If
            Catch ex As Exception
                ' Any failure in creating, opening or writing closes the HDF5 objects and shows
                ' the message, instead of letting the exception leave the handler.
                Call H5_CloseAllObjects(fichierinfoid)
                Dim MyMessageBox As New MessageBox("The results could not be saved: " & ex.Message, False, False, "info")
                MyMessageBox.ShowDialog()
            End Try
        End If
    End Sub

End Class
