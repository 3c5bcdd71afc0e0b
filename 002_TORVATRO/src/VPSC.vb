' Loads, stores and converts the results of a VPSC simulation kept in a binary file through the
' Visual Basic FileGet and FilePut routines. Read_MORL checks a ten-character origin tag, then
' fills laphase, Lo_Parametre_Global_Simu with its slip families, and one Resultats_Simu per
' orientation set, while keeping running minimum and maximum values in class-level fields. Writing
' is split into three calls that must come in order on one open file number: Write_MORL_Debut
' opens Nom_Fichier and writes the header and parameters, Write_MORL_ORLI appends one set per
' call, and Write_MORL_Fin writes the trailer and closes. Convert_to_ORLI turns one loaded set
' into an ORLI.
Partial Public Class VPSC
    ''' <summary>
    ''' Ten-character tag read at the start of Read_MORL; only the value "SIMULATION" leads to any
    ''' further reading or writing.
    ''' </summary>
    Public Origine As String
    ''' <summary>
    ''' Number of orientation sets; it sizes Lo_Resultats_Simu and is also copied into N_Increments
    ''' when reading.
    ''' </summary>
    Public Nb_Orli As Integer
    Public laphase As Structure_Phase
    ''' <summary>
    ''' Written by Write_MORL_ORLI as the orientation count of every set it appends.
    ''' </summary>
    Public Nb_Grain_orli As Integer

    Public Lo_Parametre_Global_Simu As New Parametre_Global_Simu
    ''' <summary>
    ''' Parameters shared by all orientation sets. Lo_Slip_System holds one entry per family, and
    ''' Nb_total_Slip_Sys is the sum of their system counts.
    ''' </summary>
    Public Structure Parametre_Global_Simu
        Dim Rate_Sensitivite As Single
        Dim Alpha_Interaction As Single
        Dim Hardening_Type As Integer
        Dim Initial_Grain_Shape(,) As Single 'ij: physical coordinate, shape
        Dim Constant_Strain_Path As Integer
        Dim Strain_Increment As Single
        Dim Initial_Vel_Grad_Tensor(,) As Single
        Dim Ihcp As Integer
        Dim N_Increments As Integer
        Dim Calculation_Type As Integer
        Dim Model_Type As Integer
        Dim Bronkhorst_TauSat As Single
        Dim Bronkhorst_h0 As Single
        Dim Bronkhorst_ap As Single
        Dim Cluster_effect As Integer
        Dim Mu_SC As Single
        Dim Shape_Effect As Integer
        Dim Shape_Initial As Integer
        Dim Number_Slip_Families As Integer
        Dim Number_Twin_Families As Integer
        ''' <summary>
        ''' Read_MORL sets this as slip families plus twin families and sizes Lo_Slip_System from
        ''' it.
        ''' </summary>
        Dim Total_Number_Families As Integer
        Dim Nb_total_Slip_Sys As Integer
        Dim Lo_Slip_System() As Slip_System
    End Structure
    Public Lo_Resultats_Simu() As Resultats_Simu
    Public lo_Slip_System() As Slip_System

    ''' <summary>
    ''' Results for one orientation set. The one-dimensional arrays are indexed by orientation from
    ''' 0 to Nb_Orientations - 1, and gamdot and Tau_S are indexed by flattened system number and
    ''' then orientation.
    ''' </summary>
    Public Structure Resultats_Simu
        Dim Velgrad(,) As Single
        Dim Shape(,) As Single
        Dim I_step As Single
        Dim Von_Mises_Strain As Single 'shear invariant of strain rate
        Dim Von_Mises_Stress As Single 'shear invariant of stress rate
        Dim Activ_System As Single
        Dim TWN_Vol_Frac As Single
        Dim Nb_Re_Orientation As Integer
        Dim Slip_Activity As Single
        Dim Av_Slip_in_most_activ As Single
        Dim Stress_Tensor(,) As Single
        Dim Stress_Dev_Tensor(,) As Single
        Dim Strain_Tensor(,) As Single
        Dim Strain_Dev_Tensor(,) As Single
        Dim Nb_Orientations As Integer
        Dim phi1() As Single
        Dim phi0() As Single
        Dim phi2() As Single
        Dim volfrac() As Single
        Dim Taylor_Factor() As Single
        Dim Plastic_Power() As Single
        Dim Plastic_Spin() As Single
        Dim Slip_Sys_Shear(,) As Single ' (size(nb_slip_system_total),size(Nb_Orientations))
        Dim Slip_Sys_Stress(,) As Single
        Dim Omega_1() As Single
        Dim Omega_2() As Single
        Dim Omega_3() As Single
        ''' <summary>
        ''' Row index is the system number counted across families in family order. Read_MORL sizes
        ''' it to 49 rows whatever the real system count is.
        ''' </summary>
        Dim gamdot(,) As Single
        Dim Tau_S(,) As Single
        ''' <summary>
        ''' Read_MORL accumulates ranges in the class-level fields with these names, not in these
        ''' structure fields.
        ''' </summary>
        Dim Euler_Phi1_Max As Single
        Dim Euler_Phi1_Min As Single
        Dim Euler_Phi_Max As Single
        Dim Euler_Phi_Min As Single
        Dim Euler_Phi2_Max As Single
        Dim Euler_Phi2_Min As Single
        Dim Poids_Max As Single
        Dim Poids_Min As Single
        Dim Taylor_Factor_Max As Single
        Dim Taylor_Factor_Min As Single
        Dim Plastic_Power_Max As Single
        Dim Plastic_Power_Min As Single
        Dim Omega_1_Max As Single
        Dim Omega_1_Min As Single
        Dim Omega_2_Max As Single
        Dim Omega_2_Min As Single
        Dim Omega_3_Max As Single
        Dim Omega_3_Min As Single

    End Structure

    ''' <summary>
    ''' One family of systems. Slip_System_Nr is the number of systems in the family and sizes
    ''' Systems_hkluvw.
    ''' </summary>
    Public Structure Slip_System
        Dim Total_Number As Integer
        Dim Shear_Twin As Single
        Dim Slip_tot_nr As Integer 'nr of totoal slip system
        Dim Slip_TWN_nr As Integer
        Dim Slip_Families As Integer
        Dim Slip_TWN_Families As Integer
        Dim Slip_System_Nr As Integer
        Dim Slip_TWN_Families_Shear As Double
        ''' <summary>
        ''' Read_MORL copies the same four constants into every family, because the file holds them
        ''' only once.
        ''' </summary>
        Dim Hardening_Q1 As Single
        Dim Hardening_Q2 As Single
        Dim Hardening_Q3 As Single
        Dim Hardening_Q4 As Single
        Dim Shear_Stress_Plus As Single
        Dim Shear_Stress_Minus As Single
        Dim Systems_hkluvw() As Slip_System_Cryst
    End Structure

    ''' <summary>
    ''' One system given by the integer indices h, k, l and u, v, w. Reading fills the two shear
    ''' stresses, the twin shear and the indices, while writing emits the indices with Shear_rate
    ''' and Stress_rate.
    ''' </summary>
    Public Structure Slip_System_Cryst
        Dim h, k, l, u, v, w As Integer
        Dim Shear_rate As Single
        Dim Stress_rate As Single
        Dim Shear_Stress_Plus As Single
        Dim Shear_Stress_Minus As Single
        Dim Twin_Shear As Single
    End Structure

    ''' <summary>
    ''' Reads from the current position of an already open binary file, so the stream must sit on
    ''' the origin tag when this is called. Each validation failure shows a dialog, and the answer
    ''' given there never changes what happens next.
    ''' </summary>
    Public Sub Read_MORL(ByVal Num_fichier As Integer)
        Dim i, j As Integer
        Dim code As Char
        Origine = ""
        ' Builds the tag one Char at a time from ten reads.
        For i = 0 To 9
            FileGet(Num_fichier, code)
            Origine &= code
        Next
        If Origine = "SIMULATION" Then
            FileGet(Num_fichier, Nb_Orli)
            ' With no sets, only the message is shown and nothing more is read.
            If (Nb_Orli <= 0) Then
                Dim rep As DialogResult = New MessageBox("The number of orientations sets has to be at least equal to 1.", False, False, "echec").ShowDialog()
                If rep = DialogResult.Yes Then 'user clicked on yes
                Else ' click on No or cancel
                End If

            Else

                laphase = New Structure_Phase
                laphase.Read(Num_fichier)
                ' The phase data is read first and then completed from its space group before the
                ' simulation parameters that follow it.
                laphase.rempli_structure_phase_from_space_groupe(laphase.Spatial_Grp)

                With Lo_Parametre_Global_Simu
                    ' The number of increments is not stored separately; it takes the set count.
                    .N_Increments = Nb_Orli
                    FileGet(Num_fichier, .Rate_Sensitivite)
                    FileGet(Num_fichier, .Alpha_Interaction)
                    FileGet(Num_fichier, .Hardening_Type)
                    ' FileGet fills an array with the size it already has, so the 3x3 ReDim makes
                    ' it read exactly nine values. The same sizing-before-reading pattern is used
                    ' for every array below.
                    ReDim .Initial_Grain_Shape(2, 2)
                    FileGet(Num_fichier, .Initial_Grain_Shape)
                    FileGet(Num_fichier, .Constant_Strain_Path)
                    FileGet(Num_fichier, .Strain_Increment)
                    ReDim .Initial_Vel_Grad_Tensor(2, 2)
                    FileGet(Num_fichier, .Initial_Vel_Grad_Tensor)
                    FileGet(Num_fichier, .Ihcp)
                    FileGet(Num_fichier, .Model_Type)
                    FileGet(Num_fichier, .Bronkhorst_TauSat)
                    FileGet(Num_fichier, .Bronkhorst_h0)
                    FileGet(Num_fichier, .Bronkhorst_ap)
                    ' The value is not read from the file; it is set to 0.
                    .Calculation_Type = 0
                    FileGet(Num_fichier, .Cluster_effect)
                    FileGet(Num_fichier, .Mu_SC)
                    FileGet(Num_fichier, .Shape_Effect)
                    FileGet(Num_fichier, .Shape_Initial)
                    ' hardening constants, common to all slip systems
                    Dim Q1, Q2, Q3, Q4 As Double
                    ' Stored once as Double and narrowed to Single when copied into each family's
                    ' Hardening fields.
                    FileGet(Num_fichier, Q1)
                    FileGet(Num_fichier, Q2)
                    FileGet(Num_fichier, Q3)
                    FileGet(Num_fichier, Q4)
                    Dim Nb_Sys, Nb_Slip_Fam, Nb_Total_Fam, Nb_Twin_Fam As Integer
                    FileGet(Num_fichier, Nb_Sys)
                    FileGet(Num_fichier, Nb_Slip_Fam)
                    FileGet(Num_fichier, Nb_Total_Fam)
                    FileGet(Num_fichier, Nb_Twin_Fam)
                    .Total_Number_Families = Nb_Total_Fam
                    ' Example: 3 total families with 1 twin family gives 2 slip families.
                    .Number_Slip_Families = Nb_Total_Fam - Nb_Twin_Fam
                    .Number_Twin_Families = Nb_Twin_Fam
                    ' A count outside 1 to 48 stops reading before any family data is allocated.
                    If .Total_Number_Families <= 0 Or .Total_Number_Families > 48 Then
                        Dim rep As DialogResult = New MessageBox("The number of slip systems is out of range (1 to 48).", False, False, "echec").ShowDialog()
                        If rep = DialogResult.Yes Then 'user clicked on yes
                        Else ' click on No or cancel
                        End If
                        Exit Sub
                    End If

                    ReDim .Lo_Slip_System(.Total_Number_Families - 1)
                    Dim Nb_Sys_Lus As Long = 0
                    Dim Nr_Valide As Boolean = True
                    ' First pass: every family's system count comes before any system record in
                    ' the file. The counts are summed, and a negative count is flagged.
                    For i = 0 To .Total_Number_Families - 1
                        FileGet(Num_fichier, .Lo_Slip_System(i).Slip_System_Nr)
                        If .Lo_Slip_System(i).Slip_System_Nr < 0 Then Nr_Valide = False
                        Nb_Sys_Lus += .Lo_Slip_System(i).Slip_System_Nr
                    Next
                    ' The limit of 49 matches the gamdot and Tau_S rows 0 to 48 used later.
                    ' Example: families of 24 and 24 give 48, which is accepted, while 24 and 26
                    ' give 50, which stops reading.
                    If Not Nr_Valide OrElse Nb_Sys_Lus > 49 Then
                        Dim rep As DialogResult = New MessageBox("The number of slip systems is out of range (1 to 48).", False, False, "echec").ShowDialog()
                        If rep = DialogResult.Yes Then 'user clicked on yes
                        Else ' click on No or cancel
                        End If
                        Exit Sub
                    End If
                    .Nb_total_Slip_Sys = 0

                    ' Second pass. Each system record holds the plus and minus shear stresses, the
                    ' twin shear, and then h, k, l, u, v, w.
                    For i = 0 To .Total_Number_Families - 1
                        .Lo_Slip_System(i).Hardening_Q1 = Q1
                        .Lo_Slip_System(i).Hardening_Q2 = Q2
                        .Lo_Slip_System(i).Hardening_Q3 = Q3
                        .Lo_Slip_System(i).Hardening_Q4 = Q4
                        ' A family with 0 systems gets an empty array, and the inner loop does not
                        ' run.
                        ReDim .Lo_Slip_System(i).Systems_hkluvw(.Lo_Slip_System(i).Slip_System_Nr - 1)
                        For j = 0 To .Lo_Slip_System(i).Slip_System_Nr - 1
                            With .Lo_Slip_System(i).Systems_hkluvw(j)
                                FileGet(Num_fichier, .Shear_Stress_Plus)
                                FileGet(Num_fichier, .Shear_Stress_Minus)
                                FileGet(Num_fichier, .Twin_Shear)
                                FileGet(Num_fichier, .h)
                                FileGet(Num_fichier, .k)
                                FileGet(Num_fichier, .l)
                                FileGet(Num_fichier, .u)
                                FileGet(Num_fichier, .v)
                                FileGet(Num_fichier, .w)
                            End With
                        Next j
                        ' Example: families with 12 and 6 systems give Nb_total_Slip_Sys = 18.
                        .Nb_total_Slip_Sys = .Nb_total_Slip_Sys + .Lo_Slip_System(i).Slip_System_Nr
                    Next
                End With

                ' One slot per set. A slot whose set is skipped keeps Nothing in its arrays, which
                ' Convert_to_ORLI detects.
                ReDim Lo_Resultats_Simu(Nb_Orli - 1)
                ' Extreme starting values, so the first set read replaces them through Math.Max
                ' and Math.Min.
                Poids_Max = -1.0E+20F
                Poids_Min = 1.0E+20F
                Taylor_Factor_Max = -1.0E+20F
                Taylor_Factor_Min = 1.0E+20F
                Plastic_Power_Max = -1.0E+20F
                Plastic_Power_Min = 1.0E+20F
                Omega_1_Max = -1.0E+20F
                Omega_2_Max = -1.0E+20F
                Omega_3_Max = -1.0E+20F
                Omega_1_Min = 1.0E+20F
                Omega_2_Min = 1.0E+20F
                Omega_3_Min = 1.0E+20F

                For I = 0 To Nb_Orli - 1
                    Dim I_Orli As Integer
                    FileGet(Num_fichier, I_Orli)
                    ' Each set must be preceded by its 1-based position: slot 0 needs index 1,
                    ' slot 1 needs index 2. A mismatch stops reading and leaves the later slots
                    ' empty.
                    If Not I + 1 = I_Orli Then
                        Dim rep As DialogResult = New MessageBox("The selected orientations set is not part of this file.", False, False, "echec").ShowDialog()
                        If rep = DialogResult.Yes Then 'user clicked on yes
                        Else ' click on No or cancel
                        End If
                        Exit Sub
                    End If

                    ' Any exception while reading a set moves on to the next set.
                    Try
                        With Lo_Resultats_Simu(I)

                            FileGet(Num_fichier, .I_step)
                            FileGet(Num_fichier, .Nb_Orientations)
                            ' The nine per-orientation Single arrays need 9 x 4 = 36 bytes per
                            ' orientation. Example: 1000 orientations need at least 36000 bytes
                            ' left after the current position, or the set is skipped before any
                            ' allocation.
                            If .Nb_Orientations < 0 OrElse CLng(.Nb_Orientations) * 36L > LOF(Num_fichier) - Loc(Num_fichier) Then
                                Continue For
                            End If
                            ReDim .Velgrad(2, 2)
                            FileGet(Num_fichier, .Velgrad)
                            ReDim .Shape(2, 2)
                            FileGet(Num_fichier, .Shape)
                            FileGet(Num_fichier, .Av_Slip_in_most_activ)
                            FileGet(Num_fichier, .TWN_Vol_Frac)
                            FileGet(Num_fichier, .Nb_Re_Orientation)
                            ReDim .Stress_Tensor(2, 2)
                            ReDim .Stress_Dev_Tensor(2, 2)
                            ReDim .Strain_Tensor(2, 2)
                            ReDim .Strain_Dev_Tensor(2, 2)
                            FileGet(Num_fichier, .Stress_Tensor)
                            FileGet(Num_fichier, .Stress_Dev_Tensor)
                            FileGet(Num_fichier, .Strain_Tensor)
                            FileGet(Num_fichier, .Strain_Dev_Tensor)
                            ' A count of 0 gives empty arrays. Then .Max below throws, and the set
                            ' ends up in the Catch block.
                            ReDim .phi1(.Nb_Orientations - 1)
                            ReDim .phi0(.Nb_Orientations - 1)
                            ReDim .phi2(.Nb_Orientations - 1)
                            ReDim .volfrac(.Nb_Orientations - 1)
                            ReDim .Taylor_Factor(.Nb_Orientations - 1)
                            ReDim .Plastic_Power(.Nb_Orientations - 1)
                            ReDim .Omega_1(.Nb_Orientations - 1)
                            ReDim .Omega_2(.Nb_Orientations - 1)
                            ReDim .Omega_3(.Nb_Orientations - 1)
                            ' Values are stored column by column: all phi1 values, then all phi0
                            ' values, and so on.
                            FileGet(Num_fichier, .phi1)
                            FileGet(Num_fichier, .phi0)
                            FileGet(Num_fichier, .phi2)
                            FileGet(Num_fichier, .volfrac)
                            FileGet(Num_fichier, .Taylor_Factor)
                            FileGet(Num_fichier, .Plastic_Power)
                            FileGet(Num_fichier, .Omega_1)
                            FileGet(Num_fichier, .Omega_2)
                            FileGet(Num_fichier, .Omega_3)

                            ' Merges this set's LINQ Max and Min into class-wide ranges, so after
                            ' the loop they cover every set that reached this point.
                            Euler_Phi1_Max = Math.Max(Euler_Phi1_Max, .phi1.Max)
                            Euler_Phi1_Min = Math.Min(Euler_Phi1_Min, .phi1.Min)
                            Euler_Phi_Max = Math.Max(Euler_Phi_Max, .phi0.Max)
                            Euler_Phi_Min = Math.Min(Euler_Phi_Min, .phi0.Min)
                            Euler_Phi2_Max = Math.Max(Euler_Phi2_Max, .phi2.Max)
                            Euler_Phi2_Min = Math.Min(Euler_Phi2_Min, .phi2.Min)
                            Poids_Max = Math.Max(Poids_Max, .volfrac.Max)
                            Poids_Min = Math.Min(Poids_Min, .volfrac.Min)
                            Taylor_Factor_Max = Math.Max(Taylor_Factor_Max, .Taylor_Factor.Max)
                            Taylor_Factor_Min = Math.Min(Taylor_Factor_Min, .Taylor_Factor.Min)
                            Plastic_Power_Max = Math.Max(Plastic_Power_Max, .Plastic_Power.Max)
                            Plastic_Power_Min = Math.Min(Plastic_Power_Min, .Plastic_Power.Min)
                            Omega_1_Max = Math.Max(Omega_1_Max, .Omega_1.Max)
                            Omega_2_Max = Math.Max(Omega_2_Max, .Omega_2.Max)
                            Omega_3_Max = Math.Max(Omega_3_Max, .Omega_3.Max)
                            Omega_1_Min = Math.Min(Omega_1_Min, .Omega_1.Min)
                            Omega_2_Min = Math.Min(Omega_2_Min, .Omega_2.Min)
                            Omega_3_Min = Math.Min(Omega_3_Min, .Omega_3.Min)

                            ' Always 49 rows; only the first Nb_total_Slip_Sys rows receive data.
                            ReDim .gamdot(48, .Nb_Orientations - 1)
                            ReDim .Tau_S(48, .Nb_Orientations - 1)
                            ' II numbers the systems continuously across families. With families
                            ' of 12 and 6 systems, rows 0 to 11 and then 12 to 17 are filled, and
                            ' for each system all orientations are read one after another.
                            Dim II As Integer = -1
                            For J = 0 To Lo_Parametre_Global_Simu.Total_Number_Families - 1
                                For K = 0 To Lo_Parametre_Global_Simu.Lo_Slip_System(J).Slip_System_Nr - 1
                                    II = II + 1
                                    For M = 0 To .Nb_Orientations - 1
                                        FileGet(Num_fichier, .gamdot(II, M))
                                    Next
                                Next
                            Next
                            ' Reset so that Tau_S uses the same row numbering. Its block follows
                            ' the whole gamdot block.
                            II = -1
                            For J = 0 To Lo_Parametre_Global_Simu.Total_Number_Families - 1
                                For K = 0 To Lo_Parametre_Global_Simu.Lo_Slip_System(J).Slip_System_Nr - 1
                                    II = II + 1
                                    For M = 0 To .Nb_Orientations - 1
                                        FileGet(Num_fichier, .Tau_S(II, M))
                                    Next
                                Next
                            Next

                        End With

                    Catch Mistake As System.Exception
                        ' The stream is not rewound, so the next set's index is read from wherever
                        ' the failure left the position, and the index check decides whether
                        ' reading goes on.
                        Continue For
                    End Try
                Next
            End If
        End If


    End Sub

    ''' <summary>
    ''' Opens Nom_Fichier in binary mode under a fresh number kept in Num_Fichier, then writes the
    ''' header strings, Origine, and for "SIMULATION" the count, phase and parameters. When it
    ''' succeeds it returns with the file still open, so that Write_MORL_ORLI and Write_MORL_Fin can
    ''' continue on Num_Fichier. Every other path closes the file at the end.
    ''' </summary>
    Public Sub Write_MORL_Debut()
        Num_Fichier = FreeFile()
        Dim i, j As Integer
        FileClose(Num_Fichier)
        FileOpen(Num_Fichier, Nom_Fichier, OpenMode.Binary)
        Dim code As String = "ATEXFILE"
        ' Two header strings come before the origin tag; Read_MORL begins its reading at the tag.
        FilePut(Num_Fichier, code)
        code = "CODE_TORVATRO_DEB VPSC"
        FilePut(Num_Fichier, code)

        FilePut(Num_Fichier, Origine)
        If Origine = "SIMULATION" Then
            If (Nb_Orli <= 0) Then
                Dim rep As DialogResult = New MessageBox("The number of orientations sets has to be at least equal to 1.", False, False, "echec").ShowDialog()
                If rep = DialogResult.Yes Then 'user clicked on yes
                ElseIf rep = DialogResult.No Then ' click on No
                ElseIf rep = DialogResult.Cancel Then ' click on cancel
                End If
            Else

                ' The set count is followed by the phase data, in the same order Read_MORL reads
                ' them.
                FilePut(Num_Fichier, Nb_Orli)
                laphase.Write(Num_Fichier)
                ' Parameters are written in this order, and N_Increments and Calculation_Type are
                ' included here.
                With Lo_Parametre_Global_Simu
                    FilePut(Num_Fichier, .Rate_Sensitivite)
                    FilePut(Num_Fichier, .Alpha_Interaction)
                    FilePut(Num_Fichier, .Hardening_Type)
                    FilePut(Num_Fichier, .Initial_Grain_Shape)
                    FilePut(Num_Fichier, .Constant_Strain_Path)
                    FilePut(Num_Fichier, .Strain_Increment)
                    FilePut(Num_Fichier, .N_Increments)
                    FilePut(Num_Fichier, .Calculation_Type)
                    FilePut(Num_Fichier, .Model_Type)
                    FilePut(Num_Fichier, .Bronkhorst_TauSat)
                    FilePut(Num_Fichier, .Bronkhorst_h0)
                    FilePut(Num_Fichier, .Bronkhorst_ap)
                    FilePut(Num_Fichier, .Cluster_effect)
                    FilePut(Num_Fichier, .Mu_SC)
                    FilePut(Num_Fichier, .Shape_Effect)
                    FilePut(Num_Fichier, .Shape_Initial)

                    ' The count is written before it is checked. Outside 1 to 48, only the message
                    ' appears and control falls through to FileClose.
                    FilePut(Num_Fichier, .Number_Slip_Families)
                    If .Number_Slip_Families <= 0 Or .Number_Slip_Families > 48 Then
                        Dim rep As DialogResult = New MessageBox("The number of slip systems is out of range (1 to 48).", False, False, "echec").ShowDialog()
                        If rep = DialogResult.Yes Then 'user clicked on yes
                        ElseIf rep = DialogResult.No Then ' click on No
                        ElseIf rep = DialogResult.Cancel Then ' click on cancel
                        End If
                    Else

                        ' Grows the family array when it is shorter than the count, so that every
                        ' index in the loop exists. Preserve keeps the families already present.
                        If .Lo_Slip_System Is Nothing OrElse .Lo_Slip_System.Length < .Number_Slip_Families Then ReDim Preserve .Lo_Slip_System(.Number_Slip_Families - 1)
                        .Nb_total_Slip_Sys = 0
                        ' Each family record holds the count, four hardening constants,
                        ' Shear_Twin, Total_Number and the two shear stresses, followed by its
                        ' system records.
                        For i = 0 To .Number_Slip_Families - 1
                            FilePut(Num_Fichier, .Lo_Slip_System(i).Slip_System_Nr)
                            FilePut(Num_Fichier, .Lo_Slip_System(i).Hardening_Q1)
                            FilePut(Num_Fichier, .Lo_Slip_System(i).Hardening_Q2)
                            FilePut(Num_Fichier, .Lo_Slip_System(i).Hardening_Q3)
                            FilePut(Num_Fichier, .Lo_Slip_System(i).Hardening_Q4)
                            FilePut(Num_Fichier, .Lo_Slip_System(i).Shear_Twin)
                            FilePut(Num_Fichier, .Lo_Slip_System(i).Total_Number)
                            FilePut(Num_Fichier, .Lo_Slip_System(i).Shear_Stress_Plus)
                            FilePut(Num_Fichier, .Lo_Slip_System(i).Shear_Stress_Minus)
                            ' Sized to the family's count, keeping the existing entries, so that
                            ' the loop below can index every system.
                            ReDim Preserve .Lo_Slip_System(i).Systems_hkluvw(.Lo_Slip_System(i).Slip_System_Nr - 1)
                            For J = 0 To .Lo_Slip_System(i).Slip_System_Nr - 1
                                With .Lo_Slip_System(i).Systems_hkluvw(J)

                                    FilePut(Num_Fichier, .h)
                                    FilePut(Num_Fichier, .k)
                                    FilePut(Num_Fichier, .l)
                                    FilePut(Num_Fichier, .u)
                                    FilePut(Num_Fichier, .v)
                                    FilePut(Num_Fichier, .w)
                                    ' Each system record is its six indices followed by its shear
                                    ' and stress rates.
                                    FilePut(Num_Fichier, .Shear_rate)
                                    FilePut(Num_Fichier, .Stress_rate)
                                End With
                            Next j
                            ' Example: families of 12 and 6 systems leave Nb_total_Slip_Sys at 18.
                            .Nb_total_Slip_Sys = .Nb_total_Slip_Sys + .Lo_Slip_System(i).Slip_System_Nr
                        Next
                        ' Returns with the file open so that sets and the trailer can be appended.
                        Exit Sub
                    End If
                End With
            End If
        End If
        FileClose(Num_Fichier)

    End Sub

    ''' <summary>
    ''' Appends one set at the current position of the open file. Index_Orli is both the index
    ''' written as the label and the slot of Lo_Resultats_Simu that is written.
    ''' </summary>
    Public Sub Write_MORL_ORLI(ByVal Num_Fichier As Integer, ByRef Index_Orli As Integer)
        FilePut(Num_Fichier, Index_Orli)

        FilePut(Num_Fichier, Lo_Resultats_Simu(Index_Orli).I_step)
        ' The orientation count written comes from the class field Nb_Grain_orli, not from the
        ' record's Nb_Orientations.
        FilePut(Num_Fichier, Nb_Grain_orli)
        With Lo_Resultats_Simu(Index_Orli)
            ' FilePut writes each array's elements with the size the array has at that moment.
            FilePut(Num_Fichier, .Velgrad)
            FilePut(Num_Fichier, .Shape)
            FilePut(Num_Fichier, .Von_Mises_Strain)
            FilePut(Num_Fichier, .Von_Mises_Stress)
            FilePut(Num_Fichier, .Activ_System)
            FilePut(Num_Fichier, .TWN_Vol_Frac)
            FilePut(Num_Fichier, .Nb_Re_Orientation)
            FilePut(Num_Fichier, .Slip_Activity)
            FilePut(Num_Fichier, .Av_Slip_in_most_activ)
            FilePut(Num_Fichier, .Stress_Tensor)
            FilePut(Num_Fichier, .Stress_Dev_Tensor)
            FilePut(Num_Fichier, .Strain_Tensor)
            FilePut(Num_Fichier, .Strain_Dev_Tensor)
            ' Per-orientation arrays are written whole, one after another.
            FilePut(Num_Fichier, .phi1)
            FilePut(Num_Fichier, .phi0)
            FilePut(Num_Fichier, .phi2)
            FilePut(Num_Fichier, .volfrac)
            FilePut(Num_Fichier, .Taylor_Factor)
            FilePut(Num_Fichier, .Plastic_Power)
            FilePut(Num_Fichier, .Plastic_Spin)
            ' The two-dimensional shear and stress arrays are written whole after the
            ' per-orientation arrays.
            FilePut(Num_Fichier, .Slip_Sys_Shear)
            FilePut(Num_Fichier, .Slip_Sys_Stress)

        End With
    End Sub

    ''' <summary>
    ''' Writes the two trailer strings and closes the file number opened by Write_MORL_Debut.
    ''' Passing False for flag_message skips the dialog.
    ''' </summary>
    Public Sub Write_MORL_Fin(ByVal Num_Fichier As Integer, ByRef FileName As String, Optional flag_message As Boolean = True)
        Dim code As String = "CODE_TORVATRO_FIN VPSC"
        FilePut(Num_Fichier, code)
        code = "ENDOFFILE_ATEXFILE"
        FilePut(Num_Fichier, code)
        FileClose(Num_Fichier)
        If flag_message = True Then
            Dim rep As DialogResult = New MessageBox(FileName & " file has been created in your working directory, you can now open it", True, True, "succes").ShowDialog()
            If rep = DialogResult.Yes Then
                ' Only a Yes answer opens the new file; any other answer leaves it closed.
                MAIN.OPEN_TORVATRO_FILE(FileName, Nothing)
            ElseIf rep = DialogResult.No Then ' click on No
            ElseIf rep = DialogResult.Cancel Then ' click on cancel
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds an ORLI from one loaded set. Num_Orli is 1-based, so a value of 2 reads slot 1.
    ''' </summary>
    Public Function Convert_to_ORLI(ByRef Num_Orli As Integer) As ORLI
        Dim laorli As New ORLI
        With laorli
            Dim i_orli As Integer = Num_Orli - 1
            .nbpoint_orli = Lo_Resultats_Simu(i_orli).Nb_Orientations
            ' Omega_3 is Nothing when the set was skipped or failed before that array was sized.
            ' The point count then becomes 0, the arrays below are empty, and the copy loop does
            ' not run.
            If Lo_Resultats_Simu(i_orli).Omega_3 Is Nothing Then .nbpoint_orli = 0
            ReDim .phi1(.nbpoint_orli - 1)
            ReDim .phi0(.nbpoint_orli - 1)
            ReDim .phi2(.nbpoint_orli - 1)
            ReDim .volfrac(.nbpoint_orli - 1)
            ' C1 to C5 receive, in order, the Taylor factor, the plastic power and the three Omega
            ' components.
            ReDim .C1(.nbpoint_orli - 1)
            ReDim .C2(.nbpoint_orli - 1)
            ReDim .C3(.nbpoint_orli - 1)
            ReDim .C4(.nbpoint_orli - 1)
            ReDim .C5(.nbpoint_orli - 1)
            ' Copies each orientation's angles, volume fraction and the five per-orientation
            ' values into the matching ORLI arrays.
            For i = 0 To .nbpoint_orli - 1
                .phi1(i) = CSng(Lo_Resultats_Simu(i_orli).phi1(i))
                .phi0(i) = CSng(Lo_Resultats_Simu(i_orli).phi0(i))
                .phi2(i) = CSng(Lo_Resultats_Simu(i_orli).phi2(i))
                .volfrac(i) = CSng(Lo_Resultats_Simu(i_orli).volfrac(i))
                .C1(i) = CSng(Lo_Resultats_Simu(i_orli).Taylor_Factor(i))
                .C2(i) = CSng(Lo_Resultats_Simu(i_orli).Plastic_Power(i))
                .C3(i) = CSng(Lo_Resultats_Simu(i_orli).Omega_1(i))
                .C4(i) = CSng(Lo_Resultats_Simu(i_orli).Omega_2(i))
                .C5(i) = CSng(Lo_Resultats_Simu(i_orli).Omega_3(i))
            Next
            .laphase = New Structure_Phase
            ' The ORLI takes the result of laphase.DeepClone rather than sharing this object's
            ' reference.
            .laphase = Me.laphase.DeepClone()
        End With
        Return laorli
    End Function

End Class
