' Writes the per-grain summary table TORVATRO_OUT_InfosGrains.txt, one space-separated line per
' grain. Each line holds the grain's phase, surface, Euler angles in degrees, size, centroid,
' disorientation averages and, when they have been computed, the dislocation-density averages.
' Grain values come from class-level arrays indexed 1 to nbgrain. Each grain's neighbour list is
' read in sequence from Neighbors.Bin, so its records must follow the same grain order. Quantities
' that are absent are written as '?' so every line keeps the header's column positions, and
' progress goes through debut_PGB, active_PGB and fin_PGB using the shared I_Step_G and N_Step_G
' counters.
Imports System.IO

Partial Public Class EBSD_Interface

	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the file in one pass. It sizes the disorientation arrays, starts the progress bar and
    ''' opens the neighbour file. Then, for each grain, it reads that grain's neighbour record and
    ''' writes one text line whose columns depend on the CBFisrtNeig check box and on which density
    ''' arrays exist.
    ''' </summary>
    Private Sub writeinfosgrains(Optional ByVal i_step As Integer = 0, Optional ByVal n_step As Integer = 0)
        ' Creates or overwrites the output file in DirName_TORVATRO; the writer is closed in the
        ' Finally block below, so an exception while writing still releases it.
        Dim FF As New StreamWriter(DirName_TORVATRO & "\TORVATRO_OUT_InfosGrains.txt")
        ' Names the columns in the order the fullest branch writes them; the last entry stands for
        ' the neighbour list, whose length varies from grain to grain.
        FF.WriteLine("ID Phase Surface Phi1 Phi Phi2 Size Xg Yg AvDisorGrav AvDisorGravMAX AvDisorAver AvDisorAverMAX GND12 GND13 GND21 GND23 GND33 GNDn GNDt DCL13 DCL23 DCL33 GND11c GND12c GND13c GND21c GND22c GND23c GND31c GND32c GND33c NbNbg ...voisins...")
        ' Every line indexes these arrays by grain number up to nbgrain, so they need at least
        ' nbgrain + 1 elements; when they have not been created yet they are made here and their
        ' zero defaults are written.
        If avdesoaver Is Nothing Then ReDim avdesoaver(nbgrain), avdesoaverMAX(nbgrain)
        If avdesograv Is Nothing Then ReDim avdesograv(nbgrain), avdesogravMAX(nbgrain)
        ' When the arrays exist but are too short for the current grain count, ReDim Preserve
        ' extends them and keeps existing values; for example with nbgrain = 500 and a length of
        ' 400, indices 400 to 500 are added as zeros.
        If avdesoaver.Length <= nbgrain Then ReDim Preserve avdesoaver(nbgrain), avdesoaverMAX(nbgrain)
        If avdesograv.Length <= nbgrain Then ReDim Preserve avdesograv(nbgrain), avdesogravMAX(nbgrain)
        ' Uses the shared step counters rather than the arguments, so this bar can be one stage of
        ' a longer sequence of operations.
        debut_PGB("Writing TORVATRO_OUT_InfosGrains.txt", I_Step_G, N_Step_G)
        ' File number 66 is opened in binary mode. Each FileGet below without a record number
        ' continues where the previous read stopped, so the reads must match the record layout
        ' exactly: an Integer, an Integer count, then that many Integers.
        FileOpen(66, mypath & "\Neighbors.Bin", OpenMode.Binary)
        Dim n As Integer
        Dim i As Integer
        Dim nbvois As Integer
        Dim ln As String
        Try
        ' Grains are numbered from 1, so index 0 of the arrays is never written to the file.
        For n = 1 To nbgrain
            active_PGB(n, nbgrain, I_Step_G, N_Step_G)
            'les Voisins
            FileGet(66, i)
            ' The first Integer of the record, read into i above, is not used afterwards but has
            ' to be read to move past it; the count read here says how many neighbour ids follow.
            FileGet(66, nbvois)
            ln = ""
            ' With no neighbours nothing more is read for this record, and the neighbour text
            ' stays empty.
            If nbvois > 0 Then
                ' Declaring vj(nbvois - 1) gives exactly nbvois elements, and FileGet on an array
                ' fills all of them from consecutive Integers in the file.
                Dim vj(nbvois - 1) As Integer
                FileGet(66, vj)
                ' Joins the ids with slashes after a leading space; for example neighbours 4, 7
                ' and 12 give ' 4/7/12', which lands right after the NbNbg value.
                ln = " " & vj(0).ToString
                For j As Integer = 1 To nbvois - 1
                    ln = ln & "/" & vj(j).ToString
                Next
            End If
            ' When checked, every line ends with NbNbg and the neighbour list; otherwise those
            ' columns are left out, but the neighbour record has still been read, so the file
            ' position stays in step with n.
            If CBFisrtNeig.Checked Then
                ' Four layouts are chosen by which density arrays exist. gnd12 gates the AvA12 to
                ' AvDCL33 block, and GND12c gates the AvA11c to AvA33c block. A missing block is
                ' replaced by the same number of ' ? ' entries, which produce doubled spaces that
                ' a whitespace-splitting reader treats as single separators.
                If gnd12 Is Nothing And GND12c Is Nothing Then
                    ' Angles stored in radians are turned into degrees by 180/π, so π/4 becomes
                    ' 45. ToString follows the current culture, so the decimal separator depends
                    ' on the machine's regional settings.
                    FF.WriteLine(n.ToString & " " &
                            GrPhase(n).ToString & " " &
                         surface(n).ToString & " " &
                         (GrEul(n).fi1 * 180 / Math.PI).ToString & " " &
                         (GrEul(n).fi * 180 / Math.PI).ToString & " " &
                         (GrEul(n).fi2 * 180 / Math.PI).ToString & " " &
                         GrSize(n).ToString & " " &
                         XG(n).ToString & " " &
                         YG(n).ToString & " " &
                         (avdesograv(n) * 180 / Math.PI).ToString & " " &
                         (avdesogravMAX(n) * 180 / Math.PI).ToString & " " &
                        avdesoaver(n).ToString & " " &
                         (avdesoaverMAX(n) * 180 / Math.PI).ToString & " " &
                         " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " &
             NbNbg(n).ToString & ln)
                ElseIf gnd12 Is Nothing Then
                    ' Only the corrected averages exist here: ten placeholders stand in for the
                    ' uncorrected block before the nine AvA*c values.
                    FF.WriteLine(n.ToString & " " &
                            GrPhase(n).ToString & " " &
                         surface(n).ToString & " " &
                         (GrEul(n).fi1 * 180 / Math.PI).ToString & " " &
                         (GrEul(n).fi * 180 / Math.PI).ToString & " " &
                         (GrEul(n).fi2 * 180 / Math.PI).ToString & " " &
                         GrSize(n).ToString & " " &
                         XG(n).ToString & " " &
                         YG(n).ToString & " " &
                         (avdesograv(n) * 180 / Math.PI).ToString & " " &
                         (avdesogravMAX(n) * 180 / Math.PI).ToString & " " &
                        avdesoaver(n).ToString & " " &
                         (avdesoaverMAX(n) * 180 / Math.PI).ToString & " " &
                         " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " &
                        AvA11c(n).ToString & " " &
                        AvA12c(n).ToString & " " &
                        AvA13c(n).ToString & " " &
                        AvA21c(n).ToString & " " &
                        AvA22c(n).ToString & " " &
                        AvA23c(n).ToString & " " &
                        AvA31c(n).ToString & " " &
                        AvA32c(n).ToString & " " &
                        AvA33c(n).ToString & " " &
             NbNbg(n).ToString & ln)
                ElseIf GND12c Is Nothing Then
                    ' Only the uncorrected averages exist here: their ten values are followed by
                    ' nine placeholders for the corrected block.
                    FF.WriteLine(n.ToString & " " &
                 GrPhase(n).ToString & " " &
                             surface(n).ToString & " " &
                             (GrEul(n).fi1 * 180 / Math.PI).ToString & " " &
                             (GrEul(n).fi * 180 / Math.PI).ToString & " " &
                             (GrEul(n).fi2 * 180 / Math.PI).ToString & " " &
                             GrSize(n).ToString & " " &
                             XG(n).ToString & " " &
                             YG(n).ToString & " " &
                             (avdesograv(n) * 180 / Math.PI).ToString & " " &
                             (avdesogravMAX(n) * 180 / Math.PI).ToString & " " &
                             avdesoaver(n).ToString & " " &
                             (avdesoaverMAX(n) * 180 / Math.PI).ToString & " " &
                             AvA12(n).ToString & " " &
                AvA13(n).ToString & " " &
                AvA21(n).ToString & " " &
                AvA23(n).ToString & " " &
                AvA33(n).ToString & " " &
                AvANorm(n).ToString & " " &
                    AvATot(n).ToString & " " &
                        AvDCL13(n).ToString & " " &
                AvDCL23(n).ToString & " " &
                AvDCL33(n).ToString & " " &
                    " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " &
             NbNbg(n).ToString & ln)
                Else
                    ' Both blocks exist here, giving the full set of columns named in the header.
                    FF.WriteLine(n.ToString & " " &
                       GrPhase(n).ToString & " " &
                             surface(n).ToString & " " &
                             (GrEul(n).fi1 * 180 / Math.PI).ToString & " " &
                             (GrEul(n).fi * 180 / Math.PI).ToString & " " &
                             (GrEul(n).fi2 * 180 / Math.PI).ToString & " " &
                             GrSize(n).ToString & " " &
                             XG(n).ToString & " " &
                             YG(n).ToString & " " &
                             (avdesograv(n) * 180 / Math.PI).ToString & " " &
                             (avdesogravMAX(n) * 180 / Math.PI).ToString & " " &
                             avdesoaver(n).ToString & " " &
                             (avdesoaverMAX(n) * 180 / Math.PI).ToString & " " &
                                                        AvA12(n).ToString & " " &
                AvA13(n).ToString & " " &
                AvA21(n).ToString & " " &
                AvA23(n).ToString & " " &
                AvA33(n).ToString & " " &
                AvANorm(n).ToString & " " &
                    AvATot(n).ToString & " " &
                        AvDCL13(n).ToString & " " &
                AvDCL23(n).ToString & " " &
                AvDCL33(n).ToString & " " &
                        AvA11c(n).ToString & " " &
                        AvA12c(n).ToString & " " &
                        AvA13c(n).ToString & " " &
                        AvA21c(n).ToString & " " &
                        AvA22c(n).ToString & " " &
                        AvA23c(n).ToString & " " &
                        AvA31c(n).ToString & " " &
                        AvA32c(n).ToString & " " &
                        AvA33c(n).ToString & " " &
             NbNbg(n).ToString & ln)
                End If
            Else
                ' Same four layouts as above, without the trailing NbNbg and neighbour-list
                ' columns.
                If gnd12 Is Nothing And GND12c Is Nothing Then
                    FF.WriteLine(n.ToString & " " &
                                            GrPhase(n).ToString & " " &
                         surface(n).ToString & " " &
                         (GrEul(n).fi1 * 180 / Math.PI).ToString & " " &
                         (GrEul(n).fi * 180 / Math.PI).ToString & " " &
                         (GrEul(n).fi2 * 180 / Math.PI).ToString & " " &
                         GrSize(n).ToString & " " &
                         XG(n).ToString & " " &
                         YG(n).ToString & " " &
                         (avdesograv(n) * 180 / Math.PI).ToString & " " &
                         (avdesogravMAX(n) * 180 / Math.PI).ToString & " " &
                        avdesoaver(n).ToString & " " &
                         (avdesoaverMAX(n) * 180 / Math.PI).ToString & " " &
                         " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? ")
                ElseIf gnd12 Is Nothing Then
                    ' Placeholders for the uncorrected block, then the nine corrected averages,
                    ' with no trailing space since nothing follows.
                    FF.WriteLine(n.ToString & " " &
                            GrPhase(n).ToString & " " &
                         surface(n).ToString & " " &
                 (GrEul(n).fi1 * 180 / Math.PI).ToString & " " &
                 (GrEul(n).fi * 180 / Math.PI).ToString & " " &
                 (GrEul(n).fi2 * 180 / Math.PI).ToString & " " &
                 GrSize(n).ToString & " " &
                 XG(n).ToString & " " &
                 YG(n).ToString & " " &
                             (avdesograv(n) * 180 / Math.PI).ToString & " " &
                         (avdesogravMAX(n) * 180 / Math.PI).ToString & " " &
                        avdesoaver(n).ToString & " " &
                         (avdesoaverMAX(n) * 180 / Math.PI).ToString & " " &
                         " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " &
                        AvA11c(n).ToString & " " &
                        AvA12c(n).ToString & " " &
                        AvA13c(n).ToString & " " &
                        AvA21c(n).ToString & " " &
                        AvA22c(n).ToString & " " &
                        AvA23c(n).ToString & " " &
                        AvA31c(n).ToString & " " &
                        AvA32c(n).ToString & " " &
                        AvA33c(n).ToString)
                ElseIf GND12c Is Nothing Then
                    ' Uncorrected block followed by nine placeholders; the last ' ? ' ends the
                    ' line.
                    FF.WriteLine(n.ToString & " " &
                                                GrPhase(n).ToString & " " &
                         surface(n).ToString & " " &
                             (GrEul(n).fi1 * 180 / Math.PI).ToString & " " &
                             (GrEul(n).fi * 180 / Math.PI).ToString & " " &
                             (GrEul(n).fi2 * 180 / Math.PI).ToString & " " &
                             GrSize(n).ToString & " " &
                             XG(n).ToString & " " &
                             YG(n).ToString & " " &
                              (avdesograv(n) * 180 / Math.PI).ToString & " " &
                         (avdesogravMAX(n) * 180 / Math.PI).ToString & " " &
                        avdesoaver(n).ToString & " " &
                         (avdesoaverMAX(n) * 180 / Math.PI).ToString & " " &
                        AvA12(n).ToString & " " &
                AvA13(n).ToString & " " &
                AvA21(n).ToString & " " &
                AvA23(n).ToString & " " &
                AvA33(n).ToString & " " &
                AvANorm(n).ToString & " " &
                    AvATot(n).ToString & " " &
                        AvDCL13(n).ToString & " " &
                AvDCL23(n).ToString & " " &
                AvDCL33(n).ToString & " " &
                    " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? " & " ? ")
                Else
                    ' Both density blocks, ending on AvA33c(n) with no neighbour columns.
                    FF.WriteLine(n.ToString & " " &
                                                GrPhase(n).ToString & " " &
                         surface(n).ToString & " " &
                             (GrEul(n).fi1 * 180 / Math.PI).ToString & " " &
                             (GrEul(n).fi * 180 / Math.PI).ToString & " " &
                             (GrEul(n).fi2 * 180 / Math.PI).ToString & " " &
                             GrSize(n).ToString & " " &
                             XG(n).ToString & " " &
                             YG(n).ToString & " " &
                              (avdesograv(n) * 180 / Math.PI).ToString & " " &
                         (avdesogravMAX(n) * 180 / Math.PI).ToString & " " &
                        avdesoaver(n).ToString & " " &
                         (avdesoaverMAX(n) * 180 / Math.PI).ToString & " " &
                        AvA12(n).ToString & " " &
                AvA13(n).ToString & " " &
                AvA21(n).ToString & " " &
                AvA23(n).ToString & " " &
                AvA33(n).ToString & " " &
                AvANorm(n).ToString & " " &
                    AvATot(n).ToString & " " &
                        AvDCL13(n).ToString & " " &
                AvDCL23(n).ToString & " " &
                AvDCL33(n).ToString & " " &
                        AvA11c(n).ToString & " " &
                        AvA12c(n).ToString & " " &
                        AvA13c(n).ToString & " " &
                        AvA21c(n).ToString & " " &
                        AvA22c(n).ToString & " " &
                        AvA23c(n).ToString & " " &
                        AvA31c(n).ToString & " " &
                        AvA32c(n).ToString & " " &
                        AvA33c(n).ToString)
                End If

            End If

        Next
        Finally
        ' Runs whether or not the loop threw, releasing the output writer; file number 66 is then
        ' closed so a later FileOpen can use that number again.
        FF.Close()
        ' Closing the binary file here ends the sequential read, so another call must reopen
        ' Neighbors.Bin and start again from its first record.
        FileClose(66)
        End Try
        ' Ends the bar only after the last step of a multi-step run, or when no step count is set;
        ' if an exception escapes the loop, this line is not reached.
        If I_Step_G = N_Step_G Or N_Step_G = 0 Then fin_PGB()
    End Sub

End Class
