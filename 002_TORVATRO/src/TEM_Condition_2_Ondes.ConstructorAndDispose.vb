' Declares a Windows form's starting state, with empty lists, default colour, size and symbol
' values and every Boolean flag False, then builds its controls in the constructor and releases
' its component container on Dispose.
Partial Public Class TEM_Condition_2_Ondes
    Inherits System.Windows.Forms.Form

    Private to_us As Boolean = False

    Private sortColumn As Integer = -1
    Private sortOrder As System.Windows.Forms.SortOrder = System.Windows.Forms.SortOrder.None


    Private Bands As List(Of Band) = New List(Of Band)
    Private Mode As EditMode = EditMode.None

    Private la_dir_ZA As List(Of vecteur) = New List(Of vecteur)
    Private la_dir_ZA_integer As List(Of vecteur) = New List(Of vecteur)
    Private la_dir_ZA_PF As List(Of System.Drawing.PointF) = New List(Of System.Drawing.PointF)
    Private latailledir As Single = 10
    Private lacouleurdir As System.Drawing.Color = Color.Red
    Private active_interface As Boolean = False

    Private symb_dir_plan_1 As String = "("
    Private symb_dir_plan_2 As String = ")"

    Private mouspos_Xsav As Integer = -1
    Private mouspos_Ysav As Integer = -1


    Private seuil_sym_fdp As Single = 10
    Private hoverOnPoint As Boolean = False
    Private hoverOnBande As Boolean = False
    Private nbclick As Integer = 0
    Private familyspot_trouve As List(Of String) = New List(Of String)

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only when disposing is True, not during finalization, and
            ' only when a component container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is always disposed, even if releasing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form

End Class
