' Prepares a texture calculation. It opens an optional log file whose verbosity comes from a user
' XML options file, writes harmonic coefficient tables to that log, routes pole-density
' symmetrisation by grid type, and fills the per-phase crystal symmetry tables. Ouvrir_Fichier_Log
' calls Read_control_Texture_Options to set Ecriture_Log, and it opens IMP only when that level is
' above 0. The symmetry routines test Ecriture_Log before writing to IMP, so the log must be
' opened before they run. SYMMETRIES_Laue chooses its settings from the Laue group number, and
' SYMMETRIES chooses them from the space group's symmetry code. Both write phase 1 of the shared
' sym tables together with MulZ, lmin, xKc, the Phi limits and Angle_Deso_Max, and both report
' failure through Texturex_Succes.
Imports System.Math
Imports System.Text.RegularExpressions
Imports System.IO
Imports System.Xml
Imports System.Runtime.InteropServices
Imports HDF.PInvoke
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Friend Class Texturex_Fortran
    'POLE DENSITIES ==============================================================================


    'GENERAL RESOURCES =================================================================

    '
    'symmetry pointeurs
    '

    ''' <summary>
    ''' Opens the texture log in DirName_TORVATRO when the log level read from Texture_Options.xml is
    ''' above 0. Otherwise IMP stays unset.
    ''' </summary>
    Private Sub Ouvrir_Fichier_Log()

        ' Reset first, so that only the dialog branch below can report failure; a run with logging
        ' turned off still counts as a success.
        Texturex_Succes = True

        ' Sets Ecriture_Log, which stays -1 when the options file cannot be read, so the log is
        ' then skipped entirely.
        Read_control_Texture_Options()

        If Ecriture_Log > 0 Then
            ' StreamWriter creates the file or overwrites an existing one, so each run starts with
            ' a fresh log.
            Dim nom_new As String = DirName_TORVATRO & "\texture.log"
            ' At most two opens are tried, first texture.log and then texture_1.log; a second
            ' failure makes the method return.
            Do
                Try
                    IMP = New StreamWriter(nom_new)
                Catch ex As Exception
                    Dim mess_txt As String = "An error occured during opening ""texture_log"" file." & vbCrLf & _
                  "The most probable reason is that another process is using the file." & vbCrLf & _
                  "An alternative name ""texture_1.log"" will be used."

                    Dim Resul_MsgB As System.Windows.Forms.DialogResult
                    ' This dialog is the program's own MessageBox class, and its result decides
                    ' whether the fallback name is tried.
                    Dim MsgB As New MessageBox(mess_txt, False, False, "info")

                    Resul_MsgB = MsgB.ShowDialog
                    ' Yes leaves Texturex_Succes True, so execution goes on to the fallback name
                    ' below.
                    Select Case Resul_MsgB
                        Case System.Windows.Forms.DialogResult.Yes
                            'Retry
                        Case System.Windows.Forms.DialogResult.No
                            'Abort
                            Texturex_Succes = False
                        Case System.Windows.Forms.DialogResult.Cancel
                            Texturex_Succes = False
                    End Select

                    ' No and Cancel leave with Texturex_Succes False and IMP unset, and so does a
                    ' failure of texture_1.log itself. Otherwise the next attempt writes
                    ' texture_1.log and Continue Do retries the open.
                    If nom_new = DirName_TORVATRO & "\texture_1.log" Then Texturex_Succes = False
                    If Texturex_Succes = False Then Exit Sub
                    nom_new = DirName_TORVATRO & "\texture_1.log"
                    Continue Do
                End Try
                ' Reached only once the StreamWriter has been created, which ends the retry loop.
                Exit Do
            Loop
            ' The header is written only into a log that actually opened, because every failure
            ' path above returns before this point.
            IMP.WriteLine("          Log file for texture calculation routines")
            IMP.WriteLine("          =========================================")

        End If

    End Sub

    Private Sub Read_control_Texture_Options()

        Ecriture_Log = -1

        Dim texte As String

        Try

            Dim fichier As String = mypath & "\user\Texture_Options.xml"
            Dim lecteur As New StreamReader(fichier)
            texte = lecteur.ReadToEnd
            lecteur.Close()

        Catch ex As Exception

            Exit Sub

        End Try


        Dim valeur_f As Single

        ' The Log_File tag is read into a Single, then CInt rounds it to an Integer using banker's
        ' rounding, e.g. 1.5 gives 2 and 2.5 also gives 2.
        Read_xml_balise_single("Log_File", valeur_f, texte)

        Ecriture_Log = CInt(valeur_f)

    End Sub

    ''' <summary>
    ''' Writes the real parts (Coef_C) and imaginary parts (Coef_CI) to IMP, even orders first (L =
    ''' 4, 6, … up to Lmaxp) and then odd orders from 9 up to lmaxi. Each L block holds MdL(L) pairs
    ''' of rows, one pair per mu, and each row holds L + 1 values, so L = 4 gives 5 values per row.
    ''' Nothing here checks Ecriture_Log, so IMP must already be open when this is called.
    ''' </summary>
    Private Sub Write_log_Coef()

        Dim ic, ics, mu, L, numcol, mumax As Integer

        IMP.WriteLine(" ")
        IMP.WriteLine(" ")
        IMP.WriteLine(" ")
        IMP.WriteLine("            Even C(l,mu,nu) Coefficients")
        IMP.WriteLine("            ============================")
        IMP.WriteLine(" ")
        IMP.WriteLine(" ")
        ' Even orders start at 4; if Lmaxp is below 4 the loop body is skipped and only the
        ' section header is written.
        For L = 4 To Lmaxp Step 2
            Dim Lp As Integer = CInt(L / 2 - 2)
            numcol = L + 1
            mumax = MdL(L)
            IMP.WriteLine(" ")
            IMP.WriteLine("          L = " & L.ToString)
            IMP.WriteLine("          =========")
            'real part======================
            For mu = 1 To mumax
                ic = mu - 1
                IMP.WriteLine(" ")
                ' mu is 1-based in the arrays but printed 0-based, so the first row of each block
                ' reads "mu = 0".
                Dummy_txt = " mu = " & ic.ToString("#0") & " real: "
                For ics = 1 To numcol
                    ' Non-negative values get a leading space in place of a minus sign, which
                    ' keeps the columns aligned. "E3" gives three decimals and a three-digit
                    ' exponent, e.g. 0.5 prints as 5.000E-001 and -0.5 as -5.000E-001.
                    If Coef_C(L, mu, ics) >= 0 Then
                        Dummy_txt &= " " & Coef_C(L, mu, ics).ToString("E3") & " "
                    Else
                        Dummy_txt &= Coef_C(L, mu, ics).ToString("E3") & " "
                    End If
                Next
                IMP.WriteLine(Dummy_txt)
                ' The imaginary-row label is padded so its values line up under the real row
                ' printed just above.
                Dummy_txt = "        imag: "

                For ics = 1 To numcol

                    If Coef_CI(L, mu, ics) >= 0 Then
                        Dummy_txt &= " " & Coef_CI(L, mu, ics).ToString("E3") & " "
                    Else
                        Dummy_txt &= Coef_CI(L, mu, ics).ToString("E3") & " "
                    End If

                Next

                IMP.WriteLine(Dummy_txt)

            Next 'MU
        Next 'L
        '
        IMP.WriteLine(" ")
        IMP.WriteLine(" ")
        IMP.WriteLine(" ")
        IMP.WriteLine("            Odd C(l,mu,nu) Coefficients")
        IMP.WriteLine("            ===========================")
        IMP.WriteLine(" ")
        IMP.WriteLine(" ")
        ' Odd orders start at 9, and they use the same Coef_C and Coef_CI arrays and the same row
        ' layout as the even section; with lmaxi below 9 only the header appears.
        For L = 9 To lmaxi Step 2
            Dim Lp As Integer = CInt(L / 2 - 2)
            numcol = L + 1
            mumax = MdL(L)
            IMP.WriteLine(" ")
            IMP.WriteLine("          L = " & L.ToString)
            IMP.WriteLine("          =========")
            'real part======================
            For mu = 1 To mumax
                ic = mu - 1
                IMP.WriteLine(" ")
                Dummy_txt = " mu = " & ic.ToString("#0") & " real: "
                For ics = 1 To numcol
                    If Coef_C(L, mu, ics) >= 0 Then
                        Dummy_txt &= " " & Coef_C(L, mu, ics).ToString("E3") & " "
                    Else
                        Dummy_txt &= Coef_C(L, mu, ics).ToString("E3") & " "
                    End If
                Next
                IMP.WriteLine(Dummy_txt)
                Dummy_txt = "        imag: "

                For ics = 1 To numcol

                    If Coef_CI(L, mu, ics) >= 0 Then
                        Dummy_txt &= " " & Coef_CI(L, mu, ics).ToString("E3") & " "
                    Else
                        Dummy_txt &= Coef_CI(L, mu, ics).ToString("E3") & " "
                    End If

                Next

                IMP.WriteLine(Dummy_txt)

            Next 'MU

        Next 'L

    End Sub


    '
    'Computation of pole densities from data files harmonic coefficients
    '==================================================================
    '
    Private Sub Read_data_from_JBXfiles()

        Return

    End Sub

    Private Sub Read_data_from_CLMfiles()

        Return

    End Sub

    Private Sub Read_data_from_CLMfiles_JTX()

        Return


    End Sub
    Private Sub Read_data_from_CLMfiles_JTx_convolution()

        Return


    End Sub

    ''' <summary>
    ''' Grille_Standard -1 or 0 sends the data to the irregular-grid symmetrisation and 1 sends it
    ''' to the GR routine; any other value does nothing.
    ''' </summary>
    Private Sub Read_data_From_Xray()
        Select Case Grille_Standard
            Case -1, 0
                Symmetrise_FDP_Irreg()
            Case 1
                Symmetrise_FDP_GR()
        End Select
    End Sub

    Private Sub Read_data_from_ATEXfiles()

        MsgBox("Routine ""Read_data_from_ATEXfiles"" not ready")

    End Sub

    Private Sub lecturefdp()

        MsgBox("Routine ""lecturefdp"" not ready")

    End Sub

    'SYMMETRIES ================================================================
    '
    '
    ' Setting of the texture coefficient symmetries according
    ' to the Laue group number
    '=================================================================================
    '
    Private Sub SYMMETRIES_Laue()

        'We use phase 1
        Dim iph As Integer = 1

        ' Every setting here depends only on la_Phase.Laue_Grp and is stored for phase 1 (iph).
        ' Each branch copies nbsym(iph) 3x3 matrices from one of asym1 to asym6, and all branches
        ' except group 1 also copy as many four-component rows from the matching quat_ table into
        ' symquat. The Phi limits are always replaced by fixed values here, with no way for a
        ' caller to keep its own as in SYMMETRIES.
        Select Case la_Phase.Laue_Grp
            'CASE OF LAUE GROUP 10 = PM-3M
            'CASE OF LAUE GROUP 11 = PM-3
            Case 10, 11
                ' Symm_Cristal receives the same four-letter code as TSym in every branch that
                ' sets them.
                TSym = "CUBI"
                Symm_Cristal = TSym 'for the moment
                MulZ = 1
                lmin = 4
                nbsym(iph) = 24
                xKc = 24

                Phi1_limite = 360
                Phi_limite = 90
                Phi2_limite = 90
                Angle_Deso_Max = 61.5

                ' Loop bounds come from nbsym, so asym1 and quat_Cubique must hold at least 24
                ' rows for the cubic case.
                For i As Integer = 0 To nbsym(iph) - 1
                    For I2 As Integer = 0 To 2
                        For I3 As Integer = 0 To 2
                            sym(iph, i, I2, I3) = asym1(i, I2, I3)
                        Next
                    Next
                Next

                For i As Integer = 0 To nbsym(iph) - 1
                    For I2 As Integer = 0 To 3
                        symquat(iph, i, I2) = quat_Cubique(i, I2)
                    Next

                Next

            ' Hexagonal groups copy 12 rows from asym2 and quat_hexa, with Phi2 limited to 60.
            Case 8, 9
                'CASE OF LAUE GROUP 8 = P6/mmm 
                ' CASE OF LAUE GROUP 9 = P6/m 
                TSym = "HEXA"
                Symm_Cristal = TSym
                lmin = 2
                MulZ = 6

                nbsym(iph) = 12
                xKc = 12

                Phi1_limite = 360
                Phi_limite = 90
                Phi2_limite = 60

                Angle_Deso_Max = 60

                For i As Integer = 0 To nbsym(iph) - 1
                    For I2 As Integer = 0 To 2
                        For I3 As Integer = 0 To 2
                            sym(iph, i, I2, I3) = asym2(i, I2, I3)
                        Next
                    Next
                Next

                For i As Integer = 0 To nbsym(iph) - 1
                    For I2 As Integer = 0 To 3
                        symquat(iph, i, I2) = quat_hexa(i, I2)
                    Next

                Next

            ' Trigonal groups read the same asym2 and quat_hexa tables as the hexagonal case but
            ' copy only their first 6 rows, with Phi2 limited to 120.
            Case 6, 7
                '----------------------------------------------------------------
                ' RHOMBOHEDRAL AND TRIGONAL SYMMETRIES
                '------------------------------------------------------------
                ' CASE OF LAUE GROUP 6 = P-3M
                '  CASE OF LAUE GROUP 7 = P-3
                TSym = "TRIG" 'for contiguity with TORVATRO texture program
                Symm_Cristal = TSym

                lmin = 2
                MulZ = 3

                nbsym(iph) = 6
                xKc = 6

                Phi1_limite = 360.0F
                Phi_limite = 90
                Phi2_limite = 120

                Angle_Deso_Max = 60

                For i As Integer = 0 To nbsym(iph) - 1
                    For I2 As Integer = 0 To 2
                        For I3 As Integer = 0 To 2
                            sym(iph, i, I2, I3) = asym2(i, I2, I3)
                        Next
                    Next
                Next

                For i As Integer = 0 To nbsym(iph) - 1
                    For I2 As Integer = 0 To 3
                        symquat(iph, i, I2) = quat_hexa(i, I2)
                    Next

                Next

                '-------------------------------------------------------------
                'TETRAGONAL SYMMETRIES
                '----------------------------------------------------------------
                ' CASE OF LAUE GROUP 4 = P4/mmm
                ' CASE OF LAUE GROUP 5 = P4/m
            Case 4, 5 'UNTESTED ON THIS LAUE GROUP
                TSym = "QUAD"
                Symm_Cristal = TSym
                lmin = 2
                MulZ = 4

                nbsym(iph) = 8
                xKc = 8

                Phi1_limite = 360
                Phi_limite = 90
                Phi2_limite = 90

                Angle_Deso_Max = 90
                For i As Integer = 0 To nbsym(iph) - 1
                    For I2 As Integer = 0 To 2
                        For I3 As Integer = 0 To 2
                            sym(iph, i, I2, I3) = asym3(i, I2, I3)
                        Next
                    Next
                Next
                For i As Integer = 0 To nbsym(iph) - 1
                    For I2 As Integer = 0 To 3
                        symquat(iph, i, I2) = quat_tetra(i, I2)
                    Next

                Next


            ' Orthorhombic copies 4 rows from asym4 and quat_ortho, and widens the limits to 180
            ' for Phi and 360 for Phi2.
            Case 3
                'orthogonal symmetries
                'case of the laue group #3=    pmmm
                TSym = "ORTH"
                Symm_Cristal = TSym
                lmin = 2
                MulZ = 2

                nbsym(iph) = 4

                xKc = 8

                Phi1_limite = 360.0F
                Phi_limite = 180
                Phi2_limite = 360.0F
                Angle_Deso_Max = 90
                For i As Integer = 0 To nbsym(iph) - 1
                    For I2 As Integer = 0 To 2
                        For I3 As Integer = 0 To 2
                            sym(iph, i, I2, I3) = asym4(i, I2, I3)
                        Next
                    Next
                Next

                For i As Integer = 0 To nbsym(iph) - 1
                    For I2 As Integer = 0 To 3
                        symquat(iph, i, I2) = quat_ortho(i, I2)
                    Next
                Next

            ' Monoclinic copies 4 rows from asym5 and quat_mono, with an Angle_Deso_Max of 180.
            Case 2
                'monoclinic symmetries
                TSym = "MONO"
                Symm_Cristal = TSym
                lmin = 2
                MulZ = 1
                nbsym(iph) = 4
                xKc = 4

                Phi1_limite = 360
                Phi_limite = 90
                Phi2_limite = 360.0F
                Angle_Deso_Max = 180

                For i As Integer = 0 To nbsym(iph) - 1
                    For I2 As Integer = 0 To 2
                        For I3 As Integer = 0 To 2
                            sym(iph, i, I2, I3) = asym5(i, I2, I3)
                        Next
                    Next
                Next

                For i As Integer = 0 To nbsym(iph) - 1
                    For I2 As Integer = 0 To 3
                        symquat(iph, i, I2) = quat_mono(i, I2)
                    Next
                Next


            ' The group 1 branch fills only sym, from asym6; TSym, Symm_Cristal, symquat and
            ' Angle_Deso_Max keep whatever values they held before.
            Case 1
                lmin = 2
                MulZ = 1
                nbsym(iph) = 2
                xKc = 2

                Phi1_limite = 360
                Phi_limite = 180
                Phi2_limite = 360.0F

                For i As Integer = 0 To nbsym(iph) - 1
                    For I2 As Integer = 0 To 2
                        For I3 As Integer = 0 To 2
                            sym(iph, i, I2, I3) = asym6(i, I2, I3)
                        Next
                    Next
                Next
            ' For an unknown group only a message is shown; nothing is assigned and
            ' Texturex_Succes is left unchanged, unlike the Case Else in SYMMETRIES.
            Case Else
                MsgBox("The laue class: " & la_Phase.Laue_Grp.ToString & ", of your material is not supported by this sofware.")

        End Select

        ' This routine writes to the log only at level 2 or above, while SYMMETRIES writes from
        ' level 1.
        If Ecriture_Log >= 2 Then
            IMP.WriteLine("                                                                    ")
            IMP.WriteLine("From ""SYMMETRIES_Laue"" routine :                                  ")
            IMP.WriteLine("                                                                    ")

            IMP.WriteLine("    - cell parameters    : " & la_Phase.latt_a.ToString & ", " & la_Phase.Latt_b.ToString & ", " & la_Phase.latt_c.ToString)
            IMP.WriteLine("                           " & la_Phase.latt_al.ToString & ", " & la_Phase.latt_be.ToString & ", " & la_Phase.latt_ga.ToString)
            IMP.WriteLine("    - Space Group Num.   : " & la_Phase.Spatial_Grp.ToString)
            IMP.WriteLine("    - multipicity z axis : " & MulZ.ToString)

            IMP.WriteLine("    - equivalents by sym.: " & nbsym(iph).ToString)

        End If


    End Sub

    ''' <summary>
    ''' Fills the same phase-1 settings as SYMMETRIES_Laue, but chooses them from the symmetry code
    ''' of the material's space group. It fills sym only; symquat, TSym and Symm_Cristal are not
    ''' touched here. A caller can keep its own Phi limits by storing all three as negative numbers
    ''' before the call.
    ''' </summary>
    Private Sub SYMMETRIES()


        ' Each failing branch below clears this flag; the successful branches leave it True.
        Texturex_Succes = True
        Dim iph As Integer = 1

        'setting of the texture coefficient symmetries according
        'to the space group number


        'CASE OF THE SPACE GROUP 198 = P213
        'CASE OF THE SPACE GROUP 200 = PM-3
        'CASE OF THE SPACE GROUP 205 = PA3()
        'CASE OF THE SPACE GROUP 207 = P432
        'CASE OF THE SPACE GROUP 215 = P-43M
        'CASE OF THE SPACE GROUP 221 = PM-3M
        Dim code_Sym As String = les_spaces_groupes(la_Phase.Spatial_Grp - 1).SYM

        ' les_spaces_groupes is indexed from zero by space group number minus one, so group 221
        ' reads entry 220.
        Select Case code_Sym

            'CUBIC SYMMETRIES  ==========================================================================
            Case "O" 'CASE OF THE SPACE GROUPS = 195 TO 199,207 TO 214,221,230
                MulZ = 1
                lmin = 4
                nbsym(iph) = 24

                xKc = 24

                ' Only when all three limits are negative are they kept, as their absolute values,
                ' e.g. -360, -90, -60 become 360, 90, 60. If any one of them is zero or positive,
                ' all three are overwritten with this branch's defaults. Every branch below
                ' repeats this rule.
                If Phi1_limite < 0 And Phi_limite < 0 And Phi2_limite < 0 Then
                    Phi1_limite = Abs(Phi1_limite)
                    Phi_limite = Abs(Phi_limite)
                    Phi2_limite = Abs(Phi2_limite)

                Else
                    Phi1_limite = 360
                    Phi_limite = 90
                    Phi2_limite = 90
                End If

                Angle_Deso_Max = 61.5

                For i As Integer = 0 To nbsym(iph) - 1
                    For i2 As Integer = 0 To 2
                        For I3 As Integer = 0 To 2
                            sym(iph, i, i2, I3) = asym1(i, i2, I3)
                        Next I3
                    Next i2
                Next i

            ' This branch shows the message and clears the flag but assigns nothing else, so MulZ,
            ' nbsym and the limits keep their earlier values.
            Case "T"
                MsgBox("This crystal symmetry is not yet implemented in TORVATRO: " & les_spaces_groupes(la_Phase.Spatial_Grp - 1).SYM)
                Texturex_Succes = False

                'HEXAGONAL SYMMETRIES ==========================================================================
            Case "D6" 'CASE OF THE SPACE GROUPS = 177 TO 182 + 191 TO 194 + 168 TO 174 = D6 Laue group
                lmin = 2
                MulZ = 6

                nbsym(iph) = 12

                xKc = 12

                If Phi1_limite < 0 And Phi_limite < 0 And Phi2_limite < 0 Then
                    Phi1_limite = Abs(Phi1_limite)
                    Phi_limite = Abs(Phi_limite)
                    Phi2_limite = Abs(Phi2_limite)

                Else
                    Phi1_limite = 360
                    Phi_limite = 90
                    Phi2_limite = 60

                End If

                Angle_Deso_Max = 60

                For i As Integer = 0 To nbsym(iph) - 1
                    For i2 As Integer = 0 To 2
                        For I3 As Integer = 0 To 2
                            sym(iph, i, i2, I3) = asym2(i, i2, I3)
                        Next I3
                    Next i2
                Next i

            ' C6 copies half as many rows as D6 (6 of the asym2 rows) and uses a default Phi limit
            ' of 180 instead of 90.
            Case "C6"
                'case of the space group 175 and 176
                lmin = 2
                MulZ = 6

                nbsym(iph) = 6

                xKc = 6

                If Phi1_limite < 0 And Phi_limite < 0 And Phi2_limite < 0 Then
                    Phi1_limite = Abs(Phi1_limite)
                    Phi_limite = Abs(Phi_limite)
                    Phi2_limite = Abs(Phi2_limite)

                Else
                    Phi1_limite = 360
                    Phi_limite = 180
                    Phi2_limite = 60

                End If
                Angle_Deso_Max = 60

                For i As Integer = 0 To nbsym(iph) - 1
                    For i2 As Integer = 0 To 2
                        For I3 As Integer = 0 To 2
                            sym(iph, i, i2, I3) = asym2(i, i2, I3)
                        Next I3
                    Next i2
                Next i
                'TRIGONAL SYMMETRIES ==========================================================================
            Case "D3"
                'case of the space groups 162 TO 165 + 156 TO 161 + 149 TO 155 = D3 Laue group
                lmin = 2
                MulZ = 3

                nbsym(iph) = 6

                xKc = 6

                If Phi1_limite < 0 And Phi_limite < 0 And Phi2_limite < 0 Then
                    Phi1_limite = Abs(Phi1_limite)
                    Phi_limite = Abs(Phi_limite)
                    Phi2_limite = Abs(Phi2_limite)

                Else
                    Phi1_limite = 360
                    Phi_limite = 90
                    Phi2_limite = 120

                End If

                Angle_Deso_Max = 60

                For i As Integer = 0 To nbsym(iph) - 1
                    For i2 As Integer = 0 To 2
                        For I3 As Integer = 0 To 2
                            sym(iph, i, i2, I3) = asym2(i, i2, I3)
                        Next I3
                    Next i2
                Next i


            ' C3 copies only the first 3 rows of asym2, with default limits of 180 for Phi and 120
            ' for Phi2.
            Case "C3"
                'case of the space groups 143 TO 146 = C3 Laue group
                lmin = 2
                MulZ = 3

                nbsym(iph) = 3

                xKc = 3
                If Phi1_limite < 0 And Phi_limite < 0 And Phi2_limite < 0 Then
                    Phi1_limite = Abs(Phi1_limite)
                    Phi_limite = Abs(Phi_limite)
                    Phi2_limite = Abs(Phi2_limite)

                Else
                    Phi1_limite = 360
                    Phi_limite = 180
                    Phi2_limite = 120

                End If

                Angle_Deso_Max = 60

                For i As Integer = 0 To nbsym(iph) - 1
                    For i2 As Integer = 0 To 2
                        For I3 As Integer = 0 To 2
                            sym(iph, i, i2, I3) = asym2(i, i2, I3)
                        Next I3
                    Next i2
                Next i


                'QUADRATIC SYMMETRIES ==========================================================================
            Case "D4"
                'case of the space group 89 TO 142 = D4 Laue group
                lmin = 2
                MulZ = 4

                nbsym(iph) = 8

                xKc = 8
                If Phi1_limite < 0 And Phi_limite < 0 And Phi2_limite < 0 Then
                    Phi1_limite = Abs(Phi1_limite)
                    Phi_limite = Abs(Phi_limite)
                    Phi2_limite = Abs(Phi2_limite)

                Else
                    Phi1_limite = 360
                    Phi_limite = 90
                    Phi2_limite = 90

                End If

                Angle_Deso_Max = 90

                For i As Integer = 0 To nbsym(iph) - 1
                    For i2 As Integer = 0 To 2
                        For I3 As Integer = 0 To 2
                            sym(iph, i, i2, I3) = asym3(i, i2, I3)
                        Next I3
                    Next i2
                Next i

            ' C4 copies the first 4 of the asym3 rows that D4 uses in full, and widens the default
            ' Phi limit to 180.
            Case "C4"
                'case of the space group 75 TO 88 = C4 Laue group
                lmin = 2
                MulZ = 4

                nbsym(iph) = 4

                xKc = 4

                If Phi1_limite < 0 And Phi_limite < 0 And Phi2_limite < 0 Then
                    Phi1_limite = Abs(Phi1_limite)
                    Phi_limite = Abs(Phi_limite)
                    Phi2_limite = Abs(Phi2_limite)

                Else
                    Phi1_limite = 360
                    Phi_limite = 180
                    Phi2_limite = 90

                End If

                Angle_Deso_Max = 90
                For i As Integer = 0 To nbsym(iph) - 1
                    For i2 As Integer = 0 To 2
                        For I3 As Integer = 0 To 2
                            sym(iph, i, i2, I3) = asym3(i, i2, I3)
                        Next I3
                    Next i2
                Next i

                'ORTHORHOMBIC SYMMETRIES ==========================================================================
            Case "D2" 'case of the space group 16 TO 74 = D2 Laue group

                ' D2 defaults Phi2 to 180 and Phi to 90, while the orthorhombic Laue case uses 360
                ' and 180.
                lmin = 2
                MulZ = 2

                nbsym(iph) = 4

                xKc = 4

                If Phi1_limite < 0 And Phi_limite < 0 And Phi2_limite < 0 Then
                    Phi1_limite = Abs(Phi1_limite)
                    Phi_limite = Abs(Phi_limite)
                    Phi2_limite = Abs(Phi2_limite)

                Else
                    Phi1_limite = 360
                    Phi_limite = 90
                    Phi2_limite = 180

                End If
                Angle_Deso_Max = 90
                For i As Integer = 0 To nbsym(iph) - 1
                    For i2 As Integer = 0 To 2
                        For I3 As Integer = 0 To 2
                            sym(iph, i, i2, I3) = asym4(i, i2, I3)
                        Next I3
                    Next i2
                Next i
                'MONOCLINICAL SYMMETRIES ==========================================================================
            Case "C2"
                'case of the space group 3 TO 15 = C2 Laue group
                lmin = 2
                MulZ = 2

                ' C2 copies 2 rows of asym5, while the monoclinic Laue case copies 4.
                nbsym(iph) = 2

                xKc = 2

                If Phi1_limite < 0 And Phi_limite < 0 And Phi2_limite < 0 Then
                    Phi1_limite = Abs(Phi1_limite)
                    Phi_limite = Abs(Phi_limite)
                    Phi2_limite = Abs(Phi2_limite)

                Else
                    Phi1_limite = 360
                    Phi_limite = 180
                    Phi2_limite = 180

                End If

                Angle_Deso_Max = 180

                For i As Integer = 0 To nbsym(iph) - 1
                    For i2 As Integer = 0 To 2
                        For I3 As Integer = 0 To 2
                            sym(iph, i, i2, I3) = asym5(i, i2, I3)
                        Next I3
                    Next i2
                Next i
                'TRICLINIC SYMMETRIES ==========================================================================
            Case "C1"
                '----------------------------------------------------------------
                MsgBox("This crystal symmetry is not yet implemented in TORVATRO: " & les_spaces_groupes(la_Phase.Spatial_Grp - 1).SYM)
                ' The flag is cleared after the message, yet the assignments below still run, so
                ' the triclinic values are in place when the caller sees the failure.
                Texturex_Succes = False

                lmin = 2
                MulZ = 1

                nbsym(iph) = 1

                xKc = 1

                If Phi1_limite < 0 And Phi_limite < 0 And Phi2_limite < 0 Then
                    Phi1_limite = Abs(Phi1_limite)
                    Phi_limite = Abs(Phi_limite)
                    Phi2_limite = Abs(Phi2_limite)

                Else
                    Phi1_limite = 360
                    Phi_limite = 180
                    Phi2_limite = 360

                End If

                Angle_Deso_Max = 180

                For i As Integer = 0 To nbsym(iph) - 1
                    For i2 As Integer = 0 To 2
                        For I3 As Integer = 0 To 2
                            sym(iph, i, i2, I3) = asym6(i, i2, I3)
                        Next I3
                    Next i2
                Next i

            ' Any code not matched above fails the run with a message and leaves every setting
            ' unchanged.
            Case Else
                MsgBox("The Space Group: " & la_Phase.Spatial_Grp.ToString & ", of your material is not supported by this sofware.")
                Texturex_Succes = False
        End Select

        ' IMP is opened only by Ouvrir_Fichier_Log, and only when Ecriture_Log is above 0, so that
        ' call must come first for this output to reach a file.
        If Ecriture_Log >= 1 Then
            IMP.WriteLine("                                                                    ")
            IMP.WriteLine("From ""SYMMETRIES"" routine :                                       ")
            IMP.WriteLine("                                                                    ")

            IMP.WriteLine("    - cell parameters    : " & la_Phase.latt_a.ToString & ", " & la_Phase.Latt_b.ToString & ", " & la_Phase.latt_c.ToString)
            IMP.WriteLine("                           " & la_Phase.latt_al.ToString & ", " & la_Phase.latt_be.ToString & ", " & la_Phase.latt_ga.ToString)
            IMP.WriteLine("    - Space Group Num.   : " & la_Phase.Spatial_Grp.ToString)
            IMP.WriteLine("    - multipicity z axis : " & MulZ.ToString)

            IMP.WriteLine("    - equivalents by sym.: " & nbsym(iph).ToString)

        End If

    End Sub

End Class
