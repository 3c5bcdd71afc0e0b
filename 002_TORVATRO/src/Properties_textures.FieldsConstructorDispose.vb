' Declares the state behind a Windows Forms window: the constructor builds its controls, Dispose
' releases them, and the fields hold grids, tensors and 6x6 matrices. Field initializers run in
' declaration order, so the grid sizes come from stepprop before laprp is allocated.
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting


Partial Public Class Properties_textures
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is still disposed even if releasing the
        ' components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form

    Private nbmat As Integer = -1
    Private lecode_type_data As String = ""
    ''' <summary>
    ''' With stepprop = 1, nbalpha = CInt(360/1 - 1) = 359 and nbbeta = 89; with stepprop = 2 they
    ''' would be 179 and 44.
    ''' </summary>
    Private stepprop As Integer = 1 '"si step=1° alors nbalpha=359 et nbbeta=89 
    Private nbalpha As Integer = CInt(360 / stepprop - 1)
    Private nbbeta As Integer = CInt(90 / stepprop - 1)
    ''' <summary>
    ''' VB upper bounds are inclusive, so this holds (nbalpha+1) x (nbbeta+1) values, which is 360 x
    ''' 90 at a step of 1.
    ''' </summary>
    Private laprp(nbalpha, nbbeta) As Single
    Private rad As Object = Math.PI / 180

    Private lemaxprop As Single = 0.0
    ''' <summary>
    ''' Minimum and maximum start at opposite extremes: any value below 1.0E+6 lowers the minimum,
    ''' and any value above 0 raises the maximum.
    ''' </summary>
    Private leminprop As Single = 1.0E+6
    Private newpoint As System.Drawing.Point = New System.Drawing.Point()


    Private newsize As System.Drawing.Size = New System.Drawing.Size()
    Dim fgtdg(361, 181, 361) As Single

    ''' <summary>
    ''' Each index runs from 0 to 2, so these are 3x3x3x3 fourth-rank arrays.
    ''' </summary>
    Dim Tmoy4(2, 2, 2, 2) As Single
    Dim Smoy4(2, 2, 2, 2) As Single
    Dim Hmoy4(2, 2, 2, 2) As Single

    Dim SSSS(6, 6) As Single
    Dim Tkb4(2, 2, 2, 2) As Single
    Dim mat6(6, 6) As Single
    ''' <summary>
    ''' Bounds 0..5 give 6x6 matrices, the size of Voigt notation.
    ''' </summary>
    Dim voigt(5, 5) As Single
    Dim Svoigt(5, 5) As Single
    Dim coeff1R As Single = 1
    Dim coeff2R As Single = 2
    Dim coeff3R As Single = 4
    Dim scrot(2, 2) As Single
    Dim Reuss(5, 5) As Single
    Dim Hill(5, 5) As Single
    Dim CompliV(6, 6) As Single
    Dim CompliR(6, 6) As Single
    Dim CompliH(6, 6) As Single

    ''' <summary>
    ''' The last two bounds are fixed at 359 and 89, matching nbalpha and nbbeta only when stepprop
    ''' is 1.
    ''' </summary>
    Dim TDirEvery(2, 2, 2, 2, 359, 89) As Single
    Dim SDirEvery(2, 2, 2, 2, 359, 89) As Single
    Dim TE_Dir(2, 2) As Single
    Dim PE_Dir(2, 5) As Single
    Dim ER_Dir(2, 2) As Single
    Dim TC_Dir(2, 2) As Single
    Dim ML_Dir(2, 2) As Single

    Dim Akb(2, 2) As Single


End Class
