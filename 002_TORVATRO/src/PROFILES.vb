Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord.IO
Imports Accord.Math.Optimization.Losses
Imports Accord.MachineLearning
Imports Accord.Math
Imports Flee.PublicTypes
Imports System.Math
Imports System.Drawing.Imaging

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class PROFILES
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer


    ''' <summary>
    ''' Public, unlike the other state fields, so code outside this form can read and change it; it
    ''' starts as Nothing.
    ''' </summary>
    Public flagXRAYimport As String

    ''' TAILLE DES PANEL DE L'ONGLET PROF
    Private Panel_Prof_Integration_Taille As Taille
    Private Panel_Prof_ROI_Taille As Taille
    Private Panel_Prof_CalMet_TAille As Taille
    Private Panel_Prof_Calculation_Options_Taille As Taille
    Private Panel_Prof_Integration_Options_Taille As Taille
    Private Panel_GOF_Taille As Taille
    Private Panel_prof_bkg_Taille As Taille
    Private Panel_Prof_Absorption_Taille As Taille
    Private Panel_Prof_K_alpha_2_Taille As Taille
    Private Panel_Prof_Lorentz_Taille As Taille

    Private Panel_Prof_Plot_General_Taille As Taille
    Private Panel_Prof_Plot_ligne_Taille As Taille
    Private Panel_Prof_Plot_scale_Taille As Taille

    Private Panel_Austenite_Taille As Taille
    Private Panel_Strain_Taille As Taille

    Private PULSETEC_Premier_trace As Boolean
    Private Panalytical_Premier_trace As Boolean

    Private Fich_MES_Index_courant As Integer
    ''' <summary>
    ''' Peak rows carry suffixes 0 through 9, ten rows in all, so a loop 0 To Nb_Pic_Max reaches
    ''' every row while 1 To Nb_Pic_Max would skip Pan_0.
    ''' </summary>
    Private Const Nb_Pic_Max As Integer = 9

    ''' <summary>
    ''' One As clause applies to every name in the list, so all four of these are String, and all
    ''' start as Nothing.
    ''' </summary>
    Private prof_DirName, prof_DataFileFull, prof_FileExtension, prof_FileSansExt As String

    Private PRF_Profile As Integer                               ' numéro du profil affiché
    ''' <summary>
    ''' Bitmap and Graphics hold GDI+ resources; replacing either field without calling Dispose on
    ''' the old object keeps those resources alive until the finalizer runs.
    ''' </summary>
    Private imageFile2 As Bitmap
    Private myGraphics As Graphics
    Private wrp As Single                                       ' Résidu pondéré min
    Private wrp_bas As Single                                       ' Résidu pondéré min
    ''' <summary>
    ''' Integer stops at 2,147,483,647 and Visual Basic checks integer overflow by default, so a
    ''' total that goes past it raises OverflowException; 100,000 points of 30,000 counts each
    ''' already reach 3,000,000,000.
    ''' </summary>
    Private maxSom As Integer                               ' Somme max
    ''' <summary>
    ''' Both are Integer, while the peak intensities below are Single, so an intensity copied in
    ''' here loses its fractional part.
    ''' </summary>
    Private leMINintens, leMAXintens As Integer
    Private lemaxdugraph As Single                              ' valeur maximale du graphique ( sert a dessiner la repr graph)
    ''' <summary>
    ''' Single keeps about seven significant digits, so a 2theta of 123.456789 is held as about
    ''' 123.4568.
    ''' </summary>
    Private lemax2theta As Single                               ' valeur 2theta max
    Private lemin2theta As Single
    Private lemaxsom As Single
    Private nbfigu As Integer                                   ' Nb Figure
    ''' <summary>
    ''' This is the only Double table among the fit results; copying its values into the Single
    ''' arrays keeps only about seven significant digits.
    ''' </summary>
    Private coeffs(,) As Double                    ' valeur des coeffs Gauss + ordre
    ''' <summary>
    ''' These counters start at 0 and hold whatever the last run left until they are reset.
    ''' </summary>
    Private PROF_Nb_Calls As Integer
    Private PROF_Nb_Loops As Integer
    Private PROF_Nb_Big_Loops As Integer
    Private PROF_Precision As Single
    ''' <summary>
    ''' Starts at 0 while the phase controls are numbered 1 to 4, so until it is assigned it matches
    ''' no phase row.
    ''' </summary>
    Private selectedphase As Integer
    Private Declinaison_FDP(), Azimuth_FDP() As Single
    Private Aire() As Single  ' Facteur de correction pour FDP

    ''' Intensité integrée variables
    Private BIN_range As Single
    ''' <summary>
    ''' Single holds whole numbers exactly only up to 16,777,216; a count of 16,777,217 is stored as
    ''' 16,777,216.
    ''' </summary>
    Private BIN_nbval As Single
    Private BIN_WRP() As Single

    Private flagfit As Boolean



    Private nbphase_prof As Integer


    Private ErrCol As Integer            ' Numero de la colonne d'erruer possible
    Private ErrVal As Integer            ' Numero de la valeur d'erruer possible
    Private ErrPhase As Integer          ' Numero de la phase d'erruer possible
    Private DataPhase As String                          ' variable pour transférer les données vers relax / ou idl  

    Private prof_sym_a() As Single                         ' Tableau pour Relax
    Private prof_sym_b() As Single
    Private prof_sym_c() As Single
    Private prof_sym_alpha() As Single
    Private prof_sym_beta() As Single
    Private prof_sym_gamma() As Single

    Private lo_expf_local As EXPF                        'Variable Flée !!!

    'Déplacement de la fenetre zoom
    Private leX, leY As Integer
End Class
