''' <summary>
''' Holds the settings for correcting a 2D detector image, saves and restores them as a flat binary
''' record, and applies them to the image held in Lo_X_2D.Le_Cliche_Courant. Correct_All runs a
''' fixed sequence. Scaling, rotation and flip, outlier replacement and pedestal subtraction work in
''' place on the full-resolution Intensite_CCD. Binning then fills Intensite_Bin, allocates
''' Intensite and sets the binned pixel sizes on Lo_X_2D.le_Detecteur. A background step writes
''' Intensite as Intensite_Bin minus an estimated background, after which flat-field division and
''' dead-pixel replacement act on Intensite. read_bin must consume fields in the same order
''' write_bin produces them, and the filter background step resets the Filtre_PB_5 array that
''' write_bin saves.
''' </summary>
Public Class X_2D_Corrections

    ''' <summary>
    ''' Selects the background estimate in Back_Ground: 0 copies Intensite_Bin unchanged, 1 uses the
    ''' smoothed low-resolution filter, 2 uses the rolling ball.
    ''' </summary>
    Public Back_Ground_mode As Integer
    ''' <summary>
    ''' Only 11 and 22 make FLood_Fill divide by the detector's flood-field values; every other
    ''' value leaves Intensite as it is.
    ''' </summary>
    Public Flood_Fill_mode As Integer
    Public Smoothing_mode As Integer
    ''' <summary>
    ''' 1 makes Back_Ground_Pedestal subtract Piedestal_Value from every full-resolution pixel and
    ''' repair what goes negative; any other value skips that step.
    ''' </summary>
    Public Piedestal_mode As Integer
    Public Piedestal_Value As Single
    ''' <summary>
    ''' 1 enables median replacement of outliers in Back_Ground_Pedestal, with OutLayers_Value as
    ''' the half-width of the square neighbourhood and OutLayers_Threshold as the largest deviation
    ''' from the median that is left untouched.
    ''' </summary>
    Public OutLayers_mode As Integer
    Public OutLayers_Value As Integer
    Public OutLayers_Threshold As Single
    ''' <summary>
    ''' Lower bound that the filter method forces onto every binned pixel before it estimates the
    ''' background.
    ''' </summary>
    Public Back_Ground_Threshold As Single
    ''' <summary>
    ''' Ball radius in binned pixels; Back_Ground_Roll_Ball divides it by Roll_Ball_Binning when it
    ''' works on a further reduced copy.
    ''' </summary>
    Public Roll_Ball_Size As Single
    Public Roll_Ball_Binning As Integer
    Public Smoothing_Kernel_Size As Integer
    ''' <summary>
    ''' Compared exactly with 90, 180 and 270 in Rotation_X2D, so any other value means no rotation;
    ''' neither this nor Flip is part of the record exchanged by read_bin and write_bin.
    ''' </summary>
    Public Rotation_Angle As Single
    ''' <summary>
    ''' X, Y or XY, in either case, mirrors the image after rotation; any other string leaves it as
    ''' is.
    ''' </summary>
    Public Flip As String

    ''' <summary>
    ''' The only array in the saved record, stored after a count; Init_filtre_passe_bas replaces it
    ''' with 25 entries during the filter background step.
    ''' </summary>
    Public Filtre_PB_5() As Single
    ''' <summary>
    ''' Nine weights of the 3 x 3 smoothing in Back_Ground_Filter, set by Init_filtre_passe_bas just
    ''' before use.
    ''' </summary>
    Public Filtre_PB_3() As Single

    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    '--------------------------------------------------------------------Traitement du décodage binaire-------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    Public Sub read_bin(ByVal Num_Fichier As Integer)
        Dim Nel As Integer


        ' Reads the twelve scalar settings in exactly the order write_bin writes them. FileGet
        ' takes its byte count from each field's declared type, so reordering or retyping a field
        ' here or in write_bin shifts every later value. Num_Fichier must be open for VB file I/O
        ' and positioned at the start of the record.
        FileGet(Num_Fichier, Back_Ground_mode)
        FileGet(Num_Fichier, Flood_Fill_mode)
        FileGet(Num_Fichier, Smoothing_mode)
        FileGet(Num_Fichier, Piedestal_mode)
        FileGet(Num_Fichier, OutLayers_mode)
        FileGet(Num_Fichier, OutLayers_Value)
        FileGet(Num_Fichier, OutLayers_Threshold)
        FileGet(Num_Fichier, Piedestal_Value)
        FileGet(Num_Fichier, Back_Ground_Threshold)
        FileGet(Num_Fichier, Roll_Ball_Size)
        FileGet(Num_Fichier, Roll_Ball_Binning)
        FileGet(Num_Fichier, Smoothing_Kernel_Size)

        ' The stored count sizes the array before it is read, because FileGet fills an existing
        ' array with as many Singles as it already holds; a count of 0 gives an empty array rather
        ' than Nothing.
        FileGet(Num_Fichier, Nel)
        ReDim Filtre_PB_5(Nel - 1)

        FileGet(Num_Fichier, Filtre_PB_5)

    End Sub

    ''' <summary>
    ''' Writes the same twelve scalars in read_bin's order, then a count and the Filtre_PB_5
    ''' elements.
    ''' </summary>
    Public Sub write_bin(ByVal Num_Fichier As Integer)
        FilePut(Num_Fichier, Back_Ground_mode)
        FilePut(Num_Fichier, Flood_Fill_mode)
        FilePut(Num_Fichier, Smoothing_mode)
        FilePut(Num_Fichier, Piedestal_mode)
        FilePut(Num_Fichier, OutLayers_mode)
        FilePut(Num_Fichier, OutLayers_Value)
        FilePut(Num_Fichier, OutLayers_Threshold)
        FilePut(Num_Fichier, Piedestal_Value)
        FilePut(Num_Fichier, Back_Ground_Threshold)
        FilePut(Num_Fichier, Roll_Ball_Size)
        FilePut(Num_Fichier, Roll_Ball_Binning)
        FilePut(Num_Fichier, Smoothing_Kernel_Size)

        ' A missing array is stored as a bare count of 0 with no elements, which read_bin turns
        ' into an empty array.
        If Filtre_PB_5 Is Nothing = True Then
            Dim Nel As Integer = 0
            FilePut(Num_Fichier, Nel)

        Else
            ' The length goes first so read_bin can size its array before reading the elements.
            FilePut(Num_Fichier, Filtre_PB_5.Count)

            FilePut(Num_Fichier, Filtre_PB_5)
        End If
    End Sub

