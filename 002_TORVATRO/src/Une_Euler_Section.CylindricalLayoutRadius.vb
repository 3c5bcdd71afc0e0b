Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting.Chart

Partial Public Class Une_Euler_Section
    ''' <summary>
    ''' Sets rayon and the centre xm, ym from the visible clip bounds of Le_graphics, leaving room
    ''' for labels and, when shown, a colour bar. Type_Coupe values other than 0, 1 and 2 leave all
    ''' three unchanged.
    ''' </summary>
    Private Sub Cyl_Quel_Rayon()
        Dim minsize As Single
        Dim GraphicsBounds As RectangleF = Le_graphics.VisibleClipBounds

        Dim Old_Font As Font = Ecriture_Font
        Ecriture_Font = New Font(Ecriture_FontName, Ecriture_FontSize, FontStyle.Regular)
        If Old_Font IsNot Nothing Then Old_Font.Dispose()
        ' Ecriture_Symbol_Font must already be set before this call, since its name is reused
        ' here.
        Old_Font = Ecriture_Symbol_Font
        Ecriture_Symbol_Font = New Font(Ecriture_Symbol_Font.Name, Ecriture_FontSize, FontStyle.Regular)
        Old_Font.Dispose()
        ' The size of "90°" plus 2 units is the label room kept on every layout below.
        Label_Size = Le_graphics.MeasureString("90°", Ecriture_Font)

        ' minsize is the width held back for the colour bar: one fifth of the width when shown,
        ' else nothing.
        If Affiche_Colorbar = True Then
            minsize = GraphicsBounds.Height
            minsize = GraphicsBounds.Width / 5
        Else
            minsize = 0
        End If

        Select Case Type_Coupe
            Case 0  ' Fait avec la dpi
                xm = 0
                ym = 0
                rayon = 1

            Case 1
                Select Case Ang1_Limit
                    Case Is <= 90
                        xm = GraphicsBounds.Width - (2 + Label_Size.Width) - minsize  ' Origine coté gauche en haut car le Y est compté dans le sens décroissant
                        ym = GraphicsBounds.Height - (2 + Label_Size.Height)
                        ' The radius is 90% of the smaller free extent, leaving a margin round the
                        ' plot.
                        rayon = Min(xm, ym) * 0.9

                    Case Is <= 180
                        xm = (GraphicsBounds.Width - minsize - (2 + Label_Size.Width)) / 2  ' Origine  en bas à droite
                        ym = GraphicsBounds.Height - (2 + Label_Size.Height)  ' Origine  en bas à droite
                        rayon = Min(xm, ym) * 0.9
                        ' Example: width 500, height 400, minsize 100, label 30 by 15 give rayon
                        ' 165.6 and xm = 250 - 100*1.5*165.6/500 = 200.32.
                        xm = GraphicsBounds.Width / 2 - minsize * 1.5 * rayon / GraphicsBounds.Width  ' tient compte de la ColorBar
                        ym = GraphicsBounds.Height - (2 + Label_Size.Height)  ' Origine  en bas à droite

                    Case Else
                        xm = (GraphicsBounds.Width - minsize - (2 + Label_Size.Width)) / 2  ' Origine au centre
                        ym = GraphicsBounds.Height / 2
                        rayon = Min(xm, ym) * 0.9
                        xm = GraphicsBounds.Width / 2 - minsize * rayon / GraphicsBounds.Width  ' tient compte de la ColorBar
                        ym = GraphicsBounds.Height / 2
                End Select

            ' Same layout rules as case 1.
            Case 2
                Select Case Ang1_Limit
                    Case Is <= 90
                        xm = GraphicsBounds.Width - (2 + Label_Size.Width) - minsize  ' Origine coté gauche en haut car le Y est compté dans le sens décroissant
                        ym = GraphicsBounds.Height - (2 + Label_Size.Height)
                        rayon = Min(xm, ym) * 0.9

                    Case Is <= 180
                        xm = (GraphicsBounds.Width - minsize - (2 + Label_Size.Width)) / 2  ' Origine  en bas à droite
                        ym = GraphicsBounds.Height - (2 + Label_Size.Height)  ' Origine  en bas à droite
                        rayon = Min(xm, ym) * 0.9
                        xm = GraphicsBounds.Width / 2 - minsize * 1.5 * rayon / GraphicsBounds.Width  ' tient compte de la ColorBar
                        ym = GraphicsBounds.Height - (2 + Label_Size.Height)  ' Origine  en bas à droite

                    Case Else
                        xm = (GraphicsBounds.Width - minsize - (2 + Label_Size.Width)) / 2  ' Origine au centre
                        ym = GraphicsBounds.Height / 2
                        rayon = Min(xm, ym) * 0.9
                        xm = GraphicsBounds.Width / 2 - minsize * rayon / GraphicsBounds.Width  ' tient compte de la ColorBar
                        ym = GraphicsBounds.Height / 2
                End Select


        End Select

    End Sub

End Class
