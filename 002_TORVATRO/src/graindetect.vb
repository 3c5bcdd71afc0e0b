' Segments a 3D orientation map into grains and exports the result. calculdisor first fills
' lo_E_3D.ttheta3DX/Y/Z with the misorientation between each voxel and its +x, +y and +z
' neighbour. graindetection3D then reads only those grids, the phase of each voxel and a tolerance
' in degrees, and grows grains from raster-order seeds. It fills igrain3D and the per-grain
' volume, centroid and seed-orientation arrays. Write_fichier_galrerel writes the labelled voxel
' grid to a text file, so the three must run in this order. Voxels are addressed both as (x, y, z)
' and as the linear index x + y*NbpixX + z*NbpixX*NbpixY.
Imports System.IO
Public Module graindetect
 
''' <summary>
''' Fills the three forward-neighbour misorientation grids: entry (x,y,z) of ttheta3DX holds the
''' misorientation between voxel (x,y,z) and (x+1,y,z), and likewise for Y and Z. An entry keeps the
''' zero left by ReDim when the voxel has phase 0, the neighbour lies outside the grid or the two
''' phases differ.
''' </summary>
Sub calculdisor()
    Dim i As Long
    Dim phiEul1(8), phiEul2(8) As Double
    Dim dis As quadruplet
    Dim p As Integer
    Dim bb As Boolean

    With lo_E_3D
        .NbPix = .NbpixX * .NbpixY * .NbpixZ
        ' ReDim without Preserve discards earlier values, so each call starts from all-zero grids.
        ReDim .ttheta3DX(.NbpixX - 1, .NbpixY - 1, .NbpixZ - 1)
        ReDim .ttheta3DY(.NbpixX - 1, .NbpixY - 1, .NbpixZ - 1)
        ReDim .ttheta3DZ(.NbpixX - 1, .NbpixY - 1, .NbpixZ - 1)
    End With

    Dim nn As Long
    Dim jx, jy, jz As Integer
    Dim str1 As String
    Dim nbpix_plan As Integer = lo_E_3D.NbpixX * lo_E_3D.NbpixY

    Dim phiEul As Double()
    Dim Hx(48), Hy(48), Hz(48), HHx(48), HHy(48), HHz(48), Kx(48), Ky(48), Kz(48) As Double
    Dim nbsym As Integer
    Dim rotx(2, 2), roty, rotz As Single
    debut_PGB("Disorientation Calculation", 0, 0)

    ' With a single phase the symmetry operators are loaded once here; with several phases they
    ' are reloaded for each voxel inside the loop, from the table of that voxel's phase.
    If lo_E_3D.Nbphase = 1 Then
        nbsym = lo_E_3D.LesMatSyms(0).Rows.Count
        For ns = 0 To nbsym - 1
            ' Each row holds nine values split over the H, HH and K component arrays; those arrays
            ' hold indices 0 to 48, so a table can have at most 49 rows.
            Hx(ns) = lo_E_3D.LesMatSyms(0).Rows(ns)(0)
            Hy(ns) = lo_E_3D.LesMatSyms(0).Rows(ns)(1)
            Hz(ns) = lo_E_3D.LesMatSyms(0).Rows(ns)(2)
            HHx(ns) = lo_E_3D.LesMatSyms(0).Rows(ns)(3)
            HHy(ns) = lo_E_3D.LesMatSyms(0).Rows(ns)(4)
            HHz(ns) = lo_E_3D.LesMatSyms(0).Rows(ns)(5)
            Kx(ns) = lo_E_3D.LesMatSyms(0).Rows(ns)(6)
            Ky(ns) = lo_E_3D.LesMatSyms(0).Rows(ns)(7)
            Kz(ns) = lo_E_3D.LesMatSyms(0).Rows(ns)(8)
        Next

    End If
    For i = 0 To lo_E_3D.NbPix - 1
        ' The Mod strips whole planes, leaving the index within the xy plane. Example: NbpixX=4
        ' and NbpixY=3 give 12 voxels per plane; i=17 gives nn=5, jy=1, jx=1, jz=1.
        nn = (i + nbpix_plan) Mod nbpix_plan
        jy = Int(nn / lo_E_3D.NbpixX)
        jx = Int(nn Mod lo_E_3D.NbpixX)
        jz = Int(i / (nbpix_plan))

        active_PGB(i, lo_E_3D.NbPix, 0, 0)

        ' Phase 0 voxels get no misorientation, so their entries stay zero.
        If lo_E_3D.phas(i) > 0 Then
            phiEul1 = EULER1D_3D(lo_E_3D.phi1(i), lo_E_3D.phi0(i), lo_E_3D.phi2(i))

            If lo_E_3D.Nbphase > 1 Then

                ' phas is 1-based while LesMatSyms is 0-based, hence the -1.
                nbsym = lo_E_3D.LesMatSyms(lo_E_3D.phas(i) - 1).Rows.Count
                For ns = 0 To nbsym - 1
                    Hx(ns) = lo_E_3D.LesMatSyms(lo_E_3D.phas(i) - 1).Rows(ns)(0)
                    Hy(ns) = lo_E_3D.LesMatSyms(lo_E_3D.phas(i) - 1).Rows(ns)(1)
                    Hz(ns) = lo_E_3D.LesMatSyms(lo_E_3D.phas(i) - 1).Rows(ns)(2)
                    HHx(ns) = lo_E_3D.LesMatSyms(lo_E_3D.phas(i) - 1).Rows(ns)(3)
                    HHy(ns) = lo_E_3D.LesMatSyms(lo_E_3D.phas(i) - 1).Rows(ns)(4)
                    HHz(ns) = lo_E_3D.LesMatSyms(lo_E_3D.phas(i) - 1).Rows(ns)(5)
                    Kx(ns) = lo_E_3D.LesMatSyms(lo_E_3D.phas(i) - 1).Rows(ns)(6)
                    Ky(ns) = lo_E_3D.LesMatSyms(lo_E_3D.phas(i) - 1).Rows(ns)(7)
                    Kz(ns) = lo_E_3D.LesMatSyms(lo_E_3D.phas(i) - 1).Rows(ns)(8)
                Next

            End If

            nn = (i + nbpix_plan) Mod nbpix_plan
            jy = Int(nn / lo_E_3D.NbpixX)
            jx = Int(nn Mod lo_E_3D.NbpixX)

            ' The +x neighbour is i+1, the +y neighbour i+NbpixX and the +z neighbour
            ' i+NbpixX*NbpixY; each edge test keeps the index from wrapping into the next row or
            ' plane, or past the end of the arrays.
            If jx < lo_E_3D.NbpixX - 1 Then
                ' Only same-phase pairs are compared, because the loaded symmetry set belongs to
                ' voxel i's phase.
                If lo_E_3D.phas(i) = lo_E_3D.phas(i + 1) Then

                    phiEul2 = EULER1D_3D(lo_E_3D.phi1(i + 1), lo_E_3D.phi0(i + 1), lo_E_3D.phi2(i + 1))

                    ' Only the deso field of the returned record is kept.
                    dis = DesoFromMatandAXes2_3D(phiEul1, phiEul2, Hx, Hy, Hz, HHx, HHy, HHz, Kx, Ky, Kz, nbsym)

                    lo_E_3D.ttheta3DX(jx, jy, jz) = dis.deso

                End If
            End If

            If jy < lo_E_3D.NbpixY - 1 Then
                If lo_E_3D.phas(i) = lo_E_3D.phas(i + lo_E_3D.NbpixX) Then

                    phiEul2 = EULER1D_3D(lo_E_3D.phi1(i + lo_E_3D.NbpixX), lo_E_3D.phi0(i + lo_E_3D.NbpixX), lo_E_3D.phi2(i + lo_E_3D.NbpixX))

                    dis = DesoFromMatandAXes2_3D(phiEul1, phiEul2, Hx, Hy, Hz, HHx, HHy, HHz, Kx, Ky, Kz, nbsym)

                    lo_E_3D.ttheta3DY(jx, jy, jz) = dis.deso

                End If
            End If

            If jz < lo_E_3D.NbpixZ - 1 Then
                If lo_E_3D.phas(i) = lo_E_3D.phas(i + nbpix_plan) Then

                    phiEul2 = EULER1D_3D(lo_E_3D.phi1(i + nbpix_plan), lo_E_3D.phi0(i + nbpix_plan), lo_E_3D.phi2(i + nbpix_plan))

                    dis = DesoFromMatandAXes2_3D(phiEul1, phiEul2, Hx, Hy, Hz, HHx, HHy, HHz, Kx, Ky, Kz, nbsym)

                    lo_E_3D.ttheta3DZ(jx, jy, jz) = dis.deso

                End If
            End If

        End If

    Next i

    fin_PGB()

