' Provides signal-processing helpers and window-control handlers for the PatternAnal form. FFT
' runs an in-place radix-2 transform on paired real and imaginary arrays. FFT2D_2 applies it along
' every j slice and then every i slice of a complex grid, taking the order from the shared field
' PD2. GAUSSIENNESNG and GAUSSIENNE2D read an array as weights over its indices to get a mean and
' standard deviation; GAUSSIENNESNG also subtracts a matching Gaussian and rescales what remains.
' The handlers close, minimize, toggle an enlarged size tracked in leresize, and drag-resize the
' form.
Imports Accord.Math
Imports TensileTest
Imports PureHDF
Imports PureHDF.Filters
Imports Accord.Video.FFMPEG
Imports System.Management
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Drawing.Drawing2D
Imports Flee.PublicTypes
Imports System.Drawing.Imaging
Imports System.Data.OleDb
Imports System.Globalization.NumberStyles
Imports System.Math
Imports System.Runtime.InteropServices.ComTypes
Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord.Statistics
Imports System.Threading.Thread
Imports System.Drawing


Partial Public Class PatternAnal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' c is ByRef, so the caller's grid is transformed in place as well as returned. Each FFT call
    ''' works on 2^PD2 points of the buffers, so both passes assume slices of that length.
    ''' </summary>
    Private Function FFT2D_2(ByRef c(,) As Complex,
                                 ByVal nx As Integer, ByVal ny As Integer,
ByVal dir As Integer) As System.Array

        Dim i, j As Integer
        Dim m As Long
        ' The order comes from the shared field PD2 rather than from nx or ny.
        m = PD2
        Dim reel(nx - 1) As Double
        Dim imag(nx - 1) As Double

        For j = 0 To ny - 1
            For i = 0 To nx - 1
                reel(i) = c(i, j).reel
                imag(i) = c(i, j).imag
            Next i

            FFT(dir, m, reel, imag)
            For i = 0 To nx - 1
                c(i, j).reel = reel(i)
                c(i, j).imag = imag(i)
            Next i
        Next j

        ReDim reel(nx - 1)
        ReDim imag(nx - 1)


        For i = 0 To nx - 1
            For j = 0 To ny - 1

                reel(j) = c(i, j).reel
                imag(j) = c(i, j).imag

            Next j

            FFT(dir, m, reel, imag)
            For j = 0 To ny - 1
                c(i, j).reel = reel(j)
                c(i, j).imag = imag(j)
            Next j
        Next i

        Return (c)

    End Function
    ''' <summary>
    ''' Takes the input's weighted mean and spread over its indices, subtracts a Gaussian with those
    ''' moments, then rescales the residual. The input sum should be nonzero, since every weight is
    ''' divided by it.
    ''' </summary>
    Private Function GAUSSIENNESNG(ByVal letab() As Single) As System.Array
        Dim sortie(letab.Length - 1), GAUSS(letab.Length - 1) As Single

        Dim MOYENNE As Single = 0
        Dim VARIANCE As Single = 0
        Dim ECARTYPE As Single = 0
        Dim SOMME As Single
        Dim coeff(letab.Length - 1), microx(letab.Length - 1), microx2(letab.Length - 1) As Single
        Dim maxi1, maxi2, minimum, MAXIMUM As Single

        SOMME = 0
        For i = 0 To letab.Length - 1
            SOMME = SOMME + letab(i)
        Next

        For i = 0 To letab.Length - 1
            ' For {0, 1, 2, 1, 0} the sum is 4 and the weights are {0, .25, .5, .25, 0}, so the
            ' mean is 0.25 + 1 + 0.75 = 2.
            coeff(i) = letab(i) / (SOMME)
            microx(i) = coeff(i) * i
            microx2(i) = coeff(i) * i * i
        Next

        For i = 0 To letab.Length - 1
            MOYENNE = MOYENNE + microx(i)
            VARIANCE = VARIANCE + microx2(i)
        Next

        ' Variance is E[i²] minus the squared mean: for the example, 4.5 - 4 = 0.5, giving a
        ' standard deviation of about 0.707.
        VARIANCE = VARIANCE - MOYENNE * MOYENNE
        ECARTYPE = Sqrt(VARIANCE)

        maxi1 = Public_Functions.Maxifromarray1D(letab)
        For i = 0 To letab.Length - 1
            ' Normal density with the measured mean and deviation, evaluated at each index.
            GAUSS(i) = (1 / ECARTYPE / Sqrt(2 * PI)) * Exp(-0.5 * Pow(((i - MOYENNE) / ECARTYPE), 2))
        Next
        maxi2 = Public_Functions.Maxifromarray1D(GAUSS)
        For i = 0 To letab.Length - 1
            ' The Gaussian is scaled by maxi1/maxi2 so its Maxifromarray1D value matches the
            ' input's before it is subtracted.
            sortie(i) = letab(i) - GAUSS(i) * maxi1 / maxi2
        Next
        minimum = Public_Functions.Minifromarray1D(sortie)
        For i = 0 To letab.Length - 1
            ' Adding Abs(minimum) lifts a negative minimum to zero; a positive minimum is doubled
            ' instead.
            sortie(i) = sortie(i) + Math.Abs(minimum)
        Next
        MAXIMUM = Public_Functions.Maxifromarray1D(sortie)
        For i = 0 To letab.Length - 1
            ' Dividing by MAXIMUM and multiplying by 65000 brings that value to 65000.
            sortie(i) = sortie(i) * 65000.0! / MAXIMUM
        Next
        Return sortie

    End Function

    ''' <summary>
    ''' dir = 1 gives the forward transform scaled by 1/nn; any other dir runs the unscaled inverse.
    ''' x and y must hold at least 2^m entries.
    ''' </summary>
    Private Function FFT(ByVal dir As Integer, ByVal m As Long, ByRef x() As Double, ByRef y() As Double) As Integer

        Dim nn, i, i1, j, k, i2, l, l1, l2 As Long
        Dim c1, c2, tx, ty, t1, t2, u1, u2, z As Double

        '   Calculate the number of points
        nn = 1
        For i = 0 To m - 1
            nn = nn * 2
        Next i

        '   Do the bit reversal
        i2 = nn >> 1
        ' Builds the bit-reversed index j for each i. With nn = 8, 1 swaps with 4 and 3 with 6,
        ' and the i < j test swaps each pair once.
        j = 0
        For i = 0 To nn - 2
            If i < j Then
                tx = x(i)
                ty = y(i)
                x(i) = x(j)
                y(i) = y(j)
                x(j) = tx
                y(j) = ty
            End If
            k = i2
            While (k <= j)
                j = j - k
                k = k >> 1
            End While
            j = j + k
        Next i

        '   Compute the FFT
        c1 = -1.0
        c2 = 0.0
        l2 = 1
        For l = 0 To m - 1
            l1 = l2
            l2 = l2 << 1
            u1 = 1.0
            u2 = 0.0
            For j = 0 To l1 - 1
                For i = j To nn - 1 Step l2
                    i1 = i + l1
                    t1 = u1 * x(i1) - u2 * y(i1)
                    t2 = u1 * y(i1) + u2 * x(i1)
                    x(i1) = x(i) - t1
                    y(i1) = y(i) - t2
                    x(i) = x(i) + t1
                    y(i) = y(i) + t2
                Next i
                ' Rotates (u1, u2) by the step, giving the twiddle factor for the next j.
                z = u1 * c1 - u2 * c2
                u2 = u1 * c2 + u2 * c1
                u1 = z
            Next j
            ' Half-angle formulas halve the step each stage: from (-1, 0), the next stage gets c1
            ' = 0 and c2 = 1, negated to -1 when dir = 1.
            c2 = System.Math.Sqrt((1.0 - c1) / 2.0)
            If (dir = 1) Then
                c2 = -c2
            End If
            c1 = System.Math.Sqrt((1.0 + c1) / 2.0)
        Next l

        '   Scaling for forward transform
        If (dir = 1) Then
            For i = 0 To nn - 1
                x(i) = x(i) / nn
                y(i) = y(i) / nn
            Next i
        End If

        ' True converted to Integer is -1, which every call returns.
        FFT = True
    End Function
    ''' <summary>
    ''' Repeats the mean and standard deviation step of GAUSSIENNESNG and returns only those two
    ''' values; the input sum should be nonzero.
    ''' </summary>
    Private Function GAUSSIENNE2D(ByVal letab() As Single) As moy_ecartype

        Dim GAUSS(letab.Length - 1) As Single
        Dim sortie(letab.Length - 1) As Single
        Dim MOYENNE As Single = 0
        Dim VARIANCE As Single = 0
        Dim ECARTYPE As Single = 0
        Dim SOMME As Single
        Dim coeff(letab.Length - 1), microx(letab.Length - 1), microx2(letab.Length - 1) As Single

        Dim resultat As moy_ecartype

        SOMME = 0
        For i = 0 To letab.Length - 1
            SOMME = SOMME + letab(i)
        Next

        For i = 0 To letab.Length - 1
            coeff(i) = letab(i) / (SOMME)
            microx(i) = coeff(i) * i
            microx2(i) = coeff(i) * i * i
        Next

        For i = 0 To letab.Length - 1
            MOYENNE = MOYENNE + microx(i)
            VARIANCE = VARIANCE + microx2(i)
        Next

        VARIANCE = VARIANCE - MOYENNE * MOYENNE
        ECARTYPE = Math.Sqrt(VARIANCE)

        resultat.moy = MOYENNE
        resultat.ecartype = ECARTYPE

        Return (resultat)

    End Function

    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        Me.Close()
        ' Dispose follows Close so the form's resources are released at once.
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub Btn_Small_maxi_Click(sender As Object, e As EventArgs)

        Dim largeur, hauteur As Integer

        ' When leresize is False, the form is stretched over the primary screen's working area and
        ' the flag is set.
        If leresize = False Then

            largeur = Screen.PrimaryScreen.WorkingArea.Width
            hauteur = Screen.PrimaryScreen.WorkingArea.Height

            Me.Location = New Point(0, 0)
            Me.Height = hauteur
            Me.Width = largeur

            leresize = True
            Return
        End If

        hauteur = Screen.FromControl(Me).Bounds.Size.Height
        largeur = Screen.FromControl(Me).Bounds.Size.Width

        ' Shrinks by 100 and shifts by 40 only when the height is within 80 of the current
        ' screen's full bounds. An enlarged form has the working-area height, so this holds only
        ' when the part the working area leaves out is under 80 pixels.
        If Math.Abs(Me.Height - hauteur) < 80 Then
            Me.Height = Me.Height - 100
            Me.Width = Me.Width - 100
            Me.Location = New Point(Me.Location.X + 40, Me.Location.Y + 40)
        End If

        leresize = False

    End Sub

    Private Sub btn_resize_MouseMove(sender As Object, e As MouseEventArgs)

        If e.Button = MouseButtons.Left Then
            newpoint = MousePosition()
            ' MousePosition and Location are both screen coordinates for a top-level form, so
            ' their difference places the bottom-right corner at the cursor.
            Me.Size = New Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)
        End If

    End Sub


End Class
