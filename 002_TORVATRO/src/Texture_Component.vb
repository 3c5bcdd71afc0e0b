' Describes one texture component: symbol, name, colour, omega step, phase number, spread, Euler
' angles, Miller indices, angle bounds and fibre flags. It moves these values to and from two
' formats. Read_bin and Write_bin use a file opened by number and store each string as an Integer
' length followed by one Char per character, with the fields in one fixed order that both methods
' share. Write_text and Read_text use one line per value, value first and label after, and
' Read_text walks those lines in the same order. Neither format stores Volume, Fdeg or
' Miller_Compo, and DeepClone gives a copy with its own arrays.
Imports System.IO

Public Class Texture_Component
	Public Symbole As String
	Public Nom As String
	Public Couleur As Color
	''' <summary>
	''' Defaults to 1.0, and either read method overwrites it.
	''' </summary>
	Public pas_omega As Single = 1.0
	Public Num_Phase As Integer
	Public Spread As Single
	Public Volume As Single
	Public Fdeg As Single
	''' <summary>
	''' Each of these five arrays has three elements, at indices 0 to 2. The read methods fill them
	''' in place, so they must not be replaced by Nothing or by a shorter array.
	''' </summary>
	Public Euler As Single() = New Single(2) {}
	Public hkl As Single() = New Single(2) {}
	Public uvw As Single() = New Single(2) {}
	Public max As Single() = New Single(2) {}
	Public min As Single() = New Single(2) {}
	Public Checked As Boolean
	Public Miller_Compo As Boolean
	Public Fibre As Boolean
	Public Miller_Fibre As Boolean
	''' <summary>
	''' Only Read_text sets these two flags and only Write_text saves them; the binary format and
	''' DeepClone leave them out.
	''' </summary>
	Public Miller_Fibre_para As Boolean
	Public Miller_Fibre_direction As Boolean
	Public Component_Sample_Symmetry As String

	''' <summary>
	''' The new instance already owns fresh three-element arrays from the field initialisers, so
	''' copying element by element keeps the clone's angles independent of the source. Miller_Compo,
	''' Miller_Fibre_para and Miller_Fibre_direction are not copied and stay False in the clone.
	''' </summary>
	Function DeepClone() As Texture_Component
		Dim t As Texture_Component = New Texture_Component
		With t
			.Symbole = Symbole
			.Nom = Nom
			.Couleur = Couleur
			.pas_omega = pas_omega
			.Num_Phase = Num_Phase
			.Spread = Spread
			.Volume = Volume
			.Fdeg = Fdeg
			.Euler(0) = Euler(0)
			.Euler(1) = Euler(1)
			.Euler(2) = Euler(2)
			.hkl(0) = hkl(0)
			.hkl(1) = hkl(1)
			.hkl(2) = hkl(2)
			.uvw(0) = uvw(0)
			.uvw(1) = uvw(1)
			.uvw(2) = uvw(2)
			.max(0) = max(0)
			.max(1) = max(1)
			.max(2) = max(2)
			.min(0) = min(0)
			.min(1) = min(1)
			.min(2) = min(2)
			.Checked = Checked
			.Fibre = Fibre
			.Miller_Fibre = Miller_Fibre
			.Component_Sample_Symmetry = Component_Sample_Symmetry
		End With
		Return t
	End Function

	Public Sub Write_bin(Num_Fich As Integer)
		Dim carac As Char
		' Len returns 0 for a Nothing string, so an unset Symbole is written as length 0 and read
		' back as an empty string.
		Dim longueur As Integer = Len(Symbole)

		FilePut(Num_Fich, longueur)
		For i = 1 To longueur
			' Mid returns a one-character String, and assigning it to a Char keeps that character,
			' so each character is stored as one Char for Read_bin to read back singly.
			carac = Mid(Symbole, i, 1)
			FilePut(Num_Fich, carac)
		Next i

		longueur = Len(Nom)
		FilePut(Num_Fich, longueur)
		For i = 1 To longueur
			carac = Mid(Nom, i, 1)
			FilePut(Num_Fich, carac)
		Next i
		' ToArgb packs the colour into one Integer with alpha in the top byte, and
		' Color.FromArgb(Integer) in Read_bin unpacks it, so transparency is kept.
		FilePut(Num_Fich, Couleur.ToArgb)


		' From here on the order must match Read_bin exactly, because moving one FilePut shifts
		' every later field on reading.
		FilePut(Num_Fich, pas_omega)
		FilePut(Num_Fich, Num_Phase)
		FilePut(Num_Fich, Spread)


		FilePut(Num_Fich, Euler(0))
		FilePut(Num_Fich, Euler(1))
		FilePut(Num_Fich, Euler(2))

		FilePut(Num_Fich, hkl(0))
		FilePut(Num_Fich, hkl(1))
		FilePut(Num_Fich, hkl(2))

		FilePut(Num_Fich, uvw(0))
		FilePut(Num_Fich, uvw(1))
		FilePut(Num_Fich, uvw(2))


		FilePut(Num_Fich, max(0))
		FilePut(Num_Fich, max(1))
		FilePut(Num_Fich, max(2))

		FilePut(Num_Fich, min(0))
		FilePut(Num_Fich, min(1))
		FilePut(Num_Fich, min(2))

		FilePut(Num_Fich, Checked)
		FilePut(Num_Fich, Fibre)
		FilePut(Num_Fich, Miller_Fibre)

		' The symmetry string is the last item, and anything written next to this file follows
		' right after its final character.
		longueur = Len(Component_Sample_Symmetry)

		FilePut(Num_Fich, longueur)
		For i = 1 To longueur
			carac = Mid(Component_Sample_Symmetry, i, 1)
			FilePut(Num_Fich, carac)
		Next i

	End Sub
