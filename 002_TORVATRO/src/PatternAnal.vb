' Declares part of a Windows Forms form class: designer-managed control fields, a few panel-size
' records, and form-level arrays and scalars for integrated intensities, radii, centre
' coordinates, sector angles and pattern stepping. Every member except GetTickCount is a field, so
' each value lives as long as the form instance and is shared by all members of the class. The
' controls are declared WithEvents, so methods of the class can bind to their events with Handles
' clauses.
Imports Accord
Imports Accord.Math
Imports Accord.Statistics
Imports System.ComponentModel
Imports System.Drawing.Bitmap
Imports System.Drawing.Imaging
Imports System.IO
Imports System.IO.Path
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.DataVisualization.Charting
Imports PureHDF
Imports NationalInstruments.DAQmx

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PatternAnal
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a new control to a WithEvents field detaches any Handles-bound methods from the
    ''' old object and attaches them to the new one. Each field is Nothing until it is assigned.
    ''' </summary>
    Friend WithEvents NUD_Size_Bound_custommap As System.Windows.Forms.NumericUpDown
    Friend WithEvents CB_GB_custommap As System.Windows.Forms.CheckBox
    Friend WithEvents Label325 As System.Windows.Forms.Label
    Friend WithEvents btn_tallaza_color_custommap As System.Windows.Forms.Button
    Friend WithEvents btn_custommap_colorbar As System.Windows.Forms.Button
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Panel_sector As System.Windows.Forms.Panel
    Friend WithEvents Panel_annular As System.Windows.Forms.Panel
    Friend WithEvents Panel_fsd As System.Windows.Forms.Panel
    Friend WithEvents Panel_rect As System.Windows.Forms.Panel
    Friend WithEvents Panel_Line As System.Windows.Forms.Panel
    Friend WithEvents CB_mask_ray As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NUD_ray_thickness As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_trim_X1_CC As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_trim_Y2_CC As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_trim_Y1_CC As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label320 As System.Windows.Forms.Label
    Friend WithEvents Label319 As System.Windows.Forms.Label
    Friend WithEvents NUD_trim_X2_CC As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label318 As System.Windows.Forms.Label
    Friend WithEvents Label317 As System.Windows.Forms.Label
    Friend WithEvents Panel_ray As System.Windows.Forms.Panel
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Map As System.Windows.Forms.Label

    ''' <summary>
    ''' ColorPalette has no public constructor, so an instance has to come from an image's Palette
    ''' property. Edits to it take effect only once it is assigned back to that property.
    ''' </summary>
    Dim GreyScalePalette8bits As ColorPalette

    ''' <summary>
    ''' Dim at class level declares a Private field, so these fields are visible only inside this
    ''' form class.
    ''' </summary>
    Dim directory As String
    Dim filename As String
    Dim Binning_X As Single
    Dim Binning_Y As Single
    ''' <summary>
    ''' Bitmap is IDisposable, so code that replaces one of these image fields is responsible for
    ''' disposing the previous image.
    ''' </summary>
    Dim imagecross As System.Drawing.Bitmap
    Dim lepixcurrent As Int32
    Dim PD2 As Int32
    Dim imageFile2 As Bitmap
    Dim myGraphics As Graphics

    ''' <summary>
    ''' Environment.TickCount counts milliseconds since system start as an Int32. It wraps to
    ''' negative values after about 24.9 days, so comparing two readings across the wrap needs care.
    ''' </summary>
    Private Function GetTickCount() As Integer
        Return Environment.TickCount
    End Function

    ' Proprietes des panels
    Private Panel_areas_Taille As Taille
    Private Panel_operations_Taille As Taille
    Private panel_subset_Taille As Taille

    ' Variables image d'analyse (intensités, positions, ...)
    Dim Intens_Integree_rect(,,) As Single
    Dim Intens_Integree_Circ(,) As Single
    Dim Intens_Integree_Annu(,) As Single
    Dim Intens_Integree_Annu_HAADF(,) As Single
    Dim Intens_Integree_Secteur(,,) As Single
    Dim Intens_Integree_Secteur_custom(,,) As Single

    Dim Intens_Cliche_Courant(,) As Int32
    Dim Rayon_Int As Int32
    Dim Rayon_Ext As Int32
    Dim Rayon_int2_Annu As Single
    Dim Rayon_int2_HAADF As Single
    Dim Rayon_Ext2_Annu As Single
    Dim Rayon_Ext2_HAADF As Single
    Dim Rayon_int_sect As Single
    Dim Rayon_Ext_sect As Single
    Dim Rayon_Circ As Single
    Dim rayon As Single
    Dim angle As Single
    Dim Nb_Secteur As Int32
    Dim indice_secteur As Int32
    ''' <summary>
    ''' These centre coordinates are integers. Converting a Single with CInt rounds to the nearest
    ''' value with ties to even, so 12.5 becomes 12 and 13.5 becomes 14.
    ''' </summary>
    Dim X_C As Int32
    Dim Y_C As Int32
    Dim X_dummy_Circ As Single
    Dim X_dummy_Annu As Single
    Dim X_dummy_HAADF As Single
    ''' <summary>
    ''' These per-sector arrays are one-dimensional and unsized until ReDim. Their length has to
    ''' cover every sector index used with them, or indexing throws IndexOutOfRangeException.
    ''' </summary>
    Dim X_dummy_Secteur() As Single
    Dim X_dummy_Secteur_custom() As Single
    Dim Intens_Integree_FSD(,,) As Single
    Dim Intens_Integree_CDF(,,) As Single
    Dim Intens_Integree_JET(,) As Single
    Dim intens(,) As Single
    Dim intensREF(,) As Single
    Dim intensREF1D() As Single
    Dim intens1D() As Single
    Dim intens_integre_RAY(,) As Single
    Dim lemaskray() As Int32
    Dim limage_corr_courante(,) As Single
    Dim pw_largeur As Int32
    Dim pw_hauteur As Int32

    'analyse profile
    Dim XXX As Single
    Dim YYY As Single

    Dim imgShowcc As Bitmap

    Dim ratio As Single
    Dim largeur As Single
    Dim nbpixKIKU As Int32
    Dim sav_center_X As Int32
    Dim sav_center_Y As Int32
    Dim leX As Int32
    Dim leY As Int32
    Dim leW As Int32
    Dim leH As Int32
    Dim leresize As Boolean
    Dim ledecY As Int32
    Dim alpha() As Single
    Dim Ray() As Single
    Dim leXc() As Single
    Dim leYc() As Single
    Dim anglestart() As Single
    Dim leray() As Single
    Dim lerayext() As Single
    Dim lerayint() As Single
    Dim Nb_Secteur_C As Int32
    ''' <summary>
    ''' The pixel counts and the ifois counter are integers, while the step sizes are Single, so
    ''' each step may be fractional.
    ''' </summary>
    Dim pat_nbpixX As Int32
    Dim pat_nbpixY As Int32
    Dim pat_ifois As Int32
    Dim pat_stepX As Single
    Dim pat_stepY As Single
End Class
