' Builds a preview image for each colour scale on the Colorbars form, and turns clicks on those
' previews or their labels into a selection. actualise_colorbars reads the reverse and sector
' check boxes and the two custom colour buttons. It asks Public_Functions.Get_Colorbars_Structure
' for one structure per scale and gives only that structure's Image_Colorbar_H to the matching
' picture box. It then rebuilds the lacolorbar field for the scale named by
' lacolorbaractuelle.name and passes that name to actualise_choice. lacolorbaractuelle must not be
' Nothing when actualise_colorbars runs, because its name is read at the end. The two click
' handlers draw nothing; each forwards the sender's name to actualise_choice.
Imports Accord
Imports Accord.Imaging
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Imaging
Partial Friend Class Colorbars
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Redraws every preview strip from the current reverse, sector and custom colour settings,
    ''' then rebuilds the selected scale. The images are replaced, not updated, so a change to any
    ''' of those controls shows only after this runs again.
    ''' </summary>
    Private Sub actualise_colorbars()
        ' The value stays an empty string unless sector mode is on. The same value goes to every
        ' preview and to lacolorbar, so all of them follow one sector setting.
        Dim choix_couleur As String = ""
        ' CheckBox.Checked is True for both the Checked and the Indeterminate states, so a
        ' three-state sector box left in its middle state also turns sector mode on. The box is
        ' read once here, before any strip is drawn.
        If CB_sector.Checked = True Then
            ' This literal is the only sector value the file ever sends, and it goes to the helper
            ' unchanged. Its spelling must agree with whatever the helper compares it against.
            ' Changing its case or wording would silently drop sector mode from every strip and
            ' from lacolorbar at once.
            choix_couleur = "sector"
        End If

        ' Each strip is built at its own picture box's Width and Height, so it fills the box at
        ' whatever size the box has when this runs. The name string is the field name without its
        ' "PB_colorbar_" prefix, and the same pattern holds for the lines below.
        PB_colorbar_TORVATRO.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_TORVATRO.Width, PB_colorbar_TORVATRO.Height, "TORVATRO", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        ' Each call builds a whole new structure for the scale, but only Image_Colorbar_H is kept,
        ' and the rest of the result is dropped when the line ends. The reverse flag and both
        ' custom colours are read again on every line rather than cached in locals.
        PB_colorbar_TORVATRO_EXT.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_TORVATRO_EXT.Width, PB_colorbar_TORVATRO_EXT.Height, "TORVATRO_EXT", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        ' The scale name passed here must match the suffix of this picture box's name and its
        ' label's name exactly. If the string named a different scale, this box would show that
        ' other scale's strip under this label.
        PB_colorbar_TORVATRO_SPECTRE.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_TORVATRO_SPECTRE.Width, PB_colorbar_TORVATRO_SPECTRE.Height, "TORVATRO_SPECTRE", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        PB_colorbar_TORVATRO_SOLAR.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_TORVATRO_SOLAR.Width, PB_colorbar_TORVATRO_SOLAR.Height, "TORVATRO_SOLAR", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        ' The size is taken at call time, so a box 240 pixels wide and 20 high gets a 240 by 20
        ' image. If the box is resized later, the image is not redrawn. How it then fills the new
        ' size depends on the box's BackgroundImageLayout until actualise_colorbars runs again.
        PB_colorbar_TORVATRO_COLORS.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_TORVATRO_COLORS.Width, PB_colorbar_TORVATRO_COLORS.Height, "TORVATRO_COLORS", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H

        ' The ATEXPOSNEG group keeps the argument order used throughout: width, height, scale
        ' name, reverse flag, first custom colour, second custom colour, Color.Black, then the
        ' sector value.
        PB_colorbar_ATEXPOSNEG.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_ATEXPOSNEG.Width, PB_colorbar_ATEXPOSNEG.Height, "ATEXPOSNEG", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        PB_colorbar_ATEXPOSNEGII.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_ATEXPOSNEGII.Width, PB_colorbar_ATEXPOSNEGII.Height, "ATEXPOSNEGII", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        PB_colorbar_ATEXPOSNEGIII.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_ATEXPOSNEGIII.Width, PB_colorbar_ATEXPOSNEGIII.Height, "ATEXPOSNEGIII", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        ' The ATEXPOSNEG names differ only by their II, III, IV and _EXT suffixes. When editing a
        ' copied line, the control name must be changed in all three places (the assignment
        ' target, Width and Height) as well as in the string. Otherwise the image is sized from
        ' one box and lands in another.
        PB_colorbar_ATEXPOSNEG_EXT.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_ATEXPOSNEG_EXT.Width, PB_colorbar_ATEXPOSNEG_EXT.Height, "ATEXPOSNEG_EXT", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        PB_colorbar_ATEXPOSNEGII_EXT.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_ATEXPOSNEGII_EXT.Width, PB_colorbar_ATEXPOSNEGII_EXT.Height, "ATEXPOSNEGII_EXT", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        PB_colorbar_ATEXPOSNEGIII_EXT.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_ATEXPOSNEGIII_EXT.Width, PB_colorbar_ATEXPOSNEGIII_EXT.Height, "ATEXPOSNEGIII_EXT", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        ' No preview line reads the result of another, so the order of these assignments within
        ' the preview block has no effect on the images. Only the lacolorbar rebuild and the
        ' actualise_choice call at the end depend on coming after the block.
        PB_colorbar_ATEXPOSNEGIV.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_ATEXPOSNEGIV.Width, PB_colorbar_ATEXPOSNEGIV.Height, "ATEXPOSNEGIV", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        PB_colorbar_ATEXPOSNEGIV_EXT.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_ATEXPOSNEGIV_EXT.Width, PB_colorbar_ATEXPOSNEGIV_EXT.Height, "ATEXPOSNEGIV_EXT", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H

        ' Even the BLACKANDWHITE strip receives both custom colours and the sector value. Whether
        ' a given scale uses them is decided inside the helper, not here.
        PB_colorbar_BLACKANDWHITE.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_BLACKANDWHITE.Width, PB_colorbar_BLACKANDWHITE.Height, "BLACKANDWHITE", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        ' Unlike every other preview, the custom strip is assigned to Image rather than
        ' BackgroundImage. It is therefore laid out by the picture box's SizeMode and drawn on top
        ' of any background image.
        PB_colorbar_CUSTOM.Image = Public_Functions.Get_Colorbars_Structure(PB_colorbar_CUSTOM.Width, PB_colorbar_CUSTOM.Height, "CUSTOM", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H

        ' Every scale is drawn on each run, whether or not its picture box is currently visible.
        ' The time this method takes therefore grows with each preview line added, and that cost
        ' is paid every time actualise_colorbars runs.
        PB_colorbar_MATLABJET.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_MATLABJET.Width, PB_colorbar_MATLABJET.Height, "MATLABJET", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        PB_colorbar_MATLABHSV.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_MATLABHSV.Width, PB_colorbar_MATLABHSV.Height, "MATLABHSV", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        PB_colorbar_MATLABHOT.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_MATLABHOT.Width, PB_colorbar_MATLABHOT.Height, "MATLABHOT", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        PB_colorbar_MATLABCOOL.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_MATLABCOOL.Width, PB_colorbar_MATLABCOOL.Height, "MATLABCOOL", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        PB_colorbar_MATLABSPRING.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_MATLABSPRING.Width, PB_colorbar_MATLABSPRING.Height, "MATLABSPRING", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        PB_colorbar_MATLABSUMMER.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_MATLABSUMMER.Width, PB_colorbar_MATLABSUMMER.Height, "MATLABSUMMER", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        ' MATLABAUTOMN is used with this exact spelling in the picture box name, the label name
        ' and this string. All three must stay identical, so renaming only one of them breaks
        ' either the drawing or the click.
        PB_colorbar_MATLABAUTOMN.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_MATLABAUTOMN.Width, PB_colorbar_MATLABAUTOMN.Height, "MATLABAUTOMN", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        PB_colorbar_MATLABWINTER.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_MATLABWINTER.Width, PB_colorbar_MATLABWINTER.Height, "MATLABWINTER", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        PB_colorbar_MATLABBONE.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_MATLABBONE.Width, PB_colorbar_MATLABBONE.Height, "MATLABBONE", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        PB_colorbar_MATLABCOPPER.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_MATLABCOPPER.Width, PB_colorbar_MATLABCOPPER.Height, "MATLABCOPPER", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        PB_colorbar_MATLABPINK.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_MATLABPINK.Width, PB_colorbar_MATLABPINK.Height, "MATLABPINK", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        ' If Get_Colorbars_Structure throws for any name, every later line is skipped. The strips
        ' below the failing one keep their old images, and lacolorbar is neither rebuilt nor
        ' reselected.
        PB_colorbar_MATLABPARULA.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_MATLABPARULA.Width, PB_colorbar_MATLABPARULA.Height, "MATLABPARULA", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H

        ' The scale names are passed exactly as written, with no trimming or change of case, so
        ' the helper receives "MATPLOTLIBTURBO" in this form.
        PB_colorbar_MATPLOTLIBTURBO.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_MATPLOTLIBTURBO.Width, PB_colorbar_MATPLOTLIBTURBO.Height, "MATPLOTLIBTURBO", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        PB_colorbar_MATPLOTLIBCIVIDIS.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_MATPLOTLIBCIVIDIS.Width, PB_colorbar_MATPLOTLIBCIVIDIS.Height, "MATPLOTLIBCIVIDIS", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        PB_colorbar_MATPLOTLIBINFERNO.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_MATPLOTLIBINFERNO.Width, PB_colorbar_MATPLOTLIBINFERNO.Height, "MATPLOTLIBINFERNO", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        PB_colorbar_MATPLOTLIBMAGMA.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_MATPLOTLIBMAGMA.Width, PB_colorbar_MATPLOTLIBMAGMA.Height, "MATPLOTLIBMAGMA", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        PB_colorbar_MATPLOTLIBPLASMA.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_MATPLOTLIBPLASMA.Width, PB_colorbar_MATPLOTLIBPLASMA.Height, "MATPLOTLIBPLASMA", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        PB_colorbar_MATPLOTLIBVIRIDIS.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_MATPLOTLIBVIRIDIS.Width, PB_colorbar_MATPLOTLIBVIRIDIS.Height, "MATPLOTLIBVIRIDIS", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        ' MATPLOTLIBSEISMICPOSNEG closes this group. Its label and picture box both appear in the
        ' handler lists below, and that is what makes this strip selectable.
        PB_colorbar_MATPLOTLIBSEISMICPOSNEG.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_MATPLOTLIBSEISMICPOSNEG.Width, PB_colorbar_MATPLOTLIBSEISMICPOSNEG.Height, "MATPLOTLIBSEISMICPOSNEG", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H

        ' The PRW group starts here and passes the same eight arguments as every other preview
        ' line, with only the box and the name changing.
        PB_colorbar_PRWCOOLTOWARM.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_PRWCOOLTOWARM.Width, PB_colorbar_PRWCOOLTOWARM.Height, "PRWCOOLTOWARM", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        PB_colorbar_PRWRAINBOWDES.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_PRWRAINBOWDES.Width, PB_colorbar_PRWRAINBOWDES.Height, "PRWRAINBOWDES", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        PB_colorbar_PRWCOLDANDHOT.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_PRWCOLDANDHOT.Width, PB_colorbar_PRWCOLDANDHOT.Height, "PRWCOLDANDHOT", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        PB_colorbar_PRWRAINBOWUNI.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_PRWRAINBOWUNI.Width, PB_colorbar_PRWRAINBOWUNI.Height, "PRWRAINBOWUNI", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        PB_colorbar_PRWLINEARGREEN.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_PRWLINEARGREEN.Width, PB_colorbar_PRWLINEARGREEN.Height, "PRWLINEARGREEN", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        PB_colorbar_PRWBGO.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_PRWBGO.Width, PB_colorbar_PRWBGO.Height, "PRWBGO", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        PB_colorbar_PRWBBW.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_PRWBBW.Width, PB_colorbar_PRWBBW.Height, "PRWBBW", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        PB_colorbar_PRWBBRADIATION.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_PRWBBRADIATION.Width, PB_colorbar_PRWBBRADIATION.Height, "PRWBBRADIATION", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        ' PRWCOOLTOWARMEXT has its EXT suffix without an underscore, unlike TORVATRO_EXT or
        ' ATEXPOSNEG_EXT. The string here matches its control name in that exact form.
        PB_colorbar_PRWCOOLTOWARMEXT.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_PRWCOOLTOWARMEXT.Width, PB_colorbar_PRWCOOLTOWARMEXT.Height, "PRWCOOLTOWARMEXT", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        PB_colorbar_PRWGRAYANDHOT.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_PRWGRAYANDHOT.Width, PB_colorbar_PRWGRAYANDHOT.Height, "PRWGRAYANDHOT", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H

        ' BLINDLESS__IBM and BLINDLESS__TOL use two underscores, while BLINDLESS_WONG uses one.
        ' Each string copies its control name character for character, and the click handler lists
        ' use the same forms.
        PB_colorbar_BLINDLESS__IBM.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_BLINDLESS__IBM.Width, PB_colorbar_BLINDLESS__IBM.Height, "BLINDLESS__IBM", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        PB_colorbar_BLINDLESS_WONG.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_BLINDLESS_WONG.Width, PB_colorbar_BLINDLESS_WONG.Height, "BLINDLESS_WONG", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H
        ' This is the last preview line. Once every call has returned without throwing, all 47
        ' picture boxes named in the strip click handler have been given a new image. CUSTOM's
        ' goes to Image, and every other box's goes to BackgroundImage.
        PB_colorbar_BLINDLESS__TOL.BackgroundImage = Public_Functions.Get_Colorbars_Structure(PB_colorbar_BLINDLESS__TOL.Width, PB_colorbar_BLINDLESS__TOL.Height, "BLINDLESS__TOL", CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, Color.Black, choix_couleur).Image_Colorbar_H

        ' The selected scale is rebuilt at a fixed 300 by 100 size, not at any preview's size.
        ' This is also the only call that passes btn_monochrome.BackColor. Every preview passes
        ' Color.Black in that position, so the monochrome colour reaches lacolorbar but never the
        ' strips.
        lacolorbar = Public_Functions.Get_Colorbars_Structure(300, 100, lacolorbaractuelle.name, CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, btn_monochrome.BackColor, choix_couleur)
        ' The click handlers pass a control name such as "PB_colorbar_TORVATRO" or
        ' "lbl_colorbar_TORVATRO", but this call passes a bare scale name such as "TORVATRO", so
        ' actualise_choice receives both forms. It runs after lacolorbar is rebuilt so that the
        ' selection shown matches the new structure.
        actualise_choice(lacolorbaractuelle.name)

    End Sub

    ''' <summary>
    ''' This one handler serves every scale label. sender.name is resolved at run time by late
    ''' binding, and the name goes on with its "lbl_colorbar_" prefix. lbl_colorbar_MONOCHROME is
    ''' listed here but has no picture box in the handler below and no preview in
    ''' actualise_colorbars.
    ''' </summary>
    Private Sub lbl_colorbar_TORVATRO_Click(sender As Object, e As EventArgs) Handles lbl_colorbar_ATEXPOSNEG.Click, lbl_colorbar_TORVATRO.Click, lbl_colorbar_MATLABPINK.Click, lbl_colorbar_MATLABWINTER.Click, lbl_colorbar_MATLABCOPPER.Click, lbl_colorbar_MATLABAUTOMN.Click, lbl_colorbar_MATLABBONE.Click, lbl_colorbar_MATLABCOOL.Click, lbl_colorbar_MATLABSUMMER.Click, lbl_colorbar_MATLABHOT.Click, lbl_colorbar_MATLABSPRING.Click, lbl_colorbar_MATLABHSV.Click, lbl_colorbar_MATLABJET.Click, lbl_colorbar_MATPLOTLIBTURBO.Click, lbl_colorbar_MATPLOTLIBCIVIDIS.Click, lbl_colorbar_MATPLOTLIBMAGMA.Click, lbl_colorbar_MATPLOTLIBINFERNO.Click, lbl_colorbar_MATPLOTLIBPLASMA.Click, lbl_colorbar_MATPLOTLIBVIRIDIS.Click, lbl_colorbar_MATPLOTLIBSEISMICPOSNEG.Click, lbl_colorbar_MATLABPARULA.Click, lbl_colorbar_PRWCOOLTOWARM.Click, lbl_colorbar_PRWRAINBOWDES.Click, lbl_colorbar_PRWCOLDANDHOT.Click, lbl_colorbar_PRWRAINBOWUNI.Click, lbl_colorbar_PRWLINEARGREEN.Click, lbl_colorbar_PRWBGO.Click, lbl_colorbar_PRWBBW.Click, lbl_colorbar_PRWBBRADIATION.Click, lbl_colorbar_PRWCOOLTOWARMEXT.Click, lbl_colorbar_PRWGRAYANDHOT.Click, lbl_colorbar_BLACKANDWHITE.Click, lbl_colorbar_CUSTOM.Click, lbl_colorbar_MONOCHROME.Click, lbl_colorbar_TORVATRO_EXT.Click, lbl_colorbar_ATEXPOSNEGII.Click, lbl_colorbar_ATEXPOSNEGIII.Click, lbl_colorbar_ATEXPOSNEG_EXT.Click, lbl_colorbar_ATEXPOSNEGII_EXT.Click, lbl_colorbar_ATEXPOSNEGIII_EXT.Click, lbl_colorbar_ATEXPOSNEGIV.Click, lbl_colorbar_ATEXPOSNEGIV_EXT.Click, lbl_colorbar_TORVATRO_SPECTRE.Click, lbl_colorbar_TORVATRO_SOLAR.Click, lbl_colorbar_TORVATRO_COLORS.Click, lbl_colorbar_BLINDLESS__TOL.Click, lbl_colorbar_BLINDLESS_WONG.Click, lbl_colorbar_BLINDLESS__IBM.Click
        ' Because sender is typed Object, the name is looked up at run time. This compiles only
        ' with Option Strict off, and a sender without a name member raises MissingMemberException
        ' here rather than failing at compile time. Only the label's Name is forwarded, never its
        ' Text, so a caption can read anything as long as the Name follows the pattern. Nothing is
        ' redrawn by this handler.
        actualise_choice(sender.name.ToString())
    End Sub

    ''' <summary>
    ''' This one handler serves every preview strip. The full control name, prefix included, is
    ''' passed on unchanged. A new scale needs its picture box added here, its label added to the
    ''' handler above and a drawing line in actualise_colorbars. If any of these is missing, the
    ''' strip is either blank or cannot be clicked.
    ''' </summary>
    Private Sub PB_colorbar_TORVATRO_Click(sender As Object, e As EventArgs) Handles PB_colorbar_TORVATRO.Click, PB_colorbar_ATEXPOSNEG.Click, PB_colorbar_PRWCOOLTOWARMEXT.Click, PB_colorbar_PRWBBRADIATION.Click, PB_colorbar_PRWBGO.Click, PB_colorbar_PRWBBW.Click, PB_colorbar_PRWLINEARGREEN.Click, PB_colorbar_PRWRAINBOWUNI.Click, PB_colorbar_PRWCOLDANDHOT.Click, PB_colorbar_PRWRAINBOWDES.Click, PB_colorbar_PRWCOOLTOWARM.Click, PB_colorbar_PRWGRAYANDHOT.Click, PB_colorbar_MATPLOTLIBPLASMA.Click, PB_colorbar_MATPLOTLIBTURBO.Click, PB_colorbar_MATPLOTLIBVIRIDIS.Click, PB_colorbar_MATPLOTLIBINFERNO.Click, PB_colorbar_MATPLOTLIBMAGMA.Click, PB_colorbar_MATPLOTLIBCIVIDIS.Click, PB_colorbar_MATPLOTLIBSEISMICPOSNEG.Click, PB_colorbar_MATLABPINK.Click, PB_colorbar_MATLABCOPPER.Click, PB_colorbar_MATLABHOT.Click, PB_colorbar_MATLABJET.Click, PB_colorbar_MATLABHSV.Click, PB_colorbar_MATLABCOOL.Click, PB_colorbar_MATLABBONE.Click, PB_colorbar_MATLABSPRING.Click, PB_colorbar_MATLABSUMMER.Click, PB_colorbar_MATLABAUTOMN.Click, PB_colorbar_MATLABWINTER.Click, PB_colorbar_MATLABPARULA.Click, PB_colorbar_BLACKANDWHITE.Click, PB_colorbar_CUSTOM.Click, PB_colorbar_TORVATRO_EXT.Click, PB_colorbar_ATEXPOSNEGII.Click, PB_colorbar_ATEXPOSNEGIII.Click, PB_colorbar_ATEXPOSNEG_EXT.Click, PB_colorbar_ATEXPOSNEGII_EXT.Click, PB_colorbar_ATEXPOSNEGIII_EXT.Click, PB_colorbar_ATEXPOSNEGIV.Click, PB_colorbar_ATEXPOSNEGIV_EXT.Click, PB_colorbar_TORVATRO_SPECTRE.Click, PB_colorbar_TORVATRO_SOLAR.Click, PB_colorbar_TORVATRO_COLORS.Click, PB_colorbar_BLINDLESS__TOL.Click, PB_colorbar_BLINDLESS__IBM.Click, PB_colorbar_BLINDLESS_WONG.Click
        ' Clicking a strip does not call actualise_colorbars. The previews keep the images from
        ' the last redraw, and this handler rebuilds neither them nor lacolorbar; forwarding the
        ' clicked control's full name is its whole effect.
        actualise_choice(sender.name.ToString())
    End Sub

End Class
