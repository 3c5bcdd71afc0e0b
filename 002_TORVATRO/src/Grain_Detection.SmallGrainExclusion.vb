' Removes every grain whose surface is not above a size threshold, then renumbers the survivors
' 1..j across every per-grain array, the pixel-list file and the pixel-to-grain map igrain. A
' first pass over the grains copies each survivor's attributes into 1-based temporary arrays. A
' second pass rereads PixInGrain.Bin, one record per grain in the same 1..nbgrain order as
' surface. It writes survivors' records with their new numbers to PixInGrain2.Bin and restamps
' their pixels in igrain. Finally the shared arrays are replaced and nbgrain is set to the
' survivor count.
Imports System.Numerics
Imports KeyenceEvo2DCDRvb.NI
Imports System.IO.Path
Imports System.IO.File
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Xml.Serialization

Imports OxyPlot
Imports OxyPlot.Series
Imports OxyPlot.Axes
Imports LiveCharts
Imports LiveCharts.Wpf
Imports LiveCharts.Events
Imports System.Drawing.Imaging
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports PureHDF
Imports PureHDF.Filters
Imports System.Management

Imports Accord.Math.Distances
Imports System.Collections.Concurrent

Partial Public Class Grain_Detection


    Private Sub exclude()
        Dim surface1(nbgrain) As Single
        Dim GrEul1(nbgrain) As TripletEuler
        Dim GrPha1(nbgrain) As Integer
        Dim XG1(nbgrain) As Single
        Dim YG1(nbgrain) As Single
        Dim XminGrain1(nbgrain) As Single
        Dim YminGrain1(nbgrain) As Single
        Dim XmaxGrain1(nbgrain) As Single
        Dim YmaxGrain1(nbgrain) As Single
        Dim GrPhase1(nbgrain) As Integer
        Dim GrGrandAxe1(nbgrain) As Single
        Dim GrpetitAxe1(nbgrain) As Single
        Dim GrElliptic1(nbgrain) As Single
        Dim GrEllAngle1(nbgrain) As Single
        Dim GrEllError1(nbgrain) As Integer
        Dim NbPixInGrain1(nbgrain) As Integer
        Dim AvBS1(nbgrain) As Single
        Dim AvBC1(nbgrain) As Single
        Dim AvMAD1(nbgrain) As Single
        Dim AvA12_1(nbgrain) As Single
        Dim AvA13_1(nbgrain) As Single
        Dim AvA21_1(nbgrain) As Single
        Dim AvA23_1(nbgrain) As Single
        Dim AvA33_1(nbgrain) As Single
        Dim AvANorm1(nbgrain) As Single
        Dim AvATot1(nbgrain) As Single
        Dim AvDCL13_1(nbgrain) As Single
        Dim AvDCL23_1(nbgrain) As Single
        Dim AvDCL33_1(nbgrain) As Single


        ' A grain is kept only when its surface is strictly greater than excludeSize*stepX*stepY;
        ' for example excludeSize=3 with stepX=stepY=0.5 gives 0.75, so a grain with surface
        ' exactly 0.75 is dropped.
        Dim excludeSize As Integer = EBSD_Interface.NUD_Exclude.Value
        ' j counts survivors and serves as their new 1-based index, so slot 0 of every temporary
        ' array stays at its default value.
        Dim j As Single = 0
        For i = 1 To nbgrain
            If surface(i) > excludeSize * lo_EBSD.stepX * lo_EBSD.stepY * 1 Then
                j = j + 1
                surface1(j) = surface(i)
                GrEul1(j) = GrEul(i)
                GrPha1(j) = GrPha(i)
                XG1(j) = XG(i)
                YG1(j) = YG(i)
                XminGrain1(j) = XminGrain(i)
                YminGrain1(j) = YminGrain(i)
                XmaxGrain1(j) = XmaxGrain(i)
                YmaxGrain1(j) = YmaxGrain(i)
                GrPhase1(j) = GrPhase(i)
                GrGrandAxe1(j) = GrGrandAxe(i)
                GrpetitAxe1(j) = GrpetitAxe(i)
                GrElliptic1(j) = GrElliptic(i)
                GrEllAngle1(j) = GrEllAngle(i)
                GrEllError1(j) = GrEllError(i)
                NbPixInGrain1(j) = NbPixInGrain(i)
                AvBS1(j) = AvBS(i)
                AvBC1(j) = AvBC(i)
                AvMAD1(j) = AvMAD(i)
                AvA12_1(j) = AvA12(i)
                AvA13_1(j) = AvA13(i)
                AvA21_1(j) = AvA21(i)
                AvA23_1(j) = AvA23(i)
                AvA33_1(j) = AvA33(i)
                AvANorm1(j) = AvANorm(i)
                AvATot1(j) = AvATot(i)
                AvDCL13_1(j) = AvDCL13(i)
                AvDCL23_1(j) = AvDCL23(i)
                AvDCL33_1(j) = AvDCL33(i)
            End If
        Next
        ' File number 44 is closed before reopening so that reading starts again at the first
        ' grain's record.
        FileClose(44)

        FileOpen(44, mypath & "\PixInGrain.Bin", OpenMode.Binary)
        FileOpen(45, mypath & "\PixInGrain2.Bin", OpenMode.Binary)
        Dim nbgrainexcluded As Integer
        nbgrainexcluded = 0
        ' Every map cell is cleared to 0 first, so pixels of dropped grains end up belonging to no
        ' grain and only survivors are restamped below.
        For i = 0 To lo_EBSD.NbpixX - 1
            For jj = 0 To lo_EBSD.NbpixY - 1
                igrain(i, jj) = 0
            Next
        Next
        For i = 1 To nbgrain
            Dim K As Integer
            Dim KK As Integer

            ' Each record holds an integer that is read and not used here, then the pixel count
            ' KK, then KK linear pixel indices. The whole record is read even for a dropped grain
            ' so the file position moves on to the next grain.
            FileGet(44, K)
            FileGet(44, KK)
            Dim L(0 To KK - 1) As Integer
            FileGet(44, L)
            If surface(i) > excludeSize * lo_EBSD.stepX * lo_EBSD.stepY * 1 Then
                nbgrainexcluded = nbgrainexcluded + 1
                ' The record is written in the same layout, with the grain's new number replacing
                ' the one read into K.
                FilePut(45, nbgrainexcluded)
                FilePut(45, KK)
                FilePut(45, L)
                For jj = 0 To KK - 1
                    Dim K1 As Integer
                    Dim K2 As Integer
                    ' Linear indices are row-major in X; with NbpixX=100, index 250 gives K1=250
                    ' Mod 100=50 and K2=Int(2.5)=2.
                    K1 = Int(L(jj) Mod lo_EBSD.NbpixX)
                    K2 = Int(L(jj) / lo_EBSD.NbpixX)
                    igrain(K1, K2) = nbgrainexcluded
                Next
            End If
        Next
        FileClose(44)

        FileClose(45)
        ' When no grain survives, a dialog is shown, but both answers are ignored and the method
        ' carries on with nbgrain becoming 0.
        If j = 0 Then
            Dim msg As String = "There is zero grain in your map, check if your grains doesn't contain only one pixel and if you exclude grains with one pixel for the grain detection"

            Dim reponse As DialogResult
            Dim bool = False
            Dim bool2 = False
            Dim messageBoxForm = New MessageBox(msg, bool, bool2, "echec")
            reponse = messageBoxForm.ShowDialog()
            If reponse = Windows.Forms.DialogResult.Yes Then

            End If
            If reponse = Windows.Forms.DialogResult.No Then

            End If

        End If

        ' These resizes are superseded by the assignments below, which give each array the
        ' temporary copy's full length nbgrain+1. Survivors sit in 1..j and later slots hold
        ' default values.
        ReDim Preserve surface(j)
        ReDim Preserve GrEul(j)
        ReDim Preserve GrPha(j)
        ReDim Preserve XG(j)
        ReDim Preserve YG(j)
        ReDim Preserve XminGrain(j)
        ReDim Preserve YminGrain(j)
        ReDim Preserve XmaxGrain(j)
        ReDim Preserve YmaxGrain(j)
        ReDim Preserve GrPhase(j)

        ReDim Preserve GrGrandAxe(j)
        ReDim Preserve GrpetitAxe(j)
        ReDim Preserve GrElliptic(j)
        ReDim Preserve GrEllAngle(j)
        ReDim Preserve GrEllError(j)
        ReDim Preserve NbPixInGrain(j)
        ReDim Preserve AvBS(j)
        ReDim Preserve AvBC(j)
        ReDim Preserve AvMAD(j)
        ReDim Preserve AvA12(j)
        ReDim Preserve AvA13(j)
        ReDim Preserve AvA21(j)
        ReDim Preserve AvA23(j)
        ReDim Preserve AvA33(j)
        ReDim Preserve AvANorm(j)
        ReDim Preserve AvATot(j)
        ReDim Preserve AvDCL13(j)
        ReDim Preserve AvDCL23(j)
        ReDim Preserve AvDCL33(j)
        ' Any exception raised while swapping in the copies is swallowed, which can leave some
        ' arrays replaced and others not.
        Try
            surface = surface1.Clone
            GrEul = GrEul1.Clone
            GrPha = GrPha1.Clone
            XG = XG1.Clone
            YG = YG1.Clone
            XminGrain = XminGrain1.Clone
            YminGrain = YminGrain1.Clone
            XmaxGrain = XmaxGrain1.Clone
            YmaxGrain = YmaxGrain1.Clone
            GrPhase = GrPhase1.Clone
            GrGrandAxe = GrGrandAxe1.Clone()
            GrpetitAxe = GrpetitAxe1.Clone()
            GrElliptic = GrElliptic1.Clone()
            GrEllAngle = GrEllAngle1.Clone()
            GrEllError = GrEllError1.Clone()
            NbPixInGrain = NbPixInGrain1.Clone()
            AvBS = AvBS1.Clone()
            AvBC = AvBC1.Clone()
            AvMAD = AvMAD1.Clone()
            AvA12 = AvA12_1.Clone()
            AvA13 = AvA13_1.Clone()
            AvA21 = AvA21_1.Clone()
            AvA23 = AvA23_1.Clone()
            AvA33 = AvA33_1.Clone()
            AvANorm = AvANorm1.Clone()
            AvATot = AvATot1.Clone()
            AvDCL13 = AvDCL13_1.Clone()
            AvDCL23 = AvDCL23_1.Clone()
            AvDCL33 = AvDCL33_1.Clone()
        Catch ex As Exception

        End Try
        ' Downstream loops that run 1 To nbgrain now visit only the renumbered survivors, matching
        ' the numbers stored in igrain and PixInGrain2.Bin.
        nbgrain = j

    End Sub

End Class
