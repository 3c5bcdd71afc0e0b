' Declares part of a Windows Forms window: designer-held controls plus private single-precision
' arrays, object grids and integers that this partial class keeps as form state.
Imports System.ComponentModel
Imports System.Math
Imports TORVATRO.PhaseInverseSearch


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Phase_Plan_Param
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets event handlers bind to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents RB_style1 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel_label_style As System.Windows.Forms.Panel
    Friend WithEvents btn_load_phase As System.Windows.Forms.Button
    Friend WithEvents RB_Style3 As System.Windows.Forms.RadioButton

#Region "Private Subs"

    Private fit_fact_form As Single
    ''' <summary>
    ''' Declared without bounds, these arrays stay Nothing until assigned or sized with ReDim.
    ''' </summary>
    Private fit_FWHM() As Single
    Private fit_2theta() As Single

    ''' <summary>
    ''' Object elements let each cell hold a value of any type.
    ''' </summary>
    Dim Atom_Coord_X(,) As Object
    Dim Atom_Coord_Y(,) As Object
    Dim Atom_Coord_Z(,) As Object

    Private leX As Integer
    Private leY As Integer

    Private leW As Integer
    Private leH As Integer

#End Region

End Class
