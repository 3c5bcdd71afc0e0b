' Records tensile-test measurements from a DAQmx analog input task into CSV files and replays one
' or more of those files as curves on a chart. During a recording, enregistrement creates the task
' and loops until Stop_Button clears Acquisition_en_cours. Each pass averages every channel,
' scales the values, appends a CSV row and redraws through Dessine_Graphique; Application.DoEvents
' keeps the stop click reachable. For replay, Btn_Relecture builds one File_traction per chosen
' file and Lecture_Donnees parses it. Selecting a file in Cbb_ChoixFichier sets this_file and
' pushes its settings into the controls through Display_Data. Control edits call Retrace_Tout,
' which copies the controls back into this_file and redraws every curve with Dessine_Graphique2.
' lecture_ini, run at load, supplies rangemin, rangemax, the sampling parameters and the column
' separator Spce, which both writing and parsing depend on.
Imports NationalInstruments
Imports NationalInstruments.DAQmx
Imports System
Imports System.IO
Imports System.Windows.Forms
Imports System.Collections.Generic
Imports System.Data
Imports System.Drawing
Imports System.Drawing.Drawing2D.GraphicsPath
Imports System.Text
Imports System.Drawing.Printing
Imports System.Globalization
Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' The main window. The same rangemin and rangemax difference divides every volt-to-unit
''' conversion: during recording, in Lecture_Donnees and in Retrace_Tout.
''' </summary>
Public Class Traction
    ''' <summary>
    ''' Loaded files in opening order. A file's index here equals its index in Cbb_ChoixFichier and
    ''' the numeric suffix of its checkbox name "FLP_DL_ChkB_i". Dessine_Graphique2 and the file
    ''' selection handler rely on that suffix to pair a checkbox with a file.
    ''' </summary>
    Public col_Files As List(Of File_traction)
    ''' <summary>
    ''' Appears only in the "limited" message of Lecture_Donnees. The 5000 bound on array sizes and
    ''' on index clamping is written as a literal everywhere else, so changing this constant changes
    ''' only that message.
    ''' </summary>
    Private Const Nb_Points As Integer = 5000 ' Nombre de points sauvegardés en mémoire (max 5000)
    ''' <summary>
    ''' Created anew at the start of each recording and disposed in that method's Finally block.
    ''' reader wraps the stream of this task and is replaced on each run.
    ''' </summary>
    Private myTask As Task
    Private reader As AnalogMultiChannelReader
    Private dataColumn() As DataColumn
    Private dataTable As DataTable = New DataTable
    Private Font_Labels As Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
    Private Font_Titres As Font = New Font("Microsoft Sans Serif", 14, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
    ''' <summary>
    ''' Six colours given to replayed files by opening index modulo 6. The seventh file reuses the
    ''' first colour.
    ''' </summary>
    Private Les_couleurs(5) As Color
    Public Acquisition_en_cours As Boolean
    Public Courbes_affichees() As String
    Public this_file As File_traction
    Public this_file_ind As Integer
    ''' <summary>
    ''' These lists and col_ChkB_alpha_ord hold the same CheckBox instances in two orders.
    ''' Re-sorting the display never loses a checked state.
    ''' </summary>
    Public col_ChkB_open_ord As New List(Of CheckBox) ' contient les cases à cocher filtrant l'affichage (1 par fichier, affichage par ordre d'ouverture des fichiers)
    Public col_ChkB_alpha_ord As New List(Of CheckBox) ' idem, avec ordre alphabetique
    Public list_checks() As Boolean
    ''' <summary>
    ''' Receives the mean of the last read for each channel, in the order the task returns
    ''' waveforms. The recording loops read index 0 and index 1.
    ''' </summary>
    Public X_data(2) As Double
    ''' <summary>
    ''' Live recording buffers with indices 0 to 5000. enregistrement writes slot lk and
    ''' Dessine_Graphique reads them back.
    ''' </summary>
    Public x_deplacement(5000) As Double
    Public x_force(5000) As Double
    ''' <summary>
    ''' Voltage range given to DAQmx, loaded from the ini file (default -5 and 5). Scaling divides
    ''' by rangemax - rangemin: with a 10 V span and a factor of 50, each volt above the offset
    ''' becomes 5 units of displacement.
    ''' </summary>
    Public rangemin As Single
    Public rangemax As Single

    ''' <summary>
    ''' One replayed curve. It holds the specimen geometry, the scaling factors, the raw voltages
    ''' (u_*), the scaled values (x_*) and the display settings. Btn_Relecture creates it,
    ''' Lecture_Donnees fills it, and Retrace_Tout overwrites its settings from the controls while
    ''' it is the selected file.
    ''' </summary>
    Public Class File_traction
        Public path As String
        Public name As String ' Nom de base du fichier (sans chemin complet)
        ''' <summary>
        ''' Inclusive index range of the points that Dessine_Graphique2 copies for drawing.
        ''' Lecture_Donnees resets it to 1 and kk - 1, which leaves out the first and the last data
        ''' row.
        ''' </summary>
        Public limit_Inf As Decimal
        Public limit_Sup As Decimal
        ''' <summary>
        ''' Holds the curve-type combo index. Dessine_Graphique2 maps 0 to FastLine and 1 to
        ''' FastPoint; any other value keeps the series' default chart type.
        ''' </summary>
        Public curve_Type As Single
        Public curve_Color As System.Drawing.Color
        Public a_Lisser As Boolean ' Lissage ou pas
        Public points_Lissage As Integer
        ''' <summary>
        ''' Compared by exact string. The spelling the code itself uses and matches is
        ''' "Force_deplacement", with a lowercase d.
        ''' </summary>
        Public cat_Curve As String ' "Conventionnelle" ou "Rationnelle" ou "Force_Deplacement"
        ''' <summary>
        ''' Symbol and line width kept as text. Dessine_Graphique2 assigns it to the numeric
        ''' BorderWidth and MarkerSize through implicit conversion, and Display_Data converts it to
        ''' Decimal, so it must hold numeric text.
        ''' </summary>
        Public px_pt_width As String
        Public title As String
        ''' <summary>
        ''' Specimen length, width and thickness. curv_section is recomputed as width times
        ''' thickness wherever these are read from a file or from the text boxes, and it divides
        ''' force to give stress.
        ''' </summary>
        Public curv_long As Double
        Public curv_larg As Double
        Public curv_epaiss As Double
        Public curv_section As Double
        Public is_Displayed As Boolean ' permet de filtrer l'affichage des données
        Public data_XXX() As Single ' donnee en X affichee sur le graphique
        Public data_YYY() As Single ' donnee en Y affichee sur le graphique
        ''' <summary>
        ''' Range factor in the scaling x = (u - tension_ini) * facteur / (rangemax - rangemin).
        ''' facteur_frc plays the same role for force.
        ''' </summary>
        Public facteur_dep As Double ' Facteur
        Public facteur_frc As Double
        ''' <summary>
        ''' Offset voltages subtracted before scaling. Lecture_Donnees reads them from the seventh
        ''' line of a recorded file and may negate them after checking the first data row.
        ''' </summary>
        Public tension_ini_dep As Double
        Public tension_ini_frc As Double
        ''' <summary>
        ''' Raw and scaled arrays with 5001 slots each, indices 0 to 5000. Lecture_Donnees clamps
        ''' every row index to 5000 to stay within them.
        ''' </summary>
        Public u_dep() As Double
        Public u_force() As Double
        Public x_dep() As Double
        Public x_force() As Double
        Public Acquisition_en_cours As Boolean
        Public curve As System.Windows.Forms.DataVisualization.Charting.Series
        ''' <summary>
        ''' Written by enregistrement_jauge with the current write index after each sample.
        ''' </summary>
        Public kk As Long
        ''' <summary>
        ''' Index of the last valid sample, not a count: a file with 100 data rows gives 99.
        ''' Retrace_Tout recomputes indices 0 through this value inclusive.
        ''' </summary>
        Public nb_Pts_Lu As Long
        ''' <summary>
        ''' Both name and title take the text after the last backslash. For "C:\a\b.csv" the last
        ''' backslash is at index 4, so Right keeps 10 - 4 - 1 = 5 characters, "b.csv". With no
        ''' backslash, LastIndexOf gives -1 and the whole path is kept.
        ''' </summary>
        Public Sub New(ByVal the_path As String)
            path = the_path
            Dim lai As Integer = the_path.LastIndexOf("\"c)
            name = Microsoft.VisualBasic.Right(the_path, the_path.Length - lai - 1)
            title = Microsoft.VisualBasic.Right(the_path, the_path.Length - lai - 1)
            limit_Inf = 1
            limit_Sup = 5000
            curve = New Windows.Forms.DataVisualization.Charting.Series
            curve_Type = 0
            curve_Color = Color.Red
            a_Lisser = False
            points_Lissage = 1
            cat_Curve = "Force_deplacement"
            is_Displayed = True
            px_pt_width = "4"
            facteur_dep = 50 ' Facteur
            facteur_frc = 10500
            curv_long = 100
            curv_larg = 10
            curv_epaiss = 1
            ' Sized to match the clamp at 5000 used by Lecture_Donnees and the 5000 wrap used
            ' while recording.
            ReDim u_dep(0 To 5000)
            ReDim u_force(0 To 5000)
            ReDim x_dep(0 To 5000)
            ReDim x_force(0 To 5000)
        End Sub
    End Class

#Region "Drag&Drop"
    ''' <summary>
    ''' Shared by the drag and resize handlers, which both set it to MousePosition in screen
    ''' coordinates.
    ''' </summary>
    Private newpoint As New System.Drawing.Point
    ' Fonctions de déplacement de la fenètre ....
    Private leX As Integer
    Private leY As Integer
    ''' <summary>
    ''' Stores the offset between the cursor and the form's top-left corner. Panel1_MouseMove
    ''' subtracts that offset so the form keeps the same grab point under the cursor.
    ''' </summary>
    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' @ leX & leY, we store the cursor position
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub
    ''' <summary>
    ''' Example: form at (100,100) and a press at (150,120) give an offset of (50,20). Dragging to
    ''' (300,200) then places the form at (250,180).
    ''' </summary>
    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Here, we remove the LeX and LeY positions from the actual Mouse Position
        ' which effectively calculates the difference between
        ' Current and Prev. positions
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub
    ''' <summary>
    ''' Closes the form and then disposes the base form explicitly.
    ''' </summary>
    Private Sub Btn_Small_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
        MyBase.Dispose()
    End Sub
    Private Sub Btn_Small_mini_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub
#End Region
#Region "Resize"
    Private newsize As New System.Drawing.Size
    Private leW As Integer
    Private leH As Integer
    Private leresize As Boolean = False
    ''' <summary>
    ''' Toggles on leresize. The first click fills the primary screen's working area from the
    ''' origin. The next click shrinks by 100 pixels and shifts by 40, but only when the current
    ''' height is within 80 pixels of the height of the screen holding the form.
    ''' </summary>
    Private Sub Btn_Small_maxi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim h, w As Integer
        If leresize = False Then
            w = Screen.PrimaryScreen.WorkingArea.Width
            h = Screen.PrimaryScreen.WorkingArea.Height
            Me.Location = New Point(0, 0)
            Me.Height = h
            Me.Width = w
            leresize = True
        Else
            ' Uses the full bounds of the screen containing the form, not the working area used
            ' when enlarging. The 80-pixel tolerance allows for that difference.
            h = Screen.FromControl(Me).Bounds.Size.Height
            w = Screen.FromControl(Me).Bounds.Size.Width
            If Math.Abs(Me.Height - h) < 80 Then
                Me.Height = Me.Height - 100
                Me.Width = Me.Width - 100
                Me.Location = New Point(Me.Location.X + 40, Me.Location.Y + 40)
            End If
            leresize = False
        End If
    End Sub
    ''' <summary>
    ''' The new size is the cursor position minus the form origin, clamped to at least 1100 by 720.
    ''' With the form at (0,0) and the cursor at (800,500), the result is 1100 by 720.
    ''' </summary>
    Private Sub btn_resize_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = MousePosition
            Me.Size = New Size(Math.Max(1100, newpoint.X - Me.Location.X), Math.Max(720, newpoint.Y - Me.Location.Y))
        End If
    End Sub
    ''' <summary>
    ''' Applies the same computation on release, so the final cursor position is used even without a
    ''' last move event.
    ''' </summary>
    Private Sub btn_resize_MouseUp(sender As Object, e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = MousePosition
            Me.Size = New Size(Math.Max(1100, newpoint.X - Me.Location.X), Math.Max(720, newpoint.Y - Me.Location.Y))
        End If
    End Sub

#End Region
    ''' <summary>
    ''' Linear search on an exact path match. When the list is Nothing or no path matches, the
    ''' function ends without assignment and returns Nothing.
    ''' </summary>
    Public Function Search_File(ByVal file_path As String) As File_traction
        Dim F As File_traction
        If col_Files IsNot Nothing Then
            For Each F In col_Files
                If F.path = file_path Then
                    Search_File = F
                    Exit Function
                End If
            Next
        End If
    End Function
    ''' <summary>
    ''' Startup order matters. The culture is set before any parsing. The DAQmx device lookup may
    ''' throw when no driver or board is present; the acquisition buttons are then disabled.
    ''' Spce_text must be filled before lecture_ini, because lecture_ini and its default branch
    ''' index into it.
    ''' </summary>
    Private Sub Traction_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Stop_Button.Enabled = False
        System.Windows.Forms.Application.CurrentCulture = New CultureInfo("EN-US")
        ' Reads the installed UI culture, not the culture set just above, so Separateur can be ","
        ' on a French installation even though parsing expects ".".
        SeparateurDecimal()

        Try
            Lecture_device()
            Rempli_Canaux()
        Catch ex As Exception
            Btn_Parametres_Aquisition.Enabled = False
            startButton.Enabled = False
        End Try
        Init_Couleurs()

        Couleur_Courbe = Color.Red

        ' Replay state starts empty. Retrace_Tout exits at once while this combo has no items, so
        ' redraw handlers fired during startup do nothing.
        Cbb_ChoixFichier.Items.Clear()
        col_Files = New List(Of Traction.File_traction)
        Dim i As Integer
        ' Row 0 holds the labels shown in ComboBox_Type_courbe. The column index is the value
        ' stored in curve_Type.
        Type_Courbe_text(0, 0) = "Ligne"
        Type_Courbe_text(1, 0) = "FastLine"
        Type_Courbe_text(0, 1) = "Points"
        Type_Courbe_text(1, 1) = "Fastpoint"

        ' Row 0 holds the separator characters and row 1 the names written to the ini file.
        ' lecture_ini maps a name back to a column index stored in ide_Spce, and Spce is read from
        ' row 0 of that column.
        Spce_text(0, 0) = vbTab
        Spce_text(1, 0) = "Tabulation"
        Spce_text(0, 1) = ","
        Spce_text(1, 1) = "Virgule"
        Spce_text(0, 2) = " "
        Spce_text(1, 2) = "Espace"
        Spce_text(0, 3) = ";"
        Spce_text(1, 3) = "Point virgule"
        Spce_text(0, 4) = ":"
        Spce_text(1, 4) = "Double Point"
        ide_Spce = 0
        Spce = Spce_text(0, ide_Spce)


        Limit_Inf = CLng(Nud_Limite_Inf.Value)
        Limit_Sup = CLng(Nud_Limite_Sup.Value)

        ' Must follow the Spce_text initialisation above. It can overwrite Spce, rangemin,
        ' rangemax, the sampling values and the offsets.
        Call lecture_ini() ' Lecture du fichier initialisation /configuration

        Lbl_Info.Text = ""
        Panel_Trace.Visible = False ' invisible tant qu'on n'a pas de fichiers
        Button_Color.BackColor = Couleur_Courbe
        NUD_Taille_Symbole.Value = Convert.ToDecimal(Taille_Symbole)

        ComboBox_Type_courbe.Items.Clear()
        ' Adds the two labels in column order, so the combo index matches the Select Case in
        ' Dessine_Graphique2.
        For i = 0 To 1
            ComboBox_Type_courbe.Items.Add(Type_Courbe_text(0, i))
        Next
        ComboBox_Type_courbe.SelectedIndex = 0

        ' BackImage du graphique
        Try

            Chart1.ChartAreas(0).BackImageAlignment = DataVisualization.Charting.ChartImageAlignmentStyle.Center
            Chart1.ChartAreas(0).BackImageWrapMode = DataVisualization.Charting.ChartImageWrapMode.Unscaled
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Fills all six slots of Les_couleurs, indices 0 to 5, which matches the modulo-6 indexing in
    ''' Btn_Relecture.
    ''' </summary>
    Private Sub Init_Couleurs()

        Les_couleurs(0) = Color.GreenYellow
        Les_couleurs(1) = Color.OrangeRed
        Les_couleurs(2) = Color.DodgerBlue
        Les_couleurs(3) = Color.GhostWhite
        Les_couleurs(4) = Color.Purple
        Les_couleurs(5) = Color.Fuchsia

    End Sub
    ''' <summary>
    ''' Jauge_def is set to False just before the test, so this click always runs enregistrement.
    ''' Any value that lecture_ini put into Jauge_def is overwritten here.
    ''' </summary>
    Private Sub startButton_Click_1(sender As Object, e As EventArgs) Handles startButton.Click
        Jauge_def = False

        If Jauge_def Then
            enregistrement_jauge()
        Else
            enregistrement()
        End If

    End Sub
    ''' <summary>
    ''' Variant for a strain-gauge force channel. It writes samples into this_file's arrays instead
    ''' of the form-level buffers. this_file must already refer to a loaded file, because its fields
    ''' receive the geometry, the factors and the samples.
    ''' </summary>
    Public Sub enregistrement_jauge()
        startButton.Enabled = False
        Stop_Button.Enabled = True
        TxtB_Longueur.Enabled = False
        TxtB_Largeur.Enabled = False
        TxtB_Epaisseur.Enabled = False
        TxtB_Gamme_Force.Enabled = False
        TxtB_Gamme_Extenso.Enabled = False
        ChkB_Lissage.Checked = False
        RdB_Force_deplacement.Checked = True
        Panel_Trace.Visible = False
        Acquisition_en_cours = True
        Call Init_Graphique(False)

        Try
            myTask = New Task
            ' Picks the first free name in the working directory. If data_0.csv and data_1.csv
            ' exist, the loop stops at data_2.csv.
            Nom_Fichier = "data_0.csv"

            this_file.curv_long = Convert.ToDouble(TxtB_Longueur.Text)
            this_file.curv_larg = Convert.ToDouble(TxtB_Largeur.Text)
            this_file.curv_epaiss = Convert.ToDouble(TxtB_Epaisseur.Text)
            this_file.curv_section = this_file.curv_larg * this_file.curv_epaiss
            this_file.facteur_frc = Convert.ToDouble(TxtB_Gamme_Force.Text)
            this_file.facteur_dep = Convert.ToDouble(TxtB_Gamme_Extenso.Text)


            ' en entrée, le déplacement est donné par la voie 'ai0' et la force par la voie 'ai1'

            ' 2 canaux
            ' schema de configuration pour USB 9211A :
            ' conf 1 (par défaut):
            ' brancher le câble de mesure de déplacement aux bornes 0 et 1
            ' brancher le câble de mesure de la force aux bornes 3 et 4
            ' conf 2
            ' brancher le câble de mesure de déplacement aux bornes 4 et 5
            ' brancher le câble de mesure de la force aux bornes 7 et 8

            ' Pour les tests en salle de DAO:
            ' brancher le potentiom. sur les bornes 4 et 5

            Dim Delta_temps_10000 As New TimeSpan(CLng(10000000 * Delta_temps))
            ' Counter used only to build the candidate file name.
            Dim ierr As Long
            ierr = 0
            While System.IO.File.Exists(Nom_Fichier)
                ierr = ierr + 1
                Nom_Fichier = "data_" + ierr.ToString + ".csv"
            End While
            Lbl_Fichier.Text = " Fichier : " + Nom_Fichier
            ' The header layout is fixed: timestamp, label row, geometry, label row, ranges,
            ' column titles, then a zero row. Lecture_Donnees skips and reads lines by position,
            ' so the two must change together.
            Dim fichier_CSV As New System.IO.StreamWriter(Nom_Fichier)
            Dim DDT As New System.DateTime
            DDT = DateTime.Now()
            fichier_CSV.WriteLine(DDT.ToString)
            ' Lines two to five put the geometry on the third line and the ranges on the fifth.
            ' The spreadsheet formulas in the zero row refer to these through cells such as $a$3
            ' and $a$5.
            fichier_CSV.WriteLine(" Longueur ini" + Spce + " Largeur ini" + Spce + " Epaisseur ini")
            fichier_CSV.WriteLine(this_file.curv_long.ToString + Spce + this_file.curv_larg.ToString + Spce + this_file.curv_epaiss.ToString)
            fichier_CSV.WriteLine(" Gamme Deplacement" + Spce + " Gamme Force")
            fichier_CSV.WriteLine(TxtB_Gamme_Extenso.Text + Spce + TxtB_Gamme_Force.Text)
            fichier_CSV.WriteLine(" Temps(ms) " + Spce + "V(deplacement)" + Spce + " V(Force)" + Spce + " Deplacement(mm)" + Spce + "Force(N)" + Spce + "Deformation(%)" + Spce + " Contrainte(MPa)")
            ' This zero row writes the negated offsets as voltages. Its later columns are
            ' spreadsheet formulas that compute displacement, force, strain and stress for row 7
            ' from the cells of the geometry and range lines.
            fichier_CSV.WriteLine(" 0 " + Spce + (-1.0 * this_file.tension_ini_dep).ToString + Spce + (-1.0 * this_file.tension_ini_frc).ToString + Spce + "=(B7+" + this_file.tension_ini_dep.ToString + ")*$a$5/10" + Spce + "=(C7+" + this_file.tension_ini_frc.ToString + ")*$b$5/10" + Spce + "=D7/$a$3*100" + Spce + "=E7/$b$3/$c$3")

            ' The displacement channel uses the fixed name "Dev4/ai0" instead of the configured
            ' channel list. The voltage range comes from rangemin and rangemax.
            myTask.AIChannels.CreateVoltageChannel("Dev4/ai0", "", CType(-1, AITerminalConfiguration), rangemin, rangemax, AIVoltageUnits.Volts) ' deplacement x5 µdef/V
            myTask.AIChannels.CreateStrainGageChannel("Dev4/ai1", "Jauge", -1.0 / 1000.0, 1.0 / 1000.0, AIStrainGageConfiguration.FullBridgeI, AIExcitationSource.Internal, 2.5, 2.0, 0.0, 350.0, 0.3, 0.0, AIStrainUnits.Strain)

            ' Verify checks the channels and timing before any read, so a bad channel or range
            ' raises DaqException here rather than inside the loop.
            myTask.Timing.ConfigureSampleClock("", sampleRate, SampleClockActiveEdge.Rising, SampleQuantityMode.FiniteSamples, samplesPerChan)
            myTask.Control(TaskAction.Verify)

            ' The reader returns one waveform per channel, in the order the channels were created.
            reader = New AnalogMultiChannelReader(myTask.Stream)
            Lbl_Info.Visible = True
            Dim lk As Long = 0
            Dim Nb_total_Pts As Long = 0

            ' Runs until Stop_Button_Click clears Acquisition_en_cours. The flag can only change
            ' while DoEvents runs in the wait at the bottom of each pass.
            While Acquisition_en_cours

                Dim DDT2 As New System.DateTime
                DDT2 = DateTime.Now()
                ' Milliseconds since the header timestamp: one tick is 100 ns, so 1.5 s is
                ' 15,000,000 ticks, which becomes 1500.
                Dim delta_T As Long = CLng((DDT2 - DDT).Ticks / 10000)

                ' Blocks until samplesPerChan samples per channel arrive. Each channel's samples
                ' are then averaged into one value; 20 samples summing to 10.0 give 0.5.
                Dim dataForAllChannels() As AnalogWaveform(Of Double) = reader.ReadWaveform(samplesPerChan)
                Dim j As Long = 0
                For Each yyy In dataForAllChannels ' boucle sur les voies
                    Dim Sum_Val As Double = 0
                    Dim nbv As Integer = yyy.Samples.Count
                    For i As Integer = 0 To nbv - 1
                        Sum_Val = Sum_Val + yyy.Samples(i).Value
                    Next
                    ' nbv comes from the waveform itself. A Double division by an empty count
                    ' gives NaN instead of throwing.
                    X_data(j) = Sum_Val / nbv
                    j = j + 1
                Next
                ' Here channel 0 is the strain channel, multiplied by one million, and is used as
                ' force. Channel 1 is the displacement voltage.
                Dim tension_ini_frc As Double = X_data(0) * 1000.0 * 1000.0
                Dim tension_ini_dep As Double = X_data(1)
                this_file.x_force(lk) = (tension_ini_frc) * this_file.facteur_frc / (rangemax - rangemin)
                ' The fixed +5.0 shifts a reading in a -5 to 5 V span to start at zero before the
                ' range factor is applied.
                this_file.x_dep(lk) = (tension_ini_dep + 5.0) * this_file.facteur_dep / (rangemax - rangemin)
                this_file.u_force(lk) = (tension_ini_frc)
                this_file.u_dep(lk) = (tension_ini_dep)
                ' lk runs from 0 to 5000 and then wraps to 0, adding 5000 to the running total.
                ' The shown count is Nb_total_Pts + lk, and after a wrap new samples overwrite the
                ' oldest slots.
                If lk < 5000 Then
                    lk = lk + 1
                Else
                    Nb_total_Pts = Nb_total_Pts + lk
                    lk = 0
                End If
                Lbl_Info.Text = "Valeurs lues X : " + Format(tension_ini_frc, "##0.000") + " Y : " + Format(tension_ini_dep, "##0.000") + "  Nb points : " + (Nb_total_Pts + lk).ToString

                ' Enregistrement fichier
                fichier_CSV.WriteLine(delta_T.ToString + Spce + tension_ini_dep.ToString + Spce + tension_ini_frc.ToString)
                ' Passes the index of the last written sample. After a wrap lk is 0, the argument
                ' is -1, and Dessine_Graphique draws nothing because it needs at least 2.
                Call Dessine_Graphique(lk - 1)
                ' Busy-waits until Delta_temps seconds after this pass began; Delta_temps_10000
                ' holds Delta_temps times 10,000,000 ticks, so 0.5 gives 0.5 s. DoEvents lets the
                ' stop click and other handlers run during the wait, so they can re-enter form
                ' code.
                While Date.Now < DDT2.AddTicks(Delta_temps_10000.Ticks)
                    Application.DoEvents()
                End While

                ' Mirrors lk into the file object after each pass.
                this_file.kk = lk

            End While ' saisie des valeurs
            ' Stores the last written index, which matches the meaning of nb_Pts_Lu used in
            ' Lecture_Donnees.
            this_file.nb_Pts_Lu = lk - 1
            fichier_CSV.Close()
            fichier_CSV.Dispose()
            startButton.Enabled = True
            Stop_Button.Enabled = False

        Catch ex As DaqException

            'Display Errors
            MsgBox(ex.Message)

        Finally
            ' Runs after success and after a DaqException alike. It disposes the task and
            ' re-enables the start button and the input boxes locked at the start.
            myTask.Dispose()
            startButton.Enabled = True
            Stop_Button.Enabled = False
            TxtB_Longueur.Enabled = True
            TxtB_Largeur.Enabled = True
            TxtB_Epaisseur.Enabled = True
            TxtB_Gamme_Force.Enabled = True
            TxtB_Gamme_Extenso.Enabled = True
        End Try

    End Sub
    ''' <summary>
    ''' Main recording path. Replay controls are hidden and disabled for the run and restored in
    ''' Finally. Samples go into the form-level x_force and x_deplacement buffers, scaled with the
    ''' ini offsets Tension_init_force and Tension_init_deplacement.
    ''' </summary>
    Private Sub enregistrement()

        startButton.Enabled = False
        Stop_Button.Enabled = True
        TxtB_Longueur.Enabled = False
        TxtB_Largeur.Enabled = False
        TxtB_Epaisseur.Enabled = False
        TxtB_Gamme_Force.Enabled = False
        TxtB_Gamme_Extenso.Enabled = False
        ChkB_Lissage.Checked = False
        RdB_Force_deplacement.Checked = True
        Panel_Trace.Visible = False
        Btn_Relecture.Enabled = False
        Btn_Relecture.Visible = False
        Cbb_ChoixFichier.Enabled = False
        Cbb_ChoixFichier.Visible = False
        Label1.Visible = False
        FLP_DisplayList.Visible = False
        Acquisition_en_cours = True
        Call Init_Graphique(False)
        ' Init_Graphique(False) has just re-added a legend; it is removed here, so the live chart
        ' has no legend.
        Chart1.Legends(0).Enabled = False
        Chart1.Legends.Clear()

        Chart1.Titles(0).Visible = True
        Chart1.Titles(0).Text = TxB_Titre.Text
        ' Declared outside Try so that Finally can dispose the writer when parsing or DAQmx setup
        ' fails after the file was created.
        Dim fichier_CSV As System.IO.StreamWriter = Nothing

        Try
            myTask = New Task
            Nom_Fichier = "data_0.csv"

            ' en entrée, le déplacement est donné par la voie 'ai0' et la force par la voie 'ai1'

            ' 2 canaux
            ' schema de configuration pour USB 9211A :
            ' conf 1 (par défaut):
            ' brancher le câble de mesure de déplacement aux bornes 0 et 1
            ' brancher le câble de mesure de la force aux bornes 3 et 4
            ' conf 2
            ' brancher le câble de mesure de déplacement aux bornes 4 et 5
            ' brancher le câble de mesure de la force aux bornes 7 et 8

            ' Pour les tests en salle de DAO:
            ' brancher le potentiom. sur les bornes 4 et 5
            Dim ierr As Long
            ierr = 0
            While System.IO.File.Exists(Nom_Fichier)
                ierr = ierr + 1
                Nom_Fichier = "data_" + ierr.ToString + ".csv"
            End While

            Lbl_Fichier.Text = " Fichier : " + Nom_Fichier

            ' Passing 0 creates a series named "0". Dessine_Graphique binds to Series(0), so it
            ' must remain the first series while recording.
            Dim Les_points = Chart1.Series.Add(0)
            Chart1.Series(0).Color = Color.OrangeRed
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.FastLine
            Chart1.Series(0).Item("PixelPointWidth") = "3"
            Chart1.Series(0).BorderWidth = 3
            '
            ' acquisition données
            '
            Dim lg As Double = Convert.ToDouble(TxtB_Longueur.Text)
            ' Parsed with the en-US culture set at load. Non-numeric text raises FormatException,
            ' caught below, before any channel is created.
            Dim la As Double = Convert.ToDouble(TxtB_Largeur.Text)
            Dim ep As Double = Convert.ToDouble(TxtB_Epaisseur.Text)
            ' Stored in the form-level factors that the loop uses, not in a File_traction.
            facteur_force = Convert.ToDouble(TxtB_Gamme_Force.Text)
            facteur_deplacement = Convert.ToDouble(TxtB_Gamme_Extenso.Text)
            ' Delta_temps seconds expressed in ticks: 0.5 gives 5,000,000 ticks.
            Dim Delta_temps_10000 As New TimeSpan(CLng(10000000 * Delta_temps))

            ' Opened only after all inputs parsed, so a FormatException leaves no new data file
            ' behind.
            fichier_CSV = New System.IO.StreamWriter(Nom_Fichier)
            Dim DDT As New System.DateTime
            DDT = DateTime.Now()
            fichier_CSV.WriteLine(DDT.ToString)
            fichier_CSV.WriteLine(" Longueur ini" + Spce + " Largeur ini" + Spce + " Epaisseur ini")
            fichier_CSV.WriteLine(lg.ToString + Spce + la.ToString + Spce + ep.ToString)
            fichier_CSV.WriteLine(" Gamme Deplacement" + Spce + " Gamme Force")
            fichier_CSV.WriteLine(TxtB_Gamme_Extenso.Text + Spce + TxtB_Gamme_Force.Text)
            fichier_CSV.WriteLine(" Temps(ms) " + Spce + "V(deplacement)" + Spce + " V(Force)" + Spce + " Deplacement(mm)" + Spce + "Force(N)" + Spce + "Deformation(%)" + Spce + " Contrainte(MPa)")
            ' Unlike the strain variant, this zero row writes the ini offsets unchanged.
            ' Lecture_Donnees reads them back from columns two and three of this line as
            ' tension_ini_dep and tension_ini_frc.
            fichier_CSV.WriteLine(" 0 " + Spce + (Tension_init_deplacement).ToString + Spce + (Tension_init_force).ToString + Spce + "=(B7+" + Tension_init_deplacement.ToString + ")*$a$5/10" + Spce + "=(C7+" + Tension_init_force.ToString + ")*$b$5/10" + Spce + "=D7/$a$3*100" + Spce + "=E7/$b$3/$c$3")

            ' One call can create several channels from a list; the default "Dev1/ai0:1" gives ai0
            ' and ai1. The loop treats the first returned waveform as force and the second as
            ' displacement, so a list of fewer than two channels leaves X_data(1) at its previous
            ' value.
            myTask.AIChannels.CreateVoltageChannel(Canaux_Physiques_input, "", CType(-1, AITerminalConfiguration), rangemin, rangemax, AIVoltageUnits.Volts)

            ' The same verify-before-read setup as the strain variant, using sampleRate and
            ' samplesPerChan from the ini file.
            myTask.Timing.ConfigureSampleClock("", sampleRate, SampleClockActiveEdge.Rising, SampleQuantityMode.FiniteSamples, samplesPerChan)
            myTask.Control(TaskAction.Verify)

            reader = New AnalogMultiChannelReader(myTask.Stream)
            Lbl_Info.Visible = True
            Dim lk As Long = 0
            Dim Nb_total_Pts As Long = 0

            ' Stops only through Stop_Button_Click. Each pass reads, scales, logs and redraws,
            ' then waits out the remainder of Delta_temps.
            While Acquisition_en_cours
                ' Acquisition valeurs
                Dim DDT2 As New System.DateTime
                DDT2 = DateTime.Now()
                ' Elapsed milliseconds since the header timestamp, written as the first CSV
                ' column.
                Dim delta_T As Long = CLng((DDT2 - DDT).Ticks / 10000)

                ' Averages each channel exactly as in the strain variant.
                Dim dataForAllChannels() As AnalogWaveform(Of Double) = reader.ReadWaveform(samplesPerChan)
                Dim j As Long = 0
                For Each yyy In dataForAllChannels ' boucle sur les voies
                    Dim Sum_Val As Double = 0
                    Dim nbv As Integer = yyy.Samples.Count
                    For i As Integer = 0 To nbv - 1
                        Sum_Val = Sum_Val + yyy.Samples(i).Value
                    Next
                    X_data(j) = Sum_Val / nbv
                    j = j + 1
                Next
                ' X_data(0) is treated as force and X_data(1) as displacement.
                Dim tension_ini_frc As Double = X_data(0)
                Dim tension_ini_dep As Double = X_data(1)
                ' Example with the default ini: offset -5, a reading of 0 V, factor 10500 and a 10
                ' V span give (0 + 5) * 10500 / 10 = 5250.
                x_force(lk) = (tension_ini_frc - Tension_init_force) * facteur_force / (rangemax - rangemin)
                x_deplacement(lk) = (tension_ini_dep - Tension_init_deplacement) * facteur_deplacement / (rangemax - rangemin)
                ' The same wrap at 5000 as the strain variant. After a wrap, slots 0 upward are
                ' overwritten while higher slots keep older samples until reached.
                If lk < 5000 Then
                    lk = lk + 1
                Else
                    Nb_total_Pts = Nb_total_Pts + lk
                    lk = 0
                End If
                Lbl_Info.Text = "Valeurs lues X : " + Format(tension_ini_frc, "##0.000") + " Y : " + Format(tension_ini_dep, "##0.000") + "  Nb points : " + (Nb_total_Pts + lk).ToString
                ' Enregistrement fichier
                fichier_CSV.WriteLine(delta_T.ToString + Spce + tension_ini_dep.ToString + Spce + tension_ini_frc.ToString)
                ' The row holds only the time and the raw volts, displacement before force, which
                ' is the column order Lecture_Donnees expects. Dessine_Graphique then redraws the
                ' whole buffer up to lk - 1.
                Call Dessine_Graphique(lk - 1)
                ' The message pump inside this wait is what lets Stop_Button_Click and the other
                ' handlers run during recording.
                While Date.Now < DDT2.AddTicks(Delta_temps_10000.Ticks)
                    Application.DoEvents()
                End While

            End While ' saisie des valeurs

            '
            ' fermer le fichier
            fichier_CSV.Close()
            ' Finally disposes the writer again; the second call has no further effect on a closed
            ' writer.
            fichier_CSV.Dispose()


            startButton.Enabled = True
            Stop_Button.Enabled = False

        Catch ex As DaqException
            ' Shown through the project's MessageBox class, not the Windows Forms one. The
            ' returned result does not change what follows.
            Dim Message_Erreur As String = "Erreur lors de l'ouverture de la carte d'aquisition." + vbCrLf + ex.Message
            Dim Message = New MessageBox(Message_Erreur, False, False, "echec")
            Dim res = Message.ShowDialog()
            Select Case res
                Case Windows.Forms.DialogResult.Yes
                    'Yes
                Case Windows.Forms.DialogResult.No
                    'No 
            End Select
        Catch ex As FormatException
            MsgBox(ex.Message)
        Finally
            ' Restores every control that was disabled or hidden at the start, whether the run
            ' ended normally or with a caught exception.
            myTask.Dispose()
            startButton.Enabled = True
            Stop_Button.Enabled = False
            TxtB_Longueur.Enabled = True
            TxtB_Largeur.Enabled = True
            TxtB_Epaisseur.Enabled = True
            TxtB_Gamme_Force.Enabled = True
            TxtB_Gamme_Extenso.Enabled = True
            ' Covers paths where the writer was opened but never reached the normal Close.
            If fichier_CSV IsNot Nothing Then fichier_CSV.Dispose()
            Btn_Relecture.Enabled = True
            Btn_Relecture.Visible = True
            Cbb_ChoixFichier.Enabled = True
            Cbb_ChoixFichier.Visible = True
            Label1.Visible = True
            FLP_DisplayList.Visible = True

        End Try
    End Sub

    ''' <summary>
    ''' Only clears the flag. The loop sees it after the current wait ends, so stopping can take up
    ''' to one read plus Delta_temps.
    ''' </summary>
    Private Sub Stop_Button_Click(sender As Object, e As EventArgs) Handles Stop_Button.Click
        Acquisition_en_cours = False
    End Sub


    ''' <summary>
    ''' Like the other guarded handlers, this one redraws only for user changes, not when code sets
    ''' Checked, for example in enregistrement and Display_Data.
    ''' </summary>
    Private Sub ChkB_Lissage_CheckedChanged(sender As Object, e As EventArgs) Handles ChkB_Lissage.CheckedChanged
        If Me.ActiveControl Is ChkB_Lissage Then
            Retrace_Tout()
        End If
    End Sub

    Private Sub Nud_Limite_Inf_ValueChanged(sender As Object, e As EventArgs) Handles Nud_Limite_Inf.ValueChanged
        ' The new value reaches this_file.limit_Inf inside Retrace_Tout, which then redraws every
        ' curve with it.
        If Me.ActiveControl Is Nud_Limite_Inf Then
            Retrace_Tout()
        End If
    End Sub

    Private Sub Nud_Limite_Sup_ValueChanged(sender As Object, e As EventArgs) Handles Nud_Limite_Sup.ValueChanged
        If Me.ActiveControl Is Nud_Limite_Sup Then
            Retrace_Tout()
        End If
    End Sub

    ''' <summary>
    ''' Retrace_Tout stores the chosen colour in curve.Color, which is what the drawing uses, and
    ''' in curve_Color, which Display_Data shows.
    ''' </summary>
    Private Sub Button_Color_Click(sender As Object, e As EventArgs) Handles Button_Color.Click
        If Me.ActiveControl Is Button_Color Then
            If ColorDialog1.ShowDialog() = DialogResult.OK Then
                Button_Color.BackColor = ColorDialog1.Color
            End If
            ' Runs even when the dialog is cancelled. Retrace_Tout then reapplies the unchanged
            ' colour and redraws.
            Retrace_Tout()
        End If
    End Sub

    Private Sub NUD_Taille_Symbole_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Taille_Symbole.ValueChanged
        If Me.ActiveControl Is NUD_Taille_Symbole Then
            Retrace_Tout()
        End If
    End Sub

    Private Sub NuD_Points_Lissage_ValueChanged(sender As Object, e As EventArgs) Handles NuD_Points_Lissage.ValueChanged
        If Me.ActiveControl Is NuD_Points_Lissage Then
            Retrace_Tout()
        End If
    End Sub


    Private Sub RdB_Conventionnelle_CheckedChanged(sender As Object, e As EventArgs) Handles RdB_Conventionnelle.CheckedChanged
        If Me.ActiveControl Is RdB_Conventionnelle Then
            Retrace_Tout()
        End If
    End Sub

    Private Sub RdB_Rationnelle_CheckedChanged(sender As Object, e As EventArgs) Handles RdB_Rationnelle.CheckedChanged
        If Me.ActiveControl Is RdB_Rationnelle Then
            Retrace_Tout()
        End If
    End Sub

    Private Sub RdB_Force_deplacement_CheckedChanged(sender As Object, e As EventArgs) Handles RdB_Force_deplacement.CheckedChanged
        If Me.ActiveControl Is RdB_Force_deplacement Then
            Retrace_Tout()
        End If
    End Sub

    ''' <summary>
    ''' Unlike the guarded handlers, these three redraw on any change, including changes made from
    ''' code. Retrace_Tout returns at once while no file is loaded.
    ''' </summary>
    Private Sub ChkB_Legend_CheckedChanged(sender As Object, e As EventArgs) Handles ChkB_Legend.CheckedChanged
        Retrace_Tout()
    End Sub

    Private Sub ChkB_Titre_CheckedChanged(sender As Object, e As EventArgs) Handles ChkB_Titre.CheckedChanged
        Retrace_Tout()
    End Sub

    Private Sub ChkB_Zero_CheckedChanged(sender As Object, e As EventArgs) Handles ChkB_Zero.CheckedChanged
        Retrace_Tout()
    End Sub

    ''' <summary>
    ''' HitTest returns -1 off a point, and index 0 is excluded as well. The point is read from
    ''' the series that the hit test found.
    ''' </summary>
    Private Sub Chart1_MouseMove(sender As Object, e As MouseEventArgs) Handles Chart1.MouseMove
        Dim pointIndex As Integer
        Try
            ' gestion des info-bulles sur le graphique
            pointIndex = Chart1.HitTest(e.X, e.Y).PointIndex
            If pointIndex > 0 Then
                Dim dp As System.Windows.Forms.DataVisualization.Charting.DataPoint
                dp = Chart1.HitTest(e.X, e.Y).Series.Points(pointIndex)
                ' The units follow the radio buttons, which show the selected file's category, not
                ' the category of the curve under the cursor.
                If RdB_Conventionnelle.Checked Or RdB_Rationnelle.Checked Then
                    Lbl_Info.Text = "Point # " + (pointIndex + 1).ToString + "  Déformation : " + Math.Round(dp.XValue, 2).ToString + "%,  Contrainte : " + Math.Round(dp.YValues(0), 2).ToString + "MPa"
                Else
                    Lbl_Info.Text = "Point # " + (pointIndex + 1).ToString + "  Déplacement : " + Math.Round(dp.XValue, 2).ToString + "mm,  Force : " + Math.Round(dp.YValues(0), 2).ToString + "N"

                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Chart1_MouseClick(sender As Object, e As MouseEventArgs) Handles Chart1.MouseClick
    End Sub


    ''' <summary>
    ''' Create_Image_fromChart takes the bitmap ByRef and assigns a new one, so after the call image
    ''' refers to the rendered chart, and that bitmap is the one copied and disposed.
    ''' </summary>
    Private Sub Copy_Clipboard_Click(sender As Object, e As EventArgs) Handles Copy_Clipboard.Click
        Dim coef As Single = 1.0
        Dim image As New Bitmap(Chart1.Width, Chart1.Height)
        Call Create_Image_fromChart(Chart1, image, coef, False)
        Clipboard.SetImage(CType(image, Drawing.Image))
        image.Dispose()

    End Sub
    ''' <summary>
    ''' The suggested name is the first loaded file's path minus its last four characters:
    ''' "C:\x\essai.csv" becomes "C:\x\essai". At least one file must be loaded, since col_Files(0)
    ''' is read.
    ''' </summary>
    Private Sub Save_Image_Click(sender As Object, e As EventArgs) Handles Save_Image.Click
        Dim file As New SaveFileDialog()
        file.Title = "Enregistrer votre image sous ...."
        Nom_Fichier = col_Files(0).path
        file.FileName = Mid(Nom_Fichier, 1, Len(Nom_Fichier) - 4)
        file.Filter = "Png files (*.png)|*.png"
        If file.ShowDialog() = DialogResult.OK Then
            If CType(file.FileName, String) <> String.Empty Then
                Dim coef As Single = 1.0
                Dim image As New Bitmap(Chart1.Width, Chart1.Height)
                Call Create_Image_fromChart(Chart1, image, coef, False)
                image.Save(file.FileName, Imaging.ImageFormat.Png)
            End If
        End If
    End Sub
    ''' <summary>
    ''' With Print_it True, Create_Image_fromChart calls the chart's printing with a dialog while
    ''' the print colours are applied.
    ''' </summary>
    Private Sub Print_Click(sender As Object, e As EventArgs) Handles Print.Click
        Dim coef As Single = 1.0
        Dim image As New Bitmap(Chart1.Width, Chart1.Height)
        Call Create_Image_fromChart(Chart1, image, coef, True)
    End Sub

    ''' <summary>
    ''' Opens the VB default instance of Frm_Acquisition, whose device and channel combos were
    ''' filled at load by Lecture_device and Rempli_Canaux.
    ''' </summary>
    Private Sub Btn_Parametres_Aquisition_Click(sender As Object, e As EventArgs) Handles Btn_Parametres_Aquisition.Click
        Frm_Acquisition.Show()
    End Sub

    ''' <summary>
    ''' Returns the first series whose name matches exactly, or Nothing when none does. The result
    ''' variable starts as Nothing, which is what ends the loop on the first hit.
    ''' </summary>
    Public Function Search_Series(ByVal series_name As String, ByVal the_collection As System.Windows.Forms.DataVisualization.Charting.SeriesCollection) As System.Windows.Forms.DataVisualization.Charting.Series
        Dim ch As System.Windows.Forms.DataVisualization.Charting.Series
        For Each ch In the_collection
            If ch.Name = series_name Then Search_Series = ch
            If Not (Search_Series Is Nothing) Then
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Replaces the whole replay set: combo entries, file list, both checkbox lists and the display
    ''' panel are cleared before the chosen files are read in selection order.
    ''' </summary>
    Private Sub Btn_Relecture_Click(sender As Object, e As EventArgs) Handles Btn_Relecture.Click
        ' propose de choisir un fichier et le trace automatiquement
        Dim [OF] = New OpenFileDialog
        [OF].Multiselect = True
        [OF].Title = "Selectionnez un(des) fichier(s) *.csv"
        [OF].Filter = "Fichiers (*.csv)|*.csv"
        If [OF].ShowDialog() = DialogResult.OK Then
            Cbb_ChoixFichier.Items.Clear()
            If col_Files IsNot Nothing Then col_Files.Clear()
            col_ChkB_open_ord.Clear()
            col_ChkB_alpha_ord.Clear()
            FLP_DisplayList.Controls.Clear()
            col_Files.Clear()
            ' Enumeration of fichiers .. lecture, creation des checkboxes + insertion dans FLP_DisplayList .. 
            For i As Integer = 0 To [OF].FileNames.Count - 1
                ' The combo entry and the col_Files entry are added at the same index i, keeping
                ' the two lists aligned.
                Cbb_ChoixFichier.Items.Add([OF].FileNames(i))
                Dim file = New File_traction([OF].FileNames(i))

                ' Parsing happens before the file is added. A file that fails to parse is still
                ' listed, with nb_Pts_Lu left at 0 and its default limits.
                Lecture_Donnees(file)
                file.curve_Color = Les_couleurs(i Mod 6)
                Dim ChkB_Local As New CheckBox()

                ' FromArgb with alpha 255 gives the same opaque dark background used for the
                ' legend.
                ChkB_Local.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
                ChkB_Local.ForeColor = Color.DodgerBlue
                ChkB_Local.Checked = True
                ' The suffix is the opening index i. Curve drawing and file selection match on
                ' this name, so it must not change when the display order is sorted.
                ChkB_Local.Name = "FLP_DL_ChkB_" & i
                ChkB_Local.Text = file.name
                col_ChkB_open_ord.Add(ChkB_Local)
                col_Files.Add(file)
            Next
            For Each chkb In col_ChkB_open_ord
                ' Hooked to MouseClick, not CheckedChanged, so only user clicks redraw; setting
                ' Checked from code does not. Update_FLP_DisplayList takes no parameters and is
                ' bound through VB relaxed delegate conversion.
                AddHandler chkb.MouseClick, AddressOf Update_FLP_DisplayList
                FLP_DisplayList.Controls.Add(chkb)
            Next

            For Each chkb In col_ChkB_open_ord  'ordre d'ouverture
                col_ChkB_alpha_ord.Add(chkb)
            Next
            ' Sorts the second list by displayed file name with String.CompareTo. It holds the
            ' same instances, so checked states are shared between both orders.
            col_ChkB_alpha_ord.Sort(Function(x, y) x.Text.CompareTo(y.Text))
            Cbb_ChoixTri.Items.Clear()
            Cbb_ChoixTri.Items.Add("ordre d'ouverture")
            Cbb_ChoixTri.Items.Add("ordre alphabétique")
            ' The sort combo was cleared, so setting index 0 raises its change event, which fills
            ' FLP_DisplayList in opening order.
            Cbb_ChoixTri.SelectedIndex = 0
            ' Also moves from -1 to 0 and raises the selection event. Display_Data and
            ' Retrace_Tout then draw the first set of curves.
            Cbb_ChoixFichier.SelectedIndex = 0
            [OF].Dispose()

            If AffichageGraphique Then Panel_Trace.Visible = True

            ' Shows the panel in every case, so the AffichageGraphique test just above never
            ' changes the outcome.
            Panel_Trace.Visible = True ' Toujours afficher les contrôles
        End If
    End Sub

    Private Sub Panel3_Click(sender As Object, e As EventArgs) Handles Panel3.Click
        Process.Start("http://www.institut.example/")
    End Sub

    Private Sub TxB_Titre_LostFocus(sender As Object, e As EventArgs) Handles TxB_Titre.LostFocus
    End Sub
    ''' <summary>
    ''' Everything shown in the settings panel belongs to this_file. The selection handler must call
    ''' Display_Data first, or another file's values would be copied into it. After copying, the
    ''' scaled arrays are rebuilt from the raw voltages and every visible curve is redrawn.
    ''' </summary>
    Public Sub Retrace_Tout()
        ' Lorsque qu'on modifie un paramètre dans le panel de choix graphiques, retracer TOUT le graphique plutot que juste la courbe correspondante
        Dim ierr As Long
        Try
            ' Returns before touching this_file, which is Nothing until a file has been selected.
            If Cbb_ChoixFichier.Items.Count = 0 Then Exit Sub
            ' Any non-numeric text box raises an exception here, handled in the Catch with a
            ' generic message; nothing is redrawn.
            this_file.curv_long = Convert.ToDouble(TxtB_Longueur.Text)
            this_file.curv_larg = Convert.ToDouble(TxtB_Largeur.Text)
            this_file.curv_epaiss = Convert.ToDouble(TxtB_Epaisseur.Text)
            this_file.curv_section = this_file.curv_larg * this_file.curv_epaiss
            this_file.title = TxB_Titre.Text
            this_file.facteur_frc = Convert.ToDouble(TxtB_Gamme_Force.Text)
            this_file.facteur_dep = Convert.ToDouble(TxtB_Gamme_Extenso.Text)
            this_file.limit_Inf = Nud_Limite_Inf.Value
            this_file.limit_Sup = Nud_Limite_Sup.Value
            this_file.curve_Type = ComboBox_Type_courbe.SelectedIndex
            ' The decimal from the numeric box is stored as text, for example "4".
            this_file.px_pt_width = NUD_Taille_Symbole.Value
            this_file.curve.Color = Button_Color.BackColor
            this_file.curve_Color = Button_Color.BackColor
            this_file.a_Lisser = ChkB_Lissage.Checked
            this_file.points_Lissage = Convert.ToInt32(NuD_Points_Lissage.Value)
            ' Exactly one radio button is expected to be checked. If none is, cat_Curve keeps its
            ' previous value.
            If RdB_Conventionnelle.Checked Then
                this_file.cat_Curve = "Conventionnelle"
            ElseIf RdB_Force_deplacement.Checked Then
                this_file.cat_Curve = "Force_deplacement"
            ElseIf RdB_Rationnelle.Checked Then
                this_file.cat_Curve = "Rationnelle"
            End If
            ' Mise à jour des données (fichier)
            For ierr = 0 To this_file.nb_Pts_Lu
                ' Recomputes indices 0 through nb_Pts_Lu inclusive with the current factors.
                ' Example: u_dep 1.0, offset -5, factor 50 and a 10 V span give 6 * 50 / 10 = 30.
                this_file.x_dep(ierr) = (this_file.u_dep(ierr) - this_file.tension_ini_dep) * this_file.facteur_dep / (rangemax - rangemin)
                this_file.x_force(ierr) = (this_file.u_force(ierr) - this_file.tension_ini_frc) * this_file.facteur_frc / (rangemax - rangemin)
            Next
            ' Writes back the same object reference that was read from the list.
            col_Files(this_file_ind) = this_file ' le type étant une classe, ces lignes ne devraient pas être nécessaires
            ' Mise à jour affichage
            Init_Graphique(False)
            ' Init_Graphique(False) has already cleared the series; Dessine_Graphique2 clears them
            ' again before adding one series per visible file.
            Chart1.Series.Clear()
            Dessine_Graphique2()
        Catch x As Exception
            Select Case x.Message
                ' Matches the French runtime message for a collection modified during enumeration,
                ' including its non-breaking space. It is silently ignored; any other exception
                ' shows a message.
                Case "La collection a été modifiée" & ChrW(160) & "; l'opération d'énumération peut ne pas s'exécuter."
                ' Erreur due au fait que l'on explore une liste (lissage) pendant qu'elle est modifiée (lecture du fichier)

                Case Else
                    MsgBox("Erreur Retrace_tout")
            End Select

        End Try
    End Sub
    ''' <summary>
    ''' kk is the last written index of the live buffers. Indices 0 and 1 are never drawn. Up to 999
    ''' every point from 2 to kk is drawn; from 1000 on, only every second point.
    ''' </summary>
    Public Sub Dessine_Graphique(ByVal kk As Long)
        If kk >= 2 Then
            ' Sized for the all-points case: kk - 1 entries. Example: kk = 5 gives four entries
            ' holding points 2 to 5.
            Dim X As Single() = New Single(kk - 2) {}
            Dim Y As Single() = New Single(kk - 2) {}

            Dim i As Long

            If kk < 1000 Then ' affiche tous les points
                For i = 2 To kk
                    X(i - 2) = x_deplacement(i)
                    Y(i - 2) = x_force(i)
                Next
            Else ' n'affiche qu'un point sur 2
                ' Example: kk = 1001 visits 2, 4 ... 1000, which is 500 points, and the arrays are
                ' then trimmed from 1000 entries to 500.
                Dim j As Long = 0
                For i = 2 To kk Step 2
                    X(j) = x_deplacement(i)
                    Y(j) = x_force(i)
                    j = j + 1
                Next
                ReDim Preserve X(CInt(j - 1))
                ReDim Preserve Y(CInt(j - 1))
            End If
            ' Replaces every point of the first series on each call, so the live curve is fully
            ' redrawn after each sample.
            Chart1.Series(0).Points.DataBindXY(X, Y)
            Chart1.ChartAreas(0).AxisX.RoundAxisValues()
        End If
    End Sub

    ''' <summary>
    ''' For each file in col_Files: copy the limited index range, optionally smooth force, convert
    ''' to conventional or true stress-strain, optionally shift to start at the origin, and add a
    ''' series when the matching checkbox is checked. The processed values are kept in data_XXX and
    ''' data_YYY.
    ''' </summary>
    Public Sub Dessine_Graphique2()
        ' Version avec gestion des multiples courbes 

        Dim cmpt As Integer

        Dim XX As Single()
        Dim YY As Single()
        Dim XXX As Single()
        Dim YYY As Single()
        Try
            Chart1.Series.Clear()
            ' cmpt follows the position of F in col_Files. It is compared with the checkbox name
            ' suffix below.
            cmpt = -1
            For Each F As File_traction In col_Files ' Boucle sur les courbes
                cmpt = cmpt + 1
                Dim nbp As Integer
                nbp = F.nb_Pts_Lu ' Nombre total de points lus
                ' Below 5000, the copy indexes the arrays directly from limit_Inf to limit_Sup.
                ' The second branch clamps each index to 5000, the last slot Lecture_Donnees
                ' fills.
                If F.nb_Pts_Lu < 5000 Then
                    ReDim XX(nbp)
                    ReDim YY(nbp)
                    ReDim YYY(nbp)
                    Dim toto As Long
                    Dim i_Displayed As Long
                    toto = 0
                    ' Both limits are inclusive. With limits 1 and 98, 98 points are copied into
                    ' XX(0) to XX(97).
                    For i_Displayed = System.Convert.ToInt64(F.limit_Inf) To System.Convert.ToInt64(F.limit_Sup)
                        XX(toto) = F.x_dep(i_Displayed)
                        YY(toto) = F.x_force(i_Displayed)
                        toto = toto + 1
                    Next
                    ' Trims the arrays to the number of points actually copied. YYY gets the same
                    ' length because smoothing writes into it by index.
                    ReDim Preserve XX(0 To toto - 1)
                    ReDim Preserve YY(0 To toto - 1)
                    ReDim Preserve YYY(0 To toto - 1)
                Else
                    ReDim XX(0 To nbp)
                    ReDim YY(0 To nbp)
                    ReDim YYY(0 To nbp)
                    Dim toto As Long
                    Dim i_Displayed As Long
                    Dim i_Data As Long
                    toto = 0
                    For i_Displayed = System.Convert.ToInt64(F.limit_Inf) To System.Convert.ToInt64(F.limit_Sup)
                        ' Every display index above 5000 reads slot 5000, which holds the last row
                        ' stored.
                        i_Data = Math.Min(i_Displayed, 5000)
                        XX(toto) = F.x_dep(i_Data)
                        YY(toto) = F.x_force(i_Data)
                        toto = toto + 1
                    Next
                    ReDim Preserve XX(0 To toto - 1)
                    ReDim Preserve YY(0 To toto - 1)
                    ReDim Preserve YYY(0 To toto - 1)
                End If

                ' Forward moving average over NbPoints + 1 values; only force is smoothed and X is
                ' left unchanged. Example with NbPoints 2 and force 1,2,3,4,5: the first loop
                ' gives 2,3,4, then the copy loop starting at index 2 writes raw values, giving
                ' 2,3,3,4,5.
                If F.a_Lisser Then
                    Dim NbPoints As Integer = F.points_Lissage ' Nombre de points à considérer lors du lissage
                    ' Lissage ...
                    Dim i, j As Long
                    ' Each YYY(i) averages YY(i) to YY(i + NbPoints). The loop stops where that
                    ' window would pass the end.
                    For i = 0 To XX.Length - 1 - NbPoints
                        Dim linear_int As Double = 0
                        For j = i To i + NbPoints
                            linear_int = linear_int + YY(j)
                        Next
                        YYY(i) = linear_int / (NbPoints + 1)
                    Next
                    ' Starts at length - 1 - NbPoints, so the last point smoothed by the first
                    ' loop is replaced by its raw value too.
                    For j = XX.Length - 1 - NbPoints To XX.Length - 1
                        YYY(j) = YY(j)
                    Next
                    ' A clone, so later writes to YY do not alter YYY.
                    YY = CType(YYY.Clone, Single())
                    F.a_Lisser = True ' pour tracer le texte de la légende
                    F.points_Lissage = NbPoints
                End If
                'Tracé de la courbe Rationnelle
                If F.cat_Curve = "Rationnelle" Then ' Changement de variables + changement des valeurs
                    ' True strain is ln((L + dL) / L) * 100 and true stress is F / S * (L + dL) /
                    ' L. Example: L 100, dL 10, F 1000, S 10 give about 9.53 % and 110.
                    Dim epsi As Single
                    Dim sigma As Single
                    Dim k As Long
                    For k = 0 To XX.Length - 1
                        If F.curv_long + XX(k) > 0 Then
                            epsi = Math.Log((F.curv_long + XX(k)) / F.curv_long) * 100.0
                            sigma = YY(k) / F.curv_section / F.curv_long * (F.curv_long + XX(k))
                            XX(k) = epsi
                            YY(k) = sigma
                        Else
                            ' When L + dL is not positive, the logarithm is undefined, so strain
                            ' is set to -100 while stress uses the same formula.
                            epsi = -100
                            sigma = YY(k) / F.curv_section / F.curv_long * (F.curv_long + XX(k))
                            XX(k) = epsi
                            YY(k) = sigma
                        End If

                    Next
                End If
                'Tracé de la courbe Conventionelle 
                If F.cat_Curve = "Conventionnelle" Then
                    Dim i_long As Long
                    For i_long = 0 To XX.Length - 1
                        Dim epsi As Single
                        Dim sigma As Single

                        ' Engineering values: strain dL / L * 100 and stress F / S. With dL 10, L
                        ' 100, F 1000 and S 10, this gives 10 % and 100.
                        epsi = XX(i_long) / F.curv_long * 100.0
                        sigma = YY(i_long) / F.curv_section
                        XX(i_long) = epsi
                        YY(i_long) = sigma

                    Next
                End If

                ' Subtracts the first point from every point, so the curve starts at (0,0). New
                ' arrays are allocated; without this option, data_XXX and data_YYY refer to the XX
                ' and YY arrays themselves.
                If ChkB_Zero.Checked Then
                    ReDim F.data_XXX(0 To XX.Length - 1)
                    ReDim F.data_YYY(0 To YY.Length - 1)
                    Dim i As Long = 0
                    F.data_XXX(i) = 0
                    F.data_YYY(i) = 0
                    For i = 1 To XX.Length - 1
                        F.data_XXX(i) = XX(i) - XX(0)
                        F.data_YYY(i) = YY(i) - YY(0)
                    Next
                Else
                    ' Shares the arrays instead of copying them. They are rebuilt on the next
                    ' redraw anyway.
                    F.data_XXX = XX
                    F.data_YYY = YY
                End If
                ' Choix entre affichage ou non selon CheckBoxList
                Dim chkb As CheckBox
                ' Each checkbox is checked against the current file, so a file is drawn only when
                ' its own checkbox is ticked, whatever the panel's sort order.
                For Each chkb In FLP_DisplayList.Controls
                    If chkb.Checked Then
                        ' Matches by the opening index in the name, not by displayed text, so two
                        ' files with the same base name stay distinct.
                        If chkb.Name = "FLP_DL_ChkB_" & cmpt Then ' Comparaison par l'index et non par la chaine
                            ' Ajouter une nouvelle courbe et la dessiner
                            Dim Les_pts As New DataVisualization.Charting.Series
                            ' Only 0 and 1 set a chart type; other values keep the default of a
                            ' new series.
                            Select Case F.curve_Type
                                Case 0
                                    Les_pts.ChartType = DataVisualization.Charting.SeriesChartType.FastLine
                                Case 1
                                    Les_pts.ChartType = DataVisualization.Charting.SeriesChartType.FastPoint
                            End Select

                            ' The same text value sets the point width, the line width and the
                            ' marker size.
                            Les_pts.Item("PixelPointWidth") = F.px_pt_width
                            Les_pts.BorderWidth = F.px_pt_width
                            Les_pts.MarkerSize = F.px_pt_width

                            Les_pts.Color = F.curve.Color
                            ' Series are named after the file titles. The chart does not accept
                            ' two series with the same name; the empty Catch then stops the
                            ' drawing of the files that follow.
                            Les_pts.Name = F.title
                            Chart1.Series.Add(Les_pts)
                            Dim myLegendItem As New LegendItem
                            myLegendItem.Color = F.curve.Color
                            myLegendItem.Name = F.title
                            Chart1.Legends(0).Enabled = ChkB_Legend.Checked
                            Les_pts.Points.DataBindXY(F.data_XXX, F.data_YYY)
                            ' A minimum of 0 pins both axes when curves start at the origin. NaN
                            ' restores automatic axis minima.
                            If ChkB_Zero.Checked Then
                                Chart1.ChartAreas(0).AxisX.Minimum = 0
                                Chart1.ChartAreas(0).AxisY.Minimum = 0
                            Else
                                Chart1.ChartAreas(0).AxisX.Minimum = Double.NaN
                                Chart1.ChartAreas(0).AxisY.Minimum = Double.NaN
                            End If

                        End If
                    End If
                Next

            Next
            ' Legend styling is applied once, after all series are added. The bottom docking is
            ' applied only when fewer than five series are shown.
            Chart1.Legends(0).IsEquallySpacedItems = True
            Chart1.Legends(0).ForeColor = Color.DodgerBlue
            Chart1.Legends(0).TitleForeColor = Color.DodgerBlue
            If Chart1.Series.Count < 5 Then
                Chart1.Legends(0).Docking = DataVisualization.Charting.Docking.Bottom
            End If
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' With preserv_courbes False, removes all series and legends and adds one fresh legend. It
    ''' then applies titles, axis labels matching the selected category, fonts and label colours,
    ''' and enables mouse range selection on both axes.
    ''' </summary>
    Public Sub Init_Graphique(ByVal preserv_courbes As Boolean)
        ' RAZ chart + parametres du graphe
        If Not preserv_courbes Then
            ' Clearing the legends and adding a new one resets any docking or colours set by
            ' Dessine_Graphique2.
            Chart1.Series.Clear()
            Chart1.Legends.Clear()
            Chart1.Legends.Add(0)
        End If
        ' Checked because the preserving path may run with no legend present.
        If Chart1.Legends.Count > 0 Then Chart1.Legends(0).BackColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        If ChkB_Titre.Checked Then
            Chart1.Titles(0).Visible = True
            Chart1.Titles(0).Text = "Courbes de traction"
        Else
            Chart1.Titles(0).Text = ""
            Chart1.Titles(0).Visible = False
        End If
        ' The axis titles follow the radio buttons: stress and strain for the two material curves,
        ' force and displacement otherwise.
        If RdB_Conventionnelle.Checked Or RdB_Rationnelle.Checked Then
            Chart1.ChartAreas(0).AxisY.Title = "Contrainte (MPa)"
            Chart1.ChartAreas(0).AxisX.Title = "Déformation (%)"

        Else
            Chart1.ChartAreas(0).AxisY.Title = "Force (N)"
            Chart1.ChartAreas(0).AxisX.Title = "Déplacement (mm)"

        End If
        Chart1.ChartAreas(0).AxisX.TitleFont = Font_Labels
        Chart1.ChartAreas(0).AxisY.TitleFont = Font_Labels
        Chart1.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.GhostWhite
        Chart1.ChartAreas(0).AxisX.LabelStyle.Font = Font_Labels
        Chart1.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.GhostWhite
        Chart1.ChartAreas(0).AxisY.LabelStyle.Font = Font_Labels

        ' Asks the X axis to round its values to readable numbers.
        Chart1.ChartAreas(0).AxisX.RoundAxisValues()

        ' Both cursors allow mouse range selection on the chart.
        Chart1.ChartAreas(0).CursorX.IsUserSelectionEnabled = True
        Chart1.ChartAreas(0).CursorY.IsUserSelectionEnabled = True
        Chart1.Visible = True

    End Sub

    ''' <summary>
    ''' Temporarily switches the chart to print colours on a white background, scales it by coef,
    ''' renders it into a new bitmap that replaces the caller's, optionally prints, then restores
    ''' the dark theme colours. The chart is hidden meanwhile, so the colour changes are not shown
    ''' on screen.
    ''' </summary>
    Private Sub Create_Image_fromChart(ByRef the_chart As DataVisualization.Charting.Chart, ByRef l_image As Bitmap, ByRef coef As Single, ByRef Print_it As Boolean)
        Dim old_w As Integer
        Dim old_h As Integer
        Dim int As Integer
        Dim bcolor As Drawing.Color()
        Dim fcolor As Drawing.Color()
        Dim i As Integer
        Dim sr As Series
        Dim an As Annotation
        Try
            ' Hidden before any change and shown again only at the end of the Try, or through
            ' Init_Graphique on failure.
            the_chart.Visible = False
            old_w = the_chart.Width
            old_h = the_chart.Height
            the_chart.Width = old_w * coef
            the_chart.Height = old_h * coef
            ' Two slots for saved annotation colours. Saving assumes at most two annotations.
            ReDim bcolor(0 To 1)
            ReDim fcolor(0 To 1)
            For i = 0 To the_chart.Annotations.Count - 1 ' CrossHair
                bcolor(i) = the_chart.Annotations(i).BackColor
                fcolor(i) = the_chart.Annotations(i).ForeColor
            Next
            ' conversion pour l'impression 
            the_chart.BackColor = Color.White
            ' The Series loop that follows has an empty body.
            the_chart.ChartAreas(0).BackColor = Color.White

            For Each sr In the_chart.Series
            Next

            the_chart.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.Black
            the_chart.ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.Black
            the_chart.ChartAreas(0).AxisX.TitleForeColor = Color.Black
            the_chart.ChartAreas(0).AxisX.LineColor = Color.Black
            the_chart.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.Gray

            the_chart.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.Black
            the_chart.ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.Black
            the_chart.ChartAreas(0).AxisY.TitleForeColor = Color.Black
            the_chart.ChartAreas(0).AxisY.LineColor = Color.Black
            the_chart.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.Gray
            If Chart1.Legends.Count > 0 Then Chart1.Legends(0).BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))

            ' Marker colours are set from Couleur_Courbe, the same values used again in the
            ' restore step.
            For Each sr In the_chart.Series
                sr.MarkerColor = Color.Transparent
                sr.MarkerBorderColor = Couleur_Courbe
            Next

            If the_chart.Annotations.Count > 0 Then
                For Each an In the_chart.Annotations
                    an.BackColor = Color.Transparent
                    an.ForeColor = Color.Blue
                    an.LineColor = Color.Blue
                Next
            End If
            If the_chart.Titles.Count > 0 Then
                the_chart.Titles(0).Visible = True
                the_chart.Titles(0).ForeColor = Color.Black
            End If

            ' Replaces the bitmap passed in by reference with one sized to the possibly scaled
            ' chart. DrawToBitmap fills it from the chart's current look.
            l_image = New Bitmap(the_chart.Width, the_chart.Height)
            the_chart.DrawToBitmap(l_image, New Rectangle(0, 0, the_chart.Width, the_chart.Height))
            ' Prints while the white print colours are still applied.
            If Print_it Then the_chart.Printing.Print(True)

            ' Restoration starts here. Backgrounds return to transparent and axis colours to
            ' GhostWhite, whatever they were before the call.
            the_chart.Width = old_w
            the_chart.Height = old_h

            the_chart.BackColor = Color.Transparent
            the_chart.ChartAreas(0).BackColor = Color.Transparent

            For Each sr In the_chart.Series
                sr.SmartLabelStyle.CalloutLineColor = Color.GhostWhite
            Next
            ' Restoration of the colors
            the_chart.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.GhostWhite
            the_chart.ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.GhostWhite
            the_chart.ChartAreas(0).AxisX.TitleForeColor = Color.GhostWhite
            the_chart.ChartAreas(0).AxisX.LineColor = Color.GhostWhite
            the_chart.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.GhostWhite

            the_chart.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.GhostWhite
            the_chart.ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.GhostWhite
            the_chart.ChartAreas(0).AxisY.TitleForeColor = Color.GhostWhite
            the_chart.ChartAreas(0).AxisY.LineColor = Color.GhostWhite
            the_chart.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.GhostWhite
            For Each sr In the_chart.Series
                sr.MarkerColor = Color.Transparent
                sr.MarkerBorderColor = Couleur_Courbe
            Next
            ' Restores each annotation from the two saved arrays; the line colour takes the saved
            ' fore colour.
            For int = 0 To the_chart.Annotations.Count - 1
                the_chart.Annotations(int).BackColor = bcolor(int)
                the_chart.Annotations(int).ForeColor = fcolor(int)
                the_chart.Annotations(int).LineColor = fcolor(int)
            Next
            If the_chart.Titles.Count > 0 Then
                ' Restoration of the color of the titles
                the_chart.Titles(0).Visible = True
                the_chart.Titles(0).ForeColor = Color.GhostWhite
            End If
            If Chart1.Legends.Count > 0 Then Chart1.Legends(0).BackColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))


            the_chart.Visible = True
        Catch ex As Exception
            ' Reapplies the dark styling and sets the chart visible again, keeping its series,
            ' even if the failure left the print colours half applied.
            Init_Graphique(True)
        End Try

    End Sub


    ''' <summary>
    ''' Installed UI culture, so a French installation gives "," even though the current culture was
    ''' set to en-US at load.
    ''' </summary>
    Public Sub SeparateurDecimal()
        Separateur = System.Globalization.CultureInfo.InstalledUICulture.NumberFormat.NumberDecimalSeparator
    End Sub
    ''' <summary>
    ''' Replaces a typed "." or "," with Separateur; other characters pass unchanged. With
    ''' Separateur ",", typing "." produces ",".
    ''' </summary>
    Public Sub TestSeparateur(ByRef Sep As String)
        If (Sep = "." Or Sep = ",") And (Not (Sep = Separateur)) Then
            Sep = Separateur
        End If
    End Sub
    ''' <summary>
    ''' Rewrites the pressed key in place, and only for the two range text boxes.
    ''' </summary>
    Private Sub Txt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtB_Gamme_Extenso.KeyPress, TxtB_Gamme_Force.KeyPress
        Dim s As String = e.KeyChar.ToString
        TestSeparateur(s)
        e.KeyChar = CChar(s)
    End Sub
    Public Sub Lecture_Donnees(ByRef Fichier As File_traction)
        If Fichier.path = "" Then Exit Sub
        ' Cleared at each read and not set again here, so the Panel_Trace test in Btn_Relecture
        ' sees False.
        AffichageGraphique = False
        If System.IO.File.Exists(Fichier.path) Then
            Dim cr As StreamReader = Nothing
            Try
                cr = New StreamReader(Fichier.path)
                Dim texte As String
                Dim stab() As String
                Dim Nb_Pts_vides As Long ' nombre de lignes lues après l'en-tête

                ' The header lines are read strictly by position; the label lines are read and
                ' discarded.
                Date_Heure = cr.ReadLine
                texte = cr.ReadLine
                texte = cr.ReadLine
                ' When the separator is not a comma, commas become points, so files written with
                ' comma decimals still parse under en-US. This is applied to the geometry line and
                ' the data rows only, not to the range and offset lines.
                If Spce <> "," AndAlso InStr(texte, ",") > 0 Then texte = Replace(texte, ",", ".")
                stab = texte.Split(Spce)
                ' Fewer than three fields usually means the file uses another separator. The
                ' method then returns after the message and leaves nb_Pts_Lu at 0.
                If stab.Length < 3 Then
                    Dim msg As String = "Erreur lors de la lecture du fichier. Vérifiez le type de séparateur."
                    Dim Message = New MessageBox(msg, False, False, "echec")
                    Dim res = Message.ShowDialog()
                    Select Case res
                        Case Windows.Forms.DialogResult.Yes
                            'Yes
                        Case Windows.Forms.DialogResult.No
                            'No 
                    End Select
                    Exit Sub
                End If
                ' Conversion failures here or further down raise an exception handled by the
                ' Catch, which shows the file-opening message.
                Fichier.curv_long = Convert.ToDouble(stab(0))
                Fichier.curv_larg = Convert.ToDouble(stab(1))
                Fichier.curv_epaiss = Convert.ToDouble(stab(2))
                Fichier.curv_section = Fichier.curv_larg * Fichier.curv_epaiss
                texte = cr.ReadLine
                texte = cr.ReadLine
                stab = texte.Split(Spce)
                ' Range factors from the fifth line, displacement first, in the order the
                ' recording wrote them.
                Fichier.facteur_dep = Convert.ToDouble(stab(0))
                Fichier.facteur_frc = Convert.ToDouble(stab(1))
                texte = cr.ReadLine
                texte = cr.ReadLine
                stab = texte.Split(Spce)
                ' Offsets from the second and third columns of the zero row; the recording methods
                ' write the voltages there.
                Fichier.tension_ini_dep = Convert.ToDouble(stab(1))
                Fichier.tension_ini_frc = Convert.ToDouble(stab(2))
                ' Nb_Pts_vides counts every line after the header, short ones included. kk counts
                ' only rows with at least three fields and ends as the index of the last row kept.
                Nb_Pts_vides = -1
                Dim kk As Long = -1
                Dim ik As Long
                While Not cr.EndOfStream
                    Nb_Pts_vides = Nb_Pts_vides + 1
                    texte = cr.ReadLine
                    If Spce <> "," AndAlso InStr(texte, ",") > 0 Then texte = Replace(texte, ",", ".")
                    stab = texte.Split(Spce)
                    If stab.Length() >= 3 Then
                        kk = kk + 1
                        ' Rows past index 5000 all go to slot 5000, so that slot ends holding the
                        ' file's last row.
                        ik = Math.Min(kk, 5000)
                        Fichier.u_dep(ik) = Convert.ToDouble(stab(1))
                        Fichier.u_force(ik) = Convert.ToDouble(stab(2))
                        If Nb_Pts_vides = 0 Then
                            ' Check on the first line after the header only. If either voltage
                            ' lies more than 5 V below its offset, both offsets are negated.
                            ' Example: stored offset 5 and first reading -4.8 give -9.8, so the
                            ' offset becomes -5 and the scaled value starts at 0.2.
                            If (Fichier.u_dep(ik) - Fichier.tension_ini_dep) < -5 Or (Fichier.u_force(ik) - Fichier.tension_ini_frc) < -5 Then
                                MsgBox("Erreur dans le jeu de données, l'execution se poursuit avec des valeurs par défaut.")
                                Fichier.tension_ini_dep = -Fichier.tension_ini_dep
                                Fichier.tension_ini_frc = -Fichier.tension_ini_frc
                            End If
                        End If
                        ' The same scaling that Retrace_Tout applies later, using the factors and
                        ' offsets just read.
                        Fichier.x_dep(ik) = (Fichier.u_dep(ik) - Fichier.tension_ini_dep) * Fichier.facteur_dep / (rangemax - rangemin)
                        Fichier.x_force(ik) = (Fichier.u_force(ik) - Fichier.tension_ini_frc) * Fichier.facteur_frc / (rangemax - rangemin)
                    End If
                End While
                cr.Close()
                ' kk is an index, so a file with 6000 rows gives 5999, which is reported and
                ' capped to 5000.
                If kk > 5000 Then
                    Lbl_Info.Text = " Nb de points limités à : " + Nb_Points.ToString
                    kk = 5000
                Else
                    ' kk below 4 means four rows or fewer. The method returns without setting
                    ' nb_Pts_Lu or the limits, which keep their defaults of 0, 1 and 5000.
                    If kk < 4 Then
                        Lbl_Info.Text = " Nb de points : " + kk.ToString + " Trop peu de points, il n'y a rien à afficher!"
                        Exit Sub
                    Else
                        Lbl_Info.Text = " Nb de points : " + kk.ToString
                    End If
                End If
                Fichier.nb_Pts_Lu = kk
                ' Leaves out the first and the last row; kk 99 gives limits 1 and 98.
                Fichier.limit_Inf = 1
                Fichier.limit_Sup = kk - 1
            Catch ex As Exception
                ' Every exception in parsing ends here, including format errors, with a message
                ' that names only the file-opening cause.
                Dim msg As String = "Erreur lors de l'ouverture du fichier. Vérifiez qu'il n'est pas déjà ouvert par un autre logiciel."
                Dim Message = New MessageBox(msg, False, False, "echec")
                Dim res = Message.ShowDialog()
                Select Case res
                    Case Windows.Forms.DialogResult.Yes
                        'Yes
                    Case Windows.Forms.DialogResult.No
                        'No 
                End Select

            Finally
                ' Runs on the early returns too, so the reader is closed on every path out of the
                ' Try.
                If cr IsNot Nothing Then cr.Close()
            End Try
        Else
            ' Reached only when the path does not exist; the file object keeps its defaults.
            Dim msg As String = "L'accès au fichier de données est impossible."
            Dim Message = New MessageBox(msg, False, False, "echec")
            Dim res = Message.ShowDialog()
            Select Case res
                Case Windows.Forms.DialogResult.Yes
                    'Yes
                Case Windows.Forms.DialogResult.No
                    'No 
            End Select

        End If

    End Sub
    ''' <summary>
    ''' Lists each DAQmx device by product type in Frm_Acquisition's combo. currentDevice is
    ''' overwritten on every pass and then reset to the first device when the list is not empty.
    ''' </summary>
    Private Sub Lecture_device()

        deviceList = NationalInstruments.DAQmx.DaqSystem.Local.Devices

        If Not IsNothing(deviceList) Then
            ' LoadDevice can throw for a device that cannot be opened. The Try in Traction_Load
            ' catches it and disables acquisition.
            For Each device As String In deviceList
                currentDevice = device
                Frm_Acquisition.CmB_Devices.Items.Add(NationalInstruments.DAQmx.DaqSystem.Local.LoadDevice(currentDevice).ProductType)

            Next
            If Frm_Acquisition.CmB_Devices.Items.Count > 0 Then
                currentDevice = deviceList(0)
                Frm_Acquisition.CmB_Devices.SelectedIndex = 0
            End If
        End If

    End Sub
    ''' <summary>
    ''' Uses currentDevice from Lecture_device, so it must be called after it. Any exception leaves
    ''' the channel combo empty.
    ''' </summary>
    Sub Rempli_Canaux()

        Try
            Frm_Acquisition.CmB_Physical_Channel.Items.Clear()
            ' Lists the analog-input physical channel names of the current device and preselects
            ' the first one.
            Frm_Acquisition.CmB_Physical_Channel.Items.AddRange(NationalInstruments.DAQmx.DaqSystem.Local.LoadDevice(currentDevice).AIPhysicalChannels)
            If Frm_Acquisition.CmB_Physical_Channel.Items.Count > 0 Then Frm_Acquisition.CmB_Physical_Channel.SelectedIndex = 0
        Catch ex As Exception
            ' Pas de carte d'acquisition.
        End Try
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    ''' <summary>
    ''' Pushes one file's stored settings into the controls. Most redraw handlers check
    ''' ActiveControl, so these assignments do not redraw by themselves; the caller redraws once
    ''' afterwards.
    ''' </summary>
    Private Sub Display_Data(ByVal fichier As File_traction)
        TxtB_Longueur.Text = fichier.curv_long
        TxtB_Largeur.Text = fichier.curv_larg
        TxtB_Epaisseur.Text = fichier.curv_epaiss
        TxB_Titre.Text = fichier.title
        Button_Color.BackColor = fichier.curve_Color
        TxtB_Gamme_Force.Text = fichier.facteur_frc
        TxtB_Gamme_Extenso.Text = fichier.facteur_dep
        Nud_Limite_Inf.Minimum = 1
        ' The lower limit can go up to nb_Pts_Lu - 2 and the upper one to nb_Pts_Lu - 1. With
        ' nb_Pts_Lu 99, these are 97 and 98. A file with no points gives a maximum of 1.
        Nud_Limite_Inf.Maximum = Math.Max(1, fichier.nb_Pts_Lu - 2)
        Nud_Limite_Inf.Value = fichier.limit_Inf
        Nud_Limite_Sup.Minimum = 1
        Nud_Limite_Sup.Maximum = Math.Max(1, fichier.nb_Pts_Lu - 1)
        ' The upper limit is clamped to the new maximum before assignment; the lower limit is
        ' assigned as stored.
        Nud_Limite_Sup.Value = Math.Min(fichier.limit_Sup, Nud_Limite_Sup.Maximum)
        ComboBox_Type_courbe.SelectedIndex = fichier.curve_Type
        ' The stored text must hold a number within the numeric box's range.
        NUD_Taille_Symbole.Value = Convert.ToDecimal(fichier.px_pt_width)
        ChkB_Lissage.Checked = fichier.a_Lisser
        NuD_Points_Lissage.Value = fichier.points_Lissage
        ' Each case sets all three radio buttons explicitly. An unknown category leaves them
        ' unchanged.
        Select Case fichier.cat_Curve
            Case "Force_deplacement"
                RdB_Force_deplacement.Checked = True
                RdB_Conventionnelle.Checked = False
                RdB_Rationnelle.Checked = False
            Case "Conventionnelle"
                RdB_Conventionnelle.Checked = True
                RdB_Force_deplacement.Checked = False
                RdB_Rationnelle.Checked = False
            Case "Rationnelle"
                RdB_Rationnelle.Checked = True
                RdB_Force_deplacement.Checked = False
                RdB_Conventionnelle.Checked = False
        End Select
    End Sub
    ''' <summary>
    ''' Order matters: select the file, push its settings to the controls, make sure its checkbox is
    ''' ticked, then redraw. Retrace_Tout copies the controls back into this_file, so running it
    ''' before Display_Data would store the previous file's settings.
    ''' </summary>
    Private Sub Cbb_ChoixFichier_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cbb_ChoixFichier.SelectedIndexChanged
        this_file_ind = Cbb_ChoixFichier.SelectedIndex
        this_file = col_Files(this_file_ind)

        Display_Data(this_file)

        ' Finds the checkbox by its opening-index suffix and ticks it from code, which does not
        ' fire its MouseClick redraw.
        For Each chkb As CheckBox In FLP_DisplayList.Controls
            If chkb.Name = "FLP_DL_ChkB_" & this_file_ind Then
                chkb.Checked = True ' aurait été déselectionné en cas de modification du fichier via le ComboBox
                chkb.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
                chkb.ForeColor = Color.DodgerBlue
            End If
        Next
        ' The single redraw after the controls were updated from code.
        Retrace_Tout()
    End Sub
    ''' <summary>
    ''' Returns the index of the first series with that exact name. It returns -2 when the name or
    ''' collection is Nothing or the collection is empty, and -1 when the name is absent.
    ''' </summary>
    Public Function Series_Index(ByVal series_name As String, ByVal the_collection As System.Windows.Forms.DataVisualization.Charting.SeriesCollection) As Integer
        ' Ce sous programme recherche un objet series de nom "series_name" dans une collection d'objets "series" (the_collection)
        ' Il retourne son index. S'il ne le trouve pas il retourne -1

        If series_name Is Nothing OrElse the_collection Is Nothing OrElse the_collection.Count = 0 Then
            Series_Index = -2
        Else
            Dim i As Integer
            Series_Index = -2
            For i = 0 To the_collection.Count - 1
                If (the_collection(i).Name = series_name) Then
                    Series_Index = i
                    Exit For
                End If
            Next
            ' -2 is the "not found yet" marker during the search and becomes -1 when the loop ends
            ' without a match.
            If Series_Index = -2 Then Series_Index = -1 ' pas dans la collection!
        End If

    End Function

    Private Sub TxtB_Longueur_TextChanged(sender As Object, e As EventArgs) Handles TxtB_Longueur.TextChanged
    End Sub

    Private Sub Btn_MasqCourbe_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub TxtB_Gamme_Force_TextChanged(sender As Object, e As EventArgs) Handles TxtB_Gamme_Force.TextChanged

    End Sub

    ''' <summary>
    ''' Guarded like the other setting controls, so the assignment in Display_Data does not redraw.
    ''' </summary>
    Private Sub ComboBox_Type_courbe_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Type_courbe.SelectedIndexChanged
        If Me.ActiveControl Is ComboBox_Type_courbe Then
            Retrace_Tout()
        End If
    End Sub

    ''' <summary>
    ''' Leave handlers are not guarded. Each one reparses every text box and redraws whenever focus
    ''' leaves the box.
    ''' </summary>
    Private Sub TxtB_Longueur_Leave(sender As Object, e As EventArgs) Handles TxtB_Longueur.Leave
        Retrace_Tout()
    End Sub

    Private Sub TxtB_Largeur_TextChanged(sender As Object, e As EventArgs) Handles TxtB_Largeur.TextChanged
    End Sub

    Private Sub TxtB_Largeur_Leave(sender As Object, e As EventArgs) Handles TxtB_Largeur.Leave
        Retrace_Tout()
    End Sub

    Private Sub TxtB_Epaisseur_Leave(sender As Object, e As EventArgs) Handles TxtB_Epaisseur.Leave
        Retrace_Tout()
    End Sub

    ''' <summary>
    ''' One handler serves both range boxes. The new factors apply to the selected file only.
    ''' </summary>
    Private Sub TxtB_Gamme_Force_Leave(sender As Object, e As EventArgs) Handles TxtB_Gamme_Force.Leave, TxtB_Gamme_Extenso.Leave
        Retrace_Tout()
    End Sub

    Private Sub FLP_DisplayList_Click(sender As Object, e As EventArgs) Handles FLP_DisplayList.Click

    End Sub
    ''' <summary>
    ''' Called through the MouseClick handler added in Btn_Relecture. The event arguments are
    ''' dropped.
    ''' </summary>
    Public Sub Update_FLP_DisplayList()
        Retrace_Tout()
    End Sub
    Private Sub FLP_DisplayList_MouseLeave(sender As Object, e As EventArgs) Handles FLP_DisplayList.MouseLeave
    End Sub

    Private Sub TxB_Titre_Leave(sender As Object, e As EventArgs) Handles TxB_Titre.Leave
        Retrace_Tout()
    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Lbl_Tri.Click

    End Sub
    Private Sub Cbb_ChoixTri_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cbb_ChoixTri.SelectedIndexChanged
        Update_Cbb_ChoixTri()
    End Sub


    ''' <summary>
    ''' Refills the panel with the same checkbox objects in the chosen order. Names and checked
    ''' states are kept, so the curves drawn do not change.
    ''' </summary>
    Public Sub Update_Cbb_ChoixTri()
        ' changer l'ordre de la liste contenant les checkbox 'filtres d'affichage'
        FLP_DisplayList.Controls.Clear()
        Select Case Cbb_ChoixTri.SelectedIndex
            Case 0
                For Each chkb In col_ChkB_open_ord
                    FLP_DisplayList.Controls.Add(chkb)
                Next
            Case 1
                For Each chkb In col_ChkB_alpha_ord
                    FLP_DisplayList.Controls.Add(chkb)
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Reads the configuration from the working directory, one value per line in this order: board
    ''' name, channel list, rangemin, rangemax, samplesPerChan, sampleRate, Delta_temps, separator
    ''' name, force offset, displacement offset. This is the order Ecriture_ini writes. A missing
    ''' file, an unknown board name or any parse error leads to the defaults.
    ''' </summary>
    Public Sub lecture_ini()
        ' Lecture du fichier de configuration; en cas d'erreur les valeurs par défaut sont utilisées
        Dim cr As StreamReader = Nothing
        Dim texte As String
        Dim Nom_ini As String = "INI_FILE_TORVATRO_Traction.ini"
        ' Relative name, so the file is looked up in the process working directory.
        If System.IO.File.Exists(Nom_ini) Then
            Try
                cr = New StreamReader(Nom_ini)
                texte = cr.ReadLine
                ' Only the listed board names are accepted. Any other first line sends control to
                ' the defaults.
                Select Case texte
                    Case "USB-9211A"
                        currentDeviceName = texte
                    Case "USB-6008"
                        currentDeviceName = texte
                    Case "USB-6211"
                        currentDeviceName = texte
                    Case "USB-6212", "USB-6212 (Mass Termination)"
                        currentDeviceName = texte
                    Case "USB-9219"
                        currentDeviceName = texte
                    Case Else
                        Dim msg As String = "Erreur de lecture du fichier 'ini' : Type de carte non reconnue!" + vbCrLf + "Les valeurs par défaut sont utilisées."
                        Dim Message = New MessageBox(msg, False, False, "info")
                        Dim res = Message.ShowDialog()
                        Select Case res
                            Case Windows.Forms.DialogResult.Yes
                                'Yes
                            Case Windows.Forms.DialogResult.No
                                'No 
                        End Select
                        cr.Close()
                        cr.Dispose()
                        ' Jumps to the defaults after closing the reader, so nothing read before
                        ' counts.
                        GoTo Valeurs_Defaut
                End Select
                ' CDbl and CInt below use the current culture, which is en-US by the time
                ' Traction_Load calls this method.
                texte = cr.ReadLine
                Canaux_Physiques_input = texte
                texte = cr.ReadLine
                rangemin = CDbl(texte)
                texte = cr.ReadLine
                rangemax = CDbl(texte)
                texte = cr.ReadLine
                samplesPerChan = CInt(texte)
                texte = cr.ReadLine
                sampleRate = CDbl(texte)
                texte = cr.ReadLine
                Delta_temps = CDbl(texte)
                texte = cr.ReadLine
                ' The names match row 1 of Spce_text, which is what Ecriture_ini writes; the two
                ' spellings for the semicolon both map to column 3.
                Select Case texte
                    Case "Tabulation"
                        ide_Spce = 0
                        Spce = Spce_text(0, ide_Spce)
                    Case "Virgule"
                        ide_Spce = 1
                        Spce = Spce_text(0, ide_Spce)
                    Case "Espace"
                        ide_Spce = 2
                        Spce = Spce_text(0, ide_Spce)
                    Case "Point Virgule", "Point virgule"
                        ide_Spce = 3
                        Spce = Spce_text(0, ide_Spce)
                    Case "Double Point"
                        ide_Spce = 4
                        Spce = Spce_text(0, ide_Spce)
                    ' An unrecognised separator only shows a message. Spce keeps its earlier value
                    ' and the remaining lines are still read.
                    Case Else
                        MsgBox("Erreur de lecture du fichier 'ini' : Le type de séparateur n'est pas reconnu!")
                End Select
                texte = cr.ReadLine
                Tension_init_force = CDbl(texte)
                texte = cr.ReadLine
                Tension_init_deplacement = CDbl(texte)
                cr.Close()
                cr.Dispose()
            Catch
                Dim msg As String = "Une erreur est survenue lors de la lecture du fichier 'ini'." + vbCrLf + "Les valeurs par défaut sont utilisées."
                Dim Message = New MessageBox(msg, False, False, "info")
                Dim res = Message.ShowDialog()
                Select Case res
                    Case Windows.Forms.DialogResult.Yes
                        'Yes
                    Case Windows.Forms.DialogResult.No
                        'No 
                End Select
                If cr IsNot Nothing Then
                    cr.Close()
                    cr.Dispose()
                End If
                GoTo Valeurs_Defaut
            End Try
        Else
            Dim msg As String = "Le fichier 'ini' n'a pas été trouvé." + vbCrLf + "Les valeurs par défaut sont utilisées."
            Dim Message = New MessageBox(msg, False, False, "info")
            Dim res = Message.ShowDialog()
            Select Case res
                Case Windows.Forms.DialogResult.Yes
                    'Yes
                Case Windows.Forms.DialogResult.No
                    'No 
                Case Windows.Forms.DialogResult.Cancel
                    'Annuler
            End Select
            GoTo Valeurs_Defaut
        End If
        ' Jauge_def is set to True for one board name only and is otherwise left as it was.
        If currentDeviceName = "USB-9219" Then
            Jauge_def = True
        End If
        ' Skips the defaults after a complete read.
        Exit Sub
' Reached by GoTo from the three failure paths. It sets every value that a successful read would
' set.
Valeurs_Defaut:
        currentDeviceName = ""
        ' Two channels, ai0 and ai1, as the recording loop expects.
        Canaux_Physiques_input = "Dev1/ai0:1"
        Jauge_def = False
        ' With 1000 samples per second and 20 samples per channel, each read covers about 20 ms,
        ' and a new point is recorded every 0.5 s.
        sampleRate = 1000
        rangemin = -5
        rangemax = 5
        samplesPerChan = 20
        Delta_temps = 0.5
        ide_Spce = 0
        Spce = Spce_text(0, ide_Spce)
        ' With offsets of -5 and the default -5 to 5 V range, 0 V maps to the middle of the scale:
        ' (0 + 5) * factor / 10.
        Tension_init_force = -5
        Tension_init_deplacement = -5
    End Sub

    ''' <summary>
    ''' Writes the values in the exact line order that lecture_ini reads, overwriting any existing
    ''' file.
    ''' </summary>
    Public Sub Ecriture_ini()
        ' Enregistrement du fichier de configuration
        Dim Nom_ini As String = "INI_FILE_TORVATRO_Traction.ini"
        ' Uses the same relative name as lecture_ini, so both depend on the same working
        ' directory.
        Dim fichier_ini As New System.IO.StreamWriter(Nom_ini)
        fichier_ini.WriteLine(currentDeviceName)
        fichier_ini.WriteLine(Canaux_Physiques_input)
        fichier_ini.WriteLine(rangemin.ToString)
        fichier_ini.WriteLine(rangemax.ToString)
        fichier_ini.WriteLine(samplesPerChan.ToString)
        fichier_ini.WriteLine(sampleRate.ToString)
        fichier_ini.WriteLine(Delta_temps.ToString)
        ' Writes the separator by its name from Spce_text row 1, which lecture_ini maps back to a
        ' column.
        fichier_ini.WriteLine(Spce_text(1, ide_Spce))
        fichier_ini.WriteLine(Tension_init_force.ToString)
        fichier_ini.WriteLine(Tension_init_deplacement.ToString)
        fichier_ini.Close()
        fichier_ini.Dispose()
    End Sub

End Class
