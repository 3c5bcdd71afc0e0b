''' <summary>
''' Holds one diffraction scan: its header, instrument settings, crystal phases, background and
''' peak-fit settings, fit results and the measured points, kept as the parallel arrays Deux_theta
''' and X_intensTOUT. write_bin and read_bin move this state to and from an open Visual Basic file
''' number with FilePut and FileGet. The file has no field names, so read_bin depends entirely on
''' the order and widths write_bin uses. Fit_Bgd turns the background zones and degree into a
''' background curve over every point. The two Copy methods push fit settings into another Scan, and
''' write_JSON exports the same state as one JSON object.
''' </summary>
Public Class Scan
    Private Const Id_Phase_Max As Integer = 3   'donc Je peux traiter 4 Phases
    Private Const Id_Pic_Max As Integer = 9 ' donc je peux gére 10 Raies par Phases

    ''' <summary>
    ''' These four codes are the first values in the binary record and are exported to JSON as they
    ''' are; nothing shown here interprets them.
    ''' </summary>
    Public type_scan As Integer
    Public type_gonio As Integer
    Public type_optics As Integer
    Public type_detector As Integer

    ' entête du fichier XRD
    Public Pas_Regulier As Boolean
    Public laMethode As Integer     '0 - direct etection
    Public Entete(0 To 9) As Char
    Public Num_Manip As Integer  ' Numéro de la manipulation
    ''' <summary>
    ''' This array and the next three are read char by char by read_bin, 90, 10, 10 and 240 of them,
    ''' so changing a bound changes the file layout.
    ''' </summary>
    Public Commentaires(0 To 89) As Char  ' Commentaires de la manipulation
    Public Datte(0 To 9) As Char  ' Date de l'acquisition de courbt Datte jj-mm-an
    Public Heure(0 To 9) As Char  ' Heure de l'acquisition de la courbe heure hh:mm:ss
    Public Echantillon(0 To 239) As Char  ' Nom de l'échantillon échantillon ionitrure de bore cubique ref 123456

    ' Calibration
    Public Nom_Fichier_Calibration(0 To 255) As Char
    Public Nom_Fichier_CCD(0 To 255) As Char

    ''' <summary>
    ''' read_bin resets this to 0 when the value read falls outside its accepted range.
    ''' </summary>
    Public TimeStamp As Double
    Public User As String
    Public Origine_Data As String

    ' Les Phases HKL a etudiers
    Public Nb_Phases As Integer
    ' Le Gonio
    Public Theta_Lu_R4 As Single
    ''' <summary>
    ''' write_bin and read_bin loop over tube.Length, so its four slots set the width of this field
    ''' in the file.
    ''' </summary>
    Public tube(0 To 3) As Char
    Public Pas2theta As Single   ' Résolution angulaire de la manipulation en degrés
    Public Deux_theta_Ini As Single ' Angle initial du gonio   en degrés
    Public Deux_theta_Fin As Single ' Angle final du gonio   en degrés
    Public Temps_PPas As Single  ' le temps de comptage par position en secondes
    Public Rayon_gonio As Single
    Public Vitesse As Single
    Public X_gonio As Single
    Public Y_gonio As Single
    Public Z_gonio As Single
    Public Osc_X_gonio As Single
    Public Osc_Y_gonio As Single
    Public Osc_Z_gonio As Single
    Public largColl As Single
    Public hautColl As Single
    Public kV As Integer
    Public mA As Integer
    ''' <summary>
    ''' This default stays in force until read_bin or Copy_Fit_Parameters replaces it.
    ''' </summary>
    Public Long_Onde_Moy As Double = 1.540598  ' Longueur d'ode des rayons X
    Public Long_Onde_Ka1 As Double
    Public Long_Onde_Ka2 As Double
    Public Long_Onde_Kb As Double
    Public Ratio_Long_Onde As Double
    ''' <summary>
    ''' This value is not stored in the file; read_bin derives it as Ratio_Long_Onde * Long_Onde_Ka2
    ''' / Long_Onde_Ka1. For example, a ratio of 0.5 with Ka1 = 2 and Ka2 = 3 gives 0.75. A Ka1 of 0
    ''' yields Infinity or NaN, not an exception.
    ''' </summary>
    Public Ratio_Long_Onde_Beta As Double
    Public Unite_Long_Onde(0 To 3) As Char  ' Unitédes longueurs

    Public Khi As Single
    Public Phi As Single
    ''' <summary>
    ''' Read from the file as a Double; read_bin also copies it into the Single Theta_Lu_R4.
    ''' </summary>
    Public Theta_Lu As Double
    Public Deux_theta() As Single ' tableau comportant chaque valeur en 2teta  donc Tableau(0 to num valeur )
    Public Deux_theta_Offset As Single
    Public Code_Calibration As Integer
    Public Degre_Calibration As Integer
    Public Coef_Calibration(0 To 12) As Double
    ' Les  données expérimentales
    Public Nb_Donnees_lu As Long
    ''' <summary>
    ''' Parallel to Deux_theta, so index i is one measured point. read_bin sizes both arrays to
    ''' Nb_Donnees_lu, and write_JSON pairs them by index.
    ''' </summary>
    Public X_intensTOUT() As Single
    ' Pour les regions d'interett
    Public ROI_deb As Single
    Public ROI_fin As Single
    ''' <summary>
    ''' These are point indices into X_intensTOUT and Deux_theta, not angles; Fit_Bgd uses them
    ''' directly as loop bounds.
    ''' </summary>
    Public ROI_Indice_debut As Integer
    Public ROI_Indice_fin As Integer
    ''' <summary>
    ''' When greater than 1, write_bin writes only the peaks whose range lies inside Deux_theta_Ini
    ''' to Deux_theta_Fin, instead of the stored peak table.
    ''' </summary>
    Public Zone_Index As Integer

    ' Calcul des pics 
    Public I_Calcul() As Single
    Public DeuxTheta_Calcul() As Single

    ' les param du BackGround
    Public BkGd_type As Integer
    Public BkGd_degree As Integer
    ''' <summary>
    ''' Each zone is a pair of point indices, and both ends are excluded. Fit_Bgd takes point i when
    ''' debut(k) &lt; i &lt; fin(k) for any of the five slots k. read_bin fills unused slots with -1
    ''' in both arrays, and such a pair selects no point.
    ''' </summary>
    Public BkGd_zones_debut(0 To 4) As Integer
    Public BkGd_zones_fin(0 To 4) As Integer
    ''' <summary>
    ''' Fit_Bgd fills these with one value per point. It reallocates them only when they are missing
    ''' or shorter than Nb_Donnees_lu.
    ''' </summary>
    Public BkGd_2theta() As Single
    Public BkGd_intens() As Single
    ''' <summary>
    ''' The coefficients are stored highest power first: for degree d, entry 0 multiplies x^d and
    ''' entry d is the constant term.
    ''' </summary>
    Public BkGd_lescoeffs() As Double

    ' fichier de fit fff.fff
    Public Strip_K_alpha2 As Integer
    Public Smooth_Fit_Param As Single
    Public Lorentz_Polarisation As Integer
    Public Absorbtion_Correction As Integer
    Public I_Smooth() As Single

    ' Les phases
    Public Phases As New List(Of Structure_Phase)
    ''' <summary>
    ''' Copy_Fit_Parameters copies the per-phase fit arrays only when this is above 0, while
    ''' write_bin and read_bin handle all four slots whatever its value.
    ''' </summary>
    Public Fit_nb_phase As Integer
    ''' <summary>
    ''' read_bin and write_bin resize this to one entry per phase. read_bin fills it with
    ''' detectCode_Phase (1 to 7, 0 if unknown), and Copy_Fit_Parameters fills it from lattice
    ''' parameters through detectCode.
    ''' </summary>
    Public Code_Phase(0 To 3) As Integer
    ''' <summary>
    ''' The number of leading peak slots in use for each phase; write_JSON exports slots 0 to this
    ''' count minus 1.
    ''' </summary>
    Public Fit_nb_planParPhase(0 To 3) As Integer
    Public Fit_param_a(0 To 3) As Single '  paramétres des mailles
    Public fit_delta_param_a(0 To 3) As Single
    Public Fit_param_b(0 To 3) As Single
    Public fit_delta_param_b(0 To 3) As Single
    Public Fit_param_c(0 To 3) As Single
    Public fit_delta_param_c(0 To 3) As Single
    Public Fit_param_alpha(0 To 3) As Single
    Public fit_delta_param_alpha(0 To 3) As Single
    Public Fit_param_beta(0 To 3) As Single
    Public fit_delta_param_beta(0 To 3) As Single
    Public Fit_param_gamma(0 To 3) As Single
    Public fit_delta_param_gamma(0 To 3) As Single
    Public Fit_fact_form(0 To 3) As Single
    Public fit_delta_fact_form(0 To 3) As Single


    ''' <summary>
    ''' Indexed by phase, peak slot and Miller index. Every method here uses third indices 0, 1 and
    ''' 3 as h, k and l, and write_JSON labels them that way.
    ''' </summary>
    Public Fit_hkl(0 To 3, 0 To 9, 0 To 3) As Integer
    Public Fit_intens(0 To 3, 0 To 9) As Single
    Public fit_delta_intens(0 To 3, 0 To 9) As Single
    Public Fit_FWHM(0 To 3, 0 To 9) As Single
    Public fit_delta_FWHM(0 To 3, 0 To 9) As Single
    ''' <summary>
    ''' write_bin compares these peak bounds with Deux_theta_Ini and Deux_theta_Fin, so they are in
    ''' the same angular unit.
    ''' </summary>
    Public Fit_peak_deb(0 To 3, 0 To 9) As Single
    Public Fit_peak_fin(0 To 3, 0 To 9) As Single
    ''' <summary>
    ''' These fit-quality figures are written, read and copied as plain values; nothing here
    ''' computes them.
    ''' </summary>
    Public Fit_Wrp As Single
    Public Fit_Wrp_bas As Single
    Public Fit_R_exp As Single

    Public Fit_Wrp_BdF As Single
    Public Fit_Wrp_bas_BdF As Single
    Public Fit_R_exp_BdF As Single

    Public Fit_Loops As Integer
    Public Fit_Big_Loops As Integer
    Public Fit_Nb_Calls As Integer
    Public Fit_precision As Single
    Public Prof_Fit_OK As Boolean

    ''' <summary>
    ''' Writes the scan as one flat binary record to a file number the caller has already opened.
    ''' Each FilePut appends at the current position. Because read_bin reads values back purely by
    ''' position, any field added, removed or reordered here must be matched there. The caller opens
    ''' and closes the file.
    ''' </summary>
    Public Sub write_bin(Num_Fichier As Integer)
        ' Nb_Phases_Inter stays 0 and is written as the zone count when BkGd_zones_debut is
        ' Nothing.
        Dim i As Integer, Nb_Phases_Inter As Integer = 0
        Dim Type_char As Char = "x"
        FilePut(Num_Fichier, type_scan)
        FilePut(Num_Fichier, type_gonio)
        FilePut(Num_Fichier, type_optics)
        FilePut(Num_Fichier, type_detector)

        FilePut(Num_Fichier, Num_Manip)
        ' The comment, date, time and sample slots are written as runs of Type_char, 90, 10, 10
        ' and 240 of them, which keeps the widths read_bin reads.
        For i = 0 To 89
            FilePut(Num_Fichier, Type_char)
        Next i
        For i = 0 To 9
            FilePut(Num_Fichier, Type_char)
        Next i
        For i = 0 To 9
            FilePut(Num_Fichier, Type_char)
        Next i
        For i = 0 To 239
            FilePut(Num_Fichier, Type_char)
        Next i
        For i = 0 To tube.Length - 1
            FilePut(Num_Fichier, tube(i))
        Next
        ' Each wavelength is written as an 8-byte Double. Ratio_Long_Onde_Beta is left out because
        ' read_bin recomputes it from these values.
        FilePut(Num_Fichier, Long_Onde_Moy)
        FilePut(Num_Fichier, Long_Onde_Ka1)
        FilePut(Num_Fichier, Long_Onde_Ka2)
        FilePut(Num_Fichier, Long_Onde_Kb)
        FilePut(Num_Fichier, Ratio_Long_Onde)

        ' An array longer than four chars is replaced by "A" plus three spaces, so this field is
        ' written with four chars like tube.
        If Unite_Long_Onde.Length > 4 Then
            ReDim Unite_Long_Onde(0 To 3)
            Unite_Long_Onde(0) = "A"
            Unite_Long_Onde(1) = " "
            Unite_Long_Onde(2) = " "
            Unite_Long_Onde(3) = " "
            For i = 0 To Unite_Long_Onde.Length - 1
                FilePut(Num_Fichier, Unite_Long_Onde(i))
            Next
        Else
            For i = 0 To Unite_Long_Onde.Length - 1
                FilePut(Num_Fichier, Unite_Long_Onde(i))
            Next
        End If

        FilePut(Num_Fichier, kV)
        FilePut(Num_Fichier, mA)
        ' The phase count goes first so the reader knows how many phase blocks follow. Each
        ' block's content and width come from Structure_Phase.Write_Atomes, which must match
        ' Read_Atomes in read_bin.
        FilePut(Num_Fichier, Me.Phases.Count)
        Dim idxPhase As Integer = -1
        ' With no phases this becomes ReDim (0 To -1), an empty array.
        ReDim Code_Phase(0 To Me.Phases.Count - 1)
        For Each phaseitem In Me.Phases
            idxPhase += 1
            phaseitem.Write_Atomes(Num_Fichier)
        Next

        ' Gonio position, oscillation, step and angular range follow in a fixed order that
        ' read_bin repeats up to Vitesse.
        FilePut(Num_Fichier, Rayon_gonio)
        FilePut(Num_Fichier, X_gonio)
        FilePut(Num_Fichier, Y_gonio)
        FilePut(Num_Fichier, Z_gonio)
        FilePut(Num_Fichier, Osc_X_gonio)
        FilePut(Num_Fichier, Osc_Y_gonio)
        FilePut(Num_Fichier, Osc_Z_gonio)
        FilePut(Num_Fichier, Pas_Regulier)
        FilePut(Num_Fichier, Pas2theta)
        FilePut(Num_Fichier, Deux_theta_Ini)
        FilePut(Num_Fichier, Deux_theta_Fin)
        FilePut(Num_Fichier, Deux_theta_Offset)
        FilePut(Num_Fichier, Temps_PPas)
        FilePut(Num_Fichier, Vitesse)
        FilePut(Num_Fichier, largColl)
        FilePut(Num_Fichier, hautColl)
        FilePut(Num_Fichier, Phi)
        FilePut(Num_Fichier, Khi)
        FilePut(Num_Fichier, Theta_Lu)

        FilePut(Num_Fichier, BkGd_type)
        FilePut(Num_Fichier, BkGd_degree)
        ' The zone block is a count followed by that many begin indices and then the end indices;
        ' read_bin rejects any count above 5.
        If Not BkGd_zones_debut Is Nothing Then
            FilePut(Num_Fichier, BkGd_zones_debut.Count)

            ' Both loops run over their own array's Count, while read_bin reads the same count for
            ' both, so the two arrays need equal lengths.
            For i = 0 To BkGd_zones_debut.Count - 1
                FilePut(Num_Fichier, BkGd_zones_debut(i))
            Next i
            For i = 0 To BkGd_zones_fin.Count - 1
                FilePut(Num_Fichier, BkGd_zones_fin(i))
            Next i
        Else
            FilePut(Num_Fichier, Nb_Phases_Inter)
        End If

        FilePut(Num_Fichier, Strip_K_alpha2)
        FilePut(Num_Fichier, Smooth_Fit_Param)
        FilePut(Num_Fichier, Lorentz_Polarisation)
        FilePut(Num_Fichier, Absorbtion_Correction)
        FilePut(Num_Fichier, laMethode)

        FilePut(Num_Fichier, ROI_deb)
        FilePut(Num_Fichier, ROI_fin)
        FilePut(Num_Fichier, ROI_Indice_debut)
        FilePut(Num_Fichier, ROI_Indice_fin)


        ' The four phase slots follow, each with its lattice fit values and then exactly ten peak
        ' records. The record width is therefore the same in both branches below, whatever
        ' Fit_nb_phase or the peak counts hold.
        FilePut(Num_Fichier, Fit_nb_phase)
        For i = 0 To 3
            FilePut(Num_Fichier, Fit_param_a(i))
            FilePut(Num_Fichier, fit_delta_param_a(i))

            FilePut(Num_Fichier, Fit_param_b(i))
            FilePut(Num_Fichier, fit_delta_param_b(i))

            FilePut(Num_Fichier, Fit_param_c(i))
            FilePut(Num_Fichier, fit_delta_param_c(i))

            FilePut(Num_Fichier, Fit_param_alpha(i))
            FilePut(Num_Fichier, fit_delta_param_alpha(i))

            FilePut(Num_Fichier, Fit_param_beta(i))
            FilePut(Num_Fichier, fit_delta_param_beta(i))

            FilePut(Num_Fichier, Fit_param_gamma(i))
            FilePut(Num_Fichier, fit_delta_param_gamma(i))

            FilePut(Num_Fichier, Fit_fact_form(i))
            FilePut(Num_Fichier, fit_delta_fact_form(i))
            ' Under a zone index above 1, only the peaks that fit inside the current 2θ range are
            ' kept, packed to the front of the ten slots.
            If Zone_Index > 1 Then


                Dim le_debut As Single = Deux_theta_Ini
                Dim la_fin As Single = Deux_theta_Fin
                Dim tmpBegins(0 To 9) As Single
                Dim tmpEnds(0 To 9) As Single
                Dim tmpHKL(0 To 9, 0 To 3) As Integer
                Dim tmpIntens(0 To 9) As Single
                Dim tmpDelta_Intens(0 To 9) As Single
                Dim tmpFWHM(0 To 9) As Single
                Dim tmpDelta_FWHM(0 To 9) As Single

                ' The counter starts at -1, so the first kept peak lands in slot 0 and the number
                ' kept is the counter plus 1.
                Dim Fit_nb_planTotal As Integer = -1
                For j = 0 To 9
                    ' A peak is kept only when its whole range lies inside the scan range. For
                    ' example, with a range of 20 to 60, a peak from 30 to 32 is kept and a peak
                    ' from 58 to 61 is dropped.
                    If Fit_peak_deb(i, j) >= le_debut AndAlso Fit_peak_fin(i, j) <= la_fin Then
                        Fit_nb_planTotal += 1
                        tmpBegins(Fit_nb_planTotal) = Fit_peak_deb(i, j)
                        tmpEnds(Fit_nb_planTotal) = Fit_peak_fin(i, j)
                        tmpHKL(Fit_nb_planTotal, 0) = Fit_hkl(i, j, 0)
                        tmpHKL(Fit_nb_planTotal, 1) = Fit_hkl(i, j, 1)
                        tmpHKL(Fit_nb_planTotal, 3) = Fit_hkl(i, j, 3)

                        tmpIntens(Fit_nb_planTotal) = Fit_intens(i, j)
                        tmpDelta_Intens(Fit_nb_planTotal) = fit_delta_intens(i, j)
                        tmpFWHM(Fit_nb_planTotal) = Fit_FWHM(i, j)
                        tmpDelta_FWHM(Fit_nb_planTotal) = fit_delta_FWHM(i, j)

                    End If
                Next

                ' If peaks 0 and 2 are kept and peak 1 is not, the counter ends at 1 and 2 is
                ' written.
                FilePut(Num_Fichier, Fit_nb_planTotal + 1) ' car on commence a zero

                ' All ten temporary slots are written even when fewer were filled; unfilled slots
                ' hold zeros, so read_bin can read a fixed ten per phase.
                For j = 0 To 9
                    FilePut(Num_Fichier, tmpBegins(j))
                    FilePut(Num_Fichier, tmpEnds(j))
                    FilePut(Num_Fichier, tmpHKL(j, 0))
                    FilePut(Num_Fichier, tmpHKL(j, 1))
                    FilePut(Num_Fichier, tmpHKL(j, 3))
                    FilePut(Num_Fichier, tmpIntens(j))
                    FilePut(Num_Fichier, tmpDelta_Intens(j))
                    FilePut(Num_Fichier, tmpFWHM(j))
                    FilePut(Num_Fichier, tmpDelta_FWHM(j))
                Next

            Else


                ' Outside zone mode, the stored count and all ten peak slots are written
                ' unchanged.
                FilePut(Num_Fichier, Fit_nb_planParPhase(i))
                For j = 0 To 9
                    FilePut(Num_Fichier, Fit_peak_deb(i, j))
                    FilePut(Num_Fichier, Fit_peak_fin(i, j))
                    FilePut(Num_Fichier, Fit_hkl(i, j, 0))
                    FilePut(Num_Fichier, Fit_hkl(i, j, 1))
                    FilePut(Num_Fichier, Fit_hkl(i, j, 3))
                    FilePut(Num_Fichier, Fit_intens(i, j))
                    FilePut(Num_Fichier, fit_delta_intens(i, j))
                    FilePut(Num_Fichier, Fit_FWHM(i, j))
                    FilePut(Num_Fichier, fit_delta_FWHM(i, j))
                Next j

            End If
        Next i
        FilePut(Num_Fichier, Fit_Wrp)
        FilePut(Num_Fichier, Fit_Wrp_bas)
        FilePut(Num_Fichier, Fit_R_exp)
        FilePut(Num_Fichier, Fit_Loops)
        FilePut(Num_Fichier, Fit_Big_Loops)
        FilePut(Num_Fichier, Fit_Nb_Calls)
        FilePut(Num_Fichier, Fit_precision)

        ' The point count is a Long, so 8 bytes. FilePut with ArrayIsDynamic = False writes the
        ' array elements with no bounds descriptor, so the reader must size its arrays from this
        ' count first. With a count of 0 or less, only the count is written.
        If Nb_Donnees_lu > 0 Then
            FilePut(Num_Fichier, Nb_Donnees_lu)
            FilePut(Num_Fichier, X_intensTOUT, , False)
            FilePut(Num_Fichier, Deux_theta, , False)
        Else
            FilePut(Num_Fichier, Nb_Donnees_lu)
        End If
    End Sub

    ''' <summary>
    ''' Reads the record that write_bin lays out, from the current position of an open file number,
    ''' into this object's fields. The two explicit size checks throw InvalidDataException, as does
    ''' any FileGet failure. All errors land in the Catch, which only shows a message, so a failed
    ''' read leaves the object partly updated: fields read before the failure hold file values and
    ''' the rest keep their old ones.
    ''' </summary>
    Public Sub read_bin(Num_Fichier As Integer)
        Dim i As Integer,
            Nb_Phases_Inter As Integer


        Try

            FileGet(Num_Fichier, type_scan)
            FileGet(Num_Fichier, type_gonio)
            FileGet(Num_Fichier, type_optics)
            FileGet(Num_Fichier, type_detector)

            FileGet(Num_Fichier, Num_Manip)
            ' FileGet fills the existing fixed-size char arrays in place, one char per call.
            For i = 0 To 89
                FileGet(Num_Fichier, Commentaires(i))
            Next i

            For i = 0 To 9
                FileGet(Num_Fichier, Datte(i))
            Next i
            For i = 0 To 9
                FileGet(Num_Fichier, Heure(i))
            Next i

            For i = 0 To 239
                FileGet(Num_Fichier, Echantillon(i))
            Next i
            ' The unit field below is also read by the array's current length, as tube is here.
            For i = 0 To tube.Length - 1
                FileGet(Num_Fichier, tube(i))
            Next

            FileGet(Num_Fichier, Long_Onde_Moy)
            FileGet(Num_Fichier, Long_Onde_Ka1)
            FileGet(Num_Fichier, Long_Onde_Ka2)
            FileGet(Num_Fichier, Long_Onde_Kb)
            FileGet(Num_Fichier, Ratio_Long_Onde)
            ' Recomputed on every read, since the file holds only the four wavelengths and
            ' Ratio_Long_Onde.
            Ratio_Long_Onde_Beta = Ratio_Long_Onde * Long_Onde_Ka2 / Long_Onde_Ka1

            For i = 0 To Unite_Long_Onde.Length - 1
                FileGet(Num_Fichier, Unite_Long_Onde(i))
            Next

            FileGet(Num_Fichier, kV)
            FileGet(Num_Fichier, mA)

            ' LOF - Seek + 1 is the number of bytes left to read, because Seek is the 1-based
            ' position of the next read. A phase count above that cannot be genuine. For example,
            ' LOF 1000 and Seek 901 leave 100 bytes, so a count of 150 is rejected before any
            ' allocation.
            FileGet(Num_Fichier, Nb_Phases)
            If Nb_Phases < 0 OrElse Nb_Phases > LOF(Num_Fichier) - Seek(Num_Fichier) + 1 Then
                Throw New System.IO.InvalidDataException()
            End If
            'On Redimensionne le tableau Code_phase
            ReDim Code_Phase(0 To Nb_Phases - 1)
            'on vide la liste Phases (liste de type Structure_Phase
            Me.Phases.Clear()

            For i = 0 To Nb_Phases - 1
                'on creer l'element de la liste
                Dim un_Objet_Structure_Phase As New Structure_Phase
                ' Read_Atomes consumes this phase's bytes, so the read position after the loop
                ' depends on it matching Write_Atomes.
                un_Objet_Structure_Phase.Read_Atomes(Num_Fichier)
                'on rempli l'objet ainsi créer
                Me.Phases.Add(un_Objet_Structure_Phase)
                ' The code comes from the phase's space-group number, not from its lattice
                ' parameters.
                Code_Phase(i) = detectCode_Phase(un_Objet_Structure_Phase)
            Next


            FileGet(Num_Fichier, Rayon_gonio)
            FileGet(Num_Fichier, X_gonio)
            FileGet(Num_Fichier, Y_gonio)
            FileGet(Num_Fichier, Z_gonio)
            FileGet(Num_Fichier, Osc_X_gonio)
            FileGet(Num_Fichier, Osc_Y_gonio)
            FileGet(Num_Fichier, Osc_Z_gonio)
            FileGet(Num_Fichier, Pas_Regulier)
            FileGet(Num_Fichier, Pas2theta)
            FileGet(Num_Fichier, Deux_theta_Ini)
            FileGet(Num_Fichier, Deux_theta_Fin)
            FileGet(Num_Fichier, Deux_theta_Offset)
            FileGet(Num_Fichier, Temps_PPas)
            FileGet(Num_Fichier, Vitesse)
            ' The value read here is accepted only within a fixed range; anything outside it, for
            ' example 5, becomes 0.
            FileGet(Num_Fichier, TimeStamp)
            If TimeStamp < 1600000000.0 Or TimeStamp > 100000000000.0 Then TimeStamp = 0

            FileGet(Num_Fichier, Phi)
            FileGet(Num_Fichier, Khi)
            FileGet(Num_Fichier, Theta_Lu)

            ' A Single copy of the Double just read, for callers that work in Single.
            Theta_Lu_R4 = Theta_Lu
            FileGet(Num_Fichier, BkGd_type)
            FileGet(Num_Fichier, BkGd_degree)
            ' More than five zones cannot fit the five-slot arrays, so such a count is treated as
            ' corrupt.
            FileGet(Num_Fichier, Nb_Phases_Inter)
            If Nb_Phases_Inter > 5 Then
                Throw New System.IO.InvalidDataException()
            End If

            ' A count of 0 or less leaves both zone arrays as they were. Otherwise each array is
            ' reset to five -1 values and the first count slots are read. For example, a count of
            ' 2 fills slots 0 and 1 and leaves slots 2 to 4 at -1, which select nothing in
            ' Fit_Bgd.
            If Nb_Phases_Inter > 0 Then
                ReDim BkGd_zones_debut(0 To 4)
                ' The array literal replaces the array made by the ReDim above with a new
                ' five-element array.
                BkGd_zones_debut = {-1, -1, -1, -1, -1}
                For i = 0 To Nb_Phases_Inter - 1
                    FileGet(Num_Fichier, BkGd_zones_debut(i))
                Next i


                ReDim BkGd_zones_fin(0 To 4)
                BkGd_zones_fin = {-1, -1, -1, -1, -1}
                For i = 0 To Nb_Phases_Inter - 1
                    FileGet(Num_Fichier, BkGd_zones_fin(i))
                Next i

            End If

            FileGet(Num_Fichier, Strip_K_alpha2)
            FileGet(Num_Fichier, Smooth_Fit_Param)
            FileGet(Num_Fichier, Lorentz_Polarisation)
            FileGet(Num_Fichier, Absorbtion_Correction)

            FileGet(Num_Fichier, laMethode)    '0 - direct etection

            FileGet(Num_Fichier, ROI_deb)
            FileGet(Num_Fichier, ROI_fin)
            FileGet(Num_Fichier, ROI_Indice_debut)
            FileGet(Num_Fichier, ROI_Indice_fin)

            FileGet(Num_Fichier, Fit_nb_phase)
            ' write_bin always writes all 4 phase slots, so all 4 are read whatever Fit_nb_phase
            ' holds.
                For i = 0 To 3
                    FileGet(Num_Fichier, Fit_param_a(i))
                    FileGet(Num_Fichier, fit_delta_param_a(i))

                    FileGet(Num_Fichier, Fit_param_b(i))
                    FileGet(Num_Fichier, fit_delta_param_b(i))

                    FileGet(Num_Fichier, Fit_param_c(i))
                    FileGet(Num_Fichier, fit_delta_param_c(i))

                    FileGet(Num_Fichier, Fit_param_alpha(i))
                    FileGet(Num_Fichier, fit_delta_param_alpha(i))

                    FileGet(Num_Fichier, Fit_param_beta(i))
                    FileGet(Num_Fichier, fit_delta_param_beta(i))

                    FileGet(Num_Fichier, Fit_param_gamma(i))
                    FileGet(Num_Fichier, fit_delta_param_gamma(i))

                    FileGet(Num_Fichier, Fit_fact_form(i))
                    FileGet(Num_Fichier, fit_delta_fact_form(i))

                    ' The stored peak count is read before the ten peak slots of the same phase,
                    ' as write_bin writes it.
                    FileGet(Num_Fichier, Fit_nb_planParPhase(i))

                    For j = 0 To 9
                        FileGet(Num_Fichier, Fit_peak_deb(i, j))
                        FileGet(Num_Fichier, Fit_peak_fin(i, j))
                        FileGet(Num_Fichier, Fit_hkl(i, j, 0))
                        FileGet(Num_Fichier, Fit_hkl(i, j, 1))
                        FileGet(Num_Fichier, Fit_hkl(i, j, 3))
                        FileGet(Num_Fichier, Fit_intens(i, j))
                        FileGet(Num_Fichier, fit_delta_intens(i, j))
                        FileGet(Num_Fichier, Fit_FWHM(i, j))
                        FileGet(Num_Fichier, fit_delta_FWHM(i, j))
                    Next j
                Next i

            FileGet(Num_Fichier, Fit_Wrp)
            FileGet(Num_Fichier, Fit_Wrp_bas)
            FileGet(Num_Fichier, Fit_R_exp)
            FileGet(Num_Fichier, Fit_Loops)
            FileGet(Num_Fichier, Fit_Big_Loops)
            FileGet(Num_Fichier, Fit_Nb_Calls)
            FileGet(Num_Fichier, Fit_precision)

            ' Each point occupies 8 bytes, a Single intensity plus a Single angle, so the count
            ' may not exceed the remaining bytes divided by 8. For example, 8000 bytes left allow
            ' at most 1000 points.
            FileGet(Num_Fichier, Nb_Donnees_lu)
            If Nb_Donnees_lu > (LOF(Num_Fichier) - Seek(Num_Fichier) + 1) \ 8 Then
                Throw New System.IO.InvalidDataException()
            End If

            If Nb_Donnees_lu > 0 Then
                ' FileGet with ArrayIsDynamic = False reads exactly as many elements as the array
                ' already holds, so both arrays must be sized from the count before reading.
                ReDim X_intensTOUT(0 To Nb_Donnees_lu - 1)
                ReDim Deux_theta(0 To Nb_Donnees_lu - 1)
                FileGet(Num_Fichier, X_intensTOUT, , False)
                FileGet(Num_Fichier, Deux_theta, , False)
            End If


        Catch ex As Exception
            ' Every failure, including the InvalidDataException checks above, ends here with only
            ' this message; the caller gets no exception or return value.
            MsgBox("Erreur de lecture")
        End Try
    End Sub


    ''' <summary>
    ''' Builds a background curve over every measured point from the points that fall inside the
    ''' background zones. With degree 0 the background is a constant equal to the lowest zone
    ''' intensity. With a higher degree it is a polynomial fitted by fitpoly and evaluated at each
    ''' Deux_theta. In the cases where no fit is made, the background is zero. Results go to
    ''' BkGd_2theta and BkGd_intens, and any exception is caught and only reported.
    ''' </summary>
    Public Sub Fit_Bgd()


        Dim datas_a_fitter As New List(Of PointF)
        ' The local holds the polynomial degree; it sets both the coefficient count and the point
        ' threshold below.
        Dim Erreur As Integer = BkGd_degree
        Dim i As Long, tut As Double, deux As PointF

        Try

            ' A degree of d needs d + 1 coefficients.
            ReDim BkGd_lescoeffs(0 To Erreur)
            datas_a_fitter.Clear()


            Dim Nb_Val As Integer = 0
            If BkGd_2theta Is Nothing Then
                ReDim BkGd_2theta(0 To Nb_Donnees_lu - 1)
            ElseIf BkGd_2theta.Count < Nb_Donnees_lu Then
                ReDim BkGd_2theta(0 To Nb_Donnees_lu - 1)
            End If
            If BkGd_intens Is Nothing Then
                ReDim BkGd_intens(0 To Nb_Donnees_lu - 1)
            ElseIf BkGd_intens.Count < Nb_Donnees_lu Then
                ReDim BkGd_intens(0 To Nb_Donnees_lu - 1)
            End If

            For i = 0 To Nb_Donnees_lu - 1
                ' The five zone tests use And and Or, which do not short-circuit, so all five
                ' slots of both arrays are indexed for every point. A zone pair of 10 and 20
                ' selects points 11 to 19.
                If (i > BkGd_zones_debut(0) And i < BkGd_zones_fin(0)) Or
                            (i > BkGd_zones_debut(1) And i < BkGd_zones_fin(1)) Or
                            (i > BkGd_zones_debut(2) And i < BkGd_zones_fin(2)) Or
                            (i > BkGd_zones_debut(3) And i < BkGd_zones_fin(3)) Or
                            (i > BkGd_zones_debut(4) And i < BkGd_zones_fin(4)) Then
                    Nb_Val = Nb_Val + 1
                    deux.X = Deux_theta(i)
                    deux.Y = X_intensTOUT(i)
                    datas_a_fitter.Add(deux)


                End If
            Next

            If datas_a_fitter Is Nothing Then
                Exit Sub
            End If
            ' Degree 0 fits a constant, provided a background type is set and more than two zone
            ' points exist.
            If Erreur = 0 Then
                If BkGd_type > 0 And Nb_Val > 2 Then
                    ' Imini is reassigned below. The value that reaches BkGd_lescoeffs(0) is the
                    ' smallest Y among the zone points gathered above.
                    Dim Imini As Single = System.Linq.ParallelEnumerable.Min(System.Linq.ParallelEnumerable.AsParallel(Of Single)(X_intensTOUT))
                    Imini = X_intensTOUT(ROI_Indice_debut)
                    For i = Math.Max(ROI_Indice_debut - 1, 0) To ROI_Indice_fin - 1
                        If X_intensTOUT(i) < Imini Then
                            Imini = X_intensTOUT(i)
                        End If
                    Next i
                    ' Nb_Val > 2 guarantees that at least one zone point exists here.
                    deux = datas_a_fitter(0)
                    Imini = deux.Y
                    For Each dd In datas_a_fitter
                        If dd.Y < Imini Then
                            Imini = dd.Y
                        End If
                    Next
                    If Not BkGd_lescoeffs Is Nothing Then
                        BkGd_lescoeffs(0) = Imini
                        For i = 0 To Nb_Donnees_lu - 1
                            BkGd_intens(i) = BkGd_lescoeffs(0)
                            BkGd_2theta(i) = Deux_theta(i)
                        Next
                    End If
                Else
                    ' Without a background type, or with two or fewer zone points, the background
                    ' is zero at every point.
                    For i = 0 To Nb_Donnees_lu - 1
                        BkGd_2theta(i) = Deux_theta(i)
                        BkGd_intens(i) = 0
                    Next
                End If
            Else
                ' A polynomial fit needs more than twice its degree in zone points; degree 3, for
                ' example, needs at least 7.
                If BkGd_type > 0 And Nb_Val > 2 * Erreur Then
                    BkGd_lescoeffs = fitpoly(datas_a_fitter, Erreur, Nb_Val)

                    For i = 0 To Nb_Donnees_lu - 1
                        tut = 0
                        BkGd_2theta(i) = Deux_theta(i)
                        ' The sum pairs coefficient Erreur - j with x^j. For degree 2 this gives
                        ' c(2) + c(1)·x + c(0)·x², so with coefficients 1, 2, 3 and x = 2 the
                        ' background is 3 + 4 + 4 = 11.
                        For j = 0 To Erreur
                            tut = tut + BkGd_lescoeffs(Erreur - j) * (Deux_theta(i) ^ j)
                        Next j
                        BkGd_intens(i) = tut
                    Next

                Else
                    ' The same zero background as the degree-0 case, used when the type or point
                    ' count rules out a fit.
                    For i = 0 To Nb_Donnees_lu - 1
                        BkGd_2theta(i) = Deux_theta(i)
                        BkGd_intens(i) = 0
                    Next
                End If
            End If


        Catch ex As Exception
            MsgBox("erreur dans calcul BkG")
        End Try
    End Sub


    ''' <summary>
    ''' Maps a space-group number to one of the seven crystal systems, numbered 1 for triclinic
    ''' through 7 for cubic, using the standard space-group ranges. Trigonal (143–167) and hexagonal
    ''' (168–194) get separate codes. Numbers outside 1 to 230 fall through the Select and return
    ''' the initial 0.
    ''' </summary>
    Function detectCode_Phase(ByRef Phase As Structure_Phase) As Integer
        detectCode_Phase = 0
        Dim vale_esp_grp As Integer = Phase.Spatial_Grp
        Select Case vale_esp_grp

            Case 1 To 2
                Return 1
            Case 3 To 15
                Return 2
            Case 16 To 74
                Return 3
            Case 75 To 142
                Return 4
            Case 143 To 167
                Return 5
            Case 168 To 194
                Return 6
            Case 195 To 230
                Return 7
        End Select


    End Function

    ''' <summary>
    ''' Infers a lattice code from cell lengths and angles. Each test runs in turn and a later match
    ''' overwrites an earlier one. Comparisons use exact equality, so an angle of 89.999 does not
    ''' count as 90. For example, a=3, b=4, c=5 with all angles 90 sets 1, then 2, then 3, and
    ''' returns 3. The case a=b=4, c=6 with angles 90, 90 and 120 returns 6. The case a=b=c with 60°
    ''' angles matches nothing and returns 0.
    ''' </summary>
    Function detectCode(ByRef a As Single, ByRef b As Single, ByRef c As Single, ByRef alpha As Single, ByRef beta As Single, ByRef gamma As Single) As Integer
        detectCode = 0


        If a <> b And a <> c And b <> c Then detectCode = 1

        If a <> b And a <> c And b <> c Then
            If alpha = 90 And gamma = 90 Then detectCode = 2
        End If
        If a <> b And a <> c And b <> c Then
            If alpha = 90 And beta = 90 And gamma = 90 Then detectCode = 3
        End If

        ' When a equals b, b is not equal to c either, so the extra b <> c test in the next block
        ' adds no condition beyond a <> c.
        If a = b And a <> c Then
            If alpha = 90 And beta = 90 And gamma = 90 Then detectCode = 5
        End If

        If a = b And a <> c And b <> c Then
            If alpha = 90 And beta = 90 And gamma = 120 Then detectCode = 6
        End If
        If a = b And a = c Then
            If alpha = 90 And beta = 90 And gamma = 90 Then detectCode = 7
        End If


    End Function
    ''' <summary>
    ''' Copies this scan's phase models and fit settings into le_scan, replacing its phases,
    ''' background settings, ROI, fit results and wavelengths, while leaving its measured points and
    ''' header text unchanged.
    ''' </summary>
    Public Sub Copy_Fit_Parameters(ByRef le_scan As Scan)
        With le_scan
            .Phases.Clear()

            ' The code array gets one slot more than the phase count. Each code comes from the
            ' phase's lattice parameters through detectCode, not from its space group as in
            ' read_bin.
            ReDim .Code_Phase(0 To Me.Phases.Count)
            For i As Integer = 0 To Me.Phases.Count - 1
                ' The target receives the object DeepClone returns, not the list entry itself.
                Dim newPhase As Structure_Phase = Me.Phases(i).DeepClone
                .Phases.Add(newPhase)
                .Code_Phase(i) = detectCode(newPhase.latt_a, newPhase.Latt_b, newPhase.latt_c, newPhase.latt_al, newPhase.latt_be, newPhase.latt_ga)

            Next


            .Deux_theta_Ini = Me.Deux_theta_Ini
            .Deux_theta_Fin = Me.Deux_theta_Fin
            .BkGd_type = Me.BkGd_type
            .BkGd_degree = Me.BkGd_degree

            ' Zone arrays are reallocated to the source length and copied element by element, so
            ' the two scans do not share zone arrays.
            Dim le_max As Integer = Me.BkGd_zones_debut.Length
            If le_max > 0 Then
                ReDim .BkGd_zones_debut(0 To le_max - 1)
                For i As Integer = 0 To .BkGd_zones_debut.Count - 1
                    .BkGd_zones_debut(i) = Me.BkGd_zones_debut(i)
                Next
                ReDim .BkGd_zones_fin(0 To le_max - 1)
                For i As Integer = 0 To Me.BkGd_zones_fin.Count - 1
                    .BkGd_zones_fin(i) = Me.BkGd_zones_fin(i)
                Next
            End If

            .Strip_K_alpha2 = Me.Strip_K_alpha2
            .Smooth_Fit_Param = Me.Smooth_Fit_Param
            .Lorentz_Polarisation = Me.Lorentz_Polarisation
            .Absorbtion_Correction = Me.Absorbtion_Correction
            .laMethode = Me.laMethode


            .ROI_deb = Me.ROI_deb
            .ROI_fin = Me.ROI_fin
            .ROI_Indice_debut = Me.ROI_Indice_debut
            .ROI_Indice_fin = Me.ROI_Indice_fin

            .Fit_nb_phase = Me.Fit_nb_phase
            ' The per-phase lattice and peak values are copied only when the source has fit
            ' phases. Otherwise le_scan keeps its own values, though its count is still set to 0.
            If .Fit_nb_phase > 0 Then
                For i As Integer = 0 To 3

                    .Fit_param_a(i) = Me.Fit_param_a(i)
                    .fit_delta_param_a(i) = Me.fit_delta_param_a(i)
                    .Fit_param_b(i) = Me.Fit_param_b(i)
                    .fit_delta_param_b(i) = Me.fit_delta_param_b(i)
                    .Fit_param_c(i) = Me.Fit_param_c(i)
                    .fit_delta_param_c(i) = Me.fit_delta_param_c(i)
                    .Fit_param_alpha(i) = Me.Fit_param_alpha(i)
                    .fit_delta_param_alpha(i) = Me.fit_delta_param_alpha(i)
                    .Fit_param_beta(i) = Me.Fit_param_beta(i)
                    .fit_delta_param_beta(i) = Me.fit_delta_param_beta(i)
                    .Fit_param_gamma(i) = Me.Fit_param_gamma(i)
                    .fit_delta_param_gamma(i) = Me.fit_delta_param_gamma(i)
                    .Fit_fact_form(i) = Me.Fit_fact_form(i)
                    .fit_delta_fact_form(i) = Me.fit_delta_fact_form(i)

                    .Fit_nb_planParPhase(i) = Me.Fit_nb_planParPhase(i)
                    For j As Integer = 0 To 9
                        .Fit_peak_deb(i, j) = Me.Fit_peak_deb(i, j)
                        .Fit_peak_fin(i, j) = Me.Fit_peak_fin(i, j)
                        .Fit_hkl(i, j, 0) = Me.Fit_hkl(i, j, 0)
                        .Fit_hkl(i, j, 1) = Me.Fit_hkl(i, j, 1)
                        .Fit_hkl(i, j, 3) = Me.Fit_hkl(i, j, 3)
                        .Fit_intens(i, j) = Me.Fit_intens(i, j)
                        .fit_delta_intens(i, j) = Me.fit_delta_intens(i, j)
                        .Fit_FWHM(i, j) = Me.Fit_FWHM(i, j)
                        .fit_delta_FWHM(i, j) = Me.fit_delta_FWHM(i, j)
                    Next

                Next
            End If

            .Fit_Wrp = Me.Fit_Wrp
            .Fit_Wrp_bas = Me.Fit_Wrp_bas
            .Fit_R_exp = Me.Fit_R_exp
            .Fit_Loops = Me.Fit_Loops
            .Fit_Big_Loops = Me.Fit_Big_Loops
            .Fit_Nb_Calls = Me.Fit_Nb_Calls
            .Fit_precision = Me.Fit_precision
            .Long_Onde_Moy = Me.Long_Onde_Moy
            .Long_Onde_Ka1 = Me.Long_Onde_Ka1
            .Long_Onde_Ka2 = Me.Long_Onde_Ka2
            .Long_Onde_Kb = Me.Long_Onde_Kb
            .Ratio_Long_Onde = Me.Ratio_Long_Onde
            ' An array assignment copies the reference, so both scans share one unit array
            ' afterward and a change through either shows in the other.
            .Unite_Long_Onde = Me.Unite_Long_Onde

        End With

    End Sub
    ''' <summary>
    ''' Updates le_scan's lattice fit results and peak values from this scan, keeping le_scan's own
    ''' peak list. It runs only when le_scan, not this scan, has fit phases. The fit statistics at
    ''' the end are copied in every case.
    ''' </summary>
    Public Sub Copy_Fit_Parameters_Zones(ByRef le_scan As Scan)
        With le_scan

            If .Fit_nb_phase > 0 Then
                For i As Integer = 0 To 3

                    .Fit_param_a(i) = Me.Fit_param_a(i)
                    .fit_delta_param_a(i) = Me.fit_delta_param_a(i)
                    .Fit_param_b(i) = Me.Fit_param_b(i)
                    .fit_delta_param_b(i) = Me.fit_delta_param_b(i)
                    .Fit_param_c(i) = Me.Fit_param_c(i)
                    .fit_delta_param_c(i) = Me.fit_delta_param_c(i)
                    .Fit_param_alpha(i) = Me.Fit_param_alpha(i)
                    .fit_delta_param_alpha(i) = Me.fit_delta_param_alpha(i)
                    .Fit_param_beta(i) = Me.Fit_param_beta(i)
                    .fit_delta_param_beta(i) = Me.fit_delta_param_beta(i)
                    .Fit_param_gamma(i) = Me.Fit_param_gamma(i)
                    .fit_delta_param_gamma(i) = Me.fit_delta_param_gamma(i)
                    .Fit_fact_form(i) = Me.Fit_fact_form(i)
                    .fit_delta_fact_form(i) = Me.fit_delta_fact_form(i)
                    Dim j As Integer = 0, k As Integer = 0
                    For k = 0 To 9
                        ' A target slot is updated only when its h, k and l, third indices 0, 1
                        ' and 3, equal those of the source slot it is compared with. Its position
                        ' range, intensity and width are then copied, while its hkl and peak count
                        ' stay as they were.
                        If .Fit_hkl(i, k, 0) = Me.Fit_hkl(i, j, 0) AndAlso
                            .Fit_hkl(i, k, 1) = Me.Fit_hkl(i, j, 1) AndAlso
                            .Fit_hkl(i, k, 3) = Me.Fit_hkl(i, j, 3) Then
                            .Fit_peak_deb(i, k) = Me.Fit_peak_deb(i, j)
                            .Fit_peak_fin(i, k) = Me.Fit_peak_fin(i, j)
                            .Fit_intens(i, k) = Me.Fit_intens(i, j)
                            .fit_delta_intens(i, k) = Me.fit_delta_intens(i, j)
                            .Fit_FWHM(i, k) = Me.Fit_FWHM(i, j)
                            .fit_delta_FWHM(i, k) = Me.fit_delta_FWHM(i, j)

                        End If
                    Next
                Next
            End If

            .Fit_Wrp = Me.Fit_Wrp
            .Fit_Wrp_bas = Me.Fit_Wrp_bas
            .Fit_R_exp = Me.Fit_R_exp
            .Fit_Loops = Me.Fit_Loops
            .Fit_Big_Loops = Me.Fit_Big_Loops
            .Fit_Nb_Calls = Me.Fit_Nb_Calls
            .Fit_precision = Me.Fit_precision

        End With

    End Sub
    ''' <summary>
    ''' Appends one scan to an open text writer as a hand-built JSON object. It contains a "Scan
    ''' header" object, with a nested "Fit Parameters" object, and a "data" array of X/Y points.
    ''' Elements in each list get a trailing comma except the last one. dernier_scan decides whether
    ''' the closing brace carries a comma, so a caller can write several scans in a row inside an
    ''' enclosing JSON container.
    ''' </summary>
    Public Sub write_JSON(FILE_JSON As System.IO.StreamWriter, dernier_scan As Boolean)

        Dim sep As String
        sep = ","

        ' This opens both the outer scan object and the header object; both are closed after the
        ' fit peaks.
        FILE_JSON.WriteLine("{" & Chr(34) & "Scan header" & Chr(34) & ":{")
        FILE_JSON.WriteLine(Chr(34) & "scan type" & Chr(34) & ":" & type_scan & sep)
        FILE_JSON.WriteLine(Chr(34) & "goniometer" & Chr(34) & ":" & type_gonio & sep)
        FILE_JSON.WriteLine(Chr(34) & "optics" & Chr(34) & ":" & type_optics & sep)
        FILE_JSON.WriteLine(Chr(34) & "detector" & Chr(34) & ":" & type_detector & sep)

        ' The Char arrays are written without their Chr(0) padding, which JSON does not allow
        ' in a string.
        FILE_JSON.WriteLine(Chr(34) & "Sample" & Chr(34) & ":" & Chr(34) & New String(Commentaires).Replace(Chr(0), "") & Chr(34) & sep)
        FILE_JSON.WriteLine(Chr(34) & "Date" & Chr(34) & ":" & Chr(34) & New String(Datte).Replace(Chr(0), "") & Chr(34) & sep)
        FILE_JSON.WriteLine(Chr(34) & "Time" & Chr(34) & ":" & Chr(34) & New String(Heure).Replace(Chr(0), "") & Chr(34) & sep)

        FILE_JSON.WriteLine(Chr(34) & "Sample" & Chr(34) & ":" & Chr(34) & New String(Echantillon).Replace(Chr(0), "") & Chr(34) & sep)
        ' Numbers are written unquoted through ToString, while the char-array fields above are
        ' quoted strings.
        FILE_JSON.WriteLine(Chr(34) & "Lambda" & Chr(34) & ":" & Long_Onde_Moy.ToString & sep)
        FILE_JSON.WriteLine(Chr(34) & "Lambda_Ka1" & Chr(34) & ":" & Long_Onde_Ka1.ToString & sep)
        FILE_JSON.WriteLine(Chr(34) & "Lambda_Ka2" & Chr(34) & ":" & Long_Onde_Ka2.ToString & sep)
        FILE_JSON.WriteLine(Chr(34) & "Lambda_Kb" & Chr(34) & ":" & Long_Onde_Kb.ToString & sep)
        FILE_JSON.WriteLine(Chr(34) & "Ka1_Ka2 ration" & Chr(34) & ":" & Ratio_Long_Onde.ToString & sep)

        FILE_JSON.WriteLine(Chr(34) & "Units" & Chr(34) & ":" & Chr(34) & New String(Unite_Long_Onde).Replace(Chr(0), "") & Chr(34) & sep)

        FILE_JSON.WriteLine(Chr(34) & "Voltage" & Chr(34) & ":" & kV.ToString & sep)
        FILE_JSON.WriteLine(Chr(34) & "Current" & Chr(34) & ":" & mA.ToString & sep)

        'Structure_Phase
        Dim i As Integer = 0
        ' All phases but the last are written with a trailing comma inside the loop, and the last
        ' one separately without it. The block is skipped when the list is empty.
        If Phases.Count > 0 Then
            FILE_JSON.WriteLine(Chr(34) & "Phases" & Chr(34) & ":[")
            For i = 0 To Phases.Count - 2
                Dim une_phase As Structure_Phase = Phases(i)

                FILE_JSON.WriteLine("{" & Chr(34) & "a" & Chr(34) & ":" & une_phase.latt_a.ToString & sep &
                                    Chr(34) & "b" & Chr(34) & ":" & une_phase.Latt_b.ToString & sep &
                                    Chr(34) & "c" & Chr(34) & ":" & une_phase.latt_c.ToString & sep &
                                Chr(34) & "alpha" & Chr(34) & ":" & une_phase.latt_al.ToString & sep &
                                    Chr(34) & "beta" & Chr(34) & ":" & une_phase.latt_be.ToString & sep &
                                    Chr(34) & "gamma" & Chr(34) & ":" & une_phase.latt_ga.ToString & "}" & sep)
                une_phase = Nothing
            Next i
            i = Phases.Count - 1
            Dim une_phase1 As Structure_Phase = Phases(i)

            FILE_JSON.WriteLine("{" & Chr(34) & "a" & Chr(34) & ":" & une_phase1.latt_a.ToString & sep &
                                    Chr(34) & "b" & Chr(34) & ":" & une_phase1.Latt_b.ToString & sep &
                                    Chr(34) & "c" & Chr(34) & ":" & une_phase1.latt_c.ToString & sep &
                                Chr(34) & "alpha" & Chr(34) & ":" & une_phase1.latt_al.ToString & sep &
                                    Chr(34) & "beta" & Chr(34) & ":" & une_phase1.latt_be.ToString & sep &
                                    Chr(34) & "gamma" & Chr(34) & ":" & une_phase1.latt_ga.ToString & "}")

            une_phase1 = Nothing

            FILE_JSON.WriteLine("]" & sep)
        End If

        FILE_JSON.WriteLine(Chr(34) & "Gonio Radius" & Chr(34) & ":" & Rayon_gonio.ToString & sep)
        FILE_JSON.WriteLine(Chr(34) & "Gonio X" & Chr(34) & ":" & X_gonio.ToString & sep)
        FILE_JSON.WriteLine(Chr(34) & "Gonio Y" & Chr(34) & ":" & Y_gonio.ToString & sep)
        FILE_JSON.WriteLine(Chr(34) & "Gonio Z" & Chr(34) & ":" & Z_gonio.ToString & sep)
        FILE_JSON.WriteLine(Chr(34) & "Gonio Osc. X" & Chr(34) & ":" & Osc_X_gonio.ToString & sep)
        FILE_JSON.WriteLine(Chr(34) & "Gonio Osc. Y" & Chr(34) & ":" & Osc_Y_gonio.ToString & sep)
        FILE_JSON.WriteLine(Chr(34) & "Gonio Osc. Z" & Chr(34) & ":" & Osc_Z_gonio.ToString & sep)
        ' The JSON literals true and false are written rather than the Visual Basic text of the
        ' Boolean.
        If Pas_Regulier = True Then
            FILE_JSON.WriteLine(Chr(34) & "Regular Step" & Chr(34) & ":true" & sep)
        Else
            FILE_JSON.WriteLine(Chr(34) & "Regular Step" & Chr(34) & ":false" & sep)
        End If

        FILE_JSON.WriteLine(Chr(34) & "2Theta Step" & Chr(34) & ":" & Pas2theta.ToString & sep)
        FILE_JSON.WriteLine(Chr(34) & "2Theta Begin" & Chr(34) & ":" & Deux_theta_Ini.ToString & sep)
        FILE_JSON.WriteLine(Chr(34) & "2Theta End" & Chr(34) & ":" & Deux_theta_Fin.ToString & sep)
        FILE_JSON.WriteLine(Chr(34) & "2Theta Offset" & Chr(34) & ":" & Deux_theta_Offset.ToString & sep)

        FILE_JSON.WriteLine(Chr(34) & "Time per Step" & Chr(34) & ":" & Temps_PPas.ToString & sep)
        FILE_JSON.WriteLine(Chr(34) & "Speed" & Chr(34) & ":" & Vitesse.ToString & sep)
        FILE_JSON.WriteLine(Chr(34) & "Collimator width" & Chr(34) & ":" & largColl.ToString & sep)
        FILE_JSON.WriteLine(Chr(34) & "Collimator height" & Chr(34) & ":" & hautColl.ToString & sep)

        FILE_JSON.WriteLine(Chr(34) & "Phi" & Chr(34) & ":" & Phi.ToString & sep)
        FILE_JSON.WriteLine(Chr(34) & "Khi" & Chr(34) & ":" & Khi.ToString & sep)
        FILE_JSON.WriteLine(Chr(34) & "Theta" & Chr(34) & ":" & Theta_Lu.ToString & sep)

        FILE_JSON.WriteLine(Chr(34) & "Bkgd type" & Chr(34) & ":" & BkGd_type.ToString & sep)
        FILE_JSON.WriteLine(Chr(34) & "Bkgd degree" & Chr(34) & ":" & BkGd_degree.ToString & sep)
        ' As with the phases, zones 0 to Count - 2 get commas and the last zone closes the array
        ' on the same line.
        If Not BkGd_zones_debut Is Nothing Then
            FILE_JSON.WriteLine(Chr(34) & "Bkgd zones" & Chr(34) & ":[")
            For i = 0 To BkGd_zones_debut.Count - 2
                FILE_JSON.WriteLine("{" & Chr(34) & "begin" & Chr(34) & ":" & BkGd_zones_debut(i).ToString & sep &
                                Chr(34) & "end" & Chr(34) & ":" & BkGd_zones_fin(i).ToString & "}" & sep)
            Next i
            i = BkGd_zones_debut.Count - 1
            FILE_JSON.WriteLine("{" & Chr(34) & "begin" & Chr(34) & ":" & BkGd_zones_debut(i).ToString & sep &
                                Chr(34) & "end" & Chr(34) & ":" & BkGd_zones_fin(i).ToString & "}]" & sep)
        End If

        ' Fit Parameters is nested inside the header object, so three closing lines follow the
        ' peak list.
        FILE_JSON.WriteLine(Chr(34) & "Fit Parameters" & Chr(34) & ":{")

        FILE_JSON.WriteLine(Chr(34) & "Ka1 and Ka2" & Chr(34) & ":" & Strip_K_alpha2.ToString & sep)
        FILE_JSON.WriteLine(Chr(34) & "Smooth Fit" & Chr(34) & ":" & Smooth_Fit_Param.ToString & sep)
        FILE_JSON.WriteLine(Chr(34) & "Lorentz" & Chr(34) & ":" & Lorentz_Polarisation.ToString & sep)
        FILE_JSON.WriteLine(Chr(34) & "Absorbtion" & Chr(34) & ":" & Absorbtion_Correction.ToString & sep)
        FILE_JSON.WriteLine(Chr(34) & "Fit method" & Chr(34) & ":" & laMethode.ToString & sep)

        FILE_JSON.WriteLine(Chr(34) & "ROI begin" & Chr(34) & ":" & ROI_deb.ToString & sep)
        FILE_JSON.WriteLine(Chr(34) & "ROI end" & Chr(34) & ":" & ROI_fin.ToString & sep)
        ' The fit arrays are indexed by each phase's position in Phases, so slot i here belongs to
        ' Phases(i).
        If Phases.Count > 0 Then
            FILE_JSON.WriteLine(Chr(34) & "Fit Phases" & Chr(34) & ":[")

            For i = 0 To Phases.Count - 2
                FILE_JSON.WriteLine("{" & Chr(34) & "a" & Chr(34) & ":" & Fit_param_a(i).ToString & sep &
                                    Chr(34) & "delta a" & Chr(34) & ":" & fit_delta_param_a(i).ToString & sep &
                                    Chr(34) & "b" & Chr(34) & ":" & Fit_param_b(i).ToString & sep &
                                    Chr(34) & "delta b" & Chr(34) & ":" & fit_delta_param_b(i).ToString & sep &
                                    Chr(34) & "c" & Chr(34) & ":" & Fit_param_c(i).ToString & sep &
                                    Chr(34) & "delta c" & Chr(34) & ":" & fit_delta_param_c(i).ToString & sep &
                                    Chr(34) & "alpha" & Chr(34) & ":" & Fit_param_alpha(i).ToString & sep &
                                    Chr(34) & "delta alpha" & Chr(34) & ":" & fit_delta_param_alpha(i).ToString & sep &
                                    Chr(34) & "beta" & Chr(34) & ":" & Fit_param_beta(i).ToString & sep &
                                    Chr(34) & "delta beta" & Chr(34) & ":" & fit_delta_param_beta(i).ToString & sep &
                                    Chr(34) & "gamma" & Chr(34) & ":" & Fit_param_gamma(i).ToString & sep &
                                    Chr(34) & "delta gamma" & Chr(34) & ":" & fit_delta_param_gamma(i).ToString & "}" & sep)

            Next i
            i = Phases.Count - 1
            FILE_JSON.WriteLine("{" & Chr(34) & "a" & Chr(34) & ":" & Fit_param_a(i).ToString & sep &
                                    Chr(34) & "delta a" & Chr(34) & ":" & fit_delta_param_a(i).ToString & sep &
                                    Chr(34) & "b" & Chr(34) & ":" & Fit_param_b(i).ToString & sep &
                                    Chr(34) & "delta b" & Chr(34) & ":" & fit_delta_param_b(i).ToString & sep &
                                    Chr(34) & "c" & Chr(34) & ":" & Fit_param_c(i).ToString & sep &
                                    Chr(34) & "delta c" & Chr(34) & ":" & fit_delta_param_c(i).ToString & sep &
                                    Chr(34) & "alpha" & Chr(34) & ":" & Fit_param_alpha(i).ToString & sep &
                                    Chr(34) & "delta alpha" & Chr(34) & ":" & fit_delta_param_alpha(i).ToString & sep &
                                    Chr(34) & "beta" & Chr(34) & ":" & Fit_param_beta(i).ToString & sep &
                                    Chr(34) & "delta beta" & Chr(34) & ":" & fit_delta_param_beta(i).ToString & sep &
                                    Chr(34) & "gamma" & Chr(34) & ":" & Fit_param_gamma(i).ToString & sep &
                                    Chr(34) & "delta gamma" & Chr(34) & ":" & fit_delta_param_gamma(i).ToString & "}")
            FILE_JSON.WriteLine("]" & sep)
        End If

        ' Peaks of every phase go into one flat array, each tagged with its phase number counted
        ' from 1.
        FILE_JSON.WriteLine(Chr(34) & "Fit Peaks" & Chr(34) & ":[")
        For i = 0 To Phases.Count - 1

            For j = 0 To Fit_nb_planParPhase(i) - 1
                ' Only the final peak of the final phase is written without a comma, and the jump
                ' to the label skips the comma version below.
                If i = Phases.Count - 1 And j = Fit_nb_planParPhase(i) - 1 Then

                    FILE_JSON.WriteLine("{" & Chr(34) & "Phase" & Chr(34) & ":" & (i + 1).ToString & sep &
                                Chr(34) & "begin" & Chr(34) & ":" & Fit_peak_deb(i, j).ToString & sep &
                                Chr(34) & "end" & Chr(34) & ":" & Fit_peak_fin(i, j).ToString & sep &
                                Chr(34) & "h" & Chr(34) & ":" & Fit_hkl(i, j, 0).ToString & sep &
                                Chr(34) & "k" & Chr(34) & ":" & Fit_hkl(i, j, 1).ToString & sep &
                                Chr(34) & "l" & Chr(34) & ":" & Fit_hkl(i, j, 3).ToString & sep &
                                Chr(34) & "intens" & Chr(34) & ":" & Fit_intens(i, j).ToString & sep &
                                Chr(34) & "delta intens" & Chr(34) & ":" & fit_delta_intens(i, j).ToString & sep &
                                Chr(34) & "FWHM" & Chr(34) & ":" & Fit_FWHM(i, j).ToString & sep &
                                Chr(34) & "delta FWHM" & Chr(34) & ":" & fit_delta_FWHM(i, j).ToString & "}")
                    GoTo 189
                End If
                FILE_JSON.WriteLine("{" & Chr(34) & "Phase" & Chr(34) & ":" & (i + 1).ToString & sep &
                                Chr(34) & "begin" & Chr(34) & ":" & Fit_peak_deb(i, j).ToString & sep &
                                Chr(34) & "end" & Chr(34) & ":" & Fit_peak_fin(i, j).ToString & sep &
                                Chr(34) & "h" & Chr(34) & ":" & Fit_hkl(i, j, 0).ToString & sep &
                                Chr(34) & "k" & Chr(34) & ":" & Fit_hkl(i, j, 1).ToString & sep &
                                Chr(34) & "l" & Chr(34) & ":" & Fit_hkl(i, j, 3).ToString & sep &
                                Chr(34) & "intens" & Chr(34) & ":" & Fit_intens(i, j).ToString & sep &
                                Chr(34) & "delta intens" & Chr(34) & ":" & fit_delta_intens(i, j).ToString & sep &
                                Chr(34) & "FWHM" & Chr(34) & ":" & Fit_FWHM(i, j).ToString & sep &
                                Chr(34) & "delta FWHM" & Chr(34) & ":" & fit_delta_FWHM(i, j).ToString & "}" & sep)

189:
            Next j

        Next i
        ' These three lines close the peak array, the Fit Parameters object and the header object;
        ' the header is followed by a comma because data comes next.
        FILE_JSON.WriteLine("]")
        FILE_JSON.WriteLine("}")
        FILE_JSON.WriteLine("}" & sep)
        FILE_JSON.WriteLine(Chr(34) & "data" & Chr(34) & ":[")
        ' X is rounded to three decimals, so 25.12345 is written as 25.123; Y is written
        ' unrounded.
        For i = 0 To X_intensTOUT.Length - 2
            FILE_JSON.WriteLine("{" & Chr(34) & "X" & Chr(34) & ":" & Math.Round(Deux_theta(i), 3).ToString & "," & Chr(34) & "Y" & Chr(34) & ":" & X_intensTOUT(i).ToString & "}" & sep)
        Next i
        i = X_intensTOUT.Length - 1
        FILE_JSON.WriteLine("{" & Chr(34) & "X" & Chr(34) & ":" & Math.Round(Deux_theta(i), 3).ToString & "," & Chr(34) & "Y" & Chr(34) & ":" & X_intensTOUT(i).ToString & "}")
        FILE_JSON.WriteLine("]")
        ' The last scan closes without a comma so that the enclosing JSON stays valid.
        If dernier_scan Then
            FILE_JSON.WriteLine("}")
        Else
            FILE_JSON.WriteLine("}" & sep)
        End If

    End Sub

    Public Sub write_text(Num_Fichier As Integer)
    End Sub


End Class
