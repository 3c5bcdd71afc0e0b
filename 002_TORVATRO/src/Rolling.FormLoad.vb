' Sets up the rolling form when it loads: panels start collapsed, tooltips and default process
' values are filled in, flags are cleared, and a timestamped text file is created in a ROLLING
' folder on the desktop and left open through CTL for writing.
Imports System
Imports NationalInstruments.DAQmx
Imports Lumenera.API
Imports Accord.Video.FFMPEG
Imports System.Threading
Imports System.Management
Imports NationalInstruments
Imports Accord.Video
Imports Flee.PublicTypes
Imports PureHDF


Partial Public Class Rolling
    Inherits System.Windows.Forms.Form

    Private Sub Rolling_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Height = 126
        ' Both the normal and reduced heights are stored so the panels can be switched between
        ' them later. Only the areas and operations panels are collapsed here; the subset panel
        ' keeps its designer height.
        Panel_areas_Taille.normale = 622
        panel_subset_Taille.normale = 220
        Panel_operations_Taille.normale = 622
        Panel_areas_Taille.reduite = 38
        panel_subset_Taille.reduite = 38
        Panel_operations_Taille.reduite = 38

        Panel_areas.Height = CInt(Panel_areas_Taille.reduite)
        Panel_operations.Height = CInt(Panel_operations_Taille.reduite)

        ToolTip2.UseFading = True
        ToolTip2.UseAnimation = True
        ToolTip2.IsBalloon = True
        ToolTip2.ShowAlways = True
        ToolTip2.AutoPopDelay = 10000
        ToolTip2.InitialDelay = 100
        ToolTip2.ReshowDelay = 500
        ToolTip2.IsBalloon = True
        ToolTip2.ToolTipIcon = ToolTipIcon.Info

        ToolTip1.AutoPopDelay = 10000
        ToolTip1.InitialDelay = 100
        ToolTip1.ReshowDelay = 100

        Check = 0
        ' The speed range shown to the user (0 to maxspeed) has the same upper limit as VRotMax,
        ' 1500.
        VRotMax = 1500
        VoltMax = 10
        minspeed = 0
        maxspeed = 1500
        EntryThick = 0
        ExitThick = 0
        ' The radius is derived from rolldiam, so rolldiam must already hold its value when the
        ' form loads; for example, 160 gives 80.
        rollrayon = rolldiam / 2
        nuroll = 0.3
        Eroll = 210000 'N/mm2



        'cb_speed
        CB_Sense.SelectedItem = CB_Sense.Items(0)


        flagtitle = False
        flagspeedup = False
        flagspeedlow = False
        flagentry = False
        flagexit = False
        flagreduction = False
        flagspeedratio = False
        flagtot = False
        flagtolelentgh = False
        flagtolelargeur = False
        flagrollradius = False
        switch = False
        switchcam = False


        lbl_diam.Text = rolldiam.ToString + " mm"

        TB_Roll_Radius.Text = Math.Round(80, 0).ToString

        TB_Speed_Upper.Text = Math.Round(1000, 0).ToString
        TB_Speed_Lower.Text = Math.Round(1000, 0).ToString

        TB_Entry.Text = Math.Round(5, 0).ToString
        TB_Exit.Text = Math.Round(3, 0).ToString

        TB_LongTole.Text = Math.Round(100, 0).ToString
        TB_LargeTole.Text = Math.Round(25, 0).ToString

        ' ToString uses the current culture, so 0.2 may appear as "0,2".
        TB_frot.Text = Math.Round(0.2, 1).ToString

        TB_Sigma0.Text = Math.Round(150, 0).ToString

        'create output files and folders

        workingdir = My.Computer.FileSystem.SpecialDirectories.Desktop & "\ROLLING"

        If Not System.IO.Directory.Exists(workingdir) Then
            My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.Desktop & "\ROLLING")
        End If

        ' Date and time use dots as separators because colons are not allowed in Windows file
        ' names.
        outputfile = ("Rolling_" & DateTime.Now.ToString("dd.MM.yyyy") & "_" & DateTime.Now.ToString("HH.mm.ss"))

        outfull = workingdir + "\" + outputfile + ".txt"

        outputfile2 = "Acq_laminage_1.txt"
        ' This path is built from whatever the dialog's SelectedPath holds now; no dialog is shown
        ' at this point.
        outfull2 = FolderBrowserDialog1.SelectedPath + "\" + outputfile2

        TB_file.Text = outfull

        TB_testname.Text = outputfile

        ' The StreamWriter creates the file, or overwrites one with the same name, and stays open
        ' in CTL after loading.
        CTL = New System.IO.StreamWriter(outfull)

    End Sub

End Class
