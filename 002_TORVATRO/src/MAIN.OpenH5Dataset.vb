' Opens one dataset from an HDF5 file and hands it to the matching viewer window. The dataset's
' type code is the last four characters of its name, stored in the shared TORVATRO_TYPE. The first
' Select reads the data into a shared object and shows the viewer; the second runs follow-up steps
' such as resizing the map once that window exists. Afterwards the main form's buttons are
' adjusted, including an extra button when the EBSD flag check below succeeded.
Imports HDF.PInvoke
Imports WpfControlLibrary3D
Imports TensileTest.TENS

Partial Public Class MAIN
    Inherits System.Windows.Forms.Form

    Public Sub open_un_dataset_dun_fichier_h5(lefile As String)
        'FIRST, close all open widows and acccess
        If Not flag_report_batch Then
            ' Batch report mode keeps the other windows open; otherwise every form except this one
            ' is closed so no viewer still shows an earlier dataset.
            Dim list_forms_to_close = My.Application.OpenForms.Cast(Of Form).Except(New Form() {Me}).ToList
            list_forms_to_close.ForEach(Sub(form) form.Close())
        End If
        ' With an empty dataset name the whole method does nothing.
        If H5_data_set_to_be_open <> "" Then
            ' Dataset names are expected to end in a four-letter code such as "EBSD" or "PROF"; an
            ' unknown code falls through both Select blocks and only the buttons change.
            TORVATRO_TYPE = H5_data_set_to_be_open.Substring(H5_data_set_to_be_open.Length - 4)
            ' The unlicensed edition's mask is made before any viewer opens: their Load draws the
            ' maps through it.
            If Not FULLVERSION Then faislemask()
            Select Case TORVATRO_TYPE
                Case "RAMA"
                    TORVATRO_TYPE = "RAMA"
                    lo_RAMA = New RAMA
                    lo_RAMA = read_torvatro_hdf5_RAMA(lefile, H5_data_set_to_be_open)
                    Raman_Form.Show()
                Case "EBSD"
                    TORVATRO_TYPE = "EBSD"
                    ' The progress bar is opened before reading and closed by fin_PGB once the
                    ' interface is placed.
                    debut_PGB("Reading Data", I_Step_G, N_Step_G)
                    If Not flag_report_batch Then EBSD_Interface.Close()
                    lo_EBSD = New EBSD
                    ' Space-group and Mackenzie tables are read before the EBSD data, which
                    ' follows them.
                    read_space_groupe()
                    read_mackenzie()
                    lo_EBSD = read_torvatro_hdf5_EBSD(lefile, H5_data_set_to_be_open)

                    N_Step_G = 15
                    I_Step_G = 1


                    flag_THERMOFISCHER = False
                    ' The flag is set only when Code_Constructor equals the sum plus 144, e.g.
                    ' 100+80+640+480+500+144 = 1944 for a stored code of 1944; it stays False for
                    ' any other value.
                    If lo_EBSD.Code_Constructor - (lo_EBSD.NbpixX + lo_EBSD.NbpixY + lo_EBSD.Pattern_Width + lo_EBSD.Pattern_Height + lo_EBSD.Magnification + 144) = 0 Then flag_THERMOFISCHER = True
                    'identifiant du fichier EBSD
                    Dim lecodefichier As Single = lo_EBSD.NbpixX + lo_EBSD.NbpixY + CInt(lo_EBSD.Magnification) + CInt(10000 * lo_EBSD.stepX) + CInt(10000 * lo_EBSD.stepY)
                    ' Identifier built from pixel counts, rounded magnification and steps scaled
                    ' by 10000, e.g. 100+80+500+5000+5000 = 10680 for steps of 0.5.
                    lo_EBSD.lecodefichier = lecodefichier


                    If Not flag_report_batch Then EBSD_Interface.Show()

                    EBSD_Interface.Location = New Size(Me.Size.Width + 20, 20)
                    fin_PGB()

                Case "ORLI"
                    ' Closing the list window before reading means its next Show starts from the
                    ' new lo_ORLI; VPSC data uses the same window.
                    ORIENTATION_LIST.Close()
                    ' FIRST read orli
                    lo_ORLI = New ORLI
                    lo_ORLI = read_torvatro_hdf5_ORLI(lefile, H5_data_set_to_be_open, False)
                    TORVATRO_TYPE = "ORLI"
                    ORIENTATION_LIST.Show()

                Case "CLMN"
                    ODF_CLMN.Close()
                    lo_CLMN = New CLMN
                    lo_CLMN = read_torvatro_hdf5_CLMN(lefile, H5_data_set_to_be_open, False)
                    TORVATRO_TYPE = "CLMN"
                    ODF_CLMN.Show()

                Case "VPSC"
                    ORIENTATION_LIST.Close()
                    lo_VPSC = New VPSC
                    lo_VPSC = read_torvatro_hdf5_VPSC(lefile, H5_data_set_to_be_open, False)
                    ORIENTATION_LIST.Show()

                Case "TENS"

                    ' The tensile module opens only when both the module switch and the full
                    ' edition are on.
                    If Module_TENSILE_TESTS And FULLVERSION Then

                        Dim ATENS As New TensileTest.TENS()
                        Dim norep = ATENS.FromH5atex(lefile, H5_data_set_to_be_open)

                        ' When the import reports failure, the module window is skipped, but the
                        ' second Select and the button layout below still run.
                        If Not norep Then
                            Exit Select
                        End If

                        Dim form = New TensileTest.TensileTestModule(ATENS)
                        form.Show()
                    Else
                        'if not present, display a suggestion to buy a dongle
                        Dim message As String = "This module is only available with an TORVATRO dongle" + vbCrLf + "contact us: contact@vendor.example"
                        Dim MSGB As New MessageBox(message, False, False, "info")
                        Dim dr As DialogResult = MSGB.ShowDialog()
                        ' Both answers leave the method, so the second Select and the button
                        ' changes are skipped here.
                        If dr = DialogResult.Yes OrElse dr = DialogResult.No Then
                            Exit Sub
                        Else
                            Exit Sub
                        End If
                    End If

                Case "X_2D"

                    TORVATRO_TYPE = "X_2D"
                    Lo_X_2D = read_torvatro_hdf5_X_2D(lefile, H5_data_set_to_be_open)
                    Detect2D.Show()
                Case "PROF"
                    TORVATRO_TYPE = "PROF"
                    lo_PROF = New PROF
                    lo_PROF = read_torvatro_hdf5_PROF(lefile, H5_data_set_to_be_open)
                    PROFILES.Show()

                Case "EXPF"
                    ' FIRST read EXPF
                    TORVATRO_TYPE = "EXPF"
                    lo_EXPF = read_torvatro_hdf5_EXPF(lefile, H5_data_set_to_be_open)
                    lo_XIPF = New XIPF
                    ' The XIPF container gets the EXPF phase, and each pole figure gets it too
                    ' before being copied in.
                    lo_XIPF.Lo_Sample.la_Phase = lo_EXPF.la_phase
                    For Each poul In lo_EXPF.List_PF
                        ' Regular-grid figures get their intensity range by scanning intensite_reg
                        ' from index 1; gridless ones take min and max straight from their stored
                        ' arrays.
                        If poul.Regular_Grid Then
                            poul.la_phase = lo_EXPF.la_phase
                            poul.Max_Khi = Accord.Math.Matrix.Max(poul.khi_reg)
                            poul.Min_Khi = Accord.Math.Matrix.Min(poul.khi_reg)
                            'la normalisation de l'intensite
                            Dim intensite_maxi As Single = -100000
                            Dim intensite_min As Single = 1000000
                            For i = 1 To poul.Nbe_Cour
                                For j = 1 To poul.Nbe_Cases
                                    If poul.intensite_reg(i, j) > intensite_maxi Then
                                        intensite_maxi = poul.intensite_reg(i, j)
                                    End If
                                    If poul.intensite_reg(i, j) < intensite_min Then
                                        intensite_min = poul.intensite_reg(i, j)
                                    End If
                                Next
                            Next
                            poul.Intens_Max = intensite_maxi
                            poul.Intens_Min = intensite_min
                            poul.Norme = 1
                        Else
                            poul.la_phase = lo_EXPF.la_phase
                            poul.Max_Khi = Accord.Math.Matrix.Max(poul.khi_crm)
                            poul.Min_Khi = Accord.Math.Matrix.Min(poul.khi_crm)
                            poul.Intens_Max = Accord.Math.Matrix.Max(poul.Int_crm)
                            poul.Intens_Min = Accord.Math.Matrix.Min(poul.Int_crm)
                            poul.Norme = 1
                        End If
                        lo_XIPF.Les_figure_pole.Add(poul)
                    Next
                    ' The count is kept in step with the list just filled.
                    lo_XIPF.NBpolefigure = lo_XIPF.Les_figure_pole.Count
                    XRAY_PF.Show()

                Case "GRLI"

                Case "E_3D"

                Case "X2DX"

                Case "PALI"

            End Select

            ' These steps need the viewer shown by the first Select, so they run after it.
            Select Case TORVATRO_TYPE
                Case "XIPF"

                Case "X_2D"

                Case "X2DX"

                Case "PROF"


                Case "PALI"

                Case "RAMA"
                    Raman_Form.resize_la_map()

                Case "EBSD"
                    Try
                        ' A legend drawing failure is caught and ignored so the remaining map
                        ' setup still runs.
                        EBSD_Interface.Legende(map_BC, 1, New Bitmap(10, 10, Imaging.PixelFormat.Format32bppArgb))
                    Catch ex As Exception
                    End Try
                    ' The FFT window is raised only if its handle already exists, which avoids
                    ' creating it here.
                    If EVP_FFT.IsHandleCreated Then
                        EVP_FFT.BringToFront()
                    End If
                    EBSD_Interface.resize_lap_map()

                Case "E_3D"

                Case "GRLI"

                Case "ORLI"


                Case "CLMN"

            End Select
            ' The widened open button and the unfold button mark that a file is now loaded.
            Btn_Open_TORVATRO2.Width = 276
            btn_unfold_h5.Visible = True

            ' The flag is set only in the EBSD branch; after other types it keeps its value from
            ' an earlier EBSD open.
            If flag_THERMOFISCHER Then
                btn_Custom_USER.Visible = True
                btn_Custom_USER.Height = 50
                nb_boutons_main = 8
                btn_Custom_USER.BackgroundImage = My.Resources.thermo_blanc
                ' Panel height is the sum of the visible panels plus 6 pixels of spacing per
                ' button, with 8 buttons counted once the extra one is shown.
                FlowLayoutPanel1.Height = btn_Open_TORVATRO2.Height + Panel_Learning.Height + Panel_Nospatial.Height + Panel_Sim.Height + Panel_tools.Height + Panel_help.Height + Panel_save_param.Height + Panel_control.Height + btn_Custom_USER.Height + nb_boutons_main * 6
                lbl_edition.Text = "thermoscientific Edition"
            End If
        End If
    End Sub

End Class
