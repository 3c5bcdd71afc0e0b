' Holds declarations for a Windows Forms form, split as a partial class. The controls are declared
' WithEvents, and the rest are plain instance fields: images, lists of planes and spots, angle and
' lattice values, phase tables and panel sizes. Every method of the class reads and writes the
' same copy of each field, and nothing is initialized here.
Imports System.Drawing.Drawing2D
Imports Accord.Math
Imports System.Security.Cryptography
Imports System.Data.Common
Imports System.Drawing
Imports System.Drawing.Imaging

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class TEM_Condition_2_Ondes
    Inherits System.Windows.Forms.Form

    'Requise par le concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents, assigning a new control to one of them moves any Handles-bound
    ''' event handlers to the new instance.
    ''' </summary>
    Friend WithEvents lbl_info_spot As Label
    Friend WithEvents lbl_pgbar_spot As Label
    Friend WithEvents PanBgPGB_spot As Panel
    Friend WithEvents PanFgPGB_spot As Panel
    Friend WithEvents PnPG2_spot As Panel
    Friend WithEvents Panel24 As Panel
    Friend WithEvents Label101 As Label
    Friend WithEvents btn_findspots As Button

    Dim ActiveBand As Band
    Dim SelectedBand As Band
    Dim CurrentMouse As PointF

    Private image_kiku As Image
    Private image_spots As Image
    Dim les_plans As List(Of un_plan)
    Dim le_microscope As un_microscope
    Dim les_plans_indexation As List(Of un_plan)
    Private les_spots_theo As List(Of Spot)
    ''' <summary>
    ''' These are kept twice, in degrees and in radians, and nothing here ties the two sets
    ''' together, so changing one set leaves the other stale until it is recomputed.
    ''' </summary>
    Dim EULER1_deg, EULER0_deg, EULER2_deg As Single
    Dim EULER1_rad, EULER0_rad, EULER2_rad As Single

    Dim tini, rini, phi1, phi, phi2, hexplan_h, hexplan_l, dhkl, dhklhex, bragghex As Single

    Dim bragg As Single
    Dim mat As String

    Dim asy, bsy, csy As Single
    Dim alphasy, gammasy, betasy As Single
    ''' <summary>
    ''' These arrays have no size here and stay Nothing until ReDim or assignment, so reading them
    ''' earlier throws.
    ''' </summary>
    Dim angle(), tilt() As Single
    Dim angleHKL(), tiltHKL() As Single
    Dim maxX, minX, maxY, minY As Single
    Dim plan_h(), plan_k(), plan_l(), plan_dhkl(), plan_Fact_Struct() As Single
    Dim nbplan_to_plot, nbdir_to_plot, tous_nbplan_to_plot As Integer
    Dim tous_plan_dhkl(), tous_plan_Fact_Struct(), tous_plan_h(), tous_plan_k(), tous_plan_l() As Single

    Dim haithem, ccsy As Single
    Dim LaSym As String

    Dim les_phases() As Structure_Phase
    Dim LesMatSyms() As DataTable
    Dim nbphase As Integer

    Dim intersections As List(Of intersection_bande)

    Dim Panel_Options_Reflectors_Taille As Taille
    Dim Panel_Options_ZA_DIR_Taille As Taille
    Dim Panel_Options_Phases_Taille As Taille
    Dim Panel_Options_Conditions_Taille As Taille
    Dim Panel_Options_Kikuchi_Taille As Taille
    Dim Panel_Options_Pole_Figure_Taille As Taille
    Dim Panel_Options_Diffraction_Diagramme_Taille As Taille
    Dim Panel_Options_Microscope_Taille As Taille
    Dim Panel_Options_Others_Taille As Taille

    Dim TEM As List(Of un_TEM)

    'Band Detection Variables


    Dim planCourant As un_plan
    Dim Spot_Click_pt1 As PointF
    Dim Spot_Click_pt2 As PointF

    Dim les_spots_trouves As List(Of Spot)
    Dim spots As List(Of Spot)


End Class
