' Holds the form's shared arrays and flags, builds its designer controls on construction, and
' frees the designer component container on dispose.
Imports System.Windows.Media
Imports System.Windows.Media.Animation
Imports WpfControlLibrary3D
Imports System.Drawing.Imaging
Imports System.Math
Imports NationalInstruments.DAQmx
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Partial Public Class PROFILES
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim Prof_Initialisation As Boolean = True
    Dim TablVal(7) As Integer
    ''' <summary>
    ''' An upper bound of 9 gives ten elements, indices 0 to 9, in each array.
    ''' </summary>
    Dim thetai(9) As Single, thetaf(9) As Single, picintens(9) As Single, FWHM(9) As Single, delta_picintens(9) As Single, delta_FWHM(9) As Single
    ''' <summary>
    ''' Bound 4 gives five elements, half the length of the arrays beside it.
    ''' </summary>
    Dim picPhase(9) As Integer, borne_inf_bdf(4) As Single, borne_sup_bdf(4) As Single, pichauteur(9) As Single
    Dim Xh(9) As Integer, Xk(9) As Integer, Xl(9) As Integer
    Dim compteurpoints(9) As Integer
    Dim sya(9) As Single, syb(9) As Single, syc(9) As Single, syal(9) As Single, sybe(9) As Single, syga(9) As Single, SF(9) As Single
    Dim deltaa(9) As Single, deltab(9) As Single, deltac(9) As Single, deltaal(9) As Single, deltabe(9) As Single, deltaga(9) As Single, deltaSF(9) As Single
    Dim couleurdroites(9) As System.Drawing.Color

    Dim nbbtn As Integer = 9
    Dim words(1000) As String
    Dim Flag_Lou As Boolean = False
    Dim Prof_Fit_OK As Boolean = False

    Dim Saute_NUD As Boolean = False
    Dim init_encours As Boolean = True
    Dim prof_Code_Fonction As Integer = 1
    Public prof_Nom_Fit_exe As String = "lect_intel.exe"
    Dim newpoint As New System.Drawing.Point
    Dim leresize As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run before other code touches the designer-built controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures the base Form dispose runs even if disposing components throws.
        Try
            ' Components are freed only on an explicit dispose, not during finalization, and only
            ' when the container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
