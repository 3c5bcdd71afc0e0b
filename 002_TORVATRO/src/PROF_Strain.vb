' Holds the state of a partial class: a public flag that starts True, two panel size records, a
' pole figure, angle range fields, and a constructor.
Imports Accord.Statistics.Models.Regression.Linear
Imports PureHDF.VOL.Native
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class PROF_Strain
    Public Form_initialisation As Boolean = True
    'Gestion de la fenêtre exe Taille
    Dim Panel_PROF_Strain_Plot_Ligne_Taille As ModulepublicDeclarations.Taille
    Dim Panel_PROF_Strain_Options_Taille As ModulepublicDeclarations.Taille
    Dim FDP_Detecteur As Pole_Figure
    Dim Eta() As Single
    Dim Eta_min, Eta_max, pas_Eta As Single
    Dim newpoint As New Point
    Dim leX, leY As Integer
    Dim leresize As Boolean = False

    ''' <summary>
    ''' Only runs InitializeComponent, so any other field setup comes from the initialisers above.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
