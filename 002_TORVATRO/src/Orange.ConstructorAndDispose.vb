' Builds the Orange form from its designer-generated controls and releases them on disposal. It
' also holds the drawing pens and layout values that the form's other partial parts share.
Imports NationalInstruments.DAQmx
Imports System.Data.OleDb

Partial Public Class Orange
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Controls exist only after InitializeComponent returns, so nothing may touch them before this
    ''' call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if releasing the components
        ' throws.
        Try
            ' Components are released only on an explicit Dispose call, not when disposing is
            ' False.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form

    Dim Ratio_XY As Single = 3 / 4
    Dim myPen_anal As New Pen(Color.DodgerBlue, 2)
    Dim myPen_anal_HAADF As New Pen(Color.BlueViolet, 2)
    Dim myPen_circ As New Pen(Color.OrangeRed, 2)
    Dim myPen_rect As New Pen(Color.GreenYellow, 2)
    ''' <summary>
    ''' At 6 drawing units this marker is three times as wide as the 2-unit outline pens, so it
    ''' stands out over them.
    ''' </summary>
    Dim myPen_Point_Actuel As New Pen(Color.OrangeRed, 6)
    Dim myPen_fsd As New Pen(Color.Cyan, 2)
    Dim myPen_secteur As New Pen(Color.Yellow, 2)
    Dim myPen_cross As New Pen(Color.DodgerBlue, 2)

    '***************************************************************************************************************************************
    'Vidéo exclusif Orange commande PIFOC & Caméra
    '***************************************************************************************************************************************
    Dim LUCAM_Msg_Erreur(130) As String
    Dim LUCAM_Live_Update As Boolean = False

    Dim dec_panel_largeur As Integer = 30
    Dim dec_panel_hauteur As Integer = 120
    Dim leresize As Boolean = False

End Class
