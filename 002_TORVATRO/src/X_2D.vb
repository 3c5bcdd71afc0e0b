' Saves and restores the full X_2D state as a binary stream, using Visual Basic FileGet and
' FilePut on a file number that is already open. Write_X_2D writes three opening marker strings
' and then every field in a fixed order: the scan and instrument codes, the comment arrays, names,
' flags, the X-ray settings, the phases, the detector geometry, the corrections, the integration
' parameters, the images and the drawing style. It ends with two closing markers. Read_X_2D reads
' that same sequence from type_scan up to the line colour, so any change to one method must be
' mirrored in the other. Before each count is used, Nombre_Lu checks it against the bytes left in
' the file.
Option Explicit On 

Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Windows.Forms.VisualStyles
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Drawing.Imaging
Imports Accord.Video.FFMPEG
Imports Accord.Math
Imports System.Data
Imports Microsoft
Imports System.Math

Partial Public Class X_2D

    ''' <summary>
    ''' These four codes are the first values after the opening markers, in this same order, in both
    ''' the reader and the writer.
    ''' </summary>
    Public type_scan As Integer
    Public type_gonio As Integer
    Public type_optics As Integer
    Public type_detector As Integer
    '---------------- general parameters -------------------
    Public Commentaire_1(255) As Char
    ''' <summary>
    ''' Each comment array holds 256 characters (indices 0 to 255). Both methods always move exactly
    ''' 256, so this part of the file has a fixed size.
    ''' </summary>
    Public Commentaire_2(255) As Char
    Public Origine_Data(255) As Char
    Public Dirname As String
    Public FileName_Sans_Ext As String
    Public FileName_Ext As String
    Public Complement_Khi As Boolean = False   ' Si on veut le complement de la normalisation
    Public Flag_Traite_Tout As Boolean
    Public Nb_Phases As Integer
    Public Phase_Courante As Integer
    ''' <summary>
    ''' Counts only the individual detector images. When Flag_Somme is set, Read_X_2D appends one
    ''' extra sum image to Les_Cliches beyond this count.
    ''' </summary>
    Public NB_Cliches As Integer
    Public Extended_MES As Boolean
    Public Flag_Somme As Boolean
    Public Current_Cliche As Integer
    Public Array_to_plot() As Single           'Stocke une portion du profil d'intensite a tracer
    Public X_to_plot() As Single              'Stocke l'angle (2theta ou psi) associer
    '------------- xray generator parameters ----------------
    Public Xray_GC As Integer         'xray generator current (mA)
    Public Xray_GV As Integer                              'xray generator voltage (KV)
    Public Lambda As Single                                         ' wave length used
    '-------------------  list of the material below the detector -------------------------
    Public Les_Phases As New List(Of Structure_Phase)        'phases associées...
    '---------------- detecteur parameters ------------------------
    Public le_Detecteur As New Detecteur_X_2D
    '----------------- correction parameters ---------------------------------
    Public Corrections As New X_2D_Corrections
    '----------------  integration parameters -------------------------------
    Public Les_Parametres As New X_2D_Param_Integration
    '---------------- list of the collection of 2D images -------------------
    Public Les_Cliches As New List(Of X_2D_Image_detecteur)

    '---------------- zones of the displayed image to be integrated -----------------
    '----------------------- result of the current integration -----------------------------------
    Public Le_Cliche_Courant As New X_2D_Intens_detecteur
    Public Le_Cliche_Somme As New X_2D_Intens_detecteur
    Public Le_Cliche_Difference As New X_2D_Intens_detecteur

    '--------------- cliche display parameters -------------------------------
    Public Le_graphics As Graphics
    Public Nb_Niveaux As Integer
    ''' <summary>
    ''' Couleurs, Levels and their Layer_ counterparts each hold 12 entries, indices 0 to 11.
    ''' </summary>
    Public Couleurs(11) As Color
    Public Levels(11) As Single
    Public Contour_Pen As Pen
    Public Layer_Nb_Niveaux As Integer
    Public Layer_Couleurs(11) As Color
    Public Layer_Levels(11) As Single
    Public Layer_Contour_Pen As Pen
    Private Actual_Contour_Pen As Pen
    Public Repere_Pen As Pen
    '------------- ecriture parameters ----------------------------------
    Public Ecriture_Brush As SolidBrush        'brush for writing
    Public Ecriture_FontName As String = "Arial"
    ''' <summary>
    ''' Of the writing and line settings, only this size, Ecriture_Couleur, Epaisseur_traits and
    ''' Couleur_Traits are persisted, after the images. The font name is not.
    ''' </summary>
    Public Ecriture_FontSize As Integer = 12
    Public Ecriture_Font As Font               'font for writing
    Public Ecriture_Couleur As Color
    Public Epaisseur_traits As Single
    Public Couleur_Traits As Color
    '-----------  composantes parameters --------------------------------
    Public Composantes_Taille As Single
    Public Composantes_Font As Font
    Public Composantes_FontName As String = "Arial"
    Public composantes_Brush As SolidBrush
    '-----------  plot conditions ----------------------------------------
    Public Taille_Projection_Directe As Single
    Public Label_Axe_X As String
    Public Label_Axe_Y As String
    Public Label_Ax_X_North As Boolean
    Public Label_Axe_Y_West As Boolean
    Public Color_Fill As Integer
    Public Color_Channel As Integer
    Public Layer_Color_Fill As Integer
    Public Layer_Color_Channel As Integer
    Public Auto_Redraw As Boolean
    Public Plot_Contour As Boolean
    Public Layer_Plot_Contour As Boolean
    Public Plot_Points As Boolean
    Public Plot_Composantes As Boolean
    Public Plot_Dtheta_Axe As Boolean
    Public Plot_Limites_FDP As Boolean
    Public Plot_Limites_FDP_2Theta As Boolean
    Public Plot_Gamma_Zone As Boolean
    Public Plot_Carto As Boolean
    Public Layer_Plot_Carto As Boolean
    Public Plot_2Theta_Gamma As Boolean
    Public Affiche_Composantes_Nom As Boolean
    Public Affiche_Composantes_Symbol As Boolean
    Public Affiche_Composantes_Points As Boolean
    Public Affiche_Composantes_Spread As Boolean
    Public Affiche_Repere As Boolean
    Public Affiche_Colorbar As Boolean
    Public Affiche_Axes As Boolean
    Public Affiche_Max_Min As Boolean
    Public Affiche_Message As Boolean
    '---------------- zoom parameters ---------------------------------
    Public rayon As Single
    Public xm As Single
    Public ym As Single
    Public g_width As Single
    Public g_height As Single
    Public minscale As Single
    Public maxscale As Single
    Public Layer_minscale As Single
    Public Layer_maxscale As Single
    Private LesMatSyms As DataTable
    Private Bruit_Fond() As Single 'Le bruit de fond
    Private les_blocs() As Neutron_Bloc 'definit les blocs a accumuler pour le bruit de fond
    '---------------------------------------------------------------------------
    '      Verifie qu'un nombre d'elements lu tient dans le reste du fichier
    '---------------------------------------------------------------------------
    Private Shared Function Nombre_Lu(ByVal Num_Fichier As Integer, ByVal Nb As Integer) As Integer
        ' Seek returns the 1-based position of the next byte, so LOF minus Seek plus one is the
        ' number of bytes left. For example, with a 1000-byte file and Seek at 901, 100 bytes
        ' remain: a count of 100 passes, while 101 or -1 throws.
        If Nb < 0 OrElse Nb > LOF(Num_Fichier) - Seek(Num_Fichier) + 1 Then
            Throw New InvalidDataException("Element count exceeds the remaining file length : " & Nb.ToString)
        End If
        Return Nb
    End Function
    '---------------------------------------------------------------------------
    '      Procedure de lecture écriture du x_2d
    '---------------------------------------------------------------------------
    Sub Read_X_2D(ByVal Num_Fichier As Integer)
        ' Nb is reused for every length prefix and count read below, each time checked by
        ' Nombre_Lu before it sizes a loop or an array.
        Dim j As Integer, Nb As Integer
        ' These four bytes receive each colour in the order the writer stored it, so their names
        ' do not match the channels they hold.
        Dim R As Byte, V As Byte, B As Byte, A As Byte
        Try
            FileGet(Num_Fichier, type_scan)                         'type de scan
            FileGet(Num_Fichier, type_gonio)
            FileGet(Num_Fichier, type_optics)
            FileGet(Num_Fichier, type_detector)
            For j = 0 To 255
                FileGet(Num_Fichier, Commentaire_1(j))
            Next
            For j = 0 To 255
                FileGet(Num_Fichier, Commentaire_2(j))
            Next
            For j = 0 To 255
                FileGet(Num_Fichier, Origine_Data(j))
            Next

            ' Each string is stored as an Integer length followed by that many single characters,
            ' which are read one at a time and concatenated.
            FileGet(Num_Fichier, Nb)                               ' Lecture de Dirname
            Nb = Nombre_Lu(Num_Fichier, Nb)
            Dirname = ""
            For j = 0 To Nb - 1
                Dim C_Let As Char
                FileGet(Num_Fichier, C_Let)
                Dirname = Dirname & C_Let.ToString
            Next
            ' The stored directory characters are still read, to keep the position in the file,
            ' but Dirname is then replaced by DirName_TORVATRO.
            Dirname = DirName_TORVATRO
            FileGet(Num_Fichier, Nb)
            Nb = Nombre_Lu(Num_Fichier, Nb)
            FileName_Sans_Ext = ""
            ' The saved file name without its extension is restored as stored. No path is rebuilt
            ' from it here.
            For j = 0 To Nb - 1                                   'lecture de FileName
                Dim C_Let As Char
                FileGet(Num_Fichier, C_Let)
                FileName_Sans_Ext = FileName_Sans_Ext & C_Let.ToString
            Next
            FileGet(Num_Fichier, Nb)
            Nb = Nombre_Lu(Num_Fichier, Nb)
            FileName_Ext = ""
            For j = 0 To Nb - 1                                   ' nom du fichier complet
                Dim C_Let As Char
                FileGet(Num_Fichier, C_Let)
                FileName_Ext = FileName_Ext & C_Let.ToString
            Next
            ' From here the scalars are read back in exactly the order Write_X_2D puts them.
            ' NB_Cliches is read now but only validated later, just before the images are loaded.
            FileGet(Num_Fichier, Complement_Khi)
            FileGet(Num_Fichier, Flag_Traite_Tout)
            FileGet(Num_Fichier, NB_Cliches)
            FileGet(Num_Fichier, Flag_Somme)
            FileGet(Num_Fichier, Current_Cliche)
            FileGet(Num_Fichier, Xray_GC)                    'xray current
            FileGet(Num_Fichier, Xray_GV)
            FileGet(Num_Fichier, Lambda)                          ' wavelength used
            FileGet(Num_Fichier, Nb_Phases)                    ' Lecture de Nb_Phases
            FileGet(Num_Fichier, Phase_Courante)              'relecture de la phase courante necessaire
            ' The file stores Phase_Courante right after Nb_Phases, so the count can only be
            ' validated after both integers have been read.
            Nb_Phases = Nombre_Lu(Num_Fichier, Nb_Phases)
            ' Les_Phases is always cleared, so with zero phases it ends up empty.
            Les_Phases.Clear()
            If Nb_Phases > 0 Then
                For k As Integer = 0 To Nb_Phases - 1
                    Dim la_phase As New Structure_Phase
                    la_phase.Read(Num_Fichier)
                    ' Once a phase's own record is read, its Spatial_Grp value is passed back to
                    ' it to complete the remaining phase data before it is added to the list.
                    la_phase.rempli_structure_phase_from_space_groupe(la_phase.Spatial_Grp)
                    Les_Phases.Add(la_phase)
                Next
            End If
            FileGet(Num_Fichier, Nb)                        'lecture de header_1
            Nb = Nombre_Lu(Num_Fichier, Nb)
            With le_Detecteur
                ' A stored count of 0 gives ReDim header_1(-1), which is an empty array, and the
                ' loop then reads nothing. The same holds for header_2.
                ReDim .header_1(Nb - 1)
                For k As Integer = 0 To Nb - 1
                    FileGet(Num_Fichier, .header_1(k))
                Next
            End With

            FileGet(Num_Fichier, Nb)                        'lecture de header_2
            Nb = Nombre_Lu(Num_Fichier, Nb)
            With le_Detecteur
                ReDim .header_2(Nb - 1)
                For k As Integer = 0 To Nb - 1
                    FileGet(Num_Fichier, .header_2(k))
                Next

                FileGet(Num_Fichier, .Rotate_CCD)
                FileGet(Num_Fichier, .Flip_LR_CCD)
                FileGet(Num_Fichier, .Flip_UD_CCD)
                FileGet(Num_Fichier, .binning_X_CCD)
                FileGet(Num_Fichier, .binning_Y_CCD)
                FileGet(Num_Fichier, .NbpixX_CCD)
                FileGet(Num_Fichier, .NbpixY_CCD)
                FileGet(Num_Fichier, .NbpixX_bin)
                FileGet(Num_Fichier, .NbpixY_bin)
                FileGet(Num_Fichier, .Nb_Bit_Pixel)
                FileGet(Num_Fichier, .pixel_size_X_mm)
                FileGet(Num_Fichier, .pixel_size_Y_mm)
                FileGet(Num_Fichier, .Pixel_Size_X_mm_bin)
                FileGet(Num_Fichier, .Pixel_Size_Y_mm_bin)
                FileGet(Num_Fichier, .Sample_Distance_px)
                FileGet(Num_Fichier, .Sample_Distance_px_bin)
                FileGet(Num_Fichier, .Sample_Distance_mm)
                FileGet(Num_Fichier, .X_centre_CCD)
                FileGet(Num_Fichier, .Y_centre_CCD)
                FileGet(Num_Fichier, .X_centre_mm)
                FileGet(Num_Fichier, .Y_centre_mm)
                FileGet(Num_Fichier, .X_centre_mm_bin)
                FileGet(Num_Fichier, .Y_centre_mm_bin)
                FileGet(Num_Fichier, .rot1_deg)
                FileGet(Num_Fichier, .rot2_deg)
                FileGet(Num_Fichier, .rot3_deg)
                FileGet(Num_Fichier, .Temperature_CCD)
                FileGet(Num_Fichier, Nb)
                Nb = Nombre_Lu(Num_Fichier, Nb)
                ' A count of 0 is what the writer stores when Flood_Fill_Values is Nothing. The
                ' array is then set back to Nothing.
                If Nb > 0 Then
                    ReDim .Flood_Fill_Values(Nb - 1)
                    ' FileGet on an array fills every element, so the ReDim just before fixes how
                    ' many values are read.
                    FileGet(Num_Fichier, .Flood_Fill_Values)
                Else
                    .Flood_Fill_Values = Nothing
                End If
            End With

            ' Corrections and then Les_Parametres consume their own sections, in the same order
            ' write_bin is called in Write_X_2D.
            Corrections.read_bin(Num_Fichier)
            Les_Parametres.read_bin(Num_Fichier)
            ' After the integration parameters are loaded, the detector's vertical binning is
            ' overwritten with their Binning value, replacing the value read from the detector
            ' block.
            le_Detecteur.binning_Y_CCD = Les_Parametres.Binning

            NB_Cliches = Nombre_Lu(Num_Fichier, NB_Cliches)
            ' The image list is cleared before loading, so reading a file replaces the previous
            ' images instead of adding to them.
            Les_Cliches.Clear()
            For k As Integer = 0 To NB_Cliches - 1
                Dim un_cliche As New X_2D_Image_detecteur
                un_cliche.read_bin(Num_Fichier)
                Les_Cliches.Add(un_cliche)
            Next k
            If Flag_Somme Then
                Dim une_somme As New X_2D_Image_detecteur
                une_somme.read_bin(Num_Fichier)
                Les_Cliches.Add(une_somme)
                ' The individual images occupy indices 0 to NB_Cliches-1, so the sum image sits at
                ' index NB_Cliches. For example, with 3 images the sum is at index 3, and
                ' Lo_X_2D.Current_Cliche is set to 3.
                Lo_X_2D.Current_Cliche = NB_Cliches
            End If
            FileGet(Num_Fichier, Ecriture_FontSize)    'taille de l'ecriture
            FileGet(Num_Fichier, R)                       'lecture de la couleur
            FileGet(Num_Fichier, V)
            FileGet(Num_Fichier, B)
            FileGet(Num_Fichier, A)
            ' The writer stores alpha, red, green, blue, so R receives alpha, V red, B green and A
            ' blue. Color.FromArgb takes its arguments in that same order, which rebuilds the
            ' saved colour exactly.
            Ecriture_Couleur = Color.FromArgb(R, V, B, A)
            FileGet(Num_Fichier, Epaisseur_traits)     'epaisseur de trait
            FileGet(Num_Fichier, R)                        'lecture de la couleur de trait
            FileGet(Num_Fichier, V)
            FileGet(Num_Fichier, B)
            FileGet(Num_Fichier, A)
            Couleur_Traits = Color.FromArgb(R, V, B, A)
        Catch Erreur As Exception
            Dim Resp As DialogResult = New MessageBox(Erreur.ToString & vbCr & "Unexpected error during file reading : ", False, False, "echec").ShowDialog
            Select Case Resp
                Case Windows.Forms.DialogResult.Yes
                Case Windows.Forms.DialogResult.No
            End Select
        End Try
    End Sub
    '---------------------------------------------------------------------------------------
    Sub Write_X_2D(ByVal Num_Fichier As Integer)
        Dim Chaine As String
        ' Read_X_2D starts directly at type_scan, so the file position must already be past these
        ' three markers when it is called.
        Chaine = "ATEXFILE"                                    'ecriture du debut de fichier
        FilePut(Num_Fichier, Chaine)
        Chaine = "CODE_TORVATRO_DEB X_2D"                          'ecriture code debut du x_2D
        FilePut(Num_Fichier, Chaine)
        Chaine = "ATX"
        FilePut(Num_Fichier, Chaine)
        FilePut(Num_Fichier, type_scan)
        FilePut(Num_Fichier, type_gonio)
        FilePut(Num_Fichier, type_optics)
        FilePut(Num_Fichier, type_detector)
        For j As Integer = 0 To 255
            FilePut(Num_Fichier, Commentaire_1(j))
        Next
        For Index As Integer = 0 To 255
            FilePut(Num_Fichier, Commentaire_2(Index))         'Commentaire 2
        Next
        For Index As Integer = 0 To 255
            FilePut(Num_Fichier, Origine_Data(Index))         'origine du fichier 2
        Next
        ' Each string is written as its length followed by one character per FilePut, which
        ' matches the per-character reads in Read_X_2D.
        FilePut(Num_Fichier, Len(Dirname))                   'Ecriture de la longueur de dirname
        For Index As Integer = 0 To Len(Dirname) - 1            'Ecriture de Dirname
            FilePut(Num_Fichier, Mid(Dirname, Index + 1, 1), -1, False)
        Next
        FilePut(Num_Fichier, Len(FileName_Sans_Ext))         'ecriture de la longueur du nom de fichier
        For Index As Integer = 0 To Len(FileName_Sans_Ext) - 1  'ecriture du nom du fichier
            FilePut(Num_Fichier, Mid(FileName_Sans_Ext, Index + 1, 1), -1, False)
        Next
        ' The extension is always stored as "torvatro", whatever value FileName_Ext held before.
        FileName_Ext = "torvatro"
        FilePut(Num_Fichier, Len(FileName_Ext))               'ecriture de la longueur du nom complet
        For Index As Integer = 0 To Len(FileName_Ext) - 1     'ecriture du nom du fichier complet
            FilePut(Num_Fichier, Mid(FileName_Ext, Index + 1, 1), -1, False)
        Next
        FilePut(Num_Fichier, Complement_Khi)
        FilePut(Num_Fichier, Flag_Traite_Tout)
        ' The reader expects Les_Cliches to hold NB_Cliches images, plus one sum image when
        ' Flag_Somme is true, because every element of the list is written further down.
        FilePut(Num_Fichier, NB_Cliches)
        FilePut(Num_Fichier, Flag_Somme)
        FilePut(Num_Fichier, Current_Cliche)
        FilePut(Num_Fichier, Xray_GC)
        FilePut(Num_Fichier, Xray_GV)
        FilePut(Num_Fichier, Lambda)                  'ecriture de la longueur d'onde du faisceau x

        ' Nb_Phases must equal Les_Phases.Count. The reader uses this number to know how many
        ' phase records follow, while the loop below writes every phase in the list.
        FilePut(Num_Fichier, Nb_Phases)
        FilePut(Num_Fichier, Phase_Courante)
        For Each aPhase In Les_Phases                  'ajout des phases...
            aPhase.Write(Num_Fichier)
        Next
        With le_Detecteur
            ' A missing header is replaced by a default text converted to a Char array. The
            ' default is also assigned to the detector, so it stays there after saving.
            If .header_1 Is Nothing Then .header_1 = CType("Default description", Char())
            FilePut(Num_Fichier, .header_1.Count)
            For k As Integer = 0 To .header_1.Count - 1
                FilePut(Num_Fichier, .header_1(k))
            Next
            If .header_2 Is Nothing Then .header_2 = CType("Default comment", Char())
            FilePut(Num_Fichier, .header_2.Count)
            For k As Integer = 0 To .header_2.Count - 1
                FilePut(Num_Fichier, .header_2(k))
            Next
            FilePut(Num_Fichier, .Rotate_CCD)
            FilePut(Num_Fichier, .Flip_LR_CCD)
            FilePut(Num_Fichier, .Flip_UD_CCD)
            FilePut(Num_Fichier, .binning_X_CCD)
            FilePut(Num_Fichier, .binning_Y_CCD)
            FilePut(Num_Fichier, .NbpixX_CCD)
            FilePut(Num_Fichier, .NbpixY_CCD)
            FilePut(Num_Fichier, .NbpixX_bin)
            FilePut(Num_Fichier, .NbpixY_bin)
            FilePut(Num_Fichier, .Nb_Bit_Pixel)
            FilePut(Num_Fichier, .pixel_size_X_mm)
            FilePut(Num_Fichier, .pixel_size_Y_mm)
            FilePut(Num_Fichier, .Pixel_Size_X_mm_bin)
            FilePut(Num_Fichier, .Pixel_Size_Y_mm_bin)
            FilePut(Num_Fichier, .Sample_Distance_px)
            FilePut(Num_Fichier, .Sample_Distance_px_bin)
            FilePut(Num_Fichier, .Sample_Distance_mm)
            FilePut(Num_Fichier, .X_centre_CCD)
            FilePut(Num_Fichier, .Y_centre_CCD)
            FilePut(Num_Fichier, .X_centre_mm)
            FilePut(Num_Fichier, .Y_centre_mm)
            FilePut(Num_Fichier, .X_centre_mm_bin)
            FilePut(Num_Fichier, .Y_centre_mm_bin)
            FilePut(Num_Fichier, .rot1_deg)
            FilePut(Num_Fichier, .rot2_deg)
            FilePut(Num_Fichier, .rot3_deg)
            FilePut(Num_Fichier, .Temperature_CCD)
            Dim Nb As Integer
            ' A missing flood-fill array is saved as a count of 0 with no data, which Read_X_2D
            ' turns back into Nothing.
            If .Flood_Fill_Values Is Nothing Then
                Nb = 0
                FilePut(Num_Fichier, Nb)
            Else
                FilePut(Num_Fichier, .Flood_Fill_Values.Count)
                FilePut(Num_Fichier, .Flood_Fill_Values)
            End If
        End With
        Corrections.write_bin(Num_Fichier)
        Les_Parametres.write_bin(Num_Fichier)

        ' Every image is written, including a trailing sum image, and each one carries its own
        ' data as defined by write_bin.
        For Each un_cliche In Les_Cliches
            un_cliche.write_bin(Num_Fichier)
        Next
        FilePut(Num_Fichier, Ecriture_FontSize)
        ' Each colour is stored as four bytes in alpha, red, green, blue order. This is the order
        ' Read_X_2D relies on when it rebuilds the colour with Color.FromArgb.
        FilePut(Num_Fichier, Ecriture_Couleur.A)
        FilePut(Num_Fichier, Ecriture_Couleur.R)
        FilePut(Num_Fichier, Ecriture_Couleur.G)
        FilePut(Num_Fichier, Ecriture_Couleur.B)
        FilePut(Num_Fichier, Epaisseur_traits)     'epaisseur de trait
        FilePut(Num_Fichier, Couleur_Traits.A)     'couleur des traits
        FilePut(Num_Fichier, Couleur_Traits.R)
        FilePut(Num_Fichier, Couleur_Traits.G)
        FilePut(Num_Fichier, Couleur_Traits.B)


        ' These closing markers follow the line colour, the last field Read_X_2D reads, so it
        ' leaves the file position just before them.
        Chaine = "CODE_TORVATRO_FIN X_2D"                        'ecriture de fin de x_2d
        FilePut(Num_Fichier, Chaine)
        Chaine = "ENDOFFILE_ATEXFILE"                        'ecriture de la fin de fichier
        FilePut(Num_Fichier, Chaine)
    End Sub

End Class
