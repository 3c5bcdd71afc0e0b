' Builds a 3D view of a three-angle grid of values from fgt and positions the camera and light
' that look at it. init_boule_ODF reads the grid sizes, then uses the drawing mode chosen in
' CB_drawmode to add coloured triangles to lodf, and finally attaches a zero-angle rotation about
' Z to lodf. init_camera_light creates the camera and the lights and then calls
' change_Position_ODF, which places both on a sphere around the origin from the three track bars.
' The track-bar scroll handlers call change_Position_ODF again, so the view follows the sliders
' without rebuilding any triangles.
Option Strict Off
Option Explicit On


Imports System
Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord.Video.FFMPEG
Imports System.Drawing.Imaging
Imports System.Text
Imports LiveCharts
Imports LiveCharts.Wpf
Imports LiveCharts.Defaults
Imports Accord.Math
Imports System.Windows.Media
Imports System.Windows.Controls
Imports System.Windows.Media.Imaging
Imports System.Windows.Media.Media3D
Imports TORVATRO.My.Resources
Imports System.Drawing.Drawing2D
Imports System.Numerics

Partial Public Class laboite
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds triangles for the current grid to lodf and never removes earlier children, so calling
    ''' it twice stacks two meshes. Every vertex lies on a regular lattice whose spacing comes from
    ''' X_tole, and every colour comes from jetcolorbar between ODF_XNIV(1) and
    ''' ODF_XNIV(PRM_nblevel).
    ''' </summary>
    Public Sub init_boule_ODF()
        Dim PX, PY, PZ As Single
        Dim P0 As Windows.Media.Media3D.Point3D
        Dim P1 As Windows.Media.Media3D.Point3D
        Dim P2 As Windows.Media.Media3D.Point3D
        Dim P3 As Windows.Media.Media3D.Point3D
        Dim P4 As Windows.Media.Media3D.Point3D
        Dim P5 As Windows.Media.Media3D.Point3D
        Dim P6 As Windows.Media.Media3D.Point3D
        Dim P7 As Windows.Media.Media3D.Point3D
        Dim X0, Y0, Z0 As Single
        Dim n1, n2, n3, n4 As Integer
        Dim i, j, k As Single
        Dim opacite As Integer
        Dim scal_max_ODF As Single
        Dim gamma As Single

        ' The numeric control is a percentage, so a setting of 20 gives 0.2, the fraction of maxfp
        ' below which Full 3D cells are skipped.
        scal_max_ODF = System.Convert.ToSingle(NUD_Scale_ODF.Value) / 100
        Dim gg As String = CB_drawmode.SelectedItem
        ' Every step is a divisor in the cell counts and slice indices below, so nothing is drawn
        ' unless all three are non-zero.
        If pas_fi1 <> 0 And pas_fi <> 0 And pas_fi2 <> 0 Then

            ' Cell counts include both end angles. For example, lemaxphi1 = 90 and pas_fi1 = 5
            ' give 19 cells, and with X_tole = 19 each cell is 1 unit wide.
            n1 = CInt(lemaxphi1 / pas_fi1) + 1
            n2 = CInt(lemaxphi0 / pas_fi) + 1
            n3 = CInt(lemaxphi2 / pas_fi2)
            ' All three cell sizes use the first-axis count, so cells are cubes, and the width
            ' X_tole spans the first axis only.
            PX = X_tole / n1
            PY = X_tole / n1
            PZ = X_tole / n1
            opacite = 255


            Dim iac As Integer
            Dim lemax As Single
            ' The value is matched against the exact combo-box strings. Any other text adds no
            ' triangles, but the rotation below is still attached.
            Select Case gg
                Case Is = "Full 3D"
                    RB_PO_phi0.Visible = True
                    RB_PO_phi1.Text = "j1"
                    RB_PO_phi0.Text = "f"
                    RB_PO_phi2.Text = "j2"
                    ' iac counts every visited cell, drawn or not, so the triangle pattern chosen
                    ' from iac Mod 8 depends on the cell's position in the loop order.
                    iac = 0
                    lemax = maxfp * scal_max_ODF
                    ' The loop variables are the Single i, j and k declared above, because Visual
                    ' Basic ignores case. Each index runs from 1 to the step count plus one,
                    ' covering both end angles.
                    For I = 1 To ((lemaxphi1 / pas_fi1) + 1)
                        For J = 1 To ((lemaxphi0 / pas_fi) + 1)
                            For K = 1 To ((lemaxphi2 / pas_fi2) + 1)
                                iac = iac + 1
                                n1 = iac Mod 8
                                ' The first axis is centred on X_tole/2, and the third index
                                ' drives Y while the second drives Z.
                                X0 = ((I - 1) * PX) - (X_tole / 2)
                                Y0 = (K - 1) * PZ
                                Z0 = (J - 1) * PY
                                gamma = fgt(I, J, K)
                                ' Only cells whose value is above the scaled threshold are drawn,
                                ' and nothing is drawn at all when maxfp is 0.001 or less. Because
                                ' the scale factor is at most a fraction of maxfp, the weakest
                                ' cells vanish first as the slider rises.
                                If gamma > lemax And maxfp > 0.001 Then
                                    n2 = jetcolorbar(ODF_XNIV(1), ODF_XNIV(PRM_nblevel), gamma).R
                                    n3 = jetcolorbar(ODF_XNIV(1), ODF_XNIV(PRM_nblevel), gamma).G
                                    n4 = jetcolorbar(ODF_XNIV(1), ODF_XNIV(PRM_nblevel), gamma).B
                                    ' Opacity grows with the square of the relative value. For
                                    ' example, gamma = maxfp/2 gives 255 × 0.25 ≈ 64. The Byte
                                    ' conversion below requires gamma to be no larger than maxfp.
                                    opacite = 255 * (gamma / maxfp) ^ 2
                                    lacouleur = System.Windows.Media.Color.FromArgb(CType(opacite, System.Byte), CType(n2, System.Byte), CType(n3, System.Byte), CType(n4, System.Byte))
                                    ' P0 to P3 are the bottom face (y = Y0) and P4 to P7 are the
                                    ' top face. P0 is the base corner, P1 adds +Z, P2 adds +X+Z,
                                    ' P3 adds +X, and each of P4 to P7 adds +Y to the matching
                                    ' bottom corner.
                                    P0 = New Windows.Media.Media3D.Point3D(X0, Y0, Z0)
                                    P1 = New Windows.Media.Media3D.Point3D(X0, Y0, PZ + Z0)
                                    P2 = New Windows.Media.Media3D.Point3D(PX + X0, Y0, PZ + Z0)
                                    P3 = New Windows.Media.Media3D.Point3D(PX + X0, Y0, Z0)
                                    P4 = New Windows.Media.Media3D.Point3D(X0, PY + Y0, Z0)
                                    P5 = New Windows.Media.Media3D.Point3D(X0, PY + Y0, PZ + Z0)
                                    P6 = New Windows.Media.Media3D.Point3D(PX + X0, PY + Y0, PZ + Z0)
                                    P7 = New Windows.Media.Media3D.Point3D(PX + X0, PY + Y0, Z0)
                                    ' One of eight diagonal triangles through the cube is chosen
                                    ' from the cell counter, so neighbouring cells show
                                    ' differently oriented slices of their cube.
                                    Select Case n1
                                        Case 0
                                            ' appel fonction ajout trianglemodel
                                            lodf.Children.Add(Dview.CreateTriangleModel(P1, P3, P4, lacouleur))
                                        Case 1
                                            lodf.Children.Add(Dview.CreateTriangleModel(P0, P5, P2, lacouleur))
                                        Case 2
                                            lodf.Children.Add(Dview.CreateTriangleModel(P1, P3, P6, lacouleur))
                                        Case 3
                                            lodf.Children.Add(Dview.CreateTriangleModel(P0, P2, P7, lacouleur))
                                        Case 4
                                            lodf.Children.Add(Dview.CreateTriangleModel(P6, P4, P1, lacouleur))
                                        Case 5
                                            lodf.Children.Add(Dview.CreateTriangleModel(P7, P5, P2, lacouleur))
                                        Case 6
                                            lodf.Children.Add(Dview.CreateTriangleModel(P4, P6, P3, lacouleur))
                                        Case 7
                                            lodf.Children.Add(Dview.CreateTriangleModel(P7, P5, P0, lacouleur))
                                    End Select
                                    ' This triangle is added after the Select for every drawn
                                    ' cell, so each cell contributes two triangles. When the
                                    ' remainder is 0, the same triangle appears twice.
                                    lodf.Children.Add(Dview.CreateTriangleModel(P1, P3, P4, lacouleur))
                                End If
                            Next
                        Next
                    Next
                ' Draws up to three flat, fully opaque planes through the grid, each at a fixed
                ' angle read from its numeric control.
                Case Is = "Sections Only"


                    RB_PO_phi1.Visible = True
                    RB_PO_phi0.Visible = True
                    RB_PO_phi2.Visible = True

                    RB_PO_phi1.Text = "j1"
                    RB_PO_phi0.Text = "f"
                    RB_PO_phi2.Text = "j2"
                    Dim D_fi01, D_fi02, D_fi03 As Single


                    D_fi01 = (System.Convert.ToSingle(NUD_odfmaxphi1.Value))
                    D_fi02 = (System.Convert.ToSingle(NUD_odfmaxphi0.Value))
                    D_fi03 = (System.Convert.ToSingle(NUD_odfmaxphi2.Value))

                    ' flaganim selects the plane: 0 draws all three, 3 only the plane at a fixed
                    ' third angle, 1 only the plane at a fixed first angle, and 2 only the plane
                    ' at a fixed second angle.
                    If flaganim = 0 Or flaganim = 3 Then
                        For I = 1 To ((lemaxphi1 / pas_fi1) + 1)
                            For J = 1 To ((lemaxphi0 / pas_fi) + 1)
                                X0 = ((I - 1) * PX) - (X_tole / 2)
                                ' The plane height uses the unrounded ratio, while the sampled
                                ' index uses Int(...) + 1. For example, D_fi03 = 45 with pas_fi2 =
                                ' 5 gives Y0 = 9·PY and index 10.
                                Y0 = (D_fi03 / pas_fi2) * PY
                                Z0 = (J - 1) * PZ
                                gamma = fgt(I, J, Int(D_fi03 / pas_fi2) + 1)

                                n2 = jetcolorbar(ODF_XNIV(1), ODF_XNIV(PRM_nblevel), gamma).R
                                n3 = jetcolorbar(ODF_XNIV(1), ODF_XNIV(PRM_nblevel), gamma).G
                                n4 = jetcolorbar(ODF_XNIV(1), ODF_XNIV(PRM_nblevel), gamma).B
                                opacite = 255
                                lacouleur = System.Windows.Media.Color.FromArgb(CType(opacite, System.Byte), CType(n2, System.Byte), CType(n3, System.Byte), CType(n4, System.Byte))
                                P0 = New Windows.Media.Media3D.Point3D(X0, Y0, Z0)
                                P1 = New Windows.Media.Media3D.Point3D(X0, Y0, PZ + Z0)
                                P2 = New Windows.Media.Media3D.Point3D(PX + X0, Y0, PZ + Z0)
                                P3 = New Windows.Media.Media3D.Point3D(PX + X0, Y0, Z0)
                                ' Each lattice square is split along its P0–P2 diagonal into two
                                ' triangles that share the same colour.
                                lodf.Children.Add(Dview.CreateTriangleModel(P0, P3, P2, lacouleur))
                                lodf.Children.Add(Dview.CreateTriangleModel(P0, P2, P1, lacouleur))
                            Next
                        Next
                    End If

                    If flaganim = 0 Or flaganim = 1 Then
                        For J = 1 To ((lemaxphi0 / pas_fi) + 1)
                            For K = 1 To ((lemaxphi2 / pas_fi2) + 1)
                                ' The fixed first angle sets a constant X, so this plane is
                                ' vertical and spans Y (third index) and Z (second index).
                                X0 = ((D_fi01 / pas_fi1) * PX) - (X_tole / 2)
                                Y0 = (K - 1) * PY
                                Z0 = (J - 1) * PZ
                                gamma = fgt(Int(D_fi01 / pas_fi1) + 1, J, K)
                                n2 = jetcolorbar(ODF_XNIV(1), ODF_XNIV(PRM_nblevel), gamma).R
                                n3 = jetcolorbar(ODF_XNIV(1), ODF_XNIV(PRM_nblevel), gamma).G
                                n4 = jetcolorbar(ODF_XNIV(1), ODF_XNIV(PRM_nblevel), gamma).B
                                opacite = 255
                                lacouleur = System.Windows.Media.Color.FromArgb(CType(opacite, System.Byte), CType(n2, System.Byte), CType(n3, System.Byte), CType(n4, System.Byte))
                                P0 = New Windows.Media.Media3D.Point3D(X0, Y0, Z0)
                                P1 = New Windows.Media.Media3D.Point3D(X0, Y0, PZ + Z0)
                                ' The quad here varies in Y and Z, unlike the first plane, whose
                                ' quad lies in X and Z.
                                P2 = New Windows.Media.Media3D.Point3D(X0, PY + Y0, PZ + Z0)
                                P3 = New Windows.Media.Media3D.Point3D(X0, PY + Y0, Z0)
                                lodf.Children.Add(Dview.CreateTriangleModel(P0, P3, P2, lacouleur))
                                lodf.Children.Add(Dview.CreateTriangleModel(P0, P2, P1, lacouleur))
                            Next
                        Next
                    End If

                    If flaganim = 0 Or flaganim = 2 Then
                        For I = 1 To ((lemaxphi1 / pas_fi1) + 1)
                            For K = 1 To ((lemaxphi2 / pas_fi2) + 1)

                                X0 = ((I - 1) * PX) - (X_tole / 2)
                                Y0 = (K - 1) * PY
                                ' The fixed second angle sets a constant Z, so the quad spans X
                                ' and Y.
                                Z0 = (D_fi02 / pas_fi) * PZ
                                gamma = fgt(I, Int(D_fi02 / pas_fi) + 1, K)

                                n2 = jetcolorbar(ODF_XNIV(1), ODF_XNIV(PRM_nblevel), gamma).R
                                n3 = jetcolorbar(ODF_XNIV(1), ODF_XNIV(PRM_nblevel), gamma).G
                                n4 = jetcolorbar(ODF_XNIV(1), ODF_XNIV(PRM_nblevel), gamma).B
                                opacite = 255
                                lacouleur = System.Windows.Media.Color.FromArgb(CType(opacite, System.Byte), CType(n2, System.Byte), CType(n3, System.Byte), CType(n4, System.Byte))
                                P0 = New Windows.Media.Media3D.Point3D(X0, Y0, Z0)
                                P1 = New Windows.Media.Media3D.Point3D(PX + X0, Y0, Z0)
                                P2 = New Windows.Media.Media3D.Point3D(PX + X0, PY + Y0, Z0)
                                P3 = New Windows.Media.Media3D.Point3D(X0, PY + Y0, Z0)
                                lodf.Children.Add(Dview.CreateTriangleModel(P0, P3, P2, lacouleur))
                                lodf.Children.Add(Dview.CreateTriangleModel(P0, P2, P1, lacouleur))
                            Next
                        Next
                    End If

                ' Draws a height surface over one section. Each lattice corner is raised by its
                ' value scaled so that maxfp maps to elevation.
                Case Is = "Pseudo 3D"

                    If True Then

                        lemax = maxfp

                        Dim d1 As Single
                        Dim d2 As Single
                        Dim d3 As Single
                        Dim d4 As Single
                        Dim d5 As Single

                        ' typecoupe picks which angle is held fixed: 1 fixes the first angle from
                        ' NUD_P3D_phi1, 2 fixes the second from NUD_P3D_phi0, and 3 fixes the
                        ' third from NUD_P3D_phi2.
                        Select Case typecoupe
                            Case Is = 1

                                ' At this point n2 still holds the second-axis count plus one from
                                ' the start of the method, so this section's cells are sized to
                                ' span X_tole across that axis.
                                PY = X_tole / n2
                                RB_P3D_phi1.Text = "f" ' TEST
                                RB_P3D_phi2.Text = "j2"
                                RB_P3D_phi.Font = New Font("Microsoft Sans Serif", 10)
                                RB_P3D_phi.Text = "f(g)"

                                ' These loops stop one short of the full count because each cell
                                ' also reads index J+1 and K+1. For example, with 18 steps, J runs
                                ' from 1 to 18 and reads up to 19, the last grid index.
                                For J = 1 To (lemaxphi0 / pas_fi)
                                    For K = 1 To (lemaxphi2 / pas_fi2)

                                        X0 = ((J - 1) * PY) - (X_tole / 2)
                                        Y0 = (K - 1) * PY
                                        ' d1 is the unscaled corner value, used only for colour.
                                        ' d2 to d5 are the heights of the corners at (J,K),
                                        ' (J,K+1), (J+1,K+1) and (J+1,K).
                                        d1 = fgt(Int(NUD_P3D_phi1.Value / pas_fi1) + 1, J, K)
                                        ' Heights go into the Point3D Y coordinate, so the surface
                                        ' rises vertically. For example, a value equal to maxfp
                                        ' with elevation = 10 lifts the corner to y = 10.
                                        d2 = fgt(Int(NUD_P3D_phi1.Value / pas_fi1) + 1, J, K) * elevation / lemax
                                        d3 = fgt(Int(NUD_P3D_phi1.Value / pas_fi1) + 1, J, K + 1) * elevation / lemax
                                        d4 = fgt(Int(NUD_P3D_phi1.Value / pas_fi1) + 1, J + 1, K + 1) * elevation / lemax
                                        d5 = fgt(Int(NUD_P3D_phi1.Value / pas_fi1) + 1, J + 1, K) * elevation / lemax
                                        n2 = jetcolorbar(ODF_XNIV(1), ODF_XNIV(PRM_nblevel), d1).R
                                        n3 = jetcolorbar(ODF_XNIV(1), ODF_XNIV(PRM_nblevel), d1).G
                                        n4 = jetcolorbar(ODF_XNIV(1), ODF_XNIV(PRM_nblevel), d1).B
                                        opacite = 255
                                        lacouleur = System.Windows.Media.Color.FromArgb(CType(opacite, System.Byte), CType(n2, System.Byte), CType(n3, System.Byte), CType(n4, System.Byte))
                                        ' The horizontal plane here is X by Z, with the second
                                        ' index along X and the third along Z. The whole quad
                                        ' takes the colour of its first corner.
                                        P0 = New Windows.Media.Media3D.Point3D(X0, d2, Y0)
                                        P1 = New Windows.Media.Media3D.Point3D(X0, d3, PY + Y0)
                                        P2 = New Windows.Media.Media3D.Point3D(PY + X0, d4, PY + Y0)
                                        P3 = New Windows.Media.Media3D.Point3D(PY + X0, d5, Y0)
                                        lodf.Children.Add(Dview.CreateTriangleModel(P0, P3, P2, lacouleur))
                                        lodf.Children.Add(Dview.CreateTriangleModel(P0, P2, P1, lacouleur))
                                    Next
                                Next
                            Case Is = 2
                                RB_P3D_phi1.Text = "j1" ' TEST
                                RB_P3D_phi2.Text = "j2"
                                RB_P3D_phi.Font = New Font("Microsoft Sans Serif", 12)
                                RB_P3D_phi.Text = "f(g)"
                                ' In this case, PX, PY and PZ are all X_tole/n1, so mixing them in
                                ' the corner offsets below gives square cells.
                                For I = 1 To (lemaxphi1 / pas_fi1)
                                    For K = 1 To (lemaxphi2 / pas_fi2)

                                        X0 = ((I - 1) * PX) - (X_tole / 2)
                                        Y0 = (K - 1) * PZ
                                        ' The fixed second-angle index comes from the control
                                        ' value divided by its step and truncated, plus one. For
                                        ' example, 30 with a step of 5 gives index 7.
                                        d1 = fgt(I, Int(NUD_P3D_phi0.Value / pas_fi) + 1, K)
                                        d2 = fgt(I, Int(NUD_P3D_phi0.Value / pas_fi) + 1, K) * elevation / lemax
                                        d3 = fgt(I, Int(NUD_P3D_phi0.Value / pas_fi) + 1, K + 1) * elevation / lemax
                                        d4 = fgt(I + 1, Int(NUD_P3D_phi0.Value / pas_fi) + 1, K + 1) * elevation / lemax
                                        d5 = fgt(I + 1, Int(NUD_P3D_phi0.Value / pas_fi) + 1, K) * elevation / lemax
                                        n2 = jetcolorbar(ODF_XNIV(1), ODF_XNIV(PRM_nblevel), d1).R
                                        n3 = jetcolorbar(ODF_XNIV(1), ODF_XNIV(PRM_nblevel), d1).G
                                        n4 = jetcolorbar(ODF_XNIV(1), ODF_XNIV(PRM_nblevel), d1).B
                                        opacite = 255
                                        lacouleur = System.Windows.Media.Color.FromArgb(CType(opacite, System.Byte), CType(n2, System.Byte), CType(n3, System.Byte), CType(n4, System.Byte))
                                        P0 = New Windows.Media.Media3D.Point3D(X0, d2, Y0)
                                        P1 = New Windows.Media.Media3D.Point3D(X0, d3, PZ + Y0)
                                        P2 = New Windows.Media.Media3D.Point3D(PY + X0, d4, PZ + Y0)
                                        P3 = New Windows.Media.Media3D.Point3D(PY + X0, d5, Y0)
                                        lodf.Children.Add(Dview.CreateTriangleModel(P0, P3, P2, lacouleur))
                                        lodf.Children.Add(Dview.CreateTriangleModel(P0, P2, P1, lacouleur))
                                    Next
                                Next
                            Case Is = 3

                                RB_P3D_phi1.Text = "j1" ' TEST
                                RB_P3D_phi2.Text = "f"
                                RB_P3D_phi.Font = New Font("Microsoft Sans Serif", 12)
                                RB_P3D_phi.Text = "f(g)"
                                ' The first index runs along X and the second along Z, with the
                                ' third angle fixed from NUD_P3D_phi2.
                                For I = 1 To (lemaxphi1 / pas_fi1)
                                    For J = 1 To (lemaxphi0 / pas_fi)
                                        X0 = ((I - 1) * PX) - (X_tole / 2)
                                        Y0 = (J - 1) * PY
                                        d1 = fgt(I, J, Int(NUD_P3D_phi2.Value / pas_fi2) + 1)
                                        d2 = fgt(I, J, Int(NUD_P3D_phi2.Value / pas_fi2) + 1) * elevation / lemax
                                        d3 = fgt(I, J + 1, Int(NUD_P3D_phi2.Value / pas_fi2) + 1) * elevation / lemax
                                        d4 = fgt(I + 1, J + 1, Int(NUD_P3D_phi2.Value / pas_fi2) + 1) * elevation / lemax
                                        d5 = fgt(I + 1, J, Int(NUD_P3D_phi2.Value / pas_fi2) + 1) * elevation / lemax

                                        n2 = jetcolorbar(ODF_XNIV(1), ODF_XNIV(PRM_nblevel), d1).R
                                        n3 = jetcolorbar(ODF_XNIV(1), ODF_XNIV(PRM_nblevel), d1).G
                                        n4 = jetcolorbar(ODF_XNIV(1), ODF_XNIV(PRM_nblevel), d1).B
                                        opacite = 255
                                        lacouleur = System.Windows.Media.Color.FromArgb(CType(opacite, System.Byte), CType(n2, System.Byte), CType(n3, System.Byte), CType(n4, System.Byte))
                                        P0 = New Windows.Media.Media3D.Point3D(X0, d2, Y0)
                                        P1 = New Windows.Media.Media3D.Point3D(X0, d3, PZ + Y0)
                                        P2 = New Windows.Media.Media3D.Point3D(PY + X0, d4, PZ + Y0)
                                        P3 = New Windows.Media.Media3D.Point3D(PY + X0, d5, Y0)
                                        lodf.Children.Add(Dview.CreateTriangleModel(P0, P3, P2, lacouleur))
                                        lodf.Children.Add(Dview.CreateTriangleModel(P0, P2, P1, lacouleur))
                                    Next
                                Next
                        End Select
                    End If
            End Select

            ' A new rotation about the Z axis starting at 0° replaces lodf's transform. The
            ' axis–angle object is kept in a field so its Angle can be changed later without
            ' rebuilding the triangles.
            myRotateTransform3D = New RotateTransform3D
            myAxisAngleRotation3d = New AxisAngleRotation3D
            myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
            myAxisAngleRotation3d.Angle = 0
            myRotateTransform3D.Rotation = myAxisAngleRotation3d
            lodf.Transform = myRotateTransform3D
        End If
    End Sub
    ''' <summary>
    ''' Creates a fresh camera and directional light, places them through change_Position_ODF, and
    ''' adds both lights to lodf so they take lodf's transform.
    ''' </summary>
    Private Sub init_camera_light()
        ' The ambient light fills faces that the directional light does not reach.
        Dim mylight As AmbientLight = New AmbientLight(Brushes.GhostWhite.Color) 'AmbientLight
        myPCamera = New PerspectiveCamera
        myDirectionalLight = New DirectionalLight
        myDirectionalLight.Color = Colors.White
        ' This must run after the camera and light objects exist, because change_Position_ODF
        ' skips any object that is still Nothing.
        change_Position_ODF()
        ' A wide 80° horizontal field of view keeps the whole model in frame at the closer zoom
        ' settings.
        myPCamera.FieldOfView = 80
        Me.myViewport3D.Camera = Me.myPCamera
        lodf.Children.Add(myDirectionalLight)
        lodf.Children.Add(mylight)
    End Sub
    ''' <summary>
    ''' Places the camera on a sphere centred at the origin, using the horizontal angle, vertical
    ''' angle and zoom track bars, and points both the camera and the directional light back at the
    ''' origin.
    ''' </summary>
    Public Sub change_Position_ODF()
        Dim NewPosition As New Windows.Media.Media3D.Point3D()
        Dim ma As Single

        ma = 0
        If (ma < X_tole) Then ma = X_tole
        If (ma < Y_tole) Then ma = Y_tole
        If (ma <= Z_tole) Then
            ma = Z_tole
            ma = ma * 1.5
        End If

        Dim Palpha As Single = TrB_Alpha.Value
        ' At 90° the camera would sit straight above the origin and look parallel to the default
        ' up direction, which leaves the view orientation undefined, so the angle is capped at
        ' 89°.
        If TrB_Alpha.Value = 90 Then Palpha = 89

        ' The radius is the diameter control's maximum plus half of (110 − zoom). For example,
        ' with a maximum of 100, zoom 10 gives 150 and zoom 110 gives 100. The angles are scaled
        ' by rad before Cos and Sin.
        NewPosition.X = (NUD_SphereDiam.Maximum + ((110 - TrB_Zoom.Value) * 50 / 100)) * (Math.Cos(Palpha * rad) * Math.Cos(TrB_Theta.Value * rad))
        ' The vertical angle gives the height. The horizontal angle turns the point around the Y
        ' axis within the X–Z plane.
        NewPosition.Y = (NUD_SphereDiam.Maximum + ((110 - TrB_Zoom.Value) * 50 / 100)) * (Math.Sin(Palpha * rad))
        NewPosition.Z = (NUD_SphereDiam.Maximum + ((110 - TrB_Zoom.Value) * 50 / 100)) * (Math.Cos(Palpha * rad) * Math.Sin(TrB_Theta.Value * rad))

        ' set the synchro zoom
        lbl_HROT.Text = Math.Round(TrB_Theta.Value, 0).ToString + "°"
        lbl_VROT.Text = Math.Round(TrB_Alpha.Value, 0).ToString + "°"
        lbl_ZOOM.Text = Math.Round(TrB_Zoom.Value, 0).ToString + "%"

        ' The look direction is the negated position, so the camera always aims at the origin
        ' whatever the angles.
        If Not IsNothing(Me.myPCamera) Then
            Me.myPCamera.Position = NewPosition
            Me.myPCamera.LookDirection = New Windows.Media.Media3D.Point3D(-NewPosition.X, -NewPosition.Y, -NewPosition.Z)
        End If
        ' The light shines along the camera's line of sight, so the faces turned toward the viewer
        ' stay lit as the camera moves.
        If Not IsNothing(Me.myDirectionalLight) Then Me.myDirectionalLight.Direction = New Windows.Media.Media3D.Point3D(-NewPosition.X, -NewPosition.Y, -NewPosition.Z)
    End Sub
    ''' <summary>
    ''' Renders a visual into a new bitmap at 96 DPI, sized to ElementHost1's width and height. At
    ''' 96 DPI, one pixel equals one device-independent unit.
    ''' </summary>
    Public Function ConvertToBitmapPF(ByVal uiElement As System.Windows.Media.Visual, ByVal resolution As Single) As System.Windows.Media.Imaging.RenderTargetBitmap

        Dim DPIconverter As System.Windows.Media.Imaging.RenderTargetBitmap = Nothing
        DPIconverter = New System.Windows.Media.Imaging.RenderTargetBitmap(ElementHost1.Width, ElementHost1.Height, 96, 96, PixelFormats.Default)

        DPIconverter.Render(uiElement)
        Return DPIconverter

    End Function
    ''' <summary>
    ''' Each of the three scroll handlers only moves the camera and light, leaving the triangles in
    ''' lodf unchanged.
    ''' </summary>
    Private Sub TrackBar1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrB_Alpha.Scroll
        change_Position_ODF()
    End Sub
    Private Sub TrackBar2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrB_Zoom.Scroll
        change_Position_ODF()
    End Sub
    Private Sub TrackBar3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrB_Theta.Scroll
        change_Position_ODF()
    End Sub
End Class
