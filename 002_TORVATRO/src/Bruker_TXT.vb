''' <summary>
''' Holds the parsed pole figures in fixed arrays indexed (figure, ring, cell). Every index starts
''' at 1 and index 0 is left unused. The declared bounds allow 12 figures, 90 Khi rings and 180 Phi
''' cells. Read_text or one of the two readers must run before Convert_to_TORVATRO.
''' </summary>
Public Class Bruker_TXT

    ''' <summary>
    ''' The three constants repeat the literal bounds written in the array declarations below.
    ''' Changing a constant does not resize any array, so both must be edited together.
    ''' </summary>
    Const nbe_fig_max As Integer = 12
    Const nbe_cour_max As Integer = 90
    Const nbe_cases_max As Integer = 180
    Dim num_cour As Integer
    Dim tempsCompt(0 To 12) As Single 'Run_Time of each experiment/pole figure reading
    ''' <summary>
    ''' Phi cell count per figure. Read_RAW_text gives every figure the NumberOfCompletedData of the
    ''' last file's first range. Read_PhiKhi_text counts the distinct Phi values in each '#' block.
    ''' </summary>
    Dim Nbe_cases(0 To 12) As Integer
    ''' <summary>
    ''' Khi ring count per figure. It comes from the range count in RAW files, or from the distinct
    ''' Khi values of each block otherwise. It bounds the ring loops in both readers and in
    ''' Convert_to_TORVATRO.
    ''' </summary>
    Dim nbe_cour(0 To 12) As Integer
    ''' <summary>
    ''' khi2 and Phix2 hold the Khi and Phi angle of each (figure, ring, cell). Both readers fill
    ''' them the same way: khi2 repeats the ring's Khi along the ring, and Phix2 is (cell - 1) times
    ''' the Phi step. The Phi grid therefore always starts at 0.
    ''' </summary>
    Dim khi2(0 To 12, 0 To 90, 0 To 180) As Single
    Dim Phix2(0 To 12, 0 To 90, 0 To 180) As Single
    ''' <summary>
    ''' Khi angle of each ring. RAW files take it from the StartPosition of the drive named 'Chi' in
    ''' each range. The PhiKhi text takes it from the first field of the ring's point lines.
    ''' </summary>
    Dim khi(0 To 12, 0 To 90) As Single
    Dim bdf_inf(0 To 12, 0 To 90) As Single
    Dim bdf_sup(0 To 12, 0 To 90) As Single
    ''' <summary>
    ''' Phi and Khi steps per figure as found in the file. Convert_to_TORVATRO widens the Phi step
    ''' when it is below 1.
    ''' </summary>
    Dim pasphi(0 To 12) As Single
    Dim pasKhi(0 To 12) As Single
    Dim tet2bdf_inf(0 To 12) As Single
    Dim tet2bdf_sup(0 To 12) As Single
    ''' <summary>
    ''' Measured intensity per (figure, ring, cell). Both readers redimension it, so its bounds
    ''' depend on the last read rather than on this declaration.
    ''' </summary>
    Dim intensite(0 To 12, 0 To 90, 0 To 180) As Single
    ''' <summary>
    ''' Lower and upper background per cell. Both readers set every used cell to 0, and
    ''' Convert_to_TORVATRO copies them unchanged.
    ''' </summary>
    Dim bdf_inf2(0 To 12, 0 To 90, 0 To 180) As Single
    Dim bdf_sup2(0 To 12, 0 To 90, 0 To 180) As Single
    ''' <summary>
    ''' Theta and 2Theta per figure. RAW files take them from the 'Theta' and '2Theta' drives, with
    ''' each later range overwriting the earlier value. The PhiKhi text sets only DTheta, from the
    ''' fourth field of the '#' header line.
    ''' </summary>
    Dim Theta(0 To 12) As Single, DTheta(0 To 12) As Single
    Dim Min_Phi, Max_Phi, pasphi_lu As Single
    Dim Title(0 To 20) As String
    Dim ttt As String
    Dim caract(0 To 99) As Char, test_caract(0 To 3) As Char
    ''' <summary>
    ''' Figure counter reset by every reader. Read_PhiKhi_text counts its '#' blocks in it before
    ''' copying the count to NBpolefigure.
    ''' </summary>
    Dim num_fig As Integer
    Dim idumI(0 To 90) As Single, idumS(0 To 90) As Single
    ''' <summary>
    ''' Only commentaire(1) is used. Read_RAW_text stores the first line of each file there, so
    ''' after several files it holds the last one, and Convert_to_TORVATRO trims it into the sample
    ''' name.
    ''' </summary>
    Dim commentaire(0 To 5) As String
    Dim hkl(0 To 12, 0 To 3) As String
    ''' <summary>
    ''' In Read_RAW_text this is the number of file names passed, one figure per file. In
    ''' Read_PhiKhi_text it becomes the number of '#' blocks in the single file read.
    ''' </summary>
    Dim NBpolefigure As Integer     'Pole figure number in the file
    ''' <summary>
    ''' Every line of the file being parsed, with index 0 holding the first line. Find_Tag scans it
    ''' and every Extract_ call reads from it by index, so it must be filled before either is used.
    ''' </summary>
    Dim Texte_Entier() As String
    ''' <summary>
    ''' The lo_ structures hold one file's header data at a time. Each pass of the file loop in
    ''' Read_RAW_text overwrites them, so code after that loop sees the last file's values.
    ''' </summary>
    Dim lo_RawHeader As RawHeader
    Dim lo_VarInfo() As VarInfo
    Dim lo_Drive(,) As Drive
    Dim lo_HardwareConfiguration As HardwareConfiguration
    Dim lo_VisualEditDQL As VisualEditDQL
    Dim lo_RangeHeader() As RangeHeader
    Dim lo_Detector() As Detector
    Dim lo_Temperature() As Temperature
    Dim lo_Loop As Bruker_Loop
    Dim lo_data() As Data
    ''' <summary>
    ''' Shared reader, reopened for each pass over a file and closed at the end of that pass.
    ''' </summary>
    Dim FILEPF As System.IO.StreamReader

    Private Class RawHeader_1
        Dim Datum As String
        Dim EstimatedTotalTime As Integer
        Dim FurtherDQLReading As Integer
        Dim HardwareIndicator As Long
        Dim MeasuredTotalTime As Integer
        Dim MeasurementFlag As Integer
        Dim NumberOfMeasuredRanges As Integer
        Dim NumberOfRanges As Integer
        Dim Time As String

        Public Sub Read_Txt()
        End Sub
    End Class

    ''' <summary>
    ''' Values from the lines following '[RawHeader]', read in declaration order. NumberOfRanges
    ''' sets how many RangeHeader, Detector, Temperature and Data entries Read_RAW_text allocates
    ''' and walks.
    ''' </summary>
    Private Structure RawHeader
        Dim Datum As String
        Dim EstimatedTotalTime As Integer
        Dim FurtherDQLReading As Integer
        Dim HardwareIndicator As Long
        Dim MeasuredTotalTime As Integer
        Dim MeasurementFlag As Integer
        Dim NumberOfMeasuredRanges As Integer
        Dim NumberOfRanges As Integer
        Dim Time As String
    End Structure
    ''' <summary>
    ''' One entry per '[VarInfo]' tag. Each entry takes the next three lines as Type, Flags and
    ''' Value.
    ''' </summary>
    Private Structure VarInfo
        Dim Type As String
        Dim Flags As Integer
        Dim Value As String
    End Structure
    ''' <summary>
    ''' One per '[Drive]' block. Read_RAW_text groups the blocks by range in file order and copies
    ''' the StartPosition of drives named 'Chi', 'Theta' and '2Theta' into the angle arrays.
    ''' </summary>
    Private Structure Drive
        Dim DriveFlags As Integer
        Dim DriveName As String
        Dim DriveNumber As Integer
        Dim DriveOffset As Single
        Dim OffsetIndex As Integer
        Dim OscillationAmplitude As Single
        Dim OscillationSpeed As Single
        Dim StartPosition As Single
    End Structure
    ''' <summary>
    ''' Filled from the lines after '[HardwareConfiguration]' in declaration order. Later,
    ''' AntiScatteringSlit becomes the slit width of each converted figure.
    ''' </summary>
    Private Structure HardwareConfiguration
        Dim AbsorptionFactor As Integer
        Dim ActivateAbsorber As Integer
        Dim Alpha1 As Single
        Dim Alpha2 As Single
        Dim AlphaAverage As Single
        Dim AlphaRatio As Single
        Dim Analyzer As Integer
        Dim Anode As String
        Dim AntiScatteringSlit As Single
        Dim BeamOpticsFlags As Integer
        Dim Beta As Single
        Dim BetaRelativeIntensity As Single
        Dim DeactivateAbsorber As Single
        Dim DetectorSlit As Single
        Dim DivergenceSlit As Single
        Dim GoniometerControl As Integer
        Dim GoniometerDiameter As Integer
        Dim GoniometerModel As Integer
        Dim GoniometerStage As Integer
        Dim Monochromator As Integer
        Dim NearSampleSlit As Integer
        Dim PrimarySollerSlit As Integer
        Dim SampleChanger As Integer
        Dim SecondSollerSlit As Integer
        Dim SynchronousAxis As Integer
        Dim ThinFilmAttachment As Integer
        Dim WaveUnit As String
    End Structure
    ''' <summary>
    ''' Filled from the lines after '[VisualEditDQL]' in declaration order. This is done only when
    ''' that tag exists, and no message is shown when it does not.
    ''' </summary>
    Private Structure VisualEditDQL
        Dim A As Integer
        Dim AlignedHKL As String
        Dim AlignmentIncidence As Single
        Dim Alpha As Single
        Dim B As Single
        Dim Beta As Single
        Dim C As Single
        Dim CrystalSystem As Integer
        Dim Gamma As Single
        Dim LatticeA As Single
        Dim LatticeAlpha As Single
        Dim LatticeB As Single
        Dim LatticeBeta As Single
        Dim LatticeC As Single
        Dim LatticeCrystalSystem As Integer
        Dim LatticeGamma As Single
        Dim Lattice_mno As String
        Dim Lattice_pqr As String
        Dim MappingID1 As Integer
        Dim MappingID2 As Integer
        Dim MappingID3 As Integer
        Dim MappingSet1 As Integer
        Dim MappingSet2 As Integer
        Dim MappingSet3 As Integer
        Dim MappingStart1 As Integer
        Dim MappingStart2 As Integer
        Dim MappingStart3 As Integer
        Dim MappingStop1 As Integer
        Dim MappingStop2 As Integer
        Dim MappingStop3 As Integer
        Dim MeasurementType As Integer
        Dim ReciprocalSpaceUnit As String
        Dim mno As String
        Dim pqr As String
    End Structure
    Private Structure PSD
        Dim ActualTwoTheta As Single
        Dim FirstUsedChannel As Integer
        Dim FixedPSD As Integer
        Dim PSDOpening As Single
        Dim PSDType As Integer
    End Structure
    ''' <summary>
    ''' One per range. Increment and NumberOfCompletedData of range 0 give the Phi step and cell
    ''' count, and ScanType must read 'Phi'. NumberOfCompletedData also sets how many data lines are
    ''' read for the range.
    ''' </summary>
    Private Structure RangeHeader
        Dim ActuallyUsedLambda As Single
        Dim AdditionalDetectorMask As Integer
        Dim DataRecordLength As Integer
        Dim DelayTime As Integer
        Dim DisplayPlaneNumber As Integer
        Dim EstimatedScanTime As Integer
        Dim ExtraParametersMask As Integer
        Dim GeneratorCurrent As Single
        Dim GeneratorVoltage As Single
        Dim Increment As Single
        Dim Increment3 As Single
        Dim NumberOfCompletedData As Integer
        Dim NumberOfCounts As Integer
        Dim NumberOfDetectors As Integer
        Dim NumberOfDrives As Integer
        Dim NumberOfEncoderDrives As Integer
        Dim NumberOfMeasuredData As Integer
        Dim NumberOfVaryingParameters As Integer
        Dim RangeStartTime As Long
        Dim RotationSpeed As Integer
        Dim ScanMode As Integer
        Dim ScanType As String
        Dim SimulatedMeasConditions As Integer
        Dim SlitChangerIn As Integer
        Dim SmootingWidth As Integer
        Dim Start As Integer
        Dim Steps As Integer
        Dim SynchronousRotation As Integer
        Dim Time As Single
    End Structure
    ''' <summary>
    ''' One per '[Detector]' tag, matched to ranges by their order in the file.
    ''' </summary>
    Private Structure Detector
        Dim AmplifierGain As Single
        Dim ConstantDeadTime As Single
        Dim DetectorFlags As Integer
        Dim DetectorName As String
        Dim DetectorNumber As Integer
        Dim DetectorType As Integer
        Dim Discriminator1LowerLevel As Single
        Dim Discriminator1WindowWidth As Single
        Dim Discriminator2LowerLevel As Single
        Dim Discriminator2WindowWidth As Single
        Dim HighVoltage As Single
        Dim PileUpTime As Single
        Dim PulseShaping As Single
        Dim TTLDetectorName As String
    End Structure
    Private Structure DetectorCalibrationRange
        Dim Resolution As Integer
    End Structure
    ''' <summary>
    ''' One per '[Temperature]' tag, matched to ranges by their order in the file.
    ''' </summary>
    Private Structure Temperature
        Dim HeatingRate As Single
        Dim RampingFlag As Integer
        Dim acz As Single
        Dim TemperatureController As Integer
        Dim TemperatureDelay As Single
        Dim TemperatureSensor As Single
        Dim TemperatureStage As Single
    End Structure
    ''' <summary>
    ''' Holds one '[Loop]' section. With several sections, each one overwrites it and the last
    ''' remains. CPosition and Position end with the same length, set by the number of CPosition
    ''' lines.
    ''' </summary>
    Private Structure Bruker_Loop
        Dim CPosition() As Single
        Dim DelayTime As Single
        Dim DriveName As String
        Dim Increment As Single
        Dim LoopSpecification As Integer
        Dim LoopType As Integer
        Dim Position() As Single
        Dim Start As Single
        Dim Steps As Single
    End Structure
    ''' <summary>
    ''' One per range. Angle and Det1Disc1 hold the first two comma-separated columns of each data
    ''' line, and Det1Disc1 becomes the intensity of that range's ring.
    ''' </summary>
    Private Structure Data
        Dim Angle() As Single
        Dim Det1Disc1() As Single
    End Structure

    ''' <summary>
    ''' Returns the text between the first and second '=' of a key=value line. A line without '='
    ''' makes index 1 fail, and the caller's Try then reports the file as unreadable.
    ''' </summary>
    Private Function Extract_Texte(ByRef Texte As String) As String
        Dim Result As String = ""
        Result = Texte.Split("=")(1)
        Return Result
    End Function
    ''' <summary>
    ''' Uses the same split as Extract_Texte, and the string is converted implicitly to the return
    ''' type. A value that is not numeric raises an exception that the caller's Try handles.
    ''' </summary>
    Private Function Extract_Integer(ByRef Texte As String) As Integer
        Dim Result As Integer = 0
        Result = Texte.Split("=")(1)
        Return Result
    End Function
    ''' <summary>
    ''' Same as Extract_Integer with a Long result, used for HardwareIndicator and RangeStartTime.
    ''' </summary>
    Private Function Extract_Long(ByRef Texte As String) As Long
        Dim Result As Long = 0
        Result = Texte.Split("=")(1)
        Return Result
    End Function
    ''' <summary>
    ''' Same as Extract_Integer with a Single result, used for angles, steps and other fractional
    ''' values.
    ''' </summary>
    Private Function Extract_Single(ByRef Texte As String) As Single
        Dim Result As Single = 0
        Result = Texte.Split("=")(1)
        Return Result
    End Function
    'Find the tag list in the text array. 
    Private Function Find_Tag(ByRef Texte As String) As List(Of Integer)
        ' Collects, in file order, the index of every line that contains the tag as a substring.
        ' The scan starts at index 1, so the first line is never matched. An empty list means the
        ' tag is absent, and callers treat each index as the line just before a section's first
        ' value.
        Dim result As New List(Of Integer)
        For i = 1 To Texte_Entier.GetLength(0) - 1
            If InStr(Texte_Entier(i), Texte) > 0 Then
                result.Add(i)
            End If
        Next
        Return result
    End Function
    ''' <summary>
    ''' Picks the reader by sniffing the format. It gathers up to the first 50 lines of every file
    ''' into one string. If ';RAW' appears anywhere, all files go to Read_RAW_text; otherwise, if
    ''' 'TEXTURE', 'FILETYPE' and 'POLEFIGURE' all appear, they go to Read_PhiKhi_text. With neither
    ''' match nothing is read and no message is shown.
    ''' </summary>
    Public Sub Read_text(ByVal Nom_Fichier() As String)
        Try
            Dim Longueur_File, Lo_mini, Lignes As Integer, Texte As String
            Dim Entire_File As String = ""
            num_fig = 0         'Number of figure in the text file
            NBpolefigure = Nom_Fichier.Length   'Number of figure file in the directory

            For kch = 0 To NBpolefigure - 1     'Check "TEXTURE, POLEFIGURE, FILETYPE RAW TYPE1"  in the file
                Try
                    FILEPF = New IO.StreamReader(Nom_Fichier(kch))
                    Lignes = 0
                    ' Counts lines by adding one per ReadLine until ReadLine returns Nothing or
                    ' the stream ends. A three-line file stops at 3. An empty file gives 1,
                    ' because its first ReadLine returns Nothing.
                    Do
                        Texte = FILEPF.ReadLine
                        Lignes = Lignes + 1
                    Loop Until Texte Is Nothing Or FILEPF.EndOfStream = True
                    Longueur_File = Lignes
                    FILEPF.Close()
                Catch ex As Exception
                    MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team",
                MsgBoxStyle.Information, "TORVATRO")
                    Exit Sub
                End Try
                ' Reads at most 50 lines, fewer for a short file, so detection looks only at the
                ' start of each file. Entire_File is never reset between files, so a marker in any
                ' one file decides the reader for all of them.
                Lo_mini = System.Math.Min(50, Longueur_File)
                Try
                    FILEPF = New IO.StreamReader(Nom_Fichier(kch))
                    For lz = 0 To Lo_mini - 1
                        ' Lines are joined without separators, which is enough for the substring
                        ' tests below.
                        Entire_File = Entire_File & FILEPF.ReadLine
                    Next
                    FILEPF.Close()
                Catch ex As Exception
                    MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
                    Exit Sub
                End Try
            Next
            ' ';RAW' is tested first, so a file carrying both kinds of marker is read as RAW.
            If InStr(Entire_File, ";RAW") >= 1 Then     'Look for this string. If ( >= 1 ), return count
                Read_RAW_text(Nom_Fichier)

            ElseIf InStr(Entire_File, "TEXTURE") >= 1 And InStr(Entire_File, "FILETYPE") >= 1 And InStr(Entire_File, "POLEFIGURE") >= 1 Then
                Read_PhiKhi_text(Nom_Fichier)
            End If
        Catch ex As Exception
            MsgBox("The Bruker 'TXT' file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Parses each file as one pole figure: file kch fills figure kch + 1, and each range in it
    ''' fills ring i + 1. Every section is found by its tag, and its values are read from the lines
    ''' right after the tag in a fixed order. A missing or reordered key therefore shifts every
    ''' later value of that section. After all files, the grid arrays are built from the last file's
    ''' header values.
    ''' </summary>
    Public Sub Read_RAW_text(ByVal Nom_Fichier() As String)
        Try
            num_fig = 0         'Number of figure in the text file
            NBpolefigure = Nom_Fichier.Length   'Number of figure file in the directory
            For kch = 0 To NBpolefigure - 1
                Dim Longueur_File As Integer, Lignes As Integer, Texte As String
                Try
                    ' Same two passes as in Read_text: count the lines first, then reopen the file
                    ' and load every line into Texte_Entier.
                    FILEPF = New IO.StreamReader(Nom_Fichier(kch))
                    Lignes = 0
                    Do
                        Texte = FILEPF.ReadLine
                        Lignes = Lignes + 1
                    Loop Until Texte Is Nothing Or FILEPF.EndOfStream = True
                    Longueur_File = Lignes
                    FILEPF.Close()
                Catch ex As Exception
                    MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
                    Exit Sub
                End Try
                ' Texte_Entier holds exactly the counted lines. The file is reopened because the
                ' counting pass consumed the first reader.
                ReDim Texte_Entier(0 To Longueur_File - 1)
                Try
                    FILEPF = New IO.StreamReader(Nom_Fichier(kch))
                    For lz = 0 To Longueur_File - 1
                        Texte_Entier(lz) = FILEPF.ReadLine
                    Next
                    FILEPF.Close()
                Catch ex As Exception
                    MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
                    Exit Sub
                End Try

                Dim lo_Count As Integer = 0
                commentaire(1) = Texte_Entier(lo_Count)

                ' The first line must contain ';RAW'. When it does not, only a message is shown
                ' and parsing continues.
                If InStr(Texte_Entier(0), ";RAW") < 1 Then
                    MsgBox("The format of this TXT file is unexpected, it does not match with Bruker TXT format.")
                End If

                'Read RAW Header
                Dim lo_List_RH As List(Of Integer) = Find_Tag("[RawHeader]")
                If lo_List_RH.Count > 0 Then
                    ' The header fields come from the nine lines after the first '[RawHeader]'
                    ' tag, in this fixed order. When the tag is missing, lo_RawHeader keeps
                    ' whatever it held before, including NumberOfRanges.
                    lo_Count = lo_List_RH.Item(0) + 1
                    lo_RawHeader.Datum = Extract_Texte(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_RawHeader.EstimatedTotalTime = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_RawHeader.FurtherDQLReading = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_RawHeader.HardwareIndicator = Extract_Long(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_RawHeader.MeasuredTotalTime = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_RawHeader.MeasurementFlag = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_RawHeader.NumberOfMeasuredRanges = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_RawHeader.NumberOfRanges = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_RawHeader.Time = Extract_Texte(Texte_Entier(lo_Count))
                    lo_Count += 1
                Else
                    MsgBox("No '[RawHeader]' tag in this file, it does not match with Bruker TXT format.")
                End If

                'Read Bruker Loops
                Dim lo_List_LO As List(Of Integer) = Find_Tag("[Loop]")
                ' Each '[Loop]' section is read in turn into the single lo_Loop structure, so only
                ' the last one is kept.
                If lo_List_LO.Count > 0 Then
                    For i = 0 To lo_List_LO.Count - 1
                        ' Position lines come after five scalar keys. Both arrays are therefore
                        ' given 21 slots first and trimmed once the run of CPosition lines has
                        ' been counted.
                        lo_Count = lo_List_LO.Item(i) + 1
                        ReDim lo_Loop.CPosition(0 To 20)
                        ReDim lo_Loop.Position(0 To 20)

                        Dim lo_lo As Integer = 0
                        'Dynamic "reDim Preserve"
                        Do While True
                            ' Collects consecutive lines containing 'CPosition'. The loop stops at
                            ' the first other line or after 21 values, and lo_lo then holds the
                            ' number read.
                            If InStr(Texte_Entier(lo_Count), "CPosition") > 0 Then
                                lo_Loop.CPosition(lo_lo) = Extract_Single(Texte_Entier(lo_Count))
                                lo_Count += 1
                            Else
                                Exit Do
                            End If
                            lo_lo += 1
                            If lo_lo > 20 Then
                                Exit Do
                            End If
                        Loop
                        ' Trims both arrays to the count found. With no CPosition line the upper
                        ' bound becomes -1, which leaves empty arrays, and the Position loop below
                        ' then reads nothing.
                        ReDim Preserve lo_Loop.CPosition(0 To lo_lo - 1)
                        ReDim Preserve lo_Loop.Position(0 To lo_lo - 1)

                        ' After the CPosition run come DelayTime, DriveName, Increment,
                        ' LoopSpecification and LoopType, then the Position lines, then Start and
                        ' Steps.
                        lo_Loop.DelayTime = Extract_Single(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_Loop.DriveName = Extract_Texte(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_Loop.Increment = Extract_Single(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_Loop.LoopSpecification = Extract_Integer(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_Loop.LoopType = Extract_Integer(Texte_Entier(lo_Count))
                        lo_Count += 1

                        ' Reads as many Position lines as there were CPosition lines. For example,
                        ' three CPosition lines mean three Position lines after LoopType.
                        For lo_lo = 0 To lo_Loop.Position.Length - 1
                            lo_Loop.Position(lo_lo) = Extract_Single(Texte_Entier(lo_Count))
                            lo_Count += 1
                        Next

                        lo_Loop.Start = Extract_Integer(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_Loop.Steps = Extract_Texte(Texte_Entier(lo_Count))
                        lo_Count += 1
                    Next
                End If

                'Read Bruker VarInfo
                Dim lo_List_VI As List(Of Integer) = Find_Tag("[VarInfo]")
                If lo_List_VI.Count > 0 Then
                    ' The array holds one entry per '[VarInfo]' tag. It is rebuilt for each file,
                    ' so earlier files' entries are dropped.
                    ReDim lo_VarInfo(0 To lo_List_VI.Count - 1)
                    For i = 0 To lo_List_VI.Count - 1
                        lo_Count = lo_List_VI.Item(i) + 1

                        lo_VarInfo(i).Type = Extract_Texte(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_VarInfo(i).Flags = Extract_Integer(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_VarInfo(i).Value = Extract_Texte(Texte_Entier(lo_Count))
                        lo_Count += 1
                    Next
                End If

                'Read HardwareConfiguration
                Dim lo_List_HC As List(Of Integer) = Find_Tag("[HardwareConfiguration]")
                If lo_List_HC.Count > 0 Then
                    ' The 27 hardware fields are read from consecutive lines after the first
                    ' '[HardwareConfiguration]' tag. A missing tag only warns, and the previous
                    ' values stay.
                    lo_Count = lo_List_HC.Item(0) + 1
                    lo_HardwareConfiguration.AbsorptionFactor = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_HardwareConfiguration.ActivateAbsorber = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_HardwareConfiguration.Alpha1 = Extract_Single(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_HardwareConfiguration.Alpha2 = Extract_Single(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_HardwareConfiguration.AlphaAverage = Extract_Single(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_HardwareConfiguration.AlphaRatio = Extract_Single(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_HardwareConfiguration.Analyzer = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_HardwareConfiguration.Anode = Extract_Texte(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_HardwareConfiguration.AntiScatteringSlit = Extract_Single(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_HardwareConfiguration.BeamOpticsFlags = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_HardwareConfiguration.Beta = Extract_Single(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_HardwareConfiguration.BetaRelativeIntensity = Extract_Single(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_HardwareConfiguration.DeactivateAbsorber = Extract_Single(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_HardwareConfiguration.DetectorSlit = Extract_Single(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_HardwareConfiguration.DivergenceSlit = Extract_Single(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_HardwareConfiguration.GoniometerControl = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_HardwareConfiguration.GoniometerDiameter = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_HardwareConfiguration.GoniometerModel = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_HardwareConfiguration.GoniometerStage = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_HardwareConfiguration.Monochromator = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_HardwareConfiguration.NearSampleSlit = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_HardwareConfiguration.PrimarySollerSlit = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_HardwareConfiguration.SampleChanger = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_HardwareConfiguration.SecondSollerSlit = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_HardwareConfiguration.SynchronousAxis = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_HardwareConfiguration.ThinFilmAttachment = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_HardwareConfiguration.WaveUnit = Extract_Texte(Texte_Entier(lo_Count))
                    lo_Count += 1
                Else
                    MsgBox("No '[HardwareConfiguration]' tag in this file, it does not match with Bruker TXT format.")
                End If

                'Read VisualEditDQL
                Dim lo_List_EDQL As List(Of Integer) = Find_Tag("[VisualEditDQL]")
                If lo_List_EDQL.Count > 0 Then
                    ' Consecutive lines after the first '[VisualEditDQL]' tag, in declaration
                    ' order.
                    lo_Count = lo_List_EDQL.Item(0) + 1
                    lo_VisualEditDQL.A = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_VisualEditDQL.AlignedHKL = Extract_Texte(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_VisualEditDQL.AlignmentIncidence = Extract_Single(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_VisualEditDQL.Alpha = Extract_Single(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_VisualEditDQL.B = Extract_Single(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_VisualEditDQL.Beta = Extract_Single(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_VisualEditDQL.C = Extract_Single(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_VisualEditDQL.CrystalSystem = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_VisualEditDQL.Gamma = Extract_Single(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_VisualEditDQL.LatticeA = Extract_Single(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_VisualEditDQL.LatticeAlpha = Extract_Single(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_VisualEditDQL.LatticeB = Extract_Single(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_VisualEditDQL.LatticeBeta = Extract_Single(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_VisualEditDQL.LatticeC = Extract_Single(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_VisualEditDQL.LatticeCrystalSystem = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_VisualEditDQL.LatticeGamma = Extract_Single(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_VisualEditDQL.Lattice_mno = Extract_Texte(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_VisualEditDQL.Lattice_pqr = Extract_Texte(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_VisualEditDQL.MappingID1 = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_VisualEditDQL.MappingID2 = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_VisualEditDQL.MappingID3 = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_VisualEditDQL.MappingSet1 = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_VisualEditDQL.MappingSet2 = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_VisualEditDQL.MappingSet3 = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_VisualEditDQL.MappingStart1 = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_VisualEditDQL.MappingStart2 = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_VisualEditDQL.MappingStart3 = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_VisualEditDQL.MappingStop1 = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_VisualEditDQL.MappingStop2 = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_VisualEditDQL.MappingStop3 = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_VisualEditDQL.MeasurementType = Extract_Integer(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_VisualEditDQL.ReciprocalSpaceUnit = Extract_Texte(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_VisualEditDQL.mno = Extract_Texte(Texte_Entier(lo_Count))
                    lo_Count += 1
                    lo_VisualEditDQL.pqr = Extract_Texte(Texte_Entier(lo_Count))
                    lo_Count += 1
                End If

                ' Range arrays are sized from this file's NumberOfRanges. ReDim without Preserve
                ' clears the previous file's entries.
                ReDim lo_RangeHeader(0 To lo_RawHeader.NumberOfRanges - 1)
                ReDim lo_Detector(0 To lo_RawHeader.NumberOfRanges - 1)
                ReDim lo_RangeHeader(0 To lo_RawHeader.NumberOfRanges - 1)
                ReDim lo_Temperature(0 To lo_RawHeader.NumberOfRanges - 1)
                ReDim lo_data(0 To lo_RawHeader.NumberOfRanges - 1)

                'Read Bruker RangeHeader
                Dim lo_List_RangeHeader As List(Of Integer) = Find_Tag("[RangeHeader]")
                ' Both checks only warn. The loop below still indexes the tag lists by range
                ' number, so fewer tags than ranges ends in an index error that the outer Try
                ' reports.
                If lo_List_RangeHeader.Count < 1 Then
                    MsgBox("No '[RangeHeader]' tag in this file, it does not match with Bruker TXT format.")
                End If
                If lo_List_RangeHeader.Count <> lo_RawHeader.NumberOfRanges Then
                    MsgBox("There is a ranges count mismatch, it does not match with Bruker TXT format.")
                End If
                Dim lo_List_Detector As List(Of Integer) = Find_Tag("[Detector]")
                Dim lo_List_Drive As List(Of Integer) = Find_Tag("[Drive]")
                ' Drive blocks are shared evenly among ranges, and the '/' result is rounded to
                ' Integer. For example, 12 '[Drive]' tags over 4 ranges give 3 drives per range.
                Dim lo_Drive_count As Integer = lo_List_Drive.Count / lo_RawHeader.NumberOfRanges
                ReDim lo_Drive(0 To lo_RawHeader.NumberOfRanges - 1, 0 To lo_Drive_count - 1)
                Dim lo_List_Temperature As List(Of Integer) = Find_Tag("[Temperature]")
                Dim lo_List_Data As List(Of Integer) = Find_Tag("[Data]")

                ' Range i is paired with the i-th tag of every per-range section. Those sections
                ' must therefore appear once per range and in the same order as the range headers.
                For i = 0 To lo_RawHeader.NumberOfRanges - 1
                    If lo_List_RangeHeader.Count > 0 Then
                        lo_Count = lo_List_RangeHeader.Item(i) + 1
                        lo_RangeHeader(i).ActuallyUsedLambda = Extract_Single(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_RangeHeader(i).AdditionalDetectorMask = Extract_Integer(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_RangeHeader(i).DataRecordLength = Extract_Integer(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_RangeHeader(i).DelayTime = Extract_Integer(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_RangeHeader(i).DisplayPlaneNumber = Extract_Integer(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_RangeHeader(i).EstimatedScanTime = Extract_Integer(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_RangeHeader(i).ExtraParametersMask = Extract_Integer(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_RangeHeader(i).GeneratorCurrent = Extract_Single(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_RangeHeader(i).GeneratorVoltage = Extract_Single(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_RangeHeader(i).Increment = Extract_Single(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_RangeHeader(i).Increment3 = Extract_Single(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_RangeHeader(i).NumberOfCompletedData = Extract_Integer(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_RangeHeader(i).NumberOfCounts = Extract_Integer(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_RangeHeader(i).NumberOfDetectors = Extract_Integer(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_RangeHeader(i).NumberOfDrives = Extract_Integer(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_RangeHeader(i).NumberOfEncoderDrives = Extract_Integer(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_RangeHeader(i).NumberOfMeasuredData = Extract_Integer(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_RangeHeader(i).NumberOfVaryingParameters = Extract_Integer(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_RangeHeader(i).RangeStartTime = Extract_Long(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_RangeHeader(i).RotationSpeed = Extract_Integer(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_RangeHeader(i).ScanMode = Extract_Integer(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_RangeHeader(i).ScanType = Extract_Texte(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_RangeHeader(i).SimulatedMeasConditions = Extract_Integer(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_RangeHeader(i).SlitChangerIn = Extract_Integer(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_RangeHeader(i).SmootingWidth = Extract_Integer(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_RangeHeader(i).Start = Extract_Single(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_RangeHeader(i).Steps = Extract_Single(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_RangeHeader(i).SynchronousRotation = Extract_Integer(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_RangeHeader(i).Time = Extract_Single(Texte_Entier(lo_Count))
                        lo_Count += 1
                        'Check some informations and compare to the expected. For now let's keep it simple
                        If lo_RangeHeader(i).ScanType <> "Phi" Then
                            MsgBox("The ScanType should be 'Phi', this TXT file do not contain pole figures.")
                            Exit Sub
                        End If
                        ' Warns only when neither the encoder drive count nor the drive count
                        ' equals the drives-per-range value computed above.
                        If ((lo_RangeHeader(i).NumberOfEncoderDrives <> lo_Drive_count) And (lo_RangeHeader(i).NumberOfDrives <> lo_Drive_count)) Then
                            MsgBox("The number of drives is supposed to be constant.")
                        End If
                    End If

                    ' The detector, drive, temperature and data sections are each optional. An
                    ' empty tag list skips that section without a message.
                    If lo_List_Detector.Count > 0 Then
                        lo_Count = lo_List_Detector.Item(i) + 1
                        lo_Detector(i).AmplifierGain = Extract_Single(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_Detector(i).ConstantDeadTime = Extract_Single(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_Detector(i).DetectorFlags = Extract_Integer(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_Detector(i).DetectorName = Extract_Texte(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_Detector(i).DetectorNumber = Extract_Integer(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_Detector(i).DetectorType = Extract_Integer(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_Detector(i).Discriminator1LowerLevel = Extract_Single(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_Detector(i).Discriminator1WindowWidth = Extract_Single(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_Detector(i).Discriminator2LowerLevel = Extract_Single(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_Detector(i).Discriminator2WindowWidth = Extract_Single(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_Detector(i).HighVoltage = Extract_Single(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_Detector(i).PileUpTime = Extract_Single(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_Detector(i).PulseShaping = Extract_Single(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_Detector(i).TTLDetectorName = Extract_Texte(Texte_Entier(lo_Count))
                        lo_Count += 1
                    End If

                    If lo_List_Drive.Count > 0 Then
                        For j = 0 To lo_Drive_count - 1
                            ' Drive blocks are numbered range by range. With 3 drives per range,
                            ' range 1 uses blocks 3, 4 and 5, from i * 3 + j.
                            lo_Count = lo_List_Drive.Item((i * lo_Drive_count) + j) + 1
                            lo_Drive(i, j).DriveFlags = Extract_Integer(Texte_Entier(lo_Count))
                            lo_Count += 1
                            lo_Drive(i, j).DriveName = Extract_Texte(Texte_Entier(lo_Count))
                            lo_Count += 1
                            lo_Drive(i, j).DriveNumber = Extract_Integer(Texte_Entier(lo_Count))
                            lo_Count += 1
                            lo_Drive(i, j).DriveOffset = Extract_Single(Texte_Entier(lo_Count))
                            lo_Count += 1
                            lo_Drive(i, j).OffsetIndex = Extract_Integer(Texte_Entier(lo_Count))
                            lo_Count += 1
                            lo_Drive(i, j).OscillationAmplitude = Extract_Single(Texte_Entier(lo_Count))
                            lo_Count += 1
                            lo_Drive(i, j).OscillationSpeed = Extract_Single(Texte_Entier(lo_Count))
                            lo_Count += 1
                            lo_Drive(i, j).StartPosition = Extract_Single(Texte_Entier(lo_Count))
                            lo_Count += 1
                            ' A range's 'Chi' start position becomes the Khi of ring i + 1 of
                            ' figure kch + 1. Theta and 2Theta are kept per figure, so each range
                            ' overwrites them and the last range's values remain.
                            If lo_Drive(i, j).DriveName = "Chi" Then
                                khi(kch + 1, i + 1) = lo_Drive(i, j).StartPosition
                            End If
                            If lo_Drive(i, j).DriveName = "Theta" Then
                                Theta(kch + 1) = lo_Drive(i, j).StartPosition
                            End If
                            If lo_Drive(i, j).DriveName = "2Theta" Then
                                DTheta(kch + 1) = lo_Drive(i, j).StartPosition
                            End If
                        Next
                    End If

                    'Read Bruker Temperature
                    If lo_List_Temperature.Count > 0 Then
                        lo_Count = lo_List_Temperature.Item(i) + 1
                        lo_Temperature(i).HeatingRate = Extract_Single(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_Temperature(i).RampingFlag = Extract_Integer(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_Temperature(i).acz = Extract_Single(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_Temperature(i).TemperatureController = Extract_Integer(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_Temperature(i).TemperatureDelay = Extract_Single(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_Temperature(i).TemperatureSensor = Extract_Single(Texte_Entier(lo_Count))
                        lo_Count += 1
                        lo_Temperature(i).TemperatureStage = Extract_Single(Texte_Entier(lo_Count))
                        lo_Count += 1
                    End If

                    If lo_List_Data.Count > 0 Then
                        ' Both columns get NumberOfCompletedData slots, indexed from 0.
                        ReDim lo_data(i).Angle(0 To lo_RangeHeader(i).NumberOfCompletedData - 1)
                        ReDim lo_data(i).Det1Disc1(0 To lo_RangeHeader(i).NumberOfCompletedData - 1)
                        ' lo_Count starts on the line after '[Data]' and is advanced before each
                        ' read. The first data line taken is therefore two lines below the tag,
                        ' and the line right after the tag is skipped.
                        lo_Count = lo_List_Data.Item(i) + 1
                        For xy = 0 To lo_RangeHeader(i).NumberOfCompletedData - 1
                            lo_Count += 1
                            ' Only the first two comma-separated columns are used. A line with
                            ' fewer columns fails the index, and the outer Try reports it.
                            Dim Datas() As String = Texte_Entier(lo_Count).Split(",")
                            lo_data(i).Angle(xy) = Datas(0)
                            lo_data(i).Det1Disc1(xy) = Datas(1)
                        Next
                    End If
                Next
                ' Resizes only the last (cell) dimension, which is the only one ReDim Preserve may
                ' change, and keeps the figures already stored. Cells are stored from index 1, so
                ' N points need an upper bound of N, taken from range 0. A range with more points
                ' than range 0 runs past that bound.
                ReDim Preserve intensite(0 To 12, 0 To 90, 0 To lo_RangeHeader(0).NumberOfCompletedData)
                For x = 0 To lo_RawHeader.NumberOfRanges - 1
                    For y = 0 To lo_RangeHeader(x).NumberOfCompletedData - 1
                        ' Range x becomes ring x + 1 and point y becomes cell y + 1 of figure kch
                        ' + 1, in file order. The Angle column plays no part in placing the value.
                        intensite(kch + 1, x + 1, y + 1) = lo_data(x).Det1Disc1(y)
                    Next
                Next
            Next        'For kch = 0 To NBpolefigure - 1     'Bottom of the loop
            ' Runs once after every file is read, so each figure gets the ring count, Phi step and
            ' cell count from the last file's header. The Khi step is the gap between rings 2 and
            ' 3; for example, Khi 0, 5, 10 gives 10 - 5 = 5. With fewer than three rings, the
            ' unset entries read as 0.
            For ik = 1 To NBpolefigure
                pasKhi(ik) = khi(ik, 3) - khi(ik, 2)
                nbe_cour(ik) = lo_RawHeader.NumberOfRanges
                pasphi(ik) = lo_RangeHeader(0).Increment
                Nbe_cases(ik) = lo_RangeHeader(0).NumberOfCompletedData
            Next
            ' ReDim without Preserve clears these grids and sizes their cell dimension from the
            ' last file's first range. The fill below then covers cells 1 to that count.
            ReDim khi2(0 To 12, 0 To 90, 0 To lo_RangeHeader(0).NumberOfCompletedData)
            ReDim Phix2(0 To 12, 0 To 90, 0 To lo_RangeHeader(0).NumberOfCompletedData)
            ReDim bdf_inf2(0 To 12, 0 To 90, 0 To lo_RangeHeader(0).NumberOfCompletedData)
            ReDim bdf_sup2(0 To 12, 0 To 90, 0 To lo_RangeHeader(0).NumberOfCompletedData)

            ' Fills the angle grid, with the Phi of cell i equal to (i - 1) times the step. With a
            ' step of 5, cell 1 is at 0 and cell 4 at 15, whatever Phi the file started from.
            For ik = 1 To NBpolefigure
                For i1 = 1 To nbe_cour(ik)
                    For i = 1 To Nbe_cases(ik)
                        khi2(ik, i1, i) = khi(ik, i1)
                        Phix2(ik, i1, i) = (i - 1) * pasphi(ik)
                        bdf_inf2(ik, i1, i) = 0.0
                        bdf_sup2(ik, i1, i) = 0.0
                    Next
                Next
            Next

        Catch ex As Exception
            MsgBox("The Bruker 'TXT' file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Reads only the first file name given. Its first four lines should hold the TEXTURE,
    ''' FILETYPE, VERSION and TIMESTAMP tags. Each following '#' header line opens a figure block,
    ''' whose point lines give Khi, Phi and intensity separated by spaces or tabs. Two passes walk
    ''' the same blocks: the first finds the grid size and steps, and the second stores intensities
    ''' once the array can be sized.
    ''' </summary>
    Public Sub Read_PhiKhi_text(ByVal Nom_Fichier() As String)
        Try
            'Count the number of lines
            Dim Longueur_File As Integer, Lignes As Integer, Texte As String
            Try
                FILEPF = New IO.StreamReader(Nom_Fichier(0))
                Lignes = 0
                Do
                    Texte = FILEPF.ReadLine
                    Lignes = Lignes + 1
                Loop Until Texte Is Nothing Or FILEPF.EndOfStream = True
                Longueur_File = Lignes
                FILEPF.Close()
            Catch ex As Exception
                MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
                Exit Sub
            End Try
            ReDim Texte_Entier(0 To Longueur_File - 1)
            Try
                FILEPF = New IO.StreamReader(Nom_Fichier(0))
                For lz = 0 To Longueur_File - 1
                    Texte_Entier(lz) = FILEPF.ReadLine
                Next
                FILEPF.Close()
            Catch ex As Exception
                MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
                Exit Sub
            End Try
            ' These header checks only warn, and parsing continues whatever they find.
            If InStr(Texte_Entier(0), "TEXTURE") < 1 Then
                MsgBox("The format of this TXT file is unexpected, the 'TEXTURE' tag is missing." & vbCrLf &
                        "It does not match with Bruker TXT format.")
            End If
            If InStr(Texte_Entier(1), "FILETYPE") < 1 Then
                MsgBox("The format of this TXT file is unexpected, the 'FILETYPE' tag is missing." & vbCrLf &
                       "It does not match with Bruker TXT format.")
            End If
            If InStr(Texte_Entier(2), "VERSION") < 1 Then
                MsgBox("The format of this TXT file is unexpected, the 'VERSION' tag is missing." & vbCrLf &
                       "It does not match with Bruker TXT format.")
            End If
            If InStr(Texte_Entier(3), "TIMESTAMP") < 1 Then
                MsgBox("The format of this TXT file is unexpected, the 'TIMESTAMP' tag is missing." & vbCrLf &
                       "It does not match with Bruker TXT format.")
            End If
            num_fig = 0
            ' Every line containing '#' from index 3 on counts as one figure.
            For ch = 3 To Longueur_File - 1     'Count the number of figures in the text file
                If InStr(Texte_Entier(ch), "#") >= 1 Then num_fig += 1
            Next
            NBpolefigure = num_fig
            ' These arrays shrink to NBpolefigure + 1 slots, with index 0 unused, replacing the
            ' declared room for 12 figures.
            ReDim pasKhi(0 To NBpolefigure)
            ReDim nbe_cour(0 To NBpolefigure)
            ReDim pasphi(0 To NBpolefigure)
            ReDim Nbe_cases(0 To NBpolefigure)
            ReDim DTheta(0 To NBpolefigure)
            ' lo_Pos starts on the last header line. The walk expects the first '#' line at index
            ' 4, and each later one directly after the previous block's last point line.
            Dim Counts(0 To NBpolefigure - 1) As Integer, lo_Pos As Integer = 3
            For kch = 0 To NBpolefigure - 1
                lo_Pos += 1
                If InStr(Texte_Entier(lo_Pos), "#") >= 1 Then     'substring, ( >= 1 ), return count
                    ' Header fields are split on runs of spaces or tabs. Field 3 is taken as
                    ' 2Theta and field 5 as the number of point lines in the block.
                    Dim lo_Str() As String = Texte_Entier(lo_Pos).Split({" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                    DTheta(kch + 1) = lo_Str(3)
                    Counts(kch) = lo_Str(5)     'Points count

                    Dim Khi_table() As Single, Phi_table() As Single, Intensite_utile() As Single
                    ReDim Khi_table(0 To Counts(kch) - 1)
                    ReDim Phi_table(0 To Counts(kch) - 1)
                    ReDim Intensite_utile(0 To Counts(kch) - 1)
                    ' Each point line gives Khi, Phi and intensity in its first three fields.
                    For lo_iPt = 0 To Counts(kch) - 1
                        lo_Pos += 1
                        lo_Str = Texte_Entier(lo_Pos).Split({" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                        Khi_table(lo_iPt) = CSng(lo_Str(0))
                        Phi_table(lo_iPt) = CSng(lo_Str(1))
                        Intensite_utile(lo_iPt) = CSng(lo_Str(2))
                    Next
                    ' The distinct Khi values count the rings and the distinct Phi values count
                    ' the cells. Each step is the value range divided by count - 1; for example,
                    ' Phi 0 to 355 over 72 values gives 355 / 71 = 5. A single distinct value
                    ' gives 0 / 0, which is NaN.
                    Dim KhiDist As IEnumerable(Of Single) = From value In Khi_table Distinct
                    Dim PhiDist As IEnumerable(Of Single) = From value In Phi_table Distinct

                    nbe_cour(kch + 1) = KhiDist.Count
                    Nbe_cases(kch + 1) = PhiDist.Count
                    pasKhi(kch + 1) = (Khi_table.Max() - Khi_table.Min()) / (nbe_cour(kch + 1) - 1)
                    pasphi(kch + 1) = (Phi_table.Max() - Phi_table.Min()) / (Nbe_cases(kch + 1) - 1)
                End If
            Next
            ' Sized to the largest ring and cell counts over all figures, so every block fits.
            ' Index 0 stays unused in each dimension.
            ReDim intensite(0 To NBpolefigure, 0 To nbe_cour.Max, 0 To Nbe_cases.Max)
            ' The second pass restarts from the same position and relies on lo_Pos landing on the
            ' same header lines as the first pass.
            lo_Pos = 3
            For kch = 0 To NBpolefigure - 1     'Loop for all data
                lo_Pos += 1
                If InStr(Texte_Entier(lo_Pos), "#") >= 1 Then     'substring, ( >= 1 ), return count
                    ' Warns when the point count is not rings times cells; for example, 16 Khi and
                    ' 72 Phi values need 1152 points. Reading still consumes rings-times-cells
                    ' lines, which sets where the next block is expected.
                    If Counts(kch) <> nbe_cour(kch + 1) * Nbe_cases(kch + 1) Then
                        MsgBox("Khi counts and/or Phi counts are not matching the total number of data.")
                    End If
                    ' Points are placed by their order, not by their Phi field, so the file must
                    ' list them ring by ring with Phi varying fastest. The ring's Khi is rewritten
                    ' from every point, and the last point of the ring decides it.
                    For lo_iKhi = 1 To nbe_cour(kch + 1)
                        For lo_iPhi = 1 To Nbe_cases(kch + 1)
                            lo_Pos += 1
                            Dim lo_Str() As String = Texte_Entier(lo_Pos).Split({" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                            khi(kch + 1, lo_iKhi) = CSng(lo_Str(0))
                            intensite(kch + 1, lo_iKhi, lo_iPhi) = CSng(lo_Str(2))
                        Next
                    Next
                End If
            Next
            ' Same grid fill as in Read_RAW_text. khi2, Phix2 and the background grids are not
            ' resized here, so the rings and cells must fit their current bounds.
            For ik = 1 To NBpolefigure
                For i1 = 1 To nbe_cour(ik)
                    For i = 1 To Nbe_cases(ik)
                        khi2(ik, i1, i) = khi(ik, i1)
                        Phix2(ik, i1, i) = (i - 1) * pasphi(ik)
                        bdf_inf2(ik, i1, i) = 0.0
                        bdf_sup2(ik, i1, i) = 0.0
                    Next
                Next
            Next
        Catch ex As Exception
            MsgBox("The Bruker 'TXT' file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Builds an XIPF with one experimental pole figure per figure read, copying the grids and
    ''' filling the sample and instrument fields with fixed values. On an error it shows a message
    ''' and still returns the object built so far, holding the figures added before the failure.
    ''' </summary>
    Public Function Convert_to_TORVATRO() As XIPF
        Dim lo_XIPF As New XIPF
        Try
            lo_XIPF.NBpolefigure = NBpolefigure
            With lo_XIPF.Lo_Sample
                ' The sample name comes from the first file line stored by Read_RAW_text.
                ' Read_PhiKhi_text does not set commentaire(1).
                .Nom = Trim(commentaire(1))

                ' Sample geometry, symmetry and phase are fixed values here, not read from any
                ' file.
                .Coef_Abs = 1.0
                .Height = 1.0
                .Width = 1.0
                .Thickness = 1.0
                .Rotation_Z = 0
                .Sample_Symmetry = "None"
                .la_Phase.Set_Phase_to_default_Cubic()
            End With
            For ik = 1 To NBpolefigure
                Dim lo_Pole_Figure As New Pole_Figure
                With lo_Pole_Figure
                    .Experimental = True
                    .Normalized = False
                    .Regular_Grid = True
                    .PF_Type = "EXP"
                    .hkl(0) = 1
                    .hkl(1) = 1
                    .hkl(3) = 1
                    ' Theta and 2Theta as read. Of the two readers, only Read_RAW_text sets Theta.
                    .tet = Theta(ik)
                    .tet2 = DTheta(ik)
                    ' The slit width comes from the last RAW file's hardware section. The slit
                    ' height and collimator sizes are fixed.
                    .Fentes_Largeur = lo_HardwareConfiguration.AntiScatteringSlit
                    .Fentes_Hauteur = 10.0
                    .Collimateur_Largeur = 0.8
                    .Collimateur_Hauteur = 0.8
                    Dim sent As Single
                    ' sent is the sampling stride along Phi. A step below 1 is raised to 1 by
                    ' keeping one cell in every sent; for example, a step of 0.5 gives sent = 2,
                    ' PasPhi 1.0, and 180 cells reduced to 90. A step of 1 or more keeps every
                    ' cell.
                    If pasphi(ik) < 1 Then
                        sent = 1.0 / pasphi(ik)
                    Else
                        sent = 1.0
                    End If
                    ' Only the Phi side is resampled; the Khi step and ring count pass through
                    ' unchanged.
                    .PasKhi = pasKhi(ik)
                    .PasPhi = pasphi(ik) * sent
                    .Nbe_Cour = nbe_cour(ik)
                    ' Assuming that Nbe_cases() are the same times the same for every khi angles 
                    .Nbe_Cases = Nbe_cases(ik) / sent
                    ' Each output grid gets rings by cells / sent as bounds, with index 0 unused
                    ' as in the source arrays. The quotient is rounded when it becomes an array
                    ' bound.
                    ReDim .intensite_reg(0 To nbe_cour(ik), 0 To Nbe_cases(ik) / sent)
                    ReDim .khi_reg(0 To nbe_cour(ik), 0 To Nbe_cases(ik) / sent)
                    ReDim .Phi_reg(0 To nbe_cour(ik), 0 To Nbe_cases(ik) / sent)
                    ReDim .bdf_inf_reg(0 To nbe_cour(ik), 0 To Nbe_cases(ik) / sent)
                    ReDim .bdf_sup_reg(0 To nbe_cour(ik), 0 To Nbe_cases(ik) / sent)
                    ReDim .Coef_Cor_reg(0 To nbe_cour(ik), 0 To Nbe_cases(ik) / sent)
                    For i1 = 1 To nbe_cour(ik)
                        ' With sent = 1, cell i goes to index i. With sent = 2, cells 1, 3, ...,
                        ' 179 go to indices 1, 2, ..., 90.
                        For i = 1 To Nbe_cases(ik) Step sent
                            .khi_reg(i1, (i - 1) \ sent + 1) = khi2(ik, i1, i)
                            .Phi_reg(i1, (i - 1) \ sent + 1) = Phix2(ik, i1, i)
                            .intensite_reg(i1, (i - 1) \ sent + 1) = intensite(ik, i1, i)
                            .bdf_inf_reg(i1, (i - 1) \ sent + 1) = bdf_inf2(ik, i1, i)
                            .bdf_sup_reg(i1, (i - 1) \ sent + 1) = bdf_sup2(ik, i1, i)
                            ' Every copied cell starts with a correction coefficient of 1.
                            .Coef_Cor_reg(i1, (i - 1) \ sent + 1) = 1.0
                        Next
                    Next
                End With

                ' Figures are appended in order from 1 to NBpolefigure.
                lo_XIPF.Les_figure_pole.Add(lo_Pole_Figure)
            Next

        Catch ex As Exception
            MsgBox("Something went wrong during data conversion, please contact the TORVATRO team.")
        End Try
        Return lo_XIPF
    End Function
End Class
