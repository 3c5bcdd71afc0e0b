' Displays and prepares Kikuchi patterns for the HR-EBSD form and handles the borderless window's
' own controls. Patterns are read per pixel index from the binary pattern file. They are either
' filtered for viewing or run through background correction, then scaled into a picture box with
' top-left alignment. Pattern size (Kiku_W, Kiku_H), Kiku_ID, the TAB_* settings and the shared
' cross and label parameters are form-wide state read here. The window part turns header and
' resize-handle drags into Location and Size changes, toggles maximize, and stops a running
' analysis before closing.
Imports System.IO
Imports System.Math
Imports System.Runtime.InteropServices
Imports TORVATRO.EBSD
Imports TORVATRO.FOLDER
Imports TORVATRO.Graphics
Imports TORVATRO.Interface
Imports TORVATRO.PATTERN
Imports TORVATRO.Public_Functions
Imports TORVATRO.Stats
Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting
Imports TORVATRO.EBSD.TAB_Map
Imports TORVATRO.HR_EBSD
Imports TORVATRO.File_and_Directory
Imports TORVATRO.MOD_MAP
Imports TORVATRO.TEXTURE
Imports TORVATRO.CALIB_PC
Imports System.Threading.Thread
Imports TORVATRO.TAB_MAP_Module
Imports TORVATRO.MAP_Module
Imports TORVATRO.IPF_Module
Imports TORVATRO.HR_EBSD_Module
Imports TORVATRO.MASK_Module
Imports TORVATRO.FFT_PC_Calibration_Module
Imports TORVATRO.BACKGROUND_STRENGTH_MODULE
Imports TORVATRO.Pattern_Class
Imports TORVATRO.PATTERN_ZERNIKE



