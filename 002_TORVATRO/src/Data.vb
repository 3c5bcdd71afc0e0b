' Lists the example data sets and phase files found under mypath, opens a double-clicked example,
' and copies user-chosen phase files into the phases folder. remplir_listes rebuilds both lists
' from disk at load and after each copy, so the lists follow the folder contents. Examples are
' listed by file name with their extension, which the double-click handler uses to rebuild the
' path and pick the opener.
Imports System.IO

''' <summary>
''' Examples and phases database: the example data sets in mypath\examples (double-click opens
''' one) and the phase files in mypath\phases, read by the phases editor; more phase files can be
''' added to it.
''' </summary>
Public Class Data

    Private Sub Data_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        remplir_listes()
    End Sub

    ''' <summary>
    ''' Both lists are cleared first, so repeated calls never duplicate entries. A missing folder
    ''' leaves its list empty.
    ''' </summary>
    Private Sub remplir_listes()
        ListBox_examples.Items.Clear()
        ListBox_phases.Items.Clear()
        If Directory.Exists(mypath & "\examples") Then
            For Each fichier As String In Directory.GetFiles(mypath & "\examples")
                If fichier.ToLower.EndsWith(".torvatro") Or fichier.ToLower.EndsWith(".h5atex") Then ListBox_examples.Items.Add(Path.GetFileName(fichier))
            Next
        End If
        If Directory.Exists(mypath & "\phases") Then
            For Each fichier As String In Directory.GetFiles(mypath & "\phases", "*.xml")
                ListBox_phases.Items.Add(Path.GetFileNameWithoutExtension(fichier))
            Next
        End If
    End Sub

    Private Sub ListBox_examples_DoubleClick(sender As Object, e As EventArgs) Handles ListBox_examples.DoubleClick
        If ListBox_examples.SelectedItem Is Nothing Then Exit Sub
        Dim fichier As String = mypath & "\examples\" & ListBox_examples.SelectedItem.ToString
        ' Only .h5atex files set the shared path fields before opening. Other files are opened by
        ' path alone.
        If fichier.ToLower.EndsWith(".h5atex") Then
            DirName_TORVATRO = Path.GetDirectoryName(fichier)
            datafilefull_TORVATRO = Path.GetFullPath(fichier)
            FileSansExt = Path.GetFileNameWithoutExtension(fichier)
            MAIN.OPEN_H5TORVATRO_FILE(datafilefull_TORVATRO, Nothing)
        Else
            MAIN.OPEN_TORVATRO_FILE(fichier, Nothing)
        End If
    End Sub

    Private Sub btn_add_phases_Click(sender As Object, e As EventArgs) Handles btn_add_phases.Click
        Dim choix As New OpenFileDialog With {.Multiselect = True, .Filter = "TORVATRO phase files (*.xml)|*.xml"}
        If choix.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' CreateDirectory does nothing when the folder exists. File.Copy with True overwrites a
        ' phase file of the same name.
        Directory.CreateDirectory(mypath & "\phases")
        For Each fichier As String In choix.FileNames
            File.Copy(fichier, mypath & "\phases\" & Path.GetFileName(fichier), True)
        Next
        remplir_listes()
    End Sub

End Class
