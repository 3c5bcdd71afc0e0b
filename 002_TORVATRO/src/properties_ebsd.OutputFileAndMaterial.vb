' Saves the elastic and physical property data shown on this form to a text report, and loads a
' material's single-crystal properties from an XML file into the form's input boxes. The two
' halves meet through the form controls: affecte_controls fills the TB_ text boxes that
' write_output_file later reads back. A material chosen in CB_Material therefore appears in the
' next report unless the user edits the boxes in between. The report also copies the result labels
' and the CompliV, CompliR and CompliH arrays as they stand, so those must be filled before the
' write runs. Both routines tell the user what happened through a MessageBox object built with a
' message and a tag and shown modally.
Imports System.IO

Partial Public Class properties_ebsd
    Inherits System.Windows.Forms.Form

#Region "Routines_write_output"

    ''' <summary>
    ''' Builds the report as a fixed sequence of blocks, each a title line followed by rows whose
    ''' values are joined with four spaces. The blocks are the 6x6 stiffness input, the Voigt, Reuss
    ''' and Hill result grids, the three compliance arrays, then an input grid and a polycrystal
    ''' grid for each of four 3x3 properties. Nothing is parsed or checked, so whatever text a box
    ''' or label holds, including an empty string, is written as it is. A reader of the file must
    ''' rely on line order rather than on keys.
    ''' </summary>
    Private Sub write_output_file()

        ' Creates or overwrites the output file in a similar way than a txt document works
        ' System.IO.StreamWriter class creates the file in preparation to write the output
        Dim StreamWriter As System.IO.StreamWriter
        ' The path is joined with a literal backslash, so DirName_TORVATRO is expected without a
        ' trailing separator. This StreamWriter constructor replaces any existing file of that
        ' name and writes UTF-8, which keeps the µ and ° characters of the titles below intact. It
        ' throws if the directory does not exist, and that exception goes to the caller.
        StreamWriter = New System.IO.StreamWriter(DirName_TORVATRO + "\TORVATRO_OUT_PROPERTIES_ebsd.txt")


        ' Use simple commands to open the text file and write in it
        ' Write the file from the different text fields into the text file

        StreamWriter.WriteLine("C in Voigt matrix representation (GPa)")
        ' TB_velij holds row i, column j of the input matrix counting from zero, so this line is
        ' row 0 and the last line is row 5. These rows end with four trailing spaces, unlike the
        ' result rows below; with TB_vel00 = "250" and TB_vel01 = "120" the line starts "250
        ' 120    ".
        StreamWriter.WriteLine(TB_vel00.Text + "    " + TB_vel01.Text + "    " + TB_vel02.Text + "    " + TB_vel03.Text + "    " + TB_vel04.Text + "    " + TB_vel05.Text + "    ")
        StreamWriter.WriteLine(TB_vel10.Text + "    " + TB_vel11.Text + "    " + TB_vel12.Text + "    " + TB_vel13.Text + "    " + TB_vel14.Text + "    " + TB_vel15.Text + "    ")
        StreamWriter.WriteLine(TB_vel20.Text + "    " + TB_vel21.Text + "    " + TB_vel22.Text + "    " + TB_vel23.Text + "    " + TB_vel24.Text + "    " + TB_vel25.Text + "    ")
        StreamWriter.WriteLine(TB_vel30.Text + "    " + TB_vel31.Text + "    " + TB_vel32.Text + "    " + TB_vel33.Text + "    " + TB_vel34.Text + "    " + TB_vel35.Text + "    ")
        StreamWriter.WriteLine(TB_vel40.Text + "    " + TB_vel41.Text + "    " + TB_vel42.Text + "    " + TB_vel43.Text + "    " + TB_vel44.Text + "    " + TB_vel45.Text + "    ")
        StreamWriter.WriteLine(TB_vel50.Text + "    " + TB_vel51.Text + "    " + TB_vel52.Text + "    " + TB_vel53.Text + "    " + TB_vel54.Text + "    " + TB_vel55.Text + "    ")

        ' Each title is a line of its own, so every 6x6 block takes seven lines and every 3x3
        ' block takes four.
        StreamWriter.WriteLine("Voigt")

        ' The averaged stiffness grid is copied from the labels' current text, using the same
        ' 0-based row and column naming as the inputs and no separator after the sixth value.
        StreamWriter.WriteLine(lbl_ResV_00.Text + "    " + lbl_ResV_01.Text + "    " + lbl_ResV_02.Text + "    " + lbl_ResV_03.Text + "    " + lbl_ResV_04.Text + "    " + lbl_ResV_05.Text)
        StreamWriter.WriteLine(lbl_ResV_10.Text + "    " + lbl_ResV_11.Text + "    " + lbl_ResV_12.Text + "    " + lbl_ResV_13.Text + "    " + lbl_ResV_14.Text + "    " + lbl_ResV_15.Text)
        StreamWriter.WriteLine(lbl_ResV_20.Text + "    " + lbl_ResV_21.Text + "    " + lbl_ResV_22.Text + "    " + lbl_ResV_23.Text + "    " + lbl_ResV_24.Text + "    " + lbl_ResV_25.Text)
        StreamWriter.WriteLine(lbl_ResV_30.Text + "    " + lbl_ResV_31.Text + "    " + lbl_ResV_32.Text + "    " + lbl_ResV_33.Text + "    " + lbl_ResV_34.Text + "    " + lbl_ResV_35.Text)
        StreamWriter.WriteLine(lbl_ResV_40.Text + "    " + lbl_ResV_41.Text + "    " + lbl_ResV_42.Text + "    " + lbl_ResV_43.Text + "    " + lbl_ResV_44.Text + "    " + lbl_ResV_45.Text)
        StreamWriter.WriteLine(lbl_ResV_50.Text + "    " + lbl_ResV_51.Text + "    " + lbl_ResV_52.Text + "    " + lbl_ResV_53.Text + "    " + lbl_ResV_54.Text + "    " + lbl_ResV_55.Text)

        ' The Reuss and Hill blocks use the same label naming and six-value rows as the Voigt
        ' block, each under its own title.
        StreamWriter.WriteLine("Reuss")

        StreamWriter.WriteLine(lbl_ResR_00.Text + "    " + lbl_ResR_01.Text + "    " + lbl_ResR_02.Text + "    " + lbl_ResR_03.Text + "    " + lbl_ResR_04.Text + "    " + lbl_ResR_05.Text)
        StreamWriter.WriteLine(lbl_ResR_10.Text + "    " + lbl_ResR_11.Text + "    " + lbl_ResR_12.Text + "    " + lbl_ResR_13.Text + "    " + lbl_ResR_14.Text + "    " + lbl_ResR_15.Text)
        StreamWriter.WriteLine(lbl_ResR_20.Text + "    " + lbl_ResR_21.Text + "    " + lbl_ResR_22.Text + "    " + lbl_ResR_23.Text + "    " + lbl_ResR_24.Text + "    " + lbl_ResR_25.Text)
        StreamWriter.WriteLine(lbl_ResR_30.Text + "    " + lbl_ResR_31.Text + "    " + lbl_ResR_32.Text + "    " + lbl_ResR_33.Text + "    " + lbl_ResR_34.Text + "    " + lbl_ResR_35.Text)
        StreamWriter.WriteLine(lbl_ResR_40.Text + "    " + lbl_ResR_41.Text + "    " + lbl_ResR_42.Text + "    " + lbl_ResR_43.Text + "    " + lbl_ResR_44.Text + "    " + lbl_ResR_45.Text)
        StreamWriter.WriteLine(lbl_ResR_50.Text + "    " + lbl_ResR_51.Text + "    " + lbl_ResR_52.Text + "    " + lbl_ResR_53.Text + "    " + lbl_ResR_54.Text + "    " + lbl_ResR_55.Text)

        StreamWriter.WriteLine("Hill")

        StreamWriter.WriteLine(lbl_ResH_00.Text + "    " + lbl_ResH_01.Text + "    " + lbl_ResH_02.Text + "    " + lbl_ResH_03.Text + "    " + lbl_ResH_04.Text + "    " + lbl_ResH_05.Text)
        StreamWriter.WriteLine(lbl_ResH_10.Text + "    " + lbl_ResH_11.Text + "    " + lbl_ResH_12.Text + "    " + lbl_ResH_13.Text + "    " + lbl_ResH_14.Text + "    " + lbl_ResH_15.Text)
        StreamWriter.WriteLine(lbl_ResH_20.Text + "    " + lbl_ResH_21.Text + "    " + lbl_ResH_22.Text + "    " + lbl_ResH_23.Text + "    " + lbl_ResH_24.Text + "    " + lbl_ResH_25.Text)
        StreamWriter.WriteLine(lbl_ResH_30.Text + "    " + lbl_ResH_31.Text + "    " + lbl_ResH_32.Text + "    " + lbl_ResH_33.Text + "    " + lbl_ResH_34.Text + "    " + lbl_ResH_35.Text)
        StreamWriter.WriteLine(lbl_ResH_40.Text + "    " + lbl_ResH_41.Text + "    " + lbl_ResH_42.Text + "    " + lbl_ResH_43.Text + "    " + lbl_ResH_44.Text + "    " + lbl_ResH_45.Text)
        StreamWriter.WriteLine(lbl_ResH_50.Text + "    " + lbl_ResH_51.Text + "    " + lbl_ResH_52.Text + "    " + lbl_ResH_53.Text + "    " + lbl_ResH_54.Text + "    " + lbl_ResH_55.Text)

        ' The compliance arrays are indexed from 1 to 6, not from 0 like the text boxes, so line r
        ' of the block holds CompliV(r, 1) to CompliV(r, 6). For example, the third line after the
        ' title is CompliV(3, 1) through CompliV(3, 6). ToString is called with no format, so the
        ' text follows the default formatting of the element type.
        StreamWriter.WriteLine("Compliance - Voigt")
        StreamWriter.WriteLine((CompliV(1, 1)).ToString + "    " + (CompliV(1, 2)).ToString + "    " + (CompliV(1, 3)).ToString + "    " + (CompliV(1, 4)).ToString + "    " + (CompliV(1, 5)).ToString + "    " + (CompliV(1, 6)).ToString)
        StreamWriter.WriteLine((CompliV(2, 1)).ToString + "    " + (CompliV(2, 2)).ToString + "    " + (CompliV(2, 3)).ToString + "    " + (CompliV(2, 4)).ToString + "    " + (CompliV(2, 5)).ToString + "    " + (CompliV(2, 6)).ToString)
        StreamWriter.WriteLine((CompliV(3, 1)).ToString + "    " + (CompliV(3, 2)).ToString + "    " + (CompliV(3, 3)).ToString + "    " + (CompliV(3, 4)).ToString + "    " + (CompliV(3, 5)).ToString + "    " + (CompliV(3, 6)).ToString)
        StreamWriter.WriteLine((CompliV(4, 1)).ToString + "    " + (CompliV(4, 2)).ToString + "    " + (CompliV(4, 3)).ToString + "    " + (CompliV(4, 4)).ToString + "    " + (CompliV(4, 5)).ToString + "    " + (CompliV(4, 6)).ToString)
        StreamWriter.WriteLine((CompliV(5, 1)).ToString + "    " + (CompliV(5, 2)).ToString + "    " + (CompliV(5, 3)).ToString + "    " + (CompliV(5, 4)).ToString + "    " + (CompliV(5, 5)).ToString + "    " + (CompliV(5, 6)).ToString)
        StreamWriter.WriteLine((CompliV(6, 1)).ToString + "    " + (CompliV(6, 2)).ToString + "    " + (CompliV(6, 3)).ToString + "    " + (CompliV(6, 4)).ToString + "    " + (CompliV(6, 5)).ToString + "    " + (CompliV(6, 6)).ToString)
        ' Same 1-based layout as the Voigt compliance block, read from CompliR.
        StreamWriter.WriteLine("Compliance - Reuss")
        StreamWriter.WriteLine((CompliR(1, 1)).ToString + "    " + (CompliR(1, 2)).ToString + "    " + (CompliR(1, 3)).ToString + "    " + (CompliR(1, 4)).ToString + "    " + (CompliR(1, 5)).ToString + "    " + (CompliR(1, 6)).ToString)
        StreamWriter.WriteLine((CompliR(2, 1)).ToString + "    " + (CompliR(2, 2)).ToString + "    " + (CompliR(2, 3)).ToString + "    " + (CompliR(2, 4)).ToString + "    " + (CompliR(2, 5)).ToString + "    " + (CompliR(2, 6)).ToString)
        StreamWriter.WriteLine((CompliR(3, 1)).ToString + "    " + (CompliR(3, 2)).ToString + "    " + (CompliR(3, 3)).ToString + "    " + (CompliR(3, 4)).ToString + "    " + (CompliR(3, 5)).ToString + "    " + (CompliR(3, 6)).ToString)
        StreamWriter.WriteLine((CompliR(4, 1)).ToString + "    " + (CompliR(4, 2)).ToString + "    " + (CompliR(4, 3)).ToString + "    " + (CompliR(4, 4)).ToString + "    " + (CompliR(4, 5)).ToString + "    " + (CompliR(4, 6)).ToString)
        StreamWriter.WriteLine((CompliR(5, 1)).ToString + "    " + (CompliR(5, 2)).ToString + "    " + (CompliR(5, 3)).ToString + "    " + (CompliR(5, 4)).ToString + "    " + (CompliR(5, 5)).ToString + "    " + (CompliR(5, 6)).ToString)
        StreamWriter.WriteLine((CompliR(6, 1)).ToString + "    " + (CompliR(6, 2)).ToString + "    " + (CompliR(6, 3)).ToString + "    " + (CompliR(6, 4)).ToString + "    " + (CompliR(6, 5)).ToString + "    " + (CompliR(6, 6)).ToString)
        ' Same 1-based layout again, read from CompliH.
        StreamWriter.WriteLine("Compliance - Hill")
        StreamWriter.WriteLine((CompliH(1, 1)).ToString + "    " + (CompliH(1, 2)).ToString + "    " + (CompliH(1, 3)).ToString + "    " + (CompliH(1, 4)).ToString + "    " + (CompliH(1, 5)).ToString + "    " + (CompliH(1, 6)).ToString)
        StreamWriter.WriteLine((CompliH(2, 1)).ToString + "    " + (CompliH(2, 2)).ToString + "    " + (CompliH(2, 3)).ToString + "    " + (CompliH(2, 4)).ToString + "    " + (CompliH(2, 5)).ToString + "    " + (CompliH(2, 6)).ToString)
        StreamWriter.WriteLine((CompliH(3, 1)).ToString + "    " + (CompliH(3, 2)).ToString + "    " + (CompliH(3, 3)).ToString + "    " + (CompliH(3, 4)).ToString + "    " + (CompliH(3, 5)).ToString + "    " + (CompliH(3, 6)).ToString)
        StreamWriter.WriteLine((CompliH(4, 1)).ToString + "    " + (CompliH(4, 2)).ToString + "    " + (CompliH(4, 3)).ToString + "    " + (CompliH(4, 4)).ToString + "    " + (CompliH(4, 5)).ToString + "    " + (CompliH(4, 6)).ToString)
        StreamWriter.WriteLine((CompliH(5, 1)).ToString + "    " + (CompliH(5, 2)).ToString + "    " + (CompliH(5, 3)).ToString + "    " + (CompliH(5, 4)).ToString + "    " + (CompliH(5, 5)).ToString + "    " + (CompliH(5, 6)).ToString)
        StreamWriter.WriteLine((CompliH(6, 1)).ToString + "    " + (CompliH(6, 2)).ToString + "    " + (CompliH(6, 3)).ToString + "    " + (CompliH(6, 4)).ToString + "    " + (CompliH(6, 5)).ToString + "    " + (CompliH(6, 6)).ToString)


        ' Each of the four 3x3 properties gets an input block from the TB_ boxes, which
        ' affecte_controls fills when a material is picked. That block is followed by a
        ' polycrystal block from the lbl_ labels, with 0-based names in both.
        StreamWriter.WriteLine("Thermal Expansion Coefficient (µstrain/°C)")
        StreamWriter.WriteLine(TB_Alpha00.Text + "    " + TB_Alpha01.Text + "    " + TB_Alpha02.Text)
        StreamWriter.WriteLine(TB_Alpha10.Text + "    " + TB_Alpha11.Text + "    " + TB_Alpha12.Text)
        StreamWriter.WriteLine(TB_Alpha20.Text + "    " + TB_Alpha21.Text + "    " + TB_Alpha22.Text)
        StreamWriter.WriteLine("Thermal Expansion Coefficient (µstrain/°C) - Polycrystal")
        StreamWriter.WriteLine(lbl_Alpha_00.Text + "    " + lbl_Alpha_01.Text + "    " + lbl_Alpha_02.Text)
        StreamWriter.WriteLine(lbl_Alpha_10.Text + "    " + lbl_Alpha_11.Text + "    " + lbl_Alpha_12.Text)
        StreamWriter.WriteLine(lbl_Alpha_20.Text + "    " + lbl_Alpha_21.Text + "    " + lbl_Alpha_22.Text)
        ' Conductivity, resistivity and loss keep the same input-then-polycrystal pairing. Their
        ' order here differs from the order in which affecte_controls fills the boxes, which has
        ' no effect because each box is addressed by name.
        StreamWriter.WriteLine("Thermal Conductivity (W/m.°C)")
        StreamWriter.WriteLine(TB_TC00.Text + "    " + TB_TC01.Text + "    " + TB_TC02.Text)
        StreamWriter.WriteLine(TB_TC10.Text + "    " + TB_TC11.Text + "    " + TB_TC12.Text)
        StreamWriter.WriteLine(TB_TC20.Text + "    " + TB_TC21.Text + "    " + TB_TC22.Text)
        StreamWriter.WriteLine("Thermal Conductivity (W/m.°C) - Polycrystal")
        StreamWriter.WriteLine(lbl_TC_00.Text + "    " + lbl_TC_01.Text + "    " + lbl_TC_02.Text)
        StreamWriter.WriteLine(lbl_TC_10.Text + "    " + lbl_TC_11.Text + "    " + lbl_TC_12.Text)
        StreamWriter.WriteLine(lbl_TC_20.Text + "    " + lbl_TC_21.Text + "    " + lbl_TC_22.Text)
        StreamWriter.WriteLine("Electrical Resistivity (µohm.cm)")
        StreamWriter.WriteLine(TB_ER00.Text + "    " + TB_ER01.Text + "    " + TB_ER02.Text)
        StreamWriter.WriteLine(TB_ER10.Text + "    " + TB_ER11.Text + "    " + TB_ER12.Text)
        StreamWriter.WriteLine(TB_ER20.Text + "    " + TB_ER21.Text + "    " + TB_ER22.Text)
        StreamWriter.WriteLine("Electrical Resistivity (µohm.cm) - Polycrystal")
        StreamWriter.WriteLine(lbl_ER_00.Text + "    " + lbl_ER_01.Text + "    " + lbl_ER_02.Text)
        StreamWriter.WriteLine(lbl_ER_10.Text + "    " + lbl_ER_11.Text + "    " + lbl_ER_12.Text)
        StreamWriter.WriteLine(lbl_ER_20.Text + "    " + lbl_ER_21.Text + "    " + lbl_ER_22.Text)
        StreamWriter.WriteLine("Mechanical Loss Coefficients (tan delta)")
        StreamWriter.WriteLine(TB_ML00.Text + "    " + TB_ML01.Text + "    " + TB_ML02.Text)
        StreamWriter.WriteLine(TB_ML10.Text + "    " + TB_ML11.Text + "    " + TB_ML12.Text)
        StreamWriter.WriteLine(TB_ML20.Text + "    " + TB_ML21.Text + "    " + TB_ML22.Text)
        StreamWriter.WriteLine("Mechanical Loss Coefficients (tan delta) - Polycrystal")
        StreamWriter.WriteLine(lbl_ML_00.Text + "    " + lbl_ML_01.Text + "    " + lbl_ML_02.Text)
        StreamWriter.WriteLine(lbl_ML_10.Text + "    " + lbl_ML_11.Text + "    " + lbl_ML_12.Text)
        StreamWriter.WriteLine(lbl_ML_20.Text + "    " + lbl_ML_21.Text + "    " + lbl_ML_22.Text)

        ' Close the file
        StreamWriter.Close()
        ' Information for the user
        Dim message As String = "The file TORVATRO_OUT_PROPERTIES_ebsd.txt has been created in your working directory"
        ' The dialog appears only after Close has flushed and released the file, so the report is
        ' complete and can be opened elsewhere by the time the user sees the notice.
        Dim dlgrslt As DialogResult
        Dim YN As Boolean
        Dim SP As Boolean
        YN = False
        SP = False
        ' The notice is built with both flags False and the tag "succes", then shown with
        ' ShowDialog, so the form waits until the user dismisses it.
        Dim MessageBox As MessageBox = New MessageBox(message, YN, SP, "succes")
        dlgrslt = MessageBox.ShowDialog()
        If dlgrslt = DialogResult.Yes Then
        ElseIf dlgrslt = DialogResult.No Then

        End If


    End Sub

