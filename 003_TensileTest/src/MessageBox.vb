''' <summary>
''' The module's own message dialog. OK reports Yes, so callers test for Yes whether the dialog
''' asks a question or only informs; showCancel and showNo add the Cancel and No buttons.
''' </summary>
Public Class MessageBox
    Inherits Form

    Public Enum MessageBoxType
        Information
        Warning
        [Error]
    End Enum

    Public Sub New(title As String, message As String, type As MessageBoxType, showCancel As Boolean, showNo As Boolean)
        Dim frameColor = If(type = MessageBoxType.Information, Color.DodgerBlue, Color.OrangeRed)
        Text = title
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        TopMost = True
        ClientSize = New Size(420, 160)
        BackColor = Color.FromArgb(38, 46, 54)
        ForeColor = Color.White
        Controls.Add(New Label With {.Text = message, .Bounds = New Rectangle(12, 12, 396, 96)})
        Dim buttons As New FlowLayoutPanel With {.FlowDirection = FlowDirection.RightToLeft, .Dock = DockStyle.Bottom, .Height = 44}
        For Each b In {(showCancel, "Cancel", DialogResult.Cancel), (showNo, "No", DialogResult.No), (True, If(showNo, "Yes", "OK"), DialogResult.Yes)}
            If b.Item1 Then
                Dim button As New Button With {.Text = b.Item2, .DialogResult = b.Item3, .TabIndex = 1, .FlatStyle = FlatStyle.Flat, .Size = New Size(72, 32)}
                button.FlatAppearance.BorderColor = frameColor
                buttons.Controls.Add(button)
                If b.Item3 = DialogResult.Yes Then AcceptButton = button : button.TabIndex = 0
            End If
        Next
        Controls.Add(buttons)
    End Sub
End Class
