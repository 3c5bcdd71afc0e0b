' Shows a modal form that previews a delimited text data file and builds a TensileTest from it.
' The user picks the separator, the header length, which quantity each column holds and its unit,
' and enters specimen and test parameters. The constructor takes the path from the shared Dialog,
' buffers the first lines, guesses the header and draws the preview, then blocks in ShowDialog.
' Control events redraw the preview from the shared fields _firstDataLines, _lineDisplayed,
' _headerOffset and _selectedSeparator. On load, FormValidation gates LoadToObject, and callers
' read IsDataLoaded and TensileTest once New returns.
Option Strict On

Imports System.IO

Public Class TensileTestLoader
    '----------------- Variable -----------------
    Private _tensileTest As TensileTest
    Private _isDataLoaded As Boolean = False

    ''' <summary>
    ''' One dialog is shared by every instance, so its FileName keeps the last file chosen; the
    ''' constructor reads the path from it, so the dialog must have been shown before New is called.
    ''' </summary>
    Private Shared ReadOnly _dialog As New OpenFileDialog With {.Filter = "Data file | *.dat; *.txt"}
    ReadOnly _dataFilePath As String
    ReadOnly _dataFileName As String
    ReadOnly _dataFileExtension As String
    ReadOnly _dataLength As Integer

    Private _lineDisplayed As Integer = 20
    ''' <summary>
    ''' Sized from the initial _lineDisplayed, so 20 gives indices 0 to 19; UpdateLineList
    ''' re-dimensions it whenever the preview length changes.
    ''' </summary>
    Private _firstDataLines(_lineDisplayed - 1) As String

    Private _headerOffset As Integer = 0
    Private _checkMandatoryField As Boolean = False
    Private _selectedSeparator As Char

    ''' <summary>
    ''' Each entry is added to the separator combo as a KeyValuePair, so the selected item is cast
    ''' back to that type to read the Char.
    ''' </summary>
    Private ReadOnly SeparatorDict As New Dictionary(Of String, Char) From {{"Tab", CChar(vbTab)}, {"Semicolon", ";"c}, {"Comma", ","c}, {"Space", " "c}}
    Private ReadOnly SupportedExt As String() = {".txt", ".TXT", ".dat", ".DAT"}

    ' -------------- Constructor ---------------
    Public Sub New(DataFilePath As String)
        ' This call Is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ComboBox_Separator.DisplayMember = "Key"
        ComboBox_Separator.ValueMember = "Value"
        For Each separator As KeyValuePair(Of String, Char) In SeparatorDict
            ComboBox_Separator.Items.Add(separator)
        Next
        ' Selecting the first entry here makes Tab the initial separator, before any handle
        ' exists, so the change handler ignores this assignment.
        ComboBox_Separator.SelectedItem = ComboBox_Separator.Items(0)
        _selectedSeparator = CType(ComboBox_Separator.SelectedItem, KeyValuePair(Of String, Char)).Value


        For Each MaterialType In {"Metal"}
            ComboBox_MaterialType.Items.Add(MaterialType)
        Next
        ComboBox_MaterialType.SelectedItem = ComboBox_MaterialType.Items(0)

        NUD_LineDisplayed.Value = _lineDisplayed
        NUD_HeaderOffset.Maximum = _lineDisplayed

        DataGridView_ParserHeader.BorderStyle = BorderStyle.None
        DataGridView_ParserHeader.AutoSize = True
        DataGridView_ParserData.BorderStyle = BorderStyle.None
        DataGridView_ParserData.AutoSize = True

        ' The path comes from the shared Dialog's FileName, not from the constructor argument.
        _dataFilePath = Dialog.FileName
        Label_InputFile.Text = Dialog.FileName

        _dataFileName = Path.GetFileNameWithoutExtension(_dataFilePath)
        _dataFileExtension = Path.GetExtension(_dataFilePath)
        TextBox_TensileTestName.Text = _dataFileName
        ' Order matters: the lines must be buffered before FindHeader can inspect them, and the
        ' header offset must be known before ParseFile splits header from data.
        UpdateLineList()

        _headerOffset = FindHeader()
        NUD_HeaderOffset.Value = _headerOffset
        ParseFile()

        ' The constructor does not return until the form is closed, so everything the caller needs
        ' is ready when New completes.
        ShowDialog()
    End Sub

    '----------------- Method ------------------

    Private Sub ParseFile()
        ' Any extension outside this list leaves the preview untouched.
        Select Case _dataFileExtension
            Case ".txt", ".TXT", ".dat", ".DAT"
                ParseTxt()
        End Select
    End Sub

    Private Function FindHeader() As Integer
        Dim currentColumnCount As Integer = 0
        For n = _firstDataLines.Count - 1 To 0 Step -1
            ' Comparing a String with Nothing in VB also treats an empty string as equal, so blank
            ' lines are skipped rather than counted as zero fields.
            If _firstDataLines(n) <> Nothing Then
                Dim splittedLine As String() = _firstDataLines(n).Split({_selectedSeparator}, StringSplitOptions.RemoveEmptyEntries)
                If currentColumnCount = 0 Then
                    currentColumnCount = splittedLine.Count
                Else
                    If currentColumnCount <> splittedLine.Count Then
                        Return n + 1
                    End If
                End If
            End If
        Next
        Return 0
    End Function

    Private Sub UpdateLineList()

        ' ReDim without Preserve clears the old lines, so a shorter or changed file leaves no
        ' stale rows behind.
        ReDim _firstDataLines(_lineDisplayed - 1)
        Using Sr As StreamReader = My.Computer.FileSystem.OpenTextFileReader(_dataFilePath)
            Dim tempLine As String
            For n = 0 To _lineDisplayed - 1
                tempLine = Sr.ReadLine()
                If tempLine Is Nothing Then
                    ' A file with fewer lines than requested shrinks _lineDisplayed to the real
                    ' count, so later loops never read unset entries; an empty file leaves it at
                    ' 0.
                    _lineDisplayed = n
                    Exit For
                End If
                _firstDataLines(n) = tempLine
            Next
        End Using
        NUD_LineDisplayed.Value = _lineDisplayed
        ' Capping the header offset at the buffered line count keeps _lineDisplayed -
        ' _headerOffset from going negative when ParseTxt sizes the data grid.
        NUD_HeaderOffset.Maximum = _lineDisplayed
    End Sub


    Private Sub ParseTxt()
        'Reset Header
        DataGridView_ParserHeader.Controls.Clear()
        DataGridView_ParserHeader.ColumnCount = 1

        'Reset Data
        DataGridView_ParserData.Controls.Clear()
        DataGridView_ParserData.ColumnCount = 1

        'Reset Combo
        For controlIndex = TableLayoutPanel_ParserUnit.Controls.Count - 1 To 0 Step -1
            TableLayoutPanel_ParserUnit.Controls(controlIndex).Dispose()
        Next
        TableLayoutPanel_ParserUnit.Controls.Clear()
        TableLayoutPanel_ParserUnit.ColumnCount = 1
        TableLayoutPanel_ParserUnit.ColumnStyles.Clear()

        ' With nothing buffered there is no header or data to show, so only a message row is
        ' drawn.
        If _lineDisplayed = 0 Then
            DataGridView_ParserHeader.RowCount = 1
            DataGridView_ParserHeader.Rows(0).Cells(0).Value = "File Is empty!"
            Exit Sub

        End If

        'Parsing Header
        If _headerOffset = 0 Then
            DataGridView_ParserHeader.RowCount = 1
            DataGridView_ParserHeader.Rows(0).Cells(0).Value = "No Header!"
        Else
            For n = 0 To _headerOffset - 1
                DataGridView_ParserHeader.RowCount = _headerOffset
                DataGridView_ParserHeader.Rows(n).Cells(0).Value = _firstDataLines(n)
            Next
        End If

        'Parsing Data
        Dim splitedLine As String()
        DataGridView_ParserData.RowCount = _lineDisplayed - _headerOffset

        For lineIndex = 0 To DataGridView_ParserData.RowCount - 1
            ' RemoveEmptyEntries merges repeated separators, so columns padded with several spaces
            ' still split into one field each.
            splitedLine = _firstDataLines(lineIndex + _headerOffset).Split({_selectedSeparator}, StringSplitOptions.RemoveEmptyEntries)
            ' The grid width is taken from the first data row only. Fields a row lacks
            ' are shown blank.
            If splitedLine.Count > 0 AndAlso lineIndex = 0 Then
                DataGridView_ParserData.ColumnCount = splitedLine.Count
            End If

            For splitedLineIndex = 0 To DataGridView_ParserData.ColumnCount - 1
                If splitedLineIndex >= splitedLine.Count Then
                    DataGridView_ParserData.Rows(lineIndex).Cells(splitedLineIndex).Value = ""
                Else
                    DataGridView_ParserData.Rows(lineIndex).Cells(splitedLineIndex).Value = splitedLine(splitedLineIndex)
                End If
            Next
        Next

        ' The per-column property and unit selectors are built only when the data splits into more
        ' than one column.
        If DataGridView_ParserData.ColumnCount > 1 Then
            'Parsing Unit
            TableLayoutPanel_ParserUnit.ColumnCount = DataGridView_ParserData.ColumnCount

            For n = 0 To TableLayoutPanel_ParserUnit.ColumnCount - 1
                ' Columns share the width equally, e.g. three columns get 33.33 percent each.
                TableLayoutPanel_ParserUnit.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, CSng(100 / TableLayoutPanel_ParserUnit.ColumnCount)))
            Next

            For n = 0 To DataGridView_ParserData.ColumnCount - 1
                ' Row 0 holds the property selector and row 1 its unit selector. FormValidation
                ' and LoadToObject find them by these grid positions, so the layout must stay in
                ' step with them.
                Dim ComboBox As New PropertyComboBox(New Acquisition)
                TableLayoutPanel_ParserUnit.Controls.Add(ComboBox, n, 0)
                TableLayoutPanel_ParserUnit.Controls.Add(ComboBox.UnitComboBox, n, 1)
            Next
            TableLayoutPanel_ParserUnit.Visible = True

        Else
            TableLayoutPanel_ParserUnit.Visible = False
        End If


    End Sub
    Private Sub NUD_LineDisplayed_ValueChanged(sender As Object, e As EventArgs) Handles NUD_LineDisplayed.ValueChanged
        ' Handles do not exist until ShowDialog runs, so value changes made by the constructor are
        ' ignored here; the constructor does that work directly.
        If NUD_HeaderOffset.IsHandleCreated Then
            _lineDisplayed = CInt(NUD_LineDisplayed.Value)
            UpdateLineList()
            ParseFile()
        End If
    End Sub
    Private Sub NUD_HeaderOffset_ValueChanged(sender As Object, e As EventArgs) Handles NUD_HeaderOffset.ValueChanged
        If NUD_HeaderOffset.IsHandleCreated Then
            _headerOffset = CInt(NUD_HeaderOffset.Value)
            ParseFile()
        End If
    End Sub

    Private Sub ComboBox_Separator_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Separator.SelectedIndexChanged
        If ComboBox_Separator.IsHandleCreated Then
            _selectedSeparator = CType(ComboBox_Separator.SelectedItem, KeyValuePair(Of String, Char)).Value
            ' The header is re-detected with the new separator only when the user has not set an
            ' offset.
            If NUD_HeaderOffset.Value = 0 Then
                NUD_HeaderOffset.Value = FindHeader()
            End If
            ParseFile()
        End If
    End Sub

    ''' <summary>
    ''' Colours each checked control orange-red when invalid and blue when valid, collects every
    ''' problem into one message and returns False if any check failed.
    ''' </summary>
    Private Function FormValidation() As Boolean
        Dim isValid As Boolean = True
        Dim errorMessage As String = ""

        If NUD_SpecimenSection.Value <= 0 Then
            NUD_SpecimenSection.BackColor = Color.OrangeRed
            errorMessage &= "The specimen section must be higher than zero." & vbNewLine
            isValid = False
        Else
            NUD_SpecimenSection.BackColor = Color.DodgerBlue
        End If

        If NUD_SpecimenLength.Value <= 0 Then
            NUD_SpecimenLength.BackColor = Color.OrangeRed
            errorMessage &= "The specimen length must be higher than zero." & vbNewLine
            isValid = False
        Else
            NUD_SpecimenLength.BackColor = Color.DodgerBlue
        End If

        Dim usedPropertyStringList As New List(Of String)
        For n = 0 To TableLayoutPanel_ParserUnit.ColumnCount - 1
            Dim PropertyComboBox = CType(TableLayoutPanel_ParserUnit.GetControlFromPosition(n, 0), PropertyComboBox)
            If PropertyComboBox Is Nothing Then Continue For
            ' An empty selection is never flagged as a duplicate. It falls through to the Else
            ' branch and is added to the list, so several unassigned columns are allowed.
            If PropertyComboBox.Text <> String.Empty And usedPropertyStringList.Contains(PropertyComboBox.Text) Then
                PropertyComboBox.BackColor = Color.OrangeRed
                PropertyComboBox.UnitComboBox.BackColor = Color.OrangeRed
                errorMessage &= "Property " & PropertyComboBox.Text & " Is already used." & vbNewLine
                isValid = False

            Else
                usedPropertyStringList.Add(PropertyComboBox.Text)
                PropertyComboBox.BackColor = Color.DodgerBlue
                PropertyComboBox.UnitComboBox.BackColor = Color.DodgerBlue
            End If

        Next

        ' The load needs both of these quantities among the selected column properties; missing
        ' either one fails the form.
        If Not usedPropertyStringList.Contains("Displacement") Or Not usedPropertyStringList.Contains("Force") Then
            errorMessage &= "At least a Displacement And a Force column must be selected." & vbNewLine
            isValid = False
        End If

        If Not isValid Then
            Dim Message As New MessageBox("Invalid form informations", errorMessage, MessageBox.MessageBoxType.Error, False, False)
            Message.ShowDialog()
        End If

        Return isValid
    End Function

    Private Sub Button_LoadTensileTest_Click(sender As Object, e As EventArgs) Handles Button_LoadTensileTest.Click
        If FormValidation() Then
            LoadToObject()
            Close()
        End If
    End Sub
    Private Sub LoadToObject()
        Select Case ComboBox_MaterialType.Text
            Case "Metal"
                ' Only "Metal" creates an object; the combo is filled with that single value in
                ' the constructor.
                _tensileTest = New Metal
        End Select
        _tensileTest.DataFileName = _dataFileName & _dataFileExtension
        _tensileTest.Name = TextBox_TensileTestName.Text
        _tensileTest.Technician = TextBox_Technician.Text
        _tensileTest.Sample.Material = TextBox_MaterialGrade.Text
        _tensileTest.Sample.Section = CSng(NUD_SpecimenSection.Value)
        _tensileTest.Sample.Length = CSng(NUD_SpecimenLength.Value)
        _tensileTest.Acquisition.Parameter.Temperature = CSng(NUD_Temperature.Value)
        _tensileTest.Acquisition.Parameter.StrainRate = CSng(NUD_StrainRate.Value)
        _tensileTest.Acquisition.Parameter.Pressure = CSng(NUD_Pressure.Value)
        Dim DataArray = File.ReadAllLines(_dataFilePath)
        ' Unlike the preview, this counts every line of the file, so the data arrays span the
        ' whole file after the header.
        _tensileTest.DataCount = DataArray.Count - _headerOffset
        Dim tempIndex As Integer
        Dim tempValueArray As String()
        Try

            For n = 0 To TableLayoutPanel_ParserUnit.ColumnCount - 1
                Dim PropertyCombo As PropertyComboBox = CType(TableLayoutPanel_ParserUnit.GetControlFromPosition(n, 0), PropertyComboBox)
                If (PropertyCombo IsNot Nothing) AndAlso PropertyCombo.Text <> String.Empty Then
                    Dim dataSet As DataSet = _tensileTest.Acquisition.Find(PropertyCombo.Text)
                    ' Unfilled slots, such as those for blank lines, stay at the Single default of
                    ' 0.
                    ReDim dataSet.Value(_tensileTest.DataCount - 1)
                    Dim measurementUnit As String = dataSet.PhysicalQuantity.Unit
                    ' The column's values are read in the unit the user chose, so the data set's
                    ' unit is switched to it for parsing. The unit saved just above is restored
                    ' after conversion.
                    dataSet.PhysicalQuantity.Unit = CType(TableLayoutPanel_ParserUnit.GetControlFromPosition(n, 1), UnitComboBox).Text


                    For lineIndex = 0 To _tensileTest.DataCount - 1
                        ' Kept outside the loop so the catch block can report the file line that
                        ' failed.
                        tempIndex = lineIndex + _headerOffset
                        If Not String.IsNullOrEmpty(DataArray(lineIndex + _headerOffset)) Then
                            tempValueArray = DataArray(lineIndex + _headerOffset).Split({_selectedSeparator}, StringSplitOptions.RemoveEmptyEntries)
                            ' Column n of the preview grid maps to the n-th non-empty field of
                            ' each line, so rows must split the same way the first data row did.
                            dataSet.Value(lineIndex) = CType(tempValueArray(n), Single)
                        End If

                    Next
                    ' Converts the parsed values from the chosen unit back to the data set's own
                    ' unit. The values therefore end up in that unit whatever the user selected.
                    dataSet.Value = dataSet.ConvertTo(measurementUnit)
                    dataSet.PhysicalQuantity.Unit = measurementUnit

                End If
            Next
            _tensileTest.UpdateValue()
            _tensileTest.InitRoi()

            _isDataLoaded = True

        Catch ex As Exception
            ' Rethrows with the file name, the 1-based line number and that line's text, keeping
            ' the inner message.
            Throw New Exception($"Error While loading data file '{_dataFileName & _dataFileExtension }'{vbNewLine}Line {tempIndex + 1}: {DataArray(tempIndex)}{vbNewLine + vbNewLine}{ex.Message}")
        End Try

    End Sub

    Public Shared ReadOnly Property Dialog As OpenFileDialog
        Get
            Return _dialog
        End Get
    End Property

    ReadOnly Property IsDataLoaded As Boolean
        Get
            Return _isDataLoaded
        End Get

    End Property

    ReadOnly Property TensileTest As TensileTest
        Get
            Return _tensileTest
        End Get

    End Property

    ''' <summary>
    ''' Lists the DataSet properties named Time, Displacement or Force found by reflection on the
    ''' given Acquisition, and owns the unit combo for the same column.
    ''' </summary>
    Private Class PropertyComboBox : Inherits ComboBox
        Property UnitComboBox As UnitComboBox
        Private ReadOnly _unitDict As New Dictionary(Of String, String())
        Private ReadOnly _filterList As New List(Of String) From {"Time", "Displacement", "Force"}

        Public Sub New(Acquisition As Acquisition)
            FlatStyle = FlatStyle.Flat
            BackColor = Color.DodgerBlue
            Dock = DockStyle.Fill
            DropDownStyle = ComboBoxStyle.DropDownList

            For Each propertyInfo In Acquisition.GetType().GetProperties()
                If _filterList.Contains(propertyInfo.Name) Then
                    Dim dataSet = TryCast(Acquisition.GetType().GetProperty(propertyInfo.Name).GetValue(Acquisition), DataSet)
                    If dataSet IsNot Nothing Then
                        ' Each quantity name maps to its UnitList; the same dictionary object is
                        ' handed to the UnitComboBox, so both see the same entries.
                        _unitDict.Add(dataSet.PhysicalQuantity.Name, dataSet.PhysicalQuantity.UnitList)
                        Me.Items.Add(dataSet.PhysicalQuantity.Name)
                    End If
                End If

            Next
            SelectedItem = 0
            UnitComboBox = New UnitComboBox(_unitDict)
        End Sub

        ''' <summary>
        ''' Refills the paired unit list whenever the chosen quantity changes, so the unit always
        ''' belongs to the current property.
        ''' </summary>
        Private Sub SelectionChanged() Handles Me.SelectedIndexChanged
            Me.UnitComboBox.Items.Clear()
            Me.UnitComboBox.FillItems(Me.Text)
        End Sub
    End Class

    Private Class UnitComboBox : Inherits ComboBox
        Private ReadOnly _unitDict As New Dictionary(Of String, String())

        Public Sub New(unitDict As Dictionary(Of String, String()))
            Me.DisplayMember = "Key"
            Me.ValueMember = "Value"

            FlatStyle = FlatStyle.Flat
            BackColor = Color.DodgerBlue
            Dock = DockStyle.Fill
            DropDownStyle = ComboBoxStyle.DropDownList
            _unitDict = unitDict
        End Sub


        ''' <summary>
        ''' The argument is the quantity name taken from PropertyComboBox.Text and is used as the
        ''' dictionary key; a name absent from the dictionary makes the indexer throw.
        ''' </summary>
        Public Sub FillItems(unit As String)

            If _unitDict(unit) IsNot Nothing Then
                Me.Enabled = True
                For Each Item In _unitDict(unit)
                    Me.Items.Add(Item)
                Next
                ' Picks the first unit by default, so a quantity with units always has one
                ' selected.
                If Me.Items.Count > 0 Then
                    Me.SelectedItem = Me.Items(0)
                End If
            Else
                ' A quantity whose unit list is Nothing leaves the combo blank and disabled.
                Me.ResetText()
                Me.Enabled = False
            End If
        End Sub
    End Class


End Class
