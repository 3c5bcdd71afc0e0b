' Builds a gradient overlay for the map shown in PictureBox1: a 2D field is differentiated along X
' and Y, and one arrow per qualifying map point is drawn onto a new bitmap layer. Options are read
' straight from form controls, and some are written back (default arrow length, automatic limits)
' so the controls show what was used. Data flows from the 2D field through X_GRAD and Y_GRAD into
' flat arrays, then into parallel point, vector and colour lists that QUIVERaxis_graphics_GRADIENT
' renders. The finished layer is put into listlayer in place of the previous layer_Gradient and
' registered in the layer list view.
Imports System
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Imports TensileTest

Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord.Statistics.Analysis
Imports Accord.Statistics.Models.Markov.Topology
Imports Accord.Video
Imports Accord.Video.FFMPEG

Imports NationalInstruments
Imports NationalInstruments.DAQmx
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.ComponentModel.ByteConverter
Imports Accord
Imports Accord.Math.Geometry
Imports Accord.Math
Imports Accord.Controls

Imports Accord.MachineLearning
Imports System.Windows.Threading

Imports System.Windows.Interop
Imports System.Windows
Imports Accord.Imaging
Imports Accord.Video.DirectShow
Imports System.Management

Imports Flee
Imports Flee.PublicTypes

Imports HDF.PInvoke
Imports HDF5DotNet

Imports System.Speech.Synthesis
Imports System.Windows.Media.Effects
Imports System.Data.Common
Imports System.Windows.Forms.DataVisualization
Imports System.Security.Permissions

