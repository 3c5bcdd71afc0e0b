''' <summary>
''' Models one tensile test: it holds the sample geometry, the raw acquisition channels and a list
''' of curve domains, each of which owns its fit models. UpdateValue turns force and displacement
''' into engineering and true strain and stress, and every later step reads those true curves. The
''' Metal subclass builds an elastic and a plastic domain, finds yield, ultimate strength and
''' elongation on the true curve, places the fitting regions between them, and saves or restores all
''' of this in an HDF5 group layout. DataCount, the raw channels and the sample must be set before
''' UpdateValue, and UpdateValue must run before InitRoi or the ROI restore.
''' </summary>
Public Class TensileTest
#Region "My Members"
    ''' <summary>
    ''' Set once in the constructor, and no setter changes it afterwards.
    ''' </summary>
    ReadOnly _id As String
    Dim _name As String = "My Tensile Test"
    Dim _technician As String = "N/A"
    Dim _color As Color = Color.DodgerBlue
    Dim _sample As New Sample
    Dim _dataFileName As String
    ''' <summary>
    ''' UpdateValue and the Metal scans read indices 0 to DataCount - 1 of the acquisition arrays,
    ''' so it must not exceed their length.
    ''' </summary>
    Dim _dataCount As Integer
    Dim _acquisition As New Acquisition
    ''' <summary>
    ''' Stays Nothing in the base class, so the domain lookups below only work once a subclass fills
    ''' it. Metal puts Elastic at index 0 and Plastic at index 1, and GetYield depends on that
    ''' order.
    ''' </summary>
    Dim _domainList() As CurveDomain

#End Region

#Region "My Constructors"
    Sub New()
        ' Randomize seeds Rnd from the system timer, so two tests created in the same timestamp
        ' still get different suffixes.
        Randomize()
        ' The id is the timestamp text followed directly by the random fraction, with no
        ' separator.
        _id = GetUnixTimestamp().ToString() & Rnd().ToString()
    End Sub
#End Region

#Region "My Properties"
    Public ReadOnly Property Id As String
        Get
            Return _id
        End Get
    End Property

    Public Property Name As String
        Get
            Return _name
        End Get
        Set(value As String)
            _name = value
        End Set
    End Property

    Public Property Color As Color
        Get
            Return _color
        End Get
        Set(value As Color)
            _color = value
        End Set
    End Property

    Public Property Technician As String
        Get
            Return _technician
        End Get
        Set(value As String)
            _technician = value
        End Set
    End Property

    Public Property Sample As Sample
        Get
            Return _sample
        End Get
        Set(value As Sample)
            _sample = value
        End Set
    End Property

    Public Property DataFileName As String
        Get
            Return _dataFileName
        End Get
        Set(value As String)
            _dataFileName = value
        End Set
    End Property

    Public Property DataCount As Integer
        Get
            Return _dataCount
        End Get
        Set(value As Integer)
            _dataCount = value
        End Set
    End Property

    Public Property Acquisition As Acquisition
        Get
            Return _acquisition
        End Get
        Set(value As Acquisition)
            _acquisition = value
        End Set
    End Property

    Public ReadOnly Property DomainList As CurveDomain()
        Get
            Return _domainList
        End Get
    End Property

    ''' <summary>
    ''' Default property, so Me("Elastic") finds the first domain whose name, as text, equals the
    ''' argument. An unknown name gives Nothing, and a member access on that result then fails.
    ''' </summary>
    Default Public ReadOnly Property Item(Name As String) As CurveDomain
        Get
            For Each d In _domainList
                If d.Name.ToString = Name Then
                    Return d
                End If
            Next
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property FitModelList As FitModel()
        Get
            ' Starts from an empty array so Concat can append each domain's models in domain
            ' order. For Metal this gives Linear, Hollomon, Swift, Voce, Bouaziz.
            Dim list As FitModel() = {}
            For Each d In _domainList
                list = list.Concat(d.FitModelList).ToArray
            Next
            ' An empty result is returned as Nothing rather than as an empty array.
            If list.Count > 0 Then
                Return list
            Else
                Return Nothing
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns the first model whose name matches across all domains, or Nothing if none does.
    ''' </summary>
    Public ReadOnly Property FitModel(Name As String) As FitModel
        Get
            For Each f In FitModelList
                If f.Name = Name Then
                    Return f
                End If
            Next
            Return Nothing
        End Get
    End Property
