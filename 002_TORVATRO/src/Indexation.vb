' Declares part of the Indexation form: its designer-made buttons, tab pages and panels, image and
' calibration fields for pattern work, filter settings, and native entry points in DLL1.dll. The
' native subs take every argument ByRef, so each call hands the library a pointer per argument,
' and any value the library writes lands back in the caller's variable. The fields here are state
' shared across the form's code, and nothing in this part assigns them.
Imports System.Runtime.InteropServices
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Indexation
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Btn_menu_Mode_Spot As System.Windows.Forms.Button
    Friend WithEvents Btn_menu_Advanced As System.Windows.Forms.Button
    Friend WithEvents Btn_menu_Materials As System.Windows.Forms.Button
    Friend WithEvents Panel81 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The tab pages below are separate fields, and which of them this control holds depends on how
    ''' the form is built.
    ''' </summary>
    Friend WithEvents Tab_Control_INDEXATION As System.Windows.Forms.TabControl
    Friend WithEvents TAB_My_Data As System.Windows.Forms.TabPage
    Friend WithEvents TAB_Filtering As System.Windows.Forms.TabPage
    Friend WithEvents TAB_Calibration As System.Windows.Forms.TabPage
    Friend WithEvents TAB_Indexation As System.Windows.Forms.TabPage
    Friend WithEvents TAB_Mode_Spot As System.Windows.Forms.TabPage
    Friend WithEvents TAB_Advanced As System.Windows.Forms.TabPage
    Friend WithEvents TAB_Materials As System.Windows.Forms.TabPage
    Friend WithEvents TAB_Poub As System.Windows.Forms.TabPage
    Friend WithEvents Panel76 As System.Windows.Forms.Panel
    Friend WithEvents Panel78 As System.Windows.Forms.Panel
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents PictureBox_torvatro As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class attach to this dialog's events.
    ''' </summary>
    Friend WithEvents SaveFileDialog_indexation As System.Windows.Forms.SaveFileDialog

#Region "************* woriking on Pattern in memory acquisition *************"
    ''' <summary>
    ''' These Image fields stay Nothing until some code assigns them, so readers must check for
    ''' Nothing before drawing or saving.
    ''' </summary>
    Dim limageFSD As Image
    Dim limageFSD_NB As Image
    Dim limageBDF As Image
    ''' <summary>
    ''' A single As clause covers both names, so both fields are Image.
    ''' </summary>
    Dim limage_raw_pat, limage_cor_pat As Image

    Dim lepix_courant_background_correction As Integer ' tris des pixels
    Dim lepix_courant_calibration As Integer


    Dim la_calibration As structure_calibration

#End Region


#Region "************* Differents Variables *************"

    Private imgShowcc As Bitmap
    Private newpoint As Point
    Private leX As Integer
    Private leY As Integer
    Private newsize As Size
    Private leW As Integer
    Private leH As Integer

    ' ||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||
    '                                    ============= TAB Filtering Variables =============
    Dim color_code As String
    Dim FilterName As String

    ''' <summary>
    ''' Boolean fields start False, so a new form begins unnormalised, unfiltered and with no
    ''' background image loaded.
    ''' </summary>
    Dim IsNormalised As Boolean
    Dim IsFiltered As Boolean

    Dim BkgdImage_IsLoaded As Boolean
    Dim NormThreshold As Single
    Dim FilterCodeNb As Integer
    Dim Binning_bdf As Integer
    '==================================================================================================


    Dim Err As Integer
    Dim DLL_Opt1 As Single, DLL_Opt2 As Single, DLL_Opt3 As Single, DLL_Opt4 As Single
    ''' <summary>
    ''' In a VB.NET Dim, the one As Single applies to every name in the list, so all five fields are
    ''' Single.
    ''' </summary>
    Dim Gaussian_Radius, FFT_Fc_High, FFT_Fc_Low, FFT_Wd_High, FFT_Wd_Low As Single

    ' ||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||

#End Region

#Region "************* Indexation System *************"
    ''' <summary>
    ''' No calling convention or CharSet is set, so the platform default applies, and native
    ''' signatures must match argument order and types exactly.
    ''' </summary>
    <DllImport("DLL1.dll")>
    Public Shared Sub Radon_Transform_Pre(ByRef Largeur As Integer, ByRef Hauteur As Integer, ByRef Nb_Theta As Integer, ByRef Nb_Rho As Integer, ByRef le_Kikuchi As Double, ByRef Le_Nb_Radon As Integer, ByRef Les_incides_Radon As Integer, ByRef La_Radon_Filtre As Double)
    End Sub
    <DllImport("DLL1.dll")>
    Public Shared Sub Radon_Transform_Filtre(ByRef Largeur As Integer, ByRef Hauteur As Integer, ByRef Nb_Theta As Integer, ByRef Nb_Rho As Integer, ByRef le_Kikuchi As Double, ByRef La_Radon As Double, ByRef La_Radon_Filtre As Double)
    End Sub
    <DllImport("DLL1.dll")>
    Public Shared Sub Radon_Transform(ByRef Largeur As Integer, ByRef Hauteur As Integer, ByRef Nb_Theta As Integer, ByRef Nb_Rho As Integer, ByRef le_Kikuchi As Double, ByRef La_Radon As Double)
    End Sub
    ''' <summary>
    ''' The two test subs put Nb_Theta and Nb_Rho before Largeur and Hauteur, the reverse of the
    ''' Radon subs, so callers must follow each declaration's order.
    ''' </summary>
    <DllImport("DLL1.dll")>
    Public Shared Sub Test_DLL_Integer(ByRef Nb_Theta As Integer, ByRef Nb_Rho As Integer, ByRef Largeur As Integer, ByRef Hauteur As Integer, ByRef le_Kikuchi As Integer, ByRef La_Radon As Integer)
    End Sub
    <DllImport("DLL1.dll")>
    Public Shared Sub Test_DLL_Single(ByRef Nb_Theta As Integer, ByRef Nb_Rho As Integer, ByRef Largeur As Integer, ByRef Hauteur As Integer, ByRef le_Kikuchi As Single, ByRef La_Radon As Single)
    End Sub

#End Region

End Class