Imports PureHDF
Imports PureHDF.Filters


Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' data must be sized like the map (NbpixX by NbpixY), because it is indexed through the same
    ''' flat order as the map points; Xini and Yini go unchanged to QUIVERaxis_graphics_GRADIENT.
    ''' lo_EBSD, currentmap and PictureBox1.BackgroundImage are dereferenced, so they must be set
    ''' before the call.
    ''' </summary>
    Private Sub calculate_gradient(ByVal data(,) As Single, Optional ByVal legraph As System.Drawing.Graphics = Nothing, Optional ByVal Xini As Single = 0, Optional ByVal Yini As Single = 0)

        ' Progress counters are cleared here and again after the two derivative calls, just before
        ' fin_PGB.
        N_Step_G = 0
        I_Step_G = 0

        Dim CB_operators_absolute_checked As Boolean = CB_operators_absolute.Checked
        Dim CB_operators_logscale_checked As Boolean = CB_operators_logscale.Checked
        Dim NUD_operators_smooth_level_value As Integer = NUD_operators_smooth_level.Value

        Dim MaxVal, MinVal As Single

        Dim Operat As String

        ' If none of the three radio buttons is checked, Operat stays Nothing and is passed that
        ' way to X_GRAD and Y_GRAD.
        If RB_operators_forward.Checked = True Then Operat = "forward"
        If RB_operators_backward.Checked = True Then Operat = "backward"
        If RB_operators_centered.Checked = True Then Operat = "centered"

        ' Each derivative uses the map step along its own axis. Both results are flattened so that
        ' one index, Iptt, addresses the same point in GradX, GradY and GradMap.
        Dim GradX() As Single = Table_2D_to_1D_single(X_GRAD(data, Operat, lo_EBSD.stepX, Oper_frame_deriv))
        Dim GradY() As Single = Table_2D_to_1D_single(Y_GRAD(data, Operat, lo_EBSD.stepY, Oper_frame_deriv))

        ' GradMax is the largest absolute component over both axes. For example, GradX in [-3, 2]
        ' and GradY in [-1, 5] give 3 and 5, so GradMax is 5.
        Dim GradXmax As Single = Math.Max(Math.Abs(Maxifromarray1D(GradX)), Math.Abs(Minifromarray1D(GradX)))
        Dim GradYmax As Single = Math.Max(Math.Abs(Maxifromarray1D(GradY)), Math.Abs(Minifromarray1D(GradY)))

        Dim GradMax As Single = Math.Max(GradXmax, GradYmax)
        If GradMax = 0 Then GradMax = 1

        N_Step_G = 0
        I_Step_G = 0
        fin_PGB()

        Dim couleurfond(0 To lo_EBSD.NbpixX - 1, 0 To lo_EBSD.NbpixY - 1) As Color

        Dim les_points As New List(Of PointF)
        Dim les_vecteurs As New List(Of PointF)
        Dim les_couleurs As New List(Of Color)

        ' The overlay bitmap is layer_scale times the background image, so larger images get a
        ' smaller factor: width 2500 gives 3, width 5000 gives 1.
        layer_scale = 4
        If PictureBox1.BackgroundImage.Width > 2000 Then layer_scale = 3
        If PictureBox1.BackgroundImage.Width > 3000 Then layer_scale = 2
        If PictureBox1.BackgroundImage.Width > 4000 Then layer_scale = 1


        MaxVal = Maxifromarray1D(GradX)
        MinVal = Minifromarray1D(GradX)

        Dim unit As Single
        ' unit is the size of one map pixel in layer coordinates, measured along the image's
        ' longer side. Example: width 1000, NbpixX 200 and layer_scale 4 give 5 * 4 = 20.
        If PictureBox1.BackgroundImage.Width > PictureBox1.BackgroundImage.Height Then
            unit = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX
        Else
            unit = PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY
        End If
        unit *= layer_scale

        Dim leP As PointF
        Dim kphase As Integer = -1
        Dim Iptt As Integer = -1

        Dim longueur_vecteur As Single = unit * 3
        ' The default arrow is three map pixels long (60 for a unit of 20). In default mode the
        ' rounded length is written back to the spinner, so switching to custom mode starts from
        ' it.
        If RB_Gradient_custom_lenght.Checked = True Then longueur_vecteur = NUD_Gradient_lenght.Value Else NUD_Gradient_lenght.Value = CInt(longueur_vecteur)

        ' Each phase's symmetry table is copied once into 49-row arrays, one array per column 0 to
        ' 8. A table with more than 49 rows would run past the first index.
        Dim Uno(0 To 48, 0 To lo_EBSD.Nbphase - 1) As Double
        Dim Duo(0 To 48, 0 To lo_EBSD.Nbphase - 1) As Double
        Dim Tre(0 To 48, 0 To lo_EBSD.Nbphase - 1) As Double
        Dim Hkl(0 To 48, 0 To lo_EBSD.Nbphase - 1) As Double
        Dim uvw(0 To 48, 0 To lo_EBSD.Nbphase - 1) As Double
        Dim vuw(0 To 48, 0 To lo_EBSD.Nbphase - 1) As Double
        Dim wuv(0 To 48, 0 To lo_EBSD.Nbphase - 1) As Double
        Dim UVu(0 To 48, 0 To lo_EBSD.Nbphase - 1) As Double
        Dim UuV(0 To 48, 0 To lo_EBSD.Nbphase - 1) As Double

        For i = 0 To lo_EBSD.Nbphase - 1
            For j = 0 To lo_EBSD.LesMatSyms(i).Rows.Count - 1
                Uno(j, i) = CDbl(lo_EBSD.LesMatSyms(i).Rows(j).Item(0))
                Duo(j, i) = CDbl(lo_EBSD.LesMatSyms(i).Rows(j).Item(1))
                Tre(j, i) = CDbl(lo_EBSD.LesMatSyms(i).Rows(j).Item(2))
                Hkl(j, i) = CDbl(lo_EBSD.LesMatSyms(i).Rows(j).Item(3))
                uvw(j, i) = CDbl(lo_EBSD.LesMatSyms(i).Rows(j).Item(4))
                vuw(j, i) = CDbl(lo_EBSD.LesMatSyms(i).Rows(j).Item(5))
                wuv(j, i) = CDbl(lo_EBSD.LesMatSyms(i).Rows(j).Item(6))
                UVu(j, i) = CDbl(lo_EBSD.LesMatSyms(i).Rows(j).Item(7))
                UuV(j, i) = CDbl(lo_EBSD.LesMatSyms(i).Rows(j).Item(8))
            Next
        Next

        ' These per-point buffers hold 49 entries, matching the 49 symmetry rows of each phase
        ' column above.
        Dim Uno0(0 To 48), Duo0(0 To 48), Tre0(0 To 48), Hkl0(0 To 48) As Double
        Dim uvw0(0 To 48), vuw0(0 To 48), wuv0(0 To 48), UVu0(0 To 48), UuV0(0 To 48) As Double

        ' The reference direction for inverse pole figure colouring is read once here and used
        ' only in the "I. P. F." colour mode.
        Dim Iu, Iv, Iw As Single
        Iu = CSng(NUD_IPF_1.Value)
        Iv = CSng(NUD_IPF_2.Value)
        Iw = CSng(NUD_IPF_3.Value)

        Iptt = -1
        Dim GradMap(0 To lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1) As Single
        ' Iptt counts with xx innermost, so point (xx, yy) is index yy * NbpixX + xx; the drawing
        ' loop below uses the same order. The magnitude range of GradMap sets the colorbar limits.
        For yy = 0 To lo_EBSD.NbpixY - 1
            For xx = 0 To lo_EBSD.NbpixX - 1
                Iptt += 1

                GradMap(Iptt) = CSng(Math.Sqrt(GradX(Iptt) ^ 2 + GradY(Iptt) ^ 2))
            Next
        Next


        Dim GradMapMax As Single = Maxifromarray1D(GradMap)
        Dim GradMapMin As Single = Minifromarray1D(GradMap)

        ' The colorbar structure is built twice with identical arguments, once for its colours and
        ' once for its interval bounds, so both arrays given to Map_colorbar match.
        Dim couleur_bar() As Color = Get_Colorbars_Structure(300, 100, colorbar_operators.name, colorbar_operators.Reverse, colorbar_operators.custom_color1, colorbar_operators.custom_color2, colorbar_operators.mono_color, colorbar_operators.progression_type).couleurs
        Dim interval_bar() As Single = Get_Colorbars_Structure(300, 100, colorbar_operators.name, colorbar_operators.Reverse, colorbar_operators.custom_color1, colorbar_operators.custom_color2, colorbar_operators.mono_color, colorbar_operators.progression_type).intervals


        Iptt = -1

        Dim theCgrad(0 To lo_EBSD.NbpixX - 1, 0 To lo_EBSD.NbpixY - 1) As Color

        ' Custom limits come from the text boxes, and CSng throws on text that is not a number.
        ' Otherwise the upper limit is the largest absolute X gradient and the lower limit is 0,
        ' so every point passes the value test; these values are shown in the text boxes.
        If CB_operators_custom_scale.Checked = True Then

            MinVal = CSng(TB_operators_minval.Text)
            MaxVal = CSng(TB_operators_maxval.Text)

        Else
            MinVal = Minifromarray1D(GradX)
            MaxVal = Maxifromarray1D(GradX)

            MaxVal = Math.Max(Math.Abs(MinVal), Math.Abs(MaxVal))
            MinVal = 0

            TB_operators_minval.Text = MinVal.ToString
            TB_operators_maxval.Text = MaxVal.ToString
        End If

        For yy = 0 To lo_EBSD.NbpixY - 1 'boucle le long des Y
            For xx = 0 To lo_EBSD.NbpixX - 1 ' boucle le long des X
                Iptt += 1
                ' Phase 0 points never get an arrow. The lower and upper limits are both tested on
                ' the absolute X gradient.
                If lo_EBSD.Phase(xx, yy) > 0 AndAlso (Math.Abs(GradX(Iptt)) <= MaxVal And Math.Abs(GradX(Iptt)) >= MinVal) Then

                    kphase += 1 '=icompteur

                    ' A selection that matches no case leaves the entry at the default Color
                    ' value, Color.Empty, which is still stored as the arrow colour.
                    Select Case Combo_Gradient_color.SelectedItem
                        Case "Green"
                            couleurfond(xx, yy) = Color.GreenYellow
                        Case "Blue"
                            couleurfond(xx, yy) = Color.DodgerBlue
                        Case "Red"
                            couleurfond(xx, yy) = Color.OrangeRed
                        Case "Custom Color..."
                            couleurfond(xx, yy) = Gradient_couleur_fleche
                        Case "I. P. F."
                            Dim y() As Single
                            Dim valx, valy, valz As Single
                            Dim icd As Integer
                            Dim norm As Single

                            ' EULER1D's nine values are used as a 3x3 matrix in row order and
                            ' applied to the reference direction, and the result is normalised. A
                            ' zero reference (all three spinners at 0) gives the zero vector
                            ' instead of a division by zero.
                            y = EULER1D(lo_EBSD.Phi1(xx, yy), lo_EBSD.Phi0(xx, yy), lo_EBSD.Phi2(xx, yy))

                            valx = y(0) * Iu + y(1) * Iv + y(2) * Iw
                            valy = y(3) * Iu + y(4) * Iv + y(5) * Iw
                            valz = y(6) * Iu + y(7) * Iv + y(8) * Iw

                            norm = CSng(Math.Sqrt(valx * valx + valy * valy + valz * valz))
                            If norm = 0 Then
                                valx = 0
                                valy = 0
                                valz = 0
                            Else
                                valx /= norm
                                valy /= norm
                                valz /= norm
                            End If

                            ' Phase numbers start at 1, so the table index is Phase - 1. Only the
                            ' first Rows.Count entries of the per-point buffers are refilled, and
                            ' that count is passed to projection_IPF_couleur_NEW along with them.
                            If lo_EBSD.Phase(xx, yy) > 0 Then
                                For icd = 0 To lo_EBSD.LesMatSyms(lo_EBSD.Phase(xx, yy) - 1).Rows.Count - 1
                                    Uno0(icd) = Uno(icd, lo_EBSD.Phase(xx, yy) - 1)
                                    Duo0(icd) = Duo(icd, lo_EBSD.Phase(xx, yy) - 1)
                                    Tre0(icd) = Tre(icd, lo_EBSD.Phase(xx, yy) - 1)
                                    Hkl0(icd) = Hkl(icd, lo_EBSD.Phase(xx, yy) - 1)
                                    uvw0(icd) = uvw(icd, lo_EBSD.Phase(xx, yy) - 1)
                                    vuw0(icd) = vuw(icd, lo_EBSD.Phase(xx, yy) - 1)
                                    wuv0(icd) = wuv(icd, lo_EBSD.Phase(xx, yy) - 1)
                                    UVu0(icd) = UVu(icd, lo_EBSD.Phase(xx, yy) - 1)
                                    UuV0(icd) = UuV(icd, lo_EBSD.Phase(xx, yy) - 1)
                                Next
                                Dim resu As IPF_couleur_rhotheta = projection_IPF_couleur_NEW(valx, valy, valz, lo_EBSD.les_phases(lo_EBSD.Phase(xx, yy) - 1), Uno0, Duo0, Tre0, Hkl0, uvw0, vuw0, wuv0, UVu0, UuV0, lo_EBSD.LesMatSyms(lo_EBSD.Phase(xx, yy) - 1).Rows.Count)

                                If lo_EBSD.Phase(xx, yy) > 0 Then
                                    couleurfond(xx, yy) = resu.lacouleur
                                End If
                            End If

                        Case "Use Colorbar"
                            Dim valcur As Single

                            ' Colorbar mode maps the gradient magnitude over the range of all map
                            ' points, including points that the MinVal/MaxVal test excludes from
                            ' drawing.
                            valcur = CSng(Math.Sqrt(GradX(Iptt) ^ 2 + GradY(Iptt) ^ 2))
                            couleurfond(xx, yy) = Map_colorbar(GradMapMin, GradMapMax, valcur, couleur_bar, interval_bar, colorbar_operators.progression_type)

                    End Select

                    ' The arrow starts at the centre of its map cell. With a unit of 20, xx = 3
                    ' gives X = 3.5 * 20 = 70.
                    leP.X = CSng((xx + 0.5) * unit)
                    leP.Y = CSng((yy + 0.5) * unit)
                    les_points.Add(leP)

                    ' Components are scaled by the largest component over both axes, so the
                    ' largest one is drawn at longueur_vecteur. A map whose gradients are all zero
                    ' uses a scale of 1 and gives zero-length arrows.
                    leP.X = CSng(GradX(Iptt) * longueur_vecteur / GradMax)
                    ' Example: GradX 0.5, GradMax 2 and an arrow length of 60 give an X component
                    ' of 0.5 * 60 / 2 = 15.
                    leP.Y = CSng(GradY(Iptt) * longueur_vecteur / GradMax)
                    les_vecteurs.Add(leP)
                    ' The three lists are filled together, so one index gives a point's start,
                    ' vector and colour for the quiver drawing.
                    les_couleurs.Add(couleurfond(xx, yy))

                End If
            Next
        Next

        ' The previous gradient layer is removed from listlayer before the new one is built. The
        ' new bitmap matches the overlay scale and is 32-bit ARGB, so areas without arrows stay
        ' transparent.
        listlayer.Remove(layer_Gradient)
        layer_Gradient = New LAYER
        layer_Gradient.nommap = "Gradient of " & currentmap.nommap
        layer_Gradient.limage = New Bitmap(PictureBox1.BackgroundImage.Width * layer_scale, PictureBox1.BackgroundImage.Height * layer_scale, PixelFormat.Format32bppArgb)
        layer_Gradient.legraphic = Graphics.FromImage(layer_Gradient.limage)
        ' "cartesien" goes with vectors given as the X and Y components computed above.
        ' layer_scale is passed so the drawing matches the enlarged bitmap.
        QUIVERaxis_graphics_GRADIENT(les_points, "cartesien", les_vecteurs, les_couleurs, layer_Gradient.legraphic, Xini, Yini, layer_scale)

        listlayer.Remove(layer_Gradient)
        ' The new layer is appended at the end of listlayer and added to the layer list view under
        ' its map-derived name.
        listlayer.Add(layer_Gradient)
        CreateMyListView_layer(layer_Gradient.nommap, True)

    End Sub

End Class
