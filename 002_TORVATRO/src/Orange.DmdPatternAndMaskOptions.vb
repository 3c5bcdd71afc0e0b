' Builds the binary pattern shown on the DMD and sends it to the device through the ALP basic API.
' create_image_dmd fills the shared Me.DMDimage array from the checked mask options. The array is
' indexed (x, y) over dmd_largeur by dmd_hauteur. The rectangle, FSD and CDF masks are stamped
' first, then per-pixel circular, annular and sector tests are added; alternatively a pattern can
' be loaded from a BMP of exactly the DMD size. btn_send_to_dmd_Click previews DMDimage through
' faitunedmd and passes it to Send_to_DMD, which flattens it row by row, allocates the device once
' through ALP_InitAPI (guarded by m_bInitialized) and loads the rows.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.IO
Imports System.IO.Ports
Imports System.Management

Imports System.Xml 'for config file
Imports Accord.Video.DirectShow
Imports Flee.PublicTypes
Imports Accord.Video.FFMPEG
Imports Accord
Imports Accord.Math
Imports System.Security.Cryptography
Imports TORVATRO.HDF5DotNet
Imports System.Windows.Forms

Imports Microsoft.VisualBasic.Devices
Imports System.Threading.Thread
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Accord.Video
Imports Accord.Video.VFW
Imports System.Xml.Linq
Imports LiveCharts
Imports LiveCharts.Wpf
Imports System.Windows.Forms.DataVisualization.Charting

Imports PureHDF
Imports PureHDF.Selectors
Imports System.Runtime.CompilerServices
Imports System.ComponentModel


