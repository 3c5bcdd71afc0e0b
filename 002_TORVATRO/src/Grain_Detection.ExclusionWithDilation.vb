' Drops grains whose area is too small, renumbers the survivors and rebuilds the pixel-to-grain
' map, then grows the kept grains into unassigned pixels. Both methods share the igrain map, the
' per-grain arrays indexed 1..nbgrain (surface, NbPixInGrain, averages) and PixInGrain.Bin. Each
' record in that file holds a grain id, its pixel count, then its pixel addresses (y*NbpixX + x).
' exclude_NEW reads these records in grain order and leaves igrain numbered to match the compacted
' arrays. dilate indexes NbPixInGrain by those ids and rewrites the file in the same layout.
Imports System.IO.Stream
Imports System.Math
Imports Accord.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord.Math.Optimization
Imports System.Drawing.Imaging

Partial Public Class Grain_Detection

    ''' <summary>
    ''' Keeps only grains whose surface is strictly above the area of NUD_Exclude pixels. It copies
    ''' their properties to positions 1..n in order and paints igrain with the new ids 1..n.
    ''' </summary>
    Private Sub exclude_NEW()

        Dim bos As Integer
        Dim bb As Integer
        Dim oo As Integer
        Dim i As Integer
        Dim ii As Integer
        Dim pixel As Integer
        Dim lastindex As Integer

        ' Sized for the old count so that every grain could survive; index 0 is left unused and
        ' survivors fill the arrays from 1.
        Dim Surface_II(nbgrain) As Single
        Dim GrEul_II(nbgrain) As TripletEuler
        Dim GrPha_II(nbgrain) As Integer
        Dim XG_II(nbgrain) As Single
        Dim YG_II(nbgrain) As Single
        Dim GrPhase_II(nbgrain) As Integer
        Dim NbPixInGrain_II(nbgrain) As Integer
        Dim AvBS_II(nbgrain) As Single
        Dim AvBC_II(nbgrain) As Single
        Dim AvMAD_II(nbgrain) As Single
        Dim AvA12_II(nbgrain) As Single
        Dim AvA13_II(nbgrain) As Single
        Dim AvA21_II(nbgrain) As Single
        Dim AvA23_II(nbgrain) As Single
        Dim AvA33_II(nbgrain) As Single
        Dim AvANorm_II(nbgrain) As Single
        Dim AvATot_II(nbgrain) As Single
        Dim AvDCL13_II(nbgrain) As Single
        Dim AvDCL23_II(nbgrain) As Single
        Dim AvDCL33_II(nbgrain) As Single

        Dim adress As Integer
        Dim Nbpix As Integer
        Dim AllPix() As Integer

        Dim nex As Integer = EBSD_Interface.NUD_Exclude.Value
        Dim realnbre_g As Single = 0

        For i = 1 To nbgrain
            ' Example: nex = 3 with steps of 0.5 by 0.5 gives a limit of 0.75, so a grain of
            ' surface 0.75 is dropped and one of 1.0 is kept.
            If surface(i) > nex * lo_EBSD.stepX * lo_EBSD.stepY * 1.0F Then

                realnbre_g += 1
                Surface_II(realnbre_g) = surface(i)
                GrEul_II(realnbre_g) = GrEul(i)
                GrPha_II(realnbre_g) = GrPha(i)
                XG_II(realnbre_g) = XG(i)
                YG_II(realnbre_g) = YG(i)
                GrPhase_II(realnbre_g) = GrPhase(i)
                NbPixInGrain_II(realnbre_g) = NbPixInGrain(i)
                AvBS_II(realnbre_g) = AvBS(i)
                AvBC_II(realnbre_g) = AvBC(i)
                AvMAD_II(realnbre_g) = AvMAD(i)
                AvA12_II(realnbre_g) = AvA12(i)
                AvA13_II(realnbre_g) = AvA13(i)
                AvA21_II(realnbre_g) = AvA21(i)
                AvA23_II(realnbre_g) = AvA23(i)
                AvA33_II(realnbre_g) = AvA33(i)
                AvANorm_II(realnbre_g) = AvANorm(i)
                AvATot_II(realnbre_g) = AvATot(i)
                AvDCL13_II(realnbre_g) = AvDCL13(i)
                AvDCL23_II(realnbre_g) = AvDCL23(i)
                AvDCL33_II(realnbre_g) = AvDCL33(i)

            End If
        Next

        ' Unit 44 may still be open from earlier work, and FileOpen fails on a file number that is
        ' already in use.
        FileClose(44)
        FileOpen(44, mypath & "\PixInGrain.Bin", OpenMode.Binary)
        FileOpen(45, mypath & "\PixInGrain2.Bin", OpenMode.Binary)
        Dim idtest As Integer = 0

        ' Clearing the map first leaves every pixel of a dropped grain at 0, so it counts as
        ' unassigned for dilate.
        For i = 0 To lo_EBSD.NbpixX - 1
            For ii = 0 To lo_EBSD.NbpixY - 1
                igrain(i, ii) = 0
            Next
        Next

        ' Records are read one after another, so the i-th record is taken to be grain i. The full
        ' record is read even for a dropped grain, which keeps the next read aligned.
        For i = 1 To nbgrain
            FileGet(44, bos)
            FileGet(44, Nbpix)
            ReDim AllPix(Nbpix - 1)
            FileGet(44, AllPix)

            ' Uses the same test as the first loop, so idtest rises in step with realnbre_g and
            ' each new id points to the right compacted entry.
            If surface(i) > nex * lo_EBSD.stepX * lo_EBSD.stepY * 1.0F Then

                idtest = idtest + 1
                FilePut(45, idtest)
                FilePut(45, Nbpix)
                FilePut(45, AllPix)

                For pixel = 0 To Nbpix - 1
                    ' Decodes address = y*NbpixX + x. Example: with NbpixX = 100, address 250
                    ' gives x = 50 and y = 2.
                    Dim x As Integer = Int(AllPix(pixel) Mod lo_EBSD.NbpixX) 'x
                    Dim y As Integer = Int(AllPix(pixel) / lo_EBSD.NbpixX) 'y
                    igrain(x, y) = idtest
                Next
            End If
        Next


        FileClose(44)
        FileClose(45)

        ' The dialog only warns; the method goes on and leaves nbgrain at 0.
        If realnbre_g = 0 Then
            Dim msg As String = "There is zero grain in your map, check if your grains doesn't contain only one pixel and if you exclude grains with one pixel for the grain detection"
            Dim ret As DialogResult
            ret = New MessageBox(msg, New Boolean, New Boolean, "echec").ShowDialog()
        End If


        ReDim Preserve surface(CInt(realnbre_g))
        ReDim Preserve GrEul(CInt(realnbre_g))
        ReDim Preserve GrPha(CInt(realnbre_g))
        ReDim Preserve XG(CInt(realnbre_g))
        ReDim Preserve YG(CInt(realnbre_g))
        ReDim Preserve GrPhase(CInt(realnbre_g))
        ReDim Preserve NbPixInGrain(CInt(realnbre_g))
        ReDim Preserve AvBS(CInt(realnbre_g))
        ReDim Preserve AvBC(CInt(realnbre_g))
        ReDim Preserve AvMAD(CInt(realnbre_g))
        ReDim Preserve AvA12(CInt(realnbre_g))
        ReDim Preserve AvA13(CInt(realnbre_g))
        ReDim Preserve AvA21(CInt(realnbre_g))
        ReDim Preserve AvA23(CInt(realnbre_g))
        ReDim Preserve AvA33(CInt(realnbre_g))
        ReDim Preserve AvANorm(CInt(realnbre_g))
        ReDim Preserve AvATot(CInt(realnbre_g))
        ReDim Preserve AvDCL13(CInt(realnbre_g))
        ReDim Preserve AvDCL23(CInt(realnbre_g))
        ReDim Preserve AvDCL33(CInt(realnbre_g))

        Try

            surface = Surface_II.Clone()
            GrEul = GrEul_II.Clone()
            GrPha = GrPha_II.Clone()
            XG = XG_II.Clone()
            YG = YG_II.Clone()
            GrPhase = GrPhase_II.Clone()
            NbPixInGrain = NbPixInGrain_II.Clone()
            AvBS = AvBS_II.Clone()
            AvBC = AvBC_II.Clone()
            AvMAD = AvMAD_II.Clone()
            AvA12 = AvA12_II.Clone()
            AvA13 = AvA13_II.Clone()
            AvA21 = AvA21_II.Clone()
            AvA23 = AvA23_II.Clone()
            AvA33 = AvA33_II.Clone()
            AvANorm = AvANorm_II.Clone()
            AvATot = AvATot_II.Clone()
            AvDCL13 = AvDCL13_II.Clone()
            AvDCL23 = AvDCL23_II.Clone()
            AvDCL33 = AvDCL33_II.Clone()


        Catch ex As Exception
        End Try

        ' From here on, loops over 1..nbgrain see only the renumbered surviving grains.
        nbgrain = realnbre_g
    End Sub


    ''' <summary>
    ''' Gives unassigned (0) pixels to a neighbouring grain over three passes, adding one to
    ''' NbPixInGrain for each pixel a grain gains. The resulting map and counts are then written
    ''' back to PixInGrain.Bin.
    ''' </summary>
    Private Sub dilate()

        Dim ii As Integer
        Dim adress As Integer

        ' Three passes; each one lets grains spread further into 0 pixels.
        For it = 0 To 2 ' attention 2 ds 3D

            For i = 0 To lo_EBSD.NbpixX - 1
                For j = 0 To lo_EBSD.NbpixY - 1

                    ' The map is updated in place. A neighbour filled at a higher i or j is
                    ' visited later in the same pass and can spread again, so growth toward higher
                    ' indices can run further than one pixel per pass.
                    If igrain(i, j) > 0 Then
                        ' At the map edge each neighbour outside the map is skipped on its own, so
                        ' the remaining neighbours of that pixel are still checked.
                        Try
                            If i > 0 AndAlso igrain(i - 1, j) = 0 Then
                                igrain(i - 1, j) = igrain(i, j)
                                NbPixInGrain(igrain(i, j)) += 1
                            End If
                            If i < lo_EBSD.NbpixX - 1 AndAlso igrain(i + 1, j) = 0 Then
                                igrain(i + 1, j) = igrain(i, j)
                                NbPixInGrain(igrain(i, j)) += 1
                            End If
                            If j > 0 AndAlso igrain(i, j - 1) = 0 Then
                                igrain(i, j - 1) = igrain(i, j)
                                NbPixInGrain(igrain(i, j)) += 1
                            End If
                            If j < lo_EBSD.NbpixY - 1 AndAlso igrain(i, j + 1) = 0 Then
                                igrain(i, j + 1) = igrain(i, j)
                                NbPixInGrain(igrain(i, j)) += 1
                            End If
                        Catch ex As Exception
                        End Try

                    End If
                Next
            Next
        Next

        ' Overwrites the record file that exclude_NEW reads, using the same layout of id, count
        ' and addresses.
        FileOpen(44, mypath & "\PixInGrain.Bin", OpenMode.Binary)
        ii = 0

        For i = 1 To nbgrain
            FilePut(44, i)
            FilePut(44, NbPixInGrain(i))
            ii = 0
            For j = 0 To lo_EBSD.NbpixX - 1
                For j2 = 0 To lo_EBSD.NbpixY - 1
                    If igrain(j, j2) = i Then
                        ii = ii + 1
                        ' Same encoding that exclude_NEW decodes. Example: x = 50, y = 2 with
                        ' NbpixX = 100 gives 250.
                        adress = j2 * lo_EBSD.NbpixX + j
                        FilePut(44, adress)
                        ' Stops once the stored count is reached, which saves scanning the rest of
                        ' the map. Because x is the outer loop, addresses are written column by
                        ' column rather than in ascending order.
                        If ii = NbPixInGrain(i) Then
                            GoTo next_grain
                        End If
                    End If
                Next
            Next
next_grain:
        Next
        FileClose(44)

    End Sub

End Class
