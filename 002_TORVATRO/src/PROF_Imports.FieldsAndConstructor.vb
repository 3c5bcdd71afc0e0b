Option Explicit On
Imports System
Imports System.Drawing

Partial Public Class PROF_Imports
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
#Disable Warning CA2213 ' Disposable fields should be disposed
#Enable Warning CA2213 ' Disposable fields should be disposed

    ''' <summary>
    ''' Array bounds are upper indices, so DT2_Entete holds 10 chars and DT2_Commentaires holds
    ''' exactly nbe_cour_max chars.
    ''' </summary>
    Public DT2_Entete(9), DT2_Commentaires(nbe_cour_max - 1) As Char
    Public DT2_Datte(9), DT2_Heure(9), DT2_Echantillon(239), DT2_tube(3) As Char

    Public Long_Onde_Moy As Single = 1.540598
    Public Coef_Calibration(12) As Double
    Public PBL_osVersion As OperatingSystem = Environment.OSVersion

    Public phikhiflag As Boolean = False

    ''' <summary>
    ''' Creel and Cimag hold the real and imaginary parts of one complex array, so their bounds must
    ''' stay equal.
    ''' </summary>
    Public Creel(45, 45, 46), Cimag(45, 45, 46) As Single ' COMPLEX

    Public data_CLMN_R(99451), data_CLMN_I(99451) As Single

    ''' <summary>
    ''' The literal 90 matches nbe_cour_max only while that constant stays 90.
    ''' </summary>
    Public XRY_bdf_inf2(12, 90, 361) As Single
    Public XRY_bdf_sup2(12, nbe_cour_max, 361) As Single
    Public XRY_DEFUCK(12, nbe_cour_max) As Single

    Dim words(1000) As String
    Dim hkltcf(20, 4) As Integer 'ffttccf variable
    Dim hkltcfDF(20, 4) As Integer 'ffttccf variable
    Dim nbpftcf As Integer = 0 ' compte le nombre de lignes d'un fichier ffttccf
    Dim nbpftcfDF As Integer = 0 ' compte le nombre de lignes d'un fichier ffttccf

    Dim Separateur(12) As String
    Dim codejtx As Integer = 2 ' 2 reflexions en ffttccf
    Dim NBpolefigure As Integer = 0
    Dim NBpolefigureCR As Integer = 0
    Dim hkl(20, 4) As String
    Dim tet2(20), tet(20), tet2bdf_inf(20), tet2bdf_sup(20) As Single
    Dim pasKhi(20), pasphi(20) As Single ' Passage en Single
    Dim nbe_cour(20), Nbe_cases(20) As Integer
    Dim XRY_Collimateur_Hauteur(20), XRY_Collimateur_Largeur(20) As Single
    Dim XRY_Fentes_Hauteur(20), XRY_Fentes_Largeur(20) As Single
    ''' <summary>
    ''' Bounds 20, nbe_cour_max and 361 give 21 x 91 x 362 cells per array.
    ''' </summary>
    Dim khi2(20, nbe_cour_max, 361), Phix2(20, nbe_cour_max, 361) As Single
    Dim intensite(20, nbe_cour_max, 361) As Single 'nbe_cour max, 360 degrés en x
    Dim bdf_inf2(20, nbe_cour_max, 361), bdf_sup2(20, nbe_cour_max, 361) As Single '2 choix smooth  1 ou 3, peric 1 ou 2
    Dim bdf_inf2read(20, nbe_cour_max, 361), bdf_sup2read(20, nbe_cour_max, 361) As Single '2 choix smooth  1 ou 3, peric 1 ou 2
    Dim defuck(20, nbe_cour_max), defucktcf(20, nbe_cour_max) As Single ' defuck sert pour avoir le defuck max
    Dim lestep(20) As Single
    Dim lasym(20) As String
    Dim pasKhiBG(20), pasKhiDF(20) As Single ' Passage en Single
    Dim nbe_courBG(20), nbe_courDF(20) As Integer
    Dim timeperstep(20) As Single
    Dim timeperstepBG(20) As Single
    ''' <summary>
    ''' Each of the four range arrays holds 501 entries, indices 0 to 500.
    ''' </summary>
    Dim Start_Range_header(500), End_Range_header(500), Start_Range_data(500), End_Range_data(500) As Integer
    Dim DirNameXrayS(0 To 20) As String
    Dim DataFileFullXrayS(0 To 20) As String
    Dim FileExtensionXrayS(0 To 20) As String
    Dim FileSansExtXrayS(0 To 20) As String
    Dim nbpo_crm(0 To 12) As Integer
    Dim Nb_Header(0 To 12) As Integer 'somme des pos_skip pour chacun des imports [0] : 1er import puis +nb_lignes_import  [1] : 2dimport + ...
    Dim Nb_ligne(0 To 12) As Long
    Dim Num_ligne_bloc_start(0 To 12), Num_ligne_bloc_end(0 To 12) As Long

    ''' <summary>
    ''' 0.174532925 / 10 is pi/180 radians per degree, so 90 degrees times rad gives about 1.5708.
    ''' </summary>
    Dim rad As Single = 0.174532925 / 10 ' degre --> radian
    Dim Lo_XIPF_imported As New XIPF
    Dim Four_phases(3) As Structure_Phase

    Dim newpoint As Point = New Point 'Preparation XY du Info Form2 
    Dim newsize As Size = New Size   'Preparation XY du Info Form2
    Private PROF(461, 2304) As Single
    ''' <summary>
    ''' XTET has 462 entries, one per first index of PROF.
    ''' </summary>
    Private XTET(461) As Single   'V6.2 max possible au 31 12 2016
    Private uxd_khi(2303) As Single   'V6.2 max possible au 31 12 2016 XTMAX_6
    Private uxd_phi(2303) As Single
    Private uxd_anode(1) As Char

    Public Sub New()
        ' Cet appel est requis par le concepteur.
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components may be Nothing when the designer created no components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally, the base form is disposed even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
