''' <summary>
''' Holds one detector image's acquisition record (the goniometer positions and the values stored
''' after them, camera metadata, and the source image name), plus a derived class that adds
''' intensity and geometry arrays, and a separate class of integration settings. The base record and
''' the settings class each write themselves field by field with FilePut to a file number the caller
''' has already opened, and read themselves back with FileGet. Each read_bin must therefore consume
''' fields in exactly the order its write_bin produced them. Each call starts at the file's current
''' position and leaves it just past the record, so records can be chained in one file. Deep_Clone
''' builds an independent copy of a derived image whose arrays can be changed without touching the
''' source.
''' </summary>
Public Class X_2D_Image_detecteur
    'info
    Public header_1(255) As Char
    Public header_2(255) As Char

    ' Informations provenant de l'acquisition
    Public Nom_Fichier As String 'Nom de l'image
    Public Nom_Fichier_Nb_Car As Integer 'nombre de caracteres du nom de l'image
    Public indice As Integer 'indice de l'image dans le scan multi-images

    Public Gonio_Deux_Theta As Single 'Position du 2theta  au 2theta_c
    Public Gonio_Theta As Single 'Position du theta au theta_c
    Public Gonio_Phi As Single 'Position du khi = phi au khi_c=phi_c
    Public Gonio_Khi As Single 'Position du chi = kappa au chi_c = kappa_c
    Public Gonio_X_drive As Single 'Position de la platine de translation horizontal suivant x
    Public Gonio_Y_drive As Single 'Position de la platine de translation horizontal suivant y
    Public Gonio_Z_drive As Single 'Position de la platine de translation verticale suivant z

    ''' <summary>
    ''' Written right after the seven positions above, in the same axis order; read_bin expects this
    ''' order.
    ''' </summary>
    Public Gonio_Os_thth As Single
    Public Gonio_Os_th As Single
    Public Gonio_Os_Phi As Single
    Public Gonio_Os_Khi As Single
    Public Gonio_Os_x As Single
    Public Gonio_Os_y As Single
    Public Gonio_Os_z As Single

    'Information provenant des meta data images
    Public Detect_Temperature As Single 'temperature de la camera
    Public Detect_BgPedestral As Integer  'fond continue de la camera
    Public time As Single
    Public time_Stamp As Double
    Public Nb_Frames As Integer
    Public Temps_Expo As Single 'Temps d'acquisition
    Public Nb_Pixel_X As Integer  'nombre de pixel de l'image en x
    Public Nb_Pixel_Y As Integer  'nombre de pixel de l'image en y
    Public Nb_Pixel_X_bin As Integer  'binning en X
    Public Nb_Pixel_Y_bin As Integer  'binning en y

    ''' <summary>
    ''' Writes at the current position of the open file: both header blocks, then an Integer name
    ''' length followed by the name's characters, then indice, the seven positions, the seven values
    ''' after them, and finally the detector metadata. Nom_Fichier must be set, because its Length
    ''' is read.
    ''' </summary>
    Public Sub write_bin(Num_Fichier As Integer)

        Dim ii As Integer
        For ii = 0 To 255
            FilePut(Num_Fichier, header_1(ii))
        Next ii
        For ii = 0 To 255
            FilePut(Num_Fichier, header_2(ii))
        Next ii

        ' The length prefix is what read_bin loads into Nom_Fichier_Nb_Car to know how many
        ' characters follow. For "img01" it writes 5, then five one-character writes.
        FilePut(Num_Fichier, Nom_Fichier.Length)
        For ii = 0 To Nom_Fichier.Length - 1
            ' Mid is 1-based, hence ii + 1, so each pass writes exactly one character of the name.
            FilePut(Num_Fichier, Mid(Nom_Fichier, ii + 1, 1), , False) 'les Mid sont là car sinon il y a des caracteres chelous, pourtant on ecrit bien 1caracteres
        Next ii

        ' From here on every field has a fixed type, so the rest of the record has the same layout
        ' for every image.
        FilePut(Num_Fichier, indice)

        FilePut(Num_Fichier, Gonio_Deux_Theta)
        FilePut(Num_Fichier, Gonio_Theta)
        FilePut(Num_Fichier, Gonio_Phi)
        FilePut(Num_Fichier, Gonio_Khi)
        FilePut(Num_Fichier, Gonio_X_drive)
        FilePut(Num_Fichier, Gonio_Y_drive)
        FilePut(Num_Fichier, Gonio_Z_drive)

        FilePut(Num_Fichier, Gonio_Os_thth)
        FilePut(Num_Fichier, Gonio_Os_th)
        FilePut(Num_Fichier, Gonio_Os_Phi)
        FilePut(Num_Fichier, Gonio_Os_Khi)
        FilePut(Num_Fichier, Gonio_Os_x)
        FilePut(Num_Fichier, Gonio_Os_y)
        FilePut(Num_Fichier, Gonio_Os_z)

        FilePut(Num_Fichier, Detect_Temperature)
        FilePut(Num_Fichier, Detect_BgPedestral)
        FilePut(Num_Fichier, time)
        FilePut(Num_Fichier, Nb_Frames)
        FilePut(Num_Fichier, Temps_Expo)
        FilePut(Num_Fichier, Nb_Pixel_X)
        FilePut(Num_Fichier, Nb_Pixel_Y)
        FilePut(Num_Fichier, Nb_Pixel_X_bin)
        FilePut(Num_Fichier, Nb_Pixel_Y_bin)

    End Sub

    ''' <summary>
    ''' Mirror of write_bin: the name length is read first, then that many single Chars are
    ''' appended. A stored length of 0, or a negative one, gives an empty name because the loop does
    ''' not run.
    ''' </summary>
    Public Sub read_bin(Num_Fichier As Integer)
        Dim ii As Integer
        Dim cpt_car As Char
        For ii = 0 To 255
            FileGet(Num_Fichier, header_1(ii))
        Next ii
        For ii = 0 To 255
            FileGet(Num_Fichier, header_2(ii))
        Next ii

        FileGet(Num_Fichier, Nom_Fichier_Nb_Car)
        ' Cleared first so that reading into a reused object does not append to the previous name.
        Nom_Fichier = ""
        For ii = 0 To Nom_Fichier_Nb_Car - 1
            FileGet(Num_Fichier, cpt_car)
            Nom_Fichier += cpt_car
        Next ii

        FileGet(Num_Fichier, indice)

        ' Informations provenant de l'acquisition
        FileGet(Num_Fichier, Gonio_Deux_Theta)
        FileGet(Num_Fichier, Gonio_Theta)
        FileGet(Num_Fichier, Gonio_Phi)
        FileGet(Num_Fichier, Gonio_Khi)
        FileGet(Num_Fichier, Gonio_X_drive)
        FileGet(Num_Fichier, Gonio_Y_drive)
        FileGet(Num_Fichier, Gonio_Z_drive)

        FileGet(Num_Fichier, Gonio_Os_thth)
        FileGet(Num_Fichier, Gonio_Os_th)
        FileGet(Num_Fichier, Gonio_Os_Phi)
        FileGet(Num_Fichier, Gonio_Os_Khi)
        FileGet(Num_Fichier, Gonio_Os_x)
        FileGet(Num_Fichier, Gonio_Os_y)
        FileGet(Num_Fichier, Gonio_Os_z)

        'Information provenant des meta data images
        FileGet(Num_Fichier, Detect_Temperature)
        FileGet(Num_Fichier, Detect_BgPedestral)
        FileGet(Num_Fichier, time)
        FileGet(Num_Fichier, Nb_Frames)
        FileGet(Num_Fichier, Temps_Expo)
        FileGet(Num_Fichier, Nb_Pixel_X)
        FileGet(Num_Fichier, Nb_Pixel_Y)
        FileGet(Num_Fichier, Nb_Pixel_X_bin)
        FileGet(Num_Fichier, Nb_Pixel_Y_bin)

    End Sub


