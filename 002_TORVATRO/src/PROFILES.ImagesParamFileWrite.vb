' Handles the profile window's menu and button actions. It exports every scan as one bitmap,
' repeating each scan in proportion to its time gap, and redraws or unzooms the profile chart. It
' renders any chart to a scaled bitmap with print colours, steps the scan selector, and loads or
' saves fitting parameters. All of these work on the shared lo_PROF profile object and on peak,
' phase and lattice arrays held elsewhere in the class. Saving runs PROF_Lecture_Fit_Param first,
' then writes the binary parameter file and the HDF5 dataset. PROF_WriteFitParam writes the same
' settings as a fixed-order text file.
Imports Accord.Math
Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class PROFILES
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one flat, row-after-row intensity array for the image, one row per repeat of a scan,
    ''' each Nb_Donnees_lu values wide (the count taken from scan 0). A scan is repeated
    ''' echtime(i)/minechtime times, so longer gaps give taller bands. Example: timestamps 0, 10, 30
    ''' give intervals 10, 20, 20; the minimum is 10, so the repeats are 1, 2, 2 and there are 5
    ''' rows.
    ''' </summary>
    Private Sub SaveAllScansToOneImageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAllScansToOneImageToolStripMenuItem.Click
        Dim Im_data() As Single
        Dim backcolor As Color = Color.White


        Dim maxval, minval As Single
        Dim pathout As String
        Dim totalscans As Integer
        Dim minechtime As Double
        '-----------------------------


        pathout = IO.Path.Combine(DirName_TORVATRO, "all_scans.bmp")
        ' When timestamps are present, each scan gets its interval to the next scan. The last scan
        ' reuses the previous interval (index Nb_Scans - 2), or 1 when it is the only scan.
        Dim echtime(lo_PROF.Nb_Scans - 1) As Double

        ' Only the first scan's timestamp decides whether time spacing is used for every scan.
        If lo_PROF.les_scans(0).TimeStamp > 0 Then

            For i = 0 To lo_PROF.Nb_Scans - 1 - 1
                echtime(i) = lo_PROF.les_scans(i + 1).TimeStamp - lo_PROF.les_scans(i).TimeStamp
            Next
            echtime(lo_PROF.Nb_Scans - 1) = If(lo_PROF.Nb_Scans > 1, echtime(lo_PROF.Nb_Scans - 2), 1)
            minechtime = Matrix.Min(echtime)
            Dim maxechtime As Double = Matrix.Max(echtime)


            ' First counting pass, used only to size Im_data; the fill passes below recompute
            ' totimes the same way, so both passes agree on the row count.
            totalscans = 0
            For i = 0 To lo_PROF.Nb_Scans - 1
                ' Assigning the Double ratio to an Integer rounds it (to even on .5), so a ratio
                ' of 1.5 gives 2 repeats and 2.5 also gives 2.
                Dim totimes As Integer = echtime(i) / minechtime
                For j = 1 To totimes
                    totalscans = totalscans + 1
                Next
            Next


            ReDim Im_data(totalscans * lo_PROF.les_scans(0).Nb_Donnees_lu - 1)

        Else

            ' Without timestamps every scan gets exactly one row, because every interval is 1.
            ReDim Im_data(lo_PROF.Nb_Scans * lo_PROF.les_scans(0).Nb_Donnees_lu - 1)
            For i = 0 To lo_PROF.Nb_Scans - 1
                echtime(i) = 1
            Next

            minechtime = Matrix.Min(echtime)
            Dim maxechtime As Double = Matrix.Max(echtime)
        End If


        'Radio button change



        If RB_scale_lin.Checked = True Then
            ' iy is the running flat index; starting at -1 makes the first increment write index
            ' 0. totalscans is recounted so it equals the number of rows written.
            Dim iy As Integer = -1
            totalscans = 0
            For i = 0 To lo_PROF.Nb_Scans - 1
                Dim totimes As Integer = echtime(i) / minechtime
                For j = 1 To totimes
                    totalscans = totalscans + 1
                    For it = 0 To lo_PROF.les_scans(0).Nb_Donnees_lu - 1

                        iy = iy + 1

                        ' Each repeat of scan i copies the same intensities, so its rows in the
                        ' image are identical.
                        Im_data(iy) = lo_PROF.les_scans(i).X_intensTOUT(it)
                    Next

                Next
            Next
        End If



        If RB_scale_log.Checked = True Then
            Dim iy As Integer = -1
            totalscans = 0
            For i = 0 To lo_PROF.Nb_Scans - 1
                Dim totimes As Integer = echtime(i) / minechtime
                For j = 1 To totimes
                    totalscans = totalscans + 1
                    For it = 0 To lo_PROF.les_scans(0).Nb_Donnees_lu - 1

                        iy = iy + 1

                        ' Math.Log gives negative infinity for a zero intensity and NaN for a
                        ' negative one; these values reach the min/max taken below.
                        Im_data(iy) = Math.Log(lo_PROF.les_scans(i).X_intensTOUT(it))


                    Next

                Next
            Next
        End If


        If RB_scale_rac.Checked = True Then
            Dim iy As Integer = -1
            totalscans = 0
            For i = 0 To lo_PROF.Nb_Scans - 1
                Dim totimes As Integer = echtime(i) / minechtime
                For j = 1 To totimes
                    totalscans = totalscans + 1
                    For it = 0 To lo_PROF.les_scans(0).Nb_Donnees_lu - 1

                        iy = iy + 1

                        ' Math.Sqrt gives NaN for a negative intensity.
                        Im_data(iy) = Math.Sqrt(lo_PROF.les_scans(i).X_intensTOUT(it))


                    Next


                Next
            Next
        End If


        ' The overall minimum and maximum are passed on as the colour-scale limits for the image.
        maxval = Im_data.AsParallel().Max
        minval = Im_data.AsParallel().Min
        lo_PROF.type_gonio = 501

        ' Passes the row count and row length used to fill Im_data, so the data is read back with
        ' the same layout.
        Faitunecarto(Im_data, totalscans, lo_PROF.les_scans(0).Nb_Donnees_lu, 1, backcolor, minval, maxval, pathout)
        ' Shrinks the large buffer once the image is written.
        ReDim Im_data(0)


        ' MessageBox here is the project's own dialog class, built with a text, two flags and a
        ' style name; the Select Case takes no action for either answer.
        Dim message = New MessageBox("The 'all_scans.bmp' image has been created in your working directory.", False, False, "succes")
        Select Case message.ShowDialog()
            Case Windows.Forms.DialogResult.Yes
            Case Windows.Forms.DialogResult.No
        End Select
    End Sub

    Private Sub RedrawPROFGraphToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RedrawPROFGraphToolStripMenuItem.Click

        PROF_actualisegraph(PRF_Profile)

    End Sub

    Private Sub ResizePROFGraphToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResizePROFGraphToolStripMenuItem.Click
        ' ZoomReset(0) undoes every stored zoom level on the axis, not just the last one.
        Chart_prof.ChartAreas(0).AxisX.ScaleView.ZoomReset(0)
        Chart_prof.ChartAreas(0).AxisY.ScaleView.ZoomReset(0)

    End Sub


    ''' <summary>
    ''' Draws the chart into a new Bitmap returned through l_image. The chart is enlarged by coef
    ''' and given white backgrounds, black lines and fonts scaled by coef, then drawn at that size.
    ''' Afterwards it is set back to its original size, but with a fixed GhostWhite-on-transparent
    ''' scheme rather than the colours it had before. Example: a 400x300 chart with coef 2 gives an
    ''' 800x600 image with doubled font sizes.
    ''' </summary>
    Friend Shared Sub Create_Image_fromChart(ByRef the_chart As Chart, ByRef l_image As Bitmap, ByRef coef As Single)

        Dim lab_colors() As Color

        ' Hiding the chart keeps the temporary size and colour changes from showing on screen.
        the_chart.Visible = False


        Dim actualwidth As Integer = the_chart.Width
        Dim actualheigth As Integer = the_chart.Height

        Dim nbanot As Integer = the_chart.Annotations.Count()

        ' The Single products are rounded back to Integer pixel sizes.
        the_chart.Width = actualwidth * coef
        the_chart.Height = actualheigth * coef

        Dim txtwidth As Single = the_chart.ChartAreas(0).AxisX.LabelStyle.Font.Size
        Dim newfont As New Font(the_chart.ChartAreas(0).AxisX.LabelStyle.Font.FontFamily, txtwidth * coef)

        Dim titwidth As Single = the_chart.ChartAreas(0).AxisX.TitleFont.Size
        Dim newnewtitfont As New Font("Microsoft Sans Serif", titwidth * coef)

        ' Annotation backgrounds are saved and made transparent for the image, then restored from
        ' lab_colors after drawing. With no annotations the array is never created, and the
        ' restore loop runs zero times.
        If nbanot >= 1 Then
            ReDim lab_colors(nbanot - 1)

            Dim backcolors(nbanot - 1) As Color
            For i = 0 To the_chart.Annotations.Count() - 1
                lab_colors(i) = the_chart.Annotations(i).BackColor
                the_chart.Annotations(i).BackColor = Color.Transparent
            Next
        End If


        'Prepare_chart_for_image
        the_chart.BackColor = Color.White
        the_chart.ChartAreas(0).BackColor = Color.White
        the_chart.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.Black
        the_chart.ChartAreas(0).AxisX.LabelStyle.Font = newfont
        the_chart.ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.Black
        the_chart.ChartAreas(0).AxisX.TitleForeColor = Color.Black
        ' The X title is drawn in the "symbol" font, both here and when restored below, while the
        ' Y title uses Microsoft Sans Serif.
        the_chart.ChartAreas(0).AxisX.TitleFont = New Font("symbol", titwidth * coef)
        the_chart.ChartAreas(0).AxisX.LineColor = Color.Black
        the_chart.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.Black
        the_chart.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.Black
        the_chart.ChartAreas(0).AxisY.LabelStyle.Font = newfont
        the_chart.ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.Black
        the_chart.ChartAreas(0).AxisY.TitleForeColor = Color.Black
        the_chart.ChartAreas(0).AxisY.TitleFont = newnewtitfont
        the_chart.ChartAreas(0).AxisY.LineColor = Color.Black


        ' The bitmap takes the enlarged size, so DrawToBitmap renders the scaled layout.
        l_image = New Bitmap(the_chart.Width, the_chart.Height)

        ' draw to bitmap
        the_chart.DrawToBitmap(l_image, New Rectangle(0, 0, the_chart.Width, the_chart.Height))


        ' Restores the original size before the on-screen colour scheme is reapplied.
        the_chart.Width = actualwidth
        the_chart.Height = actualheigth

        the_chart.BackColor = Color.Transparent
        the_chart.ChartAreas(0).BackColor = Color.Transparent
        the_chart.Series(0).SmartLabelStyle.CalloutLineColor = Color.GhostWhite
        the_chart.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.GhostWhite
        ' The restored label font is Microsoft Sans Serif at the original size, whatever family
        ' was there before.
        newfont = New Font("Microsoft Sans Serif", txtwidth)
        the_chart.ChartAreas(0).AxisX.LabelStyle.Font = newfont

        the_chart.ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.GhostWhite
        the_chart.ChartAreas(0).AxisX.TitleForeColor = Color.GhostWhite
        the_chart.ChartAreas(0).AxisX.TitleFont = New Font("symbol", titwidth)

        the_chart.ChartAreas(0).AxisX.LineColor = Color.GhostWhite
        the_chart.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.GhostWhite
        the_chart.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.GhostWhite
        the_chart.ChartAreas(0).AxisY.LabelStyle.Font = newfont
        the_chart.ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.GhostWhite
        the_chart.ChartAreas(0).AxisY.TitleForeColor = Color.GhostWhite
        newnewtitfont = New Font("Microsoft Sans Serif", titwidth)
        the_chart.ChartAreas(0).AxisY.TitleFont = newnewtitfont
        the_chart.ChartAreas(0).AxisY.LineColor = Color.GhostWhite
        For i = 0 To the_chart.Annotations.Count() - 1
            the_chart.Annotations(i).BackColor = lab_colors(i)
        Next

        the_chart.Visible = True
    End Sub

    Private Sub Btn_PROF_Scan_Moins_Click(sender As Object, e As EventArgs) Handles Btn_PROF_Scan_Moins.Click

        ' The selector is 1-based; this keeps it at 1 or above.
        NUD_profil.Value = Math.Max(NUD_profil.Value - 1, 1)
    End Sub

    Private Sub Btn_PROF_Scan_plus_Click(sender As Object, e As EventArgs) Handles Btn_PROF_Scan_plus.Click

        ' Caps the selector at Nb_Scans, the last 1-based scan number.
        NUD_profil.Value = Math.Min(NUD_profil.Value + 1, lo_PROF.Nb_Scans)
    End Sub

    Private Sub btn_PROF_load_Param_Click(sender As Object, e As EventArgs) Handles btn_PROF_load_Param.Click
        OpenFileDialog_PROF.InitialDirectory = prof_DirName
        OpenFileDialog_PROF.Filter = "*.lou|*.lou"
        OpenFileDialog_PROF.ShowDialog()
        ' Reads parameters once the dialog has closed.
        PROF_ReadFitParam()


    End Sub

    ''' <summary>
    ''' Asks before overwriting; only Yes goes on. A progress bar is then opened, and each later
    ''' exit path closes it with fin_PGB.
    ''' </summary>
    Private Sub btn_PROF_Save_Param_Click(sender As Object, e As EventArgs) Handles btn_PROF_Save_Param.Click

        Dim title = "The data file will be overwritten, do you wish to continue ?"
        Dim message = New MessageBox(title, True, True, "info")
        Select Case message.ShowDialog()
            Case Windows.Forms.DialogResult.Yes


            Case Windows.Forms.DialogResult.No, Windows.Forms.DialogResult.Cancel
                Exit Sub

        End Select
        Call debut_PGB("Saving in progress ", 0, 0)


        ' Runs before any file is written, so the binary and HDF5 outputs come after it.
        Call PROF_Lecture_Fit_Param()
        ' Stops, closing the progress bar, when the data file path fails checkspecialchar.
        If checkspecialchar(datafilefull_TORVATRO) = False Then
            Call fin_PGB()

            Exit Sub
        End If

        Dim fichiergae As String = mypath & "\" & "parametres.profile"


        ' FreeFile supplies an unused file number for the legacy FileOpen/FileClose calls.
        Dim num_canal As Integer = FreeFile()

        ' When parameters are kept, lo_PROF is written in binary. Otherwise any existing
        ' parametres.profile is deleted, so no earlier parameters remain beside the new data.
        If CB_Keep_Parameters.Checked = True Then
            FileOpen(num_canal, fichiergae, OpenMode.Binary)

            lo_PROF.Write_bin(num_canal)

            FileClose(num_canal)
        Else
            If System.IO.File.Exists(fichiergae) = True Then
                Dim file11 As New System.IO.FileInfo(fichiergae)
                file11.Delete()
            End If
        End If

        ' The HDF5 dataset is saved in both cases.
        Call Save_un_dataset_h5(lo_PROF, True)

        Call fin_PGB()

    End Sub

    Private Sub SaveFileDialog_PROF_FileOk(sender As Object, e As CancelEventArgs) Handles SaveFileDialog_PROF.FileOk

    End Sub

    Private Sub OpenFileDialog_PROF_FileOk(sender As Object, e As CancelEventArgs) Handles OpenFileDialog_PROF.FileOk

    End Sub


    ''' <summary>
    ''' Writes the profile-fitting settings as a line-ordered text file at prof_DataFileFull. Each
    ''' value sits at a fixed position, and text after "!" is a label. Sections follow in order:
    ''' header and calibration, value range, fit method, background intervals, zone of interest,
    ''' phases with their peaks, fit limits, and integration zones.
    ''' </summary>
    Private Sub PROF_WriteFitParam()
        Dim i As Integer
        Dim a1 As Integer, a2 As Integer
        Dim phases() As Integer
        Dim nmbrinphase() As Integer
        Dim nbphases As Integer
        Dim iph As Integer
        Dim sysname As String
        Dim meth As Integer
        Dim sys_ph As Integer
        ' The writer is created before the Try, so the Finally block can dispose it.
        Dim myStreamWriter As IO.StreamWriter = New IO.StreamWriter(prof_DataFileFull)
        Try


        ' The leading 5 marks the file as a profile parameter file.
        myStreamWriter.WriteLine("5               ! 0 >= ODF, 1 >= PF, 2 >= IPF, 3 >= Components, 5 >= Profile")

        prof_FileExtension = StrConv(prof_FileExtension, vbLowerCase)

        myStreamWriter.WriteLine(datafilefull_TORVATRO)
        myStreamWriter.WriteLine(DirName_TORVATRO & "\")
        myStreamWriter.WriteLine("0               ! calibration 0 >= oui, 1 >= non")

        With lo_PROF


            myStreamWriter.WriteLine(.Degre_Calibration.ToString & "          !Degre_Calibration")
            ' All 13 calibration coefficients (indices 0 to 12) go on one space-separated line.
            myStreamWriter.WriteLine(.Coef_Calibration(0).ToString & "  " & .Coef_Calibration(1).ToString & "  " & .Coef_Calibration(2).ToString & "  " & .Coef_Calibration(3).ToString & "  " & .Coef_Calibration(4).ToString & "  " & .Coef_Calibration(5).ToString & "  " & .Coef_Calibration(6).ToString & "  " & .Coef_Calibration(7).ToString & "  " & .Coef_Calibration(8).ToString & "  " & .Coef_Calibration(9).ToString & "  " & .Coef_Calibration(10).ToString & "  " & .Coef_Calibration(11).ToString & "  " & .Coef_Calibration(12).ToString)
        End With


        myStreamWriter.WriteLine(NUD_MinVal.Value.ToString & ",  " & NUD_MaxVal.Value.ToString)
        myStreamWriter.WriteLine(FileSansExt)
        myStreamWriter.WriteLine(NUD_peakminval.Value.ToString)

        myStreamWriter.WriteLine("! lines for profile fitting")

        ' Maps the chosen minimisation method to its numeric code; any other item leaves meth at
        ' 0.
        Select Case CB_minimethod.SelectedItem.ToString
            Case "Dichotomy"
                meth = 1
            Case "Levenberg-Marquardt"
                meth = 5
            Case "Simplex - Wrp low"
                meth = 6
            Case "Simplex - 2 Stages"
                meth = 7
            Case "Simplex - Wrp"
                meth = 8
        End Select

        ' The starting-guess option adds an offset: +0 keeps the initial guess, +20 uses the
        ' previous one, +100 uses the mean. Example: Levenberg-Marquardt with the previous guess
        ' writes 25.
        If RB_KeepInitGuess.Checked = True Then
        ElseIf RB_UsePrevGuess.Checked = True Then
            meth = meth + 20
        ElseIf RB_Use_Mean.Checked = True Then
            meth = meth + 100
        End If

        myStreamWriter.WriteLine(meth.ToString)
        myStreamWriter.WriteLine("0, 100")
        myStreamWriter.WriteLine(NUD_degree.Value.ToString & ", " & NUD_interval_bgd.Value.ToString)

        ' Each background interval is written as two point indices: the first point whose 2θ is
        ' above the lower bound and the first above the upper bound. If no point qualifies, the
        ' loop ends with i = Nb_Donnees_lu. Example: 2θ values 10, 10.5, 11 and a bound of 10.2
        ' give index 1.
        For x = 0 To NUD_interval_bgd.Value - 1
            Dim debut As Integer
            Dim fin As Integer

            For i = 0 To lo_PROF.Nb_Donnees_lu - 1
                If borne_inf_bdf(x) < lo_PROF.La_Somme.Deux_theta(i) Then Exit For
            Next
            debut = i

            For i = 0 To lo_PROF.Nb_Donnees_lu - 1
                If borne_sup_bdf(x) < lo_PROF.La_Somme.Deux_theta(i) Then Exit For
            Next
            fin = i
            myStreamWriter.WriteLine(debut.ToString & ", " & fin.ToString)
        Next

        ' The zone of interest is converted to indices with the same first-point-above search.
        For i = 0 To lo_PROF.Nb_Donnees_lu - 1
            If NUD_Interest_min.Value < lo_PROF.La_Somme.Deux_theta(i) Then Exit For
        Next
        a1 = i

        For i = 0 To lo_PROF.Nb_Donnees_lu - 1
            If NUD_Interest_max.Value < lo_PROF.La_Somme.Deux_theta(i) Then Exit For
        Next
        a2 = i
        myStreamWriter.WriteLine(a1.ToString & ", " & a2.ToString & ", ! zone of interest")
        ' Room for 10 phases. picPhase holds each peak's 1-based phase number, so peak j belongs
        ' to slot picPhase(j) - 1.
        ReDim nmbrinphase(9)
        ReDim phases(9)
        For x = 0 To NUD_nbphase_prof.Value - 1
            For j = 0 To NUD_prof_nbpeak.Value - 1
                If picPhase(j) = x + 1 Then
                    nmbrinphase(x) = nmbrinphase(x) + 1
                    phases(x) = picPhase(j)
                End If
            Next j
        Next

        ' Counts only phases with at least one peak, matching the blocks the loop below writes.
        nbphases = 0
        For x = 0 To NUD_nbphase_prof.Value - 1
            If nmbrinphase(x) > 0 Then
                nbphases = nbphases + 1
            End If
        Next
        myStreamWriter.WriteLine(nbphases.ToString & " ,      !number of phases")

        ' Scans all 10 slots but writes only those holding peaks; the slot index also selects the
        ' lattice arrays.
        For iph = 0 To 9
            If nmbrinphase(iph) > 0 Then
                sys_ph = iph
                ' The crystal system is written as a code and name; a name outside these six
                ' writes no line.
                sysname = detectsym(sya(sys_ph), syb(sys_ph), syc(sys_ph), syal(sys_ph), sybe(sys_ph), syga(sys_ph))
                Select Case sysname
                    Case "Cubic"
                        myStreamWriter.WriteLine("7 , Cubic")
                    Case "Hexagonal"
                        myStreamWriter.WriteLine("6 , Hexagonal")
                    Case "Tetragonal"
                        myStreamWriter.WriteLine("5 , Tetragonal")
                    Case "Orthorhombic"
                        myStreamWriter.WriteLine("3 , Orthorhombic")
                    Case "Monoclinic"
                        myStreamWriter.WriteLine("2 , Monoclinic")
                    Case "Triclinic"
                        myStreamWriter.WriteLine("1 , Triclinic")
                End Select

                ' The six lattice parameters and SF follow, each with its delta.
                myStreamWriter.WriteLine(sya(sys_ph).ToString & ", " & deltaa(sys_ph).ToString)
                myStreamWriter.WriteLine(syb(sys_ph).ToString & ", " & deltab(sys_ph).ToString)
                myStreamWriter.WriteLine(syc(sys_ph).ToString & ", " & deltac(sys_ph).ToString)
                myStreamWriter.WriteLine(syal(sys_ph).ToString & ", " & deltaal(sys_ph).ToString)
                myStreamWriter.WriteLine(sybe(sys_ph).ToString & ", " & deltabe(sys_ph).ToString)
                myStreamWriter.WriteLine(syga(sys_ph).ToString & ", " & deltaga(sys_ph).ToString)
                myStreamWriter.WriteLine(SF(sys_ph).ToString & ", " & deltaSF(sys_ph).ToString)
                myStreamWriter.WriteLine(nmbrinphase(iph).ToString & " ,      !number of planes")

                ' The phase's peaks are written in peak order, each as hkl, then FWHM, then
                ' intensity, each with its delta.
                For theph_k = 0 To NUD_prof_nbpeak.Value - 1
                    If picPhase(theph_k) = sys_ph + 1 Then
                        myStreamWriter.WriteLine(Xh(theph_k).ToString & ", " & Xk(theph_k).ToString & ", " & Xl(theph_k).ToString)
                        myStreamWriter.WriteLine(FWHM(theph_k).ToString & ", " & delta_FWHM(theph_k).ToString)   ' FWHM
                        myStreamWriter.WriteLine(picintens(theph_k).ToString & ", " & delta_picintens(theph_k).ToString)  ' Amplitudes
                    End If
                Next
            End If
        Next iph

        ' Fixed iteration counts and precision for the fit.
        myStreamWriter.WriteLine("5000,5,5      !number of calls, loops big loops")
        myStreamWriter.WriteLine("0.00001      !precision")


        myStreamWriter.WriteLine("! lines for direct integration")

        myStreamWriter.WriteLine(nbfigu.ToString & ", ! Number of integration zones")

        For i = 0 To nbfigu - 1
            ' Only the first integration zone line carries the trailing label.
            If i = 0 Then
                myStreamWriter.WriteLine(thetai(i).ToString & ", " & thetaf(i).ToString & ", ! 2theta_Start, 2theta_End")
            Else
                myStreamWriter.WriteLine(thetai(i).ToString & ", " & thetaf(i).ToString)
            End If
        Next i

        myStreamWriter.Close()
        Finally
            ' Dispose runs even if a write throws; after Close it has nothing left to flush.
            myStreamWriter.Dispose()
        End Try


    End Sub

End Class
