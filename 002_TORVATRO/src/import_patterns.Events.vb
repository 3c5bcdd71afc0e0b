Partial Public Class import_patterns
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The window opens with no constructor chosen and the option panels hidden; the settings
    ''' start from the controls as the designer leaves them and the map's size from the opened map,
    ''' then the events are switched on.
    ''' </summary>
    Private Sub import_patterns_Load(sender As Object, e As EventArgs) Handles Me.Load
        EventsOn = False
        GUI_Initialize()
        ConstructorCode = ""
        FileType = ""
        SEM_Config = If(RB_Config_TKDonaxis.Checked, "TKDOA_", If(RB_Config_TKDoffaxis.Checked, "TKD___", "EBSD__"))
        Map_NbPixX = lo_EBSD.NbpixX
        Map_NbPixY = lo_EBSD.NbpixY
        Map_Step = lo_EBSD.stepX
        SELBEVEL_Kiku_W = NUD_SELBEVEL_Kiku_W.Value
        SELBEVEL_Kiku_H = NUD_SELBEVEL_Kiku_H.Value
        SELBEVEL_Kiku_PixOct = If(CStr(CBox_SELBEVEL_Kiku_NbBits.SelectedItem) = "8", 1, 2)
        SELBEVEL_IsLittleEndian = RB_SELBEVEL_Kiku_LittleEndian.Checked
        Kiku_File = CB_Kiku_File.Checked
        Cali_File = CB_Calibration_File.Checked
        Export_Raw = CB_Export_Raw.Checked
        Export_Tiff = CB_Export_Tiff.Checked
        EventsOn = True
    End Sub

End Class
