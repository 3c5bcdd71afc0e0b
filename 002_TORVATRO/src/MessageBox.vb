''' <summary>
''' A custom dialog shows a message with up to three buttons (OK/Yes, No, Cancel) and tints the form
''' and button borders by a style keyword. The constructor first sets No and Cancel visibility from
''' the two flags, then lets the style keyword in bon_int override that visibility, the title label
''' and the button captions. Each button click stores a DialogResult (Yes, No or Cancel) before the
''' form closes, so callers read the choice from DialogResult. Mouse handlers on the panels and
''' labels let the borderless-looking window be dragged by keeping the cursor's offset from the
''' form's corner.
''' </summary>
Public Class MessageBox
    Sub New(message As String, ByRef btcancel As Boolean, ByRef btno As Boolean, ByVal bon_int As String)
        InitializeComponent()

        ' The two flags are only read here; when the style keyword below names a fixed layout, its
        ' visibility settings replace these.
        If btno = True Then
            Me.btn_no.Visible = True
        Else
            Me.btn_no.Visible = False
        End If

        If btcancel = True Then
            Me.btn_cancel.Visible = True
        Else
            Me.btn_cancel.Visible = False
        End If

        Me.Label_info.Text = message
        ' Cancel is preset as the result, so it stands until one of the buttons assigns another
        ' value.
        Me.DialogResult = DialogResult.Cancel

        ' A keyword that matches no case leaves the background, borders, title and captions as the
        ' designer set them, with only the flag-driven visibility applied.
        Select Case bon_int
            Case "succes"
                Me.BackColor = Color.GreenYellow
                Me.btn_no.FlatAppearance.BorderColor = Color.GreenYellow
                Me.btn_cancel.FlatAppearance.BorderColor = Color.GreenYellow
                Me.btn_OK.FlatAppearance.BorderColor = Color.GreenYellow
                Me.btn_OK.Text = "OK"
            Case "echec"
                Me.BackColor = Color.OrangeRed
                Me.btn_no.FlatAppearance.BorderColor = Color.OrangeRed
                Me.btn_cancel.FlatAppearance.BorderColor = Color.OrangeRed
                Me.btn_OK.FlatAppearance.BorderColor = Color.OrangeRed
                Me.btn_OK.Text = "OK"
            ' The first three keywords only recolour and set the OK caption; they keep the title
            ' label and the flag-driven No/Cancel visibility.
            Case "info"
                Me.BackColor = Color.DodgerBlue
                Me.btn_no.FlatAppearance.BorderColor = Color.DodgerBlue
                Me.btn_cancel.FlatAppearance.BorderColor = Color.DodgerBlue
                Me.btn_OK.FlatAppearance.BorderColor = Color.DodgerBlue
                Me.btn_OK.Text = "OK"
            ' From here on each keyword fixes which buttons show, whatever the flags said; for
            ' example "OK" with btcancel True still hides Cancel.
            Case "OK"
                Me.Label1.Text = "Message"
                Me.BackColor = Color.DodgerBlue
                Me.btn_cancel.Visible = False
                Me.btn_no.Visible = False
                Me.btn_OK.FlatAppearance.BorderColor = Color.DodgerBlue
                Me.btn_OK.Visible = True
                Me.btn_OK.Text = "OK"

            ' Only this layout shows all three buttons, with btn_OK captioned "Yes" so it still
            ' returns DialogResult.Yes.
            Case "yesno"
                Me.Label1.Text = "Message"
                Me.BackColor = Color.DodgerBlue
                Me.btn_cancel.FlatAppearance.BorderColor = Color.DodgerBlue
                Me.btn_cancel.Visible = True
                Me.btn_cancel.Text = "Cancel"
                Me.btn_no.FlatAppearance.BorderColor = Color.DodgerBlue
                Me.btn_no.Visible = True
                Me.btn_no.Text = "No"
                Me.btn_OK.FlatAppearance.BorderColor = Color.DodgerBlue
                Me.btn_OK.Visible = True
                Me.btn_OK.Text = "Yes"
            Case "success_yesno"
                Me.Label1.Text = "Success"
                Me.BackColor = Color.GreenYellow
                Me.btn_cancel.Visible = False
                Me.btn_no.FlatAppearance.BorderColor = Color.GreenYellow
                Me.btn_no.Visible = True
                Me.btn_no.Text = "No"
                Me.btn_OK.FlatAppearance.BorderColor = Color.GreenYellow
                Me.btn_OK.Visible = True
                Me.btn_OK.Text = "Yes"
            Case "success_OK"
                Me.Label1.Text = "Success"
                Me.BackColor = Color.GreenYellow
                Me.btn_cancel.Visible = False
                Me.btn_no.Visible = False
                Me.btn_OK.FlatAppearance.BorderColor = Color.GreenYellow
                Me.btn_OK.Visible = True
                Me.btn_OK.Text = "OK"
            Case "warning_yesno"
                Me.Label1.Text = "Warning"
                Me.BackColor = Color.OrangeRed
                Me.btn_cancel.Visible = False
                Me.btn_no.FlatAppearance.BorderColor = Color.OrangeRed
                Me.btn_no.Visible = True
                Me.btn_no.Text = "No"
                Me.btn_OK.FlatAppearance.BorderColor = Color.OrangeRed
                Me.btn_OK.Visible = True
                Me.btn_OK.Text = "Yes"
            Case "warning_OK"
                Me.Label1.Text = "Warning"
                Me.BackColor = Color.OrangeRed
                Me.btn_cancel.Visible = False
                Me.btn_no.Visible = False
                Me.btn_OK.FlatAppearance.BorderColor = Color.OrangeRed
                Me.btn_OK.Visible = True
                Me.btn_OK.Text = "OK"
            Case "fail_OK"
                Me.Label1.Text = "Fail"
                Me.BackColor = Color.OrangeRed
                Me.btn_cancel.Visible = False
                Me.btn_no.Visible = False
                Me.btn_OK.FlatAppearance.BorderColor = Color.OrangeRed
                Me.btn_OK.Visible = True
                Me.btn_OK.Text = "OK"
        End Select

    End Sub
    'Ok button
    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        ' OK and Yes share this button, so both map to DialogResult.Yes.
        Me.DialogResult = DialogResult.Yes
        Me.Dispose()
        Me.Close()
    End Sub
    'Cancel button
    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose()
        Me.Close()
    End Sub
    'No button
    Private Sub btn_no_Click(sender As Object, e As EventArgs) Handles btn_no.Click
        ' Only the No button yields DialogResult.No.
        Me.DialogResult = DialogResult.No
        Me.Dispose()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Drag state: leX and leY hold the cursor's offset from the form's top-left corner, captured
    ''' on mouse down and reused on every move.
    ''' </summary>
    Dim newpoint As New Point
    Dim leX, leY As Integer
    Dim newsize As New Size
    Dim leW, leH As Integer
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs) Handles Panel1.MouseDown, Panel2.MouseDown, Label1.MouseDown, Label_info.MouseDown
        ' Offset uses screen coordinates for both cursor and form; e.g. form at (100,50) and press
        ' at (130,70) gives leX=30, leY=20.
        leX = System.Windows.Forms.Control.MousePosition.X - Me.Location.X
        leY = System.Windows.Forms.Control.MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs) Handles Panel1.MouseMove, Panel2.MouseMove, Label_info.MouseMove, Label1.MouseMove
        ' Moves only while the left button is held, so hovering does nothing.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = Control.MousePosition
            ' Subtracting the stored offset keeps the grabbed spot under the cursor; with the
            ' offset (30,20), a cursor at (200,90) puts the form at (170,70).
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub

End Class