End Sub

''' <summary>
''' Labels grains in igrain3D as 1, 2, ... with 0 meaning no grain. The raster scan seeds a new
''' grain at each unlabelled voxel of nonzero phase. Two face neighbours join when their stored
''' misorientation is within tolerance and their phases match. Growth uses the queue PixGrain: each
''' voxel taken from it casts six axis-aligned rays and labels consecutive voxels until it reaches a
''' labelled voxel, another phase or a step beyond tolerance, appending each new voxel's linear
''' index.
''' </summary>
Public Sub graindetection3D()

    ' The tolerance control is in degrees; it is converted to radians before being compared with
    ' the ttheta grids.
    Dim idismin As Single = CSng(EBSD3D.NUD_GrTolAng.Value * Math.PI / 180)
    ' File number 44 stays open for the whole detection and is closed at the end.
    FileOpen(44, DirName_TORVATRO & "\PixInGrain.Bin", OpenMode.Binary)
    Dim n, nbpix_plan As Integer
    Dim np As Integer = 0
    ' A fresh all-zero label grid, so any earlier labelling is discarded.
    igrain3D = New Integer(lo_E_3D.NbpixX - 1, lo_E_3D.NbpixY - 1, lo_E_3D.NbpixZ - 1) {}
    Dim nx, ny, nz, np1 As Integer
    Dim Ex(2, 2), Ey, Ez As Single

    Dim DB, DH, DG, DD, DHG, DHD, DBG, DBD As Boolean
    Dim cpt, kz, cpte As Integer
    Dim xi, yi, zi As Single
    Dim PixGrain As Integer()

    ' Volume of one voxel, used as the weight in every grain's volume and centroid sums.
    Dim surf_pix As Single = lo_E_3D.stepX * lo_E_3D.stepY * lo_E_3D.stepZ
    ' The per-grain arrays are rebuilt from scratch; index 0 stays unused because labels start at
    ' 1.
    surface = Nothing
    xi = 0
    yi = 0
    GrEul = Nothing

    nbpix_plan = lo_E_3D.NbpixX * lo_E_3D.NbpixY

    debut_PGB("Grain Detection", 0, 0)

    For nz = 0 To lo_E_3D.NbpixZ - 1

        active_PGB(nz, lo_E_3D.NbpixZ, 0, 0)

        For ny = 0 To lo_E_3D.NbpixY - 1

            For nx = 0 To lo_E_3D.NbpixX - 1

                If igrain3D(nx, ny, nz) = 0 Then

                    If lo_E_3D.lepixEuler(nx, ny, nz).PH <> 0 Then

                        kz = nx + ny * lo_E_3D.NbpixX + nz * nbpix_plan
                        ' np advances for each seed.
                        np += 1
                        igrain3D(nx, ny, nz) = np
                        ' Each per-grain array grows by one slot per seed, keeping the values of
                        ' earlier grains.
                        ReDim Preserve surface(np)
                        ReDim Preserve GrEul(np)
                        ReDim Preserve XG3D(np)
                        ReDim Preserve YG3D(np)
                        ReDim Preserve ZG3D(np)
                        ReDim Preserve NbPixInGrain(np)
                        xi = 0
                        yi = 0
                        surface(np) = surf_pix
                        ' The seed itself opens the volume-weighted position sums that later give
                        ' the centroid.
                        xi = nx * lo_E_3D.stepX * surf_pix
                        yi = ny * lo_E_3D.stepY * surf_pix
                        zi = nz * lo_E_3D.stepZ * surf_pix

                        ' cpte=1 marks the first pass, which processes the seed itself; cpt counts
                        ' queued voxels and cptread is the queue position to read next.
                        cpte = 1
                        cpt = 0
                        Dim cptread As Integer = 0

                        ' The triple loop only counts passes: NbpixX*NbpixY*NbpixZ passes are
                        ' enough to process every voxel a grain can hold, one per pass. The hx, hy
                        ' and hz values only drive the progress bar.
                        For hx = 0 To lo_E_3D.NbpixX - 1
                            For hy = 0 To lo_E_3D.NbpixY - 1
                                For hz = 0 To lo_E_3D.NbpixZ - 1
                                    progbar(hx, lo_E_3D.NbpixX - 1, "Grain Detection")

                                    If cpte <> 1 Then

                                        cptread += 1
                                        If Not (PixGrain Is Nothing) Then

                                            ' The queue holds entries 1 to cpt plus one trailing
                                            ' slot that ReDim Preserve leaves at zero, so reading
                                            ' past the last entry yields 0. Index 0 is voxel
                                            ' (0,0,0), which is either the first seed or of phase
                                            ' 0, so it is never queued and can serve as the end
                                            ' marker.
                                            kz = PixGrain(cptread)

                                        Else

                                            ' The seed queued no voxel, so kz=0 here triggers the
                                            ' end test below.
                                            ReDim PixGrain(0 To 1)
                                            kz = 0

                                        End If
                                    End If

                                    DB = False
                                    DH = False
                                    DG = False
                                    DD = False
                                    DHG = False
                                    DHD = False

                                    ' Decodes the linear index into coordinates. Example:
                                    ' NbpixX=4, 12 voxels per plane, kz=17 gives nx1=1, ny1=1,
                                    ' nz1=1.
                                    Dim nk As Integer = (kz + nbpix_plan) Mod nbpix_plan
                                    Dim nx1 As Integer = (Int(nk Mod lo_E_3D.NbpixX))
                                    Dim ny1 As Integer = (Int(nk / lo_E_3D.NbpixX))
                                    Dim nz1 As Integer = (Int(kz / nbpix_plan))

                                    ' Each flag is True when growth that way is blocked, either
                                    ' because the voxel lies on the grid face or because the
                                    ' misorientation across that face is at or above tolerance.
                                    ' Backward faces read the lower neighbour's entry, since each
                                    ' grid stores the pair with the next voxel.
                                    If nx1 = 0 Then

                                        DB = True

                                    ElseIf lo_E_3D.ttheta3DX(nx1 - 1, ny1, nz1) >= idismin Then

                                        DB = True

                                    End If

                                    If nx1 = lo_E_3D.NbpixX - 1 Then

                                        DH = True

                                    ElseIf lo_E_3D.ttheta3DX(nx1, ny1, nz1) >= idismin Then

                                        DH = True

                                    End If

                                    If ny1 = 0 Then

                                        DG = True

                                    ElseIf lo_E_3D.ttheta3DY(nx1, ny1 - 1, nz1) >= idismin Then

                                        DG = True

                                    End If

                                    If ny1 = lo_E_3D.NbpixY - 1 Then

                                        DD = True

                                    ElseIf lo_E_3D.ttheta3DY(nx1, ny1, nz1) >= idismin Then

                                        DD = True

                                    End If

                                    If nz1 = 0 Then

                                        DHG = True

                                    ElseIf lo_E_3D.ttheta3DZ(nx1, ny1, nz1 - 1) >= idismin Then

                                        DHG = True

                                    End If

                                    If nz1 = lo_E_3D.NbpixZ - 1 Then

                                        DHD = True

                                    ElseIf lo_E_3D.ttheta3DZ(nx1, ny1, nz1) >= idismin Then

                                        DHD = True

                                    End If

                                    ' The end marker was read: the queue is exhausted, so the
                                    ' grain is closed, the queue cleared and the scan moves to the
                                    ' next raster voxel.
                                    If kz = 0 And cpte <> 1 Then
                                        ' The centroid is the volume-weighted mean position.
                                        ' Example: voxels at x=0 and x=1, every step 0.5 and voxel
                                        ' volume 0.125, give xi = 1*0.5*0.125 = 0.0625 and volume
                                        ' 0.25, so XG3D = 0.25, midway between 0 and 0.5.
                                        XG3D(np) = xi / surface(np)
                                        YG3D(np) = yi / surface(np)
                                        ZG3D(np) = zi / surface(np)
                                        xi = 0.0
                                        yi = 0.0
                                        zi = 0.0
                                        ReDim Preserve lo_E_3D.GrEul3D(np)
                                        lo_E_3D.GrEul3D(np) = lo_E_3D.lepixEuler(nx, ny, nz)
                                        PixGrain = Nothing
                                        GoTo grain_suivant  'for the case where there is no grain but some phase pixels
                                    End If

                                    '0 to nx1
                                    If DB = False Then
                                        ' This walks the ray toward x = 0, labelling consecutive
                                        ' unlabelled voxels while each step stays within
                                        ' tolerance. It stops at the first labelled voxel, the
                                        ' first voxel of another phase or the first boundary.
                                        ' ttheta3DX(i) holds the pair (i, i+1),
                                        ' which is the step just crossed.
                                        For i = nx1 - 1 To 0 Step -1
                                            If igrain3D(i, ny1, nz1) <> 0 Or lo_E_3D.lepixEuler(i, ny1, nz1).PH <> lo_E_3D.lepixEuler(nx1, ny1, nz1).PH Then Exit For
                                            n = nz1 * nbpix_plan + ny1 * lo_E_3D.NbpixX + i
                                            If lo_E_3D.ttheta3DX(i, ny1, nz1) <= idismin Then
                                                igrain3D(i, ny1, nz1) = igrain3D(nx1, ny1, nz1)
                                                cpt += 1
                                                surface(np) += surf_pix
                                                xi += i * lo_E_3D.stepX * surf_pix
                                                yi += ny1 * lo_E_3D.stepY * surf_pix
                                                zi += nz1 * lo_E_3D.stepZ * surf_pix

                                                Call EulToQuat(lo_E_3D.lepixEuler(i, ny1, nz1).F1, lo_E_3D.lepixEuler(i, ny1, nz1).F0, lo_E_3D.lepixEuler(i, ny1, nz1).F2)

                                                ' Growing to cpt+1 keeps one zero slot after the new
                                                ' entry as the end marker.
                                                ReDim Preserve PixGrain(0 To cpt + 1)
                                                PixGrain(cpt) = n
                                            Else
                                                Exit For

                                            End If
                                        Next i
                                    End If

                                    'nx1+1 to end
                                    If DH = False Then
                                        ' On a forward step onto i, the face crossed is the pair
                                        ' (i-1, i), stored at index i-1.
                                        For i = nx1 + 1 To lo_E_3D.NbpixX - 1
                                            If igrain3D(i, ny1, nz1) <> 0 Or lo_E_3D.lepixEuler(i, ny1, nz1).PH <> lo_E_3D.lepixEuler(nx1, ny1, nz1).PH Then Exit For

                                            n = nz1 * nbpix_plan + ny1 * lo_E_3D.NbpixX + i
                                            If lo_E_3D.ttheta3DX(i - 1, ny1, nz1) <= idismin Then

                                                igrain3D(i, ny1, nz1) = igrain3D(nx1, ny1, nz1)
                                                cpt += 1
                                                surface(np) += surf_pix
                                                xi += i * lo_E_3D.stepX * surf_pix
                                                yi += ny1 * lo_E_3D.stepY * surf_pix
                                                zi += nz1 * lo_E_3D.stepZ * surf_pix

                                                Call EulToQuat(lo_E_3D.lepixEuler(i, ny1, nz1).F1, lo_E_3D.lepixEuler(i, ny1, nz1).F0, lo_E_3D.lepixEuler(i, ny1, nz1).F2)
                                                ReDim Preserve PixGrain(0 To cpt + 1)
                                                PixGrain(cpt) = n
                                            Else
                                                Exit For

                                            End If
                                        Next i
                                    End If

                                    'ny1-1 Down
                                    If DG = False Then
                                        ' The same walk along -y, reading ttheta3DY at j for the
                                        ' pair (j, j+1).
                                        For j = ny1 - 1 To 0 Step -1
                                            If igrain3D(nx1, j, nz1) <> 0 Or lo_E_3D.lepixEuler(nx1, j, nz1).PH <> lo_E_3D.lepixEuler(nx1, ny1, nz1).PH Then Exit For
                                            n = nz1 * nbpix_plan + j * lo_E_3D.NbpixX + nx1
                                            If lo_E_3D.ttheta3DY(nx1, j, nz1) <= idismin Then
                                                igrain3D(nx1, j, nz1) = igrain3D(nx1, ny1, nz1)
                                                cpt += 1
                                                surface(np) += surf_pix
                                                xi += nx1 * lo_E_3D.stepX * surf_pix
                                                yi += j * lo_E_3D.stepY * surf_pix
                                                zi += nz1 * lo_E_3D.stepZ * surf_pix

                                                Call EulToQuat(lo_E_3D.lepixEuler(nx1, j, nz1).F1, lo_E_3D.lepixEuler(nx1, j, nz1).F0, lo_E_3D.lepixEuler(nx1, j, nz1).F2)
                                                ReDim Preserve PixGrain(0 To cpt + 1)
                                                PixGrain(cpt) = n
                                            Else
                                                Exit For

                                            End If
                                        Next j
                                    End If

                                    'ny1+1 Up
                                    If DD = False Then

                                        ' The same walk along +y; the face crossed onto j is
                                        ' stored at j-1.
                                        For j = ny1 + 1 To lo_E_3D.NbpixY - 1
                                            If igrain3D(nx1, j, nz1) <> 0 Or lo_E_3D.lepixEuler(nx1, j, nz1).PH <> lo_E_3D.lepixEuler(nx1, ny1, nz1).PH Then Exit For
                                            n = nz1 * nbpix_plan + j * lo_E_3D.NbpixX + nx1
                                            If lo_E_3D.ttheta3DY(nx1, j - 1, nz1) <= idismin Then
                                                igrain3D(nx1, j, nz1) = igrain3D(nx1, ny1, nz1)
                                                cpt += 1
                                                surface(np) += surf_pix
                                                xi += nx1 * lo_E_3D.stepX * surf_pix
                                                yi += j * lo_E_3D.stepY * surf_pix
                                                zi += nz1 * lo_E_3D.stepZ * surf_pix

                                                Call EulToQuat(lo_E_3D.lepixEuler(nx1, j, nz1).F1, lo_E_3D.lepixEuler(nx1, j, nz1).F0, lo_E_3D.lepixEuler(nx1, j, nz1).F2)
                                                ReDim Preserve PixGrain(0 To cpt + 1)
                                                PixGrain(cpt) = n
                                            Else
                                                Exit For

                                            End If
                                        Next j
                                    End If

                                    'nz1-1 from backward

                                    If DHG = False Then
                                        ' The same walk along -z, reading ttheta3DZ at k for the
                                        ' pair (k, k+1).
                                        For k = nz1 - 1 To 0 Step -1
                                            If igrain3D(nx1, ny1, k) <> 0 Or lo_E_3D.lepixEuler(nx1, ny1, k).PH <> lo_E_3D.lepixEuler(nx1, ny1, nz1).PH Then Exit For
                                            n = k * nbpix_plan + ny1 * lo_E_3D.NbpixX + nx1
                                            If lo_E_3D.ttheta3DZ(nx1, ny1, k) <= idismin Then

                                                igrain3D(nx1, ny1, k) = igrain3D(nx1, ny1, nz1)
                                                cpt += 1
                                                surface(np) += surf_pix
                                                xi += nx1 * lo_E_3D.stepX * surf_pix
                                                yi += ny1 * lo_E_3D.stepY * surf_pix
                                                zi += k * lo_E_3D.stepZ * surf_pix

                                                Call EulToQuat(lo_E_3D.lepixEuler(nx1, ny1, k).F1, lo_E_3D.lepixEuler(nx1, ny1, k).F0, lo_E_3D.lepixEuler(nx1, ny1, k).F2)
                                                ReDim Preserve PixGrain(0 To cpt + 1)
                                                PixGrain(cpt) = n
                                            Else

                                                Exit For
                                            End If
                                        Next k
                                    End If

                                    'nz1+1 forward

                                    If DHD = False Then
                                        ' The same walk along +z; the face crossed onto k is
                                        ' stored at k-1.
                                        For k = nz1 + 1 To lo_E_3D.NbpixZ - 1
                                            If igrain3D(nx1, ny1, k) <> 0 Or lo_E_3D.lepixEuler(nx1, ny1, k).PH <> lo_E_3D.lepixEuler(nx1, ny1, nz1).PH Then Exit For
                                            n = k * nbpix_plan + ny1 * lo_E_3D.NbpixX + nx1
                                            If lo_E_3D.ttheta3DZ(nx1, ny1, k - 1) <= idismin Then

                                                igrain3D(nx1, ny1, k) = igrain3D(nx1, ny1, nz1)
                                                cpt += 1
                                                surface(np) += surf_pix
                                                xi += nx1 * lo_E_3D.stepX * surf_pix
                                                yi += ny1 * lo_E_3D.stepY * surf_pix
                                                zi += k * lo_E_3D.stepZ * surf_pix

                                                Call EulToQuat(lo_E_3D.lepixEuler(nx1, ny1, k).F1, lo_E_3D.lepixEuler(nx1, ny1, k).F0, lo_E_3D.lepixEuler(nx1, ny1, k).F2)
                                                ReDim Preserve PixGrain(0 To cpt + 1)
                                                PixGrain(cpt) = n
                                            Else

                                                Exit For

                                            End If
                                        Next k
                                    End If

                                    ' From now on each pass reads its voxel from the queue instead
                                    ' of using the seed.
                                    cpte = 0
                                Next hz
                            Next hy
                        Next hx
                        ' When every pass is used, the grain is closed here in the same way.
                        XG3D(np) = xi / surface(np)
                        YG3D(np) = yi / surface(np)
                        ZG3D(np) = zi / surface(np)
                        ReDim Preserve lo_E_3D.GrEul3D(np)
                        ' The grain's orientation is that of its seed voxel, since nx, ny and nz
                        ' still hold the seed position; it is not an average.
                        lo_E_3D.GrEul3D(np) = lo_E_3D.lepixEuler(nx, ny, nz)
                        PixGrain = Nothing

                    End If
                End If
