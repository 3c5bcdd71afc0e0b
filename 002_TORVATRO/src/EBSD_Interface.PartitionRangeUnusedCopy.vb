' Works out the lowest and highest value of whichever quantity is named by the text selected in a
' combo box, for use as a range. The values come from shared module fields that other tabs of the
' program fill in. Some quantities have their bounds stored in fields, and the rest are scanned
' from their arrays with the Public_Functions helpers. When a quantity has not been computed yet,
' the user gets a message and the range keeps its placeholder values. The combo box is only read
' here, and no shared state is changed.
Imports System.Drawing.Imaging
Imports System.Windows.Controls
Imports NationalInstruments.DAQmx
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Drawing2D
Imports System.Data.OleDb
Imports System.Environment
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports System.Security.AccessControl
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Imports Accord.Video
Imports Accord.Video.DirectShow
Imports Accord.Video.FFMPEG
Imports Accord
Imports Accord.Math
Imports Accord.Math.Geometry
Imports Accord.Statistics
Imports Accord.Statistics.Analysis
Imports Accord.MachineLearning
Imports Accord.MachineLearning.VectorMachines
Imports Accord.MachineLearning.VectorMachines.Learning
Imports Accord.IO
Imports Accord.IO.ExcelDocument
Imports Accord.Compat
Imports Accord.Statistics.Visualizations
Imports Accord.Controls
Imports Accord.Imaging
Imports Accord.Imaging.Filters


Imports HDF.PInvoke