#End Region

#Region "My Methods"

    Public Sub UpdateValue()
        ' Both the gauge length and the section must be positive, which avoids division by zero.
        ' Otherwise the four derived arrays are left as they were.
        If _sample.Length > 0 And _sample.Section > 0 Then
            ' The derived arrays are reallocated to DataCount entries on every call, so earlier
            ' results are discarded.
            _acquisition.EngStrain.Value = New Double(_dataCount - 1) {}
            _acquisition.EngStress.Value = New Double(_dataCount - 1) {}
            _acquisition.TrueStrain.Value = New Double(_dataCount - 1) {}
            _acquisition.TrueStress.Value = New Double(_dataCount - 1) {}
            For i = 0 To _dataCount - 1
                ' Strain is measured from the first displacement sample. Example: with
                ' displacements 0.5 and 1.5 and a length of 10, the engineering strains are 0 and
                ' 0.1.
                _acquisition.EngStrain.Value(i) = (_acquisition.Displacement.Value(i) - _acquisition.Displacement.Value(0)) / _sample.Length
                _acquisition.EngStress.Value(i) = _acquisition.Force.Value(i) / _sample.Section
                ' True strain is ln(1 + e). For e = 0.1 this gives about 0.0953.
                _acquisition.TrueStrain.Value(i) = Math.Log(1 + _acquisition.EngStrain.Value(i))
                ' True stress is s(1 + e). A force of 200 on a section of 10 gives s = 20, and
                ' with e = 0.1 the true stress is 22.
                _acquisition.TrueStress.Value(i) = _acquisition.EngStress.Value(i) * (1 + _acquisition.EngStrain.Value(i))
            Next
        End If
    End Sub
    ''' <summary>
    ''' Does nothing in the base class. Metal overrides it to place the elastic and plastic regions.
    ''' </summary>
    Public Overridable Sub InitRoi()

    End Sub

    ''' <summary>
    ''' Clears the parameters of every model in every domain.
    ''' </summary>
    Public Sub ResetFitModel()
        For Each f In FitModelList
            f.ResetParams()
        Next
    End Sub

#End Region