grain_suivant:
                ' Set after every raster voxel, so it ends as the number of grains found.
                nbgrain = np
            Next nx
        Next ny
    Next nz

    PixGrain = Nothing
    fin_PGB()
    EBSD3D.lbl_nbgrains.Text = "Nb Grains: " & nbgrain.ToString
    FileClose(44)
End Sub

''' <summary>
''' Writes the grain map to FileSansExt_grains.smt in the working directory, replacing any existing
''' file. The header holds the phase count, six lattice parameters per phase, the grid size and the
''' step sizes; one line per voxel follows. It reads igrain3D, so graindetection3D must have run
''' first.
''' </summary>
Public Sub Write_fichier_galrerel()

    If IO.File.Exists(DirName_TORVATRO & "\" & FileSansExt & "_grains.smt") Then
        Dim FILE = New System.IO.FileInfo(DirName_TORVATRO & "\" & FileSansExt & "_grains.smt")
        FILE.Delete()
    End If

    Dim Fichier As New StreamWriter(DirName_TORVATRO & "\" & FileSansExt & "_grains.smt")
    Dim n As Integer
    n = 0

    Fichier.WriteLine("Titre")
    Fichier.WriteLine(lo_E_3D.Nbphase.ToString & " ! Number of phases")
    For i = 0 To lo_E_3D.Nbphase - 1
        Fichier.WriteLine(lo_E_3D.sym_a(i).ToString & "   " & lo_E_3D.sym_b(i).ToString & "   " & lo_E_3D.sym_c(i).ToString & "   " & lo_E_3D.sym_al(i).ToString & "   " & lo_E_3D.sym_be(i).ToString & "   " & lo_E_3D.sym_ga(i).ToString & " ! a,b,c,alpha,beta,gamma")
    Next
    Fichier.WriteLine(lo_E_3D.NbpixX.ToString & "   " & lo_E_3D.NbpixY.ToString & "   " & lo_E_3D.NbpixZ.ToString & " ! nbpix_X,nbpix_Y,nbpix_Z")
    Fichier.WriteLine(lo_E_3D.stepX.ToString & "   " & lo_E_3D.stepY.ToString & "   " & lo_E_3D.stepZ.ToString & " ! step_X,step_Y,step_Z")
    Fichier.WriteLine("ncell x y z phi1 phi phi2 ig1 ig2 ig3")

    ' x varies fastest, then y, then z, matching the linear index used above; n is that index plus
    ' one.
    For k = 0 To lo_E_3D.NbpixZ - 1
        For h = 0 To lo_E_3D.NbpixY - 1
            For i = 0 To lo_E_3D.NbpixX - 1
                n += 1
                ' Coordinates are (index+1)*step, so the first voxel sits one step from the
                ' origin; the grain label fills all three ig columns. ToString follows the current
                ' culture, so the decimal separator can vary between machines.
                Fichier.WriteLine(n.ToString & "  " & ((i + 1) * lo_E_3D.stepX).ToString & "  " & ((h + 1) * lo_E_3D.stepY).ToString & "  " & ((k + 1) * lo_E_3D.stepZ).ToString & "  " & lo_E_3D.lepixEuler(i, h, k).F1.ToString & "  " & lo_E_3D.lepixEuler(i, h, k).F0.ToString & "  " & lo_E_3D.lepixEuler(i, h, k).F2.ToString & "  " & igrain3D(i, h, k).ToString & "  " & igrain3D(i, h, k).ToString & "  " & igrain3D(i, h, k).ToString)
            Next
        Next

    Next
    Fichier.Close()

    Dim msg As String = DirName_TORVATRO & "\" & FileSansExt & "_grains.smt file has been created in your working directory"
    Dim chk, chk_neg As Boolean

    chk = False
    chk_neg = False

    ' A project-defined dialog built from the message and two False flags; both branches on its
    ' answer are empty, so the reply changes nothing.
    Dim mb As New MessageBox(msg, chk, chk_neg, "succes")

    Dim rep As DialogResult
    rep = mb.ShowDialog

    If rep = DialogResult.Yes Then
    ElseIf rep = DialogResult.No Then
    End If

End Sub
End Module
