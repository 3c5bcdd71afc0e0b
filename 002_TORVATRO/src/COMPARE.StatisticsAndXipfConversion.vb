' Converts orientation data from EBSD pixel maps or ORLI point lists into XIPF orientation sets,
' and provides numeric helpers for the incomplete beta function. It also handles the form's panel
' folding, window dragging, maximising and resizing. The beta routines are layered: betai gets its
' prefactor from gammln and its continued fraction from betacf. The window handlers share leX,
' leY, newpoint and leresize, so a drag needs a MouseDown to record the cursor offset before
' MouseMove uses it. Load sets the expanded and collapsed heights that the panel labels later pass
' to repli_Petit_Panel.
Imports TORVATRO.MODULE_TYPE
Imports HDF.PInvoke
Imports HDF5DotNet
Imports LiveCharts.Defaults
Imports Microsoft.Win32
Imports NationalInstruments.DAQmx
Imports System.Math
Partial Public Class COMPARE
    Inherits System.Windows.Forms.Form

    '----- pour deplacer la fenètre
    '-------------------------

    Function betai(a As Single, b As Single, x As Single) As Single
        ' bt holds the prefactor x^a·(1-x)^b/B(a,b), built in log space from gammln so that large
        ' a or b do not overflow.
        Dim bt As Single
        ' At either end x^a or (1-x)^b is zero, so bt is forced to 0 and the log of zero is never
        ' taken; x=0 then yields 0 and x=1 yields 1 - 0 = 1.
        If (x = 0.0 Or x = 1.0) Then
            bt = 0.0
        Else
            bt = exp(gammln(a + b) - gammln(a) - gammln(b) + a * log(x) + b * log(1 - x))
        End If
        ' The fraction is evaluated directly below the switch point (a+1)/(a+b+2), and otherwise
        ' through the symmetry I_x(a,b) = 1 - I_(1-x)(b,a). With a=2 and b=3 the switch is 3/7 ≈
        ' 0.43, so x=0.3 takes the first branch and x=0.6 takes the second, with arguments (3, 2,
        ' 0.4).
        If (x < (a + 1) / (a + b + 2)) Then
            betai = bt * betacf(a, b, x) / a
            betai = betai
        Else
            betai = 1 - bt * betacf(b, a, 1 - x) / b
            betai = betai
        End If
    End Function

    ''' <summary>
    ''' Evaluates the continued fraction of the incomplete beta with Lentz's method: c and d are the
    ''' running numerator and denominator ratios, and h is the product of their updates. Each pass
    ''' of the loop applies one even and one odd term, for at most 100 passes.
    ''' </summary>
    Function betacf(a As Single, b As Single, x As Single) As Single
        Dim m, m2 As Integer
        Dim aa, c, d, del, h, qab, qam, qap As Single
        qab = a + b
        qap = a + 1
        '/* These q's will be used in factors that occur in the
        'coefficients (6.4.6). */
        qam = a - 1.0
        c = 1.0
        '/* First step of Lentz's method. */
        d = 1 - qab * x / qap
        If (Abs(d) < 0.0) Then
            d = 0.0
        End If
        d = 1.0 / d
        h = d
        m = 1
        Do
            m2 = 2 * m
            ' Even coefficient m(b-m)x/((a+2m-1)(a+2m)), since qam+m2 is a-1+2m. For a=2, b=3,
            ' x=0.3 and m=1 this gives 1·2·0.3/(3·4) = 0.05.
            aa = m * (b - m) * x / ((qam + m2) * (a + m2))
            '/* One step (the even one) of the recurrence. */
            d = 1.0 + aa * d
            If (Math.Abs(d) < 0.0) Then
                d = 0.0
            End If
            c = 1.0 + aa / c
            If (Math.Abs(c) < 0.0) Then
                c = 0.0
            End If
            d = 1.0 / d
            h = h * d * c
            ' Odd coefficient -(a+m)(a+b+m)x/((a+2m)(a+1+2m)). It is always negative for positive
            ' a, b and x.
            aa = -((a + m) * (qab + m) * x) / ((a + m2) * (qap + m2))
            '/* Next step of the recurrence (the odd one). */
            d = 1.0 + aa * d
            If (Abs(d) < 0.0) Then
                d = 0.0
            End If
            c = 1.0 + aa / c
            If (Abs(c) < 0.0) Then
                c = 0.0
            End If
            d = 1.0 / d
            del = d * c
            h = h * del
            If (Abs(del - 1.0) < 0.0) Then
                Exit Do
            End If
            m = m + 1
        Loop While (m <= 100)

        betacf = h
    End Function

    Private Sub Btn_videohelp_Click(sender As Object, e As EventArgs) Handles btn_videohelp.Click

    End Sub

    ''' <summary>
    ''' Returns ln Γ(xx) as (x+0.5)·ln(x+5.5) - (x+5.5) plus the log of a six-term series divided by
    ''' x. xx must be positive, because both tmp and the final argument are passed to log.
    ''' </summary>
    Function gammln(xx As Single) As Single
        Dim x, y, tmp, ser As Single
        Dim j As Integer
        ' Only indices 1 to 6 are filled and read; cof(0) stays unused.
        Dim cof(6) As Single
        cof(1) = 76.18009
        cof(2) = -86.50532
        cof(3) = 24.0141
        cof(4) = -1.2317395
        cof(5) = 0.001208651
        cof(6) = -0.0000053952394
        Dim stp As Single
        stp = 2.5066283
        x = xx
        y = x
        tmp = x + 5.5
        tmp = (x + 0.5) * log(tmp) - tmp
        ser = 1.0
        ' y steps from x+1 to x+6, so term j is cof(j)/(x+j).
        For j = 1 To 6
            y = y + 1
            ser = ser + cof(j) / y
        Next
        gammln = tmp + log(stp * ser / x)
    End Function

    Private Sub CB_Convolution_Viet_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Convolution_Viet.CheckedChanged
        If CB_Convolution_Viet.Checked Then
            Panel_best_rot.Enabled = True
        Else
            Panel_best_rot.Enabled = False
        End If
    End Sub

    Private Sub Label_Export_TXT_Click(sender As Object, e As EventArgs) Handles Label_Export_TXT.Click
        ' Each label toggles its panel through repli_Petit_Panel, using the height record that
        ' Load fills in.
        repli_Petit_Panel(Panel_Export_TXT, Panel_Export_TXT_Taille)
    End Sub

    Private Sub Label_Textures_Options_Click(sender As Object, e As EventArgs) Handles Label_Textures_Options.Click
        repli_Petit_Panel(Panel_Textures_Options, Panel_Textures_Options_Taille)
    End Sub

    Private Sub Label_Results_Click(sender As Object, e As EventArgs) Handles Label_Results.Click
        repli_Petit_Panel(Panel_Results, Panel_Results_Taille)
    End Sub

    Private Sub Label_Options_Click(sender As Object, e As EventArgs) Handles Label_Options.Click
        repli_Petit_Panel(Panel_Options, Panel_Options_Taille)
    End Sub

    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs)
        ' Stores the cursor's offset from the form's corner so that MouseMove can keep that same
        ' offset while dragging.
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs)
        If (e.Button = MouseButtons.Left) Then
            newpoint = System.Windows.Forms.Control.MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub

    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
    End Sub

    Private Sub Btn_Small_maxi_Click(sender As Object, e As EventArgs)
        Dim laLargeur, laHauteur As Integer
        ' leresize alternates between clicks. The first click fills the primary screen's working
        ' area from its top-left corner.
        If Not leresize Then
            laLargeur = Screen.PrimaryScreen.WorkingArea.Width
            laHauteur = Screen.PrimaryScreen.WorkingArea.Height
            Me.Location = New Point(0, 0)
            Me.Height = laHauteur
            Me.Width = laLargeur
            leresize = True
        Else
            laHauteur = Screen.FromControl(Me).Bounds.Size.Height
            laLargeur = Screen.FromControl(Me).Bounds.Size.Width
            ' The form shrinks only if it is still within 80 pixels of the screen's full height.
            ' For example, a 1040-pixel form on a 1080-pixel screen differs by 40 and becomes 940
            ' tall, moved 40 pixels right and down.
            If Math.Abs(Me.Height - laHauteur) < 80 Then
                Me.Height -= 100
                Me.Width -= 100
                Me.Location = New Point(Me.Location.X + 40, Me.Location.Y + 40)
            End If
            leresize = False
        End If
    End Sub

    Private Sub btn_resize_MouseMove(sender As Object, e As MouseEventArgs)
        If (e.Button = MouseButtons.Left) Then
            newpoint = System.Windows.Forms.Control.MousePosition
            ' The new size runs from the form's corner to the cursor, so it is only positive while
            ' the cursor stays right of and below that corner.
            Me.Size = New Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)
        End If
    End Sub

    Private Sub COMPARE_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Selects the first item of each combo box, so each of them must be populated at design
        ' time.
        CB_Sample_Sym_Compare.SelectedItem = CB_Sample_Sym_Compare.Items.Item(0)
        CB_method_compare.SelectedItem = CB_method_compare.Items.Item(0)
        Combo_dataset_type_1.SelectedItem = Combo_dataset_type_1.Items.Item(0)
        Combo_dataset_type_2.SelectedItem = Combo_dataset_type_2.Items.Item(0)

        ' These are the expanded (normale) and collapsed (reduite) heights that repli_Petit_Panel
        ' receives for each panel.
        Panel_Options_Taille.normale = 149
        Panel_Textures_Options_Taille.normale = 219
        Panel_Results_Taille.normale = 171
        Panel_Export_TXT_Taille.normale = 95
        Panel_Options_Taille.reduite = 19
        Panel_Textures_Options_Taille.reduite = 19
        Panel_Results_Taille.reduite = 19
        Panel_Export_TXT_Taille.reduite = 19
    End Sub

    Private Function Func_EBSD_to_XIPF(Num_Phase As Integer, L_esbd As EBSD) As XIPF
        '_______________________________________________________________________
        ' Crée un fichier XIPF à partir d'un fichier EBSD pour Plot_DENSITY_PF

        Dim The_New_XIPF As New XIPF
        ' Sxipf is the index of the last filled slot, starting at -1. It therefore equals the
        ' number of kept pixels minus one, and it is the bound used to trim the arrays.
        Dim Sxipf As Integer = -1
        Dim rotation As Single = 0

        The_New_XIPF.Lo_Sample.la_Phase = L_esbd.les_phases(Num_Phase)


        ' The arrays are sized for every pixel, so the count of pixels in the phase must not
        ' exceed nbpix. The unused tail is cut off after the scan.
        ReDim The_New_XIPF.Euler_Phi1(L_esbd.nbpix - 1)
        ReDim The_New_XIPF.Euler_Phi(L_esbd.nbpix - 1)
        ReDim The_New_XIPF.Euler_Phi2(L_esbd.nbpix - 1)
        ReDim The_New_XIPF.Poids(L_esbd.nbpix - 1)
        ReDim The_New_XIPF.current_Map_Value(L_esbd.nbpix - 1)
        ReDim The_New_XIPF.Color_Map(L_esbd.nbpix - 1)

        ' Both branches copy the same angles, scanning X then Y. Only the first branch sets
        ' current_Map_Value to 0 and Color_Map to DodgerBlue; the second leaves those arrays at
        ' their defaults.
        If currentmap Is Nothing Then

            For m_indice1 = 0 To L_esbd.NbpixX - 1
                For m_indice2 = 0 To L_esbd.NbpixY - 1
                    If L_esbd.Phase(m_indice1, m_indice2) = Num_Phase Then
                        Sxipf += 1
                        The_New_XIPF.Euler_Phi1(Sxipf) = L_esbd.Phi1(m_indice1, m_indice2)
                        The_New_XIPF.Euler_Phi(Sxipf) = L_esbd.Phi0(m_indice1, m_indice2)
                        The_New_XIPF.Euler_Phi2(Sxipf) = L_esbd.Phi2(m_indice1, m_indice2) + rotation
                        'prise en compte de la rotation pour les graines.
                        The_New_XIPF.Poids(Sxipf) = 1
                        The_New_XIPF.current_Map_Value(Sxipf) = 0
                        The_New_XIPF.Color_Map(Sxipf) = Color.DodgerBlue
                    End If
                Next
            Next


        Else
            For m_indice1 = 0 To L_esbd.NbpixX - 1
                For m_indice2 = 0 To L_esbd.NbpixY - 1
                    If L_esbd.Phase(m_indice1, m_indice2) = Num_Phase Then
                        Sxipf += 1
                        The_New_XIPF.Euler_Phi1(Sxipf) = L_esbd.Phi1(m_indice1, m_indice2)
                        The_New_XIPF.Euler_Phi(Sxipf) = L_esbd.Phi0(m_indice1, m_indice2)
                        The_New_XIPF.Euler_Phi2(Sxipf) = L_esbd.Phi2(m_indice1, m_indice2) + rotation
                        'prise en compte de la rotation pour les graines.
                        The_New_XIPF.Poids(Sxipf) = 1

                    End If
                Next
            Next
        End If
        ' With no matching pixel only the message is shown, and the arrays keep their
        ' nbpix length.
        If Sxipf < 0 Then
            MsgBox("No data to plot, please check the phase number.")
        Else
            ReDim Preserve The_New_XIPF.Euler_Phi1(Sxipf)
            ReDim Preserve The_New_XIPF.Euler_Phi(Sxipf)
            ReDim Preserve The_New_XIPF.Euler_Phi2(Sxipf)
            ReDim Preserve The_New_XIPF.Poids(Sxipf)
            ReDim Preserve The_New_XIPF.current_Map_Value(Sxipf)
            ReDim Preserve The_New_XIPF.Color_Map(Sxipf)
        End If
        Return The_New_XIPF

    End Function

    Function func_ORLI_to_XIPF(L_orli As ORLI) As XIPF
        '_______________________________________________________________________
        ' Crée un fichier XIPF à partir d'un fichier ORLI  pour Plot_DENSITY_PF

        Dim The_New_XIPF As New XIPF
        Dim rotation As Single = 0

        ' Unlike the EBSD path, every ORLI point is kept with no phase filter. A zero point count
        ' gives ReDim to -1, which leaves the arrays empty and skips the loop.
        The_New_XIPF.Lo_Sample.la_Phase = L_orli.laphase


        ReDim The_New_XIPF.Euler_Phi1(L_orli.nbpoint_orli - 1)
        ReDim The_New_XIPF.Euler_Phi(L_orli.nbpoint_orli - 1)
        ReDim The_New_XIPF.Euler_Phi2(L_orli.nbpoint_orli - 1)
        ReDim The_New_XIPF.Poids(L_orli.nbpoint_orli - 1)
        ReDim The_New_XIPF.current_Map_Value(L_orli.nbpoint_orli - 1)
        ReDim The_New_XIPF.Color_Map(L_orli.nbpoint_orli - 1)

        For m_indice1 = 0 To L_orli.nbpoint_orli - 1
            The_New_XIPF.Euler_Phi1(m_indice1) = L_orli.phi1(m_indice1)
            The_New_XIPF.Euler_Phi(m_indice1) = L_orli.phi0(m_indice1)
            The_New_XIPF.Euler_Phi2(m_indice1) = L_orli.phi2(m_indice1) + rotation
            'prise en compte de la rotation pour les graines.

            The_New_XIPF.Poids(m_indice1) = L_orli.volfrac(m_indice1)

            The_New_XIPF.current_Map_Value(m_indice1) = 1
            The_New_XIPF.Color_Map(m_indice1) = Color.GhostWhite
        Next
        Return The_New_XIPF

    End Function

    ''' <summary>
    ''' Writes the coefficient settings into the controls. NumericUpDown rejects a Value outside its
    ''' Minimum and Maximum with an exception, so each argument must fit its control's range.
    ''' </summary>
    Sub Put_Param_CLMN(lmaxpp As Integer, lmaxi As Integer, isotropic_part As Single, Gauss_Phi As Single, Sample_Symetry As String, boxing As Boolean, Box_Size As Single)
        NUD_rang_pair_Compare.Value = lmaxpp
        NUD_rang_impair_Compare.Value = lmaxi
        NUD_Isotropic_Part_Compare.Value = isotropic_part
        ' A Gaussian width of 0.00001 or less, including 0, leaves the control's current value
        ' unchanged.
        If Gauss_Phi > 0.00001 Then
            NUD_Gauss_Compare.Value = Gauss_Phi
        End If
        ' An empty symmetry string keeps the current selection. The box size is applied only
        ' together with the boxing method.
        If Sample_Symetry <> "" Then Me.CB_Sample_Sym_Compare.SelectedItem = Sample_Symetry
        If boxing Then
            Me.CB_method_compare.SelectedItem = "Boxing + C-coefficients"
            NUD_Box_Compare.Value = Box_Size
        End If
    End Sub

    Private Sub Disable_Param_CLMN()
        ' Disable_Param_CLMN and Enable_Param_CLMN act on the same seven controls, so a control
        ' added to one should be added to the other.
        NUD_rang_pair_Compare.Enabled = False
        NUD_rang_impair_Compare.Enabled = False
        NUD_Isotropic_Part_Compare.Enabled = False
        NUD_Gauss_Compare.Enabled = False
        CB_Sample_Sym_Compare.Enabled = False
        CB_method_compare.Enabled = False
        NUD_Box_Compare.Enabled = False

    End Sub

    Private Sub Enable_Param_CLMN()
        NUD_rang_pair_Compare.Enabled = True
        NUD_rang_impair_Compare.Enabled = True
        NUD_Isotropic_Part_Compare.Enabled = True
        NUD_Gauss_Compare.Enabled = True
        CB_Sample_Sym_Compare.Enabled = True
        CB_method_compare.Enabled = True
        NUD_Box_Compare.Enabled = True
    End Sub

End Class
