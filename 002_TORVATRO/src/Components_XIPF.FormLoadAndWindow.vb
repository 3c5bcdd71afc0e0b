' Configures this component window at load time and lets the user move, resize, minimize and close
' it with mouse handlers. The drag handlers share leX and leY: MouseDown stores the cursor's
' offset from the form corner, and MouseMove reapplies it. On load, the global TORVATRO_TYPE
' string selects the visibility, highlight colours and spread range of the mode controls, and
' default combo entries are selected. Then initval_Components fills the symbol list and refreshes
' ListView1. If the global Texturex_Succes flag came back False, the form closes; otherwise the
' checked items are counted into nbcomp.
Partial Public Class Components_XIPF
    Inherits System.Windows.Forms.Form

#Region "Dragable Form"

    ''' <summary>
    ''' Offsets are in screen coordinates; e.g. cursor at (500,300) with form at (400,250) stores
    ''' 100 and 50.
    ''' </summary>
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs) Handles Label4.MouseDown
        'For dragging the form
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub
    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs) Handles Label4.MouseMove
        'For dragging the form
        If (e.Button = MouseButtons.Left) Then
            ' Subtracting the stored offsets keeps the grabbed point under the cursor; continuing
            ' the example, a cursor at (520,310) moves the form to (420,260).
            newpoint = MousePosition
            newpoint.X -= (leX)
            newpoint.Y -= (leY)
            Me.Location = newpoint
        End If
    End Sub
    Private Sub Btn_Small_Exit_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub Btn_Small_mini_Click(sender As System.Object, e As System.EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub
    Private Sub btn_resize_MouseMove(sender As Object, e As MouseEventArgs)
        If (e.Button = MouseButtons.Left) Then
            newpoint = MousePosition
            ' Width and height equal the cursor's distance from the form's top-left corner; e.g.
            ' form at (400,250) and cursor at (900,650) give 500 by 400.
            Me.Size = New Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)
        End If
    End Sub
    Private Sub Components_XIPF_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' The three mode checks are independent, so any other string leaves these controls as the
        ' designer set them.
        If ModulepublicDeclarations.TORVATRO_TYPE = "CLMN" Then 'CLMN
            btn_Mode_ODF.Visible = False
            btn_Mode_EBSD.Visible = False
            btn_Mode_ODF.ForeColor = Color.GreenYellow
            btn_Mode_ODF.FlatAppearance.BorderColor = Color.GreenYellow
            btn_Mode_EBSD.ForeColor = Color.DodgerBlue
            btn_Mode_EBSD.FlatAppearance.BorderColor = Color.DodgerBlue
            Panel_EBSD.Visible = False
            CB_nearest.Checked = False
            CB_nearest.Visible = False
            ' Bounds are set before Value because a NumericUpDown rejects a value outside its
            ' current range.
            NUD_Spread.Minimum = 0
            NUD_Spread.Maximum = 30
            NUD_Spread.Value = 20
        End If


        If TORVATRO_TYPE = "EBSD" Then  'EBSD
            btn_Mode_ODF.Visible = True
            btn_Mode_EBSD.Visible = True
            btn_Mode_ODF.ForeColor = Color.DodgerBlue
            btn_Mode_ODF.FlatAppearance.BorderColor = Color.DodgerBlue
            btn_Mode_EBSD.ForeColor = Color.GreenYellow
            btn_Mode_EBSD.FlatAppearance.BorderColor = Color.GreenYellow
            Panel_EBSD.Visible = True
            CB_nearest.Checked = True
            CB_nearest.Visible = True
            NUD_Spread.Minimum = 0
            NUD_Spread.Maximum = 360
            NUD_Spread.Value = 20
        End If

        ' Same button highlighting as EBSD, but the EBSD panel and nearest option stay hidden.
        If TORVATRO_TYPE = "ORLI" Then 'ORLI
            btn_Mode_ODF.Visible = True
            btn_Mode_EBSD.Visible = True
            btn_Mode_ODF.ForeColor = Color.DodgerBlue
            btn_Mode_ODF.FlatAppearance.BorderColor = Color.DodgerBlue
            btn_Mode_EBSD.ForeColor = Color.GreenYellow
            btn_Mode_EBSD.FlatAppearance.BorderColor = Color.GreenYellow
            Panel_EBSD.Visible = False
            CB_nearest.Checked = False
            CB_nearest.Visible = False
            NUD_Spread.Minimum = 0
            NUD_Spread.Maximum = 360
            NUD_Spread.Value = 20
        End If

        ' Items.Item(2) needs at least three designer-defined entries or this line throws.
        CB_colorbartype.SelectedItem = CB_colorbartype.Items.Item(2)

        ComboBoxColoringBGideal.SelectedItem = ComboBoxColoringBGideal.Items.Item(0)
        CB_SampleSymIdeal.SelectedItem = CB_SampleSymIdeal.Items.Item(0)

        Me.WindowState = FormWindowState.Normal
        leresize = False
        ' The flag is reset just before initialization, so False afterwards reflects only what
        ' happened inside initval_Components.
        ModulepublicDeclarations.Texturex_Succes = True
        initval_Components()
        If ModulepublicDeclarations.Texturex_Succes = False Then
            Me.Close()
            Exit Sub
        End If

        ' The count is taken after initval_Components has refreshed ListView1.
        nbcomp = Me.ListView1.CheckedItems.Count

    End Sub

#End Region


    Private Sub initval_Components()
        ' The euler and miller panels share one position and overlap.
        panel_euler.Location = New System.Drawing.Point(116, 77)
        Panel_miller.Location = New System.Drawing.Point(116, 77)
        Panel_miller_fibre.Location = New System.Drawing.Point(121, 77)

        TB_ref.Text = ""
        TB_NAME.Text = "ID"
        ' Thirteen marker symbols are added, some by character code, and the first becomes the
        ' default selection.
        CB_Symbol.Items.Add(Chr(&H95))
        CB_Symbol.Items.Add("+"c)
        CB_Symbol.Items.Add("="c)
        CB_Symbol.Items.Add(Chr(&HD7))
        CB_Symbol.Items.Add(Chr(&HAE))
        CB_Symbol.Items.Add(Chr(&HA4))
        CB_Symbol.Items.Add(Chr(&HA9))
        CB_Symbol.Items.Add(Chr(&HD8))
        CB_Symbol.Items.Add("O")
        CB_Symbol.Items.Add("#"c)
        CB_Symbol.Items.Add("X")
        CB_Symbol.Items.Add("@")
        CB_Symbol.Items.Add("%")
        CB_Symbol.SelectedItem = CB_Symbol.Items.Item(0)
        CB_SampleSymIdeal.SelectedItem = CB_SampleSymIdeal.Items.Item(0)

        ' Rebuilds ListView1, whose checked items the Load handler counts afterwards.
        actualise_liste_composante_new(Me.ListView1)


    End Sub


End Class
