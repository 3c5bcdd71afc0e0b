' Drives an EVPFFT simulation from this form by keeping one hidden command shell open for the
' form's lifetime. The shell's standard output and error are read asynchronously and funnelled
' into AppendOutputText, which runs on the UI thread. AppendOutputText also watches for marker
' strings from the solver to update the iteration chart, reload the macro stress–strain chart and
' re-enable the run button. The run button first checks that every phase has a material, then runs
' grain detection and the GND computation before writing control files. lance_exe starts the
' solver by sending commands to the shell, so the Load handler must already have started
' MyProcess.
Imports System.IO
Imports HDF.PInvoke
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class FDDM_EVPFFT
    Inherits System.Windows.Forms.Form

    '########################################################print variable global
    '1-------------------------------

    ' macrostrain and macrostress

    'iteration

    '1-------------------------------------
    '#####################################################bin value read####################################################################################################################################################

    'User defined 
    Private Sub FDDM_EVPFFT_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The material combo box is filled before init runs, because init ends by selecting the
        ' first item of CB_Material.
        Call init_CBox_list_materials_properties(CB_Material)
        init()


        'add button
        Me.AcceptButton = executebutton

        ' A single shell process is shared by lance_exe, ExecuteButton_Click, AppendOutputText and
        ' FormClosing, which all write commands to its standard input.
        MyProcess = New Process()
        With MyProcess.StartInfo()
            ' Where there is no CMD.EXE (Mono on Linux), the system shell stands in.
            .FileName = If(Environment.OSVersion.Platform = PlatformID.Unix, "sh", "CMD.EXE")
            .UseShellExecute = False '# required for redirection
            .CreateNoWindow = True '# don't show anything
            .RedirectStandardInput = True '# Let's use StdIn
            .RedirectStandardOutput = True '# as well as StdOut
            .RedirectStandardError = True
        End With
        ' Start must come before BeginErrorReadLine and BeginOutputReadLine, since the
        ' asynchronous reads need live redirected streams; from then on each line arrives on a
        ' background thread through the DataReceived handlers.
        MyProcess.Start()
        MyProcess.BeginErrorReadLine()
        MyProcess.BeginOutputReadLine()
        AppendOutputText("Process Started at: " & MyProcess.StartTime.ToString)

    End Sub
    ''' <summary>
    ''' Sets up the form from the loaded EBSD data (lo_EBSD): hides the tab headers, sizes the
    ''' per-phase arrays, computes PD2, builds the two colour bars and fills the slip-system combo
    ''' box for the selected phase.
    ''' </summary>
    Private Sub init()

        '0-----------------------------------------------------------------------------------------------------------------------------------------------
        Tab_Control_FDM_EVPFFT.Appearance = TabAppearance.FlatButtons
        ' A one-pixel item height with fixed sizing and flat buttons hides the tab headers, so
        ' pages are switched only from code, for example by the side menu buttons.
        Tab_Control_FDM_EVPFFT.ItemSize = New System.Drawing.Size(0, 1)
        Tab_Control_FDM_EVPFFT.SizeMode = TabSizeMode.Fixed
        Tab_Control_FDM_EVPFFT.TabPages.Remove(TAB_Poubelle)

        '2-----------------------------------------------------------------------------------------------------------------------------------------------
        Btn_menu_Simulation.ForeColor = Color.GreenYellow
        color_bouton_menu(FlowLayoutPanel10, 0)

        '4-----------------------------------------------------------------------------------------------------------------------------------------------
        outputtextbox.Font = New Drawing.Font("Arial", 8.25, FontStyle.Regular)

        '1-----------------------------------------------------------------------------------------------------------------------------------------------
        treephase()

        '2-----------------------------------------------------------------------------------------------------------------------------------------------
        Combo_Hardenning.SelectedItem = Combo_Hardenning.Items.Item(0)
        Combo_crystal_structure.SelectedItem = Combo_crystal_structure.Items.Item(0)
        ' material and check_material get one slot per phase; btn_run_calculation_Click_1 refuses
        ' to run while any check_material entry is False.
        ReDim material(lo_EBSD.Nbphase - 1)
        ReDim check_material(lo_EBSD.Nbphase - 1)

        '1-#################################################################################################################################################################################################################################################################


        ' definition L'ensemble des systeme de glissement pour chaque phase
        ReDim list_SS_famille(lo_EBSD.Nbphase - 1)
        ' Each phase gets its own empty list, so later additions to one phase never land in
        ' another phase's list.
        For i = 0 To lo_EBSD.Nbphase - 1
            list_SS_famille(i) = New List(Of SS_famille)
        Next


        '#######################Convert puissance of 2 for FFT
        ''convert to predefine len power of 2
        lbl_phase_name.Text = lo_EBSD.les_phases(NUD_phase_material.Value - 1).Nom
        ' The spinner is one-based, while les_phases is indexed from zero, hence the "- 1" when
        ' reading the phase name and crystal system.
        NUD_phase_material.Maximum = lo_EBSD.Nbphase
        NUD_phase_material.Minimum = 1

        Dim o As Integer = 0
        Dim poweroftw As Integer



        ' PD2 ends up as the largest power of two not greater than the smaller image side; for
        ' example, 300 × 400 pixels gives PD2 = 256.
        poweroftw = System.Math.Min(lo_EBSD.NbpixX, lo_EBSD.NbpixY)
        o = 1

        ' With poweroftw = 300, o rises while 2^o ≤ 300 and stops at o = 9, because 512 > 300.
        While (2 ^ o <= poweroftw)
            o += 1
            PD2 *= 2
        End While
        ' The value assigned here replaces whatever the loop produced, so PD2 = 2^(o-1); a
        ' smallest side of 1 leaves o = 1 and gives PD2 = 1.
        PD2 = (2 ^ (o - 1))

        ' Both colour bars are built from the same colour map and current Colorbars settings; each
        ' one's horizontal image becomes the background of its button.
        colorbar_evpftt_pos = Get_Colorbars_Structure(300, 100, "PRWCOOLTOWARMEXT", Colorbars.CB_colorbar_reverse.Checked, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
        btn_colorbar_evpftt_pos.BackgroundImage = colorbar_evpftt_pos.Image_Colorbar_H
        btn_colorbar_evpftt_pos.BackgroundImageLayout = ImageLayout.Stretch
        colorbar_evpftt_posneg = Get_Colorbars_Structure(300, 100, "PRWCOOLTOWARMEXT", Colorbars.CB_colorbar_reverse.Checked, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
        btn_colorbar_evpftt_posneg.BackgroundImage = colorbar_evpftt_posneg.Image_Colorbar_H
        btn_colorbar_evpftt_posneg.BackgroundImageLayout = ImageLayout.Stretch


        'intialisation combobox
        Label_lasym.Text = lo_EBSD.les_phases(NUD_phase_material.Value - 1).SystemCrist
        inti_combobox_SS(Label_lasym.Text)
        CB_Material.SelectedItem = CB_Material.Items.Item(0)
        CB_Ideal.SelectedItem = CB_Ideal.Items.Item(0)
    End Sub

    ''' <summary>
    ''' Refills CB_Ideal with the ideal systems for a "Cubic" or "Hexagonal" symmetry string and
    ''' selects the first one.
    ''' </summary>
    Private Sub inti_combobox_SS(lasym As String)
        Dim reply As DialogResult
        CB_Ideal.Items.Clear()

        ' The match is exact and case-sensitive, so any other spelling falls through to Case Else.
        Select Case lasym
            Case "Cubic"
                CB_Ideal.Items.Add("(111)<110>")
                CB_Ideal.Items.Add("(111)<112>")
                CB_Ideal.Items.Add("(100)<110>")
                CB_Ideal.Items.Add("(110)<110>")
                CB_Ideal.Items.Add("(110)<100>")
                CB_Ideal.Items.Add("(110)<111>")
                CB_Ideal.Items.Add("(112)<111>")
                CB_Ideal.Items.Add("(123)<111>")
                CB_Ideal.Items.Add("(332)<113>Twin")

            Case "Hexagonal"
                CB_Ideal.Items.Add("(00.1)<12.0>")
                CB_Ideal.Items.Add("(10.0)<12.0>")
                CB_Ideal.Items.Add("(10.1)<12.0>")
                CB_Ideal.Items.Add("(10.1)<21.3>")
                CB_Ideal.Items.Add("(21.2)<21.3>")
                CB_Ideal.Items.Add("(10.2)<10.1>Twin")
                CB_Ideal.Items.Add("(11.1)<11.6>Twin")
                CB_Ideal.Items.Add("(11.2)<11.3>Twin")
                CB_Ideal.Items.Add("(10.1)<10.2>Twin")
                CB_Ideal.Items.Add("(10.3)<30.2>Twin")

            ' For any other symmetry the list stays empty, and after the message both reply
            ' branches leave before the selection at the end.
            Case Else
                Dim str1 As String
                Dim b1 = False
                Dim b3 = False
                Dim msg_box1 As MessageBox
                str1 = "The crystal symmetry of the selected phase is not considered by the simulation"
                msg_box1 = New MessageBox(str1, b1, b3, "echec")
                reply = msg_box1.ShowDialog()

                If reply = System.Windows.Forms.DialogResult.Yes OrElse reply = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                Else
                    Exit Sub

                End If

        End Select
        ' Reached only for Cubic or Hexagonal, which guarantees at least one item to select.
        CB_Ideal.SelectedItem = CB_Ideal.Items.Item(0)
    End Sub

    ''' <summary>
    ''' Rebuilds the phase tree as a single root node with the phase count and one child per phase,
    ''' named as in lo_EBSD.
    ''' </summary>
    Private Sub treephase()

        TreeView_phase_list.Nodes.Clear()

        ' The root node is always index 0, and the loops below reach the phase nodes through it.
        TreeView_phase_list.Nodes.Add("Nb. Phases: " & lo_EBSD.Nbphase.ToString())
        Dim tn_parent As TreeNode = TreeView_phase_list.Nodes.Item(0)
        For i = 0 To lo_EBSD.Nbphase - 1
            tn_parent.Nodes.Add(lo_EBSD.les_phases(i).Nom)
        Next

        Try
            ' With fewer than six phases, the first missing child index throws, and the empty
            ' Catch ends the colouring, leaving the earlier nodes coloured.
            If lo_EBSD.Nbphase < 7 Then
                TreeView_phase_list.Nodes.Item(0).Nodes.Item(0).ForeColor = Color.DodgerBlue
                TreeView_phase_list.Nodes.Item(0).Nodes.Item(1).ForeColor = Color.DodgerBlue
                TreeView_phase_list.Nodes.Item(0).Nodes.Item(2).ForeColor = Color.DodgerBlue
                TreeView_phase_list.Nodes.Item(0).Nodes.Item(3).ForeColor = Color.DodgerBlue
                TreeView_phase_list.Nodes.Item(0).Nodes.Item(4).ForeColor = Color.DodgerBlue
                TreeView_phase_list.Nodes.Item(0).Nodes.Item(5).ForeColor = Color.DodgerBlue
            Else
                ' From seven phases up, jetcolorbar is called once per phase with that phase's
                ' index before the node colour is set.
                For i = 0 To lo_EBSD.Nbphase - 1
                    Call jetcolorbar(1, lo_EBSD.Nbphase, i)
                    TreeView_phase_list.Nodes.Item(0).Nodes.Item(i).ForeColor = Color.DodgerBlue
                Next
            End If
        Catch ex As Exception

        End Try
        TreeView_phase_list.ExpandAll()
    End Sub

    ''' <summary>
    ''' Runs the preprocessing needed before the solver: material check, grain detection, GND
    ''' computation, then writing the control files.
    ''' </summary>
    Private Sub btn_run_calculation_Click_1(sender As Object, e As EventArgs) Handles btn_run_calculation.Click

        ''verification que tout les materiaux ont etait bien definie
        For i = 0 To lo_EBSD.Nbphase - 1
            ' The first phase whose material is not set shows a message and stops the whole click,
            ' whatever the reply.
            If check_material(i) = False Then
                Dim str1 As String
                Dim reply As DialogResult
                Dim b1 = False
                Dim b3 = False
                Dim msg_box1 As MessageBox
                str1 = "please Set the properties Of material/phasis " & (i + 1).ToString
                msg_box1 = New MessageBox(str1, b1, b3, "echec")
                reply = msg_box1.ShowDialog()

                If reply = System.Windows.Forms.DialogResult.Yes OrElse reply = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                Else
                    Exit Sub


                End If
            End If
        Next

        'tous les materiaux sont check 
        ' Making sure grain boundary is computed 
        Dim main_detectgr As New Grain_Detection

        ' No exclusion value is applied, so grain detection runs over the full map.
        EBSD_Interface.NUD_Exclude.Value = 0
        ' The step counters are set around detectgr and cleared afterwards, so later code starts
        ' from zero.
        N_Step_G = 5
        I_Step_G = 0
        main_detectgr.detectgr(False, True, False, True)
        N_Step_G = 0
        I_Step_G = 0

        'Computing of green strain energy
        EBSD_Interface.CB_DISCLI_GND.Checked = True
        ' The GND checkbox is on only for this call, so calcul_GND runs with that option and the
        ' user's form is left unchecked afterwards.
        Call EBSD_Interface.calcul_GND()
        EBSD_Interface.CB_DISCLI_GND.Checked = False

        write_control_files()


    End Sub
    '################################### Cut here to create a focntion that write the file
    Private Sub lance_exe()


        ' When a process named EVPFFT_2023 is already running, only a message is shown and no new
        ' run starts, whatever the reply.
        If CheckIfRunning("EVPFFT_2023") = True Then
            ' Window is already open, do this 
            Dim reply As DialogResult
            Dim str1 As String
            Dim b1 = False
            Dim b3 = False
            Dim msg_box1 As MessageBox
            str1 = "Another calculation Is running, please wait for its end before launch another." & vbCrLf & "We also recommand to don't have the sets of date in the same folder"
            msg_box1 = New MessageBox(str1, b1, b3, "echec")
            reply = msg_box1.ShowDialog()


            ' A Yes or No reply falls through, and any other reply exits; either way nothing more
            ' happens in this Sub.
            If reply = System.Windows.Forms.DialogResult.Yes OrElse reply = System.Windows.Forms.DialogResult.No Then
            Else
                Exit Sub
            End If
        Else 'pas de pro programme evpfft.exe

            'lancement du code exe
            btn_run_calculation.Enabled = False
            ' The first two characters of mypath (a drive such as "C:") are sent first, since cd
            ' in CMD does not switch drives.
            MyProcess.StandardInput.WriteLine(mypath.Substring(0, 2))
            MyProcess.StandardInput.WriteLine("cd " & mypath & "\evpfft")
            ' After this, the button stays disabled until AppendOutputText sees "END OF
            ' SIMULATION" or "Error:".
            MyProcess.StandardInput.WriteLine("EVPFFT_2023.exe")
            btn_run_calculation.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Ends the shell on close by sending EXIT to it before releasing the Process object; errors
    ''' such as a shell that already exited are ignored.
    ''' </summary>
    Private Sub Form1_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Flush pushes EXIT through the redirected stream before Close releases the process
            ' handle.
            MyProcess.StandardInput.WriteLine("EXIT")
            MyProcess.StandardInput.Flush()
            MyProcess.Close()
        Catch ex As Exception

        End Try
    End Sub

    '############################################################################################################
    '## execution de la commande
    '############################################################################################################
    Private Sub MyProcess_ErrorDataReceived(sender As Object, e As DataReceivedEventArgs) Handles MyProcess.ErrorDataReceived
        ' The "Error: " prefix also makes AppendOutputText re-enable the run button for any stderr
        ' line.
        AppendOutputText(vbCrLf & "Error: " & e.Data)
    End Sub

    Private Sub MyProcess_OutputDataReceived(sender As Object, e As DataReceivedEventArgs) Handles MyProcess.OutputDataReceived

        ' Each stdout line is prefixed with a line break, so each solver line shows on its own
        ' line in outputtextbox.
        AppendOutputText(vbCrLf & e.Data)
    End Sub

    ''' <summary>
    ''' Sends the typed text to the shell as one command line; being the form's AcceptButton, Enter
    ''' triggers it too.
    ''' </summary>
    Private Sub ExecuteButton_Click(sender As Object, e As EventArgs) Handles executebutton.Click
        MyProcess.StandardInput.WriteLine(inputtextbox.Text)
        MyProcess.StandardInput.Flush()
        inputtextbox.Text = ""
    End Sub

    ''' <summary>
    ''' Single entry point for shell output. It appends the text and reacts to solver markers, and
    ''' one line can trigger several markers.
    ''' </summary>
    Private Sub AppendOutputText(text As String)
        Try


            ' Calls from the asynchronous stream readers come from worker threads, so they are
            ' re-sent to the UI thread through Invoke and then take the Else branch.
            If outputtextbox.InvokeRequired Then
                Dim d As New AppendOutputTextDelegate(AddressOf AppendOutputText)
                Me.Invoke(d, New Object() {text})
            Else


                ' The markers below run only on the UI thread, which is why they may touch
                ' controls and the shared chart arrays.
                outputtextbox.AppendText(text)
                ' lecture du fichier de sortie stress strain graphique et iteration if que possible
                If (text.IndexOf("END OF SIMULATION") >= 0) Then
                    ' The solver was started inside the evpfft folder, so the shell steps back to
                    ' the parent before the result files are read.
                    MyProcess.StandardInput.WriteLine("cd..")
                    read_bin()
                    read_MacroStressStrain()
                    btn_run_calculation.Enabled = True
                End If

                ' Each PROGRESS line resets the iteration counter, so the convergence chart
                ' restarts, and the macro curve is reloaded with the steps written so far.
                If (text.IndexOf("PROGRESS") >= 0) Then
                    i_iter = 0
                    read_MacroStressStrain()
                End If
                If (text.IndexOf("Iteration") >= 0) Then
                    i_iter += 1
                    ' Both arrays grow by one per Iteration line; ReDim Preserve keeps the earlier
                    ' points.
                    ReDim Preserve iteration_nb(i_iter - 1)
                    ReDim Preserve iterationval(i_iter - 1)
                    ' The fourth and fifth whitespace-separated tokens are taken as the iteration
                    ' number and its convergence value. They are converted to Single implicitly,
                    ' so a line with fewer tokens or a non-numeric token throws and is reported by
                    ' the Catch.
                    Dim words() = text.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                    iteration_nb(i_iter - 1) = words(3)
                    iterationval(i_iter - 1) = words(4)
                    graph_iteration(iteration_nb, iterationval)

                End If
                ' This matches lines received from stderr and any output that contains "Error:".
                If (text.IndexOf("Error:") >= 0) Then
                    btn_run_calculation.Enabled = True
                End If
            End If
        Catch ex As Exception
            ' Off the UI thread the exception has come back through Invoke, and the control must
            ' not be touched there, so it is written only when already on the UI thread.
            If Not outputtextbox.InvokeRequired Then
                outputtextbox.AppendText(vbCrLf & "Error: " & ex.Message)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds the convergence chart from scratch on every call and binds all points, so each new
    ''' iteration redraws the whole history.
    ''' </summary>
    Private Sub graph_iteration(lesX() As Single, lesY() As Single)


        'init chart
        Chart_iteration.Visible = True
        ' Series and legends are cleared first so repeated calls do not stack series.
        Chart_iteration.Series.Clear()
        Chart_iteration.Legends.Clear()
        Chart_iteration.Series.Add(0)

        '3 axis titles, name, size, etc
        Chart_iteration.ChartAreas(0).AxisX.Title = "Iteration"
        Chart_iteration.ChartAreas(0).AxisY.Title = "Convergence"
        Chart_iteration.ChartAreas(0).AxisX.TitleFont = New Font("Arial", 10, FontStyle.Bold)
        Chart_iteration.ChartAreas(0).AxisY.TitleFont = New Font("Arial", 10, FontStyle.Bold)

        Chart_iteration.Series(0).Color = Color.GhostWhite
        Chart_iteration.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
        Chart_iteration.Series(0).MarkerSize = 2
        Chart_iteration.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
        Chart_iteration.Series(0).IsValueShownAsLabel = True
        Chart_iteration.Series(0).LabelForeColor = Color.GhostWhite
        Chart_iteration.Series(0).Font = New Font("Arial", 8, FontStyle.Bold)

        ' Point labels are shown in scientific notation, as convergence values span several orders
        ' of magnitude.
        Chart_iteration.Series(0).LabelFormat = "{0.00e0}"

        'datafill
        Chart_iteration.Series(0).Points.DataBindXY(lesX, lesY)

    End Sub
    ''' <summary>
    ''' Reads MacroStressStrain.txt into MACRO_STRAIN and MACRO_STRESS (six components by record)
    ''' and redraws the six stress–strain curves.
    ''' </summary>
    Private Sub read_MacroStressStrain()
        Dim path As String = mypath + "\evpfft\Outputs\MacroStressStrain.txt"

        ' The reader is opened before the Try, so a missing file throws straight to the caller,
        ' which for AppendOutputText is its Catch.
        Dim reader As StreamReader = New StreamReader(path)
        Dim i As Integer = -1
        Try
        ' The first line is a header. Each record after it takes four lines: two with three strain
        ' values each, then two with three stress values each.
        reader.ReadLine()
        Dim words() As String
        'We keep reading until EOF
        Do While reader.EndOfStream = False
            i += 1
            ' The record index is the last dimension because ReDim Preserve can resize only that
            ' one; i = 0 after the first record gives arrays of 6 × 1.
            ReDim Preserve MACRO_STRAIN(5, i)
            ReDim Preserve MACRO_STRESS(5, i)
            'We read 2 lines to fill macrostrain
            words = reader.ReadLine().Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            ' The text values are converted implicitly, so a non-numeric token or a record cut
            ' short throws; Finally still closes the reader.
            MACRO_STRAIN(0, i) = words(0)
            MACRO_STRAIN(1, i) = words(1)
            MACRO_STRAIN(2, i) = words(2)
            words = reader.ReadLine().Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            MACRO_STRAIN(3, i) = words(0)
            MACRO_STRAIN(4, i) = words(1)
            MACRO_STRAIN(5, i) = words(2)
            'We read 2 lines to fill macrostress
            words = reader.ReadLine().Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            MACRO_STRESS(0, i) = words(0)
            MACRO_STRESS(1, i) = words(1)
            MACRO_STRESS(2, i) = words(2)
            words = reader.ReadLine().Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            MACRO_STRESS(3, i) = words(0)
            MACRO_STRESS(4, i) = words(1)
            MACRO_STRESS(5, i) = words(2)
        Loop

        Finally
            reader.Close()
        End Try

        ' If the file holds only the header, i stays -1 and each series below is bound to empty
        ' arrays.
        Chart_stress_strain.Visible = True
        Chart_stress_strain.Series.Clear()
        Chart_stress_strain.Legends.Clear()

        '1 cree les series 11 to 12
        For g = 0 To 5
            Chart_stress_strain.Series.Add(g)
        Next
        ' Series g is named after the components in the column order of the record: 11, 22, 33,
        ' 32, 31, 12.
        Chart_stress_strain.Series(0).Name = "S11"
        Chart_stress_strain.Series(1).Name = "S22"
        Chart_stress_strain.Series(2).Name = "S33"
        Chart_stress_strain.Series(3).Name = "S32"
        Chart_stress_strain.Series(4).Name = "S31"
        Chart_stress_strain.Series(5).Name = "S12"

        ''3 axis titles, name, size, etc
        Chart_stress_strain.ChartAreas(0).AxisX.Title = "Macro Strain"
        Chart_stress_strain.ChartAreas(0).AxisY.Title = "Macro Stress [Mpa]"
        Chart_stress_strain.ChartAreas(0).AxisX.TitleFont = New Font("Arial", 10, FontStyle.Bold)
        Chart_stress_strain.ChartAreas(0).AxisY.TitleFont = New Font("Arial", 10, FontStyle.Bold)

        ''color of the series 
        For j = 0 To 5
            ' labels_clusters_couleurs must hold at least six colours, one per component.
            Chart_stress_strain.Series(j).Color = labels_clusters_couleurs(j)
            Chart_stress_strain.Series(j).LabelForeColor = labels_clusters_couleurs(j)
        Next

        'charttype
        For j = 0 To 5
            Chart_stress_strain.Series(j).ChartType = DataVisualization.Charting.SeriesChartType.Line
            Chart_stress_strain.Series(j).MarkerSize = 2
            Chart_stress_strain.Series(j).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
            Chart_stress_strain.Series(j).Font = New Drawing.Font("Arial", 8, FontStyle.Bold)
            Chart_stress_strain.Series(j).LabelFormat = "{0:0.00}"
        Next

        'datafill
        For g = 0 To 5
            ' The arrays are sized i + 1, one point per record read; for example, three records
            ' give i = 2 and three points.
            Dim lesX(i) As Single
            Dim lesY(i) As Single
            Dim ick As Integer
            For ick = 0 To i
                lesX(ick) = MACRO_STRAIN(g, ick)
                lesY(ick) = MACRO_STRESS(g, ick)
            Next
            ' Each curve plots strain component g on X against stress component g on Y.
            Chart_stress_strain.Series(g).Points.DataBindXY(lesX, lesY)
        Next

    End Sub
End Class
