' Declares a plain data holder with only public fields and no methods, so callers fill and read
' every field directly: per-point Single arrays, per-entry jagged arrays, four corner points and
' grid step values.
Imports System.Windows.Forms.DataVisualization.Charting



Public Class NANO

    ''' <summary>
    ''' Numeric fields start at 0, and every array field starts as Nothing until a caller allocates
    ''' it.
    ''' </summary>
    Public nb_nano As Integer
    Public lepointcourant As Integer
    Public quantity_to_plot() As Single

    Public X_micron() As Single
    Public Y_micron() As Single
    Public X_pixel() As Single
    Public Y_pixel() As Single
    Public ID_grain() As Single
    Public Distance_GB() As Single
    Public HMax_index() As Single

    Public les_fichiers() As String

    Public nblignes() As Integer


    ' tous les resultats micron_indenter
    Public Index() As Integer
    Public Phase() As Integer
    ''' <summary>
    ''' Each jagged array needs its outer array and every inner array allocated separately, and the
    ''' inner arrays may differ in length.
    ''' </summary>
    Public Displacement()() As Single
    Public Time()() As Single
    Public Pos_X()() As Single
    Public Pos_Y()() As Single
    Public Pos_Z()() As Single
    Public Rot_A()() As Single
    Public Rot_B()() As Single
    Public Piezo_X()() As Single
    Public Force_A()() As Single
    Public Force_B()() As Single
    Public Gripper()() As Single
    Public Voltage_A()() As Single
    Public Voltage_B()() As Single
    Public Temperature()() As Single

    Public Amplitude_force()() As Single
    Public Amplitude_pos()() As Single
    Public Stiffness()() As Single
    Public Phase_shift()() As Single
    Public Phase_excitation()() As Single
    Public Force_A_raw()() As Single
    Public Displacement_raw()() As Single

    Public HMax()() As Single
    Public HMax_raw()() As Single
    Public Real_Force()() As Single
    Public Real_Stiffness()() As Single
    Public Contact_Depth()() As Single
    Public Area()() As Single
    Public Hardness()() As Single
    Public Reduced_Mod()() As Single

    ''' <summary>
    ''' Point holds Integer coordinates, unlike the Single step fields below.
    ''' </summary>
    Public pt_HG As Point
    Public pt_HD As Point
    Public pt_BG As Point
    Public pt_BD As Point

    Public stepX As Single
    Public stepY As Single
    Public nbPTX As Single
    Public nbPTY As Single
End Class
