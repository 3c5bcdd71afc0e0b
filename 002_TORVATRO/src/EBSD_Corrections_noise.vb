' Windows Forms dialog shell whose constructor builds its controls through InitializeComponent and
' whose Dispose releases the component container before the base form cleans up. Alongside the
' WithEvents controls it declares private counters, angle thresholds, per-pixel arrays and
' mouse-drag coordinates.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class EBSD_Corrections_noise
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents CB_plot_each_iter As CheckBox
    Friend WithEvents Label18 As Label
    Friend WithEvents btn_apply_current_map As Button
    Friend WithEvents RB_back_All_euler As RadioButton
    Friend WithEvents RB_back_BC As RadioButton
    Friend WithEvents Label3 As Label
    Friend WithEvents btn_show_unindexed As Button
    Friend WithEvents Label19 As Label
    Friend WithEvents ColorDialog1 As ColorDialog

    Private limage As Image
    Private saveW As Integer
    Private saveH As Integer
    Private ImageBMP As String
    Private nb_pix_zero As Integer = 0
    Private nb_point_corr As Integer
    ''' <summary>
    ''' Upper bound 7, so the array holds eight counters, indices 0 to 7.
    ''' </summary>
    Private total_nb_point_corr(7) As Integer
    Private BC_back_FLAG As Boolean
    Private nspike_corrected As Integer
    Private total_spike_corrected As Integer = 0
    Private grtolangnoise As Single
    Private noise_nbvoisin As Integer
    Private grtolangnoisespike As Single
    Private minneighspike As Integer
    ''' <summary>
    ''' These arrays are declared without bounds and stay Nothing until sized with ReDim.
    ''' </summary>
    Private Phi1_NR() As Single
    Private Phi0_NR() As Single
    Private Phi2_NR() As Single
    Private Phase_NR() As Single
    Private BC_NR() As Single
    Private pix_zero_sol() As Integer 'set of pixels in the zero solution
    Private quat_gbl() As Weldetec
    Private pix_zero_corr_nmoins1() As Integer
    Private switch As Integer = 0
    Private newpoint As New Point
    Private leX As Integer
    Private leY As Integer
    Private newsize As New Size
    Private leW As Integer
    Private leH As Integer
    Private IsDragging As Boolean = False
    Private StartPoint As Point
    Private StartPointini As Point
    Private LocalMousePosition As Point

    ''' <summary>
    ''' InitializeComponent must run first, otherwise the WithEvents control fields remain Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' AndAlso skips components.Dispose when the container was never created, and nothing
            ' is released when disposing is False.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Being in Finally, base disposal still runs if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
