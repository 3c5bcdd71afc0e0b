' Packs 1D pixel arrays of Single, UInt32, Int32 or Double into a byte buffer with pixoct bytes
' per pixel, and builds the theoretical bands (rho, theta, width, intensity) a crystal phase
' projects onto the detector for one Euler orientation. The converters place pixel j at byte
' offset j*pixoct, keeping the low-order bytes of its 32-bit value. The Int32 converter shifts
' values into the unsigned range and hands off to the UInt32 one. The band routine reads the
' module-level values Largeur, Hauteur, Le_DD, Le_PC_X, Le_PC_Y and param_scan, which must be set
' before it is called.
Imports System.Windows.Forms.Design
Imports Accord.Controls

Partial Public Module Indexation_Module

#Region "Structures"
    ''' <summary>
    ''' Groups averaged pattern-centre X/Y and detector distance with per-pixel arrays of the same
    ''' three quantities over a Map_NbPixX by Map_NbPixY map.
    ''' </summary>
    Public Structure structure_calibration
        Dim PCX_avrg As Single
        Dim PCY_avrg As Single
        Dim DD_avrg As Single
        Dim CurrentVersion As Integer
        Dim lecodefichier As Single
        Dim Map_NbPixX As Integer
        Dim Map_NbPixY As Integer
        Dim PCX_pix As Single(,)
        Dim PCY_pix As Single(,)
        Dim DD_pix As Single(,)
        Dim calibration_OK As Boolean
    End Structure

    Public Structure structure_single_calibration
        Dim pcx As Single
        Dim pcy As Single
        Dim dd As Single
        Dim lepix As Integer
    End Structure


#End Region


#Region "indexation"

