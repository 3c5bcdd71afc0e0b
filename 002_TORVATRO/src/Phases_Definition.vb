' Declares the fields of a Windows Forms form that hosts a control from WpfControlLibrary3D next
' to ordinary WinForms inputs. The WithEvents controls are managed by the form designer, while the
' Dim fields at the end are private state: WPF Media3D objects such as the rotation, camera,
' light, material, model groups and visuals, plus plain Single, Integer, String and array values.
' No field has an initializer, so object references start as Nothing, numbers as zero and Booleans
' as False until assigned, and arrays must be sized with ReDim before they are indexed.
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports System.Drawing.Brushes
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Drawing.Imaging
Imports System.Windows.Media.Media3D
Imports System.Windows
Imports System.Windows.Media
Imports System.Windows.Controls
Imports WpfControlLibrary3D


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Phases_Definition
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form

    Public UserControl11 As WpfControlLibrary3D.HostingWpfUserControlInWf.UserControl1
    ''' <summary>
    ''' Because these column fields are WithEvents, assigning a new instance to one moves any
    ''' Handles-clause handlers over to that instance.
    ''' </summary>
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A DataGridViewComboBoxColumn cell only accepts values found in its item list or bound data
    ''' source; any other value raises the grid's DataError event.
    ''' </summary>
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Clicks on cells of a DataGridViewButtonColumn reach code through the grid's CellContentClick
    ''' event, not through an event on the column itself.
    ''' </summary>
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btn_apply As System.Windows.Forms.Button
    Friend WithEvents btn_cancel_exit As System.Windows.Forms.Button
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal, and setting it outside Minimum to Maximum throws
    ''' ArgumentOutOfRangeException, so code must keep assigned values within that range.
    ''' </summary>
    Friend WithEvents NUD_Atom_Transparency As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Btn_Add_to_List As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TB_comment As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    ''' <summary>
    ''' h, k and l, and below u, v and w, are each a separate NumericUpDown, so building one triple
    ''' means reading three Decimal values.
    ''' </summary>
    Friend WithEvents NUD_plan_h As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_plan_k As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_plan_l As System.Windows.Forms.NumericUpDown
    Friend WithEvents CB_show_plan As System.Windows.Forms.CheckBox
    Friend WithEvents CB_show_Direction As System.Windows.Forms.CheckBox
    Friend WithEvents NUD_dir_w As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_dir_v As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_dir_u As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK only when a path is confirmed; FileName should be relied
    ''' on only after that result.
    ''' </summary>
    Friend WithEvents SaveFileDialog_phasedef As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents NUD_planes_transparency As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents btn_color_planes As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents btn_color_directions As System.Windows.Forms.Button
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Panel_planes As System.Windows.Forms.Panel
    Friend WithEvents Panel_directions As System.Windows.Forms.Panel
    Friend WithEvents NUD_dir_length As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_dir_shift_Z As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_dir_shift_X As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_dir_shift_Y As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents CB_plan_full_family As System.Windows.Forms.CheckBox
    Friend WithEvents CB_plane_family_colored As System.Windows.Forms.CheckBox
    Friend WithEvents CB_dir_family_colored As System.Windows.Forms.CheckBox
    Friend WithEvents CB_dir_full_family As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents btn_calcul_plans As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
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
    ''' <summary>
    ''' A ComboBox SelectedIndex of -1 means nothing is chosen, so readers of these video options
    ''' must handle that case.
    ''' </summary>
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
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents btn_video_maker As System.Windows.Forms.Button
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents lbl_VROT As System.Windows.Forms.Label
    Friend WithEvents lbl_ZOOM As System.Windows.Forms.Label
    Friend WithEvents lbl_HROT As System.Windows.Forms.Label

    ''' <summary>
    ''' RotateTransform3D applies the Rotation3D it holds; AxisAngleRotation3D supplies that as an
    ''' axis and an angle in degrees, so changing Angle or Axis on the held instance changes the
    ''' transform.
    ''' </summary>
    Dim myRotateTransform3D As Media3D.RotateTransform3D
    Dim myAxisAngleRotation3d As Media.Media3D.AxisAngleRotation3D
    ''' <summary>
    ''' Each pair of arrays here is declared without a size and stays Nothing until ReDim; the
    ''' counts beside them start at zero and are separate from the arrays' lengths, so a loop
    ''' bounded by a count must stay within the array's upper bound.
    ''' </summary>
    Dim plan_cryst As Media.Media3D.Model3DGroup()
    Dim ModelVisual3D_plan_cryst As Media.Media3D.ModelVisual3D()
    Dim nb_plan_cryst As Integer
    Dim nb_dir_cryst As Integer
    Dim dir_cryst As Media.Media3D.Model3DGroup()
    Dim ModelVisual3D_dir_cryst As Media.Media3D.ModelVisual3D()
    Dim pdir_cryst As Media.Media3D.Model3DGroup()
    Dim ModelVisual3D_pdir_cryst As Media.Media3D.ModelVisual3D()
    Dim myGeometryModel As Media.Media3D.GeometryModel3D
    Dim myDirectionalLight As Media.Media3D.DirectionalLight
    ''' <summary>
    ''' A PerspectiveCamera's FieldOfView is in degrees.
    ''' </summary>
    Dim myPCamera As Media.Media3D.PerspectiveCamera

    Dim myModel3DGroup As Media3D.Model3DGroup
    ''' <summary>
    ''' A Media.Color left at its default has all four channels zero, which makes it fully
    ''' transparent.
    ''' </summary>
    Dim lacouleur As Media.Color

    Dim material As Media3D.DiffuseMaterial

    Dim X_tole As Single
    Dim Y_tole As Single
    Dim Z_tole As Single

    ''' <summary>
    ''' The lat_ and ph_sym_ groups each hold six Single values with the same layout, three named a,
    ''' b, c and three after alpha, beta, gamma; both start at zero.
    ''' </summary>
    Dim lat_a As Single
    Dim lat_b As Single
    Dim lat_c As Single
    Dim lat_al As Single
    Dim lat_be As Single
    Dim lat_ga As Single
    Dim lasymdview As String

    Dim ph_sym_a As Single
    Dim ph_sym_b As Single
    Dim ph_sym_c As Single
    Dim ph_sym_alpha As Single
    Dim ph_sym_beta As Single
    Dim ph_sym_gamma As Single

    ''' <summary>
    ''' The three coordinate arrays are separate two-dimensional arrays, so one index pair refers to
    ''' matching entries in each only while all three are dimensioned alike.
    ''' </summary>
    Dim structure_phases_lues() As Structure_Phase
    Dim Atom_Coord_X(,) As Single
    Dim Atom_Coord_Y(,) As Single
    Dim Atom_Coord_Z(,) As Single

    Dim Atoms_Selected() As Integer
    Dim Enable_DGW As Boolean

    ''' <summary>
    ''' System.Drawing.Color defaults to Color.Empty, and its equality compares state and name as
    ''' well as ARGB, so Empty is not equal to Color.FromArgb(0, 0, 0, 0).
    ''' </summary>
    Dim Dummy_Color As System.Drawing.Color

    Dim fi1 As Single
    Dim fi0 As Single
    Dim fi2 As Single
    ''' <summary>
    ''' Vector3D is a structure, so axe_R starts as (0, 0, 0) and every assignment copies it.
    ''' </summary>
    Dim axe_R As Media3D.Vector3D
    Dim alphaanim As Single
    ''' <summary>
    ''' These are Single while the matching NumericUpDown values are Decimal, so moving values
    ''' between them needs a conversion.
    ''' </summary>
    Dim plan_h As Single
    Dim plan_k As Single
    Dim plan_l As Single

    ''' <summary>
    ''' leX, leY, leW and leH are four Integers named like a rectangle's position and size; they
    ''' stay zero until assigned.
    ''' </summary>
    Dim leX As Integer
    Dim leY As Integer
    Dim leW As Integer
    Dim leH As Integer
End Class
