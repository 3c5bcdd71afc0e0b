' Reads pixel-list records from two binary files, grains then cells, each holding two integers and
' then that many pixel indices, and looks up the phase of each record's first pixel; nbgrain and
' nbcell set how many records are read.
Partial Public Class Grain_Detection


    Private Sub affecte_cell_to_grain()

        FileOpen(44, mypath & "\PixInGrain2.Bin", OpenMode.Binary, OpenAccess.Default)

        Dim numgrain As Integer
        Dim ipos1 As Integer
        Dim ipos2 As Integer
        Dim ngrain As Integer
        Dim ipix As Integer
        Dim PixInGrain As Integer()

        Dim ibid As Array

        Dim i As Integer
        Dim xpos As Integer
        Dim ypos As Integer
        Dim ii As Integer

        For i = 1 To nbgrain
            FileGet(44, numgrain)
            FileGet(44, ngrain)
            ' FileGet fills the whole array, so sizing it to ngrain consumes exactly this record's
            ' pixels and leaves the file at the next record.
            ReDim PixInGrain(ngrain - 1)
            FileGet(44, PixInGrain)

            ipix = PixInGrain(0)
            xpos = Int(ipix Mod lo_EBSD.NbpixX)
            ' With NbpixX = 100 and ipix = 250, Mod gives x = 50 and Int(2.5) gives y = 2.
            ypos = Int(ipix / lo_EBSD.NbpixX)
            ii = lo_EBSD.Phase(xpos, ypos)

        Next i
        FileClose(44)



        FileOpen(45, mypath & "\PixInCell2.Bin", OpenMode.Binary, OpenAccess.Default)

        Dim iphase As Single
        Dim ii1 As Integer

        Dim itemcell As Integer()


        For i = 1 To nbcell
            FileGet(45, ipos1)
            FileGet(45, ipos2)
            ' ipos2 is the pixel count here and sizes the read.
            ReDim itemcell(ipos2 - 1)
            FileGet(45, itemcell)

            ii1 = itemcell(0)


            xpos = Int(ii1 Mod lo_EBSD.NbpixX)
            ypos = Int(ii1 / lo_EBSD.NbpixX)

            iphase = lo_EBSD.Phase(xpos, ypos)

        Next i

        FileClose(45)


    End Sub
End Class
