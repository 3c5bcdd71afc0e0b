' Turns a folder of TIFF detector images into a TORVATRO dataset. The folder button's handler
' lists the images and builds a new X_2D with one default cubic phase, one image record per file
' and fixed detector and integration settings. It then writes a MES file and a binary x_2d file,
' and calls Save_un_dataset_h5. Results pass through shared variables such as DirName_TIF_Folder,
' Lo_X_2D and DirName_TORVATRO. The X-ray button only opens the Detect2D form.
Partial Public Class X2_D_Imports
    Inherits System.Windows.Forms.Form

    Private Sub btn_load_data_directory_Click(sender As Object, e As EventArgs) Handles btn_load_data_directory.Click
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            DirName_TIF_Folder = FolderBrowserDialog1.SelectedPath
            lbl_pfloaded.Text = DirName_TIF_Folder
        Else
            ' Cancelling the dialog leaves the shared folder variable unchanged and writes
            ' nothing.
            Exit Sub
        End If

        Dim List_Of_tiff As New List(Of String)
        ' Dir returns the first match and each later Dir$() call returns the next, ending with an
        ' empty string; the "." and ".." entries are skipped.
        Dim Fich As String = Dir(DirName_TIF_Folder & "\" & "*.tif", FileAttribute.Directory)
        Do While Fich <> ""
            If (Fich <> "." And Fich <> "..") Then
                List_Of_tiff.Add(Fich)
            End If
            Fich = Dir$()
        Loop
        ' *.tiff is searched only when no *.tif file was found, so a folder with both kinds lists
        ' only the .tif files.
        If List_Of_tiff.Count < 1 Then
            Fich = Dir(DirName_TIF_Folder & "\" & "*.tiff", FileAttribute.Directory)
            Do While Fich <> ""
                If (Fich <> "." And Fich <> "..") Then
                    List_Of_tiff.Add(Fich)
                End If
                Fich = Dir$()

            Loop
            If List_Of_tiff.Count < 1 Then
                Dim Message As String = "There are no *.TIF neither *.TIFF files in this folder."
                Dim RetourDialog As DialogResult
                ' erreur lecture des donnees
                RetourDialog = (New MessageBox(Message, False, False, "echec")).ShowDialog()
                ' Whatever the dialog returns, the method stops here without creating any file.
                If RetourDialog = DialogResult.Yes Or RetourDialog = DialogResult.No Then
                    Exit Sub
                End If
                Exit Sub
            End If
        End If
        ' Cuts the extension from the first file name, so "scan_001.tif" gives
        ' "scan_001.MES"; that first file names every output.
        Dim Un_nom_de_mes As String = Mid(List_Of_tiff(0), 1, List_Of_tiff(0).LastIndexOf(".")) & ".MES"
        debut_PGB("Reading and converting data", 0, 0)
        Lo_X_2D = New X_2D()
        Lo_X_2D.Dirname = DirName_TIF_Folder
        Lo_X_2D.FileName_Ext = "torvatro"
        ' Drops the four characters of ".MES": "scan_001.MES" gives "scan_001".
        Lo_X_2D.FileName_Sans_Ext = Mid(Un_nom_de_mes, 1, Len(Un_nom_de_mes) - 4)
        Lo_X_2D.NB_Cliches = List_Of_tiff.Count
        Lo_X_2D.Nb_Phases = 1
        Dim Une_phase As New Structure_Phase
        Une_phase.Set_Phase_to_default_Cubic()
        Lo_X_2D.Les_Phases.Add(Une_phase)
        For i As Integer = 0 To List_Of_tiff.Count - 1
            Dim nom_tif As String = List_Of_tiff(i)
            Dim New_cliche As New X_2D_Image_detecteur
            ' Image indices are 1-based, in the order Dir returned the files.
            New_cliche.indice = i + 1
            ' The TIFFs give no motor positions, so every angle, drive and offset is zero, with a
            ' time of 1.0 and one frame.
            New_cliche.Gonio_Deux_Theta = 0.0
            New_cliche.Gonio_Theta = 0.0
            New_cliche.Gonio_Khi = 0.0
            New_cliche.Gonio_Phi = 0.0
            New_cliche.Gonio_X_drive = 0.0
            New_cliche.Gonio_Y_drive = 0.0
            New_cliche.Gonio_Z_drive = 0.0
            New_cliche.time = 1.0
            New_cliche.Nb_Frames = 1
            New_cliche.Gonio_Os_thth = 0.0
            New_cliche.Gonio_Os_th = 0.0
            New_cliche.Gonio_Os_Khi = 0.0
            New_cliche.Gonio_Os_Phi = 0.0
            New_cliche.Gonio_Os_x = 0.0
            New_cliche.Gonio_Os_y = 0.0
            New_cliche.Gonio_Os_z = 0.0
            New_cliche.Nom_Fichier = List_Of_tiff(i)

            Lo_X_2D.Les_Cliches.Add(New_cliche)
        Next

        ' The detector geometry gets the same fixed values on every import, whatever the images
        ' contain.
        Lo_X_2D.le_Detecteur.pixel_size_X_mm = 0.2
        Lo_X_2D.le_Detecteur.pixel_size_Y_mm = 0.2
        Lo_X_2D.le_Detecteur.Sample_Distance_mm = 2157.684
        Lo_X_2D.le_Detecteur.X_centre_mm_bin = 205.83
        Lo_X_2D.le_Detecteur.Y_centre_mm_bin = 206.45
        Lo_X_2D.le_Detecteur.NbpixX_CCD = 2048
        Lo_X_2D.le_Detecteur.NbpixY_CCD = 2048
        Lo_X_2D.le_Detecteur.rot1_deg = 0.0
        Lo_X_2D.le_Detecteur.rot2_deg = 0.0
        Lo_X_2D.le_Detecteur.rot3_deg = 0.0


        ' The edge mask is centred on the detector at 2048 / 2 = 1024 in X and Y, with a radius
        ' equal to the X pixel count.
        Lo_X_2D.Les_Parametres.Masque_bord_rayon = Lo_X_2D.le_Detecteur.NbpixX_CCD
        Lo_X_2D.Les_Parametres.Masque_bord_X_C = Lo_X_2D.le_Detecteur.NbpixX_CCD / 2
        Lo_X_2D.Les_Parametres.Masque_bord_Y_C = Lo_X_2D.le_Detecteur.NbpixY_CCD / 2
        ' The 2.5 to 6.5 range at 0.005 spans (6.5 − 2.5) / 0.005 = 800 steps; the gamma step
        ' equals the whole 0 to 360 range.
        Lo_X_2D.Les_Parametres.Dtheta_Inf = 2.5
        Lo_X_2D.Les_Parametres.Dtheta_Sup = 6.5
        Lo_X_2D.Les_Parametres.Dtheta_Step = 0.005
        Lo_X_2D.Les_Parametres.Integration_Method = 1
        Lo_X_2D.Les_Parametres.Gamma_Inf = 0.0
        Lo_X_2D.Les_Parametres.Gamma_Sup = 360.0
        Lo_X_2D.Les_Parametres.Gamma_Step = 360.0
        Lo_X_2D.Lambda = 0.01204

        Lo_X_2D.Extended_MES = False

        Lo_X_2D.Write_MES(DirName_TIF_Folder & "\" & Un_nom_de_mes)

        ' The binary file keeps the full TIFF name: "scan_001.tif" gives "scan_001.tif.x_2d.torvatro".
        Un_nom_de_mes = DirName_TIF_Folder & "\" & List_Of_tiff(0) & ".x_2d.torvatro"
        Dim Num_Fichier As Integer = FreeFile()
        ' Binary mode does not truncate an existing file, so the old file is deleted first to keep
        ' stale trailing bytes out; File.Delete does not fail when the file is absent.
        System.IO.File.Delete(Un_nom_de_mes)
        FileOpen(Num_Fichier, Un_nom_de_mes, OpenMode.Binary)
        Lo_X_2D.Write_X_2D(Num_Fichier)
        FileClose(Num_Fichier)
        fin_PGB()
        ' The form is closed and disposed here, but the rest of the handler still runs because it
        ' uses only shared variables.
        Me.Close()
        Me.Dispose()
        ' Takes the folder's last path segment: "C:\data\run5" gives "run5".
        Dim t As Integer = DirName_TIF_Folder.LastIndexOf("\")
        FileSansExt = DirName_TIF_Folder.Substring(t + 1, DirName_TIF_Folder.Length - t - 1)
        DirName_TORVATRO = DirName_TIF_Folder
        Save_un_dataset_h5(Lo_X_2D, True)
    End Sub

    Private Sub Btn_importxray_Click(sender As Object, e As EventArgs) Handles Btn_importxray.Click
        ' Opens the Detect2D form and leaves this one open.
        Detect2D.Show()
    End Sub
End Class
