' Windows Forms form class for a triangle view: Dispose releases the designer's component
' container before the base form cleans up, and the constructor builds the declared buttons,
' numeric input, picture box, panels and nested split containers through InitializeComponent. Two
' angle bounds are kept as private state.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class triangle_standart
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees the base form is disposed even if releasing the component
        ' container throws.
        Try
            ' The container is released only on an explicit Dispose call, not on the finalizer
            ' path where disposing is False, and is skipped when no designer components exist.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers attach to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents Button8 As Button
    Friend WithEvents NumericUpDown1 As NumericUpDown
    Friend WithEvents SplitContainer32 As SplitContainer
    Friend WithEvents SplitContainer30 As SplitContainer
    Friend WithEvents SplitContainer28 As SplitContainer
    Friend WithEvents SplitContainer26 As SplitContainer
    Friend WithEvents SplitContainer27 As SplitContainer
    Friend WithEvents SplitContainer29 As SplitContainer
    Friend WithEvents SplitContainer31 As SplitContainer
    Friend WithEvents SplitContainer43 As SplitContainer
    Friend WithEvents SplitContainer40 As SplitContainer
    Friend WithEvents SplitContainer37 As SplitContainer
    Friend WithEvents SplitContainer34 As SplitContainer
    Friend WithEvents SplitContainer33 As SplitContainer
    Friend WithEvents SplitContainer36 As SplitContainer
    Friend WithEvents SplitContainer35 As SplitContainer
    Friend WithEvents SplitContainer39 As SplitContainer
    Friend WithEvents SplitContainer38 As SplitContainer
    Friend WithEvents SplitContainer42 As SplitContainer
    Friend WithEvents SplitContainer41 As SplitContainer
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents SplitContainer46 As SplitContainer
    Friend WithEvents SplitContainer44 As SplitContainer
    Friend WithEvents SplitContainer45 As SplitContainer
    Friend WithEvents SplitContainer51 As SplitContainer
    Friend WithEvents SplitContainer49 As SplitContainer
    Friend WithEvents SplitContainer47 As SplitContainer
    Friend WithEvents SplitContainer48 As SplitContainer
    Friend WithEvents SplitContainer50 As SplitContainer
    Friend WithEvents SplitContainer53 As SplitContainer
    Friend WithEvents SplitContainer52 As SplitContainer
    Friend WithEvents SplitContainer54 As SplitContainer
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel1 As Panel

    ''' <summary>
    ''' The bounds start at opposite extremes, 0 for the maximum and 3π ≈ 9.42 for the minimum, so
    ''' an angle such as 1.2 would exceed the one and fall below the other when compared.
    ''' </summary>
    Private maxteta2 As Single = 0
    Private minteta2 As Single = 3 * Math.PI

    ''' <summary>
    ''' InitializeComponent must run first so the controls exist before anything uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
