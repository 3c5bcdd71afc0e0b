' A dialog edits the cell hardening parameters, stored as a text file with one value per line.
' Parametres fixes the order and the label of every line. The constructor builds one label and one
' text box per entry, Load fills the boxes from the file, and Save checks every box before writing
' all of them back. Writing puts the number first and the description after it, and reading takes
' only the first token of each line, so a file written here reads back in the same order.
Imports System.Globalization
Imports System.IO

''' <summary>
''' Parameters of the dislocation cell hardening model (hardening type 2 of the VPSC runs), kept in
''' vpsc\cell.ctl one value a line, each followed by its description, in the order of Parametres.
''' VPSC_Fortran.dislhard reads them back.
''' </summary>
Public Class cell_hardening
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An entry's position is its line number in the file, so reordering or inserting entries
    ''' changes how existing files are read. Valeurs, the table rows and the read and write loops
    ''' all take their size from this array's length.
    ''' </summary>
    Friend Shared ReadOnly Parametres() As String = {
        "row0     initial dislocation density in the cell walls (m-2)",
        "roc0     initial dislocation density in the cell interiors (m-2)",
        "f1       initial volume fraction of the cell walls",
        "f2       volume fraction of the cell walls at res2 (laws 2 and 3)",
        "f_inf    saturation volume fraction of the cell walls",
        "kvol     wall fraction law: 1 exponential, 2 linear, 3 linear then exponential",
        "res_bar  shear scale of the exponential wall fraction law",
        "res1     start shear of the linear wall fraction law",
        "res2     end shear of the linear wall fraction law",
        "G        shear modulus (Pa)",
        "b        Burgers vector (m)",
        "hm       strain rate sensitivity exponent m",
        "hn       exponent n of the dynamic recovery",
        "res0     reference shear rate (s-1)",
        "k0       dynamic recovery constant k0",
        "holt     Holt constant K (cell size K/sqrt(rho))",
        "alfs     generation constant alpha* (cell interiors)",
        "bets     generation constant beta* (cell walls)",
        "kszi     share of the wall dislocations that are geometrically necessary"}

    ''' <summary>
    ''' Sized from Parametres, so box i matches line i of the file.
    ''' </summary>
    Private ReadOnly Valeurs(Parametres.Length - 1) As TextBox

    ''' <summary>
    ''' Values of cell.ctl (first number of each line) in the order of Parametres; Nothing when the
    ''' file is missing or too short.
    ''' </summary>
    Friend Shared Function Lire_cell_ctl(ByVal chemin As String) As Double()
        If Not File.Exists(chemin) Then Return Nothing
        Dim lignes() As String = File.ReadAllLines(chemin)
        ' Lines after the last parameter are ignored.
        If lignes.Length < Parametres.Length Then Return Nothing
        Dim v(Parametres.Length - 1) As Double
        For i As Integer = 0 To Parametres.Length - 1
            ' Splitting on space, tab or semicolon and dropping empty entries leaves the number as
            ' the first token. For example, "2.5E+14     row0 ..." gives "2.5E+14".
            Dim mots() As String = lignes(i).Split(New Char() {" "c, CType(vbTab, Char), ";"c}, StringSplitOptions.RemoveEmptyEntries)
            ' Invariant culture reads a dot as the decimal separator whatever the system locale
            ' is.
            v(i) = Double.Parse(mots(0), CultureInfo.InvariantCulture)
        Next
        Return v
    End Function

    Friend Shared Sub Ecrire_cell_ctl(ByVal chemin As String, ByVal v() As Double)
        Using w As New StreamWriter(chemin)
            For i As Integer = 0 To Parametres.Length - 1
                ' The "R" format writes enough digits for the same Double to be read back, and
                ' invariant culture keeps the dot that Lire_cell_ctl expects.
                w.WriteLine(v(i).ToString("R", CultureInfo.InvariantCulture) & "     " & Parametres(i))
            Next
        End Using
    End Sub

    Public Sub New()
        Text = "Cell hardening"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        Dim table As New TableLayoutPanel With {.ColumnCount = 2, .Dock = DockStyle.Fill, .AutoScroll = True}
        For i As Integer = 0 To Parametres.Length - 1
            table.Controls.Add(New Label With {.Text = Parametres(i), .AutoSize = True, .Anchor = AnchorStyles.Left}, 0, i)
            Valeurs(i) = New TextBox With {.Width = 110}
            table.Controls.Add(Valeurs(i), 1, i)
        Next
        Dim btn_save As New Button With {.Text = "Save", .Dock = DockStyle.Bottom}
        AddHandler btn_save.Click, AddressOf btn_save_Click
        Controls.Add(table)
        Controls.Add(btn_save)
        ' Allows 26 pixels per parameter row plus room for the button. For example, 19 parameters
        ' give a height of 534.
        ClientSize = New Size(560, 26 * Parametres.Length + 40)
    End Sub

    Private Sub cell_hardening_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim v() As Double = Lire_cell_ctl(mypath & "\vpsc\cell.ctl")
        For i As Integer = 0 To Parametres.Length - 1
            ' Without a usable file every box shows 0, and saving then writes all zeros.
            Valeurs(i).Text = If(v Is Nothing, "0", v(i).ToString(CultureInfo.InvariantCulture))
        Next
    End Sub

    ''' <summary>
    ''' Writes the values to cell.ctl and closes; a value that is not a number is shown in red and
    ''' nothing is written.
    ''' </summary>
    Private Sub btn_save_Click(sender As Object, e As EventArgs)
        Dim v(Parametres.Length - 1) As Double
        Dim ok As Boolean = True
        For i As Integer = 0 To Parametres.Length - 1
            ' Every box is checked even after a failure, so all bad entries turn red at once and
            ' corrected ones get their normal colour back.
            If Double.TryParse(Valeurs(i).Text, NumberStyles.Float, CultureInfo.InvariantCulture, v(i)) Then
                Valeurs(i).BackColor = SystemColors.Window
            Else
                Valeurs(i).BackColor = Color.Red
                ok = False
            End If
        Next
        ' The file is written only when every value parses, so this dialog never leaves it partly
        ' updated.
        If Not ok Then Exit Sub
        Ecrire_cell_ctl(mypath & "\vpsc\cell.ctl", v)
        Close()
    End Sub

End Class
