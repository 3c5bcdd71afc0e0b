' Handles the unit-cell and map export menu items and writes grain and grain-neighbour output
' files. The grain-file button runs grain detection and then writeinfoGR, which calls three grain
' writers and then writeinfosneigh in that order, all sharing the I_Step_G and N_Step_G progress
' counters. writeinfosneigh walks each grain's pixels from PixInGrain2.Bin through the igrain map
' to find touching grains. It writes the distinct neighbour IDs to Neighbors.Bin and one text and
' CSV row per neighbour with shared boundary length and disorientation. It also leaves NbNbg,
' boundlength, AvNbNbg and nbpairs set on the class.
Option Strict Off
Imports System.IO
Imports System.Math
Imports Accord.Collections
Imports Accord.IO
Imports Accord.MachineLearning
Imports Accord.Math


Imports Accord.Math.Optimization
Imports Accord.Statistics
Imports Accord.Statistics.Analysis
Imports Accord.Statistics.Testing
Imports Flee.ExpressionElements.Literals
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    Private Sub SaveUnitCellToPngToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveUnitCellToPngToolStripMenuItem.Click
        Lattice3D.savedview()
    End Sub

    Private Sub AddUnitCellToReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddUnitCellToReportToolStripMenuItem.Click
        Lattice3D.savedviewreport()
    End Sub

    Private Sub SaveAsImageToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveAsImageToolStripMenuItem.Click
        savemapasimage()
    End Sub

    Private Sub CopyToClipboardToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CopyToClipboardToolStripMenuItem.Click
        ' The CB_Map_Only checkbox state is passed through, so the copied bitmap follows the same
        ' map-only choice as the form.
        Clipboard.SetImage(savemapasclipboard2(currentmap, True, False, CB_Map_Only.Checked, False))
    End Sub

    Private Sub CopyLegendetoclipboardToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CopyLegendetoclipboardToolStripMenuItem.Click
        Clipboard.SetImage(savecolorbarasclipboard2(currentmap, True, False))
    End Sub

    Private Sub btn_writeout_grainfile_Click(sender As Object, e As EventArgs) Handles btn_writeout_grainfile.Click
        Dim detect As New Grain_Detection()
        ' The total of 8 steps is set before detection so the progress counters have a total; both
        ' counters go back to 0 once all files are written.
        N_Step_G = 8
        I_Step_G = 0
        detect.detectgr(False, True, False, True)
        writeinfoGR()
        N_Step_G = 0
        I_Step_G = 0

    End Sub

    Sub writeinfoGR()
        ' The counter is raised before each of the three grain writers, and writeinfosneigh reuses
        ' the third value without raising it again.
        I_Step_G = I_Step_G + 1
        writeinfosgrains(I_Step_G, N_Step_G)
        I_Step_G = I_Step_G + 1
        writeinfosgrains2(I_Step_G, N_Step_G)
        I_Step_G = I_Step_G + 1
        writeinfosgrains3(I_Step_G, N_Step_G)
        writeinfosneigh(I_Step_G, N_Step_G)
        ' The success dialog appears only while report_EBSD has no window handle; its answer is
        ' read, but both branches do nothing.
        If report_EBSD.IsHandleCreated = False Then
            Dim MsgI = New MessageBox("TORVATRO_OUT_InfosGrains.txt and .csv" & vbCrLf & "TORVATRO_OUT_Neighbors.txt and .csv" & vbCrLf & "TORVATRO_OUT_InfosGrainsPixels.csv" & vbCrLf & "files have been created in your working directory", False, False, "succes")
            Dim repmsg1 As DialogResult
            repmsg1 = MsgI.ShowDialog()
            If repmsg1 = MsgBoxResult.Yes Then
            ElseIf repmsg1 = MsgBoxResult.No Then
            End If
        End If
    End Sub


    Private Sub writeinfosneigh(Optional i_step As Integer = Nothing, Optional n_step As Integer = Nothing)
        ' A selection of 8 adds the diagonal pixels as neighbour candidates; any other value
        ' checks only the four edge-sharing pixels.
        nombredevoisin = ComboBoxnbnbg.SelectedItem
        ReDim NbNbg(nbgrain)
        ' Both file numbers are closed first, because FileOpen fails on a number that is still
        ' open from an earlier run.
        FileClose(44)
        FileClose(66)
        FileOpen(66, mypath & "\Neighbors.Bin", OpenMode.Binary)
        FileOpen(44, mypath & "\PixInGrain2.Bin", OpenMode.Binary)

        If IO.File.Exists(DirName_TORVATRO + "\" + "TORVATRO_OUT_Neighbors.txt") Then
            Call New FileInfo(DirName_TORVATRO + "\" + "TORVATRO_OUT_Neighbors.txt").Delete()
        End If
        Dim writer2 As StreamWriter = New StreamWriter(DirName_TORVATRO + "\" + "TORVATRO_OUT_Neighbors.txt")
        writer2.WriteLine("!!! to get the correct grain IDS, don't exclude small grains, put 0 in the box ""Excude grains of 0 pixels""")
        writer2.WriteLine("IDgrain    BoundLengthTOT   IDneighbor   BoundLength  Disorientation")


        If System.IO.File.Exists(DirName_TORVATRO + "\" + "TORVATRO_OUT_Neighbors.csv") Then
            Call New FileInfo(DirName_TORVATRO + "\" + "TORVATRO_OUT_Neighbors.csv").Delete()
        End If
        Dim writer7 As StreamWriter = New StreamWriter(DirName_TORVATRO + "\" + "TORVATRO_OUT_Neighbors.csv")
        writer7.WriteLine("!!! to get the correct grain IDS, don't exclude small grains, put 0 in the box ""Excude grains of 0 pixels""")
        writer7.WriteLine("IDgrain,BoundLengthTOT,IDneighbor,BoundLength,Disorientation")

        Dim idgr As Integer
        Dim pixincount As Integer
        Dim aa As Integer
        Dim xpoint As Integer
        Dim ypoint As Integer
        Dim IDgr_wo_higher() As Integer
        Dim pixgr() As Integer

        Dim kk As Integer

        ' boundlength is indexed by the loop position ii, not by the ID read from the file;
        ' records must come in grain order 1 to nbgrain.
        ReDim boundlength(nbgrain)

        For ii As Integer = 1 To nbgrain
            Dim ID As Integer
            ' Each grain record in PixInGrain2.Bin is its ID, its pixel count, then that many
            ' pixel indices.
            FileGet(44, ID)
            FileGet(44, pixincount)
            ReDim pixgr(pixincount - 1)
            FileGet(44, pixgr)

            ' kk is the last used index of the candidate list, with -1 meaning empty; the list
            ' keeps repeats, one entry per touching pixel.
            kk = -1

            For jj As Integer = 0 To pixincount - 1

                aa = pixgr(jj)
                ' Pixel indices are row-major: with NbpixX = 100, index 250 gives x = 50 and y =
                ' Int(2.5) = 2.
                xpoint = Int(aa Mod (lo_EBSD.NbpixX))
                ypoint = Int(aa / (lo_EBSD.NbpixX))

                ' Each edge shared with a different, non-zero grain adds one unit to
                ' boundlength(ii) and stores that grain at the matching 1-based slot of
                ' tabvoisinlong; grain 0 is never counted.
                If ypoint - 1 >= 0 Then
                    If igrain(xpoint, ypoint - 1) <> ID And igrain(xpoint, ypoint - 1) <> 0 Then
                        kk = kk + 1
                        ReDim Preserve IDgr_wo_higher(kk)
                        IDgr_wo_higher(kk) = igrain(xpoint, ypoint - 1)
                        boundlength(ii) = boundlength(ii) + 1
                        ' tabvoisinlong is reused across grains, so only slots 1 to
                        ' boundlength(ii) belong to the current grain.
                        ReDim Preserve tabvoisinlong(boundlength(ii))
                        tabvoisinlong(boundlength(ii)) = IDgr_wo_higher(kk)
                    End If
                End If

                If xpoint - 1 >= 0 Then
                    If igrain(xpoint - 1, ypoint) <> ID And igrain(xpoint - 1, ypoint) <> 0 Then
                        kk = kk + 1
                        ReDim Preserve IDgr_wo_higher(kk)
                        IDgr_wo_higher(kk) = igrain(xpoint - 1, ypoint)
                        boundlength(ii) = boundlength(ii) + 1
                        ReDim Preserve tabvoisinlong(boundlength(ii))
                        tabvoisinlong(boundlength(ii)) = IDgr_wo_higher(kk)
                    End If
                End If

                If xpoint + 1 <= lo_EBSD.NbpixX - 1 Then
                    If igrain(xpoint + 1, ypoint) <> ID And igrain(xpoint + 1, ypoint) <> 0 Then
                        kk = kk + 1
                        ReDim Preserve IDgr_wo_higher(kk)
                        IDgr_wo_higher(kk) = igrain(xpoint + 1, ypoint)
                        boundlength(ii) = boundlength(ii) + 1
                        ReDim Preserve tabvoisinlong(boundlength(ii))
                        tabvoisinlong(boundlength(ii)) = IDgr_wo_higher(kk)
                    End If
                End If

                If ypoint + 1 <= lo_EBSD.NbpixY - 1 Then
                    If igrain(xpoint, ypoint + 1) <> ID And igrain(xpoint, ypoint + 1) <> 0 Then
                        kk = kk + 1
                        ReDim Preserve IDgr_wo_higher(kk)
                        IDgr_wo_higher(kk) = igrain(xpoint, ypoint + 1)
                        boundlength(ii) = boundlength(ii) + 1
                        ReDim Preserve tabvoisinlong(boundlength(ii))
                        tabvoisinlong(boundlength(ii)) = IDgr_wo_higher(kk)
                    End If
                End If


                ' Diagonal pixels only join the candidate list: they can make a grain a neighbour
                ' but add nothing to its boundary length.
                If nombredevoisin = 8 Then

                    If xpoint - 1 >= 0 And ypoint - 1 >= 0 Then
                        If igrain(xpoint - 1, ypoint - 1) <> ID And igrain(xpoint - 1, ypoint - 1) <> 0 Then
                            kk = kk + 1
                            ReDim Preserve IDgr_wo_higher(kk)
                            IDgr_wo_higher(kk) = igrain(xpoint - 1, ypoint - 1)

                        End If
                    End If

                    If xpoint - 1 >= 0 And ypoint + 1 <= lo_EBSD.NbpixY - 1 Then
                        If igrain(xpoint - 1, ypoint + 1) <> ID And igrain(xpoint - 1, ypoint + 1) <> 0 Then
                            kk = kk + 1
                            ReDim Preserve IDgr_wo_higher(kk)
                            IDgr_wo_higher(kk) = igrain(xpoint - 1, ypoint + 1)

                        End If
                    End If

                    If xpoint + 1 <= lo_EBSD.NbpixX - 1 And ypoint - 1 >= 0 Then
                        If igrain(xpoint + 1, ypoint - 1) <> ID And igrain(xpoint + 1, ypoint - 1) <> 0 Then
                            kk = kk + 1
                            ReDim Preserve IDgr_wo_higher(kk)
                            IDgr_wo_higher(kk) = igrain(xpoint + 1, ypoint - 1)

                        End If
                    End If

                    If xpoint + 1 <= lo_EBSD.NbpixX - 1 And ypoint + 1 <= lo_EBSD.NbpixY - 1 Then
                        If igrain(xpoint + 1, ypoint + 1) <> ID And igrain(xpoint + 1, ypoint + 1) <> 0 Then
                            kk = kk + 1
                            ReDim Preserve IDgr_wo_higher(kk)
                            IDgr_wo_higher(kk) = igrain(xpoint + 1, ypoint + 1)

                        End If
                    End If

                End If

            Next

            ' tabvoisin starts as one 0 placeholder, which never matches because candidates are
            ' never 0; the first new ID overwrites it when cpt4 reaches 0. Candidates 5, 7, 5 give
            ' tabvoisin = {5, 7} and cpt4 = 1.
            Dim tabvoisin(0) As Integer
            Dim cpt4 As Integer
            Dim testgr As Boolean
            Dim AA1 As Integer

            cpt4 = -1
            For bigrain As Integer = 0 To kk
                AA1 = IDgr_wo_higher(bigrain)
                For aagr As Integer = 0 To tabvoisin.Length - 1
                    If AA1 = tabvoisin(aagr) Then
                        testgr = False
                        Exit For
                    Else
                        testgr = True
                    End If
                Next
                If testgr = True Then
                    cpt4 += 1
                    ReDim Preserve tabvoisin(cpt4)
                    tabvoisin(cpt4) = AA1
                End If
            Next


            ' A grain with no neighbours gets 0 here, and its Neighbors.Bin record is then just
            ' the ID and 0 with no array.
            NbNbg(ii) = cpt4 + 1

            FilePut(66, ID)
            FilePut(66, cpt4 + 1)
            If cpt4 + 1 <> 0 Then
                FilePut(66, tabvoisin)
            End If

            ' cpt is 1-based, with cpt(zz) counting boundary units shared with tabvoisin(zz - 1).
            ' tabvoisinlong = 5, 7, 5 gives cpt(1) = 2 and cpt(2) = 1; a neighbour touching only
            ' at a corner keeps 0.
            Dim cpt(NbNbg(ii)) As Single

            For yy As Integer = 1 To NbNbg(ii)
                cpt(yy) = 0
            Next

            If boundlength(ii) > 0 Then
                For zzz As Integer = 1 To boundlength(ii)
                    For zz As Integer = 1 To NbNbg(ii)
                        If tabvoisinlong(zzz) = tabvoisin(zz - 1) Then
                            cpt(zz) = cpt(zz) + 1
                        End If
                    Next
                Next
            End If

            Dim eul(2, 2), eul1(2, 2) As Single
            Dim deso As Single

            ' The grain's orientation matrix is built once and compared against each neighbour's.
            eul = EULER(GrEul(ii).fi1, GrEul(ii).fi, GrEul(ii).fi2)

            For yy As Integer = 1 To NbNbg(ii)

                ' Disorientation is computed only between grains of the same phase, using that
                ' phase's symmetry matrices (phase numbers start at 1, LesMatSyms at 0). Mixed
                ' phases get 999, which still goes through the degree conversion and is written as
                ' 57238.484.
                If GrPhase(ii) = GrPhase(tabvoisin(yy - 1)) Then
                    eul1 = EULER(GrEul(tabvoisin(yy - 1)).fi1, GrEul(tabvoisin(yy - 1)).fi, GrEul(tabvoisin(yy - 1)).fi2)
                    deso = DesoFromMat(eul, eul1, lo_EBSD.LesMatSyms(GrPhase(ii) - 1))
                Else
                    deso = 999
                End If

                ' Each row holds the loop index ii, the grain's total boundary, the neighbour ID,
                ' the boundary shared with it, and the disorientation in degrees rounded to 3
                ' decimals.
                writer2.WriteLine(ii.ToString + "   " + boundlength(ii).ToString & "  " + tabvoisin(yy - 1).ToString() & "  " + cpt(yy).ToString & "  " & Math.Round(deso * 180 / Math.PI, 3).ToString)
                writer7.WriteLine(ii.ToString + "," + boundlength(ii).ToString & "," + tabvoisin(yy - 1).ToString() & "," + cpt(yy).ToString & "," & Math.Round(deso * 180 / Math.PI, 3).ToString)

            Next

            ' AvNbNbg gathers the neighbour counts here and is divided by nbgrain after the loop
            ' to give the average.
            AvNbNbg = AvNbNbg + NbNbg(ii)

        Next

        writer2.Close()
        writer7.Close()
        AvNbNbg = AvNbNbg / nbgrain
        FileClose(44)
        FileClose(66)
        For ii As Integer = 1 To nbgrain
            nbpairs = nbpairs + NbNbg(ii)
        Next
        ' Pixel adjacency works both ways, so each pair of grains is counted once from each side
        ' and the sum is halved.
        nbpairs = Round(nbpairs / 2)

    End Sub

    Private Sub Btn_CSL_Detect_Click(sender As Object, e As EventArgs) Handles Btn_CSL_Detect.Click

        ' Opens the CSL detection form modelessly, so this form stays usable.
        CSL_Detection.Show()

    End Sub

End Class
