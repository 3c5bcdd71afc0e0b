' Readies the import form for an OSC file: initialises import controls, sets FichierType to 7 and
' enables Btn_noisered.
Imports System.IO.Compression
Partial Public Class EBSD_Imports
    Inherits System.Windows.Forms.Form

#Region "OSC"
    Sub read_OSC_header(filefull As String, filedir As String, filesansext As String)
        init_control_import(datafilefull_TORVATRO, DirName_TORVATRO, filesansext)
        FichierType = 7
        Btn_noisered.Enabled = True
    End Sub
#End Region
End Class
