' Renders an inverse pole figure colour map of an orientation map into a 32-bit ARGB bitmap.
' faitcarteIPF copies the locked bitmap into a byte array and rotates the sample direction (proj1,
' proj2, proj3) into each pixel's crystal frame using its Euler angles. It asks
' projection_IPF_couleur_NEW for a colour using that phase's LesMatSyms vectors, then writes the
' pixels back. When FULLVERSION is False, a second pass lightens a masked column pattern and tints
' a grid of blocks before the bitmap is unlocked and stored in limage.
Option Strict Off
Option Explicit On

Imports System
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Math

Imports NationalInstruments.DAQmx
Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord
Imports Microsoft.Win32
Imports NationalInstruments.SignalGeneration

Partial Public Class EBSD_Corrections_noise
    Inherits System.Windows.Forms.Form

#Region "declaration"


#End Region


#Region "Auxilairy functions"
    Private Function faitcarteIPF(proj1 As Single, proj2 As Single, proj3 As Single,
                                phase() As Single, phi1() As Single, phi0() As Single, phi2() As Single, tailleX As Integer, tailleY As Integer) As Image

        Dim carteIPFx(tailleX, tailleY) As Single
        Dim transfo As Integer
        Dim taillebytes As Long
        Dim image_data() As Byte
        Dim gchandle As GCHandle
        Dim scan0 As IntPtr
        Dim lebitmap As Bitmap
        ' The whole bitmap is locked. For Format32bppArgb the stride equals 4 * tailleX, so pixel
        ' (ix, iy) starts at byte 4 * (iy * tailleX + ix) in image_data.
        Dim r = New Rectangle(0, 0, tailleX, tailleY)
        lebitmap = New Bitmap(tailleX, tailleY, PixelFormat.Format32bppArgb)
        Dim bitmapData As BitmapData = lebitmap.LockBits(r, ImageLockMode.ReadWrite, lebitmap.PixelFormat)
        scan0 = bitmapData.Scan0
        ReDim image_data(bitmapData.Stride * lebitmap.Height - 1)
        Marshal.Copy(scan0, image_data, 0, image_data.Length)
        Dim theIndex As Integer
        Dim irgb(2, 2) As Single
        Dim rot1(8) As Single
        Dim norm As Single, lx As Single, ly As Single, lz As Single
        ' Each LesMatSyms row has nine columns, kept here as three x/y/z triplets. There is room
        ' for rows 0 to 48 per phase, indexed by phase number minus one.
        Dim lesvx(48, ModulepublicDeclarations.lo_EBSD.Nbphase - 1), lesvy(48, ModulepublicDeclarations.lo_EBSD.Nbphase - 1), lesvz(48, ModulepublicDeclarations.lo_EBSD.Nbphase - 1) As Double
        Dim lesvx2(48, ModulepublicDeclarations.lo_EBSD.Nbphase - 1), lesvy2(48, ModulepublicDeclarations.lo_EBSD.Nbphase - 1), lesvz2(48, ModulepublicDeclarations.lo_EBSD.Nbphase - 1) As Double
        Dim lesvx3(48, ModulepublicDeclarations.lo_EBSD.Nbphase - 1), lesvy3(48, ModulepublicDeclarations.lo_EBSD.Nbphase - 1), lesvz3(48, ModulepublicDeclarations.lo_EBSD.Nbphase - 1) As Double

        Dim tabx1(), taby1(), tabz1(), tabx2(), taby2(), tabz2(), tabx3(), taby3(), tabz3() As Double


        For p = 0 To ModulepublicDeclarations.lo_EBSD.Nbphase - 1
            For nbpl = 0 To ModulepublicDeclarations.lo_EBSD.LesMatSyms(p).Rows.Count - 1
                lesvx(nbpl, p) = CDbl(ModulepublicDeclarations.lo_EBSD.LesMatSyms(p).Rows(nbpl).Item(0))
                lesvy(nbpl, p) = CDbl(ModulepublicDeclarations.lo_EBSD.LesMatSyms(p).Rows(nbpl).Item(1))
                lesvz(nbpl, p) = CDbl(ModulepublicDeclarations.lo_EBSD.LesMatSyms(p).Rows(nbpl).Item(2))
                lesvx2(nbpl, p) = CDbl(ModulepublicDeclarations.lo_EBSD.LesMatSyms(p).Rows(nbpl).Item(3))
                lesvy2(nbpl, p) = CDbl(ModulepublicDeclarations.lo_EBSD.LesMatSyms(p).Rows(nbpl).Item(4))
                lesvz2(nbpl, p) = CDbl(ModulepublicDeclarations.lo_EBSD.LesMatSyms(p).Rows(nbpl).Item(5))
                lesvx3(nbpl, p) = CDbl(ModulepublicDeclarations.lo_EBSD.LesMatSyms(p).Rows(nbpl).Item(6))
                lesvy3(nbpl, p) = CDbl(ModulepublicDeclarations.lo_EBSD.LesMatSyms(p).Rows(nbpl).Item(7))
                lesvz3(nbpl, p) = CDbl(ModulepublicDeclarations.lo_EBSD.LesMatSyms(p).Rows(nbpl).Item(8))
            Next nbpl
        Next p

        ' These scratch arrays hold the current pixel's phase vectors, with room for 25 rows. Only
        ' the first Rows.Count entries are rewritten for each pixel, and that count is passed to
        ' the colour function with them.
        ReDim tabx1(24)
        ReDim taby1(24)
        ReDim tabz1(24)
        ReDim tabx2(24)
        ReDim taby2(24)
        ReDim tabz2(24)
        ReDim tabx3(24)
        ReDim taby3(24)
        ReDim tabz3(24)

        ' transfo starts at -4 and is advanced before each use, so it tracks theIndex * 4. For
        ' example, with tailleX = 100, pixel ix = 3, iy = 2 gives theIndex 203 and byte offset
        ' 812.
        transfo = -4
        For iy = 0 To tailleY - 1
            Int(iy)
            For ix = 0 To tailleX - 1
                Int(ix)
                transfo = transfo + 4
                theIndex = iy * tailleX + ix

                ' Phases are numbered from 1, and every table lookup uses phase - 1. Phase 0 or
                ' below falls to the Else branch and is painted opaque black.
                If phase(theIndex) > 0 Then

                    Dim nbsym As Integer = ModulepublicDeclarations.lo_EBSD.LesMatSyms(phase(theIndex) - 1).Rows.Count
                    Dim lasym = ModulepublicDeclarations.lo_EBSD.LesSyms(phase(theIndex) - 1)

                    rot1 = EULER1D(phi1(theIndex), phi0(theIndex), phi2(theIndex))

                    ' rot1 is read as a row-major 3x3 matrix. Each component here is one matrix
                    ' row dotted with the projection direction.
                    lx = rot1(0) * proj1 + rot1(1) * proj2 + rot1(2) * proj3
                    ly = rot1(3) * proj1 + rot1(4) * proj2 + rot1(5) * proj3
                    lz = rot1(6) * proj1 + rot1(7) * proj2 + rot1(8) * proj3

                    norm = Sqrt(lx * lx + ly * ly + lz * lz)

                    ' A zero-length vector cannot be normalised, so the pixel is written opaque
                    ' black instead of dividing by zero.
                    If norm = 0 Then
                        lx = 0
                        ly = 0
                        lz = 0
                        image_data(transfo) = 0
                        image_data(transfo + 1) = 0
                        image_data(transfo + 2) = 0
                        image_data(transfo + 3) = 255
                    Else

                        lx = lx / norm
                        ly = ly / norm
                        lz = lz / norm

                        For ip = 0 To ModulepublicDeclarations.lo_EBSD.LesMatSyms(phase(theIndex) - 1).Rows.Count - 1
                            tabx1(ip) = lesvx(ip, phase(theIndex) - 1)
                            taby1(ip) = lesvy(ip, phase(theIndex) - 1)
                            tabz1(ip) = lesvz(ip, phase(theIndex) - 1)
                            tabx2(ip) = lesvx2(ip, phase(theIndex) - 1)
                            taby2(ip) = lesvy2(ip, phase(theIndex) - 1)
                            tabz2(ip) = lesvz2(ip, phase(theIndex) - 1)
                            tabx3(ip) = lesvx3(ip, phase(theIndex) - 1)
                            taby3(ip) = lesvy3(ip, phase(theIndex) - 1)
                            tabz3(ip) = lesvz3(ip, phase(theIndex) - 1)
                        Next ip

                        ' The colour is also kept in the form-level couleurIPF array at (ix, iy),
                        ' so per-pixel colours remain available after the bitmap is built.
                        couleurIPF(ix, iy) = projection_IPF_couleur_NEW(lx, ly, lz, ModulepublicDeclarations.lo_EBSD.les_phases(phase(theIndex) - 1), tabx1, taby1, tabz1, tabx2, taby2, tabz2, tabx3, taby3, tabz3, _
                                                                            ModulepublicDeclarations.lo_EBSD.LesMatSyms(phase(theIndex) - 1).Rows.Count).lacouleur

                        ' Format32bppArgb pixels are laid out in memory as B, G, R, A, so blue
                        ' goes in the lowest byte and alpha is forced to 255.
                        image_data(transfo) = couleurIPF(ix, iy).B
                        image_data(transfo + 1) = couleurIPF(ix, iy).G
                        image_data(transfo + 2) = couleurIPF(ix, iy).R
                        image_data(transfo + 3) = 255
                    End If
                Else
                    image_data(transfo) = 0
                    image_data(transfo + 1) = 0
                    image_data(transfo + 2) = 0
                    image_data(transfo + 3) = 255

                End If
            Next ix
        Next iy


        ' carte noise

        If Not ModulepublicDeclarations.FULLVERSION Then
            ' The second pass restarts the byte offset and walks the pixels in the same row-major
            ' order as the first pass.
            transfo = -4
            Dim dotcol As Double
            For jj = 0 To tailleY - 1
                For ii = 0 To tailleX - 1
                    transfo += 4


                    ' Columns whose index is a multiple of lemod are the candidates for the masked
                    ' lightening below.
                    Dim iimodulo As Integer = ii Mod ModulepublicDeclarations.lemod

                    ' On those columns, where lemask_mapEBSD is 0, newcoul is added to B, G and R,
                    ' capped at 255. Other pixels fall through to the grid test.
                    If ((lemask_mapEBSD(ii, jj) = 0) And (iimodulo = 0)) Then
                        image_data(transfo) = Math.Min(image_data(transfo) + newcoul, 255)
                        image_data(transfo + 1) = Math.Min(image_data(transfo + 1) + newcoul, 255)
                        image_data(transfo + 2) = Math.Min(image_data(transfo + 2) + newcoul, 255)
                    ElseIf ((jj Mod 50) < 15) And ((ii Mod 50) < 15) Then
                        image_data(transfo) = Math.Min(image_data(transfo) + 255, 255)
                        image_data(transfo + 1) = Math.Min(image_data(transfo + 1) + 144, 255)
                        image_data(transfo + 2) = Math.Min(image_data(transfo + 2) + 30, 255)

                    End If
                Next
            Next


        End If
        ' The edited bytes must be copied back before UnlockBits, or the bitmap keeps its original
        ' contents.
        Marshal.Copy(image_data, 0, scan0, image_data.Length)
        lebitmap.UnlockBits(bitmapData)

        bitmapData = Nothing
        image_data = Nothing
        scan0 = IntPtr.Zero
        ' limage holds the same Bitmap object that is returned, not a separate copy.
        limage = lebitmap

        Return (lebitmap) 'projection -> z et Nord -> haut de l'écran (x)

    End Function
#End Region


End Class
