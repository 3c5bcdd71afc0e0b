' Declares the controls and private state of a Windows Forms form whose menu buttons and input
' groups cover three processes: rolling, ECAE and wire. Each process gets a parallel set of
' controls: X, Y and Z axis inputs plus an angle input, an "opposite" checkbox and an add-velocity
' button, all told apart by their _roll, _ecae and _wire suffixes. The remaining fields are
' private strings, Booleans, Singles and Integers that start at their type defaults until other
' code assigns them. The DesignerGenerated attribute tells the Visual Basic compiler to treat this
' as designer-maintained form code.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Flowlines
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes these controls reachable from anywhere in the assembly, and WithEvents lets
    ''' handlers attach through Handles clauses; assigning a new object to one of these fields moves
    ''' those handlers onto the new object.
    ''' </summary>
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_torvatro As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_die_length As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel10 As System.Windows.Forms.FlowLayoutPanel
    ''' <summary>
    ''' The three menu buttons are the only buttons in this group and follow the same process order
    ''' used by the suffixed inputs below.
    ''' </summary>
    Friend WithEvents Btn_menu_ROLLING As System.Windows.Forms.Button
    Friend WithEvents Btn_menu_ECAE As System.Windows.Forms.Button
    Friend WithEvents Btn_menu_WIRE As System.Windows.Forms.Button
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    ''' <summary>
    ''' A NumericUpDown holds its Value as a Decimal, so copying it into one of the Single fields
    ''' below rounds it to Single precision.
    ''' </summary>
    Friend WithEvents NUD_ecae_die_angle As System.Windows.Forms.NumericUpDown
    Friend WithEvents PB_Die_angle As System.Windows.Forms.PictureBox
    Friend WithEvents btn_add_vel_ecae As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btn_add_vel_wire As System.Windows.Forms.Button
    Friend WithEvents btn_add_vel_roll As System.Windows.Forms.Button
    ''' <summary>
    ''' This first suffixed set declares the angle input, then Z, Y and X; the wire and roll sets
    ''' repeat that exact order.
    ''' </summary>
    Friend WithEvents NUD_Rot_Angle_ecae As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Rot_Axis_Angle_ebsd As System.Windows.Forms.Label
    Friend WithEvents NUD_Rot_Axe_Z_ecae As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Z_Phi2_ebsd As System.Windows.Forms.Label
    Friend WithEvents Lbl_Y_Phi0_ebsd As System.Windows.Forms.Label
    Friend WithEvents NUD_Rot_Axe_Y_ecae As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_X_Phi1_ebsd As System.Windows.Forms.Label
    Friend WithEvents NUD_Rot_Axe_X_ecae As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Rot_Angle_wire As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents NUD_Rot_Axe_Z_wire As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents NUD_Rot_Axe_Y_wire As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents NUD_Rot_Axe_X_wire As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Rot_Angle_roll As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents NUD_Rot_Axe_Z_roll As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents NUD_Rot_Axe_Y_roll As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents NUD_Rot_Axe_X_roll As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' These checkboxes start unchecked, so Checked is False until the user or code sets it.
    ''' </summary>
    Friend WithEvents CB_opposite_roll As System.Windows.Forms.CheckBox
    Friend WithEvents CB_opposite_ecae As System.Windows.Forms.CheckBox
    Friend WithEvents CB_opposite_wire As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' These strings are Nothing until assigned.
    ''' </summary>
    Private workingdir As String

    Private outputfile As String

    Private outfull As String

    Private Title As String

    Private Speedupper As Single

    Private speedlower As Single

    Private Rotsense As Integer

    Private Tole_length As Single

    Private EntryThick As Single

    Private ExitThick As Single

    ''' <summary>
    ''' Every flag starts as False, so a test made before assignment behaves as if the flag were
    ''' never set.
    ''' </summary>
    Private flagtitle As Boolean

    Private flagspeedup As Boolean

    Private flagspeedlow As Boolean

    Private flagentry As Boolean

    Private flagexit As Boolean

    Private flagspeedratio As Boolean

    Private flagreduction As Boolean

    Private flagtot As Boolean

    Private flagtolelentgh As Boolean

    Private flagrollN_expo As Boolean

    Private flagtolelargeur As Boolean

    Private flagfrot As Boolean

    Private flagsigma0 As Boolean

    Private flagrollradius As Boolean

    ''' <summary>
    ''' Each Single here starts at 0, and Single division never throws: 1 / 0 yields Infinity and 0
    ''' / 0 yields NaN, so dividing by an unset field passes a silent non-number onward.
    ''' </summary>
    Private dielongueur As Single

    Private velup As Single

    Private velow As Single

    Private rolldiam As Single

    Private rollrayon As Single

    Private reduction As Single

    Private speedratio As Single

    Private switch As Boolean

    Private switchcam As Boolean

    Private glissement As Single

    Private VEnT As Single

    Private VExT As Single

    Private VEnB As Single

    Private VExB As Single

    Private Tempsessai As Single

    Private N_expo As Single

    Private hn As Single

    Private thetan As Single

    Private arhs As Single

    Private mfrot As Single

    Private angleattaque As Single

    Private xneutre As Single

    Private ForceLam As Single

    Private CoupleLam As Single

    Private puissanceLam As Single

    Private sigma0 As Single

    Private rayondef As Single

    Private nuroll As Single

    Private Eroll As Single

    Private largeurbande As Single

    Private EQVM As Single

    ''' <summary>
    ''' These four Integers and the Boolean after them start at 0 and False respectively.
    ''' </summary>
    Private leX As Integer

    Private leY As Integer

    Private leW As Integer

    Private leH As Integer

    Private leresize As Boolean

    ''' <summary>
    ''' Like the other Single fields, these hold about seven significant digits, so a value such as
    ''' 1234.5678 is stored only approximately.
    ''' </summary>
    Private R1 As Single

    Private R2 As Single

    Private DA As Single

    Private AA As Single

    Private VF As Single

End Class
