Partial Public Class PatternAnal
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim myPen_anal As New System.Drawing.Pen(System.Drawing.Color.DodgerBlue, 2)
    Dim myPen_anal_HAADF As New System.Drawing.Pen(System.Drawing.Color.BlueViolet, 2)
    Dim myPen_circ As New System.Drawing.Pen(System.Drawing.Color.OrangeRed, 2)
    Dim myPen_rect As New System.Drawing.Pen(System.Drawing.Color.GreenYellow, 2)
    Dim myPen_fsd As New System.Drawing.Pen(System.Drawing.Color.Cyan, 2)
    Dim myPen_secteur As New System.Drawing.Pen(System.Drawing.Color.Yellow, 2)

    ''' <summary>
    ''' Alpha 64 of 255 keeps profile lines about 25% opaque over the image, in the circle and
    ''' analysis pens' colours.
    ''' </summary>
    Dim myPen_Profile_X As New Pen(Color.FromArgb(64, 255, 69, 0), 4)
    Dim myPen_Profile_Y As New Pen(Color.FromArgb(64, 30, 144, 255), 4)

    Dim hauteur As Single = 2
    ''' <summary>
    ''' Initializers run in declaration order and largeur has none, so Nb_PX starts at 0; Nb_PY
    ''' takes hauteur's 2.
    ''' </summary>
    Dim Nb_PX As Integer = CInt(largeur)
    Dim Nb_PY As Integer = CInt(hauteur)

    Dim newpoint As New Point
    Dim newsize As New Size

    Public Sub New()
        InitializeComponent()
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally runs the base Dispose even if disposing components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            If disposing Then
                myPen_anal.Dispose()
                myPen_anal_HAADF.Dispose()
                myPen_circ.Dispose()
                myPen_rect.Dispose()
                myPen_fsd.Dispose()
                myPen_secteur.Dispose()
                myPen_Profile_X.Dispose()
                myPen_Profile_Y.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
