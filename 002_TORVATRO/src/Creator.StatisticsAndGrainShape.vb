' Adds histogram statistics, grain-shape previews and texture-generator setup to the Creator form.
' calcecartype reads the form's histogram fields (HistMin, HistAmpl, HistClas, HistValNb) and
' writes moyenne, variance and ecartype. The option and min/max handlers rebuild the histogram
' through faitlhisto. drawshape sketches one rotated ellipse per phase from the aspect and
' inclination controls. randomtexture draws random orientation angles and sizes the per-pixel
' angle arrays, so nbpixX and nbpixY must be set before it is called. initools_texture fills the
' two generator grids with their defaults.
Imports Accord.Math
Imports Accord.Statistics
Imports NationalInstruments.DAQmx
Imports System.IO.Ports
Imports NationalInstruments
Imports lumenera
Imports System.Runtime.CompilerServices
Imports System.Speech
Imports System.Speech.Synthesis

Partial Public Class Creator
    Inherits System.Windows.Forms.Form

    'variables to store the histogram of a texture

    Private Sub calcecartype()

        ' The loops below accumulate into these form fields, so they must start at zero on every
        ' call.
        moyenne = 0
        variance = 0
        ecartype = 0


        ' If every count is zero, nbval stays 0 and the divisions further down divide by zero.
        Dim nbval As Single

        '' calculating mean value
        Dim value As Single = HistMin
        For cla = 0 To HistClas - 1
            value = value + (HistAmpl)
            ' The class centre is measured from zero, not from HistMin: with HistAmpl = 2, class 0
            ' sits at 1 and class 1 at 3. Counts of 1 and 3 then give a mean of (1·1 + 3·3) / 4 =
            ' 2.5.
            moyenne = moyenne + (HistValNb(cla, 0)) * ((cla + 1) * HistAmpl - HistAmpl / 2)
            nbval = nbval + (HistValNb(cla, 0))
        Next
        moyenne = moyenne / nbval

        ' This uses the mean before the HistMin shift. Variance ignores a constant shift, so the
        ' example gives (1·2.25 + 3·0.25) / 4 = 0.75 and a deviation of about 0.866.
        For cla = 0 To HistClas - 1
            variance = variance + ((HistValNb(cla, 0)) * ((((cla + 1) * HistAmpl - HistAmpl / 2) - moyenne) ^ 2))
        Next
        ' Only a negative HistMin moves the mean onto the data scale, so with HistMin = -5 the
        ' example mean becomes -2.5. When HistMin is zero or positive, the mean stays measured
        ' from zero.
        If HistMin < 0 Then
            moyenne = moyenne + HistMin
        End If

        ''calculating variance and sdev
        variance = variance / nbval
        ecartype = Math.Sqrt(variance)

    End Sub

    Private Sub RB_NBfrac_CheckedChanged(sender As Object, e As EventArgs) Handles RB_NBfrac.CheckedChanged
        ' Nothing is rebuilt until savtreetext holds a selection to rebuild.
        If savtreetext <> "" Then
            faitlhisto(savtreetext)
        End If
    End Sub
