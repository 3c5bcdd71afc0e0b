Imports System.Math
Imports TensileTest
'------------------------------------------------------------------------------------------------------------------
'
'Form DICO INDEXATION:
' Il s'agit du Form "principal" pour l'indexation.
' permet de lancer une indexation sur une image (OK_Click) en appelant les différentes fonctions d'indexation et
' d'affichage du panel
'
'-------------------------------------------------------------------------------------------------------------------


Partial Public Class Dico_Indexation
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form

    Private active_interface As Boolean = False

    ' Déclaration des variables utilisées :
    Dim euler1_found As Single = 0 ' Euler1 du best poiunt trouvé
    Dim euler0_found As Single = 0 ' Euler0 du best poiunt trouvé
    Dim euler2_found As Single = 0 ' Euler2 du best poiunt trouvé
    Dim phases_found As Single = 0 ' phase du best poiunt trouvé
    ''' <summary>
    ''' Start at -1 rather than 0, so an unset position stays distinct from pixel 0.
    ''' </summary>
    Dim x_ni As Integer = -1 ' Pixel en X
    Dim x_nj As Integer = -1 ' Pixel en Y
    Dim x_nk As Integer = -1 'numéro de l'image dans le lot
    Dim x_sommax As Double = 0.0 ' Le maximum de l'image
    Dim x_lasom As Integer = 0 ' Numéro d'une image dans un lot
    Dim x_largeur_pat As Integer ' pattern width of the loaded map, set in Load

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form is still disposed if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
