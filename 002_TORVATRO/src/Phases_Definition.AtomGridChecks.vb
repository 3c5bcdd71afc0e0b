' Reacts to edits in the atom-position grid, keeps the form's 3D view exportable as a PNG, and
' lets the borderless window be dragged, minimised and closed. A colour pick in column 8 repaints
' that cell. A Wyckoff choice in column 3 is looked up in the current space group's table. Its
' first equivalent position then decides which coordinate columns 4 to 6 stay editable and which
' are filled in and locked. The hypot helper gives a scaled Euclidean length, and Equivalent_XYZ
' groups position strings with coordinate arrays.
Imports System.IO
Imports System.Windows.Media.Imaging
Imports WpfControlLibrary3D

Partial Public Class Phases_Definition
    Inherits System.Windows.Forms.Form

    Private Sub Check_DGW_Changes(indice_ligne As Integer, indice_colonne As Integer)
        ' If the colour dialog is cancelled, the cell keeps its current background.
        If indice_colonne = 8 AndAlso ColorDialog1.ShowDialog() = DialogResult.OK Then
            DGW_Atom_Positions.Rows(indice_ligne).Cells(indice_colonne).Style.BackColor = ColorDialog1.Color
        End If
        If indice_colonne = 3 Then
            Dim parts() As String
            ' This stays -1 when no Wyckoff entry matches the cell, and then the coordinate
            ' columns are left untouched.
            Dim wyck_index As Integer = -1
            Dim saved_enable As Boolean = Enable_DGW
            ' Space-group numbers are 1-based, so the table is indexed with Spatial_Grp - 1.
            For i As Integer = 0 To Le_Wyck(la_phase_courante.Spatial_Grp - 1).Nb_Wyck - 1
                ' The cell text is matched against multiplicity followed by letter, so
                ' multiplicity 4 with letter "a" matches "4a".
                If DGW_Atom_Positions.Rows(indice_ligne).Cells(3).Value = Le_Wyck(la_phase_courante.Spatial_Grp - 1).Multi(i).ToString() & Le_Wyck(la_phase_courante.Spatial_Grp - 1).letter(i) Then
                    wyck_index = i
                    Exit For
                End If
            Next
            If wyck_index >= 0 Then
                ' The first equivalent position is split on parentheses and commas, so "(x,1/4,z)"
                ' yields "x", "1/4" and "z" for columns 4, 5 and 6.
                parts = Le_Wyck(la_phase_courante.Spatial_Grp - 1).Equi(wyck_index).Txt(0).Split(New Char() {"("c, ")"c, ","c}, StringSplitOptions.RemoveEmptyEntries)
                ' The flag is cleared while cells 4 to 6 are rewritten and restored afterwards, so
                ' code testing it sees these programmatic writes with it off.
                Enable_DGW = False
                ' A component containing x, y or z is a free parameter and stays editable. A fixed
                ' value such as "1/4" is written into the cell, locked and shown in blue.
                If InStr(parts(0), "x") > 0 Or InStr(parts(0), "y") > 0 Or InStr(parts(0), "z") > 0 Then
                    DGW_Atom_Positions.Rows(indice_ligne).Cells(4).ReadOnly = False
                    DGW_Atom_Positions.Rows(indice_ligne).Cells(4).Style.ForeColor = Color.FromArgb(255, 38, 46, 54)
                Else
                    DGW_Atom_Positions.Rows(indice_ligne).Cells(4).Value = parts(0)
                    DGW_Atom_Positions.Rows(indice_ligne).Cells(4).ReadOnly = True
                    DGW_Atom_Positions.Rows(indice_ligne).Cells(4).Style.ForeColor = Color.GhostWhite
                    DGW_Atom_Positions.Rows(indice_ligne).Cells(4).Style.BackColor = Color.DodgerBlue
                End If
                If InStr(parts(1), "x") > 0 Or InStr(parts(1), "y") > 0 Or InStr(parts(1), "z") > 0 Then
                    DGW_Atom_Positions.Rows(indice_ligne).Cells(5).ReadOnly = False
                    DGW_Atom_Positions.Rows(indice_ligne).Cells(5).Style.ForeColor = Color.FromArgb(255, 38, 46, 54)
                Else
                    DGW_Atom_Positions.Rows(indice_ligne).Cells(5).Value = parts(1)
                    DGW_Atom_Positions.Rows(indice_ligne).Cells(5).ReadOnly = True
                    DGW_Atom_Positions.Rows(indice_ligne).Cells(5).Style.ForeColor = Color.GhostWhite
                    DGW_Atom_Positions.Rows(indice_ligne).Cells(5).Style.BackColor = Color.DodgerBlue
                End If
                If InStr(parts(2), "x") > 0 Or InStr(parts(2), "y") > 0 Or InStr(parts(2), "z") > 0 Then
                    DGW_Atom_Positions.Rows(indice_ligne).Cells(6).ReadOnly = False
                    DGW_Atom_Positions.Rows(indice_ligne).Cells(6).Style.ForeColor = Color.FromArgb(255, 38, 46, 54)
                Else
                    DGW_Atom_Positions.Rows(indice_ligne).Cells(6).Value = parts(2)
                    DGW_Atom_Positions.Rows(indice_ligne).Cells(6).ReadOnly = True
                    DGW_Atom_Positions.Rows(indice_ligne).Cells(6).Style.ForeColor = Color.GhostWhite
                    DGW_Atom_Positions.Rows(indice_ligne).Cells(6).Style.BackColor = Color.DodgerBlue
                End If
                Enable_DGW = saved_enable
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns sqrt(x² + y²) as max·sqrt(1 + (min/max)²), which avoids squaring large values. For 3
    ''' and 4: ratio = 0.75, max = 4, and 4·sqrt(1.5625) = 5.
    ''' </summary>
    Public Function hypot(x As Single, y As Single) As Single
        x = Math.Abs(x)
        y = Math.Abs(y)
        Dim ratio As Single = Math.Min(x, y)
        x = Math.Max(x, y)
        ' Both inputs zero would divide by zero below, so 0 is returned directly.
        If x = 0 Then Return 0
        ratio /= x
        Return CSng(x * Math.Sqrt(1 + ratio * ratio))
    End Function

    Public Sub savedview()
        SaveFileDialog_phasedef.Filter = "PNG files (*.png)|*.png"
        ' The default name comes from the phase name with spaces turned to underscores, so " My
        ' phase " becomes "My_phase_3D.png".
        SaveFileDialog_phasedef.FileName = Trim(TB_phasename.Text).Replace(" ", "_") & "_3D.png"
        If SaveFileDialog_phasedef.ShowDialog() = DialogResult.OK AndAlso SaveFileDialog_phasedef.FileName <> String.Empty Then
            Dim file_path As String = SaveFileDialog_phasedef.FileName
            Me.Cursor = Cursors.WaitCursor
            Dim bmp_render As RenderTargetBitmap
            Dim ms As MemoryStream = Nothing
            Dim result As DialogResult
            Dim check1, check2 As Boolean
            Try
                ' The WPF control is rendered to a bitmap, PNG-encoded into memory, then reloaded
                ' as a System.Drawing bitmap that writes the file.
                bmp_render = ConvertToBitmap(UserControl11, 512.0F)
                ms = New MemoryStream()
                Dim encoder As New PngBitmapEncoder()
                encoder.Frames.Add(BitmapFrame.Create(bmp_render))
                encoder.Save(ms)
                Using bmp As New System.Drawing.Bitmap(ms)
                    bmp.Save(file_path, System.Drawing.Imaging.ImageFormat.Png)
                End Using
                Dim msg_text As String = "The file: " & file_path & " has been saved in your working directory."
                check1 = False
                check2 = False
                Dim msg As New MessageBox(msg_text, check1, check2, "succes")
                result = msg.ShowDialog()
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                Dim err_text As String = "The image could not be saved"
                check2 = False
                check1 = False
                Dim err_msg As New MessageBox(err_text, check2, check1, "echec")
                Dim err_result As DialogResult = err_msg.ShowDialog()
            Finally
                ' The memory stream is disposed whether saving succeeded or failed.
                If ms IsNot Nothing Then ms.Dispose()
            End Try
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs)
        ' Stores the offset between the screen cursor and the form's top-left corner at the moment
        ' of the click.
        leX = MousePosition.X - Location.X
        leY = MousePosition.Y - Location.Y
    End Sub

    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            ' Subtracting the stored offset keeps the grabbed point under the cursor. A form at
            ' (100,100) clicked at (150,120) has offset (50,20), so a cursor at (300,200) places
            ' it at (250,180).
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Location = newpoint
        End If
    End Sub

    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        Close()
        MyBase.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Holds position strings in Txt alongside separate Single arrays for X, Y and Z.
    ''' </summary>
    Public Structure Equivalent_XYZ
        Public Txt() As String
        Public X() As Single
        Public Y() As Single
        Public Z() As Single
    End Structure

End Class
