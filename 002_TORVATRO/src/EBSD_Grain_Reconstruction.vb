''' <summary>
''' Reconstructs a parent orientation for every grain of an EBSD map from its measured child
''' orientation, using the orientation relationship picked in EBSD_Interface. grain_recons first
''' builds one variant matrix per child symmetry operator from the relation's matched plane and
''' direction pairs. It then gives each grain candidate parents whose symmetry-reduced residual from
''' calculDeso is small, keeping the single best variant when none passes. Each grain next keeps the
''' candidate that agrees best, within a parent tolerance, with some candidate of a neighbor, and
''' that parent's Euler angles are written to every pixel of the grain listed in PixInGrain2.Bin.
''' Grain carries the per-grain state shared by these steps, Candidate one possible parent, and
''' PairProposal feeds EnforcePairwiseConsensus, which makes neighbor pairs adopt a common variant
''' over repeated passes. The globals nbgrain, GrEul, grain_neighbors and LO_EBSD are read directly,
''' so they must be filled before grain_recons runs.
''' </summary>
Module EBSD_Grain_Reconstruction
    ''' <summary>
    ''' Per-grain state: measured orientation, neighbor IDs, candidate parents and the parent
    ''' finally chosen; grain_recons creates one per grain with IDs 1..nbgrain, so Allgrains(i)
    ''' holds ID i+1.
    ''' </summary>
    Public Class Grain
        Public Property ID As Integer
        ''' <summary>
        ''' 3x3 orientation matrix built from the grain's three Euler angles by
        ''' EULERtransS1D_to_D2D; every residual and candidate parent is computed from it.
        ''' </summary>
        Public Property Orientation As Double(,)
        ''' <summary>
        ''' IDs of adjacent grains, not list positions; every lookup matches them against Grain.ID,
        ''' so an ID with no matching grain is simply skipped.
        ''' </summary>
        Public Property Neighbors As List(Of Integer)
        ''' <summary>
        ''' Filled once per grain with the variants whose residual is within angle_CA, or with the
        ''' single lowest-residual variant when none is, so the pairing steps always choose among at
        ''' least one entry.
        ''' </summary>
        Public Property CandidateList As List(Of Candidate) = New List(Of Candidate)()
        ''' <summary>
        ''' -1 means no variant chosen; grain_recons leaves it at -1 for a grain whose neighbors
        ''' offered no candidate pair within the parent tolerance.
        ''' </summary>
        Public Property SelectedVariantIndex As Integer = -1
        ''' <summary>
        ''' Parent chosen by the pairing step, or the grain's own child orientation when no pair
        ''' qualified; copied to ParentOrientation just before the grain's pixels are rewritten.
        ''' </summary>
        Public Property SelectedParent As Double(,) = Nothing

        ''' <summary>
        ''' Reconstructed parent orientation (3x3), if known/selected.
        ''' </summary>
        Public Property ParentOrientation As Double(,) = Nothing

        ''' <summary>
        ''' The neighbor list starts empty and is filled by the caller afterwards; CandidateList
        ''' already exists through its initializer, so it never needs creating here.
        ''' </summary>
        Public Sub New(id As Integer, orient As Double(,))
            Me.ID = id
            Me.Orientation = orient
            Me.Neighbors = New List(Of Integer)()
        End Sub
    End Class
    ''' <summary>
    ''' One possible parent for a grain: the ORList index that produced it, the parent matrix S^T·G
    ''' for that variant S and grain orientation G, and its residual in degrees.
    ''' </summary>
    Public Class Candidate
        Public Property VariantIndex As Integer       ' Index 0..(#variants-1)
        Public Property ParentOrientation As Double(,) ' 3x3 matrix
        Public Property ResidualDeg As Double         ' Candidate residual (deg)
        Public Sub New(vIdx As Integer, pOrient As Double(,), resid As Double)
            Me.VariantIndex = vIdx
            Me.ParentOrientation = pOrient
            Me.ResidualDeg = resid
        End Sub
    End Class
    ''' <summary>
    ''' One scored pairing of two neighboring grains, used only inside EnforcePairwiseConsensus;
    ''' CombinedResid is the sum of the two candidates' own residuals, and instances are compared by
    ''' reference when checking whether a proposal was already applied.
    ''' </summary>
    Private Class PairProposal
        Public GrainAID As Integer
        Public GrainBID As Integer
        Public AVar As Integer
        Public BVar As Integer
        Public CombinedResid As Double
    End Class

    ''' <summary>
    ''' Performs consensus-based grain reconstruction based on crystallographic parent-child relationships.
    ''' </summary>
    Public Sub grain_recons()
        ' Tolerances in degrees: angle_CA bounds a variant's own residual, angle_CA_Parent bounds
        ' the misorientation allowed between two neighbors' candidate parents; speed sets how many
        ' pairing passes run.
        Dim angle_CA As Double = 5
        Dim speed As Integer = 1
        Dim angle_CA_Parent As Double = 15
        ' One 3x3 matrix per child symmetry operator, in operator order; a candidate's
        ' VariantIndex is its position in this list.
        Dim ORList As New List(Of Double(,))
        Dim t_parent As Boolean = False
        Dim t_child As Boolean = False

        ' Replaced in every case below by the phase loaded from TORVATRO_Fe_alpha.xml; if the list
        ' text matches no case it stays a fresh instance and every Miller index below stays zero.
        Dim structure_phase As New Structure_Phase


        ' First plane pair (h1 k1 l1 with h11 k11 l11) and direction pair (h2 k2 l2 with h22 k22
        ' l22) of the relation, read off the text of the selected entry; Bain, for example, gives
        ' planes (010) and (010) and directions [001] and [101].
        Dim h1, k1, l1, h11, k11, l11 As Single
        Dim h2, k2, l2, h22, k22, l22 As Single

        Dim Ri, Rf As Declaration_indexation.VecteurIndexation
        Dim ni, nf As Declaration_indexation.VecteurIndexation

        ' Each case sets the two planes and two directions of one relation; t_parent marks entries
        ' whose first plane and direction need the four-index conversion below, t_child the second
        ' plane and direction.
        Select Case EBSD_Interface.CB_GREC_ORList.Text
            Case "Bain: {010}g//{010}a - <001>g//<101>a"
                h1 = 0
                k1 = 1
                l1 = 0
                h11 = 0
                k11 = 1
                l11 = 0
                h2 = 0
                k2 = 0
                l2 = 1
                h22 = 1
                k22 = 0
                l22 = 1
                t_parent = False
                t_child = False
                structure_phase = Phases_IO.phase_from_fichier_xml(mypath + "\phases\TORVATRO_Fe_alpha.xml", 3)
            Case "K.-S.: {111}g//{110}a - <1-10>g//<1-11>a"
                h1 = 1
                k1 = 1
                l1 = 1
                h11 = 1
                k11 = 1
                l11 = 0
                h2 = 1
                k2 = -1
                l2 = 0
                h22 = 1
                k22 = -1
                l22 = 1
                t_parent = False
                t_child = False
                structure_phase = Phases_IO.phase_from_fichier_xml(mypath + "\phases\TORVATRO_Fe_alpha.xml", 3)
            Case "N.-W.: {111}g//{110}a - <0-11>g//<001>a"
                h1 = 1
                k1 = 1
                l1 = 1
                h11 = 1
                k11 = 1
                l11 = 0
                h2 = 0
                k2 = -1
                l2 = 1
                h22 = 0
                k22 = 0
                l22 = 1
                t_parent = False
                t_child = False
                structure_phase = Phases_IO.phase_from_fichier_xml(mypath + "\phases\TORVATRO_Fe_alpha.xml", 3)
            Case "G.-T.: {111}g//{110}a - <-12-1>g//<1-10>a"
                h1 = 1
                k1 = 1
                l1 = 1
                h11 = 1
                k11 = 1
                l11 = 0
                h2 = -1
                k2 = 2
                l2 = -1
                h22 = 1
                k22 = -1
                l22 = 0
                t_parent = False
                t_child = False
                structure_phase = Phases_IO.phase_from_fichier_xml(mypath + "\phases\TORVATRO_Fe_alpha.xml", 3)
            Case "G.T'.: {110}g//{111}a - <133>g//<123>a"
                h1 = 1
                k1 = 1
                l1 = 0
                h11 = 1
                k11 = 1
                l11 = 1
                h2 = 1
                k2 = 3
                l2 = 3
                h22 = 1
                k22 = 2
                l22 = 3
                t_parent = False
                t_child = False
                structure_phase = Phases_IO.phase_from_fichier_xml(mypath + "\phases\TORVATRO_Fe_alpha.xml", 3)
            Case "Pitsch: {001}g//{-101}a - <110>g//<111>a"
                h1 = 0
                k1 = 0
                l1 = 1
                h11 = -1
                k11 = 0
                l11 = 1
                h2 = 1
                k2 = 1
                l2 = 0
                h22 = 1
                k22 = 1
                l22 = 1
                t_parent = False
                t_child = False
                structure_phase = Phases_IO.phase_from_fichier_xml(mypath + "\phases\TORVATRO_Fe_alpha.xml", 3)
            Case "Ti2/Alum: {110}//{001} - <1-11>//<110>"
                h1 = 1
                k1 = 1
                l1 = 0
                h11 = 0
                k11 = 0
                l11 = 1
                h2 = 1
                k2 = -1
                l2 = 1
                h22 = 1
                k22 = 1
                l22 = 0
                t_parent = False
                t_child = False
                structure_phase = Phases_IO.phase_from_fichier_xml(mypath + "\phases\TORVATRO_Fe_alpha.xml", 3)
            Case "Nishi: {0001}//{111} - <10-10>//<1-10>"
                h1 = 0
                k1 = 0
                l1 = 1
                h11 = 1
                k11 = 1
                l11 = 1
                h2 = 1
                k2 = 0
                l2 = 0
                h22 = 1
                k22 = -1
                l22 = 0
                t_parent = True
                t_child = False
                structure_phase = Phases_IO.phase_from_fichier_xml(mypath + "\phases\TORVATRO_Fe_alpha.xml", 3)
            Case "Burgers: {0001}//{110} - <11-20>//<1-11>"
                h1 = 0
                k1 = 0
                l1 = 1
                h11 = 1
                k11 = 1
                l11 = 0
                h2 = 1
                k2 = 1
                l2 = 0
                h22 = 1
                k22 = -1
                l22 = 1
                t_parent = True
                t_child = False
                structure_phase = Phases_IO.phase_from_fichier_xml(mypath + "\phases\TORVATRO_Fe_alpha.xml", 3)
            Case "Crawley: {0001}//{111} - <11-20>//<11-2>"
                h1 = 0
                k1 = 0
                l1 = 1
                h11 = 1
                k11 = 1
                l11 = 1
                h2 = 1
                k2 = 1
                l2 = 0
                h22 = 1
                k22 = 1
                l22 = -2
                t_parent = True
                t_child = False
                structure_phase = Phases_IO.phase_from_fichier_xml(mypath + "\phases\TORVATRO_Fe_alpha.xml", 3)
            Case "Gjonnes-Ostmoe: {0001}//{110} - <11-20>//<1-12>"
                h1 = 0
                k1 = 0
                l1 = 1
                h11 = 1
                k11 = 1
                l11 = 0
                h2 = 1
                k2 = 1
                l2 = 0
                h22 = 1
                k22 = -1
                l22 = 2
                t_parent = True
                t_child = False
                structure_phase = Phases_IO.phase_from_fichier_xml(mypath + "\phases\TORVATRO_Fe_alpha.xml", 3)
            Case "Porter: {1-21-1}//{110} - <10-10>//<1-10>"
                h1 = 1
                k1 = -2
                l1 = -1
                h11 = 1
                k11 = 1
                l11 = 0
                h2 = 1
                k2 = 0
                l2 = 0
                h22 = 1
                k22 = -1
                l22 = 0
                t_parent = True
                t_child = False
                structure_phase = Phases_IO.phase_from_fichier_xml(mypath + "\phases\TORVATRO_Fe_alpha.xml", 3)
            Case "gTi/Alum: {0001}//{111} - <11-20>hcp//<1-10>"
                h1 = 0
                k1 = 0
                l1 = 1
                h11 = 1
                k11 = 1
                l11 = 1
                h2 = 1
                k2 = 1
                l2 = 0
                h22 = 1
                k22 = -1
                l22 = 0
                t_parent = True
                t_child = False
                structure_phase = Phases_IO.phase_from_fichier_xml(mypath + "\phases\TORVATRO_Fe_alpha.xml", 3)
            Case "Nishi: {0001}//{111} - <11-20>//<1-10>"
                h1 = 0
                k1 = 0
                l1 = 1
                h11 = 1
                k11 = 1
                l11 = 1
                h2 = 1
                k2 = 1
                l2 = 0
                h22 = 1
                k22 = -1
                l22 = 0
                t_parent = True
                t_child = False
                structure_phase = Phases_IO.phase_from_fichier_xml(mypath + "\phases\TORVATRO_Fe_alpha.xml", 3)
            Case "Burgers: {0001}//{110} - <10-10>//<1-11>"
                h1 = 0
                k1 = 0
                l1 = 1
                h11 = 1
                k11 = 1
                l11 = 0
                h2 = 1
                k2 = 0
                l2 = 0
                h22 = 1
                k22 = -1
                l22 = 1
                t_parent = True
                t_child = False
                structure_phase = Phases_IO.phase_from_fichier_xml(mypath + "\phases\TORVATRO_Fe_alpha.xml", 3)
            Case "Crawley: {0001}//{111} - <10-10>//<11-2>"
                h1 = 0
                k1 = 0
                l1 = 1
                h11 = 1
                k11 = 1
                l11 = 1
                h2 = 1
                k2 = 0
                l2 = 0
                h22 = 1
                k22 = 1
                l22 = -2
                t_parent = True
                t_child = False
                structure_phase = Phases_IO.phase_from_fichier_xml(mypath + "\phases\TORVATRO_Fe_alpha.xml", 3)
            Case "Gjonnes-Ostmoe: {0001}//{110} - <10-10>//<1-12>"
                h1 = 0
                k1 = 0
                l1 = 1
                h11 = 1
                k11 = 1
                l11 = 0
                h2 = 1
                k2 = 0
                l2 = 0
                h22 = 1
                k22 = -1
                l22 = 2
                t_parent = True
                t_child = False
                structure_phase = Phases_IO.phase_from_fichier_xml(mypath + "\phases\TORVATRO_Fe_alpha.xml", 3)
            Case "Porter: {0-11-1}//{110} - <2-1-10>//<1-10>"
                h1 = 0
                k1 = -1
                l1 = -1
                h11 = 1
                k11 = 1
                l11 = 0
                h2 = 2
                k2 = -1
                l2 = 0
                h22 = 1
                k22 = -1
                l22 = 0
                t_parent = True
                t_child = False
                structure_phase = Phases_IO.phase_from_fichier_xml(mypath + "\phases\TORVATRO_Fe_alpha.xml", 3)
            Case "gTi/Alum: {0001}//{111}- <10-10>hcp//<1-10>"
                h1 = 0
                k1 = 0
                l1 = 1
                h11 = 1
                k11 = 1
                l11 = 1
                h2 = 1
                k2 = 0
                l2 = 0
                h22 = 1
                k22 = -1
                l22 = 0
                t_parent = True
                t_child = False
                structure_phase = Phases_IO.phase_from_fichier_xml(mypath + "\phases\TORVATRO_Fe_alpha.xml", 3)
        End Select

        ' Ri and ni take the first plane and direction, Rf and nf the second, so the plane pair
        ' and the direction pair line up across the two phases.
        Ri.x = h1
        Ri.y = k1
        Ri.z = l1
        ni.x = h2
        ni.y = k2
        ni.z = l2

        Rf.x = h11
        Rf.y = k11
        Rf.z = l11
        nf.x = h22
        nf.y = k22
        nf.z = l22

        ' 1-based phase number from the control; every lookup below subtracts 1 to index
        ' les_phases and LesMatSyms.
        Dim PhaseEnfant As Integer = CInt(EBSD_Interface.NUD_GRec_phase_Child.Value)

        ' Converts Ri and ni through Miller_bravais_to_miller using the c/a ratio of the child
        ' phase, the plane or direction kind, and the RB_y_in_a option; the three stored indices
        ' are what it receives.
        If t_parent = True Then
            Ri = Miller_bravais_to_miller(Ri.x, Ri.y, Ri.z, LO_EBSD.les_phases(PhaseEnfant - 1).latt_c / LO_EBSD.les_phases(PhaseEnfant - 1).latt_a, "plan", EBSD_Interface.RB_y_in_a.Checked)
            ni = Miller_bravais_to_miller(ni.x, ni.y, ni.z, LO_EBSD.les_phases(PhaseEnfant - 1).latt_c / LO_EBSD.les_phases(PhaseEnfant - 1).latt_a, "direction", EBSD_Interface.RB_y_in_a.Checked)
        End If
        ' Same conversion for Rf and nf, but with the c/a ratio taken from structure_phase rather
        ' than from the child phase.
        If t_child = True Then
            Rf = Miller_bravais_to_miller(Rf.x, Rf.y, Rf.z, structure_phase.latt_c / structure_phase.latt_a, "plan", EBSD_Interface.RB_y_in_a.Checked)
            nf = Miller_bravais_to_miller(nf.x, nf.y, nf.z, structure_phase.latt_c / structure_phase.latt_a, "direction", EBSD_Interface.RB_y_in_a.Checked)
        End If

        ' Unit length lets the frames built below be orthonormal whenever the plane normal and
        ' direction of each pair are perpendicular, as the rotation product assumes.
        Ri = Normalise_Vect(Ri)
        Rf = Normalise_Vect(Rf)
        ni = Normalise_Vect(ni)
        nf = Normalise_Vect(nf)

        ' transformation de R1 à B1
        Dim Ui_V As Single(,) = {{Ri.x, ni.x, Ri.y * ni.z - Ri.z * ni.y}, {Ri.y, ni.y, Ri.z * ni.x - Ri.x * ni.z}, {Ri.z, ni.z, Ri.x * ni.y - Ri.y * ni.x}}
        ' Columns Rf, nf and Rf×nf, mirroring Ui_V whose columns are Ri, ni and Ri×ni; the cross
        ' product completes each right-handed frame.
        Dim B1_to_R1(,) As Single = New Single(2, 2) {}
        B1_to_R1(0, 0) = Rf.x
        B1_to_R1(0, 1) = nf.x
        B1_to_R1(0, 2) = Rf.y * nf.z - Rf.z * nf.y
        B1_to_R1(1, 0) = Rf.y
        B1_to_R1(1, 1) = nf.y
        B1_to_R1(1, 2) = Rf.z * nf.x - Rf.x * nf.z
        B1_to_R1(2, 0) = Rf.z
        B1_to_R1(2, 1) = nf.z
        B1_to_R1(2, 2) = Rf.x * nf.y - Rf.y * nf.x
        ' transformation de B1 à R1
        B1_to_R1 = Mat_transpose(B1_to_R1)

        'matrice de passage d'un système à l'autre
        Dim RB_1 As Single(,) = New Single(2, 2) {}
        ' Ui_V times the transposed second frame maps Rf onto Ri and nf onto ni when both frames
        ' are orthonormal, which is the relation's rotation between the two lattices.
        RB_1 = matmul(Ui_V, B1_to_R1, 2)

        Dim ORL1 As Single() = New Single(8) {}
        ' Flattened to nine values so Multiply1DTo2D can combine it with each flattened symmetry
        ' operator in the loop below.
        ORL1 = Table_2D_to_1D_single(RB_1)

        Dim hh As Integer
        Dim nbmatsym As Integer
        Dim nbmatsymParent As Integer


        ' Row counts of the symmetry tables; each row holds one 3x3 operator as nine items.
        hh = LO_EBSD.LesMatSyms(PhaseEnfant - 1).Rows.Count
        nbmatsymParent = structure_phase.LesMatSyms(0).Rows.Count
        ' Copies of both operator sets go into the global lORChoisie as nine-element arrays in row
        ' item order 0..8.
        lORChoisie.matsym_phase_parent = New Single(nbmatsymParent - 1)() {}
        For mm = 0 To nbmatsymParent - 1
            lORChoisie.matsym_phase_parent(mm) = New Single(8) {}
            lORChoisie.matsym_phase_parent(mm)(0) = structure_phase.LesMatSyms(0).Rows(mm).Item(0)
            lORChoisie.matsym_phase_parent(mm)(1) = structure_phase.LesMatSyms(0).Rows(mm).Item(1)
            lORChoisie.matsym_phase_parent(mm)(2) = structure_phase.LesMatSyms(0).Rows(mm).Item(2)
            lORChoisie.matsym_phase_parent(mm)(3) = structure_phase.LesMatSyms(0).Rows(mm).Item(3)
            lORChoisie.matsym_phase_parent(mm)(4) = structure_phase.LesMatSyms(0).Rows(mm).Item(4)
            lORChoisie.matsym_phase_parent(mm)(5) = structure_phase.LesMatSyms(0).Rows(mm).Item(5)
            lORChoisie.matsym_phase_parent(mm)(6) = structure_phase.LesMatSyms(0).Rows(mm).Item(6)
            lORChoisie.matsym_phase_parent(mm)(7) = structure_phase.LesMatSyms(0).Rows(mm).Item(7)
            lORChoisie.matsym_phase_parent(mm)(8) = structure_phase.LesMatSyms(0).Rows(mm).Item(8)
        Next
        nbmatsym = LO_EBSD.LesMatSyms(PhaseEnfant - 1).Rows.Count
        lORChoisie.matsym_phase_child = New Single(nbmatsym - 1)() {}

        ' Item k of every operator row goes to its own array: items 0, 1, 2 to symE11, symE21,
        ' symE31 and so on, the layout calculDeso reads through MAT0..MAT8.
        Dim symE11, symE21, symE31, symE12, symE22, symE32, symE13, symE23, symE33 As Double()

        ' Indices 0..24, so the child phase is expected to supply at most 25 operators.
        ReDim symE11(24)
        ReDim symE21(24)
        ReDim symE31(24)
        ReDim symE12(24)
        ReDim symE22(24)
        ReDim symE32(24)
        ReDim symE13(24)
        ReDim symE23(24)
        ReDim symE33(24)

        Dim SymetriesEnfants As Double(,)

        ' Per child operator: copy it into lORChoisie, split it across the nine symE arrays, and
        ' add its product with the relation matrix to ORList.
        For i = 0 To nbmatsym - 1

            lORChoisie.matsym_phase_child(i) = New Single(8) {}
            lORChoisie.matsym_phase_child(i)(0) = LO_EBSD.LesMatSyms(PhaseEnfant - 1).Rows(i).Item(0)
            lORChoisie.matsym_phase_child(i)(1) = LO_EBSD.LesMatSyms(PhaseEnfant - 1).Rows(i).Item(1)
            lORChoisie.matsym_phase_child(i)(2) = LO_EBSD.LesMatSyms(PhaseEnfant - 1).Rows(i).Item(2)
            lORChoisie.matsym_phase_child(i)(3) = LO_EBSD.LesMatSyms(PhaseEnfant - 1).Rows(i).Item(3)
            lORChoisie.matsym_phase_child(i)(4) = LO_EBSD.LesMatSyms(PhaseEnfant - 1).Rows(i).Item(4)
            lORChoisie.matsym_phase_child(i)(5) = LO_EBSD.LesMatSyms(PhaseEnfant - 1).Rows(i).Item(5)
            lORChoisie.matsym_phase_child(i)(6) = LO_EBSD.LesMatSyms(PhaseEnfant - 1).Rows(i).Item(6)
            lORChoisie.matsym_phase_child(i)(7) = LO_EBSD.LesMatSyms(PhaseEnfant - 1).Rows(i).Item(7)
            lORChoisie.matsym_phase_child(i)(8) = LO_EBSD.LesMatSyms(PhaseEnfant - 1).Rows(i).Item(8)

            symE11(i) = LO_EBSD.LesMatSyms(PhaseEnfant - 1).Rows(i).Item(0)
            symE21(i) = LO_EBSD.LesMatSyms(PhaseEnfant - 1).Rows(i).Item(1)
            symE31(i) = LO_EBSD.LesMatSyms(PhaseEnfant - 1).Rows(i).Item(2)

            symE12(i) = LO_EBSD.LesMatSyms(PhaseEnfant - 1).Rows(i).Item(3)
            symE22(i) = LO_EBSD.LesMatSyms(PhaseEnfant - 1).Rows(i).Item(4)
            symE32(i) = LO_EBSD.LesMatSyms(PhaseEnfant - 1).Rows(i).Item(5)

            symE13(i) = LO_EBSD.LesMatSyms(PhaseEnfant - 1).Rows(i).Item(6)
            symE23(i) = LO_EBSD.LesMatSyms(PhaseEnfant - 1).Rows(i).Item(7)
            symE33(i) = LO_EBSD.LesMatSyms(PhaseEnfant - 1).Rows(i).Item(8)

            'ici SymetriesEnfants c'est difference entre R2 et B1
            Dim SymEnfantsSimple As Single() = New Single() {LO_EBSD.LesMatSyms(PhaseEnfant - 1).Rows(i).Item(0), LO_EBSD.LesMatSyms(PhaseEnfant - 1).Rows(i).Item(1), LO_EBSD.LesMatSyms(PhaseEnfant - 1).Rows(i).Item(2), LO_EBSD.LesMatSyms(PhaseEnfant - 1).Rows(i).Item(3), LO_EBSD.LesMatSyms(PhaseEnfant - 1).Rows(i).Item(4), LO_EBSD.LesMatSyms(PhaseEnfant - 1).Rows(i).Item(5), LO_EBSD.LesMatSyms(PhaseEnfant - 1).Rows(i).Item(6), LO_EBSD.LesMatSyms(PhaseEnfant - 1).Rows(i).Item(7), LO_EBSD.LesMatSyms(PhaseEnfant - 1).Rows(i).Item(8)}
            SymetriesEnfants = New Double(2, 2) {}
            'réupérer la matrice de passage à partir OrientTotal
            SymetriesEnfants = Multiply1DTo2D(SymEnfantsSimple, ORL1)
            ORList.Add(SymetriesEnfants)
        Next i

        ' Grain i+1 takes GrEul(i+1), which is 1-based, and grain_neighbors(i), which is 0-based.
        Dim Allgrains As New List(Of Grain)
        'Create and populate the list with Grain objects
        For i = 0 To nbgrain - 1

            Dim Or1 As Double(,)
            Or1 = EULERtransS1D_to_D2D(GrEul(i + 1).fi1, GrEul(i + 1).fi, GrEul(i + 1).fi2)
            Allgrains.Add(New Grain(i + 1, Or1))
            ' Neighbor entries are copied as given; they must be grain IDs because the lookups
            ' below match them against x.ID.
            For k = 0 To grain_neighbors(i).Count - 1
                Allgrains(i).Neighbors.Add(grain_neighbors(i)(k))
            Next


        Next
        ' Candidate generation: each variant S gives the parent S^T·G; the residual is the angle,
        ' reduced by the child symmetry operators, between S·(S^T·G) and G.
        For Each myGrain In Allgrains
            'Reinitialize each grain's candidate list
            myGrain.CandidateList.Clear()

            For idx As Integer = 0 To ORList.Count - 1
                Dim symMatrix_PC = ORList(idx)
                Dim pOrient = MultiplyMatrices(TransposeMatrix(symMatrix_PC), myGrain.Orientation)
                Dim rotOrient = MultiplyMatrices(symMatrix_PC, pOrient)
                Dim symDeso_GB = calculDeso(rotOrient, myGrain.Orientation, symE11, symE21, symE31, symE12, symE22, symE32, symE13, symE23, symE33, nbmatsym, False)

                Dim symResidual = RadiansToDegrees(symDeso_GB.deso)
                ' Any variant within angle_CA becomes a candidate, so a grain may hold several
                ' candidates or none at this point.
                If symResidual <= angle_CA Then
                    myGrain.CandidateList.Add(New Candidate(idx, pOrient, symResidual))
                End If
            Next
            ' Fallback keeps the lowest-residual variant so every grain has one candidate; with an
            ' empty ORList that candidate is index -1 with a Nothing parent and residual
            ' +infinity.
            If myGrain.CandidateList.Count = 0 Then
                Dim bestResid As Double = Double.PositiveInfinity
                Dim bestIdx As Integer = -1
                Dim bestParent As Double(,) = Nothing
                For idx As Integer = 0 To ORList.Count - 1
                    Dim symMatrix_PC = ORList(idx)

                    Dim pOrient = MultiplyMatrices(TransposeMatrix(symMatrix_PC), myGrain.Orientation)

                    Dim rotOrient = MultiplyMatrices(symMatrix_PC, pOrient)

                    Dim symDeso_GB = calculDeso(rotOrient, myGrain.Orientation, symE11, symE21, symE31, symE12, symE22, symE32, symE13, symE23, symE33, nbmatsym, False)

                    Dim symResidual As Double = RadiansToDegrees(symDeso_GB.deso)
                    ' Strict comparison keeps the first variant among equal residuals.
                    If symResidual < bestResid Then
                        bestResid = symResidual
                        bestIdx = idx
                        bestParent = pOrient
                    End If
                Next
                myGrain.CandidateList.Add(New Candidate(bestIdx, bestParent, bestResid))
            End If

        Next
        ' speed is 1, so the pairing runs once; proposals are rebuilt from CandidateList on every
        ' pass.
        For iter = 1 To speed
            ' 1) We'll store proposals (pairwise) for each grain in a dictionary: grainID -> proposed (variant index, parent orientation).
            Dim proposals As New Dictionary(Of Integer, Integer)()
            Dim proposedParent As New Dictionary(Of Integer, Double(,))()

            ' 2) Loop over each grain to find a pair among its neighbors that both produce a small consecutive boundary misorientation.
            For Each myGrain In Allgrains
                ' Best pair for this grain over all neighbors and all candidate pairs; bestVariant
                ' stays -1 when no pair is within angle_CA_Parent.
                Dim bestVariant As Integer = -1
                Dim bestParentForGrain As Double(,) = Nothing
                Dim bestPairResid As Double = Double.PositiveInfinity
                ''pairs
                'Test sur chacun des grains voisins si on peut avoir un meme parent pour les deux
                'cet algo decide que le parent de G est G1 et que le parent de G2 est G1 aussi
                'il faut verifier ce parent avec G, avec G1 (voisins)
                For Each neighborID In myGrain.Neighbors
                    ' Linear search by ID; a missing neighbor or one without candidates
                    ' contributes nothing.
                    Dim neighbor = Allgrains.FirstOrDefault(Function(x) x.ID = neighborID)
                    If neighbor Is Nothing OrElse neighbor.CandidateList.Count = 0 Then
                        Continue For
                    End If

                    ' For each child's candidate A, and neighbor's candidate B, see how well the consecutive boundary fits if both are the same parent
                    For Each cA In myGrain.CandidateList
                        For Each cB In neighbor.CandidateList

                            'pour la paire
                            Dim pairResid As Double
                            ' Pair residual is the misorientation between the two candidate
                            ' parents, reduced by the child symmetry operators and converted to
                            ' degrees.
                            Dim RFP = calculDeso(cA.ParentOrientation, cB.ParentOrientation, symE11, symE21, symE31, symE12, symE22, symE32, symE13, symE23, symE33, nbmatsym, False)
                            pairResid = RadiansToDegrees(RFP.deso)

                            'si les residuels de la paire si plus petit ou egal residuels de G
                            ' and < residuels voisins et < tol_parent
                            If pairResid <= bestPairResid And pairResid <= angle_CA_Parent Then

                                bestPairResid = pairResid
                                bestVariant = cA.VariantIndex
                                bestParentForGrain = cA.ParentOrientation
                            End If
                        Next
                    Next
                Next
                'stocker le meilleur parent de la grain (pairwise)
                If bestVariant >= 0 Then
                    proposals(myGrain.ID) = bestVariant
                    proposedParent(myGrain.ID) = bestParentForGrain
                Else
                    proposedParent(myGrain.ID) = myGrain.Orientation
                End If
            Next

            '----------------------------------
            ' 3) Now update each grain's SelectedVariantIndex and SelectedParent from the proposals
            For Each myGrain In Allgrains
                If proposals.ContainsKey(myGrain.ID) Then
                    myGrain.SelectedVariantIndex = proposals(myGrain.ID)
                    myGrain.SelectedParent = proposedParent(myGrain.ID)
                Else
                    ' SelectedVariantIndex is left as it was, so it stays -1 unless an earlier
                    ' pass set it.
                    myGrain.SelectedParent = proposedParent(myGrain.ID)
                End If
            Next

            '----------------------------------
        Next iter

        '----------------------------------
        ' Open the binary file with the pixels of each grain
        FileOpen(44, mypath & "\PixInGrain2.Bin", OpenMode.Binary)

        ' For each grain in the file, retrieve the same orientation for all the pixels in that grain
        Dim localGrainCount As Integer = 0

        ' Records in PixInGrain2.Bin are read in Allgrains order, so they must follow grain IDs
        ' 1..nbgrain; each is an Integer, the pixel count nbgr, then nbgr Integer pixel indices.
        For Each G In Allgrains
            localGrainCount += 1
            G.ParentOrientation = G.SelectedParent
            Dim f As Integer, nbgr As Integer
            FileGet(44, f)
            FileGet(44, nbgr)
            Dim PixInGrain1(nbgr - 1) As Integer
            FileGet(44, PixInGrain1)
            For l = 0 To nbgr - 1

                Dim ll1 = PixInGrain1(l)
                ' Pixel index to column and row in row-major order: with NbpixX = 100, index 250
                ' gives i1 = 50 and j1 = Int(2.5) = 2.
                Dim i1 As Integer = Int(ll1 Mod LO_EBSD.NbpixX)
                Dim j1 As Integer = Int(ll1 / LO_EBSD.NbpixX)

                ' Stays all zero when the grain has no parent matrix, so such pixels receive Euler
                ' angles 0, 0, 0.
                Dim ORp As Single() = New Single(2) {}

                If Not G.ParentOrientation Is Nothing Then
                    ORp = MatToEul_2D_Double(G.ParentOrientation)
                End If
                ' Every pixel of the grain receives the same three angles, replacing the values
                ' stored in LO_EBSD.
                LO_EBSD.Phi1(i1, j1) = ORp(0)
                LO_EBSD.Phi0(i1, j1) = ORp(1)
                LO_EBSD.Phi2(i1, j1) = ORp(2)
            Next
        Next G


        FileClose(44)

    End Sub

    ''' <summary>
    ''' Final pass: enforces consensus of grain-pairwise.
    ''' For each neighbor pair (A,B), identify the pair proposal with the smallest combined residual
    ''' and update both grains (A and B) to use the same candidate variant if possible.
    ''' Repeats until no more changes occur (or a max number of passes is reached).
    ''' </summary>
    Private Sub EnforcePairwiseConsensus(grains As List(Of Grain), tolParentClusterDeg As Double, Optional maxPasses As Integer = 10)
        ' passCount caps the loop at maxPasses; changed is set only when a grain's
        ' SelectedVariantIndex differs from the value written back, so parent-only changes do not
        ' force another pass.
        Dim passCount As Integer = 0
        Dim changed As Boolean = True
        While changed AndAlso passCount < maxPasses
            passCount += 1
            changed = False

            '---------------------------------------------
            ' Step A: For every grain, find its best pair partner 
            ' (the candidate pair within tolerance that minimizes the sum of the candidate residuals).
            ' Record these in a proposals list.
            Dim proposals As New List(Of PairProposal)()
            For Each grainA In grains
                For Each nid In grainA.Neighbors
                    ' Each pair is examined only from its lower-ID grain, so it counts only when
                    ' that grain lists the other as neighbor.
                    If nid <= grainA.ID Then Continue For ' consider each neighbor pair only once
                    Dim grainB = grains.FirstOrDefault(Function(x) x.ID = nid)
                    If grainB Is Nothing OrElse grainB.CandidateList.Count = 0 Then Continue For

                    ' Find best pair among A and B that minimize the total residual.
                    Dim bestForA As PairProposal = Nothing
                    For Each cA In grainA.CandidateList
                        For Each cB In grainB.CandidateList
                            ' The pair test here uses the plain rotation angle between the two
                            ' parent matrices, with no crystal symmetry applied.
                            Dim relDeg = RadiansToDegrees(RotationMisorientationAngle(cA.ParentOrientation, cB.ParentOrientation))
                            If relDeg <= tolParentClusterDeg Then
                                Dim totalResid = cA.ResidualDeg + cB.ResidualDeg
                                ' Strict comparison keeps the first pair among equal sums; with
                                ' in-tolerance sums 1+2 and then 0.5+2, the second proposal (2.5)
                                ' replaces the first (3).
                                If bestForA Is Nothing OrElse totalResid < bestForA.CombinedResid Then
                                    bestForA = New PairProposal() With {
                                        .GrainAID = grainA.ID,
                                        .GrainBID = grainB.ID,
                                        .AVar = cA.VariantIndex,
                                        .BVar = cB.VariantIndex,
                                        .CombinedResid = totalResid
                                    }
                                End If
                            End If
                        Next
                    Next
                    If bestForA IsNot Nothing Then
                        proposals.Add(bestForA)
                    End If
                Next
            Next

            '---------------------------------------------
            ' For each grain, keep only one proposal (the one with minimal total resid)
            Dim bestProposalByGrain As New Dictionary(Of Integer, PairProposal)()
            ' Each grain keeps the lowest-sum proposal involving it from either side, so one
            ' proposal object can sit under two keys.
            For Each pA In proposals
                If Not bestProposalByGrain.ContainsKey(pA.GrainAID) OrElse pA.CombinedResid < bestProposalByGrain(pA.GrainAID).CombinedResid Then
                    bestProposalByGrain(pA.GrainAID) = pA
                End If
                If Not bestProposalByGrain.ContainsKey(pA.GrainBID) OrElse pA.CombinedResid < bestProposalByGrain(pA.GrainBID).CombinedResid Then
                    bestProposalByGrain(pA.GrainBID) = pA
                End If
            Next

            '---------------------------------------------
            ' Step B: Build a current assignment dictionary (grain.ID -> candidate variant index)
            Dim currentAssign As New Dictionary(Of Integer, Integer)()
            Dim currentParent As New Dictionary(Of Integer, Double(,))()
            ' Working copies start from the grains' current choices, so grains without a proposal
            ' keep theirs.
            For Each g In grains
                currentAssign(g.ID) = g.SelectedVariantIndex
                currentParent(g.ID) = g.SelectedParent
            Next

            '---------------------------------------------
            ' Step C: Enforce consensus: for each neighbor pair proposal, if proposal differs from assignment, update.
            Dim updated As New List(Of PairProposal)()
            For Each kvp In bestProposalByGrain
                Dim prop = kvp.Value
                ' Contains compares references, skipping a proposal already applied under its
                ' other grain's key.
                If updated.Contains(prop) Then Continue For
                Dim gA = grains.FirstOrDefault(Function(x) x.ID = prop.GrainAID)
                Dim gB = grains.FirstOrDefault(Function(x) x.ID = prop.GrainBID)
                If gA Is Nothing OrElse gB Is Nothing Then Continue For

                ' Locate the candidate objects for variants proposed by the pair.
                Dim candA = gA.CandidateList.FirstOrDefault(Function(cc) cc.VariantIndex = prop.AVar)
                Dim candB = gB.CandidateList.FirstOrDefault(Function(cc) cc.VariantIndex = prop.BVar)
                ' A proposal whose variant is no longer among a grain's candidates is skipped.
                If candA Is Nothing OrElse candB Is Nothing Then Continue For

                ' If the current assigned variant for either grain differs (or either grain is assigned differently),
                ' then update both grains to the pair's proposal.
                If currentAssign(prop.GrainAID) <> candA.VariantIndex OrElse
                   currentAssign(prop.GrainBID) <> candB.VariantIndex Then
                    ' A grain that appears in two applied proposals ends with the values of
                    ' whichever is applied last.
                    currentAssign(prop.GrainAID) = candA.VariantIndex
                    currentParent(prop.GrainAID) = candA.ParentOrientation
                    currentAssign(prop.GrainBID) = candB.VariantIndex
                    currentParent(prop.GrainBID) = candB.ParentOrientation
                    updated.Add(prop)
                End If
            Next

            '---------------------------------------------
            ' Step D: Write back the updated assignments into the grain objects.
            For Each g In grains
                ' currentAssign holds an entry for every grain, so each grain is written back.
                If currentAssign.ContainsKey(g.ID) Then
                    If g.SelectedVariantIndex <> currentAssign(g.ID) Then changed = True
                    g.SelectedVariantIndex = currentAssign(g.ID)
                End If
                If currentParent.ContainsKey(g.ID) Then
                    g.SelectedParent = currentParent(g.ID)
                End If
            Next
        End While
    End Sub


    '--helpers-----------------------------
    Private Function MatrixIdentity() As Double(,)
        Return {{1, 0, 0},
            {0, 1, 0},
            {0, 0, 1}}
    End Function
    ''' <summary>
    ''' Rotation by theta radians about z, counterclockwise for column vectors.
    ''' </summary>
    Private Function MatrixRotationZ(theta As Double) As Double(,)
        Return {
        {Math.Cos(theta), -Math.Sin(theta), 0},
        {Math.Sin(theta), Math.Cos(theta), 0},
        {0, 0, 1}
    }
    End Function
    ''' <summary>
    ''' Plain 3x3 product C = A·B; only indices 0..2 are read, so both inputs need at least 3x3
    ''' bounds.
    ''' </summary>
    Private Function MultiplyMatrices(A As Double(,), B As Double(,)) As Double(,)
        Dim C(2, 2) As Double
        For i As Integer = 0 To 2
            For j As Integer = 0 To 2
                Dim sum As Double = 0.0
                For k As Integer = 0 To 2
                    sum += A(i, k) * B(k, j)
                Next
                C(i, j) = sum
            Next
        Next
        Return C
    End Function
    ''' <summary>
    ''' 3x3 transpose; for a rotation matrix this is also its inverse, which is how the callers use
    ''' it.
    ''' </summary>
    Private Function TransposeMatrix(A As Double(,)) As Double(,)
        Dim At(2, 2) As Double
        For i As Integer = 0 To 2
            For j As Integer = 0 To 2
                At(i, j) = A(j, i)
            Next
        Next
        Return At
    End Function
    ''' <summary>
    ''' Angle of R1·R2^T from its trace, theta = acos((trace-1)/2), with clamping so rounding just
    ''' outside [-1,1] cannot reach Acos; equal matrices give trace 3 and angle 0, a 90 degree turn
    ''' about z gives trace 1 and pi/2.
    ''' </summary>
    Private Function RotationMisorientationAngle(R1 As Double(,), R2 As Double(,)) As Double
        ' Compute relative rotation: R12 = R1*Transpose(R2)
        Dim R12 = MultiplyMatrices(R1, TransposeMatrix(R2))
        Dim trace As Double = R12(0, 0) + R12(1, 1) + R12(2, 2)
        Dim cosVal As Double = (trace - 1.0) / 2.0
        If cosVal > 1.0 Then cosVal = 1.0
        If cosVal < -1.0 Then cosVal = -1.0
        Return Math.Acos(cosVal)   ' in radians
    End Function
    Private Function DegreesToRadians(d As Double) As Double
        Return d * Math.PI / 180.0
    End Function
    Private Function RadiansToDegrees(r As Double) As Double
        Return r * 180.0 / Math.PI
    End Function
    ''' <summary>
    ''' Writes the matrix to the console, one row per line in fixed width with four decimals, and
    ''' returns an empty string.
    ''' </summary>
    Private Function PrintMatrix(m As Double(,)) As String
        For i As Integer = 0 To 2
            Dim line As String = ""
            For j As Integer = 0 To 2
                line += String.Format("{0,8:F4} ", m(i, j))
            Next
            Console.WriteLine(line)
        Next
        Return ""
    End Function
    Private Function ScoreFromResidual(residDeg As Double) As Double
        ' If r=0 => score=1, if r=0.5 => score=1/(1+0.5)=0.67, etc.
        Return 1.0 / (1.0 + residDeg)
    End Function
    '-------------------------------------------------------------------------------
    '
    '-------------------------------------------------------------------------------

    Public Function calculDeso(ByRef SC1x As Double(,), ByRef SC2x As Double(,), ByRef MAT0 As Double(), ByRef MAT1 As Double(), ByRef MAT2 As Double(), ByRef MAT3 As Double(), ByRef MAT4 As Double(), ByRef MAT5 As Double(), ByRef MAT6 As Double(), ByRef MAT7 As Double(), ByRef MAT8 As Double(), ByRef nbsym As Integer, Optional ByRef InSample As Boolean = False) As quadruplet

        ' Symmetry-reduced misorientation: each operator is combined with SC1, and the
        ' nine-element dot product with SC2 is the trace of the relative rotation, since the sum
        ' of A(i,j)·B(i,j) equals trace(A^T·B); the largest trace gives the smallest angle,
        ' returned in radians with an unnormalized axis. The ByRef parameters are only read.
        Dim trace As Double = 4000.0
        Dim tol_cos As Double = 0.999999999999999
        Dim cosval As Double
        Dim TabSym As Double() = New Double(8) {}
        Dim tabAxe As Double() = New Double(5) {}
        ' -4 lies below the smallest trace a rotation can have (-1), so the first operator always
        ' replaces it; with nbsym = 0 it stays, cosval clamps to -1, deso is pi and the axis is
        ' zero.
        Dim traceMax As Double = -4.0
        Dim SC2 As Double() = New Double(8) {}
        Dim SC1 As Double() = New Double(8) {}
        'SC1 = [o11, o21, o31, o12, o22, o32, o13, o23,o33]
        'SC2 = [d11, d21, d31, d12, d22, d32, d13, d23, d33]
        SC1 = mat2D_to_mat1D_DP(SC1x)
        SC2 = mat2D_to_mat1D_DP(SC2x)
        Dim deso As Double

        'boucle sur les symétries du groupe de symétrie total
        For sym = 0 To nbsym - 1

            ' Nine sums combining operator sym with SC1; only the current operator's result is
            ' kept in TabSym.
            TabSym(0) = MAT0(sym) * SC1(0) + MAT3(sym) * SC1(3) + MAT6(sym) * SC1(6)
            TabSym(1) = MAT0(sym) * SC1(1) + MAT3(sym) * SC1(4) + MAT6(sym) * SC1(7)
            TabSym(2) = MAT0(sym) * SC1(2) + MAT3(sym) * SC1(5) + MAT6(sym) * SC1(8)
            TabSym(3) = MAT1(sym) * SC1(0) + MAT4(sym) * SC1(3) + MAT7(sym) * SC1(6)
            TabSym(4) = MAT1(sym) * SC1(1) + MAT4(sym) * SC1(4) + MAT7(sym) * SC1(7)
            TabSym(5) = MAT1(sym) * SC1(2) + MAT4(sym) * SC1(5) + MAT7(sym) * SC1(8)
            TabSym(6) = MAT2(sym) * SC1(0) + MAT5(sym) * SC1(3) + MAT8(sym) * SC1(6)
            TabSym(7) = MAT2(sym) * SC1(1) + MAT5(sym) * SC1(4) + MAT8(sym) * SC1(7)
            TabSym(8) = MAT2(sym) * SC1(2) + MAT5(sym) * SC1(5) + MAT8(sym) * SC1(8)
            '==============================================================================
            trace = TabSym(0) * SC2(0) + TabSym(1) * SC2(1) + TabSym(2) * SC2(2) + TabSym(3) * SC2(3) + TabSym(4) * SC2(4) + TabSym(5) * SC2(5) + TabSym(6) * SC2(6) + TabSym(7) * SC2(7) + TabSym(8) * SC2(8)

            'rechercher situation ou desorientation est minimale
            If (trace > traceMax) Then
                traceMax = trace
                'Recherche de l'axe de desorientation associee
                tabAxe(0) = TabSym(0) * SC2(3) + TabSym(1) * SC2(4) + TabSym(2) * SC2(5)
                tabAxe(1) = TabSym(0) * SC2(6) + TabSym(1) * SC2(7) + TabSym(2) * SC2(8)
                tabAxe(2) = TabSym(3) * SC2(0) + TabSym(4) * SC2(1) + TabSym(5) * SC2(2)
                tabAxe(3) = TabSym(3) * SC2(6) + TabSym(4) * SC2(7) + TabSym(5) * SC2(8)
                tabAxe(4) = TabSym(6) * SC2(0) + TabSym(7) * SC2(1) + TabSym(8) * SC2(2)
                tabAxe(5) = TabSym(6) * SC2(3) + TabSym(7) * SC2(4) + TabSym(8) * SC2(5)
            End If
        Next

        ' calcul de la désorientation

        cosval = (traceMax - 1.0) / 2.0

        ' Snaps values within 1e-15 of ±1 to exactly ±1 so Acos never receives rounding overshoot,
        ' where it would return NaN.
        If (Math.Abs(cosval) > tol_cos) Then
            cosval = cosval / Math.Abs(cosval)
        End If

        deso = Math.Abs(System.Math.Acos(cosval))
        'recherche des composantes de l'axe dans la zone fondamentale
        Dim x_axe, y_axe, z_axe As Double

        ' Differences of opposite off-diagonal elements form the antisymmetric part of the
        ' relative rotation, a vector parallel to its axis of length 2·sin(deso), so it is not
        ' unit length and vanishes at 0 and 180 degrees.
        x_axe = tabAxe(3) - tabAxe(5)
        y_axe = tabAxe(4) - tabAxe(1)
        z_axe = tabAxe(0) - tabAxe(2)

        ' Optionally re-expresses the axis by multiplying it with SC2 taken in transposed element
        ' order; grain_recons always passes False.
        If InSample Then
            Dim tem As Declaration_indexation.VecteurIndexation
            tem.x = CSng(x_axe)
            tem.y = CSng(y_axe)
            tem.z = CSng(z_axe)
            Dim MCopVect As Declaration_indexation.VecteurIndexation = Prod_Mat_Vect1D_double(New Double() {SC2(0), SC2(3), SC2(6), SC2(1), SC2(4), SC2(7), SC2(2), SC2(5), SC2(8)}, tem)
            x_axe = MCopVect.x
            y_axe = MCopVect.y
            z_axe = MCopVect.z
        End If

        Dim resultat As quadruplet

        ' The angle stays in radians; callers here convert it with RadiansToDegrees before
        ' comparing against tolerances.
        resultat.deso = deso
        resultat.x = x_axe
        resultat.y = y_axe
        resultat.z = z_axe

        Return resultat
    End Function


End Module
