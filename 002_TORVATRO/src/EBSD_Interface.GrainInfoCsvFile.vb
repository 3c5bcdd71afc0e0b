' Writes a per-grain CSV table in which each row holds phase, surface, Euler angles in degrees,
' size, centroid, disorientation averages, optional tensor-average column groups and, optionally,
' the grain's neighbour list. Rows are built from arrays indexed by grain number 1 to nbgrain. The
' neighbour data comes from Neighbors.Bin, read through file number 66 in lockstep with the grain
' loop, so each grain's record must be consumed in order. A progress bar driven by the global step
' counters I_Step_G and N_Step_G is started before the loop, advanced once per grain, and closed
' at the end only for the final step.
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports TORVATRO.Public_Functions
Imports HDF.PInvoke
Imports HDF5DotNet
Imports NationalInstruments
Imports NationalInstruments.Vision.Acquisition.Imaq
Imports PureHDF

Imports PureHDF.VOL.Native

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every row has the same column count. A tensor group whose source array is Nothing is filled
    ''' with "?" placeholders. The first 13 columns are always values. They are followed by 11
    ''' plain-group columns (seven GND and four DCL) and 9 "c"-group columns. The four row layouts
    ''' cover the cases where neither group, only the "c" group, only the plain group, or both
    ''' groups are available.
    ''' </summary>
    Private Sub writeinfosgrains2(Optional ByVal i_step As Integer = Nothing, Optional ByVal n_step As Integer = Nothing)
        Dim Writer As System.IO.StreamWriter

        Try
            ' If the file cannot be created, for example because another program holds it open,
            ' the user is told and nothing is written.
            Writer = New System.IO.StreamWriter(DirName_TORVATRO & "\TORVATRO_OUT_InfosGrains.csv")
        Catch ex As Exception
            Dim dlg As System.Windows.Forms.DialogResult
            dlg = (New MessageBox("The file TORVATRO_OUT_InfosGrains.csv " & "Is already opened, please close it", False, False, "echec").ShowDialog)
            If dlg = Windows.Forms.DialogResult.Yes Then
            ElseIf dlg = Windows.Forms.DialogResult.No Then
            End If
            ' Whichever button closes the dialog, the method returns here, because both branches
            ' above are empty.
            Exit Sub
        End Try

        Writer.WriteLine("#ID" & ",Phase" & ",Surface" & ",Phi1" & ",Phi" & ",Phi2" & ",Size" & ",Xg" & ",Yg" & ",AvDisorGrav" & ",AvDisorGravMAX" & ",AvDisorAver" & ",AvDisorAverMAX" & ",GND12" & ",GND13" & ",GND21" & ",GND23" & ",GND33" & ",GNDn" & ",GNDt" & ",DCL13" & ",DCL23" & ",DCL33" & ",DCLnorm" & ",GND11c" & ",GND12c" & ",GND13c" & ",GND21c" & ",GND22c" & ",GND23c" & ",GND31c" & ",GND32c" & ",GND33c" & ",NbNbg" & ",...voisins...")

        ' An array that was never allocated is created with nbgrain+1 zeros. Grains without
        ' computed disorientations then print 0 instead of failing on the index.
        If avdesoaver Is Nothing Then
            ReDim avdesoaver(0 To nbgrain)
            ReDim avdesoaverMAX(0 To nbgrain)
        End If
        If avdesograv Is Nothing Then
            ReDim avdesograv(0 To nbgrain)
            ReDim avdesogravMAX(0 To nbgrain)
        End If
        ' A shorter array keeps its values and is padded with zeros. For example, with a Length of
        ' 400 and nbgrain = 500, the array grows to 501 entries and indices 400 to 500 read 0.
        ' Only the non-MAX arrays are tested, so each MAX array is resized together with its
        ' partner.
        If avdesoaver.Length <= nbgrain Then
            ReDim Preserve avdesoaver(0 To nbgrain)
            ReDim Preserve avdesoaverMAX(0 To nbgrain)
        End If
        If avdesograv.Length <= nbgrain Then
            ReDim Preserve avdesograv(0 To nbgrain)
            ReDim Preserve avdesogravMAX(0 To nbgrain)
        End If
        ' The title and the global step counters let this phase appear as one step of a multi-step
        ' progress display.
        Call debut_PGB("Writing TORVATRO_OUT_InfosGrains.csv", I_Step_G, N_Step_G)

        Dim vp As Integer, vs As Integer
        ' In binary mode, FileGet reads each Integer as 4 consecutive bytes. Each grain's record
        ' is two Integers followed by as many Integers as the second one states.
        FileOpen(66, mypath & "\Neighbors.Bin", OpenMode.Binary)
        For i = 1 To nbgrain
            Call active_PGB(i, nbgrain, I_Step_G, N_Step_G)

            'Nombre de voisins
            FileGet(66, vp)
            ' The record is read even when the neighbour column is not written. Skipping the read
            ' would misalign every later grain's record.
            FileGet(66, vs)
            Dim vois As String = Nothing
            ' When vs is 0, vois stays Nothing and concatenates as empty, so the row ends right
            ' after the NbNbg column.
            If vs > 0 Then
                ' FileGet fills the array to its declared length, so sizing it to vs reads exactly
                ' this grain's neighbour IDs.
                Dim voisins(vs - 1) As Integer
                FileGet(66, voisins)
                ' Neighbours are slash-separated so they stay in one CSV field. For example, IDs
                ' 4, 7 and 9 become ",4/7/9".
                vois = "," & voisins(0).ToString
                For iv = 1 To vs - 1
                    vois = vois & "/" & voisins(iv).ToString
                Next
            End If

            ' When the checkbox is ticked, the NbNbg and neighbour columns are appended after the
            ' 33 data columns.
            If CBFisrtNeig.Checked Then
                ' The plain group is keyed on gnd12 and the "c" group on GND12c, but the values
                ' actually written come from the AvA arrays.
                If gnd12 Is Nothing And GND12c Is Nothing Then
                    Writer.WriteLine(i.ToString & "," & GrPhase(i).ToString & "," & surface(i).ToString & "," & (GrEul(i).fi1 * 180 / PI).ToString & "," & (GrEul(i).fi * 180 / PI).ToString & "," & (GrEul(i).fi2 * 180 / PI).ToString & "," & GrSize(i).ToString & "," & XG(i).ToString & "," & YG(i).ToString & "," & (avdesograv(i) * 180 / PI).ToString & "," & (avdesogravMAX(i) * 180 / PI).ToString & "," & (avdesoaver(i)).ToString & "," & (avdesoaverMAX(i) * 180 / PI).ToString & ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?," & NbNbg(i).ToString & vois)
                ElseIf gnd12 Is Nothing Then
                    Writer.WriteLine(i.ToString & "," & GrPhase(i).ToString & "," & surface(i).ToString & "," & (GrEul(i).fi1 * 180 / PI).ToString & "," & (GrEul(i).fi * 180 / PI).ToString & "," & (GrEul(i).fi2 * 180 / PI).ToString & "," & GrSize(i).ToString & "," & XG(i).ToString & "," & YG(i).ToString & "," & (avdesograv(i) * 180 / PI).ToString & "," & (avdesogravMAX(i) * 180 / PI).ToString & "," & (avdesoaver(i)).ToString & "," & (avdesoaverMAX(i) * 180 / PI).ToString & ",?,?,?,?,?,?,?,?,?,?,?," & AvA11c(i).ToString & "," & AvA12c(i).ToString & "," & AvA13c(i).ToString & "," & AvA21c(i).ToString & "," & AvA22c(i).ToString & "," & AvA23c(i).ToString & "," & AvA31c(i).ToString & "," & AvA32c(i).ToString & "," & AvA33c(i).ToString & "," & NbNbg(i).ToString & vois)
                ElseIf GND12c Is Nothing Then
                    ' DCLnorm is the Euclidean norm of the three DCL averages. For example, values
                    ' of 3, 4 and 0 give 5.
                    Writer.WriteLine(i.ToString & "," & GrPhase(i).ToString & "," & surface(i).ToString & "," & (GrEul(i).fi1 * 180 / PI).ToString & "," & (GrEul(i).fi * 180 / PI).ToString & "," & (GrEul(i).fi2 * 180 / PI).ToString & "," & GrSize(i).ToString & "," & XG(i).ToString & "," & YG(i).ToString & "," & (avdesograv(i) * 180 / PI).ToString & "," & (avdesogravMAX(i) * 180 / PI).ToString & "," & (avdesoaver(i)).ToString & "," & (avdesoaverMAX(i) * 180 / PI).ToString & "," & AvA12(i).ToString & "," & AvA13(i).ToString & "," & AvA21(i).ToString & "," & AvA23(i).ToString & "," & AvA33(i).ToString & "," & AvANorm(i).ToString & "," & AvATot(i).ToString & "," & AvDCL13(i).ToString & "," & AvDCL23(i).ToString & "," & AvDCL33(i).ToString & "," & Math.Sqrt(AvDCL13(i) ^ 2 + AvDCL23(i) ^ 2 + AvDCL33(i) ^ 2).ToString & ",?,?,?,?,?,?,?,?,?," & NbNbg(i).ToString & vois)
                Else
                    Writer.WriteLine(i.ToString & "," & GrPhase(i).ToString & "," & surface(i).ToString & "," & (GrEul(i).fi1 * 180 / PI).ToString & "," & (GrEul(i).fi * 180 / PI).ToString & "," & (GrEul(i).fi2 * 180 / PI).ToString & "," & GrSize(i).ToString & "," & XG(i).ToString & "," & YG(i).ToString & "," & (avdesograv(i) * 180 / PI).ToString & "," & (avdesogravMAX(i) * 180 / PI).ToString & "," & (avdesoaver(i)).ToString & "," & (avdesoaverMAX(i) * 180 / PI).ToString & "," & AvA12(i).ToString & "," & AvA13(i).ToString & "," & AvA21(i).ToString & "," & AvA23(i).ToString & "," & AvA33(i).ToString & "," & AvANorm(i).ToString & "," & AvATot(i).ToString & "," & AvDCL13(i).ToString & "," & AvDCL23(i).ToString & "," & AvDCL33(i).ToString & "," & Math.Sqrt(AvDCL13(i) ^ 2 + AvDCL23(i) ^ 2 + AvDCL33(i) ^ 2).ToString & "," & AvA11c(i).ToString & "," & AvA12c(i).ToString & "," & AvA13c(i).ToString & "," & AvA21c(i).ToString & "," & AvA22c(i).ToString & "," & AvA23c(i).ToString & "," & AvA31c(i).ToString & "," & AvA32c(i).ToString & "," & AvA33c(i).ToString & "," & NbNbg(i).ToString & vois)
                End If
            Else
                ' These are the same four layouts as above, without the neighbour columns.
                If gnd12 Is Nothing And GND12c Is Nothing Then
                    Writer.WriteLine(i.ToString & "," & GrPhase(i).ToString & "," & surface(i).ToString & "," & (GrEul(i).fi1 * 180 / PI).ToString & "," & (GrEul(i).fi * 180 / PI).ToString & "," & (GrEul(i).fi2 * 180 / PI).ToString & "," & GrSize(i).ToString & "," & XG(i).ToString & "," & YG(i).ToString & "," & (avdesograv(i) * 180 / PI).ToString & "," & (avdesogravMAX(i) * 180 / PI).ToString & "," & (avdesoaver(i)).ToString & "," & (avdesoaverMAX(i) * 180 / PI).ToString & ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?")
                ElseIf gnd12 Is Nothing Then
                    Writer.WriteLine(i.ToString & "," & GrPhase(i).ToString & "," & surface(i).ToString & "," & (GrEul(i).fi1 * 180 / PI).ToString & "," & (GrEul(i).fi * 180 / PI).ToString & "," & (GrEul(i).fi2 * 180 / PI).ToString & "," & GrSize(i).ToString & "," & XG(i).ToString & "," & YG(i).ToString & "," & (avdesograv(i) * 180 / PI).ToString & "," & (avdesogravMAX(i) * 180 / PI).ToString & "," & (avdesoaver(i)).ToString & "," & (avdesoaverMAX(i) * 180 / PI).ToString & ",?,?,?,?,?,?,?,?,?,?,?," & AvA11c(i).ToString & "," & AvA12c(i).ToString & "," & AvA13c(i).ToString & "," & AvA21c(i).ToString & "," & AvA22c(i).ToString & "," & AvA23c(i).ToString & "," & AvA31c(i).ToString & "," & AvA32c(i).ToString & "," & AvA33c(i).ToString)
                ElseIf GND12c Is Nothing Then
                    Writer.WriteLine(i.ToString & "," & GrPhase(i).ToString & "," & surface(i).ToString & "," & (GrEul(i).fi1 * 180 / PI).ToString & "," & (GrEul(i).fi * 180 / PI).ToString & "," & (GrEul(i).fi2 * 180 / PI).ToString & "," & GrSize(i).ToString & "," & XG(i).ToString & "," & YG(i).ToString & "," & (avdesograv(i) * 180 / PI).ToString & "," & (avdesogravMAX(i) * 180 / PI).ToString & "," & (avdesoaver(i)).ToString & "," & (avdesoaverMAX(i) * 180 / PI).ToString & "," & AvA12(i).ToString & "," & AvA13(i).ToString & "," & AvA21(i).ToString & "," & AvA23(i).ToString & "," & AvA33(i).ToString & "," & AvANorm(i).ToString & "," & AvATot(i).ToString & "," & AvDCL13(i).ToString & "," & AvDCL23(i).ToString & "," & AvDCL33(i).ToString & "," & Math.Sqrt(AvDCL13(i) ^ 2 + AvDCL23(i) ^ 2 + AvDCL33(i) ^ 2).ToString & ",?,?,?,?,?,?,?,?,?")
                Else
                    Writer.WriteLine(i.ToString & "," & GrPhase(i).ToString & "," & surface(i).ToString & "," & (GrEul(i).fi1 * 180 / PI).ToString & "," & (GrEul(i).fi * 180 / PI).ToString & "," & (GrEul(i).fi2 * 180 / PI).ToString & "," & GrSize(i).ToString & "," & XG(i).ToString & "," & YG(i).ToString & "," & (avdesograv(i) * 180 / PI).ToString & "," & (avdesogravMAX(i) * 180 / PI).ToString & "," & (avdesoaver(i)).ToString & "," & (avdesoaverMAX(i) * 180 / PI).ToString & "," & AvA12(i).ToString & "," & AvA13(i).ToString & "," & AvA21(i).ToString & "," & AvA23(i).ToString & "," & AvA33(i).ToString & "," & AvANorm(i).ToString & "," & AvATot(i).ToString & "," & AvDCL13(i).ToString & "," & AvDCL23(i).ToString & "," & AvDCL33(i).ToString & "," & Math.Sqrt(AvDCL13(i) ^ 2 + AvDCL23(i) ^ 2 + AvDCL33(i) ^ 2).ToString & "," & AvA11c(i).ToString & "," & AvA12c(i).ToString & "," & AvA13c(i).ToString & "," & AvA21c(i).ToString & "," & AvA22c(i).ToString & "," & AvA23c(i).ToString & "," & AvA31c(i).ToString & "," & AvA32c(i).ToString & "," & AvA33c(i).ToString)
                End If

            End If
        Next i

        ' Closing the writer flushes the buffered rows to disk. File number 66 is released
        ' separately, so it can be reused by later FileOpen calls.
        Writer.Close()
        FileClose(66)

        ' The bar is closed only on the last step of a sequence, or when N_Step_G is 0, meaning no
        ' stepping is in progress.
        If I_Step_G = N_Step_G Or N_Step_G = 0 Then Call Public_Functions.fin_PGB()

    End Sub

End Class
