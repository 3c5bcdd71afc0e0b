' Builds, for every loaded crystal phase, the list of reflecting plane families with their
' interplanar spacing d_hkl and a normalised structure factor, then attaches each family's
' symmetry matrices. Atomic scattering tables are read first from an INI file under mypath: the
' header line gives a sin(theta)/lambda grid, and each later line gives one element's coefficients
' on that grid. For each phase, one representative (h,k,l) per group in plans_integer is taken and
' its d_hkl is computed from the lattice. Families at or below the phase's d threshold are
' dropped, and structure factors are interpolated, scaled by the voltage control and divided by
' their maximum. Results go into les_phases(ib).famille and Nb_Famille.
Imports System.IO

Partial Public Class TEM_Condition_2_Ondes
  Inherits System.Windows.Forms.Form

  Public Sub Generation_Familles_newHEXA2(ByVal indice_max As Integer, Optional ByVal virecolineaire As Boolean = False)
    Dim i0, j0, il0, nbl0, nq, Nb_atom As Long
    Dim im, in11, ir, il, rang_atom0(), rang_atom1(), col, col1, nblS As Integer
    Dim a, b, c, h, i, j, d1, h1, i1, j1, d1r, h1r, i1r, d1S, h1S, i1S, a0, b0, c0, al, be, ga, ap As Double
    Dim a1, b1, c1, al1, be1, ga1, dtemp, dtemp0, h11, k11, l11 As Double
    Dim h_m, k_m, l_m, Delta_Theta As Double
    Dim Ca, Cb, Cg, Sa, Sb, Sg, Ca1, Cb1, Cg1, Sa1, Sb1, Sg1 As Double
    Dim Al_MatSym, Be_MatSym, Ga_MatSym As Double
    Dim rr, struc_fact, struc_factR As Single
    Dim nmh, nmk, i_min, i_max, deq, nbh, nbk, nbl, in10 As Integer
    Dim valm_recherche As String
    Dim index_ref(), val_m(,), Coord(), Occ() As Single
    Dim val_m_ref(,) As Integer
    Dim plans_temp() As Declaration_indexation.plan_hkl
    Dim Coefs_m(101, 17), gain As Single
    Dim fic_rech8 As StreamReader
    Dim Recherche_New(101) As String
    Dim Coefs_R(50, 17) As Single
    Dim sGAB(17) As Single
    Dim h_R() As Single
    Dim k_R() As Single
    Dim pos As Integer
    Dim val_atom As Single
    Dim err As String
    Dim ll() As String
    Dim mat_s As String
    Dim val0, val1, val2, val_ref As Single
    Dim nbsyms As Integer
    Dim Lambda_CL_cm1 As Double
    Dim seuil_min As Single = 0.01
    Dim seuil_fs As Single
    Dim deb_debut, deb_fin, fin_debut, fin_fin, affich_finaux As String
    Dim h1b, k1b, l1b, st, self_disp, self_disp0 As Single
    Dim Nb_atom_ref As Integer
    Dim indice_SGAB(101) As Integer
    Dim save_abs As Boolean

    Dim ib As Integer

    ' The incoming indice_max is replaced by the largest max_indices_reflecteurs over all phases,
    ' so one buffer size serves every phase.
    indice_max = 0
    For ib = 0 To Declaration_indexation.NbPhases - 1
      If (indice_max < les_phases(ib).max_indices_reflecteurs) Then indice_max = les_phases(ib).max_indices_reflecteurs
    Next
    ' 4n³+6n²+3n equals ((2n+1)³−1)/2, half the nonzero index triples in [-n,n]³; for n = 2 that
    ' is 62, giving rows 0 to 62. Only columns 1 to 3 (h, k, l) are used, and a phase cannot have
    ' more groups in plans_integer than there are rows.
    ReDim val_m(0 To CInt(4 * indice_max ^ 3 + 6 * indice_max ^ 2 + 3 * indice_max), 0 To 3)
    ReDim val_m_ref(0 To CInt((indice_max + 1) ^ 3), 0 To 3)

    For ib = 0 To Declaration_indexation.NbPhases - 1
      ReDim plans_temp(0 To CInt(4 * indice_max ^ 3 + 6 * indice_max ^ 2 + 3 * indice_max))
    Next


    fic_rech8 = New StreamReader(mypath & "\INI_FILE_TORVATRO_atom_scat.ini")
    Try
    ' The header is split on commas, semicolons, spaces and tabs with empty pieces dropped; tokens
    ' 2 to 18 fill the 17 grid points in sGAB, which the search below scans in order, so they are
    ' expected to ascend.
    ll = fic_rech8.ReadLine.Split(New Char() {",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
    sGAB(0) = CSng(ll(2))
    sGAB(1) = CSng(ll(3))
    sGAB(2) = CSng(ll(4))
    sGAB(3) = CSng(ll(5))
    sGAB(4) = CSng(ll(6))
    sGAB(5) = CSng(ll(7))
    sGAB(6) = CSng(ll(8))
    sGAB(7) = CSng(ll(9))
    sGAB(8) = CSng(ll(10))
    sGAB(9) = CSng(ll(11))
    sGAB(10) = CSng(ll(12))
    sGAB(11) = CSng(ll(13))
    sGAB(12) = CSng(ll(14))
    sGAB(13) = CSng(ll(15))
    sGAB(14) = CSng(ll(16))
    sGAB(15) = CSng(ll(17))
    sGAB(16) = CSng(ll(18))


    nbsyms = 0

    im = 0
    Do Until fic_rech8.EndOfStream = True
      ' Each further line gives an element name, an integer and 17 values on the sGAB grid;
      ' Coefs_m has rows 0 to 101, so at most 102 lines fit.
      ll = fic_rech8.ReadLine.Split(New Char() {",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
      Recherche_New(im) = ll(0)
      indice_SGAB(im) = CInt(ll(1))
      Coefs_m(im, 0) = CSng(ll(2))
      Coefs_m(im, 1) = CSng(ll(3))
      Coefs_m(im, 2) = CSng(ll(4))
      Coefs_m(im, 3) = CSng(ll(5))
      Coefs_m(im, 4) = CSng(ll(6))
      Coefs_m(im, 5) = CSng(ll(7))
      Coefs_m(im, 6) = CSng(ll(8))
      Coefs_m(im, 7) = CSng(ll(9))
      Coefs_m(im, 8) = CSng(ll(10))
      Coefs_m(im, 9) = CSng(ll(11))
      Coefs_m(im, 10) = CSng(ll(12))
      Coefs_m(im, 11) = CSng(ll(13))
      Coefs_m(im, 12) = CSng(ll(14))
      Coefs_m(im, 13) = CSng(ll(15))
      Coefs_m(im, 14) = CSng(ll(16))
      Coefs_m(im, 15) = CSng(ll(17))
      Coefs_m(im, 16) = CSng(ll(18))
      im = im + 1
    Loop
    Finally
      ' Runs even when a short line makes an ll index throw, so the file is never left open.
      fic_rech8.Close()
    End Try
    Nb_atom_ref = im



    For ib = 0 To Declaration_indexation.NbPhases - 1

      nbh = 0
      For nr = 0 To les_phases(ib).plans_integer.Length - 1
        nbh = nbh + (les_phases(ib)).plans_integer(nr).Count
      Next

      ' One family per group of plans_integer; the group's first plane supplies its integer
      ' indices and its val_m row.
      nblS = les_phases(ib).plans_integer.Length
      ReDim les_phases(ib).famille(0 To nblS - 1)

      in10 = -1

      For in11 = 0 To les_phases(ib).plans_integer.Length - 1
        les_phases(ib).famille(in11).h_i = CInt((les_phases(ib)).plans_integer(in11)(0).h)
        les_phases(ib).famille(in11).k_i = CInt((les_phases(ib)).plans_integer(in11)(0).k)
        les_phases(ib).famille(in11).l_i = CInt((les_phases(ib)).plans_integer(in11)(0).l)
        in10 = in10 + 1
        val_m(in10, 1) = (les_phases(ib)).plans_integer(in11)(0).h
        val_m(in10, 2) = (les_phases(ib)).plans_integer(in11)(0).k
        val_m(in10, 3) = (les_phases(ib)).plans_integer(in11)(0).l
      Next in11


      If (les_phases(ib)).SystemCrist = "Trigonal" Then
        a = (les_phases(ib)).latt_a : b = (les_phases(ib)).Latt_b : c = (les_phases(ib)).latt_c : al = (les_phases(ib)).latt_al * Math.PI / 180 : be = (les_phases(ib)).latt_be * Math.PI / 180 : ga = (les_phases(ib)).latt_ga * Math.PI / 180
        ' The rhombohedral branch derives the angle ap from alpha and then scales the quadratic
        ' form in h, k, l by dtemp0²; the reciprocal square root times 10 gives d_hkl.
        ap = 2 * Math.Acos(0.5 / Math.Cos(al / 2))
        dtemp0 = 1 / a / Math.Sin(al) / Math.Sin(ap)
        b1 = b * b : c1 = c * c : Al_MatSym = Math.Sin(ga) : Be_MatSym = Math.Sin(ga) : Ga_MatSym = Math.Cos(ga)
        For im = 0 To nblS - 1
          h_m = val_m(im, 1) : k_m = val_m(im, 2) : l_m = val_m(im, 3)
          ir = -1
          dtemp = (h_m * h_m + k_m * k_m + l_m * l_m + 2 * (k_m * l_m + l_m * h_m + h_m * k_m) * Math.Cos(ap)) * dtemp0 * dtemp0
          ' When the sum is near zero, a message is shown and d_hkl keeps the 0 left by the ReDim,
          ' so the filter below drops that family whenever seuil_min is not negative.
          If Math.Abs(dtemp) < 0.000000000001 Then
            MsgBox(" Pb dans calcul de d(hkl)")
          Else
            les_phases(ib).famille(im).d_hkl = CSng(10 / Math.Sqrt(dtemp))
          End If
        Next
      Else                              ' autre structure cristalline
        a = (les_phases(ib)).latt_a : b = (les_phases(ib)).Latt_b : c = (les_phases(ib)).latt_c : al = (les_phases(ib)).latt_al * Math.PI / 180 : be = (les_phases(ib)).latt_be * Math.PI / 180 : ga = (les_phases(ib)).latt_ga * Math.PI / 180
        a1 = a * a : b1 = b * b : c1 = c * c : Ca = Math.Cos(al) : Cb = Math.Cos(be) : Cg = Math.Cos(ga) : Sa = Math.Sin(al) : Sb = Math.Sin(be) : Sg = Math.Sin(ga)
        Ca1 = Ca * Ca : Cb1 = Cb * Cb : Cg1 = Cg * Cg : Sa1 = Sa * Sa : Sb1 = Sb * Sb : Sg1 = Sg * Sg
        For im = 0 To nblS - 1
          h_m = val_m(im, 1) : k_m = val_m(im, 2) : l_m = val_m(im, 3)
          ' General triclinic formula: d² is the volume term 1−cos²α−cos²β−cos²γ+2cosαcosβcosγ
          ' divided by the quadratic form. For a cubic cell with a = 0.4 and (1,1,1), this gives d
          ' = 10·0.4/√3 ≈ 2.309.
          dtemp = 1 - Ca1 - Cb1 - Cg1 + 2 * Ca * Cb * Cg
          d1 = h_m * h_m / a1 * Sa1 + k_m * k_m / b1 * Sb1 + l_m * l_m / c1 * Sg1
          h1 = 2 * k_m * l_m / b / c * (Ca - Cb * Cg)
          i1 = 2 * l_m * h_m / c / a * (Cb - Ca * Cg)
          j1 = 2 * k_m * h_m / a / b * (Cg - Ca * Cb)
          dtemp = dtemp / (d1 - h1 - i1 - j1)
          ' There is no Abs here, so a negative ratio from impossible angles also triggers the
          ' message.
          If dtemp < 0.000000000001 Then
            MsgBox(" Pb dans calcul de d(hkl)")
          Else
            les_phases(ib).famille(im).d_hkl = CSng(10 * Math.Sqrt(dtemp))
          End If

        Next
      End If

      Lambda_CL_cm1 = Le_DD * param_scan.Acquisition_settings_Lambda * Largeur / param_scan.EBSD_detector_Width_mm  'dans les unité des d_hlk cristallo
      seuil_min = les_phases(ib).seuil_dhkl
      seuil_fs = les_phases(ib).seuil_fact_struct
      ' élimination des familles de plan telles que d_hkl< seuil_min Angs
      nq = -1
      ' Compacts kept families to the front in their original order, moving the matching val_m
      ' rows too; the entries past nq are left as they were until the ReDim Preserve below.
      For i_min = 0 To nblS - 1
        If (les_phases(ib)).famille(i_min).d_hkl > seuil_min Then
          nq = nq + 1
          les_phases(ib).famille(nq).d_hkl = (les_phases(ib)).famille(i_min).d_hkl
          les_phases(ib).famille(nq).h_i = les_phases(ib).famille(i_min).h_i
          les_phases(ib).famille(nq).k_i = les_phases(ib).famille(i_min).k_i
          les_phases(ib).famille(nq).l_i = les_phases(ib).famille(i_min).l_i
          val_m(nq, 1) = val_m(i_min, 1)
          val_m(nq, 2) = val_m(i_min, 2)
          val_m(nq, 3) = val_m(i_min, 3)
        End If
      Next
      nblS = CInt(nq + 1)

      For in11 = 0 To les_phases(ib).NbAtome - 1
        ' When no name matches, i0 ends at Nb_atom_ref and the copied row is the first one the
        ' file did not fill.
        For i0 = 0 To Nb_atom_ref - 1
          If les_phases(ib).NomAtome(in11) = Recherche_New(i0) Then Exit For
        Next
        For il0 = 0 To 16
          ' va chercher le facteur de forme atomique valeur à sin(theta)/lambda=0.02 (1 ere valeur)
          Coefs_R(in11, il0) = Coefs_m(i0, il0)
        Next il0
      Next in11

      'pour la famille de plan (m hkl) calcul du facteur de structure
      For im = 0 To nblS - 1
        ' 1/(2d) is the sin(theta)/lambda value at which the form factors are read.
        Delta_Theta = 1 / 2 / (les_phases(ib)).famille(im).d_hkl
        For i0 = 0 To 16
          If Delta_Theta <= sGAB(i0) Then Exit For
        Next
        ' j0 picks the grid segment [j0−1, j0]. Values below the first point use segment 0–1, and
        ' values beyond the last point use segment 15–16, so they are extrapolated linearly.
        j0 = i0 : If i0 = 0 Then j0 = 1
        If i0 = 17 Then j0 = 16
        struc_fact = 0 : struc_factR = 0

        For in11 = 0 To les_phases(ib).NbAtome - 1

          'calcul du facteur de forme de la famille de plan vis à vis des particules incidentes
          val_atom = CSng(Coefs_R(in11, j0 - 1) + (Coefs_R(in11, j0) - (Coefs_R(in11, j0 - 1))) / (sGAB(j0) - sGAB(j0 - 1)) * (Delta_Theta - sGAB(j0 - 1)))

          val1 = 0 : val2 = 0

          'calcul du facteur de structure de la famille de plan (m hkl)
          For i0 = 1 To les_phases(ib).NbAtome
            ' val1 and val2 accumulate the cosine and sine of atom in11's phase 2π(h·x + k·y +
            ' l·z), once per pass of the i0 loop.
            val1 = val1 + Math.Cos(2 * Math.PI * (val_m(im, 1) * les_phases(ib).Coord_X(in11) + val_m(im, 2) * les_phases(ib).Coord_Y(in11) + val_m(im, 3) * les_phases(ib).Coord_Z(in11)))
            val2 = val2 + Math.Sin(2 * Math.PI * (val_m(im, 1) * les_phases(ib).Coord_X(in11) + val_m(im, 2) * les_phases(ib).Coord_Y(in11) + val_m(im, 3) * les_phases(ib).Coord_Z(in11)))
          Next
          ' Real and imaginary parts are weighted by the interpolated form factor and the site
          ' occupancy.
          struc_fact = struc_fact + val_atom * les_phases(ib).Occupancy(in11) * val1
          struc_factR = struc_factR + val_atom * les_phases(ib).Occupancy(in11) * val2

        Next in11
        ' calcul du facteur de structure de la famille de plan (m hkl) modifié en fonction de la tension d'acceleration
        val_ref = struc_fact * struc_fact + struc_factR * struc_factR
        ' The intensity |F|² is multiplied by (1 + 1.956934·V/1000)², where V is the control
        ' value; for V = 200 the factor is about 1.936.
        les_phases(ib).famille(im).Struct_Fact = CSng(val_ref * (1.956934 * CDbl(NUD_tension_V.Value) / 1000.0 + 1.0) ^ 2)
      Next im

      ' After this division the largest Struct_Fact among kept families is 1; if every value is 0,
      ' the Single divisions yield NaN instead of throwing.
      val_ref = les_phases(ib).famille(0).Struct_Fact
      For im = 0 To nblS - 1
        If les_phases(ib).famille(im).Struct_Fact > val_ref Then val_ref = les_phases(ib).famille(im).Struct_Fact
      Next
      For im = 0 To nblS - 1
        les_phases(ib).famille(im).Struct_Fact = les_phases(ib).famille(im).Struct_Fact / val_ref  'nouvelle version
      Next

      nq = -1
      ' nq always equals im here, so entries are rewritten in place; the effect is copying h, k, l
      ' from val_m into the Single fields.
      For im = 0 To nblS - 1
        nq = nq + 1
        les_phases(ib).famille(nq).d_hkl = les_phases(ib).famille(im).d_hkl
        les_phases(ib).famille(nq).h = val_m(im, 1)
        les_phases(ib).famille(nq).k = val_m(im, 2)
        les_phases(ib).famille(nq).l = val_m(im, 3)
        les_phases(ib).famille(nq).Struct_Fact = les_phases(ib).famille(im).Struct_Fact
        les_phases(ib).famille(nq).h_i = les_phases(ib).famille(im).h_i
        les_phases(ib).famille(nq).k_i = les_phases(ib).famille(im).k_i
        les_phases(ib).famille(nq).l_i = les_phases(ib).famille(im).l_i
      Next
      les_phases(ib).Nb_Famille = nblS

      ' Shrinks the array to the kept families so that its length matches Nb_Famille.
      ReDim Preserve les_phases(ib).famille(0 To nblS - 1)

      mat_s = ""
      For im = 0 To nblS - 1
        les_phases(ib).famille(im).equi_code = Public_Functions.Find_Equi_Code(les_phases(ib).famille(im))
        ' Each symmetry matrix is stored as 9 consecutive values, so the matrix count is Length/9.
        les_phases(ib).famille(im).LesMatSyms = Public_Functions.SymMatLoadIndexation(les_phases(ib).SystemCrist, les_phases(ib).famille(im).equi_code, 0)
        les_phases(ib).famille(im).nbysm = CInt(les_phases(ib).famille(im).LesMatSyms.Length / 9)

        ' Builds a one-line text summary per family of its equivalence code and matrix count.
        mat_s = mat_s & "Famille " & im.ToString & "/" & (nblS - 1).ToString & " equi_code : " & les_phases(ib).famille(im).equi_code.ToString & " NBysm : " & les_phases(ib).famille(im).nbysm.ToString & vbCr
      Next im

    Next

  End Sub

End Class
