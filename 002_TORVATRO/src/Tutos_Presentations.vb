' Lists the files in the Tutos folder under mypath by bare name at load, and on double-click
' rebuilds the full path from that name and opens it.
Imports System.IO

''' <summary>
''' Tutorial presentations shipped in mypath\Tutos; a double-click opens one with its program.
''' </summary>
Public Class Tutos_Presentations

    Private Sub Tutos_Presentations_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ListBox_tutos.Items.Clear()
        ' A missing folder leaves the list empty.
        If Directory.Exists(mypath & "\Tutos") Then
            For Each fichier As String In Directory.GetFiles(mypath & "\Tutos")
                ListBox_tutos.Items.Add(Path.GetFileName(fichier))
            Next
        End If
    End Sub

    Private Sub ListBox_tutos_DoubleClick(sender As Object, e As EventArgs) Handles ListBox_tutos.DoubleClick
        If ListBox_tutos.SelectedItem Is Nothing Then Exit Sub
        ' The list holds only file names, so this path must match the folder scanned on load.
        Process.Start(mypath & "\Tutos\" & ListBox_tutos.SelectedItem.ToString)
    End Sub

End Class
