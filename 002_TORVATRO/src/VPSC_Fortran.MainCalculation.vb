' Runs a polycrystal visco-plastic deformation simulation from the input files under mypath\vpsc
' and writes the resulting textures, stresses, hardening data and binary summary. The control file
' is read first. It sets the run parameters, the velocity-gradient history, the material, and the
' slip and twin systems, from which crystal-frame Schmid tensors are built. Each grain then gets
' its orientation, Schmid tensors, shape and critical stresses in class-level arrays such as ag,
' sch, crss, wgt and gamdot, which the called routines read and overwrite. Each step converts the
' macroscopic gradient into a deviatoric strain rate and solves grain stresses, either with one
' visc call or with an iteration on the viscosity amu. It then gathers statistics, updates
' hardening, orientations and shapes, and optionally refreshes the interface and stores a per-step
' record in lo_VPSC.
Imports System.IO
Imports System.Math

Partial Public Class VPSC_Fortran

    ''' <summary>
    ''' Outputbox receives the progress text shown to the user. update_inter is copied into the
    ''' shared update_interface flag, which gates the per-step interface refresh. movie turns on the
    ''' per-step recording into lo_VPSC. Every input comes from fixed file names, and each file is
    ''' consumed line by line in a fixed order, so a line added to or removed from any of them
    ''' shifts every value that follows.
    ''' </summary>
    Public Sub Calcul_VPSC_Fortran(ByRef Outputbox As TextBox, ByVal update_inter As Boolean, ByVal movie As Boolean)
        Dim nvert, ia, km1, kk, km2 As Integer
        Dim rstar, ml, actmac, twinmac As Double
        Dim nhist, iop As Integer
        Dim pt As Double
        Dim wknorm, wwnorm, xcnorm, xl As Integer
        Dim s11, s22, s33_3, s12, s13, s23 As Single
        update_interface = update_inter
        Dim avplspin, vm, alfa, prec2 As Double
        Dim ihard As Integer
        Dim dgamsmall As Double
        Dim ith As Integer
        Dim tincr As Double
        Dim nstep_VPSC As Integer
        Dim dd As Double
        Dim icalc, ntind, isecant, icluster As Integer
        Dim amu0, itmaxnr As Double
        Dim itmustar, ishape_effect, ishape_in, ish As Integer
        Dim tau0, tau1, vnan, vnab, vndot As Double
        Dim ii As Integer
        Dim ivf, rphi1, rphi, rphi2 As Double
        Dim avrotot, avroc, avrow, avrows, avrowg As Double
        Dim tt, car, ldim, det, dgam, si, xm1, pzmax, pz As Double
        Dim ip As Integer
        Dim sk, vMstress As Double
        Dim lp As Integer
        Dim ly, dch, dchs, factmac, slipmac As Double
        Dim np As Integer
        Dim slipg, part, gmaxg, rsmax, gac, actg, fmaxtw, gtotg As Double
        Dim iii, pl As Integer
        Dim sum1, sum2, sum3, relspin, rb, rp, rw As Double
        Dim st(3, 3) As Double
        Dim ss, t_phi1, t_phi, t_phi2, ktwin As Double
        Dim phi1_temp(), phi0_temp(), phi2_temp(), volfrac_temp() As Single
        Dim xmfile As StreamWriter
        Dim etomega As Single
        Dim yc(,) As Single
        Dim kstep, jinmodes, ij, nmod_loc As Integer
        Dim ipol, jpol, kpol As Integer
        Dim i, j, k, ll, lll, jj, js, igr, ifa, ifs, iv As Integer
        Dim ttaylor As Single
        Dim phi1_rad(), phi0_rad(), phi2_rad(), ipf() As Single
        Dim Bungephi1, Bungephi, Bungephi2, norm_Omega_global_max As Single
        Dim phi1_mov(), phi0_mov(), phi2_mov() As Double

        '**************************************************************************
        '    indices for variables with dimension 3 or 4
        '    1 = phi1, theta, phi2
        '
        '    indices for variables with dimension 5: deviatoric components
        '      1 = 11, 2 = 22, 3 = 2.23, 4 = 2.13, 5 = 2.12
        '
        '    indices for variables with dimension 6: total components according to Voigt notation
        '      1 = 11, 2 = 22, 3 = 33, 4 = 2.23, 5 = 2.13, 6 = 2.12
        '
        '    index for grain numbers as read in the texture file
        '    indices for slip systems: 1 to nsyst
        '**************************************************************************
        Try
        ' All readers and writers are opened before anything is parsed. A missing input file
        ' throws here, and the outer Finally then closes whichever streams were already created.
        VPSC_12 = New StreamReader(mypath & "\vpsc\texin.dat")
        VPSC_29 = New StreamReader(mypath & "\vpsc\velgrad.dat")
        VPSC_13 = New StreamWriter(mypath & "\vpsc\texout.dat")
        VPSC_17 = New StreamReader(mypath & "\vpsc\sc.ctl")
        VPSC_18 = New StreamWriter(mypath & "\vpsc\avstr.dat")
        VPSC_11 = New StreamWriter(mypath & "\vpsc\hard.dat")
        VPSC_21 = New StreamReader(mypath & "\vpsc\vertex")
        VPSC_23 = New StreamWriter(mypath & "\vpsc\endsh.dat")
        VPSC_24 = New StreamReader(mypath & "\vpsc\shape")
        VPSC_25 = New StreamWriter(mypath & "\vpsc\vertout.dat")
        VPSC_26 = New StreamReader(mypath & "\vpsc\neigh")
        VPSC_27 = New StreamWriter(mypath & "\vpsc\energy.dat")
        VPSC_28 = New StreamWriter(mypath & "\vpsc\gamma_dot.dat")
        VPSC_30 = New StreamWriter(mypath & "\vpsc\stability.dat")

        Try
        ' File number 55 receives the binary summary written with FilePut at the very end. The
        ' inner Try makes sure FileClose(55) runs even when the simulation throws part way.
        FileOpen(55, mypath & "\vpsc\Fichier_res.bin", OpenMode.Binary, OpenAccess.Write)

        Console.WriteLine("Visco-plastic self-consistent/Taylor model")
        Console.WriteLine("==========================================")
        Console.WriteLine(" ")
        Outputbox.Text = "Visco-plastic self-consistent/Taylor model" & vbCrLf

        VPSC_11.WriteLine("   VMstrain    VMstress Workeqstress taylorfactor  disl.dens.    cells      walls      wall-s       wall-g      avteta")

        ' dislhard and vecten are called before any input file is parsed, so they cannot depend on
        ' values read below.
        dislhard()
        avres = 0.0
        vecten()
        avplspin = 0.0
        '=============================================================='
        'VPSC control file for general run parameters
        '=============================================================='

        ligne = VPSC_17.ReadLine()
        ' The first control line is split on default whitespace only. Its first token is the rate
        ' sensitivity nrs, which is also copied into vm for the hardening exponent 1/vm + 1 used
        ' later.
        words = ligne.Split
        nrs = words(0)
        Console.WriteLine("rate sensitivity: " & nrs.ToString)
        vm = nrs

        ' Every later line is split on spaces, tabs, semicolons, colons, slashes and commas, with
        ' empty entries removed, so a value can never contain any of these characters. xalfa is
        ' alfa multiplied by nrs.
        words = VPSC_17.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
        alfa = words(0)
        xalfa = alfa * nrs
        ' itmax and prec are fixed here rather than read. prec2 keeps the starting tolerance so
        ' that the self-consistent loop can restore prec after every pass.
        itmax = 10000.0
        prec = 0.001
        prec2 = prec
        words = VPSC_17.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
        ihard = words(0)

        ' read grain shape
        words = VPSC_17.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
        ' The shape tensor fbar takes three lines of three values each, one row per line. It later
        ' becomes the starting shape of every grain unless a shape file replaces it.
        fbar(1, 1) = words(0)
        fbar(1, 2) = words(1)
        fbar(1, 3) = words(2)

        words = VPSC_17.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
        fbar(2, 1) = words(0)
        fbar(2, 2) = words(1)
        fbar(2, 3) = words(2)

        words = VPSC_17.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
        fbar(3, 1) = words(0)
        fbar(3, 2) = words(1)
        fbar(3, 3) = words(2)
        Console.WriteLine("fbar: ")
        Console.WriteLine(fbar(1, 1).ToString & " " & fbar(1, 2).ToString & " " & fbar(1, 3).ToString)
        Console.WriteLine(fbar(2, 1).ToString & " " & fbar(2, 2).ToString & " " & fbar(2, 3).ToString)
        Console.WriteLine(fbar(3, 1).ToString & " " & fbar(3, 2).ToString & " " & fbar(3, 3).ToString)
        Outputbox.AppendText("Grain shape tensor: " & vbCrLf)
        Outputbox.AppendText(fbar(1, 1).ToString & " " & fbar(1, 2).ToString & " " & fbar(1, 3).ToString & vbCrLf)
        Outputbox.AppendText(fbar(2, 1).ToString & " " & fbar(2, 2).ToString & " " & fbar(2, 3).ToString & vbCrLf)
        Outputbox.AppendText(fbar(3, 1).ToString & " " & fbar(3, 2).ToString & " " & fbar(3, 3).ToString & vbCrLf)
        ' Any step whose equivalent strain increment falls below this value is reported as
        ' abnormal and skips the stress solution entirely.
        dgamsmall = 0.000001
        Console.WriteLine("Minimum Eq. von Mises strain increment: " & dgamsmall.ToString)
        words = VPSC_17.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
        ' The next three lines give, in order, the strain-path type ith, the strain increment
        ' tincr and the step count.
        ith = words(0)
        words = VPSC_17.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
        tincr = words(0)
        words = VPSC_17.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
        nstep_VPSC = words(0)

        ' read velocity gradient components
        words = VPSC_17.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
        vel0(1, 1) = words(0)
        vel0(1, 2) = words(1)
        vel0(1, 3) = words(2)

        words = VPSC_17.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
        vel0(2, 1) = words(0)
        vel0(2, 2) = words(1)
        vel0(2, 3) = words(2)

        words = VPSC_17.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
        vel0(3, 1) = words(0)
        vel0(3, 2) = words(1)
        vel0(3, 3) = words(2)
        ' dd is the largest absolute component of vel0, so tdot = tincr / dd is the time step that
        ' advances the largest gradient component by tincr. Example: a largest component of 2.0
        ' with tincr 0.01 gives tdot 0.005.
        dd = 0.0
        For i = 1 To 3
            For k = 1 To 3
                If (Abs(vel0(i, k)) > dd) Then dd = Abs(vel0(i, k))
            Next k
        Next i
        tdot = tincr / dd

        ' ith=1 constant velocity gradient, ith=2 velocity gradient read from velgrad file
        If (ith = 1) Then
            ' With a constant gradient, every step gets the same time increment tdot. nbstep_VPSC
            ' mirrors the step count in shared state.
            nbstep_VPSC = nstep_VPSC
            For iii = 1 To nstep_VPSC
                dt(iii) = tdot
            Next iii
        End If
        If (ith = 2) Then
            ' In velgrad.dat two header lines are skipped, and the third line holds the step
            ' count, which replaces the one read from sc.ctl.
            ligne = VPSC_29.ReadLine
            ligne = VPSC_29.ReadLine
            words = VPSC_29.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
            nstep_VPSC = words(0)
            nbstep_VPSC = nstep_VPSC

            For iii = 1 To nstep_VPSC
                For i = 1 To 3
                    For k = 1 To 3
                        velg(iii, i, k) = 0.0
                    Next k
                Next i
                ' Each step line starts with a step number, kept in kstep, and a token at index 1
                ' that is not read. Tokens 2 to 10 are the nine gradient components, row by row.
                words = VPSC_29.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
                kstep = words(0)
                dt(iii) = 1.0
                velg(iii, 1, 1) = words(2)
                velg(iii, 1, 2) = words(3)
                velg(iii, 1, 3) = words(4)
                velg(iii, 2, 1) = words(5)
                velg(iii, 2, 2) = words(6)
                velg(iii, 2, 3) = words(7)
                velg(iii, 3, 1) = words(8)
                velg(iii, 3, 2) = words(9)
                velg(iii, 3, 3) = words(10)
                ' Each step lasts 1/nstep_VPSC, and the file increments are divided by that
                ' duration to turn them into rates. Example: 100 steps give dt = 0.01, so an
                ' increment of 0.005 becomes a rate of 0.5. Since every dt is equal, tdot = dt(1)
                ' is the common step duration.
                dt(iii) = dt(iii) / nstep_VPSC
                velg(iii, 1, 1) = velg(iii, 1, 1) / dt(iii)
                velg(iii, 1, 2) = velg(iii, 1, 2) / dt(iii)
                velg(iii, 1, 3) = velg(iii, 1, 3) / dt(iii)
                velg(iii, 2, 1) = velg(iii, 2, 1) / dt(iii)
                velg(iii, 2, 2) = velg(iii, 2, 2) / dt(iii)
                velg(iii, 2, 3) = velg(iii, 2, 3) / dt(iii)
                velg(iii, 3, 1) = velg(iii, 3, 1) / dt(iii)
                velg(iii, 3, 2) = velg(iii, 3, 2) / dt(iii)
                velg(iii, 3, 3) = velg(iii, 3, 3) / dt(iii)
                tdot = dt(1)
            Next iii

        End If

        VPSC_29.Close()

        '=============================================================='
        'VPSC control file for constitutive behavior
        '=============================================================='
        words = VPSC_17.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
        ' ihcp chooses how the system indices are read below: 0 reads three-index Miller, 1 reads
        ' four-index Miller-Bravais converted with c/a, and 2 reads three indices scaled by the
        ' lattice lengths.
        ihcp = words(0)
        ' icalc=0 kinematic, icalc=1 static
        words = VPSC_17.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
        ' icalc also decides two other things. Orientations are updated only when icalc <= 0, and
        ' pcys is called before and after each step when icalc is non-zero.
        icalc = words(0)

        words = VPSC_17.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
        isecant = words(0)

        ' Only the text here depends on isecant = 1. The stress solver later tests isecant <> 2,
        ' so only isecant = 2 enters the self-consistent iteration on amu, and isecant = 1 also
        ' forces ishape_effect to 0 below.
        If (isecant = 1) Then
            Outputbox.AppendText("Taylor model" & vbCrLf)
        Else
            Outputbox.AppendText("Self-consistent model" & vbCrLf)
        End If
        ntind = 0

        words = VPSC_17.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
        tausat = words(0)
        h0 = words(1)
        ap = words(2)

        words = VPSC_17.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
        icluster = words(0)
        ' icluster =1 cluster interaction effect
        words = VPSC_17.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
        amu = words(0)
        ' amu0 is the value read from the file divided by nrs. amu is reset to amu0 before the
        ' step loop, and again on the first step or whenever the abnormal/normal status changes
        ' between steps. itmustar caps the iterations on amu at 200, and itmaxnr is passed to
        ' newrap as its own limit.
        amu0 = amu / nrs
        itmaxnr = 50.0
        itmustar = 200

        words = VPSC_17.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
        ishape_effect = words(0)
        If (isecant = 1) Then
            ishape_effect = 0
        End If
        words = VPSC_17.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
        ishape_in = words(0)
        Console.WriteLine(" inish= " & ishape_in.ToString)
        ' This line is skipped. The following line gives nsyst, ntwsys, nmodes and ntwmod in that
        ' order.
        ligne = VPSC_17.ReadLine
        words = VPSC_17.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
        nsyst = words(0)
        ntwsys = words(1)
        nmodes = words(2)
        ntwmod = words(3)

        words = VPSC_17.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
        ' nsm holds the number of systems in each mode and twsh the twin shear of each mode, one
        ' token per mode. Both lines must carry at least nmodes tokens.
        For i = 1 To nmodes
            nsm(i) = words(i - 1)
        Next i
        words = VPSC_17.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
        For i = 1 To nmodes
            twsh(i) = words(i - 1)
        Next i

        ' lattice parameters
        words = VPSC_17.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
        alen = words(0)
        blen = words(1)
        clen = words(2)
        allen = words(3)
        belen = words(4)
        galen = words(5)
        ' covera is the third lattice length divided by the first. The hexagonal conversion below
        ' divides plane components by it and multiplies direction components by it.
        covera = words(2) / words(0)

        Console.WriteLine(" nsyst, ntwsys, nmodes, ntwmod")
        Console.WriteLine(nsyst.ToString & " " & ntwsys.ToString & " " & nmodes.ToString & " " & ntwmod.ToString)

        ' 4 parameters in Voce type law
        words = VPSC_17.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
        q1 = words(0)
        q2 = words(1)
        q3 = words(2)
        q4 = words(3)
        ' Mode blocks are read until the running system count ish reaches nsyst. Each block header
        ' gives the number of systems jinmodes and the two stresses stored in tau for every one of
        ' them, followed by one index line per system. A block that overshoots nsyst is still read
        ' to its end.
        ish = 0
        Do
            words = VPSC_17.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
            jinmodes = words(0)
            tau0 = words(1)
            tau1 = words(2)
            For ii = 1 To jinmodes
                ish = ish + 1
                If (ihcp = 0) Then
                    ' cubic and other Miller indices systems
                    words = VPSC_17.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
                    n(1) = words(0)
                    n(2) = words(1)
                    n(3) = words(2)
                    ng(1) = words(3)
                    ng(2) = words(4)
                    ng(3) = words(5)
                    tau(ish, 1) = tau0
                    tau(ish, 2) = tau1
                    For jj = 1 To 3
                        sn(jj) = CDbl(n(jj))
                        sb(jj) = CDbl(ng(jj))
                    Next jj
                End If
                If (ihcp = 1) Then
                    ' hexagonal, Miller-Bravais indices
                    words = VPSC_17.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
                    n4(1) = words(0)
                    n4(2) = words(1)
                    n4(3) = words(2)
                    n4(4) = words(3)
                    ng4(1) = words(4)
                    ng4(2) = words(5)
                    ng4(3) = words(6)
                    ng4(4) = words(7)
                    tau(ish, 1) = tau0
                    tau(ish, 2) = tau1
                    ' The plane (h k i l) becomes the Cartesian normal (h, (h+2k)/sqr3, l/covera),
                    ' and the direction [u v t w] becomes (1.5u, (u/2+v)·sqr3, w·covera). The
                    ' third Miller-Bravais index is never read into the result. Example: the basal
                    ' plane (0 0 0 1) gives the normal (0, 0, 1/covera).
                    sn(1) = n4(1)
                    sn(2) = n4(1) + 2.0 * n4(2)
                    sn(3) = n4(4)
                    sn(2) = sn(2) / sqr3
                    sn(3) = sn(3) / covera
                    sb(1) = 1.5 * ng4(1)
                    sb(2) = ng4(1) / 2.0 + ng4(2)
                    sb(3) = ng4(4)
                    sb(2) = sb(2) * sqr3
                    sb(3) = sb(3) * covera

                End If
                If (ihcp = 2) Then
                    words = VPSC_17.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
                    n(1) = words(0)
                    n(2) = words(1)
                    n(3) = words(2)
                    ng(1) = words(3)
                    ng(2) = words(4)
                    ng(3) = words(5)
                    tau(ish, 1) = tau0
                    tau(ish, 2) = tau1
                    ' For ihcp = 2, plane indices are divided by the lattice lengths and direction
                    ' indices are multiplied by them, giving vectors in an orthogonal frame with
                    ' unequal axes.
                    sn(1) = n(1) / alen
                    sn(2) = n(2) / blen
                    sn(3) = n(3) / clen
                    sb(1) = ng(1) * alen
                    sb(2) = ng(2) * blen
                    sb(3) = ng(3) * clen

                End If
                ' les_plans and les_directions keep the integer indices taken from n and ng. They
                ' feed the gamma_dot.dat header, the movie record and the binary file.
                For jj = 1 To 3
                    les_plans(ish, jj) = n(jj)
                    les_directions(ish, jj) = ng(jj)
                Next jj
                ' Both vectors are normalized to unit length. Any component whose magnitude falls
                ' below 0.001 is then set to zero, so round-off near zero does not carry into the
                ' Schmid tensors.
                vnan = sn(1) * sn(1) + sn(2) * sn(2) + sn(3) * sn(3)
                vnab = sb(1) * sb(1) + sb(2) * sb(2) + sb(3) * sb(3)
                vnan = Sqrt(vnan)
                vnab = Sqrt(vnab)
                For j = 1 To 3
                    dnga(j, ish) = sn(j) / vnan
                    dbga(j, ish) = sb(j) / vnab
                    If (Abs(dnga(j, ish)) < 0.001) Then dnga(j, ish) = 0
                    If (Abs(dbga(j, ish)) < 0.001) Then dbga(j, ish) = 0
                Next j
                vndot = dnga(1, ish) * dbga(1, ish) + dnga(2, ish) * dbga(2, ish)
                vndot = vndot + dnga(3, ish) * dbga(3, ish)
                ' Plane normal and slip direction must be perpendicular. A dot product above 1e-5
                ' is only reported, and the system is still kept.
                If (Abs(vndot) > 0.00001) Then
                    Console.WriteLine("Normality Pb with system: " & ish.ToString & " " & vndot.ToString)
                    Outputbox.AppendText("Normality Pb with system: " & ish.ToString & " " & vndot.ToString & vbCrLf)
                End If
            Next ii
        Loop While (ish < nsyst)
        VPSC_17.Close()

        ' Schmid tensors of all systems in the crystal frame
        For ii = 1 To nsyst
            ' Each system's symmetric Schmid tensor (n⊗b + b⊗n)/2 is stored in the five-component
            ' deviatoric basis that dbar also uses: (22−11)/sqr2, 33·sqr3/sqr2, and the
            ' off-diagonal pairs over sqr2. Because both use the same basis, a plain five-term dot
            ' product of sch with a strain rate gives the resolved shear rate.
            schca(1, ii) = (dnga(2, ii) * dbga(2, ii) - dnga(1, ii) * dbga(1, ii)) / sqr2
            schca(2, ii) = (dnga(3, ii) * dbga(3, ii) * sqr3 / sqr2)
            schca(3, ii) = (dnga(2, ii) * dbga(3, ii) + dnga(3, ii) * dbga(2, ii)) / sqr2
            schca(4, ii) = (dnga(1, ii) * dbga(3, ii) + dnga(3, ii) * dbga(1, ii)) / sqr2
            schca(5, ii) = (dnga(1, ii) * dbga(2, ii) + dnga(2, ii) * dbga(1, ii)) / sqr2
        Next ii

        ' ntind is set to 1 here, so the yield-surface vertices come from the vertex file. The
        ' value 0 would generate them with scys into a buffer of 2000.
        ntind = 1
        If (ntind = 0) Then
            ReDim sigca(5, 2000)
            Call scys(schca, nsyst, tau, sigca, nvert)

        End If
        If (ntind = 1) Then
            ' read yield surface vertices from file
            words = VPSC_21.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
            ' The first two lines each carry a count, and the second one overwrites the first. All
            ' vertices then come from a single line with five components each, so vertex iv uses
            ' tokens 5(iv−1) to 5(iv−1)+4. Example: vertex 3 uses tokens 10 to 14.
            nvert = words(0)
            words = VPSC_21.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
            nvert = words(0)
            ReDim sigca(5, nvert)
            words = VPSC_21.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
            For iv = 1 To nvert
                sigca(1, iv) = words(0 + (iv - 1) * 5)
                sigca(2, iv) = words(1 + (iv - 1) * 5)
                sigca(3, iv) = words(2 + (iv - 1) * 5)
                sigca(4, iv) = words(3 + (iv - 1) * 5)
                sigca(5, iv) = words(4 + (iv - 1) * 5)
            Next iv
            Console.WriteLine("scys vertices = " & nvert.ToString)
            Outputbox.AppendText("scys vertices = " & nvert.ToString & vbCrLf)
        End If

        VPSC_21.Close()
        VPSC_25.Close()
        ' The neighbour file is read by voisin only when cluster effects are requested, and its
        ' reader is closed either way.
        If (icluster = 1) Then
            Console.WriteLine("*******warning*******")
            Console.WriteLine("the cluster effects are rigorous only for")
            Console.WriteLine("spherical grain shapes, however the program")
            Console.WriteLine("will get them for any grain shape if asked for")
            Console.WriteLine("but in that case, they will just be an approximation")
            Outputbox.AppendText("*******warning*******" & vbCrLf)
            Outputbox.AppendText("the cluster effects are rigorous only for" & vbCrLf)
            Outputbox.AppendText("spherical grain shapes, however the program" & vbCrLf)
            Outputbox.AppendText("will get them for any grain shape if asked for" & vbCrLf)
            Outputbox.AppendText("but in that case, they will just be an approximation" & vbCrLf)
            Call voisin()
        End If
        VPSC_26.Close()

        ' The tinv and pqrlst readers exist only during this interp call and are closed right
        ' after, so interp must read all it needs from them in this one call.
        If (ishape_effect = 1) Then
            VPSC_19 = New StreamReader(mypath & "\vpsc\tinv")
            VPSC_20 = New StreamReader(mypath & "\vpsc\pqrlst")
            Call interp(0.0, 0.0, vec, 1)
            Console.WriteLine("tinv and pqrlst files have been read")
            Outputbox.AppendText("tinv and pqrlst files have been read" & vbCrLf)
            VPSC_19.Close()
            VPSC_20.Close()
        End If
        ' initialize tk(i,k)
        For i = 1 To 5
            For k = 1 To 5
                tk(i, k) = 0.0
            Next k
            tk(i, i) = -1.5
        Next i

        ' In texin.dat the title is followed by two skipped lines. The fourth line's second token
        ' is the grain count, and then each line holds phi1, phi and phi2 in degrees plus a
        ' weight.
        title = VPSC_12.ReadLine()
        ligne = VPSC_12.ReadLine()
        ligne = VPSC_12.ReadLine()
        words = VPSC_12.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
        ngrain = words(1)
        VPSC_13.WriteLine(" " & ngrain.ToString() & " " & title & " -deformed by sc.exe")

        ' Per-grain arrays are sized 0..ngrain and used from index 1. The system dimension is
        ' fixed at 60 slots, so nsyst must stay at or below 60. The per-step arrays are indexed by
        ' step number from 1.
        ReDim sch(5, 60, ngrain)
        ReDim crss(60, ngrain)
        ReDim tmod(5, 5, ngrain)
        ReDim stry(5, ngrain)
        ReDim sg(5, ngrain)
        ReDim dg(5, ngrain)
        ReDim gamdot(60, ngrain)
        ReDim wgt(ngrain)
        ReDim gamma(ngrain)
        ReDim ag(3, 3, ngrain)
        ReDim disgr(3, 3, ngrain)
        ReDim clust(5, ngrain)
        ReDim rpw(ngrain)
        ReDim res(ngrain)
        ReDim acres(ngrain)
        ReDim row(ngrain)
        ReDim roc(ngrain)
        ReDim tres(ngrain)
        ReDim fw(ngrain)
        ReDim rotot(ngrain)
        ReDim ressum(ngrain)
        ReDim t0res(ngrain)
        ReDim rowg(ngrain)
        ReDim rows(ngrain)
        ReDim teta(ngrain)
        ReDim dphi1(ngrain)
        ReDim dphi(ngrain)
        ReDim dphi2(ngrain)
        ReDim eqst(ngrain)
        ReDim pse(3, 3, ngrain)
        ReDim ktwtag(ngrain)
        ReDim pqr(3, ngrain)
        ReDim twf(3, ngrain)
        ReDim Taylor_Factor(ngrain)
        ReDim Energy_Map(ngrain)
        ReDim Omega_1(ngrain)
        ReDim Omega_2(ngrain)
        ReDim Omega_3(ngrain)

        ReDim Tau_S(60, ngrain)
        ReDim activite(nmodes, nstep_VPSC)
        ReDim Averagetaylorfactor_VPSC(nstep_VPSC)
        ReDim AveragePlasticSpin_VPSC(nstep_VPSC)
        ReDim AverageOmega1_VPSC(nstep_VPSC)
        ReDim AverageOmega2_VPSC(nstep_VPSC)
        ReDim AverageOmega3_VPSC(nstep_VPSC)
        ReDim velocity_grad_VPSC(2, 2, nstep_VPSC)
        ReDim phi1_temp(ngrain)
        ReDim phi0_temp(ngrain)
        ReDim phi2_temp(ngrain)
        ReDim volfrac_temp(ngrain)

        ' The number of grid points per angle is (max − min)/step + 1, rounded by CInt. Example: 0
        ' to 90 with step 5 gives 19. These sizes and xl are set only when the interface window
        ' has a handle, and the stability arrays below are sized from them.
        If (VPSC_Interface.IsHandleCreated) Then 'Verif si fenêtre VPSC est ouverte
            wknorm = CInt((VPSC_Interface.NUD_Stab_phi1_max.Value - VPSC_Interface.NUD_Stab_phi1_min.Value) / VPSC_Interface.NUD_Stab_Step.Value + 1)
            wwnorm = CInt((VPSC_Interface.NUD_Stab_phi0_max.Value - VPSC_Interface.NUD_Stab_phi0_min.Value) / VPSC_Interface.NUD_Stab_Step.Value + 1)
            xcnorm = CInt((VPSC_Interface.NUD_Stab_phi2_max.Value - VPSC_Interface.NUD_Stab_phi2_min.Value) / VPSC_Interface.NUD_Stab_Step.Value + 1)
            xl = CInt(VPSC_Interface.NUD_Stab_Step.Value)
        End If

        '*****************************************************************************************************'
        ii = 0
        ivf = 0.0
        For igr = 1 To ngrain
            gamma(igr) = 0.0
            eqst(igr) = 0.0
            words = VPSC_12.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
            dphi1(igr) = words(0)
            dphi(igr) = words(1)
            dphi2(igr) = words(2)
            wgt(igr) = words(3)

            ' The starting angles are kept as Single in the phi*_temp arrays. The stability grid
            ' is indexed from these initial angles even after the grains have rotated.
            phi1_temp(igr) = CSng(dphi1(igr))
            phi0_temp(igr) = CSng(dphi(igr))
            phi2_temp(igr) = CSng(dphi2(igr))
            volfrac_temp(igr) = CSng(wgt(igr))

            For ll = 1 To nsyst
                ' Every system of the grain starts from the first stress of its mode block.
                crss(ll, igr) = tau(ll, 1)
            Next ll
            ' ii advances together with igr, so every grain is kept and the order does not change.
            ' ivf collects the total weight for the normalization below.
            ii = ii + 1
            wgt(ii) = wgt(igr)
            ivf = ivf + wgt(ii)
            ' always Bunge notation
            rphi1 = dphi1(igr) * Math.PI / 180.0
            rphi = dphi(igr) * Math.PI / 180.0
            rphi2 = dphi2(igr) * Math.PI / 180.0
            ' euler in mode 2 builds the rotation matrix a from Bunge angles in radians. The
            ' matrix is stored per grain in ag and passed to vectra, which gives the 5×5 transform
            ' c that rotates the crystal-frame Schmid tensors into the sample frame.
            Call euler(2, rphi1, rphi, rphi2, a)
            For i = 1 To 3
                For k = 1 To 3
                    ag(i, k, ii) = a(i, k)
                Next k
            Next i
            Call vectra(c, a)
            For np = 1 To nsyst
                For ll = 1 To 5
                    sch(ll, np, ii) = 0.0
                    For lll = 1 To 5
                        sch(ll, np, ii) = sch(ll, np, ii) + c(ll, lll) * schca(lll, np)
                    Next lll
                Next ll
            Next np

            ' Every grain starts with the common shape fbar and the default tmod.
            For i = 1 To 3
                For k = 1 To 3
                    disgr(i, k, ii) = fbar(i, k)
                Next k
            Next i

            For k = 1 To 5
                For ll = 1 To 5
                    tmod(k, ll, ii) = tk(k, ll)
                Next ll
            Next k
        Next igr
        ngrain = ii
        ' Weights are rescaled to sum to 1. Example: weights 2, 1, 1 give a total of 4 and become
        ' 0.5, 0.25, 0.25. ivf is then set to 1, so later divisions by ivf leave the averages
        ' unchanged.
        For igr = 1 To ngrain
            wgt(igr) = wgt(igr) / ivf
        Next igr

        ivf = 1.0
        Console.WriteLine("reduced & renormalized grains = " & ngrain.ToString)
        Outputbox.AppendText("reduced & renormalized grains = " & ngrain.ToString & vbCrLf)

        '*****************************************************************************************************'
        If (ishape_in = 1) Then
            ' The shape file gives, for each grain, three lines of shape-matrix rows and then a
            ' line with the first system's critical stress and the grain's gamma. Without this
            ' file, hard is called with the step time instead.
            For iii = 1 To ngrain
                For i = 1 To 3
                    words = VPSC_24.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
                    disgr(i, 1, iii) = words(0)
                    disgr(i, 2, iii) = words(1)
                    disgr(i, 3, iii) = words(2)
                Next i
                words = VPSC_24.ReadLine.Split(New Char() {";"c, CType(vbTab, Char), " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)
                crss(1, iii) = words(0)
                gamma(iii) = words(1)
            Next iii
        Else
            Call hard(ngrain, nsyst, tdot)
        End If
        VPSC_12.Close()
        VPSC_24.Close()
        ' gamma_dot.dat starts with two header lines: the planes of all systems, then the
        ' directions, each line padded past the three angle columns.
        ligne = "     Phi1      Phi      Phi2     "
        For pl = 1 To nsyst
            ligne = ligne & "( " & les_plans(pl, 1) & " " & les_plans(pl, 2) & " " & les_plans(pl, 3) & ")  "
        Next pl
        VPSC_28.WriteLine(ligne)
        ligne = "                                 "
        For pl = 1 To nsyst
            ligne = ligne & "[ " & les_directions(pl, 1) & " " & les_directions(pl, 2) & " " & les_directions(pl, 3) & "]  "
        Next pl
        VPSC_28.WriteLine(ligne)

        ' The dislocation-density averages are reset only here and are summed again in every
        ' hardening step, so the values written to hard.dat accumulate across steps.
        avrotot = 0.0
        avroc = 0.0
        avrow = 0.0
        avrows = 0.0
        avrowg = 0.0
        avrate = 0.0
        For igr = 1 To ngrain
            ressum(igr) = 0.0
        Next igr
        tt = 0.0
        ' temp.smt gets a title, two blank lines and "B" with the grain count. The final wrapped
        ' angles and weights are appended after the loop.
        xmfile = New StreamWriter(mypath & "\vpsc\temp.smt")
        xmfile.WriteLine(title)
        xmfile.WriteLine(" ")
        xmfile.WriteLine(" ")
        xmfile.WriteLine("B " & ngrain.ToString)
        ' Example: isecant 1 gives iconsb 1, and isecant 2 gives CInt(0.5), which banker's
        ' rounding makes 0.
        If (isecant <> 0) Then
            iconsb = CInt(1 / isecant)
        End If
        ' ===== Start simulation =====
        Call vectra(c, a)
        For np = 1 To nsyst
            For j = 1 To 5
                sch(j, np, ii) = 0.0
                For ll = 1 To 5
                    sch(j, np, ii) = sch(j, np, ii) + c(j, ll) * schca(ll, np)
                Next ll
            Next j
        Next np

        '*********************************************************************
        If (movie = True) Then
            lo_VPSC.laphase = VPSC_Interface.la_phase_vpsc

            lo_VPSC.Nb_Orli = nstep_VPSC
            lo_VPSC.Lo_Parametre_Global_Simu.N_Increments = nstep_VPSC
            lo_VPSC.Lo_Parametre_Global_Simu.Rate_Sensitivite = nrs
            lo_VPSC.Lo_Parametre_Global_Simu.Alpha_Interaction = alfa
            lo_VPSC.Lo_Parametre_Global_Simu.Hardening_Type = ihard
            ReDim lo_VPSC.Lo_Parametre_Global_Simu.Initial_Grain_Shape(2, 2)
            ReDim lo_VPSC.Lo_Parametre_Global_Simu.Initial_Vel_Grad_Tensor(2, 2)
            For i = 0 To 2
                For k = 0 To 2
                    lo_VPSC.Lo_Parametre_Global_Simu.Initial_Grain_Shape(i, k) = fbar(i + 1, k + 1)
                Next k
            Next i
            For i = 0 To 2
                For k = 0 To 2
                    lo_VPSC.Lo_Parametre_Global_Simu.Initial_Vel_Grad_Tensor(i, k) = vel0(i + 1, k + 1)
                Next k
            Next i
            lo_VPSC.Lo_Parametre_Global_Simu.Constant_Strain_Path = ith
            lo_VPSC.Lo_Parametre_Global_Simu.Strain_Increment = tincr
            lo_VPSC.Lo_Parametre_Global_Simu.Ihcp = ihcp
            lo_VPSC.Lo_Parametre_Global_Simu.Calculation_Type = icalc
            lo_VPSC.Lo_Parametre_Global_Simu.Model_Type = isecant
            lo_VPSC.Lo_Parametre_Global_Simu.Bronkhorst_TauSat = tausat
            lo_VPSC.Lo_Parametre_Global_Simu.Bronkhorst_h0 = h0
            lo_VPSC.Lo_Parametre_Global_Simu.Bronkhorst_ap = ap
            lo_VPSC.Lo_Parametre_Global_Simu.Cluster_effect = icluster
            lo_VPSC.Lo_Parametre_Global_Simu.Mu_SC = amu
            lo_VPSC.Lo_Parametre_Global_Simu.Shape_Effect = ishape_effect
            lo_VPSC.Lo_Parametre_Global_Simu.Shape_Initial = ishape_in
            lo_VPSC.Lo_Parametre_Global_Simu.Nb_total_Slip_Sys = nsyst
            lo_VPSC.Lo_Parametre_Global_Simu.Total_Number_Families = nmodes
            lo_VPSC.Lo_Parametre_Global_Simu.Number_Twin_Families = ntwsys
            lo_VPSC.Lo_Parametre_Global_Simu.Number_Slip_Families = nmodes - ntwsys
            ReDim lo_VPSC.lo_Slip_System(nmodes - 1)
            ' ij walks the global system numbers across families in file order, so system ifs of
            ' family ifa maps to the running index used by tau, les_plans and les_directions.
            ij = 0
            For ifa = 0 To nmodes - 1
                lo_VPSC.lo_Slip_System(ifa).Slip_System_Nr = nsm(ifa + 1)
                lo_VPSC.lo_Slip_System(ifa).Shear_Twin = twsh(ifa + 1)
                lo_VPSC.lo_Slip_System(ifa).Hardening_Q1 = q1
                lo_VPSC.lo_Slip_System(ifa).Hardening_Q2 = q2
                lo_VPSC.lo_Slip_System(ifa).Hardening_Q3 = q3
                lo_VPSC.lo_Slip_System(ifa).Hardening_Q4 = q4
                lo_VPSC.lo_Slip_System(ifa).Shear_Stress_Minus = tau0
                lo_VPSC.lo_Slip_System(ifa).Shear_Stress_Plus = tau1
                ReDim lo_VPSC.lo_Slip_System(ifa).Systems_hkluvw(nsm(ifa + 1) - 1)
                For ifs = 0 To nsm(ifa + 1) - 1
                    ij = ij + 1
                    lo_VPSC.lo_Slip_System(ifa).Systems_hkluvw(ifs).h = les_plans(ij, 1)
                    lo_VPSC.lo_Slip_System(ifa).Systems_hkluvw(ifs).k = les_plans(ij, 2)
                    lo_VPSC.lo_Slip_System(ifa).Systems_hkluvw(ifs).l = les_plans(ij, 3)
                    lo_VPSC.lo_Slip_System(ifa).Systems_hkluvw(ifs).u = les_directions(ij, 1)
                    lo_VPSC.lo_Slip_System(ifa).Systems_hkluvw(ifs).v = les_directions(ij, 2)
                    lo_VPSC.lo_Slip_System(ifa).Systems_hkluvw(ifs).w = les_directions(ij, 3)
                    lo_VPSC.lo_Slip_System(ifa).Systems_hkluvw(ifs).Shear_rate = 1.0F
                    lo_VPSC.lo_Slip_System(ifa).Systems_hkluvw(ifs).Stress_rate = 1.0F
                    lo_VPSC.lo_Slip_System(ifa).Systems_hkluvw(ifs).Shear_Stress_Minus = tau(ij, 1)
                    lo_VPSC.lo_Slip_System(ifa).Systems_hkluvw(ifs).Shear_Stress_Plus = tau(ij, 2)
                Next ifs
            Next ifa
            ' Only the last step's entry is sized here. Every step re-sizes its own entry again
            ' when it is recorded.
            ReDim lo_VPSC.Lo_Resultats_Simu(nstep_VPSC - 1)
            ReDim lo_VPSC.Lo_Resultats_Simu(nstep_VPSC - 1).phi1(ngrain - 1)
            ReDim lo_VPSC.Lo_Resultats_Simu(nstep_VPSC - 1).phi0(ngrain - 1)
            ReDim lo_VPSC.Lo_Resultats_Simu(nstep_VPSC - 1).phi2(ngrain - 1)
            ReDim lo_VPSC.Lo_Resultats_Simu(nstep_VPSC - 1).volfrac(ngrain - 1)
            ReDim lo_VPSC.Lo_Resultats_Simu(nstep_VPSC - 1).Taylor_Factor(ngrain - 1)
            ReDim lo_VPSC.Lo_Resultats_Simu(nstep_VPSC - 1).Plastic_Power(ngrain - 1)
            ReDim lo_VPSC.Lo_Resultats_Simu(nstep_VPSC - 1).Omega_1(ngrain - 1)
            ReDim lo_VPSC.Lo_Resultats_Simu(nstep_VPSC - 1).Omega_2(ngrain - 1)
            ReDim lo_VPSC.Lo_Resultats_Simu(nstep_VPSC - 1).Omega_3(ngrain - 1)
            ReDim lo_VPSC.Lo_Resultats_Simu(nstep_VPSC - 1).gamdot(nsyst - 1, ngrain - 1)
            ReDim lo_VPSC.Lo_Resultats_Simu(nstep_VPSC - 1).Tau_S(nsyst - 1, ngrain - 1)
            ReDim lo_VPSC.Lo_Resultats_Simu(nstep_VPSC - 1).Velgrad(2, 2)
            ReDim lo_VPSC.Lo_Resultats_Simu(nstep_VPSC - 1).Shape(2, 2)
            ReDim lo_VPSC.Lo_Resultats_Simu(nstep_VPSC - 1).Stress_Tensor(2, 2)
            ReDim lo_VPSC.Lo_Resultats_Simu(nstep_VPSC - 1).Stress_Dev_Tensor(2, 2)
            ReDim lo_VPSC.Lo_Resultats_Simu(nstep_VPSC - 1).Strain_Tensor(2, 2)
            ReDim lo_VPSC.Lo_Resultats_Simu(nstep_VPSC - 1).Strain_Dev_Tensor(2, 2)
        End If
        ' stability.dat gets its column header once. Rows are appended after each step when the
        ' stability option is checked.
        VPSC_30.WriteLine("phi1 phi0 phi2 Omega_1(23) Omega_2(13) Omega_3(12) phi1dot phi0dot phi2dot dphi1p_dphi1 dphi0p_dphi0 dphi2p_dphi2 stability rate_of_change")
        '******************************************************************************************************************************************************
        etomega = 0.0F
        ' etomega is the total strain passed to the graph update. With a constant path it is the
        ' step count times tincr. With a file path it sums a value per step built from the velg
        ' trace and the symmetric parts of its off-diagonal terms.
        If (ith = 1) Then
            etomega = nstep_VPSC * tincr
        End If
        If (ith = 2) Then
            For iii = 1 To nstep_VPSC
                etomega = etomega + Sqrt(2.0 / 3.0 * (velg(iii, 1, 1) + velg(iii, 2, 2) + velg(iii, 3, 3) + 2.0 * (1.0 / 2.0 * (velg(iii, 1, 2) + velg(iii, 2, 1)) + 1.0 / 2.0 * (velg(iii, 1, 3) + velg(iii, 3, 1)) + 1.0 / 2.0 * (velg(iii, 2, 3) + velg(iii, 3, 2)))))
            Next iii
        End If
        '**********************************************************************
        car = 0.0
        ' car totals the equivalent strain increments over all steps, deq is recomputed every
        ' step, and yc keeps a zero-based copy of the step's gradient for the interface.
        deq = 0.0
        amu = amu0
        ReDim yc(2, 2)
        nbstep_VPSC = nstep_VPSC
        For iii = 1 To nstep_VPSC
            If (ith = 1) Then
                For i = 1 To 3
                    For k = 1 To 3
                        el(i, k) = vel0(i, k)
                        yc(i - 1, k - 1) = vel0(i, k)
                    Next k
                Next i
            End If
            If (ith = 2) Then
                ' With a file path each step's gradient already comes from velg, and tincr is
                ' forced to 1.
                tincr = 1.0
                For i = 1 To 3
                    For k = 1 To 3
                        el(i, k) = velg(iii, i, k)
                        yc(i - 1, k - 1) = velg(iii, i, k)
                    Next k
                Next i
            End If
            ' remove the dilatational part
            ldim = el(1, 1) + el(2, 2) + el(3, 3)
            ' Example: the gradient diag(1, 0, 0) has trace 1, so it becomes diag(2/3, −1/3,
            ' −1/3).
            For i = 1 To 3
                el(i, i) = el(i, i) - ldim / 3.0
            Next i
            Console.WriteLine("Step: " & iii.ToString)
            Console.WriteLine("lbar=")
            For i = 1 To 3
                Console.WriteLine(el(i, 1).ToString & " " & el(i, 2).ToString & " " & el(i, 3).ToString)
            Next i
            Outputbox.AppendText("Step: " & iii.ToString & vbCrLf)
            If (ith = 2) Then
                Outputbox.AppendText("Grain shape tensor:" & vbCrLf)
                For i = 1 To 3
                    Outputbox.AppendText(el(i, 1).ToString & " " & el(i, 2).ToString & " " & el(i, 3).ToString & vbCrLf)
                Next i
            End If
            ' The gradient is packed into the same five-component deviatoric basis as the Schmid
            ' tensors. In that basis the sum of squares equals the full contraction of the
            ' symmetric part with itself. Example: uniaxial diag(1, −0.5, −0.5) gives dbar1 =
            ' −1.0607 and dbar2 = −0.6124, a sum of squares of 1.5, and deq = sqrt(1.5)·sqr2/sqr3
            ' = 1.0.
            dbar(1) = (el(2, 2) - el(1, 1)) / sqr2
            dbar(2) = (el(3, 3) * sqr3) / sqr2
            dbar(3) = (el(2, 3) + el(3, 2)) / sqr2
            dbar(4) = (el(1, 3) + el(3, 1)) / sqr2
            dbar(5) = (el(1, 2) + el(2, 1)) / sqr2

            deq = 0.0
            For i = 1 To 5
                deq = deq + dbar(i) * dbar(i)
            Next i
            ' det keeps the squared norm before the square root. Both amu formulas below divide by
            ' it.
            det = deq
            deq = Sqrt(deq) * sqr2 / sqr3
            ' dgam is the equivalent strain of this step, the rate deq times the step time.
            ' Example: deq 1.0 with dt 0.01 gives 0.01.
            dgam = deq * dt(iii)
            car = car + dgam
            ' tomtot is the antisymmetric part of the gradient, the macroscopic spin. It is added
            ' to the grain-shape velocity when shapes are updated.
            tomtot(1, 2) = (el(1, 2) - el(2, 1)) / 2.0
            tomtot(1, 3) = (el(1, 3) - el(3, 1)) / 2.0
            tomtot(2, 3) = (el(2, 3) - el(3, 2)) / 2.0
            tomtot(2, 1) = -tomtot(1, 2)
            tomtot(3, 1) = -tomtot(1, 3)
            tomtot(3, 2) = -tomtot(2, 3)
            tomtot(1, 1) = 0.0
            tomtot(2, 2) = 0.0
            tomtot(3, 3) = 0.0
            ' ip holds the previous step's status and ia the current one, with 0 meaning the
            ' abnormal small-increment case. ia starts at 0, so the first normal step always
            ' counts as a change, and amu returns to amu0 on it.
            ip = ia
            If (dgam < dgamsmall) Then
                ia = 0
                Console.WriteLine("Abnormal end, the strain rate is less than: " & dgamsmall.ToString)
                Outputbox.AppendText("Abnormal end, the strain rate is less than: " & dgamsmall.ToString & vbCrLf)
            Else
                ia = 1
                If ((iii = 1) Or (ip <> ia)) Then amu = amu0

                ' With icalc = 0, a fresh stress guess is made only on the first step or after a
                ' status change. Later steps jump past the guess and reuse sbar and stry from the
                ' previous step as the starting point.
                If ((icalc = 0) And (ip <> ia)) Then GoTo 10
                If (iii > 1 And icalc = 0) Then GoTo 52
                If (icalc <> 0) Then
                    km1 = 1
                    km2 = nstep_VPSC
                    ' pcys is called with phase 1 before the stress solution. Phase 2 is called
                    ' after it, and its km1 counter decides whether the solve repeats from label
                    ' 10.
                    Call VPSC_Interface.pcys(iii, km2, icalc, dbar, sav, 1, km1, ngrain)
                End If
10:
                ' initial guess of the stress
                If (ntind <> 2) Then ' Taylor
                    ' maxwrk fills a trial stress per grain in stry, and sbar becomes their
                    ' weighted average. ntind was fixed to 1 above, so this guess is the one used.
                    Call maxwrk(dbar, stry, ntwsys, nvert)
                    For i = 1 To 5
                        sbar(i) = 0.0
                        For ll = 1 To ngrain
                            sbar(i) = sbar(i) + stry(i, ll) * wgt(ll) / ivf
                        Next ll
                    Next i
                Else
                    For i = 1 To 5
                        sbar(i) = 0.0
                    Next i

                    For igr = 1 To ngrain
                        pzmax = 0.0
                        For np = 1 To nsyst
                            pz = 0.0
                            For i = 1 To 5
                                pz = pz + dbar(i) * sch(i, np, igr)
                            Next i
                            pz = pz / crss(np, igr)
                            If (Abs(pz) > pzmax) Then pzmax = Abs(pz)
                        Next np
                        ' The alternative guess scales each grain's trial stress by its largest
                        ' normalized resolved strain rate pzmax, the maximum over systems of
                        ' |dbar·sch| divided by crss.
                        If (iii = 1 Or kk = 1 Or ip <> ia) Then
                            Call guess(dbar, nrs, 5, NSYSMAX, igr)
                            For i = 1 To 5
                                stry(i, igr) = stry(i, igr) / pzmax
                                sbar(i) = sbar(i) + dbar(i) * wgt(igr) / pzmax / ivf
                            Next i
                        End If
                    Next igr
                End If
52:
                For i = 1 To 3
                    For j = 1 To 3
                        tommis(i, j) = 0.0
                    Next j
                Next i
                ' The isecant <> 2 case solves grain stresses once with visc and takes the average
                ' stress sav as the new sbar. isecant = 2 iterates on the viscosity amu instead.
                If (isecant <> 2) Then
                    Console.WriteLine("Taylor calculation")
                    Call visc(sbar, dbar, s0av, dav, sav, 0, kk)
                    sbar = CType(sav.Clone(), Double())
                Else
                    Console.WriteLine("self consistent calculation")
                    isc = 1.0
                    ' The starting viscosity is amu = (sbar·dbar)/(nrs·det). Example: sbar·dbar 9,
                    ' nrs 20 and det 1.5 give amu 0.3.
                    If ((iii = 1) Or (kk = 1)) Then
                        vMstress = (sbar(1) * dbar(1) + sbar(2) * dbar(2) + sbar(3) * dbar(3) + sbar(4) * dbar(4) + sbar(5) * dbar(5))
                        amu = 1.0 / nrs * vMstress / det
                    End If
                    If (ishape_effect = 1) Then
                        ' Shape effects are recomputed from the current grain shapes disgr before
                        ' every solve, which can change tmod.
                        Call morpho(disgr, tmod, pse, ngrain)
                    End If

                    ' scaling parameters
                    For ll = 1 To 5
                        par(ll) = 0.0
                        For j = 1 To ngrain
                            par(ll) = par(ll) + (tmod(ll, ll, j)) * wgt(j)
                        Next j
                        par(ll) = Abs(par(ll))
                        If (par(ll) < 0.000001) Then par(ll) = 0.0001
                    Next ll
                    Console.WriteLine("scaling par " & par(1) & " " & par(2) & " " & par(3) & " " & par(4) & " " & par(5))
                    Outputbox.AppendText("scaling par " & par(1) & " " & par(2) & " " & par(3) & " " & par(4) & " " & par(5) & vbCrLf)

                    ' Newton-Raphson iterations on the viscosity mu
                    lp = 0
                    ' Each pass solves with newrap under iconsb = 0, then re-evaluates with visc
                    ' under iconsb = 1 to get workav. The error is |amu·nrs·det − workav| /
                    ' workav, and amu is reset to workav/(nrs·det). Example: amu 0.3, nrs 20, det
                    ' 1.5 and workav 10 give an error of 1/10 = 0.1, and amu becomes 0.333. The
                    ' loop ends below 1 % or after itmustar passes.
                    Do
                        lp = lp + 1
                        iconsb = 0
                        Call newrap(sbar, itmaxnr)
                        iconsb = 1
                        kk = 0
                        Call visc(sbar, dbar, s0av, dav, sav, isc, kk)
                        rstar = amu * nrs * det - workav
                        If (workav = 0.0) Then
                            Console.WriteLine("workav zero")
                            Outputbox.Text &= "workav zero" & vbCrLf
                        End If
                        rstar = Abs(rstar) / workav
                        Console.WriteLine(" iteration= " & lp.ToString & " mu= " & amu.ToString & "  error= " & rstar.ToString)
                        Console.WriteLine(" sbar= " & sbar(1).ToString & "  " & sbar(2).ToString & "  " & sbar(3).ToString & "  " & sbar(4).ToString & "  " & sbar(5).ToString)
                        Outputbox.AppendText(" iteration= " & lp.ToString & " mu= " & amu.ToString & "  error= " & rstar.ToString & vbCrLf)
                        amu = workav / nrs / det
                        prec = prec2
                    Loop While (rstar > 0.01 And lp < itmustar)
                    ' A message is reported when mu has not reached 1% error after itmustar
                    ' passes.
                    If (rstar > 0.01) Then
                        Console.WriteLine("No convergence for mu!")
                        Outputbox.AppendText("No convergence for mu!" & vbCrLf)
                    End If
                End If

                Console.WriteLine(" sbar= " & sbar(1).ToString & "  " & sbar(2).ToString & "  " & sbar(3).ToString & "  " & sbar(4).ToString & "  " & sbar(5).ToString)

                '********************************************************************'
                'calculate averages
                '********************************************************************'
                ly = 0.0
                ' ml is the average stress projected on the direction of the average strain rate,
                ' sav·dav/|dav|, which is the equivalent stress reported for this step.
                sk = 0.0
                For i = 1 To 5
                    ly = ly + sav(i) * dav(i)
                    sk = sk + dav(i) * dav(i)
                    stdevd(i) = 0.0
                    stdevs(i) = 0.0
                Next i
                sk = Sqrt(sk)
                ly = ly / sk
                ml = ly
                ' The standard deviations are weighted by grain volume fraction. The strain spread
                ' is divided by |dav| and the stress spread by ml. With a single grain the spread
                ' is measured from zero rather than from the average.
                For i = 1 To 5
                    For j = 1 To ngrain
                        If (ngrain > 1) Then
                            dch = dg(i, j) - dav(i)
                            dchs = sg(i, j) - sav(i)
                        Else
                            dch = dg(i, j)
                            dchs = sg(i, j)
                        End If
                        stdevd(i) = stdevd(i) + wgt(j) * dch * dch
                        stdevs(i) = stdevs(i) + wgt(j) * dchs * dchs
                    Next j
                    stdevd(i) = Sqrt(stdevd(i)) / sk
                    stdevs(i) = Sqrt(stdevs(i)) / ly
                Next i
                '********************************************************************'
                'number of active deformation modes, twinning and macroscopic slip
                '********************************************************************'
                factmac = 0.0
                slipmac = 0.0
                actmac = 0.0
                twinmac = 0.0
                nhist = 0
                For js = 1 To nmodes
                    gavmod(js) = 0.0
                Next js
                ' For each grain and mode, gtot is the shear increment (the summed |gamdot| times
                ' tdot), gmax is the largest system rate, and indmax is its system number. Ties go
                ' to the later system because of >=.
                For igr = 1 To ngrain
                    slipg = 0.0
                    ktwtag(igr) = 0.0
                    np = 0
                    For j = 1 To nmodes
                        gmax(j) = 0.0
                        gtot(j) = 0.0
                        For js = 1 To nsm(j)
                            np = np + 1
                            part = Abs(gamdot(np, igr))
                            gtot(j) = gtot(j) + part
                            If (part >= gmax(j)) Then
                                gmax(j) = part
                                indmax(j) = np
                            End If
                        Next js
                        gtot(j) = gtot(j) * tdot
                        gavmod(j) = gavmod(j) + gtot(j) * wgt(igr)
                        slipg = slipg + gtot(j)
                    Next j
                    slipmac = slipmac + slipg * wgt(igr)
                    ' The first six entries of gmax and gtot are combined. rsmax is the share of
                    ' the most active system in the grain's total shear rate.
                    gmaxg = Max(gmax(1), gmax(2))
                    For j = 3 To 6
                        gmaxg = Max(gmaxg, gmax(j))
                    Next j
                    gtotg = (gtot(1) + gtot(2) + gtot(3) + gtot(4) + gtot(5) + gtot(6)) / tdot
                    rsmax = gmaxg / gtotg
                    ' A system counts as active when its rate reaches 5 % of the grain's fastest
                    ' system. Example: a maximum of 0.4 sets the threshold at 0.02. actmac weights
                    ' each grain's count by its volume fraction and its total shear.
                    gac = gmaxg * 0.05
                    actg = 0.0
                    For np = 1 To nsyst
                        If (Abs(gamdot(np, igr)) >= gac) Then actg = actg + 1.0
                    Next np
                    actmac = actmac + actg * wgt(igr) * slipg
                    factmac = factmac + rsmax * wgt(igr)
                    ' Monitor twin reorientation
                    If (ntwsys <> 0) Then
                        ' Twin modes are the last ntwmod modes. The twinned fraction twf grows by
                        ' the shear increment divided by the twin shear. Example: increments of
                        ' 0.1 with twsh 0.5 add 0.2 per step, so after three steps twf = 0.6 ≥
                        ' 0.5. The grain is then tagged with its most active system in that twin
                        ' mode, and its fractions reset to zero.
                        fmaxtw = 0.0
                        For j = 1 To ntwmod
                            ij = j + (nmodes - ntwmod)
                            twf(j, igr) = twf(j, igr) + gtot(ij) / twsh(ij)
                            twinmac = twinmac + twf(j, igr) * wgt(igr)
                            If (twf(j, igr) >= fmaxtw) Then
                                fmaxtw = twf(j, igr)
                                iop = ij
                            End If
                        Next j
                        If (fmaxtw >= 0.5) Then
                            nhist = nhist + 1
                            ktwtag(igr) = indmax(iop)
                            For j = 1 To ntwmod
                                twf(j, igr) = 0.0
                            Next j
                        End If
                    End If
                Next igr
                ' actmac and the per-mode slip totals are both divided by the total macroscopic
                ' slip, turning them into slip-weighted averages and mode shares.
                actmac = actmac / slipmac
                For j = 1 To nmodes
                    gavmod(j) = gavmod(j) / slipmac
                Next j
                '********************************************************************'
                'writing in output file
                '********************************************************************'
                VPSC_18.WriteLine("increment, von-Mises strain, equiv. stress, mu, error")
                ' Each step appends one block to avstr.dat with the strain tt, the stress ml, amu
                ' and the last error rstar. rstar keeps its value from the last step that
                ' iterated.
                VPSC_18.WriteLine(" istep= " & iii.ToString & "    " & tt.ToString("#0.000") & "    " & ml.ToString("#0.000") & "     " & amu.ToString("#0.000") & " " & rstar.ToString("#0.000"))
                VPSC_18.WriteLine(" active syst., twinned vol.frac., nr. reorientations, slip activity")

                ligne = "    " & actmac.ToString("#0.000") & "    " & twinmac.ToString("#0.000") & "    " & nhist.ToString
                For j = 1 To nmodes
                    ligne = ligne & "    " & gavmod(j).ToString
                Next j
                VPSC_18.WriteLine(ligne)
                VPSC_18.WriteLine(" average slip localis. in the most active system:")
                VPSC_18.WriteLine("    " & factmac.ToString("#0.00000"))

                ' conv expands a five-component deviatoric vector into the 3×3 matrix given as its
                ' second argument. The same expansion serves stress, stress spread, strain rate
                ' and strain-rate spread.
                conv(sav, st3)
                VPSC_18.WriteLine(" stress tensor:")
                For i = 1 To 3
                    VPSC_18.WriteLine("    " & st3(1, i).ToString("#0.00000") & "    " & st3(2, i).ToString("#0.00000") & "    " & st3(3, i).ToString("#0.00000"))
                Next i
                conv(stdevs, s33)
                VPSC_18.WriteLine(" standard deviations in stress:")
                For i = 1 To 3
                    VPSC_18.WriteLine("    " & s33(1, i).ToString("#0.00000") & "    " & s33(2, i).ToString("#0.00000") & "    " & s33(3, i).ToString("#0.00000"))
                Next i

                ' The stress-spread components, not the average stress, are the ones passed to the
                ' interface graphs and texture updates.
                s11 = s33(1, 1)
                s22 = s33(2, 2)
                s33_3 = s33(3, 3)
                s12 = s33(1, 2)
                s13 = s33(1, 3)
                s23 = s33(2, 3)
                conv(dav, e33)
                VPSC_18.WriteLine(" strain tensor:")
                For i = 1 To 3
                    VPSC_18.WriteLine("    " & e33(1, i).ToString("#0.00000") & "    " & e33(2, i).ToString("#0.00000") & "    " & e33(3, i).ToString("#0.00000"))
                Next i
                conv(stdevd, ed3)
                VPSC_18.WriteLine(" standard deviations in strain:")
                For i = 1 To 3
                    VPSC_18.WriteLine("    " & ed3(1, i).ToString("#0.00000") & "    " & ed3(2, i).ToString("#0.00000") & "    " & ed3(3, i).ToString("#0.00000"))
                Next i
                VPSC_18.WriteLine(" ")

                If (icalc <> 1) Then
                    '********************************************************************'
                    'update of the critical resolved shear stresses
                    '********************************************************************'
                    If (ihard <> 0) Then
                        ' ihard = 1 uses the hard routine. Any other non-zero value uses the
                        ' per-grain dislocation model, and ihard = 0 keeps crss unchanged.
                        If (ihard = 1) Then
                            Call hard(ngrain, nsyst, tdot)
                        End If
                        If (ihard <> 1) Then
                            pt = 0.0
                            istep = iii
                            For igr = 1 To ngrain
                                ' wrate is the grain's plastic work rate, each crss times
                                ' |gamdot|^(1/vm + 1), summed over systems. It is left in shared
                                ' state before hardestrin runs. ressum accumulates the grain's
                                ' total slip.
                                wrate = 0.0
                                For np = 1 To nsyst
                                    wrate = wrate + crss(np, igr) * (Abs(gamdot(np, igr)) ^ (1.0 / vm + 1.0))
                                    ressum(igr) = ressum(igr) + Abs(gamdot(np, igr)) * tdot
                                Next np

                                Call hardestrin(igr, nsyst)
                                avrotot = avrotot + wgt(igr) * rotot(igr)
                                avroc = avroc + wgt(igr) * roc(igr)
                                avrow = avrow + wgt(igr) * row(igr)
                                avrows = avrows + wgt(igr) * rows(igr)
                                avrowg = avrowg + wgt(igr) * rowg(igr)
                                pt = pt + wgt(igr) * teta(igr)
                                ' After hardestrin, every system of the grain gets the same
                                ' critical stress t0res. pt ends as the weighted mean of teta,
                                ' multiplied by deg.
                                For np = 1 To nsyst
                                    crss(np, igr) = t0res(igr)
                                Next np
                            Next igr
                            pt = pt * deg
                        End If
                    End If

                    For igr = 1 To ngrain
                        For i = 1 To 3
                            For k = 1 To 3
                                ' pp is first loaded with pse for misten. It is reloaded with the
                                ' old shape just before the shape product below.
                                pp(i, k) = pse(i, k, igr)
                                a(i, k) = ag(i, k, igr)
                            Next k
                        Next i

                        If (icalc <= 0) Then
                            '********************************************************************'
                            'slip systems in the sample frame
                            '********************************************************************'
                            For np = 1 To nsyst
                                For i = 1 To 3
                                    dnsa(i, np) = 0.0
                                    dbsa(i, np) = 0.0
                                    For j = 1 To 3
                                        dnsa(i, np) = dnsa(i, np) + a(i, j) * dnga(j, np)
                                        dbsa(i, np) = dbsa(i, np) + a(i, j) * dbga(j, np)
                                    Next j
                                Next i
                            Next np

                            '********************************************************************'
                            ' rate of lattice deformation by slip
                            '********************************************************************'
                            For i = 1 To 3
                                For j = 1 To 3
                                    distor(i, j) = 0.0
                                    For ll = 1 To nsyst - ntwsys
                                        distor(i, j) = distor(i, j) + dbsa(i, ll) * dnsa(j, ll) * gamdot(ll, igr)
                                    Next ll
                                Next j
                            Next i

                            If (icalc <= 0) Then
                                sum1 = 0.0
                                sum2 = 0.0
                                sum3 = 0.0
                                For i = 1 To 5
                                    sum1 = sum1 + dg(i, igr) * dg(i, igr)
                                    sum2 = sum2 + dbar(i) * dbar(i)
                                    sum3 = sum3 + dg(i, igr) * sg(i, igr)
                                Next i
                                ' eqst accumulates the squared grain strain rate times tdot, and
                                ' ly becomes the grain's stress projected on its own strain-rate
                                ' direction.
                                relspin = sum1 / sum2
                                eqst(igr) = eqst(igr) + sum1 * tdot
                                ly = sum3 / Sqrt(sum1)
                                If (ishape_effect = 0) Then GoTo 7050

                                ' update of the grain shape
                                For i = 1 To 5
                                    ' ddif is the grain's strain rate minus the macroscopic one.
                                    ' misten turns it into the spin correction tommis, using pse
                                    ' copied into pp above.
                                    ddif(i) = dg(i, igr) - dbar(i)
                                Next i
                                p = pqr(1, igr)
                                q = pqr(2, igr)
                                r = pqr(3, igr)
                                Call misten(ddif, tommis, pp)
                                For i = 1 To 3
                                    For k = 1 To 3
                                        ' The old shape is copied into pp first, because disgr is
                                        ' overwritten in place by the product below.
                                        pp(i, k) = disgr(i, k, igr)
                                        vel(i, k) = 0.0
                                        For ll = 1 To 5
                                            vel(i, k) = vel(i, k) + alpha(i, k, ll) * dg(ll, igr)
                                        Next ll
                                        vel(i, k) = vel(i, k) + tommis(i, k) + tomtot(i, k)
                                        ' (i \ k)·(k \ i) uses integer division to give 1 when i =
                                        ' k and 0 otherwise. Example: i=2, k=1 gives 2·0 = 0. This
                                        ' makes vel = I + (strain rate + spins)·tdot.
                                        vel(i, k) = (i \ k) * (k \ i) + vel(i, k) * tdot
                                    Next k
                                Next i
                                ' The new shape is vel times the old shape, giving one explicit
                                ' time step of the shape evolution.
                                For i = 1 To 3
                                    For k = 1 To 3
                                        disgr(i, k, igr) = 0.0
                                        For j = 1 To 3
                                            disgr(i, k, igr) = disgr(i, k, igr) + vel(i, j) * pp(j, k)
                                        Next j
                                    Next k
                                Next i

7050:
                            End If
                            ' A grain tagged by twinning this step is reoriented by twinor instead
                            ' of rotating by orient. ktwtag is cleared at the start of every
                            ' step's statistics, so the tag lasts for one update only.
                            If (ktwtag(igr) <> 0) Then GoTo 7070
                            ' update grain orientation
                            Call orient(a, distor, tdot, igr)
                            GoTo 7120

7070:
                            ' reorientation by twinning
                            ktwin = ktwtag(igr)
                            Call twinor(ktwin, igr, a, dbga)
7120:
                            For i = 1 To 3
                                For k = 1 To 3
                                    ag(i, k, igr) = a(i, k)
                                Next k
                            Next i
                        End If

                        ' Schmid tensors in the sample frame
                        Call vectra(c, a)

                        For ll = 1 To 5
                            For np = 1 To nsyst
                                sch(ll, np, igr) = 0.0
                                For j = 1 To 5
                                    sch(ll, np, igr) = sch(ll, np, igr) + c(ll, j) * schca(j, np)
                                Next j
                            Next np
                        Next ll
                    Next igr

                    rw = 0.0
                    rb = 0.0
                    rp = 0.0
                    For igr = 1 To ngrain
                        rp = rp + wgt(igr)
                    Next igr
                    xm1 = 0.0
                    ' Taylor_Factor of a grain is its summed |gamdot| divided by deq. Example:
                    ' 3.06 over 1.0 gives 3.06. xm1 is the weighted version divided by the total
                    ' weight rp, and avplspin accumulates xm1·tdot·deq over steps.
                    For igr = 1 To ngrain
                        rw = rw + tres(igr) * wgt(igr)
                        rb = rb + t0res(igr) * wgt(igr)
                        ttaylor = 0.0F
                        For np = 1 To nsyst
                            xm1 = xm1 + Abs(gamdot(np, igr)) * wgt(igr)
                            ttaylor = ttaylor + Abs(gamdot(np, igr))
                        Next np

                        Taylor_Factor(igr) = ttaylor / deq
                    Next igr
                    xm1 = xm1 / rp / deq
                    avplspin = avplspin + xm1 * tdot * deq
                    conv(sav, st3)
                    ' si is the von Mises stress sqrt(3/2·s:s) of the expanded average stress. It
                    ' is written to hard.dat next to ml.
                    si = 0.0
                    For i = 1 To 3
                        For k = 1 To 3
                            si = si + st3(i, k) * st3(i, k)
                        Next k
                    Next i
                    si = Sqrt(3.0 * si / 2.0)

                    VPSC_11.WriteLine(tt.ToString & " " & si.ToString & " " & ml.ToString & " " & xm1.ToString & " " & avrotot.ToString & " " & avroc.ToString & " " & avrow.ToString & " " & avrows.ToString & " " & avrowg.ToString & " " & pt.ToString)

                    ' With a vanishing strain rate, cluster interaction and the strain counter tt
                    ' are both skipped.
                    If (deq < dgamsmall) Then GoTo 2010

                    If (icluster = 1) Then
                        Call cluster(sbar, dbar, amu, ngrain)
                    End If

                    tt = tt + dgam
                End If

                If (icalc <> 0) Then
                    ' After the phase 2 call, pcys may leave km1 below lank_max, in which case the
                    ' whole solve repeats from the stress guess.
                    Call VPSC_Interface.pcys(iii, km2, icalc, dbar, sav, 2, km1, ngrain)
                    If (km1 < lank_max) Then
                        GoTo 10
                    End If
                End If
            End If
2010:
            ' Only kinematic runs (icalc = 0) compute output angles, the stability field and the
            ' interface refresh each step.
            If (icalc = 0) Then
                ReDim phi1_rad(ngrain - 1)
                ReDim phi0_rad(ngrain - 1)
                ReDim phi2_rad(ngrain - 1)

                If (VPSC_Interface.CB_stability.Checked = True) Then
                    ' The stability arrays are re-dimensioned every step, so each step starts with
                    ' cleared grid values.
                    ReDim lo_VPSC.phi1point(wknorm - 1, wwnorm - 1, xcnorm - 1)
                    ReDim lo_VPSC.phi0point(wknorm - 1, wwnorm - 1, xcnorm - 1)
                    ReDim lo_VPSC.phi2point(wknorm - 1, wwnorm - 1, xcnorm - 1)
                    ReDim lo_VPSC.dphi1p_dphi1(wknorm - 1, wwnorm - 1, xcnorm - 1)
                    ReDim lo_VPSC.dphi0p_dphi0(wknorm - 1, wwnorm - 1, xcnorm - 1)
                    ReDim lo_VPSC.dphi2p_dphi2(wknorm - 1, wwnorm - 1, xcnorm - 1)
                    ReDim lo_VPSC.stability_param(wknorm - 1, wwnorm - 1, xcnorm - 1)
                    ReDim lo_VPSC.rate_of_change(wknorm - 1, wwnorm - 1, xcnorm - 1)
                    ReDim lo_VPSC.Omega_norm(wknorm - 1, wwnorm - 1, xcnorm - 1)
                    ReDim lo_VPSC.phi1point_gr(ngrain)
                    ReDim lo_VPSC.phi0point_gr(ngrain)
                    ReDim lo_VPSC.phi2point_gr(ngrain)
                    ReDim lo_VPSC.dphi1p_dphi1_gr(ngrain)
                    ReDim lo_VPSC.dphi0p_dphi0_gr(ngrain)
                    ReDim lo_VPSC.dphi2p_dphi2_gr(ngrain)
                    ReDim lo_VPSC.stability_param_gr(ngrain)
                    ReDim lo_VPSC.rate_of_change_gr(ngrain)
                End If

                ' Compute the grain orientations in the initial reference frame
                norm_Omega_global_max = Single.MinValue
                For igr = 1 To ngrain
                    ss = 0.0
                    ' st is built by rotw from axis (0, 0, 1) and angle ss, then premultiplies
                    ' each orientation matrix before the angles are extracted.
                    Call rotw(st, 0.0, 0.0, 1.0, ss)

                    For i = 1 To 3
                        For k = 1 To 3
                            temp(i, k) = 0.0
                            For j = 1 To 3
                                temp(i, k) = temp(i, k) + st(i, j) * ag(j, k, igr)
                            Next j
                        Next k
                    Next i
                    For i = 1 To 3
                        For k = 1 To 3
                            a(i, k) = temp(i, k)
                        Next k
                    Next i
                    ' Bunge angles
                    Call euler(1, dphi1(igr), dphi(igr), dphi2(igr), a)
                    phi1_rad(igr - 1) = CSng(dphi1(igr) * Math.PI / 180.0)
                    phi0_rad(igr - 1) = CSng(dphi(igr) * Math.PI / 180.0)
                    phi2_rad(igr - 1) = CSng(dphi2(igr) * Math.PI / 180.0)

                    For i = 1 To nsyst
                    Next i
                    t_phi1 = dphi1(igr)
                    t_phi = dphi(igr)
                    t_phi2 = dphi2(igr)
                    ' Each negative angle gets 360 added at most twice, so results down to −720
                    ' end in [0, 360).
                    If (t_phi1 < 0.0) Then t_phi1 = t_phi1 + 360.0
                    If (t_phi1 < 0.0) Then t_phi1 = t_phi1 + 360.0
                    If (t_phi < 0.0) Then t_phi = t_phi + 360.0
                    If (t_phi < 0.0) Then t_phi = t_phi + 360.0
                    If (t_phi2 < 0.0) Then t_phi2 = t_phi2 + 360.0
                    If (t_phi2 < 0.0) Then t_phi2 = t_phi2 + 360.0
                    dphi1(igr) = t_phi1
                    dphi(igr) = t_phi
                    dphi2(igr) = t_phi2
                    If (VPSC_Interface.CB_stability.Checked = True) Then
                        ' The grid cell comes from the grain's initial angles. Example: phi1 = 47,
                        ' minimum 0, step 5 gives 47 \ 5 = 9. Grains sharing a cell overwrite each
                        ' other's values.
                        ipol = (CLng(phi1_temp(igr)) - CLng(VPSC_Interface.NUD_Stab_phi1_min.Value)) \ xl
                        jpol = (CLng(phi0_temp(igr)) - CLng(VPSC_Interface.NUD_Stab_phi0_min.Value)) \ xl
                        kpol = (CLng(phi2_temp(igr)) - CLng(VPSC_Interface.NUD_Stab_phi2_min.Value)) \ xl
                        Bungephi1 = CSng(phi1_temp(igr) * Math.PI / 180.0)
                        Bungephi = CSng(phi0_temp(igr) * Math.PI / 180.0)
                        Bungephi2 = CSng(phi2_temp(igr) * Math.PI / 180.0)
                        ' The angle rates follow from the grain's Omega components through the
                        ' Bunge kinematic relations. When sin(Phi) rounds to zero at five
                        ' decimals, phi2point is set to 0 to avoid dividing by it.
                        If (Abs(Math.Round(Math.Sin(Bungephi), 5)) > 0.0) Then
                            lo_VPSC.phi2point(ipol, jpol, kpol) = (Omega_1(igr) * Math.Sin(Bungephi1) - Omega_2(igr) * Math.Cos(Bungephi1)) / Math.Sin(Bungephi)
                        Else
                            lo_VPSC.phi2point(ipol, jpol, kpol) = 0
                        End If
                        lo_VPSC.phi0point(ipol, jpol, kpol) = Omega_1(igr) * Math.Cos(Bungephi1) - Omega_2(igr) * Math.Sin(Bungephi1)
                        lo_VPSC.phi1point(ipol, jpol, kpol) = Omega_3(igr) - lo_VPSC.phi2point(ipol, jpol, kpol) * Math.Cos(Bungephi)

                        ' The largest Omega norm over all grains is needed before any stability
                        ' value can be normalized, which is why stability is computed in a second
                        ' pass.
                        lo_VPSC.Omega_norm(ipol, jpol, kpol) = Math.Sqrt(Omega_1(igr) * Omega_1(igr) + Omega_2(igr) * Omega_2(igr) + Omega_3(igr) * Omega_3(igr))
                        If (lo_VPSC.Omega_norm(ipol, jpol, kpol) > norm_Omega_global_max) Then
                            norm_Omega_global_max = lo_VPSC.Omega_norm(ipol, jpol, kpol)
                        End If
                    End If
                Next igr
                If (VPSC_Interface.CB_stability.Checked = True) Then

                    For igr = 1 To ngrain
                        ipol = (CLng(phi1_temp(igr)) - CLng(VPSC_Interface.NUD_Stab_phi1_min.Value)) \ xl
                        jpol = (CLng(phi0_temp(igr)) - CLng(VPSC_Interface.NUD_Stab_phi0_min.Value)) \ xl
                        kpol = (CLng(phi2_temp(igr)) - CLng(VPSC_Interface.NUD_Stab_phi2_min.Value)) \ xl
                        Bungephi1 = CSng(phi1_temp(igr) * Math.PI / 180.0)
                        Bungephi = CSng(phi0_temp(igr) * Math.PI / 180.0)
                        Bungephi2 = CSng(phi2_temp(igr) * Math.PI / 180.0)
                        ' stability = 1 − (|Omega| / global max)^(11/32). Example: a ratio of 0.5
                        ' gives about 1 − 0.788 = 0.212, and the grain with the largest norm gets
                        ' 0.
                        lo_VPSC.stability_param(ipol, jpol, kpol) = 1 - (lo_VPSC.Omega_norm(ipol, jpol, kpol) / norm_Omega_global_max) ^ (11 / 32)

                        ' The derivatives are backward differences between neighbouring grid
                        ' cells, divided by the step xl. They need every cell's rates from the
                        ' first pass to be filled already.
                        If (ipol > 0) Then
                            lo_VPSC.dphi1p_dphi1(ipol, jpol, kpol) = (lo_VPSC.phi1point(ipol, jpol, kpol) - lo_VPSC.phi1point(ipol - 1, jpol, kpol)) / xl
                        End If
                        If (jpol > 0) Then
                            lo_VPSC.dphi0p_dphi0(ipol, jpol, kpol) = (lo_VPSC.phi0point(ipol, jpol, kpol) - lo_VPSC.phi0point(ipol, jpol - 1, kpol)) / xl
                        End If
                        If (kpol > 0) Then
                            lo_VPSC.dphi2p_dphi2(ipol, jpol, kpol) = (lo_VPSC.phi2point(ipol, jpol, kpol) - lo_VPSC.phi2point(ipol, jpol, kpol - 1)) / xl
                        End If
                        ' rate_of_change combines the term −Phi-dot·cos(Phi)/sin(Phi) with the sum
                        ' of the three derivatives, and is set to 0 where sin(Phi) rounds to zero.
                        If (Abs(Math.Round(Math.Sin(Bungephi), 5)) > 0.0) Then
                            lo_VPSC.rate_of_change(ipol, jpol, kpol) = -(lo_VPSC.phi0point(ipol, jpol, kpol) * Math.Cos(Bungephi)) / Math.Sin(Bungephi) - (lo_VPSC.dphi1p_dphi1(ipol, jpol, kpol) + lo_VPSC.dphi0p_dphi0(ipol, jpol, kpol) + lo_VPSC.dphi2p_dphi2(ipol, jpol, kpol))
                        Else
                            lo_VPSC.rate_of_change(ipol, jpol, kpol) = 0
                        End If

                    Next igr
                    For igr = 1 To ngrain
                        ipol = (CLng(phi1_temp(igr)) - CLng(VPSC_Interface.NUD_Stab_phi1_min.Value)) \ xl
                        jpol = (CLng(phi0_temp(igr)) - CLng(VPSC_Interface.NUD_Stab_phi0_min.Value)) \ xl
                        kpol = (CLng(phi2_temp(igr)) - CLng(VPSC_Interface.NUD_Stab_phi2_min.Value)) \ xl
                        ' Cells at index 0 have no lower neighbour. Their derivative takes the
                        ' next cell's angle rate, after which each grain's row is written and
                        ' copied into the per-grain arrays.
                        If (ipol = 0) Then lo_VPSC.dphi1p_dphi1(ipol, jpol, kpol) = lo_VPSC.phi1point(ipol + 1, jpol, kpol)
                        If (jpol = 0) Then lo_VPSC.dphi0p_dphi0(ipol, jpol, kpol) = lo_VPSC.phi0point(ipol, jpol + 1, kpol)
                        If (kpol = 0) Then lo_VPSC.dphi2p_dphi2(ipol, jpol, kpol) = lo_VPSC.phi2point(ipol, jpol, kpol + 1)
                        VPSC_30.WriteLine(Math.Round(phi1_temp(igr), 1).ToString & " " & Math.Round(phi0_temp(igr), 1).ToString & " " & Math.Round(phi2_temp(igr), 1).ToString & " " & Omega_1(igr).ToString & " " & Omega_2(igr).ToString & " " & Omega_3(igr).ToString & " " & lo_VPSC.phi1point(ipol, jpol, kpol).ToString & " " & lo_VPSC.phi0point(ipol, jpol, kpol).ToString & " " & lo_VPSC.phi2point(ipol, jpol, kpol).ToString & " " & lo_VPSC.dphi1p_dphi1(ipol, jpol, kpol).ToString & " " & lo_VPSC.dphi0p_dphi0(ipol, jpol, kpol).ToString & " " & lo_VPSC.dphi2p_dphi2(ipol, jpol, kpol).ToString & " " & lo_VPSC.stability_param(ipol, jpol, kpol).ToString & " " & lo_VPSC.rate_of_change(ipol, jpol, kpol).ToString)
                        lo_VPSC.phi1point_gr(igr) = lo_VPSC.phi1point(ipol, jpol, kpol)
                        lo_VPSC.phi0point_gr(igr) = lo_VPSC.phi0point(ipol, jpol, kpol)
                        lo_VPSC.phi2point_gr(igr) = lo_VPSC.phi2point(ipol, jpol, kpol)
                        lo_VPSC.dphi1p_dphi1_gr(igr) = lo_VPSC.dphi1p_dphi1(ipol, jpol, kpol)
                        lo_VPSC.dphi0p_dphi0_gr(igr) = lo_VPSC.dphi0p_dphi0(ipol, jpol, kpol)
                        lo_VPSC.dphi2p_dphi2_gr(igr) = lo_VPSC.dphi2p_dphi2(ipol, jpol, kpol)
                        lo_VPSC.stability_param_gr(igr) = lo_VPSC.stability_param(ipol, jpol, kpol)
                        lo_VPSC.rate_of_change_gr(igr) = lo_VPSC.rate_of_change(ipol, jpol, kpol)
                    Next igr

                End If

                If (update_interface) Then

                    ' ipf receives phi1 shifted by 0, −90, +90 or 180 degrees, according to which
                    ' label shows GreenYellow. If several are lit, the last matching shift wins.
                    ReDim ipf(phi1_rad.Length - 1)
                    If (VPSC_Interface.lbl_1_1.ForeColor = Color.GreenYellow) Then
                        For igr = 0 To phi1_rad.Length - 1
                            ipf(igr) = phi1_rad(igr)
                        Next igr
                    End If
                    If (VPSC_Interface.lbl_2_1.ForeColor = Color.GreenYellow) Then
                        For igr = 0 To phi1_rad.Length - 1
                            ipf(igr) = phi1_rad(igr) - Math.PI / 2
                        Next igr
                    End If
                    If (VPSC_Interface.lbl_3_1.ForeColor = Color.GreenYellow) Then
                        For igr = 0 To phi1_rad.Length - 1
                            ipf(igr) = phi1_rad(igr) + Math.PI / 2
                        Next igr
                    End If
                    If (VPSC_Interface.lbl_4_1.ForeColor = Color.GreenYellow) Then
                        For igr = 0 To phi1_rad.Length - 1
                            ipf(igr) = phi1_rad(igr) + Math.PI
                        Next igr
                    End If

                    ' relative activity of each deformation mode
                    nmod_loc = 0
                    activite_totale = 0.0
                    For ifa = 1 To nmodes
                        For ifs = 1 To nsm(ifa)
                            nmod_loc = nmod_loc + 1
                            For igr = 1 To ngrain
                                activite(ifa, iii) += Math.Abs(gamdot(nmod_loc, igr))
                                activite_totale += Math.Abs(gamdot(nmod_loc, igr))
                            Next igr
                        Next ifs
                    Next ifa
                    For ifa = 1 To nmodes
                        activite(ifa, iii) = activite(ifa, iii) / activite_totale * 100
                    Next ifa

                    velocity_grad_VPSC(0, 0, iii) = yc(0, 0)
                    velocity_grad_VPSC(0, 1, iii) = yc(0, 1)
                    velocity_grad_VPSC(0, 2, iii) = yc(0, 2)
                    velocity_grad_VPSC(1, 0, iii) = yc(1, 0)
                    velocity_grad_VPSC(1, 1, iii) = yc(1, 1)
                    velocity_grad_VPSC(1, 2, iii) = yc(1, 2)
                    velocity_grad_VPSC(2, 0, iii) = yc(2, 0)
                    velocity_grad_VPSC(2, 1, iii) = yc(2, 1)
                    velocity_grad_VPSC(2, 2, iii) = yc(2, 2)

                    ' These per-step averages are plain means over grains and do not use the
                    ' volume-fraction weights.
                    For igr = 1 To ngrain
                        Averagetaylorfactor_VPSC(iii) += Taylor_Factor(igr)
                        AveragePlasticSpin_VPSC(iii) += Energy_Map(igr)
                        AverageOmega1_VPSC(iii) += Omega_1(igr)
                        AverageOmega2_VPSC(iii) += Omega_2(igr)
                        AverageOmega3_VPSC(iii) += Omega_3(igr)
                    Next igr

                    Averagetaylorfactor_VPSC(iii) = Averagetaylorfactor_VPSC(iii) / ngrain
                    AveragePlasticSpin_VPSC(iii) = AveragePlasticSpin_VPSC(iii) / ngrain
                    AverageOmega1_VPSC(iii) = AverageOmega1_VPSC(iii) / ngrain
                    AverageOmega2_VPSC(iii) = AverageOmega2_VPSC(iii) / ngrain
                    AverageOmega3_VPSC(iii) = AverageOmega3_VPSC(iii) / ngrain
                    ' Two pole figures are refreshed, each with its own hkl controls from the
                    ' interface.
                    VPSC_Interface.update_interface_texture_evolution(iii, ipf,
                                                                      phi0_rad, phi2_rad, alen, blen, clen, allen, belen, galen,
                                                                      tt, ml, s11, s22,
                                                                      s33_3, s12, s13, s23, VPSC_Interface.PB_FDP1, True,
                                                                      VPSC_Interface.NUD_sim1_H.Value, VPSC_Interface.NUD_sim1_K.Value, VPSC_Interface.NUD_sim1_L.Value, VPSC_Interface.NUD_oneover.Value)
                    VPSC_Interface.update_interface_texture_evolution(iii, ipf,
                                                                      phi0_rad, phi2_rad, alen, blen, clen, allen, belen, galen,
                                                                      tt, ml, s11, s22,
                                                                      s33_3, s12, s13, s23, VPSC_Interface.PB_FDP2, True,
                                                                      VPSC_Interface.NUD_sim2_H.Value, VPSC_Interface.NUD_sim2_K.Value, VPSC_Interface.NUD_sim2_L.Value, VPSC_Interface.NUD_oneover.Value)

                    VPSC_Interface.update_interface_graphs(iii, tt, ml, s11, s22, s33_3, s12, s13, s23, True, etomega, tincr)
                End If

            End If
            ' Example: step 25 of 200 shows "Progress = 12.5 %".
            If (update_interface) Then VPSC_Interface.label_progress.Text = "Progress = " & Math.Round(CSng(iii) / CSng(nstep_VPSC) * 100.0F, 2).ToString & " %"

            '*******************************************************************************************************************
            'Record only if VPSC option is selected

            If (movie = True) Then

                nmod_loc = 0
                lo_VPSC.Lo_Resultats_Simu(iii - 1).I_step = iii
                lo_VPSC.Lo_Resultats_Simu(iii - 1).Nb_Orientations = ngrain
                ReDim lo_VPSC.Lo_Resultats_Simu(iii - 1).Velgrad(2, 2)
                ReDim lo_VPSC.Lo_Resultats_Simu(iii - 1).Shape(2, 2)
                ReDim lo_VPSC.Lo_Resultats_Simu(iii - 1).Stress_Tensor(2, 2)
                ReDim lo_VPSC.Lo_Resultats_Simu(iii - 1).Stress_Dev_Tensor(2, 2)
                ReDim lo_VPSC.Lo_Resultats_Simu(iii - 1).Strain_Tensor(2, 2)
                ReDim lo_VPSC.Lo_Resultats_Simu(iii - 1).Strain_Dev_Tensor(2, 2)
                For i = 0 To 2
                    For k = 0 To 2
                        lo_VPSC.Lo_Resultats_Simu(iii - 1).Velgrad(i, k) = el(i + 1, k + 1)
                    Next k
                Next i
                For i = 0 To 2
                    For k = 0 To 2
                        lo_VPSC.Lo_Resultats_Simu(iii - 1).Shape(i, k) = fbar(i + 1, k + 1)
                    Next k
                Next i
                lo_VPSC.Lo_Resultats_Simu(iii - 1).Activ_System = actmac
                lo_VPSC.Lo_Resultats_Simu(iii - 1).TWN_Vol_Frac = twinmac
                lo_VPSC.Lo_Resultats_Simu(iii - 1).Nb_Re_Orientation = nhist
                For i = 0 To 2
                    For k = 0 To 2
                        lo_VPSC.Lo_Resultats_Simu(iii - 1).Stress_Tensor(i, k) = st3(i + 1, k + 1)
                    Next k
                Next i
                For i = 0 To 2
                    For k = 0 To 2
                        lo_VPSC.Lo_Resultats_Simu(iii - 1).Stress_Dev_Tensor(i, k) = s33(i + 1, k + 1)
                    Next k
                Next i
                For i = 0 To 2
                    For k = 0 To 2
                        lo_VPSC.Lo_Resultats_Simu(iii - 1).Strain_Tensor(i, k) = e33(i + 1, k + 1)
                    Next k
                Next i
                For i = 0 To 2
                    For k = 0 To 2
                        lo_VPSC.Lo_Resultats_Simu(iii - 1).Strain_Dev_Tensor(i, k) = ed3(i + 1, k + 1)
                    Next k
                Next i
                ' Clones give arrays of the right size. euler then overwrites each entry, so the
                ' angles wrapped here never alter dphi.
                phi1_mov = CType(dphi1.Clone(), Double())
                phi0_mov = CType(dphi.Clone(), Double())
                phi2_mov = CType(dphi2.Clone(), Double())

                ReDim lo_VPSC.Lo_Resultats_Simu(iii - 1).phi1(ngrain - 1)
                ReDim lo_VPSC.Lo_Resultats_Simu(iii - 1).phi0(ngrain - 1)
                ReDim lo_VPSC.Lo_Resultats_Simu(iii - 1).phi2(ngrain - 1)
                ReDim lo_VPSC.Lo_Resultats_Simu(iii - 1).volfrac(ngrain - 1)
                ReDim lo_VPSC.Lo_Resultats_Simu(iii - 1).Taylor_Factor(ngrain - 1)
                ReDim lo_VPSC.Lo_Resultats_Simu(iii - 1).Plastic_Power(ngrain - 1)
                ReDim lo_VPSC.Lo_Resultats_Simu(iii - 1).Omega_1(ngrain - 1)
                ReDim lo_VPSC.Lo_Resultats_Simu(iii - 1).Omega_2(ngrain - 1)
                ReDim lo_VPSC.Lo_Resultats_Simu(iii - 1).Omega_3(ngrain - 1)
                For igr = 1 To ngrain
                    ss = 0.0
                    Call rotw(st, 0.0, 0.0, 1.0, ss)

                    For i = 1 To 3
                        For k = 1 To 3
                            temp(i, k) = 0.0
                            For j = 1 To 3
                                temp(i, k) = temp(i, k) + st(i, j) * ag(j, k, igr)
                            Next j
                        Next k
                    Next i
                    For i = 1 To 3
                        For k = 1 To 3
                            a(i, k) = temp(i, k)
                        Next k
                    Next i
                    Call euler(1, phi1_mov(igr), phi0_mov(igr), phi2_mov(igr), a)
                    t_phi1 = phi1_mov(igr)
                    t_phi = phi0_mov(igr)
                    t_phi2 = phi2_mov(igr)
                    If (t_phi1 < 0.0) Then t_phi1 = t_phi1 + 360.0
                    If (t_phi1 < 0.0) Then t_phi1 = t_phi1 + 360.0
                    If (t_phi < 0.0) Then t_phi = t_phi + 360.0
                    If (t_phi < 0.0) Then t_phi = t_phi + 360.0
                    If (t_phi2 < 0.0) Then t_phi2 = t_phi2 + 360.0
                    If (t_phi2 < 0.0) Then t_phi2 = t_phi2 + 360.0
                    ' The movie record stores wrapped angles in radians as Single, together with
                    ' the volume fraction and the per-grain scalars of this step.
                    phi1_mov(igr) = t_phi1 * Math.PI / 180
                    phi0_mov(igr) = t_phi * Math.PI / 180
                    phi2_mov(igr) = t_phi2 * Math.PI / 180
                    lo_VPSC.Lo_Resultats_Simu(iii - 1).phi1(igr - 1) = CSng(phi1_mov(igr))
                    lo_VPSC.Lo_Resultats_Simu(iii - 1).phi0(igr - 1) = CSng(phi0_mov(igr))
                    lo_VPSC.Lo_Resultats_Simu(iii - 1).phi2(igr - 1) = CSng(phi2_mov(igr))

                    lo_VPSC.Lo_Resultats_Simu(iii - 1).volfrac(igr - 1) = wgt(igr)
                    lo_VPSC.Lo_Resultats_Simu(iii - 1).Taylor_Factor(igr - 1) = Taylor_Factor(igr)
                    lo_VPSC.Lo_Resultats_Simu(iii - 1).Plastic_Power(igr - 1) = Energy_Map(igr)
                    lo_VPSC.Lo_Resultats_Simu(iii - 1).Omega_1(igr - 1) = Omega_1(igr)
                    lo_VPSC.Lo_Resultats_Simu(iii - 1).Omega_2(igr - 1) = Omega_2(igr)
                    lo_VPSC.Lo_Resultats_Simu(iii - 1).Omega_3(igr - 1) = Omega_3(igr)
                Next igr
                ReDim lo_VPSC.Lo_Resultats_Simu(iii - 1).gamdot(nsyst - 1, ngrain - 1)
                ReDim lo_VPSC.Lo_Resultats_Simu(iii - 1).Tau_S(nsyst - 1, ngrain - 1)
                ' gamdot and Tau_S are stored with the system index first, in the global order
                ' given by walking the families in file order.
                nmod_loc = 0
                For ifa = 1 To nmodes
                    For ifs = 1 To nsm(ifa)
                        nmod_loc = nmod_loc + 1
                        For igr = 1 To ngrain
                            lo_VPSC.Lo_Resultats_Simu(iii - 1).gamdot(nmod_loc - 1, igr - 1) = gamdot(nmod_loc, igr)
                        Next igr
                    Next ifs
                Next ifa

                nmod_loc = 0
                For ifa = 1 To nmodes
                    For ifs = 1 To nsm(ifa)
                        nmod_loc = nmod_loc + 1
                        For igr = 1 To ngrain
                            lo_VPSC.Lo_Resultats_Simu(iii - 1).Tau_S(nmod_loc - 1, igr - 1) = Tau_S(nmod_loc, igr)
                        Next igr
                    Next ifs
                Next ifa

            End If

        Next iii

        ' final texture
        For igr = 1 To ngrain
            ss = 0.0
            Call rotw(st, 0.0, 0.0, 1.0, ss)

            For i = 1 To 3
                For k = 1 To 3
                    temp(i, k) = 0.0
                    For j = 1 To 3
                        temp(i, k) = temp(i, k) + st(i, j) * ag(j, k, igr)
                    Next j
                Next k
            Next i
            For i = 1 To 3
                For k = 1 To 3
                    a(i, k) = temp(i, k)
                Next k
            Next i
            Call euler(1, dphi1(igr), dphi(igr), dphi2(igr), a)
            ' texout.dat receives the angles straight from euler, before wrapping, so negative
            ' values can appear there but not in temp.smt.
            VPSC_13.WriteLine(igr.ToString & " " & wgt(igr).ToString & " " & dphi1(igr).ToString & " " & dphi(igr).ToString & " " & dphi2(igr).ToString)
            For i = 1 To nsyst
            Next i
            t_phi1 = dphi1(igr)
            t_phi = dphi(igr)
            t_phi2 = dphi2(igr)
            If (t_phi1 < 0.0) Then t_phi1 = t_phi1 + 360.0
            If (t_phi1 < 0.0) Then t_phi1 = t_phi1 + 360.0
            If (t_phi < 0.0) Then t_phi = t_phi + 360.0
            If (t_phi < 0.0) Then t_phi = t_phi + 360.0
            If (t_phi2 < 0.0) Then t_phi2 = t_phi2 + 360.0
            If (t_phi2 < 0.0) Then t_phi2 = t_phi2 + 360.0
            dphi1(igr) = t_phi1
            dphi(igr) = t_phi
            dphi2(igr) = t_phi2
            xmfile.WriteLine(t_phi1.ToString & " " & t_phi.ToString & " " & t_phi2.ToString & " " & wgt(igr).ToString)
        Next igr

        ' final grain shapes
        If (ishape_effect = 1) Then
            For i = 1 To 3
                For k = 1 To 3
                    avshape(i, k) = 0.0
                Next k
            Next i
            For igr = 1 To ngrain
                VPSC_23.WriteLine(disgr(1, 1, igr).ToString & " " & disgr(2, 1, igr).ToString & " " & disgr(3, 1, igr).ToString & " " & disgr(1, 2, igr).ToString & " " & disgr(2, 2, igr).ToString & " " & disgr(3, 2, igr).ToString & " " & disgr(1, 3, igr).ToString & " " & disgr(2, 3, igr).ToString & " " & disgr(3, 3, igr).ToString)
                VPSC_23.WriteLine(crss(1, igr).ToString & " " & gamma(igr))
                For i = 1 To 3
                    For k = 1 To 3
                        avshape(i, k) = avshape(i, k) + disgr(i, k, igr) * wgt(igr)
                    Next k
                Next i
            Next igr
            VPSC_23.WriteLine("  average shape: ")
            VPSC_23.WriteLine(avshape(1, 1).ToString & " " & avshape(2, 1).ToString & " " & avshape(3, 1).ToString & " " & avshape(1, 2).ToString & " " & avshape(2, 2).ToString & " " & avshape(3, 2).ToString & " " & avshape(1, 3).ToString & " " & avshape(2, 3).ToString & " " & avshape(3, 3).ToString)
        End If
        VPSC_24.Close()
        VPSC_30.Close()

        ' binary result file
        FilePut(55, ngrain)
        FilePut(55, nsyst)
        FilePut(55, ntwsys)
        FilePut(55, nmodes)
        FilePut(55, ntwmod)
        FilePut(55, CSng(st3(1, 1)))
        FilePut(55, CSng(st3(1, 2)))
        FilePut(55, CSng(st3(1, 3)))
        FilePut(55, CSng(st3(2, 1)))
        FilePut(55, CSng(st3(2, 2)))
        FilePut(55, CSng(st3(2, 3)))
        FilePut(55, CSng(st3(3, 1)))
        FilePut(55, CSng(st3(3, 2)))
        FilePut(55, CSng(st3(3, 3)))
        FilePut(55, CSng(s33(1, 1)))
        FilePut(55, CSng(s33(1, 2)))
        FilePut(55, CSng(s33(1, 3)))
        FilePut(55, CSng(s33(2, 1)))
        FilePut(55, CSng(s33(2, 2)))
        FilePut(55, CSng(s33(2, 3)))
        FilePut(55, CSng(s33(3, 1)))
        FilePut(55, CSng(s33(3, 2)))
        FilePut(55, CSng(s33(3, 3)))
        FilePut(55, CSng(e33(1, 1)))
        FilePut(55, CSng(e33(1, 2)))
        FilePut(55, CSng(e33(1, 3)))
        FilePut(55, CSng(e33(2, 1)))
        FilePut(55, CSng(e33(2, 2)))
        FilePut(55, CSng(e33(2, 3)))
        FilePut(55, CSng(e33(3, 1)))
        FilePut(55, CSng(e33(3, 2)))
        FilePut(55, CSng(e33(3, 3)))
        FilePut(55, CSng(ed3(1, 1)))
        FilePut(55, CSng(ed3(1, 2)))
        FilePut(55, CSng(ed3(1, 3)))
        FilePut(55, CSng(ed3(2, 1)))
        FilePut(55, CSng(ed3(2, 2)))
        FilePut(55, CSng(ed3(2, 3)))
        FilePut(55, CSng(ed3(3, 1)))
        FilePut(55, CSng(ed3(3, 2)))
        FilePut(55, CSng(ed3(3, 3)))
        For ifa = 1 To nmodes
            FilePut(55, nsm(ifa))
        Next ifa
        pl = 0
        For ifa = 1 To nmodes
            For ifs = 1 To nsm(ifa)
                pl = pl + 1
                FilePut(55, les_plans(pl, 1))
                FilePut(55, les_plans(pl, 2))
                FilePut(55, les_plans(pl, 3))
                FilePut(55, les_directions(pl, 1))
                FilePut(55, les_directions(pl, 2))
                FilePut(55, les_directions(pl, 3))
            Next ifs
        Next ifa
        ' Each per-grain quantity is written as a complete block over all grains before the next
        ' quantity starts.
        For igr = 1 To ngrain
            FilePut(55, CSng(dphi1(igr)))
        Next igr
        For igr = 1 To ngrain
            FilePut(55, CSng(dphi(igr)))
        Next igr
        For igr = 1 To ngrain
            FilePut(55, CSng(dphi2(igr)))
        Next igr
        For igr = 1 To ngrain
            FilePut(55, CSng(wgt(igr)))
        Next igr
        For igr = 1 To ngrain
            FilePut(55, CSng(Taylor_Factor(igr)))
        Next igr
        For igr = 1 To ngrain
            FilePut(55, CSng(Energy_Map(igr)))
        Next igr
        For igr = 1 To ngrain
            FilePut(55, CSng(Omega_1(igr)))
        Next igr
        For igr = 1 To ngrain
            FilePut(55, CSng(Omega_2(igr)))
        Next igr
        For igr = 1 To ngrain
            FilePut(55, CSng(Omega_3(igr)))
        Next igr
        ' Grain stresses go out one deviatoric component at a time, with five blocks of ngrain
        ' values.
        For igr = 1 To ngrain
            FilePut(55, CSng(sg(1, igr)))
        Next igr
        For igr = 1 To ngrain
            FilePut(55, CSng(sg(2, igr)))
        Next igr
        For igr = 1 To ngrain
            FilePut(55, CSng(sg(3, igr)))
        Next igr
        For igr = 1 To ngrain
            FilePut(55, CSng(sg(4, igr)))
        Next igr
        For igr = 1 To ngrain
            FilePut(55, CSng(sg(5, igr)))
        Next igr
        nmod_loc = 0
        nmod_loc = 0
        ' Shear rates and then Tau_S are written system by system, each system followed by all its
        ' grain values.
        For ifa = 1 To nmodes
            For ifs = 1 To nsm(ifa)
                nmod_loc = nmod_loc + 1
                For igr = 1 To ngrain
                    FilePut(55, CSng(gamdot(nmod_loc, igr)))
                Next igr
            Next ifs
        Next ifa
        nmod_loc = 0
        For ifa = 1 To nmodes
            For ifs = 1 To nsm(ifa)
                nmod_loc = nmod_loc + 1
                For igr = 1 To ngrain
                    FilePut(55, CSng(Tau_S(nmod_loc, igr)))
                Next igr
            Next ifs
        Next ifa
        xmfile.Close()
        VPSC_13.Close()
        VPSC_18.Close()
        VPSC_11.Close()
        VPSC_23.Close()
        VPSC_27.Close()
        VPSC_28.Close()
        Finally
        ' FileClose runs whether or not the simulation threw, before any exception leaves the
        ' outer Try.
        FileClose(55)
        End Try

        Console.WriteLine("Job finished")
        Outputbox.AppendText("Job finished")

        Finally
            ' Every stream is closed again here so that each one is also released on an exception.
            ' Closing a stream that was already closed above is allowed by these classes.
            If VPSC_12 IsNot Nothing Then VPSC_12.Close()
            If VPSC_29 IsNot Nothing Then VPSC_29.Close()
            If VPSC_13 IsNot Nothing Then VPSC_13.Close()
            If VPSC_17 IsNot Nothing Then VPSC_17.Close()
            If VPSC_18 IsNot Nothing Then VPSC_18.Close()
            If VPSC_11 IsNot Nothing Then VPSC_11.Close()
            If VPSC_21 IsNot Nothing Then VPSC_21.Close()
            If VPSC_23 IsNot Nothing Then VPSC_23.Close()
            If VPSC_24 IsNot Nothing Then VPSC_24.Close()
            If VPSC_25 IsNot Nothing Then VPSC_25.Close()
            If VPSC_26 IsNot Nothing Then VPSC_26.Close()
            If VPSC_27 IsNot Nothing Then VPSC_27.Close()
            If VPSC_28 IsNot Nothing Then VPSC_28.Close()
            If VPSC_30 IsNot Nothing Then VPSC_30.Close()
            If VPSC_19 IsNot Nothing Then VPSC_19.Close()
            If VPSC_20 IsNot Nothing Then VPSC_20.Close()
            If xmfile IsNot Nothing Then xmfile.Close()
        End Try

    End Sub

End Class