#Region "Pattern___Convert_1D_array_of_different_type_to_Xbits_ByteArray"

    ''' <summary>
    ''' Each value is floored, capped at UInt32.MaxValue and converted with CUInt, so a negative
    ''' value raises OverflowException; only the first pixoct bytes are kept, e.g. pixoct=1 and
    ''' 300.7 give 300 = 0x012C and store 0x2C (44); pixoct above 4 overruns GetBytes and Array.Copy
    ''' throws.
    ''' </summary>
    Public Function Pattern___Convert_Sng1D_to_Xbits_INDEXATION(img_Sng_1D As Single(),
                                                               pixoct As Integer) As Byte()
        Dim truc_Sng As Single
        Dim truc_UInt As UInt32
        Dim truc_Byte_Out As Byte()
        Dim Pix_max_after_conv As Single = Math.Pow(256, pixoct) - 1
        'borner dans l'intervalle
        Dim Nb_Px As UInt32 = img_Sng_1D.Length

        ' For an empty input the upper bound is -1, giving an empty array, and the loop below runs
        ' zero times.
        truc_Byte_Out = New Byte(CUInt(Nb_Px * pixoct) - 1) {}


        ' Starting at -pixoct makes the first increment land on 0, so pixel j fills bytes j*pixoct
        ' to j*pixoct+pixoct-1.
        Dim i = -pixoct
        Dim j As Long
        For j = 0 To (Nb_Px - 1)
            i += pixoct
            Array.Copy(BitConverter.GetBytes(CUInt(Math.Min(Math.Floor(img_Sng_1D(j)), UInt32.MaxValue))), 0,
                       truc_Byte_Out, i, pixoct)
        Next
        'first value of the array is the list with the fewest bytes
        If pixoct > 1 And Not BitConverter.IsLittleEndian Then
            ' Runs only for multi-byte pixels on a big-endian host; single-byte pixels need no
            ' reordering.
            BitConverter___Swap_from_Big_to_Little_Endian(truc_Byte_Out, pixoct)
        End If

        Return truc_Byte_Out
    End Function

    Public Function Pattern___Convert_UInt1D_to_Xbits_INDEXATION(img_UInt_1D As UInt32(),
                                                                 pixoct As Integer) As Byte()
        Dim truc_Sng As Single
        Dim truc_UInt As UInt32
        Dim truc_Byte_Out As Byte()
        Dim Pix_max_after_conv As UInt32 = CUInt(Math.Pow(256, pixoct) - 1)
        'borner dans l'intervalle
        Dim Nb_Px As UInt32 = img_UInt_1D.Length

        Dim image_UInt_1D_COPY(Nb_Px - 1) As UInt32
        ' Assigning the array variable makes it refer to the caller's array rather than filling
        ' the one just allocated; values are only read from it.
        image_UInt_1D_COPY = img_UInt_1D
        truc_Byte_Out = New Byte(CUInt(Nb_Px * pixoct) - 1) {}


        Dim i = -pixoct
        Dim j As Long
        For j = 0 To (Nb_Px - 1)
            i += pixoct
            Array.Copy(BitConverter.GetBytes(image_UInt_1D_COPY(j)), 0, truc_Byte_Out, i, pixoct)
        Next
        'first value of the array is the list with the fewest bytes
        If pixoct > 1 And Not BitConverter.IsLittleEndian Then
            BitConverter___Swap_from_Big_to_Little_Endian(truc_Byte_Out, pixoct)
        End If

        Return truc_Byte_Out
    End Function

    ''' <summary>
    ''' Adding 2147483648 maps the Int32 range onto UInt32 in the same order: -2147483648 becomes 0,
    ''' 0 becomes 2147483648, and -1 becomes 0x7FFFFFFF, stored as FF FF when pixoct=2.
    ''' </summary>
    Public Function Pattern___Convert_Int1D_to_Xbits_INDEXATION(img_Int_1D As Int32(), pixoct As Integer) _
        As Byte()
        Dim truc_Sng As Single
        Dim truc_UInt As UInt32
        Dim Nb_Px As UInt32 = img_Int_1D.Length
        Dim Nb_Octets As UInt32 = Nb_Px * pixoct

        Dim image_UInt_1D_COPY(Nb_Px - 1) As UInt32
        For I = 0 To Nb_Px - 1
            image_UInt_1D_COPY(I) = img_Int_1D(I) + 2147483648
        Next


        Pattern___Convert_Int1D_to_Xbits_INDEXATION = Pattern___Convert_UInt1D_to_Xbits_INDEXATION(image_UInt_1D_COPY,
            pixoct)

    End Function

    ''' <summary>
    ''' Same flooring, capping and byte layout as the Single version, applied to Double input.
    ''' </summary>
    Public Function Pattern___Convert_Dble1D_to_Xbits_INDEXATION(img_Dble_1D As Double(), pixoct As Integer) _
        As Byte()
        Dim truc_Sng As Single
        Dim truc_UInt As UInt32
        Dim truc_Byte_Out As Byte()
        Dim Pix_max_after_conv As Single = Math.Pow(256, pixoct) - 1
        'borner dans l'intervalle
        Dim Nb_Px As UInt32 = img_Dble_1D.Length

        truc_Byte_Out = New Byte(CUInt(Nb_Px * pixoct) - 1) {}


        Dim i = -pixoct
        Dim j As Long
        For j = 0 To (Nb_Px - 1)
            i += pixoct
            Array.Copy(BitConverter.GetBytes(CUInt(Math.Min(Math.Floor(img_Dble_1D(j)), UInt32.MaxValue))), 0,
                       truc_Byte_Out, i, pixoct)
        Next

        If pixoct > 1 And Not BitConverter.IsLittleEndian Then
            BitConverter___Swap_from_Big_to_Little_Endian(truc_Byte_Out, pixoct)
        End If

        Return truc_Byte_Out
    End Function

#End Region


#End Region

#Region "table de projection"

    ''' <summary>
    ''' Each plane normal (h,k,l) is rotated, reduced to a straight line on the screen, and kept
    ''' only if that line is close enough to the screen middle; the result is trimmed to the kept
    ''' bands and is empty when none qualify.
    ''' </summary>
    Private Function Trouve_RhoTheta_From_Euler_simple(Angle_1 As Single, Angle_0 As Single, Angle_2 As Single,
                                                       la_phase As Structure_Phase) _
        As Declaration_indexation.bande()
        Dim Ge(2, 2) As Single
        Dim Compteur As Integer = -1
        ' Sized for 48 entries per plane, but the single-pass inner loop fills at most Nb_Plans of
        ' them.
        Dim SPA_Theo(48 * la_phase.Nb_Plans - 1) As Declaration_indexation.bande
        Dim Normal As VecteurIndexation
        'These are the results
        Dim phi As Single
        Dim xx, yy, zz As Single
        Dim rho, theta As Single

        Dim Vect_aux(8) As Single

        Dim norm_det As Single = CSng(Math.Sqrt(CDbl(Largeur * Largeur + Hauteur * Hauteur)))

        Ge = Mat_transpose(EULER(Angle_1, Angle_0, Angle_2))

        Dim Longueur_ligne As Single = 1000

        ' Detector distance in pixels: Largeur pixels over the detector width in mm, times Le_DD;
        ' e.g. 640 px, 32 mm, Le_DD 15 gives 300.
        Dim L_pix_X As Single = Le_DD  'distance in pixels
        'first update pixel size with defocus:
        L_pix_X = ((Largeur / param_scan.EBSD_detector_Width_mm) * Le_DD)

        'The position of the center of the pattern (in pixels, that can be decimals) is:
        Dim Pat_Cent_X As Single
        Dim Pat_Cent_Y As Single
        Pat_Cent_X = Le_PC_X - (Largeur / 2) 'In the Tex files, the value of XPC corresponds to the middle of the screen; X positive means that the pattern shifts to the left
        Pat_Cent_Y = Le_PC_Y - (Hauteur / 2) 'in the Tex files, the value of YPC corresponds to the HEIGHT of the pattern, measured from the BOTTOM.
        For Bande_1 As Integer = 0 To la_phase.Nb_Plans - 1
            'Calculate the Normal to the direct plane for each plane triplet
            Normal.x = la_phase.plans(Bande_1).h
            Normal.y = la_phase.plans(Bande_1).k
            Normal.z = la_phase.plans(Bande_1).l
            For i_ms As Integer = 0 To 0
                Dim Normal_rot As VecteurIndexation = Normalise_Vect(Prod_Mat_Vect(Ge, Normal))

                ' Normal_rot is normalised, so z lies in [-1,1] and phi is its angle from the z
                ' axis, 0 to pi.
                phi = Math.Acos(Normal_rot.z)

                ' (xx,yy) is the unit in-screen direction of the normal's projection with x
                ' mirrored; when the projection is nearly zero the divisor is forced to 1 to avoid
                ' dividing by zero.
                xx = -Normal_rot.x
                yy = Normal_rot.y
                norm_det = xx * xx + yy * yy
                If norm_det > 0.0000001 Then
                    norm_det = Math.Sqrt(norm_det)
                Else
                    norm_det = 1
                End If
                xx /= norm_det
                yy /= norm_det

                ' DXPC = L*tan(pi/2-phi) is the offset from the pattern centre along (xx,yy):
                ' phi=90 degrees puts the band through the centre, phi=45 degrees puts it L pixels
                ' away; u and v are points 1000 px either side along the perpendicular (yy,-xx),
                ' defining the band line.
                Dim ux, uy, vx, vy As Single
                'this is the distance along the screen
                Dim DXPC As Single = L_pix_X * Math.Tan((Math.PI / 2) - phi)
                ux = Pat_Cent_X + DXPC * xx + Longueur_ligne * yy
                uy = Pat_Cent_Y + DXPC * yy - Longueur_ligne * xx
                vx = Pat_Cent_X + DXPC * xx - Longueur_ligne * yy
                vy = Pat_Cent_Y + DXPC * yy + Longueur_ligne * xx

                ' Coordinates are measured from the screen middle, so |vx*uy-vy*ux|/|v-u| is the
                ' distance from the middle to the band line; it must be below the distance from
                ' (Le_PC_X,Le_PC_Y) to the corner (Largeur,Hauteur).
                If (CSng(Math.Abs((vx * uy) - (vy * ux)) /
                         Math.Sqrt(Math.Pow(vy - uy, 2) + Math.Pow(vx - ux, 2))) <
                    Math.Sqrt(
                        CDbl(((Largeur - Le_PC_X) * (Largeur - Le_PC_X) + (Hauteur - Le_PC_Y) *
                              (Hauteur - Le_PC_Y))))) Then
                    Compteur += 1
                    SPA_Theo(Compteur).rho =
                        CSng(Math.Abs((vx * uy) - (vy * ux)) /
                             Math.Sqrt(Math.Pow(vy - uy, 2) + Math.Pow(vx - ux, 2)))

                    'here, the solution to x0
                    Dim aa As Single
                    Dim bb As Single
                    Dim x0 As Single
                    Dim y0 As Single
                    ' aa locates the foot of the perpendicular from the origin onto line u-v,
                    ' giving (x0,y0), whose polar angle becomes theta.
                    aa = -CSng((ux * (vx - ux) + uy * (vy - uy)) /
                               ((vx - ux) * (vx - ux) + (vy - uy) * (vy - uy)))
                    x0 = ux + aa * (vx - ux)
                    y0 = uy + aa * (vy - uy)

                    ' The Atan2 value is replaced just below: acos for y0>0, else 2pi minus acos,
                    ' so x0=0,y0=-5 gives 3pi/2; if the line passes through the origin, x0=y0=0
                    ' and theta becomes NaN.
                    SPA_Theo(Compteur).theta = Math.Atan2(y0, x0)
                    If (SPA_Theo(Compteur).theta < 0) Then _
                        SPA_Theo(Compteur).theta = CSng(2 * Math.PI + SPA_Theo(Compteur).theta)
                    If (y0 > 0) Then
                        SPA_Theo(Compteur).theta =
                            CSng(Math.Acos((x0) / (Math.Sqrt(CDbl((x0 * x0 + y0 * y0))))))
                    Else
                        SPA_Theo(Compteur).theta =
                            CSng(
                                2 * Math.PI -
                                Math.Acos((x0) / (Math.Sqrt(CDbl((x0 * x0 + y0 * y0))))))
                    End If
                    ' Band width and intensity come straight from the plane's own entries.
                    SPA_Theo(Compteur).largeur = la_phase.plans(Bande_1).Largeur_bande
                    SPA_Theo(Compteur).Intensite = la_phase.plans(Bande_1).Struct_Fact
                End If
            Next 'i_ms

        Next

        'bring the array to the precise size
        ReDim Preserve SPA_Theo(Compteur)

        ' After ReDim Preserve to Compteur, no kept band leaves Compteur at -1 and an empty array.
        Return SPA_Theo

    End Function

#End Region
End Module
