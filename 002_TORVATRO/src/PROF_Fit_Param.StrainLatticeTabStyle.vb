' Turns lattice parameters and a strain or displacement-gradient tensor, entered in text boxes,
' into strained lattice lengths and angles on a form, and draws a dark tab control with left-side
' tabs. The click handler reads every input, rotates the tensor with two matrices built from three
' Euler angles, applies the result to axis-aligned base vectors and writes the new lengths and the
' angles between the vectors back to the form. The tab control paints every tab into an off-screen
' bitmap and copies that bitmap to the screen once per paint.
Imports LiveCharts.Wpf.Points
Imports System.Drawing.Text
Partial Public Class PROF_Fit_Param
    Inherits System.Windows.Forms.Form

    Private Sub btn_strain_lattice_Click(sender As Object, e As EventArgs) Handles btn_strain_lattice.Click
        ' Every text box is parsed before any output is written, so a non-numeric entry throws
        ' here and the Catch reports the error and leaves all labels and result boxes as they were. CDbl follows
        ' the current culture's decimal separator.
        Try
            'initialize lattice properties
            Dim aa, bb, cc, al, be, ga As Double
            ' The angle values al, be and ga are parsed here, but the base vectors below are
            ' always built along the x, y and z axes.
            aa = CDbl(TB_aa.Text)
            bb = CDbl(TB_bb.Text)
            cc = CDbl(TB_cc.Text)
            al = CDbl(TB_al.Text)
            be = CDbl(TB_be.Text)
            ga = CDbl(TB_ga.Text)
            'INPUT displacement gradient or strain
            Dim F(2, 2) As Double
            If RB_Input_DispGrad.Checked = True Then 'if displacement gradient tensor input
                F(0, 0) = CDbl(TB_00.Text)
                F(0, 1) = CDbl(TB_01.Text)
                F(0, 2) = CDbl(TB_02.Text)
                F(1, 0) = CDbl(TB_10.Text)
                F(1, 1) = CDbl(TB_11.Text)
                F(1, 2) = CDbl(TB_12.Text)
                F(2, 0) = CDbl(TB_20.Text)
                F(2, 1) = CDbl(TB_21.Text)
                F(2, 2) = CDbl(TB_22.Text)
            Else  'if strain tensor input
                ' Strain entries are divided by 10000, so an entry of 25 becomes 0.0025. Only the
                ' upper triangle is read, and the lower triangle is copied from it so the tensor
                ' is symmetric.
                F(0, 0) = CDbl(TB_00.Text) / 10000
                F(0, 1) = CDbl(TB_01.Text) / 10000
                F(0, 2) = CDbl(TB_02.Text) / 10000
                F(1, 0) = F(0, 1)
                F(1, 1) = CDbl(TB_11.Text) / 10000
                F(1, 2) = CDbl(TB_12.Text) / 10000
                F(2, 0) = F(0, 2)
                F(2, 1) = F(1, 2)
                F(2, 2) = CDbl(TB_22.Text) / 10000
            End If

            'Input rotation (phase)
            Dim phi1, phi, phi2 As Double
            ' Degrees are converted to radians, so 90 becomes about 1.5708.
            phi1 = CDbl(TB_phi1.Text) * Math.PI / 180
            phi = CDbl(TB_phi0.Text) * Math.PI / 180
            phi2 = CDbl(TB_phi2.Text) * Math.PI / 180

            Dim Ap(2, 2), AT(2, 2), FS(2, 2), FSR(2, 2) As Double

            'calculate transformation matrixes
            Ap = EULER_DP(phi1, phi, phi2)
            AT = EULERtrans_DP(phi1, phi, phi2)
            'calculation of strain in direct crystal reference system
            FS = matmul_DP(F, Ap, 2)
            ' The two products give AT·F·Ap, so the input tensor is multiplied by Ap on the right
            ' and by AT on the left.
            FSR = matmul_DP(AT, FS, 2)
            'display transformation matrix
            lbl_ROT_R_to_S_1.Text = Math.Round(FSR(0, 0), 4).ToString("0.0000") & " | " & Math.Round(FSR(0, 1), 4).ToString("0.0000") & " | " & Math.Round(FSR(0, 2), 4).ToString("0.0000")
            lbl_ROT_R_to_S_2.Text = Math.Round(FSR(1, 0), 4).ToString("0.0000") & " | " & Math.Round(FSR(1, 1), 4).ToString("0.0000") & " | " & Math.Round(FSR(1, 2), 4).ToString("0.0000")
            lbl_ROT_R_to_S_3.Text = Math.Round(FSR(2, 0), 4).ToString("0.0000") & " | " & Math.Round(FSR(2, 1), 4).ToString("0.0000") & " | " & Math.Round(FSR(2, 2), 4).ToString("0.0000")

            'add strain tensor to maintain the correct lattice parameter (lattice axis in sample frame)
            Dim a0, b0, c0 As Double()
            ReDim a0(2), b0(2), c0(2)
            'initial base vectors
            a0(0) = aa
            a0(1) = 0
            a0(2) = 0
            b0(0) = 0
            b0(1) = bb
            b0(2) = 0
            c0(0) = 0
            c0(1) = 0
            c0(2) = cc
            'definition strained base vectors
            Dim a1(2), a1modulus, b1(2), b1modulus, c1(2), c1modulus As Double
            ReDim a1(2), b1(2), c1(2)
            'a1/b1/c1 store actual base vectors (calculated from base vectors times strain tensor)
            'a1modulus/b1modulus/c1modulus modulus of base vectors
            FSR(0, 0) = FSR(0, 0) + 1
            FSR(1, 1) = FSR(1, 1) + 1
            FSR(2, 2) = FSR(2, 2) + 1
            ' Each strained vector is the deformation matrix times the unstrained vector. a0 has
            ' only an x component, so a1 is aa times the first column. For example, aa = 5 with
            ' only FSR(0,0) = 0.002 before the identity gives a1 = (5.01, 0, 0) and a length of
            ' 5.01.
            a1(0) = FSR(0, 0) * a0(0) + FSR(0, 1) * a0(1) + FSR(0, 2) * a0(2)
            a1(1) = FSR(1, 0) * a0(0) + FSR(1, 1) * a0(1) + FSR(1, 2) * a0(2)
            a1(2) = FSR(2, 0) * a0(0) + FSR(2, 1) * a0(1) + FSR(2, 2) * a0(2)
            a1modulus = Math.Sqrt(a1(0) * a1(0) + a1(1) * a1(1) + a1(2) * a1(2))
            b1(0) = FSR(0, 0) * b0(0) + FSR(0, 1) * b0(1) + FSR(0, 2) * b0(2)
            b1(1) = FSR(1, 0) * b0(0) + FSR(1, 1) * b0(1) + FSR(1, 2) * b0(2)
            b1(2) = FSR(2, 0) * b0(0) + FSR(2, 1) * b0(1) + FSR(2, 2) * b0(2)
            b1modulus = Math.Sqrt(b1(0) * b1(0) + b1(1) * b1(1) + b1(2) * b1(2))
            c1(0) = FSR(0, 0) * c0(0) + FSR(0, 1) * c0(1) + FSR(0, 2) * c0(2)
            c1(1) = FSR(1, 0) * c0(0) + FSR(1, 1) * c0(1) + FSR(1, 2) * c0(2)
            c1(2) = FSR(2, 0) * c0(0) + FSR(2, 1) * c0(1) + FSR(2, 2) * c0(2)
            c1modulus = Math.Sqrt(c1(0) * c1(0) + c1(1) * c1(1) + c1(2) * c1(2))
            ' calculation of strained angles
            Dim alstr, bestr, gastr As Double
            ' Each angle is the arc cosine of the normalized dot product, converted to degrees.
            ' With no strain all three come out at 90. A zero-length vector or a ratio that rounds
            ' past ±1 makes Math.Acos return NaN, and that NaN is written out without an
            ' exception.
            alstr = Math.Acos((b1(0) * c1(0) + b1(1) * c1(1) + b1(2) * c1(2)) / (b1modulus * c1modulus)) * 180 / Math.PI
            bestr = Math.Acos((c1(0) * a1(0) + c1(1) * a1(1) + c1(2) * a1(2)) / (c1modulus * a1modulus)) * 180 / Math.PI
            gastr = Math.Acos((a1(0) * b1(0) + a1(1) * b1(1) + a1(2) * b1(2)) / (a1modulus * b1modulus)) * 180 / Math.PI

            Dim aastr, bbstr, ccstr As Double
            aastr = a1modulus
            bbstr = b1modulus
            ccstr = c1modulus

            'show results
            TB_aaa.Text = aastr.ToString("e10")
            TB_bbb.Text = bbstr.ToString("e10")
            TB_ccc.Text = ccstr.ToString("e10")
            TB_all.Text = alstr.ToString("e10")
            TB_bee.Text = bestr.ToString("e10")
            TB_gaa.Text = gastr.ToString("e10")

        Catch ex As Exception
            ' The form's own title is used as the caption of the warning box.
            System.Windows.Forms.MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        ' This runs after the Try block, whether the calculation succeeded or failed.
        actualise_deformation_gradient_lbl()
    End Sub

    Private Sub actualise_deformation_gradient_lbl()

    End Sub
