Imports System.Globalization

''' <summary>
''' Window settings and phase files kept as plain XML text, one tag per line. The writers return
''' one line indented by one tab per nesting level; a control's tag is its Name. The readers look
''' a tag up in the whole text and leave the control as it is when the tag is absent.
''' </summary>
Module Module_XML_Balise

    Private Function ligne_xml(ByVal balise As String, ByVal valeur As String, ByVal niveau As Integer) As String
        Return New String(vbTab, Math.Max(niveau, 0)) & "<" & balise & ">" & valeur & "</" & balise & ">" & vbCrLf
    End Function

    ''' <summary>
    ''' An opening (or, with a leading "/", closing) tag alone on its line.
    ''' </summary>
    Public Function write_xml_balise(ByVal balise As String, ByVal niveau As Integer) As String
        Return New String(vbTab, Math.Max(niveau, 0)) & "<" & balise & ">" & vbCrLf
    End Function

    Public Function write_xml_balise_RB(ByVal RB As RadioButton, ByVal niveau As Integer) As String
        Return ligne_xml(RB.Name, RB.Checked.ToString, niveau)
    End Function

    Public Function write_xml_balise_CB(ByVal CB As CheckBox, ByVal niveau As Integer) As String
        Return ligne_xml(CB.Name, CB.Checked.ToString, niveau)
    End Function

    Public Function write_xml_balise_NUD(ByVal NUD As NumericUpDown, ByVal niveau As Integer) As String
        Return ligne_xml(NUD.Name, NUD.Value.ToString(CultureInfo.InvariantCulture), niveau)
    End Function

    Public Function write_xml_balise_TB(ByVal TB As TextBox, ByVal niveau As Integer) As String
        Return ligne_xml(TB.Name, TB.Text, niveau)
    End Function

    ''' <summary>
    ''' The button's back colour as its ARGB integer.
    ''' </summary>
    Public Function write_xml_balise_btn_color(ByVal btn As Button, ByVal niveau As Integer) As String
        Return ligne_xml(btn.Name, btn.BackColor.ToArgb.ToString, niveau)
    End Function

    ''' <summary>
    ''' The selected index of the combo box.
    ''' </summary>
    Public Function write_xml_balise_ComBo(ByVal CBox As ComboBox, ByVal niveau As Integer) As String
        Return ligne_xml(CBox.Name, CBox.SelectedIndex.ToString, niveau)
    End Function

    Public Function write_xml_balise_Single(ByVal balise As String, ByVal valeur As Single, ByVal niveau As Integer) As String
        Return ligne_xml(balise, valeur.ToString(CultureInfo.InvariantCulture), niveau)
    End Function

    Public Function write_xml_balise_texte(ByVal balise As String, ByVal texte As String, ByVal niveau As Integer) As String
        Return ligne_xml(balise, texte, niveau)
    End Function

    ''' <summary>
    ''' Content of the tag balise in texte: the first one when occurrence is 0 or 1, the n-th one
    ''' for occurrence n. An opening tag may carry attributes (&lt;atom id="2"&gt;). Returns ""
    ''' when the tag is not there.
    ''' </summary>
    Public Function read_xml_balise(ByVal balise As String, ByVal occurrence As Integer, ByVal texte As String) As String
        If texte Is Nothing Then Return ""
        Dim debut As Integer = -1
        Dim depart As Integer = 0
        For n = 1 To Math.Max(occurrence, 1)
            Do
                debut = texte.IndexOf("<" & balise, depart, StringComparison.Ordinal)
                If debut < 0 Then Return ""
                depart = debut + balise.Length + 1
                If depart < texte.Length AndAlso (texte(depart) = ">"c Or texte(depart) = " "c) Then Exit Do
            Loop
        Next
        Dim ouvre As Integer = texte.IndexOf(">"c, depart)
        If ouvre < 0 Then Return ""
        Dim fin As Integer = texte.IndexOf("</" & balise & ">", ouvre, StringComparison.Ordinal)
        If fin < 0 Then Return ""
        Return texte.Substring(ouvre + 1, fin - ouvre - 1)
    End Function

    Public Sub read_xml_balise_RB(ByVal RB As RadioButton, ByVal texte As String)
        Dim valeur As String = read_xml_balise(RB.Name, 0, texte)
        If valeur <> "" Then RB.Checked = CBool(valeur)
    End Sub

    Public Sub read_xml_balise_CB(ByVal CB As CheckBox, ByVal texte As String)
        Dim valeur As String = read_xml_balise(CB.Name, 0, texte)
        If valeur <> "" Then CB.Checked = CBool(valeur)
    End Sub

    ''' <summary>
    ''' The value is kept within the control's range.
    ''' </summary>
    Public Sub read_xml_balise_NUD(ByVal NUD As NumericUpDown, ByVal texte As String)
        Dim valeur As String = read_xml_balise(NUD.Name, 0, texte)
        If valeur <> "" Then NUD.Value = Math.Min(NUD.Maximum, Math.Max(NUD.Minimum, Decimal.Parse(valeur, CultureInfo.InvariantCulture)))
    End Sub

    Public Sub read_xml_balise_TB(ByVal TB As TextBox, ByVal texte As String)
        Dim valeur As String = read_xml_balise(TB.Name, 0, texte)
        If valeur <> "" Then TB.Text = valeur
    End Sub

    Public Sub read_xml_balise_btn_color(ByVal btn As Button, ByVal texte As String)
        Dim valeur As String = read_xml_balise(btn.Name, 0, texte)
        If valeur <> "" Then btn.BackColor = Color.FromArgb(CInt(valeur))
    End Sub

    Public Sub read_xml_balise_ComBo(ByVal CBox As ComboBox, ByVal texte As String)
        Dim valeur As String = read_xml_balise(CBox.Name, 0, texte)
        If valeur <> "" AndAlso CInt(valeur) < CBox.Items.Count Then CBox.SelectedIndex = CInt(valeur)
    End Sub

    Public Sub read_xml_balise_single(ByVal balise As String, ByRef valeur As Single, ByVal texte As String)
        Dim lu As String = read_xml_balise(balise, 0, texte)
        If lu <> "" Then valeur = Single.Parse(lu, CultureInfo.InvariantCulture)
    End Sub

    Public Sub read_xml_balise_texte(ByVal balise As String, ByRef valeur As String, ByVal texte As String)
        Dim lu As String = read_xml_balise(balise, 0, texte)
        If lu <> "" Then valeur = lu
    End Sub

End Module
