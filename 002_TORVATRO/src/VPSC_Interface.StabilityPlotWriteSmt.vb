' Builds a three-dimensional Euler-angle grid from values held in lo_VPSC, stores it in an
' Euler_Section together with one two-dimensional section per phi2 step, and opens the
' Euler_Sections window on it. Writes orientation lists as text: three header lines, a "B  count"
' line, then one "phi1  Phi  phi2  weight" line per orientation in degrees. The orientations come
' from selected EBSD pixels, from lo_ORLI, or from a fixed angular grid. It also handles form
' events that pick an h5atex file, restore the default control files and start the energy run. The
' shared form fields tie these parts together, and the energy button writes its control file
' before regenerating texin.dat.
Imports System.IO
Imports System.Math
Imports System.Windows.Forms
Imports System.Xml.Serialization
Imports NationalInstruments.DAQmx
Imports System.Data.OleDb
Imports System.Text.StringBuilder
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Media.Media3D
Partial Public Class VPSC_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills L_Energy on a 3° grid with phi1 from 0 to 360 and Phi and phi2 from 0 to 90, hands it
    ''' to the section viewer and shows it.
    ''' </summary>
    Private Sub trace_euler_stab()
        Dim Phi10fin As Single = 360.0
        Dim Phi0fin As Single = 90.0
        Dim Phi20fin As Single = 90.0
        Dim dalpha As Single = 3.0
        Dim Nbsection As Integer

        ' With dalpha = 3 this gives 121 × 31 × 31 = 116281 grid points, one Poids entry per
        ' point.
        Nbsection = (Phi10fin / dalpha + 1) * (Phi0fin / dalpha + 1) * (Phi20fin / dalpha + 1)

        L_Energy = New Euler_Section
        ' The upper bound Phi10fin / dalpha + 1 is 121, so each dimension has 122 slots. The loops
        ' below fill slots 1 to 121 and leave slot 0 unused.
        L_Energy.fgt = New Single(Phi10fin / dalpha + 1, Phi0fin / dalpha + 1, Phi20fin / dalpha + 1) {}
        L_Energy.phi1point = New Single(Phi10fin / dalpha + 1, Phi0fin / dalpha + 1, Phi20fin / dalpha + 1) {}
        L_Energy.phi0point = New Single(Phi10fin / dalpha + 1, Phi0fin / dalpha + 1, Phi20fin / dalpha + 1) {}
        L_Energy.phi2point = New Single(Phi10fin / dalpha + 1, Phi0fin / dalpha + 1, Phi20fin / dalpha + 1) {}
        L_Energy.stability = New Single(Phi10fin / dalpha + 1, Phi0fin / dalpha + 1, Phi20fin / dalpha + 1) {}
        L_Energy.rateofchange = New Single(Phi10fin / dalpha + 1, Phi0fin / dalpha + 1, Phi20fin / dalpha + 1) {}

        L_Energy.Euler_Phi1 = New Single(Phi10fin / dalpha + 1) {}
        L_Energy.Euler_Phi = New Single(Phi0fin / dalpha + 1) {}
        L_Energy.Euler_Phi2 = New Single(Phi20fin / dalpha + 1) {}
        L_Energy.Poids = New Single(0 To Nbsection - 1) {}
        L_Energy.Pas_Phi1 = dalpha
        L_Energy.Pas_Phi0 = dalpha
        L_Energy.Pas_Phi2 = dalpha

        L_Energy.Nb_Phi1 = Phi10fin / dalpha + 1
        L_Energy.Nb_Phi0 = Phi0fin / dalpha + 1
        L_Energy.Nb_Phi2 = Phi20fin / dalpha + 1
        L_Energy.Phi1MinVal = 0
        L_Energy.Phi0MinVal = 0
        L_Energy.Phi2MinVal = 0
        L_Energy.Phi1MaxVal = Phi10fin
        L_Energy.Phi0MaxVal = Phi0fin
        L_Energy.Phi2MaxVal = Phi20fin
        L_Energy.Phi1_Limit = Phi10fin
        L_Energy.Phi0_Limit = Phi0fin
        L_Energy.Phi2_Limit = Phi20fin
        ' Fixed unit cubic lattice with 90° angles and no sample symmetry, set on Lo_Sample.
        L_Energy.Lo_Sample.la_Phase.latt_a = 1.0
        L_Energy.Lo_Sample.la_Phase.Latt_b = 1.0
        L_Energy.Lo_Sample.la_Phase.latt_c = 1.0
        L_Energy.Lo_Sample.la_Phase.latt_al = 90.0
        L_Energy.Lo_Sample.la_Phase.latt_be = 90.0
        L_Energy.Lo_Sample.la_Phase.latt_ga = 90.0
        L_Energy.Lo_Sample.la_Phase.SystemCrist = "Cubic"
        L_Energy.Lo_Sample.Sample_Symmetry = "NONE"

        ' Starts at -1 so that the first increment inside the loop writes Poids(0). After all
        ' 116281 points it reaches 116280, the last index of Poids.
        Dim number_phi_0 As Long
        number_phi_0 = -1


        ' The ±2.0E+06 starting values stay in place when no radio button is checked. They also
        ' stay when every value lies beyond them.
        Dim max_fgt As Single
        max_fgt = -2.0E+06
        Dim min_fgt As Single
        min_fgt = 2.0E+06

        ' Each value is a whole multiple of 3 and is exact in Single, so each loop runs 121 or 31
        ' times without drift.
        For phi1 As Single = 0 To Phi10fin Step dalpha

            L_Energy.Euler_Phi1(Int(phi1 / dalpha) + 1) = phi1
            For phi0 As Single = 0 To Phi0fin Step dalpha

                L_Energy.Euler_Phi(Int(phi0 / dalpha) + 1) = phi0
                For phi2 As Single = 0 To Phi20fin Step dalpha

                    L_Energy.Euler_Phi2(Int(phi2 / dalpha) + 1) = phi2
                    If RB_stab_stability_param.Checked = True Then
                        ' Destination indices are Int(phi / dalpha) + 1, while lo_VPSC is read
                        ' 0-based with CLng(phi) \ CLng(dalpha). For phi1 = 9, fgt slot 4 takes
                        ' lo_VPSC index 3.
                        L_Energy.fgt(Int(phi1 / dalpha) + 1, Int(phi0 / dalpha) + 1, Int(phi2 / dalpha) + 1) = lo_VPSC.stability_param(CLng(phi1) \ CLng(dalpha), CLng(phi0) \ CLng(dalpha), CLng(phi2) \ CLng(dalpha))
                        L_Energy.stability(Int(phi1 / dalpha) + 1, Int(phi0 / dalpha) + 1, Int(phi2 / dalpha) + 1) = lo_VPSC.stability_param(CLng(phi1) \ CLng(dalpha), CLng(phi0) \ CLng(dalpha), CLng(phi2) \ CLng(dalpha))
                        If lo_VPSC.stability_param(CLng(phi1) \ CLng(dalpha), CLng(phi0) \ CLng(dalpha), CLng(phi2) \ CLng(dalpha)) > max_fgt Then
                            max_fgt = lo_VPSC.stability_param(CLng(phi1) \ CLng(dalpha), CLng(phi0) \ CLng(dalpha), CLng(phi2) \ CLng(dalpha))
                        End If
                        If lo_VPSC.stability_param(CLng(phi1) \ CLng(dalpha), CLng(phi0) \ CLng(dalpha), CLng(phi2) \ CLng(dalpha)) < min_fgt Then
                            min_fgt = lo_VPSC.stability_param(CLng(phi1) \ CLng(dalpha), CLng(phi0) \ CLng(dalpha), CLng(phi2) \ CLng(dalpha))
                        End If
                    End If
                    ' If both radio buttons are checked, this block runs second. It overwrites fgt
                    ' with the scaled rate of change, and both quantities widen the same min/max
                    ' range.
                    If RB_stab_rate_of_change.Checked = True Then
                        ' The x1000 factor is applied to a local copy.
                        ' lo_VPSC.rate_of_change keeps the original value.
                        Dim roc_scaled As Single = lo_VPSC.rate_of_change(CLng(phi1) \ CLng(dalpha), CLng(phi0) \ CLng(dalpha), CLng(phi2) \ CLng(dalpha)) * 1000.0
                        L_Energy.fgt(Int(phi1 / dalpha) + 1, Int(phi0 / dalpha) + 1, Int(phi2 / dalpha) + 1) = roc_scaled
                        L_Energy.rateofchange(Int(phi1 / dalpha) + 1, Int(phi0 / dalpha) + 1, Int(phi2 / dalpha) + 1) = roc_scaled
                        If roc_scaled > max_fgt Then
                            max_fgt = roc_scaled
                        End If
                        If roc_scaled < min_fgt Then
                            min_fgt = roc_scaled
                        End If

                    End If

                    ' The three point arrays are copied on every pass, whichever quantity was
                    ' chosen above.
                    L_Energy.phi1point(Int(phi1 / dalpha) + 1, Int(phi0 / dalpha) + 1, Int(phi2 / dalpha) + 1) = lo_VPSC.phi1point(CLng(phi1) \ CLng(dalpha), CLng(phi0) \ CLng(dalpha), CLng(phi2) \ CLng(dalpha))
                    L_Energy.phi0point(Int(phi1 / dalpha) + 1, Int(phi0 / dalpha) + 1, Int(phi2 / dalpha) + 1) = lo_VPSC.phi0point(CLng(phi1) \ CLng(dalpha), CLng(phi0) \ CLng(dalpha), CLng(phi2) \ CLng(dalpha))
                    L_Energy.phi2point(Int(phi1 / dalpha) + 1, Int(phi0 / dalpha) + 1, Int(phi2 / dalpha) + 1) = lo_VPSC.phi2point(CLng(phi1) \ CLng(dalpha), CLng(phi0) \ CLng(dalpha), CLng(phi2) \ CLng(dalpha))
                    number_phi_0 = number_phi_0 + 1
                    ' Every grid point gets the same weight of 1.
                    L_Energy.Poids(number_phi_0) = 1
                Next
            Next
        Next

        Dim Min_phi1, Min_phi0, Min_phi2, Min_stability, Min_rateofchange As Single
        Min_phi1 = Single.MaxValue
        Min_phi0 = Single.MaxValue
        Min_phi2 = Single.MaxValue
        Min_stability = Single.MaxValue
        Min_rateofchange = Single.MaxValue
        Dim Max_phi1, Max_phi0, Max_phi2, Max_stability, Max_rateofchange As Single
        Max_phi1 = Single.MinValue
        Max_phi0 = Single.MinValue
        Max_phi2 = Single.MinValue
        Max_stability = Single.MinValue
        Max_rateofchange = Single.MinValue
        Dim Indice_phi1, Indice_phi0, Indice_phi2 As Integer

        For phi1 As Single = 0 To Phi10fin Step dalpha
            Indice_phi1 = Int(phi1 / dalpha) + 1
            For phi0 As Single = 0 To Phi0fin Step dalpha
                Indice_phi0 = Int(phi0 / dalpha) + 1
                For phi2 As Single = 0 To Phi20fin Step dalpha
                    Indice_phi2 = Int(phi2 / dalpha) + 1
                    If Min_phi1 > L_Energy.phi1point(Indice_phi1, Indice_phi0, Indice_phi2) Then
                        Min_phi1 = L_Energy.phi1point(Indice_phi1, Indice_phi0, Indice_phi2)
                    End If
                    If Min_phi0 > L_Energy.phi0point(Indice_phi1, Indice_phi0, Indice_phi2) Then
                        Min_phi0 = L_Energy.phi0point(Indice_phi1, Indice_phi0, Indice_phi2)
                    End If
                    If Min_phi2 > L_Energy.phi2point(Indice_phi1, Indice_phi0, Indice_phi2) Then
                        Min_phi2 = L_Energy.phi2point(Indice_phi1, Indice_phi0, Indice_phi2)
                    End If
                    If Min_stability > L_Energy.stability(Indice_phi1, Indice_phi0, Indice_phi2) Then
                        Min_phi0 = L_Energy.stability(Indice_phi1, Indice_phi0, Indice_phi2)
                    End If
                    If Min_rateofchange > L_Energy.rateofchange(Indice_phi1, Indice_phi0, Indice_phi2) Then
                        Min_phi2 = L_Energy.rateofchange(Indice_phi1, Indice_phi0, Indice_phi2)
                    End If

                    If Max_phi1 < L_Energy.phi1point(Indice_phi1, Indice_phi0, Indice_phi2) Then
                        Max_phi1 = L_Energy.phi1point(Indice_phi1, Indice_phi0, Indice_phi2)
                    End If
                    If Max_phi0 < L_Energy.phi0point(Indice_phi1, Indice_phi0, Indice_phi2) Then
                        Max_phi0 = L_Energy.phi0point(Indice_phi1, Indice_phi0, Indice_phi2)
                    End If
                    If Max_phi2 < L_Energy.phi2point(Indice_phi1, Indice_phi0, Indice_phi2) Then
                        Max_phi2 = L_Energy.phi2point(Indice_phi1, Indice_phi0, Indice_phi2)
                    End If
                    If Max_stability < L_Energy.stability(Indice_phi1, Indice_phi0, Indice_phi2) Then
                        Max_phi0 = L_Energy.stability(Indice_phi1, Indice_phi0, Indice_phi2)
                    End If
                    If Max_rateofchange < L_Energy.rateofchange(Indice_phi1, Indice_phi0, Indice_phi2) Then
                        Max_phi2 = L_Energy.rateofchange(Indice_phi1, Indice_phi0, Indice_phi2)
                    End If

                Next
            Next
        Next

        ' The colour range of the display follows the min/max of whatever went into fgt.
        L_Energy.ODF_Max = max_fgt
        L_Energy.ODF_Min = min_fgt

        L_Energy.Type = 2
        ' Clearing first keeps repeated calls from piling up sections.
        L_Energy.Les_Sections.Clear()
        Dim Une_SectionPATH As Une_Euler_Section
        'trace section 2d
        For Compt_ang0 As Single = 1 To Phi20fin / dalpha + 1
            ' One section per phi2 value, Compt_ang0 running from 1 to 31. Val_Ang0 = (Compt_ang0
            ' - 1) × 3 gives 0, 3, … 90, and each section spans phi1 × Phi.
            Une_SectionPATH = New Une_Euler_Section
            With Une_SectionPATH
                .F_de_G = New Single(Phi10fin / dalpha + 1, Phi0fin / dalpha + 1) {}
                For Compt_ang1 As Single = 1 To Phi10fin / dalpha + 1
                    For Compt_ang2 As Single = 1 To Phi0fin / dalpha + 1
                    Next
                Next
                .Pas_Ang0 = dalpha
                .Pas_Ang1 = dalpha
                .Pas_Ang2 = dalpha
                .Nb_Ang1 = Phi10fin / dalpha + 1
                .Nb_Ang2 = Phi0fin / dalpha + 1
                .Val_Ang0 = (Compt_ang0 - 1) * dalpha
                .Ang0_Limit = Phi20fin
                .Ang1_Limit = Phi10fin
                .Ang2_Limit = Phi0fin
            End With
            L_Energy.Les_Sections.Add(Une_SectionPATH)

        Next
        ' Spatial_Grp is 1-based, hence the -1 when it indexes les_spaces_groupes.
        Dim Indice_Groupe As Integer = la_phase_courante.Spatial_Grp
        L_Energy.l_ODF.la_phase.SystemCrist = les_spaces_groupes(Indice_Groupe - 1).Reseau
        L_Energy.l_ODF.la_phase.Spatial_Grp = la_phase_courante.Spatial_Grp
        ' The sections are handed over through lo_ODF_Sections and TORVATRO_TYPE "GODF". Both must be
        ' set before Euler_Sections is shown.
        lo_ODF_Sections = L_Energy
        ' The viewer reads this pair when it opens, so both are set before Show.
        TORVATRO_TYPE = "GODF"

        Euler_Sections.Show()
    End Sub

    Private Sub RB_VPSC_CheckedChanged(sender As Object, e As EventArgs) Handles RB_VPSC.CheckedChanged
        update_panels()
    End Sub

    ''' <summary>
    ''' Stores the chosen file's folder, full path, extension and bare name for later output naming.
    ''' </summary>
    Private Sub btn_loadh5_Click(sender As Object, e As EventArgs) Handles btn_loadh5.Click

        OpenFileDialog_h5.Filter = "*.h5atex|*.h5atex"
        If OpenFileDialog_h5.ShowDialog = Windows.Forms.DialogResult.OK Then
            dirname_h5 = Path.GetDirectoryName(OpenFileDialog_h5.FileName)
            datafilefull_h5 = Path.GetFullPath(OpenFileDialog_h5.FileName)
            ' Mid is 1-based, so starting at Len - 5 with length 6 takes the last six characters.
            ' For "x.h5atex" this gives "h5atex", which fits only a six-letter extension.
            FileExtension_h5 = Mid(datafilefull_h5, Len(datafilefull_h5) - 5, 6)
            FileSansExt_h5 = Path.GetFileNameWithoutExtension(OpenFileDialog_h5.FileName)
            lbl_outputdir.Text = "Results will be written in " & FileSansExt_h5 & "." & FileExtension_h5
            ' Clears the previous input folder, so a texin source chosen earlier no longer
            ' applies.
            dirname_texin = ""

        End If
    End Sub

    Private Sub RB_constantSP_CheckedChanged(sender As Object, e As EventArgs) Handles RB_constantSP.CheckedChanged
        ' The increment count can be edited only while the constant option is selected.
        If RB_constantSP.Checked Then
            NUD_nbincrem.Enabled = True
        Else
            NUD_nbincrem.Enabled = False
        End If
        update_panels()
    End Sub


    ''' <summary>
    ''' Writes each pixel of lo_EBSD whose phase equals laphase_selectionnee, scanning x in the
    ''' outer loop and y in the inner one.
    ''' </summary>
    Public Sub writesmtebsd(ByVal nomfichier As String)



        Dim leTexte As New StreamWriter(nomfichier)
        leTexte.WriteLine(" file created from " & datafilefull_texin & " file")
        leTexte.WriteLine("  TORVATRO-software")
        leTexte.WriteLine("  ")
        ' The count in the header comes from nbpoint_selectedphase rather than from this loop. It
        ' has to equal the number of matching pixels for the header to agree with the body.
        leTexte.WriteLine("B  " & nbpoint_selectedphase.ToString())

        For i As Integer = 0 To lo_EBSD.NbpixX - 1
            For j As Integer = 0 To lo_EBSD.NbpixY - 1
                If lo_EBSD.Phase(i, j) = laphase_selectionnee Then
                    ' The angles are stored in radians and converted to degrees. Each line carries
                    ' a fixed weight of 1.0.
                    leTexte.WriteLine((lo_EBSD.Phi1(i, j) * 180.0 / PI).ToString() + "  " + (lo_EBSD.Phi0(i, j) * 180.0 / PI).ToString() + "  " + (lo_EBSD.Phi2(i, j) * 180.0 / PI).ToString() + "  " + "1.0")
                End If
            Next
        Next

        leTexte.Close()

    End Sub
    ''' <summary>
    ''' Writes lo_ORLI orientations with their volume fractions as weights.
    ''' </summary>
    Public Sub writesmt(ByVal nomfichier As String)


        Dim result As DialogResult
        ' The cap is written back into lo_ORLI.nbpoint_orli, so it persists after the call. The
        ' dialog only informs, because both answers lead to the same path.
        If lo_ORLI.nbpoint_orli > 200000 Then
            lo_ORLI.nbpoint_orli = 200000
            Dim autorisation, max As Boolean
            Dim chaine As String
            chaine = "The number of orientations exceeds the maximum. Only the 200000 first orientations will be considered.)"
            autorisation = False
            max = False
            Dim Msg As New MessageBox(chaine, autorisation, max, "info")
            result = Msg.ShowDialog()
            If result = Windows.Forms.DialogResult.Yes Then

            ElseIf result = Windows.Forms.DialogResult.No Then

            End If
        End If
        ' Any exception while opening or writing is caught and dropped, so the method returns
        ' normally either way.
        Try

            Dim leTexte As New StreamWriter(nomfichier)
            leTexte.WriteLine(" file created from " & datafilefull_texin & " file")
            leTexte.WriteLine("  ")
            leTexte.WriteLine("  ")
            leTexte.WriteLine("B  " & lo_ORLI.nbpoint_orli.ToString())

            For i As Integer = 0 To lo_ORLI.nbpoint_orli - 1
                ' Angles are converted to degrees and rounded to 2 decimals. A stored 0.5 rad, for
                ' example, becomes 28.65.
                leTexte.WriteLine(Math.Round(lo_ORLI.phi1(i) * 180.0 / PI, 2).ToString() + "  " + Math.Round(lo_ORLI.phi0(i) * 180.0 / PI, 2).ToString() + "  " + Math.Round(lo_ORLI.phi2(i) * 180.0 / PI, 2).ToString() + "  " + lo_ORLI.volfrac(i).ToString())
            Next

            leTexte.Close()

        Catch ex As Exception
        End Try
    End Sub

    Private Sub RB_UseVelGrad_CheckedChanged(sender As Object, e As EventArgs) Handles RB_UseVelGrad.CheckedChanged
        If RB_UseVelGrad.Checked = True Then
        End If
    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Opens the help document with the system's default handler. The link label below opens the
    ''' same document.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click

        Process.Start("http://www.texture-tools.example/help/MCA87.pdf")
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("http://www.texture-tools.example/help/MCA87.pdf")
    End Sub

    ''' <summary>
    ''' Resets the slip-system selection and replaces sc.ctl and cell.ctl with their default copies
    ''' before initctrl runs.
    ''' </summary>
    Private Sub btn_default_Click(sender As Object, e As EventArgs) Handles btn_default.Click
        clear_SS()
        ' CopyFile is called without the overwrite flag and throws when the target exists, which
        ' is why deletefichier runs before each copy.
        deletefichier(mypath & "\vpsc\sc.ctl")
        My.Computer.FileSystem.CopyFile(mypath & "\vpsc\sc_default.ctl", mypath & "\vpsc\sc.ctl")
        deletefichier(mypath & "\vpsc\cell.ctl")
        My.Computer.FileSystem.CopyFile(mypath & "\vpsc\cell_default.ctl", mypath & "\vpsc\cell.ctl")
        initctrl()
    End Sub

    ''' <summary>
    ''' Acts only when components exist. It resets the grid to one row, zeroes the counters and
    ''' shrinks each array to a single slot, or to 3 × 1 for the uvw/hkl arrays.
    ''' </summary>
    Private Sub clear_SS()
        If nbcomp > 0 Then
            DataGridView1.RowCount = 1
            nb_tot_TW = 0
            nb_tot_Fam_TW = 0
            nb_tot_SS = 0
            nb_tot_Fam_SS = 0
            ReDim tabcouleur(0)
            nbcomp = 0
            ReDim PRM_comp_uvw(2, 0)
            ReDim PRM_comp_hkl(2, 0)
            ReDim PRM_comp_strength(0)
            ReDim PRM_comp_twin(0)
            ListView1.Items.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Starts the energy calculation only when no process of the given name is running and at least
    ''' one slip-system family is selected.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim autorisation, max As Boolean

        If Public_Functions.CheckIfRunning("Fortran_VPSC") Then
            Dim chaine As String
            chaine = "Another calculation is running, please wait for its end before launch another." & vbCrLf & "We also recommand to don't have the sets of date in the same folder"
            autorisation = False
            max = False
            Dim Msg As New MessageBox(chaine, autorisation, max, "echec")
            Dim result As DialogResult
            result = Msg.ShowDialog()
            ' Both answers end in Exit Sub, so a running calculation always blocks a new one.
            If result = Windows.Forms.DialogResult.Yes Then

            ElseIf result = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Exit Sub
        End If
        If nbcomp = 0 Then


            Dim chaine As String
            chaine = "Please select at least one slip system family"
            max = False
            autorisation = False
            Dim Msg As New MessageBox(chaine, max, autorisation, "info")
            Dim result As DialogResult
            result = Msg.ShowDialog()
            If result = Windows.Forms.DialogResult.Yes Then

            ElseIf result = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Exit Sub
        End If
        ' The control file is written first, then texin.dat is deleted and regenerated. The run
        ' button is disabled at the end.
        flag_Energy = True
        writeCTL_Energy()
        deletefichier(mypath & "\vpsc\texin.dat")
        writesmt_Energy(mypath & "\vpsc\texin.dat")
        Btn_Run_Simu.Enabled = False
    End Sub

    ''' <summary>
    ''' Writes a fixed 5° orientation grid with unit weights as input for the energy map.
    ''' </summary>
    Public Sub writesmt_Energy(ByVal nomfichier As String)


        Dim leTexte As New StreamWriter(nomfichier)
        Dim Phi10fin, Phi0fin, Phi20fin, dalpha As Single
        Dim Nbpoint As Long
        dalpha = 5.0
        Phi10fin = 360.0
        Phi0fin = 90.0
        Phi20fin = 90.0
        ' 73 × 19 × 19 = 26353, which matches the number of lines the three loops write.
        Nbpoint = ((Phi10fin / dalpha + 1) * (Phi0fin / dalpha + 1) * (Phi20fin / dalpha + 1))
        leTexte.WriteLine(" file created from " & datafilefull_texin & " file")
        leTexte.WriteLine("  TORVATRO-software")
        leTexte.WriteLine("  for Energy Map")
        leTexte.WriteLine("B  " & Nbpoint.ToString())

        For phi1 As Single = 0 To Phi10fin Step dalpha
            For phi0 As Single = 0 To Phi0fin Step dalpha
                For phi2 As Single = 0 To Phi20fin Step dalpha
                    ' Each angle is shifted by 1.1°, so the first line is "1.1  1.1  1.1  1.0" and
                    ' the last is "361.1  91.1  91.1  1.0".
                    leTexte.WriteLine((phi1 + 1.1).ToString() + "  " + (phi0 + 1.1).ToString() + "  " + (phi2 + 1.1).ToString() + "  " + "1.0")

                Next
            Next
        Next


        leTexte.Close()

    End Sub


End Class
