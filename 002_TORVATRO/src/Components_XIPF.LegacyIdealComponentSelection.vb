' Fills the component-entry fields of the Components_XIPF form from the preset picked in CB_Ideal:
' a short label goes into TB_NAME and three values into TB_P1, TB_P0 and TB_P2. Fibre presets also
' fill the matching TB_P1max, TB_P0max and TB_P2max boxes, set CB_fibre, call refsyslink and
' return at once. Point presets fill only the three start values, call refsyslink, then fall out
' of the Select to check RB_single and call actualiseMiller. Every path checks RB_Euler first. An
' item matching no Case keeps its own text as the name and takes the point-preset tail.
Partial Public Class Components_XIPF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the current CB_Ideal item and writes its preset into the text boxes with no range or
    ''' consistency check, so values go in exactly as listed. Numbers reach Text by implicit
    ''' conversion, which formats decimals such as 54.74 with the current culture's separator.
    ''' </summary>
    Private Sub CB_Ideal_SelectedIndexChanged_save(sender As Object, e As EventArgs)
        RB_Euler.Checked = True
        ' Provisional name: every matching Case overwrites it with its own short label. The raw
        ' item text survives only for an item no Case lists; an item "Foo" ends with TB_NAME "Foo"
        ' and goes on to RB_single and actualiseMiller.
        TB_NAME.Text = CB_Ideal.SelectedItem
        ' Matching is on the exact item string, so each Case label must equal the list text
        ' character for character. The stored name need not equal the label: "A1*" is stored as
        ' "A1" and "Alpha-fibre" as "Af".
        Select Case CStr(CB_Ideal.SelectedItem)
            ' Fibre presets set a start and a max for each of the three values, and the pair that
            ' differs gives the span. Here P0 runs 0 to 360, while P1 is held at 0 and P2 at 45.
            Case "Alpha-fibre"
                TB_NAME.Text = "Af"
                TB_P1.Text = 0
                TB_P1max.Text = 0
                TB_P0.Text = 0
                TB_P0max.Text = 360
                TB_P2.Text = 45
                TB_P2max.Text = 45
                CB_fibre.Checked = True
                RB_Euler.Checked = True
                refsyslink(5)
                ' Returning here skips the tail after End Select, so a fibre selection leaves
                ' RB_single as it was and does not call actualiseMiller.
                Exit Sub
            ' Unlike the other fibre presets, this one zeroes all six fields and clears CB_fibre.
            ' It still exits early, so neither RB_single nor actualiseMiller is reached.
            Case "Beta-fibre"
                TB_NAME.Text = _beta & "f"
                TB_P1.Text = 0
                TB_P1max.Text = 0
                TB_P0.Text = 0
                TB_P0max.Text = 0
                TB_P2.Text = 0
                TB_P2max.Text = 0
                CB_fibre.Checked = False
                RB_Euler.Checked = True
                refsyslink(4)
                Exit Sub
            ' P1 is the free value here, 0 to 360, while P0 is held at 54.74 and P2 at 45.
            Case "Gamma-fibre"
                TB_NAME.Text = "Gf"
                TB_P1.Text = 0
                TB_P1max.Text = 360
                ' 54.74 and 35.26 recur across several presets and are always entered as
                ' two-decimal literals.
                TB_P0.Text = 54.74
                TB_P0max.Text = 54.74
                TB_P2.Text = 45
                TB_P2max.Text = 45
                CB_fibre.Checked = True
                RB_Euler.Checked = True
                refsyslink(5)
                Exit Sub
            Case "Lambda-fibre"
                TB_NAME.Text = "Lf"
                TB_P1.Text = 0
                TB_P1max.Text = 0
                TB_P0.Text = 0
                TB_P0max.Text = 360
                TB_P2.Text = 0
                TB_P2max.Text = 0
                CB_fibre.Checked = True
                RB_Euler.Checked = True
                refsyslink(5)
                Exit Sub
            ' Same shape as Alpha-fibre, but P1 is held at 90, so only P0 spans 0 to 360.
            Case "Epsilon-fibre"
                TB_NAME.Text = "Ef"
                TB_P1.Text = 90
                TB_P1max.Text = 90
                TB_P0.Text = 0
                TB_P0max.Text = 360
                TB_P2.Text = 45
                TB_P2max.Text = 45
                CB_fibre.Checked = True
                RB_Euler.Checked = True
                refsyslink(5)
                Exit Sub
            ' From here on, presets without Exit Sub set only the three start values. The max
            ' boxes and CB_fibre keep whatever an earlier selection left in them, and control then
            ' drops to the tail after End Select.
            Case "Cube"
                TB_NAME.Text = "Cb"
                TB_P1.Text = 0
                TB_P0.Text = 0
                TB_P2.Text = 0
                ' Presets pass refsyslink a fixed integer chosen per case, not derived from the
                ' values. Cube, Goss, Brass, Copper, S1 to S3 and Taylor all pass 4, as does
                ' Beta-fibre.
                refsyslink(4)
            Case "Goss"
                TB_NAME.Text = "Gs"
                TB_P1.Text = 0
                TB_P0.Text = 45
                TB_P2.Text = 90
                refsyslink(4)
            Case "Brass"
                TB_NAME.Text = "Bs"
                TB_P1.Text = 35.26
                TB_P0.Text = 45
                TB_P2.Text = 90
                refsyslink(4)

            Case "Copper"
                TB_NAME.Text = "Cu"
                TB_P1.Text = 90
                TB_P0.Text = 35.26
                TB_P2.Text = 45
                refsyslink(4)

            ' S, Dillamore, RotCube, E, R, P and Q are the presets that pass 8.
            Case "S"
                TB_NAME.Text = "S"
                TB_P1.Text = 59
                TB_P0.Text = 34
                TB_P2.Text = 65
                refsyslink(8)

            Case "Dillamore"
                TB_NAME.Text = "D"
                TB_P1.Text = 90
                TB_P0.Text = 27
                TB_P2.Text = 45
                refsyslink(8)

            Case "RotCube"
                TB_NAME.Text = "RC"
                TB_P1.Text = 0
                TB_P0.Text = 0
                TB_P2.Text = 45
                refsyslink(8)

            Case "E"
                TB_NAME.Text = "E"
                TB_P1.Text = 60
                TB_P0.Text = 54.7
                TB_P2.Text = 26.6
                refsyslink(8)

            Case "R"
                TB_NAME.Text = "R"
                TB_P1.Text = 53
                TB_P0.Text = 36
                TB_P2.Text = 60
                refsyslink(8)

            Case "P"
                TB_NAME.Text = "P"
                TB_P1.Text = 65
                TB_P0.Text = 45
                TB_P2.Text = 0
                refsyslink(8)

            Case "Q"
                TB_NAME.Text = "Q"
                TB_P1.Text = 58
                TB_P0.Text = 18
                TB_P2.Text = 0
                refsyslink(8)

            Case "S1"
                TB_NAME.Text = "S1"
                TB_P1.Text = 56.79
                TB_P0.Text = 29.21
                TB_P2.Text = 63.43
                refsyslink(4)

            Case "S2"
                TB_NAME.Text = "S2"
                ' This is the only negative value in the table. Nothing here wraps it into a 0 to
                ' 360 range, so it reaches TB_P1 as written.
                TB_P1.Text = -46.91
                TB_P0.Text = 36.7
                TB_P2.Text = 26.57
                refsyslink(4)

            Case "S3"
                TB_NAME.Text = "S3"
                TB_P1.Text = 58.98
                TB_P0.Text = 36.7
                TB_P2.Text = 63.43
                refsyslink(4)

            Case "Taylor"
                TB_NAME.Text = "Ty"
                TB_P1.Text = 90
                TB_P0.Text = 27.27
                TB_P2.Text = 45
                refsyslink(4)

            ' RotGoss and RotBrass are the only presets that pass 7.
            Case "RotGoss"
                TB_NAME.Text = "RG"
                TB_P1.Text = 0
                TB_P0.Text = 90
                TB_P2.Text = 45
                refsyslink(7)

            Case "RotBrass"
                TB_NAME.Text = "RB"
                TB_P1.Text = 35.26
                TB_P0.Text = 90
                TB_P2.Text = 45
                refsyslink(7)

            ' Alpha1 through Zeta pass 5, the same value as the Alpha, Gamma, Lambda and Epsilon
            ' fibre presets.
            Case "Alpha1"
                TB_NAME.Text = "a1"
                TB_P1.Text = 45
                TB_P0.Text = 0
                TB_P2.Text = 0
                refsyslink(5)

            Case "Alpha2"
                TB_NAME.Text = "a2"
                TB_P1.Text = 51
                TB_P0.Text = 66
                TB_P2.Text = 43
                refsyslink(5)

            Case "Alpha3"
                TB_NAME.Text = "a3"
                TB_P1.Text = 60
                TB_P0.Text = 55
                TB_P2.Text = 45
                refsyslink(5)

            Case "Gamma1"
                TB_NAME.Text = "g1"
                TB_P1.Text = 90
                TB_P0.Text = 55
                TB_P2.Text = 45
                refsyslink(5)

            Case "Gamma2"
                TB_NAME.Text = "g2"
                TB_P1.Text = 90
                TB_P0.Text = 63
                TB_P2.Text = 45
                refsyslink(5)

            Case "Zeta"
                TB_NAME.Text = "z"
                TB_P1.Text = 0
                TB_P0.Text = 90
                TB_P2.Text = 45
                refsyslink(5)

            ' The block from A1* through B passes 1 to refsyslink, and the block that follows, D1
            ' through T, passes 2.
            Case "A1*"
                TB_NAME.Text = "A1"
                TB_P1.Text = 35.26
                TB_P0.Text = 45
                TB_P2.Text = 0
                refsyslink(1)

            Case "A2*"
                TB_NAME.Text = "A2"
                TB_P1.Text = 144.74
                TB_P0.Text = 45
                TB_P2.Text = 0
                refsyslink(1)

            Case "Abar"
                TB_NAME.Text = "Ab"
                TB_P1.Text = 180
                TB_P0.Text = 35.26
                TB_P2.Text = 45
                refsyslink(1)

            Case "A"
                TB_NAME.Text = "A"
                TB_P1.Text = 0
                TB_P0.Text = 35.26
                TB_P2.Text = 45
                refsyslink(1)

            Case "C"
                TB_NAME.Text = "C"
                TB_P1.Text = 90
                TB_P0.Text = 45
                TB_P2.Text = 0
                refsyslink(1)

            Case "Bbar"
                TB_NAME.Text = "Bb"
                TB_P1.Text = 180
                TB_P0.Text = 54.74
                TB_P2.Text = 45
                refsyslink(1)

            Case "B"
                TB_NAME.Text = "B"
                TB_P1.Text = 0
                TB_P0.Text = 54.74
                TB_P2.Text = 45
                refsyslink(1)

            Case "D1"
                TB_NAME.Text = "D1"
                TB_P1.Text = 125.26
                TB_P0.Text = 45
                TB_P2.Text = 0
                refsyslink(2)

            Case "D2"
                TB_NAME.Text = "D2"
                TB_P1.Text = 54.74
                TB_P0.Text = 45
                TB_P2.Text = 0
                refsyslink(2)

            Case "E1"
                TB_NAME.Text = "E1"
                TB_P1.Text = 39.2
                TB_P0.Text = 65.9
                TB_P2.Text = 26.6
                refsyslink(2)

            Case "E2"
                TB_NAME.Text = "E2"
                TB_P1.Text = 90
                TB_P0.Text = 35.26
                TB_P2.Text = 45
                refsyslink(2)

            Case "F"
                TB_NAME.Text = "F"
                TB_P1.Text = 180
                TB_P0.Text = 45
                TB_P2.Text = 0
                refsyslink(2)

            Case "J1"
                TB_NAME.Text = "J1"
                TB_P1.Text = 30
                TB_P0.Text = 54.74
                TB_P2.Text = 45
                refsyslink(2)

            Case "J2"
                TB_NAME.Text = "J2"
                TB_P1.Text = 90
                TB_P0.Text = 54.74
                TB_P2.Text = 45
                refsyslink(2)

            Case "T"
                TB_NAME.Text = "T"
                TB_P1.Text = 46.5
                TB_P0.Text = 55.3
                TB_P2.Text = 17.1
                refsyslink(2)

            ' These fibre presets pass 3. Most hold P1 and P0 and let P2 span 0 to 180. P-fibre
            ' instead lets P0 span 0 to 180 with P2 held at 30.
            Case "B-fibre"
                TB_NAME.Text = "Bf"
                TB_P1.Text = 0
                TB_P1max.Text = 0
                TB_P0.Text = 90
                TB_P0max.Text = 90
                TB_P2.Text = 0
                TB_P2max.Text = 180
                CB_fibre.Checked = True
                RB_Euler.Checked = True
                refsyslink(3)
                Exit Sub
            Case "P-fibre"
                TB_NAME.Text = "Pf"
                TB_P1.Text = 0
                TB_P1max.Text = 0
                TB_P0.Text = 0
                TB_P0max.Text = 180
                TB_P2.Text = 30
                TB_P2max.Text = 30
                CB_fibre.Checked = True
                RB_Euler.Checked = True
                refsyslink(3)
                Exit Sub
            Case "Y-fibre"
                TB_NAME.Text = "Yf"
                TB_P1.Text = 0
                TB_P1max.Text = 0
                TB_P0.Text = 30
                TB_P0max.Text = 30
                TB_P2.Text = 0
                TB_P2max.Text = 180
                CB_fibre.Checked = True
                RB_Euler.Checked = True
                refsyslink(3)
                Exit Sub
            ' C1-fibre and C2-fibre differ only in the held P1 value, 60 versus 120.
            Case "C1-fibre"
                TB_NAME.Text = "C1"
                TB_P1.Text = 60
                TB_P1max.Text = 60
                TB_P0.Text = 90
                TB_P0max.Text = 90
                TB_P2.Text = 0
                TB_P2max.Text = 180
                CB_fibre.Checked = True
                RB_Euler.Checked = True
                refsyslink(3)
                Exit Sub
            Case "C2-fibre"
                TB_NAME.Text = "C2"
                TB_P1.Text = 120
                TB_P1max.Text = 120
                TB_P0.Text = 90
                TB_P0max.Text = 90
                TB_P2.Text = 0
                TB_P2max.Text = 180
                CB_fibre.Checked = True
                RB_Euler.Checked = True
                refsyslink(3)
                Exit Sub
            ' RH1 and RH2 are point presets passing 6. They differ only in P1, 24 versus 156.
            Case "RH1"
                TB_NAME.Text = "H1"
                TB_P1.Text = 24
                TB_P0.Text = 90
                TB_P2.Text = 30
                refsyslink(6)
            Case "RH2"
                TB_NAME.Text = "H2"
                TB_P1.Text = 156
                TB_P0.Text = 90
                TB_P2.Text = 30
                refsyslink(6)
        End Select
        ' Reached only by point presets and by items matching no Case, because every fibre preset
        ' has already returned.
        RB_single.Checked = True
        ' Called last, after TB_NAME, the three start values and RB_single are all set. If
        ' actualiseMiller reads those fields, calling it earlier would run it on the previous
        ' selection's values.
        actualiseMiller()

    End Sub

End Class
