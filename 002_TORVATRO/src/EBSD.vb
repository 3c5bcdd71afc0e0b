' Holds everything loaded for one EBSD map: acquisition, detector, camera and SEM settings as
' public scalar fields, per-point data grids indexed (X, Y) over NbpixX by NbpixY points, phase
' descriptions, misorientation arrays, an EDS cube and summary Min/Max values. Callers fill the
' fields directly and then call findminmax. That method reads the Phase, Euler, MAD, BC and BS
' grids, and the SEM-information grids when BEAMX is set. It stores their ranges, clamps and
' rescales BS and BC in place into 0 to 255, and counts the indexed points. Clone gives a shallow
' copy, so a clone and its source share every array, and grid changes made through either one,
' including by findminmax, show in the other.
Partial Public Class EBSD
    Implements ICloneable

    Public MaxRadonBandCount As Integer

    Public DetectorFullHeightMicrons As Single
    Public DetectorFullWidthMicrons As Single
    Public gridtype As String
    Public MapStepFactor As Single
    Public MinIndexedBands As Integer
    Public OriginalFile As String
    Public Pattern_Pixel_size_X As Single
    Public Pattern_Pixel_size_Y As Single
    Public TopClip As Single
    Public UnClippedPatternHeight As Integer
    Public ZOffset As Single
    Public Code_Constructor As Integer
    Public manufacturer As String
    Public sourcesoftware As String
    Public Acquisition_Date As String
    Public Acquisition_Time As Single
    Public Acquisition_Speed As Single
    Public UserName As String
    Public Project_label As String
    Public Project_File As String
    Public Project_Notes As String
    Public Specimen_Label As String
    Public Specimen_Notes As String
    Public Site_Label As String
    Public Site_Notes As String
    Public Standards As String
    Public Identifier As String
    Public Preparation As String
    Public UIVersion As String
    Public EbsdServiceVersion As String
    Public ProcessingLibVersion As String
    Public HALVersion As String ' Hardware Abstraction Layer Version
    Public SEMType As String
    Public WorkingDistance As Single ' in mm
    Public HorizontalFieldWidth As Single ' in microns
    Public LandingEnergy As Single ' in keV
    Public StageBias As Single
    Public BeamCurrent As Single ' in Amps
    Public ExposureTime As Single ' in ms
    Public Threshold As Single
    Public Magnification As Single ' in kx
    Public BeamVoltage As Single ' in keV


    Public RS_Micros As REF_SYSTEM
    ''' <summary>
    ''' Number of points along X; findminmax uses it as the exclusive upper bound of the first index
    ''' of every grid it loops over, so it must not exceed that dimension's length or the loops
    ''' throw IndexOutOfRangeException.
    ''' </summary>
    Public NbpixX As Integer
    ''' <summary>
    ''' Number of points along Y; findminmax uses it as the exclusive upper bound of the second grid
    ''' index, under the same length rule as NbpixX.
    ''' </summary>
    Public NbpixY As Integer
    Public stepX As Single
    Public stepY As Single
    Public Nbphase As Integer
    Public EbsdMapDataVersion As String


    '---- Acquisition Setup ----
    Public Hit_Rate As Single
    Public Auto_Background_Correction As Boolean
    Public Hough_Resolution As Integer
    Public Band_Detection_Mode As String
    Public Nb_Band_Detected As Integer
    Public Indexing_Mode As String

    Public RS_Or_Map As REF_SYSTEM


    '----------------------------------------------------------------------------------------------------------------------------------------------------------------
    ' Tableaux de données X,Y, Euler,.... 
    ' Les grilles de données 
    '   Si X/Y est en microns ces grilles sont en Float (ex : Phase)
    '   Si X/Y est un index  ces grilles seraient en Int (ex : Map mobile)
    '
    ' . Si ces tableaux sont définis initialement en Single ils doivent le rester, 
    '   car certaines méthodes (calac EDS produise les données au format Single),
    ' . Si ces tableaux sont définis initialement en Double ils doivent le rester.
    ' 

    Public Phase(,) As Single

    ' angles d'Euler
    Public Phi1(,) As Single
    Public Phi0(,) As Single
    Public Phi2(,) As Single

    ' Degrés de confiance
    Public MAD(,) As Single
    ''' <summary>
    ''' findminmax rewrites this grid in place: negative cells become 0. When the maximum exceeds
    ''' 255, every visited cell is scaled by 254 over that maximum, so the raw values are lost after
    ''' the call.
    ''' </summary>
    Public BC(,) As Single
    ''' <summary>
    ''' findminmax clamps and rescales this grid in place exactly as it does BC.
    ''' </summary>
    Public BS(,) As Single

    ' Informations SEM
    Public BAND(,) As Single
    ''' <summary>
    ''' findminmax reads BAND, BEAMY, DD, PCX, PCY and PQ only when this grid is allocated. Whenever
    ''' BEAMX is set, those six grids must be allocated and non-empty too.
    ''' </summary>
    Public BEAMX(,) As Single
    Public BEAMY(,) As Single
    Public DD(,) As Single
    Public PCX(,) As Single
    Public PCY(,) As Single
    Public PQ(,) As Single
    Public X(,) As Single
    Public Y(,) As Single
    ' ---

    Public FSDTopo(,) As Single

    '--- couleurs du FSD
    Public FSDcolorR(,) As Single
    Public FSDcolorG(,) As Single
    Public FSDcolorB(,) As Single
    '--- facteur de gradation
    Public FSD(,) As Single
    '---

    Public SQ(,) As Single ' sharpness pour chaque point d'indexation fit
    Public IQPQ(,) As Single
    '--- misc
    Public MEC(,) As Single
    Public IndFit(,) As Single

    '---------------------------------------------------------------------------------------------------------------------------------------------------------------
    Public Drift_Correction As Boolean
    Public RS_Sample As REF_SYSTEM
    Public Detector_Insertion_Distance As Single ' value in mm
    '--- Detector Information
    Public Detector As String
    Public DetectorSerialNumberBackend As String
    Public DetectorSerialNumberFrontend As String
    Public DetectorSerialNumberChips As String
    Public DetectorBias As Single
    '-----Aberrations
    Public Lens_Distorsion As Single
    Public Lens_Field_View As Single
    Public Camera_Binning_Mode As String
    Public Camera_Exposure_Time As Single
    Public Camera_Gain As Single
    Public Nb_Frame_Averaged As Integer
    '---- Correction
    Public Static_Backgroung_Correction As Boolean
    Public singlechip As Boolean
    Public OffsetOfMapCenterFromFieldOfViewCenterInMeters As String ' required to accurate mapping 
    Public IsTiltCorrectionEnabled As Boolean
    Public IsDynamicFocusEnabled As Boolean
    Public MaximumFrameTime As Single ' de meme  qu'en EBSPI 
    Public IsMaximumFrameTimeCalibrationAutomatic As Boolean
    Public IsFlatFieldCalibrationValid As Boolean
    Public calibrationHFV_m As Single ' [m]
    Public calibrationVFV_m As Single ' [m]
    ''' <summary>
    ''' Declared with upper bound 6, so the array holds seven coefficients, indices 0 to 6.
    ''' </summary>
    Public coefs(6) As Single ' polynomial coefficients of intensity correction
    '---- Autre Données
    Public Description As String ' Commentaire 
    Public Ok As Boolean
    '---------------------------------------------------------------------------------------------------------------------------------------------------------------

    Public InterpolationType As Integer
    Public RS_Detect As REF_SYSTEM

    '-----------------------------SEM IMAGE---------------------------------------------------------------------------------------------------------------------------------------
    Public SemImageWidth As Integer
    Public SemImageHeight As Integer
    Public Bounding_Box_Size_largeur As Single
    Public Bounding_Box_Size_hauteur As Single
    Public Relative_Offset_X As Single
    Public Relative_Offset_Y As Single
    Public Relative_Size_X As Single
    Public Relative_Size_Y As Single
    Public SemImage(,) As UShort
    '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------

    Public les_phases() As Structure_Phase

    '----------------------------------donnees de background correction statique----------------------------------------------------------------------------------------
    Public StaticBackgroundWidth As Integer
    Public StaticBackgroundHeight As Integer
    '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------

    Public StaticBackground_PROC(,) As Byte
    Public StaticBackground_UPROC(,) As UShort

    Public Pattern_Width As Integer
    Public PatternWidth As Integer
    Public Pattern_Height As Integer
    Public PatternHeight As Integer
    Public isProcessedPatternsPresent As Boolean
    Public isUnprocessedPatternsPresent As Boolean

    Public FilenameProcessedPatterns As String
    Public FilenameUnprocessedPatterns As String


    '---------------------- Pour chaque échantillon---------------------------------------------------------------------------------------------------------------------------------
    '--------------------------------Données Correction intensité enregistrees may 09---------------------------------------------------------------

    '-----------------------------------Infos dans le fichier H5 : Pas dans les screening data---------------------------------------------------
    Public DataRotation_EUL1 As Single
    Public DataRotation_EUL2 As Single
    Public DataRotation_EUL3 As Single
    Public DetectorOrientationE1 As Single
    Public DetectorOrientationE2 As Single
    Public DetectorOrientationE3 As Single
    Public TiltAngle As Single
    Public TiltAxis As Single
    Public Scanning_Rotation_Angle As Single
    Public SpecimenTilt As Single
    Public Stage_Position_X As Single
    Public Stage_Position_Y As Single
    Public Stage_Position_Z As Single
    Public Stage_Position_Tilt As Single
    Public Stage_Position_Rot As Single
    Public Tension As Single
    '----------------------------------------------------------------------------------------------------------------------------------------------


    '---- Infos dans Analysis_Setup 
    Public Auto_Background_Correction_int As Integer
    Public Static_Backgroung_Correction_int As Integer
    Public Drift_Correction_int As Integer
    Public InsertionDistance As Single


    '----Infos du Map

    Public nbpix As Integer
    ''' <summary>
    ''' A point count for a map. findminmax divides by the nbpix of lo_EBSD when it turns the
    ''' indexed count into a percentage, so that is the value that must be non-zero there.
    ''' </summary>
    Public ifois As Integer
    Public surfpix As Single
    Public lecodefichier As Single
    Public flagposatom As Integer
    Public H5oina_version As String

    Public Coverage As Single
    '-----Device data

    Public Device As Single

    Public Analysis_Label As String ' le nom donné à la collecte (screening data name), d'OINA 

    '----Pour la Kikuchi Line Map : map de KA (Kernel Average)

    Public KIKU_flag As Boolean
    Public KIKU_largeur As Integer
    Public KIKU_hauteur As Integer
    Public KIKU_Shift As Long


    Public KIKU_pixoct As Integer 'self.pixs



    Public KIKU_Number As Integer 'Nclich
    Public KIKU_coormap_length As Integer
    Public KIKU_coormap() As Integer ' KIKU_coormap_length = KIKU_hauteur * KIKU_largeur

    '--- info sur la camera 
    Public Constructeur_cliches As String
    Public Configuration_cliches As String

    '-----------------------Min-Max-------------------------------------------------------------------------------------------------------------------------------------------------------

    Public PhaseMin As Single
    Public PhaseMax As Single
    Public phi1Min As Single
    Public phi1Max As Single
    Public phi0Min As Single
    Public phi0Max As Single
    Public phi2Min As Single
    Public phi2Max As Single
    Public MADMin As Single
    Public MADMax As Single
    Public BCMin As Single
    Public BCMax As Single
    Public BSMin As Single
    Public BSMax As Single

    Public GND12Min As Single
    Public GND12Max As Single
    Public GND13Min As Single
    Public GND13Max As Single
    Public GND21Min As Single
    Public GND21Max As Single
    Public GND23Min As Single
    Public GND23Max As Single
    Public GND33Min As Single
    Public GND33Max As Single
    Public normGNDMin As Single
    Public normGNDMax As Single
    Public totalGNDMin As Single
    Public totalGNDMax As Single

    Public GND11Min As Single
    Public GND11Max As Single
    Public GND22Min As Single
    Public GND22Max As Single
    Public GND31Min As Single
    Public GND31Max As Single
    Public GND32Min As Single
    Public GND32Max As Single
    Public normGND3DMin As Single
    Public normGND3DMax As Single
    Public totalGND3DMin As Single
    Public totalGND3DMax As Single


    Public avGND12 As Single
    Public avabsGND12 As Single
    Public avGND13 As Single
    Public avabsGND13 As Single
    Public avGND21 As Single
    Public avabsGND21 As Single
    Public avGND23 As Single
    Public avabsGND23 As Single
    Public avGND33 As Single
    Public avabsGND33 As Single
    Public avnormGND As Single
    Public avtotalGND As Single

    Public BANDMin As Single
    Public BeamXMin As Single
    Public BeamYMin As Single
    Public DDmin As Single
    Public PCXMin As Single
    Public PCYMin As Single
    Public PQMin As Single

    Public BANDMax As Single
    Public BeamXMax As Single
    Public BeamYMax As Single
    Public DDmax As Single
    Public PCXMax As Single
    Public PCYMax As Single
    Public PQMax As Single
    '-----------------------------------------------------------------------------------------------------------------------------
    Public LesSyms() As String
    Public LesMatSyms() As DataTable
    Public LesQuatSyms() As DataTable
    Public ttheta(,) As Single
    Public AxeDeso1(,) As Single
    Public AxeDeso2(,) As Single
    Public AxeDeso3(,) As Single

    Public tthetaDD() As Single
    Public AxeDeso1DD() As Single
    Public AxeDeso2DD() As Single
    Public AxeDeso3DD() As Single

    Public tthetaGG() As Single
    Public AxeDeso1GG() As Single
    Public AxeDeso2GG() As Single
    Public AxeDeso3GG() As Single
    '--------------------------------------------------------------------------------------------
    Public EDS(,,) As Single


    ''' <summary>
    ''' MemberwiseClone copies field values only, so every grid, DataTable array and phase array
    ''' stays shared with the original. Any grid a clone must change on its own has to be copied
    ''' separately first.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        Return Me.MemberwiseClone()
    End Function

    ''' <summary>
    ''' Requires MAD, BC, BS, Phase, Phi1, Phi0 and Phi2 to be allocated and non-empty. Cast on
    ''' Nothing throws ArgumentNullException, and Min or Max on an empty sequence throws
    ''' InvalidOperationException. All ranges are read before any grid is modified, so the clamp and
    ''' scale steps below work from the raw extremes.
    ''' </summary>
    Public Sub findminmax()
        '-----------------------Min-Max-------------------------------------------------------------------------------------------------------------------------------------------------------

        MADMin = MAD.Cast(Of Single)().Min()
        MADMax = MAD.Cast(Of Single)().Max()
        BCMin = BC.Cast(Of Single)().Min()
        BCMax = BC.Cast(Of Single)().Max()
        BSMin = BS.Cast(Of Single)().Min()
        BSMax = BS.Cast(Of Single)().Max()

        PhaseMin = Phase.Cast(Of Single)().Min()
        PhaseMax = Phase.Cast(Of Single)().Max()
        phi1Max = Phi1.Cast(Of Single)().Max()
        phi0Max = Phi0.Cast(Of Single)().Max()
        phi2Max = Phi2.Cast(Of Single)().Max()
        phi1Min = Phi1.Cast(Of Single)().Min()
        phi0Min = Phi0.Cast(Of Single)().Min()
        phi2Min = Phi2.Cast(Of Single)().Min()

        ' Only BEAMX is tested here, yet all seven SEM-information grids are read in this block;
        ' when BEAMX is Nothing their Min/Max fields keep whatever values they held before.
        If BEAMX IsNot Nothing Then
            BANDMin = BAND.Cast(Of Single)().Min()
            BANDMax = BAND.Cast(Of Single)().Max()
            BeamXMin = BEAMX.Cast(Of Single)().Min()
            BeamXMax = BEAMX.Cast(Of Single)().Max()
            BeamYMin = BEAMY.Cast(Of Single)().Min()
            BeamYMax = BEAMY.Cast(Of Single)().Max()
            DDmin = DD.Cast(Of Single)().Min()
            DDmax = DD.Cast(Of Single)().Max()
            PCXMin = PCX.Cast(Of Single)().Min()
            PCXMax = PCX.Cast(Of Single)().Max()
            PCYMin = PCY.Cast(Of Single)().Min()
            PCYMax = PCY.Cast(Of Single)().Max()
            PQMin = PQ.Cast(Of Single)().Min()
            PQMax = PQ.Cast(Of Single)().Max()

        End If

        '---------- Pour ramener BS et BC entre 0 et 255, avec une échelle linéaire-----------------------------------

        If BSMin < 0 Then

            ' Only negative cells change, so non-negative data is left as is. BSMin is then set to
            ' 0 to match the clamped grid.
            For i1 As Integer = 0 To NbpixX - 1
                For j1 As Integer = 0 To NbpixY - 1

                    If BS(i1, j1) < 0 Then
                        BS(i1, j1) = 0
                    End If

                Next
            Next

            BSMin = 0
        End If
        ' Runs after the clamp and divides by the BSMax read before any change. For example, with
        ' BSMax 510 a cell of 255 becomes 255 / 510 * 254 = 127, and the brightest cell becomes
        ' 254.
        If BSMax > 255 Then

            For i1 As Integer = 0 To NbpixX - 1
                For j1 As Integer = 0 To NbpixY - 1

                    BS(i1, j1) = BS(i1, j1) / BSMax * 254

                Next
            Next

            ' The stored maximum becomes 255 while the brightest scaled cell holds 254. Code
            ' reading BSMax afterwards sees the range 0 to 255.
            BSMax = 255

        End If

        ' Same negative clamp as for BS, applied to BC, after which BCMin is set to 0.
        If BCMin < 0 Then

            For i1 As Integer = 0 To NbpixX - 1
                For j1 As Integer = 0 To NbpixY - 1

                    If BC(i1, j1) < 0 Then
                        BC(i1, j1) = 0
                    End If
                Next
            Next
            BCMin = 0
        End If
        ' Same linear rescale as for BS, dividing each BC cell by the pre-scaling BCMax and
        ' multiplying by 254, then recording BCMax as 255.
        If BCMax > 255 Then
            For i1 As Integer = 0 To NbpixX - 1
                For j1 As Integer = 0 To NbpixY - 1

                    BC(i1, j1) = BC(i1, j1) / BCMax * 254

                Next
            Next
            BCMax = 255

        End If
        '-----------------------------------------------------------------------------------------------------------------
        indexrate = 0
        ' A point counts as indexed when its Phase value is above 0. Cells holding 0 or a negative
        ' phase count as unindexed.
        For i1 As Integer = 0 To NbpixX - 1
            For j1 As Integer = 0 To NbpixY - 1

                If Phase(i1, j1) > 0 Then
                    indexrate = indexrate + 1
                End If

            Next
        Next
        ' Turns the count into a percentage of lo_EBSD.nbpix: 750 indexed points out of 1000 give
        ' 75. The divisor is read from lo_EBSD rather than from this instance's own nbpix field.
        indexrate = indexrate / lo_EBSD.nbpix * 100
        '-------------------------------------------------------------------
        If BCMin >= BCMax Then BCMin = 0
        If BSMin >= BSMax Then BSMin = 0
        If MADMin >= MADMax Then MADMin = 0


    End Sub

End Class
