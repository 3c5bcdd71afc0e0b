Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class COMPARE
    Inherits System.Windows.Forms.Form



    Private Sub ToolStrip_Compare_Save_Click(sender As Object, e As EventArgs) Handles ToolStrip_Compare_Save.Click
        ' A selects how the image is written: 0 asks for a file name in a dialog, and any other
        ' value writes Correlation_Chart.png into DirName_TORVATRO with no prompt, overwriting any
        ' existing file.
        Dim A As Integer = 0    ' 0 : par le Menu DG ; 1 : par sauvegarde batch depuis menu batch

        With Chart3_compare
            ' The chart stays hidden while it is recoloured for export, so the white version never
            ' appears on screen. The restore block below runs even if SaveImage throws, so the
            ' chart is shown again with its screen colours.
            .Visible = False

            ' Sauve les parametres de taille et passe sur le fond blanc

            Dim width1 As Integer = .Width
            ' Width and height are captured here and written back after export. Every property
            ' changed for the white background must also be reset in the restore block.
            Dim height1 As Integer = .Height
            Try
            .BackColor = Color.White
            .ChartAreas(0).BackColor = Color.White

            ' Change la coleur en bleu car le fond est blanc
            .Series(0).Color = Color.Blue
            .Series(0).SmartLabelStyle.CalloutLineColor = Color.Blue
            .ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.Black
            .ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.Blue
            .ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.Black
            .ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.Blue
            .ChartAreas(0).AxisX.TitleForeColor = Color.Black
            .ChartAreas(0).AxisY.TitleForeColor = Color.Blue
            .ChartAreas(0).AxisX.LineColor = Color.Black
            .ChartAreas(0).AxisY.LineColor = Color.Blue
            .ChartAreas(0).AxisX.MajorGrid.LineColor = Color.Gray

            ' Read the file name
            Using Fichier As New SaveFileDialog

            If A = 0 Then   ' par le Menu DG
                Fichier.Title = "Save your Image picture as...."
                Fichier.InitialDirectory = DirName_TORVATRO
                ' The default name is built from FileSansExt, not FileSansExt_compare.
                Fichier.FileName = FileSansExt & "_Correlation"
                Fichier.Filter = "Png files (*.png)|*.png"
                If Fichier.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' An empty file name skips saving, and no message is shown.
                    If Fichier.FileName <> String.Empty Then
                        .SaveImage(Fichier.FileName, System.Drawing.Imaging.ImageFormat.Png)
                        If A = 0 Then
                            MsgBox("The graphic has been saved in the working directory", MsgBoxStyle.OkOnly, "MsgBox")
                        End If
                    End If
                End If
            Else            ' par sauvegarde batch
                .SaveImage(DirName_TORVATRO & "\Correlation_Chart.png", System.Drawing.Imaging.ImageFormat.Png)
            End If
            End Using

            Finally
            ' Retabli les parametres
            .Width = width1
            .Height = height1
            .BackColor = Color.Transparent
            .ChartAreas(0).BackColor = Color.Transparent
            .Series(0).Color = Color.GreenYellow
            .Series(0).SmartLabelStyle.CalloutLineColor = (Color.FromArgb(&HFFEFECCA))
            .ChartAreas(0).AxisX.LabelStyle.ForeColor = (Color.FromArgb(&HFFEFECCA))
            .ChartAreas(0).AxisY.LabelStyle.ForeColor = (Color.FromArgb(&HFFEFECCA))
            .ChartAreas(0).AxisX.MajorTickMark.LineColor = (Color.FromArgb(&HFFEFECCA))
            .ChartAreas(0).AxisY.MajorTickMark.LineColor = (Color.FromArgb(&HFFEFECCA))
            .ChartAreas(0).AxisX.TitleForeColor = (Color.FromArgb(&HFFEFECCA))
            .ChartAreas(0).AxisY.TitleForeColor = (Color.FromArgb(&HFFEFECCA))
            .ChartAreas(0).AxisX.LineColor = (Color.FromArgb(&HFFEFECCA))
            .ChartAreas(0).AxisY.LineColor = (Color.FromArgb(&HFFEFECCA))
            .ChartAreas(0).AxisX.MajorGrid.LineColor = (Color.FromArgb(&HFFEFECCA))

            .Visible = True
            End Try
        End With

    End Sub

    Private Sub ToolStrip_Compare_Clipboard_Click(sender As Object, e As EventArgs) Handles ToolStrip_Compare_Clipboard.Click
        With Chart3_compare
            .Visible = False

            ' Sauve les parametres de taille et passe sur le fond blanc

            Dim width1 As Integer = .Width
            Dim height1 As Integer = .Height
            .BackColor = Color.White
            .ChartAreas(0).BackColor = Color.White

            ' Change la coleur en bleu car le fond est blanc
            .Series(0).Color = Color.Blue
            .Series(0).SmartLabelStyle.CalloutLineColor = Color.Blue
            .ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.Black
            .ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.Blue
            .ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.Black
            .ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.Blue
            .ChartAreas(0).AxisX.TitleForeColor = Color.Black
            .ChartAreas(0).AxisY.TitleForeColor = Color.Blue
            .ChartAreas(0).AxisX.LineColor = Color.Black
            .ChartAreas(0).AxisY.LineColor = Color.Blue
            .ChartAreas(0).AxisX.MajorGrid.LineColor = Color.Gray

            ' sauvegarde de la figure

            Dim F As New System.Drawing.Bitmap(.Width, .Height)
            .DrawToBitmap(F, New Rectangle(0, 0, .Width, .Height))
            ' Clipboard.SetImage needs an STA thread, which the Windows Forms UI thread provides.
            Clipboard.SetImage(F)
            F.Dispose()


            ' Retabli les parametres
            .Width = width1
            .Height = height1
            .BackColor = Color.Transparent
            .ChartAreas(0).BackColor = Color.Transparent
            .Series(0).Color = Color.GreenYellow
            .Series(0).SmartLabelStyle.CalloutLineColor = (Color.FromArgb(&HFFEFECCA))
            .ChartAreas(0).AxisX.LabelStyle.ForeColor = (Color.FromArgb(&HFFEFECCA))
            .ChartAreas(0).AxisY.LabelStyle.ForeColor = (Color.FromArgb(&HFFEFECCA))
            .ChartAreas(0).AxisX.MajorTickMark.LineColor = (Color.FromArgb(&HFFEFECCA))
            .ChartAreas(0).AxisY.MajorTickMark.LineColor = (Color.FromArgb(&HFFEFECCA))
            .ChartAreas(0).AxisX.TitleForeColor = (Color.FromArgb(&HFFEFECCA))
            .ChartAreas(0).AxisY.TitleForeColor = (Color.FromArgb(&HFFEFECCA))
            .ChartAreas(0).AxisX.LineColor = (Color.FromArgb(&HFFEFECCA))
            .ChartAreas(0).AxisY.LineColor = (Color.FromArgb(&HFFEFECCA))
            .ChartAreas(0).AxisX.MajorGrid.LineColor = (Color.FromArgb(&HFFEFECCA))

            .Visible = True
        End With

    End Sub

    Private Sub ToolStrip_Compare_Add_Report_Click(sender As Object, e As EventArgs) Handles ToolStrip_Compare_Add_Report.Click
    End Sub

    Private Sub btn_data1_Click(sender As Object, e As EventArgs) Handles btn_data1.Click
        ' The parameter controls are enabled before each load. They are disabled again only in the
        ' CLMN branch, so after an ORLI load they stay enabled.
        Enable_Param_CLMN()

        XRAY_PF.Vide_StatusStrip()

        ' Lecture des donnees dans fich au format general (shape) quelle que soit le configuration du fichier lue. 
        ' Y a plus rapide en focntion du type du fichier

        OpenFileDialog_discretization.Title = "Open *.h5atex"
        OpenFileDialog_discretization.InitialDirectory = DirName_TORVATRO
        OpenFileDialog_discretization.Filter = "*.h5atex|*.h5atex"

        If OpenFileDialog_discretization.ShowDialog() = DialogResult.OK Then
            If OpenFileDialog_discretization.FileName <> String.Empty Then
                ' DirName_TORVATRO is overwritten so the next open or save dialog starts in the folder
                ' of this file.
                DirName_TORVATRO_compare = IO.Path.GetDirectoryName(OpenFileDialog_discretization.FileName)
                datafilefull_TORVATRO_compare = IO.Path.GetFullPath(OpenFileDialog_discretization.FileName)    ' Get the file full Path
                ' Mid starts three characters from the end and returns only what remains. For a
                ' path ending in ".h5atex" this gives "tex".
                FileExtension_TORVATRO_compare = Mid(datafilefull_TORVATRO_compare, Len(datafilefull_TORVATRO_compare) - 2, 4)   ' Get the file Extension
                FileSansExt_compare = IO.Path.GetFileNameWithoutExtension(OpenFileDialog_discretization.FileName)
                DirName_TORVATRO = DirName_TORVATRO_compare
                ' lecture et conversion du fichier ode au format odf

                Dim type_data As String = Combo_dataset_type_1.SelectedItem.ToString
                H5_choix_Isselectonly = True ' to read only techno and select 
                Select Case type_data
                    Case "CLMN"
                        lecode_type_data_1 = type_data
                        TORVATRO_TYPE = type_data
                        lo_odf_compare_1 = New CLMN
                        datafilefull_TORVATRO = datafilefull_TORVATRO_compare
                        lo_odf_compare_1 = TORVATRO_HDF5.Read_un_dataset_h5(datafilefull_TORVATRO_compare, "CLMN")
                        If lo_odf_compare_1 Is Nothing Then lecode_type_data_1 = "" : H5_choix_Isselectonly = False : Exit Sub

                        NUD_Phase_Compare.Enabled = False
                        With lo_odf_compare_1
                            ' The parameters of the loaded CLMN are shown in the controls and then
                            ' locked, so they reflect this file.
                            Put_Param_CLMN(.lmaxpp, .lmaxi, .Isotropic_Part, .Gauss_Phi_0, .Sample_Symetry, .Boxing, .Box_Size)
                        End With

                        Disable_Param_CLMN()
                    Case "ORLI"
                        lecode_type_data_1 = type_data
                        TORVATRO_TYPE = type_data
                        orli_1 = New ORLI
                        datafilefull_TORVATRO = datafilefull_TORVATRO_compare
                        orli_1 = TORVATRO_HDF5.Read_un_dataset_h5(datafilefull_TORVATRO_compare, "ORLI")

                        NUD_Phase_Compare.Enabled = False
                End Select

                H5_choix_Isselectonly = False ' fin de lecture de data_set 
                lbl_data1.Text = datafilefull_TORVATRO_compare & " - " & H5_data_set_to_be_open
                ' In Visual Basic, a String that is Nothing compares equal to "", so a slot that
                ' was never loaded counts as empty. The button is enabled only after both slots
                ' hold a type code. It is never disabled here, and loading one slot does not clear
                ' the other.
                If lecode_type_data_1 <> "" And lecode_type_data_2 <> "" Then
                    Btn_Compare_Exe.Enabled = True
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' This mirrors btn_data1_Click for slot 2, using Combo_dataset_type_2, lo_odf_compare_2,
    ''' orli_2 and lbl_data2. Any change to one handler must be made in the other.
    ''' </summary>
    Private Sub btn_data2_Click(sender As Object, e As EventArgs) Handles btn_data2.Click
        Enable_Param_CLMN()

        XRAY_PF.Vide_StatusStrip()

        ' Lecture des donnees dans fich au format general (shape) quelle que soit le configuration du fichier lue. 
        ' Y a plus rapide en focntion du type du fichier

        OpenFileDialog_discretization.Title = "Open *.h5atex"
        OpenFileDialog_discretization.InitialDirectory = DirName_TORVATRO
        OpenFileDialog_discretization.Filter = "*.h5atex|*.h5atex"

        If OpenFileDialog_discretization.ShowDialog() = DialogResult.OK Then
            If OpenFileDialog_discretization.FileName <> String.Empty Then
                DirName_TORVATRO_compare = IO.Path.GetDirectoryName(OpenFileDialog_discretization.FileName)
                datafilefull_TORVATRO_compare = IO.Path.GetFullPath(OpenFileDialog_discretization.FileName)    ' Get the file full Path
                FileExtension_TORVATRO_compare = Mid(datafilefull_TORVATRO_compare, Len(datafilefull_TORVATRO_compare) - 2, 4)   ' Get the file Extension
                FileSansExt_compare = IO.Path.GetFileNameWithoutExtension(OpenFileDialog_discretization.FileName)
                DirName_TORVATRO = DirName_TORVATRO_compare
                ' lecture et conversion du fichier ode au format odf

                Dim type_data As String = Combo_dataset_type_2.SelectedItem.ToString
                H5_choix_Isselectonly = True ' to read only techno and select 
                Select Case type_data
                    Case "CLMN"
                        lecode_type_data_2 = type_data
                        TORVATRO_TYPE = type_data
                        lo_odf_compare_2 = New CLMN
                        datafilefull_TORVATRO = datafilefull_TORVATRO_compare
                        lo_odf_compare_2 = TORVATRO_HDF5.Read_un_dataset_h5(datafilefull_TORVATRO_compare, "CLMN")
                        If lo_odf_compare_2 Is Nothing Then lecode_type_data_2 = "" : H5_choix_Isselectonly = False : Exit Sub

                        NUD_Phase_Compare.Enabled = False
                        With lo_odf_compare_2
                            Put_Param_CLMN(.lmaxpp, .lmaxi, .Isotropic_Part, .Gauss_Phi_0, .Sample_Symetry, .Boxing, .Box_Size)
                        End With

                        Disable_Param_CLMN()
                    Case "ORLI"
                        lecode_type_data_2 = type_data
                        TORVATRO_TYPE = type_data
                        orli_2 = New ORLI
                        datafilefull_TORVATRO = datafilefull_TORVATRO_compare
                        orli_2 = TORVATRO_HDF5.Read_un_dataset_h5(datafilefull_TORVATRO_compare, "ORLI")

                        NUD_Phase_Compare.Enabled = False
                End Select

                H5_choix_Isselectonly = False ' fin de lecture de data_set 
                lbl_data2.Text = datafilefull_TORVATRO_compare & " - " & H5_data_set_to_be_open
                If lecode_type_data_2 <> "" And lecode_type_data_1 <> "" Then
                    Btn_Compare_Exe.Enabled = True
                End If
            End If
        End If
    End Sub


End Class