Partial Public Class HR_EBSD
    Inherits Form

    'Global Pour traitement des images de FSE

    'Config
    'Analysis
    'Solutions

    'Deplacement et redimensionnement de la fenetre

    Private Delegate Sub AppendOutputTextDelegate(ByVal [text] As String)

    ''' <summary>
    ''' A Kiku_ID above zero marks a pixel that has a pattern. Other pixels get a black image with a
    ''' centred "No Pattern" label.
    ''' </summary>
    Private Sub HR_EBSD___Pattern_ShowKiku(ByRef my_picturebox As PictureBox, lepix As Integer, filtered As Boolean)
        Dim myBmp As Bitmap
        'Pour chaque Pixel Show Patterns
        If Kiku_ID(lepix) > 0 Then
            'LECTURE DES DATA RAW
            Dim PATTERN_RAW_Sng1D() As Single = Pattern___Sng1D_from_BinaryFile(lepix)   'OK peut passer
            'Correction de pattern
            Dim PATTERN_FILTERED_Int1D(Kiku_W * Kiku_H - 1) As Integer
            ' Starts non-zero so that only a zero written back by the routine selects the
            ' in-memory result. Any other value falls back to the pattern read from the binary
            ' file.
            Dim err As Integer = 1
            ' Both calls write into PATTERN_FILTERED_Int1D, which holds Kiku_W*Kiku_H values. They
            ' differ in the Boolean flag and the numeric settings that follow it.
            If filtered Then
                SHOWPATTERN_INT1D(Kiku_W, Kiku_H, PATTERN_RAW_Sng1D(0), 1, True, 3.0, 1, 4.0, 0, 0, 0, PATTERN_FILTERED_Int1D(0), err)
            Else
                SHOWPATTERN_INT1D(Kiku_W, Kiku_H, PATTERN_RAW_Sng1D(0), 1, False, 3.0, 0, 0, 0, 0, 0, PATTERN_FILTERED_Int1D(0), err)
            End If
            'si Err renvoie une erreur, c'est qu'il n'avait pas assez de RAM pour faire le filtrage, et cela a renvoyé le sng1D raw (non filtré)
            If err = 0 Then
                'Conversion de l'image filtrée (msg_int1D) en image bits
                myBmp = BMP_8bits_from_8bits_image(Pattern___Convert_Int1D_to_Xbits(PATTERN_FILTERED_Int1D, 1), Kiku_W, Kiku_H, "GRAYSCALE")
            Else
                'Lecture du pattern filtré de l'espace Kikuchi et convertion en Sng1D
                myBmp = Pattern___BMP_8bits_from_BinaryFile(lepix, "GRAYSCALE")  'Lecture pattern sng1D
            End If
            'Affichage du Pattern Image dans la PictureBox Kikuchi
            PicBox___Image_Zoom_and_TopLeftAlignment(my_picturebox, myBmp, Drawing2D.InterpolationMode.HighQualityBilinear)
        Else
            'Mise à zero des pixels => affiche noir (rien)
            Dim TABLEAU(Kiku_H * Kiku_W - 1) As Byte
            PicBox___Image_Zoom_and_TopLeftAlignment(my_picturebox, BMP_8bits_from_8bits_image(TABLEAU, Kiku_W, Kiku_H, "GRAYSCALE"), Drawing2D.InterpolationMode.HighQualityBilinear)
            ' Maps pattern coordinates to box pixels. For example, a 400x300 box showing a 200x200
            ' pattern gives Min(2, 1.5) = 1.5, so the centre (100, 100) is drawn at (150, 150).
            Dim Ratio As Single = Min(my_picturebox.Size.Width / Kiku_W, my_picturebox.Size.Height / Kiku_H)
            ' Font size is 5% of the pattern height, so the label keeps its size relative to the
            ' pattern. Both the font and the Graphics object are released at End Using.
            Using textFont As New Font("Candara", CSng(Kiku_H * 0.05), FontStyle.Bold), g As System.Drawing.Graphics = my_picturebox.CreateGraphics
                Dim my_TextPos As New GraphStr_TextRelativPosParameters With {.disposition = "CENTRE",
                        .font = textFont,
                        .color = Color_ATEXwhite}
                Graphics___draw_Text(g, Ratio, "No Pattern", Kiku_W / 2.0, Kiku_H / 2.0, my_TextPos)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' erreur is an Integer but is handed to a Boolean ByRef parameter. On return True becomes -1
    ''' and False becomes 0, so only a successful correction leaves 0 and draws the image.
    ''' </summary>
    Private Sub HR_EBSD___Pattern_BackgroundCorr(ByRef my_picturebox As PictureBox, lepix As Integer)
        Dim erreur As Integer
        Dim filtered_kiku_min, filtered_kiku_max As Single
        Dim filtered_sng1D() As Single
        erreur = 1
        'TESTS
        If TAB_Pattern_ImgBkgd_Apply Then
            ' Each GoTo the_end skips the correction with erreur still 1, which clears the picture
            ' box.
            If Not TAB_Pattern_ImgBkgd_Loaded Then
                MsgBox___OK("Please load a background image OR uncheck ""Substract"".")
                GoTo the_end
            Else
                ' When the background file is missing from the correction folder, it is restored
                ' from the HREM temp folder before correction. It is an error only when it is
                ' absent from both.
                If Not Directory___Check_if_File_Exist(Path_Folder_BkgdCorr & Fich_BKGD) Then
                    If Not Directory___Check_if_File_Exist(Path_Folder_HREMtmp & Fich_BKGD) Then
                        MsgBox___OK("ERROR: Background image status is ""loaded"" but the BKGD file is missing in the HREM temp directory.")
                        GoTo the_end
                    Else
                        Directory___File_Copy_and_Rename(Path_Folder_HREMtmp, Fich_BKGD, Path_Folder_BkgdCorr, "", True)
                    End If
                End If
            End If
        End If
        ' Every region of the region-based mask must be fully defined before correction runs. The
        ' first incomplete region stops it.
        If TAB_Map_ShowKiku_Apply And TAB_Pattern_Mask_RB Then
            For iPhase As Integer = 0 To TAB_Pattern_Mask_RB_RegNb - 1
                If Not TAB_Pattern___Draw_Mask_RB___Check_Definition(iPhase) Then
                    MsgBox___OK("MASK (REGION-BASED): At least one region is uncorrectly defined (missing parameter).")
                    GoTo the_end
                End If
            Next iPhase
        End If
        ReDim filtered_sng1D(0)
        HR_EBSD____Do_Pattern_Correction(Path_Folder_BkgdCorr & Fich_BkgdCorr, lepix, Kiku_W, Kiku_H, filtered_sng1D, TAB_Pattern_Mask_All_Int1D, filtered_kiku_min, filtered_kiku_max, erreur)
        'Affichage du Pattern Image dans la PictureBox Kikuchi