Partial Public Class Orange
    Inherits Form

    ''' <summary>
    ''' Rebuilds DMDimage from nothing. Each mask only ever sets pixels and never clears them, so
    ''' the result is the union of every checked mask, which is then forced to 0/255 and optionally
    ''' inverted.
    ''' </summary>
    Private Sub create_image_dmd()
        Dim indiceC As Integer

        Dim rayon2, abs, ord, maxrayon_annulaire, minrayon_annulaire, maxrayon_annulaireHAADF, minrayon_annulaireHAADF As Single
        Dim maxrayon2sect, minrayon2sect As Single
        rayon2 = Convert.ToSingle(Me.Nud_Mask_Circulaire.Value)
        ' Radii are kept squared so each pixel test can compare dist2 = dx² + dy² without a square
        ' root; a radius of 12 gives 144.
        rayon2 = Convert.ToSingle(Me.Nud_Mask_Circulaire.Value * Me.Nud_Mask_Circulaire.Value)

        'should be done only once
        Dim in_rayon_annulaire, ext_rayon_annulaire, in_rayon_annulaireHAADF, out_rayon_annulaireHAADF As Integer

        in_rayon_annulaire = Convert.ToInt32(Me.NuD_Annulaire_R_int.Value)
        ext_rayon_annulaire = Convert.ToInt32(Me.NuD_Annulaire_R_Ext.Value)

        minrayon_annulaire = in_rayon_annulaire * in_rayon_annulaire
        maxrayon_annulaire = ext_rayon_annulaire * ext_rayon_annulaire

        minrayon2sect = Convert.ToSingle(Me.NUD_Rint_Sect.Value * Me.NUD_Rint_Sect.Value)
        maxrayon2sect = Convert.ToSingle(Me.NUD_Rext_Sect.Value * Me.NUD_Rext_Sect.Value)


        in_rayon_annulaireHAADF = Convert.ToInt32(Me.NuD_Annulaire_R_HAADF_int.Value)
        out_rayon_annulaireHAADF = Convert.ToInt32(Me.NuD_Annulaire_R_HAADF_Ext.Value)

        minrayon_annulaireHAADF = in_rayon_annulaireHAADF * in_rayon_annulaireHAADF
        maxrayon_annulaireHAADF = out_rayon_annulaireHAADF * out_rayon_annulaireHAADF

        Dim dist2, cos As Single
        Dim tmp, xcentre, ycentre, aaa, i, j, k, ii, jj As Integer
        xcentre = Convert.ToInt32(Me.NuD_Centre_X.Value)
        ycentre = Convert.ToInt32(Me.NuD_Centre_Y.Value)
        aaa = Convert.ToInt32(Me.NUD_Secteur.Value)
        ' Nb_Secteur_C is stored on the form and bounds the custom-sector loop, so lerayextk,
        ' lerayintk, anglestartk and alphak must hold at least that many entries.
        Me.Nb_Secteur_C = Convert.ToInt32(Me.NUD_custom_sector.Value)

        ' aaa is clamped to 1 so the sector-index division below never divides by zero;
        ' arraylistview must still have an entry 0 when the sector mask is checked.
        If aaa < 1 Then
            aaa = 1
        End If

        Dim coss(aaa - 1) As Single

        ' Every squared radius is multiplied by ratio_dmd_camera_X squared, and the centre by
        ' ratio_dmd_camera_X once, which scales the control values into DMDimage pixels. With a
        ' factor of 2, a radius of 10 gives rayon2 = 100 × 4 = 400, a radius of 20 on the array.
        rayon2 = rayon2 * ratio_dmd_camera_X * ratio_dmd_camera_X

        indiceC = in_rayon_annulaireHAADF * ratio_dmd_camera_X * ratio_dmd_camera_X
        tmp = out_rayon_annulaireHAADF * ratio_dmd_camera_X * ratio_dmd_camera_X

        minrayon_annulaire = minrayon_annulaire * ratio_dmd_camera_X * ratio_dmd_camera_X
        maxrayon_annulaire = maxrayon_annulaire * ratio_dmd_camera_X * ratio_dmd_camera_X

        minrayon2sect = minrayon2sect * ratio_dmd_camera_X * ratio_dmd_camera_X
        maxrayon2sect = maxrayon2sect * ratio_dmd_camera_X * ratio_dmd_camera_X

        minrayon_annulaireHAADF = minrayon_annulaireHAADF * ratio_dmd_camera_X * ratio_dmd_camera_X
        maxrayon_annulaireHAADF = maxrayon_annulaireHAADF * ratio_dmd_camera_X * ratio_dmd_camera_X

        ' The scaled centre is stored back in an Integer, so any fractional product is rounded
        ' here.
        xcentre = xcentre * ratio_dmd_camera_X
        ycentre = ycentre * ratio_dmd_camera_X

        Dim imin As Integer

        Dim w, h As Integer
        w = dmd_largeur
        h = dmd_hauteur
        ' ReDim produces an all-zero frame; the stamp routines below draw onto it, so they must
        ' run after this line.
        ReDim DMDimage(dmd_largeur - 1, dmd_hauteur - 1)

        ' The rectangle, FSD and CDF masks are drawn before the per-pixel loop, which only adds
        ' pixels and therefore never erases them.
        If (Me.ChK_Mask_Rectangulaire.Checked = True) Then
            integre_rectangle()
        End If

        If (Me.Chk_Mask_FSD.Checked = True) Then
            integre_FSD()
        End If

        If (Me.Chk_Mask_CDF.Checked = True) Then
            integre_CDF()
        End If

        ' abs and ord are the pixel's offsets from the scaled centre; dist2 is computed once per
        ' pixel and shared by every circular test.
        For i = 0 To w - 1
            abs = i - xcentre
            For j = 0 To h - 1

                ord = j - ycentre
                dist2 = abs * abs + ord * ord
                ' The ordinary ring and the HAADF ring are both governed by this one checkbox.
                If (Me.Chk_Mask_Annulaire.Checked = True) Then
                    ' The bounds are strict, so pixels exactly on either radius stay dark. For
                    ' example, inner 10 and outer 20 at scale 1 light pixels with 100 < dist2 <
                    ' 400.
                    If (dist2 < maxrayon_annulaire) AndAlso (dist2 > minrayon_annulaire) Then
                        Me.DMDimage(i, j) = 255
                    End If
                    If (dist2 < maxrayon_annulaireHAADF) AndAlso (dist2 > minrayon_annulaireHAADF) Then
                        Me.DMDimage(i, j) = 255
                    End If
                End If


                If (Me.ChK_Mask_Circulaire.Checked = True) Then
                    If (dist2 < rayon2) Then
                        Me.DMDimage(i, j) = 255
                    End If
                End If

                ' A pixel inside the sector ring is assigned to one of aaa equal angular slices.
                ' It is lit only if that slice's entry in arraylistview is True, and arraylistview
                ' mirrors the ticks in ListView1.
                If (Me.Chk_Mask_Secteur.Checked = True) Then ' Attention carrer masque secteur
                    If (dist2 < maxrayon2sect) AndAlso (dist2 > minrayon2sect) Then
                        cos = System.Math.Atan2(ord, abs)
                        ' Atan2 returns −π to π; adding 2π to negative angles maps them into 0 to
                        ' 2π, so slice 0 starts on the +x axis and slices count in the direction
                        ' of increasing y.
                        If (cos < 0) Then cos = 2 * (System.Math.PI) + cos
                        ' slice = Int(angle × aaa / 2π). With aaa = 4, the offset (−1, 1) has
                        ' angle 3π/4 and gives Int(1.5) = 1; the offset (0, −1) has angle −π/2 →
                        ' 3π/2 and gives Int(3) = 3.
                        imin = Microsoft.VisualBasic.Int(cos * aaa / 2 / (System.Math.PI))
                        ' This mask writes 1 rather than 255; the normalisation loop after the
                        ' scan raises it to 255.
                        If arraylistview(imin) Then Me.DMDimage(i, j) = 1
                    End If
                End If

                ' Custom sectors use the raw Atan2 angle in −π to π, without the shift above. Each
                ' sector k lights pixels whose dist2 lies strictly inside its own radii and whose
                ' angle lies strictly between anglestartk(k) and anglestartk(k) + alphak(k).
                If (Me.Chk_Mask_Secteur_custom.Checked = True) Then
                    cos = System.Math.Atan2(ord, abs)
                    For k = 0 To Me.Nb_Secteur_C - 1
                        If (dist2 < lerayextk(k)) AndAlso (dist2 > lerayintk(k)) Then
                            If (cos > anglestartk(k)) AndAlso (cos < anglestartk(k) + alphak(k)) Then Me.DMDimage(i, j) = 255
                        End If
                    Next k
                End If
            Next j
        Next i
        ' Any nonzero value becomes 255, including the 1 written by the sector mask, so DMDimage
        ' holds only 0 and 255 from here on.
        For i = 0 To dmd_largeur - 1
            For j = 0 To dmd_hauteur - 1
                If Me.DMDimage(i, j) > 0 Then Me.DMDimage(i, j) = 255
            Next j
        Next i

        ' Inversion runs after normalisation, so it only ever swaps 0 and 255.
        If (CB_reverse.Checked = True) Then
            For i = 0 To dmd_largeur - 1
                For j = 0 To dmd_hauteur - 1
                    If Me.DMDimage(i, j) = 0 Then
                        Me.DMDimage(i, j) = 255
                    Else
                        Me.DMDimage(i, j) = 0
                    End If
                Next j
            Next i
        End If
    End Sub


    ''' <summary>
    ''' Draws an nb_k × nb_k checkerboard over the whole array. Each cell is lx by ly pixels, and
    ''' cell (i, j), counted from 1, is lit when i + j is even.
    ''' </summary>
    Private Sub integre_rectangle()
        Dim nb_k, k, j, lx, ly, x, y As Integer
        nb_k = Convert.ToInt32(Me.NuD_Rectangle.Value)
        ' Int floors the cell size, so leftover columns or rows at the right and bottom stay dark.
        ' With 1024 / 3, lx = 341 and column 1023 is never filled.
        lx = Microsoft.VisualBasic.Int(dmd_largeur / nb_k)
        ly = Microsoft.VisualBasic.Int(dmd_hauteur / nb_k)
        k = -1
        For i = 1 To nb_k
            For j = 1 To nb_k
                k = k + 1
                ' With nb_k = 2 on 1024 × 768, cells (1,1) and (2,2) are lit: x 0–511 with y
                ' 0–383, and x 512–1023 with y 384–767.
                If (j + i) Mod 2 = 0 Then
                    For y = (j - 1) * ly To j * ly - 1
                        For x = (i - 1) * lx To i * lx - 1
                            DMDimage(x, y) = 255
                        Next x
                    Next y
                End If
            Next j
        Next i
    End Sub


    ''' <summary>
    ''' Draws a single band of full length whose thickness and offset come from NUD_FSD_Hauteur and
    ''' NUD_FSD_Position. The band's orientation and anchoring edge depend on CB_horizontal_FSD.
    ''' </summary>
    Private Sub integre_FSD()
        Dim hauteur_FSD, pos_FSD As Integer
        Dim p(2) As Integer
        Dim hauteur_FSD_i As Integer
        Dim rui, ri, rf As Integer
        Dim pos_FSD_i As Integer
        Dim ui, uf, vi, vf, lp_i As Integer

        hauteur_FSD = Convert.ToInt32(Me.NUD_FSD_Hauteur.Value)
        pos_FSD = Convert.ToInt32(Me.NUD_FSD_Position.Value)

        If (Me.CB_horizontal_FSD.Checked = True) Then
            ' pied de la pyramide selon Y
            If (Me.NUD_FSD_Hauteur.Value > 0) Then
                ' The value is scaled as value × dmd_hauteur / hauteur. With dmd_hauteur 768,
                ' hauteur 384 and a value of 10, the result is 20 pixels. A value of 0 skips the
                ' division and gives 0.
                hauteur_FSD_i = Convert.ToInt32(dmd_hauteur / (hauteur / Me.NUD_FSD_Hauteur.Value))
            Else
                hauteur_FSD_i = 0
            End If
            If (Me.NUD_FSD_Position.Value > 0) Then
                pos_FSD_i = Convert.ToInt32(dmd_hauteur / (hauteur / Me.NUD_FSD_Position.Value))
            Else
                pos_FSD_i = 0
            End If

            ' The band is filled in three chunks of lp_i rows each, so the rows covered run from 0
            ' to 3 × lp_i − 1; any remainder row when the height isn't divisible by 3 stays dark.
            lp_i = Int(dmd_hauteur / 3)
            ui = hauteur_FSD_i

            For v = 1 To 3
                ' uf spans pos_FSD_i through pos_FSD_i + ui − 1 along the first (x) index. A
                ' thickness of 0 makes the range empty, so nothing is drawn.
                For uf = 0 + pos_FSD_i To ui - 1 + pos_FSD_i
                    vi = (v - 1) * lp_i
                    For vf = vi To v * lp_i - 1

                        DMDimage(uf, vf) = 255
                    Next vf
                Next uf

            Next v
        Else

            ' In this branch thickness and offset are scaled by dmd_largeur / largeur instead, and
            ' the band runs along rows measured up from the bottom edge.
            If (Me.NUD_FSD_Hauteur.Value > 0) Then
                hauteur_FSD_i = Convert.ToInt32(dmd_largeur / (largeur / Me.NUD_FSD_Hauteur.Value))
            Else
                hauteur_FSD_i = 0
            End If
            If (Me.NUD_FSD_Position.Value > 0) Then
                pos_FSD_i = Convert.ToInt32(dmd_largeur / (largeur / Me.NUD_FSD_Position.Value))
            Else
                pos_FSD_i = 0
            End If

            'pied de la pyramide
            lp_i = Int(dmd_largeur / 3)
            ui = hauteur_FSD_i

            For v = 1 To 3
                ' Rows go downward from dmd_hauteur − pos − 1. With dmd_hauteur 768, pos 0 and a
                ' thickness of 20, this fills rows 767 down to 748.
                For ri = dmd_hauteur - (0 + pos_FSD_i) - 1 To dmd_hauteur - (ui - 1 + pos_FSD_i) - 1 Step -1
                    rui = (v - 1) * lp_i
                    For rf = rui To v * lp_i - 1
                        DMDimage(rf, ri) = 255
                    Next rf
                Next ri
            Next v
        End If
    End Sub

    ''' <summary>
    ''' Stamps a ring of filled discs: the ring radius is rdsk, each disc's radius is rapp, and one
    ''' disc is placed every dthet angular step around the centre.
    ''' </summary>
    Private Sub integre_CDF()
        Dim rdsk, rapp, orapp, dthet, dkx, dky, dkx1, dky1, conv_pix, kxc, kyc As Single
        ' Both radii are scaled by dmd_hauteur / hauteur; a value of 0 in NUD_CDF_R or NUD_CDF_App
        ' leads to a division by zero inside the expression.
        rdsk = dmd_hauteur / (hauteur / Me.NUD_CDF_R.Value)
        rapp = dmd_hauteur / (hauteur / Me.NUD_CDF_App.Value)
        dthet = Me.NUD_CDF_Step.Value
        ' Both centre coordinates are scaled by the width ratio dmd_largeur / largeur.
        kxc = dmd_largeur / (largeur / Me.NuD_Centre_X.Value)
        kyc = dmd_largeur / (largeur / Me.NuD_Centre_Y.Value)
        Dim theta, kx, ky, addbox, nvar, ddvar As Single
        ' theta is a step counter. With dthet = 90 it runs 0 to 3 and places four discs, at angles
        ' theta × dthet × rad.
        For theta = 0 To ((360 / dthet) - 1)
            orapp = theta * dthet * rad
            ' Each disc centre sits rdsk away from the centre, opposite to the direction (cos,
            ' sin) of its angle.
            kx = kxc - rdsk * (System.Math.Cos(orapp))
            ky = kyc - rdsk * (System.Math.Sin(orapp))

            ' Only the disc's bounding box is scanned. Indices go straight into DMDimage, so every
            ' disc must lie inside the array bounds.
            For kx1 = Microsoft.VisualBasic.Int(kx - rapp) To Microsoft.VisualBasic.Int(kx + rapp)
                dkx = kx1 - kx
                For ky1 = Microsoft.VisualBasic.Int(ky - rapp) To Microsoft.VisualBasic.Int(ky + rapp)
                    dky = ky1 - ky
                    ' The strict inequality leaves pixels exactly at distance rapp dark.
                    If dkx * dkx + dky * dky < rapp * rapp Then Me.DMDimage(kx1, ky1) = 255
                Next ky1
            Next kx1
        Next theta
    End Sub

    ''' <summary>
    ''' Produces the final pattern, shows it in PictureBox_DMD and pushes it to the device.
    ''' </summary>
    Private Sub btn_send_to_dmd_Click(sender As Object, e As EventArgs) Handles btn_send_to_dmd.Click

        ' A loaded file is used as it stands. Inversion is applied in place on that data, so each
        ' click made while CB_reverse is checked flips the pattern again.
        If (Me.ChK_Mask_From_File.Checked = True) Then
            If (CB_reverse.Checked = True) Then
                For i = 0 To dmd_largeur - 1
                    For j = 0 To dmd_hauteur - 1
                        If Me.DMDimage(i, j) = 0 Then
                            Me.DMDimage(i, j) = 255
                        Else
                            Me.DMDimage(i, j) = 0
                        End If
                    Next j
                Next i
            End If
        Else
            ' Otherwise the pattern is regenerated from the mask controls.
            ReDim DMDimage(dmd_largeur - 1, dmd_hauteur - 1)
            create_image_dmd()
        End If

        ' The preview must be set before Send_to_DMD, because that method saves
        ' PictureBox_DMD.BackgroundImage to disk.
        Me.PictureBox_DMD.BackgroundImage = faitunedmd(Me.DMDimage)
        Me.Send_to_DMD()


    End Sub


    ''' <summary>
    ''' Flattens DMDimage into one byte per mirror in row-major order, loads it into the device and
    ''' saves the preview as Last_DMD_Filter.bmp under workingdir.
    ''' </summary>
    Private Sub Send_to_DMD()
        Dim iii As Integer
        'Creating the DMD file
        Dim DMD_Img_1D(dmd_largeur * dmd_hauteur - 1) As Byte
        iii = -1
        ' Index = jj × dmd_largeur + ii. On a 1024-wide array, pixel (3, 2) goes to byte 2 × 1024
        ' + 3 = 2051.
        For jj = 0 To dmd_hauteur - 1
            For ii = 0 To dmd_largeur - 1
                iii = iii + 1
                DMD_Img_1D(iii) = Me.DMDimage(ii, jj)
            Next ii
        Next jj
        Dim nomfichierdmd As String
        ' Called on every send but allocates only the first time. If allocation failed,
        ' ALP_Send_Pattern reports "not allocated" and returns, while the file save below still
        ' runs.
        Call ALP_InitAPI()
        Call ALP_Send_Pattern(DMD_Img_1D)
        nomfichierdmd = workingdir & "\Last_DMD_Filter.bmp"
        Me.PictureBox_DMD.BackgroundImage.Save(nomfichierdmd, System.Drawing.Imaging.ImageFormat.Bmp)
    End Sub


    ''' <summary>
    ''' Turns an ALPB return code into its enum name followed by the library's own result text in
    ''' parentheses.
    ''' </summary>
    Private Function AlpBasicErrorString(nRet As Integer) As String
        Dim ErrorString As String

        ' Get standard error description
        Select Case nRet
            Case ALP_basic_Import.AlpBasicReturnCodes.ALPB_SUCCESS
                ErrorString = "ALPB_SUCCESS"
            Case ALP_basic_Import.AlpBasicReturnCodes.ALPB_SUCC_PARTIAL
                ErrorString = "ALPB_SUCC_PARTIAL"
            Case ALP_basic_Import.AlpBasicReturnCodes.ALPB_ERROR
                ErrorString = "ALPB_ERROR"
            Case ALP_basic_Import.AlpBasicReturnCodes.ALPB_ERR_NOT_FOUND
                ErrorString = "ALPB_ERR_NOT_FOUND"
            Case ALP_basic_Import.AlpBasicReturnCodes.ALPB_ERR_DUPLICATE
                ErrorString = "ALPB_ERR_DUPLICATE"
            Case ALP_basic_Import.AlpBasicReturnCodes.ALPB_ERR_INIT
                ErrorString = "ALPB_ERR_INIT"
            Case ALP_basic_Import.AlpBasicReturnCodes.ALPB_ERR_RESET
                ErrorString = "ALPB_ERR_RESET"
            Case ALP_basic_Import.AlpBasicReturnCodes.ALPB_ERR_HDEVICE
                ErrorString = "ALPB_ERR_HDEVICE"
            Case ALP_basic_Import.AlpBasicReturnCodes.ALPB_ERR_DISCONNECT
                ErrorString = "ALPB_ERR_DISCONNECT"
            Case ALP_basic_Import.AlpBasicReturnCodes.ALPB_ERR_CONNECTION
                ErrorString = "ALPB_ERR_CONNECTION"
            Case ALP_basic_Import.AlpBasicReturnCodes.ALPB_ERR_MT
                ErrorString = "ALPB_ERR_MT"
            Case ALP_basic_Import.AlpBasicReturnCodes.ALPB_ERR_HALT
                ErrorString = "ALPB_ERR_HALT"
            Case ALP_basic_Import.AlpBasicReturnCodes.ALPB_ERR_MEM
                ErrorString = "ALPB_ERR_MEM"
            Case ALP_basic_Import.AlpBasicReturnCodes.ALPB_ERR_MEM_I
                ErrorString = "ALPB_ERR_MEM_I"
            Case ALP_basic_Import.AlpBasicReturnCodes.ALPB_ERR_PARAM
                ErrorString = "ALPB_ERR_PARAM"
            Case ALP_basic_Import.AlpBasicReturnCodes.ALPB_ERR_DONGLE
                ErrorString = "ALPB_ERR_DONGLE"

            Case Else ' If error code is unknown
                ' Codes not listed are shown in hex; 255 becomes "(unknown error 0xFF)".
                ErrorString = "(unknown error 0x" + Hex(nRet) + ")"
        End Select

        ' Add Result Text from DLL function AlpbDllGetResultText
        ErrorString = ErrorString + " (" + ALP_basic_Import.AlpbDllGetResultText(nRet) + ")"

        Return ErrorString
    End Function


    ''' <summary>
    ''' Allocates the default ALP device, reads its serial number and DMD type, and checks the
    ''' mirror size against dmd_largeur × dmd_hauteur. It does nothing once m_bInitialized is True.
    ''' </summary>
    Private Sub ALP_InitAPI()
        Dim CurrResult As Integer              ' returned by ALPB interface functions as an error indication.
        Dim SerialNumber As UInteger = 0
        Dim CurrDmdWidth As UInteger
        Dim CurrDmdHeigth As UInteger

        If Not m_bInitialized Then
            ' Allocate an ALP device
            CurrResult = ALP_basic_Import.AlpbDevAlloc(ALP_basic_Import.AlpBasicValues.DEFAULT, m_AlpDeviceId)
            If (CurrResult <> ALP_basic_Import.AlpBasicReturnCodes.ALPB_SUCCESS) Then
                MsgBox("AlpbDevAlloc Error" + vbCrLf + AlpBasicErrorString(CurrResult))
                Exit Sub
            End If
            ' Read serial number
            CurrResult = ALP_basic_Import.AlpbDevInquire(m_AlpDeviceId, ALP_basic_Import.AlpBasicDevTypes.ALPB_DEV_SERIAL, SerialNumber)
            ' A serial-number failure is only reported; setup continues and 0 is shown as the
            ' serial.
            If (CurrResult <> ALP_basic_Import.AlpBasicReturnCodes.ALPB_SUCCESS) Then
                MsgBox("AlpbDevInquire(ALPB_DEV_SERIAL) Error" + vbCrLf + AlpBasicErrorString(CurrResult))
            End If
            ' Get the DMD type
            CurrResult = ALP_basic_Import.AlpbDevInquire(m_AlpDeviceId, ALP_basic_Import.AlpBasicDevTypes.ALPB_DEV_DMDTYPE, m_DmdType)
            ' A type failure frees the device and leaves m_bInitialized False, so the next send
            ' tries the whole allocation again.
            If (CurrResult <> ALP_basic_Import.AlpBasicReturnCodes.ALPB_SUCCESS) Then
                MsgBox("AlpbDevInquire(ALPB_DEV_DMDTYPE) Error" + vbCrLf + AlpBasicErrorString(CurrResult))
                ALP_basic_Import.AlpbDevFree(m_AlpDeviceId)
                Exit Sub
            End If
            ' Get the DMD dimensions
            Select Case m_DmdType

                ' Resolution per DMD type, as height then width in mirrors.
                Case ALP_basic_Import.AlpBasicDmdTypes.ALPB_DMDTYPE_XGA_055A,
                         ALP_basic_Import.AlpBasicDmdTypes.ALPB_DMDTYPE_XGA_06A,
                         ALP_basic_Import.AlpBasicDmdTypes.ALPB_DMDTYPE_XGA_055X,
                         ALP_basic_Import.AlpBasicDmdTypes.ALPB_DMDTYPE_XGA_07A,
                         ALP_basic_Import.AlpBasicDmdTypes.ALPB_DMDTYPE_XGA_NIR
                    CurrDmdHeigth = 768
                    CurrDmdWidth = 1024

                Case ALP_basic_Import.AlpBasicDmdTypes.ALPB_DMDTYPE_SXGA_PLUS_A
                    CurrDmdHeigth = 1050
                    CurrDmdWidth = 1400

                Case ALP_basic_Import.AlpBasicDmdTypes.ALPB_DMDTYPE_1080P_095A,
                         ALP_basic_Import.AlpBasicDmdTypes.ALPB_DMDTYPE_1080P_095B
                    CurrDmdHeigth = 1080
                    CurrDmdWidth = 1920

                ' ALPB_DMDTYPE_DISCONNECT is treated like the 1920 × 1200 type, so setup
                ' continues.
                Case ALP_basic_Import.AlpBasicDmdTypes.ALPB_DMDTYPE_WUXGA_096A, ALP_basic_Import.AlpBasicDmdTypes.ALPB_DMDTYPE_DISCONNECT
                    CurrDmdHeigth = 1200
                    CurrDmdWidth = 1920

                ' Unknown types free the device and stay uninitialised.
                Case Else
                    MsgBox("DMD type not supported: " + Format(m_DmdType))
                    ALP_basic_Import.AlpbDevFree(m_AlpDeviceId)
                    Exit Sub
            End Select
            ' A size mismatch only warns; the device is still marked initialised, and later sends
            ' still load dmd_hauteur rows.
            If ((CurrDmdWidth <> dmd_largeur) Or (CurrDmdHeigth <> dmd_hauteur)) Then
                MsgBox("DMD size and Image size do not match.")
            End If
            ' m_bInitialized is set only after the type check passes, and it is the flag that
            ' makes later calls skip allocation.
            m_bInitialized = True
            ' Print Info
            MsgBox("Success." + vbCrLf +
                        "Allocated ALP basic device." + vbCrLf +
                        "Serial Number:" + Format(SerialNumber) + vbCrLf +
                        "DMD Type: " + System.Enum.GetName(GetType(ALP_basic_Import.AlpBasicDmdTypes), m_DmdType))
        End If
    End Sub

    ''' <summary>
    ''' Loads rows 0 to dmd_hauteur − 1 from a buffer laid out as Send_to_DMD builds it, then
    ''' applies a global reset. A load error returns before the reset.
    ''' </summary>
    Private Sub ALP_Send_Pattern(DMD_Image_1D() As Byte)
        Dim CurrResult As Integer              ' returned by ALPB interface functions as an error indication.

        ' Check initialized
        If Not m_bInitialized Then
            MsgBox("ALP basic not allocated")
            Exit Sub
        End If

        CurrResult = ALP_basic_Import.AlpbDevLoadRows(m_AlpDeviceId, DMD_Image_1D, 0, dmd_hauteur - 1)
        ' Check for errors
        If (CurrResult <> ALP_basic_Import.AlpBasicReturnCodes.ALPB_SUCCESS) Then
            MsgBox("AlpbDevLoadRows Error" + vbCrLf + AlpBasicErrorString(CurrResult))
            Exit Sub
        End If

        ' Reset global settings to standard values       
        CurrResult = ALP_basic_Import.AlpbDevReset(m_AlpDeviceId, ALP_basic_Import.ResetTypes.ALPB_RESET_GLOBAL, ALP_basic_Import.AlpBasicValues.DEFAULT)
        If (CurrResult <> ALP_basic_Import.AlpBasicReturnCodes.ALPB_SUCCESS) Then
            MsgBox("AlpbDevReset Error" + vbCrLf + AlpBasicErrorString(CurrResult))
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Blanks the device and then applies the same global reset as ALP_Send_Pattern; it requires a
    ''' prior successful ALP_InitAPI.
    ''' </summary>
    Private Sub ALP_Clear()
        Dim CurrResult As Integer              ' returned by ALPB interface functions as an error indication.

        ' Check initialized
        If Not m_bInitialized Then
            MsgBox("ALP basic not allocated")
            Exit Sub
        End If

        ' Clear SRAM (alternatively use synch image load)
        ' 0/15 means rectangle of the whole DMD
        CurrResult = ALP_basic_Import.AlpbDevClear(m_AlpDeviceId, 0, 15)
        ' Check for errors
        If (CurrResult <> ALP_basic_Import.AlpBasicReturnCodes.ALPB_SUCCESS) Then
            MsgBox("AlpbDevClear Error" + vbCrLf + AlpBasicErrorString(CurrResult))
            Exit Sub
        End If

        ' Reset global settings to standard values       
        CurrResult = ALP_basic_Import.AlpbDevReset(m_AlpDeviceId, ALP_basic_Import.ResetTypes.ALPB_RESET_GLOBAL, ALP_basic_Import.AlpBasicValues.DEFAULT)
        If (CurrResult <> ALP_basic_Import.AlpBasicReturnCodes.ALPB_SUCCESS) Then
            MsgBox("AlpbDevReset Error" + vbCrLf + AlpBasicErrorString(CurrResult))
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Only builds the capture device from the selected entry's moniker; capture begins when
    ''' btnStart calls CameraStart.
    ''' </summary>
    Private Sub CB_cameras_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_cameras.SelectedIndexChanged
        If videoDevices.Count = 0 Then Exit Sub
        videoDevice = New VideoCaptureDevice(videoDevices(CB_cameras.SelectedIndex).MonikerString)


    End Sub

    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click
        CameraStart()

    End Sub

    Private Sub btn_stop_cam_Click(sender As Object, e As EventArgs) Handles btn_stop_cam.Click
        CameraStop()

    End Sub



    ''' <summary>
    ''' Resizes the custom-sector grid to one column per sector. Str adds a leading space for
    ''' positive numbers, so headers read "# 1", "# 2" and so on.
    ''' </summary>
    Private Sub NUD_custom_sector_ValueChanged(sender As Object, e As EventArgs) Handles NUD_custom_sector.ValueChanged
        Me.DataGridView2.ColumnCount = Convert.ToInt32(Me.NUD_custom_sector.Value)
        Dim i As Decimal
        For i = 0 To Me.NUD_custom_sector.Value - 1
            Me.DataGridView2.Columns(Convert.ToInt32(i)).HeaderText = "#" & Str(i + 1)
            Me.DataGridView2.Columns(Convert.ToInt32(i)).Width = 50
        Next i
    End Sub


    ''' <summary>
    ''' Edits to the custom-sector table take effect on the preview once a cell is validated.
    ''' </summary>
    Private Sub DataGridView2_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellValidated
        redraw()
    End Sub

    Private Sub NuD_Centre_Y_ValueChanged(sender As Object, e As EventArgs) Handles NuD_Centre_Y.ValueChanged
        redraw()
    End Sub

    Private Sub NuD_Rectangle_ValueChanged(sender As Object, e As EventArgs) Handles NuD_Rectangle.ValueChanged
        redraw()
    End Sub

    Private Sub Nud_Mask_Circulaire_ValueChanged(sender As Object, e As EventArgs) Handles Nud_Mask_Circulaire.ValueChanged
        redraw()
    End Sub

    ''' <summary>
    ''' The redraw happens only when the user clicks the box. Programmatic unchecking, as in
    ''' ChK_Mask_From_File_CheckedChanged, doesn't repaint here.
    ''' </summary>
    Private Sub ChK_Mask_Rectangulaire_CheckedChanged(sender As Object, e As EventArgs) Handles ChK_Mask_Rectangulaire.CheckedChanged
        If (Me.ActiveControl Is Me.ChK_Mask_Rectangulaire) Then redraw()
    End Sub

    Private Sub ChK_Mask_Circulaire_CheckedChanged(sender As Object, e As EventArgs) Handles ChK_Mask_Circulaire.CheckedChanged
        If (Me.ActiveControl Is Me.ChK_Mask_Circulaire) Then redraw()
    End Sub

    Private Sub Chk_Mask_Secteur_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_Mask_Secteur.CheckedChanged
        If (Me.ActiveControl Is Me.Chk_Mask_Secteur) Then redraw()
    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 with one ticked item per sector and resets arraylistview to all True, so
    ''' changing the count selects every sector again.
    ''' </summary>
    Private Sub NUD_Secteur_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Secteur.ValueChanged
        Dim i As Decimal
        Me.ListView1.Clear()
        Me.ListView1.Columns.Add(0)
        Me.ListView1.Columns(0).Width = 40
        ' A value of 0 gives an empty array.
        ReDim arraylistview(Convert.ToInt32(Me.NUD_Secteur.Value - 1))
        For i = 1 To Me.NUD_Secteur.Value
            Me.ListView1.Items.Add(i.ToString)
            Me.ListView1.Items(Convert.ToInt32(i - 1)).Checked = True
            arraylistview(Convert.ToInt32(i - 1)) = True
        Next i
        redraw()
    End Sub

    ''' <summary>
    ''' Copies the tick state of every ListView1 item into a freshly sized arraylistview, then
    ''' redraws.
    ''' </summary>
    Private Sub ListView1_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles ListView1.ItemChecked
        Try
            ReDim arraylistview(Convert.ToInt32(Me.NUD_Secteur.Value - 1))

            ' Indexing runs up to NUD_Secteur.Value − 1. If fewer items exist, for example while
            ' NUD_Secteur_ValueChanged is still adding them, the index throws; the empty Catch
            ' then skips redraw and leaves later entries False.
            For i = 0 To Me.NUD_Secteur.Value - 1
                If (Me.ListView1.Items(CInt(i)).Checked) Then
                    arraylistview(i) = True
                Else
                    arraylistview(i) = False
                End If
            Next i
            redraw()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub NUD_Rext_Sect_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Rext_Sect.ValueChanged
        redraw()
    End Sub

    Private Sub NUD_Rint_Sect_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Rint_Sect.ValueChanged
        redraw()
    End Sub

    ''' <summary>
    ''' Unlike the three boxes above, this box and the ones that follow redraw even when changed by
    ''' code.
    ''' </summary>
    Private Sub Chk_Mask_Annulaire_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_Mask_Annulaire.CheckedChanged
        redraw()
    End Sub

    Private Sub Chk_Mask_Jet_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_Mask_Jet.CheckedChanged
        redraw()
    End Sub

    ''' <summary>
    ''' One handler serves both the HAADF outer radius and nud_contrast.
    ''' </summary>
    Private Sub NuD_Annulaire_R_HAADF_Ext_ValueChanged(sender As Object, e As EventArgs) Handles NuD_Annulaire_R_HAADF_Ext.ValueChanged, nud_contrast.ValueChanged
        redraw()
    End Sub

    Private Sub NuD_Annulaire_R_HAADF_int_ValueChanged(sender As Object, e As EventArgs) Handles NuD_Annulaire_R_HAADF_int.ValueChanged, nud_brightness.ValueChanged
        redraw()
    End Sub

    Private Sub NuD_Annulaire_R_Ext_ValueChanged(sender As Object, e As EventArgs) Handles NuD_Annulaire_R_Ext.ValueChanged
        redraw()
    End Sub

    Private Sub NuD_Annulaire_R_int_ValueChanged(sender As Object, e As EventArgs) Handles NuD_Annulaire_R_int.ValueChanged
        redraw()
    End Sub

    Private Sub NUD_FSD_Position_ValueChanged(sender As Object, e As EventArgs) Handles NUD_FSD_Position.ValueChanged
        redraw()
    End Sub

    Private Sub Chk_Mask_FSD_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_Mask_FSD.CheckedChanged
        redraw()
    End Sub

    Private Sub CB_horizontal_FSD_CheckedChanged(sender As Object, e As EventArgs) Handles CB_horizontal_FSD.CheckedChanged
        redraw()
    End Sub

    Private Sub Chk_Mask_CDF_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_Mask_CDF.CheckedChanged
        redraw()
    End Sub

    Private Sub NUD_CDF_R_ValueChanged(sender As Object, e As EventArgs) Handles NUD_CDF_R.ValueChanged
        redraw()
    End Sub

    Private Sub NUD_CDF_Step_ValueChanged(sender As Object, e As EventArgs) Handles NUD_CDF_Step.ValueChanged
        redraw()
    End Sub

    Private Sub NUD_CDF_App_ValueChanged(sender As Object, e As EventArgs) Handles NUD_CDF_App.ValueChanged
        redraw()
    End Sub


    ''' <summary>
    ''' Toggling the custom-sector box doesn't redraw by itself; the change shows at the next
    ''' redraw.
    ''' </summary>
    Private Sub Chk_Mask_Secteur_custom_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_Mask_Secteur_custom.CheckedChanged

    End Sub


    Private Sub NuD_Centre_X_ValueChanged(sender As Object, e As EventArgs) Handles NuD_Centre_X.ValueChanged
        redraw()
    End Sub

    ''' <summary>
    ''' Shared by CB_reverse and cb_filter.
    ''' </summary>
    Private Sub CB_reverse_CheckedChanged(sender As Object, e As EventArgs) Handles CB_reverse.CheckedChanged, cb_filter.CheckedChanged
        redraw()
    End Sub

    Private Sub NUD_FSD_Hauteur_ValueChanged(sender As Object, e As EventArgs) Handles NUD_FSD_Hauteur.ValueChanged
        redraw()
    End Sub

    Private Sub ChK_Mask_From_File_CheckedChanged(sender As Object, e As EventArgs) Handles ChK_Mask_From_File.CheckedChanged
        ' Switches to file mode: every generated mask and the inversion are turned off first. The
        ' boxes without the ActiveControl guard each trigger a redraw as they change.
        If (Me.ChK_Mask_From_File.Checked = True) Then
            Me.ChK_Mask_Rectangulaire.Checked = False
            Me.ChK_Mask_Circulaire.Checked = False
            Me.Chk_Mask_Secteur.Checked = False
            Me.Chk_Mask_Annulaire.Checked = False
            Me.Chk_Mask_FSD.Checked = False
            Me.CB_horizontal_FSD.Checked = False
            Me.Chk_Mask_CDF.Checked = False
            Me.Chk_Mask_Secteur_custom.Checked = False
            Me.CB_reverse.Checked = False

            Dim OpenfileDialog As New OpenFileDialog
            OpenfileDialog.Multiselect = False
            OpenfileDialog.Title = "Select a file *.bmp"
            OpenfileDialog.Filter = "Files (*.bmp)|*.bmp"
            ' If the dialog is cancelled, the name stays empty, the box stays checked and DMDimage
            ' keeps its current contents.
            Nom_Fichier_DMD = ""

            If OpenfileDialog.ShowDialog() = DialogResult.OK Then
                Nom_Fichier_DMD = OpenfileDialog.FileName
                Dim img As Bitmap = Bitmap.FromFile(Nom_Fichier_DMD)
                'check si les dmensions correspondent un tester
                If (img.Width <> dmd_largeur) Or (img.Height <> dmd_hauteur) Then
                    MsgBox("The image size does not match the DMD size." & vbCrLf &
                           " Should be: " & dmd_largeur.ToString & " / " & dmd_hauteur.ToString)
                    img.Dispose()
                    OpenfileDialog.Dispose()
                    Me.ChK_Mask_From_File.Checked = False
                    Exit Sub
                End If
                Dim rect As Rectangle = New Rectangle(0, 0, img.Width, img.Height)
                ' The whole locked image is copied into vals, Stride × Height bytes including any
                ' row padding, so the bitmap can be unlocked and disposed before the pixels are
                ' read.
                Dim Data As BitmapData = img.LockBits(rect, ImageLockMode.ReadWrite, img.PixelFormat)
                Dim handle As IntPtr = Data.Scan0
                Dim vals(Data.Stride * img.Height - 1) As Byte
                Runtime.InteropServices.Marshal.Copy(handle, vals, 0, vals.Length)
                Dim Size As Integer = -1
                ReDim DMDimage(dmd_largeur - 1, dmd_hauteur - 1)
                ' b estimates bytes per pixel: a 1024-wide 24-bit image has a stride of 3072, so b
                ' = 3; an 8-bit image has a stride of 1024, so b = 1.
                Dim b As Integer

                ' Compute format of the bitmap
                b = CInt(Data.Stride / img.Width)  ' b> 1 corresponding to RGB format or RGBA, b=1 format 8 bit gray
                img.UnlockBits(Data)
                img.Dispose()
                ' Bytes are read consecutively, ignoring stride padding. Rows line up only when
                ' the stride equals b × width, which holds when that product is a multiple of 4;
                ' 1024 and 1920 both qualify.
                If b = 1 Then
                    ' Load data of the current from file with length stride
                    For j = 0 To dmd_hauteur - 1
                        For i = 0 To dmd_largeur - 1
                            Size = Size + 1
                            Me.DMDimage(i, j) = vals(Size)
                        Next i
                    Next j
                Else

                    ' Size starts at −b so the first read lands on byte 0. With b = 3, pixel (2,
                    ' 0) reads byte 6, the first byte of that pixel's group.
                    Size = -b
                    For j = 0 To dmd_hauteur - 1
                        For i = 0 To dmd_largeur - 1
                            Size = Size + b
                            ' Red in the frame and set value to the sparse matrix image
                            Me.DMDimage(i, j) = vals(Size)


                        Next i
                    Next j
                End If

                ' The old preview is kept so it can be disposed only after the new one has
                ' replaced it.
                Dim ancienne_image As Image = Me.PictureBox_DMD.BackgroundImage
                Me.PictureBox_DMD.BackgroundImage = faitunedmd(Me.DMDimage)
                If ancienne_image IsNot Nothing Then ancienne_image.Dispose()
                OpenfileDialog.Dispose()
                Exit Sub
            End If
        Else
            ' Unchecking file mode regenerates the pattern from the mask controls.
            redraw()
        End If
    End Sub

    ''' <summary>
    ''' The button's colour holds the toggle state: DodgerBlue means idle, and GreenYellow means a
    ''' file load was started.
    ''' </summary>
    Private Sub Btn_DMD_Load_File_Click(sender As Object, e As EventArgs) Handles Btn_DMD_Load_File.Click
        If Btn_DMD_Load_File.BackColor = Color.DodgerBlue Then
            Btn_DMD_Load_File.BackColor = Color.GreenYellow
            ' Unlike the checkbox path, CB_reverse and ChK_Mask_From_File are left as they are.
            ' btn_send_to_dmd_Click keeps the loaded pixels only when ChK_Mask_From_File is
            ' checked, and otherwise rebuilds DMDimage from the masks.
            Me.ChK_Mask_Rectangulaire.Checked = False
            Me.ChK_Mask_Circulaire.Checked = False
            Me.Chk_Mask_Secteur.Checked = False
            Me.Chk_Mask_Annulaire.Checked = False
            Me.Chk_Mask_FSD.Checked = False
            Me.CB_horizontal_FSD.Checked = False
            Me.Chk_Mask_CDF.Checked = False
            Me.Chk_Mask_Secteur_custom.Checked = False


            Dim OpenfileDialog As New OpenFileDialog
            OpenfileDialog.Multiselect = False
            OpenfileDialog.Title = "Select a file *.bmp"
            OpenfileDialog.Filter = "Files (*.bmp)|*.bmp"
            Nom_Fichier_DMD = ""

            If OpenfileDialog.ShowDialog() = DialogResult.OK Then
                Nom_Fichier_DMD = OpenfileDialog.FileName
                Dim img As Bitmap = Bitmap.FromFile(Nom_Fichier_DMD)
                'check si les dmensions correspondent un tester
                If (img.Width <> dmd_largeur) Or (img.Height <> dmd_hauteur) Then
                    MsgBox("The image size does not match the DMD size." & vbCrLf &
                           " Should be: " & dmd_largeur.ToString & " / " & dmd_hauteur.ToString)
                    img.Dispose()
                    OpenfileDialog.Dispose()
                    ' On a size mismatch, resetting the colour returns the button to its idle
                    ' state.
                    Me.Btn_DMD_Load_File.BackColor = Color.DodgerBlue
                    Exit Sub
                End If
                Dim rect As Rectangle = New Rectangle(0, 0, img.Width, img.Height)
                Dim Data As BitmapData = img.LockBits(rect, ImageLockMode.ReadWrite, img.PixelFormat)
                Dim handle As IntPtr = Data.Scan0
                Dim vals(Data.Stride * img.Height - 1) As Byte
                Runtime.InteropServices.Marshal.Copy(handle, vals, 0, vals.Length)
                Dim Size As Integer = -1
                ' This reads the file into DMDimage exactly as ChK_Mask_From_File_CheckedChanged
                ' does, with the same stride and bytes-per-pixel rules.
                ReDim DMDimage(dmd_largeur - 1, dmd_hauteur - 1)
                Dim b As Integer

                ' Compute format of the bitmap
                b = CInt(Data.Stride / img.Width)  ' b> 1 corresponding to RGB format or RGBA, b=1 format 8 bit gray
                img.UnlockBits(Data)
                img.Dispose()
                If b = 1 Then
                    ' Load data of the current from file with length stride
                    For j = 0 To dmd_hauteur - 1
                        For i = 0 To dmd_largeur - 1
                            Size = Size + 1
                            Me.DMDimage(i, j) = vals(Size)
                        Next i
                    Next j
                Else

                    Size = -b
                    For j = 0 To dmd_hauteur - 1
                        For i = 0 To dmd_largeur - 1
                            Size = Size + b
                            ' Red in the frame and set value to the sparse matrix image
                            Me.DMDimage(i, j) = vals(Size)


                        Next i
                    Next j
                End If

                Dim ancienne_image As Image = Me.PictureBox_DMD.BackgroundImage
                Me.PictureBox_DMD.BackgroundImage = faitunedmd(Me.DMDimage)
                If ancienne_image IsNot Nothing Then ancienne_image.Dispose()
                OpenfileDialog.Dispose()
                Exit Sub
            End If
        Else
            ' A second click only resets the colour; DMDimage and the preview keep the loaded
            ' pattern.
            Me.Btn_DMD_Load_File.BackColor = Color.DodgerBlue
        End If
    End Sub

End Class