#End Region


#Region "Routines_read_file"
    ''' <summary>
    ''' Runs whenever the combo box selection changes, including changes made from code, and loads
    ''' the matching material file into the input boxes. It needs an item to be selected, because
    ''' the path and both messages call SelectedItem.ToString and the first of those calls sits
    ''' before the Try.
    ''' </summary>
    Private Sub CB_Material_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Material.SelectedIndexChanged
        ' For an item "Ti" the path is mypath\phases\TORVATRO_Ti.xml. The messages below show only
        ' "Ti.xml", without the folder or prefix.
        Dim file_d_entree As String = mypath + "\phases\TORVATRO_" + CB_Material.SelectedItem.ToString + ".xml"

        ' the file does exist
        If File.Exists(file_d_entree) Then
            ' Any exception raised while parsing the file or filling the controls lands in the
            ' Catch below.
            Try
                Dim proprietes As New Structure_properties

                ' properties_from_fichier_material returns the parsed structure, which takes the
                ' place of the empty one created on the line above.
                proprietes = properties_from_fichier_material(file_d_entree)

                ' The controls are filled only after the whole file has been read, so a failure
                ' while reading leaves every box unchanged. A failure partway through
                ' affecte_controls leaves the boxes set before it with their new values, which can
                ' show a mix of the old and new material.
                affecte_controls(proprietes)

            Catch ex As Exception
                ' Names the file by item and extension only and uses the tag "echec" with both
                ' flags False. It is shown modally like the success notice, and the boxes are left
                ' as they are.
                Dim message As String = "The file: " + CB_Material.SelectedItem.ToString + ".xml" + " could not be read properly."
                Dim SP As Boolean
                Dim YN As Boolean
                Dim sol As DialogResult
                YN = False
                SP = False
                Dim MessageBox As MessageBox = New MessageBox(message, YN, SP, "echec")
                sol = MessageBox.ShowDialog()
                If sol = DialogResult.Yes Then
                ElseIf sol = DialogResult.No Then
                End If
            End Try
        Else
            ' Reached when File.Exists returns False. That happens when the file is absent, and
            ' also when the path is malformed or cannot be checked for lack of permission; in
            ' every case no box changes.
            Dim message As String = "The file: " + CB_Material.SelectedItem.ToString + ".xml" + " does not exist."
            Dim SP As Boolean
            Dim YN As Boolean
            Dim sol As DialogResult
            YN = False
            SP = False
            Dim MessageBox As MessageBox = New MessageBox(message, YN, SP, "echec")
            sol = MessageBox.ShowDialog()
            If sol = DialogResult.Yes Then
            ElseIf sol = DialogResult.No Then
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies a loaded Structure_properties into the input text boxes one element at a time, using
    ''' the same 0-based indices that appear in the box names. Cijkl(i, j) goes to TB_velij, so
    ''' Cijkl(2, 3) fills TB_vel23. Cijkl must be at least 6x6, the four property arrays at least
    ''' 3x3 and piez_elec at least 3x6; otherwise an index throws and the handler above reports the
    ''' file as unreadable.
    ''' </summary>
    Private Sub affecte_controls(laprop As Structure_properties)
        ' Each value is converted with ToString and no format, so the box shows the default text
        ' of the value, and write_output_file later copies that text straight into the report.
        TB_vel00.Text = (laprop.Cijkl(0, 0)).ToString
        TB_vel01.Text = (laprop.Cijkl(0, 1)).ToString
        TB_vel02.Text = (laprop.Cijkl(0, 2)).ToString
        TB_vel03.Text = (laprop.Cijkl(0, 3)).ToString
        TB_vel04.Text = (laprop.Cijkl(0, 4)).ToString
        TB_vel05.Text = (laprop.Cijkl(0, 5)).ToString

        TB_vel10.Text = (laprop.Cijkl(1, 0)).ToString
        TB_vel11.Text = (laprop.Cijkl(1, 1)).ToString
        TB_vel12.Text = (laprop.Cijkl(1, 2)).ToString
        TB_vel13.Text = (laprop.Cijkl(1, 3)).ToString
        TB_vel14.Text = (laprop.Cijkl(1, 4)).ToString
        TB_vel15.Text = (laprop.Cijkl(1, 5)).ToString

        TB_vel20.Text = (laprop.Cijkl(2, 0)).ToString
        TB_vel21.Text = (laprop.Cijkl(2, 1)).ToString
        TB_vel22.Text = (laprop.Cijkl(2, 2)).ToString
        TB_vel23.Text = (laprop.Cijkl(2, 3)).ToString
        TB_vel24.Text = (laprop.Cijkl(2, 4)).ToString
        TB_vel25.Text = (laprop.Cijkl(2, 5)).ToString

        TB_vel30.Text = (laprop.Cijkl(3, 0)).ToString
        TB_vel31.Text = (laprop.Cijkl(3, 1)).ToString
        TB_vel32.Text = (laprop.Cijkl(3, 2)).ToString
        TB_vel33.Text = (laprop.Cijkl(3, 3)).ToString
        TB_vel34.Text = (laprop.Cijkl(3, 4)).ToString
        TB_vel35.Text = (laprop.Cijkl(3, 5)).ToString

        TB_vel40.Text = (laprop.Cijkl(4, 0)).ToString
        TB_vel41.Text = (laprop.Cijkl(4, 1)).ToString
        TB_vel42.Text = (laprop.Cijkl(4, 2)).ToString
        TB_vel43.Text = (laprop.Cijkl(4, 3)).ToString
        TB_vel44.Text = (laprop.Cijkl(4, 4)).ToString
        TB_vel45.Text = (laprop.Cijkl(4, 5)).ToString

        TB_vel50.Text = (laprop.Cijkl(5, 0)).ToString
        TB_vel51.Text = (laprop.Cijkl(5, 1)).ToString
        TB_vel52.Text = (laprop.Cijkl(5, 2)).ToString
        TB_vel53.Text = (laprop.Cijkl(5, 3)).ToString
        TB_vel54.Text = (laprop.Cijkl(5, 4)).ToString
        TB_vel55.Text = (laprop.Cijkl(5, 5)).ToString

        ' Thermal expansion, loss, resistivity and conductivity are each copied as a full grid of
        ' nine entries with no symmetry assumed, so every off-diagonal value from the file shows
        ' up in its own box.
        TB_Alpha00.Text = (laprop.Therm_Exp(0, 0)).ToString
        TB_Alpha01.Text = (laprop.Therm_Exp(0, 1)).ToString
        TB_Alpha02.Text = (laprop.Therm_Exp(0, 2)).ToString
        TB_Alpha10.Text = (laprop.Therm_Exp(1, 0)).ToString
        TB_Alpha11.Text = (laprop.Therm_Exp(1, 1)).ToString
        TB_Alpha12.Text = (laprop.Therm_Exp(1, 2)).ToString
        TB_Alpha20.Text = (laprop.Therm_Exp(2, 0)).ToString
        TB_Alpha21.Text = (laprop.Therm_Exp(2, 1)).ToString
        TB_Alpha22.Text = (laprop.Therm_Exp(2, 2)).ToString

        ' The loss grid is filled before resistivity and conductivity; the order has no effect
        ' because each assignment targets its own box.
        TB_ML00.Text = (laprop.Mech_loss(0, 0)).ToString
        TB_ML01.Text = (laprop.Mech_loss(0, 1)).ToString
        TB_ML02.Text = (laprop.Mech_loss(0, 2)).ToString
        TB_ML10.Text = (laprop.Mech_loss(1, 0)).ToString
        TB_ML11.Text = (laprop.Mech_loss(1, 1)).ToString
        TB_ML12.Text = (laprop.Mech_loss(1, 2)).ToString
        TB_ML20.Text = (laprop.Mech_loss(2, 0)).ToString
        TB_ML21.Text = (laprop.Mech_loss(2, 1)).ToString
        TB_ML22.Text = (laprop.Mech_loss(2, 2)).ToString

        TB_ER00.Text = (laprop.Elec_Resi(0, 0)).ToString
        TB_ER01.Text = (laprop.Elec_Resi(0, 1)).ToString
        TB_ER02.Text = (laprop.Elec_Resi(0, 2)).ToString
        TB_ER10.Text = (laprop.Elec_Resi(1, 0)).ToString
        TB_ER11.Text = (laprop.Elec_Resi(1, 1)).ToString
        TB_ER12.Text = (laprop.Elec_Resi(1, 2)).ToString
        TB_ER20.Text = (laprop.Elec_Resi(2, 0)).ToString
        TB_ER21.Text = (laprop.Elec_Resi(2, 1)).ToString
        TB_ER22.Text = (laprop.Elec_Resi(2, 2)).ToString

        TB_TC00.Text = (laprop.Therm_Con(0, 0)).ToString
        TB_TC01.Text = (laprop.Therm_Con(0, 1)).ToString
        TB_TC02.Text = (laprop.Therm_Con(0, 2)).ToString
        TB_TC10.Text = (laprop.Therm_Con(1, 0)).ToString
        TB_TC11.Text = (laprop.Therm_Con(1, 1)).ToString
        TB_TC12.Text = (laprop.Therm_Con(1, 2)).ToString
        TB_TC20.Text = (laprop.Therm_Con(2, 0)).ToString
        TB_TC21.Text = (laprop.Therm_Con(2, 1)).ToString
        TB_TC22.Text = (laprop.Therm_Con(2, 2)).ToString

        ' piez_elec has 3 rows and 6 columns. This group fills columns 0 to 2 of each row and the
        ' next group fills columns 3 to 5, so together they set all eighteen TB_PE boxes.
        TB_PE00.Text = (laprop.piez_elec(0, 0)).ToString
        TB_PE01.Text = (laprop.piez_elec(0, 1)).ToString
        TB_PE02.Text = (laprop.piez_elec(0, 2)).ToString
        TB_PE10.Text = (laprop.piez_elec(1, 0)).ToString
        TB_PE11.Text = (laprop.piez_elec(1, 1)).ToString
        TB_PE12.Text = (laprop.piez_elec(1, 2)).ToString
        TB_PE20.Text = (laprop.piez_elec(2, 0)).ToString
        TB_PE21.Text = (laprop.piez_elec(2, 1)).ToString
        TB_PE22.Text = (laprop.piez_elec(2, 2)).ToString

        ' The columns 3 to 5 group follows the same index-to-name rule, so piez_elec(1, 4) lands
        ' in TB_PE14.
        TB_PE03.Text = (laprop.piez_elec(0, 3)).ToString
        TB_PE04.Text = (laprop.piez_elec(0, 4)).ToString
        TB_PE05.Text = (laprop.piez_elec(0, 5)).ToString
        TB_PE13.Text = (laprop.piez_elec(1, 3)).ToString
        TB_PE14.Text = (laprop.piez_elec(1, 4)).ToString
        TB_PE15.Text = (laprop.piez_elec(1, 5)).ToString
        TB_PE23.Text = (laprop.piez_elec(2, 3)).ToString
        TB_PE24.Text = (laprop.piez_elec(2, 4)).ToString
        TB_PE25.Text = (laprop.piez_elec(2, 5)).ToString

    End Sub

#End Region
End Class
