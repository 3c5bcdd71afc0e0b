Imports System.IO
Imports TORVATRO

Public Class NordifSettingsTests
    ' Open_Settings_nordif splits each value line on any of ", ; " and tab, so the value is found
    ' after the words of its name.
    <Fact>
    Public Sub Settings_values_follow_the_words_of_their_name()
        Dim f As String = Path.GetTempFileName()
        File.WriteAllText(f, "[NORDIF]" & vbCrLf & "Software version" & vbTab & "3.1.2" & vbCrLf &
                             "[Microscope]" & vbCrLf & "Manufacturer" & vbTab & "Zeiss" & vbCrLf &
                             "Model" & vbTab & "Supra 55" & vbCrLf & "Magnification" & vbTab & "200" & vbCrLf)
        Indexation_Module.Open_Settings_nordif(f)
        File.Delete(f)
        Assert.Equal("3.1.2", param_scan.NORDIF_Software_version)
        Assert.Equal("Zeiss", param_scan.Microscope_Manufacturer)
        Assert.Equal("Supra  55", param_scan.Microscope_Model)
        Assert.Equal(200.0F, param_scan.Microscope_Magnification)
    End Sub
End Class
