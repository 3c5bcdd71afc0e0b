''' <summary>
''' As a Module, every member is shared and visible across the TORVATRO namespace without qualification.
''' A value written by one caller persists for the program's lifetime and is seen by all others.
''' </summary>
Public Module Declaration_indexation

    ''' <summary>
    ''' Each String field here, like every String field below, starts as Nothing rather than an
    ''' empty string until some caller assigns it, so code that reads one before it is set must
    ''' allow for Nothing.
    ''' </summary>
    Public FILETYPE As String
    Public DirName As String
    Public datafilefull As String
    Public FileExtension As String
    ''' <summary>
    ''' param_scan is a Structure held by value, so assigning it to a local copies its scalar
    ''' fields. Its array fields are reference types, so the copy still shares the same arrays as
    ''' the module-level value.
    ''' </summary>
    Public param_scan As Acquisition
    ''' <summary>
    ''' Acquisition mixes scalars with arrays. Array fields such as Phase_Name and the pattern
    ''' positions are Nothing until a ReDim or an assignment gives them storage.
    ''' </summary>
    Public Structure Acquisition
        Public NORDIF_Software_version As String
        Public Microscope_Manufacturer As String
        Public Microscope_Model As String
        Public Microscope_Magnification As Single
        Public Microscope_Scan_direction As String
        Public Microscope_Accelerating_voltage As Single
        Public Microscope_Working_distance As Single
        Public Microscope_Tilt_angle As Single
        Public Signal_voltages_Minimum As Single
        Public Signal_voltages_Maximum As Single
        Public Deflection_voltages_Minimum As Single
        Public Deflection_voltages_Maximum As Single
        Public Electron_image_Frame_rate As Single
        Public Electron_image_Resolution_X As Single
        Public Electron_image_Resolution_Y As Single
        Public Electron_image_Rotation As Single
        Public Electron_image_Flip_x_axis As Boolean
        Public Electron_image_Flip_y_axis As Boolean
        Public Electron_image_Calibration_factor As Single
        Public Electron_image_Tilt_axis As String
        Public Aspect_ratio_X As Single
        Public Aspect_ratio_Y As Single
        Public EBSD_detector_Model As String
        Public EBSD_detector_Port_position As Single
        Public EBSD_detector_Jumbo_frames As Boolean
        Public EBSD_detector_Width_mm As Single
        Public EBSD_detector_height_mm As Single
        Public Detector_angles_Euler_1 As Single
        Public Detector_angles_Euler_2 As Single
        Public Detector_angles_Euler_3 As Single
        Public Detector_angles_Azimuthal As Single
        Public Detector_angles_Elevation As Single
        Public Acquisition_settings_Frame_rate As Single
        Public Acquisition_settings_Resolution_X As Single
        Public Acquisition_settings_Resolution_Y As Single
        Public Acquisition_settings_Exposure_time As Single
        Public Acquisition_settings_Gain As Single
        Public Acquisition_settings_DD As Single
        Public Acquisition_settings_PC_X As Single
        Public Acquisition_settings_PC_Y As Single
        Public Acquisition_settings_Lambda As Single
        ''' <summary>
        ''' Acquisition_settings_Nbpix is an Integer, while area_Nbpix is declared as Single, so
        ''' moving a value between these two fields involves a numeric conversion.
        ''' </summary>
        Public Acquisition_settings_Nbpix As Integer
        Public Calibration_settings_Frame_rate As Single
        Public Calibration_settings_Resolution_X As Single
        Public Calibration_settings_Resolution_Y As Single
        Public Calibration_settings_Exposure_time As Single
        Public Calibration_settings_Gain As Single
        Public Specimen_Name As String
        Public Specimen_Mounting As String
        ''' <summary>
        ''' Phase_Name, Phase_Origine and Phase_IT are separate arrays. Nothing in their declaration
        ''' keeps their lengths equal to each other.
        ''' </summary>
        Public Phase_Name() As String
        Public Phase_Origine() As String
        Public Phase_IT() As String
        Public area_top As Single
        Public area_left As Single
        Public area_width As Single
        Public area_height As Single
        Public area_step_size As Single
        Public area_NbpixX As Integer
        Public area_NbpixY As Integer
        Public area_scantime As String
        Public area_Nbpix As Single
        ''' <summary>
        ''' The X and Y position arrays are independent one-dimensional arrays, one for acquisition
        ''' patterns and one for calibration patterns. Pairing element i of X with element i of Y
        ''' depends on callers sizing both alike.
        ''' </summary>
        Public Acquisition_patterns_position_X() As Single
        Public Acquisition_patterns_position_Y() As Single
        Public Calibration_patterns_position_X() As Single
        Public Calibration_patterns_position_Y() As Single

        Public Calibration_patterns_File_Name() As String
    End Structure

    Public Structure PhasesIndexation
        Public Nom As String
        Public Comment As String
        Public SystemCrist As String
        Public ModeReseau As String
        Public Laue_Grp As Integer
        Public Spatial_Grp As String
        Public latt_a As Double
        Public Latt_b As Double
        Public latt_c As Double
        Public latt_al As Double
        Public latt_be As Double
        Public latt_ga As Double
        Public NbAtome As Integer
        ''' <summary>
        ''' These per-atom arrays start unallocated. NbAtome is a plain Integer that the declaration
        ''' does not link to their lengths.
        ''' </summary>
        Public NomAtome() As String
        Public Wyckoff() As String
        Public NbAtome_maille() As Integer
        Public Occupancy() As Single
        ''' <summary>
        ''' Coord_X, Coord_Y and Coord_Z are two-dimensional arrays, so each atom entry can hold
        ''' several coordinate values along the second index.
        ''' </summary>
        Public Coord_X(,) As Single
        Public Coord_Y(,) As Single
        Public Coord_Z(,) As Single
        ''' <summary>
        ''' famille and plans are arrays of the value types plan_famille and plan_hkl. Indexing into
        ''' them gives direct access to elements, but copying one element out gives an independent
        ''' copy.
        ''' </summary>
        Public famille() As plan_famille
        Public Nb_Famille As Integer    ' Nombre de familles
        Public plans() As plan_hkl
        Public Nb_Plans As Integer    ' Nombre de plans
        Public triplet_plans() As triplet_plan
        Public nb_triplet_plan As Integer
        Public seuil_dhkl As Single         ' Tolérance pour grouper les disques
        Public seuil_fact_struct As Single
    End Structure
    ''' <summary>
    ''' Mat_Orient wraps only a reference to a two-dimensional Single array. Two copies of the
    ''' structure therefore share the same matrix storage unless g is reallocated.
    ''' </summary>
    Public Structure Mat_Orient
        Public g(,) As Single
    End Structure

    ''' <summary>
    ''' Every field of Resultat is a two-dimensional Single array. Les_resultats holds one instance
    ''' of it for the whole program.
    ''' </summary>
    Public Structure Resultat
        Public Phi1(,) As Single
        Public Phi0(,) As Single
        Public Phi2(,) As Single
        Public phase(,) As Single
        Public BC(,) As Single
        Public BS(,) As Single
        Public MAD(,) As Single
    End Structure

    Public Structure Solution
        Public ib1 As Integer
        Public ib2 As Integer
        Public ib3 As Integer
        Public h1 As Single
        Public k1 As Single
        Public l1 As Single
        Public h2 As Single
        Public k2 As Single
        Public l2 As Single
        Public h3 As Single
        Public k3 As Single
        Public l3 As Single
        Public Euler1 As Single
        Public Euler2 As Single
        Public Euler3 As Single
        Public ip1 As Integer
        Public ip2 As Integer
        Public ip3 As Integer
        Public intensite1 As Single
        Public intensite2 As Single
        Public intensite3 As Single
        Public largeur1 As Single
        Public largeur2 As Single
        Public largeur3 As Single
        Public rho1 As Single
        Public rho2 As Single
        Public rho3 As Single
        Public thetha1 As Single
        Public thetha2 As Single
        Public thetha3 As Single
    End Structure

    ''' <summary>
    ''' bande embeds VecteurIndexation by value. Copying a bande, for example out of
    ''' les_bandes_detectees, copies its normale as well.
    ''' </summary>
    Public Structure bande
        Public theta As Single
        Public rho As Single
        Public largeur As Single
        Public Intensite As Single
        Public Ind_theta As Single
        Public Ind_rho As Single
        Public Ind_largeur As Single
        Public normale As VecteurIndexation
    End Structure

    Public Nb_Phases_Total As Integer

    ''' <summary>
    ''' None of these one-dimensional arrays has a size at declaration. ReDim without Preserve on
    ''' any of them discards its previous contents.
    ''' </summary>
    Public BdF_1D() As Double

    Public kiku_brut() As Double
    Public kiku_brut_byte() As Byte
    Public kiku_corr() As Double
    Public kiku_corr_sav() As Double

    ''' <summary>
    ''' Filtre_BF_81(80) has upper bound 80, so it holds 81 Doubles indexed 0 to 80. It is allocated
    ''' when the module initialises and starts zero-filled.
    ''' </summary>
    Public Filtre_BF_81(80) As Double

    Public NB_Theta As Integer

    Public Nb_Rho As Integer

    Public Nb_Bandes As Integer

    Public Step_Theta As Integer

    Public Step_Rho As Integer

    ''' <summary>
    ''' The Hough index arrays have one, two or four dimensions. They stay unallocated until sized,
    ''' and NB_Indices_Hough_1D and NB_Indices_Hough_2D are separate arrays from the index tables
    ''' themselves.
    ''' </summary>
    Public Indices_Hough_1D(,) As Integer

    Public NB_Indices_Hough_1D() As Integer

    Public Indices_Hough_1D_1D() As Integer

    Public Indices_Hough_2D(,,,) As Integer

    Public NB_Indices_Hough_2D(,) As Integer

    Public Hough_trans_2D(,) As Double

    Public Hough_trans_1D() As Double

    Public Hough_trans_filtre_2D(,) As Double

    Public Hough_trans_filtre_1D() As Double
    ''' <summary>
    ''' Both Largeur and Hauteur are Integer, because a single As clause applies to every name in
    ''' the list.
    ''' </summary>
    Public Largeur, Hauteur As Integer
    Public Le_PC_X, Le_PC_Y, Le_DD As Single
    ''' <summary>
    ''' Radon_Done is False at program start and keeps whatever a caller last set, since the module
    ''' lives for the program's lifetime.
    ''' </summary>
    Public Radon_Done As Boolean
    Public Intens_Integree_FSD(,,) As Single
    Public sav_calib_reso_X As Integer
    Public sav_calib_reso_Y As Integer
    Public Taille_cliche_desire As Integer

    ''' <summary>
    ''' les_phases and les_phases_lues each have their own count variable. Nothing in the
    ''' declarations ties NbPhases or NbPhases_lues to the array lengths.
    ''' </summary>
    Public les_phases() As Structure_Phase
    Public NbPhases As Integer
    Public les_phases_lues() As Structure_Phase
    Public NbPhases_lues As Integer
    ''' <summary>
    ''' Both names on this line are arrays of bande.
    ''' </summary>
    Public les_bandes_detectees(), les_bandes_detectees_Rep() As bande
    ''' <summary>
    ''' Both names on this line are Double, because one As clause covers the whole list.
    ''' </summary>
    Public Radon_Step_theta, Radon_Step_rho As Double
    Public les_triplets_bandes() As triplet_bande
    Public nb_triplet_bande As Integer
    Public Les_resultats As Resultat

    ''' <summary>
    ''' entete_UPx holds three Integer fields and nothing else.
    ''' </summary>
    Public Structure entete_UPx
        Public nbpixX_kiku As Integer
        Public nbpixY_kiku As Integer
        Public premier_machin As Integer
    End Structure


    Public Structure triplet_bande
        Public ang_1 As Single
        Public ang_2 As Single
        Public ang_3 As Single
        ''' <summary>
        ''' p1, p2 and p3 are Integer here, whereas the similarly named fields in nonuplet_bande are
        ''' Single.
        ''' </summary>
        Public p1, p2, p3 As Integer
    End Structure
    ''' <summary>
    ''' nonuplet_bande groups nine Single values in three sets, p, q and r.
    ''' </summary>
    Public Structure nonuplet_bande
        Public p1, p2, p3 As Single
        Public q1, q2, q3 As Single
        Public r1, r2, r3 As Single
    End Structure

    Public Structure ip_ib
        Public ip, ib As Integer
    End Structure

    ''' <summary>
    ''' In pair_bande, ang and both b1 and b2 are Single.
    ''' </summary>
    Public Structure pair_bande
        Public ang As Single
        Public b1, b2 As Single
    End Structure

    ''' <summary>
    ''' pair_plan keeps two hkl triples as Single values, with ind1 and ind2 as Integer fields.
    ''' </summary>
    Public Structure pair_plan
        Public ang As Single
        Public h1, k1, l1 As Single
        Public h2, k2, l2 As Single
        Public ind1, ind2 As Integer
    End Structure

    Public Structure nonuplet_plan
        Public h1, h2, h3 As Single
        Public k1, k2, k3 As Single
        Public l1, l2, l3 As Single
    End Structure
    ''' <summary>
    ''' triplet_plan holds three angles and three hkl triples as Single values, plus three Integer
    ''' indices.
    ''' </summary>
    Public Structure triplet_plan
        Public ang_1 As Single
        Public ang_2 As Single
        Public ang_3 As Single
        Public h1, k1, l1 As Single
        Public h2, k2, l2 As Single
        Public h3, k3, l3 As Single
        Public ind1, ind2, ind3 As Integer
    End Structure


    ''' <summary>
    ''' plan_famille carries h, k and l twice, once as Single and once as Integer in h_i, k_i and
    ''' l_i. LesMatSyms is a one-dimensional Single array that is unallocated until assigned.
    ''' </summary>
    Public Structure plan_famille
        Public h, k, l As Single
        Public h_i, k_i, l_i As Integer
        Public d_hkl As Single
        Public Struct_Fact As Single
        Public Largeur_bande As Single
        Public equi_code As Integer
        Public ind_k As Integer
        Public nbysm As Integer
        Public LesMatSyms() As Single
        Public fam_selected As Boolean
        Public name As String
    End Structure

    ''' <summary>
    ''' plan_hkl repeats the Single and Integer hkl pairs of plan_famille, and adds num_famille as
    ''' an Integer field.
    ''' </summary>
    Public Structure plan_hkl
        Public h, k, l As Single
        Public h_i, k_i, l_i As Integer
        Public d_hkl As Single
        Public Struct_Fact As Single
        Public Largeur_bande As Single
        Public equi_code As Integer
        Public num_famille As Integer
    End Structure
    ''' <summary>
    ''' VecteurIndexation is a value type of three Single components, so assigning one copies all
    ''' three values.
    ''' </summary>
    Public Structure VecteurIndexation

        Public x As Single
        Public y As Single
        Public z As Single
    End Structure

End Module
