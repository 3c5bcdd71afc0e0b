' Highlights one colour-scale choice on the Colorbars form and records which scale is current. The
' single procedure first paints every scale label DodgerBlue, then matches the incoming text
' against a Select Case. On a match it recolours just that scale's label GreenYellow and writes
' the scale's bare code into Code_Colorbar, the state the rest of the form shares. The reset must
' run before the match, so the earlier highlight is cleared and at most one label stays
' GreenYellow. Any caller can pass a scale code or a control name and get the same result.
Partial Class Colorbars
    Inherits Form

    ''' <summary>
    ''' Takes one string, which may be a scale code or the Name of a label or picture box. It
    ''' returns nothing; its whole effect is on label colours and on Code_Colorbar. One call both
    ''' moves the visual highlight and changes the stored choice, so a caller never has to keep them
    ''' in step by hand. Calling it twice with the same text is harmless, because each call repaints
    ''' the labels from scratch.
    ''' </summary>
    Private Sub actualise_choice(ByVal textcolorbar As String)


        ' Blanket reset: every scale label gets the neutral colour first, whatever was chosen
        ' before. Without this block, choosing a new scale would leave the old label GreenYellow
        ' too, and two scales would look selected. Each of these labels has a matching Case below.
        ' A label added to the form must also be added here, or it keeps its highlight after
        ' another scale is picked.
        lbl_colorbar_TORVATRO.ForeColor = Color.DodgerBlue
        lbl_colorbar_TORVATRO_EXT.ForeColor = Color.DodgerBlue
        lbl_colorbar_TORVATRO_SPECTRE.ForeColor = Color.DodgerBlue
        lbl_colorbar_TORVATRO_SOLAR.ForeColor = Color.DodgerBlue
        lbl_colorbar_TORVATRO_COLORS.ForeColor = Color.DodgerBlue
        lbl_colorbar_ATEXPOSNEG.ForeColor = Color.DodgerBlue
        lbl_colorbar_ATEXPOSNEGII.ForeColor = Color.DodgerBlue
        lbl_colorbar_ATEXPOSNEGIII.ForeColor = Color.DodgerBlue
        lbl_colorbar_ATEXPOSNEG_EXT.ForeColor = Color.DodgerBlue
        lbl_colorbar_ATEXPOSNEGII_EXT.ForeColor = Color.DodgerBlue
        lbl_colorbar_ATEXPOSNEGIII_EXT.ForeColor = Color.DodgerBlue
        lbl_colorbar_ATEXPOSNEGIV.ForeColor = Color.DodgerBlue
        lbl_colorbar_ATEXPOSNEGIV_EXT.ForeColor = Color.DodgerBlue
        lbl_colorbar_BLACKANDWHITE.ForeColor = Color.DodgerBlue
        ' CUSTOM is reset and later matched exactly like the fixed scales. Nothing in this
        ' procedure treats it specially; it only changes the label colour and the stored code.
        lbl_colorbar_CUSTOM.ForeColor = Color.DodgerBlue
        lbl_colorbar_MATLABAUTOMN.ForeColor = Color.DodgerBlue
        lbl_colorbar_MATLABBONE.ForeColor = Color.DodgerBlue
        lbl_colorbar_MATLABCOOL.ForeColor = Color.DodgerBlue
        lbl_colorbar_MATLABCOPPER.ForeColor = Color.DodgerBlue
        lbl_colorbar_MATLABHOT.ForeColor = Color.DodgerBlue
        lbl_colorbar_MATLABHSV.ForeColor = Color.DodgerBlue
        lbl_colorbar_MATLABJET.ForeColor = Color.DodgerBlue
        lbl_colorbar_MATLABPARULA.ForeColor = Color.DodgerBlue
        lbl_colorbar_MATLABPINK.ForeColor = Color.DodgerBlue
        lbl_colorbar_MATLABSPRING.ForeColor = Color.DodgerBlue
        lbl_colorbar_MATLABSUMMER.ForeColor = Color.DodgerBlue
        lbl_colorbar_MATLABWINTER.ForeColor = Color.DodgerBlue
        lbl_colorbar_MATPLOTLIBCIVIDIS.ForeColor = Color.DodgerBlue
        lbl_colorbar_MATPLOTLIBINFERNO.ForeColor = Color.DodgerBlue
        lbl_colorbar_MATPLOTLIBMAGMA.ForeColor = Color.DodgerBlue
        lbl_colorbar_MATPLOTLIBPLASMA.ForeColor = Color.DodgerBlue
        lbl_colorbar_MATPLOTLIBSEISMICPOSNEG.ForeColor = Color.DodgerBlue
        lbl_colorbar_MATPLOTLIBTURBO.ForeColor = Color.DodgerBlue
        lbl_colorbar_MATPLOTLIBVIRIDIS.ForeColor = Color.DodgerBlue
        lbl_colorbar_PRWBBRADIATION.ForeColor = Color.DodgerBlue
        lbl_colorbar_PRWBBW.ForeColor = Color.DodgerBlue
        lbl_colorbar_PRWBGO.ForeColor = Color.DodgerBlue
        lbl_colorbar_PRWCOLDANDHOT.ForeColor = Color.DodgerBlue
        lbl_colorbar_PRWCOOLTOWARM.ForeColor = Color.DodgerBlue
        lbl_colorbar_PRWCOOLTOWARMEXT.ForeColor = Color.DodgerBlue
        lbl_colorbar_PRWGRAYANDHOT.ForeColor = Color.DodgerBlue
        lbl_colorbar_PRWLINEARGREEN.ForeColor = Color.DodgerBlue
        lbl_colorbar_PRWRAINBOWDES.ForeColor = Color.DodgerBlue
        lbl_colorbar_PRWRAINBOWUNI.ForeColor = Color.DodgerBlue
        lbl_colorbar_MONOCHROME.ForeColor = Color.DodgerBlue
        ' The next three names are not spelled the same way: WONG has one underscore, while IBM
        ' and TOL have two. The Case strings below use the same spellings. Copy these names
        ' exactly when adding a similar scale, since a single missing underscore means the Case
        ' never matches.
        lbl_colorbar_BLINDLESS_WONG.ForeColor = Color.DodgerBlue
        lbl_colorbar_BLINDLESS__IBM.ForeColor = Color.DodgerBlue
        lbl_colorbar_BLINDLESS__TOL.ForeColor = Color.DodgerBlue

        ' The cases are disjoint, so at most one branch runs and their order does not matter. A
        ' string that matches no Case runs no branch. After the reset above, that leaves every
        ' label DodgerBlue while Code_Colorbar keeps whatever it held before, so the visible
        ' highlight and the stored code can then disagree.
        Select Case textcolorbar

            ' Each Case lists three spellings of one scale: the code, "lbl_colorbar_" plus the
            ' code, and "PB_colorbar_" plus the code. Code_Colorbar always receives the bare code;
            ' for example "PB_colorbar_TORVATRO" stores "TORVATRO". Keep new control names in this
            ' pattern, or add the extra name to the Case.
            Case "TORVATRO", "lbl_colorbar_TORVATRO", "PB_colorbar_TORVATRO"
                ' The highlight is set after the reset, so this label is the only GreenYellow one
                ' when the procedure returns.
                lbl_colorbar_TORVATRO.ForeColor = Color.GreenYellow
                ' Worked example: passing "lbl_colorbar_TORVATRO" recolours this label and stores
                ' "TORVATRO". Passing "TORVATRO" or "PB_colorbar_TORVATRO" gives the same two
                ' results.
                Code_Colorbar = "TORVATRO"

            Case "TORVATRO_EXT", "lbl_colorbar_TORVATRO_EXT", "PB_colorbar_TORVATRO_EXT"
                lbl_colorbar_TORVATRO_EXT.ForeColor = Color.GreenYellow
                Code_Colorbar = "TORVATRO_EXT"

            Case "TORVATRO_SPECTRE", "lbl_colorbar_TORVATRO_SPECTRE", "PB_colorbar_TORVATRO_SPECTRE"
                lbl_colorbar_TORVATRO_SPECTRE.ForeColor = Color.GreenYellow
                Code_Colorbar = "TORVATRO_SPECTRE"

            Case "TORVATRO_SOLAR", "lbl_colorbar_TORVATRO_SOLAR", "PB_colorbar_TORVATRO_SOLAR"
                lbl_colorbar_TORVATRO_SOLAR.ForeColor = Color.GreenYellow
                Code_Colorbar = "TORVATRO_SOLAR"

            Case "TORVATRO_COLORS", "lbl_colorbar_TORVATRO_COLORS", "PB_colorbar_TORVATRO_COLORS"
                lbl_colorbar_TORVATRO_COLORS.ForeColor = Color.GreenYellow
                Code_Colorbar = "TORVATRO_COLORS"

            ' The ATEXPOSNEG family runs from here to ATEXPOSNEGIV_EXT. Each variant is a whole,
            ' separate string, so "ATEXPOSNEGII" never falls into the "ATEXPOSNEG" branch. Select
            ' Case compares the entire string, not a prefix.
            Case "ATEXPOSNEG", "lbl_colorbar_ATEXPOSNEG", "PB_colorbar_ATEXPOSNEG"
                lbl_colorbar_ATEXPOSNEG.ForeColor = Color.GreenYellow
                Code_Colorbar = "ATEXPOSNEG"

            Case "ATEXPOSNEGII", "lbl_colorbar_ATEXPOSNEGII", "PB_colorbar_ATEXPOSNEGII"
                lbl_colorbar_ATEXPOSNEGII.ForeColor = Color.GreenYellow
                Code_Colorbar = "ATEXPOSNEGII"

            Case "ATEXPOSNEGIII", "lbl_colorbar_ATEXPOSNEGIII", "PB_colorbar_ATEXPOSNEGIII"
                lbl_colorbar_ATEXPOSNEGIII.ForeColor = Color.GreenYellow
                Code_Colorbar = "ATEXPOSNEGIII"

            Case "ATEXPOSNEG_EXT", "lbl_colorbar_ATEXPOSNEG_EXT", "PB_colorbar_ATEXPOSNEG_EXT"
                lbl_colorbar_ATEXPOSNEG_EXT.ForeColor = Color.GreenYellow
                Code_Colorbar = "ATEXPOSNEG_EXT"

            Case "ATEXPOSNEGII_EXT", "lbl_colorbar_ATEXPOSNEGII_EXT", "PB_colorbar_ATEXPOSNEGII_EXT"
                lbl_colorbar_ATEXPOSNEGII_EXT.ForeColor = Color.GreenYellow
                Code_Colorbar = "ATEXPOSNEGII_EXT"

            Case "ATEXPOSNEGIII_EXT", "lbl_colorbar_ATEXPOSNEGIII_EXT", "PB_colorbar_ATEXPOSNEGIII_EXT"
                lbl_colorbar_ATEXPOSNEGIII_EXT.ForeColor = Color.GreenYellow
                Code_Colorbar = "ATEXPOSNEGIII_EXT"

            Case "ATEXPOSNEGIV", "lbl_colorbar_ATEXPOSNEGIV", "PB_colorbar_ATEXPOSNEGIV"
                lbl_colorbar_ATEXPOSNEGIV.ForeColor = Color.GreenYellow
                Code_Colorbar = "ATEXPOSNEGIV"

            Case "ATEXPOSNEGIV_EXT", "lbl_colorbar_ATEXPOSNEGIV_EXT", "PB_colorbar_ATEXPOSNEGIV_EXT"
                lbl_colorbar_ATEXPOSNEGIV_EXT.ForeColor = Color.GreenYellow
                Code_Colorbar = "ATEXPOSNEGIV_EXT"

            Case "BLACKANDWHITE", "lbl_colorbar_BLACKANDWHITE", "PB_colorbar_BLACKANDWHITE"
                lbl_colorbar_BLACKANDWHITE.ForeColor = Color.GreenYellow
                Code_Colorbar = "BLACKANDWHITE"

            ' Choosing CUSTOM follows the same path as the fixed scales. Only the code "CUSTOM" is
            ' stored; this procedure holds no colour data for it.
            Case "CUSTOM", "lbl_colorbar_CUSTOM", "PB_colorbar_CUSTOM"
                lbl_colorbar_CUSTOM.ForeColor = Color.GreenYellow
                Code_Colorbar = "CUSTOM"

            Case "MATLABAUTOMN", "lbl_colorbar_MATLABAUTOMN", "PB_colorbar_MATLABAUTOMN"
                lbl_colorbar_MATLABAUTOMN.ForeColor = Color.GreenYellow
                Code_Colorbar = "MATLABAUTOMN"

            Case "MATLABBONE", "lbl_colorbar_MATLABBONE", "PB_colorbar_MATLABBONE"
                lbl_colorbar_MATLABBONE.ForeColor = Color.GreenYellow
                Code_Colorbar = "MATLABBONE"

            Case "MATLABCOOL", "lbl_colorbar_MATLABCOOL", "PB_colorbar_MATLABCOOL"
                lbl_colorbar_MATLABCOOL.ForeColor = Color.GreenYellow
                Code_Colorbar = "MATLABCOOL"

            Case "MATLABCOPPER", "lbl_colorbar_MATLABCOPPER", "PB_colorbar_MATLABCOPPER"
                lbl_colorbar_MATLABCOPPER.ForeColor = Color.GreenYellow
                Code_Colorbar = "MATLABCOPPER"

            Case "MATLABHOT", "lbl_colorbar_MATLABHOT", "PB_colorbar_MATLABHOT"
                lbl_colorbar_MATLABHOT.ForeColor = Color.GreenYellow
                Code_Colorbar = "MATLABHOT"

            Case "MATLABHSV", "lbl_colorbar_MATLABHSV", "PB_colorbar_MATLABHSV"
                lbl_colorbar_MATLABHSV.ForeColor = Color.GreenYellow
                Code_Colorbar = "MATLABHSV"

            Case "MATLABJET", "lbl_colorbar_MATLABJET", "PB_colorbar_MATLABJET"
                lbl_colorbar_MATLABJET.ForeColor = Color.GreenYellow
                Code_Colorbar = "MATLABJET"

            Case "MATLABPARULA", "lbl_colorbar_MATLABPARULA", "PB_colorbar_MATLABPARULA"
                lbl_colorbar_MATLABPARULA.ForeColor = Color.GreenYellow
                Code_Colorbar = "MATLABPARULA"

            Case "MATLABPINK", "lbl_colorbar_MATLABPINK", "PB_colorbar_MATLABPINK"
                lbl_colorbar_MATLABPINK.ForeColor = Color.GreenYellow
                Code_Colorbar = "MATLABPINK"

            Case "MATLABSPRING", "lbl_colorbar_MATLABSPRING", "PB_colorbar_MATLABSPRING"
                lbl_colorbar_MATLABSPRING.ForeColor = Color.GreenYellow
                Code_Colorbar = "MATLABSPRING"

            Case "MATLABSUMMER", "lbl_colorbar_MATLABSUMMER", "PB_colorbar_MATLABSUMMER"
                lbl_colorbar_MATLABSUMMER.ForeColor = Color.GreenYellow
                Code_Colorbar = "MATLABSUMMER"

            Case "MATLABWINTER", "lbl_colorbar_MATLABWINTER", "PB_colorbar_MATLABWINTER"
                lbl_colorbar_MATLABWINTER.ForeColor = Color.GreenYellow
                Code_Colorbar = "MATLABWINTER"

            Case "MATPLOTLIBCIVIDIS", "lbl_colorbar_MATPLOTLIBCIVIDIS", "PB_colorbar_MATPLOTLIBCIVIDIS"
                lbl_colorbar_MATPLOTLIBCIVIDIS.ForeColor = Color.GreenYellow
                Code_Colorbar = "MATPLOTLIBCIVIDIS"

            Case "MATPLOTLIBINFERNO", "lbl_colorbar_MATPLOTLIBINFERNO", "PB_colorbar_MATPLOTLIBINFERNO"
                lbl_colorbar_MATPLOTLIBINFERNO.ForeColor = Color.GreenYellow
                Code_Colorbar = "MATPLOTLIBINFERNO"

            Case "MATPLOTLIBMAGMA", "lbl_colorbar_MATPLOTLIBMAGMA", "PB_colorbar_MATPLOTLIBMAGMA"
                lbl_colorbar_MATPLOTLIBMAGMA.ForeColor = Color.GreenYellow
                Code_Colorbar = "MATPLOTLIBMAGMA"

            Case "MATPLOTLIBPLASMA", "lbl_colorbar_MATPLOTLIBPLASMA", "PB_colorbar_MATPLOTLIBPLASMA"
                lbl_colorbar_MATPLOTLIBPLASMA.ForeColor = Color.GreenYellow
                Code_Colorbar = "MATPLOTLIBPLASMA"

            ' The stored code is the full token, "MATPLOTLIBSEISMICPOSNEG". Whatever reads
            ' Code_Colorbar must compare against this exact spelling.
            Case "MATPLOTLIBSEISMICPOSNEG", "lbl_colorbar_MATPLOTLIBSEISMICPOSNEG", "PB_colorbar_MATPLOTLIBSEISMICPOSNEG"
                lbl_colorbar_MATPLOTLIBSEISMICPOSNEG.ForeColor = Color.GreenYellow
                Code_Colorbar = "MATPLOTLIBSEISMICPOSNEG"

            Case "MATPLOTLIBTURBO", "lbl_colorbar_MATPLOTLIBTURBO", "PB_colorbar_MATPLOTLIBTURBO"
                lbl_colorbar_MATPLOTLIBTURBO.ForeColor = Color.GreenYellow
                Code_Colorbar = "MATPLOTLIBTURBO"

            Case "MATPLOTLIBVIRIDIS", "lbl_colorbar_MATPLOTLIBVIRIDIS", "PB_colorbar_MATPLOTLIBVIRIDIS"
                lbl_colorbar_MATPLOTLIBVIRIDIS.ForeColor = Color.GreenYellow
                Code_Colorbar = "MATPLOTLIBVIRIDIS"

            Case "PRWBBRADIATION", "lbl_colorbar_PRWBBRADIATION", "PB_colorbar_PRWBBRADIATION"
                lbl_colorbar_PRWBBRADIATION.ForeColor = Color.GreenYellow
                Code_Colorbar = "PRWBBRADIATION"

            Case "PRWBBW", "lbl_colorbar_PRWBBW", "PB_colorbar_PRWBBW"
                lbl_colorbar_PRWBBW.ForeColor = Color.GreenYellow
                Code_Colorbar = "PRWBBW"

            Case "PRWBGO", "lbl_colorbar_PRWBGO", "PB_colorbar_PRWBGO"
                lbl_colorbar_PRWBGO.ForeColor = Color.GreenYellow
                Code_Colorbar = "PRWBGO"

            Case "PRWCOLDANDHOT", "lbl_colorbar_PRWCOLDANDHOT", "PB_colorbar_PRWCOLDANDHOT"
                lbl_colorbar_PRWCOLDANDHOT.ForeColor = Color.GreenYellow
                Code_Colorbar = "PRWCOLDANDHOT"

            Case "PRWCOOLTOWARM", "lbl_colorbar_PRWCOOLTOWARM", "PB_colorbar_PRWCOOLTOWARM"
                lbl_colorbar_PRWCOOLTOWARM.ForeColor = Color.GreenYellow
                Code_Colorbar = "PRWCOOLTOWARM"

            ' PRWCOOLTOWARMEXT is a distinct choice from PRWCOOLTOWARM just above. Each has its
            ' own label and its own stored code, and choosing one clears the other through the
            ' reset.
            Case "PRWCOOLTOWARMEXT", "lbl_colorbar_PRWCOOLTOWARMEXT", "PB_colorbar_PRWCOOLTOWARMEXT"
                lbl_colorbar_PRWCOOLTOWARMEXT.ForeColor = Color.GreenYellow
                Code_Colorbar = "PRWCOOLTOWARMEXT"

            Case "PRWGRAYANDHOT", "lbl_colorbar_PRWGRAYANDHOT", "PB_colorbar_PRWGRAYANDHOT"
                lbl_colorbar_PRWGRAYANDHOT.ForeColor = Color.GreenYellow
                Code_Colorbar = "PRWGRAYANDHOT"

            Case "PRWLINEARGREEN", "lbl_colorbar_PRWLINEARGREEN", "PB_colorbar_PRWLINEARGREEN"
                lbl_colorbar_PRWLINEARGREEN.ForeColor = Color.GreenYellow
                Code_Colorbar = "PRWLINEARGREEN"

            Case "PRWRAINBOWDES", "lbl_colorbar_PRWRAINBOWDES", "PB_colorbar_PRWRAINBOWDES"
                lbl_colorbar_PRWRAINBOWDES.ForeColor = Color.GreenYellow
                Code_Colorbar = "PRWRAINBOWDES"

            Case "PRWRAINBOWUNI", "lbl_colorbar_PRWRAINBOWUNI", "PB_colorbar_PRWRAINBOWUNI"
                lbl_colorbar_PRWRAINBOWUNI.ForeColor = Color.GreenYellow
                Code_Colorbar = "PRWRAINBOWUNI"

            Case "MONOCHROME", "lbl_colorbar_MONOCHROME", "PB_colorbar_MONOCHROME"
                lbl_colorbar_MONOCHROME.ForeColor = Color.GreenYellow
                Code_Colorbar = "MONOCHROME"

            ' This Case sits before WONG, while the reset lists WONG first. That mismatch is
            ' harmless: the reset covers all labels regardless of order, and disjoint cases cannot
            ' shadow one another.
            Case "BLINDLESS__IBM", "lbl_colorbar_BLINDLESS__IBM", "PB_colorbar_BLINDLESS__IBM"
                lbl_colorbar_BLINDLESS__IBM.ForeColor = Color.GreenYellow
                Code_Colorbar = "BLINDLESS__IBM"

            Case "BLINDLESS_WONG", "lbl_colorbar_BLINDLESS_WONG", "PB_colorbar_BLINDLESS_WONG"
                lbl_colorbar_BLINDLESS_WONG.ForeColor = Color.GreenYellow
                Code_Colorbar = "BLINDLESS_WONG"

            ' This is the last branch. A new scale needs three edits to stay consistent: a reset
            ' line above, a Case here with all three spellings, and the label and picture box
            ' named to fit that pattern.
            Case "BLINDLESS__TOL", "lbl_colorbar_BLINDLESS__TOL", "PB_colorbar_BLINDLESS__TOL"
                lbl_colorbar_BLINDLESS__TOL.ForeColor = Color.GreenYellow
                ' After this assignment control leaves the Select, and Code_Colorbar holds the
                ' bare code that matches the one GreenYellow label.
                Code_Colorbar = "BLINDLESS__TOL"

        End Select




    End Sub

End Class
