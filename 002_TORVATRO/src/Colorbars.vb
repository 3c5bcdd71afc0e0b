' Designer part of a form that shows several color bars, each as a label paired with a picture
' box, plus a sector check box; Dispose releases the designer's component container before the
' base form cleans itself up.
Imports System.Drawing.Imaging
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class Colorbars
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes MyBase.Dispose run even if disposing the components throws.
        Try
            ' Components are released only on explicit disposal and only if the designer created a
            ' container.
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
    ''' WithEvents lets event handlers in other parts of this partial class attach to these controls
    ''' with Handles.
    ''' </summary>
    Friend WithEvents lbl_colorbar_TORVATRO_SPECTRE As Label
    Friend WithEvents PB_colorbar_TORVATRO_SPECTRE As PictureBox
    Friend WithEvents lbl_colorbar_TORVATRO_SOLAR As Label
    Friend WithEvents PB_colorbar_TORVATRO_SOLAR As PictureBox
    Friend WithEvents PB_colorbar_TORVATRO_COLORS As PictureBox
    Friend WithEvents lbl_colorbar_TORVATRO_COLORS As Label
    Friend WithEvents CB_sector As CheckBox
    Friend WithEvents lbl_colorbar_BLINDLESS__TOL As Label
    Friend WithEvents lbl_colorbar_BLINDLESS_WONG As Label
    Friend WithEvents lbl_colorbar_BLINDLESS__IBM As Label
    Friend WithEvents PB_colorbar_BLINDLESS__TOL As PictureBox
    Friend WithEvents PB_colorbar_BLINDLESS__IBM As PictureBox
    Friend WithEvents PB_colorbar_BLINDLESS_WONG As PictureBox

    Dim Code_Colorbar As String

    Private sizecolorbarbouton As SizeF
    Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().

    End Sub
    ''' <summary>
    ''' Created with the form, newpoint and newsize start as (0,0) and 0x0, never Nothing.
    ''' </summary>
    Private newpoint As New System.Drawing.Point
    Private leX As Integer

    Private leY As Integer
    Private newsize As New System.Drawing.Size

    Private leW As Integer

    Private leH As Integer

End Class
