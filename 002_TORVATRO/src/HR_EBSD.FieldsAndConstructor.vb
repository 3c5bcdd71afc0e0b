' Holds the form-wide state of the HR_EBSD form and handles its construction and disposal. The
' state covers colours, 3×3 transformation tables, grain and area lists, parallel-work
' bookkeeping, a long series of MAP instances and a set of WPF 3D objects. Every field is created
' together with the form instance. Class-level Dim fields are private to HR_EBSD but shared by all
' parts of this partial class, so they act as instance-wide state rather than per-call data. The
' constructor only runs InitializeComponent, and Dispose releases the designer's components
' container before handing off to the base Form.
Imports System.ComponentModel
Imports System.Data.Common
Imports System.Windows.Media.Media3D

Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form

    'REMARQUE : la déclaration suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.

    Dim Grain_PolygonList As New List(Of Point())
    Dim EventsOn As Boolean = False


    ''' <summary>
    ''' The two grays are built from explicit RGB components and the other four reuse named colours.
    ''' They are ordinary instance fields, not constants, so any part of the class can reassign them
    ''' at run time.
    ''' </summary>
    Dim Color_ATEXdkgray As Color = Color.FromArgb(38, 46, 54)
    Dim Color_ATEXltgray As Color = Color.FromArgb(68, 76, 84)
    Dim Color_ATEXgreen As Color = Color.GreenYellow
    Dim Color_ATEXred As Color = Color.OrangeRed
    Dim Color_ATEXblue As Color = Color.DodgerBlue
    Dim Color_ATEXwhite As Color = Color.GhostWhite

    ''' <summary>
    ''' In VB the (2, 2) gives upper bounds, not sizes, so each table is 3×3 (indices 0 to 2). It
    ''' holds Double zeros until something fills it.
    ''' </summary>
    Dim TAB_Config_MatPass_CSm_to_CS1(2, 2) As Double
    Dim TAB_Config_MatPass_CS1_to_CSc(2, 2) As Double
    Dim TAB_Config_MatPass_CSm_to_CSd(2, 2) As Double
    Dim TAB_Config_MatPass_CS1_to_CSd(2, 2) As Double
    ''' <summary>
    ''' Starts at 325 and, as a plain field, can be changed while the form runs.
    ''' </summary>
    Dim Panel_TAB_Pattern_Filter_H_sans_opt As Integer = 325
    Dim TAB_Pattern_Map_MouseMoveOn As Boolean = False
    ''' <summary>
    ''' Upper bound 2 gives three Single elements each (indices 0, 1, 2), all zero at creation.
    ''' </summary>
    Dim TAB_DIC_OptDist_BC_Ki(2) As Single
    Dim TAB_DIC_OptDist_BC_Pi(2) As Single

    ''' <summary>
    ''' These lists start empty, so code reading them must allow for a count of zero until they are
    ''' filled.
    ''' </summary>
    Dim TAB_Map_Area_GrainList As New List(Of Integer)
    Dim TAB_Map_Area_Crit_GrainList As New List(Of Integer)
    Dim TAB_Map_Area_FreeShape_Vertices As New List(Of PointF)
    ''' <summary>
    ''' Upper bound 3 gives four Integer slots, indices 0 to 3. The second array has the same shape
    ''' as the first.
    ''' </summary>
    Dim TAB_Sol_Cmp_Time(3) As Integer
    Dim TAB_Sol_Cmp_Time___ResumeAnalysis(3) As Integer
    Dim PARA_CoreID_Queue As New List(Of Integer)
    Dim PARA_Tasks_List As New List(Of Integer)
    ''' <summary>
    ''' A Stopwatch created with New is stopped and at zero elapsed time until Start is called.
    ''' </summary>
    Dim PARA_Watch As New Stopwatch

    ''' <summary>
    ''' Each MAP is created with New when the form is constructed, so none of these fields is
    ''' Nothing unless it is reassigned later.
    ''' </summary>
    Dim Map___W32_Index_CS1 As New MAP
    Dim Map___W13_Index_CS1 As New MAP
    Dim Map___W21_Index_CS1 As New MAP
    Dim Map___Deso_Indexing As New MAP
    Dim Map___Deso_________ As New MAP
    Dim Map___W32_______CS1 As New MAP
    Dim Map___W13_______CS1 As New MAP
    Dim Map___W21_______CS1 As New MAP
    Dim Map___W32_______CS2 As New MAP
    Dim Map___W13_______CS2 As New MAP
    Dim Map___W21_______CS2 As New MAP
    Dim Map___W32_______CSc As New MAP
    Dim Map___W13_______CSc As New MAP
    Dim Map___W21_______CSc As New MAP
    Dim Map___E11_______CS1 As New MAP
    Dim Map___E12_______CS1 As New MAP
    Dim Map___E13_______CS1 As New MAP
    Dim Map___E22_______CS1 As New MAP
    Dim Map___E23_______CS1 As New MAP
    Dim Map___E33_______CS1 As New MAP
    Dim Map___E11_______CS2 As New MAP
    Dim Map___E12_______CS2 As New MAP
    Dim Map___E13_______CS2 As New MAP
    Dim Map___E22_______CS2 As New MAP
    Dim Map___E23_______CS2 As New MAP
    Dim Map___E33_______CS2 As New MAP
    Dim Map___E11_______CSc As New MAP
    Dim Map___E12_______CSc As New MAP
    Dim Map___E13_______CSc As New MAP
    Dim Map___E22_______CSc As New MAP
    Dim Map___E23_______CSc As New MAP
    Dim Map___E33_______CSc As New MAP
    Dim Map___EVM__________ As New MAP
    Dim Map___SVM__________ As New MAP
    Dim Map___S11_______CS1 As New MAP
    Dim Map___S12_______CS1 As New MAP
    Dim Map___S13_______CS1 As New MAP
    Dim Map___S22_______CS1 As New MAP
    Dim Map___S23_______CS1 As New MAP
    Dim Map___S33_______CS1 As New MAP
    Dim Map___S11_______CS2 As New MAP
    Dim Map___S12_______CS2 As New MAP
    Dim Map___S13_______CS2 As New MAP
    Dim Map___S22_______CS2 As New MAP
    Dim Map___S23_______CS2 As New MAP
    Dim Map___S33_______CS2 As New MAP
    Dim Map___S11_______CSc As New MAP
    Dim Map___S12_______CSc As New MAP
    Dim Map___S13_______CSc As New MAP
    Dim Map___S22_______CSc As New MAP
    Dim Map___S23_______CSc As New MAP
    Dim Map___S33_______CSc As New MAP
    Dim Map__a12_Index__CS1 As New MAP
    Dim Map__a21_Index__CS1 As New MAP
    Dim Map__a13_Index__CS1 As New MAP
    Dim Map__a23_Index__CS1 As New MAP
    Dim Map__a33_Index__CS1 As New MAP
    Dim Map__anorm_Indexing As New MAP
    Dim Map__a12_Total__CS1 As New MAP
    Dim Map__a21_Total__CS1 As New MAP
    Dim Map__a13_Total__CS1 As New MAP
    Dim Map__a23_Total__CS1 As New MAP
    Dim Map__a33_Total__CS1 As New MAP
    Dim Map__a12_Kappa__CS1 As New MAP
    Dim Map__a21_Kappa__CS1 As New MAP
    Dim Map__a13_Kappa__CS1 As New MAP
    Dim Map__a23_Kappa__CS1 As New MAP
    Dim Map__a33_Kappa__CS1 As New MAP
    Dim Map__a13_CurlE__CS1 As New MAP
    Dim Map__a23_CurlE__CS1 As New MAP
    Dim Map__a33_CurlE__CS1 As New MAP
    Dim Map__a12_Total__CSc As New MAP
    Dim Map__a21_Total__CSc As New MAP
    Dim Map__a13_Total__CSc As New MAP
    Dim Map__a23_Total__CSc As New MAP
    Dim Map__a33_Total__CSc As New MAP
    Dim Map__a12_Kappa__CSc As New MAP
    Dim Map__a21_Kappa__CSc As New MAP
    Dim Map__a13_Kappa__CSc As New MAP
    Dim Map__a23_Kappa__CSc As New MAP
    Dim Map__a33_Kappa__CSc As New MAP
    Dim Map__a13_CurlE__CSc As New MAP
    Dim Map__a23_CurlE__CSc As New MAP
    Dim Map__a33_CurlE__CSc As New MAP
    Dim Map__anorm_Total___ As New MAP
    Dim Map__anorm_Kappa___ As New MAP
    Dim Map__ICGN_IG_RsdAvg As New MAP
    Dim Map__ICGN_IG_RsdDev As New MAP
    Dim Map__ICGN_SR_RsdAvg As New MAP
    Dim Map__ICGN_SR_RsdDev As New MAP
    Dim Map__ICGN_SR_NbIter As New MAP
    Dim Map___EnergyDensity As New MAP
    Dim Map___W32_IG____CS1 As New MAP
    Dim Map___W13_IG____CS1 As New MAP
    Dim Map___W21_IG____CS1 As New MAP
    Dim Map___W32_IG____CSd As New MAP
    Dim Map___W13_IG____CSd As New MAP
    Dim Map___W21_IG____CSd As New MAP
    Dim Map___Deso_IG______ As New MAP
    Dim Map_IGvsSR__W32_CSd As New MAP
    Dim Map_IGvsSR__W13_CSd As New MAP
    Dim Map_IGvsSR__W21_CSd As New MAP
    Dim Map_IGvsSR__Dis____ As New MAP
    Dim Map_INDvsSR_W32_CS1 As New MAP
    Dim Map_INDvsSR_W13_CS1 As New MAP
    Dim Map_INDvsSR_W21_CS1 As New MAP
    Dim Map_INDvsSR_Dis____ As New MAP
    Dim Map___E11_______CSd As New MAP
    Dim Map___E12_______CSd As New MAP
    Dim Map___E13_______CSd As New MAP
    Dim Map___E22_______CSd As New MAP
    Dim Map___E23_______CSd As New MAP
    Dim Map___E33_______CSd As New MAP
    Dim Map___W32_______CSd As New MAP
    Dim Map___W13_______CSd As New MAP
    Dim Map___W21_______CSd As New MAP
    Dim Map__ICGN_IG____H11 As New MAP
    Dim Map__ICGN_IG____H12 As New MAP
    Dim Map__ICGN_IG____H13 As New MAP
    Dim Map__ICGN_IG____H21 As New MAP
    Dim Map__ICGN_IG____H22 As New MAP
    Dim Map__ICGN_IG____H23 As New MAP
    Dim Map__ICGN_IG____H31 As New MAP
    Dim Map__ICGN_IG____H32 As New MAP
    Dim Map__ICGN_SR____H11 As New MAP
    Dim Map__ICGN_SR____H12 As New MAP
    Dim Map__ICGN_SR____H13 As New MAP
    Dim Map__ICGN_SR____H21 As New MAP
    Dim Map__ICGN_SR____H22 As New MAP
    Dim Map__ICGN_SR____H23 As New MAP
    Dim Map__ICGN_SR____H31 As New MAP
    Dim Map__ICGN_SR____H32 As New MAP
    Dim Map__IGCC_FT__PeakH As New MAP
    Dim Map__IGCC_FT__ShftX As New MAP
    Dim Map__IGCC_FT__ShftY As New MAP
    Dim Map__IGCC_FM__PeakH As New MAP
    Dim Map__IGCC_FM__Scale As New MAP
    Dim Map__IGCC_FM__RotZd As New MAP
    ''' <summary>
    ''' Holds a bare file name with no folder part.
    ''' </summary>
    Dim RPT_Fich_WordTemplate As String = "TORVATROReport_HREBSD.docx"
    ''' <summary>
    ''' Unlike the TAB_Config tables, these two 3×3 tables use Single, so values copied between the
    ''' two families change precision.
    ''' </summary>
    Dim TAB_Adv_MatPass_CS1_to_CSd_from_RESU(2, 2) As Single
    Dim TAB_Adv_MatPass_CS1_to_CSd_from_DICM(2, 2) As Single

    ''' <summary>
    ''' Viewport3D is a WPF element, not a WinForms control. Showing it on this Form needs a WPF
    ''' host such as ElementHost.
    ''' </summary>
    Dim TAB_Config_Viewport As New System.Windows.Controls.Viewport3D()

    ''' <summary>
    ''' Each Model3DGroup starts with no children. Because Model3DGroup is itself a Model3D, these
    ''' groups can be nested inside one another.
    ''' </summary>
    Dim Model3DGroup_CSm As New System.Windows.Media.Media3D.Model3DGroup()
    Dim Model3DGroup_Map_Ensemble As New System.Windows.Media.Media3D.Model3DGroup()
    Dim Model3DGroup_Sample_Block As New System.Windows.Media.Media3D.Model3DGroup()
    Dim Model3DGroup_CS1 As New System.Windows.Media.Media3D.Model3DGroup()
    Dim Model3DGroup_CSc As New System.Windows.Media.Media3D.Model3DGroup()
    Dim Model3DGroup_Sample_Ensemble As New System.Windows.Media.Media3D.Model3DGroup()
    Dim Model3DGroup_Kikuchi_avec_CSd As New System.Windows.Media.Media3D.Model3DGroup()
    Dim Model3DGroup_CS3 As New System.Windows.Media.Media3D.Model3DGroup()
    Dim Model3DGroup_Screen_Ensemble As New System.Windows.Media.Media3D.Model3DGroup()
    Dim Model3DGroup_Beam As New System.Windows.Media.Media3D.Model3DGroup()
    ''' <summary>
    ''' A ModelVisual3D shows whatever Model3D is assigned to its Content. These start with no
    ''' content.
    ''' </summary>
    Dim Visual_Sample As New ModelVisual3D
    Dim Visual_Beam As New ModelVisual3D
    Dim Visual_Screen As New ModelVisual3D
    Dim Visual_CSm As New ModelVisual3D
    ''' <summary>
    ''' A new Point starts at (0, 0).
    ''' </summary>
    Dim NewPoint As New Point

    ''' <summary>
    ''' InitializeComponent must run first, because it creates the designer controls and the
    ''' components container that Dispose later releases.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base Form's Dispose still runs even if disposing the
        ' components throws.
        Try
            ' When disposing is False the call comes from the finalizer, so the managed components
            ' are left alone. The AndAlso also skips the case where no container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
