' Builds and refreshes a 3D scene of the microscope setup inside a Windows Forms form, using WPF
' 3D. The scene holds the sample block with its map and coordinate frames, the beam, the detector
' screen with a Kikuchi pattern image, and a perspective camera that circles the origin. The map
' ensemble is filled once from a basis and the current map bitmap, and Viewport___Plot_Config
' later places it on the sample. Viewport___Set_Default_View resets the camera settings and
' refreshes the trackbars before Viewport___Set_View rebuilds the camera. Viewport___Plot_Config
' recomposes every transform from the TAB_Config_ fields, reloads the pattern only when it
' changes, and re-attaches four visuals.
Imports System.Math
Imports System.Windows.Media.Media3D

Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form


#Region "Fields and interfaces"

    ''' <summary>
    ''' Keeps the last ambient light so the next plot can detach it. The sample and screen ensembles
    ''' are cleared on every plot, so only the CSm and beam groups need it removed explicitly.
    ''' </summary>
    Private Viewport_Config_AmbiantLight As AmbientLight

#End Region


#Region "Viewport3D"

    ''' <summary>
    ''' Children are appended, not replaced, so each call adds another basis and bitmap pair to
    ''' Model3DGroup_Map_Ensemble.
    ''' </summary>
    Private Sub Viewport___Initialize_GV_and_Model3DGroup___Map_Ensemble()

        Dim Model3DGroup_OneBasis_XY As New Model3DGroup
        Dim Model3DGroup_OneBitmap_XY As New Model3DGroup

        ' The axes take the colours of the X and Y map labels, so the 3D basis matches the labels
        ' in the form.
        Model3DGroup_OneBasis_XY = MOD_Viewport3D.draw_a_basis_XY(Viewport_Basis_Size_L,
                                                                  Viewport_Basis_Size_Rb,
                                                                  Viewport_Basis_Size_Rp,
                                                                  Lbl_TAB_Config_Xmap.ForeColor,
                                                                  Lbl_TAB_Config_Ymap.ForeColor)

        ' Textures the current map's limage image onto a flat patch of the viewport map size.
        Model3DGroup_OneBitmap_XY = MOD_Viewport3D.draw_bitmap(Viewport_Map_Size_X,
                                                               Viewport_Map_Size_Y,
                                                               CurrentMap.limage)
        ' A zero rotation, so the transformation below only shifts the basis.
        Dim _0rot As MOD_Rotation.Str_Euler

        _0rot.phi1 = 0
        _0rot.phi = 0
        _0rot.phi2 = 0
        _0rot.unit = "rad"

        ' Moves the basis origin by half the map width and height in negative X and Y; a 4 by 3
        ' map gives a shift of (-2, -1.5, 0).
        MOD_Viewport3D.transformation(Model3DGroup_OneBasis_XY,
                                      _0rot,
                                      -Viewport_Map_Size_X / 2,
                                      -Viewport_Map_Size_Y / 2,
                                      0)

        Model3DGroup_Map_Ensemble.Children.Add(Model3DGroup_OneBasis_XY)
        Model3DGroup_Map_Ensemble.Children.Add(Model3DGroup_OneBitmap_XY)

    End Sub

    ''' <summary>
    ''' The values are written first, then the trackbars are refreshed so they show them, and only
    ''' then is the camera rebuilt from the same fields.
    ''' </summary>
    Private Sub Viewport___Set_Default_View()

        TAB_Config_Camera_Zoom = 65
        TAB_Config_CameraZ = -10
        TAB_Config_CameraY = -15

        TAB_Config___Update_GUI___Trackbars()
        Viewport___Set_View()

    End Sub

    ''' <summary>
    ''' Places the camera on the -X axis at a distance set by the zoom, turns it by the Y and Z
    ''' angles, and aims it at the origin.
    ''' </summary>
    Private Sub Viewport___Set_View()

        ' The zoom is a percentage, and the distance is MaxCamDist*(1-Zoom). At the default 65 the
        ' camera sits at 0.35*MaxCamDist; at 100 it would sit on the origin.
        Dim Zoom As Single = TAB_Config_Camera_Zoom / 100
        Dim Cam_RotY_RotZ_rad(2) As Double

        Cam_RotY_RotZ_rad(0) = 0
        ' Degrees to radians; the default -15 gives about -0.2618 rad.
        Cam_RotY_RotZ_rad(1) = TAB_Config_CameraY * PI / 180
        Cam_RotY_RotZ_rad(2) = TAB_Config_CameraZ * PI / 180

        '--- DEFINITION OF CameraX
        Dim CamX As Single = Viewport_MaxCamDist * (1 - Zoom)

        '--- INITIALISATION of CameraPos and CameraUpDirrection
        Dim CameraPos(2) As Double

        ' Starting pose: on -X, looking toward +X, with +Z up. With both angles at 0 the matrix is
        ' the identity and this pose is kept.
        CameraPos = {-1 * CamX, 0, 0}

        Dim CameraUpDirection(2) As Double

        CameraUpDirection = {0, 0, 1}

        '--- ROTATION_MATRIX for CameraPos and CameraUpDirrection
        Dim RotateMat(2, 2) As Double

        Dim SYR As Double = Sin(Cam_RotY_RotZ_rad(1))
        Dim CYR As Double = Cos(Cam_RotY_RotZ_rad(1))
        Dim SZR As Double = Sin(Cam_RotY_RotZ_rad(2))
        Dim CZR As Double = Cos(Cam_RotY_RotZ_rad(2))

        ' The entries equal the product of a rotation about Y by CameraY and a rotation about Z by
        ' CameraZ, in that order.
        RotateMat(0, 0) = CYR * CZR
        RotateMat(0, 1) = -1 * CYR * SZR
        RotateMat(0, 2) = SYR
        RotateMat(1, 0) = SZR
        RotateMat(1, 1) = CZR
        RotateMat(1, 2) = 0
        RotateMat(2, 0) = -1 * SYR * CZR
        RotateMat(2, 1) = SYR * SZR
        RotateMat(2, 2) = CYR

        ' Position and up vector are turned by the same matrix. They start perpendicular,
        ' (-CamX,0,0) and (0,0,1), and a rotation keeps them so, which leaves the up direction
        ' valid.
        CameraPos = MOD_Matrix.MatrixVECT_Dbl(MOD_Matrix.MatrixTR_Dbl(RotateMat), CameraPos)
        CameraUpDirection = MOD_Matrix.MatrixVECT_Dbl(MOD_Matrix.MatrixTR_Dbl(RotateMat), CameraUpDirection)

        '--- camera definition
        Dim cam As New PerspectiveCamera

        With cam
            .UpDirection = New System.Windows.Media.Media3D.Vector3D(CameraUpDirection(0), CameraUpDirection(1), CameraUpDirection(2))
            ' Looking along minus the position vector, from a position set back to that vector,
            ' keeps the camera aimed at the origin whatever the angles.
            .LookDirection = New System.Windows.Media.Media3D.Vector3D(-1 * CameraPos(0), -1 * CameraPos(1), -1 * CameraPos(2))
            .Position = -1 * .LookDirection
            ' In WPF this is the horizontal view angle in degrees.
            .FieldOfView = 80
        End With

        TAB_Config_Viewport.Camera = cam

    End Sub

    ''' <summary>
    ''' Rebuilds the full scene. Successive cmp_transform3Dgroup calls on the same group build it up
    ''' in order, so each part is tilted and rotated first and moved last. All transform groups are
    ''' new on each call, so no earlier placement carries over.
    ''' </summary>
    Private Sub Viewport___Plot_Config()

        Dim TfrmGrp_Sample_Ensemble As New Transform3DGroup    'All Crystal systems + Map + Sample_Block
        Dim TfrmGrp_CS1 As New Transform3DGroup                'CS1
        Dim TfrmGrp_CSc As New Transform3DGroup                 'CSc
        Dim TfrmGrp_Map_Ensemble As New Transform3DGroup        'Map
        Dim TfrmGrp_Detector As New Transform3DGroup            'Detector_Screen
        Dim TfrmGrp_CS3 As New Transform3DGroup                 'CS3
        Dim TfrmGrp_Beam As New Transform3DGroup                'Beam
        Dim TfrmGrp_CSm As New Transform3DGroup                 'CSm

        Dim Beam_TX, Beam_TY, Beam_TZ As Single        'translation of ORIGIN of Beam
        Dim Beam_RX, Beam_RY As MOD_Rotation.Str_Euler
        Dim CSc_TX, CSc_TY, CSc_TZ As Single           'translation of ORIGIN of CSc
        Dim Vertex_TX, Vertex_TY, Vertex_TZ As Single

        Dim Detector_TX, Detector_TY, Detector_TZ As Single    'translation of ORIGIN of Detector_screen

        Dim CS1_Fromage_Size_X As Single = Viewport_Sample_Size_X
        Dim x, y, z As Single

        ' Picks beam and detector origins from the setup code, scaled by the sample X size. With
        ' size 2, TKD puts the beam at (0, 1, 1.5) and the detector at (0, -2, 0). An unmatched
        ' code leaves every offset at 0.
        Select Case TAB_Config_SEMConfig
            Case "EBSD__"
                Beam_TX = 0                             'Beam_TX = 0 pour EBSD et OOA
                Beam_TY = CS1_Fromage_Size_X            'Beam_TY egal a taille echantillon pour EBSD
                Beam_TZ = 0

                Detector_TX = 0                         'Detector_TX = 0 pour EBSD et OOA
                Detector_TY = -CS1_Fromage_Size_X       'Detector_TY egal "-" taille echantillon pour EBSD
                Detector_TZ = 0

            Case "TKD___"
                Beam_TX = 0
                Beam_TY = CS1_Fromage_Size_X / 2
                Beam_TZ = CS1_Fromage_Size_X * 3 / 4

                Detector_TX = 0
                Detector_TY = -CS1_Fromage_Size_X
                Detector_TZ = 0

            Case "TKDOA_"
                Beam_TX = 0
                Beam_TY = 0
                Beam_TZ = CS1_Fromage_Size_X

                Detector_TX = 0
                Detector_TY = 0
                Detector_TZ = -CS1_Fromage_Size_X

        End Select

        ' CSm is shifted back by half the sample X size along X.
        CSc_TX = -CS1_Fromage_Size_X / 2
        CSc_TY = 0
        CSc_TZ = 0

        ' The visuals are added again at the end of this method, so removing them first keeps one
        ' copy of each in the viewport.
        TAB_Config_Viewport.Children.Remove(Visual_Sample)
        TAB_Config_Viewport.Children.Remove(Visual_Beam)
        TAB_Config_Viewport.Children.Remove(Visual_Screen)
        TAB_Config_Viewport.Children.Remove(Visual_CSm)

        ' Zero rotation in degrees, reused wherever only a translation is wanted.
        Beam_RX.phi1 = 0
        Beam_RX.phi = 0
        Beam_RX.phi2 = 0
        Beam_RX.unit = "deg"

        ' Beam_RY is reused: first for the CSc orientation, then for the scan rotation.
        Beam_RY.unit = "deg"

        MOD_Viewport3D.cmp_transform3Dgroup(TfrmGrp_CSm, Beam_RX, CSc_TX, CSc_TY, CSc_TZ)
        Model3DGroup_CSm.Transform = TfrmGrp_CSm

        'MatPass_CS1_CSc correspond a RotMat CS1 to CSc

        If TAB_Config_Output_Frame = "CSC" Then

            ' CSc is turned either by its own Euler angles or by angles taken from the CS1-to-CSc
            ' matrix, depending on the sense. Any other sense adds no rotation.
            Select Case TAB_Config_CSc_Euler_Sens
                Case "CS1_to_CSC"
                    MOD_Viewport3D.cmp_transform3Dgroup(TfrmGrp_CSc, TAB_Config_CSc_Euler, 0, 0, 0)
                Case "CSC_to_CS1"
                    Beam_RY = MOD_Rotation.RotMat_to_Euler(TAB_Config_MatPass_CS1_to_CSc, "deg")
                    MOD_Viewport3D.cmp_transform3Dgroup(TfrmGrp_CSc, Beam_RY, 0, 0, 0)
            End Select

            ' Half sizes of the sample block. Vertices 1 to 4 lie on the +Z face and 5 to 8 on the
            ' -Z face, in the same order around; for example vertex 3 is (x, y, z) and vertex 5 is
            ' (-x, -y, -z).
            x = Viewport_Sample_Size_X / 2
            y = Viewport_Sample_Size_Y / 2
            z = Viewport_Sample_Size_Z / 2

            Select Case TAB_Config_CSc_Vertex
                Case Is = 1
                    Vertex_TX = -x
                    Vertex_TY = -y
                    Vertex_TZ = z
                Case Is = 2
                    Vertex_TX = x
                    Vertex_TY = -y
                    Vertex_TZ = z
                Case Is = 3
                    Vertex_TX = x
                    Vertex_TY = y
                    Vertex_TZ = z
                Case Is = 4
                    Vertex_TX = -x
                    Vertex_TY = y
                    Vertex_TZ = z
                Case Is = 5
                    Vertex_TX = -x
                    Vertex_TY = -y
                    Vertex_TZ = -z
                Case Is = 6
                    Vertex_TX = x
                    Vertex_TY = -y
                    Vertex_TZ = -z
                Case Is = 7
                    Vertex_TX = x
                    Vertex_TY = y
                    Vertex_TZ = -z
                Case Is = 8
                    Vertex_TX = -x
                    Vertex_TY = y
                    Vertex_TZ = -z
            End Select

            ' The shift is added after the rotation, so CSc is rotated about its own origin and
            ' then set on the chosen corner.
            MOD_Viewport3D.cmp_transform3Dgroup(TfrmGrp_CSc, Beam_RX, Vertex_TX, Vertex_TY, Vertex_TZ)
            Model3DGroup_CSc.Transform = TfrmGrp_CSc

        End If

        'CALCUL DE MAP_RZ

        MOD_Viewport3D.cmp_transform3Dgroup(TfrmGrp_Map_Ensemble, TAB_Config_Map_Euler, 0, 0, 0)

        ' The scan rotation is the angle times its direction sign plus the offset; 30 with
        ' direction -1 and offset 90 gives 60 degrees as phi1.
        Beam_RY.phi1 = TAB_Config_Map_ScanRot * TAB_Config_Map_ScanRot_Direction + TAB_Config_Map_ScanRot_Offset
        Beam_RY.phi = 0
        Beam_RY.phi2 = 0

        ' Raises the map by half the block thickness plus 0.02, so it lies just above the top face
        ' rather than in the same plane.
        MOD_Viewport3D.cmp_transform3Dgroup(TfrmGrp_Map_Ensemble, Beam_RY, 0, 0, CSng(Viewport_Sample_Size_Z / 2 + 0.02))
        Model3DGroup_Map_Ensemble.Transform = TfrmGrp_Map_Ensemble

        x = Viewport_Sample_Size_X / 2
        y = Viewport_Sample_Size_Y / 2
        z = Viewport_Sample_Size_Z / 2

        ' Same corner numbering as for CSc, applied to CS1.
        Select Case TAB_Config_CS1_Vertex
            Case Is = 1
                Vertex_TX = -x
                Vertex_TY = -y
                Vertex_TZ = z
            Case Is = 2
                Vertex_TX = x
                Vertex_TY = -y
                Vertex_TZ = z
            Case Is = 3
                Vertex_TX = x
                Vertex_TY = y
                Vertex_TZ = z
            Case Is = 4
                Vertex_TX = -x
                Vertex_TY = y
                Vertex_TZ = z
            Case Is = 5
                Vertex_TX = -x
                Vertex_TY = -y
                Vertex_TZ = -z
            Case Is = 6
                Vertex_TX = x
                Vertex_TY = -y
                Vertex_TZ = -z
            Case Is = 7
                Vertex_TX = x
                Vertex_TY = y
                Vertex_TZ = -z
            Case Is = 8
                Vertex_TX = -x
                Vertex_TY = y
                Vertex_TZ = -z
        End Select

        MOD_Viewport3D.cmp_transform3Dgroup(TfrmGrp_CS1, Beam_RX, Vertex_TX, Vertex_TY, Vertex_TZ)
        Model3DGroup_CS1.Transform = TfrmGrp_CS1

        ' The ensemble is rebuilt each time; CSc joins it only in the CSC output frame.
        Model3DGroup_Sample_Ensemble.Children.Clear()

        If TAB_Config_Output_Frame = "CSC" Then
            Model3DGroup_Sample_Ensemble.Children.Add(Model3DGroup_CSc)
        End If

        Model3DGroup_Sample_Ensemble.Children.Add(Model3DGroup_Map_Ensemble)
        Model3DGroup_Sample_Ensemble.Children.Add(Model3DGroup_Sample_Block)
        Model3DGroup_Sample_Ensemble.Children.Add(Model3DGroup_CS1)

        ' The tilt step is skipped entirely when the tilt angle is 0.
        If TAB_Config_CS1_TiltAngle <> 0 Then
            MOD_Viewport3D.cmp_transform3Dgroup(TfrmGrp_Sample_Ensemble, TAB_Config_SampleTilt_Euler, 0, 0, 0)
        End If

        MOD_Viewport3D.cmp_transform3Dgroup(TfrmGrp_Sample_Ensemble, TAB_Config_CS1_Euler, 0, 0, 0)
        MOD_Viewport3D.cmp_transform3Dgroup(TfrmGrp_Sample_Ensemble, Beam_RX, Beam_TX, Beam_TY, Beam_TZ)
        Model3DGroup_Sample_Ensemble.Transform = TfrmGrp_Sample_Ensemble

        ' Beam and sample ensemble get the same shift, so the setup code moves both together
        ' relative to the detector and CSm.
        MOD_Viewport3D.cmp_transform3Dgroup(TfrmGrp_Beam, Beam_RX, Beam_TX, Beam_TY, Beam_TZ)
        Model3DGroup_Beam.Transform = TfrmGrp_Beam

        Model3DGroup_Screen_Ensemble.Children.Clear()

        ' CS3 sits on one of the four screen corners in the screen plane (Z = 0). Any other vertex
        ' value keeps the previous corner's shift.
        If TAB_Config_CS3_Plot = True Then

            x = Viewport_Screen_Size_X / 2
            y = Viewport_Screen_Size_Y / 2

            Select Case TAB_Config_CS3_Vertex
                Case Is = 1
                    Vertex_TX = -x
                    Vertex_TY = -y
                    Vertex_TZ = 0
                Case Is = 2
                    Vertex_TX = x
                    Vertex_TY = -y
                    Vertex_TZ = 0
                Case Is = 3
                    Vertex_TX = x
                    Vertex_TY = y
                    Vertex_TZ = 0
                Case Is = 4
                    Vertex_TX = -x
                    Vertex_TY = y
                    Vertex_TZ = 0
            End Select

            MOD_Viewport3D.cmp_transform3Dgroup(TfrmGrp_CS3, TAB_Config_CS3_Euler, Vertex_TX, Vertex_TY, Vertex_TZ)
            Model3DGroup_CS3.Transform = TfrmGrp_CS3

            Model3DGroup_Screen_Ensemble.Children.Add(Model3DGroup_CS3)

        End If

        ' The costly pattern load and filter run only when the pattern to show has changed.
        ' Otherwise the previous Kikuchi group is kept and added back below.
        If Kiku_LePix <> TAB_Config_ShowedKiku Then

            TAB_Config_ShowedKiku = Kiku_LePix
            Model3DGroup_Kikuchi_avec_CSd.Children.Clear()
            Dim Raw_Sng1D() As Single
            ' Must hold Kiku_W*Kiku_H values; a 640×480 pattern needs 307200.
            Dim Filt_int1D(0 To Kiku_W * Kiku_H - 1) As Integer
            Dim pixoct_sortie As Integer = 1
            Dim pasunedefaut As Boolean = True
            Dim Filter_D1_Threshold As Single = 3
            Dim Filter_CodeNb As Integer = 1
            Dim Filter_D2_Threshold As Single = 4
            Dim err As Integer = 1
            Dim Opt3 As Single = 0
            Dim Opt4 As Single = 0
            Dim Opt2 As Single = 0

            Raw_Sng1D = MOD_Pattern.Pattern___Sng1D_from_BinaryFile(Kiku_LePix)

            ' Both buffers are passed by their first element, and Filt_int1D receives the filtered
            ' pattern, with err given as an in/out status.
            Call SHOWPATTERN_INT1D(Kiku_W,
                                   Kiku_H,
                                   Raw_Sng1D(0),
                                   pixoct_sortie,
                                   pasunedefaut,
                                   Filter_D1_Threshold,
                                   Filter_CodeNb,
                                   Filter_D2_Threshold,
                                   Opt2, Opt3, Opt4,
                                   Filt_int1D(0),
                                   err)

            ' The filtered integers are turned into an 8-bit grayscale bitmap for the screen
            ' texture.
            Dim Kiku_Bmp_Shift_ImageF As Bitmap = MOD_Interface.BMP_8bits_from_8bits_image(MOD_Pattern.Pattern___Convert_Int1D_to_Xbits(Filt_int1D, 1),
                                                                                           Kiku_W,
                                                                                           Kiku_H,
                                                                                           "GRAYSCALE")

            Dim Model3DGroup_OneBitmap_XY As New Model3DGroup

            Model3DGroup_OneBitmap_XY = MOD_Viewport3D.draw_bitmap(Viewport_Screen_Size_X,
                                                                   Viewport_Screen_Size_Y,
                                                                   Kiku_Bmp_Shift_ImageF)

            ' Moves the CSd basis back by half the screen size, as for the map basis. This runs
            ' once per new pattern.
            MOD_Viewport3D.transformation(TAB_Config_CSd_Model3DGroup,
                                          Beam_RX,
                                          -Viewport_Screen_Size_X / 2,
                                          -Viewport_Screen_Size_Y / 2,
                                          0)

            Model3DGroup_Kikuchi_avec_CSd.Children.Add(TAB_Config_CSd_Model3DGroup)
            Model3DGroup_Kikuchi_avec_CSd.Children.Add(Model3DGroup_OneBitmap_XY)

        End If

        ' Added on every call, because the screen ensemble was cleared above.
        Model3DGroup_Screen_Ensemble.Children.Add(Model3DGroup_Kikuchi_avec_CSd)

        ' The detector is tilted only for a nonzero angle, then rotated by CSd, then moved to the
        ' setup's detector origin.
        If TAB_Config_CSd_TiltAngle <> 0 Then
            MOD_Viewport3D.cmp_transform3Dgroup(TfrmGrp_Detector, TAB_Config_DetectorTilt_Euler, 0, 0, 0)
        End If

        MOD_Viewport3D.cmp_transform3Dgroup(TfrmGrp_Detector, TAB_Config_CSd_Euler, 0, 0, 0)
        MOD_Viewport3D.cmp_transform3Dgroup(TfrmGrp_Detector, Beam_RX, Detector_TX, Detector_TY, Detector_TZ)
        Model3DGroup_Screen_Ensemble.Transform = TfrmGrp_Detector

        ' Detaches the previous light before a new one is added, so lights do not pile up across
        ' calls.
        If Viewport_Config_AmbiantLight IsNot Nothing Then
            Model3DGroup_CSm.Children.Remove(Viewport_Config_AmbiantLight)
            Model3DGroup_Beam.Children.Remove(Viewport_Config_AmbiantLight)
        End If

        ' One light instance is shared by all four groups and kept in the field for the next call.
        Dim AmbiantLight1 As New AmbientLight(System.Windows.Media.Brushes.GhostWhite.Color)
        Viewport_Config_AmbiantLight = AmbiantLight1

        Model3DGroup_CSm.Children.Add(AmbiantLight1)
        Model3DGroup_Sample_Ensemble.Children.Add(AmbiantLight1)
        Model3DGroup_Screen_Ensemble.Children.Add(AmbiantLight1)

        Model3DGroup_Beam.Children.Add(AmbiantLight1)

        ' Each visual gets its rebuilt group and is then put back in the viewport.
        Visual_Sample.Content = Model3DGroup_Sample_Ensemble
        Visual_Beam.Content = Model3DGroup_Beam
        Visual_Screen.Content = Model3DGroup_Screen_Ensemble
        Visual_CSm.Content = Model3DGroup_CSm

        TAB_Config_Viewport.Children.Add(Visual_Sample)
        TAB_Config_Viewport.Children.Add(Visual_Beam)
        TAB_Config_Viewport.Children.Add(Visual_Screen)
        TAB_Config_Viewport.Children.Add(Visual_CSm)

        TAB_Config_UserControl.Content = TAB_Config_Viewport
        ' Low-quality scaling for the map and pattern textures favours speed over smoothness when
        ' the view is redrawn.
        System.Windows.Media.RenderOptions.SetBitmapScalingMode(TAB_Config_Viewport, System.Windows.Media.BitmapScalingMode.LowQuality)

    End Sub


#End Region


End Class
