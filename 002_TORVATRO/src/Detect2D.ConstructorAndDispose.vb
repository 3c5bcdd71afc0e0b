' Holds the state of a Windows Forms window: a drawing pen, drag and slider flags, ten-slot
' parameter arrays, and multi-dimensional arrays sized from nbe_fig_max and nbe_cour_max. Field
' initializers run first, then the constructor builds the designer controls. Dispose releases the
' designer's component container before the base form cleans up.
Imports System
Imports Accord
Imports Accord.Imaging
Imports Accord.Math
Imports Accord.Math.Geometry
Imports System.ComponentModel
Imports Accord.IO

Partial Public Class Detect2D
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form

    Public Compt_nb_point(nbe_fig_max, 120, 120) As Integer
    Private IsDragging As Boolean = False
    Private the_pen As New Pen(Color.GreenYellow, 3)
    Private FontName As String = "Arial"
    Private FontSize As Integer = nbe_fig_max
    Private TablVal(7) As Integer
    ''' <summary>
    ''' Visual Basic array bounds are inclusive, so thetai(9) holds ten entries, indices 0 to 9, and
    ''' the parallel arrays on these lines share that index.
    ''' </summary>
    Private thetai(9) As Single, thetaf(9) As Single, Gamma_inf(9) As Single, Gamma_sup(9) As Single
    Private picPhase(9) As Integer
    Private Pan_FDP_Visible(9) As Boolean
    Private Xh(9) As Integer, Xk(9) As Integer, Xl(9) As Integer
    Private sya(9) As Single, syb(9) As Single, syc(9) As Single, syal(9) As Single, sybe(9) As Single, syga(9) As Single, SF(9) As Single
    Private Quelle_Sym(9) As String
    Private couleurdroites(9) As Color
    Public Flag_Calcul_Auto As Boolean = False
    Public flag_sort As Boolean = True
    Private un_cliche_dum As New X_2D_Intens_detecteur
    ''' <summary>
    ''' Multiplying degrees by rad gives radians, for example 180 * rad equals Math.PI.
    ''' </summary>
    Private rad As Single = Math.PI / 180

    Public Coef_Calibration(12) As Double, DT2_Entete(9) As Char, DT2_Commentaires(nbe_cour_max - 1) As Char, DT2_Datte(9) As Char, _
               DT2_Heure(9) As Char, DT2_Echantillon(239) As Char, DT2_tube(3) As Char, Long_Onde_Moy As Single = 1.540598
    Public XRY_hkl(nbe_fig_max, 4) As Char, XRY_hkl_recal(nbe_fig_max, 4) As Integer, XRY_tet2(nbe_fig_max), XRY_tet(nbe_fig_max), XRY_tet2bdf_inf(nbe_fig_max), XRY_tet2bdf_sup(nbe_fig_max), XRY_pasKhi(nbe_fig_max), XRY_pasphi(nbe_fig_max) As Single, XRY_nbe_cour(nbe_fig_max), XRY_Nbe_cases(nbe_fig_max), XRY_Nbdonnees(nbe_fig_max) As Integer
    ''' <summary>
    ''' The third dimension's upper bound is nbe_cour_max + 30, so it holds 30 more entries than the
    ''' second dimension.
    ''' </summary>
    Public XRY_khi2(nbe_fig_max, nbe_cour_max, nbe_cour_max + 30), XRY_Phix2(nbe_fig_max, nbe_cour_max, nbe_cour_max + 30), XRY_intensite(nbe_fig_max, nbe_cour_max, nbe_cour_max + 30), XRY_Facteur_Cor(nbe_fig_max, nbe_cour_max, nbe_cour_max + 30) As Single
    Public XRY_Intensite_max(nbe_fig_max), XRY_Intensite_min(nbe_fig_max), XRY_Intensite_Norme_max(nbe_fig_max), XRY_Intensite_Norme_min(nbe_fig_max), XRY_Intensite_Corr_max(nbe_fig_max), XRY_Intensite_Corr_min(nbe_fig_max) As Single, XRY_bdf_inf2(nbe_fig_max, nbe_cour_max, nbe_cour_max + 30), XRY_bdf_sup2(nbe_fig_max, nbe_cour_max, nbe_cour_max + 30) As Single

    Private PRM_NOTES(140) As Char
    Private newpoint As New Point
    Private newsize As New Size
    Private leresize As Boolean = False
    Private Five_Phases(4) As Structure_Phase
    Private Slider_min_move As Boolean = False
    Private Slider_max_move As Boolean = False

    ''' <summary>
    ''' Field initializers such as the_pen and un_cliche_dum have already run when
    ''' InitializeComponent is called.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if releasing the components throws.
        Try
            ' When disposing is False, the components container is left untouched and only the
            ' base cleanup runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
