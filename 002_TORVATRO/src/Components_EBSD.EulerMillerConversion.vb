' Converts texture components between Miller (hkl)[uvw] notation and Bunge-style Euler angles on
' an EBSD component form, and lists the defined components. On load, the controls get their
' defaults and the Euler and Miller panels are placed on the same spot. initgraph reads the shared
' PRM_comp arrays, indexed 0 to nbcomp - 1, and adds one checkable, coloured line per component to
' the list view. actualiseEuler reads the six Miller text boxes and writes the three angle boxes
' in degrees. actualiseMiller does the reverse, so each one overwrites the boxes the other reads.
Partial Public Class Components_EBSD
    Inherits System.Windows.Forms.Form

    '   liste textuelle des composantes
    '   tableaux et variables

    Private Sub Components_EBSD_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Limits the phase selector to the phase count held by lo_EBSD.
        Me.NUDPhase.Maximum = lo_EBSD.Nbphase

        Me.Focus()
        Me.WindowState = FormWindowState.Normal
        ' Index 2 needs the colour-bar list to hold at least three items at load.
        Me.CB_colorbartype.SelectedItem = Me.CB_colorbartype.Items(2)
        Me.ComboBoxColoringBGideal.SelectedItem = Me.ComboBoxColoringBGideal.Items(0)
        Me.CB_SampleSymIdeal.SelectedItem = Me.CB_SampleSymIdeal.Items(0)

        ' Both panels share this location, so they cover the same area of the form.
        Me.panel_euler.Location = New Point(116, 85)
        Me.Panel_miller.Location = New Point(116, 85)

        Me.Panel_miller_fibre.Location = New Point(121, 74)
    End Sub


    Public Sub initgraph()
        '---------------------------------------------------------
        '       affiche liste des composantes
        '---------------------------------------------------------
        Me.TB_ref.Text = ""
        Me.TB_NAME.Text = "ID"
        Me.CB_SampleSymIdeal.SelectedItem = Me.CB_SampleSymIdeal.Items(0)
        ' Items are added and then read back as Items(co), which lines up only if the list view
        ' was empty before the loop. Each line reads like "name: [u v w](h k l) (phi1, Phi, phi2)
        ' misorientation Ph. phase symmetry", with the angles rounded to two decimals.
        For co = 0 To nbcomp - 1
            lastring = PRM_comp_name(co).ToString + ": [" + PRM_comp_uvw(0, co).ToString + " " + PRM_comp_uvw(1, co).ToString + " " + PRM_comp_uvw(2, co).ToString + "](" + PRM_comp_hkl(0, co).ToString + " " + PRM_comp_hkl(1, co).ToString + " " + PRM_comp_hkl(2, co).ToString + ") (" + Math.Round(PRM_comp_eul(0, co), 2).ToString + ", " + Math.Round(PRM_comp_eul(1, co), 2).ToString + ", " + Math.Round(PRM_comp_eul(2, co), 2).ToString + ") " + PRM_comp_misor(co).ToString + " Ph. " + PRM_comp_phase(co).ToString + " " + PRM_comp_sample_sim(co)
            Me.ListView_compo_ebsd.Items.Add(lastring)
            Me.ListView_compo_ebsd.Items(co).ForeColor = PRM_comp_color(co)
            If prm_comp_check(co) = True Then
                Me.ListView_compo_ebsd.Items(co).Checked = True
            End If
        Next
    End Sub

    '----------------------------------------------------------
    '       change format euler <=> miller
    '----------------------------------------------------------
    Private Sub actualiseEuler()
        Dim mh, mk, ml, mu, mv, mw As Single
        ' All six boxes must hold text; otherwise the angle boxes are left unchanged.
        If Me.TB_Mh.Text <> "" And Me.TB_Mk.Text <> "" And Me.TB_Ml.Text <> "" And Me.TB_Mu.Text <> "" And Me.TB_Mv.Text <> "" And Me.TB_Mw.Text <> "" Then

            mh = CSng(Me.TB_Mh.Text)
            mk = CSng(Me.TB_Mk.Text)
            ml = CSng(Me.TB_Ml.Text)

            mu = CSng(Me.TB_Mu.Text)
            mv = CSng(Me.TB_Mv.Text)
            mw = CSng(Me.TB_Mw.Text)

            Dim norm1, norm2 As Single
            ' Normalising maps integer indices of any size to unit vectors, e.g. (1 1 0) becomes
            ' (0.707 0.707 0).
            norm1 = Math.Sqrt((mh * mh) + (mk * mk) + (ml * ml))
            norm2 = Math.Sqrt((mu * mu) + (mv * mv) + (mw * mw))
            Dim mh1, mk1, ml1, mu1, mv1, mw1 As Single
            mh1 = mh / norm1
            mk1 = mk / norm1
            ml1 = ml / norm1
            mu1 = mu / norm2
            mv1 = mv / norm2
            mw1 = mw / norm2

            '---------------------------------------------------------------------
            '   calcul de theta
            Dim phi1, theta, phi2 As Single
            ' Acos of the normalised l component gives Phi between 0 and 180 degrees.
            theta = Math.Acos(ml1)
            Dim sintheta As Single = Math.Sin(theta)
            '-----------------------------------------------------------
            '   calcul de phi1
            If Math.Abs(sintheta) > 0.00001 Then
                ' Atan2 keeps the quadrant, so phi1 and phi2 come back between -180 and 180 degrees.
                ' cos(phi1) sin(theta) is taken from the second column, the cross product of (h k l) and [u v w].
                phi2 = Math.Atan2(mh1, mk1)
                phi1 = Math.Atan2(mw1, (mk1 * mu1) - (mh1 * mv1))
            Else
                phi2 = 0.0
                phi1 = Math.Acos(mu1)
            End If

            Me.TB_P1.Text = Math.Round(phi1 * 180 / Math.PI, 2).ToString
            Me.TB_P0.Text = Math.Round(theta * 180 / Math.PI, 2).ToString
            Me.TB_P2.Text = Math.Round(phi2 * 180 / Math.PI, 2).ToString
        End If
    End Sub


    Private Sub actualiseMiller()
        Dim mh, mk, ml, mu, mv, mw As Single
        If Me.TB_P1.Text <> "" And Me.TB_P0.Text <> "" And Me.TB_P2.Text <> "" Then
            Dim phi1 As Single = CSng(Me.TB_P1.Text) * Math.PI / 180.0
            Dim theta As Single = CSng(Me.TB_P0.Text) * Math.PI / 180.0
            Dim phi2 As Single = CSng(Me.TB_P2.Text) * Math.PI / 180.0

            ' The plane normal is the third row of the Bunge rotation matrix, and the direction
            ' below is its first column.
            mh = Math.Sin(phi2) * Math.Sin(theta)
            mk = Math.Cos(phi2) * Math.Sin(theta)
            ml = Math.Cos(theta)

            mu = Math.Cos(phi1) * Math.Cos(phi2) - (Math.Sin(phi1) * Math.Sin(phi2) * Math.Cos(theta))
            mv = -(Math.Cos(phi1) * Math.Sin(phi2)) - (Math.Sin(phi1) * Math.Cos(phi2) * Math.Cos(theta))
            mw = Math.Sin(phi1) * Math.Sin(theta)

            'Ecriture des nouvelles coordonnées dans les textbox
            'normalement il reste un terme de norme de la composante
            Me.TB_Mh.Text = CInt(mh * 100).ToString
            Me.TB_Mk.Text = CInt(mk * 100).ToString
            Me.TB_Ml.Text = CInt(ml * 100).ToString
            Me.TB_Mu.Text = CInt(mu * 100).ToString
            Me.TB_Mv.Text = CInt(mv * 100).ToString
            Me.TB_Mw.Text = CInt(mw * 100).ToString

        End If
    End Sub

End Class