Imports LiveCharts
Imports LiveCharts.Wpf
Imports LiveCharts.Configurations
Imports LiveCharts.Defaults
Imports TORVATRO.Variables_Initialisation



Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the range packed into a PointF, with X holding the minimum and Y the maximum. It
    ''' does not check that X is at most Y; each branch simply copies whatever bounds its data
    ''' gives.
    ''' </summary>
    Private Function findminmax_parti_old(ByRef lacb As System.Windows.Forms.ComboBox) As System.Drawing.PointF
        Dim result As System.Drawing.PointF
        Dim minmax As System.Drawing.PointF
        Try
            ' -99 is the placeholder for both bounds. It is returned unchanged when the selected
            ' text matches no Case, or when the data behind a known Case has not been computed
            ' yet. Callers can only tell these outcomes apart from a real range by that value.
            Dim maxi As Single = -99.0F
            Dim mini As Single = -99.0F
            ' With nothing selected, the method returns the fixed range 0 to 100 at once and skips
            ' the Select Case and the final assignment.
            If lacb.SelectedItem Is Nothing Then
                minmax.X = 0.0F
                minmax.Y = 100.0F
                Return minmax
            End If
            ' Matching is on the exact displayed text, case and spacing included, so renaming a
            ' combo item without changing its Case string sends it to the -99 fallback.
            Select Case lacb.SelectedItem.ToString()
                Case "Phase"
                    ' Phase values are treated as 1-based numbers, so the range runs from 1 up to
                    ' the phase count with no scan of pixel data.
                    mini = 1.0F
                    maxi = ModulepublicDeclarations.lo_EBSD.Nbphase
                Case "Phi1"
                    ' Each of the three angle arrays is scanned in full twice, once for its
                    ' minimum and once for its maximum.
                    mini = Public_Functions.Minifromarray(ModulepublicDeclarations.lo_EBSD.Phi1)
                    maxi = Public_Functions.Maxifromarray(ModulepublicDeclarations.lo_EBSD.Phi1)
                Case "Phi"
                    mini = Public_Functions.Minifromarray(ModulepublicDeclarations.lo_EBSD.Phi0)
                    maxi = Public_Functions.Maxifromarray(ModulepublicDeclarations.lo_EBSD.Phi0)
                Case "Phi2"
                    mini = Public_Functions.Minifromarray(ModulepublicDeclarations.lo_EBSD.Phi2)
                    maxi = Public_Functions.Maxifromarray(ModulepublicDeclarations.lo_EBSD.Phi2)
                Case "Band Contrast"
                    ' The Band Contrast, Band Slope and MAD bounds are already stored on the data
                    ' object, so nothing is scanned here. They are only as current as whatever
                    ' code last set them.
                    mini = ModulepublicDeclarations.lo_EBSD.BCMin
                    maxi = ModulepublicDeclarations.lo_EBSD.BCMax
                Case "Band Slope"
                    mini = ModulepublicDeclarations.lo_EBSD.BSMin
                    maxi = ModulepublicDeclarations.lo_EBSD.BSMax
                Case "MAD"
                    mini = ModulepublicDeclarations.lo_EBSD.MADMin
                    maxi = ModulepublicDeclarations.lo_EBSD.MADMax
                Case "Disorientation"
                    ' Disorientations must be computed before this Case can give a range. If they
                    ' are missing, a message is shown and both bounds stay at -99.
                    If ModulepublicDeclarations.lo_EBSD.ttheta IsNot Nothing Then
                        ' A working copy with nbpix rows and 2 columns is built so the clipping
                        ' below never changes the shared ttheta array. The loops assume ttheta has
                        ' at least that many rows.
                        Dim disor(ModulepublicDeclarations.lo_EBSD.nbpix - 1, 1) As Single
                        For i As Integer = 0 To ModulepublicDeclarations.lo_EBSD.nbpix - 1
                            For j As Integer = 0 To 1
                                ' Any value above 360 is set to 0 before the range is taken. For
                                ' example, a pixel whose pair is (12.5, 999) becomes (12.5, 0), so
                                ' it adds 0 to the minimum and cannot push the maximum above 360.
                                If ModulepublicDeclarations.lo_EBSD.ttheta(i, j) > 360.0F Then
                                    disor(i, j) = 0.0F
                                Else
                                    disor(i, j) = ModulepublicDeclarations.lo_EBSD.ttheta(i, j)
                                End If
                            Next
                        Next
                        ' The minimum and maximum cover both columns of the clipped copy together.
                        mini = Public_Functions.Minifromarray(disor)
                        maxi = Public_Functions.Maxifromarray(disor)
                    Else
                        MsgBox("Please first calculate the disoriations, (boundaries tab)", MsgBoxStyle.Information, "A T E X - Info")
                    End If
                Case "Disor. From Gravity Centres"
                    If ModulepublicDeclarations.ladesograv IsNot Nothing Then
                        ' Per-pixel disorientation arrays are one-dimensional, so the 1D helpers
                        ' are used. Null means the calculation has not been run.
                        mini = Public_Functions.Minifromarray1D(ModulepublicDeclarations.ladesograv)
                        maxi = Public_Functions.Maxifromarray1D(ModulepublicDeclarations.ladesograv)
                    Else
                        MsgBox("Please first calculate the disoriations from the gravity centres, (Grains Int. tab)", MsgBoxStyle.Information, "A T E X - Info")
                    End If
                Case "Disor. From Average"
                    If ModulepublicDeclarations.ladesoaver IsNot Nothing Then
                        mini = Public_Functions.Minifromarray1D(ModulepublicDeclarations.ladesoaver)
                        maxi = Public_Functions.Maxifromarray1D(ModulepublicDeclarations.ladesoaver)
                    Else
                        MsgBox("Please first calculate the disoriations from the average, (Grains Int. tab)", MsgBoxStyle.Information, "A T E X - Info")
                    End If
                Case "GND12"
                    ' For each GND component, the array's presence is tested, but the bounds are
                    ' read from separate Min and Max fields. Those fields have to be kept in step
                    ' with the array by whatever code fills it.
                    If ModulepublicDeclarations.gnd12 IsNot Nothing Then
                        mini = ModulepublicDeclarations.GND12Min
                        maxi = ModulepublicDeclarations.GND12Max
                    Else
                        MsgBox("Please first calculate the GND density, (Advanced tab)", MsgBoxStyle.Information, "A T E X - Info")
                    End If
                Case "GND13"
                    If ModulepublicDeclarations.gnd13 IsNot Nothing Then
                        mini = ModulepublicDeclarations.GND13Min
                        maxi = ModulepublicDeclarations.GND13Max
                    Else
                        MsgBox("Please first calculate the GND density, (Advanced tab)", MsgBoxStyle.Information, "A T E X - Info")
                    End If
                Case "GND21"
                    If ModulepublicDeclarations.gnd21 IsNot Nothing Then
                        mini = ModulepublicDeclarations.GND21Min
                        maxi = ModulepublicDeclarations.GND21Max
                    Else
                        MsgBox("Please first calculate the GND density, (Advanced tab)", MsgBoxStyle.Information, "A T E X - Info")
                    End If
                Case "GND23"
                    If ModulepublicDeclarations.gnd23 IsNot Nothing Then
                        mini = ModulepublicDeclarations.GND23Min
                        maxi = ModulepublicDeclarations.GND23Max
                    Else
                        MsgBox("Please first calculate the GND density, (Advanced tab)", MsgBoxStyle.Information, "A T E X - Info")
                    End If
                Case "GND33"
                    If ModulepublicDeclarations.gnd33 IsNot Nothing Then
                        mini = ModulepublicDeclarations.GND33Min
                        maxi = ModulepublicDeclarations.GND33Max
                    Else
                        MsgBox("Please first calculate the GND density, (Advanced tab)", MsgBoxStyle.Information, "A T E X - Info")
                    End If
                Case "GNDnorme"
                    If ModulepublicDeclarations.normgnd IsNot Nothing Then
                        mini = ModulepublicDeclarations.normGNDMin
                        maxi = ModulepublicDeclarations.normGNDMax
                    Else
                        MsgBox("Please first calculate the GND density, (Advanced tab)", MsgBoxStyle.Information, "A T E X - Info")
                    End If
                Case "GNDtotal"
                    If ModulepublicDeclarations.totalgnd IsNot Nothing Then
                        mini = ModulepublicDeclarations.totalGNDMin
                        maxi = ModulepublicDeclarations.totalGNDMax
                    Else
                        MsgBox("Please first calculate the GND density, (Advanced tab)", MsgBoxStyle.Information, "A T E X - Info")
                    End If
                Case "Schmid Factor"
                    If ModulepublicDeclarations.schmidfactor IsNot Nothing Then
                        ' The Schmid factor range is scanned from its array every time this method
                        ' is called.
                        mini = Public_Functions.Minifromarray1D(ModulepublicDeclarations.schmidfactor)
                        maxi = Public_Functions.Maxifromarray1D(ModulepublicDeclarations.schmidfactor)
                    Else
                        MsgBox("Please first calculate the Schmid factor, (Miscellaneous tab)", MsgBoxStyle.Information, "A T E X - Info")
                    End If
                Case "Grain Sizes"
                    ' Grain-based quantities need grain identification to have run. Without it,
                    ' both bounds stay at -99 after the message.
                    If ModulepublicDeclarations.GrSize IsNot Nothing Then
                        mini = Public_Functions.Minifromarray1D(ModulepublicDeclarations.GrSize)
                        maxi = Public_Functions.Maxifromarray1D(ModulepublicDeclarations.GrSize)
                    Else
                        MsgBox("Please first identify grains, (Grains tab)", MsgBoxStyle.Information, "A T E X - Info")
                    End If
                Case "Grain Number Of Neighbors"
                    ' The guard tests GrSize, but the range is taken from NbNbg with the integer
                    ' helpers. The Integer results are widened to Single.
                    If ModulepublicDeclarations.GrSize IsNot Nothing Then
                        mini = Public_Functions.Minifromarray1DInt(ModulepublicDeclarations.NbNbg)
                        maxi = Public_Functions.Maxifromarray1DInt(ModulepublicDeclarations.NbNbg)
                    Else
                        MsgBox("Please first identify grains, (Grains tab)", MsgBoxStyle.Information, "A T E X - Info")
                    End If
                Case "Grain Disor. Grav. Center"
                    If ModulepublicDeclarations.avdesograv IsNot Nothing Then
                        mini = Public_Functions.Minifromarray1D(ModulepublicDeclarations.avdesograv)
                        maxi = Public_Functions.Maxifromarray1D(ModulepublicDeclarations.avdesograv)
                    Else
                        MsgBox("Please first calculate the grain disorientation from gravity center, (Grains Int. tab)", MsgBoxStyle.Information, "A T E X - Info")
                    End If
                Case "Grain Disor. Average"
                    If ModulepublicDeclarations.avdesoaver IsNot Nothing Then
                        mini = Public_Functions.Minifromarray1D(ModulepublicDeclarations.avdesoaver)
                        maxi = Public_Functions.Maxifromarray1D(ModulepublicDeclarations.avdesoaver)
                    Else
                        MsgBox("Please first calculate the grain disorientation from average grain orientation, (Grains Int. tab)", MsgBoxStyle.Information, "A T E X - Info")
                    End If
                Case "Grain Disor. Average / D"
                    ' This follows the same pattern as the other grain arrays: a null array gives
                    ' a message and keeps the -99 placeholders.
                    If ModulepublicDeclarations.Gosoverd IsNot Nothing Then
                        mini = Public_Functions.Minifromarray1D(ModulepublicDeclarations.Gosoverd)
                        maxi = Public_Functions.Maxifromarray1D(ModulepublicDeclarations.Gosoverd)
                    Else
                        MsgBox("Please first calculate the grain disorientation from average grain orientation / D, (Grains Int. tab)", MsgBoxStyle.Information, "A T E X - Info")
                    End If
            End Select
            ' This step is reached for every selection except the empty one, including unmatched
            ' text, so the bounds here may still be the -99 placeholders.
            minmax.X = mini
            minmax.Y = maxi
            result = minmax
        Catch ex As Exception
        End Try
        ' If anything in the Try raises an exception, the Catch discards it and result is returned
        ' as its default PointF, (0, 0). Neither the placeholder range nor any partly computed
        ' range is returned in that case.
        Return result
    End Function

End Class
