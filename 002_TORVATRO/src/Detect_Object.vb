' Finds blobs in a bitmap with Accord's BlobCounter and draws the shapes it recognises directly
' onto EBSD_Interface.PictureBox1. The bitmap is locked as 24bpp RGB only while blobs are counted,
' and NUD_mini_size sets the minimum blob width and height. Each blob's edge points are plotted,
' then the blob is tested as a circle and otherwise as a convex polygon, and outlined with a pen
' chosen by shape. Circles also update the fields dist and i_compteur.
Imports Accord.Math
Imports Accord.Math.Geometry
Imports System.Drawing.Imaging
Imports Accord.Point


Imports Accord.Imaging.Converters
Imports Accord.Imaging
Imports Accord.Imaging.Filters
Imports System.Drawing.Drawing2D


Public Class Detect_Object
    Private myGraphics As System.Drawing.Graphics
    ''' <summary>
    ''' Counts detected circles; nothing here resets it, so it keeps growing over every call on the
    ''' same instance.
    ''' </summary>
    Dim i_compteur As Integer = 0
    ''' <summary>
    ''' Holds only the most recent circle's distance, because each circle overwrites it.
    ''' </summary>
    Dim dist As Single

    Sub objetdetection(limage As System.Drawing.Bitmap)

        Dim bitmap = limage
        Dim bitmapData As Imaging.BitmapData = bitmap.LockBits(New Rectangle(0, 0, bitmap.Width, bitmap.Height), Imaging.ImageLockMode.ReadWrite, Imaging.PixelFormat.Format24bppRgb)



        'Access to graphic zone
        myGraphics = EBSD_Interface.PictureBox1.CreateGraphics

        'draw rectangle marker
        myGraphics.DrawRectangle(System.Drawing.Pens.GreenYellow, 10, 10, 100, 50)


        'start
        Dim blobCounter As New BlobCounter()
        Dim minsize As Integer
        ' With FilterBlobs on, blobs narrower or shorter than this many pixels are dropped.
        minsize = CInt(EBSD_Interface.NUD_mini_size.Value)
        blobCounter.FilterBlobs = True
        blobCounter.MinHeight = minsize
        blobCounter.MinWidth = minsize
        blobCounter.ProcessImage(bitmapData)
        Dim blobs As Blob() = blobCounter.GetObjectsInformation()
        ' Unlocked once blob information is gathered; the edge points below are requested from
        ' blobCounter.
        bitmap.UnlockBits(bitmapData)


        ' Blob shape checker
        Dim shapeChecker As New SimpleShapeChecker()

        ' Blob circle pen
        Dim cpPen As Pen = New Pen(Color.Yellow, 2.0F)
        Dim tpPen As Pen = New Pen(Color.Red, 2.0F)
        Dim HTpPen As Pen = New Pen(Color.Brown, 2.0F)
        Dim SQpPen As Pen = New Pen(Color.Green, 2.0F)
        Dim OTHpPen As Pen = New Pen(Color.Blue, 2.0F)


        For i As System.Int32 = 0 To blobs.Length - 1

            Dim edgePoints As List(Of Accord.IntPoint) = blobCounter.GetBlobsEdgePoints(blobs(i))

            ' Depict points
            Dim j As Integer = 0
            While j < edgePoints.Count
                myGraphics.DrawEllipse(Pens.GreenYellow, edgePoints(j).X, edgePoints(j).Y, 5, 5)
                j = j + 1
            End While

            Dim circleCenter As Accord.Point
            Dim circleRadius As Single

            ' Stays Nothing unless IsConvexPolygon fills it.
            Dim corners As List(Of Accord.IntPoint) = Nothing
            ' Is circle
            If shapeChecker.IsCircle(edgePoints, circleCenter, circleRadius) Then
                ' Draw the Circle
                myGraphics.DrawEllipse(cpPen, CSng(circleCenter.X - circleRadius), CSng(circleCenter.Y - circleRadius), CSng(circleRadius * 2), CSng(circleRadius * 2))

                ' Distance of the centre from the top-left pixel, so a centre at (3, 4) gives 5.
                dist = CSng(Math.Sqrt(circleCenter.X * circleCenter.X + circleCenter.Y * circleCenter.Y))

                i_compteur += 1

            ElseIf shapeChecker.IsConvexPolygon(edgePoints, corners) Then
                ' Convex polygon
                Dim selectedPen As Pen

                ' An unknown subtype gets red for 4 corners and blue otherwise, and a known
                ' subtype gets brown for 4 corners and green otherwise, so a square is brown and
                ' an equilateral triangle is green.
                If shapeChecker.CheckPolygonSubType(corners) = PolygonSubType.Unknown Then
                    selectedPen = If((corners.Count = 4), tpPen, OTHpPen)
                Else
                    selectedPen = If((corners.Count = 4), HTpPen, SQpPen)
                End If

                Dim pointsArray As PointF() = New PointF(corners.Count - 1) {}
                Dim j2 As Integer = 0
                While j2 < corners.Count
                    pointsArray(j2).X = CSng(corners(j2).X)
                    pointsArray(j2).Y = CSng(corners(j2).Y)
                    j2 += 1
                End While

                myGraphics.DrawPolygon(selectedPen, pointsArray)

            End If

        Next

        cpPen.Dispose()
        tpPen.Dispose()
        SQpPen.Dispose()
        OTHpPen.Dispose()
        HTpPen.Dispose()
        myGraphics.Dispose()




    End Sub
End Class
