' Sets up a form's per-instance state: small fixed-size working matrices and one Single map per
' pixel for each property, all allocated when the form is created. The pixel maps take their
' bounds from lo_EBSD at that moment, so they do not follow later changes to its pixel counts.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports NationalInstruments.DAQmx
Imports System.Security.Policy
Imports System.ComponentModel

Partial Public Class properties_ebsd
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form

    Private nbmat As Integer = -1
    ''' <summary>
    ''' The V coefficients are 1, √2 and 2, and the R ones are 1, 2 and 4, so each R value is the
    ''' square of its V value (√2 squared gives 2, rounded to Single).
    ''' </summary>
    Dim coeff1V As Single = 1
    Dim coeff2V As Single = Math.Sqrt(2)
    Dim coeff3V As Single = 2
    Dim coeff1R As Single = 1
    Dim coeff2R As Single = 2
    Dim coeff3R As Single = 4
    ''' <summary>
    ''' Visual Basic array bounds are inclusive, so (2, 2) gives a 3×3 array and PE_Dir holds 3×6
    ''' values.
    ''' </summary>
    Dim TE_Dir(2, 2) As Single
    Dim PE_Dir(2, 5) As Single
    Dim ER_Dir(2, 2) As Single
    Dim TC_Dir(2, 2) As Single
    Dim ML_Dir(2, 2) As Single
    ''' <summary>
    ''' An upper bound of NbpixX - 1 yields exactly NbpixX by NbpixY cells; a pixel count of 0 gives
    ''' a bound of -1 and an empty dimension.
    ''' </summary>
    Dim LA_PROP_MAP(ModulepublicDeclarations.lo_EBSD.NbpixX - 1, ModulepublicDeclarations.lo_EBSD.NbpixY - 1) As Single
    Dim LA_PROP_MAP_V(ModulepublicDeclarations.lo_EBSD.NbpixX - 1, ModulepublicDeclarations.lo_EBSD.NbpixY - 1) As Single
    Dim LA_PROP_MAP_R(ModulepublicDeclarations.lo_EBSD.NbpixX - 1, ModulepublicDeclarations.lo_EBSD.NbpixY - 1) As Single
    Dim LA_PROP_MAP_H(ModulepublicDeclarations.lo_EBSD.NbpixX - 1, ModulepublicDeclarations.lo_EBSD.NbpixY - 1) As Single
    Dim LA_PROP_BULK_V(ModulepublicDeclarations.lo_EBSD.NbpixX - 1, ModulepublicDeclarations.lo_EBSD.NbpixY - 1) As Single
    Dim LA_PROP_BULK_R(ModulepublicDeclarations.lo_EBSD.NbpixX - 1, ModulepublicDeclarations.lo_EBSD.NbpixY - 1) As Single
    Dim LA_PROP_BULK_H(ModulepublicDeclarations.lo_EBSD.NbpixX - 1, ModulepublicDeclarations.lo_EBSD.NbpixY - 1) As Single
    Dim LA_PROP_SHEAR_V(ModulepublicDeclarations.lo_EBSD.NbpixX - 1, ModulepublicDeclarations.lo_EBSD.NbpixY - 1) As Single
    Dim LA_PROP_SHEAR_R(ModulepublicDeclarations.lo_EBSD.NbpixX - 1, ModulepublicDeclarations.lo_EBSD.NbpixY - 1) As Single
    Dim LA_PROP_SHEAR_H(ModulepublicDeclarations.lo_EBSD.NbpixX - 1, ModulepublicDeclarations.lo_EBSD.NbpixY - 1) As Single
    Dim LA_PROP_YOUNG(ModulepublicDeclarations.lo_EBSD.NbpixX - 1, ModulepublicDeclarations.lo_EBSD.NbpixY - 1) As Single
    Dim LA_PROP_POISSON(ModulepublicDeclarations.lo_EBSD.NbpixX - 1, ModulepublicDeclarations.lo_EBSD.NbpixY - 1) As Single
    Dim LA_PROP_VICKERS(ModulepublicDeclarations.lo_EBSD.NbpixX - 1, ModulepublicDeclarations.lo_EBSD.NbpixY - 1) As Single
    Dim Akb(2, 2) As Single
    Dim scrot(2, 2) As Single
    ''' <summary>
    ''' Bounds of (6, 6) give 7×7 arrays, while voigt, Svoigt, Reuss and Hill at (5, 5) are 6×6.
    ''' </summary>
    Dim CompliV(6, 6) As Single
    Dim CompliR(6, 6) As Single
    Dim CompliH(6, 6) As Single
    Dim mat6(6, 6) As Single
    Dim SSSS(6, 6) As Single, voigt(5, 5) As Single, Svoigt(5, 5) As Single, Reuss(5, 5) As Single, Hill(5, 5) As Single

    Dim newpoint As Point = New Point
    Dim newsize As Size = New Size

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose, not from finalization, and the
            ' Finally block makes the base Dispose run even if this throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
