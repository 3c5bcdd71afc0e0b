' Builds the data for a principal component analysis and wires the form's controls to run it and
' redraw its graphs. The shared arrays hold the data: data_matrix is indexed (variable,
' observation) with nb_var rows and nb_data columns, and data_label and var_label name the columns
' and rows. These arrays are filled from a built-in sample set, from a text file through
' read_data, or through init_data_3. DATA_CENTRE_REDUITE standardizes data_matrix into
' data_matrix_C_R, and CORRELATION_MATRIX reads that result, so it must run after it. I_Step_G
' counts the steps done so far against N_Step_G, and each computing stage bumps it before its
' loop.
Imports NationalInstruments.DAQmx
Imports System.Math
Imports Excel = Microsoft.Office.Interop.Excel
Imports Word = Microsoft.Office.Interop.Word
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class EBSD_PCA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills nb_var, nb_data and the three arrays for the named set. "BATCH" keeps what read_data
    ''' stored, and any other name hands off to init_data_3.
    ''' </summary>
    Private Sub fais_la_matrice_DATA(ByVal leset As String)

        Select Case leset
            Case "set1"
                ' Each built-in set fixes nb_var and nb_data first and then ReDims every array
                ' from those counts, so the array bounds always match the counts read by the later
                ' stages. Set 1 is 3 variables by 6 observations.
                nb_var = 3
                nb_data = 6
                ' The first index is the variable and the second is the observation, so a column
                ' data_matrix(*, j) is one observation.
                ReDim data_matrix(nb_var - 1, nb_data - 1)
                data_matrix(0, 0) = 12.04
                data_matrix(1, 0) = 23.7
                data_matrix(2, 0) = 5.9
                data_matrix(0, 1) = 17.18
                data_matrix(1, 1) = 15.5
                data_matrix(2, 1) = -1.8
                data_matrix(0, 2) = 11.83
                data_matrix(1, 2) = 13.1
                data_matrix(2, 2) = 2.8
                data_matrix(0, 3) = 6.23
                data_matrix(1, 3) = 13.5
                data_matrix(2, 3) = -2.4
                data_matrix(0, 4) = 16.99
                data_matrix(1, 4) = 21.1
                data_matrix(2, 4) = 7.2
                data_matrix(0, 5) = 3.87
                data_matrix(1, 5) = 20.3
                data_matrix(2, 5) = -0.9

                ' data_label gets one entry per observation column and var_label one per variable
                ' row, in the same index order as data_matrix.
                ReDim data_label(nb_data - 1)
                data_label(0) = "Ajaccio"
                data_label(1) = "Brest"
                data_label(2) = "Dunkerque"
                data_label(3) = "Nancy"
                data_label(4) = "Nice"
                data_label(5) = "Toulouse"

                ReDim var_label(nb_var - 1)
                var_label(0) = "p"
                var_label(1) = "tmax"
                var_label(2) = "tmin"
            ' Set 2 is 5 variables by 9 observations.
            Case "set2"
                nb_var = 5
                nb_data = 9

                ReDim data_matrix(nb_var - 1, nb_data - 1)
                data_matrix(0, 0) = 6.0
                data_matrix(1, 0) = 6.0
                data_matrix(2, 0) = 5.0
                data_matrix(3, 0) = 5.5
                data_matrix(4, 0) = 8.0

                data_matrix(0, 1) = 8.0
                data_matrix(1, 1) = 8.0
                data_matrix(2, 1) = 8.0
                data_matrix(3, 1) = 8.0
                data_matrix(4, 1) = 9.0

                data_matrix(0, 2) = 6.0
                data_matrix(1, 2) = 7.0
                data_matrix(2, 2) = 11.0
                data_matrix(3, 2) = 9.5
                data_matrix(4, 2) = 11.0

                data_matrix(0, 3) = 14.5
                data_matrix(1, 3) = 14.5
                data_matrix(2, 3) = 15.5
                data_matrix(3, 3) = 15.0
                data_matrix(4, 3) = 8.0

                data_matrix(0, 4) = 14.0
                data_matrix(1, 4) = 14.0
                data_matrix(2, 4) = 12.0
                data_matrix(3, 4) = 12.0
                data_matrix(4, 4) = 10.0

                data_matrix(0, 5) = 11.0
                data_matrix(1, 5) = 10.0
                data_matrix(2, 5) = 5.5
                data_matrix(3, 5) = 7.0
                data_matrix(4, 5) = 13.0

                data_matrix(0, 6) = 5.5
                data_matrix(1, 6) = 7.0
                data_matrix(2, 6) = 14.0
                data_matrix(3, 6) = 11.5
                data_matrix(4, 6) = 10.0

                data_matrix(0, 7) = 13.0
                data_matrix(1, 7) = 12.5
                data_matrix(2, 7) = 8.5
                data_matrix(3, 7) = 9.5
                data_matrix(4, 7) = 12.0

                data_matrix(0, 8) = 9
                data_matrix(1, 8) = 9.5
                data_matrix(2, 8) = 12.5
                data_matrix(3, 8) = 12.0
                data_matrix(4, 8) = 18.0

                ReDim data_label(nb_data - 1)
                data_label(0) = "Jean"
                data_label(1) = "Aline"
                data_label(2) = "Annie"
                data_label(3) = "Monique"
                data_label(4) = "Didier"
                data_label(5) = "André"
                data_label(6) = "Pierre"
                data_label(7) = "Brigitte"
                data_label(8) = "Evelyne"

                ReDim var_label(nb_var - 1)
                var_label(0) = "Math"
                var_label(1) = "Sciences"
                var_label(2) = "Francais"
                var_label(3) = "Latin"
                var_label(4) = "Musique"


            ' Set 3 is 5 variables by 30 observations. Its first nine columns hold the same values
            ' as set 2. Its labels repeat, so a label does not identify a single column.
            Case "set3"

                nb_var = 5
                nb_data = 30

                ReDim data_matrix(nb_var - 1, nb_data - 1)
                data_matrix(0, 0) = 6.0
                data_matrix(1, 0) = 6.0
                data_matrix(2, 0) = 5.0
                data_matrix(3, 0) = 5.5
                data_matrix(4, 0) = 8.0

                data_matrix(0, 1) = 8.0
                data_matrix(1, 1) = 8.0
                data_matrix(2, 1) = 8.0
                data_matrix(3, 1) = 8.0
                data_matrix(4, 1) = 9.0

                data_matrix(0, 2) = 6.0
                data_matrix(1, 2) = 7.0
                data_matrix(2, 2) = 11.0
                data_matrix(3, 2) = 9.5
                data_matrix(4, 2) = 11.0

                data_matrix(0, 3) = 14.5
                data_matrix(1, 3) = 14.5
                data_matrix(2, 3) = 15.5
                data_matrix(3, 3) = 15.0
                data_matrix(4, 3) = 8.0

                data_matrix(0, 4) = 14.0
                data_matrix(1, 4) = 14.0
                data_matrix(2, 4) = 12.0
                data_matrix(3, 4) = 12.0
                data_matrix(4, 4) = 10.0

                data_matrix(0, 5) = 11.0
                data_matrix(1, 5) = 10.0
                data_matrix(2, 5) = 5.5
                data_matrix(3, 5) = 7.0
                data_matrix(4, 5) = 13.0

                data_matrix(0, 6) = 5.5
                data_matrix(1, 6) = 7.0
                data_matrix(2, 6) = 14.0
                data_matrix(3, 6) = 11.5
                data_matrix(4, 6) = 10.0

                data_matrix(0, 7) = 13.0
                data_matrix(1, 7) = 12.5
                data_matrix(2, 7) = 8.5
                data_matrix(3, 7) = 9.5
                data_matrix(4, 7) = 12.0

                data_matrix(0, 8) = 9
                data_matrix(1, 8) = 9.5
                data_matrix(2, 8) = 12.5
                data_matrix(3, 8) = 12.0
                data_matrix(4, 8) = 18.0

                data_matrix(0, 9) = 9
                data_matrix(1, 9) = 9.5
                data_matrix(2, 9) = 12.5
                data_matrix(3, 9) = 12.0
                data_matrix(4, 9) = 18.0

                data_matrix(0, 10) = 6.0
                data_matrix(1, 10) = 6.0
                data_matrix(2, 10) = 5.0
                data_matrix(3, 10) = 5.0
                data_matrix(4, 10) = 8.0

                data_matrix(0, 11) = 8.0
                data_matrix(1, 11) = 8.0
                data_matrix(2, 11) = 8.0
                data_matrix(3, 11) = 8.0
                data_matrix(4, 11) = 9.0

                data_matrix(0, 12) = 6.0
                data_matrix(1, 12) = 7.0
                data_matrix(2, 12) = 1.0
                data_matrix(3, 12) = 9.0
                data_matrix(4, 12) = 1.0

                data_matrix(0, 13) = 5.0
                data_matrix(1, 13) = 12.0
                data_matrix(2, 13) = 11.0
                data_matrix(3, 13) = 1.0
                data_matrix(4, 13) = 8.0

                data_matrix(0, 14) = 19.0
                data_matrix(1, 14) = 1.0
                data_matrix(2, 14) = 1.0
                data_matrix(3, 14) = 1.0
                data_matrix(4, 14) = 1.0

                data_matrix(0, 15) = 1.0
                data_matrix(1, 15) = 1.0
                data_matrix(2, 15) = 5.0
                data_matrix(3, 15) = 7.0
                data_matrix(4, 15) = 1.0

                data_matrix(0, 16) = 5.0
                data_matrix(1, 16) = 7.5
                data_matrix(2, 16) = 1.0
                data_matrix(3, 16) = 1.0
                data_matrix(4, 16) = 1.0

                data_matrix(0, 17) = 18.0
                data_matrix(1, 17) = 1.0
                data_matrix(2, 17) = 8.0
                data_matrix(3, 17) = 9.0
                data_matrix(4, 17) = 1.0

                data_matrix(0, 18) = 9.0
                data_matrix(1, 18) = 9.0
                data_matrix(2, 18) = 1.0
                data_matrix(3, 18) = 14.0
                data_matrix(4, 18) = 1.0

                data_matrix(0, 19) = 9.0
                data_matrix(1, 19) = 9.0
                data_matrix(2, 19) = 1.0
                data_matrix(3, 19) = 1.0
                data_matrix(4, 19) = 1.0

                data_matrix(0, 20) = 16.0
                data_matrix(1, 20) = 6.5
                data_matrix(2, 20) = 5.0
                data_matrix(3, 20) = 5.0
                data_matrix(4, 20) = 8.0

                data_matrix(0, 21) = 18.0
                data_matrix(1, 21) = 8.5
                data_matrix(2, 21) = 8.0
                data_matrix(3, 21) = 18.0
                data_matrix(4, 21) = 19.0

                data_matrix(0, 22) = 16.0
                data_matrix(1, 22) = 7.5
                data_matrix(2, 22) = 14.0
                data_matrix(3, 22) = 9.0
                data_matrix(4, 22) = 1.0

                data_matrix(0, 23) = 15.0
                data_matrix(1, 23) = 1.5
                data_matrix(2, 23) = 1.0
                data_matrix(3, 23) = 1.0
                data_matrix(4, 23) = 8.0

                data_matrix(0, 24) = 11.0
                data_matrix(1, 24) = 1.5
                data_matrix(2, 24) = 12.0
                data_matrix(3, 24) = 12.0
                data_matrix(4, 24) = 11.0

                data_matrix(0, 25) = 11.0
                data_matrix(1, 25) = 1.5
                data_matrix(2, 25) = 5.0
                data_matrix(3, 25) = 7.0
                data_matrix(4, 25) = 1.0

                data_matrix(0, 26) = 15.0
                data_matrix(1, 26) = 7.5
                data_matrix(2, 26) = 1.0
                data_matrix(3, 26) = 15.0
                data_matrix(4, 26) = 11.0

                data_matrix(0, 27) = 11.0
                data_matrix(1, 27) = 1.5
                data_matrix(2, 27) = 8.0
                data_matrix(3, 27) = 9.0
                data_matrix(4, 27) = 1.0

                data_matrix(0, 28) = 19.0
                data_matrix(1, 28) = 9.5
                data_matrix(2, 28) = 12.0
                data_matrix(3, 28) = 1.0
                data_matrix(4, 28) = 1.0

                data_matrix(0, 29) = 19.0
                data_matrix(1, 29) = 9.5
                data_matrix(2, 29) = 1.0
                data_matrix(3, 29) = 14.0
                data_matrix(4, 29) = 11.0

                ReDim data_label(nb_data - 1)
                data_label(0) = "Jean"
                data_label(1) = "Aline"
                data_label(2) = "Annie"
                data_label(3) = "Monique"
                data_label(4) = "Didier"
                data_label(5) = "André"
                data_label(6) = "Pierre"
                data_label(7) = "Brigitte"
                data_label(8) = "Evelyne"
                data_label(9) = "Jean"
                data_label(10) = "Aline"
                data_label(11) = "Annie"
                data_label(12) = "Monique"
                data_label(13) = "Didier"
                data_label(14) = "André"
                data_label(15) = "Pierre"
                data_label(16) = "Brigitte"
                data_label(17) = "Evelyne"
                data_label(18) = "Jean"
                data_label(19) = "Aline"
                data_label(20) = "Annie"
                data_label(21) = "Monique"
                data_label(22) = "Didier"
                data_label(23) = "André"
                data_label(24) = "Pierre"
                data_label(25) = "Brigitte"
                data_label(26) = "Evelyne"
                data_label(27) = "Annie"
                data_label(28) = "Monique"
                data_label(29) = "Didier"

                ReDim var_label(nb_var - 1)
                var_label(0) = "Math"
                var_label(1) = "Sciences"
                var_label(2) = "Francais"
                var_label(3) = "Latin"
                var_label(4) = "Musique"
            ' Set 4 is 6 variables by 18 observations, labelled with numbered placeholders.
            Case "set4"


                nb_var = 6
                nb_data = 18

                ReDim data_matrix(nb_var - 1, nb_data - 1)

                data_matrix(0, 0) = 1350.0
                data_matrix(1, 0) = 79.0
                data_matrix(2, 0) = 393.0
                data_matrix(3, 0) = 161.0
                data_matrix(4, 0) = 870.0
                data_matrix(5, 0) = 165.0

                data_matrix(0, 1) = 1588.0
                data_matrix(1, 1) = 85.0
                data_matrix(2, 1) = 468.0
                data_matrix(3, 1) = 177.0
                data_matrix(4, 1) = 1110.0
                data_matrix(5, 1) = 160.0

                data_matrix(0, 2) = 1294.0
                data_matrix(1, 2) = 68.0
                data_matrix(2, 2) = 424.0
                data_matrix(3, 2) = 168.0
                data_matrix(4, 2) = 1050.0
                data_matrix(5, 2) = 152.0

                data_matrix(0, 3) = 1222.0
                data_matrix(1, 3) = 59.0
                data_matrix(2, 3) = 412.0
                data_matrix(3, 3) = 161.0
                data_matrix(4, 3) = 930.0
                data_matrix(5, 3) = 151.0

                data_matrix(0, 4) = 1585.0
                data_matrix(1, 4) = 98.0
                data_matrix(2, 4) = 439.0
                data_matrix(3, 4) = 164.0
                data_matrix(4, 4) = 1105.0
                data_matrix(5, 4) = 165.0

                data_matrix(0, 5) = 1297.0
                data_matrix(1, 5) = 82.0
                data_matrix(2, 5) = 429.0
                data_matrix(3, 5) = 169.0
                data_matrix(4, 5) = 1080.0
                data_matrix(5, 5) = 160.0

                data_matrix(0, 6) = 1796.0
                data_matrix(1, 6) = 79.0
                data_matrix(2, 6) = 449.0
                data_matrix(3, 6) = 169.0
                data_matrix(4, 6) = 1160.0
                data_matrix(5, 6) = 154.0

                data_matrix(0, 7) = 1565.0
                data_matrix(1, 7) = 55.0
                data_matrix(2, 7) = 424.0
                data_matrix(3, 7) = 163.0
                data_matrix(4, 7) = 1010.0
                data_matrix(5, 7) = 140.0

                data_matrix(0, 8) = 2664.0
                data_matrix(1, 8) = 128.0
                data_matrix(2, 8) = 452.0
                data_matrix(3, 8) = 173.0
                data_matrix(4, 8) = 1320.0
                data_matrix(5, 8) = 180.0

                data_matrix(0, 9) = 1166.0
                data_matrix(1, 9) = 55.0
                data_matrix(2, 9) = 399.0
                data_matrix(3, 9) = 157.0
                data_matrix(4, 9) = 815.0
                data_matrix(5, 9) = 140.0

                data_matrix(0, 10) = 1570.0
                data_matrix(1, 10) = 109.0
                data_matrix(2, 10) = 428.0
                data_matrix(3, 10) = 162.0
                data_matrix(4, 10) = 1060.0
                data_matrix(5, 10) = 175.0

                data_matrix(0, 11) = 1798.0
                data_matrix(1, 11) = 82.0
                data_matrix(2, 11) = 445.0
                data_matrix(3, 11) = 172.0
                data_matrix(4, 11) = 1160.0
                data_matrix(5, 11) = 158.0

                data_matrix(0, 12) = 1998.0
                data_matrix(1, 12) = 115.0
                data_matrix(2, 12) = 469.0
                data_matrix(3, 12) = 169.0
                data_matrix(4, 12) = 1370.0
                data_matrix(5, 12) = 160.0

                data_matrix(0, 13) = 1993.0
                data_matrix(1, 13) = 98.0
                data_matrix(2, 13) = 438.0
                data_matrix(3, 13) = 170.0
                data_matrix(4, 13) = 1080.0
                data_matrix(5, 13) = 167.0

                data_matrix(0, 14) = 1442.0
                data_matrix(1, 14) = 80.0
                data_matrix(2, 14) = 431.0
                data_matrix(3, 14) = 166.0
                data_matrix(4, 14) = 1129.0
                data_matrix(5, 14) = 144.0

                data_matrix(0, 15) = 1769.0
                data_matrix(1, 15) = 83.0
                data_matrix(2, 15) = 440.0
                data_matrix(3, 15) = 165.0
                data_matrix(4, 15) = 1095.0
                data_matrix(5, 15) = 165.0

                data_matrix(0, 16) = 1979.0
                data_matrix(1, 16) = 100.0
                data_matrix(2, 16) = 459.0
                data_matrix(3, 16) = 173.0
                data_matrix(4, 16) = 1120.0
                data_matrix(5, 16) = 173.0

                data_matrix(0, 17) = 1294.0
                data_matrix(1, 17) = 68.0
                data_matrix(2, 17) = 404.0
                data_matrix(3, 17) = 161.0
                data_matrix(4, 17) = 955.0
                data_matrix(5, 17) = 140.0

                ReDim data_label(nb_data - 1)
                data_label(0) = "IND1"
                data_label(1) = "IND2"
                data_label(2) = "IND3"
                data_label(3) = "IND4"
                data_label(4) = "IND5"
                data_label(5) = "IND6"
                data_label(6) = "IND7"
                data_label(7) = "IND8"
                data_label(8) = "IND9"
                data_label(9) = "IND10"
                data_label(10) = "IND11"
                data_label(11) = "IND12"
                data_label(12) = "IND13"
                data_label(13) = "IND14"
                data_label(14) = "IND15"
                data_label(15) = "IND16"
                data_label(16) = "IND17"
                data_label(17) = "IND18"

                ReDim var_label(nb_var - 1)
                var_label(0) = "VAR1"
                var_label(1) = "VAR2"
                var_label(2) = "VAR3"
                var_label(3) = "VAR4"
                var_label(4) = "VAR5"
                var_label(5) = "VAR6"

            ' Used when a file has been loaded: read_data has already set the counts, data_matrix
            ' and both label arrays, so nothing is overwritten here.
            Case "BATCH" ' do nothing
            ' Any other name, including the empty string, ends up here. The GRAINS or PIXELS mode
            ' comes from the RB_On_grains radio button.
            Case Else
                If RB_On_grains.Checked Then
                    init_data_3("GRAINS")
                Else
                    init_data_3("PIXELS")
                End If

        End Select

    End Sub
    ''' <summary>
    ''' Standardizes each variable row using its own mean and standard deviation from MOY_ECARTYP.
    ''' Example: a row {2, 4} has mean 3 and standard deviation 1, so it becomes {-1, 1}. The result
    ''' goes to data_matrix_C_R and data_matrix is left unchanged.
    ''' </summary>
    Private Sub DATA_CENTRE_REDUITE()
        Dim tab_moy_ecartype(nb_var - 1) As moy_ecartype
        ' The first pass, which collects statistics, counts as one step. The second pass below
        ' counts as another.
        I_Step_G = I_Step_G + 1
        For i = 0 To nb_var - 1
            ' Called with the current row i out of nb_var - 1 and the global step counters, once
            ' per variable in each pass.
            active_PGB(i, nb_var - 1, I_Step_G, N_Step_G)
            ' Copies row i into a one-dimensional array because MOY_ECARTYP works on a single
            ' vector.
            Dim unevar(nb_data - 1) As Double
            For j = 0 To nb_data - 1
                unevar(j) = data_matrix(i, j)
            Next
            tab_moy_ecartype(i) = MOY_ECARTYP(unevar)
        Next
        I_Step_G = I_Step_G + 1
        ' ReDim clears data_matrix_C_R and resizes it to the current counts, so no values from an
        ' earlier, differently sized dataset remain.
        ReDim data_matrix_C_R(nb_var - 1, nb_data - 1)
        For i = 0 To nb_var - 1
            active_PGB(i, nb_var - 1, I_Step_G, N_Step_G)
            For j = 0 To nb_data - 1
                ' A constant variable has a standard deviation of zero. It is only centred, which
                ' turns every value into 0 and avoids a division by zero.
                If Abs(tab_moy_ecartype(i).ecartype) > 0 Then
                    data_matrix_C_R(i, j) = (data_matrix(i, j) - tab_moy_ecartype(i).moy) / tab_moy_ecartype(i).ecartype
                Else
                    data_matrix_C_R(i, j) = data_matrix(i, j) - tab_moy_ecartype(i).moy
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Multiplies the transposed standardized matrix by the standardized matrix and divides every
    ''' entry by the observation count. This matches the divide-by-n standard deviation in
    ''' MOY_ECARTYP. It needs data_matrix_C_R from DATA_CENTRE_REDUITE.
    ''' </summary>
    Private Sub CORRELATION_MATRIX()
        Dim data_matrix_C_R_TS(data_matrix_C_R.GetLength(1) - 1, data_matrix_C_R.GetLength(0) - 1) As Double
        data_matrix_C_R_TS = Mat_transpose_DP(data_matrix_C_R)
        corr_matrix = matmul_GEN2(data_matrix_C_R_TS, data_matrix_C_R)
        ' GetLength(1) is the observation count nb_data, for example 6 for set 1, so every product
        ' sum is divided by 6.
        Dim denominator As Single = data_matrix_C_R.GetLength(1)
        I_Step_G = I_Step_G + 1
        ' The scaling pass counts as one step, with progress reported per row of corr_matrix.
        For i = 0 To corr_matrix.GetLength(0) - 1
            active_PGB(i, corr_matrix.GetLength(0) - 1, I_Step_G, N_Step_G)
            For j = 0 To corr_matrix.GetLength(1) - 1
                corr_matrix(i, j) = corr_matrix(i, j) / denominator
            Next
        Next
    End Sub
    ''' <summary>
    ''' Returns the mean and the population standard deviation in one pass, using var = mean of
    ''' squares - mean squared. Example: {2, 4} gives mean 3, mean of squares (4 + 16) / 2 = 10,
    ''' variance 10 - 9 = 1 and standard deviation 1.
    ''' </summary>
    Function MOY_ECARTYP(ByVal letab() As Double) As moy_ecartype
        Dim resu As moy_ecartype
        Dim moy = 0.0
        Dim var = 0.0
        Dim ecart_type = 0.0
        ' Sums the values and their squares together, so the array is read only once.
        For i = 0 To letab.GetLength(0) - 1
            moy = moy + letab(i)
            var = var + (letab(i)) ^ 2
        Next
        moy = moy / (letab.GetLength(0))
        ' Divides by n, not n - 1, so this is the population variance.
        var = var / letab.GetLength(0) - moy * moy
        ecart_type = Sqrt(var)
        resu.moy = moy
        resu.ecartype = ecart_type
        Return resu
    End Function

    ''' <summary>
    ''' Runs the analysis and then switches the form to the graphics tab. The argument has the form
    ''' fais_la_matrice_DATA selects on: "BATCH" keeps the file data, and the empty string reaches
    ''' its Case Else.
    ''' </summary>
    Private Sub btn_analyse_Click(sender As Object, e As EventArgs) Handles BTN_ANALYSE.Click
        ' Once a file has been read, data_file_loaded stays True, and nothing in this file sets it
        ' back, so later clicks keep analysing the file data.
        AnalysePCA(If(data_file_loaded, "BATCH", ""))
        Btn_Graphics.Enabled = True

        Tab_Control_PCA.SelectTab(Graphics)

        ' The two buttons' colours show which tab is active.
        Btn_Graphics.ForeColor = Color.GreenYellow
        Btn_Data.ForeColor = Color.DimGray
        Panel_clusters.Visible = True
        Panel_results.Visible = True

    End Sub

    ''' <summary>
    ''' Runs the analysis on built-in set 1.
    ''' </summary>
    Private Sub btn_analyseold_Click(sender As Object, e As EventArgs) Handles btn_analyseold.Click
        AnalysePCA("set1")

    End Sub

    ''' <summary>
    ''' Runs the analysis on built-in set 2.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        AnalysePCA("set2")
    End Sub
    ''' <summary>
    ''' Runs the analysis on built-in set 3.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        AnalysePCA("set3")
    End Sub
    ''' <summary>
    ''' Runs the analysis on built-in set 4.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        AnalysePCA("set4")
    End Sub
    ''' <summary>
    ''' Passes the current contribution colorbar to the Colorbars dialog through lacolorbaractuelle.
    ''' After the modal dialog closes, it takes back lacolorbar, updates the button preview and
    ''' redraws both graphs.
    ''' </summary>
    Private Sub btn_colorbar_contributions_Click(sender As Object, e As EventArgs) Handles btn_colorbar_contributions.Click
        lacolorbaractuelle = colorbar_contributions
        Colorbars.ShowDialog()
        colorbar_contributions = lacolorbar ' ici on remporte la settings colorbar que l' on a modifié ... On aurait t 'elle  modifié sans tout ce manège ??? 
        btn_colorbar_contributions.BackgroundImage = colorbar_contributions.Image_Colorbar_H
        ' Any exception from redrawing is discarded, so the colorbar change is kept even when the
        ' graphs cannot be drawn.
        Try
            GRAPH_PCA()
            GRAPH_POURCENTAGE()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick one .txt file and parses it with read_data.
    ''' </summary>
    Private Sub btn_load_data_file_Click(sender As Object, e As EventArgs) Handles btn_load_data_file.Click

        OpenFileDialog_data.Filter = "TEXT Files|*.txt"
        OpenFileDialog_data.Multiselect = False
        OpenFileDialog_data.Title = "Open *.jalrotec files"
        If OpenFileDialog_data.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            If OpenFileDialog_data.FileName <> String.Empty Then
                ' Extract_OpenDialogInfo_from_fullpath fills FILE_DATA, and its fullpath field is
                ' what read_data opens.
                FILE_DATA = Extract_OpenDialogInfo_from_fullpath(OpenFileDialog_data.FileName, 4)
                lbl_data_file.Text = OpenFileDialog_data.FileName

                read_data(FILE_DATA.fullpath)
                ' This is set only after read_data returns without throwing, so a file that fails
                ' to parse does not switch the analyse button to "BATCH" mode.
                data_file_loaded = True
            End If
            ' The analyse button is shown whenever the dialog returns OK, whether or not a file
            ' name was set.
            BTN_ANALYSE.Visible = True

        End If

    End Sub


    ''' <summary>
    ''' Tells btn_analyse_Click whether data_matrix came from a file. It is False by default.
    ''' </summary>
    Private data_file_loaded As Boolean
    Private Sub read_data(ByVal lefichier As String)
        Dim separateur As String
        ' The Finally block closes the reader even if parsing throws. The exception itself still
        ' reaches the caller.
        Dim monfileReader As StreamReader = New StreamReader(lefichier)
        Try
        monfileReader.ReadLine()
        Dim Parametres = monfileReader.ReadLine().Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        separateur = Parametres(2)
        ' "Tabulation" and "Space" are mapped to their characters. Any other token is used as
        ' written, and only its first character is used when the rows are split.
        If Parametres(2) = "Tabulation" Then
            separateur = vbTab
        End If
        If Parametres(2) = "Space" Then
            separateur = " "
        End If
        Parametres = monfileReader.ReadLine().Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        nb_data = CInt(Parametres(3))
        ' Starts at -1 so that the first variable line gets index 0. After the loop, the last
        ' index is raised by one to become the count.
        nb_var = -1
        ' The line after the count line is read and discarded.
        Parametres = monfileReader.ReadLine().Split(New Char() {"{"c}, StringSplitOptions.RemoveEmptyEntries)
        ' Reads at most 10001 header lines while looking for the "DATA BEGIN" marker.
        For i = 0 To 10000
            Parametres = monfileReader.ReadLine().Split(New Char() {"{"c}, StringSplitOptions.RemoveEmptyEntries)

            ' The whole text before the first "{" must equal "DATA BEGIN", so that marker line
            ' must contain nothing else.
            If Parametres(0) = "DATA BEGIN" Then Exit For
            nb_var += 1
            ReDim Preserve var_label(nb_var)
            ' Keeps the text after the first "{" without its last character. Example: a line "v
            ' {Temp}" splits into "v " and "Temp}", and the label is "Temp".
            var_label(nb_var) = Parametres(1).Substring(0, Parametres(1).Length - 1)
        Next

        nb_var += 1
        ReDim data_label(nb_data - 1)
        ' Sized from the header counts. Each data row must then hold at least nb_var + 1 fields.
        ReDim data_matrix(nb_var - 1, nb_data - 1)

        For i = 0 To nb_data - 1
            ' RemoveEmptyEntries treats repeated separators as one, which lets space-aligned
            ' columns parse.
            Parametres = monfileReader.ReadLine().Split(New Char() {CChar(separateur)}, StringSplitOptions.RemoveEmptyEntries)

            data_label(i) = Parametres(0)
            For j = 0 To nb_var - 1

                ' Field 0 is the label, so variable j comes from field j + 1. Example: with a tab
                ' separator and 2 variables, "P1<tab>3.5<tab>7" stores 3.5 and 7 in rows 0 and 1
                ' of column i. CDbl parses using the current culture's decimal separator.
                data_matrix(j, i) = CDbl(Parametres(j + 1))

            Next
        Next

        Finally
        monfileReader.Close()
        End Try

    End Sub


    Private Sub Chart_PCA_SizeChanged(sender As Object, e As EventArgs) Handles Chart_PCA.SizeChanged

    End Sub

    ''' <summary>
    ''' Processes pending window messages while the split container is being resized.
    ''' </summary>
    Private Sub SplitContainer1_SizeChanged(sender As Object, e As EventArgs) Handles SplitContainer1.SizeChanged
        Application.DoEvents()
    End Sub

    Private Sub Chart_PCA_ClientSizeChanged(sender As Object, e As EventArgs) Handles Chart_PCA.ClientSizeChanged

    End Sub

    Private Sub SplitContainer1_Panel1_SizeChanged(sender As Object, e As EventArgs) Handles SplitContainer1.SizeChanged

    End Sub


    ''' <summary>
    ''' One handler serves all four display checkboxes. Any of them redraws both graphs, and drawing
    ''' errors are discarded.
    ''' </summary>
    Private Sub CB_show_comp_label_CheckedChanged(sender As Object, e As EventArgs) Handles CB_show_Components.CheckedChanged, CB_show_comp_label.CheckedChanged, CB_show_data_label.CheckedChanged, CB_show_data.CheckedChanged

        Try
            GRAPH_PCA()
            GRAPH_POURCENTAGE()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Creates a Word document with a single line of text in landscape layout and exports it as a
    ''' PDF in a subfolder of My Documents. It then closes the document without saving it.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        Dim oWord = New Microsoft.Office.Interop.Word.Document
        oWord.PageSetup.Orientation = Microsoft.Office.Interop.Word.WdOrientation.wdOrientLandscape
        oWord.Content.Text = "Hello World"
        Dim pdfDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "DATA_TEST_New\EBSD")
        ' CreateDirectory also creates missing parent folders and does nothing if the folder
        ' already exists.
        Directory.CreateDirectory(pdfDir)
        oWord.ExportAsFixedFormat(Path.Combine(pdfDir, "myfilename.pdf"), Microsoft.Office.Interop.Word.WdExportFormat.wdExportFormatPDF)
        oWord.Close(False)

    End Sub

    ''' <summary>
    ''' Redraws both graphs on demand. A failure leaves the current charts as they are.
    ''' </summary>
    Private Sub btn_redraw_graph_Click(sender As Object, e As EventArgs) Handles btn_redraw_graph.Click
        Try
            GRAPH_PCA()
            GRAPH_POURCENTAGE()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Changing the Y component reruns QUALITY_CONTRIB and find_clusters before GRAPH_PCA, in that
    ''' order. Only the PCA graph is redrawn, not the percentage graph.
    ''' </summary>
    Private Sub NUD_CPA_Y_axis_ValueChanged(sender As Object, e As EventArgs) Handles NUD_CPA_Y_axis.ValueChanged
        Try
            QUALITY_CONTRIB()
            find_clusters()
            GRAPH_PCA()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Same sequence as the Y-axis handler, so both axis controls update the display the same way.
    ''' </summary>
    Private Sub NUD_CPA_X_axis_ValueChanged(sender As Object, e As EventArgs) Handles NUD_CPA_X_axis.ValueChanged
        Try
            QUALITY_CONTRIB()
            find_clusters()
            GRAPH_PCA()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Only the percentage graph depends on how many components are displayed, so only it is
    ''' redrawn.
    ''' </summary>
    Private Sub NuD_nb_compo_display_ValueChanged(sender As Object, e As EventArgs) Handles NuD_nb_compo_display.ValueChanged
        Try
            GRAPH_POURCENTAGE()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' A new colouring choice for the data points redraws both graphs.
    ''' </summary>
    Private Sub CMB_color_data_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CMB_color_data.SelectedIndexChanged
        Try
            GRAPH_PCA()
            GRAPH_POURCENTAGE()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only when attached with AddHandler. It redraws the PCA
    ''' graph alone.
    ''' </summary>
    Private Sub NUD_AREA_X1_ValueChanged(sender As Object, e As EventArgs)
        Try
            GRAPH_PCA()
        Catch ex As Exception

        End Try
    End Sub

End Class
