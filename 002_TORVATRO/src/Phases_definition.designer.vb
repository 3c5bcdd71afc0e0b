Partial Class Phases_Definition
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer
    Private cube As New System.Windows.Media.Media3D.Model3DGroup
    Private tole As New System.Windows.Media.Media3D.Model3DGroup
    Private myViewport3D As New System.Windows.Controls.Viewport3D()
    Private triangleMesh As New System.Windows.Media.Media3D.MeshGeometry3D()
    Private myModelVisual3D As New System.Windows.Media.Media3D.ModelVisual3D()
    Private myModelVisual3D_tole As New System.Windows.Media.Media3D.ModelVisual3D()
    Private axeX As New System.Windows.Media.Media3D.Model3DGroup
    Private axeY As New System.Windows.Media.Media3D.Model3DGroup
    Private axeZ As New System.Windows.Media.Media3D.Model3DGroup
    Private myModelVisual3D_axeX As New System.Windows.Media.Media3D.ModelVisual3D()
    Private myModelVisual3D_axeY As New System.Windows.Media.Media3D.ModelVisual3D()
    Private myModelVisual3D_axeZ As New System.Windows.Media.Media3D.ModelVisual3D()
    Private paxeX As New System.Windows.Media.Media3D.Model3DGroup
    Private paxeY As New System.Windows.Media.Media3D.Model3DGroup
    Private paxeZ As New System.Windows.Media.Media3D.Model3DGroup
    Private myModelVisual3D_paxeX As New System.Windows.Media.Media3D.ModelVisual3D()
    Private myModelVisual3D_paxeY As New System.Windows.Media.Media3D.ModelVisual3D()
    Private myModelVisual3D_paxeZ As New System.Windows.Media.Media3D.ModelVisual3D()

    Private arrete1 As New System.Windows.Media.Media3D.Model3DGroup

    Private atomes As New System.Windows.Media.Media3D.Model3DGroup

    Private myModelVisual3D_atomes As New System.Windows.Media.Media3D.ModelVisual3D
    Private myModelVisual3D_arrete1 As New System.Windows.Media.Media3D.ModelVisual3D
    Private rad As Single = Math.PI / 180
    Public Lambda As Single = 0.154


    Private Nom_Fich_Phase As String = mypath & "\INI_FILE_TORVATRO_phases.ini"

    Private PP(11) As System.Windows.Media.Media3D.Point3D

    Private MatRotH(2, 2) As Single
    Private MatRotR(2, 2) As Single
    Private MatProd(2, 2) As Single
    Private matInter(2, 2) As Single
    Private omega As Single = 3

    Public LesMatSyms(0) As System.Data.DataTable

    Private newpoint As New Point
    Private newsize As New Size

End Class
