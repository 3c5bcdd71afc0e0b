Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Text
Imports Accord.Math.Optimization

Partial Public Class PROF

    '****************************************************
    'Lecture du fichier en .DT2 version LM_EM2
    '****************************************************
    Sub readDT2(ByVal Num_Fich As Integer)
        Dim i As Integer
        Dim num_scan, nb_interm As Integer
        Dim lundi, mardi, jeudi, vendredi As Integer
        Dim larg_col0, haut_col0, dist_0 As Double
        Dim theta_lecture, variation_theta As Double
        Dim no_dessin As Single
        Dim nb_donnees As Integer
        Dim bidon As Char
        Dim un_char As Char
        Dim longueur As Single

        Dim deux_theta_LU As Double
        Dim pas_2_theta As Single
        Dim nom_tube As String
        Dim code_tube As UInteger

        Dim Nb_Donnees_gardees, pas_2theta_int As Integer
        Dim toto As String
        Dim intens_nette As Double
        Dim Titre As String
        Dim titre_range As Single
        Dim nb_scan_lu As New Integer
        Dim niveauBKgd As Single
        Dim l_char(9) As Char

        'Gestion du VariAble STRAIN AVEC
        Avec_Strain = False

        'Initialisation de l'information liée au nombre de zones :
        Me.NB_Zones = 1

        '****************************************************************************
        'lecture de l'entête avec les informations  générales sur le lot de données :
        '******************************************************************************

        'Lecture de l'entete sur 10 lignes de 70 caractères : 
        '                                     (indices du tabelau Entete corressopndant aux lignes en version VB6 : 0 à 9)
        For i = 0 To 9
            ' Every FileGet continues from the current file position, so the order and type of
            ' each read in this method define the file layout. Removing or reordering a read whose
            ' value is discarded shifts every later field.
            FileGet(Num_Fich, Entete(i))
        Next

        '************** Zone 2 (ligne 11 du fichier .DT2 sous VB6) ****************
        'lecture du nombre de scans contenus dans le fichier :
        FileGet(Num_Fich, Nb_Scans)

        'redimensionnement des angles d'Euler en fonctiion du nombre de scans
        ReDim khi(Nb_Scans - 1)
        ' Both angle arrays hold one entry per scan, indexed from 0.
        ReDim phi(Nb_Scans - 1)

        ' *************************************************************************
        '               lecture des scans 1 par 1
        '                  creation d'un nouvel élément dans la collection
        ' *************************************************************************

        'lecture de l'entête de chaque scan
        ' 3 premiers octets pour le numéro de scan :
        'inversion de l'ordre des octets : bidon est un code de la version car autre que scan écrit

        For i = 0 To 3
            ' These four characters are skipped once, between the scan count and the first scan,
            ' not before each scan.
            FileGet(Num_Fich, bidon)
        Next


        'lecture de chaque scan :
        For num_scan = 1 To Nb_Scans

            ' The progress bar is refreshed only every tenth scan.
            If (num_scan Mod 10 = 0) Then active_PGB(num_scan, Nb_Scans, 0, 0)

            ' A new Scan is created on each pass so that each element added to les_scans is its
            ' own object.
            Dim un_scan As New Scan

            FileGet(Num_Fich, nb_interm)
            ' Every dialog result leaves the method. Scans already added stay in les_scans, and
            ' the summary header below is not filled.
            If nb_interm <> num_scan Then
                Dim toto1 As New MessageBox("Error during reading the data scan number: " & num_scan.ToString, False, False, "echec")

                Select Case toto1.ShowDialog()
                    Case Windows.Forms.DialogResult.Yes
                        Exit Sub
                    Case Windows.Forms.DialogResult.No
                        Exit Sub
                    Case Else
                        Exit Sub
                End Select
            End If

            With un_scan
                .Code_Calibration = 0 'quelconque
                .Zone_Index = 1 'quelconque
                ' lecture des informations du scan

                'Lecture sur 4,3  
                FileGet(Num_Fich, lundi)
                FileGet(Num_Fich, mardi)
                FileGet(Num_Fich, jeudi)
                FileGet(Num_Fich, vendredi)
                FileGet(Num_Fich, .Num_Manip)

                'lecture sur 90*1
                For i = 0 To 89
                    ' Exactly 90, 10, 10 and 240 characters are read for comments, date, time and
                    ' sample, matching the copy loops at the end.
                    FileGet(Num_Fich, .Commentaires(i))
                Next

                'lecture sur 10*1
                For i = 0 To 9
                    FileGet(Num_Fich, .Datte(i))
                Next

                For i = 0 To 9
                    FileGet(Num_Fich, .Heure(i))
                Next

                'lecture sur 240*1
                For i = 0 To 239
                    FileGet(Num_Fich, .Echantillon(i))
                Next

                'lecture sur 4 (r4)
                FileGet(Num_Fich, .Theta_Lu_R4)
                ' Theta_Lu takes the value read as a single-precision float.
                .Theta_Lu = .Theta_Lu_R4

                'lecture sur 4 (r4 inutils) et 2(i2)
                FileGet(Num_Fich, no_dessin)
                ' Two consecutive single reads skip two fields; only the last value stays in
                ' no_dessin.
                FileGet(Num_Fich, no_dessin)
                FileGet(Num_Fich, nb_interm)
                ' Only the low byte of the value read is kept. For example, 258 (&H0102) becomes
                ' 2. The next read overwrites it, so what matters here is the file position it
                ' advances.
                nb_interm = System.BitConverter.GetBytes(nb_interm)(0)
                FileGet(Num_Fich, nb_interm)
                nb_interm = System.BitConverter.GetBytes(nb_interm)(0)

                'lecture sur 4  (r4)
                FileGet(Num_Fich, .Temps_PPas)

                'lecture sur 1,1 inutils (c1)
                FileGet(Num_Fich, bidon)
                FileGet(Num_Fich, bidon)

                'lecture sur 4 (r8)
                FileGet(Num_Fich, .Rayon_gonio)

                'lecture sur 4,4,4,4,1  (r4 inutils)
                FileGet(Num_Fich, no_dessin)
                FileGet(Num_Fich, no_dessin)
                'lecture sur 4 (r4)
                FileGet(Num_Fich, .Pas2theta)
                ' The step is kept locally for the regular-grid branch when no direct-read lines
                ' are given.
                pas_2_theta = .Pas2theta

                'lecture sur 4 (r4) directe
                FileGet(Num_Fich, .Khi)
                ' Scans are numbered from 1 while khi and phi are 0-based, hence num_scan - 1.
                khi(num_scan - 1) = .Khi

                'lecture sur 4 (r4) directe
                FileGet(Num_Fich, .Phi)
                phi(num_scan - 1) = .Phi

                'lecture sur 2 (i2) inutil
                FileGet(Num_Fich, nb_interm)

                'lecture sur 4 (r4)
                FileGet(Num_Fich, .Vitesse)

                'lecture sur 2 | inutils (i2)
                FileGet(Num_Fich, nb_interm)

                'lecture sur 2 (i2)
                FileGet(Num_Fich, nb_interm)
                ' This count sizes every per-scan data, background and fit vector below.
                .Nb_Donnees_lu = nb_interm

                'Le nombre de données en enrtée est fixé à 1 pour pouvoir dimentionner le vecteur de lecture
                FileGet(Num_Fich, nb_interm)

                'lecture sur 4 x 2 r4(=2 i2 -> n din lu  et ncol par ligne)  
                FileGet(Num_Fich, .largColl)
                FileGet(Num_Fich, .hautColl)

                'lecture sur 4 (r4)넒foctualité de l'impact source
                FileGet(Num_Fich, no_dessin)

                'lecture sur 4 (r4) : 濒arge  foyer source
                FileGet(Num_Fich, no_dessin)

                'lecture sur 4 (r4) : 쒀auteur du foyer source
                FileGet(Num_Fich, no_dessin)

                'lecture sur 2 (i2) : 赫ole source
                FileGet(Num_Fich, nb_interm)

                'lecture sur 2 (i2) : 爵le de Soller source
                FileGet(Num_Fich, nb_interm)

                'lecture sur 2 (i2) :  㬨ente du détecteur
                FileGet(Num_Fich, nb_interm)

                'lecture sur 2 (i2) :  쬩le de Soller du détecteur
                FileGet(Num_Fich, nb_interm)

                'lecture sur 10*1 : 츠ode phase 1 
                For i = 0 To 9
                    ' The same buffer is reused for all three ten-character fields, so only the
                    ' file position advances.
                    FileGet(Num_Fich, l_char(i))
                Next

                'lecture sur 2 : gulation de puissance : 濒ield ou 뀯urrent
                FileGet(Num_Fich, nb_interm)

                'lecture sur 10*1 : Type de la phase 1 (큐u , aš etc..)
                For i = 0 To 9
                    FileGet(Num_Fich, l_char(i))
                Next

                'lecture sur 2 : énérateur displacement ou sealed
                FileGet(Num_Fich, nb_interm)

                'lecture sur 10*1 : Cartousche selectionné en postion 1
                For i = 0 To 9
                    FileGet(Num_Fich, l_char(i))
                Next

                'lecture sur 2 (i2) : 츠haton ou pomme de terre
                FileGet(Num_Fich, nb_interm)

                'lecture sur 4,4 : 벡acité de la source
                FileGet(Num_Fich, .kV)
                FileGet(Num_Fich, .mA)

                'lecture sur 1*4 : Nom du tube RX
                For i = 0 To 3
                    FileGet(Num_Fich, .tube(i))
                Next
                ' The wavelength unit is set to "A", padded with spaces to four characters,
                ' whatever the tube.
                .Unite_Long_Onde(0) = "A"c
                .Unite_Long_Onde(1) = " "c
                .Unite_Long_Onde(2) = " "c
                .Unite_Long_Onde(3) = " "c

                ' The four tube characters are matched exactly, including case and space position.
                ' A name not listed leaves the wavelength fields as the Scan object holds them.
                nom_tube = .tube(0) & .tube(1) & .tube(2) & .tube(3)

                Select Case nom_tube
                    Case "Cu  ", "CU  ", "  Cu", " Cu ", " CU ", "  CU", "Cuam", "CUam"
                        .Long_Onde_Moy = 1.541847974
                        .Long_Onde_Ka1 = 1.540573922
                        .Long_Onde_Ka2 = 1.54440241
                        .Long_Onde_Kb = 1.392228664
                        .Ratio_Long_Onde = 0.5
                        .Ratio_Long_Onde_Beta = 0.3
                    Case "Co  ", "CO  ", "  Co", " Co ", " CO ", "  CO", "Coam", "COam"
                        .Long_Onde_Moy = 1.790272787
                        .Long_Onde_Ka1 = 1.788979441
                        .Long_Onde_Ka2 = 1.792865096
                        .Long_Onde_Kb = 1.620800504
                        .Ratio_Long_Onde = 0.5
                        .Ratio_Long_Onde_Beta = 0.3
                    Case "Cr  ", "CR  ", "  Cr", " Cr ", " CR ", "  CR", "Cram", "CRam"
                        .Long_Onde_Moy = 2.29102044
                        .Long_Onde_Ka1 = 2.289721352
                        .Long_Onde_Ka2 = 2.293623043
                        .Long_Onde_Kb = 2.084883911
                        .Ratio_Long_Onde = 0.5
                        .Ratio_Long_Onde_Beta = 0.3
                    Case "Fe  ", "FE  ", "  Fe", " Fe ", " FE ", "  FE", "Feam", "FEam"
                        .Long_Onde_Moy = 1.937368089
                        .Long_Onde_Ka1 = 1.936057116
                        .Long_Onde_Ka2 = 1.939995368
                        .Long_Onde_Kb = 1.756621583
                        .Ratio_Long_Onde = 0.5
                        .Ratio_Long_Onde_Beta = 0.3
                    Case "Mo  ", "MO  ", "  Mo", " Mo ", " MO ", "  MO", "Moam", "MOam"
                        .Long_Onde_Moy = 0.710729639
                        .Long_Onde_Ka1 = 0.709305958
                        .Long_Onde_Ka2 = 0.713594217
                        .Long_Onde_Kb = 0.632293468
                        .Ratio_Long_Onde = 0.5
                        .Ratio_Long_Onde_Beta = 0.3
                    Case "Ag  ", "AG  ", "  Ag", " Ag ", " AG ", "  AG", "Agam", "AGam"
                        .Long_Onde_Moy = 0.560867988
                        .Long_Onde_Ka1 = 0.559411846
                        .Long_Onde_Ka2 = 0.563803131
                        .Long_Onde_Kb = 0.497073257
                        .Ratio_Long_Onde = 0.5
                        .Ratio_Long_Onde_Beta = 0.3
                    Case "V   ", "v   ", "   V", " v  ", " V  ", "   v", "Vam ", "vam "
                        .Long_Onde_Moy = 2.504848798
                        .Long_Onde_Ka1 = 2.503574169
                        .Long_Onde_Ka2 = 2.507401954
                        .Long_Onde_Kb = 2.28441819
                        .Ratio_Long_Onde = 0.5
                        .Ratio_Long_Onde_Beta = 0.3
                    ' For this name all four wavelengths are equal.
                    Case "Sy  "
                        .Long_Onde_Moy = 0.120034
                        .Long_Onde_Ka1 = 0.120034
                        .Long_Onde_Ka2 = 0.120034
                        .Long_Onde_Kb = 0.120034
                        .Ratio_Long_Onde = 0.5
                        .Ratio_Long_Onde_Beta = 0.3
                End Select

                'lecture sur 4 (r4) : largeur imte en sortie 鉁
                FileGet(Num_Fich, no_dessin)

                'lecture sur 4 (r4) : calcul du décalage optimal du scale pour faire partir le scale à 0
                FileGet(Num_Fich, .Rayon_gonio)

                'lecture sur 58*1
                For i = 0 To 57
                    FileGet(Num_Fich, un_char)
                Next

                '*****************************************************
                ' debut - lecture des donnees experimentales
                '*****************************************************
                If .Nb_Donnees_lu < 3 Then
                    ' A message is shown and reading stops. The data arrays below are sized
                    ' from this count, and Deux_theta(2) is read further down.
                    MsgBox("Nombre de données inferieur à 3 pour le scan : " & num_scan)
                    Exit Sub
                End If

                '***** lors de la lecture des fichiers anciens DT2, on force
                '*****  lecture des données et angles acquis.
                'en mémoire tampon (memmory), pas de intensité corrigées encore enregistrées
                ReDim .X_intensTOUT(0 To .Nb_Donnees_lu - 1)

                'init du vecteur 2theta
                ReDim .Deux_theta(0 To .Nb_Donnees_lu - 1)

                ' Reading into an array fills it to its current size, so the ReDim just above sets
                ' how many intensities are consumed: exactly Nb_Donnees_lu.
                FileGet(Num_Fich, .X_intensTOUT)


                'lecture sur 12*1 : Nom du fichier de correction pour la calibration
                For i = 0 To 11
                    FileGet(Num_Fich, .Nom_Fichier_Calibration(i))
                Next
                '*****************************************************
                ' fin - lecture des donnees experimentales
                '*****************************************************

                '*****************************************************
                ' debut - lecture et calcul du théta et des calibrations
                '  par extrapolation
                '*****************************************************

                'l'information du code de calibration est indissociable de celle de 2theta liée au scan
                'Comme la condition du nombre de scans lus egal à 1 est générique, Nombre de scan Lus = 1
                'quand on passe ici.Cette ligne et la suivante sont donc un peu inutiles.
                If .Code_Calibration = 0 Then
                    ' Code_Calibration is set to 0 at the start of this With block, so this branch
                    ' is always taken and the Else branch never runs here.
                    FileGet(Num_Fich, .Degre_Calibration)
                    'lecture des parametres de calibration
                    For i = 0 To 12
                        FileGet(Num_Fich, .Coef_Calibration(i))
                    Next

                    Dim Inter_0 As Double
                    Dim nbLignesLues_directRead_DT2 As Double
                    '**************** Mode de lecture des angles 2 theta : version avec extrapolation 2theta ******************************

                    FileGet(Num_Fich, Inter_0)
                    FileGet(Num_Fich, nbLignesLues_directRead_DT2)

                    'lecture du détecteur : le mot clé d'origine DE FICHIER .DT2 est nbLignesLues_directRead : ce nombre
                    'de lignes lues en direct de la ligne de données
                    If (nbLignesLues_directRead_DT2) < 1 Then
                        For i = 0 To .Nb_Donnees_lu - 1

                            ' This gives a regular grid from Inter_0 with the step read earlier.
                            ' For example, Inter_0 = 20 and step 0.02 give 20.06 at i = 3.
                            .Deux_theta(i) = Inter_0 + i * pas_2_theta
                        Next

                    Else
                        For i = 0 To .Nb_Donnees_lu - 1
                            'Calcul du 2theta :
                            .Deux_theta(i) = .Coef_Calibration(0)

                            For num_coef_calibr = 1 To .Degre_Calibration

                                ' 2theta is a polynomial in the 1-based channel number n = i + 1:
                                ' c0 + c1*n + c2*n^2 + ... With c0 = 10, c1 = 0.01 and degree 1,
                                ' the first point gives 10.01. Only coefficients 0 to 12 are read,
                                ' so the degree must not exceed 12.
                                .Deux_theta(i) = .Deux_theta(i) + .Coef_Calibration(num_coef_calibr) * (i + 1) ^ (num_coef_calibr)

                            Next num_coef_calibr

                        Next

                    End If

                Else

                    'lecture sur 1    
                    FileGet(Num_Fich, nb_interm)

                    'lecture des theta et calcul des calibrations
                    For i = 1 To 30
                        FileGet(Num_Fich, no_dessin)
                    Next
                End If

                '*****************************************************
                ' fin - lecture des theta et calcul des calibrations
                '*****************************************************

                'lecture sur 139*1
                For i = 0 To 139
                    ' The loop runs from 0 to 139, so it consumes 140 characters.
                    FileGet(Num_Fich, un_char)
                Next

                'lecture sur 1 (i2) : 꼂ode d'acquisition : vide (pas de mesure)
                FileGet(Num_Fich, nb_interm)

                'les champs écrits dans le fichoer laSerie.lst doivent être congruents avec 
                'les vecteurs intensite . des fichiers *.dt syr disque.
                Nb_Donnees_lu = .Nb_Donnees_lu
                ' The flag is False even when the regular Inter_0 + i * step grid was used.
                .Pas_Regulier = False
                ' Both ends come from the computed 2theta vector, so they follow whichever branch
                ' built it.
                .Deux_theta_Ini = .Deux_theta(0)
                .Deux_theta_Fin = .Deux_theta(.Nb_Donnees_lu - 1)

            End With

            'ajout des ciments  de calculs des intensités :
            'init du vecteur intensité du bkgd
            ReDim un_scan.BkGd_intens(0 To un_scan.Nb_Donnees_lu - 1)

            'init du vecteur 2theta du bkgd
            ReDim un_scan.BkGd_2theta(0 To un_scan.Nb_Donnees_lu - 1)

            'init du vecteur intensité de la somme des profils :
            ReDim un_scan.I_Calcul(0 To un_scan.Nb_Donnees_lu - 1)

            'init du vecteur 2theta de la somme des profils :
            ReDim un_scan.DeuxTheta_Calcul(0 To un_scan.Nb_Donnees_lu - 1)

            'init du vecteur intensité du bkgd
            ReDim un_scan.BkGd_intens(0 To un_scan.Nb_Donnees_lu - 1)

            'init du vecteur 2theta du bkgd
            ReDim un_scan.BkGd_2theta(0 To un_scan.Nb_Donnees_lu - 1)

            ' with scan
            With un_scan
                ' The fit settings are fixed defaults here and are not taken from the file.
                .Fit_Nb_Calls = 5000
                .Fit_Loops = 5
                .Fit_Big_Loops = 5
                .Fit_precision = 0.00001
                ' Every phase slot gets the same defaults. Fit_hkl index 2 is not set here.
                For k = 0 To .Code_Phase.Length - 1
                    .Code_Phase(k) = &H7
                    .fit_delta_param_a(k) = 0.5
                    .fit_delta_param_b(k) = 0.5
                    .fit_delta_param_c(k) = 0.5
                    .fit_delta_param_alpha(k) = 0.5
                    .fit_delta_param_beta(k) = 0.5
                    .fit_delta_param_gamma(k) = 0.5
                    .fit_delta_fact_form(k) = 0.002
                    'passge  du code 3 pour que le deuxieme code du Fit_code_racine (indice 1 soit =1. => adresse de la racine
                    .Fit_nb_planParPhase(k) = &H1     '(1 pic)

                    For j = 0 To .Fit_peak_deb.GetLength(1) - 1
                        ' The default peak window runs from the third point to the third-from-last
                        ' one. With 100 points this is Deux_theta(2) to Deux_theta(97), so a scan
                        ' needs at least 3 points.
                        .Fit_peak_deb(k, j) = .Deux_theta(2)
                        .Fit_peak_fin(k, j) = .Deux_theta(.Nb_Donnees_lu - 3)

                        .Fit_hkl(k, j, 0) = 1

                        .Fit_hkl(k, j, 1) = 1

                        .Fit_hkl(k, j, 3) = 1

                        .Fit_FWHM(k, j) = 2.0
                        .Fit_intens(k, j) = 33.0
                        .fit_delta_FWHM(k, j) = 50
                        .fit_delta_intens(k, j) = 50
                    Next

                Next

                ' After the loop, phase 0 is set again to the same values, and the count of active
                ' phases is set to 1.
                .Fit_nb_phase = &H1     '(1 pic)
                .Code_Phase(0) = &H7
                .fit_delta_param_a(0) = 0.5
                .fit_delta_param_b(0) = 0.5
                .fit_delta_param_c(0) = 0.5
                .fit_delta_param_alpha(0) = 0.5
                .fit_delta_param_beta(0) = 0.5
                .fit_delta_param_gamma(0) = 0.5
                .fit_delta_fact_form(0) = 0.002
                .Fit_nb_planParPhase(0) = &H1     '(1 pic)
                .Fit_peak_deb(0, 0) = .Deux_theta(2)
                .Fit_peak_fin(0, 0) = .Deux_theta(.Nb_Donnees_lu - 3)

                .Fit_hkl(0, 0, 0) = 1

                .Fit_hkl(0, 0, 1) = 1

                .Fit_hkl(0, 0, 3) = 1
                .fit_delta_FWHM(0, 0) = 50
                .fit_delta_intens(0, 0) = 50

                .ROI_deb = .Deux_theta(0)
                .ROI_fin = .Deux_theta(.Nb_Donnees_lu - 1)
                ' ROI indices are 1-based, while Deux_theta is 0-based. With 500 points, indices 1
                ' to 500 cover Deux_theta(0) to Deux_theta(499).
                .ROI_Indice_debut = 1
                .ROI_Indice_fin = .Nb_Donnees_lu

                'gestion de shift :
                .Deux_theta_Offset = 0.0

            End With

            'ajout d'un nouvel element (un scan) dans la collection
            les_scans.Add(un_scan)

        Next num_scan   'boucle s ur le nombre de scans

        'Transfert du 1° scan vers l'objet somme qui n'a pas été lu mais crée ici :
        ' *************************************************************************
        '               Determination de l'objet SOMME et ecriture sur le disque
        ' *************************************************************************
        With La_Somme
            'initialisation des tableaux
            ReDim .X_intensTOUT(0 To Nb_Donnees_lu - 1)
            ' Both summary arrays are sized from the class-level count, which holds the point
            ' count of the last scan read, while the header fields below come from the first scan.
            ReDim .Deux_theta(0 To Nb_Donnees_lu - 1)
        End With

        Origine_Data = "SELBEVEL old *.DT2 files"
        ' The series header is copied from the first scan, so at least one scan must have been
        ' read.
        Num_Manip = les_scans(0).Num_Manip

        For i = 0 To 89
            Commentaires(i) = les_scans(0).Commentaires(i)
        Next

        For i = 0 To 9
            Datte(i) = les_scans(0).Datte(i)
        Next

        For i = 0 To 9
            Heure(i) = les_scans(0).Heure(i)
        Next

        For i = 0 To 239
            Echantillon(i) = les_scans(0).Echantillon(i)
        Next

        For i = 0 To 3
            tube(i) = les_scans(0).tube(i)
        Next

        For i = 0 To 3
            Unite_Long_Onde(i) = les_scans(0).Unite_Long_Onde(i)
        Next
        Long_Onde_Moy = les_scans(0).Long_Onde_Moy
        Long_Onde_Ka1 = les_scans(0).Long_Onde_Ka1
        Long_Onde_Ka2 = les_scans(0).Long_Onde_Ka2
        Long_Onde_Kb = les_scans(0).Long_Onde_Kb
        Ratio_Long_Onde = les_scans(0).Ratio_Long_Onde

        kV = les_scans(0).kV
        mA = les_scans(0).mA
        Theta_Lu_R4 = les_scans(0).Theta_Lu_R4
        Theta_Lu = les_scans(0).Theta_Lu
        ' The phase count comes from les_Phases, not from the file.
        Nb_Phases = les_Phases.Count

    End Sub
End Class
