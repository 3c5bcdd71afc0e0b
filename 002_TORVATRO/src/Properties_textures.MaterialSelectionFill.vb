' Handles two actions on the material properties form: it turns two angle inputs into a unit
' direction and evaluates the 3x3 ML_Dir array along it, and it loads a material's property set
' from an XML file chosen in CB_Material and shows it. Loading runs from the combo selection to a
' file path, then through properties_from_fichier_material into a Structure_properties value.
' affecte_controls then copies every matrix entry into its text box. Both paths read shared state,
' mypath and ML_Dir, that this file does not set.
Imports System.IO
Imports System.Security.Permissions
Partial Public Class Properties_textures
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the value of ML_Dir along the direction set by NUD_X_ML and NUD_Y_ML, rounded to two
    ''' decimals, in lbl_dirmag_ML.
    ''' </summary>
    Private Sub DirMag_ML_Click(sender As Object, e As EventArgs) Handles DirMag_ML.Click
        ' The label is updated only when ML_Dir(0,0) is positive; otherwise it keeps its previous
        ' text.
        If ML_Dir(0, 0) > 0 Then
            ' Factor that converts the degree values in the numeric inputs to radians.
            Dim ai As Single = Math.PI / 180.0!
            Dim vs(2) As Single
            ' X acts as the angle in the xy plane and Y as the elevation above it; for example
            ' X=90, Y=0 gives roughly (0,1,0), and Y=90 gives roughly (0,0,1).
            vs(0) = Math.Cos(Convert.ToSingle(NUD_X_ML.Value) * ai) * Math.Cos(Convert.ToSingle(NUD_Y_ML.Value) * ai)
            vs(1) = Math.Sin(Convert.ToSingle(NUD_X_ML.Value) * ai) * Math.Cos(Convert.ToSingle(NUD_Y_ML.Value) * ai)
            vs(2) = Math.Sin(Convert.ToSingle(NUD_Y_ML.Value) * ai)
            ' Since cos²+sin² is 1, ds is 1 up to rounding; dividing by it keeps vs at unit length
            ' despite Single precision.
            Dim ds As Single = Math.Sqrt(vs(0) * vs(0) + vs(1) * vs(1) + vs(2) * vs(2))
            vs(0) = vs(0) / ds
            vs(1) = vs(1) / ds
            vs(2) = vs(2) / ds
            Dim tc As Single = 0.0!
            For i As Integer = 0 To 2
                For j As Integer = 0 To 2
                    ' Quadratic form vᵀMv summed over all nine entries. X=0, Y=0 gives
                    ' ML_Dir(0,0). X=45, Y=0 gives vs=(0.707,0.707,0), so tc is 0.5 times the sum
                    ' of (0,0), (1,1), (0,1) and (1,0).
                    tc += ML_Dir(i, j) * vs(i) * vs(j)
                Next
            Next
            ' ToString uses the current culture, so the decimal separator follows the system
            ' settings.
            lbl_dirmag_ML.Text = Math.Round(tc, 2).ToString
        End If
    End Sub

    ''' <summary>
    ''' Loads the chosen material's file from the phases folder under mypath, named TORVATRO_ followed
    ''' by the item text and .xml, and shows its values.
    ''' </summary>
    Private Sub CB_Material_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Material.SelectedIndexChanged
        Dim index As Integer = CB_Material.SelectedIndex
        ' The path is built from the selected item's text, so an item must be selected. For
        ' example, item Calcite gives mypath\phases\TORVATRO_Calcite.xml.
        Dim laroute As String = mypath + "\phases\" & "TORVATRO_" & CB_Material.SelectedItem.ToString & ".xml"
        If System.IO.File.Exists(laroute) Then
            Dim laprop As Structure_properties
            ' Any exception from reading or displaying leads to the same dialog. If the read
            ' fails, the controls keep their earlier values.
            Try
                laprop = New Structure_properties
                laprop = properties_from_fichier_material(laroute)
                affecte_controls(laprop)
            Catch ex As Exception
                Dim result As System.Windows.Forms.DialogResult
                ' This MessageBox is created with a constructor and shown with ShowDialog, so it
                ' is the program's own dialog class, not the Windows Forms static one.
                Dim myMessageBox As New MessageBox("The file: " & CB_Material.SelectedItem.ToString & ".xml could not be read properly." _
            , False, False, "echec")
                result = myMessageBox.ShowDialog()
                If result = System.Windows.Forms.DialogResult.Yes Then
                ElseIf result = System.Windows.Forms.DialogResult.No Then
                End If
            End Try
        Else
            ' A missing file shows the same dialog with a different message and leaves every
            ' control unchanged.
            Dim result As System.Windows.Forms.DialogResult
            Dim myMessageBox As New MessageBox("The file: " & CB_Material.SelectedItem.ToString & ".xml does not exist." _
            , False, False, "echec")
            result = myMessageBox.ShowDialog()
            If result = System.Windows.Forms.DialogResult.Yes Then
            ElseIf result = System.Windows.Forms.DialogResult.No Then
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes 90 values into text boxes whose names end in the row and column digits. It needs
    ''' Cijkl to be at least 6x6, piez_elec at least 3x6, and the other four arrays at least 3x3. A
    ''' smaller array throws IndexOutOfRangeException, which the caller's Try catches.
    ''' </summary>
    Private Sub affecte_controls(laprop As Structure_properties)
        ' TB_velRC shows Cijkl(R,C); for example, TB_vel34 holds Cijkl(3,4).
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
        ' The four 3x3 blocks (TB_Alpha, TB_ML, TB_ER, TB_TC) follow the same row-then-column
        ' naming.
        TB_Alpha00.Text = laprop.Therm_Exp(0, 0).ToString
        TB_Alpha01.Text = laprop.Therm_Exp(0, 1).ToString
        TB_Alpha02.Text = laprop.Therm_Exp(0, 2).ToString
        TB_Alpha10.Text = laprop.Therm_Exp(1, 0).ToString
        TB_Alpha11.Text = laprop.Therm_Exp(1, 1).ToString
        TB_Alpha12.Text = laprop.Therm_Exp(1, 2).ToString
        TB_Alpha20.Text = laprop.Therm_Exp(2, 0).ToString
        TB_Alpha21.Text = laprop.Therm_Exp(2, 1).ToString
        TB_Alpha22.Text = laprop.Therm_Exp(2, 2).ToString
        TB_ML00.Text = laprop.Mech_loss(0, 0).ToString
        TB_ML01.Text = laprop.Mech_loss(0, 1).ToString
        TB_ML02.Text = laprop.Mech_loss(0, 2).ToString
        TB_ML10.Text = laprop.Mech_loss(1, 0).ToString
        TB_ML11.Text = laprop.Mech_loss(1, 1).ToString
        TB_ML12.Text = laprop.Mech_loss(1, 2).ToString
        TB_ML20.Text = laprop.Mech_loss(2, 0).ToString
        TB_ML21.Text = laprop.Mech_loss(2, 1).ToString
        TB_ML22.Text = laprop.Mech_loss(2, 2).ToString
        TB_ER00.Text = laprop.Elec_Resi(0, 0).ToString
        TB_ER01.Text = laprop.Elec_Resi(0, 1).ToString
        TB_ER02.Text = laprop.Elec_Resi(0, 2).ToString
        TB_ER10.Text = laprop.Elec_Resi(1, 0).ToString
        TB_ER11.Text = laprop.Elec_Resi(1, 1).ToString
        TB_ER12.Text = laprop.Elec_Resi(1, 2).ToString
        TB_ER20.Text = laprop.Elec_Resi(2, 0).ToString
        TB_ER21.Text = laprop.Elec_Resi(2, 1).ToString
        TB_ER22.Text = laprop.Elec_Resi(2, 2).ToString
        TB_TC00.Text = laprop.Therm_Con(0, 0).ToString
        TB_TC01.Text = laprop.Therm_Con(0, 1).ToString
        TB_TC02.Text = laprop.Therm_Con(0, 2).ToString
        TB_TC10.Text = laprop.Therm_Con(1, 0).ToString
        TB_TC11.Text = laprop.Therm_Con(1, 1).ToString
        TB_TC12.Text = laprop.Therm_Con(1, 2).ToString
        TB_TC20.Text = laprop.Therm_Con(2, 0).ToString
        TB_TC21.Text = laprop.Therm_Con(2, 1).ToString
        TB_TC22.Text = laprop.Therm_Con(2, 2).ToString
        ' piez_elec fills three rows of six columns. Columns 0 to 2 are written before 3 to 5, and
        ' since each box is independent the order has no effect.
        TB_PE00.Text = laprop.piez_elec(0, 0).ToString
        TB_PE01.Text = laprop.piez_elec(0, 1).ToString
        TB_PE02.Text = laprop.piez_elec(0, 2).ToString
        TB_PE10.Text = laprop.piez_elec(1, 0).ToString
        TB_PE11.Text = laprop.piez_elec(1, 1).ToString
        TB_PE12.Text = laprop.piez_elec(1, 2).ToString
        TB_PE20.Text = laprop.piez_elec(2, 0).ToString
        TB_PE21.Text = laprop.piez_elec(2, 1).ToString
        TB_PE22.Text = laprop.piez_elec(2, 2).ToString
        TB_PE03.Text = laprop.piez_elec(0, 3).ToString
        TB_PE04.Text = laprop.piez_elec(0, 4).ToString
        TB_PE05.Text = laprop.piez_elec(0, 5).ToString
        TB_PE13.Text = laprop.piez_elec(1, 3).ToString
        TB_PE14.Text = laprop.piez_elec(1, 4).ToString
        TB_PE15.Text = laprop.piez_elec(1, 5).ToString
        TB_PE23.Text = laprop.piez_elec(2, 3).ToString
        TB_PE24.Text = laprop.piez_elec(2, 4).ToString
        TB_PE25.Text = laprop.piez_elec(2, 5).ToString
    End Sub

End Class