#Region "Nested Subclasses"
    ''' <summary>
    ''' Specialisation for metals, with one linear elastic fit and four plastic hardening laws.
    ''' </summary>
    Public Class Metal
        Inherits TensileTest
        ''' <summary>
        ''' Each read runs the GetYield scan again, so cache the tuple when it is used several
        ''' times. It returns (index, true strain, true stress).
        ''' </summary>
        Public ReadOnly Property Yield() As (Integer, Single, Single)
            Get
                Return GetYield()
            End Get
        End Property
        Public ReadOnly Property UTS() As (Integer, Single, Single)
            Get
                Return GetUTS()
            End Get
        End Property
        Public ReadOnly Property Stiffness() As Single
            Get
                ' Returns the first parameter of the elastic Linear model once a fit was found.
                ' Otherwise it returns Nothing, which for Single is 0.
                Return If(Me("Elastic").FitModelList(0).IsParamFound, Me("Elastic").FitModelList(0).Params(0), Nothing)
            End Get
        End Property
        Public ReadOnly Property Elongation() As (Integer, Single, Single)
            Get
                If Me("Elastic").FitModelList(0).IsParamFound Then
                    'Final slope law curve
                    Dim Slope = UTS.Item2 - UTS.Item3 / Stiffness()
                    Dim Offet = 0
                    ' Finds the first sample whose true strain reaches that value. If there is
                    ' none, the index is -1.
                    Dim index As Integer = Array.FindIndex(_acquisition.TrueStrain.Value, Function(s) s >= Slope)
                    Return (index, Slope, Offet)
                Else
                    ' Nothing converts to the default tuple (0, 0, 0).
                    Return Nothing
                End If
            End Get
        End Property

        Public Sub New()
            MyBase.New()
            ' The order of this array sets the Elastic/Plastic indices that the rest of the class
            ' relies on.
            _domainList = {
                            New CurveDomain(Me, CurveDomain.Domains.Elastic, {New FitModel.Linear}),
                            New CurveDomain(Me, CurveDomain.Domains.Plastic, {New FitModel.Hollomon, New FitModel.Swift, New FitModel.Voce, New FitModel.Bouaziz})
                        }
        End Sub

        Public Overrides Sub InitRoi()
            ' The elastic region runs from sample 0 up to the yield point.
            Me(CurveDomain.Domains.Elastic.ToString).XFrom = (0, 0)
            Me(CurveDomain.Domains.Elastic.ToString).XTo = (Yield.Item1, Yield.Item2)
            ' The plastic region starts 10% of the way from yield to UTS. Example: yield index 100
            ' and UTS index 600 give 100 + 500 × 0.1 = 150. A fractional result is a Double, and
            ' VB rounds it when it is used as an array index.
            Me(CurveDomain.Domains.Plastic.ToString).XFrom = (
                Yield.Item1 + (UTS.Item1 - Yield.Item1) * 0.1,
                Me.Acquisition.TrueStrain.Value(Yield.Item1 + (UTS.Item1 - Yield.Item1) * 0.1)
                )
            ' The plastic region ends at the UTS sample.
            Me(CurveDomain.Domains.Plastic.ToString).XTo = (
                UTS.Item1,
                UTS.Item2
                )
        End Sub

        ''' <summary>
        ''' Offset-yield search: the elastic law is shifted right by xOffset in strain (0.2% by
        ''' default), and the first data segment [i, i+1] that crosses the shifted line gives the
        ''' yield sample.
        ''' </summary>
        Private Function GetYield(Optional xOffset As Single = 0.002F) As (Integer, Single, Single)
            ' Without an elastic fit there is no line to intersect, so the fallback branch below
            ' is used.
            If Me("Elastic").FitModelList(0).IsParamFound Then
                'Intersection between elastic curve and cloned elastic curve with xOffset
                For i = 0 To _dataCount - 2
                    ' Index 0 is the Elastic domain, and its only model is Linear.
                    Dim fm As FitModel = _domainList(0).FitModelList(0)
                    ' Two segments go to isIntersection over the same strain interval: the
                    ' measured points i and i+1, and the shifted law evaluated at strain minus
                    ' xOffset.
                    If isIntersection(_acquisition.TrueStrain.Value(i), _acquisition.TrueStress.Value(i),
                                      _acquisition.TrueStrain.Value(i + 1), _acquisition.TrueStress.Value(i + 1),
                                      _acquisition.TrueStrain.Value(i),
                                      fm.Law(_acquisition.TrueStrain.Value(i) - xOffset, fm.Params),
                                      _acquisition.TrueStrain.Value(i + 1),
                                      fm.Law(_acquisition.TrueStrain.Value(i + 1) - xOffset, fm.Params)) Then
                        ' Returns the left end of the crossing segment, not an interpolated point.
                        ' If no segment crosses, the loop ends and the function returns its
                        ' default (0, 0, 0).
                        Return (i, _acquisition.TrueStrain.Value(i), _acquisition.TrueStress.Value(i))
                    End If
                Next
            Else
                'Is there a value over 0.2%
                Dim i = Array.FindIndex(_acquisition.TrueStrain.Value, Function(s) s >= 0.002)
                ' If no sample reaches 0.2% strain, the fallback is (0, 0, 0).
                If i < 0 Then Return (0, 0, 0)
                Return (i, _acquisition.TrueStrain.Value(i), _acquisition.TrueStress.Value(i))
            End If
        End Function
        ''' <summary>
        ''' Ultimate tensile strength is the sample with the highest true stress.
        ''' </summary>
        Private Function GetUTS() As (Integer, Single, Single)
            Dim Result As (Integer, Single, Single) = (0, 0, 0)
            For i = 0 To _dataCount - 1
                ' The strict comparison keeps the first of equal maxima. Because the search starts
                ' at 0, it returns (0, 0, 0) when no stress is positive.
                If _acquisition.TrueStress.Value(i) > Result.Item3 Then
                    Result = (i, _acquisition.TrueStrain.Value(i), _acquisition.TrueStress.Value(i))
                End If
            Next
            Return Result
        End Function

        ''' <summary>
        ''' Writes the test under dataSetPath as groups for metadata, SAMPLE, INFO, ACQUISITION and
        ''' FITS. FromH5atex reads the same paths back.
        ''' </summary>
        Public Sub ToH5atex(ByRef H5File As H5File, ByVal dataSetPath As String)
            H5File.AddGroup($"{dataSetPath}")
            H5File.WriteData($"{dataSetPath}/Class", Me.GetType.Name)
            H5File.WriteData($"{dataSetPath}/Name", Me.Name)
            H5File.WriteData($"{dataSetPath}/DataFile", Me.DataFileName)
            H5File.WriteData($"{dataSetPath}/DataCount", Me.DataCount)
            H5File.WriteData($"{dataSetPath}/Technician", Me.Technician)
            H5File.AddGroup($"{dataSetPath}/SAMPLE")
            H5File.WriteData($"{dataSetPath}/SAMPLE/Material", Me.Sample.Material)
            H5File.WriteData($"{dataSetPath}/SAMPLE/Section", Me.Sample.Section)
            H5File.WriteData($"{dataSetPath}/SAMPLE/Length", Me.Sample.Length)
            H5File.AddGroup($"{dataSetPath}/INFO")
            H5File.WriteData($"{dataSetPath}/INFO/Temperature", Me.Acquisition.Parameter.Temperature)
            H5File.WriteData($"{dataSetPath}/INFO/StrainRate", Me.Acquisition.Parameter.StrainRate)
            H5File.WriteData($"{dataSetPath}/INFO/Pressure", Me.Acquisition.Parameter.Pressure)
            H5File.AddGroup($"{dataSetPath}/ACQUISITION")
            ' A channel's group, data and unit are written only when its values exist, so the
            ' reader checks them the same way.
            If Me.Acquisition.Displacement.Value IsNot Nothing Then
                H5File.AddGroup($"{dataSetPath}/ACQUISITION/Displacement")
                H5File.WriteData($"{dataSetPath}/ACQUISITION/Displacement/Data", Me.Acquisition.Displacement.Value)
                H5File.WriteData($"{dataSetPath}/ACQUISITION/Displacement/Unit", Me.Acquisition.Displacement.PhysicalQuantity.Unit)
            End If
            If Me.Acquisition.Force.Value IsNot Nothing Then
                H5File.AddGroup($"{dataSetPath}/ACQUISITION/Force")
                H5File.WriteData($"{dataSetPath}/ACQUISITION/Force/Data", Me.Acquisition.Force.Value)
                H5File.WriteData($"{dataSetPath}/ACQUISITION/Force/Unit", Me.Acquisition.Force.PhysicalQuantity.Unit)
            End If

            If Me.Acquisition.Time.Value IsNot Nothing Then
                H5File.AddGroup($"{dataSetPath}/ACQUISITION/Time")
                H5File.WriteData($"{dataSetPath}/ACQUISITION/Time/Data", Me.Acquisition.Time.Value)
                H5File.WriteData($"{dataSetPath}/ACQUISITION/Time/Unit", Me.Acquisition.Time.PhysicalQuantity.Unit)
            End If

            H5File.AddGroup($"{dataSetPath}/FITS")
            ' Only the sample indices (Item1) of each region are stored. The strain half is
            ' rebuilt on load from the recomputed true strain.
            H5File.WriteData($"{dataSetPath}/FITS/ROIelastic", {Me("Elastic").XFrom.Item1, Me("Elastic").XTo.Item1})
            H5File.WriteData($"{dataSetPath}/FITS/ROIplastic", {Me("Plastic").XFrom.Item1, Me("Plastic").XTo.Item1})
            H5File.AddGroup($"{dataSetPath}/FITS/Linear")
            H5File.WriteData($"{dataSetPath}/FITS/Linear/Params", FitModel("Linear").Params)
            ' CInt(True) is -1 in VB, so a found fit is stored as -1 and a missing one as 0.
            H5File.WriteData($"{dataSetPath}/FITS/Linear/IsParamFound", CInt(FitModel("Linear").IsParamFound))
            H5File.WriteData($"{dataSetPath}/FITS/Linear/R2", FitModel("Linear").R2)

            H5File.AddGroup($"{dataSetPath}/FITS/Hollomon")
            H5File.WriteData($"{dataSetPath}/FITS/Hollomon/Params", FitModel("Hollomon").Params)
            H5File.WriteData($"{dataSetPath}/FITS/Hollomon/IsParamFound", CInt(FitModel("Hollomon").IsParamFound))
            H5File.WriteData($"{dataSetPath}/FITS/Hollomon/R2", FitModel("Hollomon").R2)

            H5File.AddGroup($"{dataSetPath}/FITS/Swift")
            H5File.WriteData($"{dataSetPath}/FITS/Swift/Params", FitModel("Swift").Params)
            H5File.WriteData($"{dataSetPath}/FITS/Swift/IsParamFound", CInt(FitModel("Swift").IsParamFound))
            H5File.WriteData($"{dataSetPath}/FITS/Swift/R2", FitModel("Swift").R2)

            H5File.AddGroup($"{dataSetPath}/FITS/Voce")
            H5File.WriteData($"{dataSetPath}/FITS/Voce/Params", FitModel("Voce").Params)
            H5File.WriteData($"{dataSetPath}/FITS/Voce/IsParamFound", CInt(FitModel("Voce").IsParamFound))
            H5File.WriteData($"{dataSetPath}/FITS/Voce/R2", FitModel("Voce").R2)

            H5File.AddGroup($"{dataSetPath}/FITS/Bouaziz")
            H5File.WriteData($"{dataSetPath}/FITS/Bouaziz/Params", FitModel("Bouaziz").Params)
            H5File.WriteData($"{dataSetPath}/FITS/Bouaziz/IsParamFound", CInt(FitModel("Bouaziz").IsParamFound))
            H5File.WriteData($"{dataSetPath}/FITS/Bouaziz/R2", FitModel("Bouaziz").R2)
        End Sub
        ''' <summary>
        ''' Restores a test written by ToH5atex. The scalar fields and the sample must be loaded
        ''' before UpdateValue, and UpdateValue must run before the regions are rebuilt.
        ''' </summary>
        Public Sub FromH5atex(ByRef H5File As H5File, ByVal dataSetPath As String)
            Me.Name = H5File.ReadData(Of String)($"{dataSetPath}/Name")
            Me.DataFileName = H5File.ReadData(Of String)($"{dataSetPath}/DataFile")
            Me.DataCount = H5File.ReadData(Of Integer)($"{dataSetPath}/DataCount")
            Me.Technician = H5File.ReadData(Of String)($"{dataSetPath}/Technician")

            Me.Acquisition.Parameter.Temperature = H5File.ReadData(Of Single)($"{dataSetPath}/INFO/Temperature")
            Me.Acquisition.Parameter.StrainRate = H5File.ReadData(Of Single)($"{dataSetPath}/INFO/StrainRate")
            Me.Acquisition.Parameter.Pressure = H5File.ReadData(Of Single)($"/{dataSetPath}/INFO/Pressure")


            ' The unit is read only when the data array came back, matching the conditional write.
            Me.Acquisition.Time.Value = H5File.ReadData(Of Double())($"{dataSetPath}/ACQUISITION/Time/Data")
            If Me.Acquisition.Time.Value IsNot Nothing Then
                Me.Acquisition.Time.PhysicalQuantity.Unit = H5File.ReadData(Of String)($"{dataSetPath}/ACQUISITION/Time/Unit")
            End If
            Me.Acquisition.Displacement.Value = H5File.ReadData(Of Double())($"{dataSetPath}/ACQUISITION/Displacement/Data")
            If Me.Acquisition.Displacement.Value IsNot Nothing Then
                Me.Acquisition.Displacement.PhysicalQuantity.Unit = H5File.ReadData(Of String)($"{dataSetPath}/ACQUISITION/Displacement/Unit")
            End If
            Me.Acquisition.Force.Value = H5File.ReadData(Of Double())($"{dataSetPath}/ACQUISITION/Force/Data")
            If Me.Acquisition.Force.Value IsNot Nothing Then
                Me.Acquisition.Force.PhysicalQuantity.Unit = H5File.ReadData(Of String)($"{dataSetPath}/ACQUISITION/Force/Unit")
            End If
            Me.Sample.Material = H5File.ReadData(Of String)($"{dataSetPath}/SAMPLE/Material")
            Me.Sample.Section = H5File.ReadData(Of Single)($"{dataSetPath}/SAMPLE/Section")
            Me.Sample.Length = H5File.ReadData(Of Single)($"{dataSetPath}/SAMPLE/Length")

            ' Recomputes the true strain from the restored raw data, because the region lookups
            ' below index into it.
            UpdateValue()

            Dim ROI = H5File.ReadData(Of Integer())($"{dataSetPath}/FITS/ROIelastic")
            ' Each stored index is paired again with its true strain. An index of DataCount or
            ' more would fall outside the array.
            Me("Elastic").XFrom = (ROI(0), Me.Acquisition.TrueStrain.Value(ROI(0)))
            Me("Elastic").XTo = (ROI(1), Me.Acquisition.TrueStrain.Value(ROI(1)))

            ROI = H5File.ReadData(Of Integer())($"{dataSetPath}/FITS/ROIplastic")
            Me("Plastic").XFrom = (ROI(0), Me.Acquisition.TrueStrain.Value(ROI(0)))
            Me("Plastic").XTo = (ROI(1), Me.Acquisition.TrueStrain.Value(ROI(1)))

            FitModel("Linear").Params = H5File.ReadData(Of Single())($"{dataSetPath}/FITS/Linear/Params")
            ' The stored integer converts back to Boolean, with any non-zero value, including -1,
            ' meaning True. A found fit is also marked as initialised.
            FitModel("Linear").IsParamFound = H5File.ReadData(Of Integer)($"{dataSetPath}/FITS/Linear/IsParamFound")
            If FitModel("Linear").IsParamFound Then
                FitModel("Linear").IsParamInit = True
            End If
            FitModel("Linear").R2 = H5File.ReadData(Of Single)($"{dataSetPath}/FITS/Linear/R2")

            FitModel("Hollomon").Params = H5File.ReadData(Of Single())($"{dataSetPath}/FITS/Hollomon/Params")
            FitModel("Hollomon").IsParamFound = H5File.ReadData(Of Integer)($"{dataSetPath}/FITS/Hollomon/IsParamFound")
            If FitModel("Hollomon").IsParamFound Then
                FitModel("Hollomon").IsParamInit = True
            End If
            FitModel("Hollomon").R2 = H5File.ReadData(Of Single)($"{dataSetPath}/FITS/Hollomon/R2")

            FitModel("Swift").Params = H5File.ReadData(Of Single())($"{dataSetPath}/FITS/Swift/Params")
            FitModel("Swift").IsParamFound = H5File.ReadData(Of Integer)($"{dataSetPath}/FITS/Swift/IsParamFound")
            If FitModel("Swift").IsParamFound Then
                FitModel("Swift").IsParamInit = True
            End If
            FitModel("Swift").R2 = H5File.ReadData(Of Single)($"{dataSetPath}/FITS/Swift/R2")

            FitModel("Voce").Params = H5File.ReadData(Of Single())($"{dataSetPath}/FITS/Voce/Params")
            FitModel("Voce").IsParamFound = H5File.ReadData(Of Integer)($"{dataSetPath}/FITS/Voce/IsParamFound")
            If FitModel("Voce").IsParamFound Then
                FitModel("Voce").IsParamInit = True
            End If
            FitModel("Voce").R2 = H5File.ReadData(Of Single)($"{dataSetPath}/FITS/Voce/R2")

            FitModel("Bouaziz").Params = H5File.ReadData(Of Single())($"{dataSetPath}/FITS/Bouaziz/Params")
            FitModel("Bouaziz").IsParamFound = H5File.ReadData(Of Integer)($"{dataSetPath}/FITS/Bouaziz/IsParamFound")
            If FitModel("Bouaziz").IsParamFound Then
                FitModel("Bouaziz").IsParamInit = True
            End If
            FitModel("Bouaziz").R2 = H5File.ReadData(Of Single)($"{dataSetPath}/FITS/Bouaziz/R2")
        End Sub
    End Class

#End Region

End Class
