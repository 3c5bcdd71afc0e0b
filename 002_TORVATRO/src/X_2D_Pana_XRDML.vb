' Reads an XRDML measurement file into nested structures that describe the sample, the incident
' and diffracted beam optics, the X-ray tube and each scan. It then turns that data into the
' program's other formats: a one-dimensional PROF profile, a TIFF detector image with its X_2D
' frame record, or a Pole_Figure grid. Read_XRDML must run first, because every conversion reads
' only the private fields it fills and none of them opens the file again. Scan 0 supplies most
' header values, such as author, time stamp, goniometer positions and counting time, while the
' per-scan intensity arrays supply the data rows. Rejected input is reported through dialogs and a
' Boolean flag, or through a Nothing result.
Imports TORVATRO.CONSTANTES
Imports Accord.Math
Imports System

Imports System.Xml
Imports System.Xml.Serialization

''' <summary>
''' Holds one parsed file. The private fields below are filled by Read_XRDML and are the only source
''' for the Convert_ and Save_ methods. Reading a second file into the same instance replaces
''' Comment and the scan array. Other fields are overwritten only when their element appears again,
''' so values from an earlier file can remain.
''' </summary>
Public Class X_2D_Pana_XRDML
    ''' <summary>
    ''' Per-scan header text. applicationSoftware and instrumentControlSoftware hold a composed
    ''' label with the version attribute appended, not the raw element text. author holds only the
    ''' name child of the author element.
    ''' </summary>
    Public Structure scanHeaderType
        Dim startTimeStamp As String
        Dim endTimeStamp As String
        Dim author As String
        Dim applicationSoftware As String
        Dim instrumentControlSoftware As String
        Dim instrumentID As String

    End Structure

    ''' <summary>
    ''' name comes from the crystal element's text, and type and shape come from its attributes.
    ''' Read_XRDML fills type and shape only for the incident-path mirror. Monochromators receive
    ''' only the name.
    ''' </summary>
    Public Structure CrystalType
        Dim name As String
        Dim type As String
        Dim shape As String
    End Structure


    ''' <summary>
    ''' After Read_XRDML, Nb_Scans equals the number of scan elements and les_scans has exactly that
    ''' many slots. status is stored only when it reads Completed, because any other value stops the
    ''' read before this field is set.
    ''' </summary>
    Public Structure xrdMeasurementType
        Dim measurementType As String
        Dim measurementStepAxis As String
        Dim status As String
        Dim sampleMode As String
        Dim comment As String
        Dim Nb_Scans As Integer
        Dim les_scans As scan_xrdml()
    End Structure

    ''' <summary>
    ''' Xray_GV receives the tension element and Xray_GC the current element, both as integers. The
    ''' four line wavelengths and the ratio come from usedWavelength. Long_Onde_Moy is derived from
    ''' them according to used_Wavelength, the intended attribute.
    ''' </summary>
    Public Structure Xray_Tube
        Dim id As String
        Dim name As String
        Dim type As String
        Dim Xray_GC As Integer
        Dim Xray_GV As Integer
        ''' <summary>
        ''' Filled as exactly four characters taken from the start of the anode material text. Slots
        ''' beyond the text stay at Chr(0), and the array stays Nothing when the file has no
        ''' anodeMaterial element.
        ''' </summary>
        Dim Anode() As Char
        Dim Focus_Name As String
        Dim Focus_Largeur As Single
        Dim Focus_Hauteur As Single
        Dim Focus_Angle As Single

        ''' <summary>
        ''' Mean wavelength that every export uses. It is computed once per usedWavelength element,
        ''' after all its children are read, so the order of the children does not matter.
        ''' </summary>
        Dim Long_Onde_Moy As Double
        Dim Long_Onde_Ka1 As Double
        Dim Long_Onde_Ka2 As Double
        Dim Long_Onde_Kb As Double
        Dim Ratio_Long_Onde As Double
        Dim used_Wavelength As String
    End Structure

    ''' <summary>
    ''' One offset per goniometer axis. Each value is chosen by the axis attribute of a positions
    ''' element under sampleOffset, and Chi also receives values tagged Psi.
    ''' </summary>
    Public Structure sampleOffsetType
        Dim DTheta As Single
        Dim Omega As Single
        Dim Phi As Single
        Dim Chi As Single
        Dim X As Single
        Dim Y As Single
        Dim Z As Single
    End Structure
    Public Structure xRayMirrorType
        Dim id As String
        Dim name As String
        Dim distanceToSample As Single
        Dim crystal As CrystalType
        Dim acceptanceAngle As Single
        Dim length As Single
        Dim hybrid As Boolean
    End Structure
    ''' <summary>
    ''' hkl is allocated with three entries (h, k, l) only when an hkl child is present; otherwise
    ''' it stays Nothing. hybrid is read from a child element here, whereas the mirror reads it from
    ''' an attribute.
    ''' </summary>
    Public Structure monochromatorType
        Dim id As String
        Dim name As String
        Dim type As String
        Dim distanceToSample As Single
        Dim crystal As CrystalType
        Dim numberOfReflections As Integer
        Dim hkl As Integer()
        Dim hybrid As Boolean
    End Structure

    Public Structure sollerSlitType
        Dim id As String
        Dim name As String
        Dim distanceToSample As Single
        Dim type As String
        Dim opening As Single
    End Structure


    Public Structure receivingSlitType
        Dim id As String
        Dim name As String
        Dim distanceToSample As Single
        Dim type As String
        Dim height As Single
    End Structure


    Public Structure SampleType
        Dim type As String
        Dim id As String
        Dim name As String
        Dim preparedBy As String
        Dim SampleOffset As sampleOffsetType
    End Structure
    Public Structure beamAttenuatorType
        Dim id As String
        Dim name As String
        Dim distanceToSample As Single
        Dim type As String
    End Structure
    Public Structure beamKnifeType
        Dim id As String
        Dim name As String
        Dim distanceToSample As Single
        Dim type As String
    End Structure
    ''' <summary>
    ''' Area detector geometry. The Equatorial pair gives image width in pixels and the pixel pitch,
    ''' and the Axial pair gives height. A distanceToSample below 0.001 makes the exports fall back
    ''' to the diffracted-path radius.
    ''' </summary>
    Public Structure DetectorType
        Dim id As String
        Dim name As String
        Dim distanceToSample As Single
        Dim lowerLevel As Single
        Dim upperLevel As Single
        Dim pulseShiftCorrection As Boolean
        Dim type As String
        Dim mode As String
        Dim activeChannels As Integer
        Dim pitchEquatorial As Single
        Dim activeLength As Single
        Dim activeChannelsEquatorial As Integer
        Dim activeChannelsAxial As Integer
        Dim pitchAxial As Single
        Dim readOutPeriod As Single
    End Structure

    Public Structure positionType
        Dim id As String
        Dim name As String
        Dim distanceToSample As Single
    End Structure
    Public Structure filterType
        Dim id As String
        Dim name As String
        Dim distanceToSample As Single
        Dim type As String
        Dim material As String
        Dim thickness As Single
    End Structure
    ''' <summary>
    ''' Each optic is stored once. When the file repeats an element, later values overwrite earlier
    ''' ones field by field, so the result mixes both when their fields differ.
    ''' </summary>
    Public Structure incidentBeamPathType
        Dim radius As Single
        Dim xRayTube As Xray_Tube
        Dim xRayMirror As xRayMirrorType
        Dim monochromator As monochromatorType
        Dim capillaryOptics As capillaryOpticsType
        Dim filter As filterType
        Dim sollerSlit As sollerSlitType
        Dim mask As maskType
        Dim antiScatterSlit As antiScatterSlitType
        Dim divergenceSlit As divergenceSlitType
        Dim beamAttenuator As beamAttenuatorType
    End Structure

    Public Structure capillaryOpticsType
        Dim id As String
        Dim name As String
        Dim distanceToSample As Single
        Dim type As String
        Dim length As Single
        Dim diameter As Single
    End Structure

    Public Structure maskType
        Dim id As String
        Dim name As String
        Dim distanceToSample As Single
        Dim type As String
        Dim width As Single
    End Structure
    Public Structure antiScatterSlitType
        Dim id As String
        Dim name As String
        Dim distanceToSample As Single
        Dim type As String
        Dim height As Single
    End Structure
    Public Structure divergenceSlitType
        Dim id As String
        Dim name As String
        Dim distanceToSample As Single
        Dim type As String
        Dim angle As Single
    End Structure
    Public Structure parallelPlateCollimatorType
        Dim id As String
        Dim name As String
        Dim distanceToSample As Single
        Dim type As String
        Dim opening As Single
    End Structure
    ''' <summary>
    ''' radius serves later as the goniometer radius of a profile. It is also the detector distance
    ''' fallback for the TIFF and X_2D exports.
    ''' </summary>
    Public Structure diffractedBeamPathType
        Dim radius As Single
        Dim mask As maskType
        Dim antiScatterSlit As antiScatterSlitType
        Dim sollerSlit As sollerSlitType
        Dim parallelPlateCollimator As parallelPlateCollimatorType
        Dim xRayMirror As xRayMirrorType
        Dim monochromator As monochromatorType
        Dim filter As filterType
        Dim beamAttenuator As beamAttenuatorType
        Dim receivingSlit As receivingSlitType
        Dim Detector As DetectorType
    End Structure

    ''' <summary>
    ''' For an axis that stays fixed, Position holds commonPosition. StartPosition, EndPosition and
    ''' Pas describe a moving axis, and Liste holds the explicit per-point positions when the file
    ''' lists them. Pas is (End - Start)/(count - 1); for example, 10 to 11 over 3 points gives 0.5.
    ''' </summary>
    Public Structure Gonio_position
        Dim Position As Single
        Dim StartPosition As Single
        Dim EndPosition As Single
        Dim Liste() As Single
        Dim Pas As Single
    End Structure


    Public Structure unitCellType
        Dim alpha As Single
        Dim beta As Single
        Dim gamma As Single
        Dim a As Single
        Dim b As Single
        Dim c As Single
    End Structure
    ''' <summary>
    ''' One scan. Each goniometer axis is kept in its own Gonio_position. val_X is a copy of the
    ''' axis that matches scanAxis and serves as the x axis of intens. After reading, Nb_data is the
    ''' number of intensity values.
    ''' </summary>
    Public Structure scan_xrdml
        Dim appendNumber As Integer
        Dim mode As String
        Dim scanAxis As String
        Dim status As String
        Dim header As scanHeaderType
        Dim material As String
        Dim hkl() As Integer
        Dim unitCell As unitCellType
        Dim DTheta As Gonio_position
        Dim Omega As Gonio_position
        Dim Phi As Gonio_position
        Dim Chi As Gonio_position
        Dim X As Gonio_position
        Dim Y As Gonio_position
        Dim Z As Gonio_position
        Dim Gamma As Gonio_position
        'Scan AxisS
        Dim DTheta_Omega As Gonio_position
        Dim Omega_DTheta As Gonio_position
        Dim Reciprocal_Space As Gonio_position 'Suspect  semble de la doc exemple
        Dim DTheta_Phi As Gonio_position
        Dim Phi_DTheta As Gonio_position
        Dim Gonio As Gonio_position 'Suspect  semble de la doc exemple

        Dim Nb_data As Integer
        Dim Pas_X As Single
        ''' <summary>
        ''' True when the x axis is evenly spaced. It is set either by a start/end pair on 2Theta or
        ''' by rebuilding val_X from start and end; reading an explicit list clears it.
        ''' </summary>
        Dim Pas_regulier As Boolean
        Dim commonCountingTime As Single
        Dim countingTimes() As Single
        Dim intens() As Single
        Dim val_X As Gonio_position
    End Structure


    ''' <summary>
    ''' Concatenation of the comment entry lines, each trimmed and ending with a newline.
    ''' </summary>
    Private Comment As String
    Private incidentBeamPath As incidentBeamPathType
    Private BeamKnife As beamKnifeType 'Suspect 
    Private SampleMovement As String 'Suspect Suspect Je pense qu'il manque un champs genre "thin film"
    Private diffractedBeamPath As diffractedBeamPathType
    Private measurementStepAxisCenter As positionType 'Suspect  semble un rajout de la doc exemple
    Private Sample As SampleType
    Private xrdMeasurement As xrdMeasurementType
    ''' <summary>
    ''' Scan axis of the first scan only. Convert_to_X2D chooses its type_scan from this value
    ''' instead of looking at each scan.
    ''' </summary>
    Private ScanAxis As String


    Sub New()
    End Sub


    ''' <summary>
    ''' Loads the whole file into an XmlDocument, then walks it section by section with
    ''' GetElementsByTagName, so tag names matter rather than where an element sits in the tree.
    ''' Retour is True only when the end is reached. An incomplete measurement or scan, or a refused
    ''' non-area-detector warning, sets Retour False and leaves the instance partly filled. Values
    ''' are converted from element text by implicit VB conversion, which follows the current
    ''' culture's number format.
    ''' </summary>
    Sub Read_XRDML(Nom_Fichier As String, Nom_Sans_Ext As String, ByRef Retour As Boolean)
        Dim i As Integer
        Dim doc As New XmlDocument
        Dim e As XmlNodeList
        Dim N, Nchild, Natt, ee As XmlNode
        Dim result As String
        Dim att As XmlAttribute
        Dim attributes As Xml.XmlAttributeCollection

        Dim Next_One, ok_position As Boolean
        Dim liste_str() As String
        Dim text As XmlNode

        ' The file is opened read-only and closed in Finally right after Load, so it is released
        ' even when the XML fails to parse. Everything after this works on the in-memory document.
        Dim reader As New IO.FileStream(Nom_Fichier, IO.FileMode.Open, IO.FileAccess.Read)

        Try
            doc.Load(reader)
        Finally
            reader.Close()
        End Try
        'Read the header
        '__________

        e = doc.GetElementsByTagName("comment")
        ' Comment is reset before appending so that a second read does not add to the previous
        ' text. i is still zero here, so only the first comment element is read, and each entry
        ' child adds one trimmed line; two entries a and b give "a", newline, "b", newline.
        Me.Comment = ""
        For Each Natt In e.Item(i).ChildNodes
            Select Case Natt.Name
                Case "entry"
                    Dim text_comment As String = Natt.InnerText.Trim
                    Me.Comment = Comment & text_comment & vbNewLine
            End Select
        Next
        e = doc.GetElementsByTagName("sample")
        ' More than one sample only triggers a warning. The loop below still visits every sample
        ' element, so for each field the last sample that sets it wins.
        If e.Count > 1 Then
            MsgBox("This version is limited to one 'sample' tag", vbOKOnly)
        End If
        For i = 0 To e.Count - 1
            attributes = e.Item(i).Attributes
            For Each att In attributes
                '_____________
                Select Case att.Name
                    Case "type"
                        Me.Sample.type = att.Value
                End Select
            Next att
            For Each N In e.Item(i).ChildNodes

                Select Case N.Name
                    Case "id"
                        ' The empty check runs on the raw text before trimming. Whitespace-only
                        ' text therefore becomes an empty string instead of the default "1111".
                        ' The name and preparedBy cases follow the same rule.
                        If N.InnerText = "" Then
                            Me.Sample.id = "1111"

                        Else
                            Me.Sample.id = N.InnerText.Trim
                        End If
                    Case "name"
                        If N.InnerText = "" Then
                            Me.Sample.name = "Sample"
                        Else
                            Me.Sample.name = N.InnerText.Trim
                        End If
                    Case "preparedBy"
                        If N.InnerText = "" Then
                            Me.Sample.preparedBy = "User: Nobody"
                        Else
                            Me.Sample.preparedBy = N.InnerText.Trim
                        End If
                End Select
            Next N

        Next

        'MEsurements
        e = doc.GetElementsByTagName("xrdMeasurement")
        If e.Count > 1 Then
            MsgBox("This version is limited to one 'xrdMeasurement' tag", vbOKOnly)
        End If
        ' Only the first xrdMeasurement element is read, whatever the count, so its status is the
        ' one that decides whether reading goes on.
        attributes = e.Item(0).Attributes
        For Each att In attributes
            Select Case att.Name
                Case "status"
                    ' Any status other than Completed ends the read. The dialog's answer is
                    ' ignored, Retour becomes False, and every later section, including all scans,
                    ' stays unread.
                    If Not (att.Value = "Completed") Then
                        Dim fenetre As New MessageBox("Incomplete measurement, the file could not be read to the end.", False, False, "echec")
                        Dim resdiag As DialogResult = fenetre.ShowDialog()

                        If resdiag = DialogResult.Yes Then

                        ElseIf resdiag = DialogResult.No Then

                        End If
                        Retour = False
                        Exit Sub
                    Else
                        Me.xrdMeasurement.status = att.Value

                    End If
                Case "measurementType"
                    Me.xrdMeasurement.measurementType = att.Value

                Case "sampleMode"
                    Me.xrdMeasurement.sampleMode = att.Value

                Case "measurementStepAxis"
                    Me.xrdMeasurement.measurementStepAxis = att.Value
            End Select
        Next
        'Used Wavelength
        e = doc.GetElementsByTagName("usedWavelength")
        If e.Count > 1 Then
            MsgBox("This version is limited to one 'usedWavelength' tag", vbOKOnly)
        End If
        For i = 0 To e.Count - 1
            attributes = e.Item(i).Attributes
            For Each att In attributes
                '_____________
                Select Case att.Name
                    Case "intended"
                        ' The label stored here drives the Select below, which runs after the
                        ' children are read.
                        incidentBeamPath.xRayTube.used_Wavelength = att.Value
                End Select
            Next att

            For Each N In e.Item(i).ChildNodes

                Select Case N.Name
                    Case "kAlpha1"

                        ' The wavelength text goes through VB's implicit string-to-Double
                        ' conversion. A decimal separator that does not match the current culture
                        ' either fails or gives a different value.
                        incidentBeamPath.xRayTube.Long_Onde_Ka1 = N.InnerText
                    Case "kAlpha2"

                        incidentBeamPath.xRayTube.Long_Onde_Ka2 = N.InnerText
                    Case "kBeta"

                        incidentBeamPath.xRayTube.Long_Onde_Kb = N.InnerText
                    Case "ratioKAlpha2KAlpha1"

                        incidentBeamPath.xRayTube.Ratio_Long_Onde = N.InnerText

                End Select
            Next N
            ' K-Alpha, and any label not listed, uses the intensity-weighted mean (Ka1 +
            ' Ka2*ratio)/(1 + ratio). For example, Ka1 1.54, Ka2 1.55 and ratio 0.5 give (1.54 +
            ' 0.775)/1.5 = 1.5433. A single-line label copies that line's wavelength unchanged.
            Select Case incidentBeamPath.xRayTube.used_Wavelength
                Case "K-Alpha"
                    incidentBeamPath.xRayTube.Long_Onde_Moy = (incidentBeamPath.xRayTube.Long_Onde_Ka1 + incidentBeamPath.xRayTube.Long_Onde_Ka2 * incidentBeamPath.xRayTube.Ratio_Long_Onde) / (1 + incidentBeamPath.xRayTube.Ratio_Long_Onde)
                Case "K-Alpha 1"
                    incidentBeamPath.xRayTube.Long_Onde_Moy = incidentBeamPath.xRayTube.Long_Onde_Ka1
                Case "K-Alpha 2"
                    incidentBeamPath.xRayTube.Long_Onde_Moy = incidentBeamPath.xRayTube.Long_Onde_Ka2
                Case "K-Beta"
                    incidentBeamPath.xRayTube.Long_Onde_Moy = incidentBeamPath.xRayTube.Long_Onde_Kb
                Case Else
                    incidentBeamPath.xRayTube.Long_Onde_Moy = (incidentBeamPath.xRayTube.Long_Onde_Ka1 + incidentBeamPath.xRayTube.Long_Onde_Ka2 * incidentBeamPath.xRayTube.Ratio_Long_Onde) / (1 + incidentBeamPath.xRayTube.Ratio_Long_Onde)

            End Select
        Next


        'Incident  Beam Path
        e = doc.GetElementsByTagName("incidentBeamPath")
        If e.Count > 1 Then
            MsgBox("This version is limited to one 'incidentBeamPath' tag", vbOKOnly)
        End If
        ' Every incidentBeamPath element is visited even after the warning, so a later element
        ' overwrites the fields it shares with an earlier one.
        For i = 0 To e.Count - 1
            For Each N In e.Item(i).ChildNodes

                Select Case N.Name
                    Case "radius"
                        incidentBeamPath.radius = N.InnerText
                    Case "xRayTube"
                        ' Identifying attributes of the tube are kept as text. Its children then
                        ' give power, anode and focus.
                        For Each att In N.Attributes
                            Select Case att.Name
                                Case "type"
                                    incidentBeamPath.xRayTube.type = att.Value
                                Case "id"
                                    incidentBeamPath.xRayTube.id = att.Value
                                Case "name"
                                    incidentBeamPath.xRayTube.name = att.Value
                            End Select
                        Next
                        For Each Nchild In N
                            Select Case Nchild.Name
                                Case "tension"
                                    ' tension goes to Xray_GV and current to Xray_GC, both
                                    ' converted to Integer. A fractional text value is rounded by
                                    ' the conversion.
                                    incidentBeamPath.xRayTube.Xray_GV = Nchild.InnerText
                                Case "current"
                                    incidentBeamPath.xRayTube.Xray_GC = Nchild.InnerText
                                Case "anodeMaterial"
                                    ' Anode always gets four slots. Up to four leading characters
                                    ' are copied, so "Cu" fills two slots and leaves two at
                                    ' Chr(0), longer text is cut to four, and empty text copies
                                    ' nothing because Min gives -1.
                                    ReDim incidentBeamPath.xRayTube.Anode(3)

                                    result = Nchild.InnerText
                                    For k = 0 To Math.Min(Len(result) - 1, 3)
                                        '"Atomic Number"
                                        incidentBeamPath.xRayTube.Anode(k) = Mid(result, k + 1, 1)
                                    Next
                                Case "focus"
                                    attributes = Nchild.Attributes
                                    ' The focus name is taken from the first attribute by
                                    ' position, not by name, so the focus element must carry at
                                    ' least one attribute.
                                    incidentBeamPath.xRayTube.Focus_Name = attributes(0).Value

                                    For Each ee In Nchild
                                        Select Case ee.Name
                                            Case "length"
                                                ' length is stored as the focus height and width as
                                                ' the focus width. takeOffAngle gives Focus_Angle.
                                                incidentBeamPath.xRayTube.Focus_Hauteur = ee.InnerText
                                            Case "width"
                                                incidentBeamPath.xRayTube.Focus_Largeur = ee.InnerText
                                            Case "takeOffAngle"
                                                incidentBeamPath.xRayTube.Focus_Angle = ee.InnerText

                                        End Select
                                    Next


                            End Select
                        Next
                    Case "xRayMirror"
                        For Each att In N.Attributes
                            Select Case att.Name
                                Case "hybrid"

                                    ' The hybrid attribute text is converted to Boolean by VB
                                    ' rules: True and False, in any case, or numeric text are
                                    ' accepted.
                                    incidentBeamPath.xRayMirror.hybrid = att.Value
                                Case "id"
                                    incidentBeamPath.xRayMirror.id = att.Value
                                Case "name"
                                    incidentBeamPath.xRayMirror.name = att.Value
                            End Select
                        Next

                        For Each Nchild In N
                            Select Case Nchild.Name
                                Case "crystal"
                                    For Each att In Nchild.Attributes
                                        Select Case att.Name
                                            Case "type"
                                                incidentBeamPath.xRayMirror.crystal.type = att.Value
                                            Case "shape"
                                                incidentBeamPath.xRayMirror.crystal.shape = att.Value
                                        End Select
                                    Next

                                    ' The crystal name is the element's inner text, read after its
                                    ' type and shape attributes.
                                    incidentBeamPath.xRayMirror.crystal.name = Nchild.InnerText
                                Case "acceptanceAngle"
                                    incidentBeamPath.xRayMirror.acceptanceAngle = Nchild.InnerText
                                Case "length"
                                    incidentBeamPath.xRayMirror.length = Nchild.InnerText
                            End Select
                        Next


                    Case "monochromator"
                        For Each att In N.Attributes

                            Select Case att.Name
                                Case "type"
                                    incidentBeamPath.monochromator.type = att.Value
                                Case "id"
                                    incidentBeamPath.monochromator.id = att.Value
                                Case "name"
                                    incidentBeamPath.monochromator.name = att.Value
                            End Select
                        Next
                        For Each Nchild In N
                            Select Case Nchild.Name
                                Case "crystal"

                                    incidentBeamPath.monochromator.crystal.name = Nchild.InnerText

                                Case "numberOfReflections"
                                    incidentBeamPath.monochromator.numberOfReflections = Nchild.InnerText
                                Case "hkl"
                                    ' hkl is reallocated to three entries each time the element
                                    ' appears. A missing h, k or l child leaves that entry at 0.
                                    ReDim incidentBeamPath.monochromator.hkl(2)
                                    For Each ee In Nchild
                                        Select Case ee.Name
                                            Case "h"
                                                incidentBeamPath.monochromator.hkl(0) = ee.InnerText
                                            Case "k"
                                                incidentBeamPath.monochromator.hkl(1) = ee.InnerText
                                            Case "l"
                                                incidentBeamPath.monochromator.hkl(2) = ee.InnerText
                                        End Select
                                    Next


                                Case "hybrid"
                                    incidentBeamPath.monochromator.hybrid = Nchild.InnerText
                            End Select
                        Next
                    Case "capillaryOptics"

                        For Each att In N.Attributes

                            Select Case att.Name
                                Case "type"
                                    incidentBeamPath.capillaryOptics.type = att.Value
                                Case "id"
                                    incidentBeamPath.capillaryOptics.id = att.Value
                                Case "name"
                                    incidentBeamPath.capillaryOptics.name = att.Value
                            End Select
                        Next
                        For Each Nchild In N

                            Select Case Nchild.Name
                                Case "length"

                                    incidentBeamPath.capillaryOptics.length = Nchild.InnerText

                                Case "diameter"

                                    incidentBeamPath.capillaryOptics.diameter = Nchild.InnerText

                            End Select
                        Next

                    Case "filter"

                        For Each att In N.Attributes
                            Select Case att.Name
                                Case "type"
                                    incidentBeamPath.filter.type = att.Value
                                Case "id"
                                    incidentBeamPath.filter.id = att.Value
                                Case "name"
                                    incidentBeamPath.filter.name = att.Value
                            End Select
                        Next
                        For Each Nchild In N
                            Select Case Nchild.Name
                                Case "material"

                                    incidentBeamPath.filter.material = Nchild.InnerText

                                Case "thickness"

                                    incidentBeamPath.filter.thickness = Nchild.InnerText
                            End Select

                        Next

                    Case "sollerSlit"
                        For Each att In N.Attributes

                            Select Case att.Name
                                Case "type"
                                    incidentBeamPath.sollerSlit.type = att.Value
                                Case "id"
                                    incidentBeamPath.sollerSlit.id = att.Value
                                Case "name"
                                    incidentBeamPath.sollerSlit.name = att.Value
                            End Select
                        Next
                        For Each Nchild In N
                            Select Case Nchild.Name
                                Case "opening"

                                    incidentBeamPath.sollerSlit.opening = Nchild.InnerText
                            End Select
                        Next


                    Case "mask"
                        For Each att In N.Attributes

                            Select Case att.Name
                                Case "type"
                                    incidentBeamPath.mask.type = att.Value
                                Case "id"
                                    incidentBeamPath.mask.id = att.Value
                                Case "name"
                                    incidentBeamPath.mask.name = att.Value
                            End Select
                        Next
                        For Each Nchild In N
                            Select Case Nchild.Name
                                ' Among the incident elements, only mask and divergenceSlit read
                                ' distanceToSample; the other optics keep 0.
                                Case "distanceToSample"

                                    incidentBeamPath.mask.distanceToSample = Nchild.InnerText

                                Case "width"

                                    incidentBeamPath.mask.width = Nchild.InnerText
                            End Select

                        Next
                    Case "antiScatterSlit"
                        For Each att In N.Attributes
                            Select Case att.Name
                                Case "type"
                                    incidentBeamPath.antiScatterSlit.type = att.Value
                                Case "id"
                                    incidentBeamPath.antiScatterSlit.id = att.Value
                                Case "name"
                                    incidentBeamPath.antiScatterSlit.name = att.Value
                            End Select
                        Next

                    Case "divergenceSlit"
                        For Each att In N.Attributes

                            Select Case att.Name
                                Case "type"
                                    incidentBeamPath.divergenceSlit.type = att.Value
                                Case "id"
                                    incidentBeamPath.divergenceSlit.id = att.Value
                                Case "name"
                                    incidentBeamPath.divergenceSlit.name = att.Value
                            End Select
                        Next
                        For Each Nchild In N

                            Select Case Nchild.Name
                                Case "distanceToSample"

                                    incidentBeamPath.divergenceSlit.distanceToSample = Nchild.InnerText

                                Case "angle"

                                    incidentBeamPath.divergenceSlit.angle = Nchild.InnerText
                            End Select

                        Next

                    Case "beamAttenuator"

                End Select
            Next

        Next


        ' The diffracted path supplies the radius and the detector geometry that the TIFF and X_2D
        ' exports depend on.
        e = doc.GetElementsByTagName("diffractedBeamPath")
        If e.Count > 1 Then
            MsgBox("This version is limited to one 'diffractedBeamPath' tag", vbOKOnly)
        End If
        For i = 0 To e.Count - 1

            For Each N In e.Item(i).ChildNodes

                Select Case N.Name
                    ' This radius is the profile's goniometer radius. It is also the distance used
                    ' when the detector gives none below.
                    Case "radius"
                        diffractedBeamPath.radius = N.InnerText
                    Case "antiScatterSlit"
                        For Each att In N.Attributes
                            Select Case att.Name
                                Case "type"
                                    diffractedBeamPath.antiScatterSlit.type = att.Value
                                Case "id"
                                    diffractedBeamPath.antiScatterSlit.id = att.Value
                                Case "name"
                                    diffractedBeamPath.antiScatterSlit.name = att.Value
                            End Select
                        Next
                        For Each Nchild In N

                            Select Case Nchild.Name
                                Case "height"

                                    diffractedBeamPath.antiScatterSlit.height = Nchild.InnerText

                            End Select

                        Next
                    Case "parallelPlateCollimator"
                        For Each att In N.Attributes

                            Select Case att.Name
                                Case "id"
                                    diffractedBeamPath.parallelPlateCollimator.id = att.Value
                                Case "name"
                                    diffractedBeamPath.parallelPlateCollimator.name = att.Value
                            End Select
                        Next
                        For Each Nchild In N
                            Select Case Nchild.Name
                                Case "opening"

                                    diffractedBeamPath.parallelPlateCollimator.opening = Nchild.InnerText
                            End Select

                        Next

                    ' Same parsing as the incident monochromator, stored separately in
                    ' diffractedBeamPath.
                    Case "monochromator"
                        For Each att In N.Attributes

                            Select Case att.Name
                                Case "type"
                                    diffractedBeamPath.monochromator.type = att.Value
                                Case "id"
                                    diffractedBeamPath.monochromator.id = att.Value
                                Case "name"
                                    diffractedBeamPath.monochromator.name = att.Value
                            End Select
                        Next
                        For Each Nchild In N
                            Select Case Nchild.Name
                                Case "crystal"

                                    diffractedBeamPath.monochromator.crystal.name = Nchild.InnerText

                                Case "numberOfReflections"
                                    diffractedBeamPath.monochromator.numberOfReflections = Nchild.InnerText
                                Case "hkl"
                                    ReDim diffractedBeamPath.monochromator.hkl(2)
                                    For Each ee In Nchild
                                        Select Case ee.Name
                                            Case "h"
                                                diffractedBeamPath.monochromator.hkl(0) = ee.InnerText
                                            Case "k"
                                                diffractedBeamPath.monochromator.hkl(1) = ee.InnerText
                                            Case "l"
                                                diffractedBeamPath.monochromator.hkl(2) = ee.InnerText
                                        End Select
                                    Next


                                Case "hybrid"
                                    diffractedBeamPath.monochromator.hybrid = Nchild.InnerText
                            End Select
                        Next
                    Case "receivingSlit"
                        attributes = N.Attributes
                        For Each att In attributes

                            Select Case att.Name
                                Case "type"
                                    diffractedBeamPath.receivingSlit.type = att.Value
                                Case "id"
                                    diffractedBeamPath.receivingSlit.id = att.Value
                                Case "name"
                                    diffractedBeamPath.receivingSlit.name = att.Value
                            End Select
                        Next
                        For Each Nchild In N
                            Select Case Nchild.Name
                                Case "height"
                                    diffractedBeamPath.receivingSlit.height = Nchild.InnerText
                            End Select

                        Next
                    ' Detector attributes identify it. Its children give pulse height levels,
                    ' mode, channel counts, pitches and read-out period.
                    Case "detector"
                        attributes = N.Attributes
                        For Each att In attributes

                            Select Case att.Name
                                Case "type"
                                    diffractedBeamPath.Detector.type = att.Value
                                Case "id"
                                    diffractedBeamPath.Detector.id = att.Value
                                Case "name"
                                    diffractedBeamPath.Detector.name = att.Value
                            End Select
                        Next
                        For Each Nchild In N
                            Select Case Nchild.Name
                                ' The phd child holds the lower and upper discriminator levels as
                                ' nested elements.
                                Case "phd"
                                    For Each ee In Nchild
                                        Select Case ee.Name
                                            Case "lowerLevel"
                                                diffractedBeamPath.Detector.lowerLevel = ee.InnerText
                                            Case "upperLevel"
                                                diffractedBeamPath.Detector.upperLevel = ee.InnerText
                                        End Select
                                    Next


                                ' A mode without the substring "area" means the file holds
                                ' one-dimensional scans. A Yes answer continues the 2D read, No or
                                ' Cancel stop with Retour False, and any other result also
                                ' continues.
                                Case "mode"
                                    diffractedBeamPath.Detector.mode = Nchild.InnerText
                                    'Doit lire un fichier 2theta
                                    If InStr(diffractedBeamPath.Detector.mode, "area") = 0 Then
                                        Dim fenetre As New MessageBox("This file does not contain 2D Xray diffraction data. If you wish to opening the file as a set of 2Theta scans, import it via Profile", True, True, "info")

                                        Dim resdiag As DialogResult = fenetre.ShowDialog()

                                        If resdiag = DialogResult.Yes Then

                                        ElseIf resdiag = DialogResult.No Then

                                            Retour = False
                                            Exit Sub

                                        ElseIf resdiag = DialogResult.Cancel Then

                                            Retour = False
                                            Exit Sub

                                        End If
                                    End If
                                ' Channel counts become the image width and height in the TIFF and
                                ' X_2D exports. The pitches become the pixel sizes there.
                                Case "activeChannelsEquatorial"
                                    diffractedBeamPath.Detector.activeChannelsEquatorial = Nchild.InnerText
                                Case "activeChannelsAxial"
                                    diffractedBeamPath.Detector.activeChannelsAxial = Nchild.InnerText
                                Case "pitchEquatorial"
                                    diffractedBeamPath.Detector.pitchEquatorial = Nchild.InnerText
                                Case "pitchAxial"
                                    diffractedBeamPath.Detector.pitchAxial = Nchild.InnerText
                                Case "readOutPeriod"

                                    diffractedBeamPath.Detector.readOutPeriod = Nchild.InnerText
                                Case "activeChannels"

                                    diffractedBeamPath.Detector.activeChannels = Nchild.InnerText

                                Case "activeLength"

                                    diffractedBeamPath.Detector.activeLength = Nchild.InnerText
                            End Select

                        Next
                End Select
            Next
        Next

        ' Only the first sampleOffset element is read. Every attribute value of a positions child
        ' is tested, so the axis name picks the field and values such as a unit match no case.
        e = doc.GetElementsByTagName("sampleOffset")
        If e.Count > 1 Then
            MsgBox("This version is limited to one 'sampleOffset' tag", vbOKOnly)
        End If
        If e.Count > 0 Then
            For Each N In e.Item(0).ChildNodes
                Select Case N.Name
                    Case "positions"
                        attributes = N.Attributes
                        For Each att In attributes
                            Select Case att.Value
                                Case "2Theta"
                                    Me.Sample.SampleOffset.DTheta = N.InnerText
                                Case "Omega"
                                    Me.Sample.SampleOffset.Omega = N.InnerText
                                Case "Phi"
                                    Me.Sample.SampleOffset.Phi = N.InnerText
                                Case "Chi", "Psi"
                                    Me.Sample.SampleOffset.Chi = N.InnerText
                                Case "X"
                                    Me.Sample.SampleOffset.X = N.InnerText
                                Case "Y"
                                    Me.Sample.SampleOffset.Y = N.InnerText
                                Case "Z"
                                    Me.Sample.SampleOffset.Z = N.InnerText
                            End Select
                        Next

                End Select
            Next
        End If

        ' One scan_xrdml per scan element. With no scan elements, ReDim with -1 yields an empty
        ' array and Nb_Scans is 0.
        e = doc.GetElementsByTagName("scan")

        Me.xrdMeasurement.Nb_Scans = e.Count
        ReDim Me.xrdMeasurement.les_scans(Me.xrdMeasurement.Nb_Scans - 1)
        For i = 0 To e.Count - 1
            ' The scan is built in a local structure and copied into les_scans(i) only after all
            ' its children are read. An early exit leaves this slot and all later ones at their
            ' defaults.
            Dim Un_Scan As New scan_xrdml
            attributes = e.Item(i).Attributes
            For Each att In attributes
                Select Case att.Name
                    Case "status"
                        ' The same completeness rule as the measurement status applies to each
                        ' scan. Scans already stored before a failing one remain in les_scans.
                        If Not (att.Value = "Completed") Then
                            Dim fenetre As New MessageBox("Incomplete measurement, the file could not be read to the end.", False, False, "echec")
                            Dim resdiag As DialogResult = fenetre.ShowDialog()

                            If resdiag = DialogResult.Yes Then

                            ElseIf resdiag = DialogResult.No Then

                            End If
                            Retour = False
                            Exit Sub
                        End If

                    Case "scanAxis"
                        Un_Scan.scanAxis = att.Value
                        ' Only the first scan sets the class-wide ScanAxis, so later scans with a
                        ' different axis do not change it.
                        If i = 0 Then Me.ScanAxis = att.Value
                    Case "mode"
                        Un_Scan.mode = att.Value

                    Case "appendNumber"
                        ' appendNumber text is converted to Integer.
                        Un_Scan.appendNumber = att.Value
                End Select
            Next

            For Each N In e.Item(i).ChildNodes

                Select Case N.Name
                    Case "header"

                        For Each text In N.ChildNodes

                            Select Case text.Name
                                Case "startTimeStamp"
                                    Un_Scan.header.startTimeStamp = text.InnerText
                                Case "endTimeStamp"
                                    Un_Scan.header.endTimeStamp = text.InnerText
                                Case "author"
                                    For Each ee In text.ChildNodes
                                        Select Case ee.Name
                                            Case "name"
                                                Un_Scan.header.author = ee.InnerText
                                        End Select
                                    Next

                                Case "source"
                                    For Each ee In text.ChildNodes
                                        Select Case ee.Name
                                            Case "applicationSoftware"
                                                attributes = ee.Attributes
                                                For Each att In attributes
                                                    Select Case att.Name
                                                        Case "version"
                                                            result = att.Value
                                                    End Select
                                                Next
                                                ' The label becomes "Application Software: <text>
                                                ' Version: <version>". result holds the version
                                                ' attribute just read from this element.
                                                Un_Scan.header.applicationSoftware = "Application Software: " & ee.InnerText & " " & "Version: " & result
                                            Case "instrumentControlSoftware"
                                                attributes = ee.Attributes
                                                For Each att In attributes
                                                    Select Case att.Name
                                                        Case "version"
                                                            result = att.Value
                                                    End Select
                                                Next
                                                Un_Scan.header.instrumentControlSoftware = "Instrument Control Software: " & ee.InnerText & " " & "Version: " & result
                                            Case "instrumentID"
                                                Un_Scan.header.instrumentID = ee.InnerText
                                        End Select
                                    Next
                            End Select

                        Next

                    Case "scanAxisCenter"

                    Case "reflection"

                        ' The reflection element gives the material text, the hkl triple and the
                        ' unit cell of the measured reflection.
                        For Each text In N.ChildNodes
                            Select Case text.Name
                                Case "material"
                                    Un_Scan.material = text.InnerText
                                Case "hkl"
                                    ' hkl is allocated as three entries only when present.
                                    ' Convert_to_PoleFig reads it for scan 0, so pole figure files
                                    ' need this element.
                                    ReDim Un_Scan.hkl(2)
                                    For Each ee In text.ChildNodes
                                        Select Case ee.Name
                                            Case "h"
                                                Un_Scan.hkl(0) = ee.InnerText
                                            Case "k"
                                                Un_Scan.hkl(1) = ee.InnerText
                                            Case "l"
                                                Un_Scan.hkl(2) = ee.InnerText
                                        End Select
                                    Next

                                Case "unitCell"

                                    For Each ee In text.ChildNodes
                                        Select Case ee.Name
                                            Case "alpha"
                                                Un_Scan.unitCell.alpha = ee.InnerText
                                            Case "beta"
                                                Un_Scan.unitCell.beta = ee.InnerText
                                            Case "gamma"
                                                Un_Scan.unitCell.gamma = ee.InnerText
                                            Case "a"
                                                Un_Scan.unitCell.a = ee.InnerText
                                            Case "b"
                                                Un_Scan.unitCell.b = ee.InnerText
                                            Case "c"
                                                Un_Scan.unitCell.c = ee.InnerText
                                        End Select
                                    Next

                            End Select
                        Next


                    ' positions children fill the per-axis Gonio_position and val_X. The intensity
                    ' element is aligned against val_X, so the positions elements must come before
                    ' intensities or counts in the file.
                    Case "dataPoints"
                        For Each text In N.ChildNodes
                            Select Case text.Name

                                Case "positions"
                                    attributes = text.Attributes
                                    ' The flags are reset for each positions element.
                                    ' startPosition sets Next_One and endPosition sets
                                    ' ok_position, so together they mark a start/end range rather
                                    ' than a list.
                                    ok_position = False
                                    Next_One = False
                                    For Each att In attributes
                                        ' The Select tests the attribute's value, so the axis
                                        ' attribute chooses the block and other attribute values
                                        ' fall through.
                                        Select Case att.Value
                                            Case "2Theta"
                                                For Each ee In text.ChildNodes
                                                    Select Case ee.Name
                                                        Case "commonPosition"
                                                            ' commonPosition marks an axis held fixed during the
                                                            ' scan. Exports read it as the goniometer angle for
                                                            ' that axis.
                                                            Un_Scan.DTheta.Position = ee.InnerText
                                                        Case "startPosition"
                                                            Un_Scan.DTheta.StartPosition = ee.InnerText
                                                            Next_One = True

                                                        Case "endPosition"
                                                            Un_Scan.DTheta.EndPosition = ee.InnerText
                                                            ok_position = True

                                                        Case "listPositions"
                                                            ' listPositions holds space-separated values, one
                                                            ' per point. Nb_data is set to their count,
                                                            ' Pas_regulier is cleared, Start and End come from
                                                            ' the first and last entries, and Pas from the mean
                                                            ' spacing. For example, "10 10.5 11" gives 3 points
                                                            ' and Pas (11-10)/2 = 0.5. Consecutive spaces would
                                                            ' yield empty entries that fail to convert.
                                                            Dim sText As String = ee.InnerText
                                                            liste_str = sText.Split(Chr(32))
                                                            Un_Scan.Nb_data = liste_str.Length

                                                            ReDim Un_Scan.DTheta.Liste(Un_Scan.Nb_data - 1)
                                                            Un_Scan.Pas_regulier = False
                                                            For j = 0 To Un_Scan.Nb_data - 1
                                                                Un_Scan.DTheta.Liste(j) = liste_str(j)
                                                            Next
                                                            Un_Scan.DTheta.StartPosition = Un_Scan.DTheta.Liste(0)
                                                            Un_Scan.DTheta.EndPosition = Un_Scan.DTheta.Liste(Un_Scan.Nb_data - 1)

                                                            Un_Scan.DTheta.Pas = (Un_Scan.DTheta.EndPosition - Un_Scan.DTheta.StartPosition) / (Un_Scan.Nb_data - 1)
                                                    End Select
                                                Next
                                                ' val_X copies the 2Theta range when the scan axis
                                                ' moves 2Theta. Clone keeps val_X.Liste separate
                                                ' from DTheta.Liste, so rebuilding val_X later
                                                ' leaves DTheta intact. For coupled axes both this
                                                ' block and the Omega block write val_X, so the
                                                ' positions element that comes last in the file
                                                ' decides it.
                                                If Un_Scan.scanAxis = "2Theta" Or Un_Scan.scanAxis = "Gonio" Or Un_Scan.scanAxis = "Reciprocal space" Or Un_Scan.scanAxis = "2Theta-Omega" Or Un_Scan.scanAxis = "Omega-2Theta" Or Un_Scan.scanAxis = "2Theta-Phi" Or Un_Scan.scanAxis = "Phi-2Theta" Then
                                                    Un_Scan.val_X.Pas = Un_Scan.DTheta.Pas
                                                    Un_Scan.val_X.StartPosition = Un_Scan.DTheta.StartPosition
                                                    Un_Scan.val_X.EndPosition = Un_Scan.DTheta.EndPosition
                                                    Un_Scan.val_X.Liste = If(Un_Scan.DTheta.Liste Is Nothing, New Single() {}, Un_Scan.DTheta.Liste.Clone)
                                                End If
                                                ' Only the 2Theta block turns the start/end flags
                                                ' into Pas_regulier. The same flags seen on other
                                                ' axes do not set it.
                                                If Next_One And ok_position Then Un_Scan.Pas_regulier = True

                                            ' Same parsing as for 2Theta. Omega feeds val_X for
                                            ' Omega, 2Theta-Omega, Omega-2Theta, Gonio and
                                            ' Reciprocal space scans.
                                            Case "Omega"
                                                For Each ee In text.ChildNodes
                                                    Select Case ee.Name
                                                        Case "commonPosition"
                                                            Un_Scan.Omega.Position = ee.InnerText
                                                        Case "startPosition"
                                                            Un_Scan.Omega.StartPosition = ee.InnerText
                                                            Next_One = True

                                                        Case "endPosition"
                                                            Un_Scan.Omega.EndPosition = ee.InnerText
                                                            ok_position = True

                                                        Case "listPositions"
                                                            Dim sText As String = ee.InnerText
                                                            liste_str = sText.Split(Chr(32))
                                                            Un_Scan.Nb_data = liste_str.Length
                                                            ReDim Un_Scan.Omega.Liste(Un_Scan.Nb_data - 1)
                                                            Un_Scan.Pas_regulier = False
                                                            For j = 0 To Un_Scan.Nb_data - 1
                                                                Un_Scan.Omega.Liste(j) = liste_str(j)
                                                            Next
                                                            Un_Scan.Omega.StartPosition = Un_Scan.Omega.Liste(0)
                                                            Un_Scan.Omega.EndPosition = Un_Scan.Omega.Liste(Un_Scan.Nb_data - 1)

                                                            Un_Scan.Omega.Pas = (Un_Scan.Omega.EndPosition - Un_Scan.Omega.StartPosition) / (Un_Scan.Nb_data - 1)
                                                    End Select
                                                Next
                                                If Un_Scan.scanAxis = "Omega" Or Un_Scan.scanAxis = "2Theta-Omega" Or Un_Scan.scanAxis = "Gonio" Or Un_Scan.scanAxis = "Omega-2Theta" Or Un_Scan.scanAxis = "Reciprocal space" Then
                                                    Un_Scan.val_X.Pas = Un_Scan.Omega.Pas
                                                    Un_Scan.val_X.StartPosition = Un_Scan.Omega.StartPosition
                                                    Un_Scan.val_X.EndPosition = Un_Scan.Omega.EndPosition
                                                    Un_Scan.val_X.Liste = If(Un_Scan.Omega.Liste Is Nothing, New Single() {}, Un_Scan.Omega.Liste.Clone)
                                                End If
                                            ' Phi positions. A Phi axis in a pole figure scan
                                            ' gives the step and start used to build the grid in
                                            ' Convert_to_PoleFig.
                                            Case "Phi"
                                                For Each ee In text.ChildNodes
                                                    Select Case ee.Name
                                                        Case "commonPosition"
                                                            Un_Scan.Phi.Position = ee.InnerText
                                                        Case "startPosition"
                                                            Un_Scan.Phi.StartPosition = ee.InnerText
                                                            Next_One = True

                                                        Case "endPosition"
                                                            Un_Scan.Phi.EndPosition = ee.InnerText
                                                            ok_position = True

                                                        Case "listPositions"
                                                            Dim sText As String = ee.InnerText
                                                            liste_str = sText.Split(Chr(32))
                                                            Un_Scan.Nb_data = liste_str.Length
                                                            ReDim Un_Scan.Phi.Liste(Un_Scan.Nb_data - 1)
                                                            Un_Scan.Pas_regulier = False
                                                            For j = 0 To Un_Scan.Nb_data - 1
                                                                Un_Scan.Phi.Liste(j) = liste_str(j)
                                                            Next
                                                            Un_Scan.Phi.StartPosition = Un_Scan.Phi.Liste(0)
                                                            Un_Scan.Phi.EndPosition = Un_Scan.Phi.Liste(Un_Scan.Nb_data - 1)
                                                            Un_Scan.Phi.Pas = (Un_Scan.Phi.EndPosition - Un_Scan.Phi.StartPosition) / (Un_Scan.Nb_data - 1)
                                                    End Select
                                                Next
                                                ' Phi becomes the x axis for Phi scans and for the
                                                ' coupled 2Theta-Phi and Phi-2Theta scans. It
                                                ' overrides a 2Theta copy made earlier in the same
                                                ' scan.
                                                If Un_Scan.scanAxis = "Phi" Or Un_Scan.scanAxis = "2Theta-Phi" Or Un_Scan.scanAxis = "Phi-2Theta" Then
                                                    Un_Scan.val_X.Pas = Un_Scan.Phi.Pas
                                                    Un_Scan.val_X.StartPosition = Un_Scan.Phi.StartPosition
                                                    Un_Scan.val_X.EndPosition = Un_Scan.Phi.EndPosition
                                                    Un_Scan.val_X.Liste = If(Un_Scan.Phi.Liste Is Nothing, New Single() {}, Un_Scan.Phi.Liste.Clone)
                                                End If
                                            ' Chi and Psi share one field. Only a scan axis named
                                            ' exactly Chi copies it into val_X.
                                            Case "Chi", "Psi"
                                                For Each ee In text.ChildNodes
                                                    Select Case ee.Name
                                                        Case "commonPosition"
                                                            Un_Scan.Chi.Position = ee.InnerText
                                                        Case "startPosition"
                                                            Un_Scan.Chi.StartPosition = ee.InnerText
                                                            Next_One = True

                                                        Case "endPosition"
                                                            Un_Scan.Chi.EndPosition = ee.InnerText
                                                            ok_position = True

                                                        Case "listPositions"
                                                            Dim sText As String = ee.InnerText
                                                            liste_str = sText.Split(Chr(32))
                                                            Un_Scan.Nb_data = liste_str.Length
                                                            ReDim Un_Scan.Chi.Liste(Un_Scan.Nb_data - 1)
                                                            Un_Scan.Pas_regulier = False
                                                            For j = 0 To Un_Scan.Nb_data - 1
                                                                Un_Scan.Chi.Liste(j) = liste_str(j)
                                                            Next
                                                            Un_Scan.Chi.StartPosition = Un_Scan.Chi.Liste(0)
                                                            Un_Scan.Chi.EndPosition = Un_Scan.Chi.Liste(Un_Scan.Nb_data - 1)

                                                            Un_Scan.Chi.Pas = (Un_Scan.Chi.EndPosition - Un_Scan.Chi.StartPosition) / (Un_Scan.Nb_data - 1)
                                                    End Select
                                                Next
                                                If Un_Scan.scanAxis = "Chi" Then
                                                    Un_Scan.val_X.Pas = Un_Scan.Chi.Pas
                                                    Un_Scan.val_X.StartPosition = Un_Scan.Chi.StartPosition
                                                    Un_Scan.val_X.EndPosition = Un_Scan.Chi.EndPosition
                                                    Un_Scan.val_X.Liste = If(Un_Scan.Chi.Liste Is Nothing, New Single() {}, Un_Scan.Chi.Liste.Clone)
                                                End If
                                            ' Gamma positions. val_X takes them only when scanAxis
                                            ' is Gamma.
                                            Case "Gamma"
                                                For Each ee In text.ChildNodes
                                                    Select Case ee.Name
                                                        Case "commonPosition"
                                                            Un_Scan.Gamma.Position = ee.InnerText
                                                        Case "startPosition"
                                                            Un_Scan.Gamma.StartPosition = ee.InnerText
                                                            Next_One = True

                                                        Case "endPosition"
                                                            Un_Scan.Gamma.EndPosition = ee.InnerText
                                                            ok_position = True

                                                        Case "listPositions"
                                                            Dim sText As String = ee.InnerText
                                                            liste_str = sText.Split(Chr(32))
                                                            Un_Scan.Nb_data = liste_str.Length
                                                            ReDim Un_Scan.Gamma.Liste(Un_Scan.Nb_data - 1)
                                                            Un_Scan.Pas_regulier = False

                                                            For j = 0 To Un_Scan.Nb_data - 1
                                                                Un_Scan.Gamma.Liste(j) = liste_str(j)
                                                            Next
                                                            Un_Scan.Gamma.StartPosition = Un_Scan.Gamma.Liste(0)
                                                            Un_Scan.Gamma.EndPosition = Un_Scan.Gamma.Liste(Un_Scan.Nb_data - 1)

                                                            Un_Scan.Gamma.Pas = (Un_Scan.Gamma.EndPosition - Un_Scan.Gamma.StartPosition) / (Un_Scan.Nb_data - 1)
                                                    End Select
                                                Next
                                                If Un_Scan.scanAxis = "Gamma" Then
                                                    Un_Scan.val_X.Pas = Un_Scan.Gamma.Pas
                                                    Un_Scan.val_X.StartPosition = Un_Scan.Gamma.StartPosition
                                                    Un_Scan.val_X.EndPosition = Un_Scan.Gamma.EndPosition
                                                    Un_Scan.val_X.Liste = If(Un_Scan.Gamma.Liste Is Nothing, New Single() {}, Un_Scan.Gamma.Liste.Clone)
                                                End If


                                            ' Sample stage X, Y and Z axes follow the same
                                            ' parsing. Each one becomes val_X only for a scan
                                            ' along that axis.
                                            Case "X"
                                                For Each ee In text.ChildNodes
                                                    Select Case ee.Name
                                                        Case "commonPosition"
                                                            Un_Scan.X.Position = ee.InnerText
                                                        Case "startPosition"
                                                            Un_Scan.X.StartPosition = ee.InnerText
                                                            Next_One = True

                                                        Case "endPosition"
                                                            Un_Scan.X.EndPosition = ee.InnerText
                                                            ok_position = True

                                                        Case "listPositions"
                                                            Dim sText As String = ee.InnerText
                                                            liste_str = sText.Split(Chr(32))
                                                            Un_Scan.Nb_data = liste_str.Length
                                                            ReDim Un_Scan.X.Liste(Un_Scan.Nb_data - 1)
                                                            Un_Scan.Pas_regulier = False
                                                            For j = 0 To Un_Scan.Nb_data - 1
                                                                Un_Scan.X.Liste(j) = liste_str(j)
                                                            Next
                                                            Un_Scan.X.StartPosition = Un_Scan.X.Liste(0)
                                                            Un_Scan.X.EndPosition = Un_Scan.X.Liste(Un_Scan.Nb_data - 1)
                                                            Un_Scan.X.Pas = (Un_Scan.X.EndPosition - Un_Scan.X.StartPosition) / (Un_Scan.Nb_data - 1)
                                                    End Select
                                                Next
                                                If Un_Scan.scanAxis = "X" Then
                                                    Un_Scan.val_X.Pas = Un_Scan.X.Pas
                                                    Un_Scan.val_X.StartPosition = Un_Scan.X.StartPosition
                                                    Un_Scan.val_X.EndPosition = Un_Scan.X.EndPosition
                                                    Un_Scan.val_X.Liste = If(Un_Scan.X.Liste Is Nothing, New Single() {}, Un_Scan.X.Liste.Clone)
                                                End If
                                            Case "Y"
                                                For Each ee In text.ChildNodes
                                                    Select Case ee.Name
                                                        Case "commonPosition"
                                                            Un_Scan.Y.Position = ee.InnerText
                                                        Case "startPosition"
                                                            Un_Scan.Y.StartPosition = ee.InnerText
                                                            Next_One = True

                                                        Case "endPosition"
                                                            Un_Scan.Y.EndPosition = ee.InnerText
                                                            ok_position = True

                                                        Case "listPositions"
                                                            Dim sText As String = ee.InnerText
                                                            liste_str = sText.Split(Chr(32))
                                                            Un_Scan.Nb_data = liste_str.Length
                                                            ReDim Un_Scan.Y.Liste(Un_Scan.Nb_data - 1)
                                                            Un_Scan.Pas_regulier = False
                                                            For j = 0 To Un_Scan.Nb_data - 1
                                                                Un_Scan.Y.Liste(j) = liste_str(j)
                                                            Next
                                                            Un_Scan.Y.StartPosition = Un_Scan.Y.Liste(0)
                                                            Un_Scan.Y.EndPosition = Un_Scan.Y.Liste(Un_Scan.Nb_data - 1)

                                                            Un_Scan.Y.Pas = (Un_Scan.Y.EndPosition - Un_Scan.Y.StartPosition) / (Un_Scan.Nb_data - 1)
                                                    End Select
                                                Next
                                                If Un_Scan.scanAxis = "Y" Then
                                                    Un_Scan.val_X.Pas = Un_Scan.Y.Pas
                                                    Un_Scan.val_X.StartPosition = Un_Scan.Y.StartPosition
                                                    Un_Scan.val_X.EndPosition = Un_Scan.Y.EndPosition
                                                    Un_Scan.val_X.Liste = If(Un_Scan.Y.Liste Is Nothing, New Single() {}, Un_Scan.Y.Liste.Clone)
                                                End If

                                            Case "Z"
                                                For Each ee In text.ChildNodes
                                                    Select Case ee.Name
                                                        Case "commonPosition"
                                                            Un_Scan.Z.Position = ee.InnerText
                                                        Case "startPosition"
                                                            Un_Scan.Z.StartPosition = ee.InnerText
                                                            Next_One = True

                                                        Case "endPosition"
                                                            Un_Scan.Z.EndPosition = ee.InnerText
                                                            ok_position = True

                                                        Case "listPositions"
                                                            Dim sText As String = ee.InnerText
                                                            liste_str = sText.Split(Chr(32))
                                                            Un_Scan.Nb_data = liste_str.Length
                                                            ReDim Un_Scan.Z.Liste(Un_Scan.Nb_data - 1)
                                                            Un_Scan.Pas_regulier = False
                                                            For j = 0 To Un_Scan.Nb_data - 1
                                                                Un_Scan.Z.Liste(j) = liste_str(j)
                                                            Next

                                                            Un_Scan.Z.StartPosition = Un_Scan.Z.Liste(0)
                                                            Un_Scan.Z.EndPosition = Un_Scan.Z.Liste(Un_Scan.Nb_data - 1)

                                                            Un_Scan.Z.Pas = (Un_Scan.Z.EndPosition - Un_Scan.Z.StartPosition) / (Un_Scan.Nb_data - 1)
                                                    End Select
                                                Next
                                                If Un_Scan.scanAxis = "Z" Then
                                                    Un_Scan.val_X.Pas = Un_Scan.Z.Pas
                                                    Un_Scan.val_X.StartPosition = Un_Scan.Z.StartPosition
                                                    Un_Scan.val_X.EndPosition = Un_Scan.Z.EndPosition
                                                    Un_Scan.val_X.Liste = If(Un_Scan.Z.Liste Is Nothing, New Single() {}, Un_Scan.Z.Liste.Clone)
                                                End If
                                        End Select
                                    Next
                                ' A single counting time for every point. The exports use it as
                                ' the exposure or time per step.
                                Case "commonCountingTime"
                                    Un_Scan.commonCountingTime = text.InnerText
                                ' Per-point counting times split on single spaces. Their count is
                                ' not checked against Nb_data.
                                Case "countingTimes"
                                    Dim sText As String = text.InnerText
                                    liste_str = sText.Split(Chr(32))
                                    ReDim Un_Scan.countingTimes(liste_str.Length - 1)
                                    For j = 0 To Un_Scan.countingTimes.Length - 1
                                        Un_Scan.countingTimes(j) = liste_str(j)
                                    Next

                                ' Nb_Data is reset to the intensity count, which becomes the point
                                ' count of the scan. When val_X lacks one position per intensity,
                                ' for example when only start and end were given so Liste is
                                ' empty, an evenly spaced axis is rebuilt. Start 20, end 30 and 11
                                ' values give Pas_X = 10/10 = 1 and positions 20, 21, ..., 30.
                                ' Math.Max keeps the divisor at least 1 when there is a single
                                ' value.
                                Case "intensities"
                                    Dim sText As String = text.InnerText
                                    liste_str = sText.Split(Chr(32))
                                    Un_Scan.Nb_data = liste_str.Length


                                    If Not (Un_Scan.val_X.Liste.Length = Un_Scan.Nb_data) Then
                                        Un_Scan.Pas_regulier = True
                                        Un_Scan.Pas_X = (Un_Scan.val_X.EndPosition - Un_Scan.val_X.StartPosition) / Math.Max(liste_str.Length - 1, 1)
                                        ReDim Un_Scan.val_X.Liste(Un_Scan.Nb_data - 1)
                                        For j = 0 To Un_Scan.Nb_data - 1
                                            Un_Scan.val_X.Liste(j) = Un_Scan.val_X.StartPosition + j * Un_Scan.Pas_X
                                        Next
                                    End If

                                    ' One Single per point, parsed from the space-separated text
                                    ' in file order.
                                    ReDim Un_Scan.intens(Un_Scan.Nb_data - 1)
                                    For j = 0 To Un_Scan.Nb_data - 1
                                        Un_Scan.intens(j) = liste_str(j)
                                    Next

                                ' counts is handled exactly like intensities, and whichever of the
                                ' two comes last fills intens.
                                Case "counts"
                                    Dim sText As String = text.InnerText
                                    liste_str = sText.Split(Chr(32))
                                    Un_Scan.Nb_data = liste_str.Length

                                    If Not (Un_Scan.val_X.Liste.Length = Un_Scan.Nb_data) Then
                                        Un_Scan.Pas_regulier = True
                                        Un_Scan.Pas_X = (Un_Scan.val_X.EndPosition - Un_Scan.val_X.StartPosition) / Math.Max(liste_str.Length - 1, 1)
                                        ReDim Un_Scan.val_X.Liste(Un_Scan.Nb_data - 1)
                                        For j = 0 To Un_Scan.Nb_data - 1
                                            Un_Scan.val_X.Liste(j) = Un_Scan.val_X.StartPosition + j * Un_Scan.Pas_X
                                        Next
                                    End If
                                    ReDim Un_Scan.intens(Un_Scan.Nb_data - 1)
                                    For j = 0 To Un_Scan.Nb_data - 1
                                        Un_Scan.intens(j) = liste_str(j)
                                    Next
                            End Select
                        Next
                    Case "nonAmbientPoints"


                        For Each att In N.Attributes
                            Select Case att.Name
                                Case "type"

                                Case "unit"

                            End Select
                        Next
                End Select
            Next
            ' Assigning the structure copies its value fields into the array slot. Array fields
            ' such as intens remain the arrays built above.
            Me.xrdMeasurement.les_scans(i) = Un_Scan

        Next

        reader.Close()
        reader.Dispose()

        ' Reached only when every section was read without a refusal or an incomplete status.
        Retour = True

    End Sub
    ''' <summary>
    ''' Fills the global header of Lo_Profile from scan 0, then appends one Scan per XRDML scan,
    ''' each with its own copy of the header, positions, intensities and default fit settings. Every
    ''' scan must have a 2Theta, 2Theta-Omega or Omega-2Theta axis. The first scan with another axis
    ''' shows a dialog, sets retour False and stops, leaving the scans already appended in
    ''' les_scans. Requires a completed Read_XRDML with at least one scan and an anode material.
    ''' </summary>
    Public Sub Convert_to_Profile(ByRef Lo_Profile As PROF, ByRef retour As Boolean)
        Dim i1, i2, i As Integer
        Dim texte As String
        i = 0
        With Lo_Profile

            ' Scan axis names map to numeric type_scan codes used by the profile code. A name not
            ' listed leaves type_scan unchanged.
            Select Case xrdMeasurement.les_scans(i).scanAxis
                Case "2Theta"
                    .type_scan = 2
                Case "2Theta-Omega"
                    .type_scan = 1
                Case "Gonio"
                    .type_scan = 1
                Case "Omega"
                    .type_scan = 1
                Case "Omega-2Theta"
                    .type_scan = 1
                Case "Phi"
                    .type_scan = 4
                Case "Chi"
                    .type_scan = 3
                Case "Reciprocal Space"
                    .type_scan = 1

                Case "X"
                    .type_scan = 10
                Case "Y"
                    .type_scan = 11
                Case "Z"
                    .type_scan = 12
                Case "2Theta-Phi"
                    .type_scan = 20
                Case "Phi-2Theta"

                    .type_scan = 21
                    '    '"Texture Pole Figure"
                Case "Gamma"
                    'Dans ce cas scanstepaxis = 2 theta

                    .type_scan = 30
            End Select


            .type_gonio = 301
            .type_optics = 1
            .type_detector = 1

            .Pas_Regulier = xrdMeasurement.les_scans(i).Pas_regulier
            .laMethode = 1

            '_____________________________________________

            For i1 = 0 To 9
                ' Entete receives the author's first ten characters, one per slot. Mid returns an
                ' empty string past the end of a shorter name.
                .Entete(i1) = Mid(xrdMeasurement.les_scans(i).header.author, i1 + 1, 1)
            Next

            .Num_Manip = 1212

            For i1 = 0 To 89
                .Commentaires(i1) = .Commentaires(i1)
            Next

            For i1 = 0 To 9
                ' The first ten characters of the start time stamp go to Datte and characters
                ' eleven to twenty go to Heure.
                .Datte(i1) = Mid(xrdMeasurement.les_scans(i).header.startTimeStamp, i1 + 1, 1)
            Next
            For i1 = 0 To 9
                .Heure(i1) = Mid(xrdMeasurement.les_scans(i).header.startTimeStamp, i1 + 11, 1)
            Next
            For i1 = 0 To 239
                ' Echantillon takes up to 240 characters of the sample id, one per slot.
                .Echantillon(i1) = Mid(Me.Sample.id, i1 + 1, 1)
            Next


            .Rayon_gonio = diffractedBeamPath.radius

            'Rectangular slit
            'MODIF Panalytical
            'Le diamètre de la main capillary optics
            '___________________
            If incidentBeamPath.capillaryOptics.diameter <> 0 Then
                .largColl = incidentBeamPath.capillaryOptics.diameter
                .hautColl = incidentBeamPath.capillaryOptics.diameter
            Else
                .largColl = 0.8
                .hautColl = 0.8
            End If
            '_____________________________________________
            .kV = incidentBeamPath.xRayTube.Xray_GV

            .mA = incidentBeamPath.xRayTube.Xray_GC

            .Long_Onde_Moy = incidentBeamPath.xRayTube.Long_Onde_Moy
            .Long_Onde_Ka1 = incidentBeamPath.xRayTube.Long_Onde_Ka1
            .Long_Onde_Ka2 = incidentBeamPath.xRayTube.Long_Onde_Ka2
            .Long_Onde_Kb = incidentBeamPath.xRayTube.Long_Onde_Kb
            .Ratio_Long_Onde = incidentBeamPath.xRayTube.Ratio_Long_Onde
            ' Copies the four Anode slots, including any Chr(0) padding, so Anode must have been
            ' filled by an anodeMaterial element.
            For i1 = 0 To 3
                .tube(i1) = incidentBeamPath.xRayTube.Anode(i1)
            Next
            For i1 = 0 To 3
                .Unite_Long_Onde(i1) = Chr(0)
            Next
            ' The unit field becomes "A" followed by three Chr(0) characters.
            .Unite_Long_Onde(0) = "A"
            .Nb_Scans = xrdMeasurement.les_scans.Length
            .le_scan_marque = 1
            ' khi and phi get Nb_Scans + 1 slots (0 to Nb_Scans). The per-scan loop below fills 0
            ' to Nb_Scans - 1.
            ReDim .khi(0 To .Nb_Scans)
            ReDim .phi(0 To .Nb_Scans)

            .Code_Calibration = 0
            .Degre_Calibration = 0
            ' The profile's point count and the La_Somme arrays below are sized from scan 0's
            ' intensities.
            .Nb_Donnees_lu = xrdMeasurement.les_scans(i).intens.Length

            ' The ROI spans the first and last x positions of scan 0, which gives the full range
            ' of the scan.
            .ROI_deb = xrdMeasurement.les_scans(i).val_X.Liste(0)
            .ROI_fin = xrdMeasurement.les_scans(i).val_X.Liste(xrdMeasurement.les_scans(i).val_X.Liste.Length - 1)

            '_____________________________________________
            'On ajoute une phase
            Dim Une_Phase As New Structure_Phase
            ' Every profile starts with one default cubic phase. Its fit settings are seeded per
            ' scan below.
            Une_Phase.Set_Phase_to_default_Cubic()

            .les_Phases.Add(Une_Phase)
            .Avec_Strain = 0

            ReDim .La_Somme.X_intensTOUT(0 To .Nb_Donnees_lu - 1)
            ReDim .La_Somme.Deux_theta(0 To .Nb_Donnees_lu - 1)

        End With


        For i = 0 To xrdMeasurement.les_scans.Length - 1

            Dim Un_Scan As New Scan
            With Un_Scan
                ' Axis check before any field is set. Only the three 2Theta-based axes pass; a Phi
                ' axis gets a message pointing to a pole figure.
                Select Case xrdMeasurement.les_scans(i).scanAxis
                    Case "2Theta", "2Theta-Omega", "Omega-2Theta"
                    Case Else
                        texte = "The scan axis does not correspond to a 'Profile'."
                        If xrdMeasurement.les_scans(i).scanAxis = "Phi" Then
                            texte = "The scan axis does not correspond to a 'Profile'. It may be a pole figure."
                        End If
                        Dim fenetre As New MessageBox(texte, False, False, "echec")
                        Dim resdiag As DialogResult = fenetre.ShowDialog()

                        If resdiag = DialogResult.Yes Then

                        ElseIf resdiag = DialogResult.No Then

                        End If
                        retour = False
                        Exit Sub
                End Select
                Select Case xrdMeasurement.les_scans(i).scanAxis
                    Case "2Theta"
                        .type_scan = 2
                    Case "2Theta-Omega"
                        .type_scan = 1
                    Case "Gonio"
                        .type_scan = 1
                    Case "Omega"
                        .type_scan = 1
                    Case "Omega-2Theta"
                        .type_scan = 1
                    Case "Phi"
                        .type_scan = 4
                    Case "Chi"
                        .type_scan = 3
                    Case "Reciprocal Space"
                        .type_scan = 1

                    Case "X"
                        .type_scan = 10
                    Case "Y"
                        .type_scan = 11
                    Case "Z"
                        .type_scan = 12
                    Case "2Theta-Phi"
                        .type_scan = 20
                    Case "Phi-2Theta"

                        .type_scan = 21
                        '    '"Texture Pole Figure"
                    Case "Gamma"
                        'Dans ce cas scanstepaxis = 2 theta

                        .type_scan = 30
                End Select


                .type_gonio = 1
                .type_optics = 1
                .type_detector = 1

                .Pas_Regulier = xrdMeasurement.les_scans(i).Pas_regulier
                .laMethode = 1

                '_____________________________________________

                For j = 0 To 9
                    ' Each Scan repeats the header fields from its own XRDML scan, unlike the
                    ' global header, which always uses scan 0.
                    .Entete(j) = Mid(xrdMeasurement.les_scans(i).header.author, j + 1, 1)
                Next

                .Num_Manip = 1212

                For j = 0 To 89
                    .Commentaires(j) = .Commentaires(j)
                Next

                For j = 0 To 9
                    .Datte(j) = Mid(xrdMeasurement.les_scans(i).header.startTimeStamp, j + 1, 1)
                Next
                For j = 0 To 9
                    .Heure(j) = Mid(xrdMeasurement.les_scans(i).header.startTimeStamp, j + 11, 1)
                Next

                For j = 0 To 239
                    .Echantillon(j) = Mid(Me.Sample.id, j + 1, 1)
                Next

                For j = 0 To 239
                    '"Calibration File Name"
                    .Nom_Fichier_Calibration(j) = Chr(0)
                Next
                'The radius of the goniometer in (mm)
                .Rayon_gonio = diffractedBeamPath.radius

                'Rectangular slit
                'MODIF Panalytical
                'Le diamètre de la main capillary optics
                '___________________
                If incidentBeamPath.capillaryOptics.diameter <> 0 Then
                    .largColl = incidentBeamPath.capillaryOptics.diameter
                    .hautColl = incidentBeamPath.capillaryOptics.diameter
                Else
                    .largColl = 0.8
                    .hautColl = 0.8
                End If
                '_____________________________________________
                .kV = incidentBeamPath.xRayTube.Xray_GV

                .mA = incidentBeamPath.xRayTube.Xray_GC

                .Long_Onde_Moy = incidentBeamPath.xRayTube.Long_Onde_Moy
                .Long_Onde_Ka1 = incidentBeamPath.xRayTube.Long_Onde_Ka1
                .Long_Onde_Ka2 = incidentBeamPath.xRayTube.Long_Onde_Ka2
                .Long_Onde_Kb = incidentBeamPath.xRayTube.Long_Onde_Kb
                .Ratio_Long_Onde = incidentBeamPath.xRayTube.Ratio_Long_Onde
                For j = 0 To 3
                    .tube(j) = incidentBeamPath.xRayTube.Anode(j)
                Next
                For j = 0 To 3
                    .Unite_Long_Onde(j) = Chr(0)
                Next
                .Unite_Long_Onde(0) = "A"

                'Lecture des valeurs des angles khi et phi

                Lo_Profile.khi(i) = xrdMeasurement.les_scans(i).Chi.Position
                Lo_Profile.phi(i) = xrdMeasurement.les_scans(i).Phi.Position

                ' Theta comes from Omega's commonPosition and the 2θ range from DTheta start and
                ' end. For a listed 2Theta axis, those were set from its first and last entries.
                .Theta_Lu_R4 = xrdMeasurement.les_scans(i).Omega.Position
                .Theta_Lu = xrdMeasurement.les_scans(i).Omega.Position
                .Deux_theta_Ini = xrdMeasurement.les_scans(i).DTheta.StartPosition
                .Deux_theta_Fin = xrdMeasurement.les_scans(i).DTheta.EndPosition
                .Temps_PPas = xrdMeasurement.les_scans(i).commonCountingTime

                .X_gonio = xrdMeasurement.les_scans(i).X.Position

                .Y_gonio = xrdMeasurement.les_scans(i).Y.Position
                .Z_gonio = xrdMeasurement.les_scans(i).Z.Position
                .Osc_X_gonio = 0
                .Osc_Y_gonio = 0
                .Osc_Z_gonio = 0

                .Khi = xrdMeasurement.les_scans(i).Chi.Position
                .Phi = xrdMeasurement.les_scans(i).Phi.Position

                .Deux_theta_Offset = 0
                .Code_Calibration = 0
                .Degre_Calibration = 0
                .Nb_Donnees_lu = xrdMeasurement.les_scans(i).intens.Length
                ' Clone gives the Scan its own intensity array, so later edits to the profile do
                ' not change les_scans.
                .X_intensTOUT = xrdMeasurement.les_scans(i).intens.Clone

                .ROI_deb = xrdMeasurement.les_scans(i).val_X.Liste(0)
                .ROI_fin = xrdMeasurement.les_scans(i).val_X.Liste(xrdMeasurement.les_scans(i).val_X.Liste.Length - 1)

                '_________________________-
                .ROI_Indice_debut = 1
                ' Provisional ROI indices. They are replaced near the end of this block.
                .ROI_Indice_fin = .Nb_Donnees_lu - 1

                .BkGd_type = 0
                .BkGd_degree = 0
                .Strip_K_alpha2 = 0
                .Smooth_Fit_Param = 0 'Smoothing


                '_____________________________________________------2022
                .Lorentz_Polarisation = 0
                .Absorbtion_Correction = 0

                ReDim .BkGd_intens(0 To .Nb_Donnees_lu - 1)
                ReDim .BkGd_2theta(0 To .Nb_Donnees_lu - 1)


                ReDim .I_Calcul(0 To .Nb_Donnees_lu - 1)
                ReDim .DeuxTheta_Calcul(0 To .Nb_Donnees_lu - 1)

                ReDim .BkGd_intens(0 To .Nb_Donnees_lu - 1)
                ReDim .BkGd_2theta(0 To .Nb_Donnees_lu - 1)

                ' Default optimiser settings: call limit, loop counts and convergence precision
                ' for fitting this scan.
                .Fit_Nb_Calls = 5000
                .Fit_Loops = 5
                .Fit_Big_Loops = 5
                .Fit_precision = 0.00001

                ' Defaults for every phase slot and every peak slot of the Scan's fit tables. The
                ' peak window runs from index 2 to index Nb_Donnees_lu - 3 of .Deux_theta, two
                ' points in from each end, so each scan needs at least three points.
                For i1 = 0 To .Code_Phase.Length - 1
                    .Code_Phase(i1) = 7

                    .fit_delta_param_a(i1) = 0.5
                    .fit_delta_param_b(i1) = 0.5

                    .fit_delta_param_c(i1) = 0.5

                    .fit_delta_param_alpha(i1) = 0.5
                    .fit_delta_param_beta(i1) = 0.5

                    .fit_delta_param_gamma(i1) = 0.5
                    .fit_delta_fact_form(i1) = 0.002
                    .Fit_nb_planParPhase(i1) = 1
                    For i2 = 0 To .Fit_peak_deb.GetLength(1) - 1
                        .Fit_peak_deb(i1, i2) = .Deux_theta(2)
                        .Fit_peak_fin(i1, i2) = .Deux_theta(.Nb_Donnees_lu - 1 - 2)
                        .Fit_hkl(i1, i2, 0) = 2
                        .Fit_hkl(i1, i2, 1) = 1
                        .Fit_hkl(i1, i2, 3) = 1
                        .Fit_FWHM(i1, i2) = 2
                        .Fit_intens(i1, i2) = 100
                        .fit_delta_FWHM(i1, i2) = 50
                        .fit_delta_intens(i1, i2) = 50
                    Next
                Next


                ' Phase 0 and peak 0 are set again with the same values, and the phase count is
                ' set to one.
                .Fit_nb_phase = 1
                .Code_Phase(0) = 7


                .fit_delta_param_a(0) = 0.5
                .fit_delta_param_b(0) = 0.5
                .fit_delta_param_c(0) = 0.5

                .fit_delta_param_alpha(0) = 0.5
                .fit_delta_param_beta(0) = 0.5
                .fit_delta_param_gamma(0) = 0.5
                .fit_delta_fact_form(0) = 0.002
                .Fit_nb_planParPhase(0) = 1


                .Fit_peak_deb(0, 0) = .Deux_theta(2)
                .Fit_peak_fin(0, 0) = .Deux_theta(.Nb_Donnees_lu - 1 - 2)
                .Fit_hkl(0, 0, 0) = 2
                .Fit_hkl(0, 0, 1) = 1
                .Fit_hkl(0, 0, 3) = 1
                .fit_delta_FWHM(0, 0) = 50
                .fit_delta_intens(0, 0) = 50
                '______________________________________________-


                .ROI_deb = .Deux_theta(0)
                .ROI_fin = .Deux_theta(.Nb_Donnees_lu - 1)
                .ROI_Indice_debut = 1
                .ROI_Indice_fin = .Nb_Donnees_lu


                '___________________________________
                .Deux_theta_Offset = 0
                '_____________________________________________
            End With
            ' The Scan is added only after every field is set. A failed axis check exits before
            ' this line for that scan.
            Lo_Profile.les_scans.Add(Un_Scan)
        Next


        ' Reached only when every scan passed the axis check.
        retour = True

    End Sub
    ''' <summary>
    ''' Writes one TIFF detector image built from the whole measurement: each XRDML scan becomes one
    ''' image row. Header angles, stage positions and counting time come from scan 0, and geometry
    ''' comes from the detector. index_phi numbers the frame and record. An existing file with the
    ''' same name is replaced.
    ''' </summary>
    Public Sub Save_to_TIFF(ByRef Nom_TIFF As String, ByRef index_phi As Integer)

        Dim CCD_TIFF As New X_2D_Fichier_TIFF
        Dim unFile, i, j, k As Integer

        With CCD_TIFF
            ' The 2θ header value is twice the Omega common position; for example, Omega 15 gives
            ' 30.
            .Omega_CCD = xrdMeasurement.les_scans(0).Omega.Position * 2
            .Phi_CCD = xrdMeasurement.les_scans(0).Phi.Position
            .Xkhi_CCD = xrdMeasurement.les_scans(0).Chi.Position
            .Theta_CCD = xrdMeasurement.les_scans(0).Omega.Position

            .X_Drive = xrdMeasurement.les_scans(0).X.Position

            .Y_Drive = xrdMeasurement.les_scans(0).Y.Position
            .Z_Drive = xrdMeasurement.les_scans(0).Z.Position

            .Shutter_CCD = 1


            .OS_th_CCD = 0
            .OS_phi_CCD = 0
            .OS_chi_CCD = 0
            .OS_thth_CCD = 0
            .OS_X_CCD = 0
            .OS_Y_CCD = 0
            .OS_Z_CCD = 0
            ' With no usable detector distance (below 0.001), the diffracted-path radius stands
            ' for both the distance and the binning distance.
            If diffractedBeamPath.Detector.distanceToSample < 0.001 Then
                .Distance_CCD = diffractedBeamPath.radius
                .d_binning = diffractedBeamPath.radius
            Else
                .Distance_CCD = diffractedBeamPath.Detector.distanceToSample
                .d_binning = diffractedBeamPath.Detector.distanceToSample
            End If
            .X_Pixel_Size_CCD = diffractedBeamPath.Detector.pitchEquatorial

            .Y_Pixel_Size_CCD = diffractedBeamPath.Detector.pitchAxial


            ' The image centre is half of channels times pitch; for example, 256 channels with
            ' pitch 0.055 give 7.04 in the pitch's unit.
            .X_centre_CCD = 0.5 * diffractedBeamPath.Detector.activeChannelsEquatorial * diffractedBeamPath.Detector.pitchEquatorial
            .Y_centre_CCD = 0.5 * diffractedBeamPath.Detector.activeChannelsAxial * diffractedBeamPath.Detector.pitchAxial

            .Alpha_CCD = 0
            .Beta_CCD = 0
            .Gamma_CCD = 0

            ' The mean wavelength is divided by ten before storage, so 1.54 becomes 0.154.
            .Lambda_CCD = CSng(incidentBeamPath.xRayTube.Long_Onde_Moy) / 10
            .Calibration_File_CCD = "none"
            .Xray_GC = incidentBeamPath.xRayTube.Xray_GC
            .Xray_GV = incidentBeamPath.xRayTube.Xray_GV
            .Optics_CCD = "n"
            .Xray_Filtre = "Fe"
            .Xray_Anode = ""
            ' Concatenates all four Anode slots, so Chr(0) padding from a short anode name is kept
            ' in the text.
            For j = 0 To incidentBeamPath.xRayTube.Anode.Length - 1
                .Xray_Anode += incidentBeamPath.xRayTube.Anode(j)
            Next
            .Temperature_CCD = 20

            .BgPedestral_CCD = 0
            .binning_CCD_X = 1
            .binning_CCD_Y = 1
            .BrightPixel_CCD = 0
            .Clip_CCD = 0
            .Exposure_CCD = xrdMeasurement.les_scans(0).commonCountingTime
            .Exposure_Units_CCD = "s"
            .FlatField_CCD = 0
            .Flip_LR_CCD = 0
            .Flip_UD_CCD = 0
            ' The caller's index_phi numbers both the frame and the record, so the caller decides
            ' the image order.
            .FrameNumber_CCD = index_phi
            .FrameTime_CCD = 0
            .RecordNumber_CCD = index_phi
            .RecordPath_CCD = " "
            '_______________________________________________
            .Nb_Bit_Pixel = 32
            .Nb_Pixel_X = diffractedBeamPath.Detector.activeChannelsEquatorial
            .Nb_pixel_Y = diffractedBeamPath.Detector.activeChannelsAxial
            .NbpixX_CCD = diffractedBeamPath.Detector.activeChannelsEquatorial
            .NbpixY_CCD = diffractedBeamPath.Detector.activeChannelsAxial
            ' A single row-major buffer holds the full image: width times height entries.
            ReDim .Intensite_CCD(0 To .Nb_Pixel_X * .Nb_pixel_Y - 1)
            k = -1
            ' Row j comes from scan j and column i from its i-th intensity, stored at k =
            ' j*Nb_Pixel_X + i; with 256 columns, scan 2 value 10 lands at index 522. The file
            ' therefore needs at least activeChannelsAxial scans, each holding
            ' activeChannelsEquatorial values.
            For j = 0 To .Nb_pixel_Y - 1
                For i = 0 To .Nb_Pixel_X - 1
                    k = k + 1
                    .Intensite_CCD(k) = xrdMeasurement.les_scans(j).intens(i)
                Next
            Next

        End With
        unFile = FreeFile()
        ' Deleting first means a shorter new image cannot leave trailing bytes from an older file.
        ' FreeFile supplies a file number not in use.
        If System.IO.File.Exists(Nom_TIFF) Then System.IO.File.Delete(Nom_TIFF)
        FileOpen(unFile, Nom_TIFF, OpenMode.Binary, OpenAccess.Write)
        ' The TIFF object writes its own header and pixel data to the open binary file.
        CCD_TIFF.Write(unFile)
        FileClose(unFile)

    End Sub


    ''' <summary>
    ''' Builds one detector frame record that points at the TIFF named Nom_Tiff and appends it to
    ''' Lo_X2D.Les_Cliches. It uses the same scan 0 values and doubled Omega as Save_to_TIFF, so the
    ''' record's angles agree with the header written there.
    ''' </summary>
    Public Sub Cliche_Add_to_X2D(ByRef Lo_X2D As X_2D, ByRef data_index As Integer, ByRef Nom_Tiff As String, ByRef retour As Boolean)
        Dim Un_Cliche As New X_2D_Image_detecteur

        With Un_Cliche

            .Nom_Fichier = Nom_Tiff
            ' Stores the file name and its character count side by side.
            .Nom_Fichier_Nb_Car = Nom_Tiff.Length


            .indice = 0
            ' As in the TIFF header, 2θ is twice the Omega common position.
            .Gonio_Deux_Theta = xrdMeasurement.les_scans(0).Omega.Position * 2

            .Gonio_Theta = xrdMeasurement.les_scans(0).Omega.Position
            .Gonio_Phi = xrdMeasurement.les_scans(0).Phi.Position
            .Gonio_Khi = xrdMeasurement.les_scans(0).Chi.Position

            .Gonio_X_drive = xrdMeasurement.les_scans(0).X.Position

            .Gonio_Y_drive = xrdMeasurement.les_scans(0).Y.Position
            .Gonio_Z_drive = xrdMeasurement.les_scans(0).Z.Position

            .Gonio_Os_thth = 0
            .Gonio_Os_th = 0
            .Gonio_Os_Phi = 0
            .Gonio_Os_Khi = 0
            .Gonio_Os_x = 0
            .Gonio_Os_y = 0
            .Gonio_Os_z = 0


            .Detect_Temperature = 20
            .Detect_BgPedestral = 0
            ' time and Temps_Expo both take the common counting time of scan 0.
            .time = xrdMeasurement.les_scans(0).commonCountingTime

            'Mis en place obligatoire ne sert pas à l'écriture
            .Nb_Frames = 0

            .Temps_Expo = xrdMeasurement.les_scans(0).commonCountingTime

            ' Pixel counts equal the detector channel counts, with no binning applied, so the
            ' binned counts match.
            .Nb_Pixel_X = diffractedBeamPath.Detector.activeChannelsEquatorial
            .Nb_Pixel_Y = diffractedBeamPath.Detector.activeChannelsAxial

            .Nb_Pixel_X_bin = diffractedBeamPath.Detector.activeChannelsEquatorial
            .Nb_Pixel_Y_bin = diffractedBeamPath.Detector.activeChannelsAxial


        End With
        ' Each call appends a new frame record. Calling it twice for the same file adds two
        ' records.
        Lo_X2D.Les_Cliches.Add(Un_Cliche)

    End Sub

    ''' <summary>
    ''' Sets Lo_X2D's global settings for a single frame: scan type, sample text, tube power,
    ''' wavelength, one default cubic phase, detector geometry and drawing colours. It adds no
    ''' frames; Cliche_Add_to_X2D does that. Requires the sample id and name and the detector id and
    ''' name to have been read, since their lengths are used.
    ''' </summary>
    Public Sub Convert_to_X2D(ByRef Lo_X2D As X_2D, ByRef retour As Boolean)

        Dim i As Integer
        Dim rouge, vert, bleu, transparence As Byte
        Dim Une_Phase As Structure_Phase
        Dim textA As String
        With Lo_X2D
            ' Only 2Theta, 2Theta-Omega, Chi and Gamma change type_scan. The other listed axes and
            ' unknown names leave the existing value.
            Select Case ScanAxis
                Case "2Theta"
                    .type_scan = 2
                Case "2Theta-Omega"
                    .type_scan = 1
                Case "Gonio"

                Case "Omega"

                Case "Omega-2Theta"

                Case "Phi"
                    '"Texture Pole Figure"
                Case "Chi"
                    .type_scan = 3
                Case "Reciprocal Space"

                Case "X"

                Case "Y"

                Case "Z"

                Case "2Theta-Phi"

                Case "Phi-2Theta"
                    '"Texture Pole Figure"
                Case "Gamma"

                    .type_scan = 4

            End Select


            .type_gonio = 1
            .type_optics = 1
            .type_detector = 1

            ' Sample id and name are copied character by character into Commentaire_1 and
            ' Commentaire_2, capped at 256 characters each.
            For i = 0 To Math.Min(Me.Sample.id.Length - 1, 255)
                .Commentaire_1(i) = Mid(Me.Sample.id, i + 1, 1)
            Next
            For i = 0 To Math.Min(Me.Sample.name.Length - 1, 255)
                .Commentaire_2(i) = Mid(Me.Sample.name, i + 1, 1)
            Next

            textA = "Panalytical"
            For i = 0 To Math.Min(textA.Length - 1, 255)
                .Origine_Data(i) = Mid(textA, i + 1, 1)
            Next
            .Complement_Khi = False
            .Flag_Traite_Tout = False
            ' A single frame is declared, and it is the current one.
            .NB_Cliches = 1
            .Flag_Somme = False
            .Current_Cliche = 1


            .Xray_GC = incidentBeamPath.xRayTube.Xray_GC
            .Xray_GV = incidentBeamPath.xRayTube.Xray_GV


            ' Same scaling as the TIFF header: the mean wavelength divided by ten.
            .Lambda = CSng(incidentBeamPath.xRayTube.Long_Onde_Moy) / 10

            .Nb_Phases = 1
            .Phase_Courante = 1
            ' Existing phases are discarded, so the X_2D ends with exactly one default cubic
            ' phase.
            .Les_Phases.Clear()
            Une_Phase = New Structure_Phase
            Une_Phase.Set_Phase_to_default_Cubic()
            .Les_Phases.Add(Une_Phase)

            With .le_Detecteur

                ' Header arrays are sized to the detector id and name lengths, one character per
                ' slot. An empty id gives an empty array.
                ReDim .header_1(diffractedBeamPath.Detector.id.Length - 1)
                For i = 0 To diffractedBeamPath.Detector.id.Length - 1
                    .header_1(i) = Mid(diffractedBeamPath.Detector.id, i + 1, 1)
                Next

                ReDim .header_2(diffractedBeamPath.Detector.name.Length - 1)
                For i = 0 To diffractedBeamPath.Detector.name.Length - 1
                    .header_2(i) = Mid(diffractedBeamPath.Detector.name, i + 1, 1)
                Next


                .Rotate_CCD = 0
                .Flip_LR_CCD = 0
                .Flip_UD_CCD = 0
                .binning_X_CCD = 0
                .binning_Y_CCD = 0

                .NbpixX_CCD = diffractedBeamPath.Detector.activeChannelsEquatorial
                .NbpixY_CCD = diffractedBeamPath.Detector.activeChannelsAxial
                .NbpixX_bin = diffractedBeamPath.Detector.activeChannelsEquatorial
                .NbpixY_bin = diffractedBeamPath.Detector.activeChannelsAxial

                .Nb_Bit_Pixel = 32

                .pixel_size_X_mm = diffractedBeamPath.Detector.pitchEquatorial
                .pixel_size_Y_mm = diffractedBeamPath.Detector.pitchAxial

                .Pixel_Size_X_mm_bin = diffractedBeamPath.Detector.pitchEquatorial
                .Pixel_Size_Y_mm_bin = diffractedBeamPath.Detector.pitchAxial

                ' Sample distance in pixels is the distance divided by the equatorial pitch; for
                ' example, 100 / 0.05 gives 2000. Without a detector distance, the diffracted
                ' radius is used. Binned values equal the unbinned ones.
                If diffractedBeamPath.Detector.distanceToSample < 0.001 Then
                    .Sample_Distance_px = diffractedBeamPath.radius / diffractedBeamPath.Detector.pitchEquatorial
                    .Sample_Distance_px_bin = diffractedBeamPath.radius / diffractedBeamPath.Detector.pitchEquatorial
                    .Sample_Distance_mm = diffractedBeamPath.radius
                Else
                    .Sample_Distance_px = diffractedBeamPath.Detector.distanceToSample / diffractedBeamPath.Detector.pitchEquatorial
                    .Sample_Distance_px_bin = diffractedBeamPath.Detector.distanceToSample / diffractedBeamPath.Detector.pitchEquatorial
                    .Sample_Distance_mm = diffractedBeamPath.Detector.distanceToSample
                End If
                ' The beam centre is placed at the middle of the image: half of pixel count times
                ' pixel size on each axis.
                .X_centre_CCD = 0.5 * .NbpixX_CCD * .pixel_size_X_mm
                .Y_centre_CCD = 0.5 * .NbpixY_CCD * .pixel_size_Y_mm

                .X_centre_mm = 0.5 * .NbpixX_CCD * .pixel_size_X_mm

                .Y_centre_mm = 0.5 * .NbpixY_CCD * .pixel_size_Y_mm
                .X_centre_mm_bin = .X_centre_mm
                .Y_centre_mm_bin = .Y_centre_mm

                .rot1_deg = 0
                .rot2_deg = 0
                .rot3_deg = 0
                .Temperature_CCD = 20
            End With

            .Ecriture_FontSize = 8
            rouge = 255
            vert = 255
            bleu = 255
            transparence = 255
            '_________________COLOR FOR TEXT
            .Ecriture_Couleur = Color.FromArgb(rouge, vert, bleu, transparence)

            .Epaisseur_traits = 1
            '_________________COLOR FOR THIN GRAPHIC LINES
            rouge = 255
            vert = 255
            bleu = 0
            transparence = 0
            ' In FromArgb order the arguments give alpha 255, red 255, green 0 and blue 0.
            .Couleur_Traits = Color.FromArgb(rouge, vert, bleu, transparence)

        End With
    End Sub


    Private Sub En_attendant()
    End Sub

    ''' <summary>
    ''' Turns a pole figure measurement into a regular Pole_Figure grid. Each XRDML scan is one ring
    ''' at its own Chi position, and each intensity is one Phi step built from scan 0's start and
    ''' step. Returns Nothing, after a dialog, when measurementType is not exactly "Texture pole
    ''' figure".
    ''' </summary>
    Public Function Convert_to_PoleFig() As Pole_Figure

        Dim message As String

        Dim Lo_PoleFig As Pole_Figure

        ' Exact, case-sensitive comparison with the measurementType attribute read from
        ' xrdMeasurement.
        If Not (Me.xrdMeasurement.measurementType = "Texture pole figure") Then
            message = "This file does not contain pole figures."
            Dim fenetre As New MessageBox(message, False, False, "echec")
            Dim resdiag As DialogResult = fenetre.ShowDialog()

            If resdiag = DialogResult.Yes Then

            ElseIf resdiag = DialogResult.No Then

            End If

            Convert_to_PoleFig = Nothing
            Exit Function

        End If

        Lo_PoleFig = New Pole_Figure

        With Lo_PoleFig

            .PF_Type = "EXP"

            .Regular_Grid = True
            ' Grid size: one ring per scan, and as many cells per ring as scan 0 has points.
            .Nbe_Cour = Me.xrdMeasurement.Nb_Scans
            .Nbe_Cases = Me.xrdMeasurement.les_scans(0).Nb_data
            .Temps_Pas = Me.xrdMeasurement.les_scans(0).commonCountingTime
            ' The Pole_Figure slots 0, 1 and 3 receive h, k and l of scan 0. This requires the
            ' scan to carry a reflection hkl.
            .hkl(0) = Me.xrdMeasurement.les_scans(0).hkl(0)
            .hkl(1) = Me.xrdMeasurement.les_scans(0).hkl(1)
            .hkl(3) = Me.xrdMeasurement.les_scans(0).hkl(2)
            .tet = Me.xrdMeasurement.les_scans(0).Omega.Position


            ' 2θ is the fixed 2Theta common position of scan 0, and tet is its Omega.
            .tet2 = Me.xrdMeasurement.les_scans(0).DTheta.Position

            ' Steps come from Pas, which Read_XRDML sets only for listed positions. An axis given
            ' as start and end keeps Pas at 0.
            .PasKhi = Me.xrdMeasurement.les_scans(0).Chi.Pas
            .PasPhi = Me.xrdMeasurement.les_scans(0).Phi.Pas
            .tet2bdf_inf = 0
            .tet2bdf_sup = 0

            .Max_Khi = Me.xrdMeasurement.les_scans(0).Chi.EndPosition
            .Fentes_Hauteur = diffractedBeamPath.receivingSlit.height

            ' ICode_Scan is 0 when the Phi scan starts at 0 and 1 for any other start.
            If Me.xrdMeasurement.les_scans(0).Phi.StartPosition = 0 Then
                .ICode_Scan = 0
            Else
                .ICode_Scan = 1
            End If

            ' Arrays span 0 to Nbe_Cour and 0 to Nbe_Cases, while the loop fills from index 1, so
            ' row 0 and column 0 keep their defaults.
            ReDim .khi_reg(.Nbe_Cour, (.Nbe_Cases))


            ReDim .Phi_reg(.Nbe_Cour, .Nbe_Cases)

            ReDim .intensite_reg(.Nbe_Cour, .Nbe_Cases)
            ReDim .bdf_inf_reg(.Nbe_Cour, .Nbe_Cases)

            ReDim .bdf_sup_reg(.Nbe_Cour, .Nbe_Cases)

            ReDim .Coef_Cor_reg(.Nbe_Cour, .Nbe_Cases)
            ReDim .Coef_Defocalisation(.Nbe_Cour)
            ' One ring per scan, with Phi rebuilt from scan 0's start and step. For example, start
            ' 0 and step 5 put cell 3 at 10. Background is zero and the correction factor is one
            ' for every cell.
            For i_khi = 1 To Me.xrdMeasurement.Nb_Scans
                For i_phi = 1 To Me.xrdMeasurement.les_scans(i_khi - 1).Nb_data
                    .khi_reg(i_khi, i_phi) = Me.xrdMeasurement.les_scans(i_khi - 1).Chi.Position
                    .Phi_reg(i_khi, i_phi) = Me.xrdMeasurement.les_scans(0).Phi.StartPosition + (i_phi - 1) * Me.xrdMeasurement.les_scans(0).Phi.Pas
                    ' Each scan needs at least Nb_data intensities. Scan 0 must have as many
                    ' points as any other scan, because rows are sized from scan 0.
                    .intensite_reg(i_khi, i_phi) = Me.xrdMeasurement.les_scans(i_khi - 1).intens(i_phi - 1)
                    .bdf_inf_reg(i_khi, i_phi) = 0
                    .bdf_sup_reg(i_khi, i_phi) = 0
                    .Coef_Cor_reg(i_khi, i_phi) = 1
                Next i_phi
            Next i_khi

        End With
        ' Reached only for a pole figure measurement. The returned grid is fully filled from index
        ' 1.
        Convert_to_PoleFig = Lo_PoleFig

    End Function

End Class
