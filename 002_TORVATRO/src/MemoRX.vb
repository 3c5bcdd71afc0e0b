''' <summary>
''' Loads a table of X-ray diffraction reference substances from a text file when the form loads,
''' and shows one substance at a time. read_memo reads the file twice. The first pass counts
''' separator lines to size les_substances. The second pass parses each record into a memo_rx and
''' fills CB_Substance with the names. Choosing a name finds the matching record and copies its
''' lattice parameters, wavelengths and reflection rows into the labels and the grid. Mouse handlers
''' on two panels, a picture box and a label let the user drag the window, and two buttons close or
''' minimize it.
''' </summary>
Public Class MemoRX
  ' structure pour la LUT de la palette de travail
  Structure memo_rx
    Dim numero As Integer
    Dim substance As String
    Dim struct As String
    Dim lat_a As Single
    Dim lat_b As Single
    Dim lat_c As Single
    Dim lat_al As Single
    Dim lat_be As Single
    Dim lat_ga As Single
    Dim symbol As String
    Dim ICDD As String
    Dim ka1 As Single
    Dim ka2 As Single
    Dim kb As Single
    ''' <summary>
    ''' These seven arrays are parallel and indexed by reflection. read_memo sizes all of them from
    ''' the same count line, so index j describes one reflection in every array.
    ''' </summary>
    Dim hkl() As String
    Dim I_rel() As Single
    Dim D_hkl() As Single
    Dim Lambda_Cu() As Single
    Dim Lambda_Co() As Single
    Dim Lambda_Fe() As Single
    Dim Lambda_Cr() As Single
  End Structure


  ''' <summary>
  ''' The 16 initial slots are replaced by the ReDim in read_memo, which sizes the array to the
  ''' number of separators found.
  ''' </summary>
  Dim les_substances(15) As memo_rx
  Dim nb_substance As Integer = 0

  Private Sub MemoRX_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Call read_memo()
    ' Selecting item 0 raises SelectedIndexChanged, which fills the labels and grid for the first
    ' substance. If the file has no separator line, Items is empty and this call throws.
    CB_Substance.SelectedItem = CB_Substance.Items(0)
  End Sub
  Private Sub read_memo()
    Dim fichier As String = mypath & "\memo_rx.txt"


    Dim lefichier As New System.IO.StreamReader(fichier)



    ' lecture du fichier
    ' --------------------
    ' on compte d'abord le nombre de substance
    nb_substance = 0
    ' First pass: each line containing the asterisk run counts as one record, wherever it appears
    ' in the line.
    While Not lefichier.EndOfStream
      Dim laligne As String
      laligne = lefichier.ReadLine
      If InStr(laligne, "****************************") > 0 Then
        nb_substance += 1
      End If
    End While
    lefichier.Close()
    ' on construit le tableau des substances et on le rempli
    ReDim les_substances(nb_substance - 1)

    Dim lefichier2 As New System.IO.StreamReader(fichier)
    Try
    Dim tmp_laligne() As String
    CB_Substance.Items.Clear()
    For i As Integer = 0 To nb_substance - 1
      les_substances(i).numero = i
      ' This discards one line per record, which assumes every record, including the first, starts
      ' with the separator line counted above.
      lefichier2.ReadLine()
      ' The name line holds, in order, the name, the ICDD reference, the structure and the symbol.
      ' RemoveEmptyEntries merges consecutive tabs, so an empty field shifts every later field one
      ' column left.
      tmp_laligne = lefichier2.ReadLine().Split(New Char() {Chr(9)}, StringSplitOptions.RemoveEmptyEntries)
      les_substances(i).substance = tmp_laligne(0)
      les_substances(i).ICDD = tmp_laligne(1)
      les_substances(i).struct = tmp_laligne(2)
      les_substances(i).symbol = tmp_laligne(3)
      CB_Substance.Items.Add(tmp_laligne(0))
      ' lecture des paramètres cristallo de la substance
      tmp_laligne = lefichier2.ReadLine().Split(New Char() {Chr(9)}, StringSplitOptions.RemoveEmptyEntries)
      ' CSng parses with the current culture, so the file's decimal separator must match the
      ' machine's settings or parsing throws.
      les_substances(i).lat_a = CSng(tmp_laligne(0))
      les_substances(i).lat_b = CSng(tmp_laligne(1))
      les_substances(i).lat_c = CSng(tmp_laligne(2))
      les_substances(i).lat_al = CSng(tmp_laligne(3))
      les_substances(i).lat_be = CSng(tmp_laligne(4))
      les_substances(i).lat_ga = CSng(tmp_laligne(5))
      ' lecture des longueur d'onde de la substance
      tmp_laligne = lefichier2.ReadLine().Split(New Char() {Chr(9)}, StringSplitOptions.RemoveEmptyEntries)
      les_substances(i).ka1 = CSng(tmp_laligne(0))
      les_substances(i).ka2 = CSng(tmp_laligne(1))
      les_substances(i).kb = CSng(tmp_laligne(2))
      ' lecture du nombre de raie indexé des plans de la substance
      ' nombre maxi de plan
      tmp_laligne = lefichier2.ReadLine().Split(New Char() {Chr(9)}, StringSplitOptions.RemoveEmptyEntries)
      ' A count of 0 gives ReDim x(-1), which makes empty arrays and reads no reflection lines.
      Dim nb_rai As Integer = CInt(tmp_laligne(0))
      ReDim les_substances(i).hkl(nb_rai - 1)
      ReDim les_substances(i).I_rel(nb_rai - 1)
      ReDim les_substances(i).D_hkl(nb_rai - 1)
      ReDim les_substances(i).Lambda_Cu(nb_rai - 1)
      ReDim les_substances(i).Lambda_Co(nb_rai - 1)
      ReDim les_substances(i).Lambda_Fe(nb_rai - 1)
      ReDim les_substances(i).Lambda_Cr(nb_rai - 1)
      For j = 0 To nb_rai - 1
        ' Each reflection line has seven columns: the hkl text, relative intensity, d spacing,
        ' then one value each for Cu, Co, Fe and Cr.
        tmp_laligne = lefichier2.ReadLine().Split(New Char() {Chr(9)}, StringSplitOptions.RemoveEmptyEntries)
        les_substances(i).hkl(j) = tmp_laligne(0)
        les_substances(i).I_rel(j) = CSng(tmp_laligne(1))
        les_substances(i).D_hkl(j) = CSng(tmp_laligne(2))
        les_substances(i).Lambda_Cu(j) = CSng(tmp_laligne(3))
        les_substances(i).Lambda_Co(j) = CSng(tmp_laligne(4))
        les_substances(i).Lambda_Fe(j) = CSng(tmp_laligne(5))
        les_substances(i).Lambda_Cr(j) = CSng(tmp_laligne(6))
      Next

    Next

    Finally
      ' The reader is closed even when a short or malformed line throws during parsing. The
      ' exception still reaches MemoRX_Load.
      lefichier2.Close()
    End Try
  End Sub


  Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CB_Substance.SelectedIndexChanged
    DGW_XRAYMEMO.ColumnCount = 6
    DGW_XRAYMEMO.Columns(0).HeaderText = "I rel.(%)"
    DGW_XRAYMEMO.Columns(1).HeaderText = "D(hkl)(nm)"
    DGW_XRAYMEMO.Columns(2).HeaderText = "λ Cu"
    DGW_XRAYMEMO.Columns(3).HeaderText = "λ Co"
    DGW_XRAYMEMO.Columns(4).HeaderText = "λ Fe"
    DGW_XRAYMEMO.Columns(5).HeaderText = "λ Cr"

    ' mise à jour de la palette
    For i = 0 To nb_substance - 1
      ' The lookup matches by name, not by index. If two substances share a name, the first one is
      ' always shown.
      If (les_substances(i).substance = CB_Substance.SelectedItem) Then
        lbl_Symbol.Text = les_substances(i).symbol
        lbl_name.Text = les_substances(i).substance
        lbl_structure.Text = les_substances(i).struct
        lbl_ICDD.Text = les_substances(i).ICDD
        lbl_a.Text = CStr(les_substances(i).lat_a)
        lbl_b.Text = CStr(les_substances(i).lat_b)
        lbl_c.Text = CStr(les_substances(i).lat_c)
        lbl_al.Text = CStr(les_substances(i).lat_al)
        lbl_be.Text = CStr(les_substances(i).lat_be)
        lbl_ga.Text = CStr(les_substances(i).lat_ga)
        lbl_Ka1.Text = CStr(les_substances(i).ka1)
        lbl_Ka2.Text = CStr(les_substances(i).ka2)
        lbl_Kb.Text = CStr(les_substances(i).kb)
        Dim nb_rai As Integer = les_substances(i).hkl.Length()
        ' The row count follows the length of hkl, and the cell loop below reads the other six
        ' arrays at the same indexes.
        DGW_XRAYMEMO.RowCount = nb_rai
        For j = 0 To nb_rai - 1
          DGW_XRAYMEMO.Rows(j).HeaderCell.Value = les_substances(i).hkl(j)
          DGW_XRAYMEMO.Rows(j).Cells(0).Value = les_substances(i).I_rel(j)
          DGW_XRAYMEMO.Rows(j).Cells(1).Value = les_substances(i).D_hkl(j)
          DGW_XRAYMEMO.Rows(j).Cells(2).Value = les_substances(i).Lambda_Cu(j)
          DGW_XRAYMEMO.Rows(j).Cells(3).Value = les_substances(i).Lambda_Co(j)
          DGW_XRAYMEMO.Rows(j).Cells(4).Value = les_substances(i).Lambda_Fe(j)
          DGW_XRAYMEMO.Rows(j).Cells(5).Value = les_substances(i).Lambda_Cr(j)

        Next
        Exit For
      End If
    Next

  End Sub
  Private Sub actualise(ByVal symbol As String, ByVal couleur As Color)

  End Sub

#Region "les bouton 'fenetres"
  ' deplacement de la fenêtre
  Dim leX As Integer
  Dim leY As Integer
  Dim newpoint As New System.Drawing.Point
  ' redimension de la fenetre
  Dim newsize As New System.Drawing.Size
  Dim leW As Integer
  Dim leH As Integer

  Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs) Handles Panel1.MouseDown, PictureBox14.MouseDown, Panel2.MouseDown, Label4.MouseDown
    ' Stores the cursor's offset from the form's top-left corner in screen coordinates, so the
    ' point that was grabbed stays under the cursor while dragging.
    leX = System.Windows.Forms.Control.MousePosition.X - Me.Location.X
    leY = System.Windows.Forms.Control.MousePosition.Y - Me.Location.Y
  End Sub
  Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs) Handles Panel1.MouseMove, PictureBox14.MouseMove, Panel2.MouseMove, Label4.MouseMove
    If e.Button = Windows.Forms.MouseButtons.Left Then
      newpoint = System.Windows.Forms.Control.MousePosition
      newpoint.X -= leX
      newpoint.Y -= leY
      ' Example: the form is at (100,50) and the click is at (130,60), which gives an offset of
      ' (30,10). When the cursor reaches (200,90), the form moves to (170,80).
      Me.Location = newpoint
    End If
  End Sub
  Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs) Handles Btn_Small_Exit.Click
    ' desactivation des butons
    EBSD_Interface.SaveUnitCellToPngToolStripMenuItem.Enabled = False
    EBSD_Interface.AddUnitCellToReportToolStripMenuItem.Enabled = False

    Me.Close()
    MyBase.Dispose()
  End Sub
  Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs) Handles Btn_Small_mini.Click
    Me.WindowState = FormWindowState.Minimized
  End Sub

#End Region
End Class
