' Loads detector images into the shared X_2D state from two binary formats. Read_ge5 skips a fixed
' 8192-byte header, reads one 2048 × 2048 frame of 16-bit counts, fixes the detector geometry and
' fills Intensite_CCD and Intensite_Bin. read_Neutron_Munich_dat loads the whole file and cuts it
' into 1400 tagged blocks through Read_Neutron_Bloc. It then walks those blocks for text labels
' whose following blocks carry the window size, wavelength, angles and pixel counts; each
' MASTER1VALUES label closes one image, which is written as a TIFF and appended to Les_Cliches.
' Both readers overwrite le_Detecteur, Le_Cliche_Courant and Les_Parametres, replacing whatever an
' earlier load set there.
Imports System.IO

Partial Public Class X_2D


    ''' <summary>
    ''' Reads one ge5 frame from Nom_fihier; a failure to open the file is rethrown to the caller
    ''' unchanged.
    ''' </summary>
    Public Sub Read_ge5(ByVal Nom_fihier As String)

        Dim head(5000) As Byte
        Const Tficmax As Integer = 8192
        Dim Nbmot As Integer
        Dim Ent As Integer
        Dim data() As Short
        Dim I As Integer
        Dim Npx As Integer
        Dim Npy As Integer
        Dim Ibid As Integer
        Dim octet As Byte
        Dim Lophase As Integer
        Dim Lomode As Integer
        Dim Loech As Single
        Dim Lovit As Single
        Dim Loimx As Integer
        Dim Loimy As Integer
        Dim Loqx As Integer
        Dim Loqy As Integer
        Dim Pw As Integer
        Dim Ph As Integer
        Dim If_Ref As Integer


        Dim fichier As Integer
        ' FreeFile gives an unused VB file number, which every FileGet and the FileClose below
        ' must use.
        fichier = FreeFile()

        'Ouverture du fichier ge5
        Try
            FileOpen(fichier, Nom_fihier, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
        Catch ex As Exception
            Throw
        End Try
        '
        Les_Parametres.Binning = 1

        ' Finally closes the file whether the header and pixel reads succeed or throw.
        Try
        'on lit le header de 8192 octets
        For I = 1 To Tficmax
            ' Reads and discards the 8192 header bytes one at a time, only to move the file
            ' position to the first pixel; the header content is not kept.
            FileGet(fichier, octet)
        Next I

        'Boucle de lecture des imagettes de 2048*2048 pixels
        le_Detecteur.NbpixX_CCD = 2048
        le_Detecteur.NbpixY_CCD = 2048
        'ATTENTION c'est de suite en binning=1
        ReDim Le_Cliche_Courant.Intensite_CCD((le_Detecteur.NbpixX_CCD * le_Detecteur.NbpixY_CCD) - 1)
        ReDim data((le_Detecteur.NbpixX_CCD * le_Detecteur.NbpixY_CCD) - 1)
        ' FileGet on a Short array fills it from the current position, so the pixel block must
        ' follow the header directly: 4194304 words, 8388608 bytes.
        FileGet(fichier, data)
        Nbmot = -1  'mais se place en binning 1
        For Nbmot = 0 To le_Detecteur.NbpixX_CCD * le_Detecteur.NbpixY_CCD - 1
            ' The file words are unsigned but Short is signed, so negative values are shifted by
            ' 65536: a stored -1 becomes 65535 and -32768 becomes 32768. Detect_BgPedestral is not
            ' set in this method, so the value left by earlier code is subtracted from every
            ' pixel.
            If data(Nbmot) < 0 Then
                Le_Cliche_Courant.Intensite_CCD(Nbmot) = data(Nbmot) + 65536 - Le_Cliche_Courant.Detect_BgPedestral
            Else
                Le_Cliche_Courant.Intensite_CCD(Nbmot) = data(Nbmot) - Le_Cliche_Courant.Detect_BgPedestral
            End If
        Next
        Finally
            FileClose(fichier)
        End Try
        'ATTENTION : il ne semble pas y avoir de max du signal dans le header du ge5 !
        'mais plutôt des infos sur l'éclairement (nbhistoire etct...) et autres...
        'le recalage en seuil bas (3avg) et haut (fin du signal linéaire) est donc à sa charge

        'les parametres du cliche courant
        With Le_Cliche_Courant
            ' No angles are read from the ge5 frame, so all goniometer angles are zeroed; the
            ' degree-to-radian conversion below keeps them at 0.
            .Gonio_Khi = 0
            .Gonio_Phi = 0
            .Gonio_Theta = 0
            .Gonio_Deux_Theta = 0

            ' A fixed time of 0.3 is assigned because none is read from the file.
            .time = 0.3

            'conversion des valeurs float
            .Gonio_Khi = .Gonio_Khi * Math.PI / 180
            .Gonio_Phi = .Gonio_Phi * Math.PI / 180
            .Gonio_Theta = .Gonio_Theta * Math.PI / 180
            .Gonio_Deux_Theta = .Gonio_Deux_Theta * Math.PI / 180
        End With

        With le_Detecteur
            'Caracteristique du Detecteur
            .pixel_size_X_mm = 0.2
            .pixel_size_Y_mm = 0.2
            .Sample_Distance_mm = 1400
            .Sample_Distance_px = .Sample_Distance_mm / .pixel_size_X_mm

            .binning_X_CCD = 1
            .binning_Y_CCD = 1

            ' The product of the two binning factors selects the binned pixel size: 2 × 2 = 4
            ' doubles it, 4 × 4 = 16 quadruples it. With both set to 1 just above, Case 1 keeps
            ' 0.2 mm; any other product only shows a message and leaves the binned sizes as they
            ' were.
            Select Case (.binning_X_CCD * .binning_Y_CCD)
                Case 1
                    .Pixel_Size_X_mm_bin = .pixel_size_X_mm
                    .Pixel_Size_Y_mm_bin = .pixel_size_Y_mm
                Case 4
                    .Pixel_Size_X_mm_bin = 2 * .pixel_size_X_mm
                    .Pixel_Size_Y_mm_bin = 2 * .pixel_size_Y_mm
                Case 16
                    .Pixel_Size_X_mm_bin = 4 * .pixel_size_X_mm
                    .Pixel_Size_Y_mm_bin = 4 * .pixel_size_Y_mm
                Case 64
                    .Pixel_Size_X_mm_bin = 8 * .pixel_size_X_mm
                    .Pixel_Size_Y_mm_bin = 8 * .pixel_size_Y_mm
                Case 256
                    .Pixel_Size_X_mm_bin = 16 * .pixel_size_X_mm
                    .Pixel_Size_Y_mm_bin = 16 * .pixel_size_Y_mm
                Case Else
                    MsgBox(" Pb with binning : " & .binning_X_CCD.ToString & " X " & .binning_Y_CCD.ToString)
            End Select


            ' The centre is half the sensor span: 2048 × 0.2 / 2 / 1 = 204.8 mm on each axis.
            .X_centre_mm = .NbpixX_CCD * .pixel_size_X_mm / 2 / .binning_X_CCD 'origine du centre le cliche en bas à droite
            .Y_centre_mm = .NbpixY_CCD * .pixel_size_Y_mm / 2 / .binning_Y_CCD

        End With

        'avec ou sans binning pour cet X_2D
        Select Case Les_Parametres.Binning
            Case 0, 1
                'il ne faut pas partir directement sur Intensite_Bin = Intensite_CCD comme avant
                'car apres les averages, new intensite est partagé en Bin ou Ccd et fait double emploi
                ReDim Le_Cliche_Courant.Intensite_Bin((le_Detecteur.NbpixX_CCD * le_Detecteur.NbpixY_CCD) - 1)
                For I = 0 To (le_Detecteur.NbpixX_CCD * le_Detecteur.NbpixY_CCD) - 1
                    Le_Cliche_Courant.Intensite_Bin(I) = Le_Cliche_Courant.Intensite_CCD(I)
                Next

            ' Each binned value is the sum, not the mean, of the 2 × 2 CCD pixels whose first
            ' corner is at (I, J), with orig (NbpixY_CCD) as the row length. The output slot is
            ' Npx * Pasavg_2X + Npy.
            Case 2
                ReDim Le_Cliche_Courant.Intensite_Bin((le_Detecteur.NbpixX_CCD / Les_Parametres.Binning) * le_Detecteur.NbpixY_CCD / Les_Parametres.Binning - 1)
                Dim Pasavg_2X As Integer
                Pasavg_2X = (le_Detecteur.NbpixY_CCD - 3) / 2
                Dim orig As Integer
                orig = le_Detecteur.NbpixY_CCD
                Npx = -1
                For I = 0 To le_Detecteur.NbpixX_CCD - 3 Step 2
                    Npx = Npx + 1
                    Npy = -1
                    For J As Integer = 0 To le_Detecteur.NbpixY_CCD - 3 Step 2
                        Npy = Npy + 1
                        Le_Cliche_Courant.Intensite_Bin(Npx * Pasavg_2X + Npy) = Le_Cliche_Courant.Intensite_CCD(I * orig + J) _
                                                                          + Le_Cliche_Courant.Intensite_CCD((I + 1) * orig + J) _
                                                                          + Le_Cliche_Courant.Intensite_CCD(I * orig + J + 1) _
                                                                          + Le_Cliche_Courant.Intensite_CCD((I + 1) * orig + J + 1)
                    Next J
                Next I
            Case 4
                With Le_Cliche_Courant
                    ReDim .Intensite_Bin((le_Detecteur.NbpixX_CCD / Les_Parametres.Binning) * le_Detecteur.NbpixY_CCD / Les_Parametres.Binning - 1)
                    Dim Pasavg_4X As Integer
                    Pasavg_4X = (le_Detecteur.NbpixY_CCD - 5) / 4
                    Dim orig As Integer
                    orig = le_Detecteur.NbpixY_CCD
                    Npx = -1
                    For I = 0 To le_Detecteur.NbpixX_CCD - 5 Step 4
                        Npx = Npx + 1
                        Npy = -1
                        For J As Integer = 0 To le_Detecteur.NbpixY_CCD - 5 Step 4
                            Npy = Npy + 1
                            .Intensite_Bin(Npx * Pasavg_4X + Npy) = .Intensite_CCD(I * orig + J) _
                                                                              + .Intensite_CCD((I + 1) * orig + J) _
                                                                              + .Intensite_CCD((I + 2) * orig + J) _
                                                                              + .Intensite_CCD((I + 3) * orig + J) _
                                                                              + .Intensite_CCD(I * orig + J + 1) _
                                                                              + .Intensite_CCD((I + 1) * orig + J + 1) _
                                                                              + .Intensite_CCD((I + 2) * orig + J + 1) _
                                                                              + .Intensite_CCD((I + 3) * orig + J + 1) _
                                                                              + .Intensite_CCD(I * orig + J + 2) _
                                                                              + .Intensite_CCD((I + 1) * orig + J + 2) _
                                                                              + .Intensite_CCD((I + 2) * orig + J + 2) _
                                                                              + .Intensite_CCD((I + 3) * orig + J + 2) _
                                                                              + .Intensite_CCD(I * orig + J + 3) _
                                                                              + .Intensite_CCD((I + 1) * orig + J + 3) _
                                                                              + .Intensite_CCD((I + 2) * orig + J + 3) _
                                                                              + .Intensite_CCD((I + 3) * orig + J + 3)
                        Next J
                    Next I
                End With
            ' General case for larger factors: the Y and X loops sum a Binning × Binning block
            ' starting at (I, J) into the Integer sumpix, which is 64 pixels per slot for a factor
            ' of 8.
            Case 8, 16, 32, 64
                With Le_Cliche_Courant
                    ReDim .Intensite_Bin((le_Detecteur.NbpixX_CCD / Les_Parametres.Binning) * le_Detecteur.NbpixY_CCD / Les_Parametres.Binning - 1)
                    Dim Pasavg_NpixX As Integer
                    Pasavg_NpixX = (le_Detecteur.NbpixY_CCD - 1 - Les_Parametres.Binning) / Les_Parametres.Binning
                    Dim orig As Integer
                    orig = le_Detecteur.NbpixY_CCD
                    Npx = -1
                    For I = 0 To le_Detecteur.NbpixX_CCD - Les_Parametres.Binning - 1 Step Les_Parametres.Binning
                        Npx = Npx + 1
                        Npy = -1
                        For J As Integer = 0 To le_Detecteur.NbpixY_CCD - Les_Parametres.Binning - 1 Step Les_Parametres.Binning
                            Npy = Npy + 1
                            Dim sumpix As Integer = 0
                            For Y = 0 To Les_Parametres.Binning - 1
                                For X = 0 To Les_Parametres.Binning - 1
                                    sumpix = sumpix + .Intensite_CCD((I + Y) * orig + J + X)
                                Next X
                            Next Y
                            .Intensite_Bin(Npx * Pasavg_NpixX + Npy) = sumpix
                        Next J
                    Next I
                End With
            ' Any other Binning value reaches Stop, which suspends execution here.
            Case Else
                Stop
        End Select

        With le_Detecteur
            ' Binned pixel counts, centres and sample distance are the CCD values divided by
            ' Binning; with Binning 1 they equal the CCD values, e.g. NbpixX_bin = 2048 and
            ' Sample_Distance_px_bin = 7000. A Binning of 0 or less takes the unbinned values
            ' directly, which avoids dividing by zero.
            If Les_Parametres.Binning > 0 Then
                .NbpixX_bin = le_Detecteur.NbpixX_CCD / Les_Parametres.Binning
                .NbpixY_bin = le_Detecteur.NbpixY_CCD / Les_Parametres.Binning
                .X_centre_mm_bin = .X_centre_mm / Les_Parametres.Binning 'origine du centre le cliche en bas à droite
                .Y_centre_mm_bin = .Y_centre_mm / Les_Parametres.Binning
                .Sample_Distance_px_bin = .Sample_Distance_px / Les_Parametres.Binning
            Else
                .NbpixX_bin = .NbpixX_CCD
                .NbpixY_bin = .NbpixY_CCD
                .X_centre_mm_bin = .X_centre_mm 'origine du centre le cliche en bas à droite
                .Y_centre_mm_bin = .Y_centre_mm
                .Sample_Distance_px_bin = .Sample_Distance_px
            End If
        End With

        Dim vmax As Single = Le_Cliche_Courant.Intensite_Bin.AsParallel().Max()

        Dim vmin As Single = Le_Cliche_Courant.Intensite_Bin.AsParallel().Min()

    End Sub


    ''' <summary>
    ''' Reads a tagged-block neutron file and registers one image per MASTER1VALUES label.
    ''' Nom_fihier, which includes the directory, gives the TIFF paths, and Nom_sans_dir gives each
    ''' entry's Nom_Fichier; the last four characters of both are cut off as the extension.
    ''' </summary>
    Public Sub read_Neutron_Munich_dat(ByRef Nom_fihier As String, ByRef Nom_sans_dir As String)

        Dim head(5000) As Byte
        Dim Tficmax As Integer = 1400

        Dim I As Integer
        Dim Prms As String = ""
        Dim Nameimage As String = ""

        Dim Delim() As Char = {" "c, "("c, ")"c, Nothing}
        Delim(3) = ";"c

        Dim Ltransfo() As Integer
        Dim Ltransfoplus() As Integer
        Dim Loimoz As Integer
        Dim lorecy As Integer
        Dim Loimoy As Integer
        Dim Loimx As Integer
        Dim Loimy As Integer
        Dim Loimz As Integer
        Dim Loimd As Integer
        Dim Loimfin As Integer
        Dim Loimini As Integer
        Dim Loplafin As Integer
        Dim Loplaini As Integer
        Dim Loaxdon As Integer
        Dim LoPlayon As String
        Dim LoNorefx As Integer
        Dim LoNorefy As Integer
        Dim Longueur_Filtre As Integer
        Dim Type_Traitement As Integer
        Dim Type_Centrage As Integer
        Dim Fenetre_Centrage_X As String
        Dim Fenetre_Centrage_y As String
        Dim Seuil As Integer
        Dim Seuil1 As Integer
        Dim passtd As String
        Dim passyx As String
        Dim Loxzmin As Integer
        Dim Loxzmax As Integer
        Dim Lotypener As String
        Dim Loimcor As Integer
        Dim If_Ref As Integer

        Dim fichier As Integer


        ' Format defaults are set before reading: 32 bits per pixel, no detector rotation, zero
        ' pedestal and one frame per image.
        Me.Les_Parametres.Binning = 1
        le_Detecteur.Nb_Bit_Pixel = 32
        Me.Xray_GC = 40
        Me.Xray_GV = 25


        le_Detecteur.rot1_deg = 0
        le_Detecteur.rot2_deg = 0
        le_Detecteur.rot3_deg = 0

        With Le_Cliche_Courant
            .Detect_BgPedestral = 0     'ne sert a rien en neutrons ?
            .Nb_Frames = 1
        End With

        Me.Les_Parametres.Binning = 1

        With le_Detecteur
            ' 1 mm pixels make millimetres and pixels equal, so the 1035 mm sample distance is
            ' also 1035 pixels, binned or not.
            .pixel_size_X_mm = 1
            .pixel_size_Y_mm = 1
            .Pixel_Size_X_mm_bin = .pixel_size_X_mm
            .Pixel_Size_Y_mm_bin = .pixel_size_Y_mm

            .Sample_Distance_mm = 1035
            .Sample_Distance_px = .Sample_Distance_mm / .pixel_size_X_mm
            .Sample_Distance_px_bin = .Sample_Distance_mm / .pixel_size_X_mm

            .binning_X_CCD = 1
            .binning_Y_CCD = 1

            ' The centres use whatever NbpixX_CCD and NbpixY_CCD hold now; they are recomputed
            ' once a WINDA label sets the real size.
            .X_centre_mm = .NbpixX_CCD * .pixel_size_X_mm / 2
            .Y_centre_mm = .NbpixY_CCD * .pixel_size_Y_mm / 2
            .X_centre_mm_bin = .NbpixX_CCD * .pixel_size_X_mm / 2 / .binning_X_CCD
            .Y_centre_mm_bin = .NbpixY_CCD * .pixel_size_Y_mm / 2 / .binning_Y_CCD

        End With

        fichier = FreeFile()

        'Ouverture du fichier dat
        Dim image_avant_traitement As X_2D_Image_detecteur

        Try
            ' Opens the file and measures its length; any error here is caught and ignored, so a
            ' missing file surfaces at ReadAllBytes below instead.
            FileOpen(fichier, Nom_fihier, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
            Dim Taillefich As Long
            Dim info As New System.IO.FileInfo(Nom_fihier)
            Taillefich = info.Length
            FileClose(fichier)
        Catch exp As Exception
        End Try

        ' The whole file is loaded into memory, and toto.Length later serves as the upper bound
        ' for the WINDA pixel count.
        Dim toto = File.ReadAllBytes(Nom_fihier)

        Using stream As MemoryStream = New MemoryStream(toto)


            Using reader As BinaryReader = New BinaryReader(stream)

                '' neutrons
                ReDim Me.les_blocs(Tficmax - 1)

                ' Exactly 1400 blocks are read whatever the file size. Read_Neutron_Bloc catches
                ' its own exceptions, so once the stream is exhausted the remaining entries hold
                ' the partial blocks it returns rather than raising an error.
                For I = 0 To Tficmax - 1

                    Dim bloc1 As Neutron_Bloc = Read_Neutron_Bloc(reader)
                    Me.les_blocs(I) = bloc1
                Next
            End Using

        End Using

        I = -1
        Dim inom As Integer
        Dim itemp As Integer

        While I < Tficmax - 1
            I = I + 1
            If les_blocs(I).data_type = 16 Then
                Select Case les_blocs(I).data_txt(0)
                    Case "WINDA"
                        ' The block after WINDA holds the inclusive window bounds as integers: X
                        ' from data_I(0) to data_I(1) and Y from data_I(2) to data_I(3). For
                        ' example, bounds 0..255 and 0..127 give 256 × 128 pixels.
                        I = I + 1
                        Me.le_Detecteur.NbpixX_CCD = les_blocs(I).data_I(1) - les_blocs(I).data_I(0) + 1
                        Me.le_Detecteur.NbpixY_CCD = les_blocs(I).data_I(3) - les_blocs(I).data_I(2) + 1
                        ' Rejects zero or negative sizes and any pixel count larger than the
                        ' file's byte count, since such an image could not fit in the file. The
                        ' Long products avoid Integer overflow for large bounds.
                        If Me.le_Detecteur.NbpixX_CCD <= 0 OrElse Me.le_Detecteur.NbpixY_CCD <= 0 OrElse
                           CLng(Me.le_Detecteur.NbpixX_CCD) * CLng(Me.le_Detecteur.NbpixY_CCD) > toto.Length Then
                            Throw New InvalidDataException("WINDA : " & Me.le_Detecteur.NbpixX_CCD.ToString & " X " & Me.le_Detecteur.NbpixY_CCD.ToString)
                        End If
                        Me.le_Detecteur.NbpixX_bin = Me.le_Detecteur.NbpixX_CCD
                        Me.le_Detecteur.NbpixY_bin = Me.le_Detecteur.NbpixY_CCD
                        ' Intensite_CCD is resized to the window, which clears earlier values;
                        ' MASTER1VALUES fills this array, so it relies on a WINDA label having set
                        ' the size first.
                        ReDim Me.Le_Cliche_Courant.Intensite_CCD((Me.le_Detecteur.NbpixX_CCD * Me.le_Detecteur.NbpixY_CCD) - 1)
                        With Me.le_Detecteur
                            ' For 256 × 128 pixels of 1 mm this gives X_centre_mm = 128,
                            ' Y_centre_mm = 64 and a CCD centre of (128, 64) pixels.
                            .X_centre_mm = .NbpixX_CCD * .pixel_size_X_mm / 2
                            .Y_centre_mm = .NbpixY_CCD * .pixel_size_Y_mm / 2
                            .X_centre_mm_bin = .NbpixX_CCD * .pixel_size_X_mm / 2 / .binning_X_CCD
                            .Y_centre_mm_bin = .NbpixY_CCD * .pixel_size_Y_mm / 2 / .binning_Y_CCD
                            .X_centre_CCD = .NbpixX_CCD / 2
                            .Y_centre_CCD = .NbpixY_CCD / 2
                        End With
                    Case "WAV"
                        ' WAV: the first real of the next block is stored in Lambda.
                        I = I + 1
                        Lambda = les_blocs(I).data_R(0)
                    Case "READ"
                        ' READ: Gonio_Theta is the first real of the third block after the label.
                        I = I + 3
                        Me.Le_Cliche_Courant.Gonio_Theta = les_blocs(I).data_R(0)
                    Case "SETVALUES"
                        ' SETVALUES: the next block's first integer is the image number inom,
                        ' which is used for the file names. The block after it gives Gonio_Phi,
                        ' which is checked again under MASTER1VALUES.
                        I = I + 1
                        inom = les_blocs(I).data_I(0)
                        I = I + 1
                        Me.Le_Cliche_Courant.Gonio_Phi = les_blocs(I).data_R(0)
                    Case "MASTER1VALUES"
                        ' MASTER1VALUES closes an image. In a fixed order it reads two-theta and
                        ' the pixel block, skips four blocks, then reads Khi, a repeated Phi, the
                        ' time and one more integer; changing any step count shifts every later
                        ' field.
                        I = I + 1
                        Me.Le_Cliche_Courant.Gonio_Deux_Theta = les_blocs(I).data_R(0)
                        I = I + 1
                        ' Copies only as many pixels as both the window and the block hold; if the
                        ' block is shorter, the remaining pixels keep their previous values.
                        For J As Integer = 0 To Math.Min(Me.le_Detecteur.NbpixY_CCD * Me.le_Detecteur.NbpixX_CCD, les_blocs(I).data_I.Length) - 1
                            Me.Le_Cliche_Courant.Intensite_CCD(J) = les_blocs(I).data_I(J)
                        Next
                        I = I + 4

                        I = I + 1
                        Me.Le_Cliche_Courant.Gonio_Khi = les_blocs(I).data_R(0)
                        I = I + 1

                        ' Phi is read a second time here. A difference above 0.1 from the
                        ' SETVALUES value only shows a message, and reading continues.
                        If Math.Abs(les_blocs(I).data_R(0) - Le_Cliche_Courant.Gonio_Phi) > 0.1 Then
                            MsgBox("Erreur de lecture de Phi")
                        End If

                        I = I + 1
                        Me.Le_Cliche_Courant.time = les_blocs(I).data_I(0)
                        I = I + 1          'zpos
                        itemp = les_blocs(I).data_I(0)  'temperature

                        ' Drops the last four characters and appends the image number, so run.dat
                        ' with inom 7 gives run_7.tif.
                        Dim Nom_fichier_save As String = Mid(Nom_fihier, 1, Len(Nom_fihier) - 4) & "_" & inom.ToString & ".tif"

                        ' One TIFF is written per MASTER1VALUES label, named after inom.
                        Save_to_TIFF(Nom_fichier_save, inom)

                        ' The record copies the current angles and time, so later labels that
                        ' overwrite Le_Cliche_Courant do not change it. indice is NB_Cliches + 1
                        ' and NB_Cliches is then incremented, so successive images get consecutive
                        ' indices.
                        image_avant_traitement = New X_2D_Image_detecteur
                        image_avant_traitement.Gonio_Deux_Theta = Me.Le_Cliche_Courant.Gonio_Deux_Theta
                        image_avant_traitement.Gonio_Theta = Me.Le_Cliche_Courant.Gonio_Theta
                        image_avant_traitement.Gonio_Phi = Me.Le_Cliche_Courant.Gonio_Phi
                        image_avant_traitement.Gonio_Khi = Me.Le_Cliche_Courant.Gonio_Khi
                        image_avant_traitement.time = Me.Le_Cliche_Courant.time
                        image_avant_traitement.Nom_Fichier = Mid(Nom_sans_dir, 1, Len(Nom_sans_dir) - 4) & "_" & inom.ToString & ".tif"
                        image_avant_traitement.indice = Me.NB_Cliches + 1
                        image_avant_traitement.Nb_Frames = Me.Le_Cliche_Courant.Nb_Frames
                        Me.NB_Cliches = Me.NB_Cliches + 1

                        Me.Les_Cliches.Add(image_avant_traitement)

                End Select
            End If
        End While

        ' The angular ranges are set on the module-level Lo_X_2D instance, which is not
        ' necessarily Me. Two-theta runs from 45 to 58 in steps of 0.1 (130 steps) and gamma from
        ' 82 to 98 in steps of 5.
        With ModulepublicDeclarations.Lo_X_2D.Les_Parametres
            .Dtheta_Inf = 45
            .Dtheta_Sup = 58
            .Dtheta_Step = 0.1
            .Gamma_Inf = 82
            .Gamma_Sup = 98
            .Gamma_Step = 5
        End With

    End Sub

    ''' <summary>
    ''' Decodes one tagged block from the reader's current position and leaves the position after
    ''' it, so successive calls walk the file. The first byte picks the layout: 1, 2 or 3 are simple
    ''' blocks of 16-bit integers, 32-bit integers or 32-bit reals, 16 is text, and 128 opens a
    ''' complex block. 0 and any other byte return the block with no data. Every exception, end of
    ''' stream included, is caught and the block filled so far is returned.
    ''' </summary>
    Private Function Read_Neutron_Bloc(reader As BinaryReader) As Neutron_Bloc

        Dim I As Integer = 0
        Dim J As Integer
        Dim Lovale As Integer
        Dim Lovale1 As Short
        Dim Lovale2 As Integer
        Dim Lovale3 As Integer
        Dim idem As Byte
        Dim typ As Byte
        Dim Nb_data1 As Byte, Nb_data2 As Short, Nb_data3 As Integer

        Dim compteur As Integer = 0
        Dim ltypeb As Integer = 0
        Dim tab_data(100) As Neutron_Complexe_Data
        Dim Bloc1 As Neutron_Bloc = Nothing
        Dim Ltype As Integer
        Dim Ft As Boolean
        Dim Nb_data As Integer
        Dim Nb_complexe As Byte


        Try
            Bloc1.type = False
            'Lecture du Type de Bloc : simple ou complexe
            Ltype = reader.ReadByte

            Select Case Ltype
                Case 1
                    'Bloc simple entier de 16 bits
                    Bloc1.data_type = 1
                    ' A simple block's count is a single byte, so it holds 0 to 255 values; a
                    ' count of 0 gives an empty data_I.
                    Nb_data = reader.ReadByte

                    Bloc1.data_Nb = Nb_data
                    ReDim Bloc1.data_I(Bloc1.data_Nb - 1)
                    For I = 0 To Nb_data - 1
                        ' Each 16-bit value is sign-extended into the Integer array.
                        Lovale1 = reader.ReadInt16
                        Bloc1.data_I(I) = Lovale1
                    Next

                Case 2
                    'Bloc simple entier 32bits
                    Bloc1.data_type = 2
                    Nb_data = reader.ReadByte

                    Bloc1.data_Nb = Nb_data
                    ReDim Bloc1.data_I(Bloc1.data_Nb - 1)
                    For I = 0 To Nb_data - 1
                        Bloc1.data_I(I) = reader.ReadInt32
                    Next

                Case 3
                    'Bloc simple R 32bits
                    Bloc1.data_type = 3
                    Nb_data = reader.ReadByte

                    Bloc1.data_Nb = Nb_data
                    ReDim Bloc1.data_R(Bloc1.data_Nb - 1)
                    compteur = compteur + 1
                    For I = 0 To Nb_data - 1
                        Bloc1.data_R(I) = reader.ReadSingle
                    Next

                Case 16
                    'Bloc simple chaine de longueur variable
                    Bloc1.data_type = 16
                    Nb_data = reader.ReadByte
                    ' Text length: a count byte of 129 means the real length follows as a 16-bit
                    ' integer; any other byte is the length itself. A 5-byte text such as WINDA
                    ' gives five characters, each made by Chr and appended to data_txt(0).
                    If Nb_data = 129 Then
                        Nb_data3 = reader.ReadInt16
                        Bloc1.data_Nb = Nb_data3
                    Else
                        Bloc1.data_Nb = Nb_data
                    End If

                    ReDim Bloc1.data_txt(0)
                    For I = 0 To Bloc1.data_Nb - 1
                        typ = reader.ReadByte
                        Bloc1.data_txt(0) = Bloc1.data_txt(0) & Chr(typ)
                    Next

                Case 128
                    'Bloc Complexe
                    Bloc1.type = True

                    ''Lecture du ou des blocs
                    typ = 0
                    I = -1
                    ' Marker loop: 128 starts a sub-block whose type is the next byte, and 129
                    ' ends the header list. Any other byte is itself the type of a lone sub-block
                    ' and ends the loop at once.
                    While typ <> 129
                        typ = reader.ReadByte

                        Select Case typ
                            Case 128
                                'Debut de Bloc
                                I = I + 1
                                tab_data(I).data_type = reader.ReadByte
                                ' Of the two bytes after the type, only the second is kept as the
                                ' length marker: 129 means a 16-bit length follows, 130 a 32-bit
                                ' length, and any other value is the length itself.
                                idem = reader.ReadByte
                                idem = reader.ReadByte
                                If idem = 129 Then
                                    tab_data(I).Nb_Data = reader.ReadInt16
                                ElseIf idem = 130 Then
                                    tab_data(I).Nb_Data = reader.ReadInt32
                                Else
                                    tab_data(I).Nb_Data = idem
                                End If
                            Case 129
                                ' Fin de Bloc
                                If I > 0 Then
                                    ' When there is more than one sub-block, a repetition count
                                    ' byte follows the end marker; with a single sub-block it is
                                    ' not read.
                                    Nb_complexe = reader.ReadByte
                                End If
                            Case Else
                                'Debut de Bloc simple, il faut lire le type et la longueur
                                I = I + 1
                                tab_data(I).data_type = typ
                                idem = reader.ReadByte
                                idem = reader.ReadByte
                                If idem = 129 Then
                                    tab_data(I).Nb_Data = reader.ReadInt16
                                ElseIf idem = 130 Then
                                    tab_data(I).Nb_Data = reader.ReadInt32
                                Else
                                    tab_data(I).Nb_Data = idem
                                End If

                                ' Forces the loop to end and sets the repetition count to one.
                                typ = 129
                                Nb_complexe = 1

                        End Select

                    End While

                    'Complexe a un seul bloc?
                    If I = 0 Then
                        ' A single sub-block is returned as a plain block of its own type and
                        ' length, after Check_Bloc_Count confirms the stream still holds length ×
                        ' element size bytes.
                        Bloc1.type = False
                        Bloc1.data_Nb = tab_data(I).Nb_Data
                        Bloc1.data_type = tab_data(I).data_type
                        Select Case Bloc1.data_type
                            Case 1
                                'Bloc simple entier de 16 bits
                                Check_Bloc_Count(reader, Bloc1.data_Nb, 2)
                                ReDim Bloc1.data_I(Bloc1.data_Nb - 1)
                                For J = 0 To Bloc1.data_Nb - 1
                                    Lovale1 = reader.ReadInt16
                                    Bloc1.data_I(J) = Lovale1
                                Next
                            Case 2
                                'Bloc simple entier de 32 bits
                                Check_Bloc_Count(reader, Bloc1.data_Nb, 4)
                                ReDim Bloc1.data_I(Bloc1.data_Nb - 1)
                                For J = 0 To Bloc1.data_Nb - 1
                                    Bloc1.data_I(J) = reader.ReadInt32
                                Next
                            Case 3
                                'Bloc simple reel de 32bits
                                Check_Bloc_Count(reader, Bloc1.data_Nb, 4)
                                ReDim Bloc1.data_R(Bloc1.data_Nb - 1)
                                For J = 0 To Bloc1.data_Nb - 1
                                    Bloc1.data_R(J) = reader.ReadSingle
                                Next
                            Case 16
                                'Bloc simple chaine de longueur variable
                                Check_Bloc_Count(reader, Bloc1.data_Nb, 1)
                                ReDim Bloc1.data_txt(0)
                                For J = 0 To Bloc1.data_Nb - 1
                                    typ = reader.ReadByte
                                    Bloc1.data_txt(0) = Bloc1.data_txt(0) & Chr(typ)
                                Next
                        End Select
                        Return Bloc1
                    End If

                    ''compte le nbre d'iteration et de datas par type
                    Lovale = 0 'entiers
                    Lovale3 = 0 'reels
                    Lovale2 = 0 'string

                    ' Sums the values per kind across sub-blocks: integers in Lovale, reals in
                    ' Lovale3, and one text per text sub-block in Lovale2. Octets_min is a lower
                    ' bound on the bytes one repetition needs: 2 × (count - 1) per integer
                    ' sub-block, 4 × count per real sub-block and count per text.
                    Dim Octets_min As Long = 0
                    For J = 0 To I
                        Ltype = tab_data(J).data_type
                        ' A negative length, which a 32-bit length field can produce, stops
                        ' decoding as an end of stream.
                        If tab_data(J).Nb_Data < 0 Then
                            Throw New EndOfStreamException()
                        End If
                        Select Case Ltype
                            Case 1, 2
                                Lovale = Lovale + tab_data(J).Nb_Data
                                Octets_min = Octets_min + 2L * Math.Max(tab_data(J).Nb_Data - 1, 0)
                            Case 3
                                Lovale3 = Lovale3 + tab_data(J).Nb_Data
                                Octets_min = Octets_min + 4L * tab_data(J).Nb_Data
                            Case 16
                                Lovale2 = Lovale2 + 1
                                Octets_min = Octets_min + tab_data(J).Nb_Data
                        End Select
                    Next
                    ' The lower bound is multiplied by the repetition count before the check. For
                    ' example, a real sub-block of 2 values and a text of 5 characters, repeated 3
                    ' times, need at least (8 + 5) × 3 = 39 bytes.
                    Check_Bloc_Count(reader, Octets_min * Nb_complexe, 1)

                    'ici l'indicateur de nbre de repetitions ??
                    Lovale = Lovale * Nb_complexe
                    ' All arrays are sized for every repetition; in that example that means 6
                    ' reals and 3 texts. ReDim data_txt(Lovale2) gives one slot more than the
                    ' texts read.
                    Lovale3 = Lovale3 * Nb_complexe
                    Lovale2 = Lovale2 * Nb_complexe
                    ReDim Bloc1.data_I(Lovale - 1)
                    ReDim Bloc1.data_R(Lovale3 - 1)
                    ReDim Bloc1.data_txt(Lovale2)
                    Bloc1.type = True
                    ' The block reports the type and length of the last sub-block.
                    Bloc1.data_Nb = tab_data(I).Nb_Data
                    Bloc1.data_type = tab_data(I).data_type
                    ' The counters restart at -1 so each is incremented before its first write and
                    ' lands on index 0.
                    Lovale = -1
                    Lovale3 = -1
                    Lovale2 = -1
                    ' Data is laid out repetition by repetition, each holding the sub-blocks in
                    ' header order. Integer sub-blocks read count - 1 values, while real and text
                    ' sub-blocks read count values.
                    For K = 1 To Nb_complexe
                        For J = 0 To I
                            Ltype = tab_data(J).data_type
                            Select Case Ltype
                                Case 1
                                    'Bloc entier de 16 bits
                                    For L = 1 To tab_data(J).Nb_Data - 1
                                        Lovale = Lovale + 1
                                        Lovale1 = reader.ReadInt16
                                        Bloc1.data_I(Lovale) = Lovale1
                                    Next
                                Case 2
                                    'Bloc entier de 32 bits
                                    For L = 1 To tab_data(J).Nb_Data - 1
                                        Lovale = Lovale + 1
                                        Bloc1.data_I(Lovale) = reader.ReadInt32
                                    Next
                                Case 3
                                    'Bloc reel de 32 bits
                                    For L = 0 To tab_data(J).Nb_Data - 1
                                        Lovale3 = Lovale3 + 1
                                        Bloc1.data_R(Lovale3) = reader.ReadSingle
                                    Next
                                Case 16
                                    Lovale2 = Lovale2 + 1
                                    For L = 0 To tab_data(J).Nb_Data - 1
                                        typ = reader.ReadByte
                                        Bloc1.data_txt(Lovale2) = Bloc1.data_txt(Lovale2) & Chr(typ)
                                    Next
                            End Select
                        Next
                    Next
                Case 0

            End Select

        Catch ex As Exception
            Return (Bloc1)
        End Try
        Return (Bloc1)

    End Function

    ''' <summary>
    ''' Throws EndOfStreamException when count is negative or when count elements of elementSize
    ''' bytes need more than the bytes left after the current position. For example, 1000 Int32
    ''' values need 4000 bytes, so 3000 remaining bytes fail. It reads nothing and does not move the
    ''' position.
    ''' </summary>
    Private Shared Sub Check_Bloc_Count(reader As BinaryReader, count As Long, elementSize As Integer)
        If count < 0 OrElse count * elementSize > reader.BaseStream.Length - reader.BaseStream.Position Then
            Throw New EndOfStreamException()
        End If
    End Sub
End Class