#Region "Texture générator"

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Process.Start("http://www.texture-papers.example/papers/TBG13.pdf")
    End Sub

    Private Sub CB_Classes_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Classes.CheckedChanged
        If CB_Classes.Checked Then
            NUD_classes.Enabled = True
        Else
            NUD_classes.Enabled = False
        End If
    End Sub

    Private Sub CB_minmax_CheckedChanged(sender As Object, e As EventArgs) Handles CB_minmax.CheckedChanged
        If CB_minmax.Checked Then
            NUD_Min.Enabled = True
            NUD_Max.Enabled = True
        Else
            NUD_Min.Enabled = False
            NUD_Max.Enabled = False
        End If
    End Sub

    Private Sub NUD_Min_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Min.ValueChanged
        faitlhisto("Size")
    End Sub

    Private Sub NUD_Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Max.ValueChanged
        ' Setting Value here raises ValueChanged again, so the handler re-enters and climbs one
        ' increment at a time until Max reaches Min. With Min 10, Max 8 and increment 1, Max goes
        ' 8 → 9 → 10, and faitlhisto runs once per level, three times.
        If NUD_Max.Value < NUD_Min.Value Then
            NUD_Max.Value = NUD_Max.Value + NUD_Max.Increment
        End If
        faitlhisto("Size")
    End Sub

    Public Sub drawshape()
        ' Drawing through CreateGraphics goes straight to the screen and is not kept when a box
        ' repaints. Any exception ends the whole method silently, leaving the later boxes undrawn.
        Try
            If nbphase <= 3 Then
                Dim g_1 As Graphics
                g_1 = PB_shap_ph1.CreateGraphics()
                g_1.Clear(Color.FromArgb(255, 38, 46, 54))
                Dim centery As Integer
                ' The ellipse's long axis is four fifths of the box height, so it fits when
                ' rotated.
                centery = (4 * PB_shap_ph1.Height) / 5
                Dim elli As New Rectangle()
                elli.X = 0
                elli.Y = 0
                elli.Width = centery
                ' The aspect control returns a Decimal, so an aspect of 0 throws here and is
                ' absorbed by the Catch.
                elli.Height = Convert.ToInt32(elli.Width / NUD_Aspe_ph1.Value)
                Dim angle As Single
                ' This is 2π minus the inclination in radians, the same turn as the 360 −
                ' inclination degrees passed to RotateTransform below.
                angle = 2 * Math.PI - NUD_Incl_ph1.Value * Math.PI / 180
                Dim origg As Single
                Dim origd As Single
                Dim origg2 As Single
                Dim origd2 As Single
                origg = PB_shap_ph1.Width / 2
                origd = PB_shap_ph1.Height / 2
                ' This is the top-left corner that would centre the unrotated ellipse in the box.
                origg2 = PB_shap_ph1.Width / 2 - elli.Width / 2
                origd2 = PB_shap_ph1.Height / 2 - elli.Height / 2

                Dim xg, xd As Single
                ' The corner is rotated about the box centre. In a 100×100 box with aspect 2 and
                ' inclination 0, the corner stays at (10, 30) for an 80×40 ellipse. At 90° it
                ' moves to (30, 90), and the rotated ellipse still centres on (50, 50).
                xg = Math.Cos(angle) * (origg2 - origg) - Math.Sin(angle) * (origd2 - origd) + origg
                xd = Math.Sin(angle) * (origg2 - origg) + Math.Cos(angle) * (origd2 - origd) + origd

                ' The translation must come before the rotation so the ellipse, drawn at local
                ' (0,0), turns about that corner.
                g_1.TranslateTransform(xg, xd)
                g_1.RotateTransform(360 - NUD_Incl_ph1.Value)
                Dim p_1 = New Pen(Color.DodgerBlue, 3)
                g_1.DrawEllipse(p_1, elli)
                p_1.Dispose()
                g_1.Dispose()
            End If
            ' Same construction as phase 1, using the phase-2 box and controls.
            If nbphase <= 3 Then
                Dim g_2 As Graphics
                g_2 = PB_shap_ph2.CreateGraphics()
                g_2.Clear(Color.FromArgb(255, 38, 46, 54))
                Dim centery As Integer
                centery = (4 * PB_shap_ph2.Height) / 5


                Dim elli_ph2 As New Rectangle()
                elli_ph2.X = 0
                elli_ph2.Y = 0
                elli_ph2.Width = centery
                elli_ph2.Height = Convert.ToInt32(elli_ph2.Width / NUD_Aspe_ph2.Value)
                Dim angle As Single
                angle = 2 * Math.PI - NUD_Incl_ph2.Value * Math.PI / 180
                Dim origg As Single
                Dim origd As Single
                Dim origg2 As Single
                Dim origd2 As Single
                origg = PB_shap_ph2.Width / 2
                origd = PB_shap_ph2.Height / 2
                origg2 = PB_shap_ph2.Width / 2 - elli_ph2.Width / 2
                origd2 = PB_shap_ph2.Height / 2 - elli_ph2.Height / 2

                Dim xg, xd As Single
                xg = Math.Cos(angle) * (origg2 - origg) - Math.Sin(angle) * (origd2 - origd) + origg
                xd = Math.Sin(angle) * (origg2 - origg) + Math.Cos(angle) * (origd2 - origd) + origd

                g_2.TranslateTransform(xg, xd)
                g_2.RotateTransform(360 - NUD_Incl_ph2.Value)

                Dim p_2 = New Pen(Color.DodgerBlue, 3)
                g_2.DrawEllipse(p_2, elli_ph2)
                p_2.Dispose()
                g_2.Dispose()
            End If

            ' Same construction again for phase 3.
            If nbphase <= 3 Then
                Dim g_3 As Graphics
                g_3 = PB_shap_ph3.CreateGraphics()
                g_3.Clear(Color.FromArgb(255, 38, 46, 54))

                Dim centery As Integer
                centery = (4 * PB_shap_ph3.Height) / 5


                Dim elli_ph3 As New Rectangle()
                elli_ph3.X = 0
                elli_ph3.Y = 0
                elli_ph3.Width = centery
                elli_ph3.Height = Convert.ToInt32(elli_ph3.Width / NUD_Aspe_ph3.Value)
                Dim angle As Single
                angle = 2 * Math.PI - NUD_Incl_ph3.Value * Math.PI / 180
                Dim origg As Single
                Dim origd As Single
                Dim origg2 As Single
                Dim origd2 As Single
                origg = PB_shap_ph3.Width / 2
                origd = PB_shap_ph3.Height / 2
                origg2 = PB_shap_ph3.Width / 2 - elli_ph3.Width / 2
                origd2 = PB_shap_ph3.Height / 2 - elli_ph3.Height / 2

                Dim xg, xd As Single
                xg = Math.Cos(angle) * (origg2 - origg) - Math.Sin(angle) * (origd2 - origd) + origg
                xd = Math.Sin(angle) * (origg2 - origg) + Math.Cos(angle) * (origd2 - origd) + origd

                g_3.TranslateTransform(xg, xd)
                g_3.RotateTransform(360 - NUD_Incl_ph3.Value)

                Dim p_3 = New Pen(Color.DodgerBlue, 3)
                g_3.DrawEllipse(p_3, elli_ph3)
                p_3.Dispose()
                g_3.Dispose()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub randomtexture(nbnodes As Integer)
        ' ReDim without Preserve discards earlier contents. The per-pixel arrays come back zeroed
        ' and are not filled here, and nbnodes = 0 leaves empty node arrays.
        ReDim phi1_tout(nbnodes - 1)
        ReDim phi0_tout(nbnodes - 1)
        ReDim phi2_tout(nbnodes - 1)

        ReDim phi1(nbpixX - 1, nbpixY - 1)
        ReDim phi0(nbpixX - 1, nbpixY - 1)
        ReDim phi2(nbpixX - 1, nbpixY - 1)

        For i = 0 To nbnodes - 1
            ' The first and last angles are uniform over a full turn, while the middle one is acos
            ' of a uniform value in [-1, 1). That makes its cosine uniform, which spreads
            ' orientations evenly over the sphere instead of crowding the poles.
            phi1_tout(i) = Rnd() * 2 * Math.PI
            phi0_tout(i) = Math.Acos(Rnd() * 2 - 1)
            phi2_tout(i) = Rnd() * 2 * Math.PI
        Next

    End Sub

    Private Sub initools_texture()
        TOO_generate_nbadded = 1
        ' Counts are written to the spin boxes before the grids are shaped, and ColumnCount and
        ' RowCount must be set before Columns(i) or Rows(0) are indexed.
        NuD_Generate_Compo.Value = TOO_generate_nbadded
        DGV_Generate_Compo.RowCount = 5
        DGV_Generate_Compo.ColumnCount = TOO_generate_nbadded
        For i = 0 To TOO_generate_nbadded - 1
            DGV_Generate_Compo.Columns(i).Width = 40
        Next

        TOO_generate_nbfibre = 1
        NuD_Generate_Fibre.Value = TOO_generate_nbfibre
        DGV_Generate_Fibre.RowCount = TOO_generate_nbfibre
        DGV_Generate_Fibre.ColumnCount = 12
        For i = 0 To 11
            DGV_Generate_Fibre.Columns(i).Width = 40
        Next
        Dim ba = DGV_Generate_Fibre.ColumnCount
        ' The default row follows the headers set below: centre 1,1,1 marked "p", second vector
        ' 0,0,1 marked "d", a 0–360 angle range, spread 5 and 1000 under "Nb Or.".
        DGV_Generate_Fibre.Rows(0).Cells(0).Value = 1
        DGV_Generate_Fibre.Rows(0).Cells(1).Value = 1
        DGV_Generate_Fibre.Rows(0).Cells(2).Value = 1
        DGV_Generate_Fibre.Rows(0).Cells(3).Value = "p"
        DGV_Generate_Fibre.Rows(0).Cells(4).Value = 0
        DGV_Generate_Fibre.Rows(0).Cells(5).Value = 0
        DGV_Generate_Fibre.Rows(0).Cells(6).Value = 1
        DGV_Generate_Fibre.Rows(0).Cells(7).Value = "d"
        DGV_Generate_Fibre.Rows(0).Cells(8).Value = 0
        DGV_Generate_Fibre.Rows(0).Cells(9).Value = 360
        DGV_Generate_Fibre.Rows(0).Cells(10).Value = 5
        DGV_Generate_Fibre.Rows(0).Cells(11).Value = 1000
        ' These two widths override the 40 set by the loop so the larger default numbers fit.
        DGV_Generate_Fibre.Columns(10).Width = 60
        DGV_Generate_Fibre.Columns(11).Width = 70

        DGV_Generate_Fibre.Columns(0).HeaderText = "XC"
        DGV_Generate_Fibre.Columns(1).HeaderText = "YC"
        DGV_Generate_Fibre.Columns(2).HeaderText = "ZC"
        DGV_Generate_Fibre.Columns(3).HeaderText = "p/d"

        DGV_Generate_Fibre.Columns(4).HeaderText = "XS"
        DGV_Generate_Fibre.Columns(5).HeaderText = "YS"
        DGV_Generate_Fibre.Columns(6).HeaderText = "ZS"
        DGV_Generate_Fibre.Columns(7).HeaderText = "p/d"


        DGV_Generate_Fibre.Columns(8).HeaderText = "start angle"
        DGV_Generate_Fibre.Columns(9).HeaderText = "end angle"
        DGV_Generate_Fibre.Columns(10).HeaderText = "spread"
        DGV_Generate_Fibre.Columns(11).HeaderText = "Nb Or."

    End Sub

#End Region


End Class
