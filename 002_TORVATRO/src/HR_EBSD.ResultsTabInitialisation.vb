' Sets up the default display state of the HR-EBSD results tab in a single pass of
' TAB_Res___Initialise_GV. It builds each result map's title from the Greek-letter and subscript
' strings held in ModulepublicDeclarations and gives the map a ten-character tag. It then writes
' the group label texts and picks the plot on/off flags and checkbox visibility from the
' configured output frame. Next come value ranges, units, plotting and exclusion options, and two
' colour-bar images drawn onto buttons. Many later values copy earlier ones: indexing ranges copy
' the final ranges, and exclusion thresholds copy range maxima. Those assignments must therefore
' stay below the lines they read from.
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.Math
Imports Accord
Imports Accord.Video
Imports Accord.Video.FFMPEG
Imports System.Drawing.Imaging
Imports System.Drawing
Imports LiveCharts
Imports LiveCharts.Wpf
Imports LiveCharts.Helpers
Imports System.Windows.Media
Imports System.Windows
Imports System.ComponentModel
Imports System.Xml.XPath
Imports Accord.MachineLearning

Partial Public Class HR_EBSD

    ''' <summary>
    ''' Fills the results tab with default map titles, file tags, plot flags, value ranges, units
    ''' and colour bars. It reads TAB_Config_SEMConfig, TAB_Config_Output_Frame,
    ''' EBSD_Interface.NUD_MaxAngle_Int, TAB_DIC_SR_NbItMaxi and the Colorbars controls when it is
    ''' called, so those must already hold their final values. Ranges copied from them here do not
    ''' follow later changes.
    ''' </summary>
    Private Sub TAB_Res___Initialise_GV()
        'Initialize all the graphic variables related to the results
        'This subroutine is fed by "INI_global_vars" and executed in "HR_EBSD_Load"
        'If you want to affect the value of a graphic variable do it in "INI_global_vars" and set the new default value inside this subroutine

        'Strings for symboolic notation
        Dim Sub_vm = ModulepublicDeclarations._v_sub + ModulepublicDeclarations._m_sub
        ' Sub_vm joins two subscript strings into one "vm" suffix. Sub_ij is a generic "ij" suffix
        ' used for labels that cover a whole tensor family rather than one component.
        Dim Sub_ij = ModulepublicDeclarations._i_sub + ModulepublicDeclarations._j_sub
        ' Sub_h is used only by the hydrostatic stress label further down.
        Dim Sub_h = ModulepublicDeclarations._h_sub

        'Deso method
        Dim MODE_CC As String = ""
        ' The match is exact and case-sensitive on six-character codes with trailing underscores.
        ' Any other value leaves MODE_CC empty, and the disorientation title then ends with "from
        ' " and nothing after it.
        Select Case TAB_Config_SEMConfig
            ' The plain EBSD code maps to the "HR-EBSD" wording in the disorientation title.
            Case "EBSD__"
                MODE_CC = "HR-EBSD"
            ' The two TKD configuration codes share the single "HR-TKD" wording, so either one
            ' gives the same title.
            Case "TKD___", "TKDOA_"
                MODE_CC = "HR-TKD"
        End Select

        '-------------------------------------------------------- COMMON TO ALL DIC->MICROSCOPY-----------------------------------------------------
        'Disorientation angle (HR-EBSD mapping)
        Map___Deso_________.titre = "Internal disorientation angle from " & MODE_CC
        ' Every nommap here is exactly ten characters, padded with underscores (for example
        ' "E_VonMises", "a12IND_CS1", "ICGN__Iter"). Keep that length and keep each tag distinct
        ' when adding a map.
        Map___Deso_________.nommap = "DIS_HREBSD"
        ' Unlike the HR disorientation title above, this title does not include MODE_CC, so it
        ' reads the same for every configuration.
        Map___Deso_Indexing.titre = "Indexing-derived internal disorientation angle"
        Map___Deso_Indexing.nommap = "DIS__INDEX"

        'Indexing-derived initial rotations
        Map___W32_Index_CS1.titre = "Indexing-derived rotation " & ModulepublicDeclarations._omega & ModulepublicDeclarations._32_sub & " (/X) in sample frame (CS1)"
        ' The subscripts are paired with axes in the titles: ω32 is about X, ω13 about Y and ω21
        ' about Z. The same pairing repeats for every frame below.
        Map___W13_Index_CS1.titre = "Indexing-derived rotation " & ModulepublicDeclarations._omega & ModulepublicDeclarations._13_sub & " (/Y) in sample frame (CS1)"
        Map___W21_Index_CS1.titre = "Indexing-derived rotation " & ModulepublicDeclarations._omega & ModulepublicDeclarations._21_sub & " (/Z) in sample frame (CS1)"
        ' These tags use a lowercase "ind" with the frame suffix, while the indexing-derived Nye
        ' tags further down use "IND". They differ anyway through their component prefix.
        Map___W32_Index_CS1.nommap = "W32_indCS1"
        Map___W13_Index_CS1.nommap = "W13_indCS1"
        Map___W21_Index_CS1.nommap = "W21_indCS1"

        'Final HR-CIT rotations
        'Sample frame
        Map___W32_______CS1.titre = "Rotation " & ModulepublicDeclarations._omega & ModulepublicDeclarations._32_sub & " (/X) in sample frame (CS1)"
        ' Final rotations get one title set for each of the three frames: sample CS1, crystal CS2
        ' and custom CSc. Only the frame wording differs between the sets.
        Map___W13_______CS1.titre = "Rotation " & ModulepublicDeclarations._omega & ModulepublicDeclarations._13_sub & " (/Y) in sample frame (CS1)"
        Map___W21_______CS1.titre = "Rotation " & ModulepublicDeclarations._omega & ModulepublicDeclarations._21_sub & " (/Z) in sample frame (CS1)"
        ' Final-rotation tags follow the pattern component, four underscores, frame. That pattern
        ' keeps them at ten characters.
        Map___W32_______CS1.nommap = "W32____CS1"
        Map___W13_______CS1.nommap = "W13____CS1"
        Map___W21_______CS1.nommap = "W21____CS1"
        'Cyrstal frame
        Map___W32_______CS2.titre = "Rotation " & ModulepublicDeclarations._omega & ModulepublicDeclarations._32_sub & " (/X) in crystal frame (CS2)"
        Map___W13_______CS2.titre = "Rotation " & ModulepublicDeclarations._omega & ModulepublicDeclarations._13_sub & " (/Y) in crystal frame (CS2)"
        Map___W21_______CS2.titre = "Rotation " & ModulepublicDeclarations._omega & ModulepublicDeclarations._21_sub & " (/Z) in crystal frame (CS2)"
        ' CS2 tags differ from the CS1 ones only in their last three characters.
        Map___W32_______CS2.nommap = "W32____CS2"
        Map___W13_______CS2.nommap = "W13____CS2"
        Map___W21_______CS2.nommap = "W21____CS2"
        'Custom crystal frame
        Map___W32_______CSc.titre = "Rotation " & ModulepublicDeclarations._omega & ModulepublicDeclarations._32_sub & " (/X) in custom frame (CSc)"
        Map___W13_______CSc.titre = "Rotation " & ModulepublicDeclarations._omega & ModulepublicDeclarations._13_sub & " (/Y) in custom frame (CSc)"
        Map___W21_______CSc.titre = "Rotation " & ModulepublicDeclarations._omega & ModulepublicDeclarations._21_sub & " (/Z) in custom frame (CSc)"
        ' The CSc tags end in a lowercase c, while the output-frame switch further down tests for
        ' the uppercase string "CSC". The tags and that setting are separate strings.
        Map___W32_______CSc.nommap = "W32____CSc"
        Map___W13_______CSc.nommap = "W13____CSc"
        Map___W21_______CSc.nommap = "W21____CSc"

        'Final HR-CIT elastic strains
        'CS1 frame
        Map___E11_______CS1.titre = "Elastic strain " & ModulepublicDeclarations._epsil & ModulepublicDeclarations._11_sub & " in sample frame (CS1)"
        Map___E12_______CS1.titre = "Elastic strain " & ModulepublicDeclarations._epsil & ModulepublicDeclarations._12_sub & " in sample frame (CS1)"
        Map___E13_______CS1.titre = "Elastic strain " & ModulepublicDeclarations._epsil & ModulepublicDeclarations._13_sub & " in sample frame (CS1)"
        Map___E22_______CS1.titre = "Elastic strain " & ModulepublicDeclarations._epsil & ModulepublicDeclarations._22_sub & " in sample frame (CS1)"
        Map___E23_______CS1.titre = "Elastic strain " & ModulepublicDeclarations._epsil & ModulepublicDeclarations._23_sub & " in sample frame (CS1)"
        Map___E33_______CS1.titre = "Elastic strain " & ModulepublicDeclarations._epsil & ModulepublicDeclarations._33_sub & " in sample frame (CS1)"
        ' Strain tags start with E and stress tags with S, so the two families never share a tag.
        Map___E11_______CS1.nommap = "E11____CS1"
        Map___E12_______CS1.nommap = "E12____CS1"
        Map___E13_______CS1.nommap = "E13____CS1"
        Map___E22_______CS1.nommap = "E22____CS1"
        Map___E23_______CS1.nommap = "E23____CS1"
        Map___E33_______CS1.nommap = "E33____CS1"
        'CS2 frame
        Map___E11_______CS2.titre = "Elastic strain " & ModulepublicDeclarations._epsil & ModulepublicDeclarations._11_sub & " in crystal frame (CS2)"
        Map___E12_______CS2.titre = "Elastic strain " & ModulepublicDeclarations._epsil & ModulepublicDeclarations._12_sub & " in crystal frame (CS2)"
        Map___E13_______CS2.titre = "Elastic strain " & ModulepublicDeclarations._epsil & ModulepublicDeclarations._13_sub & " in crystal frame (CS2)"
        Map___E22_______CS2.titre = "Elastic strain " & ModulepublicDeclarations._epsil & ModulepublicDeclarations._22_sub & " in crystal frame (CS2)"
        Map___E23_______CS2.titre = "Elastic strain " & ModulepublicDeclarations._epsil & ModulepublicDeclarations._23_sub & " in crystal frame (CS2)"
        Map___E33_______CS2.titre = "Elastic strain " & ModulepublicDeclarations._epsil & ModulepublicDeclarations._33_sub & " in crystal frame (CS2)"
        ' CS2 strain tags follow the same ten-character pattern.
        Map___E11_______CS2.nommap = "E11____CS2"
        Map___E12_______CS2.nommap = "E12____CS2"
        Map___E13_______CS2.nommap = "E13____CS2"
        Map___E22_______CS2.nommap = "E22____CS2"
        Map___E23_______CS2.nommap = "E23____CS2"
        Map___E33_______CS2.nommap = "E33____CS2"
        'CSc frame
        Map___E11_______CSc.titre = "Elastic strain " & ModulepublicDeclarations._epsil & ModulepublicDeclarations._11_sub & " in custom frame (CSc)"
        Map___E12_______CSc.titre = "Elastic strain " & ModulepublicDeclarations._epsil & ModulepublicDeclarations._12_sub & " in custom frame (CSc)"
        Map___E13_______CSc.titre = "Elastic strain " & ModulepublicDeclarations._epsil & ModulepublicDeclarations._13_sub & " in custom frame (CSc)"
        Map___E22_______CSc.titre = "Elastic strain " & ModulepublicDeclarations._epsil & ModulepublicDeclarations._22_sub & " in custom frame (CSc)"
        Map___E23_______CSc.titre = "Elastic strain " & ModulepublicDeclarations._epsil & ModulepublicDeclarations._23_sub & " in custom frame (CSc)"
        Map___E33_______CSc.titre = "Elastic strain " & ModulepublicDeclarations._epsil & ModulepublicDeclarations._33_sub & " in custom frame (CSc)"
        ' CSc strain tags keep the mixed-case frame suffix.
        Map___E11_______CSc.nommap = "E11____CSc"
        Map___E12_______CSc.nommap = "E12____CSc"
        Map___E13_______CSc.nommap = "E13____CSc"
        Map___E22_______CSc.nommap = "E22____CSc"
        Map___E23_______CSc.nommap = "E23____CSc"
        Map___E33_______CSc.nommap = "E33____CSc"

        'Final HR-CIT Von Mises strains
        Map___EVM__________.titre = "Von Mises equivalent elastic strain " & ModulepublicDeclarations._epsil & "eqVM"
        Map___SVM__________.titre = "Von Mises equivalent elastic stress " & ModulepublicDeclarations._sigma & "eqVM"
        ' Both equivalent maps are frame-independent, so their tags carry no frame suffix and use
        ' underscores to reach ten characters.
        Map___EVM__________.nommap = "E_VonMises"
        Map___SVM__________.nommap = "S_VonMises"

        'Final HR-CIT stresses
        'CS1 FRAME
        Map___S11_______CS1.titre = "Stress " & ModulepublicDeclarations._sigma & ModulepublicDeclarations._11_sub & " in sample frame (CS1)"
        Map___S12_______CS1.titre = "Stress " & ModulepublicDeclarations._sigma & ModulepublicDeclarations._12_sub & " in sample frame (CS1)"
        Map___S13_______CS1.titre = "Stress " & ModulepublicDeclarations._sigma & ModulepublicDeclarations._13_sub & " in sample frame (CS1)"
        Map___S22_______CS1.titre = "Stress " & ModulepublicDeclarations._sigma & ModulepublicDeclarations._22_sub & " in sample frame (CS1)"
        Map___S23_______CS1.titre = "Stress " & ModulepublicDeclarations._sigma & ModulepublicDeclarations._23_sub & " in sample frame (CS1)"
        Map___S33_______CS1.titre = "Stress " & ModulepublicDeclarations._sigma & ModulepublicDeclarations._33_sub & " in sample frame (CS1)"
        ' Stress tags mirror the strain tags with S in place of E.
        Map___S11_______CS1.nommap = "S11____CS1"
        Map___S12_______CS1.nommap = "S12____CS1"
        Map___S13_______CS1.nommap = "S13____CS1"
        Map___S22_______CS1.nommap = "S22____CS1"
        Map___S23_______CS1.nommap = "S23____CS1"
        Map___S33_______CS1.nommap = "S33____CS1"
        'EbsdCrystal frame
        Map___S11_______CS2.titre = "Stress " & ModulepublicDeclarations._sigma & ModulepublicDeclarations._11_sub & " in cyrstal frame (CS2)"
        Map___S12_______CS2.titre = "Stress " & ModulepublicDeclarations._sigma & ModulepublicDeclarations._12_sub & " in cyrstal frame (CS2)"
        Map___S13_______CS2.titre = "Stress " & ModulepublicDeclarations._sigma & ModulepublicDeclarations._13_sub & " in cyrstal frame (CS2)"
        Map___S22_______CS2.titre = "Stress " & ModulepublicDeclarations._sigma & ModulepublicDeclarations._22_sub & " in cyrstal frame (CS2)"
        Map___S23_______CS2.titre = "Stress " & ModulepublicDeclarations._sigma & ModulepublicDeclarations._23_sub & " in cyrstal frame (CS2)"
        Map___S33_______CS2.titre = "Stress " & ModulepublicDeclarations._sigma & ModulepublicDeclarations._33_sub & " in cyrstal frame (CS2)"
        Map___S11_______CS2.nommap = "S11____CS2"
        Map___S12_______CS2.nommap = "S12____CS2"
        Map___S13_______CS2.nommap = "S13____CS2"
        Map___S22_______CS2.nommap = "S22____CS2"
        Map___S23_______CS2.nommap = "S23____CS2"
        Map___S33_______CS2.nommap = "S33____CS2"
        'CSc frame
        Map___S11_______CSc.titre = "Stress " & ModulepublicDeclarations._sigma & ModulepublicDeclarations._11_sub & " in custom frame (CSc)"
        Map___S12_______CSc.titre = "Stress " & ModulepublicDeclarations._sigma & ModulepublicDeclarations._12_sub & " in custom frame (CSc)"
        Map___S13_______CSc.titre = "Stress " & ModulepublicDeclarations._sigma & ModulepublicDeclarations._13_sub & " in custom frame (CSc)"
        Map___S22_______CSc.titre = "Stress " & ModulepublicDeclarations._sigma & ModulepublicDeclarations._22_sub & " in custom frame (CSc)"
        Map___S23_______CSc.titre = "Stress " & ModulepublicDeclarations._sigma & ModulepublicDeclarations._23_sub & " in custom frame (CSc)"
        Map___S33_______CSc.titre = "Stress " & ModulepublicDeclarations._sigma & ModulepublicDeclarations._33_sub & " in custom frame (CSc)"
        ' CSc stress tags.
        Map___S11_______CSc.nommap = "S11____CSc"
        Map___S12_______CSc.nommap = "S12____CSc"
        Map___S13_______CSc.nommap = "S13____CSc"
        Map___S22_______CSc.nommap = "S22____CSc"
        Map___S23_______CSc.nommap = "S23____CSc"
        Map___S33_______CSc.nommap = "S33____CSc"

        'Nye's tensor components
        'CS1 frame
        Map__a12_Kappa__CS1.titre = ModulepublicDeclarations._alpha + ModulepublicDeclarations._12_sub & " component Of the Nye's tensor (curvatures alone) in sample frame (CS1)"
        Map__a21_Kappa__CS1.titre = ModulepublicDeclarations._alpha + ModulepublicDeclarations._21_sub & " component of the Nye's tensor (curvatures alone) in sample frame (CS1)"
        Map__a13_Kappa__CS1.titre = ModulepublicDeclarations._alpha + ModulepublicDeclarations._13_sub & " component of the Nye's tensor (curvatures alone) in sample frame (CS1)"
        Map__a23_Kappa__CS1.titre = ModulepublicDeclarations._alpha + ModulepublicDeclarations._23_sub & " component of the Nye's tensor (curvatures alone) in sample frame (CS1)"
        Map__a33_Kappa__CS1.titre = ModulepublicDeclarations._alpha + ModulepublicDeclarations._33_sub & " component of the Nye's tensor (curvatures alone) in sample frame (CS1)"
        ' Curvature-only tags put "_K_" between the component and the frame.
        Map__a12_Kappa__CS1.nommap = "a12_K__CS1"
        Map__a21_Kappa__CS1.nommap = "a21_K__CS1"
        Map__a13_Kappa__CS1.nommap = "a13_K__CS1"
        Map__a23_Kappa__CS1.nommap = "a23_K__CS1"
        Map__a33_Kappa__CS1.nommap = "a33_K__CS1"
        ' Elastic-strain maps exist only for a13, a23 and a33. The curvature and total groups also
        ' have a12 and a21, so they have five maps each.
        Map__a13_CurlE__CS1.titre = ModulepublicDeclarations._alpha + ModulepublicDeclarations._13_sub & " component of the Nye's tensor (elastic strains alone) in sample frame (CS1)"
        Map__a23_CurlE__CS1.titre = ModulepublicDeclarations._alpha + ModulepublicDeclarations._23_sub & " component of the Nye's tensor (elastic strains alone) in sample frame (CS1)"
        Map__a33_CurlE__CS1.titre = ModulepublicDeclarations._alpha + ModulepublicDeclarations._33_sub & " component of the Nye's tensor (elastic strains alone) in sample frame (CS1)"
        ' Elastic-strain tags use "_cE_" as their middle part.
        Map__a13_CurlE__CS1.nommap = "a13_cE_CS1"
        Map__a23_CurlE__CS1.nommap = "a23_cE_CS1"
        Map__a33_CurlE__CS1.nommap = "a33_cE_CS1"
        ' The total Nye maps have no qualifier in the title, which sets them apart from the two
        ' partial groups above.
        Map__a12_Total__CS1.titre = ModulepublicDeclarations._alpha + ModulepublicDeclarations._12_sub & " component of the Nye's tensor in sample frame (CS1)"
        Map__a21_Total__CS1.titre = ModulepublicDeclarations._alpha + ModulepublicDeclarations._21_sub & " component of the Nye's tensor in sample frame (CS1)"
        Map__a13_Total__CS1.titre = ModulepublicDeclarations._alpha + ModulepublicDeclarations._13_sub & " component of the Nye's tensor in sample frame (CS1)"
        Map__a23_Total__CS1.titre = ModulepublicDeclarations._alpha + ModulepublicDeclarations._23_sub & " component of the Nye's tensor in sample frame (CS1)"
        Map__a33_Total__CS1.titre = ModulepublicDeclarations._alpha + ModulepublicDeclarations._33_sub & " component of the Nye's tensor in sample frame (CS1)"
        ' Total tags use underscores in place of a group marker.
        Map__a12_Total__CS1.nommap = "a12____CS1"
        Map__a21_Total__CS1.nommap = "a21____CS1"
        Map__a13_Total__CS1.nommap = "a13____CS1"
        Map__a23_Total__CS1.nommap = "a23____CS1"
        Map__a33_Total__CS1.nommap = "a33____CS1"
        'CSc frame
        Map__a12_Kappa__CSc.titre = ModulepublicDeclarations._alpha + ModulepublicDeclarations._12_sub & " component of the Nye's tensor (curvatures alone) in custom frame (CSc)"
        Map__a21_Kappa__CSc.titre = ModulepublicDeclarations._alpha + ModulepublicDeclarations._21_sub & " component of the Nye's tensor (curvatures alone) in custom frame (CSc)"
        Map__a13_Kappa__CSc.titre = ModulepublicDeclarations._alpha + ModulepublicDeclarations._13_sub & " component of the Nye's tensor (curvatures alone) in custom frame (CSc)"
        Map__a23_Kappa__CSc.titre = ModulepublicDeclarations._alpha + ModulepublicDeclarations._23_sub & " component of the Nye's tensor (curvatures alone) in custom frame (CSc)"
        Map__a33_Kappa__CSc.titre = ModulepublicDeclarations._alpha + ModulepublicDeclarations._33_sub & " component of the Nye's tensor (curvatures alone) in custom frame (CSc)"
        ' CSc curvature tags.
        Map__a12_Kappa__CSc.nommap = "a12_K__CSc"
        Map__a21_Kappa__CSc.nommap = "a21_K__CSc"
        Map__a13_Kappa__CSc.nommap = "a13_K__CSc"
        Map__a23_Kappa__CSc.nommap = "a23_K__CSc"
        Map__a33_Kappa__CSc.nommap = "a33_K__CSc"
        ' CSc elastic-strain titles, again limited to the third-column components.
        Map__a13_CurlE__CSc.titre = ModulepublicDeclarations._alpha + ModulepublicDeclarations._13_sub & " component of the Nye's tensor (elastic strains alone) in custom frame (CSc)"
        Map__a23_CurlE__CSc.titre = ModulepublicDeclarations._alpha + ModulepublicDeclarations._23_sub & " component of the Nye's tensor (elastic strains alone) in custom frame (CSc)"
        Map__a33_CurlE__CSc.titre = ModulepublicDeclarations._alpha + ModulepublicDeclarations._33_sub & " component of the Nye's tensor (elastic strains alone) in custom frame (CSc)"
        ' CSc elastic-strain tags.
        Map__a13_CurlE__CSc.nommap = "a13_cE_CSc"
        Map__a23_CurlE__CSc.nommap = "a23_cE_CSc"
        Map__a33_CurlE__CSc.nommap = "a33_cE_CSc"
        ' CSc total titles.
        Map__a12_Total__CSc.titre = ModulepublicDeclarations._alpha + ModulepublicDeclarations._12_sub & " component of the Nye's tensor in custom frame (CSc)"
        Map__a21_Total__CSc.titre = ModulepublicDeclarations._alpha + ModulepublicDeclarations._21_sub & " component of the Nye's tensor in custom frame (CSc)"
        Map__a13_Total__CSc.titre = ModulepublicDeclarations._alpha + ModulepublicDeclarations._13_sub & " component of the Nye's tensor in custom frame (CSc)"
        Map__a23_Total__CSc.titre = ModulepublicDeclarations._alpha + ModulepublicDeclarations._23_sub & " component of the Nye's tensor in custom frame (CSc)"
        Map__a33_Total__CSc.titre = ModulepublicDeclarations._alpha + ModulepublicDeclarations._33_sub & " component of the Nye's tensor in custom frame (CSc)"
        ' CSc total tags.
        Map__a12_Total__CSc.nommap = "a12____CSc"
        Map__a21_Total__CSc.nommap = "a21____CSc"
        Map__a13_Total__CSc.nommap = "a13____CSc"
        Map__a23_Total__CSc.nommap = "a23____CSc"
        Map__a33_Total__CSc.nommap = "a33____CSc"


        'Nye's tensor components (indexing-derived)
        Map__a12_Index__CS1.titre = "Indexing-derived " + ModulepublicDeclarations._alpha + ModulepublicDeclarations._12_sub & " component of the Nye's tensor in sample frame (CS1)"
        Map__a21_Index__CS1.titre = "Indexing-derived " + ModulepublicDeclarations._alpha + ModulepublicDeclarations._21_sub & " component of the Nye's tensor in sample frame (CS1)"
        Map__a13_Index__CS1.titre = "Indexing-derived " + ModulepublicDeclarations._alpha + ModulepublicDeclarations._13_sub & " component of the Nye's tensor in sample frame (CS1)"
        Map__a23_Index__CS1.titre = "Indexing-derived " + ModulepublicDeclarations._alpha + ModulepublicDeclarations._23_sub & " component of the Nye's tensor in sample frame (CS1)"
        Map__a33_Index__CS1.titre = "Indexing-derived " + ModulepublicDeclarations._alpha + ModulepublicDeclarations._33_sub & " component of the Nye's tensor in sample frame (CS1)"
        ' These tags put "IND" between the component and the frame.
        Map__a12_Index__CS1.nommap = "a12IND_CS1"
        Map__a21_Index__CS1.nommap = "a21IND_CS1"
        Map__a13_Index__CS1.nommap = "a13IND_CS1"
        Map__a23_Index__CS1.nommap = "a23IND_CS1"
        Map__a33_Index__CS1.nommap = "a33IND_CS1"

        'Norm of the Nye's tensor
        Map__anorm_Total___.titre = "Norm of the Nye's tensor ||" + ModulepublicDeclarations._alpha + "||"
        ' Norm tags carry no frame because the norm is a single scalar per point.
        Map__anorm_Total___.nommap = "anorm_____"
        Map__anorm_Kappa___.titre = "Norm of the Nye's tensor ||" + ModulepublicDeclarations._alpha + "|| (curvatures only)"
        ' "anormKappa" and "anormIndex" also fill exactly ten characters without padding.
        Map__anorm_Kappa___.nommap = "anormKappa"
        Map__anorm_Indexing.titre = "Indexing-derived norm of the Nye's tensor ||" + ModulepublicDeclarations._alpha + "|| (curvatures only)"
        Map__anorm_Indexing.nommap = "anormIndex"


        'ICGN criteria for iterations
        Map__ICGN_IG_RsdAvg.titre = "Average of the initial absolute residuals on the subset (IC-GN algorithm)"
        Map__ICGN_IG_RsdDev.titre = "Standard deviation of the initial absolute residuals on the subset (IC-GN algorithm)"
        Map__ICGN_SR_RsdAvg.titre = "Average of the final absolute residuals on the subset (IC-GN algorithm)"
        Map__ICGN_SR_RsdDev.titre = "Standard deviation of the final absolute residuals on the subset (IC-GN algorithm)"
        ' The iteration-count map's display range is set further down from TAB_DIC_SR_NbItMaxi.
        Map__ICGN_SR_NbIter.titre = "Number of iterations of the IC-GN algorithm"
        ' Residual tags end in "_ini" or "_fin", matching the IG and SR pairs.
        Map__ICGN_IG_RsdAvg.nommap = "RsdAvg_ini"
        Map__ICGN_IG_RsdDev.nommap = "RsdDev_ini"
        Map__ICGN_SR_RsdAvg.nommap = "RsdAvg_fin"
        Map__ICGN_SR_RsdDev.nommap = "RsdDev_fin"
        ' The iteration tag pads with underscores in the middle rather than at the end.
        Map__ICGN_SR_NbIter.nommap = "ICGN__Iter"

        'Image Correlation initial guess
        'KLT
        Map__IGCC_FT__PeakH.titre = "IG CC-based: Peakheight of the FT-CC "
        Map__IGCC_FT__ShftX.titre = "IG CC-based: Horizonal shift (right)"
        ' Shift signs follow image axes, as the titles state: X is positive to the right and Y is
        ' positive downwards.
        Map__IGCC_FT__ShftY.titre = "IG CC-based: Vertical shift (downwards)"
        ' FMT maps hold the peak height, scale factor and in-plane rotation from the second
        ' correlation stage.
        Map__IGCC_FM__PeakH.titre = "IG CC-based: Peakheight of the FMT-CC "
        Map__IGCC_FM__Scale.titre = "IG CC-based: Scale factor"
        ' The rotation title names the X3 axis of detector frame CSd. That frame is used by no
        ' other map in this routine.
        Map__IGCC_FM__RotZd.titre = "IG CC-based: In-plane rotation angle (/X" + ModulepublicDeclarations._3_sub + ") in detector frame CSd"
        ' Initial-guess tags start with "IG_" and then the stage name, FT or FMT.
        Map__IGCC_FT__PeakH.nommap = "IG_FT__PkH"
        Map__IGCC_FT__ShftX.nommap = "IG_FT___tX"
        Map__IGCC_FT__ShftY.nommap = "IG_FT___tY"
        Map__IGCC_FM__PeakH.nommap = "IG_FMT_PkH"
        Map__IGCC_FM__Scale.nommap = "IG_FMT_Sca"
        Map__IGCC_FM__RotZd.nommap = "IG_FMT_Rot"

        'Energy Density Function
        Map___EnergyDensity.titre = "Strain Energy Density Function"
        ' Ten characters with no padding.
        Map___EnergyDensity.nommap = "EnergyDens"

        '-------------------------------------------------------- COMMON TO ALL DIC->TKD-----------------------------------------------------
        'Default Labels
        Lbl_TAB_Res_Map_wij.Text = "Rotations " & ModulepublicDeclarations._omega & Sub_ij
        ' Group labels use the generic ij subscript because each one names a whole family of
        ' component maps.
        Lbl_TAB_Res_Map_eij.Text = "Elastic strains " & ModulepublicDeclarations._epsil & Sub_ij
        Lbl_TAB_Res_Map_EeqVM.Text = "Von Mises elastic strain " & ModulepublicDeclarations._epsil & Sub_vm
        Lbl_TAB_Res_Map_Sij.Text = "Stresses " & ModulepublicDeclarations._sigma & Sub_ij
        Lbl_TAB_Res_Map_SeqVM.Text = "Von Mises elastic stress " & ModulepublicDeclarations._sigma & Sub_vm
        ' The hydrostatic stress label uses the h subscript. No hydrostatic map title is set in
        ' this routine.
        Lbl_TAB_Res_Map_Shydro.Text = "Hydrostatic stress " & ModulepublicDeclarations._sigma & Sub_h
        Lbl_TAB_Res_Map_aij.Text = "Nye's tensor components " & ModulepublicDeclarations._alpha & Sub_ij
        Lbl_TAB_Res_Map_a_norm.Text = "Nye's tensor norm ||" & ModulepublicDeclarations._alpha & "||"

        'Indexing-derived Disorientation & Nye's tensor
        Lbl_TAB_Res_Map_wij_Indexing.Text = "Rotations " & ModulepublicDeclarations._omega & Sub_ij & " (indexing)"
        Lbl_TAB_Res_Map_aij_Indexing.Text = ModulepublicDeclarations._alpha & Sub_ij & " components (indexing)"
        Lbl_TAB_Res_Map_a_norm_Indexing.Text = "Nye's tensor norm ||" & ModulepublicDeclarations._alpha & "|| (index.)"

        '--Note: when changing frame, take the same mode by default
        Select Case TAB_Config_Output_Frame
            Case "CS1"
                ' In the sample frame, rotations, strains and stresses are plotted in CS1 by
                ' default.
                TAB_Res_Plot_Wij_____CS1 = True
                TAB_Res_Plot_Wij_____CSc = False
                ' In sample-frame output the CSc checkboxes are hidden, so the CSc flags cleared
                ' here cannot be switched back on from the tab.
                CB_TAB_Res_Plot_Wij_____CSc.Visible = False
                'Eij
                TAB_Res_Plot_Eij_____CS1 = True
                TAB_Res_Plot_Eij_____CSc = False
                CB_TAB_Res_Plot_Eij_____CSc.Visible = False
                'Sij 
                TAB_Res_Plot_Sij_____CS1 = True
                TAB_Res_Plot_Sij_____CSc = False
                CB_TAB_Res_Plot_Sij_____CSc.Visible = False
                'GND_**** CBs
                TAB_Res_Plot_GND_____CS1 = False
                TAB_Res_Plot_GND_____CSc = False
                CB_TAB_Res_Plot_GND_____CSc.Visible = False
                TAB_Res_Plot_GNDcurv_CS1 = False
                TAB_Res_Plot_GNDcurv_CSc = False
                CB_TAB_Res_Plot_GNDcurv_CSc.Visible = False
                TAB_Res_Plot_GNDcurl_CS1 = False
                TAB_Res_Plot_GNDcurl_CSc = False
                CB_TAB_Res_Plot_GNDcurl_CSc.Visible = False
            ' The custom-frame branch mirrors the CS1 one: CSc flags go on, CS1 flags go off, and
            ' the CSc checkboxes are shown. Neither branch changes the visibility of the CS1
            ' checkboxes.
            Case "CSC"
                TAB_Res_Plot_Wij_____CSc = True
                TAB_Res_Plot_Wij_____CS1 = False
                CB_TAB_Res_Plot_Wij_____CSc.Visible = True
                'Eij
                TAB_Res_Plot_Eij_____CSc = True
                TAB_Res_Plot_Eij_____CS1 = False
                CB_TAB_Res_Plot_Eij_____CSc.Visible = True
                'Sij 
                TAB_Res_Plot_Sij_____CSc = True
                TAB_Res_Plot_Sij_____CS1 = False
                CB_TAB_Res_Plot_Sij_____CSc.Visible = True
                'GND_**** CBs
                TAB_Res_Plot_GND_____CSc = False
                TAB_Res_Plot_GND_____CS1 = False
                CB_TAB_Res_Plot_GND_____CSc.Visible = True
                TAB_Res_Plot_GNDcurv_CSc = False
                TAB_Res_Plot_GNDcurv_CS1 = False
                CB_TAB_Res_Plot_GNDcurv_CSc.Visible = True
                TAB_Res_Plot_GNDcurl_CSc = False
                TAB_Res_Plot_GNDcurl_CS1 = False
                CB_TAB_Res_Plot_GNDcurl_CSc.Visible = True
        End Select
        ' Crystal-frame (CS2) maps start off whichever output frame is chosen.
        TAB_Res_Plot_Wij_____CS2 = False
        TAB_Res_Plot_Eij_____CS2 = False

        TAB_Res_Plot_Sij_____CS2 = False
        'EVM & SVM
        TAB_Res_Plot_EeqVM______ = False
        TAB_Res_Plot_SeqVM______ = False
        TAB_Res_Plot_Shydrostat_ = False
        TAB_Res_Plot_EnergyDensi = False
        'Disorientation
        TAB_Res_Plot_Deso_______ = True
        TAB_Res_Plot_GNDnorm____ = True
        'Iterations
        TAB_Res_Plot_ICGN_NbIter = True
        TAB_Res_Plot_ICGN_RsdIni = False
        TAB_Res_Plot_ICGN_RsdFin = False
        'Indexing
        TAB_Res_Plot_Wij_IND_CS1 = True
        TAB_Res_Plot_Deso_IND___ = True
        TAB_Res_Plot_GND_IND_CS1 = False
        TAB_Res_Plot_GNDnorm_IND = True
        'To force the indexing-derived data to be calculated at least once on "HR-EBSD_Plot.vb"
        IndexingDerived_IsInitialized = False

        ' The indexing SameRange flag starts True, while the stress and GND SameRange flags below
        ' start False.
        TAB_Res_Unit_IND_SameRange = True
        'ROTATIONS
        TAB_Res_Unit_Wij = "°"
        ' Rotations are signed, so the range is symmetric around zero: a maximum angle of 5 gives
        ' -5° to +5°. A disorientation angle is non-negative, so its range starts at 0.
        TAB_Res_Wij_____Min = -EBSD_Interface.NUD_MaxAngle_Int.Value
        TAB_Res_Wij_____Max = EBSD_Interface.NUD_MaxAngle_Int.Value
        TAB_Res_Deso____Min = 0
        TAB_Res_Deso____Max = EBSD_Interface.NUD_MaxAngle_Int.Value
        'Individualized values
        '--Initial rotations (indexing)
        TAB_Res_Wij_IND_Min = TAB_Res_Wij_____Min
        TAB_Res_Wij_IND_Max = TAB_Res_Wij_____Max
        '--indexing-derived disorientation angle 
        TAB_Res_DesoIND_Min = TAB_Res_Deso____Min
        ' This takes the indexing rotation maximum, which at this point equals the maximum angle
        ' from EBSD_Interface, the same value as TAB_Res_Deso____Max.
        TAB_Res_DesoIND_Max = TAB_Res_Wij_IND_Max
        'ELASTIC STRAIN
        Dim MAX_EPS As Single = 0.002
        TAB_Res_Unit_Eij = ""
        TAB_Res_Eij_____Min = -MAX_EPS
        TAB_Res_Eij_____Max = MAX_EPS
        ' The equivalent strain range starts at 0, like the disorientation range, because it is
        ' computed as a non-negative quantity.
        TAB_Res_EeqVM___Min = 0
        TAB_Res_EeqVM___Max = MAX_EPS
        'ELASTIC STRESS
        TAB_Res_Unit_Sij = "MPa"
        TAB_Res_Unit_Sij_SameRange = False
        ' Signed stress components span -500 to +500 MPa, and the equivalent stress range runs
        ' from 0 to 500 MPa.
        Dim MAX_Stress As Single = 500
        TAB_Res_Sij_____Min = -MAX_Stress
        TAB_Res_Sij_____Max = MAX_Stress
        TAB_Res_SeqVM___Min = 0
        TAB_Res_SeqVM___Max = MAX_Stress
        ' The hydrostatic stress range starts at 0, not at -500 like the components, so negative
        ' hydrostatic values fall below the default range.
        TAB_Res_Shydro__Min = 0
        TAB_Res_Shydro__Max = MAX_Stress
        ' The energy-density range, 0 to 1000, is a fixed number and is not derived from the
        ' stress maximum.
        TAB_Res_Energy__Min = 0
        TAB_Res_Energy__Max = 1000

        'Units
        TAB_Res_Unit_GND_Str_um = "µm" & ModulepublicDeclarations._minus_sup & ModulepublicDeclarations._1_sup
        TAB_Res_Unit_GND_Str_m2 = "m" & ModulepublicDeclarations._minus_sup & ModulepublicDeclarations._2_sup
        ' The radio buttons show exactly the stored unit strings, so the button text and
        ' TAB_Res_Unit_GND can be compared directly.
        RB_TAB_Res_Unit_GND_µm.Text = TAB_Res_Unit_GND_Str_um
        RB_TAB_Res_Unit_GND_m2.Text = TAB_Res_Unit_GND_Str_m2
        Lbl_TAB_Res_Burgers.Text = "Burgers [" & ModulepublicDeclarations._angstrom & "]"
        ' Burgers vector norm in ångström, the unit written on Lbl_TAB_Res_Burgers.
        TAB_Res_Unit_GND_bnorm = 2.55 'A
        'Nye's tensor
        TAB_Res_Unit_GND = TAB_Res_Unit_GND_Str_m2
        TAB_Res_Unit_GND_SameRange = False
        ' Each Nye's tensor bound is plus or minus 10^Pwr in the current GND unit (m⁻² by
        ' default), so Pwr 15 gives -1e15 to +1e15. The bounds are computed once here, and
        ' changing a Pwr value later does not move them unless they are recomputed.
        TAB_Res_GND_____Pwr = 15
        TAB_Res_GNDcurv_Pwr = 15
        TAB_Res_GNDcurl_Pwr = 15
        TAB_Res_GNDnorm_Pwr = 13
        ' In VB, ^ binds more tightly than * and unary minus, and it returns a Double. This line
        ' therefore evaluates as -(1 × 10^15) = -1e15.
        TAB_Res_GND_____Min = -1 * 10 ^ TAB_Res_GND_____Pwr
        TAB_Res_GND_____Max = +1 * 10 ^ TAB_Res_GND_____Pwr
        TAB_Res_GNDcurv_Min = -1 * 10 ^ TAB_Res_GNDcurv_Pwr
        TAB_Res_GNDcurv_Max = +1 * 10 ^ TAB_Res_GNDcurv_Pwr
        TAB_Res_GNDcurl_Min = -1 * 10 ^ TAB_Res_GNDcurl_Pwr
        TAB_Res_GNDcurl_Max = +1 * 10 ^ TAB_Res_GNDcurl_Pwr
        ' The norm range is 1e13 to 1e15 (100 × 10^13). Both ends are positive, which the default
        ' logarithmic scale needs, since the log of zero or a negative value is undefined.
        TAB_Res_GNDnorm_Min = 1 * 10 ^ TAB_Res_GNDnorm_Pwr
        TAB_Res_GNDnorm_Max = 100 * 10 ^ TAB_Res_GNDnorm_Pwr
        'Individualized values
        '--indexing-derived Nye's tensor
        TAB_Res_GND_IND_Min = TAB_Res_GNDcurv_Min
        TAB_Res_GND_IND_Max = TAB_Res_GNDcurv_Max
        ' The indexing norm range copies the HR norm range, 1e13 to 1e15 by default.
        TAB_Res_GNDnoINDMin = TAB_Res_GNDnorm_Min
        TAB_Res_GNDnoINDMax = TAB_Res_GNDnorm_Max

        'Iterations
        TAB_Res_NbIter__Min = 0
        ' The iteration range tops out at the IC-GN iteration limit TAB_DIC_SR_NbItMaxi, which is
        ' read once here.
        TAB_Res_NbIter__Max = TAB_DIC_SR_NbItMaxi
        ' Initial and final residual ranges are both 0 to 1.5, so the two maps share one colour
        ' scale.
        TAB_Res_RsdIni__Min = 0
        TAB_Res_RsdIni__Max = 1.5
        TAB_Res_RsdFin__Min = 0
        TAB_Res_RsdFin__Max = 1.5


        'Plotting otpions
        'Vector field
        '--COLOR CODES
        TAB_Res_PlotOpt_Colorbar_Pos = Get_Colorbars_Structure(300, 100, "TORVATRO", Colorbars.CB_colorbar_reverse.Checked, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
        ' Only the horizontal image of the structure is shown, stretched to fill the button.
        Btn_TAB_Res_PlotOpt_Colorbar_Pos.BackgroundImage = TAB_Res_PlotOpt_Colorbar_Pos.Image_Colorbar_H
        Btn_TAB_Res_PlotOpt_Colorbar_Pos.BackgroundImageLayout = ImageLayout.Stretch
        ' The text is cleared so that no caption is drawn over the colour-bar image, which is
        ' stretched to fill the button.
        Btn_TAB_Res_PlotOpt_Colorbar_Pos.Text = ""
        ' The second bar is the one for signed maps; it is built the same way with its own scheme
        ' name.
        TAB_Res_PlotOpt_Colorbar_PosNeg = Get_Colorbars_Structure(300, 100, "ATEXPOSNEG", Colorbars.CB_colorbar_reverse.Checked, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
        Btn_TAB_Res_PlotOpt_Colorbar_PosNeg.BackgroundImage = TAB_Res_PlotOpt_Colorbar_PosNeg.Image_Colorbar_H
        Btn_TAB_Res_PlotOpt_Colorbar_PosNeg.BackgroundImageLayout = ImageLayout.Stretch
        Btn_TAB_Res_PlotOpt_Colorbar_PosNeg.Text = ""
        'LOGARITHMIC SCALE
        TAB_Res_PlotOpt_Logscale = True
        '--JUST DISPLAY GRAIN
        TAB_Res_PlotOpt_TALLAZA = True
        ' Grain outlines are drawn by default in black at a thickness of 1.
        TAB_Res_PlotOpt_TALLAZA_Color = System.Drawing.Color.Black
        TAB_Res_PlotOpt_TALLAZA_Thick = 1
        ' 5 / 10 is floating-point division in Visual Basic and gives 0.5 (integer division would
        ' be 5 \ 10 = 0). With a 0.5 step and two decimal places, the thickness runs from 0.5 to
        ' 20, and the default of 1 sits inside that range.
        NUD_TAB_Res_PlotOpt_TALLAZA_Thick.Minimum = 5 / 10
        NUD_TAB_Res_PlotOpt_TALLAZA_Thick.Maximum = 20
        NUD_TAB_Res_PlotOpt_TALLAZA_Thick.Increment = 5 / 10
        NUD_TAB_Res_PlotOpt_TALLAZA_Thick.DecimalPlaces = 2
        '--REFERENCE SCALE ON PLOTS
        TAB_Res_PlotOpt_ShowRef = True
        ' The reference scale is shown by default, and its checkbox is enabled so the user can
        ' switch it off.
        CB_TAB_Res_PlotOpt_ShowRef.Enabled = True
        ' The reference ID is hidden by default.
        TAB_Res_PlotOpt_RefID = False
        '---SIZE
        TAB_Res_PlotOpt_RefSize_Method = "AUTO"
        ' The fixed size of 25 is stored even though the size method starts as "AUTO".
        TAB_Res_PlotOpt_RefSize = 25
        '---COLOR
        TAB_Res_PlotOpt_RefColor_Method = "AUTO" 'BLACK // WHITE // AUTO
        ' A black colour is stored even though the colour method starts as "AUTO", so it is ready
        ' if the user switches to a fixed colour.
        TAB_Res_PlotOpt_RefColor = System.Drawing.Color.Black


        'EXCLUDE
        TAB_Res_PlotOpt_Exclu_Iter_On = False
        TAB_Res_PlotOpt_Exclu_Deso_On = False
        TAB_Res_PlotOpt_Exclu_Evm__On = False
        TAB_Res_PlotOpt_Exclu_Svm__On = False
        ' Each exclusion threshold starts at the top of its display range, so the iteration
        ' threshold equals TAB_DIC_SR_NbItMaxi. Exclusion is off by default, so these values only
        ' matter once the user enables it.
        TAB_Res_PlotOpt_Exclu_Iter_Thr = TAB_Res_NbIter__Max
        TAB_Res_PlotOpt_Exclu_Deso_Thr = TAB_Res_Deso____Max
        TAB_Res_PlotOpt_Exclu_Evm__Thr = TAB_Res_EeqVM___Max
        TAB_Res_PlotOpt_Exclu_Svm__Thr = TAB_Res_SeqVM___Max
        '--Specific color
        TAB_Res_PlotOpt_Exclu_Color = System.Drawing.Color.Black
        ' Each checkbox text ends with ">", so that the threshold value shown beside it completes
        ' the condition.
        CB_TAB_Res_PlotOpt_Exclu_Evm.Text = "Equiv. Strain " + ModulepublicDeclarations._epsil + Sub_vm + " >"
        CB_TAB_Res_PlotOpt_Exclu_Svm.Text = "Equiv. Stress " + ModulepublicDeclarations._sigma + Sub_vm + " >"

    End Sub

End Class
