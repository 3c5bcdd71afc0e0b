' Builds a standalone colour-bar image for a map and formats values for its labels. The export
' routine scales the picture box size up to the export resolution and picks a vertical or
' horizontal bar. It then sizes a canvas from a fraction of the bar length, works out a grid step
' in micrometres and hands the drawing to trace_une_colorbar. Before returning the bitmap it also
' resizes PictureBox1, resets the zoom count and redraws the map, so each call changes the form.
Imports System.Drawing.Imaging
Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Values whose magnitude is strictly between 0.01 and 100 are rounded to two decimals. Others
    ''' get an exponential mantissa whose digit count grows with how small the map's relative range
    ''' is. For example, with leMax 1e-3 and leMin 0.999e-3, delta is 0.001, which rounds to 0 at
    ''' one decimal. nb becomes 2 and delta 0.01, which survives rounding, giving the format
    ''' "0.00e0".
    ''' </summary>
    Private Function Single_to_string(ByVal lavaleur As Single, ByVal lamap As MAP) As String
        'convert the given value with exact 2 digit or exponential format ".E" depending on its order of magnitude

        Dim expo As Boolean
        expo = True
        If Math.Abs(lavaleur) > 0.01 And Math.Abs(lavaleur) < 100 Then
            expo = False
        End If

        'ICI, compute Nb digits before linear display for small numbers
        Dim accur As String = "0"
        Dim nb As Integer = 1
        Dim delta As Single
        delta = (lamap.leMax - lamap.leMin) / lamap.leMax
        ' A zero relative range would never leave the loop below, so it keeps a single mantissa
        ' digit.
        If delta = 0 Then
            accur = "0"
        Else
            While Math.Round(delta, nb) = 0
                nb += 1
                accur = accur & "0"
                delta = delta * 10
            End While
        End If

        Dim formt As String = "0." & accur & "e0"
        If expo = True Then
            ' The "e0" custom format gives .NET exponential text. Otherwise SciE_to_10power
            ' receives the same digit count nb.
            If RB_sci_E.Checked Then Return lavaleur.ToString(formt)
            Return SciE_to_10power(lavaleur, nb)
        Else
            Return Math.Round(lavaleur, 2).ToString
        End If
    End Function


    Public Function savecolorbarasclipboard2(lamap As MAP, fondblanc As Boolean, Optional _blank As Boolean = False) As Image
        Dim lacolor As Color
        lacolor = btn_legende_color.BackColor

        Dim lapic As PictureBox
        lapic = PictureBox1

        ' The export resolution is 2000 pixels or the user's minimum, whichever is larger.
        Resol_Export_EBSD = CInt(Math.Max(2000, NUD_min_reso_map.Value))

        Dim optfactx As Integer
        Dim optfacty As Integer
        Dim tempfact As Single
        ' The scale factor brings the picture box's limiting dimension up to the resolution and
        ' never shrinks it. For example, a 500x400 box at 2000 gives min(4, 5) = 4, so the output
        ' is 2000x1600.
        tempfact = Math.Max(Math.Min(CSng(Resol_Export_EBSD) / lapic.Width, CSng(Resol_Export_EBSD) / lapic.Height), 1)

        Dim orgX As Single = lapic.Width * tempfact
        Dim orgY As Single = lapic.Height * tempfact

        optfactx = CInt(orgX)
        optfacty = CInt(orgY)

        ' AUTO makes the bar vertical when the scaled height exceeds the width, and the explicit
        ' radio buttons override that choice. The dimension across the bar is then zeroed, so only
        ' the bar length remains; 2000x1600 in AUTO gives a horizontal bar with optfacty 0.
        Dim tatile As Boolean = False
        If RB_Orient_Scale_AUTO.Checked Then
            If optfacty > optfactx Then
                tatile = True
            Else
                tatile = False
            End If
        End If
        If RB_Orient_Scale_VERT.Checked Then tatile = True
        If RB_Orient_Scale_HORI.Checked Then tatile = False
        If tatile = True Then
            optfactx = 0
        Else
            optfacty = 0
        End If

        Dim policet As String = "Arial"
        Dim fonttaille As Integer

        Dim bordoulo As Integer 'du rectangle de selection
        Dim bordounet As Integer 'du traceur
        Dim bordounetp As Integer 'petit du traceur
        Dim bordounetpp As Integer 'plus petit du traceur
        Dim bordounetppp As Integer 'le plus plus petit du traceur
        Dim espace As Integer

        Dim myfontgrossetitre As Font
        Dim myfontgrosse As Font
        Dim myfontgrossetrace As Font
        Dim myfontgrossetrace2 As Font
        Dim myfontgrossetrace_selact As Font
        Dim myfontgrossetrace_selpositot As Font
        Dim myfontgrossetrace_selpositotint As Font

        Dim mybrush As SolidBrush
        Dim mystringformat As StringFormat
        Dim mystringformatREV As StringFormat
        Dim mybrushtrans As SolidBrush
        Dim mypentrans As Pen
        Dim mypentransblack As Pen
        Dim mypenblank As Pen

        fonttaille = CInt(NUD_legende_titre_font.Value)
        myfontgrossetitre = New Font(policet, fonttaille, FontStyle.Bold)

        fonttaille = CInt(NUD_legende_info_font.Value)
        myfontgrosse = New Font(policet, fonttaille, FontStyle.Bold)

        fonttaille = CInt(NUD_legende_colorbar_font.Value)
        myfontgrossetrace = New Font(policet, fonttaille, FontStyle.Bold)

        fonttaille = CInt(NUD_legende_scale_font.Value)
        myfontgrossetrace2 = New Font(policet, fonttaille, FontStyle.Bold)

        mybrush = New SolidBrush(Color.FromArgb(255, 38, 46, 54))
        mybrushtrans = New SolidBrush(Color.FromArgb(255, 224, 224, 224))

        myfontgrossetrace_selact = New Font(policet, 38, FontStyle.Bold)
        mypentrans = New Pen(Color.FromArgb(255, 38, 46, 54), 4) '- EPAISSEUR DU RECTANGLE DE frame
        mypentransblack = New Pen(Color.FromArgb(255, 58, 66, 74), 2) '- EPAISSEUR DU RECTANGLE DE frame
        mypenblank = New Pen(Color.GhostWhite, 12)

        Dim lebitmap As Image
        Dim leGraphics As Graphics
        Dim largegl As Integer

        If RB_Orient_Scale_AUTO.Checked Then largegl = Math.Max(CInt(optfactx * 0.2), CInt(optfacty * 0.2))
        If RB_Orient_Scale_VERT.Checked Then largegl = CInt(optfactx * 0.2)
        If RB_Orient_Scale_HORI.Checked Then largegl = CInt(optfacty * 0.2)
        ' The margin unit is 20% of the bar length, made even. A 2000 pixel length gives 400, so
        ' the borders below are 200, 100, 50, 25 and 12, since CInt rounds 12.5 to even.
        largegl = Math.Max(CInt(optfactx * 0.2), CInt(optfacty * 0.2))
        If largegl Mod 2 > 0 Then largegl += 1


        'dimension
        bordoulo = CInt(largegl / 2)
        bordounet = CInt(largegl / 4)
        bordounetp = CInt(largegl / 8)
        bordounetpp = CInt(largegl / 16)
        bordounetppp = CInt(largegl / 32)

        espace = largegl

        lebitmap = New Bitmap(optfactx + largegl + largegl + largegl, optfacty + largegl + largegl, PixelFormat.Format32bppArgb)
        leGraphics = Graphics.FromImage(lebitmap)

        Dim midletterunite As SizeF
        ' The width of a typical label in the scale font is measured here. Half of it is added to
        ' the canvas width in both orientations.
        midletterunite = leGraphics.MeasureString(lamap.leMax.ToString("0.00e0") + " " + lamap.unite, myfontgrossetrace2)

        'normal 
        leGraphics.FillRectangle(Brushes.White, bordoulo - 2 * bordounetppp, bordoulo - 2 * bordounetppp, optfactx + 4 * bordounetppp, optfacty + 4 * bordounetppp)
        leGraphics.DrawRectangle(mypentrans, bordoulo - 2 * bordounetppp, bordoulo - 2 * bordounetppp, optfactx + 4 * bordounetppp, optfacty + 4 * bordounetppp)
        leGraphics.Dispose()
        lebitmap.Dispose()

        ' A vertical canvas is three margin units plus half a label wide and the bar length plus
        ' one unit high. A horizontal one is the length plus bordoulo, bordounet and half a label
        ' wide, and two units high.
        If tatile = True Then
            lebitmap = New Bitmap(CInt(optfactx + largegl + largegl + largegl + midletterunite.Width / 2), optfacty + largegl, PixelFormat.Format32bppArgb)
            leGraphics = Graphics.FromImage(lebitmap)
            If fondblanc = True Then leGraphics.FillRectangle(Brushes.White, 0, 0, optfactx + largegl + largegl + largegl + midletterunite.Width / 2, optfacty + largegl)
        Else
            lebitmap = New Bitmap(CInt(optfactx + bordoulo + bordounet + midletterunite.Width / 2), optfacty + largegl + largegl, PixelFormat.Format32bppArgb)
            leGraphics = Graphics.FromImage(lebitmap)
            If fondblanc = True Then leGraphics.FillRectangle(Brushes.White, 0, 0, optfactx + bordoulo + bordounet + midletterunite.Width / 2, optfacty + largegl + largegl)
        End If


        'pour determiner une valeur coherante avec la taille
        Dim tempgrid As Single
        Dim resolocor As Single
        ' A rough step of one tenth of the longer side is converted to micrometres. The factor
        ' resolocor is the map width in micrometres (NbpixX times stepX) divided by the output
        ' width in pixels.
        tempgrid = Math.Max(optfactx, optfacty)
        resolocor = ModulepublicDeclarations.lo_EBSD.NbpixX * ModulepublicDeclarations.lo_EBSD.stepX / CInt(orgX) 'nb pixel * micron by pixel / taille de la figure generee
        tempgrid = CInt(tempgrid / 10) 'd'abord un valeur grossiere
        tempgrid *= resolocor 'convertion en um - valeur grossiere du grid(10 grid)

        ' The rough step is snapped upward onto a ladder of round values up to 10. Between 10 and
        ' 1000 it is rounded to the nearest ten or hundred instead, so 43 becomes 40 and 47
        ' becomes 50. Larger steps are capped at 1000.
        If tempgrid < 0.001 Then
            tempgrid = tempgrid
        ElseIf tempgrid < 0.01 Then
            tempgrid = 0.01
        ElseIf tempgrid < 0.1 Then
            tempgrid = 0.1
        ElseIf tempgrid < 0.2 Then
            tempgrid = 0.2
        ElseIf tempgrid < 0.3 Then
            tempgrid = 0.3
        ElseIf tempgrid < 0.4 Then
            tempgrid = 0.4
        ElseIf tempgrid < 0.5 Then
            tempgrid = 0.5
        ElseIf tempgrid < 1 Then
            tempgrid = 1
        ElseIf tempgrid < 2 Then
            tempgrid = 2
        ElseIf tempgrid < 3 Then
            tempgrid = 3
        ElseIf tempgrid < 4 Then
            tempgrid = 4
        ElseIf tempgrid < 5 Then
            tempgrid = 5
        ElseIf tempgrid < 10 Then
            tempgrid = 10

        ElseIf tempgrid < 100 Then
            tempgrid = CInt(tempgrid / 10) * 10

        ElseIf tempgrid < 1000 Then
            tempgrid = CInt(tempgrid / 100) * 100
        Else
            tempgrid = 1000
        End If

        ' A vertical bar gets twice the snapped step and a horizontal one four times. For example,
        ' 2000 px at 0.05 µm/px gives 10 µm, which becomes 40 when horizontal.
        If tatile Then
            tempgrid = 2 * tempgrid
        Else
            tempgrid = 4 * tempgrid
        End If

        ' The first call shows the step box filled with the computed value. Later calls take the
        ' user's text and put the computed value back only if the text does not convert to Single.
        If TB_Grid_Step.Visible = False Then
            TB_Grid_Step.Text = tempgrid.ToString
            TB_Grid_Step.Visible = True
            Label386.Visible = True
        Else
            Try
                tempgrid = CSng(TB_Grid_Step.Text)
            Catch ex As Exception
                TB_Grid_Step.Text = tempgrid.ToString
            End Try
        End If

        Dim tempval As String
        tempval = TB_Grid_Step.Text
        Dim leni As Integer
        Dim indexdecimal As Integer

        If tempval.IndexOf(".") > 0 Then
            leni = tempval.Length
            indexdecimal = tempval.IndexOf(".")
        End If
        leni = tempgrid.ToString.Length
        indexdecimal = tempgrid.ToString.IndexOf(".")

        Dim TGPOS As Single
        ' This is the grid step converted back to output pixels.
        TGPOS = tempgrid / resolocor

        ' With the legend hidden, the framed area is painted white.
        If CB_show_legende.Checked = False Then
            leGraphics.FillRectangle(Brushes.White, bordoulo - 2 * bordounetppp, bordoulo - 2 * bordounetppp, optfactx + 4 * bordounetppp, optfacty + 4 * bordounetppp)
        Else
            If tatile = True Then
                If CB_legende_Info.Checked Then

                End If
            End If
        End If


        Dim with_distrib_hist As Boolean = False
        ' The distribution overlay is enabled only by this exact combo-box item text.
        If ToolStripComboBox_EBSD.SelectedItem = "Add Distribution on Colorbars" Then with_distrib_hist = True

        Dim val1 As Integer
        Dim val11 As Integer
        ' The bar is a 24 pixel strip. When vertical it starts one margin unit plus bordounetp in
        ' from the left and bordoulo down, and spans the length. When horizontal it starts at
        ' bordoulo, and with optfacty 0 and a 400 unit it sits at y = 375 on an 800 pixel canvas.
        If tatile = True Then
            val1 = largegl + optfactx + bordounetp
            val11 = bordoulo
            trace_une_colorbar(leGraphics, New Rectangle(val1, val11, 24, optfacty), lamap, True, CInt(NUD_legende_colorbar_font.Value), lacolor, 4, 10, 10, 10 + 50, with_distrib_hist, RB_distrib_histo.Checked)
        Else
            val1 = bordoulo
            val11 = optfacty + bordoulo + bordounet + bordounetp + bordounetpp
            trace_une_colorbar(leGraphics, New Rectangle(val1, val11, optfactx, 24), lamap, False, CInt(NUD_legende_colorbar_font.Value), lacolor, 4, 10, 0, 10 + 50, with_distrib_hist, RB_distrib_histo.Checked)

        End If

        'why not resising the picture control to avoid an unnecessray interpolation
        PictureBox1.Width = Panel43.Width
        PictureBox1.Height = Panel43.Height

        nbzoomcount = 0
        redraw(lamap)
        ' Only the graphics and drawing objects are released here. The bitmap is returned, and the
        ' caller then owns it.
        leGraphics.Dispose()
        myfontgrossetitre.Dispose()
        myfontgrosse.Dispose()
        myfontgrossetrace.Dispose()
        myfontgrossetrace2.Dispose()
        myfontgrossetrace_selact.Dispose()
        mybrush.Dispose()
        mybrushtrans.Dispose()
        mypentrans.Dispose()
        mypentransblack.Dispose()
        mypenblank.Dispose()
        Return lebitmap
    End Function
End Class
