Partial Public Module Indexation_Module



#Region "Transformation de Radon et AFT"

    ''' <summary>
    ''' Cette fonction rempli les tableaux d'indice qui seront utilisés pour calculer les transformée de Radon et de Fourier Rapide
    ''' </summary>

    Public Sub Pre_Radon_FORTRAN()

        Dim Ymilieu As Integer
        Dim Xcourant, Ycourant As Integer
        Dim Abscisse_Dichotomy As Double

        Dim Theta, rho, Ligne, Colonne As Integer
        Dim Nb_Indice_Max As Integer
        Dim point As Long
        Dim Theta_radian As Double

        Dim Cos_Theta() As Double, Sin_Theta() As Double

        Dim Long_Diagonale As Double
        Dim Num_indice_1D As Long


        Long_Diagonale = Math.Sqrt(Largeur * Largeur + Hauteur * Hauteur) / 2
        'angle Theta (0<Theta<pi : projection à angle strict)
        NB_Theta = Math.Round(180 / Radon_Step_theta)
        'distance rho (0<rho<pi : centre en 0)
        Nb_Rho = Math.Round(Long_Diagonale / Radon_Step_rho)

        'megalomane : On coupe les indices fois 2
        Ymilieu = Nb_Rho / 2 + 1

        'Indices dans le cas à 4D
        Nb_Indice_Max = Int(Long_Diagonale * 2 + 0.5) + 1

        ' Each line holds up to Nb_Indice_Max pixels: the full diagonal rounded, plus one. For
        ' 640x480 this gives 801.
        ReDim NB_Indices_Hough_2D(NB_Theta - 1, Nb_Rho - 1)
        ReDim Indices_Hough_2D(NB_Theta - 1, Nb_Rho - 1, Nb_Indice_Max - 1, 1)


        'Indices dans le cas linéaire
        ReDim Cos_Theta(NB_Theta)
        ReDim Sin_Theta(NB_Theta)

        ReDim Indices_Hough_1D(NB_Theta * Nb_Rho - 1, Int(Long_Diagonale * 8) + 1)
        ReDim NB_Indices_Hough_1D(NB_Theta * Nb_Rho - 1)
        ReDim Indices_Hough_1D_1D(NB_Theta * Nb_Rho * Nb_Indice_Max * 2 - 1)

        For Theta = 0 To NB_Theta - 1
            'Passage en radian
            Theta_radian = (Theta + 0.5) * Radon_Step_theta * Math.PI / 180.0
            Cos_Theta(Theta) = Math.Cos(Theta_radian)
            Sin_Theta(Theta) = Math.Sin(Theta_radian)
        Next

        'Stockage des indices contributeurs dans le cas à 4D
        point = -1
        Num_indice_1D = -1
        For Theta = 0 To NB_Theta - 1
            For rho = 0 To Nb_Rho - 1
                Num_indice_1D += 1
                point = -1
                For Ligne = 0 To Hauteur - 1

                    ' Math.Floor keeps one coordinate per row, including when Hauteur is
                    ' odd.
                    Ycourant = CInt(Math.Floor(Ligne - Hauteur / 2.0))

                    For Colonne = 0 To Largeur - 1

                        Xcourant = CInt(Math.Floor(Colonne - Largeur / 2.0))
                        Abscisse_Dichotomy = Largeur / 2.0
                        ' A pixel lies on line (Theta, rho) when its projection x·cos + y·sin,
                        ' shifted by Ymilieu so that rho indices stay non-negative, is within 0.25
                        ' of rho.
                        If Math.Abs(Xcourant * Cos_Theta(Theta) + Ycourant * Sin_Theta(Theta) + Ymilieu - rho) < 0.25 Then

                            point += 1
                            'indice de Hough
                            Indices_Hough_2D(Theta, rho, point, 0) = Colonne + 1
                            Indices_Hough_2D(Theta, rho, point, 1) = Ligne + 1

                        End If


                    Next Colonne


                Next Ligne
                NB_Indices_Hough_2D(Theta, rho) = (point + 1)

            Next rho
        Next Theta

        'Stockage des indices contributeurs dans le cas linéaire
        point = -1
        For Theta = 0 To NB_Theta - 1
            For rho = 0 To Nb_Rho - 1
                For point = 0 To NB_Indices_Hough_2D(Theta, rho) - 1 Step 1
                    ' Flat layout is Theta-major: each (Theta, rho) pair owns Nb_Indice_Max*2
                    ' slots, holding column then row for each pixel.
                    Indices_Hough_1D_1D(Theta * (Nb_Rho * Nb_Indice_Max * 2) + rho * (Nb_Indice_Max * 2) + point * 2 + 0) = Indices_Hough_2D(Theta, rho, point, 0)
                    Indices_Hough_1D_1D(Theta * (Nb_Rho * Nb_Indice_Max * 2) + rho * (Nb_Indice_Max * 2) + point * 2 + 1) = Indices_Hough_2D(Theta, rho, point, 1)
                Next point
            Next rho
        Next

        For rho = 0 To Nb_Rho - 1
            For Theta = 0 To NB_Theta - 1
                ' Counts are flattened rho-major instead, with index = rho*NB_Theta + Theta.
                NB_Indices_Hough_1D(rho * NB_Theta + Theta) = NB_Indices_Hough_2D(Theta, rho)
            Next Theta
        Next rho


    End Sub

#End Region

End Module