End Class

''' <summary>
''' Owner-drawn TabControl with the tabs in a left sidebar. Every tab is painted in a dark
''' background, and the selected tab gets a yellow-green arrow and yellow-green text.
''' </summary>
Public Class BraveVo
    Inherits TabControl

    Public Sub New()
        ' UserPaint makes OnPaint draw the whole control, and ResizeRedraw repaints it after every
        ' resize.
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.DoubleBuffer, True)
        DoubleBuffered = True
        SizeMode = TabSizeMode.Fixed
        ' With left alignment, ItemSize.Height (136) sets the sidebar width and ItemSize.Width
        ' (15) sets each tab's height. OnPaint uses both values in that sense.
        ItemSize = New Size(15, 136) 'Or use 40,118 if you need images
    End Sub

    Protected Overrides Sub CreateHandle()
        MyBase.CreateHandle()
        ' Alignment is set after the base handle is created.
        Alignment = TabAlignment.Left
    End Sub

    ''' <summary>
    ''' A new Pen is returned on each call, and the caller must dispose it.
    ''' </summary>
    Function ToPen(ByVal color As Color) As Pen
        Return New Pen(color)
    End Function

    ''' <summary>
    ''' A new SolidBrush is returned on each call, and the caller must dispose it.
    ''' </summary>
    Function ToBrush(ByVal color As Color) As Brush
        Return New SolidBrush(color)
    End Function

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim B As New Bitmap(Width, Height)
        Dim G As Graphics = Graphics.FromImage(B)
        Dim BackBrush As New SolidBrush(Color.FromArgb(38, 46, 54))
        Dim BackPen As New Pen(Color.FromArgb(38, 46, 54))
        Dim ArrowPen As New Pen(Color.GreenYellow)
        Dim BoldFont As New Font(Font.FontFamily, Font.Size, FontStyle.Bold)
        Dim CenterFormat As New StringFormat() With {.LineAlignment = StringAlignment.Center, .Alignment = StringAlignment.Center}


        Try
            ' SelectedTab is Nothing when the control has no pages, and the empty Catch absorbs
            ' that case.
            SelectedTab.BackColor = Color.FromArgb(38, 46, 54) 'Match the Tab color with the control color when it's selected
        Catch
        End Try

        G.Clear(Color.FromArgb(38, 46, 54)) 'Overall Background
        ' The sidebar strip is ItemSize.Height + 4 pixels wide, which is 140 with the default
        ' size. The line drawn next at x = 139 marks its right edge down to a fixed y of 999.
        G.FillRectangle(BackBrush, New Rectangle(0, 0, ItemSize.Height + 4, Height))
        G.DrawLine(BackPen, New Point(ItemSize.Height + 3, 0), New Point(ItemSize.Height + 3, 999))

        For T As Integer = 0 To TabCount - 1
            ' The same fill color is used for selected and unselected tabs, so only the arrow and
            ' the text style show which tab is selected.
            If T = SelectedIndex Then

                ' The selected tab's rectangle is moved 2 pixels up and left, and it is 2 pixels
                ' shorter than an unselected one.
                Dim VerticalRect As New Rectangle(New Point(GetTabRect(T).Location.X - 2, GetTabRect(T).Location.Y - 2), New Size(GetTabRect(T).Width + 3, GetTabRect(T).Height - 1))

                Dim cBlend As New Drawing2D.ColorBlend()
                cBlend.Colors = {Color.FromArgb(232, 232, 240), Color.FromArgb(232, 232, 240), Color.FromArgb(232, 232, 240)}
                cBlend.Positions = {0.0F, 0.5F, 1.0F}
                Dim lgBrush As New Drawing2D.LinearGradientBrush(VerticalRect, Color.Black, Color.Black, 90) With {.InterpolationColors = cBlend}
                lgBrush.Dispose()
                G.FillRectangle(BackBrush, VerticalRect)
                G.DrawRectangle(BackPen, VerticalRect)

                ' This smoothing mode stays set on G for every tab drawn after this one.
                G.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

                ' The triangle's tip is at x = ItemSize.Height - 3 (133), and its base is at x =
                ' ItemSize.Height + 4 (140), just past the sidebar edge. The base spans about 12
                ' pixels around the middle of the tab.
                Dim ArrowPoint() As Point = {New Point(ItemSize.Height - 3, GetTabRect(T).Location.Y + ItemSize.Width / 2 - 2),
                     New Point(ItemSize.Height + 4, GetTabRect(T).Location.Y + ItemSize.Width / 2 - 8),
                     New Point(ItemSize.Height + 4, GetTabRect(T).Location.Y + ItemSize.Width / 2 + 4)}
                G.FillPolygon(Brushes.GreenYellow, ArrowPoint)
                G.DrawPolygon(ArrowPen, ArrowPoint)

                If ImageList IsNot Nothing Then
                    Try
                        ' An ImageIndex outside the list, such as the default -1, makes this
                        ' lookup throw. The Catch below then draws only the text.
                        If ImageList.Images(TabPages(T).ImageIndex) IsNot Nothing Then
                            G.DrawImage(ImageList.Images(TabPages(T).ImageIndex), New Point(VerticalRect.Location.X + 8, VerticalRect.Location.Y + 6))
                            ' Six leading spaces push the centered text away from the image, which
                            ' is drawn 8 pixels in from the left. Text next to an image uses the
                            ' normal font, and text without an image uses bold.
                            G.DrawString("      " & TabPages(T).Text, Font, Brushes.GreenYellow, VerticalRect, CenterFormat)
                        Else
                            G.DrawString(TabPages(T).Text, BoldFont, Brushes.GreenYellow, VerticalRect, CenterFormat)
                        End If
                    Catch ex As Exception
                        G.DrawString(TabPages(T).Text, BoldFont, Brushes.GreenYellow, VerticalRect, CenterFormat)
                    End Try
                Else
                    G.DrawString(TabPages(T).Text, BoldFont, Brushes.GreenYellow, VerticalRect, CenterFormat)
                End If
                ' These two one-pixel strokes at the top-left and bottom-left corners of the
                ' selected tab are drawn in the background color.
                G.DrawLine(BackPen, New Point(VerticalRect.Location.X - 1, VerticalRect.Location.Y - 1), New Point(VerticalRect.Location.X, VerticalRect.Location.Y))
                G.DrawLine(BackPen, New Point(VerticalRect.Location.X - 1, VerticalRect.Bottom - 1), New Point(VerticalRect.Location.X, VerticalRect.Bottom))

            Else

                ' Unselected tabs use a rectangle 1 pixel taller than their tab bounds and draw
                ' their text in DimGray.
                Dim VerticalRect As New Rectangle(New Point(GetTabRect(T).Location.X - 2, GetTabRect(T).Location.Y - 2), New Size(GetTabRect(T).Width + 3, GetTabRect(T).Height + 1))

                G.FillRectangle(BackBrush, VerticalRect)
                G.DrawLine(BackPen, New Point(VerticalRect.Right, VerticalRect.Top), New Point(VerticalRect.Right, VerticalRect.Bottom))

                If ImageList IsNot Nothing Then
                    Try
                        If ImageList.Images(TabPages(T).ImageIndex) IsNot Nothing Then
                            G.DrawImage(ImageList.Images(TabPages(T).ImageIndex), New Point(VerticalRect.Location.X + 8, VerticalRect.Location.Y + 6))
                            G.DrawString("      " & TabPages(T).Text, Font, Brushes.DimGray, VerticalRect, CenterFormat)
                        Else
                            G.DrawString(TabPages(T).Text, Font, Brushes.DimGray, VerticalRect, CenterFormat)
                        End If
                    Catch ex As Exception
                        G.DrawString(TabPages(T).Text, Font, Brushes.DimGray, VerticalRect, CenterFormat)
                    End Try
                Else
                    G.DrawString(TabPages(T).Text, Font, Brushes.DimGray, VerticalRect, CenterFormat)
                End If
            End If
        Next

        ' The finished frame is copied to the screen in one call. This avoids the flicker of
        ' drawing each part directly.
        e.Graphics.DrawImage(B, 0, 0)
        ' The frame bitmap, its Graphics and the drawing objects are created on each paint and released here.
        BackBrush.Dispose() : BackPen.Dispose() : ArrowPen.Dispose() : BoldFont.Dispose() : CenterFormat.Dispose()
        G.Dispose() : B.Dispose()
    End Sub

End Class
