' Defines a Windows Forms window that holds a WPF 3D scene, the controls that steer it, and the
' controls for recording it to video. Trackbars, checkboxes, numeric boxes and combo boxes are
' declared as WithEvents fields, so handlers elsewhere in the class can bind to them with Handles.
' The WPF fields come in two parallel sets, a plain one and one ending in _2, each with its own
' camera, viewport, visuals and model groups. Other fields hold shared state, such as rotation
' matrices, lattice values, plane indices and saved window position and size, that several methods
' of the class read and write.
Imports System.Windows.Media.Media3D
Imports System.Media
Imports System.ComponentModel.TypeConverter
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Math
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Dview
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes these controls reachable from any code in the same assembly, not only from this
    ''' form.
    ''' </summary>
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents lbl_fi2 As System.Windows.Forms.Label
    Friend WithEvents lbl_fi1 As System.Windows.Forms.Label
    Friend WithEvents lbl_fi0 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lbl_Int As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents CB_3D_Lunettes As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CB_showarrete As System.Windows.Forms.CheckBox
    Friend WithEvents CB_showface As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_Save As System.Windows.Forms.Button
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TrB_Zoom As System.Windows.Forms.TrackBar
    Friend WithEvents TrB_Theta As System.Windows.Forms.TrackBar
    Friend WithEvents TrB_Alpha As System.Windows.Forms.TrackBar
    ''' <summary>
    ''' Unlike its neighbours, this field is Public and not WithEvents, so Handles clauses cannot
    ''' bind to its events; any handler has to be attached with AddHandler.
    ''' </summary>
    Public UserControl11 As WpfControlLibrary3D.HostingWpfUserControlInWf.UserControl1
    Friend WithEvents lbl_info As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PB_Lunettes As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handlers can touch these controls
    ''' and the WPF objects without marshalling.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Lbl_hkl As System.Windows.Forms.Label
    Friend WithEvents lbl_ZOOM As System.Windows.Forms.Label
    Friend WithEvents lbl_HROT As System.Windows.Forms.Label
    Friend WithEvents lbl_VROT As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    ''' <summary>
    ''' NumericUpDown values are Decimal, so copying them into the Single fields below needs an
    ''' explicit or implicit conversion.
    ''' </summary>
    Friend WithEvents NUD_VIDEO_QUALITY As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NUD_video_ROT_V_END As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_video_ROT_H_END As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_video_ZOOM_END As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_video_NBFRAMES As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_video_FPS As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_video_ZOOM_START As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_video_ROT_V_START As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_video_ROT_H_START As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents CB_VIDEO_ZOOM_EVOL As System.Windows.Forms.ComboBox
    Friend WithEvents CB_VIDEO_VROT_EVOL As System.Windows.Forms.ComboBox
    Friend WithEvents CB_VIDEO_HROT_EVOL As System.Windows.Forms.ComboBox
    Friend WithEvents CB_VIDEO_CODEC As System.Windows.Forms.ComboBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btn_video_maker As System.Windows.Forms.Button
    Friend WithEvents Label48 As System.Windows.Forms.Label

    ''' <summary>
    ''' Point and Size are structures, so these start at (0,0) and empty; the Integer copies start
    ''' at 0 until the code assigns them.
    ''' </summary>
    Dim newpoint As New System.Drawing.Point
    Private leX As Integer
    Private leY As Integer
    Dim newsize As New System.Drawing.Size
    Private leW As Integer
    Private leH As Integer
    ''' <summary>
    ''' These fields have no New, so they stay Nothing until assigned; touching them earlier throws
    ''' NullReferenceException.
    ''' </summary>
    Dim myRotateTransform3D As RotateTransform3D
    Dim myAxisAngleRotation3d As AxisAngleRotation3D
    Dim myTranslateTransform3D As TranslateTransform3D
    Dim myGeometryModel As GeometryModel3D
    Dim myDirectionalLight As DirectionalLight
    ''' <summary>
    ''' Field initializers run before InitializeComponent in the constructor, so these WPF objects
    ''' exist before any control. They belong to the constructing thread and can only be used from
    ''' it.
    ''' </summary>
    Dim myViewport3D As New System.Windows.Controls.Viewport3D
    Dim triangleMesh As New MeshGeometry3D
    Dim myModel3DGroup As Model3DGroup
    Dim myModelVisual3D As New ModelVisual3D
    Dim myModelVisual3D_tole As New ModelVisual3D
    Dim lacouleur As System.Windows.Media.Color
    Dim material As DiffuseMaterial
    Dim X_tole As Single
    Dim Y_tole As Single
    Dim Z_tole As Single
    Dim myPCamera As PerspectiveCamera

    ''' <summary>
    ''' One Model3DGroup for each part of the first scene, created empty when the form is built.
    ''' </summary>
    Dim cube As New Model3DGroup
    Dim tole As New Model3DGroup
    Dim axeX As New Model3DGroup
    Dim axeY As New Model3DGroup
    Dim axeZ As New Model3DGroup
    Dim paxeX As New Model3DGroup
    Dim paxeY As New Model3DGroup
    Dim paxeZ As New Model3DGroup


    ''' <summary>
    ''' Every _2 object is a separate instance from its counterpart above, so changing one scene
    ''' leaves the other untouched.
    ''' </summary>
    Dim myPCamera_2 As PerspectiveCamera

    Dim cube_2 As New Model3DGroup
    Dim tole_2 As New Model3DGroup
    Dim axeX_2 As New Model3DGroup
    Dim axeY_2 As New Model3DGroup
    Dim axeZ_2 As New Model3DGroup
    Dim paxeX_2 As New Model3DGroup
    Dim paxeY_2 As New Model3DGroup
    Dim paxeZ_2 As New Model3DGroup


    ''' <summary>
    ''' A WPF visual can have only one parent, so the second viewport needs its own ModelVisual3D
    ''' objects rather than reusing the first set.
    ''' </summary>
    Dim myModelVisual3D_2 As New ModelVisual3D
    Dim myViewport3D_2 As New System.Windows.Controls.Viewport3D
    Dim myModelVisual3D_axeX_2 As New ModelVisual3D
    Dim myModelVisual3D_axeY_2 As New ModelVisual3D
    Dim myModelVisual3D_axeZ_2 As New ModelVisual3D

    Dim myModelVisual3D_axeX As New ModelVisual3D
    Dim myModelVisual3D_axeY As New ModelVisual3D
    Dim myModelVisual3D_axeZ As New ModelVisual3D
    Dim myModelVisual3D_paxeX As New ModelVisual3D
    Dim myModelVisual3D_paxeY As New ModelVisual3D
    Dim myModelVisual3D_paxeZ As New ModelVisual3D


    Dim matrice_3d As Matrix3D
    Dim ph_sym_a As Single
    Dim ph_sym_b As Single
    Dim ph_sym_c As Single
    Dim ph_sym_alpha As Single
    Dim ph_sym_beta As Single
    Dim ph_sym_gamma As Single
    Dim lasym As String
    ''' <summary>
    ''' Degrees-to-radians factor, about pi/180; for example 90 * 0.017453292 gives about 1.5707963.
    ''' </summary>
    Dim rad As Single = 0.017453292
    ''' <summary>
    ''' Upper bounds of (2,2) mean indexes 0 to 2, so each array is 3 by 3 with nine Single cells,
    ''' all starting at 0.
    ''' </summary>
    Dim MatRotH(2, 2) As Single
    Dim MatRotR(2, 2) As Single
    Dim MatProd(2, 2) As Single
    Dim matInter(2, 2) As Single
    ''' <summary>
    ''' As a structure, this vector starts as (0,0,0) until assigned.
    ''' </summary>
    Dim axe_R As Vector3D

    ''' <summary>
    ''' omega starts at 3 and alphaanim at 0, since a Single without an initializer is 0.
    ''' </summary>
    Dim omega As Single = 3
    Dim alphaanim As Single


    ''' <summary>
    ''' These Singles also start at 0 until some method sets them.
    ''' </summary>
    Dim X_dummy As Single
    Dim plan_h As Single
    Dim plan_k As Single
    Dim plan_l As Single

    ''' <summary>
    ''' InitializeComponent creates and places the controls; until it returns, the WithEvents
    ''' control fields are Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base Form disposes its window handle even if disposing the
        ' component container throws.
        Try
            ' When disposing is False the call comes from finalization, and the managed container
            ' is left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
