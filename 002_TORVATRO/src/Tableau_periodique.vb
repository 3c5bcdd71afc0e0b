''' <summary>
''' Periodic table of the elements. read_atome fills les_atomes in order of atomic number, so
''' les_atomes(Z - 1) is element Z; the phase, lattice and education windows read the symbols and
''' the atomic radii from it.
''' </summary>
Public Class Tableau_periodique

    Structure atome
        Dim Symbol As String
        ''' <summary>Empirical atomic radius in pm (J. C. Slater, 1964); 0 where none is known.</summary>
        Dim Atomic_Radius As Single
    End Structure

    Public les_atomes As New List(Of atome)

    Private Shared ReadOnly symboles() As String = ("H He Li Be B C N O F Ne Na Mg Al Si P S Cl Ar K Ca Sc Ti V Cr Mn Fe Co Ni Cu Zn Ga Ge As Se Br Kr " &
        "Rb Sr Y Zr Nb Mo Tc Ru Rh Pd Ag Cd In Sn Sb Te I Xe Cs Ba La Ce Pr Nd Pm Sm Eu Gd Tb Dy Ho Er Tm Yb Lu Hf Ta W Re Os Ir Pt Au Hg Tl Pb Bi Po At Rn " &
        "Fr Ra Ac Th Pa U Np Pu Am Cm Bk Cf Es Fm Md No Lr Rf Db Sg Bh Hs Mt Ds Rg Cn Nh Fl Mc Lv Ts Og").Split(" "c)

    Private Shared ReadOnly rayons() As Single = {25, 0, 145, 105, 85, 70, 65, 60, 50, 0, 180, 150, 125, 110, 100, 100, 100, 0,
        220, 180, 160, 140, 135, 140, 140, 140, 135, 135, 135, 135, 130, 125, 115, 115, 115, 0,
        235, 200, 180, 155, 145, 145, 135, 130, 135, 140, 160, 155, 155, 145, 145, 140, 140, 0,
        260, 215, 195, 185, 185, 185, 185, 185, 185, 180, 175, 175, 175, 175, 175, 175, 175,
        155, 145, 135, 135, 130, 135, 135, 135, 150, 190, 180, 160, 190, 0, 0,
        0, 215, 195, 180, 180, 175, 175, 175, 175}

    ''' <summary>
    ''' Fills les_atomes with the 118 elements, Z = 1 first.
    ''' </summary>
    Public Sub read_atome()
        les_atomes.Clear()
        For z As Integer = 1 To symboles.Length
            Dim un_atome As atome
            un_atome.Symbol = symboles(z - 1)
            un_atome.Atomic_Radius = If(z <= rayons.Length, rayons(z - 1), 0)
            les_atomes.Add(un_atome)
        Next
    End Sub

    ''' <summary>
    ''' Row (1 to 7, then 9 and 10 for the lanthanides and actinides) and column (1 to 18) of
    ''' element z in the table.
    ''' </summary>
    Private Shared Function place(ByVal z As Integer) As Point
        Dim debuts() As Integer = {1, 3, 11, 19, 37, 55, 87, 119}
        Dim periode As Integer = 1
        While z >= debuts(periode)
            periode += 1
        End While
        Dim rang As Integer = z - debuts(periode - 1)
        Select Case periode
            Case 1
                Return New Point(If(z = 1, 1, 18), 1)
            Case 2, 3
                Return New Point(If(rang < 2, rang + 1, rang + 11), periode)
            Case 4, 5
                Return New Point(rang + 1, periode)
            Case Else
                If rang < 2 Then Return New Point(rang + 1, periode)
                If rang < 17 Then Return New Point(rang + 1, periode + 3)
                Return New Point(rang - 13, periode)
        End Select
    End Function

    Private Sub Tableau_periodique_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        read_atome()
        Panel_table.Controls.Clear()
        For z As Integer = 1 To les_atomes.Count
            Dim p As Point = place(z)
            Dim btn As New Button With {.Text = les_atomes(z - 1).Symbol, .Tag = z, .Size = New Size(40, 34),
                .Location = New Point(5 + (p.X - 1) * 42, 5 + (p.Y - 1) * 36), .FlatStyle = FlatStyle.Flat, .ForeColor = Color.GhostWhite}
            AddHandler btn.Click, AddressOf element_Click
            Panel_table.Controls.Add(btn)
        Next
    End Sub

    Private Sub element_Click(sender As Object, e As EventArgs)
        Dim z As Integer = CInt(CType(sender, Button).Tag)
        With les_atomes(z - 1)
            lbl_element.Text = .Symbol & "   Z = " & z & "   atomic radius: " & If(.Atomic_Radius > 0, .Atomic_Radius & " pm", "unknown")
        End With
    End Sub

End Class
