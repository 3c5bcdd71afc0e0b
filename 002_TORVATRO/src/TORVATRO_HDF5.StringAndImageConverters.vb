' Turns images and strings into byte or text forms for the HDF5 code in this module: an image
' becomes a height×width×3 array of RGB bytes, a string array becomes one flat buffer of
' fixed-width ASCII records, and Chr(n) or ChrW(n) tokens in text become the characters they name.
' The functions share no state and can be called in any order.
Imports TORVATRO.MainForm
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Security.Cryptography
Imports System.IO.Compression
Imports System.Reflection.Emit
Imports System.Runtime.CompilerServices

Imports System.Management
Imports System.CodeDom.Compiler
Imports Accord.Math
Imports System.Text.RegularExpressions

Imports PureHDF
Imports PureHDF.VOL.Native
Imports PureHDF.Filters
Imports System.Security

Partial Module TORVATRO_HDF5

    Private Function ConvertImageToColorArray(ByVal image As Image) As Byte(,,)
        Using bmp As New Bitmap(image)
        Dim width As Integer = bmp.Width
        Dim height As Integer = bmp.Height
        ' Indexed as (row, column, channel), so pixel x=i, y=j lands at (j, i); alpha is dropped.
        Dim colorArray(height - 1, width - 1, 2) As Byte

        For j As Integer = 0 To height - 1
            For i As Integer = 0 To width - 1
                Dim pixelColor As Color = bmp.GetPixel(i, j)
                colorArray(j, i, 0) = pixelColor.R
                colorArray(j, i, 1) = pixelColor.G
                colorArray(j, i, 2) = pixelColor.B
            Next
        Next

        Return colorArray
        End Using
    End Function

    Private Function PrepareStringArrayForH5(ByVal stringArray As String(), ByVal maxStringLength As Integer) As Byte()
        ' Each string takes exactly maxStringLength bytes, e.g. 3 strings of width 8 give 24 bytes
        ' with string 1 at offset 8; an empty input gives an empty buffer.
        Dim flatArray(stringArray.Length * maxStringLength - 1) As Byte

        For i As Integer = 0 To stringArray.Length - 1
            ' Convert each string to a fixed length array of bytes, padding with null characters if necessary
            Array.Copy(System.Text.Encoding.ASCII.GetBytes(stringArray(i).PadRight(maxStringLength, vbNullChar)), 0, flatArray, i * maxStringLength, maxStringLength)
        Next

        Return flatArray
    End Function

    Function ConvertChrStringToManagedString(ByVal input As String) As String
        Dim pattern As String = "Chr\((\d+)\)"
        Dim matches As MatchCollection = Regex.Matches(input, pattern)

        Dim result As String = input
        For Each match As Match In matches
            ' Integer.Parse throws OverflowException when the digits are too large for an Integer.
            Dim replacement As String = Chr(Integer.Parse(match.Groups(1).Value))
            ' Replace swaps every copy of the token at once, so "A Chr(66) Chr(66)" becomes "A B
            ' B" on the first match.
            result = result.Replace(match.Value, replacement)
        Next

        Return result
    End Function

    Function ConvertChrWStringToManagedString(ByVal input As String) As String
        ' The Chr pattern never matches ChrW tokens, because it needs "(" right after "Chr", so
        ' each token form needs its own function.
        Dim pattern As String = "ChrW\((\d+)\)"
        Dim matches As MatchCollection = Regex.Matches(input, pattern)

        Dim result As String = input
        For Each match As Match In matches
            Dim replacement As String = ChrW(Integer.Parse(match.Groups(1).Value))
            result = result.Replace(match.Value, replacement)
        Next

        Return result
    End Function


End Module
