Imports TORVATRO.Public_Functions
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Threading

Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms

Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports NationalInstruments.DAQmx
Imports System.Speech.Synthesis
Imports System

Imports System.Windows
Imports System.Threading.Thread

Imports Accord.Imaging
Imports Accord.Imaging.Converters

Partial Public Class PROF_Fit_Param
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps the symmetry variant closest to SC2 and returns its misorientation matrix. Each MAT
    ''' row holds nine values, read so that matrix element (r, m) is column r + 3m. The product with
    ''' SC1 is built first, then compared with SC2. With no rows, the zero matrix comes back.
    ''' </summary>
    Private Function desomatrixFromMat(ByRef SC1(,) As Single, ByRef SC2(,) As Single, ByVal MAT As DataTable) As Array
        Dim desoMatrice(2, 2) As Single
        Dim i, imax As Single
        Dim vc As vecteur
        Dim NRJ As Single = 4000
        Dim Trace_Min As Single = 0.9999999
        Dim delta As Single
        Dim TableAxeAngle(3) As Single
        Dim desoMatriceFinale(2, 2) As Single

        imax = MAT.Rows.Count
        Dim matrices(imax, 2, 2) As Single
        Dim matLocporteD(2, 2) As Single
        Dim Trace_Max As Single
        Dim angle As Single
        For i = 0 To imax - 1
            matrices(i, 0, 0) = (Val(MAT.Rows(i)(0)) * SC1(0, 0)) + (Val(MAT.Rows(i)(3)) * SC1(1, 0)) + (Val(MAT.Rows(i)(6)) * SC1(2, 0))
            matrices(i, 0, 1) = (Val(MAT.Rows(i)(0)) * SC1(0, 1)) + (Val(MAT.Rows(i)(3)) * SC1(1, 1)) + (Val(MAT.Rows(i)(6)) * SC1(2, 1))
            matrices(i, 0, 2) = (Val(MAT.Rows(i)(0)) * SC1(0, 2)) + (Val(MAT.Rows(i)(3)) * SC1(1, 2)) + (Val(MAT.Rows(i)(6)) * SC1(2, 2))
            matrices(i, 1, 0) = (Val(MAT.Rows(i)(1)) * SC1(0, 0)) + (Val(MAT.Rows(i)(4)) * SC1(1, 0)) + (Val(MAT.Rows(i)(7)) * SC1(2, 0))
            matrices(i, 1, 1) = (Val(MAT.Rows(i)(1)) * SC1(0, 1)) + (Val(MAT.Rows(i)(4)) * SC1(1, 1)) + (Val(MAT.Rows(i)(7)) * SC1(2, 1))
            matrices(i, 1, 2) = (Val(MAT.Rows(i)(1)) * SC1(0, 2)) + (Val(MAT.Rows(i)(4)) * SC1(1, 2)) + (Val(MAT.Rows(i)(7)) * SC1(2, 2))
            matrices(i, 2, 0) = (Val(MAT.Rows(i)(2)) * SC1(0, 0)) + (Val(MAT.Rows(i)(5)) * SC1(1, 0)) + (Val(MAT.Rows(i)(8)) * SC1(2, 0))
            matrices(i, 2, 1) = (Val(MAT.Rows(i)(2)) * SC1(0, 1)) + (Val(MAT.Rows(i)(5)) * SC1(1, 1)) + (Val(MAT.Rows(i)(8)) * SC1(2, 1))
            matrices(i, 2, 2) = (Val(MAT.Rows(i)(2)) * SC1(0, 2)) + (Val(MAT.Rows(i)(5)) * SC1(1, 2)) + (Val(MAT.Rows(i)(8)) * SC1(2, 2))
        Next
        ' -4 is below the lowest possible rotation trace (-1), so the first row is always
        ' accepted.
        Trace_Max = -4
        For i = 0 To imax - 1
            ' This sums the element-wise products, which is the trace of the variant times SC2
            ' transposed. A rotation's trace is 1 + 2cos(angle), so the largest trace means the
            ' smallest angle. Worked: trace 3 gives 0°, trace 1 gives 90°.
            NRJ = (matrices(i, 0, 0) * SC2(0, 0)) + (matrices(i, 0, 1) * SC2(0, 1)) + (matrices(i, 0, 2) * SC2(0, 2)) + (matrices(i, 1, 0) * SC2(1, 0)) + (matrices(i, 1, 1) * SC2(1, 1)) + (matrices(i, 1, 2) * SC2(1, 2)) + (matrices(i, 2, 0) * SC2(2, 0)) + (matrices(i, 2, 1) * SC2(2, 1)) + (matrices(i, 2, 2) * SC2(2, 2))
            If NRJ > Trace_Max Then
                Trace_Max = NRJ
                For k = 0 To 2
                    matLocporteD(k, 0) = (matrices(i, k, 0) * SC2(0, 0)) + (matrices(i, k, 1) * SC2(0, 1)) + (matrices(i, k, 2) * SC2(0, 2))
                    matLocporteD(k, 1) = (matrices(i, k, 0) * SC2(1, 0)) + (matrices(i, k, 1) * SC2(1, 1)) + (matrices(i, k, 2) * SC2(1, 2))
                    matLocporteD(k, 2) = (matrices(i, k, 0) * SC2(2, 0)) + (matrices(i, k, 1) * SC2(2, 1)) + (matrices(i, k, 2) * SC2(2, 2))
                Next
                vc.X = matLocporteD(1, 2) - matLocporteD(2, 1)
                vc.Y = matLocporteD(2, 0) - matLocporteD(0, 2)
                vc.Z = matLocporteD(0, 1) - matLocporteD(1, 0)
                For j = 0 To 2
                    For k = 0 To 2
                        desoMatriceFinale(j, k) = matLocporteD(j, k)
                    Next
                Next
            End If
        Next
        ' This is cos(angle) from the trace. Rounding can push it just past ±1, and Acos returns
        ' NaN outside [-1, 1], so values beyond 0.9999999 are snapped to ±1.
        delta = (Trace_Max - 1) / 2
        If Abs(delta) > Trace_Min Then
            delta = delta / (Abs(delta))
        End If
        angle = Abs(Acos(delta))

        Return desoMatriceFinale
    End Function
    ''' <summary>
    ''' A zero vector gives 0/0 in Single arithmetic, so every component is NaN; no exception is
    ''' raised.
    ''' </summary>
    Private Function normalisevecteur(ByVal a As Single, ByVal b As Single, ByVal c As Single) As vecteur
        Dim vecteur_ As vecteur
        Dim longueur As Single
        longueur = (a * a) + (b * b) + (c * c)
        longueur = Sqrt(longueur)
        vecteur_.X = a / longueur
        vecteur_.Y = b / longueur
        vecteur_.Z = c / longueur
        Return vecteur_
    End Function
    Private Sub btn_calc_ax_Click(sender As Object, e As EventArgs) Handles btn_calc_ax.Click
        rb_calc_ax.Checked = True
    End Sub
    Private Sub btn_calc_ay_Click(sender As Object, e As EventArgs) Handles btn_calc_ay.Click
        rb_calc_ay.Checked = True
    End Sub


    'Le changement de base , des indices de Miller Bravais en coordonnees cartésiennes s'obtient en considérant 
    '4 axes Ox, Oy, Oz, Ou  base hexagonale plans (0001)i, (-1010)j, (-1100)k  base oCXZ 
    '(euler3=0 euler1=0  euler 2 =120) d'ordre 6 correspond à la symétrie du cristal 
    'tous ces axes sont dans le plan 0001 perpendiculaire à Oz=oC
    'ils passent par le point B
    'Ox  OB=capx* a = axe(-1100) d = jamais exactement sur un atome 
    'Oy = OB rotation Oz +120°   = axe(-1010)
    'Ou = Oz inversion Oy               Ou = axe(1-120) 
    '                                   Ou = Oz rotation 120° axe (1-120) 
    'comparer Ou et Oy OB fixe, orientation opposée 


    'les indices de Miller de [STUVW]  comptés comme les h, k et l  indices de Miller par rapport au parallélèpipède primitif du réseau de Bravais 
    'comptés comme les h, k et l positifs à droite du point B

    'les coordonnée cartesiennes désorientées dans le référentiel du laboratoire
    '[xyz] = Rot_xo*Rot_yo*Rot_zo*[XYZ] *[xyz] en coordonnée cartésiennes
    'BX = 2w + u 
    'BY = 2u + w
    'BZ = w 
    'la différence des deux est correcte pour la direction mais pas la norme 
    'Ox = BY -BX/2

    'vecteur de base de directe correspondance

    Private Sub btn_millerbravais_to_cart_Click(sender As Object, e As EventArgs) Handles btn_millerbravais_to_cart.Click


        ' Any field that CSng cannot parse ends the handler at that point. Boxes filled before the
        ' failure hold the new values, and later ones keep the old values.
        Try
            ' a only scales the third Cartesian component: directions are multiplied by it, plane
            ' normals (scaled as their in-plane part by a*sqrt(3)/2) divided by it. It is 1 for
            ' cubic, c/a for hexagonal.
            Dim a As Single = CSng(tb_calc_ca.Text)
            'cubic=a cosa =1
            'hexa a = ca ca =c/a ratio c/a = alpha
            tb_calc_t.Text = -CSng(tb_calc_u.Text) - CSng(tb_calc_v.Text)
            tb_calc_i.Text = -CSng(tb_calc_h.Text) - CSng(tb_calc_k.Text)

            Dim du As Single
            Dim dv As Single
            Dim dw As Single
            Dim dh As Single
            Dim dk As Single
            Dim dl As Single
            Dim longueur As Single
            du = CSng(tb_calc_u.Text)
            dv = CSng(tb_calc_v.Text)
            dw = CSng(tb_calc_w.Text)
            Dim dx, dy, dz As Single
            Dim dmkx, dmky, dmkl As Single
            ' Converts four-index [u v t w] to three-index: U = 2u + v, V = 2v + u, W = w. Worked:
            ' [2 -1 -1 0] gives [3 0 0].
            dx = (2 * du) + dv
            dy = (2 * dv) + du
            dz = (dw)
            dmkx = dx ' pas de multiplication par kc ck = 1 pour l'instant
            dmky = dy
            dmkl = dz
            tb_calc_MU.Text = dx.ToString
            tb_calc_MV.Text = dy.ToString
            tb_calc_MW.Text = dz.ToString


            'cas des directions [uvtw] Ox = BY -BX/2
            If rb_calc_ax.Checked = True Then ' direction ax1 [2110]
                ' Two layouts are offered: x along the first axis when rb_calc_ax is checked,
                ' otherwise the swapped form. The third component is scaled by the ratio a. Only
                ' the direction survives, since the result is normalised below.
                du = dx - (dy / 2)
                dv = ((dy) * Sqrt(3) / 2)
                dw = (dz * a)
            Else
                du = (((dx) * Sqrt(3) / 2))
                dv = dy - (dx / 2)
                dw = (dz * a)
            End If
            ' Normalising to unit length removes the overall scale, and the result is rounded to 3
            ' decimals. A zero direction gives 0/0, which shows as NaN.
            longueur = Sqrt((du * du) + (dv * dv) + (dw * dw))
            tb_calc_dx.Text = Math.Round(du / longueur, 3).ToString
            tb_calc_dy.Text = Math.Round(dv / longueur, 3).ToString
            tb_calc_dz.Text = Math.Round(dw / longueur, 3).ToString


            'cas des plans : normale = h a1* + k a2* + l c* (base réciproque)

            dh = CSng(tb_calc_h.Text) 'BY -BX Oint = h * Ou
            dk = CSng(tb_calc_k.Text) 'BX+BY  Oint = k * Ov
            dl = CSng(tb_calc_l.Text) ' OZ second axe Oint = l * Ow
            dx = dh
            dy = dk
            dz = dl
            dmkx = dx / (2) ' h = -1 Ou = (-1 2 -1) h = 0 ou 1 u = (1 0 -1) etc….
            dmky = dy / (2)
            dmkl = dz / (2)
            tb_calc_MH.Text = dx.ToString
            tb_calc_MK.Text = dy.ToString
            tb_calc_ML.Text = dz.ToString

            If rb_calc_ax.Checked = True Then ' direction ax1 [2110]
                dh = (((dx) * Sqrt(3) / 2))
                dk = dy + (dx / 2)
                dl = (dz * Sqrt(3) / (2 * a))
            Else
                dh = dx + (dy / 2)
                dk = ((dy) * Sqrt(3) / 2)
                dl = (dz * Sqrt(3) / (2 * a))
            End If
            longueur = Sqrt((dh * dh) + (dk * dk) + (dl * dl))
            tb_calc_px.Text = Math.Round(dh / longueur, 3).ToString
            tb_calc_py.Text = Math.Round(dk / longueur, 3).ToString
            tb_calc_pz.Text = Math.Round(dl / longueur, 3).ToString

            'cas des directions


            du = CSng(tb_calc_u.Text)
            dv = CSng(tb_calc_v.Text)
            dw = CSng(tb_calc_w.Text)
            dx = (2 * du) + dv
            dy = (2 * dv) + du
            dz = (dw)

            ' au millesime près le plan peut etre defini  
            Dim nx, ny, nz As Single
            ' For the reverse conversion, u works out to √3·U and v to √3·(V - U). Everything is
            ' then divided by the largest magnitude, so one index becomes ±1. Worked: [1 0 0]
            ' gives U=2, V=1, which yields u=1, v=-0.5, t=-0.5, w=0. An all-zero input divides by
            ' zero and shows NaN.
            nx = Sqrt(3) * (dx + dy)
            ny = Sqrt(3) * (((-dx) + (2 * dy)))
            nz = Sqrt(3) * (dz)
            'les coordonnées de la direction
            dmkx = (2 * nx - ny) / (3)
            dmky = (2 * ny - nx) / (3)
            dmkl = (nz)
            Dim l_max As Single
            l_max = Math.Max(Abs(dmkx), Abs(dmky))
            l_max = Math.Max(l_max, Abs(dmkl))

            tb_calc_mbu.Text = dmkx / l_max
            tb_calc_mbv.Text = dmky / l_max
            tb_calc_mbt.Text = (-dmkx / l_max - dmky / l_max)
            tb_calc_mbw.Text = dmkl / l_max

            'cas des plans
            dh = CSng(tb_calc_h.Text) 'BY -BX Oint = h * Ou
            dk = CSng(tb_calc_k.Text) 'BX+BY  Oint = k * Ov
            dl = CSng(tb_calc_l.Text) ' OZ second axe Oint = l * Ow             ' normale au plan
            ' au millesime près le plan peut etre defini  
            nx = Sqrt(3) * (dh + dk)
            ny = Sqrt(3) * (((-dh) + (2 * dk)))
            nz = Sqrt(3) * (dl)
            l_max = Math.Max(Abs(nx), Abs(ny))
            l_max = Math.Max(l_max, Abs(nz))

            tb_calc_mbh.Text = nx / l_max
            tb_calc_mbk.Text = ny / l_max
            tb_calc_mbi.Text = (-nx / l_max - ny / l_max)
            tb_calc_mbl.Text = nz / l_max

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Keeps i = -(h + k) whenever h or k loses focus. While either box holds no number CSng
    ''' accepts, i keeps its old value.
    ''' </summary>
    Private Sub tb_calc_h_Validated(sender As Object, e As EventArgs) Handles tb_calc_k.Validated, tb_calc_h.Validated
        Try
            tb_calc_i.Text = -CSng(tb_calc_h.Text) - CSng(tb_calc_k.Text)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub tb_calc_u_Validated(sender As Object, e As EventArgs) Handles tb_calc_v.Validated, tb_calc_u.Validated
        Try
            tb_calc_t.Text = -CSng(tb_calc_u.Text) - CSng(tb_calc_v.Text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs) Handles Label4.MouseDown
        ' Stores the cursor offset from the form's corner on press. The move handler subtracts it
        ' so the form follows the cursor without jumping.
        leX = Control.MousePosition.X - Me.Location.X
        leY = Control.MousePosition.Y - Me.Location.Y
    End Sub
    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs) Handles Label4.MouseMove
        If e.Button = MouseButtons.Left Then
            newpoint = Control.MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub
    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        Me.Close()
        MyBase.Dispose()
    End Sub
    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub
    Private Sub PROF_Fit_Param_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '29 03 2023
        'cette procedure est utilisee à trois endroits
        '1 load PROF_Fit_Param qui dans OLD TORVATRO risque d'avoir creer le fichier projet 
        '2 dans Form1 load si aucun fichier projet n'a été chargé en mode anonymat on travaille dans PROFfit_Param 
        '3 Ouvre_Projet_Load() appelé par ouvre ou crée projet
        'comme les différentes procédures sont appelées dans un thread ici nous veillons à ce qu'il ne se chevauche pas 
        'Utilités 
        'L'intérêt d'avoir PROF_Fit_Param : pour avoir un panneau permanent lorsque l'appli n'a pas de projet
        'fermer un projet sans fermer le programme TORVATRO 
        'Pouvoir créer plusieurs fichiers projet dans une même session du programme TORVATRO
        'traiter les données 1 en appellant Ouvre_projet(projet1) 2 en appellant Ouvre_projet(projet2) objets indépendents
        'parfois il vaut mieux séparer l'envirronent de l'utilisateur boolean  test_anonymous
        Panel_Miller_Taille.normale = 90
        Panel_Miller_Taille.reduite = 19
        Panel_Euler_TAille.normale = 67
        Panel_Euler_TAille.reduite = 19
        Panel_Axis_Taille.normale = 67
        Panel_Axis_Taille.reduite = 19
        Panel_Disor_Taille.normale = 150
        Panel_Disor_Taille.reduite = 19
        Panel_Quaternion_Taille.normale = 67
        Panel_Quaternion_Taille.reduite = 19
        Panel_Hexa_Taille.normale = 237
        Panel_Hexa_Taille.reduite = 19
        Panel_strain_lattice_Taille.normale = 307
        Panel_strain_lattice_Taille.reduite = 19
        Panel_Crystal_Param_Taille.normale = 76
        Panel_Crystal_Param_Taille.reduite = 19
        Panel_disor_sample_Taille.normale = 133
        Panel_disor_sample_Taille.reduite = 19

        'lecture sauvegarde de Panel_Euler
        Panel_Crystal_Param.Height = Panel_Crystal_Param_Taille.normale
        Panel_Miller.Height = Panel_Miller_Taille.normale
        Panel_Euler.Height = Panel_Euler_TAille.normale
        Panel_Axis.Height = Panel_Axis_Taille.normale
        Panel_Quaternion.Height = Panel_Quaternion_Taille.normale
        Panel_Disor.Height = Panel_Disor_Taille.reduite
        Panel_Hexa.Height = Panel_Hexa_Taille.reduite
        Panel_strain_lattice.Height = Panel_strain_lattice_Taille.reduite
        Panel_disor_sample.Height = Panel_disor_sample_Taille.reduite
        ' Selecting item 0 raises the SelectedIndexChanged handlers. They lock the lattice fields
        ' and build LesMatSyms_calc before any calculation can use it.
        CB_crystal_param.SelectedItem = CB_crystal_param.Items(0)
        CB_crystalsym.SelectedItem = CB_crystalsym.Items(0)
        'combo structure
        CB_Structure_calc.SelectedItem = CB_Structure_calc.Items(0)

    End Sub
    Private Sub Label_Hexa_Click(sender As Object, e As EventArgs) Handles Label_Hexa.Click
        repli_Petit_Panel(Panel_Hexa, Panel_Hexa_Taille)
    End Sub
    ''' <summary>
    ''' Every field is re-enabled first, so locks from the previously chosen system do not carry
    ''' over. Each case then copies a into the tied lengths and forces the fixed angles. The
    ''' NumericUpDown ranges must include 90 and 120, or setting Value throws.
    ''' </summary>
    Private Sub CB_crystal_param_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_crystal_param.SelectedIndexChanged
        NUD_aa.Enabled = True
        NUD_bb.Enabled = True
        NUD_cc.Enabled = True
        NUD_al.Enabled = True
        NUD_be.Enabled = True
        NUD_ga.Enabled = True

        Select Case CB_crystal_param.SelectedItem.ToString
            Case "Cubic"
                crystalsym = "Cubic"
                NUD_bb.Value = NUD_aa.Value
                NUD_cc.Value = NUD_aa.Value
                NUD_al.Value = 90
                NUD_be.Value = 90
                NUD_ga.Value = 90

                NUD_bb.Enabled = False
                NUD_cc.Enabled = False
                NUD_al.Enabled = False
                NUD_be.Enabled = False
                NUD_ga.Enabled = False

            Case "Hexagonal"
                crystalsym = "Hexagonal"
                NUD_bb.Value = NUD_aa.Value
                NUD_al.Value = 90
                NUD_be.Value = 90
                NUD_ga.Value = 120

                NUD_bb.Enabled = False
                NUD_al.Enabled = False
                NUD_be.Enabled = False
                NUD_ga.Enabled = False

            Case "Tetragonal"
                crystalsym = "Tetragonal"
                NUD_bb.Value = NUD_aa.Value
                NUD_al.Value = 90
                NUD_be.Value = 90
                NUD_ga.Value = 90

                NUD_bb.Enabled = False
                NUD_al.Enabled = False
                NUD_be.Enabled = False
                NUD_ga.Enabled = False

            Case "Orthorhombic"
                crystalsym = "Orthorhombic"
                NUD_al.Value = 90
                NUD_be.Value = 90
                NUD_ga.Value = 90

                NUD_al.Enabled = False
                NUD_be.Enabled = False
                NUD_ga.Enabled = False

            Case "Monoclinic"
                crystalsym = "Monoclinic"
                NUD_al.Value = 90
                NUD_ga.Value = 90

                NUD_al.Enabled = False
                NUD_ga.Enabled = False

            ' Triclinic frees every field and leaves the current values as they are.
            Case "Triclinic"
                NUD_aa.Enabled = True
                NUD_bb.Enabled = True
                NUD_cc.Enabled = True
                NUD_al.Enabled = True
                NUD_be.Enabled = True
                NUD_ga.Enabled = True

                crystalsym = "Triclinic"

            ' crystalsym keeps its previous value here.
            Case Else
                MsgBox("The symmetry is not supported by this Torvatro version", MsgBoxStyle.Information, "TORVATRO")
        End Select

    End Sub
    Private Sub RB_Input_Fe_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Input_DispGrad.CheckedChanged
        ' Displacement gradient input shows the three lower-triangle boxes and hides the
        ' rotation/strain panel. The other input mode does the reverse.
        If RB_Input_DispGrad.Checked = True Then
            Panel_rot_strain.Visible = False
            TB_10.Visible = True
            TB_20.Visible = True
            TB_21.Visible = True
        Else
            Panel_rot_strain.Visible = True
            TB_10.Visible = False
            TB_20.Visible = False
            TB_21.Visible = False
        End If

    End Sub
    Private Sub Label_Euler_Click(sender As Object, e As EventArgs) Handles Label_Euler.Click
        repli_Petit_Panel(Panel_Euler, Panel_Euler_TAille)
    End Sub
    Private Sub btn_calculate_disor_sample_Click(sender As Object, e As EventArgs) Handles btn_calculate_disor_sample.Click

        Dim ax(3) As Single
        Dim MatRx(2, 2), matRy(2, 2), matRz(2, 2), MAT(2, 2) As Double
        Dim frob_max As Single
        Dim ax_disor As vecteur
        Dim R_L_smpl(2, 2) As Single

        ' The reference orientation comes from zero Euler angles. The sample rotation is compared
        ' against it.
        R_L_smpl = EULER(0, 0, 0)
        ax(0) = 0 : ax(1) = 0 : ax(2) = 1
        ax(3) = NUD_rot_Z.Value
        ' The spin boxes are taken as degrees when RB_deg is checked, otherwise as radians. The
        ' result is converted back the same way below.
        If RB_deg.Checked = True Then
            ax(3) = ax(3) * PI / 180
        End If
        matRz = axeangle_to_mat(ax)


        ax(0) = 0 : ax(1) = 1 : ax(2) = 0
        ax(3) = NUD_rot_Y.Value
        If RB_deg.Checked = True Then
            ax(3) = ax(3) * PI / 180
        End If
        matRy = axeangle_to_mat(ax)

        ax(0) = 1 : ax(1) = 0 : ax(2) = 0
        ax(3) = NUD_rot_X.Value
        If RB_deg.Checked = True Then
            ax(3) = ax(3) * PI / 180
        End If
        MatRx = MULTMAT_DOUBLE(axeangle_to_mat(ax), matRy)

        ' The rotations are nested as Rz with (Rx with Ry). Rotations do not commute, so swapping
        ' the operands changes the result.
        MAT = MULTMAT_DOUBLE(matRz, MatRx)
        ' Copies into Single to match the type of R_L_smpl passed alongside.
        Dim MAT_smpl(2, 2) As Single
        For i = 0 To 2
            For j = 0 To 2
                MAT_smpl(i, j) = (MAT(i, j))
            Next
        Next
        ' The angle and axis come from the symmetry set built by
        ' CB_crystalsym_SelectedIndexChanged. That handler must have run first, as the Load
        ' selection ensures.
        frob_max = DesoFromMat(R_L_smpl, MAT_smpl, LesMatSyms_calc)
        ax_disor = AxeDesoFromMat(R_L_smpl, MAT_smpl, LesMatSyms_calc)
        ax_disor = normalisevecteur(ax_disor.X, ax_disor.Y, ax_disor.Z)
        If RB_deg.Checked = True Then
            frob_max = frob_max * 180 / PI
        End If

        ' With "##.00", an angle below 1 prints without a leading zero. Worked: 0.5 prints as
        ' ".50".
        lbl_disor_sample.Text = "omega = " + frob_max.ToString("##.00") + "°" + vbCrLf +
           "      x = " + ax_disor.X.ToString("0.000") + vbCrLf +
           "      y = " + ax_disor.Y.ToString("0.000") + vbCrLf +
           "      z = " + ax_disor.Z.ToString("0.000")

    End Sub
    Private Sub CB_crystalsym_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_crystalsym.SelectedIndexChanged
        Dim valeur As String = CB_crystalsym.SelectedItem.ToString

        Select Case valeur
            Case "Cubic"
                lasym_calc = "Cubic"
            Case "Hexagonal"
                lasym_calc = "Hexagonal"
            Case "Tetragonal"
                lasym_calc = "Tetragonal"
            Case "Orthorhombic"
                lasym_calc = "Orthorhombic"
            Case "Monoclinic"
                ' Monoclinic uses the orthorhombic symmetry set here.
                lasym_calc = "Orthorhombic"
            Case "Triclinic"
                lasym_calc = "Triclinic"
            ' On an unknown name, lasym_calc keeps its previous value, and the rebuild below still
            ' runs with it.
            Case Else
                MsgBox("The symmetry is not supported by this Torvatro version", MsgBoxStyle.Information, "TORVATRO")
        End Select


        la_phase_courante.hexa_conv = "X_in_A"

        ' The order matters: the space group comes from lasym_calc, then the structure is filled,
        ' then the symmetry matrices are built from that filled phase.
        la_phase_courante.Spatial_Grp = space_group_from_crystal_sym(lasym_calc)
        la_phase_courante.rempli_structure_phase_from_space_groupe(la_phase_courante.Spatial_Grp)

        LesMatSyms_calc = matrices_de_sym(la_phase_courante)

    End Sub
    Private Sub Label37_Click(sender As Object, e As EventArgs) Handles Label37.Click
        repli_Petit_Panel(Panel_disor_sample, Panel_disor_sample_Taille)
    End Sub
    Private Sub Label_Quaternion_Click(sender As Object, e As EventArgs) Handles Label_Quaternion.Click
        repli_Petit_Panel(Panel_Quaternion, Panel_Quaternion_Taille)
    End Sub
    Private Sub Label_axis_Click(sender As Object, e As EventArgs) Handles Label_axis.Click
        repli_Petit_Panel(Panel_Axis, Panel_Axis_Taille)
    End Sub
    Private Sub Label_Disor_Click(sender As Object, e As EventArgs) Handles Label_Disor.Click
        repli_Petit_Panel(Panel_Disor, Panel_Disor_Taille)
    End Sub
    Private Sub Label_crystal_param_Click(sender As Object, e As EventArgs) Handles Label_crystal_param.Click
        repli_Petit_Panel(Panel_Crystal_Param, Panel_Crystal_Param_Taille)
    End Sub
    Private Sub Label_Miller_Click(sender As Object, e As EventArgs) Handles Label_Miller.Click
        repli_Petit_Panel(Panel_Miller, Panel_Miller_Taille)
    End Sub
    Private Sub Label_strain_lattice_Click(sender As Object, e As EventArgs) Handles Label_strain_lattice.Click
        repli_Petit_Panel(Panel_strain_lattice, Panel_strain_lattice_Taille)
    End Sub
End Class
