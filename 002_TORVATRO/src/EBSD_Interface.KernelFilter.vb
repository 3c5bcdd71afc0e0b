' Smooths an EBSD orientation map in place by replacing each indexed pixel's Euler angles with a
' weighted mean of itself and its close-oriented neighbours. For every interior pixel,
' kernel_filtre loads the symmetry matrices of that pixel's phase and measures the misorientation
' to each of the eight neighbours with DesoFromMatandAXes2. It collects EulToQuat quaternions for
' the neighbours under the user-set angle. moyenneorientation averages them, and the result is
' written back into Phi1, Phi0 and Phi2 of lo_EBSD. The scan runs between debut_PGB and fin_PGB,
' and since the map is overwritten during the scan, later pixels see neighbours that are already
' smoothed.
Imports NationalInstruments.Analysis.Math
Imports NationalInstruments.VisaNS
Imports System.Windows.Forms.DataVisualization.Charting
Imports TORVATRO.ModulepublicDeclarations
Imports System.Windows.Forms
Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Kernel weights come only from how many times each quaternion is stored: diagonal neighbours
    ''' once, edge neighbours twice, the centre eight times.
    ''' </summary>
    Private Sub kernel_filtre()

        '**************PARTIE CALCUL EBSD*********************
        'EULER TRAITE

        Dim mat1_rot_Euler_EBSD(8) As Single
        Dim mat2_rot_Euler_EBSD(8) As Single
        Dim rot_sortie_Euler_EBSD(8) As Single
        Dim theta(35) As Single
        Dim quat_sortie_EBSD(3) As Single
        'deso
        Dim tabquat(19) As Weldetec
        Dim nbvois As Integer
        Dim deso As Single
        '************************************************************************
        Dim a_sym(48), b_sym(48), c_sym(48), d_sym(48), e_sym(48), f_sym(48), grad_sym(48), h_sym(48), ksi_sym(48) As Double 'EBSD rajoutés
        Dim nbr As Integer
        '***********************************************************************


        Dim maxangle As Single
        ' The dialog value is in degrees, so 5 becomes 5 × π / 180 ≈ 0.0873 before being compared
        ' with each deso.
        maxangle = NUD_maxanglefiltre.Value * Math.PI / 180

        debut_PGB("Applying Filtre", 0, 0)

        ' Starting at 1 and stopping at NbpixX-2 (and NbpixY-2 below) keeps ix±1 and iy±1 inside
        ' 0..NbpixX-1 and 0..NbpixY-1, so border rows and columns are never filtered.
        For ix = 1 To lo_EBSD.NbpixX - 2

            ' Advanced once per column, with ix out of NbpixX.
            active_PGB(ix, lo_EBSD.NbpixX, 0, 0)
            For iy = 1 To lo_EBSD.NbpixY - 2
                ' Phase 0 pixels are left untouched, while neighbours below are tested with > 0.
                If lo_EBSD.Phase(ix, iy) <> 0 Then

                    nbvois = 0


                    ' Phase numbers start at 1 but LesMatSyms is indexed from 0, so phase 1 reads
                    ' table 0. The symmetry set is reloaded for each pixel because neighbouring
                    ' pixels may have different phases.
                    nbr = lo_EBSD.LesMatSyms(CInt(lo_EBSD.Phase(ix, iy) - 1)).Rows.Count


                    'attention au type des variables
                    For j = 0 To nbr - 1

                        a_sym(j) = lo_EBSD.LesMatSyms(CInt(lo_EBSD.Phase(ix, iy) - 1)).Rows(j)(0) 'EBSD rajoutés
                        b_sym(j) = lo_EBSD.LesMatSyms(CInt(lo_EBSD.Phase(ix, iy) - 1)).Rows(j)(1) 'EBSD rajoutés
                        c_sym(j) = lo_EBSD.LesMatSyms(CInt(lo_EBSD.Phase(ix, iy) - 1)).Rows(j)(2) 'EBSD rajoutés
                        d_sym(j) = lo_EBSD.LesMatSyms(CInt(lo_EBSD.Phase(ix, iy) - 1)).Rows(j)(3) 'EBSD rajoutés
                        e_sym(j) = lo_EBSD.LesMatSyms(CInt(lo_EBSD.Phase(ix, iy) - 1)).Rows(j)(4) 'EBSD rajoutés
                        f_sym(j) = lo_EBSD.LesMatSyms(CInt(lo_EBSD.Phase(ix, iy) - 1)).Rows(j)(5) 'EBSD rajoutés
                        grad_sym(j) = lo_EBSD.LesMatSyms(CInt(lo_EBSD.Phase(ix, iy) - 1)).Rows(j)(6) 'EBSD rajoutés
                        h_sym(j) = lo_EBSD.LesMatSyms(CInt(lo_EBSD.Phase(ix, iy) - 1)).Rows(j)(7) 'EBSD rajoutés
                        ksi_sym(j) = lo_EBSD.LesMatSyms(CInt(lo_EBSD.Phase(ix, iy) - 1)).Rows(j)(8) 'EBSD rajoutés

                        'pour les 8 voisins

                    Next
                    ' The centre's rotation matrix is computed once and reused against all eight
                    ' neighbours.
                    mat1_rot_Euler_EBSD = EULER1D(lo_EBSD.Phi1(ix, iy), lo_EBSD.Phi0(ix, iy), lo_EBSD.Phi2(ix, iy)) 'methode


                    ' Diagonal neighbour: if accepted, it adds one quaternion, giving it weight 1.
                    If lo_EBSD.Phase(ix - 1, iy - 1) > 0 Then


                        mat2_rot_Euler_EBSD = EULER1D(lo_EBSD.Phi1(ix - 1, iy - 1), lo_EBSD.Phi0(ix - 1, iy - 1), lo_EBSD.Phi2(ix - 1, iy - 1))

                        ' The centre pixel's symmetry set is used for both orientations, even when
                        ' the neighbour's phase differs. The trailing False is passed unchanged to
                        ' every call.
                        deso = DesoFromMatandAXes2(mat1_rot_Euler_EBSD, mat2_rot_Euler_EBSD, a_sym, b_sym, c_sym, d_sym, e_sym, f_sym, grad_sym, h_sym, ksi_sym, nbr, False).deso

                        ' Only neighbours strictly below the threshold count, so one exactly at
                        ' maxangle is rejected.
                        If deso < maxangle Then
                            tabquat(nbvois) = EulToQuat(lo_EBSD.Phi1(ix - 1, iy - 1), lo_EBSD.Phi0(ix - 1, iy - 1), lo_EBSD.Phi2(ix - 1, iy - 1))
                            nbvois += 1
                        End If
                    End If
                    If lo_EBSD.Phase(ix + 1, iy - 1) > 0 Then

                        mat2_rot_Euler_EBSD = EULER1D(lo_EBSD.Phi1(ix + 1, iy - 1), lo_EBSD.Phi0(ix + 1, iy - 1), lo_EBSD.Phi2(ix + 1, iy - 1)) 'methode incomprehensible
                        deso = DesoFromMatandAXes2(mat1_rot_Euler_EBSD, mat2_rot_Euler_EBSD, a_sym, b_sym, c_sym, d_sym, e_sym, f_sym, grad_sym, h_sym, ksi_sym, nbr, False).deso

                        If deso < maxangle Then
                            tabquat(nbvois) = EulToQuat(lo_EBSD.Phi1(ix + 1, iy - 1), lo_EBSD.Phi0(ix + 1, iy - 1), lo_EBSD.Phi2(ix + 1, iy - 1))
                            nbvois += 1
                        End If
                    End If
                    If lo_EBSD.Phase(ix - 1, iy + 1) > 0 Then

                        mat2_rot_Euler_EBSD = EULER1D(lo_EBSD.Phi1(ix - 1, iy + 1), lo_EBSD.Phi0(ix - 1, iy + 1), lo_EBSD.Phi2(ix - 1, iy + 1)) 'methode incomprehensible
                        deso = DesoFromMatandAXes2(mat1_rot_Euler_EBSD, mat2_rot_Euler_EBSD, a_sym, b_sym, c_sym, d_sym, e_sym, f_sym, grad_sym, h_sym, ksi_sym, nbr, False).deso


                        If deso < maxangle Then
                            tabquat(nbvois) = EulToQuat(lo_EBSD.Phi1(ix - 1, iy + 1), lo_EBSD.Phi0(ix - 1, iy + 1), lo_EBSD.Phi2(ix - 1, iy + 1))
                            nbvois += 1
                        End If
                    End If
                    If lo_EBSD.Phase(ix + 1, iy + 1) > 0 Then

                        mat2_rot_Euler_EBSD = EULER1D(lo_EBSD.Phi1(ix + 1, iy + 1), lo_EBSD.Phi0(ix + 1, iy + 1), lo_EBSD.Phi2(ix + 1, iy + 1))
                        deso = DesoFromMatandAXes2(mat1_rot_Euler_EBSD, mat2_rot_Euler_EBSD, a_sym, b_sym, c_sym, d_sym, e_sym, f_sym, grad_sym, h_sym, ksi_sym, nbr, False).deso

                        If deso < maxangle Then
                            tabquat(nbvois) = EulToQuat(lo_EBSD.Phi1(ix + 1, iy + 1), lo_EBSD.Phi0(ix + 1, iy + 1), lo_EBSD.Phi2(ix + 1, iy + 1))
                            nbvois += 1
                        End If
                    End If
                    ' Edge neighbours share a side with the centre, so an accepted one is stored
                    ' twice and counts with weight 2 in the mean.
                    If lo_EBSD.Phase(ix, iy - 1) > 0 Then

                        mat2_rot_Euler_EBSD = EULER1D(lo_EBSD.Phi1(ix, iy - 1), lo_EBSD.Phi0(ix, iy - 1), lo_EBSD.Phi2(ix, iy - 1))
                        deso = DesoFromMatandAXes2(mat1_rot_Euler_EBSD, mat2_rot_Euler_EBSD, a_sym, b_sym, c_sym, d_sym, e_sym, f_sym, grad_sym, h_sym, ksi_sym, nbr, False).deso

                        If deso < maxangle Then


                            tabquat(nbvois) = EulToQuat(lo_EBSD.Phi1(ix, iy - 1), lo_EBSD.Phi0(ix, iy - 1), lo_EBSD.Phi2(ix, iy - 1))
                            tabquat(nbvois + 1) = EulToQuat(lo_EBSD.Phi1(ix, iy - 1), lo_EBSD.Phi0(ix, iy - 1), lo_EBSD.Phi2(ix, iy - 1))


                            nbvois += 2
                        End If
                    End If
                    If lo_EBSD.Phase(ix, iy + 1) > 0 Then

                        mat2_rot_Euler_EBSD = EULER1D(lo_EBSD.Phi1(ix, iy + 1), lo_EBSD.Phi0(ix, iy + 1), lo_EBSD.Phi2(ix, iy + 1))
                        deso = DesoFromMatandAXes2(mat1_rot_Euler_EBSD, mat2_rot_Euler_EBSD, a_sym, b_sym, c_sym, d_sym, e_sym, f_sym, grad_sym, h_sym, ksi_sym, nbr, False).deso

                        If deso < maxangle Then
                            tabquat(nbvois) = EulToQuat(lo_EBSD.Phi1(ix, iy + 1), lo_EBSD.Phi0(ix, iy + 1), lo_EBSD.Phi2(ix, iy + 1))
                            tabquat(nbvois + 1) = EulToQuat(lo_EBSD.Phi1(ix, iy + 1), lo_EBSD.Phi0(ix, iy + 1), lo_EBSD.Phi2(ix, iy + 1))

                            nbvois += 2
                        End If
                    End If
                    If lo_EBSD.Phase(ix - 1, iy) > 0 Then

                        mat2_rot_Euler_EBSD = EULER1D(lo_EBSD.Phi1(ix - 1, iy), lo_EBSD.Phi0(ix - 1, iy), lo_EBSD.Phi2(ix - 1, iy))
                        deso = DesoFromMatandAXes2(mat1_rot_Euler_EBSD, mat2_rot_Euler_EBSD, a_sym, b_sym, c_sym, d_sym, e_sym, f_sym, grad_sym, h_sym, ksi_sym, nbr, False).deso

                        If deso < maxangle Then

                            tabquat(nbvois) = EulToQuat(lo_EBSD.Phi1(ix - 1, iy), lo_EBSD.Phi0(ix - 1, iy), lo_EBSD.Phi2(ix - 1, iy))
                            tabquat(nbvois + 1) = EulToQuat(lo_EBSD.Phi1(ix - 1, iy), lo_EBSD.Phi0(ix - 1, iy), lo_EBSD.Phi2(ix - 1, iy))

                            nbvois += 2
                        End If
                    End If
                    If lo_EBSD.Phase(ix + 1, iy) > 0 Then

                        mat2_rot_Euler_EBSD = EULER1D(lo_EBSD.Phi1(ix + 1, iy), lo_EBSD.Phi0(ix + 1, iy), lo_EBSD.Phi2(ix + 1, iy))
                        deso = DesoFromMatandAXes2(mat1_rot_Euler_EBSD, mat2_rot_Euler_EBSD, a_sym, b_sym, c_sym, d_sym, e_sym, f_sym, grad_sym, h_sym, ksi_sym, nbr, False).deso

                        If deso < maxangle Then
                            tabquat(nbvois) = EulToQuat(lo_EBSD.Phi1(ix + 1, iy), lo_EBSD.Phi0(ix + 1, iy), lo_EBSD.Phi2(ix + 1, iy))
                            tabquat(nbvois + 1) = EulToQuat(lo_EBSD.Phi1(ix + 1, iy), lo_EBSD.Phi0(ix + 1, iy), lo_EBSD.Phi2(ix + 1, iy))

                            nbvois += 2
                        End If
                    End If

                    ' The centre is appended eight times after the accepted neighbours, giving it
                    ' weight 8. Example: one accepted diagonal and one accepted edge give nbvois =
                    ' 3. The centre then fills slots 3 to 10, for 11 quaternions in all, and the
                    ' centre's share is 8/11.
                    For compteur = nbvois To nbvois + 7
                        tabquat(compteur) = EulToQuat(lo_EBSD.Phi1(ix, iy), lo_EBSD.Phi0(ix, iy), lo_EBSD.Phi2(ix, iy))
                    Next


                    ' With no accepted neighbour, the pixel keeps its angles instead of being
                    ' averaged with copies of itself only.
                    If nbvois > 0 Then
                        ' Only the first nbvois + 8 entries are passed. Later slots may still hold
                        ' quaternions from an earlier pixel and are not part of the mean. The
                        ' pixel's phase number is passed along as an integer.
                        Dim euler As TripletEuler = moyenneorientation(tabquat, nbvois + 8, CInt(lo_EBSD.Phase(ix, iy)))
                        ' These are the same arrays being read, so pixels visited later (at ix+1
                        ' or iy+1) take this smoothed value as their neighbour.
                        lo_EBSD.Phi1(ix, iy) = euler.fi1
                        lo_EBSD.Phi0(ix, iy) = euler.fi
                        lo_EBSD.Phi2(ix, iy) = euler.fi2

                    End If


                End If
            Next
        Next
        fin_PGB()
    End Sub


End Class