End Class

''' <summary>
''' The inherited write_bin and read_bin cover only the base-class fields, so none of the arrays
''' declared here are persisted by them.
''' </summary>
Public Class X_2D_Intens_detecteur
    Inherits X_2D_Image_detecteur 'heritage de la classe X_2D_Image_detecteur qui donne tous les objets relevés dans le fichier .mda

    ' contient toutes les variables
    Public Intensite() As Single 'Intensite apres correction
    Public Intensite_CCD() As Single 'Intensite originale de la camera
    Public Intensite_Bin() As Single 'intensite de la camera avec le binning

    Public Controle_Azi() As Single
    Public Controle_Decli() As Single
    Public Controle_Gamma() As Single
    Public Tab_2T() As Single
    Public Facteur_Vol_Abs() As Single
    ''' <summary>
    ''' Two-dimensional tables; Clone in Deep_Clone keeps their shape and copies every element.
    ''' </summary>
    Public Vecteur_Diff_X(,) As Single
    Public Vecteur_Diff_Y(,) As Single
    Public Vecteur_Diff_Z(,) As Single

    Public thet_gam() As Single
    Public nb_2th As Integer
    Public nb_gam As Integer

    Public Image_description As String

    ''' <summary>
    ''' Scalars and strings are assigned directly, and each array is duplicated with Clone, so
    ''' editing the copy's intensities or tables leaves the original unchanged. Every array field
    ''' cloned below must already be allocated, since Clone is called on each one.
    ''' </summary>
    Public Function Deep_Clone() As X_2D_Intens_detecteur
        Deep_Clone = New X_2D_Intens_detecteur

        Deep_Clone.header_1 = Me.header_1
        Deep_Clone.header_2 = Me.header_2

        Deep_Clone.Nom_Fichier = Me.Nom_Fichier
        Deep_Clone.Nom_Fichier_Nb_Car = Me.Nom_Fichier_Nb_Car
        Deep_Clone.indice = Me.indice

        Deep_Clone.Gonio_Deux_Theta = Me.Gonio_Deux_Theta
        Deep_Clone.Gonio_Theta = Me.Gonio_Theta
        Deep_Clone.Gonio_Phi = Me.Gonio_Phi
        Deep_Clone.Gonio_Khi = Me.Gonio_Khi
        Deep_Clone.Gonio_X_drive = Me.Gonio_X_drive
        Deep_Clone.Gonio_Y_drive = Me.Gonio_Y_drive
        Deep_Clone.Gonio_Z_drive = Me.Gonio_Z_drive

        Deep_Clone.Gonio_Os_thth = Me.Gonio_Os_thth
        Deep_Clone.Gonio_Os_th = Me.Gonio_Os_th
        Deep_Clone.Gonio_Os_Phi = Me.Gonio_Os_Phi
        Deep_Clone.Gonio_Os_Khi = Me.Gonio_Os_Khi
        Deep_Clone.Gonio_Os_x = Me.Gonio_Os_x
        Deep_Clone.Gonio_Os_y = Me.Gonio_Os_y
        Deep_Clone.Gonio_Os_z = Me.Gonio_Os_z

        Deep_Clone.Detect_Temperature = Me.Detect_Temperature
        Deep_Clone.Detect_BgPedestral = Me.Detect_BgPedestral
        Deep_Clone.time = Me.time
        Deep_Clone.Nb_Frames = Me.Nb_Frames
        Deep_Clone.Temps_Expo = Me.Temps_Expo
        Deep_Clone.Nb_Pixel_X = Me.Nb_Pixel_X
        Deep_Clone.Nb_Pixel_Y = Me.Nb_Pixel_Y
        Deep_Clone.Nb_Pixel_X_bin = Me.Nb_Pixel_X_bin
        Deep_Clone.Nb_Pixel_Y_bin = Me.Nb_Pixel_Y_bin

        ' Clone returns Object; the assignment converts it back to Single().
        Deep_Clone.Intensite = Me.Intensite.Clone()
        Deep_Clone.Intensite_CCD = Me.Intensite_CCD.Clone()
        Deep_Clone.Intensite_Bin = Me.Intensite_Bin.Clone()

        Deep_Clone.Controle_Azi = Me.Controle_Azi.Clone()
        Deep_Clone.Controle_Decli = Me.Controle_Decli.Clone()
        Deep_Clone.Controle_Gamma = Me.Controle_Gamma.Clone()
        Deep_Clone.Tab_2T = Me.Tab_2T.Clone()
        Deep_Clone.Facteur_Vol_Abs = Me.Facteur_Vol_Abs.Clone()
        Deep_Clone.Vecteur_Diff_X = Me.Vecteur_Diff_X.Clone()
        Deep_Clone.Vecteur_Diff_Y = Me.Vecteur_Diff_Y.Clone()
        Deep_Clone.Vecteur_Diff_Z = Me.Vecteur_Diff_Z.Clone()
        Deep_Clone.Image_description = Me.Image_description
    End Function

