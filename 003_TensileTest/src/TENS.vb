' Holds a project of tensile tests with its name, comment and dates, and saves it to or loads it
' from an H5atex file through H5File. Each project occupies one root group named with a numeric
' prefix and _TENS. That group holds a 0_PROJECT group of properties and one group per test,
' numbered from 1. ToH5atex rebuilds the whole group on every save, and FromH5atex reads it back,
' building a Metal object from each test group. H5FilePath and H5DataSetName tie a loaded project
' to its group, so a later save replaces it in place.
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Printing
Imports System.Windows.Forms.VisualStyles
Imports System.Windows.Forms.AxHost
Imports System.Runtime.InteropServices

Public Class TENS
    Private ReadOnly _version As String = "0.0" ' Version du projet
    Private _H5FilePath As String
    Private _H5DataSetName As String
    Private _name As String = "My Project"
    Private _comment As String = ""
    Private _creationDate As String
    Private _lastSaveDate As String
    Private _tensileTestList As New List(Of TensileTest)
    Private ReadOnly _saveFileDialog As New SaveFileDialog() With {.Filter = "H5atex file | *.h5atex", .FileName = _name, .OverwritePrompt = False}
    Public ReadOnly openFileDialog As New OpenFileDialog With {.AddExtension = True, .Filter = "H5atex file | *.h5atex"}

    ' region TENS
    ' Version du projet
    ReadOnly Property Version As String
        Get
            Version = _version
        End Get
    End Property

    Property H5FilePath As String
        Get
            H5FilePath = _H5FilePath
        End Get
        Set(value As String)
            _H5FilePath = value
        End Set
    End Property

    Property H5DataSetName As String
        Get
            H5DataSetName = _H5DataSetName
        End Get
        Set(value As String)
            _H5DataSetName = value
        End Set
    End Property

    ' Name et Commentaire du projet
    Property Name As String
        Get
            Name = _name
        End Get
        Set(value As String)
            _name = value
        End Set
    End Property

    Property Comment As String
        Get
            Comment = _comment
        End Get
        Set(value As String)
            _comment = value
        End Set
    End Property

    Property CreationDate As String
        Get
            CreationDate = _creationDate
        End Get
        Set(value As String)
            _creationDate = value
        End Set
    End Property

    Property LastSaveDate As String
        Get
            LastSaveDate = _lastSaveDate
        End Get
        Set(value As String)
            _lastSaveDate = value
        End Set
    End Property

    Property TensileTestList As List(Of TensileTest)
        Get
            TensileTestList = _tensileTestList
        End Get
        Set(value As List(Of TensileTest))
            _tensileTestList = value
        End Set
    End Property

    ''' <summary>
    ''' Asks for a path through the save dialog when none is set or SaveAs is True, and returns
    ''' without writing if the dialog is cancelled. Constructing H5File creates a missing file
    ''' together with its header.
    ''' </summary>
    Public Sub ToH5atex(Optional ByVal SaveAs As Boolean = False)
        ' sauvegarde dans un nouveau fichier H5atex, sauvegarde
        If IsNothing(_H5FilePath) Or SaveAs Then
            ' pas de fichier defini : dialog box
            Using _saveFileDialog
                If _saveFileDialog.ShowDialog() = DialogResult.OK Then
                    _H5FilePath = _saveFileDialog.FileName
                Else
                    Exit Sub
                End If
            End Using
        End If

        ' enregistre dans le fichier existant
        ' region Fichier
        ' Initialisation des variables.
        Dim H5atex As New H5File(_H5FilePath)

        ' region dataset
        ' Si nouvelle série de données dans le fichier.
        If IsNothing(_H5DataSetName) Or SaveAs Then  ' Si nothing, ajoute la série d'essai à la fin.
            ' A new project group is appended at the root with the root link count as its prefix,
            ' so a fresh file holding only the header gives 1_TENS. SaveAs always takes a new
            ' group, even in the same file.
            _H5DataSetName = H5atex.GetIndex.ToString & "_TENS"
        ElseIf Not SaveAs Then
            ' Saving over an existing project deletes its group first, because HDF5 will not
            ' create a group or dataset under a name that already exists. The group is then
            ' rebuilt from scratch.
            H5atex.DeleteGroup(_H5DataSetName)
        End If
        ' endregion

        ' region Ecriture de la série de données
        ' Création de l'ensemble de données pour chaque tirant
        H5atex.AddGroup(_H5DataSetName)

        ' region project
        ' Project
        H5atex.AddGroup($"{_H5DataSetName}/0_PROJECT")
        H5atex.WriteData(Of String)($"{_H5DataSetName}/0_PROJECT/Version", _version)
        H5atex.WriteData(Of String)($"{_H5DataSetName}/0_PROJECT/H5FilePath", _H5FilePath)
        H5atex.WriteData(Of String)($"{_H5DataSetName}/0_PROJECT/H5DataSetName", _H5DataSetName)
        H5atex.WriteData(Of String)($"{_H5DataSetName}/0_PROJECT/Name", _name)
        H5atex.WriteData(Of String)($"{_H5DataSetName}/0_PROJECT/Comment", _comment)
        ' FromH5atex uses TestCount as the number of test groups to read back.
        H5atex.WriteData(Of Integer)($"{_H5DataSetName}/0_PROJECT/TestCount", _tensileTestList.Count)
        ' The creation date is set on the first save only and kept afterwards, while the last save
        ' date is refreshed on every save.
        If IsNothing(_creationDate) Then _creationDate = Date.Now.ToString
        H5atex.WriteData(Of String)($"{_H5DataSetName}/0_PROJECT/CreationDate", _creationDate)
        _lastSaveDate = Date.Now.ToString
        H5atex.WriteData(Of String)($"{_H5DataSetName}/0_PROJECT/LastSaveDate", _lastSaveDate)

        ' Ecriture des séries d'essais
        For i As Integer = 1 To _tensileTestList.Count
            ' Tests are stored under 1-based names such as 1_TENSILETEST; only Metal instances are
            ' written, each through its own ToH5atex.
            If TypeOf _tensileTestList(i - 1) Is Metal Then
                CType(_tensileTestList(i - 1), Metal).ToH5atex(H5atex, $"{_H5DataSetName}/{i}_TENSILETEST")
            End If
        Next

    End Sub

    ''' <summary>
    ''' Returns False when the file does not exist. Missing datasets read as Nothing or 0 rather
    ''' than failing, so a wrong group name gives empty properties and no tests.
    ''' </summary>
    Function FromH5atex(ByVal H5FilePath As String, ByVal H5DataSetName As String) As Boolean
        If Not File.Exists(H5FilePath) Then
            Return False
        Else
            'Initialisation des variables.
            _H5FilePath = H5FilePath
            Dim H5atex As New H5File(_H5FilePath)
            _H5DataSetName = H5DataSetName

            ' Lecture des propriétés du projet H5atex
            _name = H5atex.ReadData(Of String)($"/{H5DataSetName}/0_PROJECT/Name")
            _comment = H5atex.ReadData(Of String)($"/{_H5DataSetName}/0_PROJECT/Comment")
            _creationDate = H5atex.ReadData(Of String)($"/{_H5DataSetName}/0_PROJECT/CreationDate")
            _lastSaveDate = H5atex.ReadData(Of String)($"/{_H5DataSetName}/0_PROJECT/LastSaveDate")

            Dim CountMax As Integer = H5atex.ReadData(Of Integer)($"/{_H5DataSetName}/0_PROJECT/TestCount") ' Nombre d'essai

            For i As Integer = 1 To CountMax
                ' The stored Class string selects which object to build; a test whose class is not
                ' Metal is skipped.
                Dim TensileTestClass As String = H5atex.ReadData(Of String)($"/{_H5DataSetName}/{i}_TENSILETEST/Class")
                Select Case TensileTestClass
                    Case "Metal"
                        Dim NewTensileTest As New Metal
                        NewTensileTest.FromH5atex(H5atex, $"/{_H5DataSetName}/{i}_TENSILETEST")
                        ' Loaded tests are appended to the current list, which is not cleared
                        ' first.
                        _tensileTestList.Add(NewTensileTest)
                End Select
            Next
            Return True
        End If
    End Function

End Class
