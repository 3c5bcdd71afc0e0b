' Reduces one detector frame to a few summed intensities and stores them in form-level result
' arrays at the cell selected by X_image and Y_image. The FSD routines split a strip of the frame
' into three equal bands and write one sum per band into Intens_Integree_FSD. The CDF routines sum
' small disks placed on a circle around a chosen centre and write one sum per angle into
' Intens_Integree_CDF. integre_RAY adds the pixels selected by lemaskray into intens_integre_RAY.
' Geometry is read from the form's controls on every call, so it must be set before a frame is
' processed, and the shared largeur and hauteur must match the frame.
Imports System.Windows.Forms.DataVisualization.Charting
Imports NationalInstruments
Imports NationalInstruments.DAQmx
Imports HDF5DotNet
Imports LumeneraCameraLib
Imports System.IO.Directory


Imports scpiDll
Imports System.Drawing.Imaging

Imports Accord.Math
Imports Accord.Imaging


Imports Accord.Video.FFMPEG
Imports Media = System.Windows.Media
Imports System.Windows.Controls

Imports Accord
Imports Accord.Imaging.Filters
Imports Accord.Math.Geometry


Imports Accord.Controls.Imaging
Imports PureHDF
Imports LiveCharts
Imports LiveCharts.Wpf
Imports LiveCharts.Geared
Imports PureHDF.Filters.Lzf
Imports System.Threading.Thread


