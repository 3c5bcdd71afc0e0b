''' <summary>
''' Reverses the byte order inside each consecutive group of pixoct bytes of data in place, turning
''' big-endian 2- or 4-byte samples into little-endian ones. A pixoct of 1 returns at once, and any
''' other value leaves the array unchanged.
''' </summary>
Module MOD_BitConverter
    Public Sub BitConverter___Swap_from_Big_to_Little_Endian(ByRef data() As Byte, ByVal pixoct As Integer)
        If pixoct = 1 Then
            Exit Sub
        End If
        Dim length As UInt32 = data.Length
        Dim cO_0, cO_1, cO_2, cO_3 As Byte
        '---cf: file.little.endian.c
        Select Case pixoct
            Case 2 '---2 bytes little integer
                For s = 0 To length - 1 Step pixoct
                    cO_0 = data(s) : cO_1 = data(s + 1)
                    data(s) = cO_1 : data(s + 1) = cO_0
                Next
            Case 4 '---4 bytes little integer
                ' With pixoct 4, the bytes a b c d at offset s become d c b a.
                For s = 0 To length - 1 Step pixoct
                    cO_0 = data(s) : cO_1 = data(s + 1) : cO_2 = data(s + 2) : cO_3 = data(s + 3)
                    data(s) = cO_3 : data(s + 1) = cO_2 : data(s + 2) = cO_1 : data(s + 3) = cO_0
                Next
            Case Else
        End Select
        Return
    End Sub


End Module
