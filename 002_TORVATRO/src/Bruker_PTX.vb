''' <summary>
''' Reads a PTX pole-figure text export into fixed-size class arrays and converts them into an XIPF
''' holding Pole_Figure objects. Read_text must run first: it parses a header, then "*Pol" figure
''' blocks made of "*Khi" rings with eight intensities per line. It also fills per-cell grids of
''' khi, phi and background. Convert_to_TORVATRO then copies those grids into each Pole_Figure along
''' with fixed sample and instrument defaults. Figures, rings and cells are indexed from 1, and both
''' methods report errors in a message box without rethrowing.
''' </summary>
Public Class Bruker_PTX

    Const nbe_fig_max As Integer = 12
    Const nbe_cour_max As Integer = 90
    Const nbe_cases_max As Integer = 180
    Dim num_cour As Integer
    Dim tempsCompt(nbe_fig_max) As Single
    Dim Nbe_cases(nbe_fig_max) As Integer
    Dim nbe_cour(nbe_fig_max) As Integer

    Dim khi2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Dim Phix2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Dim khi(nbe_fig_max, nbe_cour_max) As Single
    Dim bdf_inf(nbe_fig_max, nbe_cour_max), bdf_sup(nbe_fig_max, nbe_cour_max) As Single

    Dim pasphi(nbe_fig_max), pasKhi(nbe_fig_max), tet2bdf_inf(nbe_fig_max), tet2bdf_sup(nbe_fig_max) As Single


    Dim intensite(nbe_fig_max, nbe_cour_max, nbe_cases_max + 7) As Single
    Dim bdf_inf2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Dim bdf_sup2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single

    Dim Min_Phi As Single
    Dim Max_Phi As Single
    Dim pasphi_lu As Single
    Dim Title(20) As String
    Dim ttt As String
    Dim caract(99) As Char
    Dim test_caract(3) As Char
    Dim num_fig As Integer
    Dim idumI(90), idumS(90) As Single
    Dim commentaire(5) As String
    Dim hkl(nbe_fig_max, 3) As String
    Dim NBpolefigure As Integer

    Sub New()

    End Sub

    Sub Read_text(Nom_Fichier As String)
        Const ini_num_fig As Integer = 0
        ' FreeFile runs before the Try so the handler always has this number to close.
        Dim num_Fich As Integer = FreeFile()
        Try
            ' Starting at 0 makes the first "*Pol" header figure 1, so figures here are 1-based,
            ' unlike the DAT reader.
            num_fig = ini_num_fig
            ' This local shadows the num_cour field, so Read_text never changes the field.
            Dim num_cour As Integer

            While True
                Try
                    ' The loop exits after the first successful open; a failure is rethrown to the
                    ' outer handler, so nothing is retried.
                    FileOpen(num_Fich, Nom_Fichier, OpenMode.Input, OpenAccess.Read)
                    Exit While
                Catch ex As Exception
                    Throw
                End Try

            End While

            commentaire(1) = LineInput(num_Fich)

            commentaire(3) = LineInput(num_Fich)

            ttt = LineInput(num_Fich)

            ' Phi limits and step are read from columns 39, 49 and 62, seven characters each; Val
            ' yields 0 for non-numeric text, and only the step is used later.
            Min_Phi = Val(Mid$(ttt, 39, 7))
            Max_Phi = Val(Mid$(ttt, 49, 7))
            pasphi_lu = Val(Mid$(ttt, 62, 7))


            ttt = LineInput(num_Fich)

            ' The Char array takes the length of the text, so this first data line needs at least
            ' four characters, unlike the padded tests below.
            test_caract = Mid(ttt, 1, 4)

            ' Runs once: a "*Pol" header opens a figure, and a field that is not "*Khi" jumps back
            ' to L0 to test for another header; anything else, or end of file, ends parsing.
            While True
