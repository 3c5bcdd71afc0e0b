' Sets up the PCA form and builds the data matrix it analyses from the maps the user ticks in the
' tree view, with one sample per pixel or one per grain. Loading styles the controls, sets the
' defaults and fills the tree for grain mode. Switching the radio buttons rebuilds the tree, runs
' grain detection when grain sizes are absent, and refreshes the counts. init_data_3_BATCH turns
' the checked maps into a samples-by-variables array, transposes it into data_matrix and creates
' labels and colours in the shared fields.
Imports Accord.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord.Statistics.Analysis

Partial Public Class EBSD_PCA
    Inherits System.Windows.Forms.Form

    Private Sub EBSD_PCA_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Flat buttons with a one-pixel item height keep the tab headers from showing.
        Tab_Control_PCA.Appearance = TabAppearance.FlatButtons
        Tab_Control_PCA.ItemSize = New Size(0, 1)
        Tab_Control_PCA.SizeMode = TabSizeMode.Fixed
        Btn_Data.ForeColor = Color.GreenYellow
        color_bouton_menu(FlowLayoutPanel10, 0)

        ' Opens the form beside the MAIN form, 20 pixels to its right.
        Me.Location = New Drawing.Point(MAIN.Size.Width + 20, 20)

        colorbar_contributions = Get_Colorbars_Structure(300, 100, "MATLABPARULA", False, My.Forms.Colorbars.btn_color1.BackColor, My.Forms.Colorbars.btn_color2.BackColor, My.Forms.Colorbars.btn_monochrome.BackColor, "linear")
        btn_colorbar_contributions.BackgroundImage = colorbar_contributions.Image_Colorbar_H
        btn_colorbar_contributions.BackgroundImageLayout = ImageLayout.Stretch


        ' Defaults show five components and plot component 1 against component 2.
        NuD_nb_compo_display.Minimum = 1
        NuD_nb_compo_display.Value = 5
        NUD_CPA_X_axis.Minimum = 1
        NUD_CPA_X_axis.Value = 1
        NUD_CPA_Y_axis.Minimum = 1
        NUD_CPA_Y_axis.Value = 2
        ' The form opens in grain mode, so the count label below shows nbgrain.
        treeviewrefresh_Grains()

        lbl_nb_wave.Text = nbgrain.ToString
        ' This label holds the number of checked tree nodes, which is zero after a rebuild.
        lbl_nb_prof.Text = 0

    End Sub

    Public Sub treeviewrefresh_Pixels()
        TreeView_Export_file.Nodes.Clear()
        For Each mappa As MAP In listmap
            TreeView_Export_file.Nodes.Add(mappa.titre)
        Next
        TreeView_Export_file.ExpandAll()
    End Sub
    ''' <summary>
    ''' The five named entries follow the map titles, but only nodes that match a map title add
    ''' columns in init_data_3_BATCH.
    ''' </summary>
    Public Sub treeviewrefresh_Grains()
        TreeView_Export_file.Nodes.Clear()
        For Each mappa As MAP In listmap
            TreeView_Export_file.Nodes.Add(mappa.titre)
        Next

        TreeView_Export_file.Nodes.Add("Number of Neighbors")
        TreeView_Export_file.Nodes.Add("List of Neighbors")
        TreeView_Export_file.Nodes.Add("Reference Locations")
        TreeView_Export_file.Nodes.Add("Triple Point Locations")
        TreeView_Export_file.Nodes.Add("Surfaces")


        TreeView_Export_file.ExpandAll()
    End Sub


    ''' <summary>
    ''' One handler serves both radio buttons, so the branch depends only on whether RB_On_Pixels is
    ''' checked.
    ''' </summary>
    Private Sub RB_On_Pixels_CheckedChanged(sender As Object, e As EventArgs) Handles RB_On_Pixels.CheckedChanged, RB_PCA_CLUSTERS.CheckedChanged
        Try

            If RB_On_Pixels.Checked Then
                treeviewrefresh_Pixels()
                lbl_grain_pixels.Text = "Number of Pixels:"
                lbl_nb_wave.Text = lo_EBSD.nbpix.ToString
            Else
                ' Grain detection runs only when GrSize is Nothing. N_Step_G and I_Step_G are set
                ' around the call and reset to zero afterwards.
                If GrSize Is Nothing Then
                    Dim grainer As New Grain_Detection
                    N_Step_G = 5
                    I_Step_G = 0
                    grainer.detectgr(False, True, False, True)
                    N_Step_G = 0
                    I_Step_G = 0
                End If
                treeviewrefresh_Grains()
                lbl_grain_pixels.Text = "Number of Grains:"
                lbl_nb_wave.Text = nbgrain.ToString
            End If

            ' The count of checked nodes is redone because the tree was just rebuilt.
            Dim count As Integer = 0
            For Each nodenode As TreeNode In TreeView_Export_file.Nodes
                If nodenode.Checked Then
                    count += 1
                End If
            Next
            lbl_nb_prof.Text = count.ToString
        Catch ex As Exception
            ' The designer raises this handler before the form is shown; only a switch the user
            ' makes is reported.
            If Visible Then System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' letype is matched exactly against "GRAINS" or "PIXELS". Any other value leaves
    ''' data_matrix_trans, nb_data and nb_var as they were.
    ''' </summary>
    Private Sub init_data_3_BATCH(letype As String)

        Select Case letype
            Case "GRAINS"
                data_matrix_trans = Nothing
                Dim mappa As MAP
                nb_data = nbgrain
                nb_var = 0
                For Each node As TreeNode In TreeView_Export_file.Nodes
                    If node.Checked Then

                        Dim filtered(,) As Single = New Single(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) {}
                        For Each mappa In listmap
                            If mappa.titre = node.Text Then

                                Dim result(nbgrain) As Single
                                ' The per-grain result is read from index 1, so with nbgrain = 3,
                                ' rows 0 to 2 take result(1) to result(3).
                                result = Public_Functions.average_per_grain_2D_nbgrain(mappa.lesdonneesdelamap)

                                nb_var += 1
                                ' ReDim Preserve can only grow the last dimension, so variables
                                ' are kept as columns and each matching map adds one.
                                ReDim Preserve data_matrix_trans(nb_data - 1, nb_var - 1)

                                For j As Integer = 1 To nb_data
                                    data_matrix_trans(j - 1, nb_var - 1) = result(j)
                                Next


                            End If
                        Next

                    End If
                Next


            Case "PIXELS"
                data_matrix_trans = Nothing
                nb_data = lo_EBSD.nbpix
                nb_var = 0
                Dim i As Integer
                Dim j As Integer
                Dim k As Integer
                Dim mappa As MAP
                For Each node As TreeNode In TreeView_Export_file.Nodes
                    If node.Checked Then


                        For Each mappa In listmap
                            If mappa.titre = node.Text Then
                                nb_var += 1
                                ReDim Preserve data_matrix_trans(nb_data - 1, nb_var - 1)
                                For i = 0 To nb_data - 1
                                    ' Pixel index i becomes column i Mod NbpixX and row floor(i /
                                    ' NbpixX). For example, with NbpixX = 100, i = 250 reads cell
                                    ' (50, 2).
                                    j = Int(i Mod lo_EBSD.NbpixX)
                                    k = Int(i / lo_EBSD.NbpixX)
                                    data_matrix_trans(i, nb_var - 1) = mappa.lesdonneesdelamap(j, k)

                                Next
                            End If
                        Next

                    End If
                Next
        End Select


        ReDim data_label(nb_data - 1)
        ' This transposes the array to variables by samples. With no checked map, nb_var is 0, the
        ' arrays are empty and the inner loop never touches the Nothing array.
        ReDim data_matrix(nb_var - 1, nb_data - 1)
        ReDim var_label(nb_var - 1)
        ReDim lescouleurs(nb_var - 1)
        For lci As Integer = 0 To nb_data - 1
            For lcj As Integer = 0 To nb_var - 1
                data_matrix(lcj, lci) = data_matrix_trans(lci, lcj)
            Next
        Next

        For lci = 0 To nb_var - 1
            var_label(lci) = (lci + 1).ToString
            ' Variable colours are spread evenly over the jet scale from 0 to nb_var - 1.
            lescouleurs(lci) = jetcolorbar(0, nb_var - 1, lci)
        Next
        For lci = 0 To nb_data - 1
            data_label(lci) = (lci + 1).ToString
        Next

        Me.CMB_color_data.Items.Clear()
        Me.CMB_color_data.Items.Add("Quality")
        Me.CMB_color_data.Items.Add("Contributions")


        ' Selecting "Quality" by default sets how the data are coloured.
        Me.CMB_color_data.SelectedItem = Me.CMB_color_data.Items(0)

    End Sub
End Class
