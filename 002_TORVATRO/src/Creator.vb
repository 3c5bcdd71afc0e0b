' Declares the controls and the shared fields of the Creator form, which is a designer-generated
' partial class. The fields fall into groups: image size and per-phase counts, per-node and
' per-pixel arrays, per-phase grain and angle arrays, path pieces for files that are read and
' generated, and histogram statistics. A class-level Dim is Private, so only the few Public fields
' can be reached through a Creator instance. Every array field starts as Nothing and must be sized
' with ReDim before it is indexed.
Option Explicit On
Imports System.IO
Imports System.Management
Imports System.Drawing.Imaging
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Creator
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class bind to these controls' events through Handles
    ''' clauses, and Friend makes the controls reachable from anywhere in the assembly.
    ''' </summary>
    Friend WithEvents btn_tex_lay2 As Button
    Friend WithEvents CB_ran_lay2 As CheckBox
    Friend WithEvents CB_add_inclusion_mic As CheckBox
    Friend WithEvents CB_add_inclusion_lam As CheckBox
    Friend WithEvents CB_add_inclusion_tri As CheckBox
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column9 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents Column8 As DataGridViewTextBoxColumn
    Friend WithEvents TB_phase_name As TextBox
    Friend WithEvents Label35 As Label
    Friend WithEvents TB_SG As TextBox
    Friend WithEvents Label34 As Label
    Friend WithEvents btn_choose_phase As Button
    Friend WithEvents FlowLayoutPanel10 As FlowLayoutPanel
    Friend WithEvents Btn_menu_Microstructure As Button
    Friend WithEvents Btn_menu_Texture As Button
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents btn_menu_mic As Button
    Friend WithEvents btn_menu_lam As Button
    Friend WithEvents btn_menu_bic As Button
    Friend WithEvents btn_menu_inc As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel9 As Panel

    'Current image and sizes
    Dim nbindex As Integer
    Dim nbpixX As Integer
    Dim nbpixY As Integer
    Dim nbpix As Integer
    Dim nbphase As Integer
    ''' <summary>
    ''' The per-phase counts, sizes and speeds come in numbered triples, so these fields have room
    ''' for three phases.
    ''' </summary>
    Dim nbnodes_ph1 As Integer
    Dim nbnodes_ph2 As Integer
    Dim nbnodes_ph3 As Integer
    Dim grsize_ph1 As Single
    Dim grsize_ph2 As Single
    Dim grsize_ph3 As Single
    Dim nbnodes_total As Integer
    Dim vitesse_ph1 As Single
    Dim vitesse_ph2 As Single
    Dim vitesse_ph3 As Single
    Dim stepsize As Single
    Dim surfacemap As Single
    Dim surfacepix As Single
    Dim tabnodes() As Integer 'tableau N noeuds ayant comme valeur le n° du noeud
    Dim tabcolornodes() As Color
    Dim tabflagselect() As Boolean
    Dim tabpixcolor(,) As Color 'tableau deux dimensions au debut avec que 0 -> exemple 5x5   de 1 a 4 concerne le numero de la couleur de la phase 1 et de 11 a 156 concerne tout le reste
    ', donc l'information de la valeur du noeud/de sa phase est A MULTIPLIER PAR 10
    Dim tabpixflag(,) As Boolean
    ''' <summary>
    ''' In these two-dimensional per-pixel arrays, ReDim Preserve can change only the last
    ''' dimension, so changing the first size means reallocating and losing the contents.
    ''' </summary>
    Dim tabpixgrainID(,) As Integer
    Dim grsize_gen() As Single
    Dim grsize_gen_ph1() As Single
    Dim grsize_gen_ph2() As Single
    Dim grsize_gen_ph3() As Single
    Dim tabphasenodes() As Integer
    Dim tabphase(,) As Integer

    ''' <summary>
    ''' Each phase has its own grain-ID map, next to the combined tabpixgrainID.
    ''' </summary>
    Dim tabpixgrainID_ph1(,) As Integer
    Dim tabpixgrainID_ph2(,) As Integer
    Dim tabpixgrainID_ph3(,) As Integer

    Dim tab_grain_ph1() As Integer
    Dim tab_grain_ph2() As Integer
    Dim tab_grain_ph3() As Integer
    Dim tab_grain_lay1() As Integer
    Dim tab_grain_lay2() As Integer
    Dim tab_grain_lay3() As Integer

    ''' <summary>
    ''' Each phase has three Single arrays, and the _tout set follows the same pattern. Arrays that
    ''' are read with one shared index must be given the same length.
    ''' </summary>
    Dim phi1_ph1() As Single
    Dim phi0_ph1() As Single
    Dim phi2_ph1() As Single
    Dim phi1_ph2() As Single
    Dim phi0_ph2() As Single
    Dim phi2_ph2() As Single
    Dim phi1_ph3() As Single
    Dim phi0_ph3() As Single
    Dim phi2_ph3() As Single
    Dim phi1_tout() As Single
    Dim phi0_tout() As Single
    Dim phi2_tout() As Single

    Dim asy() As Single
    Dim bsy() As Single
    Dim csy() As Single
    Dim alsy() As Single
    Dim besy() As Single
    Dim gasy() As Single

    ''' <summary>
    ''' phase(,) is Single while tabphase(,) is Integer. With Option Strict off, copying 2.5 into
    ''' the Integer array gives 2, because Visual Basic rounds halves to the even number.
    ''' </summary>
    Dim phi1(,) As Single
    Dim phi0(,) As Single
    Dim phi2(,) As Single
    Dim phase(,) As Single

    'FILE READER
    Dim data_DirNameMICGEN As String
    Dim data_FileSansExtMICGEN As String
    Dim data_DataFileFullMICGEN As String
    Dim data_FileExtensionMICGEN As String

    Dim lacarte As Image
    ''' <summary>
    ''' An IEnumerable can hold a deferred LINQ query. If it does, each enumeration runs the query
    ''' again instead of reading stored values.
    ''' </summary>
    Dim nbuser2 As System.Collections.Generic.IEnumerable(Of Single)

    'HISTOGRAM GEN
    Dim HistMin As Single
    Dim HistMax As Single
    Dim HistNbEcha As Integer
    Dim HistClas As Integer
    Dim HistAmpl As Single
    Dim HistVal() As Single
    Dim HistValNb(,) As Single
    Dim letotal() As Single
    Dim moyenne As Single
    Dim ecartype As Single
    Dim variance As Single
    Dim savtreetext As String
    ''' <summary>
    ''' Being Public, these counts can be read or set directly on a Creator instance by other code
    ''' in the project.
    ''' </summary>
    Public TOO_generate_nbadded As Integer
    Public TOO_generate_nbfibre As Integer

    Dim data_DirNameGEN As String
    Dim data_FileSansExtGEN As String
    Dim data_DataFileFullGEN As String
    Dim data_FileExtensionGEN As String
    Dim leX As Integer
    Dim leY As Integer
    Dim leW As Integer
    Dim leH As Integer
    Dim leresize As Boolean

    ''' <summary>
    ''' Like the generated-file fields above, these four fields split one texture file path into its
    ''' directory, full name, extension and bare name. They are Public so that other code can read
    ''' them.
    ''' </summary>
    Public DirName_Tex_creator As String
    Public datafilefull_Tex_creator As String
    Public FileExtension_Tex_creator As String
    Public FileSansExt_Tex_creator As String

    Dim errphase As Integer
    Dim ErrCol As Integer
    Dim ErrVal As Integer
    Dim DataPhase As String

End Class
