' Part of the Detect2D form: it fills the form's labels from the current image and detector held
' in Lo_X_2D, and turns tagged binary .dat bytes into delimited text. It pulls numbers that follow
' a text tag, prepares and opens the plot-parameter and 3D windows, colours numeric inputs that
' hold zeros, and scales a bitmap into a PictureBox background. Lo_X_2D is the shared state: its
' current image (Le_Cliche_Courant), its detector (le_Detecteur) and its scale limits feed most of
' these methods. The decoders and tag extractors read only their arguments and return a string or
' number, with -9999 meaning no value found.
Imports System.Math
Imports Accord.Math
Imports Accord.Video.FFMPEG
Imports Accord.Video
Imports NationalInstruments.DAQmx
Imports System.Drawing.Imaging
Imports TORVATRO.DND
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO
Imports PureHDF
Imports System.Data.OleDb
Imports System.Drawing.Configuration

Partial Public Class Detect2D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the current image's goniometer angles, stage positions, wavelength and X-ray
    ''' generator readings, then the detector geometry, into the form's labels and up-down controls.
    ''' Angles are rounded to 3 places, wavelength to 5, and positions, distance and temperature to
    ''' 2. Assigning NumericUpDown.Value throws ArgumentOutOfRangeException when the number lies
    ''' outside the control's Minimum/Maximum.
    ''' </summary>
    Private Sub affiche_data_MES()

        With Lo_X_2D.Le_Cliche_Courant
            Label44.Text = System.Math.Round(CDbl(.Gonio_Deux_Theta), 3).ToString + " " + ChrW(176) + " (mes)"
            Label45.Text = System.Math.Round(CDbl(.Gonio_Theta), 3).ToString + " " + ChrW(176) + " (mes)"
            Label46.Text = Math.Round(CDbl(.Gonio_Khi), 3).ToString + " " + ChrW(176) + " (mes)"
            Label101.Text = Math.Round(CDbl(.Gonio_Phi), 3).ToString + " " + ChrW(176) + " (mes)"
            Lbl_Lamnda.Text = System.Math.Round(CDbl(Lo_X_2D.Lambda), 5).ToString + " (nm)"
            Label98.Text = System.Math.Round(CDbl(.Gonio_X_drive), 2).ToString + " mm"
            Label99.Text = System.Math.Round(CDbl(.Gonio_Y_drive), 2).ToString + " mm"
            Label100.Text = System.Math.Round(CDbl(.Gonio_Z_drive), 2).ToString + " mm"

        End With

        ' A generator reading whose magnitude exceeds 990 is shown as a dash instead of a number,
        ' for example -999 displays "- mA".
        If Math.Abs(Lo_X_2D.Xray_GC) > 990 Then
            Label123.Text = "- mA"
        Else
            Label123.Text = Lo_X_2D.Xray_GC.ToString + " mA"
        End If

        If Math.Abs(Lo_X_2D.Xray_GV) > 990 Then
            Label122.Text = "- KV"
        Else
            Label122.Text = Lo_X_2D.Xray_GV.ToString + " KV"
        End If

        With Lo_X_2D.Le_Cliche_Courant
            Lbl_Nb_Pix_Detec2D.Text = .Nb_Pixel_X.ToString + " x " + .Nb_Pixel_X.ToString + " = " _
                + (.Nb_Pixel_X * .Nb_Pixel_X).ToString
            Label108.Text = "X : " + Lo_X_2D.le_Detecteur.binning_X_CCD.ToString + "  Y : " + Lo_X_2D.le_Detecteur.binning_Y_CCD.ToString
        End With


        ' Lbl_Nb_Pix_Detec2D and Label108 get their final text here from the detector's own CCD
        ' pixel counts and binning.
        With Lo_X_2D.le_Detecteur
            Lbl_Nb_Pix_Detec2D.Text = .NbpixX_CCD.ToString + " x " + .NbpixY_CCD.ToString + " = " _
                        + (.NbpixX_CCD * .NbpixY_CCD).ToString
            Label108.Text = "X : " + .binning_X_CCD.ToString + "  Y : " + .binning_Y_CCD.ToString
            Lbl_Temperature.Text = System.Math.Round(CDbl(.Temperature_CCD), 2).ToString + " °C"
            ' A distance or pixel size whose magnitude exceeds 9990 is still shown, but tagged
            ' "(default)".
            If Abs(.Sample_Distance_mm) > 9990 Then
                Lbl_Distance.Text = System.Math.Round(CDbl(.Sample_Distance_mm), 2).ToString + " mm (default)"
            Else
                Lbl_Distance.Text = System.Math.Round(CDbl(.Sample_Distance_mm), 2).ToString + " mm"
            End If
            NUD_Distance.Value = Convert.ToDecimal(.Sample_Distance_mm)
            If Abs(.pixel_size_X_mm) > 9990 Then
                Lbl_PixelSize.Text = System.Math.Round(CDbl(.pixel_size_X_mm), 4).ToString + " / " + System.Math.Round(CDbl(.pixel_size_Y_mm), 4).ToString + " mm (default)"
            Else
                Lbl_PixelSize.Text = System.Math.Round(CDbl(.pixel_size_X_mm), 4).ToString + " / " + System.Math.Round(CDbl(.pixel_size_Y_mm), 4).ToString + " mm"
            End If

            ' The binned centre is reset to the unbinned centre on both branches. The label says
            ' "(default)" only when the two differed by more than 0.1 mm before the reset, e.g.
            ' 12.3 against 12.5.
            If Math.Abs(.X_centre_mm_bin - .X_centre_mm) > 0.1 Then
                .X_centre_mm_bin = .X_centre_mm
                Lbl_X_Center.Text = System.Math.Round(CDbl(.X_centre_mm_bin), 2).ToString + " mm (default)"
                NUD_Xcentre.Value = .X_centre_mm_bin
            Else

                .X_centre_mm_bin = .X_centre_mm
                Lbl_X_Center.Text = System.Math.Round(CDbl(.X_centre_mm_bin), 2).ToString + " mm"
                NUD_Xcentre.Value = .X_centre_mm_bin

            End If

            If Math.Abs(.Y_centre_mm_bin - .Y_centre_mm) > 0.1 Then
                .Y_centre_mm_bin = .Y_centre_mm
                Lbl_Y_Center.Text = System.Math.Round(CDbl(.Y_centre_mm_bin), 2).ToString + " mm (default)"
                NUD_Ycentre.Value = .Y_centre_mm_bin
            Else
                .Y_centre_mm_bin = .Y_centre_mm
                Lbl_Y_Center.Text = System.Math.Round(CDbl(.Y_centre_mm_bin), 2).ToString + " mm"
                NUD_Ycentre.Value = .Y_centre_mm_bin
            End If
            Label47.Text = .Flip_UD_CCD.ToString
            Label48.Text = .Flip_LR_CCD.ToString
            Label49.Text = .Rotate_CCD.ToString
            Label50.Text = Lo_X_2D.Le_Cliche_Courant.Detect_BgPedestral.ToString
            Label111.Text = Lo_X_2D.Le_Cliche_Courant.Temps_Expo.ToString + " s"
            Label115.Text = .rot1_deg.ToString + " " + ChrW(176) + " (mes)"
            Label116.Text = .rot2_deg.ToString + " " + ChrW(176) + " (mes)"
            Label117.Text = .rot3_deg.ToString + " " + ChrW(176) + " (mes)"
            Label119.Text = .Nb_Bit_Pixel.ToString
        End With

        ' Label62 shows the image's own X and Y pixel counts and their product, e.g. 1024 x 512 =
        ' 524288.
        With Lo_X_2D.Le_Cliche_Courant
            Label62.Text = .Nb_Pixel_X.ToString + " x " + .Nb_Pixel_Y.ToString + " = " _
                + (.Nb_Pixel_X * .Nb_Pixel_Y).ToString
        End With

    End Sub



    ''' <summary>
    ''' Returns False at the first character outside the digits 0-9, '-' (45) and '.' (46). Only the
    ''' set of characters is checked, not their order, so "-1.5" and "1-.2" both pass and "1e3"
    ''' fails.
    ''' </summary>
    Private Function Est_numerique(ByVal texte As String) As Boolean

        Dim caractere As Integer
        Dim Longeur_mot As Integer


        Est_numerique = True
        Longeur_mot = texte.Length - 1
        For index = 0 To Longeur_mot
            caractere = Microsoft.VisualBasic.Asc(Mid(texte, index + 1, 1))
            If (caractere < 48 Or caractere > 57) And caractere <> 45 And caractere <> 46 Then
                Return (False)
            End If

        Next
        Return (Est_numerique)

    End Function


    'This will read a neutron-style binary data file, i.e. the .dat binaries
    Private Function Decode_Neutron_dat(ByVal tous_octets() As Byte, ByVal Code As String) As String


        ' chaine collects the whole decoded output. Values inside a simple record are joined with
        ' sepname, and values inside a structure set are joined with sepdata.
        Dim chaine As String = ""

        Dim normal_number As Integer
        Dim long_number As Int32
        Dim single_number As Single
        Dim dummy_byte As Byte, first_byte As Byte
        Dim nb_data, nb_set As Byte
        Dim i, j As Integer

        Dim k As Integer = 0
        Dim FirstCode As Byte
        Dim StructureElement(100) As Neutron_Complexe_Data

        Dim sepname As String = ","
        Dim sepdata As String = ";"


        ' Each record is a type byte, a count byte, then that many little-endian values. &H0 and
        ' unknown codes are skipped one byte at a time, and the last byte of the array is never
        ' read as a type code. A truncated record reads past the end of the array and throws
        ' IndexOutOfRangeException (ArgumentException from BitConverter for 4-byte values), and
        ' nothing in this function catches it.
        While k < (tous_octets.Length - 1)

            FirstCode = tous_octets(k)
            k = k + 1

            Select Case FirstCode

                ' Values are little-endian unsigned 16-bit: bytes 34 12 give 52 + 18*256 = 4660.
                ' The loop emits all values but the last followed by ",", and the last is read
                ' separately. A count of 0 or 1 therefore still reads exactly one value, and no
                ' separator is added after the record.
                Case &H1 'UInt16
                    nb_data = tous_octets(k)
                    k = k + 1

                    For i = 0 To nb_data - 2
                        normal_number = tous_octets(k) + tous_octets(k + 1) * 256

                        k = k + 2
                        chaine = chaine + normal_number.ToString + sepname
                    Next
                    normal_number = tous_octets(k) + tous_octets(k + 1) * 256
                    k = k + 2
                    chaine = chaine + normal_number.ToString

                ' BitConverter uses the machine's byte order, which matches the little-endian
                ' layout on the usual x86/x64 platforms. Each value takes 4 bytes, and the count
                ' rules are the same as for 16-bit records.
                Case &H2 'Int32

                    nb_data = tous_octets(k)
                    k = k + 1

                    For i = 0 To nb_data - 2
                        long_number = BitConverter.ToInt32(tous_octets, k)
                        k = k + 4
                        chaine = chaine + long_number.ToString + sepname
                    Next
                    long_number = BitConverter.ToInt32(tous_octets, k)
                    k = k + 4
                    chaine = chaine + long_number.ToString

                ' Singles are 4-byte floats turned into text with the current culture's
                ' formatting, so the decimal mark may be a comma. That comma would be
                ' indistinguishable from sepname.
                Case &H3 'single
                    nb_data = tous_octets(k)
                    k = k + 1

                    For i = 0 To nb_data - 2
                        single_number = BitConverter.ToSingle(tous_octets, k)
                        k = k + 4
                        chaine = chaine + single_number.ToString + sepname
                    Next
                    single_number = BitConverter.ToSingle(tous_octets, k)
                    k = k + 4
                    chaine = chaine + single_number.ToString
                ' Each byte is mapped to a character with Chr. Unlike numeric records, a text
                ' record ends with sepname, so text followed by numbers reads as "name,1,2".
                Case &H10 'text!!!

                    nb_data = tous_octets(k)
                    k = k + 1
                    dummy_byte = 0

                    For i = 0 To nb_data - 2
                        dummy_byte = tous_octets(k)
                        k = k + 1
                        chaine = chaine + Chr(dummy_byte)
                    Next
                    dummy_byte = tous_octets(k)
                    k = k + 1
                    chaine = chaine + Chr(dummy_byte) + sepname

                ' Structured record: a header of element descriptors up to a 0x81 marker, then
                ' nb_set repetitions of one value group per element. j ends as the index of the
                ' last element, so j + 1 elements are described, up to 101 in StructureElement.
                Case &H80

                    dummy_byte = 0

                    j = -1

                    While dummy_byte <> &H81

                        dummy_byte = tous_octets(k)
                        k = k + 1

                        Select Case dummy_byte
                            ' A nested 0x80 adds an element: its type byte, one skipped byte, then
                            ' its value count.
                            Case &H80
                                j = j + 1
                                StructureElement(j).data_type = tous_octets(k)
                                k = k + 1
                                first_byte = tous_octets(k)
                                k = k + 1
                                StructureElement(j).Nb_Data = tous_octets(k)
                                k = k + 1
                            ' The set count follows the 0x81 marker only when j > 1, i.e. three or
                            ' more elements were described. With fewer, no count byte is read and
                            ' nb_set keeps whatever value it already held in this call.
                            Case &H81

                                If j > 1 Then
                                    nb_set = tous_octets(k)
                                    k = k + 1
                                End If

                            ' Any other byte starts a single-element header: it is the element
                            ' type, one byte is skipped, and the next byte is either 0x81 (then
                            ' the count follows) or the count itself. Forcing dummy_byte to 0x81
                            ' ends the header loop with one set.
                            Case Else

                                j = j + 1
                                StructureElement(j).data_type = dummy_byte
                                first_byte = tous_octets(k)
                                k = k + 1
                                first_byte = tous_octets(k)
                                k = k + 1
                                If first_byte = &H81 Then
                                    StructureElement(j).Nb_Data = tous_octets(k)
                                    k = k + 1
                                Else
                                    StructureElement(j).Nb_Data = first_byte
                                End If
                                dummy_byte = &H81
                                nb_set = 1

                        End Select

                    End While

                    ' Output per set is "(" + values + ")". Within an element, values are split by
                    ' sepdata. Between elements, only a non-final text element adds sepdata. Two
                    ' UInt16 elements holding 1 and 2 therefore give "(12)".
                    For m = 1 To nb_set

                        chaine = chaine + "("

                        For i = 0 To j

                            ' An element type other than 1, 2, 3 or 16 emits nothing and consumes
                            ' no bytes, so the next element is read from the same position.
                            Select Case StructureElement(i).data_type

                                Case 1 'UInt16

                                    ' As in the simple records, Nb_Data - 1 values go through the
                                    ' loop and one more is read after it. A count of 0 or 1 yields
                                    ' one value.
                                    For l = 1 To StructureElement(i).Nb_Data - 1
                                        normal_number = tous_octets(k) + tous_octets(k + 1) * 256

                                        k = k + 2
                                        chaine = chaine + normal_number.ToString + sepdata


                                    Next

                                    normal_number = tous_octets(k) + tous_octets(k + 1) * 256
                                    k = k + 2
                                    chaine = chaine + normal_number.ToString

                                Case 2 'Int32

                                    For l = 1 To StructureElement(i).Nb_Data - 1


                                        long_number = BitConverter.ToInt32(tous_octets, k)
                                        k = k + 4
                                        chaine = chaine + long_number.ToString + sepdata

                                    Next

                                    long_number = BitConverter.ToInt32(tous_octets, k)

                                    k = k + 4
                                    chaine = chaine + long_number.ToString

                                Case 3 'single

                                    For l = 1 To StructureElement(i).Nb_Data - 1

                                        single_number = BitConverter.ToSingle(tous_octets, k)
                                        k = k + 4
                                        chaine = chaine + single_number.ToString + sepdata

                                    Next

                                    single_number = BitConverter.ToSingle(tous_octets, k)
                                    k = k + 4
                                    chaine = chaine + single_number.ToString

                                Case 16 'text!!!

                                    For l = 1 To StructureElement(i).Nb_Data - 1
                                        dummy_byte = tous_octets(k)
                                        k = k + 1
                                        chaine = chaine + Chr(dummy_byte)
                                    Next
                                    dummy_byte = tous_octets(k)
                                    k = k + 1
                                    If i = j Then
                                        chaine = chaine + Chr(dummy_byte)
                                    Else
                                        chaine = chaine + Chr(dummy_byte) + sepdata
                                    End If

                            End Select

                        Next
                        chaine = chaine + ")"

                    Next

                ' Padding byte: nothing is emitted, and the outer loop moves on by the one code
                ' byte already consumed.
                Case &H0

            End Select

        End While

        Return chaine

    End Function




    Private Sub CB_Plot_Contour_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Plot_Contour.CheckedChanged


    End Sub

    ''' <summary>
    ''' Seeds the plot-parameter window with the main intensity range, and with a layer range taken
    ''' from the selected layer channel. Min and max are computed with PLINQ over that channel's
    ''' array. If several of these options were checked at once, the later block would overwrite the
    ''' earlier.
    ''' </summary>
    Private Sub Btn_Plot_Parametres_Click(sender As Object, e As EventArgs) Handles Btn_Plot_Parametres.Click


        X2_D_Plot_Param.NUD_maxlevel.Value = Lo_X_2D.maxscale
        X2_D_Plot_Param.NUD_minlevel.Value = Lo_X_2D.minscale

        If Not RdB_Layer_None.Checked Then

            If RdB_Layer_Canal_Intensite.Checked Then
                Lo_X_2D.Layer_maxscale = Lo_X_2D.maxscale
                Lo_X_2D.Layer_minscale = Lo_X_2D.minscale
            End If

            If RdB_Layer_Canal_2Theta.Checked Then
                Lo_X_2D.Layer_maxscale = Aggregate elem In Lo_X_2D.Le_Cliche_Courant.Tab_2T.AsParallel() Into Max(elem)
                Lo_X_2D.Layer_minscale = Aggregate elem In Lo_X_2D.Le_Cliche_Courant.Tab_2T.AsParallel() Into Min(elem)
            End If

            If RdB_Layer_Canal_Gamma.Checked Then
                Lo_X_2D.Layer_maxscale = Aggregate elem In Lo_X_2D.Le_Cliche_Courant.Controle_Gamma.AsParallel() Into Max(elem)
                Lo_X_2D.Layer_minscale = Aggregate elem In Lo_X_2D.Le_Cliche_Courant.Controle_Gamma.AsParallel() Into Min(elem)
            End If

            If RdB_Layer_Canal_Khi.Checked Then
                Lo_X_2D.Layer_maxscale = Aggregate elem In Lo_X_2D.Le_Cliche_Courant.Controle_Decli.AsParallel() Into Max(elem)
                Lo_X_2D.Layer_minscale = Aggregate elem In Lo_X_2D.Le_Cliche_Courant.Controle_Decli.AsParallel() Into Min(elem)
            End If

            If RdB_Layer_Canal_Phi.Checked Then
                Lo_X_2D.Layer_maxscale = Aggregate elem In Lo_X_2D.Le_Cliche_Courant.Controle_Azi.AsParallel() Into Max(elem)
                Lo_X_2D.Layer_minscale = Aggregate elem In Lo_X_2D.Le_Cliche_Courant.Controle_Azi.AsParallel() Into Min(elem)

            End If

            ' The summed image may not exist yet. In that case the layer range falls back to the
            ' main intensity range instead of aggregating over Nothing.
            If RdB_Layer_Canal_Sum.Checked Then
                If Lo_X_2D.Le_Cliche_Somme.Intensite IsNot Nothing Then
                    Lo_X_2D.Layer_maxscale = Aggregate elem In Lo_X_2D.Le_Cliche_Somme.Intensite.AsParallel() Into Max(elem)
                    Lo_X_2D.Layer_minscale = Aggregate elem In Lo_X_2D.Le_Cliche_Somme.Intensite.AsParallel() Into Min(elem)
                Else
                    Lo_X_2D.Layer_maxscale = Lo_X_2D.maxscale
                    Lo_X_2D.Layer_minscale = Lo_X_2D.minscale
                End If

            End If

            If RdB_Layer_Canal_Gamma_2Theta.Checked Then
                Lo_X_2D.Layer_maxscale = Aggregate elem In Lo_X_2D.Le_Cliche_Courant.thet_gam.AsParallel() Into Max(elem)
                Lo_X_2D.Layer_minscale = Aggregate elem In Lo_X_2D.Le_Cliche_Courant.thet_gam.AsParallel() Into Min(elem)
            End If
            X2_D_Plot_Param.NUD_Layer_maxlevel.Value = Lo_X_2D.Layer_maxscale
            X2_D_Plot_Param.NUD_Layer_minlevel.Value = Lo_X_2D.Layer_minscale
        Else
            Lo_X_2D.Layer_maxscale = Lo_X_2D.maxscale
            Lo_X_2D.Layer_minscale = Lo_X_2D.minscale
            X2_D_Plot_Param.Panel8.Visible = False
        End If

        X2_D_Plot_Param.Show()

    End Sub


    ''' <summary>
    ''' Warns when the binned image is wider than 1200 pixels. Yes continues, No or Cancel aborts,
    ''' and any other dialog result also continues.
    ''' </summary>
    Private Sub ToolStripBtn_Boule_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_Boule.Click

        If Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin > 1200 Then
            Dim Rep As DialogResult

            Dim Touch As String
            Touch = "The 3D plotting will take a long time, please confirm your choice or bin your data."

            Dim Msg_Box As New MessageBox(Touch, False, True, "info")

            Rep = Msg_Box.ShowDialog
            Select Case Rep
                Case = Windows.Forms.DialogResult.Yes
                Case = Windows.Forms.DialogResult.No
                    Exit Sub
                Case = Windows.Forms.DialogResult.Cancel
                    Exit Sub
            End Select
        End If


        Cursor = Cursors.WaitCursor

        X2_D_laboule.Sequenceplot()

        X2_D_laboule.Show()

        ' DoEvents lets the newly shown 3D window paint before the wait cursor is cleared.
        Application.DoEvents()

        Cursor = Cursors.Default

    End Sub


    Public Sub read_ge5(ByVal Nom_fihier As String)

    End Sub


    ''' <summary>
    ''' Returns the number written right after code in chaine, e.g. chaine "Lambda=0.154 nm" with
    ''' code "Lambda=" gives pos 1, scanning starts at position 8 and "0.154" becomes 0.154. CSng
    ''' parses with the current culture. The -9999 sentinel has a magnitude above the 9990
    ''' thresholds used in affiche_data_MES.
    ''' </summary>
    Public Function Extract_Single_Tag(ByRef chaine As String, ByRef code As String) As Single

        Dim lon_ligne As Long
        Dim lon_tag As Long
        Dim lon_val As Long
        Dim pos As Integer
        Dim caractere As Integer
        Dim index As Long

        lon_ligne = Len(chaine)
        lon_tag = Len(code)
        pos = chaine.IndexOf(code) + 1

        ' pos is 1-based and is 0 when code is absent.
        If pos > 0 Then
            lon_val = 0
            ' Only digits, '-' and '.' are taken, and scanning stops at the first other character.
            ' If none follows the tag, the result is -9999.
            For index = pos + lon_tag To lon_ligne
                caractere = Microsoft.VisualBasic.Asc(Mid(chaine, index, 1))
                If ((caractere > 47) And (caractere < 58)) Or caractere = 45 Or caractere = 46 Then
                    lon_val = lon_val + 1
                Else
                    Exit For
                End If
            Next
            If lon_val > 0 Then
                Extract_Single_Tag = CSng(Mid(chaine, pos + lon_tag, lon_val))
            Else
                Extract_Single_Tag = -9999
            End If
        Else

            Extract_Single_Tag = -9999

        End If


    End Function


    ''' <summary>
    ''' Same scan as Extract_Single_Tag, but '.' also stops it, so "N=12.7" reads "12" and gives 12.
    ''' The text is converted through Single, then rounded to Integer.
    ''' </summary>
    Public Function Extract_Integer_Tag(ByRef chaine As String, ByRef code As String) As Integer

        Dim lon_ligne As Long
        Dim lon_tag As Long
        Dim lon_val As Long
        Dim pos As Integer
        Dim caractere As Integer
        Dim index As Long

        lon_ligne = Len(chaine)
        lon_tag = Len(code)
        pos = chaine.IndexOf(code) + 1

        ' As in Extract_Single_Tag, pos is 0 when code is absent.
        If pos > 0 Then
            lon_val = 0
            For index = pos + lon_tag To lon_ligne
                caractere = Microsoft.VisualBasic.Asc(Mid(chaine, index, 1))
                If ((caractere > 47) And (caractere < 58)) Or caractere = 45 Then
                    lon_val = lon_val + 1
                Else
                    Exit For
                End If
            Next
            If lon_val > 0 Then
                Extract_Integer_Tag = CInt(CSng(Mid(chaine, pos + lon_tag, lon_val)))
            Else
                Extract_Integer_Tag = -9999
            End If
        Else

            Extract_Integer_Tag = -9999

        End If


    End Function


    ''' <summary>
    ''' Flags a zero value in orange-red and any other value in blue.
    ''' </summary>
    Private Sub checkNUD(NUD As NumericUpDown)


        If (NUD.Value = 0) Then
            NUD.BackColor = Color.OrangeRed
        Else
            NUD.BackColor = Color.DodgerBlue
        End If

    End Sub

    ''' <summary>
    ''' The test is on the sum, so any triple adding to zero is flagged, e.g. 1, -1, 0 as well as 0,
    ''' 0, 0.
    ''' </summary>
    Private Sub checkhkl(NUDh As NumericUpDown, NUDk As NumericUpDown, NUDl As NumericUpDown)

        If (NUDh.Value + NUDk.Value + NUDl.Value = 0) Then
            NUDh.BackColor = Color.OrangeRed
            NUDk.BackColor = Color.OrangeRed
            NUDl.BackColor = Color.OrangeRed
        Else
            NUDh.BackColor = Color.DodgerBlue
            NUDk.BackColor = Color.DodgerBlue
            NUDl.BackColor = Color.DodgerBlue
        End If

    End Sub

    'here we need to re-bin since using the bitmap crop function seems to dump data
    Private Sub AutosizeImagebackground(ByRef limage As Image, ByVal picBox As PictureBox, Optional pSizeMode As PictureBoxSizeMode = PictureBoxSizeMode.CenterImage)

        ' Any exception, such as an image that is not a Bitmap, is swallowed. If it happens after
        ' the background is cleared, the box is left empty and the old image is not disposed.
        Try

            'clear out the picture box
            Dim ancienne_image As Image = picBox.BackgroundImage
            picBox.BackgroundImage = Nothing

            'set the sizing mode for the picturebox
            picBox.SizeMode = pSizeMode
            Dim lbtm = CType(limage, Bitmap)

            'calculate scaling based on width and height difference ratio
            divideByW = CDbl(lbtm.Width / picBox.Width)
            divideByH = CDbl(lbtm.Height / picBox.Height)
            divideBy = Math.Min(divideByH, divideByW)

            'create a new bitmap from the image you want in your picturebox
            imgShow = New System.Drawing.Bitmap(CInt(lbtm.Width / divideBy), CInt(lbtm.Height / divideBy))

            'SetResolution to ensure DPI are The same, otherwise we get py size changes D'OH!
            imgShow.SetResolution(lbtm.HorizontalResolution, lbtm.VerticalResolution)

            ' Nearest-neighbour copies whole source pixels instead of blending neighbours, so
            ' individual pixel values stay visible when zooming in or out.
            Dim g As Graphics = Graphics.FromImage(imgShow)

            'set interpolation for resizing - the picture box will do this otherwise* as discovered :-)
            g.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor

            If divideBy >= 1 Then

                g.DrawImage(lbtm, New System.Drawing.Rectangle(0, 0, CInt(lbtm.Width / divideBy), CInt(lbtm.Height / divideBy)), 0, 0,
                            lbtm.Width, lbtm.Height, GraphicsUnit.Pixel)

            Else


                g.DrawImage(lbtm, New System.Drawing.Rectangle(0, 0, CInt(lbtm.Width / divideBy), CInt(lbtm.Height / divideBy)), 0, 0,
                            lbtm.Width, lbtm.Height, GraphicsUnit.Pixel)

            End If

            'draw the image over the top of the picture box image
            picBox.BackgroundImage = imgShow

            'dispose of the graphics object
            g.Dispose()

            'dispose of the bitmap object
            lbtm.Dispose()

            'dispose of the previous background
            If ancienne_image IsNot Nothing AndAlso ancienne_image IsNot lbtm Then ancienne_image.Dispose()


        Catch ex As Exception



        End Try

    End Sub

    ''' <summary>
    ''' Takes no arguments and contains no statements, so calling it has no effect.
    ''' </summary>
    Private Sub traitetout()

    End Sub


End Class
