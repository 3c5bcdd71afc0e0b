' Builds the derived result maps for the HR-EBSD results tab and a per-pixel exclusion mask from
' user thresholds. TAB_Res___precmp_All_Maps first makes sure the indexing-derived data and GND
' indexation exist. It then fills the disorientation, von Mises strain and von Mises stress maps
' from their component maps. Next it calls TAB_Res___set_Exclusion_Mask, which reads those three
' maps, so they must be filled before the mask is built. The mask goes into Pix_Exclu, followed by
' the GND HREBSD precompute and the strain energy density map.
Option Strict Off
Imports System.IO.Compression
Imports System.Drawing.Imaging
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows
Imports Accord
Imports Accord.Math
Imports Accord.Math.Distances
Imports Accord.Statistics.Distributions.DensityKernels
Imports Accord.Statistics.Testing
Imports Accord.Statistics.Distributions.Univariate
Imports Accord.Statistics


Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form

    '=================================================
    'Elements de la même map que celle utilisée pour la cross-corr
    'ça peut être mieux de prendre les variables dans mapping.

    Private Sub TAB_Res___set_Exclusion_Mask(ByRef pix_exclu(,) As Boolean)

        ' Set when any of the four filters is enabled; when none is, every pixel inside the
        ' analysis is kept.
        Dim ExclusionMask_Activated As Boolean = False
        If TAB_Res_PlotOpt_Exclu_Iter_On = True Or TAB_Res_PlotOpt_Exclu_Deso_On = True Or TAB_Res_PlotOpt_Exclu_Evm__On = True Or TAB_Res_PlotOpt_Exclu_Svm__On = True Then
            ExclusionMask_Activated = True

            ' Each enabled map is passed with its selected unit to its conversion routine before
            ' any threshold is compared, so the thresholds act on the converted values.
            If TAB_Res_PlotOpt_Exclu_Deso_On = True Then Call Mappings___convert_angles(Map___Deso_________, TAB_Res_Unit_Wij)
            If TAB_Res_PlotOpt_Exclu_Evm__On = True Then Call Mappings___convert_strains(Map___EVM__________, TAB_Res_Unit_Eij)
            If TAB_Res_PlotOpt_Exclu_Svm__On = True Then Call Mappings___convert_stresses(Map___SVM__________, TAB_Res_Unit_Sij)

        End If

        ' ReDim drops any previous mask and resizes it to the current map, so a mask from an
        ' earlier map never carries over.
        ReDim pix_exclu(Map_NbpixX - 1, Map_NbpixY - 1)

        For i = 0 To Map_NbpixX - 1
            For j = 0 To Map_NbpixY - 1
                ' Pixels outside the analysis are excluded whatever the filter settings.
                If Pix_BelongToAnalysis(i, j) = True Then
                    If (ExclusionMask_Activated = True) Then
                        ' Filters are tried in order: iterations, disorientation, von Mises
                        ' strain, von Mises stress; the first that exceeds its threshold excludes
                        ' the pixel. The test is strictly greater, so with an iteration threshold
                        ' of 10 a pixel at 10 iterations is kept and one at 11 is excluded.
                        If TAB_Res_PlotOpt_Exclu_Iter_On = True AndAlso Map__ICGN_SR_NbIter.lesdonneesdelamap(i, j) > TAB_Res_PlotOpt_Exclu_Iter_Thr Then
                            pix_exclu(i, j) = True
                        ElseIf TAB_Res_PlotOpt_Exclu_Deso_On = True AndAlso Map___Deso_________.lesdonneesdelamap(i, j) > TAB_Res_PlotOpt_Exclu_Deso_Thr Then
                            pix_exclu(i, j) = True
                        ElseIf TAB_Res_PlotOpt_Exclu_Evm__On = True AndAlso Map___EVM__________.lesdonneesdelamap(i, j) > TAB_Res_PlotOpt_Exclu_Evm__Thr Then
                            pix_exclu(i, j) = True
                        ElseIf TAB_Res_PlotOpt_Exclu_Svm__On = True AndAlso Map___SVM__________.lesdonneesdelamap(i, j) > TAB_Res_PlotOpt_Exclu_Svm__Thr Then
                            pix_exclu(i, j) = True
                        Else
                            ' Reached only when no enabled filter is exceeded, so the pixel is
                            ' kept.
                            pix_exclu(i, j) = False
                        End If
                    Else
                        pix_exclu(i, j) = False
                    End If
                Else
                    pix_exclu(i, j) = True
                End If
            Next
        Next

    End Sub
    ''' <summary>
    ''' Recomputes every derived map from the current component maps, then rebuilds the exclusion
    ''' mask from them. It must run again whenever components or filter settings change.
    ''' </summary>
    Private Sub TAB_Res___precmp_All_Maps()
        '====================================================================================
        'On s'assure que la map_generale a ete initialisee
        '------------------------------------------------
        If IndexingDerived_IsInitialized = False Then Call Mappings___Initialize_GV___GrainID_and_IndexingDerived()

        '====================================================================================
        'On s'assure que les champs suivants existent
        '--------------------------------------------
        Call Mappings___precmp_GND_Indexation()

        '====================================================================================
        'Deso
        '----
        ReDim Map___Deso_________.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
        Map___Deso_________.unite = ""
        ' Disorientation is derived from the three rotation components W32, W13 and W21, which
        ' together define the rotation axis.
        Call Mappings___cmp_Disor_and_Axes_from_Wij_RAD(Map___Deso_________.lesdonneesdelamap, Map___W32_______CS1.lesdonneesdelamap, Map___W13_______CS1.lesdonneesdelamap, Map___W21_______CS1.lesdonneesdelamap)

        '====================================================================================
        'Von Mises esb
        '-------------
        ReDim Map___EVM__________.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
        Map___EVM__________.unite = ""
        ' Only the six independent strain components are passed.
        Call Mappings___cmp_Von_Mises_Strain(Map___EVM__________.lesdonneesdelamap, Map___E11_______CS1.lesdonneesdelamap, Map___E12_______CS1.lesdonneesdelamap, Map___E13_______CS1.lesdonneesdelamap, Map___E22_______CS1.lesdonneesdelamap, Map___E23_______CS1.lesdonneesdelamap, Map___E33_______CS1.lesdonneesdelamap)

        '====================================================================================
        'Von Mises Stress
        '-------------
        ReDim Map___SVM__________.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
        ' Stress components are taken to be in GPa, so the stress map is labelled GPa.
        Map___SVM__________.unite = "GPa"
        Call Mappings___cmp_Von_Mises_Stress(Map___SVM__________.lesdonneesdelamap, Map___S11_______CS1.lesdonneesdelamap, Map___S12_______CS1.lesdonneesdelamap, Map___S13_______CS1.lesdonneesdelamap, Map___S22_______CS1.lesdonneesdelamap, Map___S23_______CS1.lesdonneesdelamap, Map___S33_______CS1.lesdonneesdelamap)

        '====================================================================================
        'On calcule le masque d'exclusion selon les filtres
        '--------------------------------------------------
        Call TAB_Res___set_Exclusion_Mask(Pix_Exclu)
        ' The mask must come after the Deso, EVM and SVM maps are filled, because
        ' TAB_Res___set_Exclusion_Mask compares them against thresholds.
        Call Mappings___precmp_GND_HREBSD()

        '====================================================================================
        'Strain Energy density
        '---------------------
        ReDim Map___EnergyDensity.lesdonneesdelamap(Map_NbpixX - 1, Map_NbpixY - 1)
        Map___EnergyDensity.unite = "J"
        ' Energy density combines the six strain and six stress components of each pixel.
        Call Mappings___cmp_Strain_Energy_Density_Fct(Map___EnergyDensity.lesdonneesdelamap, Map___E11_______CS1.lesdonneesdelamap, Map___E12_______CS1.lesdonneesdelamap, Map___E13_______CS1.lesdonneesdelamap, Map___E22_______CS1.lesdonneesdelamap, Map___E23_______CS1.lesdonneesdelamap, Map___E33_______CS1.lesdonneesdelamap, Map___S11_______CS1.lesdonneesdelamap, Map___S12_______CS1.lesdonneesdelamap, Map___S13_______CS1.lesdonneesdelamap, Map___S22_______CS1.lesdonneesdelamap, Map___S23_______CS1.lesdonneesdelamap, Map___S33_______CS1.lesdonneesdelamap)

    End Sub

End Class
