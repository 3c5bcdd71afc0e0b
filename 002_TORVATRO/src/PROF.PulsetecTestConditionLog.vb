' Reads a fixed-layout binary block of test conditions from a file the caller has already opened
' under a VB file number. Each field is read in turn with FileGet or Read_PULSETEC_String and
' echoed to a text log as a running index, a type tag (I4, I2, Str or R8) and the value. A few
' fields are also kept in PROF members: comment and sample text, the two radii, the phase count
' and per-phase crystal and elastic values, and the gamma limits. Nothing in the block describes
' its own layout, so every read must match the file's order and width exactly. Reading one field
' too many or too few, or one of the wrong type, shifts every field after it.
Imports System.IO

Partial Public Class PROF

    ''' <summary>
    ''' Num_Fichier must already be open, and reading starts at its current position and never
    ''' rewinds. On return the position sits just past the last field read, whether the whole block
    ''' was read or one of the two checks stopped early. Members assigned before an early stop keep
    ''' their new values, because nothing is rolled back.
    ''' </summary>
    Private Sub ReadPULSETEC_ASTP_TestCond_log(Num_Fichier As Integer)

        'Sauvegarde de certains paramètres d'essais Pulsetec
        Dim NbBytes As Integer
        Dim Entier4(2) As Byte
        ' These act as scratch targets. FileGet consumes as many bytes as its target's type needs:
        ' 4 for NbBytes (Integer), 2 for Entier2 (Int16) and 8 for Flottant (Double). Reusing them
        ' for fields that are only logged keeps the file position correct without storing the
        ' values.
        Dim Entier2 As Int16
        Dim Caractere As String
        Dim Flottant As Double
        Dim I As Integer
        ' J numbers the log entries. It starts at 0 because a freshly declared Integer is zero,
        ' and it advances after each logged value. It therefore counts log entries, not fields
        ' read.
        Dim J As Integer

        ' The path is relative, so the log is written in the process's current directory. This
        ' StreamWriter constructor replaces any log left by an earlier call instead of appending
        ' to it.
        Using Ficout As New IO.StreamWriter("Pulstec_log_TestCond.txt")

        ' The first 4-byte integer is only logged. Its value steers none of the reads that follow.
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " " & "I4" & " " & NbBytes.ToString)
        J = J + 1

        Caractere = Read_PULSETEC_String(Num_Fichier)
        Ficout.WriteLine(J.ToString & " Str " & Caractere)
        J = J + 1
        ' The string is copied one character per slot into Commentaires, stopping at whichever is
        ' shorter. A 40-character string and a 30-slot array keep the first 30 characters. A
        ' 10-character string leaves slots 10 onward holding whatever they had before. Mid is
        ' 1-based, hence I + 1.
        For I = 0 To Math.Min(Caractere.Length, Commentaires.Length) - 1
            Commentaires(I) = Mid(Caractere, I + 1, 1)
        Next


        ' Three strings in a row are joined with " ; " into a single log entry and then copied
        ' into Echantillon under the same shorter-length rule. For "A", "B" and "C" the text is "A
        ' ; B ; C", which is nine characters. Three fields here produce only one J value.
        Caractere = Read_PULSETEC_String(Num_Fichier)
        Caractere = Caractere & " ; " & Read_PULSETEC_String(Num_Fichier)
        Caractere = Caractere & " ; " & Read_PULSETEC_String(Num_Fichier)
        Ficout.WriteLine(J.ToString & " Str " & Caractere)
        J = J + 1
        For I = 0 To Math.Min(Caractere.Length, Echantillon.Length) - 1
            Echantillon(I) = Mid(Caractere, I + 1, 1)
        Next


        ' Lone 2-byte integers like this one appear between groups all through the block. They are
        ' consumed and logged but never kept.
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        ' The two radii are read straight into class members. The bytes each read takes follow
        ' those members' declared types, which the log labels R8.
        FileGet(Num_Fichier, PULSETEC_Rayon_min)
        Ficout.WriteLine(J.ToString & " R8 rayon min " & PULSETEC_Rayon_min.ToString)
        J = J + 1
        FileGet(Num_Fichier, PULSETEC_Rayon_max)
        Ficout.WriteLine(J.ToString & " R8 rayon max" & PULSETEC_Rayon_max.ToString)

        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1

        ' The phase count sizes every per-phase array below, so it is checked before any ReDim
        ' uses it.
        FileGet(Num_Fichier, PULSETEC_Nb_Phases)
        Ficout.WriteLine(J.ToString & " I4 Nb phases" & PULSETEC_Nb_Phases.ToString)
        J = J + 1
        ' A count is rejected if it is negative or larger than the bytes still unread. Seek
        ' returns the 1-based position of the next byte, so LOF - Seek + 1 is the number of bytes
        ' remaining. For example, with LOF 5000 and Seek 1201, 3800 bytes remain and counts 0
        ' through 3800 pass. After a rejection the phase-count member still holds the rejected
        ' value, while the per-phase arrays keep their previous sizes and contents.
        If PULSETEC_Nb_Phases < 0 OrElse PULSETEC_Nb_Phases > LOF(Num_Fichier) - Seek(Num_Fichier) + 1 Then
            Ficout.Close()
            Exit Sub
        End If

        ' ReDim without Preserve throws away earlier contents, so each accepted count starts with
        ' fresh default-filled arrays. A count of 0 gives an upper bound of -1, which makes the
        ' arrays empty, and the phase loop then runs zero times.
        ReDim PULSETEC_Param_a(PULSETEC_Nb_Phases - 1)
        ReDim PULSETEC_2Theta(PULSETEC_Nb_Phases - 1)
        ReDim PULSETEC_2Eta(PULSETEC_Nb_Phases - 1)
        ReDim PULSETEC_dhkl(PULSETEC_Nb_Phases - 1)

        ' Each phase has one row of three indices: column 0 holds h, column 1 holds k and column 2
        ' holds l, matching the order of the three reads in the loop.
        ReDim PULSETEC_hkl(PULSETEC_Nb_Phases - 1, 2)
        ReDim PULSETEC_Module_E(PULSETEC_Nb_Phases - 1)
        ReDim PULSETEC_Module_Poisson(PULSETEC_Nb_Phases - 1)
        ReDim PULSETEC_Sigma_Y_cst(PULSETEC_Nb_Phases - 1)
        ReDim PULSETEC_Rayon_min_rech(PULSETEC_Nb_Phases - 1)
        ReDim PULSETEC_Rayon_max_rech(PULSETEC_Nb_Phases - 1)
        ' A single 2-byte integer sits between the phase count and the first phase record and must
        ' be consumed before the loop starts.
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        ' Every phase uses the same field sequence in this exact order, so phase I + 1 starts
        ' right after the last integer of phase I. The "Phase:" header line written to the log
        ' carries no J index.
        For I = 0 To PULSETEC_Nb_Phases - 1

            Caractere = Read_PULSETEC_String(Num_Fichier)
            Ficout.WriteLine(" Phase: " & I.ToString)
            Ficout.WriteLine(J.ToString & " Str " & Caractere)
            J = J + 1

            FileGet(Num_Fichier, PULSETEC_Param_a(I))
            Ficout.WriteLine(J.ToString & " R8 cell param a" & PULSETEC_Param_a(I).ToString)
            J = J + 1

            FileGet(Num_Fichier, Entier2)
            Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
            J = J + 1
            ' Six consecutive fields are read before any of them is logged. The writes that follow
            ' only echo the stored values, so the log order still matches the file order.
            FileGet(Num_Fichier, PULSETEC_2Theta(I))
            FileGet(Num_Fichier, PULSETEC_2Eta(I))
            FileGet(Num_Fichier, PULSETEC_dhkl(I))
            FileGet(Num_Fichier, PULSETEC_hkl(I, 0))
            FileGet(Num_Fichier, PULSETEC_hkl(I, 1))
            FileGet(Num_Fichier, PULSETEC_hkl(I, 2))

            Ficout.WriteLine(J.ToString & " R8 2Theta " & PULSETEC_2Theta(I).ToString)
            J = J + 1
            Ficout.WriteLine(J.ToString & " R8 2Eta " & PULSETEC_2Eta(I).ToString)
            J = J + 1
            Ficout.WriteLine(J.ToString & " R8 dhkl " & PULSETEC_dhkl(I).ToString)
            J = J + 1
            Ficout.WriteLine(J.ToString & " R8 hkl (h) " & PULSETEC_hkl(I, 0).ToString)
            J = J + 1
            Ficout.WriteLine(J.ToString & " R8 hkl (k) " & PULSETEC_hkl(I, 1).ToString)
            J = J + 1
            Ficout.WriteLine(J.ToString & " R8 hkl (l) " & PULSETEC_hkl(I, 2).ToString)
            J = J + 1
            FileGet(Num_Fichier, Entier2)
            Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
            J = J + 1

            ' Both elastic values are stored per phase. The four unnamed doubles on either side of
            ' Sigma_Y_cst are read only to keep the file position aligned and to appear in the
            ' log.
            FileGet(Num_Fichier, PULSETEC_Module_E(I))
            FileGet(Num_Fichier, PULSETEC_Module_Poisson(I))
            Ficout.WriteLine(J.ToString & " R8 Young " & PULSETEC_Module_E(I).ToString)
            J = J + 1
            Ficout.WriteLine(J.ToString & " R8 Poisson " & PULSETEC_Module_Poisson(I).ToString)
            J = J + 1

            FileGet(Num_Fichier, Flottant)

            Ficout.WriteLine(J.ToString & " R8 " & Flottant.ToString)
            J = J + 1
            FileGet(Num_Fichier, Flottant)
            Ficout.WriteLine(J.ToString & " R8 " & Flottant.ToString)
            J = J + 1
            FileGet(Num_Fichier, PULSETEC_Sigma_Y_cst(I))
            Ficout.WriteLine(J.ToString & " R8 Sigma_Y_cst " & PULSETEC_Sigma_Y_cst(I).ToString)
            J = J + 1
            FileGet(Num_Fichier, Flottant)
            Ficout.WriteLine(J.ToString & " R8 " & Flottant.ToString)
            J = J + 1
            FileGet(Num_Fichier, Flottant)
            Ficout.WriteLine(J.ToString & " R8 " & Flottant.ToString)
            J = J + 1
            FileGet(Num_Fichier, Entier2)
            Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
            J = J + 1

            FileGet(Num_Fichier, PULSETEC_Rayon_min_rech(I))
            Ficout.WriteLine(J.ToString & " R8 Rayon_min_rech " & PULSETEC_Rayon_min_rech(I).ToString)
            J = J + 1
            FileGet(Num_Fichier, PULSETEC_Rayon_max_rech(I))
            Ficout.WriteLine(J.ToString & " R8 Rayon_max_rech " & PULSETEC_Rayon_max_rech(I).ToString)
            J = J + 1

            ' Two 4-byte integers close each phase record. The next iteration, or the trailer
            ' after the loop, begins immediately after them.
            FileGet(Num_Fichier, NbBytes)
            Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
            J = J + 1
            FileGet(Num_Fichier, NbBytes)
            Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
            J = J + 1
        Next
        ' This marker line has no J index, and numbering continues from the value the last phase
        ' left.
        Ficout.WriteLine("End Phases")

        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1

        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1

        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1

        Caractere = Read_PULSETEC_String(Num_Fichier)
        Ficout.WriteLine(J.ToString & " Str " & Caractere)
        J = J + 1

        ' Twenty-five 2-byte integers (50 bytes in all) are consumed and logged without being
        ' kept.
        For I = 0 To 24
            FileGet(Num_Fichier, Entier2)
            Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
            J = J + 1
        Next I

        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1

        ' The gamma limits are the last values this method stores in members. From here to the
        ' end, every field is read only to log it and to keep the position aligned.
        FileGet(Num_Fichier, PULSETEC_Gamma_min)
        Ficout.WriteLine(J.ToString & " R8 Gamma_min " & PULSETEC_Gamma_min.ToString)
        J = J + 1
        FileGet(Num_Fichier, PULSETEC_Gamma_max)
        Ficout.WriteLine(J.ToString & " R8 Gamma_max " & PULSETEC_Gamma_max.ToString)
        J = J + 1

        FileGet(Num_Fichier, Flottant)
        Ficout.WriteLine(J.ToString & " R8 " & Flottant.ToString)
        J = J + 1
        FileGet(Num_Fichier, Flottant)
        Ficout.WriteLine(J.ToString & " R8 " & Flottant.ToString)
        J = J + 1
        FileGet(Num_Fichier, Flottant)
        Ficout.WriteLine(J.ToString & " R8 " & Flottant.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1

        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1

        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, Flottant)
        Ficout.WriteLine(J.ToString & " R8 " & Flottant.ToString)
        J = J + 1
        FileGet(Num_Fichier, Flottant)
        Ficout.WriteLine(J.ToString & " R8 " & Flottant.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, Flottant)
        Ficout.WriteLine(J.ToString & " R8 " & Flottant.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, Flottant)
        Ficout.WriteLine(J.ToString & " R8 " & Flottant.ToString)
        J = J + 1
        FileGet(Num_Fichier, Flottant)
        Ficout.WriteLine(J.ToString & " R8 " & Flottant.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, Flottant)
        Ficout.WriteLine(J.ToString & " R8 " & Flottant.ToString)
        J = J + 1
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        ' This double is consumed but neither logged nor counted in J. The log therefore does not
        ' show every field read, and its indices cannot be used as field positions.
        FileGet(Num_Fichier, Flottant)
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1

        ' Runs such as these twelve integers must keep their exact counts. Reading eleven or
        ' thirteen would shift every later field by 4 bytes and break the check value further
        ' down.
        For I = 0 To 11
            FileGet(Num_Fichier, NbBytes)
            Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
            J = J + 1
        Next
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        For I = 0 To 9
            FileGet(Num_Fichier, NbBytes)
            Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
            J = J + 1
        Next
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1

        For I = 0 To 9
            FileGet(Num_Fichier, NbBytes)
            Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
            J = J + 1
        Next
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, Flottant)
        Ficout.WriteLine(J.ToString & " R8 " & Flottant.ToString)
        J = J + 1
        FileGet(Num_Fichier, Flottant)
        Ficout.WriteLine(J.ToString & " R8 " & Flottant.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, Flottant)
        Ficout.WriteLine(J.ToString & " R8 " & Flottant.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, Flottant)
        Ficout.WriteLine(J.ToString & " R8 " & Flottant.ToString)
        J = J + 1
        FileGet(Num_Fichier, Flottant)
        Ficout.WriteLine(J.ToString & " R8 " & Flottant.ToString)

        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, Flottant)
        Ficout.WriteLine(J.ToString & " R8 " & Flottant.ToString)
        J = J + 1
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        FileGet(Num_Fichier, Flottant)
        Ficout.WriteLine(J.ToString & " R8 " & Flottant.ToString)
        J = J + 1
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1

        ' This run holds eleven integers, one fewer than the similar run earlier in the block. The
        ' two blocks are not interchangeable, so copying one over the other would misalign the
        ' reads.
        For I = 0 To 10
            FileGet(Num_Fichier, NbBytes)
            Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
            J = J + 1
        Next
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        For I = 0 To 9
            FileGet(Num_Fichier, NbBytes)
            Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
            J = J + 1
        Next
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        For I = 0 To 9
            FileGet(Num_Fichier, NbBytes)
            Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
            J = J + 1
        Next
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        ' The double read here decides whether reading goes on. It must lie within 0.0001 of 10,
        ' so 10.00005 passes while 9.9 or 0 stop the method with the remaining fields unread. A
        ' misaligned read upstream will usually fail this test.
        FileGet(Num_Fichier, Flottant)
        Ficout.WriteLine(J.ToString & " R8 " & Flottant.ToString)
        J = J + 1
        If Math.Abs(Flottant - 10) > 0.0001 Then
            Ficout.Close()
            Exit Sub
        End If
        ' After the check, the remaining fields follow the same read-and-log pattern and end with
        ' a string and one double. None of them updates a class member.
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, NbBytes)
        Ficout.WriteLine(J.ToString & " I4 " & NbBytes.ToString)
        J = J + 1
        FileGet(Num_Fichier, Flottant)
        Ficout.WriteLine(J.ToString & " R8 " & Flottant.ToString)
        J = J + 1
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        ' Seven 8-byte doubles (56 bytes) are read, and each gets its own log entry and J value.
        For I = 0 To 6
            FileGet(Num_Fichier, Flottant)
            Ficout.WriteLine(J.ToString & " R8 " & Flottant.ToString)
            J = J + 1
        Next
        FileGet(Num_Fichier, Entier2)
        Ficout.WriteLine(J.ToString & " I2 " & Entier2.ToString)
        J = J + 1
        ' This last string is read the same way as the earlier ones, so it advances the position
        ' before the final double is read.
        Caractere = Read_PULSETEC_String(Num_Fichier)
        Ficout.WriteLine(J.ToString & " Str " & Caractere)
        J = J + 1
        FileGet(Num_Fichier, Flottant)
        Ficout.WriteLine(J.ToString & " R8 " & Flottant.ToString)
        J = J + 1
        ' The log is closed on a full read, at one of the two early exits above, or when a read throws.
        Ficout.Close()
        End Using


    End Sub

End Class
