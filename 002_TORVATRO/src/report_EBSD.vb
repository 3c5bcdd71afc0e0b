' Builds EBSD reports, either for the map that is open now or for a batch of .ctf and
' .ebsd.torvatro files, and sets up the option panels that feed those reports. Btn_data1_Click
' fills four parallel arrays and the counter nbfilebatching. Btn_do_report_batching_Click then
' walks those arrays in order: it converts each .ctf file, opens the result, and calls the shared
' do_un_rapport routine. Each option panel keeps an expanded height and a collapsed height in a
' Taille pair. Button1_Click exports the map_BC map as a titled slide in the shared PowerPoint
' document.
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports System.Runtime.InteropServices

Public Class report_EBSD






    ''' <summary>
    ''' Each Taille pair holds two heights for one option panel: normale when the panel is expanded
    ''' and reduite when it is collapsed to its title strip. Report_EBSD_Load sets both values.
    ''' </summary>
    Private Panel_Properties_Taille As ModulepublicDeclarations.Taille
    Private Panel_grainINT_Taille As ModulepublicDeclarations.Taille

    Private Panel_Orientations_Taille As ModulepublicDeclarations.Taille
    Private Panel_GND_Taille As ModulepublicDeclarations.Taille
    Private Panel_Detections_Taille As ModulepublicDeclarations.Taille
    Private Panel_Distribution_Taille As ModulepublicDeclarations.Taille
    Private Panel_Texture_Taille As ModulepublicDeclarations.Taille
    Private Panel_Boundaries_Taille As ModulepublicDeclarations.Taille
    Private Panel_Corrections_Taille As ModulepublicDeclarations.Taille

    ''' <summary>
    ''' Number of files queued for the batch, and so the length of the four *_TORVATRO_batch arrays.
    ''' Nothing here resets it, so each batch run covers every file added since the form was
    ''' created.
    ''' </summary>
    Private nbfilebatching As Integer = 0
    Private newpoint As New Point
    ''' <summary>
    ''' Declared Auto, so the runtime binds to the ANSI or the Unicode SendMessage entry point to
    ''' match the platform. lParam is passed as a plain 32-bit integer.
    ''' </summary>
    Public Declare Auto Function SendMessage Lib "user32" (ByVal hWnd As IntPtr, ByVal Msg As Int32, ByVal wParam As IntPtr, ByVal lParam As Int32) As Int32 ' SENDMESSAGE AVEC UN MESSAGE INTEGER, this allow to disenable redraw
    ''' <summary>
    ''' leX and leY hold the offset between the cursor and the form's top-left corner.
    ''' Panel1_MouseDown captures it and Panel1_MouseMove reads it.
    ''' </summary>
    Private leX As Integer
    Private leY As Integer
    Private newsize As New Size
    Private leW As Integer
    Private leH As Integer


    ''' <summary>
    ''' Each value is a distinct power of two, so the values combine with Or into one flags word, as
    ''' the PRF_ options of the Win32 WM_PRINT message do.
    ''' </summary>
    Private Enum EDrawingOptions
        PRF_CHECKVISIBLE = &H1
        PRF_NONCLIENT = &H2
        PRF_CLIENT = &H4
        PRF_ERASEBKGND = &H8
        PRF_CHILDREN = &H10
        PRF_OWNED = &H20
    End Enum

    ''' <summary>
    ''' The expanded heights range from 55 to 145 pixels, and every panel collapses to 19. Every
    ''' panel starts expanded, because each Height is set from its normale value.
    ''' </summary>
    Private Sub Report_EBSD_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Panel_GND_Taille.normale = 55
        Panel_Corrections_Taille.normale = 55
        Panel_Detections_Taille.normale = 55
        Panel_grainINT_Taille.normale = 55
        Panel_Distribution_Taille.normale = 95
        Panel_Texture_Taille.normale = 95
        Panel_Orientations_Taille.normale = 115
        Panel_Boundaries_Taille.normale = 115
        Panel_Properties_Taille.normale = 145


        Panel_Properties_Taille.reduite = 19
        Panel_grainINT_Taille.reduite = 19

        Panel_Orientations_Taille.reduite = 19
        Panel_GND_Taille.reduite = 19
        Panel_Detections_Taille.reduite = 19
        Panel_Distribution_Taille.reduite = 19
        Panel_Texture_Taille.reduite = 19
        Panel_Boundaries_Taille.reduite = 19
        Panel_Corrections_Taille.reduite = 19

        Panel_Properties.Height = Panel_Properties_Taille.normale
        Panel_grainINT.Height = Panel_grainINT_Taille.normale


        Panel_Orientations.Height = Panel_Orientations_Taille.normale
        Panel_GND.Height = Panel_GND_Taille.normale
        Panel_Detections.Height = Panel_Detections_Taille.normale
        Panel_Distribution.Height = Panel_Distribution_Taille.normale
        Panel_Texture.Height = Panel_Texture_Taille.normale
        Panel_Boundaries.Height = Panel_Boundaries_Taille.normale
        Panel_Corrections.Height = Panel_Corrections_Taille.normale


    End Sub

    ''' <summary>
    ''' Does nothing unless CB_word_doc is checked, and then it needs word_doc to be open already.
    ''' It writes through the shared paracorps variable, and InsertParagraphAfter closes the
    ''' paragraph so the next call starts a new one.
    ''' </summary>
    Private Sub ajoute_une_ligne(letext As String)
        If CB_word_doc.Checked Then
            paracorps = word_doc.Paragraphs.Add
            paracorps.Range.Text = letext
            paracorps.Range.InsertParagraphAfter()
        End If
    End Sub


    Private Sub PDF_page_de_garde()

    End Sub

    Private Sub ajoute_une_page_carto(lamap As MAP)



    End Sub


    Private Sub PDF_do_un_report()

    End Sub
    ''' <summary>
    ''' do_un_rapport runs to completion on the UI thread before the modal confirmation naming
    ''' DIR_REPORT appears.
    ''' </summary>
    Private Sub Btn_do_report_Click(sender As System.Object, e As System.EventArgs) Handles btn_do_report.Click

        do_un_rapport()
        Dim messa As String = "Your report is over, it is located in " + DIR_REPORT
        Dim result As DialogResult
        Dim messd As New MessageBox(messa, False, False, "succes")
        result = messd.ShowDialog

    End Sub




    ''' <summary>
    ''' Appends the chosen files to the batch queue without clearing earlier picks. Cancelling the
    ''' dialog leaves the queue as it was.
    ''' </summary>
    Private Sub Btn_data1_Click(sender As System.Object, e As System.EventArgs) Handles btn_data1.Click

        OpenFileDialog1.Multiselect = True
        OpenFileDialog1.Filter = "*.ebsd.torvatro,*.ctf|*.ebsd.torvatro;*.ctf"
        Dim result = OpenFileDialog1.ShowDialog


        If result = DialogResult.OK Then

            If OpenFileDialog1.FileName <> String.Empty Then


                ' For example, with 2 files already queued and 3 newly selected, the count becomes
                ' 5, the arrays span 0 to 4, and the loop writes slots 2, 3 and 4.
                nbfilebatching += OpenFileDialog1.FileNames.Length


                ' Preserve keeps the entries from earlier dialogs. The four arrays must stay the
                ' same length because they are indexed together.
                ReDim Preserve DirName_TORVATRO_batch(nbfilebatching - 1)
                ReDim Preserve datafilefull_TORVATRO_batch(nbfilebatching - 1)
                ReDim Preserve FileExtension_TORVATRO_batch(nbfilebatching - 1)
                ReDim Preserve FileSansExt_TORVATRO_batch(nbfilebatching - 1)


                For i = 0 To OpenFileDialog1.FileNames.Length - 1

                    DirName_TORVATRO_batch(i + nbfilebatching - OpenFileDialog1.FileNames.Length) = Path.GetDirectoryName(OpenFileDialog1.FileNames(i))
                    datafilefull_TORVATRO_batch(i + nbfilebatching - OpenFileDialog1.FileNames.Length) = Path.GetFullPath(OpenFileDialog1.FileNames(i))
                    ' The extension is the last three characters of the full path, so "x.ctf"
                    ' gives "ctf" and "x.ebsd.torvatro" gives "tex". The batch loop only tests for
                    ' "ctf", and every other file is opened as an TORVATRO file.
                    FileExtension_TORVATRO_batch(i + nbfilebatching - OpenFileDialog1.FileNames.Length) = Mid(datafilefull_TORVATRO_batch(i + nbfilebatching - OpenFileDialog1.FileNames.Length), Len(datafilefull_TORVATRO_batch(i + nbfilebatching - OpenFileDialog1.FileNames.Length)) - 2, 3)
                    FileSansExt_TORVATRO_batch(i + nbfilebatching - OpenFileDialog1.FileNames.Length) = Path.GetFileNameWithoutExtension(OpenFileDialog1.FileNames(i))

                    ' The text box gets one full path per line, in the order the files were
                    ' queued.
                    TB_listfile.Text = TB_listfile.Text + datafilefull_TORVATRO_batch(i + nbfilebatching - OpenFileDialog1.FileNames.Length) + vbNewLine

                Next


                label_progress.Text = nbfilebatching.ToString + " loaded files"
                label_progress.Visible = True


            End If

        End If


    End Sub

    ''' <summary>
    ''' Runs the queued files in order, one report each, on the UI thread. Loading files with
    ''' btn_data1 must happen first, or the loop runs zero times.
    ''' </summary>
    Private Sub Btn_do_report_batching_Click(sender As System.Object, e As System.EventArgs) Handles btn_do_report_batching.Click


        ' flag_report_batch stays True for the whole loop, so shared report code can tell a batch
        ' run from a single report.
        flag_report_batch = True


        For i = 0 To nbfilebatching - 1


            If FileExtension_TORVATRO_batch(i) = "ctf" Then
                ' The next line opens the .ebsd.torvatro file of the same name in the same folder, so
                ' this call has to run first.
                EBSD_Imports.oklis(datafilefull_TORVATRO_batch(i), DirName_TORVATRO_batch(i), FileSansExt_TORVATRO_batch(i))
                ' FileSansExt comes from GetFileNameWithoutExtension, so a queued "C:\d\s1.ctf"
                ' leads to "C:\d\s1.ebsd.torvatro".
                Dim lapath As String = DirName_TORVATRO_batch(i) + "\" + FileSansExt_TORVATRO_batch(i) + ".ebsd.torvatro"
                MAIN.OPEN_TORVATRO_FILE(lapath, Nothing)
                do_un_rapport()
                label_progress.Text = CStr(i + 1).ToString + " / " + nbfilebatching.ToString
                ' Only .ctf entries save the form snapshot, and each save overwrites the same
                ' file.
                save_les_parametres_report()

            Else
                MAIN.OPEN_TORVATRO_FILE(datafilefull_TORVATRO_batch(i), Nothing)
                do_un_rapport()
                label_progress.Text = CStr(i + 1).ToString + " / " + nbfilebatching.ToString

            End If

        Next i

        flag_report_batch = False
    End Sub
    ''' <summary>
    ''' Renders the whole form, with every option panel as currently set, into a 32-bit ARGB image
    ''' saved as DIR_REPORT\REPORT_SAVE.png. The fixed name means only the latest snapshot is kept.
    ''' </summary>
    Private Sub save_les_parametres_report()


        Dim bm As New Bitmap(Me.Width, Me.Height, Imaging.PixelFormat.Format32bppArgb)
        Me.DrawToBitmap(bm, New Rectangle(0, 0, Me.Width, Me.Height))
        bm.Save(DIR_REPORT + "\REPORT_SAVE.png", System.Drawing.Imaging.ImageFormat.Png)
        bm.Dispose()
    End Sub

    Private Function PrintPanel() As Object


    End Function

    ''' <summary>
    ''' Grabs the control's pixels from the screen rather than asking it to paint. Anything covering
    ''' it on screen is therefore captured too, and the parent's Location is treated as a screen
    ''' position, which holds for a top-level form.
    ''' </summary>
    Private Function getBitmap(ByVal pCtrl As Control) As Bitmap
        Dim oBmp As New Bitmap(pCtrl.Width, pCtrl.Height)
        Dim g As Graphics = Graphics.FromImage(oBmp)
        ' The offset is the parent's outer size minus its client size, less 4 on each axis. For an
        ' 816 by 839 form with an 800 by 800 client area, this gives (12, 35).
        Dim TitleBarHeight As New Point(pCtrl.Parent.Width - pCtrl.Parent.ClientRectangle.Width - 4, _
            pCtrl.Parent.Height - pCtrl.Parent.ClientRectangle.Height - 4)
        ' Raising the control above its siblings makes the screen copy show it rather than an
        ' overlapping sibling.
        pCtrl.BringToFront()
        g.CopyFromScreen(pCtrl.Parent.Location + pCtrl.Location + TitleBarHeight, _
            Point.Empty, oBmp.Size)
        Return oBmp
    End Function


    ''' <summary>
    ''' Collapses all nine option panels to their reduite height.
    ''' </summary>
    Private Sub repliall()
        repli_le_panel(Panel_Corrections, Panel_Corrections_Taille)
        repli_le_panel(Panel_GND, Panel_GND_Taille)
        repli_le_panel(Panel_Texture, Panel_Texture_Taille)
        repli_le_panel(Panel_Boundaries, Panel_Boundaries_Taille)
        repli_le_panel(Panel_Detections, Panel_Detections_Taille)
        repli_le_panel(Panel_grainINT, Panel_grainINT_Taille)
        repli_le_panel(Panel_Orientations, Panel_Orientations_Taille)
        repli_le_panel(Panel_Distribution, Panel_Distribution_Taille)
        repli_le_panel(Panel_Properties, Panel_Properties_Taille)

    End Sub
    Private Sub Label_Corrections_Click(sender As System.Object, e As System.EventArgs) Handles Label_Corrections.Click
    End Sub


    Private Sub Label_GND_Click(sender As System.Object, e As System.EventArgs) Handles Label_GND.Click
    End Sub

    Private Sub Label_Texture_Click(sender As System.Object, e As System.EventArgs) Handles Label_Texture.Click
    End Sub


    Private Sub Label_Boundaries_Click(sender As System.Object, e As System.EventArgs) Handles Label_Boundaries.Click
    End Sub

    Private Sub Label_Detections_Click(sender As System.Object, e As System.EventArgs) Handles Label_Detections.Click
    End Sub
    Private Sub Label_grainINT_Click(sender As System.Object, e As System.EventArgs) Handles Label_grainINT.Click
    End Sub

    Private Sub Label_Orientations_Click(sender As System.Object, e As System.EventArgs) Handles Label_Orientations.Click
    End Sub

    Private Sub Label_Distribution_Click(sender As System.Object, e As System.EventArgs) Handles Label_Distribution.Click
    End Sub

    Private Sub Label_Properties_Click(sender As System.Object, e As System.EventArgs) Handles Label_Properties.Click
    End Sub


    ''' <summary>
    ''' Reads only reduite from sa_taille and never writes to it.
    ''' </summary>
    Private Sub repli_le_panel(ByVal le_panel As Panel, ByVal sa_taille As Taille)

        le_panel.Height = sa_taille.reduite

    End Sub

    ''' <summary>
    ''' For example, with the form at (100, 100) and a press at screen point (130, 110), the offset
    ''' stored is (30, 10).
    ''' </summary>
    Private Sub Panel1_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y

    End Sub

    ''' <summary>
    ''' Keeps the stored offset fixed while the left button is held. With an offset of (30, 10), a
    ''' cursor at (200, 150) puts the form at (170, 140).
    ''' </summary>
    Private Sub Panel1_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)

        If e.Button = Windows.Forms.MouseButtons.Left Then

            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint


        End If
    End Sub

    ''' <summary>
    ''' Close, then Dispose, so the form cannot be shown again after this handler.
    ''' </summary>
    Private Sub Btn_Small_Exit_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
        Me.Dispose()
    End Sub



    ''' <summary>
    ''' Checking grain-size distribution turns on grain detection, as the two other handlers below
    ''' do for their own options. Unchecking leaves grain detection as it is.
    ''' </summary>
    Private Sub CB_rep_distrib_grain_size_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CB_rep_distrib_grain_size.CheckedChanged
        If CB_rep_distrib_grain_size.Checked Then
            CB_rep_grain_detect.Checked = True
        End If

    End Sub

    Private Sub CB_rep_distrib_grain_to_grain_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CB_rep_distrib_grain_to_grain.CheckedChanged
        If CB_rep_distrib_grain_to_grain.Checked Then
            CB_rep_grain_detect.Checked = True
        End If

    End Sub

    Private Sub CB_rep_Grain_int_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CB_rep_Grain_int.CheckedChanged
        If CB_rep_Grain_int.Checked Then
            CB_rep_grain_detect.Checked = True
        End If
    End Sub


    Private Sub Btn_Small_mini_Click(sender As System.Object, e As System.EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Adds one slide holding the map_BC map and its title, built as a copy of slide 1 of the
    ''' shared ppt_doc. It depends on ouvrepresentation having opened that document.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ouvrepresentation()
        Dim layouttitre As Microsoft.Office.Interop.PowerPoint.CustomLayout
        layouttitre = ppt_doc.Slides(1).CustomLayout
        ' The count is raised before the duplicate, and the copy is moved to that position, so
        ' Item(ppt_nbslide) is the new copy.
        ppt_nbslide += 1
        ' Il y a plus de promptiude a un lapresentation.Slides(1).Duplicate que a l'usage de add et de son layout
        Try
            Dim lapsovide2 As Microsoft.Office.Interop.PowerPoint.SlideRange = ppt_doc.Slides(1).Duplicate
            lapsovide2.MoveTo(ppt_nbslide)
        Catch ex As Exception
        End Try
        Dim laps As Microsoft.Office.Interop.PowerPoint.Slide = ppt_doc.Slides.Item(ppt_nbslide)
        Dim lapath As String = mypath + "\tempimage"
        ' The map image goes through a temporary PNG in mypath because AddPicture takes a file
        ' path, not a Bitmap.
        Dim lacartetemp As Bitmap = EBSD_Interface.savemapasclipboard2(map_BC, False, False, EBSD_Interface.CB_Map_Only.Checked, False)
        lacartetemp.Save(lapath, Imaging.ImageFormat.Png)
        lacartetemp.Dispose()
        Dim sldwidth As Integer = ppt_doc.PageSetup.SlideWidth
        Dim sldheight As Integer = ppt_doc.PageSetup.SlideHeight
        ' The image is reloaded only to read its size. It is disposed before AddPicture so the
        ' file that Image.FromFile keeps open is released.
        Dim cartepng As Image = Image.FromFile(lapath)
        Dim leformtext As Microsoft.Office.Interop.PowerPoint.Shape = laps.Shapes.AddTextbox(Microsoft.Office.Core.MsoTextOrientation.msoTextOrientationHorizontal, 0, 0, sldwidth, 50)
        leformtext.TextEffect.Alignment = Microsoft.Office.Core.MsoTextEffectAlignment.msoTextEffectAlignmentCentered
        ' Item(4) is read as the textbox just added, which holds when the copied slide already
        ' carries three shapes.
        Dim letexte As Microsoft.Office.Interop.PowerPoint.TextRange = laps.Shapes.Item(4).TextFrame.TextRange
        letexte.Text = map_BC.titre
        letexte.Font.Size = 28
        letexte.Font.Name = "Arial"
        letexte.Font.Color.RGB = RGB(33, 144, 255)
        ' The map is fitted into the slide below the 50-point title band, with its aspect ratio
        ' kept. For a 720 by 540 slide and a 1000 by 500 image: 440/500 gives 0.88, so the width
        ' is 880, which is over 720, so the result is 720 by 360.
        Dim laheighttarget As Integer = sldheight - 100
        Dim lapsppage As Single = laheighttarget / cartepng.Height
        Dim lapeheighttarget As Integer = laheighttarget
        Dim lapewidthtarget As Integer = cartepng.Width * lapsppage
        If lapewidthtarget > sldwidth Then
            lapewidthtarget = sldwidth
            lapeheighttarget = cartepng.Height * sldwidth / cartepng.Width
        End If
        cartepng.Dispose()
        ' Placed at y = 50, just under the title textbox, and linked into the slide as an embedded
        ' copy rather than a file link.
        laps.Shapes.AddPicture(lapath, False, True, 0, 50, lapewidthtarget, lapeheighttarget)
        ' Forces a full collection and waits for finalizers, so the interop wrappers and image
        ' objects released in this handler are freed now.
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub
End Class