the_end:
        If erreur = 0 Then
            Dim myBMP As Bitmap = BMP_32bits_Grayscale_from_Sng1D(filtered_sng1D, Kiku_W, Kiku_H, filtered_kiku_min, filtered_kiku_max)
            PicBox___Image_Zoom_and_TopLeftAlignment(my_picturebox, myBMP, Drawing2D.InterpolationMode.HighQualityBilinear)
        Else
            my_picturebox.Image = Nothing
            PicBox___Image_Zoom_and_TopLeftAlignment(my_picturebox, Nothing, Drawing2D.InterpolationMode.HighQualityBilinear)
        End If
    End Sub

    ''' <summary>
    ''' The settings file is written before the raw pattern is read, so the correction routine runs
    ''' with the current parameters. Any exception is caught silently and leaves erreur True.
    ''' </summary>
    Private Sub HR_EBSD____Do_Pattern_Correction(fullpath_BKGDCORR As String, lepix As Integer, kik_w As Integer, kik_h As Integer, ByRef filtered_sng1D() As Single, ByRef mask() As Integer, ByRef filtered_kiku_min As Single,
                                                 ByRef filtered_kiku_max As Single, ByRef erreur As Boolean)
        erreur = True
        Try
            'update Import_Exp.ini du dossier HREM_BkgdCorr
            HR_EBSD___Write_BKGDCORR(fullpath_BKGDCORR)
            Dim raw_sng1D() As Single = Pattern___Sng1D_from_BinaryFile(lepix)    'OK peut passer
            ' The output and mask buffers are sized to the full pattern before the call. Passing
            ' element 0 lets the routine fill each buffer from its start, and it also returns the
            ' min and max used later for grayscale scaling.
            ReDim filtered_sng1D(kik_w * kik_h - 1)
            ReDim mask(kik_w * kik_h - 1)
            HR_EBSD___PATTERN_BACKGROUND_CORRECTION(kik_w, kik_h, raw_sng1D(0), filtered_sng1D(0), mask(0), filtered_kiku_min, filtered_kiku_max, erreur, fullpath_BKGDCORR)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Draws only for the current pixel and only when it has a pattern. It overwrites the colour
    ''' and disposition of the shared cross and label parameters, which later users of those objects
    ''' will see.
    ''' </summary>
    Private Sub HR_EBSD___Pattern_Plot_PC(ByRef my_picbox As PictureBox, ratio As Single, my_color As Color, pcx As Single, pcy As Single)
        If Kiku_ID(Kiku_LePix) > 0 Then
            CrossKiku_CrossParam.color = my_color
            CrossKiku_TexteParam.color = my_color
            CrossKiku_TexteParam.disposition = "BRC"
            Graphics___plot_Cross_with_Name(my_picbox, ratio, pcx, pcy, "PC", CrossKiku_CrossParam, CrossKiku_TexteParam)
        End If
    End Sub

    ''' <summary>
    ''' Gives the pattern centre and detector distance in pixels. A loaded calibration with varying
    ''' geometry takes per-pixel values from the local arrays. Otherwise the averaged values are
    ''' used, and values stored as a ratio are scaled: PCx 0.5 with Kiku_W 640 gives 320. Distance
    ''' scales by width, not height.
    ''' </summary>
    Private Sub HR_EBSD___Get_ProjGeomy_in_Pixels(lepix As Integer, ByRef pc_x As Single, ByRef pc_y As Single, ByRef dd As Single)
        If TAB_Sol_VaryingProjGeom And TAB_Sol_CaliFile_Loaded Then
            pc_x = TAB_Config_PCx_Local(lepix)
            pc_y = TAB_Config_PCy_Local(lepix)
            dd = TAB_Config_DD__Local(lepix)
        Else
            pc_x = TAB_Config_PCX
            pc_y = TAB_Config_PCY
            dd = TAB_Config_DD
            If TAB_Config_AvrgProjGeom_Unit = "Ratio" Then
                pc_x = pc_x * Kiku_W
                pc_y = pc_y * Kiku_H
                dd = dd * Kiku_W
            End If
        End If
    End Sub

    ''' <summary>
    ''' Comparing Mod 2 with False tests for a zero remainder, that is an even value. An even value
    ''' moves one step further in the direction the control moved: going from 5 to 6 gives 7, and
    ''' going from 7 to 6 gives 5.
    ''' </summary>
    Private Function Force_a_un_nombre_impair(valeur_du_NUD As Single, ancienne_valeur As Single) As Single
        If (valeur_du_NUD Mod 2) = False Then
            'si valeur nud est pair, on essaie d'en trouver une impair qui correspond à la value du nud
            If valeur_du_NUD > ancienne_valeur Then   'fleche vers le haut
                force_a_un_nombre_impair = valeur_du_NUD + 1
            Else
                force_a_un_nombre_impair = valeur_du_NUD - 1
            End If
        Else
            'si valeur nud est impair, tout va bien, c'est un nombre impair, on garde la même
            force_a_un_nombre_impair = valeur_du_NUD
        End If
    End Function

    ''' <summary>
    ''' An odd value moves one step further in the direction of change: going from 4 to 5 gives 6,
    ''' and going from 6 to 5 gives 4. Even values pass through unchanged.
    ''' </summary>
    Private Function force_a_un_nombre_pair(valeur_du_NUD As Single, ancienne_valeur As Single) As Single
        If valeur_du_NUD Mod 2 = 1 Then
            'si valeur nud est impair, on essaie d'en trouver une paire qui correspond à la value du nud
            If valeur_du_NUD > ancienne_valeur Then   'fleche vers le haut
                force_a_un_nombre_pair = valeur_du_NUD + 1
            Else
                force_a_un_nombre_pair = valeur_du_NUD - 1
            End If
        Else
            'si valeur nud est pair, tout va bien, c'est un nombre pair, on garde la même
            force_a_un_nombre_pair = valeur_du_NUD
        End If
    End Function

    ''' <summary>
    ''' The update thread is aborted only while it is alive. The running computation is always
    ''' aborted afterwards.
    ''' </summary>
    Private Sub HR_EBSD___Close()
        If PARA_Thread_Update.IsAlive Then
            PARA_Thread_Update.Abort()
        End If
        Computation___Abort()
    End Sub

    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        ' A running analysis needs confirmation before it is stopped. Answering no leaves the form
        ' open, and configurations other than the three listed get an empty name in the message.
        If PARA_IsRunning Then
            Dim analysis_name As String = ""
            Select Case TAB_Config_SEMConfig
                Case "EBSD__"
                    analysis_name = "HR-EBSD"
                Case "TKD___", "TKDOA_"
                    analysis_name = "HR-TKD"
            End Select
            If Not MsgBox___Warning_YesNo("An " & analysis_name & " analysis is running, are you sure to abort it and close the module ?") Then
                Exit Sub
            End If
            HR_EBSD___Close()
        End If
        Me.Close()
        MyBase.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' leresize toggles between filling the primary screen's working area and restoring. Restoring
    ''' only shrinks the form by 100 pixels and shifts it by 40 when its height is within 80 pixels
    ''' of the current screen height.
    ''' </summary>
    Private Sub Btn_Small_maxi_Click(sender As Object, e As EventArgs)
        Dim screen_W, screen_H As Integer
        If Not leresize Then
            screen_W = Screen.PrimaryScreen.WorkingArea.Width
            screen_H = Screen.PrimaryScreen.WorkingArea.Height
            Me.Location = New Point(0, 0)
            Me.Height = screen_H
            Me.Width = screen_W
            leresize = True
        Else
            screen_H = Screen.FromControl(Me).Bounds.Size.Height
            screen_W = Screen.FromControl(Me).Bounds.Size.Width
            If Abs(Me.Height - screen_H) < 80 Then
                Me.Height -= 100
                Me.Width -= 100
                Me.Location = New Point(Me.Location.X + 40, Me.Location.Y + 40)
            End If
            leresize = False
        End If
    End Sub

    Private Sub Panel_Form_Header_MouseDown(sender As Object, e As MouseEventArgs)
        ' Keeps the cursor's offset from the form's top-left corner. Dragging then keeps the same
        ' point of the header under the cursor.
        leX = Control.MousePosition.X - Me.Location.X
        leY = Control.MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub Form_Header_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            NewPoint = Control.MousePosition
            NewPoint.X -= leX
            NewPoint.Y -= leY
            Me.Location = NewPoint
        End If
    End Sub

    ''' <summary>
    ''' The new size runs from the form's top-left corner to the cursor. Location is not changed, so
    ''' only the right and bottom edges follow the drag.
    ''' </summary>
    Private Sub btn_resize_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            NewPoint = Control.MousePosition
            Me.Size = New Size(NewPoint.X - Me.Location.X, NewPoint.Y - Me.Location.Y)
        End If
    End Sub

End Class
