' A partial Windows Forms form that holds the state for a WPF 3D view and for a video export
' panel. Scene pieces are kept as Model3DGroup contents paired with ModelVisual3D containers,
' alongside a camera, a light, a mesh and colour fields. The ODF sampling and level settings sit
' in the same class. The constructor only calls InitializeComponent, and Dispose releases the
' designer's component container before the base form.
Imports System.Windows.Media.Media3D
' This class draws the axis of the ODF usint the Viewport3D control provided in the framework 3.0 and WPF
'THE IDEA IS TO DRAW THE X,Y and Z axises and then to move the model of the ODF
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class laboite
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Public rather than Friend, so code outside this assembly can also reach this hosted control.
    ''' </summary>
    Public UserControl11 As WpfControlLibrary3D.HostingWpfUserControlInWf.UserControl1
    Friend WithEvents NUD_video_ROT_H_END As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_video_ZOOM_END As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_video_NBFRAMES As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_video_FPS As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_video_ZOOM_START As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_video_ROT_V_START As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_video_ROT_H_START As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents CB_VIDEO_ZOOM_EVOL As System.Windows.Forms.ComboBox
    Friend WithEvents CB_VIDEO_VROT_EVOL As System.Windows.Forms.ComboBox
    Friend WithEvents CB_VIDEO_HROT_EVOL As System.Windows.Forms.ComboBox
    Friend WithEvents CB_VIDEO_CODEC As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btn_video_maker As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label

    Dim newpoint As New Point, leX As Integer, leY As Integer
    Dim newsize As New Size, leW As Integer, leH As Integer
    Dim myRotateTransform3D As RotateTransform3D
    Dim myAxisAngleRotation3d As AxisAngleRotation3D
    ''' <summary>
    ''' Each of these three groups is created with the form, so it is never Nothing when first used.
    ''' </summary>
    Dim boule As New Model3DGroup
    Dim lodf As New Model3DGroup
    Dim tole As New Model3DGroup

    ''' <summary>
    ''' Each axis group is paired with its own ModelVisual3D below, so an axis can be added to or
    ''' removed from the viewport on its own.
    ''' </summary>
    Dim axeX As New Model3DGroup
    Dim axeY As New Model3DGroup
    Dim axeZ As New Model3DGroup
    Dim myModelVisual3D_axeX As New ModelVisual3D
    Dim myModelVisual3D_axeY As New ModelVisual3D
    Dim myModelVisual3D_axeZ As New ModelVisual3D

    ''' <summary>
    ''' A second axis set built the same way, with each group paired with a matching visual.
    ''' </summary>
    Dim paxeX As New Model3DGroup
    Dim paxeY As New Model3DGroup
    Dim paxeZ As New Model3DGroup
    Dim myModelVisual3D_paxeX As New ModelVisual3D
    Dim myModelVisual3D_paxeY As New ModelVisual3D
    Dim myModelVisual3D_paxeZ As New ModelVisual3D

    Dim grid As New Model3DGroup
    Dim myModelVisual3D_grid As New ModelVisual3D

    Dim myGeometryModel As GeometryModel3D
    Dim myDirectionalLight As DirectionalLight
    Dim myViewport3D As New Windows.Controls.Viewport3D
    Dim myPCamera As PerspectiveCamera
    Dim triangleMesh As New MeshGeometry3D
    Dim myModel3DGroup As Model3DGroup
    Dim myModelVisual3D As New ModelVisual3D
    Dim myModelVisual3D_tole As New ModelVisual3D
    Dim myModelVisual3D_lodf As New ModelVisual3D
    Dim lacouleur As Windows.Media.Color
    Dim material As DiffuseMaterial
    Dim X_tole, Y_tole, Z_tole As Single
    Dim maxfp, minfp As Single
    ''' <summary>
    ''' One step and one count per Euler angle, so a sampled angle is its index times its step.
    ''' </summary>
    Dim pas_fi1, pas_fi, pas_fi2 As Single ' angular sample step
    Dim nb_phi1, nb_phi, nb_phi2 As Integer ' number of angular sample
    Dim nb_Phi1_max As Integer
    Dim EulerSec_NUD_odfmaxphi1, EulerSec_NUD_odfmaxphi0, EulerSec_NUD_odfmaxphi2 As Single
    ''' <summary>
    ''' VB array bounds are inclusive, so this holds 13 levels, indices 0 through 12, while
    ''' PRM_nblevel says how many of them are in use.
    ''' </summary>
    Dim ODF_XNIV(12) As Single ' levels
    Dim PRM_nblevel As Integer 'number of levels
    ''' <summary>
    ''' Declared with three dimensions but no size, so it must be ReDim'd before any element is read
    ''' or written.
    ''' </summary>
    Dim fgt(,,) As Single 'INITIAL TULIP VALUES , first invert it faster
    ''' <summary>
    ''' Pi divided by 180, so multiplying degrees by it gives radians; for example, 90 * rad ≈
    ''' 1.5708.
    ''' </summary>
    Dim rad As Single = 0.017453292
    ''' <summary>
    ''' Math.Sqrt returns a Double that is narrowed to Single here, giving about 1.4142.
    ''' </summary>
    Dim RAC2 As Single = Math.Sqrt(2)
    Dim lemaxphi1, lemaxphi0, lemaxphi2 As Single
    Dim elevation As Integer
    Dim spherediam As Integer
    Dim typecoupe As Integer
    ''' <summary>
    ''' Starts at 0 for every new form instance.
    ''' </summary>
    Dim flaganim As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the components throws.
        Try
            ' The container is touched only on an explicit dispose, not from the finalizer path,
            ' and only when it was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
