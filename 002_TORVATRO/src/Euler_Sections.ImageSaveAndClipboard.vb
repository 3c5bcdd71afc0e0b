' Handles the Euler-section form's output actions: the status text for the point under the cursor,
' turning a marked point into a texture component, and exporting section figures as PNG files or
' clipboard images, either one at a time or tiled into one picture. Point lookups go through
' Une_Euler_Section.Get_Status_Info, whose three outputs are all negative when the point lies
' outside the section. Images come from Trace_Figure_Papier, which returns one bitmap per section.
' The handlers share La_Section_Marque (the selected section numbered from 1, with 1220 selecting
' the reference-system figure), lo_ODF_Sections.Les_Sections and le_facteur_Euler_Print. Every
' image handler ends by calling Trace_Figure.
Imports System.Drawing.Imaging

Partial Public Class Euler_Sections
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds the status text for the point LePoint of section Num_Section, numbered from 1, hence
    ''' the -1 index, and shows it in lbl_localval. A failure before the label is set, such as a
    ''' section number outside Les_Sections, is caught by the outer empty handler and leaves the
    ''' label as it was.
    ''' </summary>
    Private Sub Remplit_StatusStrip(ByVal Num_Section As Integer, LePoint As PointF)

        Try
            Dim teta1 As Single
            Dim phi As Single
            Dim fdg_eule As Single

            Dim Msg As String
            Dim L_Eul_Sect As Une_Euler_Section
            L_Eul_Sect = lo_ODF_Sections.Les_Sections(Num_Section - 1)

            Msg = " | Euler Section: "


            Msg = Msg & " | Symm.: " & lo_xipf_trace.Lo_Sample.la_Phase.SystemCrist
            Msg = Msg & " | Intens Min: " & L_Eul_Sect.Fdg_Min.ToString("0.###")
            Msg = Msg & " | Intens Max.: " & L_Eul_Sect.Fdg_Max.ToString("0.###")

            Msg = Msg & " | Texture Index: " & lo_xipf_trace.l_ODF.Texture_Index.ToString("0.###")

            Try
                ' Get_Status_Info fills teta1, phi and fdg_eule through its arguments. When all
                ' three are negative the point lies outside the section, and each case below then
                ' prints Ind for the unknown angles and the ODF value.
                L_Eul_Sect.Get_Status_Info(CB_Cylindrical_Sections.Checked, LePoint.X, LePoint.Y, teta1, phi, fdg_eule)
                ' Type_Coupe tells which Euler angle the section fixes, with Val_Ang0 as its
                ' value: 0 fixes Phi, 1 fixes Phi1 and 2 fixes Phi2. The two free angles are
                ' placed differently in each case; for example, in case 1 phi is printed as Phi
                ' and teta1 as Phi2.
                Select Case L_Eul_Sect.Type_Coupe
                    Case 0
                        If teta1 < 0 And phi < 0 And fdg_eule < 0 Then
                            Msg = Msg & " | Phi1=  Ind,  Phi= " & L_Eul_Sect.Val_Ang0.ToString & "°, Phi2= Ind"
                            Msg = Msg & " | Current ODF Value:  " & "Ind"
                        Else
                            ' Fixed-Phi section: teta1 is shown as Phi1 and phi as Phi2.
                            Msg = Msg & " | Phi1= " & teta1.ToString("0.## °") & "°,  Phi= " & L_Eul_Sect.Val_Ang0.ToString & ",  Phi2= " & phi.ToString("0.## °")
                            Msg = Msg & " | Current ODF Value:  " & fdg_eule.ToString("0.###")
                        End If

                    Case 1
                        If teta1 < 0 And phi < 0 And fdg_eule < 0 Then
                            Msg = Msg & " | Phi1= " & L_Eul_Sect.Val_Ang0.ToString & "°,  Phi= Ind,  Phi2= Ind"
                            Msg = Msg & " | Current ODF Value:  " & "Ind"
                        Else
                            ' Fixed-Phi1 section: the order is swapped, so phi is shown as Phi and
                            ' teta1 as Phi2.
                            Msg = Msg & " | Phi1= " & L_Eul_Sect.Val_Ang0.ToString & "°,  Phi= " & phi.ToString("0.## °") & ",  Phi2= " & teta1.ToString("0.## °")
                            Msg = Msg & " | Current ODF Value:  " & fdg_eule.ToString("0.###")
                        End If
                    Case 2
                        If teta1 < 0 And phi < 0 And fdg_eule < 0 Then
                            Msg = Msg & " | Phi1= Ind,  Phi= Ind,  Phi2= " & L_Eul_Sect.Val_Ang0.ToString & "°"
                            Msg = Msg & " | Current ODF Value:  " & "Ind"
                        Else
                            ' Fixed-Phi2 section: teta1 is shown as Phi1 and phi as Phi.
                            Msg = Msg & " | Phi1= " & teta1.ToString("0.## °") & ",  Phi= " & phi.ToString("0.## °") & ",  Phi2= " & L_Eul_Sect.Val_Ang0.ToString & "°"
                            Msg = Msg & " | Current ODF Value:  " & fdg_eule.ToString("0.###")
                        End If
                End Select



            Catch ex As Exception
                ' A failure inside the lookup blanks the message, so the label is cleared rather
                ' than left with the text of an earlier point.
                Msg = ""

            End Try


            lbl_localval.Text = Msg

            L_Eul_Sect = Nothing
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Turns the marked point, Coord_Marque in section La_Section_Marque, into a new texture
    ''' component. The three Euler angles are put in Phi1, Phi, Phi2 order and converted to Miller
    ''' indices for the ODF's phase, and the component is then appended to lo_Components.
    ''' </summary>
    Private Sub ToolStrip_Add_Component_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip_Add_Component.Click

        Dim un_Composant As New Texture_Component
        Dim coord_spherique(2) As Single
        Dim coord_miller(5) As Single

        Dim teta1 As Single
        Dim phi As Single
        Dim fdg_eule As Single

        Dim L_Eul_Sect As Une_Euler_Section
        L_Eul_Sect = lo_ODF_Sections.Les_Sections(La_Section_Marque - 1)
        L_Eul_Sect.Get_Status_Info(CB_Cylindrical_Sections.Checked, Coord_Marque.X, Coord_Marque.Y, teta1, phi, fdg_eule)


        Dim message_retour As System.Windows.Forms.DialogResult

        Select Case L_Eul_Sect.Type_Coupe
            Case 0
                ' A point outside the section, with all three outputs negative, ends the handler
                ' after the message, whichever button closes the dialog; the same check is
                ' repeated in each case.
                If teta1 < 0 And phi < 0 And fdg_eule < 0 Then

                    Dim f_dial As New MessageBox("Please clic inside a section.", False, False, "info")
                    message_retour = f_dial.ShowDialog()
                    If message_retour = Windows.Forms.DialogResult.Yes OrElse message_retour = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    Else
                        Exit Sub
                    End If

                End If
                ' Fixed-Phi section: Phi1 comes from teta1, Phi from the section value and Phi2
                ' from phi. Cases 1 and 2 fill the same Phi1, Phi, Phi2 slots, with the fixed
                ' angle in its own slot.
                coord_spherique(0) = teta1
                coord_spherique(1) = L_Eul_Sect.Val_Ang0
                coord_spherique(2) = phi
            Case 1
                If teta1 < 0 And phi < 0 And fdg_eule < 0 Then

                    Dim f_dial As New MessageBox("Please clic inside a section.", False, False, "info")
                    message_retour = f_dial.ShowDialog
                    If message_retour = Windows.Forms.DialogResult.Yes OrElse message_retour = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    Else
                        Exit Sub
                    End If
                End If
                coord_spherique(0) = L_Eul_Sect.Val_Ang0
                coord_spherique(1) = phi
                coord_spherique(2) = teta1
            Case 2
                If teta1 < 0 And phi < 0 And fdg_eule < 0 Then

                    Dim f_dial As New MessageBox("Please clic inside a section.", False, False, "info")
                    message_retour = f_dial.ShowDialog
                    If message_retour = Windows.Forms.DialogResult.Yes OrElse message_retour = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    Else
                        Exit Sub
                    End If
                End If
                coord_spherique(0) = teta1
                coord_spherique(1) = phi
                coord_spherique(2) = L_Eul_Sect.Val_Ang0

        End Select
        L_Eul_Sect = Nothing

        With lo_ODF_Sections.l_ODF.la_phase

            ' When hexa_conv equals X_in_A, the last argument of Euler_To_Miller is True. Its
            ' result holds six values: the first three become uvw and the last three become hkl.
            If .hexa_conv = "X_in_A" Then
                coord_miller = PROF_Fit_Param.Euler_To_Miller(coord_spherique, .SystemCrist, .latt_a, .Latt_b, .latt_c, .latt_al, .latt_be, .latt_ga, True)
            Else
                coord_miller = PROF_Fit_Param.Euler_To_Miller(coord_spherique, .SystemCrist, .latt_a, .Latt_b, .latt_c, .latt_al, .latt_be, .latt_ga, False)
            End If
        End With

        ' A new component gets fixed defaults: blue, symbol *, not a fibre, phase 1, checked and
        ' spread 5. Its name is built from the section number, so section 3 gives E3.
        With un_Composant
            .Couleur = Color.Blue
            .Nom = "E" & La_Section_Marque.ToString
            .Symbole = "*"
            .Fibre = False
            .Num_Phase = 1
            .Checked = True
            .Spread = 5

            .Miller_Fibre = False

            .uvw(0) = coord_miller(0)
            .uvw(1) = coord_miller(1)
            .uvw(2) = coord_miller(2)

            .hkl(0) = coord_miller(3)
            .hkl(1) = coord_miller(4)
            .hkl(2) = coord_miller(5)


            .Euler(0) = coord_spherique(0)
            .Euler(1) = coord_spherique(1)
            .Euler(2) = coord_spherique(2)

            ' The sample symmetry is copied from the ODF the point was picked from.
            .Component_Sample_Symmetry = lo_ODF_Sections.l_ODF.Sample_Symetry
        End With
        lo_Components.Add(un_Composant)
    End Sub

    ''' <summary>
    ''' Saves the selected section as one PNG chosen through SaveFileDialog_Euler, or the
    ''' reference-system figure when La_Section_Marque is 1220.
    ''' </summary>
    Private Sub Toolstrip_Btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolstrip_Btn_Save.Click

        SaveFileDialog_Euler.Filter = "Png files (*.png)|*.png"
        SaveFileDialog_Euler.InitialDirectory = DirName_TORVATRO

        ' Substring(0, 8) throws when FileSansExt has fewer than eight characters. The catch then
        ' proposes a name without the file prefix.
        Try
            If La_Section_Marque = 1220 Then
                SaveFileDialog_Euler.FileName = FileSansExt.Substring(0, 8) & "_Euler_RefSys.png"
            Else
                SaveFileDialog_Euler.FileName = FileSansExt.Substring(0, 8) & "_Euler_" & La_Section_Marque.ToString & ".png"
            End If

        Catch ex As Exception
            If La_Section_Marque = 1220 Then
                SaveFileDialog_Euler.FileName = "Euler_RefSys.png"
            Else
                SaveFileDialog_Euler.FileName = "Euler_" & La_Section_Marque.ToString & ".png"
            End If
        End Try
        If SaveFileDialog_Euler.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim Dimension_Save As Size

            Dimension_Save = New System.Drawing.Size

            Dim Index_Section_Tableau As Integer

            ' The mark 1220 maps to index 0, so the reference-system figure is taken from the
            ' first section's data. Any other mark is a section number counted from 1.
            If La_Section_Marque = 1220 Then
                Index_Section_Tableau = 0
            Else
                Index_Section_Tableau = La_Section_Marque - 1
            End If

            ' The size depends on the section's angle ranges. With cylindrical sections, an
            ' Ang1_Limit up to 90 or above 180 gives a square of side Ang2_Limit*1.5*factor; for
            ' example, Ang2_Limit 90 and factor 2 give 270 by 270. An Ang1_Limit up to 180 gives
            ' Ang1_Limit by Ang2_Limit, each times the factor. Flat sections always use Ang1_Limit
            ' by Ang2_Limit times the factor.
            If CB_Cylindrical_Sections.Checked Then

                With lo_ODF_Sections.Les_Sections.Item(Index_Section_Tableau)
                    Select Case .Ang1_Limit
                        Case <= 90
                            Dimension_Save.Width = .Ang2_Limit * 1.5 * le_facteur_Euler_Print
                            Dimension_Save.Height = .Ang2_Limit * 1.5 * le_facteur_Euler_Print

                        Case <= 180
                            Dimension_Save.Width = .Ang1_Limit * le_facteur_Euler_Print
                            Dimension_Save.Height = .Ang2_Limit * le_facteur_Euler_Print

                        Case Else

                            Dimension_Save.Width = .Ang2_Limit * 1.5 * le_facteur_Euler_Print
                            Dimension_Save.Height = .Ang2_Limit * 1.5 * le_facteur_Euler_Print
                    End Select
                End With
            Else
                With lo_ODF_Sections.Les_Sections.Item(Index_Section_Tableau)
                    Dimension_Save.Width = .Ang1_Limit * le_facteur_Euler_Print
                    Dimension_Save.Height = .Ang2_Limit * le_facteur_Euler_Print
                End With
            End If



            Dim L_BMP_tmp As System.Drawing.Bitmap
            If La_Section_Marque = 1220 Then


                ' Trace_Figure_Papier's second argument is False in the file exports and True in
                ' the clipboard handlers.
                L_BMP_tmp = Trace_Figure_Papier(lo_ODF_Sections.Les_Sections.Item(0), False)
            Else
                L_BMP_tmp = Trace_Figure_Papier(lo_ODF_Sections.Les_Sections.Item(La_Section_Marque - 1), False)
            End If
            L_BMP_tmp.Save(SaveFileDialog_Euler.FileName, Imaging.ImageFormat.Png)
            ' Each export draws a fresh bitmap, which is released as soon as it has been written.
            L_BMP_tmp.Dispose()
        End If
        ' Trace_Figure runs whether or not the dialog was accepted.
        Trace_Figure()

    End Sub

    ''' <summary>
    ''' Copies the selected section, or the reference-system figure for mark 1220, to the clipboard
    ''' as an image. It uses the same index and size rules as the single-file save, but passes True
    ''' as Trace_Figure_Papier's second argument.
    ''' </summary>
    Private Sub ToolStrip_clipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip_clipboard.Click
        Dim Dimension_Save As Size

        Dimension_Save = New System.Drawing.Size

        Dim Index_Section_Tableau As Integer

        If La_Section_Marque = 1220 Then
            Index_Section_Tableau = 0
        Else
            Index_Section_Tableau = La_Section_Marque - 1
        End If

        If CB_Cylindrical_Sections.Checked Then

            With lo_ODF_Sections.Les_Sections.Item(Index_Section_Tableau)
                Select Case .Ang1_Limit
                    Case <= 90
                        Dimension_Save.Width = .Ang2_Limit * 1.5 * le_facteur_Euler_Print
                        Dimension_Save.Height = .Ang2_Limit * 1.5 * le_facteur_Euler_Print

                    Case <= 180
                        Dimension_Save.Width = .Ang1_Limit * le_facteur_Euler_Print
                        Dimension_Save.Height = .Ang2_Limit * le_facteur_Euler_Print

                    Case Else

                        Dimension_Save.Width = .Ang2_Limit * 1.5 * le_facteur_Euler_Print
                        Dimension_Save.Height = .Ang2_Limit * 1.5 * le_facteur_Euler_Print
                End Select
            End With
        Else
            With lo_ODF_Sections.Les_Sections.Item(Index_Section_Tableau)
                Dimension_Save.Width = .Ang1_Limit * le_facteur_Euler_Print
                Dimension_Save.Height = .Ang2_Limit * le_facteur_Euler_Print
            End With
        End If



        Dim L_BMP_tmp As System.Drawing.Bitmap
        If La_Section_Marque = 1220 Then


            L_BMP_tmp = Trace_Figure_Papier(lo_ODF_Sections.Les_Sections.Item(0), True)
        Else
            L_BMP_tmp = Trace_Figure_Papier(lo_ODF_Sections.Les_Sections.Item(La_Section_Marque - 1), True)
        End If


        Clipboard.SetImage(L_BMP_tmp)
        Trace_Figure()

    End Sub

    ''' <summary>
    ''' Draws every displayed section, and then the reference-system figure when Affiche_Repere is
    ''' set on the first section, into one bitmap laid out like the panel's grid. The result is
    ''' saved as a single PNG.
    ''' </summary>
    Private Sub Save_All_One_Image_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Save_All_One_Image.Click

        Dim Facteur As Single

        Facteur = le_facteur_Euler_Print
        Dim index_section As Integer = -1

        Dim L_BMP_tmp As System.Drawing.Bitmap
        Dim L_BMP_tmp_2 As System.Drawing.Bitmap
        Dim index_section_sauv As Integer = 0


        SaveFileDialog_Euler.Filter = "Png files (*.png)|*.png"
        SaveFileDialog_Euler.InitialDirectory = DirName_TORVATRO

        Try
            SaveFileDialog_Euler.FileName = FileSansExt.Substring(0, 8) & "_Euler_All.png"
        Catch ex As Exception
            SaveFileDialog_Euler.FileName = "Euler_All.png"
        End Try

        If SaveFileDialog_Euler.ShowDialog() = Windows.Forms.DialogResult.OK Then


            index_section_sauv = 0

            ' on recherche le nombre de Sections inititiales affichées
            For index_section = 0 To lo_ODF_Sections.Les_Sections.Count - 1

                ' index_section_sauv ends as the number of sections with Affiche_section set.
                If lo_ODF_Sections.Les_Sections.Item(index_section).Affiche_section Then
                    index_section_sauv += 1
                End If
            Next

            'pour connaitre le nbe de Sections affichée en Largeur
            Dim NbeX_Section As Integer
            Dim NbeY_Section As Integer

            NbeX_Section = 1
            For index_section = 1 To index_section_sauv - 1

                If FlowLayoutPanel1.Controls.Item(index_section).Location.X > FlowLayoutPanel1.Controls.Item(index_section - 1).Location.X Then
                    NbeX_Section = NbeX_Section + 1
                Else
                    Exit For
                End If
            Next

            NbeY_Section = 1
            For index_section = 1 To index_section_sauv - 1
                If FlowLayoutPanel1.Controls.Item(index_section).Location.Y > FlowLayoutPanel1.Controls.Item(index_section - 1).Location.Y Then
                    NbeY_Section = NbeY_Section + 1
                Else
                    Exit For
                End If
            Next

            'pour connaitre le nbe de Sections affichée en Largeur

            Dim tableauX(FlowLayoutPanel1.Controls.Count) As Integer
            Dim tableauY(FlowLayoutPanel1.Controls.Count) As Integer

            NbeX_Section = 1
            NbeY_Section = 1

            Dim index As Integer = -1

            'on rempli le tableau avec les différents composants du control FLP
            For Each tmpcontrol As Control In FlowLayoutPanel1.Controls
                ' Only visible controls are written, filling the arrays from slot 0 upward. Each
                ' array has one slot more than the panel has controls, so at least one slot keeps
                ' the value 0.
                If tmpcontrol.Visible Then
                    index += 1 'on pointe sur la prochaine case du tableau

                    ' Distinct X positions give the column count and distinct Y positions the row
                    ' count, and the -1 below removes the 0 left in the unfilled slots. For six
                    ' visible controls at X 3, 153 and 303 and Y 3 and 153, Distinct gives 4 and 3
                    ' values, so 3 columns and 2 rows.
                    tableauX(index) = tmpcontrol.Location.X
                    tableauY(index) = tmpcontrol.Location.Y
                End If
            Next
            'nbe de colonnes
            'maintenant on recherche même valeur dan X, si la valeur change on incrémente
            NbeX_Section = tableauX.Distinct.Count - 1
            NbeY_Section = tableauY.Distinct.Count - 1

            ' Each grid cell is sized from the first section's angle ranges times Facteur. For
            ' example, ranges of 90 by 90 with Facteur 2 on a 3 by 2 grid give a 540 by 360 pixel
            ' canvas.
            L_BMP_tmp_2 = New System.Drawing.Bitmap(lo_ODF_Sections.Les_Sections.Item(0).Ang1_Limit * Facteur * NbeX_Section, lo_ODF_Sections.Les_Sections.Item(0).Ang2_Limit * Facteur * NbeY_Section, PixelFormat.Format32bppArgb)


            Dim draw_tmp As System.Drawing.Graphics
            draw_tmp = Graphics.FromImage(L_BMP_tmp_2)


            index_section = 0


            For Each Euler_section As Une_Euler_Section In lo_ODF_Sections.Les_Sections

                If Euler_section.Affiche_section Then
                    index_section += 1

                    L_BMP_tmp = Trace_Figure_Papier(Euler_section, False)
                    ' Tiles are placed row by row. Tile n, counted from 1, goes to column (n-1)
                    ' Mod NbeX_Section and row Int((n-1)/NbeX_Section), offset by the tile's own
                    ' width and height. With 3 columns, the fifth tile lands in column 1, row 1.
                    draw_tmp.DrawImage(L_BMP_tmp, New Rectangle(((index_section - 1) Mod NbeX_Section) * L_BMP_tmp.Width, Int((index_section - 1) / NbeX_Section) * L_BMP_tmp.Height, L_BMP_tmp.Width, L_BMP_tmp.Height))
                    L_BMP_tmp.Dispose()

                End If
            Next


            ' The reference-system figure takes the next free cell after the displayed sections.
            If lo_ODF_Sections.Les_Sections.Item(0).Affiche_Repere Then
                'minus 1 car on ajoute le repère "maison" au tableau des sections
                Dim Marque_Sauv As Integer = La_Section_Marque
                ' La_Section_Marque is set to 1220 only around this one drawing call and then
                ' restored, so the user's selected section is the same after the export.
                La_Section_Marque = 1220
                L_BMP_tmp = Trace_Figure_Papier(lo_ODF_Sections.Les_Sections.Item(0), False)
                La_Section_Marque = Marque_Sauv
                index_section += 1
                draw_tmp.DrawImage(L_BMP_tmp, New Rectangle(((index_section - 1) Mod NbeX_Section) * L_BMP_tmp.Width, Int((index_section - 1) / NbeX_Section) * L_BMP_tmp.Height, L_BMP_tmp.Width, L_BMP_tmp.Height))
                L_BMP_tmp.Dispose()
            End If
            draw_tmp.Dispose()
            L_BMP_tmp_2.Save(SaveFileDialog_Euler.FileName, Imaging.ImageFormat.Png)
            L_BMP_tmp_2.Dispose()
        End If

        ' Trace_Figure runs after both an accepted and a cancelled dialog.
        Trace_Figure()
    End Sub

    ''' <summary>
    ''' Saves each displayed section as its own PNG in DirName_TORVATRO, and the reference-system
    ''' figure as one more file when Affiche_Repere is set.
    ''' </summary>
    Private Sub Save_All_Several_Images_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Save_All_Several_Images.Click

        Dim L_BMP_tmp As System.Drawing.Bitmap
        Dim index_section As Integer = -1

        SaveFileDialog_Euler.Filter = "Png files (*.png)|*.png"
        SaveFileDialog_Euler.InitialDirectory = DirName_TORVATRO

        Try
            ' A FileSansExt shorter than eight characters makes Substring throw here, and the
            ' fallback name then drops the prefix.
            SaveFileDialog_Euler.FileName = FileSansExt.Substring(0, 8) & "_Euler_Sect#.png"
        Catch ex As Exception
            SaveFileDialog_Euler.FileName = "Euler_Sect#.png"
        End Try

        If SaveFileDialog_Euler.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim Dimension_Save As Size

            Dimension_Save = New System.Drawing.Size

            Dim Index_Section_Tableau As Integer

            If La_Section_Marque = 1220 Then
                Index_Section_Tableau = 0
            Else
                Index_Section_Tableau = La_Section_Marque - 1
            End If

            If CB_Cylindrical_Sections.Checked Then

                With lo_ODF_Sections.Les_Sections.Item(Index_Section_Tableau)
                    Select Case .Ang1_Limit
                        Case <= 90
                            Dimension_Save.Width = .Ang2_Limit * 1.5 * le_facteur_Euler_Print
                            Dimension_Save.Height = .Ang2_Limit * 1.5 * le_facteur_Euler_Print

                        Case <= 180
                            Dimension_Save.Width = .Ang1_Limit * le_facteur_Euler_Print
                            Dimension_Save.Height = .Ang2_Limit * le_facteur_Euler_Print

                        Case Else

                            Dimension_Save.Width = .Ang2_Limit * 1.5 * le_facteur_Euler_Print
                            Dimension_Save.Height = .Ang2_Limit * 1.5 * le_facteur_Euler_Print
                    End Select
                End With
            Else
                With lo_ODF_Sections.Les_Sections.Item(Index_Section_Tableau)
                    Dimension_Save.Width = .Ang1_Limit * le_facteur_Euler_Print
                    Dimension_Save.Height = .Ang2_Limit * le_facteur_Euler_Print
                End With
            End If

            For Each Euler_Section As Une_Euler_Section In lo_ODF_Sections.Les_Sections
                ' index_section starts at -1, so after this increment it equals Euler_Section's
                ' position in Les_Sections, which the Item lookup relies on.
                index_section += 1
                If lo_ODF_Sections.Les_Sections.Item(index_section).Affiche_section Then
                    L_BMP_tmp = Trace_Figure_Papier(Euler_Section, False)
                    ' The chosen file name is only a confirmation. Each file goes to DirName_TORVATRO
                    ' and is named from Val_Ang0, so two sections with the same Val_Ang0 write the
                    ' same file and the last one wins.
                    SaveFileDialog_Euler.FileName = DirName_TORVATRO & "\" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & "_Euler_" & Euler_Section.Val_Ang0.ToString & ".png"
                    L_BMP_tmp.Save(SaveFileDialog_Euler.FileName, Imaging.ImageFormat.Png)
                    L_BMP_tmp.Dispose()
                End If
            Next


            'minus 1 car on ajoute le repère "maison" au tableau des sections
            If lo_ODF_Sections.Les_Sections.Item(0).Affiche_Repere Then
                Dim Marque_Sauv As Integer = La_Section_Marque
                La_Section_Marque = 1220
                L_BMP_tmp = Trace_Figure_Papier(lo_ODF_Sections.Les_Sections.Item(0), False)
                La_Section_Marque = Marque_Sauv
                ' Math.Min keeps Substring within short names, so no fallback is needed for these
                ' paths. The reference-system file has a fixed name and is replaced on each run
                ' into the same folder.
                SaveFileDialog_Euler.FileName = DirName_TORVATRO & "\" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & "_Euler_RefSys.png"
                L_BMP_tmp.Save(SaveFileDialog_Euler.FileName, Imaging.ImageFormat.Png)
                L_BMP_tmp.Dispose()

            End If
        End If
        Trace_Figure()


    End Sub

    ''' <summary>
    ''' Uses the same tiling as the single composite PNG, but draws every tile, including the
    ''' reference-system figure, with True as Trace_Figure_Papier's second argument. The result goes
    ''' to the clipboard instead of a file.
    ''' </summary>
    Private Sub ToolStrip_Clipboard_All_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip_Clipboard_All.Click

        Dim Facteur As Single
        Facteur = le_facteur_Euler_Print

        Dim L_BMP_tmp As System.Drawing.Bitmap
        Dim L_BMP_tmp_2 As System.Drawing.Bitmap

        Dim index_section_sauv As Integer = 0


            'on recherche le nombre de Sections inititiales affichées
            For Index_Section_initiale = 0 To lo_ODF_Sections.Les_Sections.Count - 1

                ' index_section_sauv ends as the number of sections with Affiche_section set.
                If lo_ODF_Sections.Les_Sections.Item(Index_Section_initiale).Affiche_section Then
                    index_section_sauv += 1
                End If
            Next

        'pour connaitre le nbe de Sections affichée en Largeur
        Dim NbeX_Section As Integer
        Dim NbeY_Section As Integer

        Dim index_Section As Integer

            NbeX_Section = 1
            For index_section = 1 To index_section_sauv - 1

                If FlowLayoutPanel1.Controls.Item(index_section).Location.X > FlowLayoutPanel1.Controls.Item(index_section - 1).Location.X Then
                    NbeX_Section = NbeX_Section + 1
                Else
                    Exit For
                End If
            Next

            NbeY_Section = 1
            For index_section = 1 To index_section_sauv - 1
                If FlowLayoutPanel1.Controls.Item(index_section).Location.Y > FlowLayoutPanel1.Controls.Item(index_section - 1).Location.Y Then
                    NbeY_Section = NbeY_Section + 1
                Else
                    Exit For
                End If
            Next

            Dim tableauX(FlowLayoutPanel1.Controls.Count) As Integer
            Dim tableauY(FlowLayoutPanel1.Controls.Count) As Integer

            NbeX_Section = 1
            NbeY_Section = 1

            Dim index As Integer = -1

            'on rempli le tableau avec les différents composants du control FLP
            For Each tmpcontrol As Control In FlowLayoutPanel1.Controls
                ' Visible controls fill the arrays from slot 0, and the extra slot keeps at least
                ' one 0 in each array.
                If tmpcontrol.Visible Then
                    index += 1 'on pointe sur la prochaine case du tableau

                    tableauX(index) = tmpcontrol.Location.X
                    tableauY(index) = tmpcontrol.Location.Y
                End If
            Next
            'nbe de colonnes
            'maintenant on recherche même valeur dan X, si la valeur change on incrémente
            NbeX_Section = tableauX.Distinct.Count - 1
            ' Rows come from distinct Y positions, and the -1 removes the 0 of the unfilled slots,
            ' as in the single-PNG export.
            NbeY_Section = tableauY.Distinct.Count - 1

        'pour connaitre le nbe de Sections affichée en Largeur
        L_BMP_tmp_2 = New System.Drawing.Bitmap(lo_ODF_Sections.Les_Sections.Item(0).Ang1_Limit * Facteur * NbeX_Section, lo_ODF_Sections.Les_Sections.Item(0).Ang2_Limit * Facteur * NbeY_Section, PixelFormat.Format32bppArgb)
        Dim draw_tmp As System.Drawing.Graphics

        ' Each cell of the composite is the first section's angle ranges times Facteur, multiplied
        ' by the column and row counts.
        draw_tmp = Graphics.FromImage(L_BMP_tmp_2)


        index_Section = 0


            For Each Euler_section As Une_Euler_Section In lo_ODF_Sections.Les_Sections
                If Euler_section.Affiche_section Then
                    index_Section += 1
                    L_BMP_tmp = Trace_Figure_Papier(Euler_section, True)
                    ' Tiles are placed row by row: tile n goes to column (n-1) Mod NbeX_Section
                    ' and row Int((n-1)/NbeX_Section).
                    draw_tmp.DrawImage(L_BMP_tmp, New Rectangle(((index_Section - 1) Mod NbeX_Section) * L_BMP_tmp.Width, Int((index_Section - 1) / NbeX_Section) * L_BMP_tmp.Height, L_BMP_tmp.Width, L_BMP_tmp.Height))
                    L_BMP_tmp.Dispose()
                End If
            Next

            If lo_ODF_Sections.Les_Sections.Item(0).Affiche_Repere Then
                'minus 1 car on ajoute le repère "maison" au tableau des sections
                Dim Marque_Sauv As Integer = La_Section_Marque
                ' The mark is swapped to 1220 only for this drawing call, and the user's selection
                ' is put back right after.
                La_Section_Marque = 1220
                L_BMP_tmp = Trace_Figure_Papier(lo_ODF_Sections.Les_Sections.Item(0), True)
                La_Section_Marque = Marque_Sauv
                index_Section += 1
                draw_tmp.DrawImage(L_BMP_tmp, New Rectangle(((index_Section - 1) Mod NbeX_Section) * L_BMP_tmp.Width, Int((index_Section - 1) / NbeX_Section) * L_BMP_tmp.Height, L_BMP_tmp.Width, L_BMP_tmp.Height))
                L_BMP_tmp.Dispose()
            End If

        draw_tmp.Dispose()
        Clipboard.SetImage(L_BMP_tmp_2)

        ' Trace_Figure runs once the composite is on the clipboard.
        Trace_Figure()

    End Sub

    Private Sub Add_All_One_Image_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Add_All_One_Image.Click
        ' The whole work of this menu entry is done by add_all_one_image_report.
        add_all_one_image_report()
    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Passes the max and min levels from the two numeric boxes, in that order, to
    ''' actualise_Panel_levels and then calls Trace_Figure. Any exception in either call shows only
    ''' the message asking for a plotted section.
    ''' </summary>
    Private Sub Btn_ADPlevel_Click(sender As Object, e As EventArgs) Handles Btn_ADPlevel.Click
            Try
                actualise_Panel_levels(NUD_maxlevel.Value, NUD_minlevel.Value)
                Trace_Figure()
            Catch ex As Exception
                MsgBox("Please plot an ODF section before adapting the levels.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "A T E X")
            End Try
    End Sub

End Class
