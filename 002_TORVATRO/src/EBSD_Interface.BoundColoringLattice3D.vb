' Handles three buttons or menus on the EBSD form: picking a custom background colour, opening the
' components window only when FULLVERSION is true (otherwise showing an information message), and
' opening the 3D lattice window.
Imports TORVATRO.ModulepublicDeclarations
Imports System.Windows.Interop
Imports System.Windows.Media
Imports System.Environment
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports NationalInstruments.DAQmx
Imports Microsoft.Win32
Imports System.Windows.Media.Animation
Imports LiveCharts
Imports LiveCharts.Wpf
Imports System.Management
Imports System.Windows.Ink
Imports LiveCharts.Defaults
Imports System.Drawing.Drawing2D
Imports NationalInstruments
Imports PureHDF
Imports System.Windows

Partial Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    Private Sub ComboBoxColoringBG_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxColoringBG.SelectedIndexChanged
        ' The colour dialog opens only when the selected item text is exactly "Custom Color...";
        ' cancelling it leaves lacouleurduBG unchanged.
        If ComboBoxColoringBG.SelectedItem = "Custom Color..." Then
            If ColorDialog1.ShowDialog() = DialogResult.OK Then lacouleurduBG = ColorDialog1.Color
        End If
    End Sub

    Private Sub btn_idealdeso_Click(sender As Object, e As EventArgs) Handles btn_idealdeso.Click
        ' When FULLVERSION is true, the form is shown and the method returns before any message is
        ' built.
        If FULLVERSION Then
            My.Forms.Components_EBSD.Show()
            Return
        End If
        Dim d As String = "This function is only activated for registered users"
        Dim a As System.Windows.Forms.DialogResult
        Dim b As Boolean = False
        Dim c As Boolean = False
        Dim f As New MessageBox(d, b, c, "info")
        a = f.ShowDialog()
    End Sub

    Private Sub btn_lattice3D_Click(sender As Object, e As EventArgs) Handles btn_lattice3D.Click
        ' My.Forms returns the default instance, so repeated clicks show the same Lattice3D window
        ' instead of creating new ones.
        My.Forms.Lattice3D.Show()
    End Sub

#Region "BASE"
    ''' <summary>
    ''' Maps a Double to its display text; it stays Nothing until it is assigned.
    ''' </summary>
    Public Property MyFormatter As Func(Of Double, String)
#End Region

End Class