#Region "Corrections"
    ''' <summary>
    ''' Order matters. Steps up to Back_Ground_Pedestal act on Intensite_CCD at detector resolution.
    ''' Binning_Cliche_Courant derives Intensite_Bin from it and allocates Intensite, and only then
    ''' can Back_Ground write Intensite from Intensite_Bin. Dirname2D is passed through to
    ''' FLood_Fill.
    ''' </summary>
    Public Sub Correct_All(ByRef Dirname2D As String)

        Apply_Factor()
        Rotation_X2D()
        Back_Ground_Pedestal()
        Binning_Cliche_Courant()
        Back_Ground()

        ' Both steps operate on the background-subtracted Intensite at binned resolution, so they
        ' must follow Back_Ground.
        FLood_Fill(Dirname2D)
        Dead_Pixels()

        Smoothing()

    End Sub

    Private Sub Apply_Factor()
        ' Divides every full-resolution pixel in place by the detector's Dividing_Factor; all
        ' later steps see the scaled values.
        With Lo_X_2D.Le_Cliche_Courant
            For i = 0 To .Nb_Pixel_X * .Nb_Pixel_Y - 1
                .Intensite_CCD(i) /= Lo_X_2D.le_Detecteur.Dividing_Factor
            Next
        End With
    End Sub

    Private Sub Rotation_X2D()
        Try
            Dim temp As Integer

            Dim i, j, k As Integer
            Dim buffer() As Single

            ' Quarter turn. With row-major storage (index k = column i + row j times Nb_Pixel_X),
            ' pixel (i, j) lands at column Nb_Pixel_Y - 1 - j, row i of an image Nb_Pixel_Y wide.
            ' For a 3 x 2 image, k = 1 (i = 1, j = 0) goes to 1*2 + 2 - 0 - 1 = 3, which is column
            ' 1, row 1 of the new 2 x 3 image.
            If Rotation_Angle = 90.0 Then
                With Lo_X_2D.Le_Cliche_Courant

                    ' buffer is cloned only to get the right length; every index is overwritten
                    ' because the mapping is one-to-one.
                    buffer = .Intensite_CCD.Clone

                    For k = 0 To .Nb_Pixel_X * .Nb_Pixel_Y - 1
                        i = Int(k Mod .Nb_Pixel_X)
                        j = Int(k / .Nb_Pixel_X)

                        buffer(i * .Nb_Pixel_Y + .Nb_Pixel_Y - j - 1) = .Intensite_CCD(k)

                    Next
                    ' Width and height swap so that later steps index the rotated array with its
                    ' new row length.
                    temp = .Nb_Pixel_Y
                    .Nb_Pixel_Y = .Nb_Pixel_X
                    .Nb_Pixel_X = temp
                    .Intensite_CCD = buffer.Clone

                End With

            End If

            ' A half turn is the quarter-turn mapping applied twice, swapping the dimensions each
            ' time so that they end where they started.
            If Rotation_Angle = 180.0 Then
                With Lo_X_2D.Le_Cliche_Courant

                    buffer = .Intensite_CCD.Clone

                    For k = 0 To .Nb_Pixel_X * .Nb_Pixel_Y - 1
                        i = Int(k Mod .Nb_Pixel_X)
                        j = Int(k / .Nb_Pixel_X)

                        buffer(i * .Nb_Pixel_Y + .Nb_Pixel_Y - j - 1) = .Intensite_CCD(k)


                    Next
                    temp = .Nb_Pixel_Y
                    .Nb_Pixel_Y = .Nb_Pixel_X
                    .Nb_Pixel_X = temp
                    .Intensite_CCD = buffer.Clone
                    ' buffer still holds the first turn's result, but the one-to-one mapping
                    ' rewrites every entry, so no stale value survives.
                    For k = 0 To .Nb_Pixel_X * .Nb_Pixel_Y - 1
                        i = Int(k Mod .Nb_Pixel_X)
                        j = Int(k / .Nb_Pixel_X)

                        buffer(i * .Nb_Pixel_Y + .Nb_Pixel_Y - j - 1) = .Intensite_CCD(k)


                    Next
                    temp = .Nb_Pixel_Y
                    .Nb_Pixel_Y = .Nb_Pixel_X
                    .Nb_Pixel_X = temp
                    .Intensite_CCD = buffer.Clone
                End With
            End If

            ' Here pixel (column i, row j) lands at row Nb_Pixel_X - 1 - i, column j of an image
            ' Nb_Pixel_Y wide.
            If Rotation_Angle = 270.0 Then
                With Lo_X_2D.Le_Cliche_Courant

                    buffer = .Intensite_CCD.Clone

                    For k = 0 To .Nb_Pixel_X * .Nb_Pixel_Y - 1
                        i = Int(k Mod .Nb_Pixel_X)
                        j = Int(k / .Nb_Pixel_X)

                        buffer((.Nb_Pixel_X - i - 1) * .Nb_Pixel_Y + j) = .Intensite_CCD(k)


                    Next
                    temp = .Nb_Pixel_Y
                    .Nb_Pixel_Y = .Nb_Pixel_X
                    .Nb_Pixel_X = temp
                    .Intensite_CCD = buffer.Clone
                End With

            End If

            ' Uses the dimensions as left by the rotation above.
            Select Case Flip
                Case "X", "x"
                    With Lo_X_2D.Le_Cliche_Courant
                        buffer = .Intensite_CCD.Clone

                        For k = 0 To .Nb_Pixel_X * .Nb_Pixel_Y - 1
                            i = Int(k Mod .Nb_Pixel_X)
                            j = Int(k / .Nb_Pixel_X)

                            ' X mirrors each row: column i becomes Nb_Pixel_X - 1 - i, and rows
                            ' are unchanged. With Nb_Pixel_X = 4, pixel k = 5 (column 1, row 1)
                            ' moves to 1*4 + 4 - 1 - 1 = 6, which is column 2, row 1.
                            buffer(j * .Nb_Pixel_X + .Nb_Pixel_X - i - 1) = .Intensite_CCD(k)
                        Next

                        .Intensite_CCD = buffer.Clone
                    End With
                Case "Y", "y"
                    With Lo_X_2D.Le_Cliche_Courant

                        buffer = .Intensite_CCD.Clone

                        For k = 0 To .Nb_Pixel_X * .Nb_Pixel_Y - 1
                            i = Int(k Mod .Nb_Pixel_X)
                            j = Int(k / .Nb_Pixel_X)

                            ' Y mirrors top to bottom: row j becomes Nb_Pixel_Y - 1 - j, and
                            ' columns are unchanged.
                            buffer((.Nb_Pixel_Y - j - 1) * .Nb_Pixel_X + i) = .Intensite_CCD(k)

                        Next
                        .Intensite_CCD = buffer.Clone
                    End With
                Case "XY", "xy"
                    With Lo_X_2D.Le_Cliche_Courant

                        buffer = .Intensite_CCD.Clone

                        For k = 0 To .Nb_Pixel_X * .Nb_Pixel_Y - 1
                            i = Int(k Mod .Nb_Pixel_X)
                            j = Int(k / .Nb_Pixel_X)

                            ' Mirroring both axes gives the same layout as a 180 degree rotation.
                            buffer((.Nb_Pixel_Y - j - 1) * .Nb_Pixel_X + (.Nb_Pixel_X - i - 1)) = .Intensite_CCD(k)

                        Next
                        .Intensite_CCD = buffer.Clone
                    End With

            End Select

        Catch ex As Exception
            ' Any exception ends the method after a message. Work already committed to
            ' Le_Cliche_Courant stays applied, such as the first quarter turn of a half turn, or a
            ' completed rotation before a flip that fails.
            MsgBox("The rotation failed")
        End Try


    End Sub

    Private Sub Back_Ground_Pedestal()
        Dim buffer() As Single

        Dim Nel_Val As Integer
        Dim Temp1() As Single
        Dim grad As Single
        Dim k, l, n, m As Integer

        ' Outlier pass on Intensite_CCD: 0 skips it, 1 compares each pixel with the median of its
        ' square neighbourhood, and other values do nothing.
        Select Case OutLayers_mode

            Case 0
            Case 1
                With Lo_X_2D.Le_Cliche_Courant
                    buffer = .Intensite_CCD.Clone
                    ' Holds the neighbourhood without its centre: (2r + 1)^2 - 1 values for r =
                    ' OutLayers_Value, so 8 for r = 1 and 24 for r = 2.
                    ReDim Temp1((OutLayers_Value * 2 + 1) * (OutLayers_Value * 2 + 1) - 2)
                    ' Pixels within r of any edge are never tested, because their window would
                    ' leave the image.
                    For n = OutLayers_Value To .Nb_Pixel_Y - OutLayers_Value - 1
                        For m = OutLayers_Value To .Nb_Pixel_X - OutLayers_Value - 1
                            Nel_Val = -1
                            For l = -OutLayers_Value To OutLayers_Value
                                For k = -OutLayers_Value To OutLayers_Value
                                    If l = 0 And k = 0 Then Continue For
                                    Nel_Val += 1
                                    ' Neighbours are read from the unmodified Intensite_CCD, so a
                                    ' replacement made earlier in the scan never influences the
                                    ' median of a later pixel.
                                    Temp1(Nel_Val) = .Intensite_CCD(m + k + (n + l) * .Nb_Pixel_X)
                                Next
                            Next
                            Array.Sort(Temp1)

                            ' The neighbour count is even (4r^2 + 4r), so the median is the mean
                            ' of the two middle sorted values, at indices 2r^2 + 2r - 1 and 2r^2 +
                            ' 2r. For r = 1 these are indices 3 and 4 of 8; with neighbours 5 to
                            ' 12 the median is (8 + 9) / 2 = 8.5.
                            grad = (Temp1(OutLayers_Value * OutLayers_Value * 2 + OutLayers_Value * 2 - 1) + Temp1(OutLayers_Value * OutLayers_Value * 2 + OutLayers_Value * 2)) / 2
                            ' Replacement happens only when the pixel differs from the median by
                            ' strictly more than OutLayers_Threshold. With threshold 50 and median
                            ' 8.5, a pixel of 100 becomes 8.5 while a pixel of 58 stays.
                            If Math.Abs(grad - .Intensite_CCD(m + n * .Nb_Pixel_X)) > OutLayers_Threshold Then
                                buffer(m + n * .Nb_Pixel_X) = grad
                            End If

                        Next
                    Next
                    ' Changes are committed to Intensite_CCD only after the whole scan.
                    .Intensite_CCD = buffer.Clone


                End With

        End Select

        Select Case Piedestal_mode
            Case 0 'Pas de piedestal
            Case 1 'Piedestal constant

                With Lo_X_2D.Le_Cliche_Courant
                    ' The pedestal is subtracted in place first, so the repair below averages
                    ' neighbours that are already subtracted.
                    For k = 0 To .Nb_Pixel_X * .Nb_Pixel_Y - 1
                        .Intensite_CCD(k) = .Intensite_CCD(k) - Piedestal_Value
                    Next
                    buffer = .Intensite_CCD.Clone
                    For k = 0 To .Nb_Pixel_X * .Nb_Pixel_Y - 1
                        ' A pixel that went negative is replaced by the mean of its four
                        ' neighbours. With pedestal 100, a pixel of 80 becomes -20; neighbours of
                        ' 120, 130, 90 and 110 become 20, 30, -10 and 10, giving 12.5.
                        If .Intensite_CCD(k) < 0 Then
                            ' Indices up to Nb_Pixel_X, and from the start of the last row onward,
                            ' are skipped so that their k - Nb_Pixel_X and k + Nb_Pixel_X reads
                            ' stay inside the array; those pixels keep their negative value until
                            ' the clamp.
                            If k > .Nb_Pixel_X Then
                                If k < .Nb_Pixel_X * (.Nb_Pixel_Y - 1) Then buffer(k) = 0.25 * (.Intensite_CCD(k + 1) + .Intensite_CCD(k - 1) + .Intensite_CCD(k - .Nb_Pixel_X) + .Intensite_CCD(k + .Nb_Pixel_X))
                            End If

                        End If

                    Next
                    For k = 0 To .Nb_Pixel_X * .Nb_Pixel_Y - 1
                        ' Final clamp: anything still negative becomes 0, including skipped pixels
                        ' and repairs whose neighbour mean was negative.
                        .Intensite_CCD(k) = Math.Max(buffer(k), 0)
                    Next


                End With

        End Select

    End Sub


    Private Sub Binning_Cliche_Courant()
        Dim n, k, N1 As Integer
        Dim Val As Single

        ' Binning factor from the shared parameters; it decides both the size of Intensite_Bin and
        ' the binned pixel sizes stored on the detector.
        n = Lo_X_2D.Les_Parametres.Binning

        With Lo_X_2D.Le_Cliche_Courant

            Select Case n
                ' 0 and 1 mean no binning: Intensite_Bin is a straight copy and the pixel sizes
                ' are unchanged.
                Case 0, 1
                    .Nb_Pixel_X_bin = .Nb_Pixel_X
                    .Nb_Pixel_Y_bin = .Nb_Pixel_Y
                    ' Both arrays are freshly allocated, so Intensite starts as zeros and is
                    ' filled later by Back_Ground.
                    ReDim .Intensite_Bin(.Nb_Pixel_X_bin * .Nb_Pixel_Y_bin - 1)
                    ReDim .Intensite(.Nb_Pixel_X_bin * .Nb_Pixel_Y_bin - 1)

                    For k = 0 To .Nb_Pixel_X * .Nb_Pixel_Y - 1
                        .Intensite_Bin(k) = .Intensite_CCD(k)
                    Next

                    Lo_X_2D.le_Detecteur.Pixel_Size_X_mm_bin = Lo_X_2D.le_Detecteur.pixel_size_X_mm
                    Lo_X_2D.le_Detecteur.Pixel_Size_Y_mm_bin = Lo_X_2D.le_Detecteur.pixel_size_Y_mm

                ' 2 x 2 mean: each output pixel averages the block whose top-left corner is at
                ' column k, row l.
                Case 2 'Binning 2x2
                    .Nb_Pixel_X_bin = .Nb_Pixel_X \ n
                    .Nb_Pixel_Y_bin = .Nb_Pixel_Y \ n
                    ReDim .Intensite_Bin(.Nb_Pixel_X_bin * .Nb_Pixel_Y_bin - 1)
                    ReDim .Intensite(.Nb_Pixel_X_bin * .Nb_Pixel_Y_bin - 1)

                    N1 = -1
                    ' Blocks start every n pixels while a full block still fits, so a trailing
                    ' partial row or column is dropped, matching the integer division used for the
                    ' binned sizes. N1 advances in the same row-major order as the binned image.
                    For l As Integer = 0 To .Nb_Pixel_Y - n Step n
                        For k = 0 To .Nb_Pixel_X - n Step n
                            N1 += 1
                            Dim i As Integer = k + l * .Nb_Pixel_X
                            .Intensite_Bin(N1) = 0.25 * (.Intensite_CCD(i) + .Intensite_CCD(i + 1) + .Intensite_CCD(i + .Nb_Pixel_X) + .Intensite_CCD(i + 1 + .Nb_Pixel_X))
                        Next
                    Next
                    ' A binned pixel covers n detector pixels in each direction, so its physical
                    ' size scales by n.
                    Lo_X_2D.le_Detecteur.Pixel_Size_X_mm_bin = Lo_X_2D.le_Detecteur.pixel_size_X_mm * n
                    Lo_X_2D.le_Detecteur.Pixel_Size_Y_mm_bin = Lo_X_2D.le_Detecteur.pixel_size_Y_mm * n
                ' 3 x 3 mean with 1/9 written out. A 1024 x 1000 image gives 341 x 333 binned
                ' pixels, and the last column and row are dropped.
                Case 3

                    .Nb_Pixel_X_bin = .Nb_Pixel_X \ n
                    .Nb_Pixel_Y_bin = .Nb_Pixel_Y \ n
                    ReDim .Intensite_Bin(.Nb_Pixel_X_bin * .Nb_Pixel_Y_bin - 1)
                    ReDim .Intensite(.Nb_Pixel_X_bin * .Nb_Pixel_Y_bin - 1)

                    N1 = -1
                    For l As Integer = 0 To .Nb_Pixel_Y - n Step n
                        For k = 0 To .Nb_Pixel_X - n Step n
                            N1 += 1
                            Dim i As Integer = k + l * .Nb_Pixel_X
                            .Intensite_Bin(N1) = 0.1111111111111111 * (.Intensite_CCD(i) + .Intensite_CCD(i + 1) + .Intensite_CCD(i + 2) +
                                                                        .Intensite_CCD(i + .Nb_Pixel_X) + .Intensite_CCD(i + 1 + .Nb_Pixel_X) + .Intensite_CCD(i + 2 + .Nb_Pixel_X) +
                                                                        .Intensite_CCD(i + 2 * .Nb_Pixel_X) + .Intensite_CCD(i + 1 + 2 * .Nb_Pixel_X) + .Intensite_CCD(i + 2 + 2 * .Nb_Pixel_X))

                        Next
                    Next
                    Lo_X_2D.le_Detecteur.Pixel_Size_X_mm_bin = Lo_X_2D.le_Detecteur.pixel_size_X_mm * n
                    Lo_X_2D.le_Detecteur.Pixel_Size_Y_mm_bin = Lo_X_2D.le_Detecteur.pixel_size_Y_mm * n
                ' Any larger factor uses the general n x n loop.
                Case Is > 3
                    .Nb_Pixel_X_bin = Int(.Nb_Pixel_X / n)
                    .Nb_Pixel_Y_bin = Int(.Nb_Pixel_Y / n)
                    ReDim .Intensite_Bin(.Nb_Pixel_X_bin * .Nb_Pixel_Y_bin - 1)
                    ReDim .Intensite(.Nb_Pixel_X_bin * .Nb_Pixel_Y_bin - 1)

                    N1 = -1
                    For l As Integer = 0 To .Nb_Pixel_Y - n Step n
                        For k = 0 To .Nb_Pixel_X - n Step n
                            N1 += 1
                            Val = 0.0
                            Dim i As Integer = k + l * .Nb_Pixel_X
                            For p = 0 To n - 1
                                For t = 0 To n - 1

                                    Val += .Intensite_CCD(i + t + p * .Nb_Pixel_X)
                                Next
                            Next
                            ' Dividing twice by n divides the block sum by n^2, giving the block
                            ' mean; for n = 4, a block summing to 320 yields 20.
                            Val /= n
                            Val /= n

                            .Intensite_Bin(N1) = Val


                        Next
                    Next
                    Lo_X_2D.le_Detecteur.Pixel_Size_X_mm_bin = Lo_X_2D.le_Detecteur.pixel_size_X_mm * n
                    Lo_X_2D.le_Detecteur.Pixel_Size_Y_mm_bin = Lo_X_2D.le_Detecteur.pixel_size_Y_mm * n

            End Select

        End With
    End Sub
