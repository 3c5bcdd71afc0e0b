' Declares a Windows Forms window that hosts a WPF 3D user control and holds the state for drawing
' a scene. That state includes Media3D model groups, each paired with its own ModelVisual3D, plus
' a camera, a light and a rotation. The form also carries label, check box, track bar, numeric and
' combo box controls. The constructor builds the controls through InitializeComponent, and Dispose
' releases the component container before the base form. Other values live in Single fields, 3x3
' matrices and unsized coordinate arrays that must be allocated before indexing.
Imports System.Windows.Media.Media3D
Imports Accord.Math
Imports Accord

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Lattice3D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Field initializers declared with New below run before this body, so those model groups and
    ''' visuals already exist when InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if releasing the component
        ' container throws.
        Try
            ' Disposing is False when called from a finalizer, so managed components are then left
            ' alone; the Nothing check covers a form whose container was never assigned.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Public and not WithEvents, so no Handles clause can bind to this hosted WPF control's
    ''' events.
    ''' </summary>
    Public UserControl11 As WpfControlLibrary3D.HostingWpfUserControlInWf.UserControl1
    ''' <summary>
    ''' WithEvents lets handler methods attach through Handles clauses; assigning a different
    ''' control to one of these fields moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents CB_showarrete As System.Windows.Forms.CheckBox
    Friend WithEvents CB_showface As System.Windows.Forms.CheckBox
    Friend WithEvents lblEuler As System.Windows.Forms.Label
    Friend WithEvents lblPosition As System.Windows.Forms.Label
    Friend WithEvents lblBS As System.Windows.Forms.Label
    Friend WithEvents lblBC As System.Windows.Forms.Label
    Friend WithEvents lblMAD As System.Windows.Forms.Label
    Friend WithEvents lblPhase As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TrB_Zoom As System.Windows.Forms.TrackBar
    Friend WithEvents TrB_Theta As System.Windows.Forms.TrackBar
    Friend WithEvents TrB_Alpha As System.Windows.Forms.TrackBar
    Friend WithEvents lbl_info As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents ComboBoxColoringProj As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents lbl_miller As System.Windows.Forms.Label
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents NUD_Atom_Transparency As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents NUD_Taille_Atome As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents CmB_Draw_Quality As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents NUD_Edges_Size As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CB_Maille_Multiple As System.Windows.Forms.CheckBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CB_ShowAtoms As System.Windows.Forms.CheckBox

    'DECLARATION DES OBJETS
    Dim myRotateTransform3D As System.Windows.Media.Media3D.RotateTransform3D
    ''' <summary>
    ''' Declared without New, this stays Nothing until assigned, and using it earlier raises a
    ''' NullReferenceException.
    ''' </summary>
    Dim myAxisAngleRotation3d As System.Windows.Media.Media3D.AxisAngleRotation3D

    ''' <summary>
    ''' Created along with the form, so these groups can be filled and attached without null checks.
    ''' </summary>
    Dim cube As New System.Windows.Media.Media3D.Model3DGroup
    Dim tole As New System.Windows.Media.Media3D.Model3DGroup
    Dim myGeometryModel As System.Windows.Media.Media3D.GeometryModel3D
    Dim myDirectionalLight As System.Windows.Media.Media3D.DirectionalLight

    Dim myViewport3D As New System.Windows.Controls.Viewport3D
    Dim myPCamera As System.Windows.Media.Media3D.PerspectiveCamera
    Dim triangleMesh As New System.Windows.Media.Media3D.MeshGeometry3D
    Dim myModel3DGroup As System.Windows.Media.Media3D.Model3DGroup
    Dim myModelVisual3D As New System.Windows.Media.Media3D.ModelVisual3D
    Dim myModelVisual3D_tole As New System.Windows.Media.Media3D.ModelVisual3D

    Dim lacouleur As System.Windows.Media.Color
    Dim material As System.Windows.Media.Media3D.DiffuseMaterial
    Dim X_tole, Y_tole, Z_tole As Single

    ''' <summary>
    ''' Axis groups come in two sets, axe and paxe, each with its own ModelVisual3D, so either set
    ''' can be added to or removed from the viewport on its own.
    ''' </summary>
    Dim axeX As New System.Windows.Media.Media3D.Model3DGroup
    Dim axeY As New System.Windows.Media.Media3D.Model3DGroup
    Dim axeZ As New System.Windows.Media.Media3D.Model3DGroup
    Dim myModelVisual3D_axeX As New System.Windows.Media.Media3D.ModelVisual3D
    Dim myModelVisual3D_axeY As New System.Windows.Media.Media3D.ModelVisual3D
    Dim myModelVisual3D_axeZ As New System.Windows.Media.Media3D.ModelVisual3D
    Dim paxeX As New System.Windows.Media.Media3D.Model3DGroup
    Dim paxeY As New System.Windows.Media.Media3D.Model3DGroup
    Dim paxeZ As New System.Windows.Media.Media3D.Model3DGroup
    Dim myModelVisual3D_paxeX As New System.Windows.Media.Media3D.ModelVisual3D
    Dim myModelVisual3D_paxeY As New System.Windows.Media.Media3D.ModelVisual3D
    Dim myModelVisual3D_paxeZ As New System.Windows.Media.Media3D.ModelVisual3D
    Dim arrete1 As New System.Windows.Media.Media3D.Model3DGroup
    Dim atomes As New System.Windows.Media.Media3D.Model3DGroup
    Dim myModelVisual3D_atomes As New System.Windows.Media.Media3D.ModelVisual3D
    Dim myModelVisual3D_arrete1 As New System.Windows.Media.Media3D.ModelVisual3D
    ''' <summary>
    ''' Degrees-to-radians factor stored as Single: 90 * rad gives about 1.5708, and 180 * rad gives
    ''' pi within Single precision.
    ''' </summary>
    Dim rad As Single = System.Math.PI / 180

    ''' <summary>
    ''' A bound of 0 makes a one-element array whose slot 0 starts as Nothing.
    ''' </summary>
    Public LesMatSyms(0) As DataTable

    ''' <summary>
    ''' A bound of 11 holds twelve Point3D values, indices 0 to 11; Point3D is a structure, so each
    ''' starts at (0, 0, 0).
    ''' </summary>
    Dim PP(11) As Point3D
    ''' <summary>
    ''' Two-dimensional arrays with no bounds yet; they are Nothing until ReDim sizes them.
    ''' </summary>
    Dim Atom_Coord_X(,) As Single
    Dim Atom_Coord_Y(,) As Single
    Dim Atom_Coord_Z(,) As Single
    Dim Atoms_Selected() As Integer


    Dim lat_a, lat_b, lat_c, lat_al, lat_be, lat_ga As Single
    Dim lasymdview As String
    Dim fi1, fi0, fi2 As Single

    ''' <summary>
    ''' Each (2, 2) bound gives a 3x3 Single matrix with indices 0 to 2 in both dimensions,
    ''' zero-filled at construction.
    ''' </summary>
    Dim MatRotH(2, 2) As Single
    Dim MatRotR(2, 2) As Single
    Dim MatProd(2, 2) As Single
    Dim matInter(2, 2) As Single

    Dim axe_R As Vector3D
    ''' <summary>
    ''' Starts at 3, while the other numeric fields start at 0.
    ''' </summary>
    Dim omega As Single = 3
    Dim alphaanim As Single
    Dim plan_h, plan_k, plan_l As Single

    ''' <summary>
    ''' Drawing.Point and Size are structures, so New yields the point (0, 0) and an empty size.
    ''' </summary>
    Dim newpoint As New System.Drawing.Point
    Dim leX, leY As Integer
    Dim newsize As New System.Drawing.Size
    Dim leW, leH As Integer

End Class
