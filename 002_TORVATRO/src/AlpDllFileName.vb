''' <summary>
''' Holds the DLL file name as one public string constant, ff.
''' </summary>
Module AlpDllFileName
   Public Const ff As String = "alpV42basic.dll"
End Module