L0:
                If test_caract(0) = "*" And test_caract(1) = "P" And test_caract(2) = "o" And test_caract(3) = "l" Then
                    num_fig = num_fig + 1
                    pasphi(num_fig) = pasphi_lu
                    ' Cell count rounded from the phi step, e.g. 5 degrees gives 72; steps under 2
                    ' degrees push cell indices past the arrays' bounds and end the read through
                    ' the handler.
                    Nbe_cases(num_fig) = 360 / pasphi(num_fig)


                    tempsCompt(num_fig) = 1
                    hkl(num_fig, 0) = Mid(ttt, 15, 1)
                    hkl(num_fig, 1) = Mid(ttt, 16, 1)
                    ' The three digits go to slots 0 to 2 and slot 3 is set to "0";
                    ' Convert_to_TORVATRO writes slot 2 into the pole figure's slot 3.
                    hkl(num_fig, 2) = Mid(ttt, 17, 1)
                    hkl(num_fig, 3) = "0"

                    num_cour = 0
                    Do

                        ' Input reads the next comma- or line-delimited field; the padding keeps
                        ' the four-character test from running short on a short field.
                        Input(num_Fich, ttt)

                        test_caract = Mid(ttt, 1, 4).PadRight(4)
                        If test_caract(0) = "*" And test_caract(1) = "K" And test_caract(2) = "h" And test_caract(3) = "i" Then



                            num_cour = num_cour + 1
                            khi(num_fig, num_cour) = Val(Mid$(ttt, 7, 7))
                            ' No background lines are read after a "*Khi" header here; the
                            ' background angles are set to 40 and 60 with zero values.
                            tet2bdf_inf(num_fig) = 40
                            bdf_inf(num_fig, num_cour) = 0

                            tet2bdf_sup(num_fig) = 60
                            bdf_sup(num_fig, num_cour) = 0

                            ' Each line holds eight cells, so 72 cells take 9 lines. Writes reach
                            ' the last start index plus 7, which intensite has room for.
                            For num_ccase = 1 To Nbe_cases(num_fig) Step 8


                                ttt = LineInput(num_Fich)

                                ' No per-cell guard here, so every line must give eight numeric
                                ' fields, since CSng fails on blank text and ends the read. With
                                ' 60 cells, the last line starts at 57 and also writes cells 61 to
                                ' 64, which the later cell loops ignore.
                                intensite(num_fig, num_cour, num_ccase) = CSng(Mid$(ttt, 1, 8))
                                intensite(num_fig, num_cour, num_ccase + 1) = CSng(Mid$(ttt, 9, 8))
                                intensite(num_fig, num_cour, num_ccase + 2) = CSng(Mid$(ttt, 17, 8))
                                intensite(num_fig, num_cour, num_ccase + 3) = CSng(Mid$(ttt, 25, 8))
                                intensite(num_fig, num_cour, num_ccase + 4) = CSng(Mid$(ttt, 33, 8))
                                intensite(num_fig, num_cour, num_ccase + 5) = CSng(Mid$(ttt, 41, 8))
                                intensite(num_fig, num_cour, num_ccase + 6) = CSng(Mid$(ttt, 49, 8))
                                intensite(num_fig, num_cour, num_ccase + 7) = CSng(Mid$(ttt, 57, 8))
                            Next num_ccase

                            ' Set after each complete ring, so a failure mid-ring leaves the count
                            ' of the previous ring.
                            nbe_cour(num_fig) = num_cour

                        Else
                            GoTo L0
                        End If


                    Loop Until EOF(num_Fich)
                End If


                Exit While
            End While


            FileClose(num_Fich)

            ' num_fig is the last 1-based figure index and so equals the figure count; it is zero
            ' if no "*Pol" header was found.
            NBpolefigure = num_fig


            For cpt2 = 1 To NBpolefigure
                ' The khi step is the gap between the first two rings, e.g. 10 - 5 = 5; a
                ' single-ring figure subtracts from khi(.,2), which is 0 on a fresh instance.
                pasKhi(cpt2) = khi(cpt2, 2) - khi(cpt2, 1)
            Next


            For num_fig As Integer = 1 To NBpolefigure

                For num_cour = 1 To nbe_cour(num_fig)

                    For num_ccase = 1 To Nbe_cases(num_fig)
                        khi2(num_fig, num_cour, num_ccase) = khi(num_fig, num_cour)
                        ' Phi is 0 at cell 1 and rises by the step, so cell 72 of a 5 degree grid
                        ' is 355.
                        Phix2(num_fig, num_cour, num_ccase) = (num_ccase - 1) * pasphi(num_fig)
                        bdf_inf2(num_fig, num_cour, num_ccase) = bdf_inf(num_fig, num_cour)
                        bdf_sup2(num_fig, num_cour, num_ccase) = bdf_sup(num_fig, num_cour)

                    Next

                Next
            Next

        Catch ex As Exception
            ' The error is shown but not rethrown, so callers get no signal, and the fields stay
            ' partly filled.
            FileClose(num_Fich)
            MsgBox("The 'PTX' file could not be properly read, please check the format or contact the TORVATRO team", vbOKOnly + vbInformation, Title:="TORVATRO")
        End Try

    End Sub

    Function Convert_to_TORVATRO() As XIPF

        ' Assigned before the Try, so an error still returns the partly built XIPF after the
        ' message.
        Convert_to_TORVATRO = New XIPF
        Try

            Dim xip_file As XIPF
            xip_file = Convert_to_TORVATRO
            xip_file.NBpolefigure = NBpolefigure
            With xip_file.Lo_Sample
                .Nom = Trim(commentaire(3))
                .Coef_Abs = 1
                .Height = 1
                .Width = 1
                .Thickness = 1
                .Rotation_Z = 0
                .Sample_Symmetry = "None"
                .la_Phase.Set_Phase_to_default_Cubic()
            End With

            For num_fig As Integer = 1 To NBpolefigure

                Dim wa_Pole_Figure As New Pole_Figure
                With wa_Pole_Figure
                    .Experimental = True
                    .Normalized = False
                    .Regular_Grid = True
                    .PF_Type = "EXP"

                    .hkl(0) = hkl(num_fig, 0).ToString
                    .hkl(1) = hkl(num_fig, 1).ToString
                    .hkl(3) = hkl(num_fig, 2).ToString
                    .tet = 24
                    .tet2 = 48
                    .Fentes_Largeur = 12
                    .Fentes_Hauteur = 10
                    .Collimateur_Largeur = 0.8
                    .Collimateur_Hauteur = 0.8
                    .PasKhi = pasKhi(num_fig)
                    .PasPhi = pasphi(num_fig)
                    .Nbe_Cour = nbe_cour(num_fig)
                    .Nbe_Cases = Nbe_cases(num_fig)

                    ' ReDim bounds are inclusive, so 1-based rings and cells fit, and index 0
                    ' keeps its defaults.
                    ReDim .intensite_reg(nbe_cour(num_fig), Nbe_cases(num_fig))
                    ReDim .khi_reg(nbe_cour(num_fig), Nbe_cases(num_fig))
                    ReDim .Phi_reg(nbe_cour(num_fig), Nbe_cases(num_fig))
                    ReDim .bdf_inf_reg(nbe_cour(num_fig), Nbe_cases(num_fig))
                    ReDim .bdf_sup_reg(nbe_cour(num_fig), Nbe_cases(num_fig))
                    ReDim .Coef_Cor_reg(nbe_cour(num_fig), Nbe_cases(num_fig))

                    For num_cour As Integer = 1 To nbe_cour(num_fig)
                        For num_ccase = 1 To Nbe_cases(num_fig)

                            .khi_reg(num_cour, num_ccase) = khi2(num_fig, num_cour, num_ccase)
                            .Phi_reg(num_cour, num_ccase) = Phix2(num_fig, num_cour, num_ccase)
                            .intensite_reg(num_cour, num_ccase) = intensite(num_fig, num_cour, num_ccase)
                            .bdf_inf_reg(num_cour, num_ccase) = bdf_inf2(num_fig, num_cour, num_ccase)
                            .bdf_sup_reg(num_cour, num_ccase) = bdf_sup2(num_fig, num_cour, num_ccase)
                            .Coef_Cor_reg(num_cour, num_ccase) = 1
                        Next num_ccase
                    Next num_cour
                End With

                xip_file.Les_figure_pole.Add(wa_Pole_Figure)

            Next num_fig

        Catch ex As Exception
            MsgBox("Something went wrong during data conversion, please contact the TORVATRO team.")
        End Try

    End Function

End Class