#End Region

    Private Sub Back_Ground()

        ' Only modes 0, 1 and 2 write Intensite; for any other value it keeps the zeros it was
        ' allocated with in Binning_Cliche_Courant.
        Select Case Back_Ground_mode
            Case 0
                No_Back_Ground()
            Case 1
                Back_Ground_Filter()
            Case 2
                Back_Ground_Roll_Ball()
            Case 3
            Case 4

        End Select

    End Sub

    ''' <summary>
    ''' Mode 0: the result is the binned image with nothing subtracted.
    ''' </summary>
    Private Sub No_Back_Ground()
        With Lo_X_2D.Le_Cliche_Courant
            For k = 0 To .Nb_Pixel_X_bin * .Nb_Pixel_Y_bin - 1
                .Intensite(k) = .Intensite_Bin(k)
            Next
        End With
    End Sub

    ''' <summary>
    ''' Estimates a smooth background and subtracts it. The binned image is averaged down to a
    ''' coarse grid, smoothed with a 3 x 3 box filter, then expanded back by bilinear interpolation.
    ''' </summary>
    Private Sub Back_Ground_Filter()

        Dim Largeur As Integer = Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin
        Dim Hauteur As Integer = Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_Y_bin

        Dim Back_Ground(Largeur * Hauteur - 1) As Single

        Dim taille As Integer

        Dim Val As Single

        Dim X, Y, X2, Y2, p, l As Integer


        Dim Img_Courante() As Single
        Dim img_Resize() As Single

        Dim Larg_Ft, Haut_Ft As Integer

        Dim Pos_Ft, Pos_St As Integer

        Dim Img_Stretch() As Single

        Dim Val_Max, Val_Min As Single
        Dim Val_0, Val_1, Val_x, Val_y, Val_xy As Single

        ' The progress display is opened only outside batch processing, when Flag_Traite_Tout is
        ' False.
        If Lo_X_2D.Flag_Traite_Tout = False Then debut_PGB("Background correction by filtering in progress", 0, 0)

        With Lo_X_2D.Le_Cliche_Courant
            ' Raises every binned pixel to at least the threshold held by Lo_X_2D.Corrections.
            ' This changes Intensite_Bin itself, so both the subtraction below and the mean used
            ' by Dead_Pixels see the clamped values.
            For i = 0 To Largeur * Hauteur - 1
                .Intensite_Bin(i) = Math.Max(.Intensite_Bin(i), Lo_X_2D.Corrections.Back_Ground_Threshold)
            Next
        End With

        ' Coarse-grid factor: one coarse cell per roughly 100 binned pixels along the shorter
        ' direction. A 1024 x 1000 binned image gives min(10, 10) = 10; a 250 x 180 image gives
        ' min(2, 1) = 1.
        taille = Math.Min(Int(Largeur / 100), Int(Hauteur / 100))

        Select Case taille
            Case 0, 1
                ' Factors 0 and 1 keep full resolution, so the coarse image is a copy of
                ' Intensite_Bin.
                taille = 1
                Larg_Ft = Largeur
                Haut_Ft = Hauteur
                ReDim Img_Stretch(Larg_Ft * Larg_Ft - 1)
                ReDim Img_Courante(Larg_Ft * Larg_Ft - 1)
                Img_Courante = Lo_X_2D.Le_Cliche_Courant.Intensite_Bin.Clone
            Case 2
                Larg_Ft = Int(Largeur / 2)
                Haut_Ft = Int(Hauteur / 2)
                ReDim Img_Stretch(Larg_Ft * Larg_Ft - 1)
                ReDim Img_Courante(Larg_Ft * Haut_Ft - 1)
                With Lo_X_2D.Le_Cliche_Courant
                    ' Factor 2: each coarse pixel is the mean of a 2 x 2 block, stored at column
                    ' X2, row Y2 of a grid Larg_Ft wide.
                    X2 = -1
                    For X = 0 To .Nb_Pixel_X_bin - 3 Step 2
                        X2 += 1
                        Y2 = -1
                        For Y = 0 To .Nb_Pixel_Y_bin - 3 Step 2
                            Y2 += 1
                            Val = .Intensite_Bin(X + Y * .Nb_Pixel_X_bin) + .Intensite_Bin(X + 1 + Y * .Nb_Pixel_X_bin) + .Intensite_Bin(X + (Y + 1) * .Nb_Pixel_X_bin) + .Intensite_Bin(X + 1 + (Y + 1) * .Nb_Pixel_X_bin)
                            Img_Courante(X2 + Y2 * Larg_Ft) = Val / 4
                        Next
                    Next
                End With

            Case Is > 2

                ' Larger factors average taille x taille blocks, filling the coarse grid in
                ' row-major order through Pos_St; dividing twice by taille gives the block mean.
                Larg_Ft = Int(Largeur / taille)
                Haut_Ft = Int(Hauteur / taille)
                ReDim Img_Stretch(Larg_Ft * Haut_Ft - 1)
                ReDim Img_Courante(Larg_Ft * Haut_Ft - 1)

                With Lo_X_2D.Le_Cliche_Courant
                    Pos_St = -1
                    Y2 = -1
                    For Y = 0 To .Nb_Pixel_Y_bin - taille Step taille

                        Y2 += 1
                        X2 = -1
                        For X = 0 To .Nb_Pixel_X_bin - taille Step taille

                            X2 += 1
                            Pos_St += 1

                            Val = 0
                            Pos_Ft = X + Y * .Nb_Pixel_X_bin

                            For l = 0 To taille - 1
                                For p = 0 To taille - 1

                                    Val += .Intensite_Bin(Pos_Ft + p + l * .Nb_Pixel_X_bin)
                                Next
                            Next
                            Val /= taille
                            Val /= taille

                            Img_Courante(Pos_St) = Val
                        Next
                    Next

                End With
            Case Else
                Larg_Ft = Largeur
                Haut_Ft = Hauteur
                ReDim Img_Stretch(Larg_Ft * Larg_Ft - 1)
                ReDim Img_Courante(Larg_Ft * Larg_Ft - 1)
                Img_Courante = Lo_X_2D.Le_Cliche_Courant.Intensite_Bin.Clone
        End Select

        ' Sets the nine ones of Filtre_PB_3 used below. It also replaces the class's Filtre_PB_5
        ' with 25 entries, which a later write_bin will save.
        Init_filtre_passe_bas()

        ' Allocated with a margin and left at zero wherever the smoothing loop does not write,
        ' which includes the outer ring of the coarse grid.
        ReDim img_Resize((Larg_Ft + 2) * (Haut_Ft + 2) - 1)

        ' 3 x 3 box smoothing: all nine weights are 1 and the sum is divided by 9, so the value is
        ' the plain mean of the neighbourhood. Edge rows and columns are not visited.
        For Y = 1 To Haut_Ft - 2
            For X = 1 To Larg_Ft - 2
                Pos_St = X + Y * Larg_Ft - 1

                Val = Img_Courante(X - 1 + (Y - 1) * Larg_Ft) * Filtre_PB_3(0) + Img_Courante(X + (Y - 1) * Larg_Ft) * Filtre_PB_3(1) + Img_Courante(X + 1 + (Y - 1) * Larg_Ft) * Filtre_PB_3(2) +
                        Img_Courante(X - 1 + (Y + 0) * Larg_Ft) * Filtre_PB_3(3) + Img_Courante(X + (Y + 0) * Larg_Ft) * Filtre_PB_3(4) + Img_Courante(X + 1 + Y * Larg_Ft) * Filtre_PB_3(5) +
                        Img_Courante(X - 1 + (Y + 1) * Larg_Ft) * Filtre_PB_3(6) + Img_Courante(X + (Y + 1) * Larg_Ft) * Filtre_PB_3(7) + Img_Courante(X + 1 + (Y + 1) * Larg_Ft) * Filtre_PB_3(8)
                img_Resize(Pos_St) = Val / 9
            Next
        Next

        ' Expands the smoothed coarse grid back to binned resolution. In these loops Y walks
        ' columns and X walks rows; Y2 and Pos_St are the coarse column and row, and X2 and Pos_Ft
        ' are the offset inside the cell.
        If taille = 2 Then
            Val_Max = taille
            Val_Min = taille
            For Y = 0 To Larg_Ft * taille - taille - 1
                Y2 = Int(Y / taille)
                X2 = Y Mod taille
                Val_x = X2
                For X = 0 To Haut_Ft * taille - taille - 1
                    Pos_St = Int(X / taille)
                    Pos_Ft = X Mod taille
                    Val_y = Pos_Ft

                    Val_0 = img_Resize(Y2 + 1 + Pos_St * Larg_Ft) - img_Resize(Y2 + Pos_St * Larg_Ft)
                    Val_1 = img_Resize(Y2 + (Pos_St + 1) * Larg_Ft) - img_Resize(Y2 + Pos_St * Larg_Ft)
                    Val_xy = img_Resize(Y2 + Pos_St * Larg_Ft) + img_Resize(Y2 + 1 + (Pos_St + 1) * Larg_Ft) - img_Resize(Y2 + 1 + Pos_St * Larg_Ft) - img_Resize(Y2 + (Pos_St + 1) * Larg_Ft)

                    ' Bilinear interpolation between the four coarse samples around the cell: the
                    ' base value plus the horizontal step Val_0, the vertical step Val_1 and the
                    ' cross term Val_xy, each scaled by the fractional offset. With samples 10, 14
                    ' (right), 18 (below) and 26 (diagonal) and offsets 1, 1 of 2: 10 + 4/2 + 8/2
                    ' + 4/4 = 17, the mean of the four.
                    Back_Ground(Y + X * Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin) = img_Resize(Y2 + Pos_St * Larg_Ft) + (Val_0) * Val_x / Val_Max + (Val_1) * Val_y / Val_Min + Val_xy * Val_x * Val_y / Val_Max / Val_Min


                Next
            Next

        Else

            ' Same interpolation at every binned pixel except the last column and row, where
            ' Back_Ground stays 0 so the output equals the clamped binned value. With taille 1
            ' every offset is 0, and the background is simply the smoothed value at that position.
            Val_Max = taille
            Val_Min = taille
            For Y = 0 To Largeur - 2
                Y2 = Int(Y / taille)
                X2 = Y Mod taille
                Val_x = X2
                For X = 0 To Hauteur - 2
                    Pos_St = Int(X / taille)
                    Pos_Ft = X Mod taille
                    Val_y = Pos_Ft

                    Val_0 = img_Resize(Y2 + 1 + Pos_St * Larg_Ft) - img_Resize(Y2 + Pos_St * Larg_Ft)
                    Val_1 = img_Resize(Y2 + (Pos_St + 1) * Larg_Ft) - img_Resize(Y2 + Pos_St * Larg_Ft)
                    Val_xy = img_Resize(Y2 + Pos_St * Larg_Ft) + img_Resize(Y2 + 1 + (Pos_St + 1) * Larg_Ft) - img_Resize(Y2 + 1 + Pos_St * Larg_Ft) - img_Resize(Y2 + (Pos_St + 1) * Larg_Ft)

                    Back_Ground(Y + X * Largeur) = img_Resize(Y2 + Pos_St * Larg_Ft) + (Val_0) * Val_x / Val_Max + (Val_1) * Val_y / Val_Min + Val_xy * Val_x * Val_y / Val_Max / Val_Min

                Next
            Next
        End If

        ' Background-subtracted result over every binned pixel; it may be negative where the image
        ' lies below the estimate.
        For l = 0 To Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin * Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_Y_bin - 1
            Lo_X_2D.Le_Cliche_Courant.Intensite(l) = Lo_X_2D.Le_Cliche_Courant.Intensite_Bin(l) - Back_Ground(l)
        Next

        fin_PGB()

    End Sub


    ''' <summary>
    ''' Rolling-ball background. The binned image is optionally reduced by Roll_Ball_Binning, and
    ''' each point is replaced by the neighbour value whose sum with a spherical cap of radius
    ''' Roll_Ball_Size (scaled to the grid) is lowest. The resulting surface is expanded back by
    ''' bilinear interpolation and subtracted from Intensite_Bin into Intensite.
    ''' </summary>
    Private Sub Back_Ground_Roll_Ball()
        Dim KernelX(Roll_Ball_Size, Roll_Ball_Size) As Integer
        Dim Val As Single
        Dim new_Intens, Intens As Single
        Dim j, i, Pos_Y, Pos_X As Integer
        Dim KernelY(Roll_Ball_Size * 2, Roll_Ball_Size * 2) As Single
        Dim TheRadius2 As Single
        Dim Val_Max, Val_Min As Single
        Dim X, Y, X2, Y2, N1 As Integer

        ' Image maximum over Intensite_Bin. Masked pixels are raised to it so they never win the
        ' minimum search, and it seeds that search for each pixel.
        Val_Max = Lo_X_2D.Le_Cliche_Courant.Intensite_Bin.AsParallel.Max
        Val_Min = Lo_X_2D.Le_Cliche_Courant.Intensite_Bin.AsParallel.Min

        Dim Largeur As Integer = Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin
        Dim Hauteur As Integer = Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_Y_bin
        Dim Back_Ground() As Single
        Dim Back_Ground_Out(Largeur * Hauteur - 1) As Single
        Dim Img_Courante() As Single
        Dim Img As Single
        Dim taille As Integer
        Dim Radius As Single
        Dim BallSearchHalfSize As Integer

        If Lo_X_2D.Flag_Traite_Tout = False Then debut_PGB("Rolling ball correction in progress", 0, 0)

        ' Extra reduction factor: 0 and 1 work at binned resolution, while larger values shrink
        ' both the working grid and the radius by the same factor.
        taille = Roll_Ball_Binning

        Select Case taille
            Case 0, 1
                Radius = Roll_Ball_Size
                TheRadius2 = Radius * Radius
                BallSearchHalfSize = CInt(Radius)
                ReDim Img_Courante(Largeur * Hauteur - 1)
                ReDim Back_Ground(Largeur * Hauteur - 1)
                Back_Ground = Lo_X_2D.Le_Cliche_Courant.Intensite_Bin.Clone

                ' With edge masking on, pixels whose current Intensite is below -1000 are set to
                ' the image maximum in the working copy, after Lo_X_2D.Calcul_Angles() has run.
                If Lo_X_2D.Les_Parametres.Masque_bord = 1 Then
                    Lo_X_2D.Calcul_Angles()

                    For N1 = 0 To Largeur * Hauteur - 1
                        If Lo_X_2D.Le_Cliche_Courant.Intensite(N1) < -1000 Then
                            Back_Ground(N1) = Val_Max
                        End If
                    Next

                End If

            Case 2
                Largeur = Largeur \ 2
                Hauteur = Hauteur \ 2
                ' The radius is expressed in reduced pixels, so a radius of 20 with factor 2
                ' searches 10 cells.
                Radius = Roll_Ball_Size / 2
                TheRadius2 = Radius * Radius
                BallSearchHalfSize = CInt(Radius)
                ReDim Img_Courante(Largeur * Hauteur - 1)
                ReDim Back_Ground(Largeur * Hauteur - 1)
                With Lo_X_2D.Le_Cliche_Courant

                    If Lo_X_2D.Les_Parametres.Masque_bord = 1 Then

                        Lo_X_2D.Calcul_Angles()

                        X2 = -1
                        For X = 0 To .Nb_Pixel_X_bin - 3 Step 2
                            X2 += 1
                            Y2 = -1
                            For Y = 0 To .Nb_Pixel_Y_bin - 3 Step 2
                                Y2 += 1
                                Val = .Intensite(X + Y * .Nb_Pixel_X_bin) + .Intensite(X + 1 + Y * .Nb_Pixel_X_bin) + .Intensite(X + (Y + 1) * .Nb_Pixel_X_bin) + .Intensite(X + 1 + (Y + 1) * .Nb_Pixel_X_bin)
                                Val /= 4
                                Intens = .Intensite_Bin(X + Y * .Nb_Pixel_X_bin) + .Intensite_Bin(X + 1 + Y * .Nb_Pixel_X_bin) + .Intensite_Bin(X + (Y + 1) * .Nb_Pixel_X_bin) + .Intensite_Bin(X + 1 + (Y + 1) * .Nb_Pixel_X_bin)
                                Intens /= 4
                                ' A 2 x 2 block counts as masked when its mean Intensite is below
                                ' -500. Masked blocks take the image maximum; the others take the
                                ' mean of Intensite_Bin.
                                If Val < -500 Then
                                    Back_Ground(X2 + Y2 * Largeur) = Val_Max
                                Else
                                    Back_Ground(X2 + Y2 * Largeur) = Intens
                                End If
                            Next
                        Next
                    Else 'Masque_bord=0
                        X2 = -1
                        For X = 0 To .Nb_Pixel_X_bin - 3 Step 2
                            X2 += 1
                            Y2 = -1
                            For Y = 0 To .Nb_Pixel_Y_bin - 3 Step 2
                                Y2 += 1
                                Val = .Intensite_Bin(X + Y * .Nb_Pixel_X_bin) + .Intensite_Bin(X + 1 + Y * .Nb_Pixel_X_bin) + .Intensite_Bin(X + (Y + 1) * .Nb_Pixel_X_bin) + .Intensite_Bin(X + 1 + (Y + 1) * .Nb_Pixel_X_bin)
                                Back_Ground(X2 + Y2 * Largeur) = Val / 4
                            Next
                        Next
                    End If

                End With
            Case Is > 2

                Largeur = Largeur \ taille
                Hauteur = Hauteur \ taille
                Radius = Roll_Ball_Size / taille
                TheRadius2 = Radius * Radius
                BallSearchHalfSize = CInt(Radius)
                ReDim Img_Courante(Largeur * Hauteur - 1)
                ReDim Back_Ground(Largeur * Hauteur - 1)

                With Lo_X_2D.Le_Cliche_Courant

                    If Lo_X_2D.Les_Parametres.Masque_bord = 1 Then

                        Lo_X_2D.Calcul_Angles()
                        N1 = -1
                        For Y = 0 To .Nb_Pixel_Y_bin - taille Step taille
                            For X = 0 To .Nb_Pixel_X_bin - taille Step taille
                                N1 += 1
                                Val = 0.0
                                Intens = 0.0
                                Dim i_Dep As Integer = X + Y * .Nb_Pixel_X_bin
                                For i = 0 To taille - 1
                                    For j = 0 To taille - 1
                                        Val += .Intensite(i_Dep + j + i * .Nb_Pixel_X_bin)
                                        Intens += .Intensite_Bin(i_Dep + j + i * .Nb_Pixel_X_bin)
                                    Next
                                Next
                                Val /= taille
                                Val /= taille

                                Intens /= taille
                                Intens /= taille

                                ' For larger factors, the masked test on the block mean uses -100.
                                If Val < -100 Then
                                    Back_Ground(N1) = Val_Max
                                Else
                                    Back_Ground(N1) = Intens
                                End If
                            Next
                        Next

                    Else 'Masque_bord=0

                        N1 = -1
                        For Y = 0 To .Nb_Pixel_Y_bin - taille Step taille
                            For X = 0 To .Nb_Pixel_X_bin - taille Step taille
                                N1 += 1

                                Val = 0.0

                                Dim i_Dep As Integer = X + Y * .Nb_Pixel_X_bin
                                For i = 0 To taille - 1
                                    For j = 0 To taille - 1
                                        Val += .Intensite_Bin(i_Dep + j + i * .Nb_Pixel_X_bin)
                                    Next
                                Next
                                Val /= taille
                                Val /= taille
                                Back_Ground(N1) = Val
                            Next
                        Next
                    End If

                End With
            Case Else
                Radius = Roll_Ball_Size
                TheRadius2 = Radius * Radius
                BallSearchHalfSize = CInt(Radius)
                ReDim Img_Courante(Largeur * Hauteur - 1)
                ReDim Back_Ground(Largeur * Hauteur - 1)

                Back_Ground = Lo_X_2D.Le_Cliche_Courant.Intensite_Bin.Clone
        End Select

        ' Cap heights over a (2h + 1) square, with h = BallSearchHalfSize = CInt(Radius): sqrt(R^2
        ' - dx^2 - dy^2) inside the disc. For R = 3: the centre gives 3, offset (1, 2) gives 2,
        ' offset (2, 2) gives 1, and offset (3, 0) gives 0, which counts as outside. CInt rounds
        ' half to even, so a radius of 2.5 gives h = 2.
        For J = -BallSearchHalfSize To BallSearchHalfSize

            For I = -BallSearchHalfSize To BallSearchHalfSize

                Val = TheRadius2 - J * J - I * I


                If Val > 0.0 Then
                    KernelY(J + BallSearchHalfSize, I + BallSearchHalfSize) = Math.Sqrt(Val)
                Else

                    ' -2 marks cells outside the disc; the search below skips anything not above
                    ' -1.
                    KernelY(J + BallSearchHalfSize, I + BallSearchHalfSize) = -2
                End If


            Next
        Next
        ' Y walks columns of the working grid and X walks its rows; progress is reported every 50
        ' columns outside batch mode.
        For Y = 0 To Largeur - 1
            If Y Mod 50 = 0 And Lo_X_2D.Flag_Traite_Tout = False Then active_PGB(Y, Largeur - BallSearchHalfSize - 1, 0, 0)
            For X = 0 To Hauteur - 1
                new_Intens = Val_Max
                Intens = 0.0

                For I = 0 To BallSearchHalfSize * 2
                    For J = 0 To BallSearchHalfSize * 2
                        If KernelY(I, J) > -1.0 Then 'point a l'interieur du disque
                            ' Neighbours on the outermost rows and columns are excluded, so they
                            ' never contribute.
                            If (I + Y - BallSearchHalfSize < Largeur - 1) AndAlso ((I + Y - BallSearchHalfSize) > 0) Then
                                If J + X - BallSearchHalfSize < Hauteur - 1 Then
                                    If (J + X - BallSearchHalfSize) > 0 Then
                                        Img = KernelY(I, J) + Back_Ground(I + Y - BallSearchHalfSize + (J + X - BallSearchHalfSize) * Largeur)
                                        ' The cell where cap height plus value is lowest wins, and
                                        ' its raw value, not the sum, becomes the background. A
                                        ' cap of 3 over a value of 50 gives 53 and loses to a cap
                                        ' of 2 over 40, which gives 42, so 40 is stored.
                                        If Img < new_Intens Then
                                            new_Intens = Img
                                            Intens = Back_Ground(I + Y - BallSearchHalfSize + (J + X - BallSearchHalfSize) * Largeur)
                                        End If
                                    End If
                                End If
                            End If
                        End If

                    Next
                Next
                ' If no candidate falls below the image maximum, Intens keeps 0 and that is what
                ' is stored.
                Img_Courante(Y + X * Largeur) = Intens
            Next
        Next

        If taille >= 2 Then
            Dim Val_x, Val_y, Val_0, Val_1, Val_xy As Single
            Val_Max = taille
            Val_Min = taille
            For Y = 0 To Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin - 1
                ' Coarse indices are capped so that the +1 neighbours used by the interpolation
                ' stay inside the reduced grid. With 100 reduced columns and factor 2,
                ' full-resolution columns from 196 on all map to coarse column 98.
                Y2 = Int(Math.Min(Y, Largeur * taille - taille - 1) / taille)
                X2 = Y Mod taille
                Val_x = X2
                For X = 0 To Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_Y_bin - 1
                    Pos_Y = Int(Math.Min(X, Hauteur * taille - taille - 1) / taille)
                    Pos_X = X Mod taille
                    Val_y = Pos_X

                    Val_0 = Img_Courante(Y2 + 1 + Pos_Y * Largeur) - Img_Courante(Y2 + Pos_Y * Largeur)
                    Val_1 = Img_Courante(Y2 + (Pos_Y + 1) * Largeur) - Img_Courante(Y2 + Pos_Y * Largeur)
                    Val_xy = Img_Courante(Y2 + Pos_Y * Largeur) + Img_Courante(Y2 + 1 + (Pos_Y + 1) * Largeur) - Img_Courante(Y2 + 1 + Pos_Y * Largeur) - Img_Courante(Y2 + (Pos_Y + 1) * Largeur)

                    ' Same bilinear form as in Back_Ground_Filter, with offsets scaled by taille.
                    Back_Ground_Out(Y + X * Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin) = Img_Courante(Y2 + Pos_Y * Largeur) + (Val_0) * Val_x / Val_Max + (Val_1) * Val_y / Val_Min + Val_xy * Val_x * Val_y / Val_Max / Val_Min


                Next
            Next

        Else
            ' No reduction: the probed surface is already at binned resolution.
            Back_Ground_Out = Img_Courante.Clone
        End If


        ' Subtracts the expanded background from the unmasked binned image; masking only affected
        ' the working copy.
        For Y = 0 To Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin * Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_Y_bin - 1
            Lo_X_2D.Le_Cliche_Courant.Intensite(Y) = Lo_X_2D.Le_Cliche_Courant.Intensite_Bin(Y) - Back_Ground_Out(Y)
        Next

        If Lo_X_2D.Flag_Traite_Tout = False Then fin_PGB()

    End Sub

    Private Sub radon_filtre()
        Init_filtre_passe_bas()

    End Sub

    Private Sub Init_Filtre_Mean_8()

        ReDim Filtre_PB_5(8 * 8 - 1)

        Filtre_PB_5(0) = -10
        Filtre_PB_5(1) = -1
        Filtre_PB_5(2) = 3
        Filtre_PB_5(3) = 3
        Filtre_PB_5(4) = 3
        Filtre_PB_5(5) = 3
        Filtre_PB_5(6) = 3
        Filtre_PB_5(7) = -1
        Filtre_PB_5(8) = -10

        Filtre_PB_5(9) = -15
        Filtre_PB_5(10) = -6
        Filtre_PB_5(11) = 6
        Filtre_PB_5(12) = 11
        Filtre_PB_5(13) = 11
        Filtre_PB_5(14) = 11
        Filtre_PB_5(15) = 6
        Filtre_PB_5(16) = -6
        Filtre_PB_5(17) = -15

        Filtre_PB_5(18) = -22
        Filtre_PB_5(19) = -13
        Filtre_PB_5(20) = 4
        Filtre_PB_5(21) = 19
        Filtre_PB_5(22) = 27
        Filtre_PB_5(23) = 19
        Filtre_PB_5(24) = 4
        Filtre_PB_5(25) = -13
        Filtre_PB_5(26) = -22

        Filtre_PB_5(27) = -22
        Filtre_PB_5(28) = -22
        Filtre_PB_5(29) = -3
        Filtre_PB_5(30) = 28
        Filtre_PB_5(31) = 42
        Filtre_PB_5(32) = 28
        Filtre_PB_5(33) = -3
        Filtre_PB_5(34) = -22
        Filtre_PB_5(35) = -22

        Filtre_PB_5(36) = -22
        Filtre_PB_5(37) = -22
        Filtre_PB_5(38) = -22
        Filtre_PB_5(39) = 42
        Filtre_PB_5(40) = 42
        Filtre_PB_5(41) = 42
        Filtre_PB_5(42) = -22
        Filtre_PB_5(43) = -22
        Filtre_PB_5(44) = -22
        Filtre_PB_5(45) = -22

        Filtre_PB_5(46) = -22
        Filtre_PB_5(47) = -3
        Filtre_PB_5(48) = 28
        Filtre_PB_5(49) = 42
        Filtre_PB_5(50) = 28
        Filtre_PB_5(51) = -3
        Filtre_PB_5(52) = -22
        Filtre_PB_5(53) = -22
        Filtre_PB_5(54) = -22

        Filtre_PB_5(55) = -13
        Filtre_PB_5(56) = 4
        Filtre_PB_5(57) = 19
        Filtre_PB_5(58) = 27
        Filtre_PB_5(59) = 19
        Filtre_PB_5(60) = 4
        Filtre_PB_5(61) = -13
        Filtre_PB_5(62) = -22
        Filtre_PB_5(63) = -15

        Filtre_PB_5(64) = -6

    End Sub

    ''' <summary>
    ''' Sets Filtre_PB_3 to nine equal weights, which Back_Ground_Filter divides by 9 into a box
    ''' mean. It also resets Filtre_PB_5 to 25 entries, discarding any table read by read_bin.
    ''' </summary>
    Private Sub Init_filtre_passe_bas()
        ReDim Filtre_PB_3(8)
        Filtre_PB_3(0) = 1
        Filtre_PB_3(1) = 1
        Filtre_PB_3(2) = 1
        Filtre_PB_3(3) = 1
        Filtre_PB_3(4) = 1
        Filtre_PB_3(5) = 1
        Filtre_PB_3(6) = 1
        Filtre_PB_3(7) = 1
        Filtre_PB_3(8) = 1

        ReDim Filtre_PB_5(24)
        Filtre_PB_5(0) = -1
        Filtre_PB_5(1) = -1
        Filtre_PB_5(2) = -1
        Filtre_PB_5(3) = -1
        Filtre_PB_5(4) = -1
        Filtre_PB_5(5) = -1
        Filtre_PB_5(6) = -1
        Filtre_PB_5(7) = -1
        Filtre_PB_5(8) = -1
        Filtre_PB_5(9) = -1
        Filtre_PB_5(10) = -1
        Filtre_PB_5(11) = -1
        Filtre_PB_5(12) = -1
        Filtre_PB_5(13) = -1
        Filtre_PB_5(14) = -1
        Filtre_PB_5(15) = -1
        Filtre_PB_5(16) = -1
        Filtre_PB_5(17) = -1
        Filtre_PB_5(18) = -1
        Filtre_PB_5(19) = -1
        Filtre_PB_5(20) = -1
        Filtre_PB_5(21) = -1
        Filtre_PB_5(22) = -1
        Filtre_PB_5(23) = -1
        Filtre_PB_5(24) = -1

    End Sub

    Private Sub Roll_Ball_Background()

        Dim Kernel_Offset, Offset, X_Kernel, Y_Kernel, X_Img, Y_Img, Dif, Min_Dif, Background_Offset, Val_Ball As Integer
        Dim Pos_Kernel, Pos_Src, Pos_Dest, Pos_Line, Idx, Idx_Img, Line_Stride, Larg_Image As Integer
        Dim X_Min, X_Max, Y_Min, Y_Max As Integer
        Dim Image() As Byte
        Dim Kernel() As Byte

        Dim Lar_Cliche, Haut_Cliche As Integer
        Dim Back_Ground(Lar_Cliche, Haut_Cliche) As Single
        Dim Nb_Pixel As Integer
        Dim Background() As Byte
        Dim Shrink As Integer

        Dim Left_Margin As Integer = 0
        Dim Lar_Shrunk As Integer = CInt(Lar_Cliche / Shrink - 1)
        Dim Top_Margin As Integer = 0
        Dim Haut_Shrunk As Integer = CInt(Haut_Cliche / Shrink - 1)

        X_Min = 1
        X_Max = Lar_Shrunk - Left_Margin - 1
        Y_Min = 1
        Y_Max = Haut_Shrunk - Top_Margin - 1

        Larg_Image = Nb_Pixel

        Dim Width_Kernel As Integer = 1
        Kernel_Offset = CInt(Width_Kernel / 2)

        ReDim Kernel(Width_Kernel - 1)
        ReDim Image(Larg_Image)

        Line_Stride = Shrink * Lar_Cliche

        Background_Offset = 0

        For Pos_Kernel_Y As Integer = Y_Min To Y_Max + Width_Kernel
            For Pos_Kernel_X As Integer = X_Min To X_Max + Width_Kernel
                Min_Dif = 255
                Pos_Kernel = 0

                Y_Kernel = Pos_Kernel_Y - Width_Kernel
                Pos_Src = Y_Kernel * Larg_Image + Pos_Kernel_X - Width_Kernel

                While Y_Kernel <= Pos_Kernel_Y

                    X_Kernel = Pos_Kernel_X - Width_Kernel

                    While X_Kernel <= Pos_Kernel_X

                        If X_Kernel >= X_Min And X_Kernel <= X_Max And Y_Kernel >= Y_Min And Y_Kernel <= Y_Max Then
                            Idx = Pos_Kernel
                            Idx_Img = Pos_Src

                            Dif = (Image(Idx_Img) & 255) - (Background_Offset + (Kernel(Idx) & 255))
                            If Dif < Min_Dif Then
                                Min_Dif = Dif
                            End If
                        End If

                        Pos_Kernel += 1
                        X_Kernel += 1
                        Pos_Src += 1
                    End While

                    Y_Kernel += 1
                    Pos_Src = Pos_Src - Width_Kernel - 1 + Larg_Image

                End While

                If Min_Dif <> 0 Then Background_Offset += Min_Dif

                If Min_Dif < 0 Then
                    Offset = Kernel_Offset
                Else
                    Offset = 0
                End If

                Y_Img = Pos_Kernel_Y - Width_Kernel
                Y_Kernel = 0
                Pos_Kernel = 0
                Pos_Line = (Y_Img - Y_Min + 1) * Line_Stride

                While Y_Kernel <= Width_Kernel

                    X_Img = Pos_Kernel_X - Width_Kernel + Offset
                    X_Kernel = Offset

                    Pos_Kernel += Offset

                    Pos_Dest = Pos_Line + (X_Img - X_Min + 1) * Shrink

                    While X_Kernel <= Width_Kernel

                        If X_Img >= X_Min And X_Img <= X_Max And Y_Img >= Y_Min And Y_Img <= Y_Max Then
                            Idx = Pos_Kernel
                            Val_Ball = Background_Offset + (Kernel(Idx) & 255)

                            Idx = Pos_Dest
                            If Val_Ball > (Background(Idx) & 255) Then
                                Background(Idx) = Val_Ball
                            End If

                        End If

                        Pos_Kernel += 1
                        X_Img += 1
                        X_Kernel += 1
                        Pos_Dest += Shrink
                    End While

                    Y_Img += 1
                    Y_Kernel += 1
                    Pos_Line += Line_Stride
                End While

            Next
        Next

    End Sub

    Private Sub FLood_Fill(ByRef Dirname2D As String)
        ' Modes 11 and 22 divide each binned pixel by the matching entry of Flood_Fill_Values;
        ' modes 0 to 3 and all unlisted modes change nothing.
        Select Case Flood_Fill_mode
            Case 0, 1, 2, 3
            Case 11, 22
                ' Skipped when the detector has no flood-field array. When the array is present,
                ' it must hold at least Nb_Pixel_X_bin * Nb_Pixel_Y_bin entries laid out like
                ' Intensite.
                If Lo_X_2D.le_Detecteur.Flood_Fill_Values Is Nothing = False Then

                    With Lo_X_2D.Le_Cliche_Courant
                        For k = 0 To .Nb_Pixel_Y_bin * .Nb_Pixel_X_bin - 1
                            Lo_X_2D.Le_Cliche_Courant.Intensite(k) = Lo_X_2D.Le_Cliche_Courant.Intensite(k) / Lo_X_2D.le_Detecteur.Flood_Fill_Values(k)
                        Next
                    End With
                End If

        End Select

    End Sub

    Private Sub Dead_Pixels()

        ' Runs only when the detector lists at least one dead-pixel region.
        If Lo_X_2D.le_Detecteur.Dead_Pixels.Length >= 1 Then

            Dim val_moy As Double

            Dim t As Integer

            ' The replacement value is the mean of the whole Intensite_Bin, summed as Double. That
            ' array holds values before background subtraction, clamped in filter mode.
            val_moy = Lo_X_2D.Le_Cliche_Courant.Intensite_Bin.AsParallel.Sum

            val_moy /= Lo_X_2D.Le_Cliche_Courant.Intensite_Bin.Length

            With Lo_X_2D.le_Detecteur
                For i = 0 To .Dead_Pixels.Length - 1

                    ' Only regions marked checked are applied; bounds are inclusive and in binned
                    ' coordinates.
                    If .Dead_Pixels(i).checked = True Then
                        For compt_x = .Dead_Pixels(i).X_min To .Dead_Pixels(i).X_max
                            For compt_y = .Dead_Pixels(i).Y_min To .Dead_Pixels(i).Y_max
                                ' Row-major index in the binned image: column 10, row 5 with
                                ' Nb_Pixel_X_bin 512 gives 10 + 5 * 512 = 2570.
                                t = compt_x + compt_y * Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin
                                Lo_X_2D.Le_Cliche_Courant.Intensite(t) = val_moy


                            Next
                        Next

                    End If
                Next
            End With
        End If

    End Sub

    Private Sub Smoothing()
    End Sub


End Class
