Option Explicit On
Imports System.Math
Imports System.Text 'Espace de nom qui fournit des classes pour l'encodage et la conversion des chaînes.
Imports NationalInstruments.DAQmx  'A rajouter avec : Menu Project --> Add reference -->software NATIONAL IstRMENT  --> Measurement and automation explorer
Imports System.Drawing.Drawing2D 'Espace de nom qui fournit un dessin vectoriel 2D et des capacités de transformation.
Imports System.Runtime.InteropServices 'Espace de nom qui fournit un service de domaine communs pour les applications.
Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' Module members are single copies shared by the whole application. Until assigned, numbers read 0
''' and strings read Nothing.
''' </summary>
Module Declaration

    'Declaration pour le datalogger
    Public sampleRate As Double
    ''' <summary>
    ''' Voltage limits come in Min/Max pairs for analog output and input, with each Min below its
    ''' Max.
    ''' </summary>
    Public Ni_Daq_Ao_Voltage_Max As Double
    Public Ni_Daq_Ao_Voltage_Min As Double
    Public Ni_Daq_Ai_Voltage_Max As Double
    Public Ni_Daq_Ai_Voltage_Min As Double
    Public samplesPerChan As Integer
    Public Nom_Fichier As String
    Public Date_Heure As String
    Public Delta_temps As Double
    Public Canaux_Physiques_input As String
    Public Canaux_Physiques_Out_X As String
    Public Canaux_Physiques_Out_Y As String
    Public Canaux_Physiques_Digital_Out_E As String
    Public Device_ID As String
    Public Facteur_Cor_X As Double
    Public Facteur_Cor_Y As Double
    Public Spce As String
    Public ide_Spce As Integer
    Public Separateur As String
    Public Couleur_Courbe As Color
    Public Type_Courbe As Integer

    ''' <summary>
    ''' Bounds (1, 4) give 2 x 5 = 10 entries; Type_Courbe_text(1, 1) gives 2 x 2.
    ''' </summary>
    Public Spce_text(1, 4) As String
    Public AffichageGraphique As Boolean = False
    Public Type_Courbe_text(1, 1) As String
    Public Taille_Symbole As Integer = 5
    Public Limit_Inf As Int64
    Public Limit_Sup As Int64
    Public facteur_force As Double
    Public facteur_deplacement As Double
    Public Tension_init_force As Double
    Public Tension_init_deplacement As Double
    Public Jauge_def As Boolean = False
    ''' <summary>
    ''' Int64 lets this count pass 2,147,483,647, the Integer maximum.
    ''' </summary>
    Public Nb_Points_Lu As Int64

    Public currentDevice As String
    Public deviceList() As String
    Public currentDeviceName As String

End Module
