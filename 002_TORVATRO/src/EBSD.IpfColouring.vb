' Builds inverse pole figure colourings from EBSD orientations: for a chosen sample axis, each
' indexed pixel (IPF_EBSD) or grain (IPF_EBSD_Grains) has its Euler angles turned into a 3x3
' matrix, the axis is multiplied through it and normalized, and the resulting direction is
' coloured by projection_IPF_couleur_NEW using that phase's symmetry operators. Both methods first
' copy every phase's symmetry matrices out of LesMatSyms into per-component arrays, then pass one
' phase's slice for each pixel or grain. The pixel version can blend colours with band contrast,
' then writes couleurIPF into a new MAP, fills its per-pixel text, title and legend colour code,
' and adds it to listmap. The grain version only fills couleurIPF_grains.
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.FileIO

Partial Public Class EBSD
    Implements ICloneable




    ''' <summary>
    ''' Colours every pixel for the sample direction (proj1, proj2, proj3). laphase is 1-based and
    ''' picks which phase gets IPF colours unless the all-phase box is ticked. An all-zero axis is
    ''' refused before anything is allocated or the progress bar starts.
    ''' </summary>
    Sub IPF_EBSD(ByVal proj1 As Single, ByVal proj2 As Single, ByVal proj3 As Single, ByVal laphase As Integer, Optional ByVal PGB As Boolean = True)
        Dim i As Integer, j As Integer, k As Integer
        Dim a As Single, b As Single, c As Single, d As Single, h As Single
        Dim TaillePhiExtra As Integer
        Dim GM As Single()
        ReDim GM(8)
        If proj1 = 0 And proj2 = 0 And proj3 = 0 Then
            MsgBox("Check the projection axis please", vbInformation, "A T E X - Info")
            Exit Sub
        End If
        If PGB = True Then debut_PGB("Plotting IPF", 0, 0)
        Dim IND As Integer = 0
        ' ReDim without Preserve resets every entry, so a pixel that is never assigned below
        ' (zero-length product) keeps the default Color value.
        ReDim couleurIPF(NbpixX - 1, NbpixY - 1)
        Dim NbGrSym As Integer = LesMatSyms(laphase - 1).Rows.Count     'nombre d'opération de symétrie
        Dim ipf_color As Color
        Dim Groupe_Ponc As String = lo_EBSD.les_phases(laphase - 1).Groupe_Ponc2

        Dim M(2, 2) As Single

        ' One slot per symmetry operator (indices 0 to 48) and one per phase. Each tempX holds one
        ' of the nine matrix entries, read from columns 0 to 8 of a LesMatSyms row, so a phase
        ' with more than 49 rows would overflow these arrays.
        Dim tempA(48, lo_EBSD.Nbphase - 1) As Double
        Dim tempB(48, lo_EBSD.Nbphase - 1) As Double

        Dim tempC(48, lo_EBSD.Nbphase - 1) As Double
        Dim tempD(48, lo_EBSD.Nbphase - 1) As Double
        Dim tempE(48, lo_EBSD.Nbphase - 1) As Double
        Dim tempF(48, lo_EBSD.Nbphase - 1) As Double
        Dim tempG(48, lo_EBSD.Nbphase - 1) As Double
        Dim tempH(48, lo_EBSD.Nbphase - 1) As Double
        Dim tempI(48, lo_EBSD.Nbphase - 1) As Double

        ' Converting the DataRow cells once here keeps CDbl and row lookups out of the per-pixel
        ' loop, where only plain array copies remain.
        For j = 0 To lo_EBSD.Nbphase - 1
            For k = 0 To lo_EBSD.LesMatSyms(j).Rows.Count - 1
                tempA(k, j) = CDbl(lo_EBSD.LesMatSyms(j).Rows(k)(0))
                tempB(k, j) = CDbl(lo_EBSD.LesMatSyms(j).Rows(k)(1))
                tempC(k, j) = CDbl(lo_EBSD.LesMatSyms(j).Rows(k)(2))
                tempD(k, j) = CDbl(lo_EBSD.LesMatSyms(j).Rows(k)(3))
                tempE(k, j) = CDbl(lo_EBSD.LesMatSyms(j).Rows(k)(4))
                tempF(k, j) = CDbl(lo_EBSD.LesMatSyms(j).Rows(k)(5))
                tempG(k, j) = CDbl(lo_EBSD.LesMatSyms(j).Rows(k)(6))
                tempH(k, j) = CDbl(lo_EBSD.LesMatSyms(j).Rows(k)(7))
                tempI(k, j) = CDbl(lo_EBSD.LesMatSyms(j).Rows(k)(8))
            Next
        Next
        ' Scratch arrays reused for every pixel. Only the first Rows.Count entries are refreshed
        ' for the current phase, and that same count is passed to projection_IPF_couleur_NEW with
        ' them.
        Dim tempoA() As Double = New Double(48) {}
        Dim tempoB() As Double = New Double(48) {}
        Dim tempoC() As Double = New Double(48) {}
        Dim tempoD() As Double = New Double(48) {}
        Dim tempoE() As Double = New Double(48) {}
        Dim tempoF() As Double = New Double(48) {}
        Dim tempoG() As Double = New Double(48) {}
        Dim tempoH() As Double = New Double(48) {}
        Dim tempoI() As Double = New Double(48) {}


        For i = 0 To NbpixX - 1
            If PGB = True Then active_PGB(i, NbpixX, 0, 0)
            For j = 0 To NbpixY - 1
                ' Phase 0 marks a non-indexed pixel. Other values are 1-based, hence the Phase - 1
                ' index into every phase table.
                If Phase(i, j) = 0 Then
                    couleurIPF(i, j) = Couleur_non_indexed
                Else
                    For k = 0 To (lo_EBSD.LesMatSyms(Phase(i, j) - 1).Rows.Count - 1) ' Le nombre de symetries est le meme pour toutes les phases
                        tempoA(k) = tempA(k, Phase(i, j) - 1)
                        tempoB(k) = tempB(k, Phase(i, j) - 1)
                        tempoC(k) = tempC(k, Phase(i, j) - 1)
                        tempoD(k) = tempD(k, Phase(i, j) - 1)
                        tempoE(k) = tempE(k, Phase(i, j) - 1)
                        tempoF(k) = tempF(k, Phase(i, j) - 1)
                        tempoG(k) = tempG(k, Phase(i, j) - 1)
                        tempoH(k) = tempH(k, Phase(i, j) - 1)
                        tempoI(k) = tempI(k, Phase(i, j) - 1)
                    Next
                    M = New Single(2, 2) {}
                    ' GM is the orientation matrix flattened row by row into nine values, built
                    ' from the three Euler angles and passed through the user frame rotation. a, b
                    ' and c are its rows dotted with the axis.
                    GM = Public_Functions.mat2D_to_mat1D(Public_Functions.rotate_repere_frame_user(Public_Functions.EULER(Phi1(i, j), Phi0(i, j), Phi2(i, j))))
                    a = GM(0) * proj1 + GM(1) * proj2 + GM(2) * proj3
                    b = GM(3) * proj1 + GM(4) * proj2 + GM(5) * proj3
                    c = GM(6) * proj1 + GM(7) * proj2 + GM(8) * proj3

                    ' Normalizing makes the colour independent of the axis length, so (0,0,2) and
                    ' (0,0,1) give the same direction and the same colour.
                    d = Math.Sqrt(a * a + b * b + c * c)
                    ' A zero-length product assigns no colour, so the pixel keeps the value left
                    ' by the ReDim above.
                    If d = 0 Then
                        a = 0
                        b = 0
                        c = 0
                    Else
                        a = a / d
                        b = b / d
                        c = c / d

                        ' In all-phase mode each phase is coloured with its own symmetry set.
                        ' Otherwise only pixels of laphase get IPF colours.
                        If EBSD_Interface.CB_IPF_allphase.Checked = True Then
                            couleurIPF(i, j) = projection_IPF_couleur_NEW(a, b, c, lo_EBSD.les_phases(Phase(i, j) - 1), tempoA, tempoB, tempoC, tempoD, tempoE, tempoF, tempoG, tempoH, tempoI, lo_EBSD.LesMatSyms(Phase(i, j) - 1).Rows.Count).lacouleur
                        Else
                            If Not Phase(i, j) = laphase Then
                                ' Other phases show band contrast as grey clamped to 0..255, so BC
                                ' 300 gives white and BC -5 gives black. Continue For then skips
                                ' the blending step for these pixels.
                                Dim lgris As Integer = Math.Max(0, Math.Min(255, lo_EBSD.BC(i, j)))
                                couleurIPF(i, j) = Color.FromArgb(255, lgris, lgris, lgris)
                                Continue For
                            Else
                                couleurIPF(i, j) = projection_IPF_couleur_NEW(a, b, c, lo_EBSD.les_phases(Phase(i, j) - 1), tempoA, tempoB, tempoC, tempoD, tempoE, tempoF, tempoG, tempoH, tempoI, lo_EBSD.LesMatSyms(Phase(i, j) - 1).Rows.Count).lacouleur
                            End If

                        End If


                        If EBSD_Interface.CB_BC_IPF.Checked = True Then
                            ' Each channel becomes colour*r + (BC+1)*(1-r), with r = (100 -
                            ' ratio)/100. With the ratio at 30, r = 0.7, so red 200 and BC 99 give
                            ' 200*0.7 + 100*0.3 = 170. ar is read from green and puredsmart from
                            ' red.
                            Dim blancbic As Single = lo_EBSD.BC(i, j) + 1
                            Dim ar As Single = couleurIPF(i, j).G, puredsmart As Single = couleurIPF(i, j).R, bl As Single = couleurIPF(i, j).B, ratiomixage As Single = (100 - EBSD_Interface.NUD_BC_IPF_ratio.Value) / 100
                            Dim bl2 As Integer = bl * ratiomixage + blancbic * (1 - ratiomixage)
                            Dim ar2 As Integer = ar * ratiomixage + blancbic * (1 - ratiomixage)
                            Dim rou As Integer = puredsmart * ratiomixage + blancbic * (1 - ratiomixage)
                            ' The mix can leave 0..255 when BC is out of range, so each channel is
                            ' clamped before Color.FromArgb, which would otherwise reject it.
                            If rou < 0 Then rou = 0
                            If ar2 < 0 Then ar2 = 0
                            If bl2 < 0 Then bl2 = 0
                            If rou > 255 Then rou = 255
                            If ar2 > 255 Then ar2 = 255
                            If bl2 > 255 Then bl2 = 255


                            couleurIPF(i, j) = Color.FromArgb(255, rou, ar2, bl2)

                        End If

                    End If
                End If
789:


            Next j
        Next i
        Dim pourleeffacer As Boolean = False
        ' Drops the previous IPF map from listmap when it was made for the same axis and phase, so
        ' replotting replaces it. Any exception raised by this check is ignored.
        Try
            If map_IPF.nommap = "IPF" + proj1.ToString + proj2.ToString + proj3.ToString + "_PH" + laphase.ToString Then
                listmap.Remove(map_IPF)
            End If
        Catch ex As Exception
        End Try
        ' Joins axis components, phase and at most the first 8 characters of FileSansExt. Axis
        ' (0,0,1), phase 1 and file scanA01xyz give IPF001_PH1_scanA01x.png inside
        ' DirName_TORVATRO.
        Dim NOM As String = DirName_TORVATRO + "\" + "IPF" + proj1.ToString + proj2.ToString + proj3.ToString + "_PH" + laphase.ToString + "_" + FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) + ".png"
        map_IPF = New MAP
        map_IPF.faitunemapcolor(couleurIPF, lo_EBSD.ifois, NOM, True, Color.FromArgb(255, 0, 0, 0), True, 0, 0)
        If PGB = True Then
            fin_PGB()
        End If

        'dONNEES DE CHAQUE PIXEL
        For iy As Integer = 0 To lo_EBSD.NbpixY - 1
            ' Text stored for each pixel, unindexed ones included: the axis multiplied through the
            ' EULER1D matrix, formatted to three decimals and not normalized, so an axis of length
            ' 2 yields a vector of length 2.
            For ix As Integer = 0 To lo_EBSD.NbpixX - 1
                GM = EULER1D(Phi1(ix, iy), Phi0(ix, iy), Phi2(ix, iy))
                a = GM(0) * proj1 + GM(1) * proj2 + GM(2) * proj3
                b = GM(3) * proj1 + GM(4) * proj2 + GM(5) * proj3
                c = GM(6) * proj1 + GM(7) * proj2 + GM(8) * proj3
                map_IPF.lesdonneesdelamap2(ix, iy) = "[" + a.ToString("##0.000") + " " + b.ToString("##0.000") + " " + c.ToString("##0.000") + "]"
            Next
        Next

        ' Builds the axis label from the components, e.g. (1,1,0) gives "1x, 1y, 0z". The three
        ' unit axes are shortened to X, Y or Z below.
        Dim bptitre1 As String = proj1.ToString + "x, "
        Dim bptitre2 As String = proj2.ToString + "y, "
        Dim bptitre3 As String = proj3.ToString + "z"
        Dim bptitre As String = bptitre1 + bptitre2 + bptitre3
        If proj1 = 1 And proj2 = 0 And proj3 = 0 Then bptitre = "X"
        If proj1 = 0 And proj2 = 1 And proj3 = 0 Then bptitre = "Y"
        If proj1 = 0 And proj2 = 0 And proj3 = 1 Then bptitre = "Z"
        Dim bptitre4 As String = " (phase " + laphase.ToString + ")"
        ' The phase suffix is dropped for single-phase data and replaced by "(all phases)" in
        ' all-phase mode.
        If lo_EBSD.Nbphase = 1 Then bptitre4 = ""
        If EBSD_Interface.CB_IPF_allphase.Checked = True Then
            bptitre4 = " (all phases)"
        End If

        If EBSD_Interface.CB_BC_IPF.Checked = True Then
            ' Int truncates the IPF share, so a ratio of 30 gives "70% of I.P.F. Map [Z] and 30%
            ' of B.C.".
            Dim ratio1 As Integer = CType(Int(100 - EBSD_Interface.NUD_BC_IPF_ratio.Value), Integer)
            map_IPF.titre = ratio1.ToString + "% of I.P.F. Map [" + bptitre + "]" + bptitre4 + " and " + (100 - ratio1).ToString + "% of B.C."
        Else
            map_IPF.titre = "I.P.F. Map " + bptitre + bptitre4
        End If
        map_IPF.legendetype = "ipf"
        Dim bp_reso As Integer

        Dim ICO As Single
        ' The legend needs one colour code per phase in all-phase mode and a single one otherwise.
        ' bp_reso stays 0 when neither radio button is checked.
        If EBSD_Interface.CB_IPF_allphase.Checked = True Then
            ReDim map_IPF.IPFcolorcode(lo_EBSD.Nbphase - 1)
            For i = 0 To lo_EBSD.Nbphase - 1
                If EBSD_Interface.RB_x_in_a.Checked = True Then
                    bp_reso = 1
                End If
                If EBSD_Interface.RB_y_in_a.Checked = True Then
                    bp_reso = 2
                End If
                map_IPF.IPFcolorcode(i) = EBSD_Interface.select_IPF_colorcode_file("WHITE", lo_EBSD.les_phases(i).Groupe_Ponc2, bp_reso)
            Next i
        Else
            ReDim map_IPF.IPFcolorcode(0)

            If EBSD_Interface.RB_x_in_a.Checked = True Then
                bp_reso = 1
            End If
            If EBSD_Interface.RB_y_in_a.Checked = True Then
                bp_reso = 2
            End If
            map_IPF.IPFcolorcode(0) = EBSD_Interface.select_IPF_colorcode_file("WHITE", lo_EBSD.les_phases(laphase - 1).Groupe_Ponc2, bp_reso)
        End If
        ' The new map is added whether or not an older one was removed, so listmap can keep IPF
        ' maps for other axes or phases.
        listmap.Add(map_IPF)
        Dim gog As Integer = map_IPF.IPFcolorcode.Length
    End Sub

    ''' <summary>
    ''' Grain counterpart of IPF_EBSD: fills couleurIPF_grains from each grain's Euler angles in
    ''' GrEul. It does no band-contrast blending and no user-frame rotation, and it builds no map.
    ''' </summary>
    Sub IPF_EBSD_Grains(ByVal proj1 As Single, ByVal proj2 As Single, ByVal proj3 As Single, ByVal laphase As Integer, Optional ByVal PGB As Boolean = True)
        Dim i As Integer, j As Integer, k As Integer
        Dim a As Single, b As Single, c As Single, d As Single
        Dim GM As Single()
        ReDim GM(8)
        If proj1 = 0 And proj2 = 0 And proj3 = 0 Then
            MsgBox("Check the projection axis please", vbInformation, "A T E X - Info")
            Exit Sub
        End If
        If PGB = True Then debut_PGB("Plotting IPF", 0, 0)
        ' nbgrain is the upper bound, so the array holds nbgrain + 1 colours. A grain skipped
        ' below for a zero-length product keeps the default Color.
        ReDim couleurIPF_grains(nbgrain)
        Dim NbGrSym As Integer = LesMatSyms(laphase - 1).Rows.Count     'nombre d'opération de symétrie
        Dim ipf_color As Color
        Dim Groupe_Ponc As String = lo_EBSD.les_phases(laphase - 1).Groupe_Ponc2

        Dim M(2, 2) As Single

        Dim tempA(48, lo_EBSD.Nbphase - 1) As Double
        Dim tempB(48, lo_EBSD.Nbphase - 1) As Double

        Dim tempC(48, lo_EBSD.Nbphase - 1) As Double
        Dim tempD(48, lo_EBSD.Nbphase - 1) As Double
        Dim tempE(48, lo_EBSD.Nbphase - 1) As Double
        Dim tempF(48, lo_EBSD.Nbphase - 1) As Double
        Dim tempG(48, lo_EBSD.Nbphase - 1) As Double
        Dim tempH(48, lo_EBSD.Nbphase - 1) As Double
        Dim tempI(48, lo_EBSD.Nbphase - 1) As Double


        ' Same one-time copy of every phase's symmetry matrices as in IPF_EBSD, so each grain only
        ' needs plain array copies.
        For j = 0 To lo_EBSD.Nbphase - 1
            For k = 0 To lo_EBSD.LesMatSyms(j).Rows.Count - 1
                tempA(k, j) = CDbl(lo_EBSD.LesMatSyms(j).Rows(k)(0))
                tempB(k, j) = CDbl(lo_EBSD.LesMatSyms(j).Rows(k)(1))
                tempC(k, j) = CDbl(lo_EBSD.LesMatSyms(j).Rows(k)(2))
                tempD(k, j) = CDbl(lo_EBSD.LesMatSyms(j).Rows(k)(3))
                tempE(k, j) = CDbl(lo_EBSD.LesMatSyms(j).Rows(k)(4))
                tempF(k, j) = CDbl(lo_EBSD.LesMatSyms(j).Rows(k)(5))
                tempG(k, j) = CDbl(lo_EBSD.LesMatSyms(j).Rows(k)(6))
                tempH(k, j) = CDbl(lo_EBSD.LesMatSyms(j).Rows(k)(7))
                tempI(k, j) = CDbl(lo_EBSD.LesMatSyms(j).Rows(k)(8))
            Next
        Next
        Dim tempoA() As Double = New Double(48) {}
        Dim tempoB() As Double = New Double(48) {}
        Dim tempoC() As Double = New Double(48) {}
        Dim tempoD() As Double = New Double(48) {}
        Dim tempoE() As Double = New Double(48) {}
        Dim tempoF() As Double = New Double(48) {}
        Dim tempoG() As Double = New Double(48) {}
        Dim tempoH() As Double = New Double(48) {}
        Dim tempoI() As Double = New Double(48) {}

        For G As Integer = 0 To nbgrain
            If PGB = True Then
                active_PGB(G, nbgrain, 0, 0)
            End If
            ' Grains with phase 0 are painted black, not with Couleur_non_indexed as pixels are.
            If GrPhase(G) = 0 Then
                Dim lgris As Integer = 0
                couleurIPF_grains(G) = Color.FromArgb(255, lgris, lgris, lgris)
                Continue For
            End If
            For k = 0 To (lo_EBSD.LesMatSyms(GrPhase(G) - 1).Rows.Count - 1) ' Le nombre de symetries est le meme pour toutes les phases
                tempoA(k) = tempA(k, GrPhase(G) - 1)
                tempoB(k) = tempB(k, GrPhase(G) - 1)
                tempoC(k) = tempC(k, GrPhase(G) - 1)
                tempoD(k) = tempD(k, GrPhase(G) - 1)
                tempoE(k) = tempE(k, GrPhase(G) - 1)
                tempoF(k) = tempF(k, GrPhase(G) - 1)
                tempoG(k) = tempG(k, GrPhase(G) - 1)
                tempoH(k) = tempH(k, GrPhase(G) - 1)
                tempoI(k) = tempI(k, GrPhase(G) - 1)
            Next
            ' EULER1D returns the flat row-major matrix directly, and the same dot products and
            ' normalization as the pixel pass follow.
            GM = EULER1D(GrEul(G).fi1, GrEul(G).fi, GrEul(G).fi2)
            a = GM(0) * proj1 + GM(1) * proj2 + GM(2) * proj3
            b = GM(3) * proj1 + GM(4) * proj2 + GM(5) * proj3
            c = GM(6) * proj1 + GM(7) * proj2 + GM(8) * proj3
            d = Math.Sqrt(a * a + b * b + c * c)
            If d = 0 Then
                a = 0
                b = 0
                c = 0
            Else
                a = a / d
                b = b / d
                c = c / d
                couleurIPF_grains(G) = projection_IPF_couleur_NEW(a, b, c, lo_EBSD.les_phases(GrPhase(G) - 1), tempoA, tempoB, tempoC, tempoD, tempoE, tempoF, tempoG, tempoH, tempoI, lo_EBSD.LesMatSyms(GrPhase(G) - 1).Rows.Count).lacouleur
            End If
        Next
        ' Both step counters are reset to zero once every grain has been coloured.
        I_Step_G = 0
        N_Step_G = 0

        fin_PGB()

    End Sub

End Class
