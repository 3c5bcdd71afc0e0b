Imports System.IO

Partial Public Class PROF

    ''' <summary>
    ''' Measurement-data section of a PULSETEC .asmd file. Its layout is not decoded yet: like the
    ''' other *_Log readers, its content is written out, one 4-byte word a line (as I4 and R4), to
    ''' Pulstec_log_MeadData.txt, so it can be identified.
    ''' </summary>
    Private Sub ReadPULSETEC_ASMD_MeadData(Num_Fichier As Integer)
        Log_Section_PULSETEC(Num_Fichier, "Pulstec_log_MeadData.txt")
    End Sub

    ''' <summary>
    ''' Optimisation-result section of a PULSETEC .asmd file, written out like the measurement data
    ''' to Pulstec_log_Optimize.txt.
    ''' </summary>
    Private Sub ReadPULSETEC_ASMD_Optimize(Num_Fichier As Integer)
        Log_Section_PULSETEC(Num_Fichier, "Pulstec_log_Optimize.txt")
    End Sub

    ''' <summary>
    ''' Writes the rest of the open file from the current position, then puts the position back, so
    ''' a following reader starts where this one did.
    ''' </summary>
    Private Sub Log_Section_PULSETEC(Num_Fichier As Integer, Nom_Log As String)
        Dim debut As Long = Seek(Num_Fichier)
        Dim mot(3) As Byte
        Dim cpt As Integer = 0
        Using sw As New StreamWriter(Nom_Log)
            While LOF(Num_Fichier) - Seek(Num_Fichier) + 1 >= 4
                FileGet(Num_Fichier, mot)
                sw.WriteLine(cpt.ToString & " I4 " & BitConverter.ToInt32(mot, 0).ToString & " R4 " & BitConverter.ToSingle(mot, 0).ToString)
                cpt += 1
            End While
        End Using
        Seek(Num_Fichier, debut)
    End Sub

End Class