'****************************************************************************************
Public Sub Read_bin(Num_Fich As Integer)
		Dim carac As Char
		Dim longueur As Integer
		Dim couleur_A_classic As Integer
		' Each string is rebuilt by appending Chars, so a stored length of 0 gives an empty string
		' rather than Nothing.
		FileGet(Num_Fich, longueur)
		Symbole = ""
		For i = 1 To longueur
			FileGet(Num_Fich, carac)
			Symbole = Symbole & carac
		Next i

		FileGet(Num_Fich, longueur)
		Nom = ""
		For i = 1 To longueur
			FileGet(Num_Fich, carac)
			Nom = Nom & carac
		Next i

		FileGet(Num_Fich, couleur_A_classic)

		' For example, a stored -16776961, which is hexadecimal FF0000FF, becomes alpha 255, red
		' 0, green 0, blue 255.
		Couleur = Color.FromArgb(couleur_A_classic)
		FileGet(Num_Fich, pas_omega)
		FileGet(Num_Fich, Num_Phase)
		FileGet(Num_Fich, Spread)

		FileGet(Num_Fich, Euler(0))
		FileGet(Num_Fich, Euler(1))
		FileGet(Num_Fich, Euler(2))

		FileGet(Num_Fich, hkl(0))
		FileGet(Num_Fich, hkl(1))
		FileGet(Num_Fich, hkl(2))

		FileGet(Num_Fich, uvw(0))
		FileGet(Num_Fich, uvw(1))
		FileGet(Num_Fich, uvw(2))

		FileGet(Num_Fich, max(0))
		FileGet(Num_Fich, max(1))
		FileGet(Num_Fich, max(2))

		FileGet(Num_Fich, min(0))
		FileGet(Num_Fich, min(1))
		FileGet(Num_Fich, min(2))
		FileGet(Num_Fich, Checked)
		FileGet(Num_Fich, Fibre)
		FileGet(Num_Fich, Miller_Fibre)


		FileGet(Num_Fich, longueur)


		Component_Sample_Symmetry = ""
		For i = 1 To longueur
			FileGet(Num_Fich, carac)
			Component_Sample_Symmetry = Component_Sample_Symmetry & carac
		Next i

	End Sub

	''' <summary>
	''' The line order is the format Read_text expects. Each line starts with the value, and
	''' Read_text keeps only the text before the first space, so values must contain no spaces.
	''' jalrotec is not used here, and both newtype lines are always written, so this output reads
	''' back only with "newtype".
	''' </summary>
	Public Sub Write_text(IO_out As StreamWriter, Optional jalrotec As String = "")
        Dim nch As Integer
        Dim si As String

        IO_out.WriteLine("===================================================")

        ' Each line passes the width 20 and the value to Fill_Space and then appends a label that
        ' starts with an apostrophe; Read_text never uses the label.
        nch = 20
        IO_out.WriteLine(Fill_Space(nch, Symbole) + "'symbol ")

        nch = 20
        IO_out.WriteLine(Fill_Space(nch, Nom) + "'name ")

        'construct the ARGB string
        nch = 20 : si = Couleur.A.ToString + " " + Couleur.R.ToString + " " + Couleur.G.ToString + " " + Couleur.B.ToString
        ' The four channels are joined by single spaces because Read_text splits on one space and
        ' takes comp(0) to comp(3) as A, R, G and B. For example, opaque pure green is written as
        ' "255 0 255 0".
        IO_out.WriteLine(Fill_Space(nch, si) + "'ARGB color ")

        ' ToString formats with the current culture, and the implicit conversion back to Single in
        ' Read_text also parses with the current culture, so values round-trip only under the same
        ' culture settings.
        nch = 20 : si = pas_omega.ToString
        IO_out.WriteLine(Fill_Space(nch, si) + "'omega step ")

        nch = 20 : si = Num_Phase.ToString
        IO_out.WriteLine(Fill_Space(nch, si) + "'phase id ")

        nch = 20 : si = Spread.ToString
        IO_out.WriteLine(Fill_Space(nch, si) + "'spread (°) ")

        nch = 20 : si = Euler(0).ToString
        IO_out.WriteLine(Fill_Space(nch, si) + "'Euler angle Phi1 ")

        nch = 20 : si = Euler(1).ToString
        IO_out.WriteLine(Fill_Space(nch, si) + "'Euler angle Phi ")

        nch = 20 : si = Euler(2).ToString
        IO_out.WriteLine(Fill_Space(nch, si) + "'Euler angle Phi2 ")

        nch = 20 : si = hkl(0).ToString
        IO_out.WriteLine(Fill_Space(nch, si) + "'Miller indice h")

        nch = 20 : si = hkl(1).ToString
        IO_out.WriteLine(Fill_Space(nch, si) + "'Miller indice k")

        nch = 20 : si = hkl(2).ToString
        IO_out.WriteLine(Fill_Space(nch, si) + "'Miller indice l")

        nch = 20 : si = uvw(0).ToString
        IO_out.WriteLine(Fill_Space(nch, si) + "'Miller indice u")

        nch = 20 : si = uvw(1).ToString
        IO_out.WriteLine(Fill_Space(nch, si) + "'Miller indice v")

        nch = 20 : si = uvw(2).ToString
        IO_out.WriteLine(Fill_Space(nch, si) + "'Miller indice w")

        nch = 20 : si = max(0).ToString
        IO_out.WriteLine(Fill_Space(nch, si) + "'max Euler angle Phi1")

        nch = 20 : si = max(1).ToString
        IO_out.WriteLine(Fill_Space(nch, si) + "'max Euler angle Phi")

        nch = 20 : si = max(2).ToString
        IO_out.WriteLine(Fill_Space(nch, si) + "'max Euler angle Phi2")

        nch = 20 : si = min(0).ToString
        IO_out.WriteLine(Fill_Space(nch, si) + "'min Euler angle Phi1")

        nch = 20 : si = min(1).ToString
        IO_out.WriteLine(Fill_Space(nch, si) + "'min Euler angle Phi")

        nch = 20 : si = min(2).ToString
        IO_out.WriteLine(Fill_Space(nch, si) + "'min Euler angle Phi2")

        ' Boolean.ToString gives "True" or "False", the exact text that Read_text compares
        ' against.
        nch = 20 : si = Checked.ToString
        IO_out.WriteLine(Fill_Space(nch, si) + "'component checked")

        nch = 20 : si = Fibre.ToString
        IO_out.WriteLine(Fill_Space(nch, si) + "'component is a fiber")

        nch = 20 : si = Miller_Fibre.ToString
        IO_out.WriteLine(Fill_Space(nch, si) + "'component is a fiber defined by the Miller indices")

        nch = 20 : si = Miller_Fibre_para.ToString
        IO_out.WriteLine(Fill_Space(nch, si) + "'not used")

        nch = 20 : si = Miller_Fibre_direction.ToString
        IO_out.WriteLine(Fill_Space(nch, si) + "'Crystal direction (true) or plane normal (false)")

        nch = 20
        ' No separator is written after the symmetry line, so the next record starts with its own
        ' line of equals signs.
        IO_out.WriteLine(Fill_Space(nch, Component_Sample_Symmetry) + "'sample symmetry ")
    End Sub

    'if jalrotec=newtype Miller_Fibre_para has to be read before Miller_Fibre_direction. In the other case (jalrotec<>newtype) there is not data. But in order to use a unique function for reading the texture components we need two fictive variables
    Public Sub Read_text(File_in As StreamReader, Optional jalrotec As String = "newtype")
        Dim nomsdelus As String
        Dim lig As String
        Dim comp() As String

        Dim icol, imdc, igjt, idrd As Integer

        ' This is the separator line written by Write_text; it is discarded without checking its
        ' content.
        lig = File_in.ReadLine 'reading the line =====
        lig = File_in.ReadLine
        ' Only this line is tested for end of stream. If a record stops later, ReadLine returns
        ' Nothing and the following Split throws a NullReferenceException.
        If lig Is Nothing Then
            nomsdelus = "The number of components in the *.DAT file is not consistent with the data in the file."
            Dim resw As DialogResult
            Dim Msg_Form As MessageBox = New MessageBox(nomsdelus, False, False, "echec")
            resw = Msg_Form.ShowDialog()
            ' Whatever the dialog returns, no field is set: on Yes or No the code falls through to
            ' the end of the If and the method returns.
            If resw <> DialogResult.Yes AndAlso resw <> DialogResult.No Then Exit Sub
        Else

            ' Split on a single space keeps empty entries, so the value must be the first
            ' character on the line; a leading space would make comp(0) empty.
            comp = lig.Split(New Char() {" "c})
            Symbole = comp(0)

            lig = File_in.ReadLine
            comp = lig.Split(New Char() {" "c})
            Nom = comp(0)

            lig = File_in.ReadLine
            comp = lig.Split(New Char() {" "c})
            ' These Integer assignments convert implicitly and throw on text that is not a number.
            ' Color.FromArgb(a, r, g, b) then throws if any channel is outside 0 to 255.
            icol = comp(0)
            imdc = comp(1)
            igjt = comp(2)
            idrd = comp(3)
            Couleur = Color.FromArgb(icol, imdc, igjt, idrd)

            lig = File_in.ReadLine
            comp = lig.Split(New Char() {" "c})
            pas_omega = comp(0)

            lig = File_in.ReadLine
            comp = lig.Split(New Char() {" "c})
            Num_Phase = comp(0)

            lig = File_in.ReadLine
            comp = lig.Split(New Char() {" "c})
            Spread = comp(0)

            lig = File_in.ReadLine
            comp = lig.Split(New Char() {" "c})
            Euler(0) = comp(0)

            lig = File_in.ReadLine
            comp = lig.Split(New Char() {" "c})
            Euler(1) = comp(0)

            lig = File_in.ReadLine
            comp = lig.Split(New Char() {" "c})
            Euler(2) = comp(0)

            lig = File_in.ReadLine
            comp = lig.Split(New Char() {" "c})
            hkl(0) = comp(0)

            lig = File_in.ReadLine
            comp = lig.Split(New Char() {" "c})
            hkl(1) = comp(0)

            lig = File_in.ReadLine
            comp = lig.Split(New Char() {" "c})
            hkl(2) = comp(0)

            lig = File_in.ReadLine
            comp = lig.Split(New Char() {" "c})
            uvw(0) = comp(0)

            lig = File_in.ReadLine
            comp = lig.Split(New Char() {" "c})
            uvw(1) = comp(0)

            lig = File_in.ReadLine
            comp = lig.Split(New Char() {" "c})
            uvw(2) = comp(0)

            lig = File_in.ReadLine
            comp = lig.Split(New Char() {" "c})
            max(0) = comp(0)

            lig = File_in.ReadLine
            comp = lig.Split(New Char() {" "c})
            max(1) = comp(0)

            lig = File_in.ReadLine
            comp = lig.Split(New Char() {" "c})
            max(2) = comp(0)

            lig = File_in.ReadLine
            comp = lig.Split(New Char() {" "c})
            min(0) = comp(0)

            lig = File_in.ReadLine
            comp = lig.Split(New Char() {" "c})
            min(1) = comp(0)

            lig = File_in.ReadLine
            comp = lig.Split(New Char() {" "c})
            min(2) = comp(0)

            lig = File_in.ReadLine
            comp = lig.Split(New Char() {" "c})
            ' Any text other than exactly "True", including "true", sets the flag to False.
            If comp(0) = "True" Then Checked = True Else Checked = False

            lig = File_in.ReadLine
            comp = lig.Split(New Char() {" "c})
            If comp(0) = "True" Then Fibre = True Else Fibre = False

            lig = File_in.ReadLine
            comp = lig.Split(New Char() {" "c})
            If comp(0) = "True" Then Miller_Fibre = True Else Miller_Fibre = False

            ' With any other jalrotec value no lines are read here. On Write_text output the next
            ' ReadLine then takes the first flag line, so Component_Sample_Symmetry becomes "True"
            ' or "False".
            If jalrotec = "newtype" Then

                lig = File_in.ReadLine
                comp = lig.Split(New Char() {" "c})
                If comp(0) = "True" Then Miller_Fibre_para = True Else Miller_Fibre_para = False

                lig = File_in.ReadLine
                comp = lig.Split(New Char() {" "c})
                If comp(0) = "True" Then Miller_Fibre_direction = True Else Miller_Fibre_direction = False

            Else
                Miller_Fibre_para = True            'to comply with the old behaviour
                Miller_Fibre_direction = True       'to comply with the old behaviour

            End If


            lig = File_in.ReadLine
            comp = lig.Split(New Char() {" "c})
            ' This is the last line of a record, which leaves the stream at the start of the next
            ' record's separator line.
            Component_Sample_Symmetry = comp(0)

        End If
    End Sub


End Class
