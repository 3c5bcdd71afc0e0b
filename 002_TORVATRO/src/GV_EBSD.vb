Imports System.Windows.Interop

Public Module GV_EBSD

    '---  extension
    Public Ext_TORVATRO As String = ".torvatro"
    ''' <summary>
    ''' Module fields initialise in declaration order, so Ext_TORVATRO must stay first; e.g. Ext_EBSD
    ''' becomes ".ebsd.torvatro".
    ''' </summary>
    Public Ext_EBSD As String = ".ebsd" & Ext_TORVATRO
    Public Ext_KIKU As String = ".kiku" & Ext_TORVATRO
    Public Ext_CALI As String = ".cali" & Ext_TORVATRO
    Public Ext_HREM As String = ".hrem" & Ext_TORVATRO
    Public Ext_MTRX As String = ".xml"
    Public Ext_BKGD As String = ".bkgd" & Ext_TORVATRO
	
	'---  Attention de modifier la verion aussi dans ima_dm.vb dans la subroutine veriFication_torvatro_hrem
    Public HREBSD_Version As Integer = 20220200
    Public HREBSD_Version_OldestSupp As Integer = 20210200

End Module