Partial Public Class PatternAnal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Bands are a third of largeur, truncated, so columns past 3 × Nbr_bandes are skipped; e.g.
    ''' largeur 301 gives bands 0–99, 100–199 and 200–299, and column 300 is left out. The strip is
    ''' hauteur_FSD rows starting at index position_FSD, counted from index 0, not from the bottom.
    ''' </summary>
    Private Sub integre_FSD_leplus(ByRef intens(,) As Single, ByVal X_image As Integer, ByVal Y_image As Integer)


        Dim hauteur_FSD As Integer = NUD_FSD_Hauteur.Value
        Dim position_FSD As Integer = NUD_FSD_Position.Value
        Dim Nbr_bandes As Integer = Int(largeur / 3)

        Dim x, y, FSD_HL As Integer
        Dim number_knots As Integer = hauteur_FSD
        Dim knots(2) As Integer
        Dim cpt As Integer
        ' The buffer holds exactly one band (Nbr_bandes × hauteur_FSD values), so each pass
        ' overwrites every element before the sum and no clearing is needed.
        Dim lefsd_AsParallel(Nbr_bandes * (number_knots) - 1) As Double

        FSD_HL = 1

        Do While FSD_HL <= 3
            cpt = 0
            For y = 0 + position_FSD To number_knots - 1 + position_FSD
                For x = (FSD_HL - 1) * Nbr_bandes To FSD_HL * Nbr_bandes - 1
                    lefsd_AsParallel(cpt) = intens(x, y)
                    cpt = cpt + 1
                Next
            Next
            ' PLINQ sums the whole buffer; band index FSD_HL - 1 (0 to 2) selects the output slot.
            Intens_Integree_FSD(X_image, Y_image, FSD_HL - 1) = lefsd_AsParallel.AsParallel.Sum()
            FSD_HL = FSD_HL + 1
        Loop
    End Sub


    ''' <summary>
    ''' The accumulator is never reset here, so each call adds the masked pixels onto whatever value
    ''' the cell already holds.
    ''' </summary>
    Private Sub integre_RAY(ByRef intens() As Single, ByVal X_image As Integer, ByVal Y_image As Integer)
        Dim pix_num As Integer
        Dim x, y As Single


        For x = 0 To largeur - 1
            For y = 0 To hauteur - 1
                ' Row-major index, row y times largeur plus column x; lemaskray is read with the
                ' same index.
                pix_num = y * largeur + x
                If lemaskray(pix_num) = 1 Then
                    intens_integre_RAY(X_image, Y_image) += intens(pix_num)
                End If
            Next

        Next
    End Sub


    Private Sub integre_CDF(ByRef intens(,) As Single, ByVal X_image As Integer, ByVal Y_image As Integer)

        Dim Rayon_CDF As Single
        Dim apperture_CDF As Single
        Dim pas_CDF As Single
        Dim angle As Single
        Dim sommec As Double
        Dim x_center_source_source As Single
        Dim y_center_source As Single


        Rayon_CDF = NUD_CDF_R.Value
        apperture_CDF = NUD_CDF_App.Value
        pas_CDF = NUD_CDF_Step.Value
        x_center_source_source = NuD_Centre_X.Value
        y_center_source = NuD_Centre_Y.Value

        Dim angle_CDF_rad As Single
        Dim x_centre_source_point As Single
        Dim y_centre_source_point As Single
        Dim Deltax As Single
        Dim Deltay As Single
        Dim x_pixel, y_pixel As Single
        ' Last angle index; e.g. step 10 gives 35, so indices 0 to 35 produce 36 disks stored at
        ' third index 0 to 35.
        Dim borne_angle As Single = ((360 / pas_CDF) - 1)
        For angle = 0 To borne_angle
            sommec = 0.0
            angle_CDF_rad = angle * pas_CDF * rad
            ' The minus signs put angle index 0 at Rayon_CDF toward lower x from the centre, on
            ' the same row.
            x_centre_source_point = x_center_source_source - Rayon_CDF * System.Math.Cos(angle_CDF_rad)
            y_centre_source_point = y_center_source - Rayon_CDF * System.Math.Sin(angle_CDF_rad)
            ' The loop variables are Single, so sample points keep the centre's fractional offset;
            ' using them as indices converts each to the nearest integer, with ties going to even.
            For x_pixel = x_centre_source_point - apperture_CDF To x_centre_source_point + apperture_CDF
                Deltax = x_pixel - x_centre_source_point
                For y_pixel = y_centre_source_point - apperture_CDF To y_centre_source_point + apperture_CDF
                    Deltay = y_pixel - y_centre_source_point
                    ' Strict less-than drops points exactly on the rim; e.g. aperture 2 keeps the
                    ' 9 offsets with both parts in −1 to 1 and drops (±2, 0).
                    If Deltax * Deltax + Deltay * Deltay < apperture_CDF * apperture_CDF Then sommec = sommec + intens(x_pixel, y_pixel)
                Next
            Next
            Intens_Integree_CDF(X_image, Y_image, angle) = sommec
        Next
    End Sub

    ''' <summary>
    ''' Same ring sampling as integre_CDF, but on a row-major buffer.
    ''' </summary>
    Private Sub integre_CDF_1D(ByRef intens1D() As Single, ByVal X_image As Integer, ByVal Y_image As Integer)

        Dim Rayon_CDF As Single
        Dim apperture_CDF As Single
        Dim pas_CDF As Single
        Dim angle As Single
        Dim sommec As Double
        Dim x_center_source_source As Single
        Dim y_center_source As Single


        Rayon_CDF = NUD_CDF_R.Value
        apperture_CDF = NUD_CDF_App.Value
        pas_CDF = NUD_CDF_Step.Value
        x_center_source_source = NuD_Centre_X.Value
        y_center_source = NuD_Centre_Y.Value

        Dim angle_CDF_rad As Single
        Dim x_centre_source_point As Single
        Dim y_centre_source_point As Single
        Dim Deltax As Single
        Dim Deltay As Single
        Dim x_pixel, y_pixel As Single
        Dim indice As Integer
        Dim borne_angle As Single = ((360 / pas_CDF) - 1)

        For angle = 0 To borne_angle
            sommec = 0.0
            angle_CDF_rad = angle * pas_CDF * rad
            x_centre_source_point = x_center_source_source - Rayon_CDF * System.Math.Cos(angle_CDF_rad)
            y_centre_source_point = y_center_source - Rayon_CDF * System.Math.Sin(angle_CDF_rad)
            For x_pixel = x_centre_source_point - apperture_CDF To x_centre_source_point + apperture_CDF
                Deltax = x_pixel - x_centre_source_point
                For y_pixel = y_centre_source_point - apperture_CDF To y_centre_source_point + apperture_CDF
                    Deltay = y_pixel - y_centre_source_point
                    ' In a single-line If, every colon-separated statement belongs to Then, so the
                    ' index is built and added only for points inside the disk; CInt rounds each
                    ' coordinate to the nearest pixel.
                    If Deltax * Deltax + Deltay * Deltay < apperture_CDF * apperture_CDF Then indice = CInt(y_pixel) * largeur + CInt(x_pixel) : sommec = sommec + intens1D(indice)
                Next
            Next
            Intens_Integree_CDF(X_image, Y_image, angle) = sommec
        Next
    End Sub

    Private Sub integre_JET(ByRef intens(,) As Single, ByVal X_image As Integer, ByVal Y_image As Integer)

        Dim Y_higher As Integer = Maxifromarray(intens)
        Dim Y_lower As Integer = Minifromarray(intens)
    End Sub

    ''' <summary>
    ''' The first index of intens is the column; the checkbox decides whether the three bands run
    ''' along rows or columns.
    ''' </summary>
    Private Sub integre_FSD(ByRef intens(,) As Single, ByVal X_image As Integer, ByVal Y_image As Integer)

        Dim hauteur_FSD As Integer = NUD_FSD_Hauteur.Value
        Dim position_FSD As Integer = NUD_FSD_Position.Value
        Dim x, y, FSD_HL As Integer
        Dim y_inverse As Single
        Dim knots(2) As Integer
        Dim sommex As Double

        Dim number_knots As Integer
        Dim debut_knot As Integer
        If CB_horizontal_FSD.Checked Then
            debut_knot = Int(hauteur / 3)
            number_knots = hauteur_FSD
            FSD_HL = 1
            Do While FSD_HL <= 3
                sommex = 0.0
                For y = 0 + position_FSD To number_knots - 1 + position_FSD
                    ' Here debut_knot is the band width, a third of hauteur truncated; band FSD_HL
                    ' covers (FSD_HL − 1) × width to FSD_HL × width − 1 along the row index,
                    ' across the strip of columns starting at position_FSD.
                    For x = (FSD_HL - 1) * debut_knot To FSD_HL * debut_knot - 1
                        sommex = sommex + intens(y, x)
                    Next
                Next
                Intens_Integree_FSD(X_image, Y_image, FSD_HL - 1) = sommex
                FSD_HL = FSD_HL + 1

            Loop
        Else
            debut_knot = Int(largeur / 3)
            number_knots = hauteur_FSD
            FSD_HL = 1
            Do While FSD_HL <= 3
                sommex = 0.0
                ' Rows are counted up from the bottom edge; e.g. hauteur 480, position 10 and
                ' height 20 run y_inverse from 469 down to 450, which is 20 rows.
                For y_inverse = hauteur - (0 + position_FSD) - 1 To hauteur - (number_knots - 1 + position_FSD) - 1 Step -1
                    For x = (FSD_HL - 1) * debut_knot To FSD_HL * debut_knot - 1

                        sommex = sommex + intens(x, y_inverse)
                    Next
                Next
                Intens_Integree_FSD(X_image, Y_image, FSD_HL - 1) = sommex
                FSD_HL = FSD_HL + 1

            Loop
        End If

    End Sub

    ''' <summary>
    ''' Same bands as integre_FSD, read from a row-major buffer instead of a 2D array.
    ''' </summary>
    Private Sub integre_FSD_1D(ByRef intens() As Single, ByVal X_image As Integer, ByVal Y_image As Integer)

        Dim hauteur_FSD As Integer = NUD_FSD_Hauteur.Value
        Dim position_FSD As Integer = NUD_FSD_Position.Value
        Dim x, y, FSD_HL As Integer
        Dim y_inverse As Single
        Dim knots(2) As Integer
        Dim sommex As Double
        Dim pixel_num As Integer
        Dim number_knots As Integer
        Dim debut_knot As Integer

        If CB_horizontal_FSD.Checked Then
            debut_knot = Int(hauteur / 3)
            number_knots = hauteur_FSD
            FSD_HL = 1
            Do While FSD_HL <= 3
                sommex = 0.0
                For y = 0 + position_FSD To number_knots - 1 + position_FSD
                    For x = (FSD_HL - 1) * debut_knot To FSD_HL * debut_knot - 1
                        ' x is the row (a band over hauteur) and y the column, matching intens(y,
                        ' x) in the 2D version.
                        pixel_num = x * largeur + y
                        sommex = sommex + intens(pixel_num)
                    Next
                Next
                Intens_Integree_FSD(X_image, Y_image, FSD_HL - 1) = sommex
                FSD_HL = FSD_HL + 1
            Loop
        Else
            debut_knot = Int(largeur / 3)
            number_knots = hauteur_FSD
            FSD_HL = 1
            Do While FSD_HL <= 3
                sommex = 0.0
                For y_inverse = hauteur - (0 + position_FSD) - 1 To hauteur - (number_knots - 1 + position_FSD) - 1 Step -1
                    For x = (FSD_HL - 1) * debut_knot To FSD_HL * debut_knot - 1
                        ' Rows come from the bottom as in integre_FSD and columns from the current
                        ' third of largeur.
                        pixel_num = y_inverse * largeur + x
                        sommex = sommex + intens(pixel_num)
                    Next
                Next
                Intens_Integree_FSD(X_image, Y_image, FSD_HL - 1) = sommex
                FSD_HL = FSD_HL + 1
            Loop
        End If

    End Sub

End Class