End Class

''' <summary>
''' Settings for an integration run, stored as a fixed block followed by a variable-size coeffs
''' table. The FDP and peak arrays have fixed sizes, and those sizes are part of the file layout.
''' </summary>
Public Class X_2D_Param_Integration
    Public Integration_Method As Integer
    Public Nb_Gamma As Integer
    Public Gamma_Step As Single
    Public Gamma_Inf As Single
    Public Gamma_Sup As Single
    Public Nb_Dtheta As Integer
    Public Dtheta_Step As Single
    Public Dtheta_Inf As Single
    Public Dtheta_Sup As Single
    Public Binning As Integer
    Public Masque_bord As Integer
    Public Masque_bord_rayon As Integer
    Public Masque_bord_X_C As Single
    Public Masque_bord_Y_C As Single
    Public Output_Format As Integer
    Public FDP_Nb As Integer
    ''' <summary>
    ''' Arrays declared (9) hold 10 entries, indices 0 to 9. Their length decides how many values
    ''' each array FileGet/FilePut call moves, so resizing any of them changes the file layout.
    ''' </summary>
    Public FDP_thetai(9) As Single
    Public FDP_thetaf(9) As Single
    Public FDP_Gamma_inf(9) As Single
    Public FDP_Gamma_sup(9) As Single
    Public FDP_picPhase(9) As Integer
    Public FDP_Xh(9) As Integer
    Public FDP_Xk(9) As Integer
    Public FDP_Xl(9) As Integer
    Public FDP_couleurdroites(9) As Color
    Public FDP_index_phase(9) As Integer

    '###################################################
    ' FDP en theta 2 theta avec le Bragg Decomposition FUnction
    ' ajout 01/2019
    Public picintens(9) As Single
    Public FWHM(9) As Single
    ''' <summary>
    ''' Five entries each (0 to 4), unlike the 10-entry arrays around them.
    ''' </summary>
    Public borne_inf_bdf(4) As Single
    Public borne_sup_bdf(4) As Single
    Public pichauteur(9) As Single
    ''' <summary>
    ''' Variable-size table. On disk it is a row count and a column count, followed by the values
    ''' row by row.
    ''' </summary>
    Public coeffs(,) As Double
    Public compteurpoints(9) As Integer

    ' fin ajout 01/2019
    '###################################################


    Public Sub read_bin(Num_Fichier As Integer)

        ' Dimensions of the coeffs table as stored in the file, read after all the fixed-size
        ' fields.
        Dim nombre_ligne As Integer
        Dim nombre_colonne As Integer

        FileGet(Num_Fichier, Integration_Method)
        FileGet(Num_Fichier, Nb_Gamma)
        FileGet(Num_Fichier, Gamma_Step)
        FileGet(Num_Fichier, Gamma_Inf)
        FileGet(Num_Fichier, Gamma_Sup)
        FileGet(Num_Fichier, Nb_Dtheta)
        FileGet(Num_Fichier, Dtheta_Step)
        FileGet(Num_Fichier, Dtheta_Inf)
        FileGet(Num_Fichier, Dtheta_Sup)
        FileGet(Num_Fichier, Binning)
        FileGet(Num_Fichier, Masque_bord)
        FileGet(Num_Fichier, Masque_bord_rayon)
        FileGet(Num_Fichier, Masque_bord_X_C)
        FileGet(Num_Fichier, Masque_bord_Y_C)
        FileGet(Num_Fichier, Output_Format)
        FileGet(Num_Fichier, FDP_Nb)
        ' ArrayIsDynamic False reads no array descriptor: the existing 10-element array is filled
        ' in place. Its current length therefore must match what write_bin wrote.
        FileGet(Num_Fichier, FDP_thetai, , False, False)
        FileGet(Num_Fichier, FDP_thetaf, , False, False)
        FileGet(Num_Fichier, FDP_Gamma_inf, , False, False)
        FileGet(Num_Fichier, FDP_Gamma_sup, , False, False)
        FileGet(Num_Fichier, FDP_picPhase, , False, False)
        FileGet(Num_Fichier, FDP_Xh, , False, False)
        FileGet(Num_Fichier, FDP_Xk, , False, False)
        FileGet(Num_Fichier, FDP_Xl, , False, False)

        ' Each colour is stored as four single bytes in A, R, G, B order, for all 10 entries,
        ' matching the write loop. Opaque red comes back from 255, 255, 0, 0 via Color.FromArgb.
        Dim cpt_A, cpt_R, cpt_G, cpt_B As Byte
        For ii = 0 To 9
            FileGet(Num_Fichier, cpt_A)
            FileGet(Num_Fichier, cpt_R)
            FileGet(Num_Fichier, cpt_G)
            FileGet(Num_Fichier, cpt_B)
            FDP_couleurdroites(ii) = Color.FromArgb(cpt_A, cpt_R, cpt_G, cpt_B)
        Next ii

        FileGet(Num_Fichier, FDP_index_phase, , False, False)

        '###################################################
        ' FDP en theta 2 theta avec le Bragg Decomposition FUnction
        ' ajout 01/2019

        FileGet(Num_Fichier, picintens, , False, False)
        FileGet(Num_Fichier, FWHM, , False, False)
        FileGet(Num_Fichier, borne_inf_bdf, , False, False)
        FileGet(Num_Fichier, borne_sup_bdf, , False, False)
        FileGet(Num_Fichier, pichauteur, , False, False)
        FileGet(Num_Fichier, compteurpoints, , False, False)

        'Lecture du tableau coeff
        ' seulement si il est une copie et qu'il n'est pas Nothing
        FileGet(Num_Fichier, nombre_ligne)
        FileGet(Num_Fichier, nombre_colonne)

        ' With a zero or negative dimension nothing more is read, and coeffs keeps whatever value
        ' it held before this call.
        If nombre_ligne <= 0 Or nombre_colonne <= 0 Then
            Exit Sub
        End If

        ' A stored 3 by 4 table becomes ReDim coeffs(2, 3): twelve Doubles are read with the
        ' column index varying fastest, the same order the writer used.
        ReDim coeffs(nombre_ligne - 1, nombre_colonne - 1)
        For ii = 0 To coeffs.GetLength(0) - 1
            For jj = 0 To coeffs.GetLength(1) - 1
                FileGet(Num_Fichier, coeffs(ii, jj))
            Next jj
        Next ii

        ' fin ajout 01/2019
        '###################################################
    End Sub


    ''' <summary>
    ''' Writes the same sequence read_bin reads: scalars, the fixed arrays, the 10 colours, the peak
    ''' arrays, then the coeffs dimensions and values.
    ''' </summary>
    Public Sub write_bin(Num_Fichier As Integer)

        FilePut(Num_Fichier, Integration_Method)
        FilePut(Num_Fichier, Nb_Gamma)
        FilePut(Num_Fichier, Gamma_Step)
        FilePut(Num_Fichier, Gamma_Inf)
        FilePut(Num_Fichier, Gamma_Sup)
        FilePut(Num_Fichier, Nb_Dtheta)
        FilePut(Num_Fichier, Dtheta_Step)
        FilePut(Num_Fichier, Dtheta_Inf)
        FilePut(Num_Fichier, Dtheta_Sup)
        FilePut(Num_Fichier, Binning)
        FilePut(Num_Fichier, Masque_bord)
        FilePut(Num_Fichier, Masque_bord_rayon)
        FilePut(Num_Fichier, Masque_bord_X_C)
        FilePut(Num_Fichier, Masque_bord_Y_C)
        FilePut(Num_Fichier, Output_Format)
        FilePut(Num_Fichier, FDP_Nb)
        ' Arrays are written without a descriptor, so only their raw elements reach the file and
        ' the reader must already know the sizes.
        FilePut(Num_Fichier, FDP_thetai, , False, False)
        FilePut(Num_Fichier, FDP_thetaf, , False, False)
        FilePut(Num_Fichier, FDP_Gamma_inf, , False, False)
        FilePut(Num_Fichier, FDP_Gamma_sup, , False, False)
        FilePut(Num_Fichier, FDP_picPhase, , False, False)
        FilePut(Num_Fichier, FDP_Xh, , False, False)
        FilePut(Num_Fichier, FDP_Xk, , False, False)
        FilePut(Num_Fichier, FDP_Xl, , False, False)
        ' The A, R, G and B properties are Bytes, so each colour takes four one-byte writes.
        For ii = 0 To 9
            FilePut(Num_Fichier, FDP_couleurdroites(ii).A)
            FilePut(Num_Fichier, FDP_couleurdroites(ii).R)
            FilePut(Num_Fichier, FDP_couleurdroites(ii).G)
            FilePut(Num_Fichier, FDP_couleurdroites(ii).B)
        Next ii
        FilePut(Num_Fichier, FDP_index_phase, , False, False)

        '###################################################
        ' FDP en theta 2 theta avec le Bragg Decomposition FUnction
        ' ajout 01/2019

        FilePut(Num_Fichier, picintens, , False, False)
        FilePut(Num_Fichier, FWHM, , False, False)
        FilePut(Num_Fichier, borne_inf_bdf, , False, False)
        FilePut(Num_Fichier, borne_sup_bdf, , False, False)
        FilePut(Num_Fichier, pichauteur, , False, False)
        FilePut(Num_Fichier, compteurpoints, , False, False)

        ' ecriture du tableau coeff ( si il est une copie et qu'il n'est pas nothing
        Dim nombre_ligne As Integer
        Dim nombre_colonne As Integer

        If coeffs Is Nothing Then
            FilePut(Num_Fichier, nombre_ligne)
            FilePut(Num_Fichier, nombre_colonne)
            Exit Sub
        Else
            ' Dimensions go first so read_bin can ReDim before reading the values.
            FilePut(Num_Fichier, coeffs.GetLength(0))
            FilePut(Num_Fichier, coeffs.GetLength(1))
        End If


        ' Row-major order: all columns of row 0, then row 1, and so on, matching the nested loops
        ' in read_bin.
        For ii = 0 To coeffs.GetLength(0) - 1
            For jj = 0 To coeffs.GetLength(1) - 1
                FilePut(Num_Fichier, coeffs(ii, jj))
            Next jj
        Next ii
        ' fin ajout 01/2019
        '###################################################

    End Sub
    Public Sub write_ASCII(Num_Fichier As Integer)

    End Sub


End Class
