' Declares a value type nested in the phases_test form that groups one h, k, l family's dhkl,
' structure-factor and intensity values, display colour and member planes.
Imports Accord
Imports Accord.Controls
Imports Accord.Video
Imports Accord.Video.DirectShow
Imports System
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing
Imports System.Data.OleDb
Imports System.Math

Imports Accord.Video.FFMPEG
Imports System.Drawing.Imaging
Imports System.Collections.Generic


Partial Public Class phases_test
    Inherits Form

    Public Structure une_famille_de_plan
        Public dhkl As Single
        Public fact_structure_pour_1VOLT As Single
        Public fact_structure_pour_1VOLT_norm As Single
        Public Intensity_Normalised As Single
        Public couleur As Color
        Public h As Integer
        Public k As Integer
        Public l As Integer

        ''' <summary>
        ''' Nothing until assigned; because the structure is a value type, copies of it share this
        ''' same list object.
        ''' </summary>
        Public les_plans As List(Of Structure_Phase.plan_hkl_i)
    End Structure

End Class
