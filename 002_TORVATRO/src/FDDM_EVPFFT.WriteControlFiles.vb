' Writes the text input files for an FFT-based crystal plasticity simulation from the form's EBSD
' map, per-phase material data and control settings, and fills the elastic constant boxes from a
' material XML file. write_control_files drives a run: it writes fft.in and microstr.in, then one
' elasticity and one plasticity file per phase, and copies each of these into the Elasticity and
' Plasticity folders under the phase name. Every grid file treats the 2D map as a grid two voxels
' thick, so each pixel is written twice with z = 0 and z = 1, matching the 2 given as the third
' grid size. Streams given to the fft, microstructure, elasticity and plasticity writers are
' closed by the caller, while the ALPHA, THETA, GRAINS, GRID, SIMU and VoxelsInfo writers close
' the stream they receive.
Imports System.IO
Imports System.Math
Imports TORVATRO.Public_Functions

Partial Public Class FDDM_EVPFFT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes into the FDDM_EVPFFT folder under mypath, which must already exist with its
    ''' Elasticity and Plasticity subfolders, or the StreamWriter constructors and FileCopy calls
    ''' throw.
    ''' </summary>
    Private Sub write_control_files()
        'gestion des fichiers texte de controle de la simu : 

        Dim fichier_FFT As New StreamWriter(mypath + "\FDDM_EVPFFT\fft.in") 'fichier control avec parametres porur simu
        ' The main control file comes first; it refers to microstr.in and to the per-phase file
        ' names built in the loop below, so those names must stay in step with write_fichier_fft.
        write_fichier_fft(fichier_FFT)
        fichier_FFT.Close()
        Dim fichier_microstructure As New StreamWriter(mypath + "\FDDM_EVPFFT\microstr.in")
        write_fichier_microstructure(fichier_microstructure)
        fichier_microstructure.Close()

        '--Ecriture des fichiers de loi de comportement avec les variables par defaut pour l'instant
        Dim elas(lo_EBSD.Nbphase - 1) As StreamWriter
        Dim plas(lo_EBSD.Nbphase - 1) As StreamWriter
        For i = 0 To lo_EBSD.Nbphase - 1
            ' File names are 1-based, so phase index 0 gives mat_elas_phase_1.sx, the same name
            ' write_fichier_fft puts in fft.in for phase #1.
            elas(i) = New StreamWriter(mypath + "\FDDM_EVPFFT\mat_elas_phase_" + (i + 1).ToString + ".sx")
            write_fichier_ELASTICITY(elas(i), material(i))
            ' Each writer is closed before FileCopy so the copy sees the fully flushed file.
            elas(i).Close()
            plas(i) = New StreamWriter(mypath + "\FDDM_EVPFFT\mat_plas_phase_" + (i + 1).ToString + ".sx")
            write_fichier_PLASTICITY(plas(i), material(i))
            plas(i).Close()

            ' The copies are named after the phase name with .esx and .psx extensions; FileCopy
            ' overwrites an existing file of the same name.
            FileCopy(mypath + "\FDDM_EVPFFT\mat_elas_phase_" + (i + 1).ToString + ".sx", mypath + "\FDDM_EVPFFT\Elasticity\" + lo_EBSD.les_phases(i).Nom + ".esx")
            FileCopy(mypath + "\FDDM_EVPFFT\mat_plas_phase_" + (i + 1).ToString + ".sx", mypath + "\FDDM_EVPFFT\Plasticity\" + lo_EBSD.les_phases(i).Nom + ".psx")

        Next

    End Sub

    ''' <summary>
    ''' Lays out fft.in as a fixed sequence of value lines followed by their label text, so the line
    ''' order here is the format and must not be changed.
    ''' </summary>
    Private Sub write_fichier_fft(fichier As StreamWriter)
        fichier.WriteLine(lo_EBSD.Nbphase.ToString + "              ! number of phases (nph)")
        ' The third Fourier grid size is fixed at 2, matching the two z layers that
        ' write_fichier_microstructure emits for each pixel.
        fichier.WriteLine(lo_EBSD.NbpixX.ToString + "  " + lo_EBSD.NbpixY.ToString + "  2               ! number of Fourier points (npts1  npts2  npts3)")
        fichier.WriteLine("* name And path of microstructure file (filetext)")
        fichier.WriteLine("microstr.in")
        For pp = 0 To lo_EBSD.Nbphase - 1
            fichier.WriteLine("*INFORMATION ABOUT PHASE #" + (pp + 1).ToString)
            ' A phase flagged as gas writes igas = 1 and two placeholder lines in place of its
            ' crystal file names; any other phase writes igas = 0 and the plasticity file name
            ' before the elasticity file name.
            If material(pp).gas_phase = True Then
                fichier.WriteLine("1                          igas(iph)")
                fichier.WriteLine("* name and path of single crystal files (filecryspl, filecrysel) (dummy if igas(iph)=1)")
                fichier.WriteLine("METTRE LE FICHIER ELASTICITE GAZPHASE.sx")
                fichier.WriteLine("METTRE LE FICHIER PLASTICITE GAZPHASE.sx")

            Else
                fichier.WriteLine("0                          igas(iph)")
                fichier.WriteLine("* name and path of single crystal files (filecryspl, filecrysel) (dummy if igas(iph)=1)")
                fichier.WriteLine("mat_plas_phase_" + (pp + 1).ToString + ".sx")
                fichier.WriteLine("mat_elas_phase_" + (pp + 1).ToString + ".sx")
            End If
        Next
        fichier.WriteLine("*INFORMATION ABOUT TEST CONDITIONS")
        fichier.WriteLine("* boundary conditions")

        ' Each ddl flag is 1 for a velocity gradient component marked known and 0 for unknown;
        ' Integer locals start at 0.
        Dim ddl11, ddl12, ddl13, ddl21, ddl22, ddl23, ddl31, ddl32, ddl33 As Integer
        ddl11 = 0
        ddl12 = 0
        ddl13 = 0
        ddl21 = 0
        ddl22 = 0
        ddl31 = 0
        ddl32 = 0
        ddl33 = 0

        ' A row is read left to right and stops at the first unchecked box: a component is only
        ' flagged known if every earlier box in its row is also checked. For example, with 11
        ' unchecked and 12 checked, the first row is written as 0 0 0.
        If CB_strain_11.Checked = True Then
            ddl11 = 1
            If CB_strain_12.Checked = True Then
                ddl12 = 1
                If CB_strain_13.Checked = True Then
                    ddl13 = 1

                End If

            End If
        End If
        If CB_strain_21.Checked = True Then
            ddl21 = 1
            If CB_strain_22.Checked = True Then
                ddl22 = 1

                If CB_strain_23.Checked = True Then
                    ddl23 = 1
                End If

            End If
        End If

        If CB_strain_31.Checked = True Then
            ddl31 = 1

            If CB_strain_32.Checked = True Then
                ddl32 = 1

                If CB_strain_33.Checked = True Then
                    ddl33 = 1

                End If
            End If
        End If
        fichier.WriteLine(ddl11.ToString + "  " + ddl12.ToString + "  " + ddl13.ToString + "            iudot     |    flag for vel.grad.")
        fichier.WriteLine(ddl21.ToString + "  " + ddl22.ToString + "  " + ddl23.ToString + "                      |    (0:unknown-1:known)")
        fichier.WriteLine(ddl31.ToString + "  " + ddl32.ToString + "  " + ddl33.ToString + "                      |")
        fichier.WriteLine("                             |")
        ' The velocity gradient values are written for all nine components whatever their flags,
        ' in row order.
        fichier.WriteLine(NUD_strain_11.Value.ToString + "  " + NUD_strain_12.Value.ToString + "  " + NUD_strain_13.Value.ToString + "             udot     |    vel.grad.")
        fichier.WriteLine(NUD_strain_21.Value.ToString + "  " + NUD_strain_22.Value.ToString + "  " + NUD_strain_23.Value.ToString + "                      |")
        fichier.WriteLine(NUD_strain_31.Value.ToString + "  " + NUD_strain_32.Value.ToString + "  " + NUD_strain_33.Value.ToString + "                      |")
        fichier.WriteLine("                             |")

        ' The flags are reset and reused for the Cauchy stress block, which has a different shape.
        ddl11 = 0
        ddl12 = 0
        ddl13 = 0
        ddl21 = 0
        ddl22 = 0
        ddl23 = 0
        ddl31 = 0
        ddl32 = 0
        ddl33 = 0

        ' Stress flags use the same left-to-right rule, but only over the upper triangle: three
        ' entries in the first row, two in the second (22, 23) and one in the third (33).
        If CB_stress_11.Checked = True Then
            ddl11 = 1
            If CB_stress_12.Checked = True Then
                ddl12 = 1
                If CB_stress_13.Checked = True Then
                    ddl13 = 1

                End If

            End If
        End If
        If CB_stress_22.Checked = True Then
            ddl22 = 1
            If CB_stress_23.Checked = True Then
                ddl23 = 1

            End If
        End If

        If CB_stress_33.Checked = True Then
            ddl33 = 1


        End If
        ' The stress block is written as 3, 2 and 1 values per line, and its last value line ends
        ' with the @ marker instead of the column bar.
        fichier.WriteLine(ddl11.ToString + "  " + ddl12.ToString + "  " + ddl13.ToString + "             iscau    |    flag for Cauchy")
        fichier.WriteLine(ddl22.ToString + "  " + ddl23.ToString + "                         |    (0:unknown-1:known)")
        fichier.WriteLine(ddl33.ToString + "                            |")
        fichier.WriteLine("                             |")
        fichier.WriteLine(NUD_stress_11.Value.ToString + "  " + NUD_stress_12.Value.ToString + "  " + NUD_stress_13.Value.ToString + "             scauchy  |    Cauchy stress")
        fichier.WriteLine(NUD_stress_22.Value.ToString + "  " + NUD_stress_23.Value.ToString + "                         |")
        fichier.WriteLine(NUD_stress_33.Value.ToString + "                            @")
        fichier.WriteLine("* other ")
        fichier.WriteLine(NUD_eqincr.Value.ToString + "               eqincr (if ictrl>=0) Or tdot (if ictrl=-1)")

        ' The selected radio button gives ictrl: 1 to 6 pick a single strain component in the
        ' order 11, 22, 33, 12, 31, 32, 0 picks the von Mises equivalent and -1 picks tdot. Each
        ' later test overrides the earlier ones, and if none is checked the value stays 0.
        Dim iic As Integer = 0
        If RB_ctrl_11.Checked = True Then iic = 1
        If RB_ctrl_22.Checked = True Then iic = 2
        If RB_ctrl_33.Checked = True Then iic = 3
        If RB_ctrl_12.Checked = True Then iic = 4
        If RB_ctrl_31.Checked = True Then iic = 5
        If RB_ctrl_32.Checked = True Then iic = 6
        If RB_ctrl_VM.Checked = True Then iic = 0
        If RB_ctrl_td.Checked = True Then iic = -1

        fichier.WriteLine(iic.ToString + "               ictrl (1-6: strain comp, 0: VM eq, -1: tdot)")

        fichier.WriteLine("*INFORMATION ABOUT RUN CONDITIONS ")
        fichier.WriteLine(NUD_number_of_timesteps.Value.ToString + "               nsteps")
        fichier.WriteLine(NUD_err.Value.ToString + "               err ")
        fichier.WriteLine(NUD_nbitermax.Value.ToString + "               itmax ")

        ' The same flag is written for both reading initial grain states from STRESS.IN and saving
        ' them to STRESS.OUT, so the two always match.
        Dim icheck = 0
        If CB_initial_stress.Checked = True Then icheck = 1

        fichier.WriteLine(icheck.ToString + "               IRECOVER read grain states from STRESS.IN  (1) or not (0)? ")
        fichier.WriteLine(icheck.ToString + "               ISAVE write grain states In STRESS.OUT (1) Or Not (0)? ")
        ' The update, hardening, texture writing and thermo flags are written as fixed values and
        ' do not come from any control.
        fichier.WriteLine("1               IUPDATE update tex & RVE dim (1) Or Not (0)?")
        fichier.WriteLine("1               IUPHARD")
        fichier.WriteLine("1               IWTEX")
        fichier.WriteLine(NUD_write_VTK.Value.ToString + "                   Writing frequency of output files")
        fichier.WriteLine("0               ITHERMO (if ithermo=1, next line Is filethermo) ")
        fichier.WriteLine("*INFORMATION ABOUT TRANSPORT EQUATION")
        fichier.WriteLine(NUD_epsMachine.Value.ToString + "               SMOOTHING PARAMETER(EPSM)")
        fichier.WriteLine(NUD_courant_number.Value.ToString + "                   COURANT NUMBER(C)")
        fichier.WriteLine("dummy")

    End Sub

    ''' <summary>
    ''' Writes one line per voxel: Euler angles in degrees, then the x, y and z voxel indices, the
    ''' grain number and the phase. z changes fastest, then j, then i, so pixel (0,0) is written for
    ''' z = 0 and z = 1 before pixel (0,1).
    ''' </summary>
    Private Sub write_fichier_microstructure(fichier As StreamWriter)
        For i = 0 To lo_EBSD.NbpixX - 1
            For j = 0 To lo_EBSD.NbpixY - 1
                Dim indice As Integer = j * lo_EBSD.NbpixX + i 'indice du pixel que l'on traite
                For z = 0 To 1
                    ' Angles held in radians are converted by 180/PI, so Phi1 = PI/2 is written as
                    ' 90. The angles are written in the order Phi1, Phi0, Phi2.
                    fichier.WriteLine((lo_EBSD.Phi1(i, j) * 180 / PI).ToString + "  " + (lo_EBSD.Phi0(i, j) * 180 / PI).ToString + "  " + (lo_EBSD.Phi2(i, j) * 180 / PI).ToString + "  " + i.ToString + "  " + j.ToString + "  " + z.ToString + "  " + igrain(i, j).ToString + "   " + lo_EBSD.Phase(i, j).ToString)
                Next
            Next
        Next
    End Sub


    ''' <summary>
    ''' Writes nine Nye tensor components per voxel in row order 11 to 33, with 11, 22, 31 and 32
    ''' written as zero and the others taken from the gnd arrays scaled by 10^6.
    ''' </summary>
    Private Sub write_fichier_ALPHA(fichier As StreamWriter)
        fichier.WriteLine(" Number of Voxels in X, Y and Z")
        fichier.WriteLine(lo_EBSD.NbpixX.ToString + "   " + lo_EBSD.NbpixY.ToString + "    2")
        fichier.WriteLine(" Alpha_ij components 11,12,13,21,22,23,31,32,33 in /m")
        Dim alpha_nul As Single = 0.0
        Dim facteur As Single = 10 ^ 6
        Dim indice As Integer
        For i = 0 To lo_EBSD.NbpixX - 1
            For j = 0 To lo_EBSD.NbpixY - 1
                ' The gnd arrays are flat and indexed row by row in x: with NbpixX = 10, pixel i =
                ' 2, j = 1 reads entry 1*10 + 2 = 12. The same entry is written for both z layers.
                indice = j * lo_EBSD.NbpixX + i
                For z = 0 To 1
                    fichier.WriteLine(alpha_nul.ToString + "   " + (gnd12(indice) * facteur).ToString + "   " + (gnd13(indice) * facteur).ToString + "   " + (gnd21(indice) * facteur).ToString + "   " + alpha_nul.ToString + "   " + (gnd23(indice) * facteur).ToString + "   " + alpha_nul.ToString + "   " + alpha_nul.ToString + "   " + (gnd33(indice) * facteur).ToString)
                Next
            Next
        Next
        ' This writer closes the stream it is given, so the caller must not write to it
        ' afterwards.
        fichier.Close()
    End Sub

    ''' <summary>
    ''' Writes nine components per voxel in the same layout as write_fichier_ALPHA, but only 13, 23
    ''' and 33 are non-zero, taken from the dcl arrays.
    ''' </summary>
    Private Sub write_fichier_THETA(fichier As StreamWriter)
        fichier.WriteLine(" Number of Voxels in X, Y and Z")
        fichier.WriteLine(lo_EBSD.NbpixX.ToString + "   " + lo_EBSD.NbpixY.ToString + "    2")
        fichier.WriteLine(" Theta_ij components 11,12,13,21,22,23,31,32,33 in /m")
        Dim theta_nul As Single = 0.0
        Dim facteur As Single = 10 ^ 6
        ' Squaring gives a scale factor of 10^12, against 10^6 in write_fichier_ALPHA.
        facteur *= facteur
        Dim indice As Integer
        For i = 0 To lo_EBSD.NbpixX - 1
            For j = 0 To lo_EBSD.NbpixY - 1
                indice = j * lo_EBSD.NbpixX + i
                For z = 0 To 1
                    fichier.WriteLine(theta_nul.ToString + "   " + theta_nul.ToString + "   " + (dcl13(indice) * facteur).ToString + "   " + theta_nul.ToString + "   " + theta_nul.ToString + "   " + (dcl23(indice) * facteur).ToString + "   " + theta_nul.ToString + "   " + theta_nul.ToString + "   " + (dcl33(indice) * facteur).ToString)
                Next
            Next
        Next
        fichier.Close()
    End Sub




    ''' <summary>
    ''' Writes the 6x6 stiffness matrix taken from the fourth-order tensor CC in Voigt order 11, 22,
    ''' 33, 23, 13, 12 for both rows and columns, with the phase name appended to the first row. For
    ''' example, row 4, column 4 is CC(1,2,1,2).
    ''' </summary>
    Private Sub write_fichier_ELASTICITY(fichier As StreamWriter, lemat As mater_struct)
        fichier.WriteLine(lemat.anisotrope.ToString + "                    ! anisotrope = 1, isotrope = 0")
        fichier.WriteLine(lemat.CC(0, 0, 0, 0).ToString + "   " + lemat.CC(0, 0, 1, 1).ToString + "   " + lemat.CC(0, 0, 2, 2).ToString + "   " + lemat.CC(0, 0, 1, 2).ToString + "   " + lemat.CC(0, 0, 0, 2).ToString + "   " + lemat.CC(0, 0, 0, 1).ToString + "   " + lemat.name_phase)
        fichier.WriteLine(lemat.CC(1, 1, 0, 0).ToString + "   " + lemat.CC(1, 1, 1, 1).ToString + "   " + lemat.CC(1, 1, 2, 2).ToString + "   " + lemat.CC(1, 1, 1, 2).ToString + "   " + lemat.CC(1, 1, 0, 2).ToString + "   " + lemat.CC(1, 1, 0, 1).ToString)
        fichier.WriteLine(lemat.CC(2, 2, 0, 0).ToString + "   " + lemat.CC(2, 2, 1, 1).ToString + "   " + lemat.CC(2, 2, 2, 2).ToString + "   " + lemat.CC(2, 2, 1, 2).ToString + "   " + lemat.CC(2, 2, 0, 2).ToString + "   " + lemat.CC(2, 2, 0, 1).ToString)
        fichier.WriteLine(lemat.CC(1, 2, 0, 0).ToString + "   " + lemat.CC(1, 2, 1, 1).ToString + "   " + lemat.CC(1, 2, 2, 2).ToString + "   " + lemat.CC(1, 2, 1, 2).ToString + "   " + lemat.CC(1, 2, 0, 2).ToString + "   " + lemat.CC(1, 2, 0, 1).ToString)
        fichier.WriteLine(lemat.CC(0, 2, 0, 0).ToString + "   " + lemat.CC(0, 2, 1, 1).ToString + "   " + lemat.CC(0, 2, 2, 2).ToString + "   " + lemat.CC(0, 2, 1, 2).ToString + "   " + lemat.CC(0, 2, 0, 2).ToString + "   " + lemat.CC(0, 2, 0, 1).ToString)
        fichier.WriteLine(lemat.CC(0, 1, 0, 0).ToString + "   " + lemat.CC(0, 1, 1, 1).ToString + "   " + lemat.CC(0, 1, 2, 2).ToString + "   " + lemat.CC(0, 1, 1, 2).ToString + "   " + lemat.CC(0, 1, 0, 2).ToString + "   " + lemat.CC(0, 1, 0, 1).ToString)
        If lemat.anisotrope = 0 Then
            fichier.WriteLine("1                                  ! anisotrope = 1, isotrope = 0")
        Else
            fichier.WriteLine("0                                  ! anisotrope = 1, isotrope = 0")
        End If
        ' Young's modulus and Poisson's ratio are written on the last line whatever the anisotropy
        ' flag.
        fichier.WriteLine(lemat.Young.ToString + "   " + lemat.Poisson.ToString + "                    ! YOUNG(MPa),NU (V+R/2)")

    End Sub

    ''' <summary>
    ''' Grain Euler angles are read from GrEul indices 1 to nbgrain, so GrEul is used as a 1-based
    ''' array; the comment line is repeated before each grain's angles, and nbgrain = 0 writes only
    ''' the count. The stream is closed here.
    ''' </summary>
    Private Sub write_fichier_GRAINS(fichier As StreamWriter)
        fichier.WriteLine("! Number of grains/phases")
        fichier.WriteLine(nbgrain.ToString)
        For g = 1 To nbgrain
            fichier.WriteLine("! Euler angles of grains/phases i in rad, as many as number of grains")
            fichier.WriteLine(GrEul(g).fi1.ToString + "  " + GrEul(g).fi.ToString + "  " + GrEul(g).fi2.ToString)
        Next
        fichier.Close()
    End Sub

    Private Sub write_fichier_GRID(fichier As StreamWriter)
        fichier.WriteLine("! FFT grid dimension in X,Y,Z")
        fichier.WriteLine(lo_EBSD.NbpixX.ToString + "  " + lo_EBSD.NbpixY.ToString + "  2")
        fichier.WriteLine("! Voxel size in m")
        ' stepX is multiplied by 10^-6 to give metres, so a step of 0.5 gives 5E-07; only the X
        ' step is written.
        fichier.WriteLine((lo_EBSD.stepX * 10 ^ -6).ToString)
        fichier.Close()
    End Sub

    Private Sub write_fichier_LOADING(fichier As StreamWriter)
    End Sub

    ''' <summary>
    ''' Writes the single crystal slip file for one material: a header with crystal structure, axes
    ''' and mode counts, then for each of the first nmodes modes a name line, four parameter lines
    ''' and nsmx(ss) slip system lines. The caller closes the stream.
    ''' </summary>
    Private Sub write_fichier_PLASTICITY(fichier As StreamWriter, lemat As mater_struct)
        fichier.WriteLine(" SLIP SYSTEMS FOR " + lemat.name_phase + "  " + lemat.cryststruc)
        fichier.WriteLine(lemat.cryststruc + "                icryst")
        fichier.WriteLine(lemat.crystal_axes(0).ToString + "  " + lemat.crystal_axes(1).ToString + "  " + lemat.crystal_axes(2).ToString + "                crystal axes (cdim(i)")
        fichier.WriteLine(lemat.nmodesx.ToString + "             nmodesx (total # of modes listed in the file")
        fichier.WriteLine(lemat.nmodes.ToString + "            nmodes  (# of modes to be used in the calculation")
        ' mode(0) is read before the loop, so nmodes must be at least 1; the rest are appended
        ' with two spaces, giving for example "1  2  3" when nmodes = 3.
        Dim mod_s As String = lemat.mode(0).ToString
        For ss = 1 To lemat.nmodes - 1
            mod_s = mod_s + "  " + lemat.mode(ss).ToString
        Next
        fichier.WriteLine(mod_s + "             mode(i) (label of the modes to be used")
        For ss = 0 To lemat.nmodes - 1
            fichier.WriteLine(lemat.name_mode(ss))
            fichier.WriteLine(lemat.modex(ss).ToString + "   " + lemat.nsmx(ss).ToString + "   " + lemat.nrsx(ss).ToString + "   " + lemat.gamd0x(ss).ToString + "   " + lemat.twshx(ss).ToString + "   " + lemat.isectwx(ss).ToString + "          modex, nsmx, nrsx, gamd0x, twshx, isectwx")
            fichier.WriteLine(lemat.tau0xf(ss).ToString + "   " + lemat.tau0xb(ss).ToString + "   " + lemat.tau1x(ss).ToString + "   " + lemat.thet0(ss).ToString + "   " + lemat.thet1(ss).ToString + "                                        tau0xf,tau0xb,tau1x,thet0,thet1")
            fichier.WriteLine(lemat.hselfx(ss).ToString + "   " + lemat.hlatex(ss).ToString + "   " + lemat.vel0(ss).ToString + "   " + lemat.coefk0(ss).ToString + "          hselfx,hlatex,vel0,coefk0")
            fichier.WriteLine(lemat.eta(ss).ToString + "   " + lemat.burgers(ss).ToString + "   " + lemat.shmod(ss).ToString + "          eta,burgers,shmod")
            ' Every slip system string of the mode is written on its own line, and only the first
            ' carries the SLIP (n-b) label; nsmx(ss) = 12 gives 12 lines.
            For i = 0 To lemat.nsmx(ss) - 1
                If i = 0 Then
                    fichier.WriteLine(lemat.les_SS(ss)(i) + "                     SLIP (n-b) ")
                Else
                    fichier.WriteLine(lemat.les_SS(ss)(i))
                End If
            Next
        Next

    End Sub


    ''' <summary>
    ''' Writes the simulation switches as one comment line followed by one value line per group,
    ''' using "1" for a checked box and "0" otherwise. The stream is closed at the end.
    ''' </summary>
    Private Sub write_fichier_SIMU(fichier As StreamWriter)
        fichier.WriteLine("! Flag for loading : 0 --> no loading (1 static step) / >0 --> loading")

        Dim chaine As String = "0"
        If CB_imposed_loading.Checked = True Then chaine = "1"
        fichier.WriteLine(chaine)
        ' The output format is 2 when the VTK box is unchecked and 3 when it is checked, using the
        ' codes in the header line below, and it is written last on the timestep line.
        chaine = "2" 'flag pour creer un fichier de sortie VTK pour paraview
        If CB_VTK_Files.Checked = True Then chaine = "3"
        Dim chaine2 = "0"
        If CB_TimeStepForce.Checked = True Then chaine2 = "1"
        fichier.WriteLine("! Number of simulation timesteps, forced (1 yes, 0 no), target timestep, max timestep allowed! NbTimesteps,Timestep,Tmax,VTKout, OUtpu format 1 = VTK, 2 = BIN, 3 = VTK+BIN")
        ' The timestep line holds the step count, the forced flag, the target timestep, the
        ' maximum timestep, the output frequency and the format code, in that order.
        fichier.WriteLine(NUD_number_of_timesteps.Value.ToString + "  " + chaine2 + "  " + NUD_timestep.Value.ToString + "  " + NUD_timestep_max.Value.ToString + "  " + NUD_write_VTK.Value.ToString + "  " + chaine)
        fichier.WriteLine("! Field Dislocation Mechanics on/off, Initial Nye on/off, calculate alpha=-curl Lp, transport on/off, epsM")

        Dim chaine3, chaine4, chaine5, chaine6 As String
        chaine3 = "0"
        If CB_FDM_onoff.Checked = True Then chaine3 = "1"
        chaine4 = "0"
        If CB_GND_evpfft.Checked = True Then chaine4 = "1"
        chaine5 = "0"
        If CB_CurlLp.Checked = True Then chaine5 = "1"
        chaine6 = "0"
        If CB_Transport.Checked = True Then chaine6 = "1"
        fichier.WriteLine(chaine3 + "  " + chaine4 + "  " + chaine5 + "  " + chaine6 + "  " + NUD_epsMachine.Value.ToString)


        fichier.WriteLine("! Field Disclination Mechanics on/off, Initial deWit on/off ! FDDM on/off,InTheta on/off")
        ' The string variables are reset and reused for each group, so every flag must be set
        ' again to "0" before its test.
        chaine3 = "0"
        If CB_FDDM_onoff.Checked = True Then chaine3 = "1"
        chaine4 = "0"
        If CB_deWit.Checked = True Then chaine4 = "1"
        fichier.WriteLine(chaine3 + "  " + chaine4)

        fichier.WriteLine("! Crystal Plasticity modelling : run a CP consitutive law if 1, not if 0 !CPevo on/off")
        chaine3 = "0"
        If CB_constitutive_onoff.Checked = True Then
            chaine3 = "1"
        End If
        fichier.WriteLine(chaine3)
        fichier.Close()
    End Sub

    ''' <summary>
    ''' Writes the grain number and phase of each voxel in the same i, j, z order as microstr.in,
    ''' two lines per pixel. The stream is closed here.
    ''' </summary>
    Private Sub write_fichier_VoxelsInfo(fichier As StreamWriter)
        fichier.WriteLine("! Number of voxels in X, Y and Z")
        fichier.WriteLine(lo_EBSD.NbpixX.ToString + "  " + lo_EBSD.NbpixY.ToString + "  2")
        fichier.WriteLine("! Phase/Grain Number and Material number for each voxel")
        Dim indice As Integer
        For i = 0 To lo_EBSD.NbpixX - 1
            For j = 0 To lo_EBSD.NbpixY - 1
                indice = j * lo_EBSD.NbpixX + i
                For z = 0 To 1
                    fichier.WriteLine(igrain(i, j).ToString + "   " + lo_EBSD.Phase(i, j).ToString)
                Next
            Next
        Next
        fichier.Close()
    End Sub


    ''' <summary>
    ''' The material XML is looked up as phases\TORVATRO_&lt;selected name&gt;.xml under mypath.
    ''' </summary>
    Private Sub CB_Material_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Material.SelectedIndexChanged
        ' on doit recuperer le chemin du fichier xml du materiau a ouvrir

        Dim indice As Integer = CB_Material.SelectedIndex
        ' Assumes an item is selected; the file name is built from the displayed text of the
        ' selected item.
        Dim fichier As String = mypath + "\phases\TORVATRO_" + CB_Material.SelectedItem.ToString + ".xml"
        If System.IO.File.Exists(fichier) Then
            Try
                Dim laprop As New Structure_properties
                ' Any exception from reading or parsing the file, or from filling the controls, is
                ' caught and reported in a dialog, and no control is changed by this handler after
                ' the failure.
                laprop = Public_Functions.properties_from_fichier_material(fichier)
                affecte_controls(laprop)
                'affichage des parametres

            Catch ex As Exception
                Dim choix As System.Windows.Forms.DialogResult = New MessageBox("The file: " + CB_Material.SelectedItem.ToString + ".xml could not be read properly.", False, False, "echec").ShowDialog

                If choix = System.Windows.Forms.DialogResult.Yes Then

                ElseIf choix = System.Windows.Forms.DialogResult.No Then

                End If

            End Try       'verification de format du fichier
        Else
            Dim choix As System.Windows.Forms.DialogResult = New MessageBox("The file: " + CB_Material.SelectedItem.ToString + ".xml does not exist.", False, False, "echec").ShowDialog
            If choix = System.Windows.Forms.DialogResult.Yes Then

            ElseIf choix = System.Windows.Forms.DialogResult.No Then

            End If

        End If
    End Sub

    ''' <summary>
    ''' Copies the 6x6 matrix Cijkl into the text boxes named TB_vel followed by the row and column
    ''' digits, so Cijkl(2, 4) goes to TB_vel24.
    ''' </summary>
    Private Sub affecte_controls(laprop As Structure_properties)
        'affecte les constantes elastiques du materiau aux controles du form
        TB_vel00.Text = laprop.Cijkl(0, 0).ToString
        TB_vel01.Text = laprop.Cijkl(0, 1).ToString
        TB_vel02.Text = laprop.Cijkl(0, 2).ToString
        TB_vel03.Text = laprop.Cijkl(0, 3).ToString
        TB_vel04.Text = laprop.Cijkl(0, 4).ToString
        TB_vel05.Text = laprop.Cijkl(0, 5).ToString
        TB_vel10.Text = laprop.Cijkl(1, 0).ToString
        TB_vel11.Text = laprop.Cijkl(1, 1).ToString
        TB_vel12.Text = laprop.Cijkl(1, 2).ToString
        TB_vel13.Text = laprop.Cijkl(1, 3).ToString
        TB_vel14.Text = laprop.Cijkl(1, 4).ToString
        TB_vel15.Text = laprop.Cijkl(1, 5).ToString
        TB_vel20.Text = laprop.Cijkl(2, 0).ToString
        TB_vel21.Text = laprop.Cijkl(2, 1).ToString
        TB_vel22.Text = laprop.Cijkl(2, 2).ToString
        TB_vel23.Text = laprop.Cijkl(2, 3).ToString
        TB_vel24.Text = laprop.Cijkl(2, 4).ToString
        TB_vel25.Text = laprop.Cijkl(2, 5).ToString
        TB_vel30.Text = laprop.Cijkl(3, 0).ToString
        TB_vel31.Text = laprop.Cijkl(3, 1).ToString
        TB_vel32.Text = laprop.Cijkl(3, 2).ToString
        TB_vel33.Text = laprop.Cijkl(3, 3).ToString
        TB_vel34.Text = laprop.Cijkl(3, 4).ToString
        TB_vel35.Text = laprop.Cijkl(3, 5).ToString
        TB_vel40.Text = laprop.Cijkl(4, 0).ToString
        TB_vel41.Text = laprop.Cijkl(4, 1).ToString
        TB_vel42.Text = laprop.Cijkl(4, 2).ToString
        TB_vel43.Text = laprop.Cijkl(4, 3).ToString
        TB_vel44.Text = laprop.Cijkl(4, 4).ToString
        TB_vel45.Text = laprop.Cijkl(4, 5).ToString
        TB_vel50.Text = laprop.Cijkl(5, 0).ToString
        TB_vel51.Text = laprop.Cijkl(5, 1).ToString
        TB_vel52.Text = laprop.Cijkl(5, 2).ToString
        TB_vel53.Text = laprop.Cijkl(5, 3).ToString
        TB_vel54.Text = laprop.Cijkl(5, 4).ToString
        TB_vel55.Text = laprop.Cijkl(5, 5).ToString


    End Sub

End Class
