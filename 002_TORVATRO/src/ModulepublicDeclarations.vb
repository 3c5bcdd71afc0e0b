''' <summary>
''' Holds the program's global state as public fields of one module: licence and user switches, file
''' paths for loaded and exported data, colour bars, many MAP and LAYER slots, per-grain and
''' per-pixel result arrays, GND and DCL input arrays, and Office interop handles for reports. A
''' Module's members are shared and reachable from anywhere in the project without qualification, so
''' every routine reads and writes the same instances, and whatever code sizes or fills an array
''' must run before any code that indexes it. Most arrays are declared without bounds and stay
''' Nothing until some caller ReDims them; the fields with fixed bounds, New or an initializer are
''' set up in declaration order when the module is first used. It also defines small value types for
''' vectors, planes, complex numbers, 2D points and statistics records, whose operators and methods
''' do exact Single or Double arithmetic.
''' </summary>
Public Module ModulepublicDeclarations


#Region "public variables"
    Public NomUTILISATEUR As String
    Public NomUTILISATEUR2 As String
    Public user_place As String
    Public user_from As String
    Public user_email As String
    Public LADATE As String
    Public USER_MAC As String
    Public USER_HDD As String
    Public USER_MOB As String
    Public USER_MOB_HDD As String
    Public USER_MOB_HDD_PC As String
    Public saveparam As Boolean
    Public REGISTRATION_FAILE As Boolean
    Public licence_number As String
    Public licence_flottante As String = ""
    ''' <summary>
    ''' EDITION starts as "ACA", and FULLVERSION, FULLVERSION_INDEXATION and MODE_LICENCE_FLOTTANTE
    ''' start False, so the program runs with these defaults until licence code overwrites them;
    ''' fields without an initializer start as Nothing, 0 or False.
    ''' </summary>
    Public EDITION As String = "ACA"
    ''' <summary>
    ''' Image fields hold references, so assigning LOGO_USER to another variable shares one bitmap,
    ''' and disposing it through either name disposes it for both.
    ''' </summary>
    Public LOGO_USER As Image
    Public LOGO_USER_pourfondblanc As Image
    Public FULLVERSION As Boolean = False
    Public FULLVERSION_INDEXATION As Boolean = False
    Public TORVATRO_TYPE As String
    Public TORVATRO_DATASETH5 As String
    Public nbjourrestant As Integer
    Public MODE_LICENCE_FLOTTANTE As Boolean = False
    Public Texture_log_level As Integer = 0
    Public PC_UL As Boolean = False

    ''' <summary>
    ''' The eight Module_* switches are plain Booleans that all start False; nothing in this module
    ''' links them to the options_* fields of user_dongle, so code that enables a feature must set
    ''' the matching switch itself.
    ''' </summary>
    Public Module_EBSD_ADVANCED As Boolean = False
    Public Module_HREBSD__HRTKD As Boolean = False
    Public Module_XRAY_ADVANCED As Boolean = False
    Public Module_DEVICES__CTRL As Boolean = False
    Public Module_FDDM___EVPFFT As Boolean = False
    Public Module___EDUCATIONAL As Boolean = False
    Public Module_TENSILE_TESTS As Boolean = False
    Public Module_USER_JALROTEC As Boolean = False

    Public flag_THERMOFISCHER As Boolean = False


    Public nb_boutons_main As Integer
    Public regisclose As Boolean = False

    'pour boite dialogue multifile .. 
    Public DirNameADDMAP() As String
    ''' <summary>
    ''' These file-list arrays are declared without bounds, so they are Nothing until ReDimmed;
    ''' reading or writing an element before that throws NullReferenceException, and code that walks
    ''' them together needs matching upper bounds.
    ''' </summary>
    Public datafilefullADDMAP() As String
    Public FileExtensionADDMAP() As String
    Public FileSansExtADDMAP() As String

    Public aiguillageaxe As String

    Public flag_dongle As Boolean = False

    ''' <summary>
    ''' Licence holder of the USB dongle (or of a floating licence). MAIN.detect_USB_plug fills it
    ''' from the vendor's licence list when the dongle is plugged; nom stays empty otherwise.
    ''' </summary>
    Structure user_dongle
        Dim nom As String
        Dim prenom As String
        Dim compagny As String
        Dim address As String
        Dim email As String
        Dim EDTION As String
        ''' <summary>
        ''' Copying a user_dongle copies the strings and Booleans but only the reference to this
        ''' Image, so both copies then point at the same logo bitmap.
        ''' </summary>
        Dim LOGO_USER As Image
        Dim dongle As String
        Dim categorie As Integer
        Dim options_INDEXATION As Boolean
        Dim options_____HREBSD As Boolean
        Dim options_______XRAY As Boolean
        Dim options____DEVICES As Boolean
        Dim options_____EVPFFT As Boolean
        Dim options_EDUCTIONAL As Boolean
        Dim options_TENS_TESTS As Boolean
        Dim MODULE_USER_CUSTOM As Boolean
    End Structure
    ''' <summary>
    ''' Being a structure value, usernamedongle always exists: before it is filled its strings are
    ''' Nothing, categorie is 0 and every option flag is False.
    ''' </summary>
    Public usernamedongle As user_dongle

#Region "déclaration objet graphique instanciés"

    ''' <summary>
    ''' Three Single values held by value, so ReDimming an array of TripletEuler (GrEul, cellEul,
    ''' the instantplot arrays) gives all-zero entries rather than Nothing, and a slot never written
    ''' reads as (0, 0, 0) without failing.
    ''' </summary>
    Structure TripletEuler
        Dim fi1 As Single
        Dim fi As Single
        Dim fi2 As Single

    End Structure

    ''' <summary>
    ''' Four Single components q1 to q4 held by value; a newly ReDimmed Weldetec array holds (0, 0,
    ''' 0, 0) in every slot, and copying an element copies all four numbers.
    ''' </summary>
    Structure Weldetec

        Dim q1 As Single
        Dim q2 As Single
        Dim q3 As Single
        Dim q4 As Single


    End Structure


    ''' <summary>
    ''' The point-to-point and INIP arrays come in two forms, Weldetec and TripletEuler; they are
    ''' separate arrays, so resizing one leaves the others at their previous size.
    ''' </summary>
    Public instantplotdesoPtoP() As Weldetec
    Public instantplotdesoINIP() As Weldetec

    Public instantplotdesoPtoPeuler() As TripletEuler
    Public instantplotdesoINIPeuler() As TripletEuler


    ''' <summary>
    ''' A Graphics object wraps an unmanaged GDI+ handle tied to the surface it was created for;
    ''' drawing through it after that bitmap or control is gone fails, so it has to be recreated
    ''' together with its surface.
    ''' </summary>
    Public myGraphics_PROGRESSBAR As Graphics
#End Region

#Region "declaration variables effort"
    Public lecodefichier_force As Single
#End Region

#Region "declaration variables jointiques"


    Public flag_report_batch As Boolean = False

    Public flagboundparG() As Boolean 'flags associes à chaque frontiere cristallographique pour le décodage
    Public flagboundparD() As Boolean 'flags associes à chaque frontiere cristallographique pour le décodage
    ''' <summary>
    ''' lacouleurbound(5), colorboundminangle(5) and colorboundmaxangle(5) each hold six entries,
    ''' indices 0 to 5, allocated when the module is first used; the same index therefore reaches a
    ''' colour and its min and max angle, and index 6 raises IndexOutOfRangeException.
    ''' </summary>
    Public lacouleurbound(5) As Color

    Public colorboundminangle(5) As Single
    Public colorboundmaxangle(5) As Single

#Region "declaration variables components"
    Public OR_name() As String
    Public OR_color() As Color
    Public OR_pourcent() As Single
    ''' <summary>
    ''' OR_nb and COMPO_nb are counters kept apart from their arrays; loops that use them as bounds
    ''' rely on OR_* and COMPO_* having been ReDimmed to at least that many elements.
    ''' </summary>
    Public OR_nb As Integer
    Public COMPO_name() As String
    Public COMPO_color() As Color
    Public COMPO_pourcent() As Single
    Public COMPO_nb As Integer
#End Region

#End Region

#Region "declaration variables HD5 file"
    ''' <summary>
    ''' All five header fields are Strings, so a FILEHEADER that was never filled holds Nothing in
    ''' each of them.
    ''' </summary>
    Structure FILEHEADER
        Dim Destination_Software As String
        Dim ladate As String
        Dim Software_Version As String
        Dim File_Format_Version As String
        Dim Comments As String

    End Structure

    Public H5_file_header As FILEHEADER
    Public H5_data_set_to_be_open As String = ""
    Public H5_choix_Isselectonly As Boolean = False
#End Region

#Region "declaration des variables des couleurs des axes+CSL"

    Structure CSL_DETECT
        Dim deso As Single
        Dim desoaxe As Single
        Dim desodeso As Single
        Dim id As Integer
    End Structure

    ''' <summary>
    ''' CSL_detect_G2/D2 and CSL_detect_G/D share the element type but are distinct arrays;
    ''' ReDimming one pair changes neither the other pair nor the CSL_quat arrays.
    ''' </summary>
    Public CSL_detect_G2() As CSL_DETECT
    Public CSL_detect_D2() As CSL_DETECT
    Public CSL_quat_G() As Weldetec
    Public CSL_quat_D() As Weldetec

    ''' <summary>
    ''' In VB a single As clause after a comma list types every name, so DIR_REPORT and DIR_PRESEN
    ''' are both String.
    ''' </summary>
    Public DIR_REPORT, DIR_PRESEN As String
    Public ppt_nbslide As Integer = 0

    Public CSL_detect_G() As CSL_DETECT
    Public CSL_detect_D() As CSL_DETECT


    ''' <summary>
    ''' Unlike CSL_DETECT, this record keeps separate plane, direction and total values besides the
    ''' id; both types are value types whose arrays start with zeroed entries after ReDim.
    ''' </summary>
    Structure CSL_DETECT_NEW
        Dim deso_plan As Single
        Dim deso_dir As Single
        Dim deso_tot As Single
        Dim id As Integer
    End Structure

    Public CSL_detect_new_B() As CSL_DETECT_NEW
    Public CSL_detect_new_D() As CSL_DETECT_NEW


    ''' <summary>
    ''' The GR_csl_* and Gr_csl_* arrays are separate unsized arrays rather than one structure, so
    ''' any code that reads the same index across them needs every one ReDimmed to a common upper
    ''' bound; Gr_nbOR starts at 0.
    ''' </summary>
    Public GR_csl_ang() As Single
    Public GR_csl_ami() As Single
    Public GR_csl_ama() As Single
    Public GR_csl_axt() As Single
    Public GR_csl_h() As Single
    Public GR_csl_k() As Single
    Public GR_csl_l() As Single
    Public GR_csl_nickname() As String
    Public GR_csl_h1() As Single
    Public Gr_csl_h2() As Single
    Public GR_csl_k1() As Single
    Public Gr_csl_k2() As Single
    Public GR_csl_l1() As Single
    Public Gr_csl_l2() As Single
    Public GR_csl_u1() As Single
    Public Gr_csl_u2() As Single
    Public GR_csl_v1() As Single
    Public Gr_csl_v2() As Single
    Public GR_csl_w1() As Single
    Public Gr_csl_w2() As Single
    Public Gr_csl_plane_tol() As Single
    Public Gr_csl_dir_tol() As Single
    Public Gr_csl_col() As Color
    Public Gr_csl_id() As String
    Public Gr_csl_pha1() As Single
    Public Gr_csl_pha2() As Single
    Public Gr_nbOR As Integer = 0
    ''' <summary>
    ''' FLAG_INIT_EBSD starts False and is changed only by code outside this module.
    ''' </summary>
    Public FLAG_INIT_EBSD As Boolean = False

    ''' <summary>
    ''' A value type holding reference fields: assigning one une_colorbar to another copies name,
    ''' nbinterval, Reverse and the colours, but shares the couleurs and intervals arrays and the
    ''' Image and Graphics objects; for example, after lacolorbaractuelle = colorbar_ODF, setting
    ''' lacolorbaractuelle.couleurs(0) also changes colorbar_ODF.couleurs(0), while setting
    ''' lacolorbaractuelle.name does not.
    ''' </summary>
    Structure une_colorbar
        Dim couleurs() As Color
        Dim intervals() As Single
        Dim name As String
        ''' <summary>
        ''' nbinterval is stored apart from the lengths of couleurs and intervals, so it must be
        ''' kept in step with them by whoever fills the colour bar.
        ''' </summary>
        Dim nbinterval As Integer
        Dim Image_Colorbar_H As Image
        Dim Image_Colorbar_V As Image
        Dim Graphics_Colorbar_H As Graphics
        Dim Graphics_Colorbar_V As Graphics
        Dim Reverse As Boolean
        Dim custom_color1 As Color
        Dim custom_color2 As Color
        Dim mono_color As Color
        Dim progression_type As String
    End Structure

    Public lacolorbar As une_colorbar
    Public lacolorbaractuelle As une_colorbar
    Public colorbar_grmap As une_colorbar
    Public colorbar_GNDnorm As une_colorbar
    Public colorbar_GNDaij As une_colorbar
    Public colorbar_desoint As une_colorbar
    Public colorbar_desointcompo As une_colorbar
    Public colorbar_grainmap As une_colorbar
    Public colorbar_aspect_ratio As une_colorbar
    Public colorbar_schmid As une_colorbar
    Public colorbar_schmid_pd As une_colorbar
    Public colorbar_prop_ebsd As une_colorbar
    Public colorbar_CrystPlast As une_colorbar
    Public colorbar_CrystPlastposneg As une_colorbar
    Public colorbar_discli As une_colorbar
    Public colorbar_discli_norme As une_colorbar
    Public colorbar_TALLAZA As une_colorbar
    Public colorbar_custommap As une_colorbar
    Public colorbar_distance_to_GB As une_colorbar
    Public colorbar_patternanal As une_colorbar
    Public colorbar_Cmaps As une_colorbar
    Public colorbar_ebsd_isolignes As une_colorbar
    Public colorbar_OR As une_colorbar
    Public colorbar_pat As une_colorbar
    Public colorbar_ANGLEAXIS As une_colorbar
    ''' <summary>
    ''' ReDimming colorbar_phases creates default une_colorbar values whose arrays, images and
    ''' graphics are all Nothing; each entry must be filled before it is drawn.
    ''' </summary>
    Public colorbar_phases() As une_colorbar
    Public colorbar_PoleFig As une_colorbar
    Public colorbar_PoleFig_Levels As une_colorbar
    Public colorbar_PoleFig_DirectProj As une_colorbar
    Public colorbar_InvPole As une_colorbar
    Public colorbar_InvPole_Levels As une_colorbar
    Public colorbar_InvPole_DirectProj As une_colorbar
    Public colorbar_ODF As une_colorbar
    Public colorbar_ODF_Level As une_colorbar
    Public colorbar_ODF_DirectProj As une_colorbar
    Public colorbar_Detec2D As une_colorbar
    Public colorbar_Detec2D_Layer1 As une_colorbar
    Public colorbar_Detec2D_Layer2 As une_colorbar
    Public colorbar_Detec2D_Layer1_Levels As une_colorbar
    Public colorbar_Detec2D_Layer2_Levels As une_colorbar
    Public colorbar_prof_multigraph As une_colorbar
    Public colorbar_Orange_Image As une_colorbar
    Public colorbar_ODF_grad As une_colorbar
    Public colorbar_evpftt_pos As une_colorbar
    Public colorbar_evpftt_posneg As une_colorbar
    Public colorbar_operators As une_colorbar
    Public colorbar_bouton As une_colorbar
    Public colorbar_nano As une_colorbar
    ''' <summary>
    ''' Jagged arrays: ReDimming the outer level leaves every inner array Nothing, so each phase's
    ''' colour and interval row needs its own allocation before elements are set.
    ''' </summary>
    Public scale_couleurs_phases()() As Color
    Public scale_intervals_phases()() As Single
    Public progression_type_phases() As String
    Public colorbar_Max_Single_Peak As une_colorbar
    Public colorbar_Max_each_profile As une_colorbar


#End Region

#Region "declaration indexation par ANN"
    Structure indexation_briveren
        ''' <summary>
        ''' nb_bande is kept apart from the band arrays, and the seven arrays are Nothing in a fresh
        ''' value, so each must be sized before a band is stored.
        ''' </summary>
        Dim nb_bande As Integer
        Dim intensite_bande() As Single
        Dim largeur_bande() As Single
        Dim rho_bande() As Single
        Dim tht_bande() As Single
        Dim miller_1_bande() As Single
        Dim miller_2_bande() As Single
        Dim miller_3_bande() As Single
    End Structure

    Public BRIVEREN_INDEXATION As indexation_briveren
#End Region

#Region "declaration variable de localisation points de coord / Axes"
    Public pasfini_DB() As Integer ' indexe en y : passage point coord vers point image
    Public pasfini_DH() As Integer
    Public pasfini_BG() As Integer ' indexe en x ; passage point coord vers point image
    Public pasfini_BD() As Integer
#End Region

#Region "declaration variables pour ecriture dans fichier report"
    ''' <summary>
    ''' COM interop references to PowerPoint and Word objects; they stay Nothing until code starts
    ''' the Office application, and RPT_ouvert and PRE_ouvert start False.
    ''' </summary>
    Public ppt_app As Microsoft.Office.Interop.PowerPoint.Application
    Public ppt_doc As Microsoft.Office.Interop.PowerPoint.Presentation
    Public ppt_Slide As Microsoft.Office.Interop.PowerPoint.Slide

    Public RPT_ouvert As Boolean = False
    Public PRE_ouvert As Boolean = False
    Public reportfile As String
    Public word_app As Microsoft.Office.Interop.Word._Application
    Public word_doc As Microsoft.Office.Interop.Word._Document
    Public paracorps As Microsoft.Office.Interop.Word.Paragraph
    Public paratitre1 As Microsoft.Office.Interop.Word.Paragraph
    Public paratitre2 As Microsoft.Office.Interop.Word.Paragraph

    ''' <summary>
    ''' wordparag(15) has sixteen slots, indices 0 to 15, each Nothing until a Word paragraph is
    ''' assigned.
    ''' </summary>
    Public wordparag(15) As Microsoft.Office.Interop.Word.Paragraph
    Public paraimage As Microsoft.Office.Interop.Word.Paragraph
    Public RPT_nbrow As Integer
    Public RPT_nbcol As Integer
    Public RPT_tlb As Microsoft.Office.Interop.Word.Table
    Public RPT_tlb2 As Microsoft.Office.Interop.Word.Table
    Public RPT_oPic As Microsoft.Office.Interop.Word.InlineShape
    ''' <summary>
    ''' Both names are Integer because the trailing As clause applies to each.
    ''' </summary>
    Public RPT_oh, RPT_ow As Integer
#End Region

    Public RPT_DirName As String
    Public RPT_DataFileFull As String
    Public RPT_FileExtension As String
    Public RPT_FileSansExt As String
    Public import_patterns_from_ebsd As Boolean

    Public mypath As String
    ''' <summary>
    ''' item and item_layer are unsized ListViewItem arrays and remain Nothing until ReDimmed.
    ''' </summary>
    Public item() As ListViewItem
    Public item_layer() As ListViewItem

    ''' <summary>
    ''' These path pieces start as empty strings rather than Nothing, so string calls on them work
    ''' before any file is chosen; the batch arrays below have no initializer and start as Nothing.
    ''' </summary>
    Public datafilefull_TORVATRO As String = ""
    Public DirName_TORVATRO As String = ""
    Public FileExtension_TORVATRO As String = ""
    Public FileSansExt As String = ""
    Public datafilefull_KIKU As String = ""

    Public datafilefull_TORVATRO_batch() As String
    Public DirName_TORVATRO_batch() As String
    Public FileExtension_TORVATRO_batch() As String
    Public FileSansExt_TORVATRO_batch() As String

    Public H5TORVATRO_File_Info As MOD_File_and_Directory.OpenDialogInfo

#Region "declaration variables 3D EBSD"
    Public currentmap_EB3D As String
    ''' <summary>
    ''' Three-dimensional Single array with no bounds yet; it must be ReDimmed with all three
    ''' dimensions before any element is read.
    ''' </summary>
    Public lesdata_EB3D(,,) As Single
#End Region

#Region "declaration variables polygone de selection"
    ''' <summary>
    ''' Fixed buffer of 10001 PointF slots, indices 0 to 10000, allocated when the module is first
    ''' used; nbpointcustomarea starts at -1, below the first valid index, and any index above 10000
    ''' raises IndexOutOfRangeException.
    ''' </summary>
    Public listpointcustomarea(10000) As PointF
    Public nbpointcustomarea As Integer = -1
    Public bougepointcustomarea As PointF
    Public lenumpointbouge As Integer
#End Region



#Region "Declaration class IPF"
    ''' <summary>
    ''' These analysis objects are declared without New and stay Nothing until assigned;
    ''' lo_Components, Lo_xipf_trace and Lo_XIPF_Properties below use New, so they exist from module
    ''' initialization.
    ''' </summary>
    Public lo_XIPF As XIPF
    Public lo_EXPF As EXPF
    Public lo_PROF As PROF
    Public Lo_X_2D As X_2D
    Public lo_CLMN As CLMN
    Public lo_EBSD As EBSD
    Public lo_E_3D As E_3D
    Public lo_ORLI As ORLI
    Public lo_RAMA As RAMA
    Public lo_VPSC As VPSC
    Public lo_OPTI As OPTI
    Public lo_NANO As NANO
    Public lo_ODF_Sections As Euler_Section
    Public L_Energy As Euler_Section
    Public lo_Components As New List(Of Texture_Component)

    Public compt_pgb As Integer = 0
    Public Lo_xipf_trace As New XIPF
    Public Lo_XIPF_Properties As New XIPF

    Public Texturex_Succes As Boolean
    ''' <summary>
    ''' Print sizes are fixed at 2000 × 1580 and 2000 × 1460 pixels, and le_facteur_Euler_Print
    ''' starts at 8.
    ''' </summary>
    Public la_taille_FdP_Print As New Size With {.Width = 2000, .Height = 1580}
    Public la_taille_IPF_Print As New Size With {.Width = 2000, .Height = 1460}
    Public le_facteur_Euler_Print As Single = 8
#End Region

#Region " image de background IPF"
    Public currentpathimagebackground As String
#End Region

#Region "mis en ouvre donnees EBSD"
    Public currentmap As MAP
    Public currentmap_raman As MAP

    Public lacouleurdesjoints As Color
    Public lacouleurduBG As Color
    Public lacouleurduBGint As Color
    ''' <summary>
    ''' Two-dimensional colour tables; they stay Nothing until ReDimmed with both bounds, and
    ''' couleurIPF_grains is one-dimensional.
    ''' </summary>
    Public couleurIPF(,) As Color
    Public couleurIPFaxes(,) As Color
    Public couleurIPF_grains() As Color
    Public lesangles(,) As Single
    ''' <summary>
    ''' lecouple holds Singles and lecouple_bound holds Integers, both with three dimensions; each
    ''' has to be ReDimmed on its own.
    ''' </summary>
    Public lecouple(,,) As Single
    Public lecouple_bound(,,) As Integer

    Public TORVATRO_File_Info As MOD_File_and_Directory.OpenDialogInfo
    Public KIKU_File_Info As MOD_File_and_Directory.OpenDialogInfo

    ''' <summary>
    ''' mat_rot_frame(8) has nine Singles, enough for a 3 × 3 matrix stored flat, and all start at
    ''' 0.
    ''' </summary>
    Public mat_rot_frame(8) As Single


#End Region

#Region "Couleur des clusters"
    Public labels_clusters_couleurs() As Color
#End Region

#Region "declaration boundary hist"
    Public bound_pourcent() As Single
#End Region

#Region "tables resultats simulation VPSC/AVPFFT/FDD Meca"
    ''' <summary>
    ''' activite is two-dimensional, velocity_grad_VPSC three-dimensional; both use Double, unlike
    ''' most result arrays here, which are Single.
    ''' </summary>
    Public activite(,) As Double
    Public Averagetaylorfactor_VPSC() As Double
    Public AveragePlasticSpin_VPSC() As Double
    Public AverageOmega1_VPSC() As Double
    Public AverageOmega2_VPSC() As Double
    Public AverageOmega3_VPSC() As Double
    Public velocity_grad_VPSC(,,) As Double
    ''' <summary>
    ''' nbstep_VPSC is a separate counter and is not tied to the lengths of the *_VPSC arrays.
    ''' </summary>
    Public nbstep_VPSC As Integer

#End Region

#Region "UNICODE CARACTERS"
    ''' <summary>
    ''' Each Char literal with the c suffix must be one UTF-16 code unit, which holds for every
    ''' subscript, Greek and superscript character declared here.
    ''' </summary>
    Public _a_sub As Char = "ₐ"c
    Public _e_sub As Char = "ₑ"c
    Public _h_sub As Char = "ₕ"c
    Public _i_sub As Char = "ᵢ"c
    Public _j_sub As Char = "ⱼ"c
    Public _k_sub As Char = "ₖ"c
    Public _l_sub As Char = "ₗ"c
    Public _m_sub As Char = "ₘ"c
    Public _n_sub As Char = "ₙ"c
    Public _o_sub As Char = "ₒ"c
    Public _p_sub As Char = "ₚ"c
    Public _r_sub As Char = "ᵣ"c
    Public _s_sub As Char = "ₛ"c
    Public _t_sub As Char = "ₜ"c
    Public _u_sub As Char = "ᵤ"c
    Public _v_sub As Char = "ᵥ"c
    Public _x_sub As Char = "ₓ"c

    Public _p_o_m As Char = "±"c

    Public _alpha As Char = "α"c
    Public _beta As Char = "β"c
    Public _gamma As Char = "γ"c
    ''' <summary>
    ''' _gammaG and _deltaG are Private, so they can be used only inside this module, unlike the
    ''' other symbol fields.
    ''' </summary>
    Private _gammaG As Char = "Γ"c
    Public _delta As Char = "δ"c
    Private _deltaG As Char = "Δ"c
    Public _epsil As Char = "ε"c
    Public _zeta As Char = "ζ"c
    Public _eta As Char = "η"c
    Public _theta As Char = "θ"c
    Public _iota As Char = "ι"c
    Public _kappa As Char = "κ"c
    Public _lambda As Char = "λ"c
    Public _mu As Char = "μ"c
    Public _nu As Char = "ν"c
    Public _xi As Char = "ξ"c
    Public _omicron As Char = "ο"c
    Public _pi As Char = "π"c
    Public _rho As Char = "ρ"c
    Public _sigma As Char = "σ"c
    Public _sigmaG As Char = "Σ"c
    Public _tau As Char = "τ"c
    Public _upsilon As Char = "υ"c
    Public _phi As Char = "φ"c
    Public _phi0 As Char = "ϕ"c
    Public _chi As Char = "χ"c
    Public _psi As Char = "ψ"c
    Public _omega As Char = "ω"c
    Public _omegaG As Char = "Ώ"c
    Public _angstrom As Char = "Å"c

    Public _0_sub As Char = "₀"c
    Public _1_sub As Char = "₁"c
    Public _2_sub As Char = "₂"c
    Public _3_sub As Char = "₃"c
    Public _4_sub As Char = "₄"c
    Public _5_sub As Char = "₅"c
    Public _6_sub As Char = "₆"c
    Public _7_sub As Char = "₇"c
    Public _8_sub As Char = "₈"c
    Public _9_sub As Char = "₉"c
    Public _minus_sub As Char = "₋"c
    Public _plus_sub As Char = "₊"c
    ''' <summary>
    ''' Joining two Chars with &amp; yields a two-character String, e.g. _1_sub &amp; _2_sub gives
    ''' "₁₂"; module fields are initialized in declaration order, so these lines must stay below the
    ''' single-digit fields, or they would read Chr(0) defaults.
    ''' </summary>
    Public _11_sub As String = _1_sub & _1_sub
    Public _12_sub As String = _1_sub & _2_sub
    Public _13_sub As String = _1_sub & _3_sub
    Public _21_sub As String = _2_sub & _1_sub
    Public _22_sub As String = _2_sub & _2_sub
    Public _23_sub As String = _2_sub & _3_sub
    Public _31_sub As String = _3_sub & _1_sub
    Public _32_sub As String = _3_sub & _2_sub
    Public _33_sub As String = _3_sub & _3_sub
    ''' <summary>
    ''' Mixed letter and digit subscripts are built the same way, from _i_sub and _3_sub declared
    ''' above.
    ''' </summary>
    Public _i3_sub As String = _i_sub & _3_sub

    Public _0_sup As Char = "⁰"c
    Public _1_sup As Char = "¹"c
    Public _2_sup As Char = "²"c
    Public _3_sup As Char = "³"c
    Public _4_sup As Char = "⁴"c
    Public _5_sup As Char = "⁵"c
    Public _6_sup As Char = "⁶"c
    Public _7_sup As Char = "⁷"c
    Public _8_sup As Char = "⁸"c
    Public _9_sup As Char = "⁹"c
    Public _minus_sup As Char = "⁻"c
    Public _plus_sup As Char = "⁺"c
#End Region

#Region "Declaration groupes d'espace et phases"
    Structure Space_groupe
        ''' <summary>
        ''' A record whose text and flag fields start as Nothing and False; the three eul_max values
        ''' and maxdeso are plain Singles.
        ''' </summary>
        Dim Numero As Integer
        Dim Reseau As String
        Dim Motif As String
        Dim El_Sym_X As String
        Dim El_Sym_Y As String
        Dim El_Sym_Z As String
        Dim Groupe_Ponc1 As String
        Dim Groupe_Ponc2 As String
        Dim flag_ODF As Boolean
        Dim eul_max_phi1 As Single
        Dim eul_max_phi0 As Single
        Dim eul_max_phi2 As Single
        Dim maxdeso As Single
        Dim SYM As String
    End Structure

    ''' <summary>
    ''' The four arrays in Equivalent_XYZ are separate and start as Nothing; code that reads Txt, X,
    ''' Y and Z at one index relies on their having matching bounds.
    ''' </summary>
    Structure Equivalent_XYZ
        Dim Txt() As String
        Dim X() As Single
        Dim Y() As Single
        Dim Z() As Single
    End Structure

    Structure Wyckoff
        ''' <summary>
        ''' Nb_Wyck is kept apart from the lengths of the Multi, letter, Sym, Equi and Position
        ''' arrays, which are Nothing in a fresh value.
        ''' </summary>
        Dim Nb_Wyck As Integer
        Dim comment As String
        Dim Multi() As Integer
        Dim letter() As String
        Dim Sym() As String
        Dim Equi() As Equivalent_XYZ
        Dim Position_string() As String
        Dim Position() As Single
    End Structure

    Structure mackenzie
        Dim SYM As String
        Dim deso() As Single
        Dim freq() As Single
    End Structure

    ''' <summary>
    ''' les_spaces_groupes(229) holds 230 entries, indices 0 to 229, while Le_Wyck(230) holds 231,
    ''' indices 0 to 230; an index of 230 is valid only for Le_Wyck.
    ''' </summary>
    Public les_spaces_groupes(229) As Space_groupe
    Public Le_Wyck(230) As Wyckoff
    Public numero_phase_courante As Integer
    ''' <summary>
    ''' Both current-phase fields are created with New when the module is first used, so they exist
    ''' before any phase is loaded.
    ''' </summary>
    Public la_phase_courante As New Structure_Phase
    Public la_phase_courante_pour_simu3D As New Structure_Phase
    ''' <summary>
    ''' les_mackenzie has no bounds yet and stays Nothing until ReDimmed.
    ''' </summary>
    Public les_mackenzie() As mackenzie
#End Region

#Region "Declaration acquisition spectre raman"
    ''' <summary>
    ''' All four names on each line are String because the single As clause applies to each.
    ''' </summary>
    Public DirName_CLMN, DataFileFull_CLMN, FileExtension_CLMN, FileSansExt_CLMN As String
    Public DirName_raman, DataFileFull_raman, FileExtension_raman, FileSansExt_raman As String
#End Region


    Public DirNameKIKU() As String
    Public DataFileFullKIKU() As String
    Public FileExtensionKIKU() As String
    Public FileSansExtKIKU() As String
    Public prefixe_kiku As String
    Public flagkiku As Boolean
    Public FlagKikuchiFile As Boolean
    ''' <summary>
    ''' nbfileKIKU is a counter kept apart from the KIKU file arrays above, which stay Nothing until
    ''' ReDimmed.
    ''' </summary>
    Public nbfileKIKU As Integer

    Public quiverX(,) As Single
    Public quiverY(,) As Single
    Public tthetaD(,) As Double
    Public tthetaB(,) As Double
    ''' <summary>
    ''' Two-dimensional arrays with no bounds; quiverX and quiverY are Single, the tthetaD and
    ''' tthetaB arrays Double, lemask_mapEBSD Integer.
    ''' </summary>
    Public lemask_mapEBSD(,) As Integer

    ''' <summary>
    ''' newcoul, newcoul2, lemod and Resol_Export_EBSD start at 128, 0, 1 and 2000, and
    ''' Couleur_non_indexed at black.
    ''' </summary>
    Public newcoul As Integer = 128
    Public newcoul2 As Integer = 0
    Public lemod As Integer = 1
    Public Resol_Export_EBSD As Integer = 2000

    Public Couleur_non_indexed As Color = Color.Black

#Region "Declaration layer et maps et liés propriétés des grains"
    ''' <summary>
    ''' listlayer is created with New and is therefore empty but never Nothing at start;
    ''' layer_unitcell, layer_Ellipses and layer_phase are unsized arrays that stay Nothing until
    ''' ReDimmed.
    ''' </summary>
    Public listlayer As New List(Of LAYER)
    Public layer_unitcell() As LAYER
    Public layer_Ellipses() As LAYER
    Public layer_phase() As LAYER
    ''' <summary>
    ''' Every name in a comma list before As LAYER is a LAYER, and none is created here, so each is
    ''' Nothing until assigned.
    ''' </summary>
    Public layer_traces, layer_normale, layer_triple, layer_grainID, layer_WBV As LAYER
    Public layer_desoaxis, layer_isolines, layer_nonindex As LAYER
    Public layer_Gradient As LAYER

    Public layer_TALLAZA_COLOR, layer_TALLAZA_BLACK, layer_TALLAZA_WHITE, layer_TALLAZA_BLEU, layer_TALLAZA_ROUGE, layer_TALLAZA_VERT As LAYER
    Public layer_TALLAZA_CUSTOM, layer_TALLAZA_PARTI, layer_TALLAZA_SPLIT, layer_TALLAZA_CSL, layer_TALLAZA_AXES_COLOR, layer_TALLAZA_AXES_PROJ As LAYER
    Public layer_TALLAZA_OR_nearest As LAYER
    Public layer_TALLAZA_OR() As LAYER
    Public layer_TALLAZA_COMPLETION As LAYER
    Public layer_TALLAZA_PHASE As LAYER
    ''' <summary>
    ''' list_layer_TALLAZA is created empty with New; layer_scale starts at 4.
    ''' </summary>
    Public list_layer_TALLAZA As New List(Of String)
    Public layer_scale As Integer = 4

    Public layer_nano_grid, layer_nano_quantity As LAYER

    Public map_usercustom As MAP
    Public map_pergrain As MAP
    Public map_variance_oavr_moy As MAP
    Public map_morisata As MAP
    ''' <summary>
    ''' listmap, listmap_patx and listmap_raman start as empty lists; the many MAP fields in this
    ''' module have no New and are Nothing until assigned.
    ''' </summary>
    Public listmap As New List(Of MAP)
    Public listmap_patx As New List(Of MAP)
    Public listmap_raman As New List(Of MAP)

    Public map_poubelle As MAP

    Public map_BC As MAP
    Public map_BS As MAP
    Public map_MAD As MAP
    Public map_Euler As MAP
    Public map_PH As MAP
    Public map_IPF As MAP
    Public map_ANGLEAXIS As MAP
    Public map_DRX As MAP
    Public map_BOUND As MAP
    Public map_BOUNDPAR As MAP
    Public map_BOUNDPAR_SPLIT As MAP
    Public map_BOUNDCOL As MAP
    Public map_COMPO As MAP
    Public map_GRAIN As MAP
    Public map_CELL As MAP
    Public map_BAND As MAP
    Public map_BEAMX As MAP
    Public map_BEAMY As MAP
    Public map_DD As MAP
    Public map_PCX As MAP
    Public map_PCY As MAP
    Public map_PQ As MAP
    ''' <summary>
    ''' map_OR is an unsized array of MAP; ReDimming it gives slots that are Nothing until each MAP
    ''' is assigned.
    ''' </summary>
    Public map_OR() As MAP
    Public map_OR_nearest As MAP

    Public map_CSL As MAP
    ''' <summary>
    ''' Each comma list ending in As MAP declares that many MAP fields, all Nothing at start.
    ''' </summary>
    Public map_GRAV_D, map_GRAV_1, map_GRAV_2, map_GRAV_3 As MAP
    Public map_AVER, map_AVER_1, map_AVER_2, map_AVER_3 As MAP
    Public map_Custom, map_CUST_1, map_CUST_2, map_CUST_3 As MAP
    Public map_Twin As MAP
    Public map_grWOtw As MAP
    Public map_KAM As MAP
    Public map_JDGDIST As MAP

    Public map_GRAV_AXES_IPF, map_AVER_AXES_IPF, map_CUST_AXES_IPF As MAP

    Public map_prop_TE, map_prop_TC, map_prop_PE, map_prop_ML, map_prop_ER, map_prop_E As MAP
    Public map_prop_C_V, map_prop_C_R, map_prop_C_H As MAP
    Public map_prop_Bulk_V, map_prop_Bulk_R, map_prop_Bulk_H As MAP
    Public map_prop_Shear_V, map_prop_Shear_R, map_prop_Shear_H As MAP
    Public map_prop_Young, map_prop_Vickers, map_prop_Poisson As MAP
    Public map_schmid_n, map_schmid_d, map_schmid, map_schmidfam As MAP

    Public map_WBVmag, map_WBVdir As MAP
    Public map_gnd12, map_gnd13, map_gnd21, map_gnd23, map_gnd33 As MAP
    Public map_dcl13, map_dcl23, map_dcl33, map_dclnor As MAP
    Public map_gndnor, map_gndtot As MAP

    Public map_gnd11_22 As MAP

    Public map_gnd11 As MAP
    Public map_gnd22 As MAP
    Public map_gnd31 As MAP
    Public map_gnd32 As MAP
    Public map_gndnor3D As MAP
    Public map_gndtot3D As MAP

    Public map_dcl11 As MAP
    Public map_dcl21 As MAP
    Public map_dcl31 As MAP
    Public map_dcl12 As MAP
    Public map_dcl22 As MAP
    Public map_dcl32 As MAP

    Public map_gnd12c, map_gnd13c, map_gnd21c, map_gnd23c, map_gnd33c As MAP
    Public map_gnd11c, map_gnd22c, map_gnd31c, map_gnd32c As MAP
    Public map_X_gradient, map_Y_gradient, map_laplacian As MAP
    Public map_X_gradient_AV_GR, map_Y_gradient_AV_GR, map_laplacian_AV_GR As MAP
    Public map_operators As MAP

    Public COMMENTAIRE_grain_detection As String
    Public COMMENTAIRE_reference_point As String
    Public COMMENTAIRE_parametre_GND As String


    Public lesdonnees_gradient(,) As Single
#End Region

#Region "Declaration maps IMAGE CORRELATION"
    Public Map_IG_DIC_FFT_PEAK_HI As MAP
    Public Map_IG_DIC_FMT_PEAK_HI As MAP
    Public Map_IG_DIC_FFT_SHY_INT As MAP
    Public Map_IG_DIC_FFT_SHX_INT As MAP
    Public Map_IG_DIC_FMT_ROT_INT As MAP
    Public Map_IG_DIC_FMT_SCA_INT As MAP
    Public Map_IG_DIC_FFT_SHY_SUB As MAP
    Public Map_IG_DIC_FFT_SHX_SUB As MAP
    Public Map_IG_DIC_FMT_ROT_SUB As MAP
    Public Map_IG_DIC_FMT_SCA_SUB As MAP
#End Region

#Region "Declaration maps DEFORMATION STRUCT"
    Public Map_IG_Rot_in_R_____W1 As MAP
    Public Map_IG_Rot_in_R_____W2 As MAP
    Public Map_IG_Rot_in_R_____W3 As MAP
    Public Map_DIS_IG_in_R As MAP
    Public Map_IG_Rot_in_S_____W1 As MAP
    Public Map_IG_Rot_in_S_____W2 As MAP
    Public Map_IG_Rot_in_S_____W3 As MAP

    Public Map_special___HOUGH_SR As MAP
    Public Map_special___FMTTT_SR As MAP
    Public Map_special___FMTHOUGH As MAP
    Public Map_special_HOUGH_SRW1 As MAP
    Public Map_special_HOUGH_SRW2 As MAP
    Public Map_special_HOUGH_SRW3 As MAP
    Public Map_special_FMTTT_SRW1 As MAP
    Public Map_special_FMTTT_SRW2 As MAP
    Public Map_special_FMTTT_SRW3 As MAP

    Public Map_IG_DEFOR_PARAM_H11 As MAP
    Public Map_IG_DEFOR_PARAM_H12 As MAP
    Public Map_IG_DEFOR_PARAM_H13 As MAP
    Public Map_IG_DEFOR_PARAM_H21 As MAP
    Public Map_IG_DEFOR_PARAM_H22 As MAP
    Public Map_IG_DEFOR_PARAM_H23 As MAP
    Public Map_IG_DEFOR_PARAM_H31 As MAP
    Public Map_IG_DEFOR_PARAM_H32 As MAP


    Public Map_SR_DEFOR_PARAM_H11 As MAP
    Public Map_SR_DEFOR_PARAM_H12 As MAP
    Public Map_SR_DEFOR_PARAM_H13 As MAP
    Public Map_SR_DEFOR_PARAM_H21 As MAP
    Public Map_SR_DEFOR_PARAM_H22 As MAP
    Public Map_SR_DEFOR_PARAM_H23 As MAP
    Public Map_SR_DEFOR_PARAM_H31 As MAP
    Public Map_SR_DEFOR_PARAM_H32 As MAP

    Public Map_SR_ITERATIONS_NUMB As MAP

    Public Map_IG_RESIDUALS_AVRG_ As MAP
    Public Map_IG_RESIDUALS_STDEV As MAP
    Public Map_SR_RESIDUALS_AVRG_ As MAP
    Public Map_SR_RESIDUALS_STDEV As MAP

    Public Map_SR_RotStr_in_R__W1 As MAP
    Public Map_SR_RotStr_in_R__W2 As MAP
    Public Map_SR_RotStr_in_R__W3 As MAP
    Public Map_SR_RotStr_in_R_e11 As MAP
    Public Map_SR_RotStr_in_R_e12 As MAP
    Public Map_SR_RotStr_in_R_e13 As MAP

    Public Map_SR_RotStr_in_R_e22 As MAP
    Public Map_SR_RotStr_in_R_e23 As MAP

    Public Map_SR_RotStr_in_R_e33 As MAP
    Public Map_DIS_SR_in_R As MAP

    Public Map_ST_RotStr_in_C__W1 As MAP
    Public Map_ST_RotStr_in_C__W2 As MAP
    Public Map_ST_RotStr_in_C__W3 As MAP
    Public Map_ST_RotStr_in_C_e11 As MAP
    Public Map_ST_RotStr_in_C_e12 As MAP
    Public Map_ST_RotStr_in_C_e13 As MAP

    Public Map_ST_RotStr_in_C_e22 As MAP
    Public Map_ST_RotStr_in_C_e23 As MAP

    Public Map_ST_RotStr_in_C_e33 As MAP
    Public Map_DIS_ST_in_C As MAP

    Public Map_DIS_ST_AX_X As MAP
    Public Map_DIS_ST_AX_Y As MAP
    Public Map_DIS_ST_AX_Z As MAP

    Public Map_ST_GNDnor As MAP

    Public Map_ST_GND11_ As MAP
    Public Map_ST_GND22_ As MAP
    Public Map_ST_GND12_ As MAP
    Public Map_ST_GND21_ As MAP
    Public Map_ST_GND13_ As MAP
    Public Map_ST_GND23_ As MAP
    Public Map_ST_GND33_ As MAP

    Public Map_ST_GNDnor_E As MAP
    Public Map_ST_GND11__E As MAP
    Public Map_ST_GND22__E As MAP
    Public Map_ST_GND12__E As MAP
    Public Map_ST_GND21__E As MAP
    Public Map_ST_GND13__E As MAP
    Public Map_ST_GND23__E As MAP
    Public Map_ST_GND33__E As MAP
    Public Map_ST_CURL11_E As MAP
    Public Map_ST_CURL22_E As MAP
    Public Map_ST_CURL12_E As MAP
    Public Map_ST_CURL21_E As MAP
    Public Map_ST_CURL13_E As MAP
    Public Map_ST_CURL23_E As MAP
    Public Map_ST_CURL33_E As MAP
    Public Map_ST_CURLnorE As MAP

    Public Map_ST_Stress_11 As MAP
    Public Map_ST_Stress_22 As MAP
    Public Map_ST_Stress_33 As MAP
    Public Map_ST_Stress_23 As MAP
    Public Map_ST_Stress_13 As MAP
    Public Map_ST_Stress_12 As MAP

    Public Map_ST_Strain_crist_e11 As MAP
    Public Map_ST_Strain_crist_e12 As MAP
    Public Map_ST_Strain_crist_e13 As MAP
    Public Map_ST_Strain_crist_e22 As MAP
    Public Map_ST_Strain_crist_e23 As MAP
    Public Map_ST_Strain_crist_e33 As MAP

    Public Map_CP_Taylor_Factor As MAP
    Public Map_CP_Energy_______ As MAP
    Public Map_Plastic_Spin____ As MAP
    Public Map_Lattice_rotation As MAP
    ''' <summary>
    ''' Map_Gamma_s_________ and Map_Tau_s___________ are unsized MAP arrays, unlike the scalar
    ''' Map_Slip_System fields around them.
    ''' </summary>
    Public Map_Gamma_s_________() As MAP
    Public Map_Tau_s___________() As MAP
    Public Map_Slip_System_____ As MAP

    Public Map_Slip_System____2 As MAP
    Public Map_Slip_System____3 As MAP
    Public Map_Slip_System____4 As MAP
    Public Map_Slip_System____5 As MAP
    Public Map_Slip_System____6 As MAP
    Public Map_Slip_System____7 As MAP
    Public Map_Slip_System____8 As MAP

    Public Map_Slip_family_____ As MAP
    Public Map_multislip_______ As MAP

    Public Map_CP_STRESS_00 As MAP
    Public Map_CP_STRESS_11 As MAP
    Public Map_CP_STRESS_22 As MAP
    Public Map_CP_STRESS_01 As MAP
    Public Map_CP_STRESS_12 As MAP
    Public Map_CP_STRESS_20 As MAP
    Public Map_CP_STRESS_VM As MAP

#End Region

#Region "map BRDF Ewald sphere integration"
    ''' <summary>
    ''' map_BF_R and map_BF_S are unsized MAP arrays; the other BF maps are single MAP fields.
    ''' </summary>
    Public map_BF_R() As MAP
    Public map_BF_CIRC As MAP
    Public map_BF_ANNU As MAP
    Public map_BF_HAAD As MAP
    Public map_BF_S() As MAP
#End Region


#Region "map integration od detectors"
    Public map_SECT_MIX As MAP
    Public map_SECT_MAX As MAP


    ''' <summary>
    ''' map_BF_S_C is another unsized MAP array, Nothing until ReDimmed, while the _C SECT maps are
    ''' single fields.
    ''' </summary>
    Public map_BF_S_C() As MAP

    Public map_SECT_MIX_C As MAP
    Public map_SECT_MAX_C As MAP
#End Region

#Region "map integration d'orientation"
    Public map_FSD As MAP
    Public map_SECT_CDF As MAP
#End Region


#Region "map raytracing"
    Public map_RAY As MAP
#End Region

#Region "map operators"
    ''' <summary>
    ''' map_Cmaps is an array of MAP; the eight map_*_cc names on the next line are single MAP
    ''' fields.
    ''' </summary>
    Public map_Cmaps() As MAP
    Public map_a11_cc, map_a22_cc, map_a12_cc, map_a21_cc, map_a13_cc, map_a23_cc, map_a33_cc, map_noracc As MAP

#End Region

#Region "code pixel m1" 'utile pour la post analyse GND

    Public map_1 As MAP

#End Region
#Region "maps tri de pixels"

    Public map_grsize As MAP
    Public map_avdesograv As MAP
    Public map_avdesomoy As MAP
    Public map_gndnorm As MAP
    Public map_gosoverd As MAP
    Public map_aspratio As MAP
    Public map_aspangle As MAP


#End Region

#Region "Declaration TWINS and Schmid factors"

    ''' <summary>
    ''' These twin and Schmid arrays have no bounds and stay Nothing until ReDimmed.
    ''' </summary>
    Public schmidfactor() As Single
    Public igrainTwins(,) As Integer
    Public Flag_Gr_Twin() As Integer
    Public Twins_number As Single
    Public Twins_number_frac As Single
    Public Twins_surface_frac As Single
    ''' <summary>
    ''' The bound nbgrain - 1 is evaluated when the module initializes, and nbgrain has no
    ''' initializer and is 0 then, so fractwins starts with upper bound -1, an empty array; it
    ''' reaches a useful size only if code ReDims it later.
    ''' </summary>
    Public fractwins(nbgrain - 1) As Single

#End Region

#Region "declaration realted to surface ratio of twins"

    ''' <summary>
    ''' Every name before As Single is a Single, so bound35 through bound15 and all Somline and
    ''' somline totals start at 0.
    ''' </summary>
    Public bound35, bound510, bound1015, bound515, bound15 As Single

    Public Somline3X, somline5X, somline10X, somline15X As Single
    Public Somline3Y, somline5Y, somline10Y, somline15Y As Single

    ''' <summary>
    ''' The per-line and per-column arrays below are unsized and Nothing until ReDimmed; the plain
    ''' G_* fields are scalars starting at 0.
    ''' </summary>
    Public Somline3X_H() As Single
    Public somline5X_H() As Single
    Public somline10X_H() As Single
    Public somline15X_H() As Single
    Public Somline3Y_V() As Single
    Public somline5Y_V() As Single
    Public somline10Y_V() As Single
    Public somline15Y_V() As Single

    Public G_3X_H() As Single
    Public G_5X_H() As Single
    Public G_10X_H() As Single
    Public G_15X_H() As Single
    Public G_3Y_V() As Single
    Public G_5Y_V() As Single
    Public G_10Y_V() As Single
    Public G_15Y_V() As Single

    Public G_3X As Single
    Public G_5X As Single
    Public G_10X As Single
    Public G_15X As Single
    Public G_3Y As Single
    Public G_5Y As Single
    Public G_10Y As Single
    Public G_15Y As Single

    Public ecart_nc3X_H() As Single
    Public ecart_nc5X_H() As Single
    Public ecart_nc10X_H() As Single
    Public ecart_nc15X_H() As Single
    Public ecart_nc3Y_V() As Single
    Public ecart_nc5Y_V() As Single
    Public ecart_nc10Y_V() As Single
    Public ecart_nc15Y_V() As Single


#End Region

#Region "Declaration cellules Voronoi: CELLS"

    ''' <summary>
    ''' icell is two-dimensional Integer; the per-cell arrays after it are one-dimensional, and
    ''' nbcell is a separate counter.
    ''' </summary>
    Public icell(,) As Integer
    Public cellEul() As TripletEuler
    Public surface_cell() As Single
    Public GrSize_cell() As Single
    Public XG_cell() As Single
    Public YG_cell() As Single
    Public nbcell As Integer
    Public phase_cell() As Single
    Public cell_in_grain() As Integer

#End Region

#Region "declaration tableaux de resultats"
    Public tthetatwins(,) As Integer
    Public igrain(,) As Integer 'tableau des grains
    Public itriple(,) As Integer 'tableau des triple
    Public itripleplot(,) As Integer 'tableau des triple
    ''' <summary>
    ''' GrEul and GrEulTWINS hold TripletEuler values, so ReDim fills them with zero angles rather
    ''' than Nothing.
    ''' </summary>
    Public GrEul() As TripletEuler
    Public GrEulTWINS() As TripletEuler
    Public GrPha() As Integer
    Public surface() As Single
    Public GrSize() As Single

    ''' <summary>
    ''' In a comma list such as XG(), YG() As Single, both names become Single arrays because the
    ''' trailing As clause applies to each.
    ''' </summary>
    Public XG(), YG() As Single
    Public XBC(), YBC() As Single
    Public XBS(), YBS() As Single
    Public XMAD(), YMAD() As Single
    Public X_CG(), Y_CG() As Single
    Public XminGrain(), YminGrain() As Single
    Public XmaxGrain(), YmaxGrain() As Single

    Public surfaceTwins() As Single
    Public aspect_ratio() As Single
    Public angle_ratio() As Single
    ''' <summary>
    ''' nbgrain is 0 when the module initializes, and the bounds of nbtriplegrain and
    ''' triplelistgrain_X and _Y below are evaluated against that value.
    ''' </summary>
    Public nbgrain As Integer
    Public nbgrainTwins As Integer
    Public nbtriple As Integer
    Public nbquadruple As Integer
    Public AverageGrainSizeSurf_phase() As Single
    Public AverageGrainSize_phase() As Single
    Public nbgrainhase() As Integer
    Public AverageGrainSizeSurf As Single
    Public AverageGrainSize As Single
    Public nombredevoisin As Integer
    Public indexrate As Single
    Public AvEllipticity As Single
    Public AvEllAngle As Single
    Public AvNbNbg As Single
    Public NbNbg() As Integer
    Public GrPhase() As Integer
    Public GrPhaseTwins() As Integer
    Public desocouple(,) As Single
    Public surfacecouple(,) As Single
    Public AvBS() As Single
    Public AvBC() As Single
    Public AvMAD() As Single
    ''' <summary>
    ''' With nbgrain still 0 here, nbtriplegrain and the two triplelistgrain arrays each get one
    ''' slot, index 0; the list slots hold Nothing, so each List(Of Integer) needs New before Add.
    ''' </summary>
    Public nbtriplegrain(nbgrain) As Integer
    Public triplelistgrain_X(nbgrain) As List(Of Integer)
    Public triplelistgrain_Y(nbgrain) As List(Of Integer)
    ''' <summary>
    ''' Each comma list of Av* names declares that many unsized Single arrays, all Nothing until
    ''' ReDimmed.
    ''' </summary>
    Public AvA12(), AvA13(), AvA21(), AvA23(), AvA33() As Single
    Public AvANorm(), AvATot() As Single
    Public AvDCL13(), AvDCL23(), AvDCL33() As Single
    Public avDCL13_carto, avDCL23_carto, avDCL33_carto As Single
    Public AvA11c(), AvA12c(), AvA13c(), AvA21c(), AvA22c(), AvA23c(), AvA31c(), AvA32c(), AvA33c() As Single
    Public GrGrandAxe() As Single
    Public GrpetitAxe() As Single
    Public GrElliptic() As Single
    Public GrEllAngle() As Single
    Public GrEllError() As Integer
    ''' <summary>
    ''' BordInGrain is two-dimensional Integer; NbPixInGrain and NbPixInGrainTwins are
    ''' one-dimensional.
    ''' </summary>
    Public BordInGrain(,) As Integer
    Public NbPixInGrain() As Integer
    Public NbPixInGrainTwins() As Integer

    Public nbpixnonindex As Integer
#End Region

#Region "type de variable GND"
    ''' <summary>
    ''' Each line declares a min and max pair of Singles, both starting at 0.
    ''' </summary>
    Public GND12Min, GND12Max As Single
    Public GND13Min, GND13Max As Single
    Public GND21Min, GND21Max As Single
    Public GND23Min, GND23Max As Single
    Public GND33Min, GND33Max As Single
    Public normGNDMin, normGNDMax As Single
    Public totalGNDMin, totalGNDMax As Single

    Public GND11Min, GND11Max As Single
    Public GND22Min, GND22Max As Single
    Public GND31Min, GND31Max As Single
    Public GND32Min, GND32Max As Single
    Public normGND3DMin, normGND3DMax As Single
    Public totalGND3DMin, totalGND3DMax As Single

    Public avGND11, avabsGND11 As Single
    Public avGND22, avabsGND22 As Single
    Public avGND12, avabsGND12 As Single
    Public avGND13, avabsGND13 As Single
    Public avGND21, avabsGND21 As Single
    Public avGND23, avabsGND23 As Single
    Public avGND33, avabsGND33 As Single
    Public avnormGND As Single
    Public avtotalGND As Single

    ''' <summary>
    ''' The _p arrays repeat the scalar GND statistics above as unsized arrays; each must be
    ''' ReDimmed before an element is written.
    ''' </summary>
    Public GND12Min_p() As Single
    Public GND12Max_p() As Single
    Public GND13Min_p() As Single
    Public GND13Max_p() As Single
    Public GND21Min_p() As Single
    Public GND21Max_p() As Single
    Public GND23Min_p() As Single
    Public GND23Max_p() As Single
    Public GND33Min_p() As Single
    Public GND33Max_p() As Single
    Public normGNDMin_p() As Single
    Public normGNDMax_p() As Single
    Public totalGNDMin_p() As Single
    Public totalGNDMax_p() As Single

    Public GND11Min_p() As Single
    Public GND11Max_p() As Single
    Public GND22Min_p() As Single
    Public GND22Max_p() As Single
    Public GND31Min_p() As Single
    Public GND31Max_p() As Single
    Public GND32Min_p() As Single
    Public GND32Max_p() As Single
    Public normGND3DMin_p() As Single
    Public normGND3DMax_p() As Single
    Public totalGND3DMin_p() As Single
    Public totalGND3DMax_p() As Single

    Public avGND11_p() As Single
    Public avabsGND11_p() As Single
    Public avGND22_p() As Single
    Public avabsGND22_p() As Single
    Public avGND12_p() As Single
    Public avabsGND12_p() As Single
    Public avGND13_p() As Single
    Public avabsGND13_p() As Single
    Public avGND21_p() As Single
    Public avabsGND21_p() As Single
    Public avGND23_p() As Single
    Public avabsGND23_p() As Single
    Public avGND33_p() As Single
    Public avabsGND33_p() As Single

    Public avnormGND_p() As Single
    Public avtotalGND_p() As Single
    Public pourcent_carte_avGND_p() As Single

    ''' <summary>
    ''' DCL min and max pairs are Singles starting at 0, like the GND pairs above.
    ''' </summary>
    Public DCL13Min, DCL13Max As Single
    Public DCL23Min, DCL23Max As Single
    Public DCL33Min, DCL33Max As Single

    Public DCL11Min, DCL11Max As Single
    Public DCL21Min, DCL21Max As Single
    Public DCL31Min, DCL31Max As Single
    Public DCL12Min, DCL12Max As Single
    Public DCL22Min, DCL22Max As Single
    Public DCL32Min, DCL32Max As Single

    Public average_surfcell_in_grain() As Single

    ''' <summary>
    ''' Seven Single fields held by value; a ReDimmed GNDStruct array starts with every field at 0.
    ''' </summary>
    Structure GNDStruct
        Dim a12 As Single
        Dim a13 As Single
        Dim a21 As Single
        Dim a23 As Single
        Dim a33 As Single
        Dim ano As Single
        Dim ato As Single
    End Structure
#End Region

#Region "Declaration numeros des grains et coord des grains en 3d"

    ''' <summary>
    ''' igrain3D is three-dimensional Integer; XG3D, YG3D and ZG3D are one-dimensional Single
    ''' arrays, all Nothing until ReDimmed.
    ''' </summary>
    Public igrain3D(,,) As Integer
    Public XG3D() As Single
    Public YG3D() As Single
    Public ZG3D() As Single

#End Region

#Region "Declaration objets et proprietes des TALLAZA"

    ''' <summary>
    ''' Every List field of a new Un_TALLAZA is Nothing and needs New before Add; copying a
    ''' Un_TALLAZA copies the numbers and the orientation string but shares the lists, so adding a
    ''' point through the copy also changes the original's list.
    ''' </summary>
    Structure Un_TALLAZA

        Dim ID_TALLAZA As Integer
        Dim ID_Grain_1 As Integer
        Dim ID_Grain_2 As Integer
        Dim Av_Material_Angle As Single
        Dim Length_Pixels As Integer
        Dim Av_Disor As Single
        Dim RmsDistanceToLine As Single
        Dim RSquared As Single
        Dim PcaLinearityRatio As Single
        Dim orientation As String
        Dim Av_normale As PointF
        Dim Axes_Average_disor As Single
        Dim Axes_standart_Dev_disor As Single
        Dim Axes_max_disor As Single
        Dim Axes_min_disor As Single

        Dim les_pt_splines As List(Of PointF)
        Dim les_points_ordered As List(Of PointF)
        Dim les_bords As List(Of String)
        Dim les_points As List(Of Point2D)

        Dim les_disorD As List(Of Single)
        Dim les_disorG As List(Of Single)
        Dim les_disorH As List(Of Single)
        Dim les_disorB As List(Of Single)

        Dim lesaxesD As List(Of vecteur)
        Dim lesaxesG As List(Of vecteur)
        Dim lesaxesH As List(Of vecteur)
        Dim lesaxesB As List(Of vecteur)
        Dim lesnormales As List(Of Point2D)

    End Structure
    ''' <summary>
    ''' les_tallaza has no New, so it is Nothing until assigned; because its indexer returns a copy
    ''' of the structure, a scalar field of an element can't be assigned in place: copy it out,
    ''' change it and store it back.
    ''' </summary>
    Public les_tallaza As List(Of Un_TALLAZA)
#End Region

#Region "declaration various vectors"
    Structure vecteur
        Dim X As Single
        Dim Y As Single
        Dim Z As Single

        ''' <summary>
        ''' Divides each component by the Euclidean length computed in Double: (3, 4, 0) gives norm
        ''' 5 and the result (0.6, 0.8, 0).
        ''' </summary>
        Public Function Normalize() As vecteur
            ' The norm is Double, but the result fields are Single, so each quotient is narrowed
            ' back to Single precision.
            Dim norm As Double = Math.Sqrt(X * X + Y * Y + Z * Z) ' Utilisation de double pour plus de précision
            ' A zero vector is returned unchanged rather than divided by zero, so Normalize of (0,
            ' 0, 0) is (0, 0, 0).
            If norm = 0 Then
                Return Me ' Éviter la division par zéro
            End If

            Return New vecteur With {
            .X = X / norm,
            .Y = Y / norm,
            .Z = Z / norm
        }
        End Function

        ''' <summary>
        ''' Compares directions only: both vectors are normalized first, so length plays no part,
        ''' and opposite directions also count as colinear.
        ''' </summary>
        Public Function IsColinear(ByVal other As vecteur, Optional ByVal tolerance As Double = 0.000001) As Boolean
            ' Normalisation des vecteurs pour simplifier la comparaison
            Dim norm1 As vecteur = Me.Normalize()
            ' If either vector is zero, Normalize leaves it zero, the dot product becomes 0, and
            ' the test below returns False.
            Dim norm2 As vecteur = other.Normalize()

            ' Calcul du produit scalaire et vérification de la colinéarité
            Dim scalarProduct As Double = norm1.X * norm2.X + norm1.Y * norm2.Y + norm1.Z * norm2.Z
            ' Unit vectors give a dot product of ±1 only when parallel or antiparallel: (1, 0, 0)
            ' against (-2, 0, 0) gives -1, so |1 - 1| = 0 < 0.000001 and the result is True.
            Return Math.Abs(Math.Abs(scalarProduct) - 1) < tolerance
        End Function

        ''' <summary>
        ''' A plane and its opposite are the same plane.
        ''' </summary>
        Public Function EstIdentiqueAuPlan(ByVal other As vecteur) As Boolean
            ' Exact comparison with no tolerance: (1, 2, 3) matches (-1, -2, -3), but not (2, 4,
            ' 6), which IsColinear would accept.
            Return Me = other OrElse (X = -other.X AndAlso Y = -other.Y AndAlso Z = -other.Z)
        End Function

        ''' <summary>
        ''' Compares Single components exactly, so vectors that differ only by rounding are unequal,
        ''' and a vector holding NaN is not equal even to itself.
        ''' </summary>
        Public Shared Operator =(ByVal a As vecteur, ByVal b As vecteur) As Boolean
            Return a.X = b.X AndAlso a.Y = b.Y AndAlso a.Z = b.Z
        End Operator

        ''' <summary>
        ''' Defined as the negation of =, so the two operators always give opposite results.
        ''' </summary>
        Public Shared Operator <>(ByVal a As vecteur, ByVal b As vecteur) As Boolean
            Return Not a = b
        End Operator
    End Structure

    ''' <summary>
    ''' A value type, like vecteur, whose X, Y, Z, phase and pixel start at 0 in a newly ReDimmed
    ''' array.
    ''' </summary>
    Structure vecteur_couleur
        Dim X As Single
        Dim Y As Single
        Dim Z As Single
        Dim col As Color
        Dim phase As Integer
        Dim pixel As Integer ' row-major index of the map pixel the vector comes from
    End Structure

    ''' <summary>
    ''' A class, not a structure, so plan variables are Nothing until created, and assigning one to
    ''' another shares a single instance; H, K and L start at 0.
    ''' </summary>
    Class plan
        Public H As Single
        Public K As Single
        Public L As Single

        ''' <summary>
        ''' Tests whether other is a nonzero multiple of Me, component by component: (1, 2, 0)
        ''' against (2, 4, 0) gives ratio 2 on H, 4 / 2 = 2 on K and zero on both L, so the result
        ''' is True; a negative ratio is also accepted.
        ''' </summary>
        Public Function IsEquivalent(other As plan) As Boolean
            ' Créer un tableau pour stocker les composantes des deux plans
            Dim components1() As Single = {Me.H, Me.K, Me.L}
            ' Reading other.H when other is Nothing throws NullReferenceException, so callers must
            ' pass an instance.
            Dim components2() As Single = {other.H, other.K, other.L}

            ' Variable pour stocker le rapport trouvé entre les composantes
            Dim ratio As Single = 0
            Dim foundRatio As Boolean = False

            ' Vérifier chaque composante
            For i As Integer = 0 To 2
                ' A zero in Me requires a zero at the same place in other; (1, 0, 0) against (1,
                ' 1, 0) returns False on K.
                If components1(i) = 0 Then
                    If components2(i) <> 0 Then
                        ' Si une composante de Me est 0 mais pas l'autre, ils ne sont pas équivalents
                        Return False
                    End If
                Else
                    ' The first nonzero component of Me fixes the ratio; every later nonzero
                    ' component must give exactly the same Single quotient, with no tolerance.
                    If Not foundRatio Then
                        ' Calculer le rapport pour la première composante non nulle
                        ratio = components2(i) / components1(i)
                        foundRatio = True
                    ElseIf components2(i) / components1(i) <> ratio Then
                        ' Si le rapport n'est pas constant, ils ne sont pas équivalents
                        Return False
                    End If
                End If
            Next

            ' Si nous avons trouvé un rapport pour les composantes non nulles, ils sont équivalents
            Return True
        End Function

    End Class

    ''' <summary>
    ''' A structure, so calling Changept1 or Changept2 on an element read from a List changes only
    ''' the temporary copy; on an array element or a local variable the change sticks.
    ''' </summary>
    Structure un_plan
        Dim h As Integer
        Dim k As Integer
        Dim l As Integer
        Dim dhkl As Single
        Dim fact_struct As Single
        Dim couleur As Color
        Dim laphase As Integer
        Dim pt1 As PointF
        Dim pt2 As PointF

        ''' <summary>
        ''' Assigns the field of the structure instance it is called on; see the copy rule on the
        ''' structure above.
        ''' </summary>
        Public Sub Changept1(value As PointF)
            pt1 = value
        End Sub

        Public Sub Changept2(value As PointF)
            pt2 = value
        End Sub
    End Structure

    ''' <summary>
    ''' Single-precision complex value with operators built from its real and imaginary parts.
    ''' </summary>
    Structure Complex
        Dim reel As Single
        Dim imag As Single
        ''' <summary>
        ''' Standard product: (1 + 2i)(3 + 4i) gives real 3 - 8 = -5 and imaginary 6 + 4 = 10.
        ''' </summary>
        Shared Operator *(x As Complex, y As Complex) As Complex
            Dim res As New Complex

            res.reel = x.reel * y.reel - x.imag * y.imag
            res.imag = x.imag * y.reel + x.reel * y.imag

            Return res
        End Operator


        ''' <summary>
        ''' Multiplies x by the conjugate of y and divides by |y|²; when y is zero, mod_y2 is 0 and
        ''' Single division yields Infinity or NaN rather than an exception.
        ''' </summary>
        Shared Operator /(x As Complex, y As Complex) As Complex
            Dim res As New Complex

            res = New Complex
            Dim mod_y2 As Single = y.reel * y.reel + y.imag * y.imag
            ' Worked case: (1 + 2i) / (1 + i) gives mod_y2 = 2, real (1 + 2) / 2 = 1.5 and
            ' imaginary (2 - 1) / 2 = 0.5.
            res.reel = (x.reel * y.reel + x.imag * y.imag) / mod_y2
            res.imag = (x.imag * y.reel - x.reel * y.imag) / mod_y2
            Return res

        End Operator

        ''' <summary>
        ''' Addition and subtraction work component by component, with no scaling.
        ''' </summary>
        Shared Operator +(x As Complex, y As Complex) As Complex
            Dim res As New Complex
            res.reel = x.reel + y.reel
            res.imag = x.imag + y.imag
            Return res

        End Operator


        Shared Operator -(x As Complex, y As Complex) As Complex
            Dim res As New Complex
            res.reel = x.reel - y.reel
            res.imag = x.imag - y.imag
            Return res

        End Operator

    End Structure
#End Region

#Region " Declaration type centroid system"
    ''' <summary>
    ''' Four Double values held by value, zero in a new array slot.
    ''' </summary>
    Structure quadruplet
        Dim deso As Double
        Dim x As Double
        Dim y As Double
        Dim z As Double
    End Structure


    Structure Point2D
        Public X As Double
        Public Y As Double

        ' Constructeur pour faciliter la création de points
        Public Sub New(x As Double, y As Double)
            Me.X = x
            Me.Y = y
        End Sub

        ' Surcharge de l'operateur de soustraction
        Public Shared Operator -(a As Point2D, b As Point2D) As Point2D
            ' a - b gives the vector from b to a: (4, 6) - (1, 2) = (3, 4).
            Return New Point2D(a.X - b.X, a.Y - b.Y)
        End Operator

        ' Methode pour calculer la norme d'un vecteur
        Public Function Norm() As Double
            ' Euclidean length in Double: for (3, 4) it returns 5.
            Return Math.Sqrt(X * X + Y * Y)
        End Function
    End Structure
#End Region

#Region "Declaration type system and val"
    ''' <summary>
    ''' Six Single indices held by value; a ReDimmed slipsystem array starts with all six at 0.
    ''' </summary>
    Structure slipsystem
        Dim h As Single
        Dim k As Single
        Dim l As Single
        Dim u As Single
        Dim v As Single
        Dim w As Single
    End Structure

#End Region

#Region "Declaration types statistiques et divers"
    Structure Taille
        Dim normale As Single
        Dim reduite As Single
    End Structure

    Structure legen
        Dim minval As Single
        Dim maxval As Single
        Dim letype As Single
    End Structure

    ''' <summary>
    ''' Nine Single summary figures grouped by value, all 0 until filled.
    ''' </summary>
    Structure moy_ecartype
        Dim moy As Single
        Dim ecartype As Single
        Dim mediane As Single
        Dim mode As Single
        Dim skewness As Single
        Dim kurtosis As Single
        Dim entropy As Single
        Dim lemin As Single
        Dim lemax As Single
    End Structure

    Structure reponse
        ''' <summary>
        ''' The three omega arrays and mat_rot are two-dimensional and Nothing in a fresh reponse,
        ''' so they need sizing before use, while the three angles and critere are plain Singles.
        ''' </summary>
        Dim omega23(,) As Single
        Dim omega31(,) As Single
        Dim omega12(,) As Single
        Dim phi1 As Single
        Dim phi0 As Single
        Dim phi2 As Single
        Dim mat_rot(,) As Single
        Dim critere As Single
    End Structure

    Structure statis
        Dim Moyenne As Single
        Dim Variance As Single
        Dim Ecartype As Single
    End Structure
#End Region

#Region "objet orientation relationships"

    ''' <summary>
    ''' MatOR is one-dimensional, the two matsym fields are jagged and matrot_phase_child is a
    ''' two-dimensional Double array; all of them are Nothing until filled, and copying a Une_OR
    ''' shares these arrays.
    ''' </summary>
    Structure Une_OR
        Dim phase_child As Structure_Phase
        Dim phase_parent As Structure_Phase
        Dim MatOR() As Single
        Dim matsym_phase_child()() As Single
        Dim matsym_phase_parent()() As Single
        Dim matrot_phase_child(,) As Double

    End Structure


    ''' <summary>
    ''' lORChoisie and lORChoisie_GR are separate structure values; assigning one to the other
    ''' copies the phases and the array references.
    ''' </summary>
    Public lORChoisie As Une_OR
    Public lORChoisie_GR As Une_OR

#End Region

#Region "declaration variables tailles de grains et TALLAZA/GND"
    Public pourcent_carte_avGND As Single
#End Region

#Region "declaration variables GRAVCURVatures + custom"
    Public GRAVCURV1max As Single
    Public GRAVCURV1min As Single
    Public GRAVCURV2max As Single
    Public GRAVCURV2min As Single
    Public GRAVCURV3max As Single
    Public GRAVCURV3min As Single

    Public GRAVDESOmax As Single
    Public GRAVDESOmin As Single
    Public custommax As Single
    Public custommin As Single
    Public AVERmax As Single
    Public AVERmin As Single
#End Region

#Region "declaration varible taille des images des PF et IPF"
    ''' <summary>
    ''' A Size structure, so it is (0, 0) until assigned.
    ''' </summary>
    Public map_size_ini As Size
#End Region


#Region "ZOOM WINDOW / RECHERCHE COORDONNEES DU PIXEL COURANT / SIMU template IPF map"
    Public NumPixXlocMouse As Integer
    Public NumPixYlocMouse As Integer
#End Region


    Public ratioInfoGrain As Single

#Region "legende"
    Public glegend As Graphics
#End Region

    Public boundlength() As Single
    Public tabvoisinlong() As Integer
    Public nbpairs As Integer
    ''' <summary>
    ''' grain_neighbors is jagged: each inner Integer array needs its own allocation after the outer
    ''' ReDim.
    ''' </summary>
    Public grain_neighbors()() As Integer

    Public ladesoaver() As Single
    Public ladesocustom() As Single
    Public ladesograv() As Single
    Public KAM() As Single

    Public avdesoaver() As Single
    Public avdesograv() As Single
    Public Sumdesograv() As Single
    Public avdesogravMAX() As Single
    Public avdesoaverMAX() As Single
    ''' <summary>
    ''' An unsized vecteur array; once ReDimmed its entries start as (0, 0, 0).
    ''' </summary>
    Public Loc_min_deso_from_average() As vecteur


    Public lacurvgrav1() As Single
    Public lacurvgrav2() As Single
    Public lacurvgrav3() As Single
    Public ladesocustom1() As Single
    Public ladesocustom2() As Single
    Public ladesocustom3() As Single
    Public ladesoaver1() As Single
    Public ladesoaver2() As Single
    Public ladesoaver3() As Single


    Public Gosoverd() As Single
    Public laschmid() As Single
    Public laschmid_p() As Single
    Public laschmid_d() As Single


#Region "pour trim bitmap"
    ''' <summary>
    ''' userRects starts as an empty list, flagtrim and flagtrimcancel start False, and lerecttrim
    ''' starts as an empty Rectangle.
    ''' </summary>
    Public userRects As New List(Of UserRect)
    Public lerecttrim As Rectangle
    Public flagtrimcancel As Boolean = False
    Public flagtrim As Boolean = False

#End Region


#Region "pour fichiers GND et DCL en entree : lire fichier h5 ou mat"
    Public DirNameGND As String
    Public datafilefullGND As String
    Public FileExtensionGND As String
    Public FileSansExtGND As String
    Public DirNameDCL As String
    Public datafilefullDCL As String
    Public FileExtensionDCL As String
    Public FileSansExtDCL As String

    ''' <summary>
    ''' Every name in each of these comma lists is an unsized Single array, Nothing until ReDimmed.
    ''' </summary>
    Public gnd12(), gnd13(), gnd21(), gnd23(), gnd33(), gnd44(), normgnd(), totalgnd() As Single
    Public dcl13(), dcl23(), dcl33(), normdcl() As Single
    Public gnd11(), gnd22(), gnd11_22() As Single ' li et Ostash
    Public gnd11_smooth(), gnd12_smooth(), gnd13_smooth() As Single ' avec lissattion
    Public gnd21_smooth(), gnd22_smooth(), gnd23_smooth() As Single
    Public gnd31_smooth(), gnd32_smooth(), gnd33_smooth() As Single
    Public normgnd_smooth() As Single
    ''' <summary>
    ''' wbv_dir holds vecteur_couleur values, so a ReDimmed array starts with zeroed vectors and
    ''' default colours.
    ''' </summary>
    Public wbv_dir() As vecteur_couleur


    ''' <summary>
    ''' The nine c-suffixed GND arrays are declared in one list and are all unsized Single arrays.
    ''' </summary>
    Public GND11c(), GND12c(), GND13c(), GND21c(), GND22c(), GND23c(), GND31c(), GND32c(), GND33c() As Single

    Public I_Step_G As Integer ' pas de chargement entre fichier exp en GND
    Public N_Step_G As Integer
    Public NbpixXGND As Integer
    Public NbpixYGND As Integer
    Public NbphaseGND As Integer
    Public nbpixGND As Integer
    Public stepXGND As Single
    Public stepYGND As Single
    ''' <summary>
    ''' Per-pixel GND input grids are two-dimensional Single arrays with no bounds; NbpixXGND and
    ''' NbpixYGND are kept apart and must agree with them.
    ''' </summary>
    Public PhaseGND(,) As Single
    Public Phi1GND(,) As Single
    Public Phi0GND(,) As Single
    Public Phi2GND(,) As Single
    Public MADGND(,) As Single
    Public BCGND(,) As Single
    Public BSGND(,) As Single
    Public LesSymsGND() As String
    ''' <summary>
    ''' The parentheses follow the type, so this is an unsized array of DataTable, Nothing until
    ''' ReDimmed, with each slot then Nothing until a table is assigned.
    ''' </summary>
    Public LesMatSymsGND As DataTable()

    Public asyGND() As Single
    Public bsyGND() As Single
    Public csyGND() As Single
    Public alsyGND() As Single
    Public besyGND() As Single
    Public gasyGND() As Single

    ''' <summary>
    ''' The DCL fields mirror the GND fields above but are separate variables, so loading one set
    ''' leaves the other unchanged.
    ''' </summary>
    Public NbpixXDCL As Integer
    Public NbpixYDCL As Integer
    Public NbphaseDCL As Integer
    Public nbpixDCL As Integer
    Public stepXDCL As Single
    Public stepYDCL As Single
    Public PhaseDCL(,) As Single
    Public Phi1DCL(,) As Single
    Public Phi0DCL(,) As Single
    Public Phi2DCL(,) As Single
    Public MADDCL(,) As Single
    Public BCDCL(,) As Single
    Public BSDCL(,) As Single
    Public LesSymsDCL() As String
    Public LesMatSymsDCL As DataTable()

    Public asyDCL() As Single
    Public bsyDCL() As Single
    Public csyDCL() As Single
    Public alsyDCL() As Single
    Public besyDCL() As Single
    Public gasyDCL() As Single

    Public ttheta3DD(,) As Single    'angle de diffraction
    Public ttheta3DB(,) As Single    'angle de diffraction
    Public ttheta3DH(,) As Single   'angle de diffraction
    Public gnd31(), gnd32(), normgnd3D(), totalgnd3D() As Single
    Public dcl11(), dcl12(), dcl21(), dcl22(), dcl31(), dcl32() As Single

#End Region

#Region "Informations utilisateur"
    ''' <summary>
    ''' severite is an Integer and avec_retour a Boolean; both start at 0 and False in
    ''' JTEX_Information until code fills it.
    ''' </summary>
    Structure Info
        Dim titre As String
        Dim text As String
        Dim severite As Integer
        Dim avec_retour As Boolean
    End Structure

    Public JTEX_Information As Info
#End Region

#Region "SAVE EBZD PARAMETER WITHOUT SAVE IMAGE"

    ''' <summary>
    ''' Numero_du_scan has no initializer and starts at 0.
    ''' </summary>
    Public Numero_du_scan As Integer

#End Region

#Region "pour sauvegarde fichier BQC"
    ''' <summary>
    ''' sav_bqp starts as an empty string rather than Nothing, so string operations on it work
    ''' before anything is stored.
    ''' </summary>
    Public sav_bqp As String = ""
#End Region

#End Region

End Module
