' Reads a binary container file whose data is split into fixed-size blocks, finding named sections
' through a text index near the start of the file. GetEBSDData(FileName) runs a fixed chain of
' private readers. They fill MapInfo from XML and key=value sections, fill per-point angle, BC,
' band, MAD and phase arrays from 30-byte binary records, keep one byte per pixel of the embedded
' image, and build the phase list. All per-point arrays share one row-major layout of Width*Height
' entries, indexed x + y*Width. Pattern access reopens the file by its stored name:
' GetSectionPieges must run before GetPattern, and ExportCTF writes the loaded arrays as
' tab-separated text.
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
''' <summary>
''' Holds only the state of the last file given to GetEBSDData; each call to it resets that state
''' before reading.
''' </summary>
Public Class BCFReader
    ''' <summary>
    ''' Filled in a fixed order by the constructor; other methods address entries by index 0 to 5,
    ''' so reordering or inserting names changes which section each method reads.
    ''' </summary>
    Private SectionList As New List(Of Section)

    ''' <summary>
    ''' Block size read from the file header. Each block carries SectionLength - 32 bytes of section
    ''' data, and consecutive data runs are 32 bytes apart, which is the unit of all position
    ''' arithmetic below.
    ''' </summary>
    Private SectionLength As ULong
    ''' <summary>
    ''' One named section: the name searched in the index, plus the block number (Offset) and data
    ''' byte count (Length) that FindIndex stores. Length excludes the 32-byte gaps between blocks.
    ''' </summary>
    Private Class Section
        Private _name As String
        Private _offset As ULong
        Private _length As ULong
        Public Sub New(Name As String)
            _name = Name
        End Sub
        ReadOnly Property Name As String
            Get
                Return _name
            End Get
        End Property
        Public Property Offset As ULong
            Get
                Return _offset
            End Get
            Set(value As ULong)
                _offset = value
            End Set
        End Property
        Public Property Length As ULong
            Get
                Return _length
            End Get
            Set(value As ULong)
                _length = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Read-only lattice description of one phase built by GetPhases; ExportCTF writes its fields
    ''' as A;B;C, Alpha;Beta;Gamma, Name, LaueClass, SpaceGroup.
    ''' </summary>
    Public Class Phase

        Dim _name As String
        Dim _a As Single
        Dim _b As Single
        Dim _c As Single
        Dim _alpha As Single
        Dim _beta As Single
        Dim _gamma As Single
        Dim _spacegroup As Integer
        Dim _laueclass As Integer

        Sub New(name As String, a As Single, b As Single, c As Single, alpha As Single, beta As Single, gamma As Single, spacegroup As Integer, laueclass As Integer)
            _name = name
            _a = a
            _b = b
            _c = c
            _alpha = alpha
            _beta = beta
            _gamma = gamma
            _spacegroup = spacegroup
            _laueclass = laueclass
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return _name
            End Get
        End Property

        Public ReadOnly Property A As Single
            Get
                Return _a
            End Get

        End Property

        Public ReadOnly Property B As Single
            Get
                Return _b
            End Get

        End Property

        Public ReadOnly Property C As Single
            Get
                Return _c
            End Get

        End Property

        Public ReadOnly Property Alpha As Single
            Get
                Return _alpha
            End Get

        End Property

        Public ReadOnly Property Beta As Single
            Get
                Return _beta
            End Get

        End Property

        Public ReadOnly Property Gamma As Single
            Get
                Return _gamma
            End Get

        End Property

        Public ReadOnly Property SpaceGroup As Integer
            Get
                Return _spacegroup
            End Get
        End Property

        Public ReadOnly Property LaueClass As Integer
            Get
                Return _laueclass
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Map geometry and acquisition values filled by FillMapInfo. PatternsInFile is set by
    ''' FindIndex only when a FrameData index entry is found.
    ''' </summary>
    Public Class MapInfo
        Dim _width As Integer
        Dim _height As Integer
        Dim _pixelsizeX As Single
        Dim _pixelsizeY As Single
        Dim _PatternWidth As Integer
        Dim _PatternHeight As Integer
        Dim _ImageIndex As Integer
        Dim _NbBit As Integer
        Dim _PatternsInFile As Boolean
        Dim _Mag As Integer
        Dim _EHT As Single

        Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value
            End Set
        End Property
        Property Height As Integer
            Get
                Return _height
            End Get
            Set(value As Integer)
                _height = value
            End Set
        End Property

        Property PixelSizeX As Single
            Get
                Return _pixelsizeX
            End Get
            Set(value As Single)
                _pixelsizeX = value
            End Set
        End Property
        Property PixelSizeY As Single
            Get
                Return _pixelsizeY
            End Get
            Set(value As Single)
                _pixelsizeY = value
            End Set
        End Property

        Property PatternWidth As Integer
            Get
                Return _PatternWidth
            End Get
            Set(value As Integer)
                _PatternWidth = value
            End Set
        End Property

        Property PatternHeight As Integer
            Get
                Return _PatternHeight
            End Get
            Set(value As Integer)
                _PatternHeight = value
            End Set
        End Property

        Property ImageIndex As Integer
            Get
                Return _ImageIndex
            End Get
            Set(value As Integer)
                _ImageIndex = value
            End Set
        End Property

        Property NbBit As Integer
            Get
                Return _NbBit
            End Get
            Set(value As Integer)
                _NbBit = value
            End Set
        End Property

        Property PatternsInFile As Boolean
            Get
                Return _PatternsInFile
            End Get
            Set(value As Boolean)
                _PatternsInFile = value
            End Set
        End Property

        Property Mag As Integer
            Get
                Return _Mag
            End Get
            Set(value As Integer)
                _Mag = value
            End Set
        End Property

        Property EHT As Single
            Get
                Return _EHT
            End Get
            Set(value As Single)
                _EHT = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Zero-based FrameData block numbers where GetSectionPieges found the SectionError marker, in
    ''' ascending file order. The array starts as a single zero element, and the scan overwrites it
    ''' from index 0.
    ''' </summary>
    Dim SectionPieges As Integer() = New Integer(0) {}
    ''' <summary>
    ''' Set only after a complete marker scan; GetPattern refuses to run while it is False.
    ''' </summary>
    Dim _SectionPiegesChecked As Boolean = False
    Dim _MapInfo As MapInfo
    Dim _FileName As String

    Dim _phi1 As Single()
    Dim _phi2 As Single()
    Dim _phi3 As Single()
    Dim _BC As Single()
    Dim _Nbandes As Integer()
    Dim _MAD As Single()
    Dim _Phase As Integer()
    Dim _Mask As Boolean()
    ''' <summary>
    ''' For each point set in _Mask, its rank among set points in row-major order; unset points stay
    ''' 0.
    ''' </summary>
    Dim _MaskIndex As ULong()
    Dim _ImageSEM As Byte()
    Dim _PhaseList As New List(Of Phase)

    ''' <summary>
    ''' Offset added to every block position: the data of section block n starts at (Offset + n + 1)
    ''' * SectionLength + IndexStart.
    ''' </summary>
    Const IndexStart As Integer = 312
    ''' <summary>
    ''' With 5 * SectionLength, fixes how many leading bytes FindIndex searches for section names.
    ''' </summary>
    Const SectionStart As Integer = 280
    Const PI As Double = Math.PI
    ''' <summary>
    ''' Int32 value compared 8 bytes before the data start of FrameData blocks; a match marks a
    ''' block that pattern reads must step over.
    ''' </summary>
    Const SectionError As Integer = 12353570

    ''' <summary>
    ''' The index order here (0 SEMImage, 1 IndexingResults, 2 ShownPhaseList, 3 Auxiliarien, 4
    ''' CameraConfiguration, 5 FrameData) is what the SectionList(n) lookups elsewhere rely on.
    ''' </summary>
    Public Sub New()
        SectionList.Add(New Section("SEMImage"))
        SectionList.Add(New Section("IndexingResults"))
        SectionList.Add(New Section("ShownPhaseList"))
        SectionList.Add(New Section("Auxiliarien"))
        SectionList.Add(New Section("CameraConfiguration"))
        SectionList.Add(New Section("FrameData"))
    End Sub

    Public Sub GetEBSDData(FileName As String)
        _FileName = FileName
        _MapInfo = New MapInfo
        _PhaseList.Clear()
        SectionPieges = New Integer(0) {}
        _SectionPiegesChecked = False
        ' Offsets and lengths from a previous file would otherwise survive for any section missing
        ' from this one, such as FrameData.
        For Each Sec In SectionList
            Sec.Offset = 0
            Sec.Length = 0
        Next
        Dim reader As New BinaryReader(New FileStream(FileName, FileMode.Open, FileAccess.Read))
        Try
            ' GetSectionLength must come first because FindIndex sizes its search with
            ' SectionLength. FindIndex fills the section positions every later step reads, and
            ' FillMapInfo sizes the arrays that GetEBSDData and GetSEMImage write. FindEBSDdata
            ' moves the IndexingResults Offset that GetEBSDData starts from, so it must come
            ' before GetEBSDData.
            GetSectionLength(reader)
            FindIndex(reader)
            CheckFileStructure(reader)
            FillMapInfo(reader)
            FindEBSDdata(reader)
            GetSEMImage(reader)
            GetEBSDData(reader)
            GetPhases(reader)
        Finally
            ' Runs after success and after any exception, so the file is released either way.
            reader.Close()
        End Try

    End Sub

    ''' <summary>
    ''' The block size is the UInt32 at byte 296. It must exceed 32 so a block holds data, and it
    ''' may not exceed the file size.
    ''' </summary>
    Private Sub GetSectionLength(ByRef reader As BinaryReader)
        reader.BaseStream.Position = 296
        SectionLength = reader.ReadUInt32
        If SectionLength <= 32 OrElse SectionLength > CULng(reader.BaseStream.Length) Then
            Throw New Exception("BCF file format error")
        End If
    End Sub

    ''' <summary>
    ''' Same index scan as FindIndex, except that the FrameData name always sets PatternsInFile to
    ''' False and its entry is not read. GetEBSDData calls FindIndex, not this method.
    ''' </summary>
    Private Sub FindIndex_Modified_DRADETIX(ByRef reader As BinaryReader)
        reader.BaseStream.Position = 0


        Dim pos As ULong
        Dim IndStr As String = Encoding.GetEncoding(1252).GetString(reader.ReadBytes(CInt(SectionStart + 5 * SectionLength - 1)))

        For Each Sec In SectionList
            Try
                pos = CULng(IndStr.IndexOf(Sec.Name, 0))
            Catch ex As Exception
                If Sec.Name <> "FrameData" Then
                    Throw New Exception("BCF file format error")
                End If
            End Try


            If Sec.Name = "FrameData" Then
                _MapInfo.PatternsInFile = False
            ElseIf pos > 0 Then
                reader.BaseStream.Position = pos - 224
                Sec.Offset = reader.ReadUInt32
                Sec.Length = reader.ReadUInt64

                If Sec.Name = "FrameData" Then
                    _MapInfo.PatternsInFile = True
                End If

            End If

        Next

    End Sub

    ''' <summary>
    ''' Finds each section name in the leading bytes of the file and reads that section's block
    ''' number and length at a fixed distance before the name.
    ''' </summary>
    Private Sub FindIndex(ByRef reader As BinaryReader)
        reader.BaseStream.Position = 0


        Dim pos As ULong
        ' Code page 1252 maps each byte to one character, so a character index in IndStr equals a
        ' byte offset in the file.
        Dim IndStr As String = Encoding.GetEncoding(1252).GetString(reader.ReadBytes(CInt(SectionStart + 5 * SectionLength - 1)))

        For Each Sec In SectionList
            Try
                ' A name that is absent makes IndexOf return -1, which CULng rejects with an
                ' overflow. The catch accepts that only for FrameData and throws a format error
                ' for any other section.
                pos = CULng(IndStr.IndexOf(Sec.Name, 0))
            Catch ex As Exception
                pos = 0
                If Sec.Name <> "FrameData" Then
                    Throw New Exception("BCF file format error")
                End If
            End Try

            ' A name found at position 0 is treated like a missing one, and the section keeps
            ' Offset 0 and Length 0.
            If pos > 0 Then
                ' The entry holds a UInt32 block number followed by a UInt64 data length.
                reader.BaseStream.Position = pos - 224
                Sec.Offset = reader.ReadUInt32
                Sec.Length = reader.ReadUInt64
                If Sec.Name = "FrameData" Then
                    _MapInfo.PatternsInFile = True
                End If
            End If


        Next

    End Sub

    ''' <summary>
    ''' Concatenates a section's data across blocks, skipping the 32-byte gaps. Example with
    ''' SectionLength 8192, Offset 10 and Length 10000: first read at 11*8192+312 = 90424 for 8160
    ''' bytes, leaving 1840; the second read at 12*8192+312 = 98616 takes the last 1840.
    ''' </summary>
    Private Function ReadSection(ByVal section As Section, ByRef reader As BinaryReader) As String
        Dim cpt As ULong = 0
        Dim length As ULong = section.Length
        Dim CurrentString As String = ""
        Do While length <> 0
            reader.BaseStream.Position = (section.Offset + cpt + 1) * SectionLength + IndexStart
            If reader.BaseStream.Position >= reader.BaseStream.Length Then
                Throw New Exception("BCF file format error")
            End If
            ' While more than one block's data remains, the whole block is taken and the block
            ' counter advances.
            If length > SectionLength - 32 Then
                CurrentString = CurrentString & Encoding.GetEncoding(1252).GetString(reader.ReadBytes(CInt(SectionLength - 32)))
                length = CULng(length - (SectionLength - 32))
                cpt = CULng(cpt + 1)
            Else
                ' The final partial block holds whatever Length leaves after the full blocks
                ' already read.
                CurrentString = CurrentString & Encoding.GetEncoding(1252).GetString(reader.ReadBytes(CInt(section.Length - cpt * (SectionLength - 32))))
                length = 0

            End If
        Loop
        Return CurrentString
    End Function

    ''' <summary>
    ''' Cuts the text after the last '&gt;' so the zero padding of the final block does not reach
    ''' the XML parser; text with no '&gt;' becomes empty and Parse throws.
    ''' </summary>
    Private Function ReadXMLData(text As String) As XDocument
        Dim NewText As String = text.Substring(0, text.LastIndexOf(">") + 1)
        Return XDocument.Parse(NewText)
    End Function

    ''' <summary>
    ''' Parses three XML sections and discards the results, so a malformed section fails the load
    ''' before any map data is filled.
    ''' </summary>
    Private Sub CheckFileStructure(ByRef reader As BinaryReader)
        ReadXMLData(ReadSection(SectionList(0), reader))
        ReadXMLData(ReadSection(SectionList(2), reader))
        ReadXMLData(ReadSection(SectionList(4), reader))
    End Sub

    ''' <summary>
    ''' Value on the Descendants sequence gives the text of the first matching element only.
    ''' </summary>
    Friend Shared Function GetXmlDataBase64(ByRef XmlDoc As XDocument, Balise As XName) As Byte()
        Return Convert.FromBase64String(XmlDoc.Descendants(Balise).Value())
    End Function

    Friend Shared Function GetXmlData(ByRef XmlDoc As XDocument, Balise As XName) As String
        Return XmlDoc.Descendants(Balise).Value
    End Function

    ''' <summary>
    ''' Fills MapInfo from the first section's XML, the camera XML and the Auxiliarien key=value
    ''' text, then sizes the per-point arrays.
    ''' </summary>
    Private Sub FillMapInfo(ByRef reader As BinaryReader)
        Dim XmlDoc As XDocument
        XmlDoc = ReadXMLData(ReadSection(SectionList(0), reader))
        Dim CameraConfig As XDocument = ReadXMLData(ReadSection(SectionList(4), reader))
        Dim SemImage As String = ReadSection(SectionList(3), reader)

        ' Splitting on CR and LF with empty entries removed turns CRLF line ends into single
        ' breaks, so the line numbers below count non-empty lines only.
        Dim lines() As String = SemImage.Split(vbCrLf.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
        _MapInfo.Width = CType(lines(3).Split("=")(1), Integer)
        _MapInfo.Height = CType(lines(4).Split("=")(1), Integer)
        Dim BinFactor As Integer = CType(lines(0).Split("=")(1), Integer)

        _MapInfo.PixelSizeX = CType(GetXmlData(XmlDoc, "XCalibration"), Single) * BinFactor
        _MapInfo.PixelSizeY = CType(GetXmlData(XmlDoc, "YCalibration"), Single) * BinFactor

        _MapInfo.PatternWidth = CInt((GetXmlData(CameraConfig, "ImageWidth")))
        _MapInfo.PatternHeight = CInt((GetXmlData(CameraConfig, "ImageHeight")))
        _MapInfo.ImageIndex = CInt(GetXmlData(CameraConfig, "ImageIndex"))
        ' Only the part of PixelFormat after its first four characters is parsed as the bit depth,
        ' so that part must be an integer.
        _MapInfo.NbBit = CInt(GetXmlData(CameraConfig, "PixelFormat").Substring(4, GetXmlData(CameraConfig, "PixelFormat").Length - 4))

        _MapInfo.Mag = CInt(GetXmlData(XmlDoc, "Magnification"))
        ' Rounded to one decimal, e.g. 19.96 becomes 20.0.
        _MapInfo.EHT = Math.Round(CType(GetXmlData(XmlDoc, "Energy"), Single), 1)

        ' Rejects empty sizes and a map larger than the decoded image byte count, which guarantees
        ' GetSEMImage at least one byte per pixel; CLng keeps the product from overflowing
        ' Integer.
        If _MapInfo.Width <= 0 OrElse _MapInfo.Height <= 0 OrElse CLng(_MapInfo.Width) * _MapInfo.Height > GetXmlDataBase64(XmlDoc, "Data").Length Then
            Throw New Exception("BCF file format error")
        End If

        ' The argument is an upper bound, so each array gets exactly Width*Height elements, e.g.
        ' 30000 for a 200x150 map.
        SizeArray(_MapInfo.Width * _MapInfo.Height - 1)
    End Sub

    ''' <summary>
    ''' Adds one Phase per ClassInstance of type TEBSDExtPhaseEntry, in document order. Dim and
    ''' Angles are comma-separated triples, and IT is the space group number.
    ''' </summary>
    Private Sub GetPhases(ByRef reader As BinaryReader)
        For Each Pha In ReadXMLData(ReadSection(SectionList(2), reader)).Descendants("ClassInstance").Where(Function(x) x.Attribute("Type").Value = "TEBSDExtPhaseEntry").Select(Function(x) x)
            Dim PhaName As String = Pha.Attribute("Name").Value
            Dim Dim1 As String() = Pha.Descendants("Dim").Value.Split(",")
            Dim Angle As String() = Pha.Descendants("Angles").Value.Split(",")
            Dim IT As Integer = Pha.Descendants("IT").Value()
            Dim LaueClass As Integer = GetLaueClassFromSpaceGroup(IT)

            _PhaseList.Add(New Phase(PhaName, CType(Dim1(0), Single), CType(Dim1(1), Single), CType(Dim1(2), Single), CType(Angle(0), Single), CType(Angle(1), Single), CType(Angle(2), Single), IT, LaueClass))
        Next

    End Sub
    ''' <summary>
    ''' Shifts the IndexingResults block Offset forward by probing 128 bytes at a time. A section
    ''' shorter than one block is probed at its middle, and Offset advances while those bytes are
    ''' all zero. A longer one is probed just past its data end, and Offset advances while those
    ''' bytes are not all zero.
    ''' </summary>
    Private Sub FindEBSDdata(ByRef reader As BinaryReader)
        Dim EBSDIndexSection As Section = SectionList(1)
        Dim Nreads As Integer = CInt((EBSDIndexSection.Length \ (SectionLength - 32)))

        If EBSDIndexSection.Length < SectionLength Then
            reader.BaseStream.Position = (EBSDIndexSection.Offset * SectionLength) + IndexStart + CInt(EBSDIndexSection.Length / 2)
            While reader.ReadBytes(128).Max = 0
                EBSDIndexSection.Offset += 1
                reader.BaseStream.Position = (EBSDIndexSection.Offset * SectionLength) + IndexStart + CInt(EBSDIndexSection.Length / 2)
            End While

        Else
            ' Data end here is Length plus 32 bytes for each block boundary crossed, counted by
            ' Nreads.
            reader.BaseStream.Position = (EBSDIndexSection.Offset * SectionLength) + IndexStart + EBSDIndexSection.Length + (Nreads * 32)
            While reader.ReadBytes(128).Max <> 0
                EBSDIndexSection.Offset += 1
                reader.BaseStream.Position = (EBSDIndexSection.Offset * SectionLength) + IndexStart + EBSDIndexSection.Length + (Nreads * 32)
            End While
        End If
        EBSDIndexSection = Nothing
    End Sub

    ''' <summary>
    ''' Reads the whole IndexingResults area, with its 32-byte gaps, into memory and decodes 30-byte
    ''' records, including records split across a gap, then builds MaskIndex.
    ''' </summary>
    Private Sub GetEBSDData(ByRef reader As BinaryReader)

        Dim EBSDIndexSection As Section = SectionList(1)
        ' Starts at Offset * SectionLength without the extra block ReadSection adds, using the
        ' Offset as adjusted by FindEBSDdata.
        reader.BaseStream.Position = (EBSDIndexSection.Offset * SectionLength) + IndexStart
        ' Number of full blocks spanned, hence the number of 32-byte gaps inside the area read.
        Dim Nreads As Integer = CInt((EBSDIndexSection.Length \ (SectionLength - 32)))
        ' Ensures the file holds the data plus all its gaps before the byte count is passed to
        ' ReadBytes.
        If reader.BaseStream.Position > reader.BaseStream.Length OrElse EBSDIndexSection.Length + CULng(Nreads) * 32UL > CULng(reader.BaseStream.Length - reader.BaseStream.Position) Then
            Throw New Exception("BCF file format error")
        End If
        Dim EBSDIndexArea As Byte() = reader.ReadBytes(CInt(EBSDIndexSection.Length + Nreads * 32))
        ' Physical end of the current block's data inside EBSDIndexArea; the physical index of
        ' logical byte i is i + CptSection * 32.
        Dim SectionLengthreal As ULong = SectionLength - 32
        ' Holds one record reassembled from both sides of a gap.
        Dim EBSDIndexByte As Byte() = New Byte(29) {}

        Dim i As ULong = 0
        Dim j As Integer
        Dim CptSection As Integer = 0
        Dim k As ULong = (EBSDIndexSection.Length - 1)
        While i <= k
            ' Processes pending Windows Forms messages so the UI stays responsive, which lets UI
            ' events run during the load.
            Application.DoEvents()
            ' A record straddles when its last byte reaches the block end. With SectionLength 4096
            ' (4064 data bytes), the record at i = 4050 takes 14 bytes from 4050..4063 and the
            ' remaining 16 from 4096 onward, past the 32-byte gap.
            If i + 29 + CptSection * 32 >= SectionLengthreal Then
                j = 0
                While (i + CptSection * 32 + j < SectionLengthreal)
                    EBSDIndexByte(j) = EBSDIndexArea(i + CptSection * 32 + j)
                    j = j + 1
                End While

                ' Copies the rest of the record from just after the gap; a record starting exactly
                ' at the block end takes all 30 bytes here.
                Do
                    EBSDIndexByte(j) = EBSDIndexArea(i + (CptSection + 1) * 32 + j)
                    j = j + 1
                Loop While (j <= 29)

                CptSection += 1
                ' The next block's data ends one full SectionLength further on in physical
                ' positions.
                SectionLengthreal += SectionLength
                FillEBSDArray(EBSDIndexByte, 0)

            Else
                ' Records wholly inside a block are decoded in place, at their physical offset.
                FillEBSDArray(EBSDIndexArea, CULng(i + CptSection * 32))
            End If
            i = CULng(i + 30)
        End While

        EBSDIndexSection = Nothing
        ' Ranks set mask points in row-major order, e.g. a mask F,T,F,T gives MaskIndex 0 and 1 at
        ' points 1 and 3.
        j = 0
        Dim k1 As ULong = (_Mask.Length - 1)
        i = 0
        While i <= k1
            If _Mask(CInt(i)) Then
                _MaskIndex(CInt(i)) = CULng(j)
                j += 1

            End If
            i += 1
        End While
    End Sub

    ''' <summary>
    ''' Decodes one 30-byte record at index: UInt16 x at 0, UInt16 y at 2, Single BC at 4, Singles
    ''' at 10, 14 and 18 for the angles, UInt16 phase at 22, UInt16 band count at 24 and Single MAD
    ''' at 26.
    ''' </summary>
    Private Sub FillEBSDArray(ByRef data As Byte(), ByVal index As ULong)
        Dim i = BitConverter.ToUInt16(data, index)
        Dim j As Integer = BitConverter.ToUInt16(data, index + 2)

        ' Row-major point index, e.g. x 5, y 2 on a 100-wide map gives 205.
        Dim num As Integer = i + j * _MapInfo.Width

        ' An x outside the width or a point beyond the map aborts the load rather than writing to
        ' another row or out of range.
        If i >= _MapInfo.Width OrElse num >= _Mask.Length Then
            Throw New Exception("BCF file format error")
        End If

        _Mask(num) = True
        _BC(num) = BitConverter.ToSingle(data, index + 4)
        ' phi1 and phi3 are pi minus the stored values at offsets 18 and 10, while phi2 is stored
        ' unchanged. Negative results are lifted by 2*pi, so phi1 and phi3 end up in [0, 2*pi) for
        ' inputs within [-pi, pi].
        _phi1(num) = CType(Math.PI - BitConverter.ToSingle(data, index + 18), Single)
        _phi2(num) = BitConverter.ToSingle(data, index + 14)
        _phi3(num) = CType(Math.PI - BitConverter.ToSingle(data, index + 10), Single)
        If _phi1(num) < 0 Then
            _phi1(num) += 2 * Math.PI
        End If

        If _phi3(num) < 0 Then
            _phi3(num) += 2 * Math.PI
        End If


        ' Raw phase 65535 becomes 0, and every other raw value n becomes n + 1, e.g. 0 becomes 1.
        If (BitConverter.ToUInt16(data, index + 22) = 65535) Then
            _Phase(num) = 0
        Else
            _Phase(num) = BitConverter.ToUInt16(data, index + 22) + 1
        End If

        _Nbandes(num) = BitConverter.ToUInt16(data, index + 24)
        _MAD(num) = BitConverter.ToSingle(data, index + 26)

    End Sub

    ''' <summary>
    ''' size is the last valid index; every per-point array gets size + 1 elements, and ReDim clears
    ''' earlier contents.
    ''' </summary>
    Private Sub SizeArray(ByVal size As ULong)
        ReDim _phi1((size))
        ReDim _phi2(size)
        ReDim _phi3(size)
        ReDim _BC(size)
        ReDim _Nbandes(size)
        ReDim _MAD(size)
        ReDim _Phase(size)
        ReDim _ImageSEM(CInt(size))
        ReDim _Mask(size)
        ReDim _MaskIndex(size)
    End Sub

    ''' <summary>
    ''' Keeps only the last byte of each pixel of the base64 image data in the first section.
    ''' </summary>
    Private Sub GetSEMImage(ByRef reader As BinaryReader)
        Dim XmlDoc As XDocument = ReadXMLData(ReadSection(SectionList(0), reader))
        Dim ImageData As Byte() = GetXmlDataBase64(XmlDoc, "Data")
        ' Bytes per pixel by integer division, e.g. 20000 bytes for a 100x100 map gives 2, so
        ' pixel i takes byte 2*i + 1.
        Dim NbByte As Integer = ImageData.Length \ (_MapInfo.Width * _MapInfo.Height)
        Dim i As Integer = 0
        Dim k As Integer = (_MapInfo.Width * _MapInfo.Height - 1)

        While i <= k
            ImageSEM(i) = ImageData(NbByte * i + NbByte - 1)
            i += 1
        End While

    End Sub

    ''' <summary>
    ''' Scans FrameData blocks for the SectionError marker and records their numbers; this does
    ''' nothing when the file has no patterns.
    ''' </summary>
    Public Sub GetSectionPieges()
        If _MapInfo.PatternsInFile Then
            Dim reader As New BinaryReader(New FileStream(_FileName, FileMode.Open, FileAccess.Read))
            ' The first probe is 8 bytes before the data of FrameData block 1, and the data of
            ' block 0 is not probed.
            reader.BaseStream.Position = ((SectionList(5).Offset + 2) * SectionLength) + IndexStart - 8
            Dim cpt As Integer = 0
            Try
                While reader.BaseStream.Position < reader.BaseStream.Length

                    If reader.ReadInt32 = SectionError Then
                        ReDim Preserve SectionPieges(cpt)
                        ' After the read, Position is (Offset + k) * SectionLength + 308 for probe
                        ' k, so this yields k - 1, the block whose data starts 8 bytes after the
                        ' marker; the first probe gives 1.
                        SectionPieges(cpt) = CInt((reader.BaseStream.Position + 4 - 312) \ SectionLength - 1 - SectionList(5).Offset)
                        cpt += 1
                    End If
                    ' Together with the 4 bytes just read, this advances exactly one block per
                    ' probe.
                    reader.BaseStream.Position += (SectionLength - 4)

                End While
                _SectionPiegesChecked = True
                reader.Close()
            Catch ex As Exception
                reader.Close()
                Exit Sub
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Appends the raw bytes of every pattern, without their 25-byte headers, to FileName in
    ''' storage order.
    ''' </summary>
    Public Sub WritePattern(FileName As String)

        If Not IsNothing(_MapInfo) Then
            If _MapInfo.PatternsInFile Then

                Dim reader As New BinaryReader(New FileStream(_FileName, FileMode.Open, FileAccess.Read))
                Dim writer As New BinaryWriter(New FileStream(FileName, FileMode.Append))
                ' Bytes per pattern, e.g. 160 x 120 at 8 bits gives 19200.
                Dim length As Int64 = _MapInfo.PatternWidth * _MapInfo.PatternHeight * _MapInfo.NbBit \ 8
                ' When a block holds exactly a 25-byte header plus one pattern, each block is read
                ' directly, one pattern per block.
                If SectionLength = length + 25 + 32 Then
                    ' The pattern count is the FrameData length divided by the header-plus-pattern
                    ' size.
                    For i2 As Int64 = 0 To CType(SectionList(5).Length \ (length + 25) - 1, Int64)
                        Application.DoEvents()
                        reader.BaseStream.Position = ((SectionList(5).Offset + i2 + 1) * SectionLength) + IndexStart + 25
                        writer.Write(reader.ReadBytes(CInt(length)))
                    Next
                Else

                    ' Otherwise patterns and headers run back to back across blocks, e.g. 100000
                    ' bytes at 8160 per block gives 13 blocks. The loop handles the first 12, and
                    ' the last one follows after the loop.
                    Dim nblec As ULong = CType(Math.Ceiling(SectionList(5).Length / (SectionLength - 32)), ULong)
                    Dim i2 As ULong
                    Dim BytesRead As Integer = 0
                    Dim BytesToRead As ULong = CType(length, ULong)
                    Dim CptPiege As Integer = 0
                    For i2 = 0 To nblec - 2
                        Application.DoEvents()
                        ' Each marker found shifts all later block reads one block further.
                        reader.BaseStream.Position = ((SectionList(5).Offset + i2 + 1 + CptPiege) * SectionLength) + IndexStart
                        reader.BaseStream.Position -= 8
                        If reader.ReadInt32 = SectionError Then
                            CptPiege += 1
                        End If
                        reader.BaseStream.Position += 4

                        ' BytesRead counts how much of the next 25-byte header was already passed
                        ' at the end of the previous block; a block starting mid-header skips the
                        ' rest before copying pattern bytes.
                        If BytesRead < 25 Then
                            reader.BaseStream.Position += (25 - BytesRead)
                            writer.Write(reader.ReadBytes(CInt(SectionLength - 32 - (25 - BytesRead))))
                            BytesToRead = CULng(BytesToRead - (SectionLength - 32 - (25 - BytesRead)))
                            BytesRead = 25
                        ElseIf (BytesToRead + 25) = (SectionLength - 32) Then
                            writer.Write(reader.ReadBytes(CInt(BytesToRead)))
                            BytesToRead = CType(length, ULong)
                            BytesRead = 25

                        ElseIf (BytesToRead + 25) < (SectionLength - 32) Then
                            writer.Write(reader.ReadBytes(CInt(BytesToRead)))
                            reader.BaseStream.Position += 25
                            BytesRead = 25
                            writer.Write(reader.ReadBytes(CInt(SectionLength - 32 - 25 - BytesToRead)))
                            BytesToRead = CULng(length - (SectionLength - 32 - 25 - BytesToRead))
                        ElseIf BytesToRead < (SectionLength - 32) Then
                            writer.Write(reader.ReadBytes(CInt(BytesToRead)))
                            BytesRead = CInt(SectionLength - 32 - BytesToRead)
                            BytesToRead = CType(length, ULong)
                        Else
                            writer.Write(reader.ReadBytes(CInt(SectionLength - 32)))
                            BytesToRead = CULng(BytesToRead - (SectionLength - 32))
                        End If
                    Next
                    ' After the For loop i2 equals nblec - 1, so this addresses the last block,
                    ' from which only the remaining bytes are taken.
                    reader.BaseStream.Position = ((SectionList(5).Offset + i2 + 1 + CptPiege) * SectionLength) + IndexStart
                    writer.Write(reader.ReadBytes(CInt(BytesToRead)))
                End If
                reader.Close()
                writer.Close()

            Else
                Throw New Exception("No pattern in file")
            End If
        Else
            Throw New Exception("GetEBSDData function must be called before !")
        End If
    End Sub
    ''' <summary>
    ''' Returns pattern i, counted from 0 in storage order, as raw bytes. It needs GetEBSDData and a
    ''' completed GetSectionPieges.
    ''' </summary>
    Public Function GetPattern(i As ULong) As Byte()
        If Not IsNothing(_MapInfo) Then

            If _MapInfo.PatternsInFile Then
                If _SectionPiegesChecked Then

                    Dim reader As New BinaryReader(New FileStream(_FileName, FileMode.Open, FileAccess.Read))
                    Dim length As Int64 = _MapInfo.PatternWidth * _MapInfo.PatternHeight * _MapInfo.NbBit \ 8
                    Dim data As Byte() = New Byte(length - 1) {}
                    Dim OffsetPosPiege As Integer = 0
                    ' One pattern per block. OffsetPosPiege becomes the number of leading marker
                    ' entries not above i, and each one pushes the read one block further; markers
                    ' {3} with i = 5 read FrameData block 7.
                    If SectionLength = length + 25 + 32 Then
                        For OffsetPosPiege = 0 To SectionPieges.Length - 1
                            If i < SectionPieges(OffsetPosPiege) Then
                                Exit For
                            End If

                        Next

                        reader.BaseStream.Position = ((SectionList(5).Offset + i + 1 + OffsetPosPiege) * SectionLength) + IndexStart + 25
                        data = reader.ReadBytes(CInt(length))
                        reader.Close()
                        Return data
                    Else

                        Dim ByteRestant As Integer = 0
                        Dim ByteAlire As ULong = CType(length, ULong)

                        Dim Buffer1() As Byte
                        Dim Buffer2() As Byte
                        Dim Buffer3() As Byte
                        ' Packed layout: pattern i starts at logical byte i * (length + 25) of
                        ' FrameData. With 8160 data bytes per block and length 19200, pattern 1
                        ' starts at 19225, which falls in block 2.
                        Dim PosBuffer As ULong = CULng(i * (length + 25))
                        Dim NbSectionToRead As ULong = CULng(PosBuffer \ (SectionLength - 32))
                        For OffsetPosPiege = 0 To SectionPieges.Length - 1
                            If NbSectionToRead < SectionPieges(OffsetPosPiege) Then
                                Exit For
                            End If
                        Next
                        ' Adds one 32-byte gap per block skipped, landing on the header of pattern
                        ' i inside its block.
                        reader.BaseStream.Position = ((SectionList(5).Offset + 1 + OffsetPosPiege) * SectionLength) + IndexStart + PosBuffer + NbSectionToRead * 32
                        ' Bytes left in that block from the header start; in the example 8160 -
                        ' 2905 = 5255.
                        Dim PosSectionToRead As Decimal = SectionLength - 32 - (reader.BaseStream.Position - (((SectionList(5).Offset + 1 + NbSectionToRead + OffsetPosPiege) * SectionLength) + IndexStart))
                        ' If more than the header remains, the header is skipped and the rest of
                        ' the block becomes Buffer1 (5230 bytes in the example). Otherwise the
                        ' header straddles the block end, and ByteRestant records how much of it
                        ' was passed.
                        If PosSectionToRead > 25 Then
                            ByteRestant = 25
                            reader.BaseStream.Position += 25
                            Buffer1 = reader.ReadBytes(CInt(PosSectionToRead - 25))
                            ByteAlire = CULng(ByteAlire - (PosSectionToRead - 25))
                        Else
                            ByteRestant = CInt(PosSectionToRead)
                            reader.BaseStream.Position += PosSectionToRead
                        End If
                        ' Moves past the 32-byte gap to the next block's data, and past one extra
                        ' block when that block is marked.
                        If OffsetPosPiege = SectionPieges.Length Then
                            reader.BaseStream.Position += 32
                        Else
                            If NbSectionToRead + 1 < SectionPieges(OffsetPosPiege) Then
                                reader.BaseStream.Position += 32
                            Else
                                reader.BaseStream.Position += (SectionLength + 32)
                                OffsetPosPiege += 1
                            End If
                        End If

                        ' The second block supplies Buffer2, after skipping whatever part of the
                        ' header was left over; in the example it takes 8160 bytes, leaving 5810.
                        If ByteRestant = 25 Then
                            If ByteAlire > (SectionLength - 32) Then
                                Buffer2 = reader.ReadBytes(CInt(SectionLength - 32))
                                ByteAlire = CULng(ByteAlire - (SectionLength - 32))
                            Else
                                Buffer2 = reader.ReadBytes(CInt(ByteAlire))
                                ByteAlire = 0

                            End If
                        Else
                            reader.BaseStream.Position += (25 - ByteRestant)
                            If ByteAlire > ((SectionLength - 32) - (25 - ByteRestant)) Then
                                Buffer2 = reader.ReadBytes(CInt(SectionLength - 32 - (25 - ByteRestant)))
                                ByteAlire = CULng(ByteAlire - ((SectionLength - 32) - (25 - ByteRestant)))
                            Else
                                Buffer2 = reader.ReadBytes(CInt(ByteAlire))
                                ByteAlire = 0
                            End If
                        End If

                        ' Same gap and marker step before the third block.
                        If OffsetPosPiege = SectionPieges.Length Then
                            reader.BaseStream.Position += 32
                        Else
                            If NbSectionToRead + 2 < SectionPieges(OffsetPosPiege) Then
                                reader.BaseStream.Position += 32
                            Else
                                reader.BaseStream.Position += (SectionLength + 32)
                                OffsetPosPiege += 1
                            End If
                        End If

                        ' The third block supplies whatever remains, so a pattern may span up to
                        ' three blocks.
                        If (ByteAlire > (SectionLength - 32)) Then
                            Buffer3 = reader.ReadBytes(CInt(SectionLength - 32))
                            ByteAlire = CULng(ByteAlire - (SectionLength - 32))
                        Else
                            Buffer3 = reader.ReadBytes(CInt(ByteAlire))
                            ByteAlire = 0
                        End If
                        ' Buffer1 exists only when the pattern started in the first block, and
                        ' Buffer3 is appended only if the first two buffers fall short of length.
                        If Not IsNothing(Buffer1) Then
                            Array.ConstrainedCopy(Buffer1, 0, data, 0, Buffer1.Length)
                            Array.ConstrainedCopy(Buffer2, 0, data, Buffer1.Length, Buffer2.Length)
                            If Buffer1.Length + Buffer2.Length < length Then
                                Array.ConstrainedCopy(Buffer3, 0, data, Buffer1.Length + Buffer2.Length, Buffer3.Length)
                            End If
                        Else
                            Array.ConstrainedCopy(Buffer2, 0, data, 0, Buffer2.Length)
                            Array.ConstrainedCopy(Buffer3, 0, data, Buffer2.Length, Buffer3.Length)
                        End If
                        reader.Close()
                        Return data
                    End If

                Else
                    Throw New Exception("GetSectionPieges must be called before")
                End If
            Else
                Throw New Exception("No pattern in file")
            End If
        Else
            Throw New Exception("GetEBSDData function must be called before !")
        End If

    End Function
    ''' <summary>
    ''' Writes a tab-separated text file next to the loaded file. Points whose band count is below
    ''' nb are written with phase 0, error 3 and zero angles and MAD, but with their BC value kept.
    ''' </summary>
    Public Sub ExportCTF(nb As Integer)


        If Not IsNothing(_MapInfo) Then
            ' Replaces the last four characters of the path, e.g. map.bcf becomes map.ctf, and
            ' overwrites any existing file.
            Dim CtfFile As String = Left(_FileName, _FileName.Length - 4) + ".ctf"
            Dim writer As New StreamWriter(New FileStream(CtfFile, FileMode.Create))
            writer.WriteLine("Channel Text File")
            writer.WriteLine("Export by BCFlec library")
            writer.WriteLine("Author" + vbTab + "[Unknown]")
            writer.WriteLine("JobMode" + vbTab + "Grid")
            writer.WriteLine("XCells" & vbTab & MapInformations.Width)
            writer.WriteLine("YCells" & vbTab & MapInformations.Height)
            writer.WriteLine("XStep" & vbTab & MapInformations.PixelSizeX)
            writer.WriteLine("YStep" & vbTab & MapInformations.PixelSizeY)
            writer.WriteLine("AcqE1" + vbTab + "0")
            writer.WriteLine("AcqE2" + vbTab + "0")
            writer.WriteLine("AcqE3" + vbTab + "0")
            writer.WriteLine("Euler angles refer to Sample Coordinate system (CS0)!" + vbTab + "Mag" + vbTab + MapInformations.Mag.ToString("F6") + vbTab + "Coverage" + vbTab + "100" + vbTab + "Device" + vbTab + "0" + vbTab + "KV" + vbTab + MapInformations.EHT.ToString("F6") + vbTab + "TiltAngle" + vbTab + "70" + vbTab + "TiltAxis" + vbTab + "0")
            ' The phase count line is followed by one line per phase in PhaseList order.
            writer.WriteLine("Phases" & vbTab & PhaseList.Count)
            For Each Pha As BCFReader.Phase In PhaseList
                writer.WriteLine(Pha.A & ";" & Pha.B & ";" & Pha.C & vbTab & Pha.Alpha & ";" & Pha.Beta & ";" & Pha.Gamma & vbTab & Pha.Name & vbTab & Pha.LaueClass & vbTab & Pha.SpaceGroup)
            Next
            writer.WriteLine("Phase" & vbTab & "X" & vbTab & "Y" & vbTab & "Bands" & vbTab & "Error" & vbTab & "Euler1" & vbTab & "Euler2" & vbTab & "Euler3" & vbTab & "MAD" & vbTab & "BC" & vbTab & "BS")
            Dim num As Integer
            Dim line As String
            ' Rows run over y and columns over x, matching the row-major point index.
            For i = 0 To (MapInformations.Height - 1)
                For i2 = 0 To (MapInformations.Width - 1)

                    num = i * MapInformations.Width + i2

                    If _Nbandes(num) >= nb Then
                        line = CType(_Phase(num), String) + vbTab
                        ' Positions are column and row times the step sizes; angles below are
                        ' converted from radians to degrees.
                        line &= RoundForFixedLength(i2 * MapInformations.PixelSizeX, 6) & vbTab
                        line &= RoundForFixedLength(i * MapInformations.PixelSizeY, 6) & vbTab
                        line &= CType(_Nbandes(num), String) & vbTab & "0" & vbTab
                        line &= RoundForFixedLength(CType(_phi1(num) * 180 / PI, Single), 6) & vbTab
                        line &= RoundForFixedLength(CType(_phi2(num) * 180 / PI, Single), 6) & vbTab
                        line &= RoundForFixedLength(CType(_phi3(num) * 180 / PI, Single), 6) & vbTab
                        line &= RoundForFixedLength(_MAD(num), 6) & vbTab
                        ' BC is scaled by 255 and converted to Integer.
                        line &= CType(_BC(num) * 255, Integer) & vbTab & "255"
                        writer.WriteLine(line)
                    Else

                        line = "0" & vbTab
                        line &= RoundForFixedLength(i2 * MapInformations.PixelSizeX, 6) & vbTab
                        line &= RoundForFixedLength(i * MapInformations.PixelSizeY, 6) & vbTab
                        line &= "0" & vbTab & "3" & vbTab
                        line &= RoundForFixedLength(0, 6) & vbTab
                        line &= RoundForFixedLength(0, 6) & vbTab
                        line &= RoundForFixedLength(0, 6) & vbTab
                        line &= RoundForFixedLength(0, 6) & vbTab
                        line &= CType(_BC(num) * 255, Integer) & vbTab & "255"
                        writer.WriteLine(line)

                    End If
                Next
            Next
            writer.Close()
        End If
    End Sub
    ''' <summary>
    ''' Formats number as text of exactly length characters using the current culture's decimal
    ''' separator. Zero gives 0. followed by length - 2 zeros, e.g. 0.0000 for 6.
    ''' </summary>
    Private Function RoundForFixedLength(number As Single, length As Integer) As String
        Dim NewNumber As String
        If number = 0 Then
            NewNumber = "0."
            For i = 3 To length
                NewNumber &= "0"
            Next

            Return NewNumber
        End If
        ' Decimals left after the integer part and separator, e.g. 12.3456789 with 6 gives 3
        ' decimals, 12.346. CInt rounds first, so 9.7 counts two digits and becomes 9.7000.
        NewNumber = Math.Round(number, length - CInt(number).ToString.Length - 1).ToString

        Dim Separator As String = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        ' Whole numbers get a separator so the zero padding becomes decimals, e.g. 5 becomes
        ' 5.0000.
        If Not NewNumber.Contains(Separator) Then
            NewNumber &= Separator
        End If

        While NewNumber.Length <> length
            NewNumber &= "0"
        End While
        Return NewNumber
    End Function
    ''' <summary>
    ''' Maps an international space group number to a class number 1 to 11 by upper bounds, e.g. 225
    ''' gives 11 and 194 gives 9. Numbers of 2 or below, including zero, give 1, and any number
    ''' above 230 throws.
    ''' </summary>
    Private Function GetLaueClassFromSpaceGroup(SpaceGroup As Integer) As Integer
        Select Case SpaceGroup
            Case Is <= 2
                Return 1
            Case Is <= 15
                Return 2
            Case Is <= 74
                Return 3
            Case Is <= 88
                Return 4
            Case Is <= 142
                Return 5
            Case Is <= 148
                Return 6
            Case Is <= 167
                Return 7
            Case Is <= 176
                Return 8
            Case Is <= 194
                Return 9
            Case Is <= 206
                Return 10
            Case Is <= 230
                Return 11
            Case Else
                Throw New Exception("Unknown Space Group")
        End Select
    End Function
    ''' <summary>
    ''' This and the map properties below return the reader's own arrays, so writes by a caller
    ''' change the loaded data and are lost on the next GetEBSDData.
    ''' </summary>
    Public ReadOnly Property ImageSEM As Byte()
        Get
            Return _ImageSEM
        End Get
    End Property

    Public ReadOnly Property Phi1Map As Single()
        Get
            Return _phi1
        End Get

    End Property

    Public ReadOnly Property Phi2Map As Single()
        Get
            Return _phi2
        End Get

    End Property

    Public ReadOnly Property Phi3Map As Single()
        Get
            Return _phi3
        End Get

    End Property

    Public ReadOnly Property BCMap As Single()
        Get
            Return _BC
        End Get
    End Property

    Public ReadOnly Property NBandesMap As Integer()
        Get
            Return _Nbandes
        End Get
    End Property

    Public ReadOnly Property MADMap As Single()
        Get
            Return _MAD
        End Get

    End Property

    Public ReadOnly Property PhaseMap As Integer()
        Get
            Return _Phase
        End Get
    End Property

    Public ReadOnly Property PhaseList As List(Of Phase)
        Get
            Return _PhaseList
        End Get
    End Property
    Public ReadOnly Property MapInformations As MapInfo
        Get
            Return _MapInfo
        End Get
    End Property

    Public ReadOnly Property MaskMap As Boolean()
        Get
            Return _Mask
        End Get
    End Property

    ''' <summary>
    ''' Rank of each set point among set points, filled only by GetEBSDData.
    ''' </summary>
    Public ReadOnly Property MaskIndex As ULong()
        Get
            Return _MaskIndex
        End Get
    End Property

    ''' <summary>
    ''' True once GetSectionPieges has finished a full scan of the current file.
    ''' </summary>
    Public ReadOnly Property SectionPiegesChecked As Boolean
        Get
            Return _SectionPiegesChecked
        End Get
    End Property

End Class
