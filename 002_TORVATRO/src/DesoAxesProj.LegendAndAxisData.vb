' Draws axis projections into up to twelve picture boxes and a colour-bar legend into
' PictureBox13. vazytrace first chooses a data source from aiguillageaxe, shows or hides the
' matching controls, and fills the shared arrays lttheta, AxeDesoX, AxeDesoY and AxeDesoZ. In the
' two instant-plot modes it then calls lalegende, whose top label is derived from the size of
' lttheta, so those arrays must be filled before the legend is drawn. Next it splits the angle
' range into one slice per picture box and renders each slice into a bitmap through traceaxefdp or
' traceaxefdpsample and the IPF axis routines. When flagsave is set, each slice is drawn at six
' times its size and passed to vazysavela.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Partial Public Class DesoAxesProj
    Inherits System.Windows.Forms.Form




    ''' <summary>
    ''' Draws the legend directly on PictureBox13's surface through CreateGraphics. The drawing is
    ''' therefore not kept by the control and disappears at its next repaint. Any exception is
    ''' caught and ignored, so a failure leaves the legend partly drawn and shows no message.
    ''' </summary>
    Private Sub lalegende()
        Try
            ' Refreshing first clears the previous legend. The old glegend is disposed before a
            ' new one is created, so only one Graphics object for the box is alive at a time.
            PictureBox13.Refresh()
            If glegend IsNot Nothing Then glegend.Dispose()
            glegend = PictureBox13.CreateGraphics()


            Dim graybrush As New SolidBrush(Color.FromArgb(128, 0, 0, 0))
            Dim pengray As New Pen(Color.GhostWhite, 12)
            Dim graypluspluspen As Pen
            Dim fontcolorbar As String = ("Arial") 'police du texte dans les colorbar
            Dim tailledutexte As Integer = 12 'taille en pt
            Dim texteFont As Font = New Font(fontcolorbar, tailledutexte, FontStyle.Bold)
            Dim whitebrush As SolidBrush
            whitebrush = New SolidBrush(Color.GhostWhite)

            Dim texteFont2 As Font = New Font("Arial", 16, FontStyle.Bold)
            Dim VAL_MINSTR, VAL_MAXSTR As String
            Dim VAL_MIN, VAL_MAX As Integer
            VAL_MIN = 0
            ' lttheta is dimensioned (n, 1), so it has n + 1 rows of two cells each. Length \ 2 is
            ' therefore the row count. For example, 11 grid rows in instant-plot mode give
            ' tailletheta = 10 and a 22-cell array, so the top label is 11.
            VAL_MAX = lttheta.Length \ 2

            ' Because this value is fixed at "Jet", the Jet branch below is the one that draws.
            ' The other branches run only if this string is changed.
            Dim fonction_cbar As String = "Jet"

            Dim tailletexteval As SizeF
            VAL_MAXSTR = VAL_MAX.ToString
            VAL_MINSTR = VAL_MIN.ToString

            ' The width of the max label is measured so the label can sit flush with the right
            ' edge and the bar can leave room for it.
            tailletexteval = glegend.MeasureString(VAL_MAXSTR, texteFont)

            If fonction_cbar <> "" Then
                Dim rectcouleur As New Rectangle
                rectcouleur.X = 20
                rectcouleur.Y = 20
                ' The bar starts at x = 20, below the 12 pt labels, and its width is the box width
                ' minus the max label's width. That Single result is rounded to an Integer. For
                ' example, a 300 px box and a 25.4 px label give a width of 275.
                rectcouleur.Width = PictureBox13.Width - tailletexteval.Width
                rectcouleur.Height = 12
                ' The min label is drawn at the top-left corner and the max label at the top
                ' right, so together they mark the two ends of the scale.
                glegend.DrawString(VAL_MINSTR, texteFont, whitebrush, New Point(0, 0))
                glegend.DrawString(VAL_MAXSTR, texteFont, whitebrush, New Point(PictureBox13.Width - tailletexteval.Width, 0))
                glegend.DrawRectangle(Pens.GhostWhite, rectcouleur)


                ' Gray scale runs from black at the left edge to white at the right edge.
                If fonction_cbar = "Gray" Or fonction_cbar = "DirectPlotGray" Then
                    Dim b As Color = Color.White
                    Dim f As Color = Color.Black
                    glegend.SmoothingMode = SmoothingMode.AntiAlias 'on lisse les sommets des formes

                    ' A ColorBlend needs exactly as many positions as colours, with the first
                    ' position at 0 and the last at 1. GDI+ rejects the blend otherwise, so each
                    ' branch keeps its two arrays the same length.
                    Dim ODG As New ColorBlend 'permettra d'attribuer les couleurs aux n sommets(positions)

                    'création des couleurs utilisée (min 2) :
                    Dim aa As Color() = {f, b} 'liste des couleurs
                    ODG.Colors = aa 'attribution des couleurs

                    'et des positions dans la colorbar (de 0 à 1 croissant)
                    Dim pp As Single() = {0.0F, 1.0F} 'colorbar   0------1
                    ODG.Positions = pp 'attribution des positions

                    ' The start and end colours passed to the brush are replaced by
                    ' InterpolationColors. An angle of 0 makes the gradient run horizontally from
                    ' left to right across rectcouleur.
                    Using cbeuler As New LinearGradientBrush(rectcouleur, Color.White, Color.Black, 0.0F)
                        ' on attribue les couleurs et les positions à la colorbar et au pinceau
                        cbeuler.InterpolationColors = ODG
                        'on rempli le rectangle de la colorbar du pinceau cbeuler
                        glegend.FillRectangle(cbeuler, rectcouleur)
                    End Using

                End If

                If fonction_cbar = "Jet" Or fonction_cbar = "Jetnonindex" Then
                    ' In this Jet ramp the variable named noir is white (255, 255, 255). The bar
                    ' therefore goes from the dark slate colour at 0, to white at 1/6, and then
                    ' through blue, cyan, yellow and red to dark red at 1.
                    Dim noirtranspa = Color.FromArgb(255, 38, 46, 54)
                    Dim noir = Color.FromArgb(255, 255, 255, 255)
                    Dim bleu = Color.FromArgb(255, 0, 0, 255)
                    Dim cyan = Color.FromArgb(255, 0, 255, 255)
                    Dim jaune = Color.FromArgb(255, 255, 255, 0)
                    Dim rouge = Color.FromArgb(255, 255, 0, 0)
                    Dim rougefonce = Color.FromArgb(255, 128, 0, 0)
                    glegend.SmoothingMode = SmoothingMode.AntiAlias 'on lisse les sommets des formes

                    Dim ODG As New ColorBlend 'permettra d'attribuer les couleurs aux n sommets(positions)

                    'création des couleurs utilisée (min 2) :
                    Dim aa As Color() = {noirtranspa, noir, bleu, cyan, jaune, rouge, rougefonce} 'liste des couleurs
                    ODG.Colors = aa 'attribution des couleurs

                    'et des positions dans la colorbar (de 0 à 1 croissant)
                    Dim pp As Single() = {0.0F, 1 / 6, 2 / 6, 3 / 6, 4 / 6, 5 / 6, 1.0F} 'colorbar   0------1
                    ODG.Positions = pp 'attribution des positions

                    Using cbeuler As New LinearGradientBrush(rectcouleur, Color.GhostWhite, Color.Black, 0.0F)
                        ' on attribue les couleurs et les positions à la colorbar et au pinceau
                        cbeuler.InterpolationColors = ODG
                        'on rempli le rectangle de la colorbar du pinceau cbeuler
                        glegend.FillRectangle(cbeuler, rectcouleur)
                    End Using

                End If

                ' This ramp has nine colours at steps of 0.125. Blues are on the left and reds on
                ' the right, whites sit at 0.375 and 0.625, and the dark slate colour is at the
                ' centre, 0.5.
                If fonction_cbar = "Jetposneg" Then
                    Dim blue_dark = Color.FromArgb(255, 0, 0, 143)
                    Dim blue = Color.FromArgb(255, 0, 0, 255)
                    Dim blue_green = Color.FromArgb(255, 0, 255, 255)
                    Dim white1 = Color.FromArgb(255, 255, 255, 255)
                    Dim noir = Color.FromArgb(255, 38, 46, 54)
                    Dim white = Color.FromArgb(255, 255, 255, 255)
                    Dim yellow = Color.FromArgb(255, 255, 255, 0)
                    Dim red = Color.FromArgb(255, 255, 0, 0)
                    Dim red_dark = Color.FromArgb(255, 128, 0, 0)
                    glegend.SmoothingMode = SmoothingMode.AntiAlias  'on lisse les sommets des formes

                    Dim ODG As New ColorBlend  'permettra d'attribuer les couleurs aux n sommets(positions)

                    'création des couleurs utilisée (min 2) : 
                    Dim aa As Color() = {blue_dark, blue, blue_green, white1, noir, white, yellow, red, red_dark}   'liste des couleurs 
                    ODG.Colors = aa  'attribution des couleurs

                    'et des positions dans la colorbar (de 0 à 1 croissant) 
                    '------------------------------------------------------------------------------------

                    Dim pp As Single() = {0.0!, 0.125, 0.25, 0.375, 0.5, 0.625, 0.75, 0.875, 1.0!} 'colorbar   0------1
                    ODG.Positions = pp 'attribution des positions

                    Using cbeuler As LinearGradientBrush = New LinearGradientBrush(rectcouleur, Color.GhostWhite, Color.Black, 0.0!)
                        ' on attribue les couleurs et les positions à la colorbar et au pinceau 
                        cbeuler.InterpolationColors = ODG
                        'on rempli le rectangle de la colorbar du pinceau cbeuler
                        glegend.FillRectangle(cbeuler, rectcouleur)
                    End Using


                End If

                ' This is the reverse arrangement: white at both ends, deep blue and deep red next
                ' to the centre, and the dark slate colour still at 0.5.
                If fonction_cbar = "Jetposneginv" Then
                    Dim white1 = Color.FromArgb(255, 255, 255, 255)
                    Dim blue_green = Color.FromArgb(255, 0, 255, 255)
                    Dim blue = Color.FromArgb(255, 0, 0, 255)
                    Dim blue_dark = Color.FromArgb(255, 0, 0, 143)
                    Dim noir = Color.FromArgb(255, 38, 46, 54)
                    Dim red_dark = Color.FromArgb(255, 128, 0, 0)
                    Dim red = Color.FromArgb(255, 255, 0, 0)
                    Dim yellow = Color.FromArgb(255, 255, 255, 0)
                    Dim white = Color.FromArgb(255, 255, 255, 255)
                    glegend.SmoothingMode = SmoothingMode.AntiAlias  'on lisse les sommets des formes

                    Dim ODG As New ColorBlend  'permettra d'attribuer les couleurs aux n sommets(positions)

                    'création des couleurs utilisée (min 2) : 
                    Dim aa As Color() = {white1, blue_green, blue, blue_dark, noir, red_dark, red, yellow, white}   'liste des couleurs 
                    ODG.Colors = aa  'attribution des couleurs

                    'et des positions dans la colorbar (de 0 à 1 croissant) 
                    '------------------------------------------------------------------------------------

                    Dim pp As Single() = {0.0!, 0.125, 0.25, 0.375, 0.5, 0.625, 0.75, 0.875, 1.0!} 'colorbar   0------1
                    ODG.Positions = pp 'attribution des positions

                    Using cbeuler As LinearGradientBrush = New LinearGradientBrush(rectcouleur, Color.GhostWhite, Color.Black, 0.0!)
                        ' on attribue les couleurs et les positions à la colorbar et au pinceau 
                        cbeuler.InterpolationColors = ODG
                        'on rempli le rectangle de la colorbar du pinceau cbeuler
                        glegend.FillRectangle(cbeuler, rectcouleur)
                    End Using


                End If

                ' These are the same nine colours as Jetposneg, but the positions are not evenly
                ' spaced. They are symmetric about 0.5: for example, 0.1627 and 0.8373 add to 1,
                ' as do 0.3036 and 0.6964.
                If fonction_cbar = "Jetposneglog" Then
                    Dim blue_dark = Color.FromArgb(255, 0, 0, 143)
                    Dim blue = Color.FromArgb(255, 0, 0, 255)
                    Dim blue_green = Color.FromArgb(255, 0, 255, 255)
                    Dim white1 = Color.FromArgb(255, 255, 255, 255)
                    Dim noir = Color.FromArgb(255, 38, 46, 54)
                    Dim white = Color.FromArgb(255, 255, 255, 255)
                    Dim yellow = Color.FromArgb(255, 255, 255, 0)
                    Dim red = Color.FromArgb(255, 255, 0, 0)
                    Dim red_dark = Color.FromArgb(255, 128, 0, 0)
                    glegend.SmoothingMode = SmoothingMode.AntiAlias  'on lisse les sommets des formes

                    Dim ODG As New ColorBlend  'permettra d'attribuer les couleurs aux n sommets(positions)

                    'création des couleurs utilisée (min 2) : 
                    Dim aa As Color() = {blue_dark, blue, blue_green, white1, noir, white, yellow, red, red_dark}   'liste des couleurs 
                    ODG.Colors = aa  'attribution des couleurs

                    'et des positions dans la colorbar (de 0 à 1 croissant) 
                    '------------------------------------------------------------------------------------

                    Dim pp As Single() = {0.0!, 0.162700462341309, 0.303603172302246, 0.418649762868881, 0.5, 0.5813502, 0.6963968, 0.8372995, 1.0!} 'colorbar   0------1
                    ODG.Positions = pp 'attribution des positions

                    Using cbeuler As LinearGradientBrush = New LinearGradientBrush(rectcouleur, Color.GhostWhite, Color.Black, 0.0!)
                        ' on attribue les couleurs et les positions à la colorbar et au pinceau 
                        cbeuler.InterpolationColors = ODG
                        'on rempli le rectangle de la colorbar du pinceau cbeuler
                        glegend.FillRectangle(cbeuler, rectcouleur)
                    End Using


                End If


                ' This is a seven-colour ramp like Jet. Its gaps widen from left to right (about
                ' 0.092, 0.131, 0.160, 0.185, 0.206 and 0.226), so the colours change fastest near
                ' the low end of the bar.
                If fonction_cbar = "Jetposlog" Then

                    Dim noir = Color.FromArgb(255, 38, 46, 54)
                    Dim blanc = Color.FromArgb(255, 255, 255, 255)
                    Dim bleu = Color.FromArgb(255, 0, 0, 255)
                    Dim cyan = Color.FromArgb(255, 0, 255, 255)
                    Dim jaune = Color.FromArgb(255, 255, 255, 0)
                    Dim rouge = Color.FromArgb(255, 255, 0, 0)
                    Dim rougefonce = Color.FromArgb(255, 128, 0, 0)
                    glegend.SmoothingMode = SmoothingMode.AntiAlias  'on lisse les sommets des formes

                    Dim ODG As New ColorBlend  'permettra d'attribuer les couleurs aux n sommets(positions)

                    'création des couleurs utilisée (min 2) : 
                    Dim aa As Color() = {noir, blanc, bleu, cyan, jaune, rouge, rougefonce}   'liste des couleurs 
                    ODG.Colors = aa  'attribution des couleurs

                    'et des positions dans la colorbar (de 0 à 1 croissant) 
                    '------------------------------------------------------------------------------------
                    Dim pp As Single() = {0.0!, 0.09232057!, 0.22288157!, 0.3827855, 0.5674266, 0.7738617, 1.0!} 'colorbar   0------1

                    ODG.Positions = pp 'attribution des positions

                    Using cbeuler As LinearGradientBrush = New LinearGradientBrush(rectcouleur, Color.GhostWhite, Color.Black, 0.0!)
                        ' on attribue les couleurs et les positions à la colorbar et au pinceau 
                        cbeuler.InterpolationColors = ODG
                        'on rempli le rectangle de la colorbar du pinceau cbeuler
                        glegend.FillRectangle(cbeuler, rectcouleur)
                    End Using

                End If
            End If
            ' The GDI objects created at the top are released here, on the normal path only.
            graybrush.Dispose()
            pengray.Dispose()
            texteFont.Dispose()
            whitebrush.Dispose()
            texteFont2.Dispose()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' The first stage fills the shared arrays from the source chosen by aiguillageaxe. The second
    ''' stage draws one projection per picture box, with each box covering its own slice of the
    ''' angle range.
    ''' </summary>
    Private Sub vazytrace()

        Dim indice As Integer
        Dim tailletheta As Integer
        ' These Euler-angle arrays are allocated and filled only in the two instant-plot cases.
        ' For every other source they stay Nothing when they reach traceaxefdpsample.
        Dim FI1A(), FIA(), FI2A() As Single
        Select Case aiguillageaxe
            Case "WBV"
                ' WBV data is drawn as a single picture box, so the pole counter is set to 1 and
                ' locked.
                NUDNbPole.Value = 1
                NUDNbPole.Enabled = False
                ComboBoxColoringProj.Visible = False
                PictureBox13.Visible = False
                Label15.Visible = True


                ' Each array gets tailletheta + 1 rows, but the loop fills only rows 0 to
                ' tailletheta - 1, and only column 0. The last row and all of column 1 stay zero.
                tailletheta = wbv_dir.Length
                ReDim lttheta(tailletheta, 1)
                ReDim AxeDesoX(tailletheta, 1)
                ReDim AxeDesoY(tailletheta, 1)
                ReDim AxeDesoZ(tailletheta, 1)


                For indice = 0 To tailletheta - 1

                    ' Every WBV row gets the same fixed lttheta value. The axis components come
                    ' from wbv_dir's X, Y and Z.
                    lttheta(indice, 0) = 0.0523598776404858
                    AxeDesoX(indice, 0) = wbv_dir(indice).X
                    AxeDesoY(indice, 0) = wbv_dir(indice).Y
                    AxeDesoZ(indice, 0) = wbv_dir(indice).Z


                Next


            Case "boundaries"
                ComboBoxColoringProj.Visible = True
                PictureBox13.Visible = False
                Label15.Visible = True
                ' lo_EBSD.ttheta has two columns, so Length \ 2 is its row count m. With
                ' tailletheta = m - 1, the loop copies rows 0 to m - 2 across both columns, and
                ' the last destination row stays zero.
                tailletheta = (lo_EBSD.ttheta.Length \ 2) - 1
                ReDim lttheta(tailletheta, 1)
                ReDim AxeDesoX(tailletheta, 1)
                ReDim AxeDesoY(tailletheta, 1)
                ReDim AxeDesoZ(tailletheta, 1)

                For indice = 0 To tailletheta - 1
                    Dim indiceb As Integer
                    For indiceb = 0 To 1
                        lttheta(indice, indiceb) = lo_EBSD.ttheta(indice, indiceb)
                        AxeDesoX(indice, indiceb) = lo_EBSD.AxeDeso1(indice, indiceb)
                        AxeDesoY(indice, indiceb) = lo_EBSD.AxeDeso2(indice, indiceb)
                        AxeDesoZ(indice, indiceb) = lo_EBSD.AxeDeso3(indice, indiceb)
                    Next
                Next
            ' This case copies the same data in the same way as "boundaries". It differs only by
            ' the label in aiguillageaxe.
            Case "boundpar"
                ComboBoxColoringProj.Visible = True
                PictureBox13.Visible = False
                Label15.Visible = True
                tailletheta = (lo_EBSD.ttheta.Length \ 2) - 1
                ReDim lttheta(tailletheta, 1)
                ReDim AxeDesoX(tailletheta, 1)
                ReDim AxeDesoY(tailletheta, 1)
                ReDim AxeDesoZ(tailletheta, 1)

                For indice = 0 To tailletheta - 1
                    Dim indiceb As Integer
                    For indiceb = 0 To 1
                        lttheta(indice, indiceb) = lo_EBSD.ttheta(indice, indiceb)
                        AxeDesoX(indice, indiceb) = lo_EBSD.AxeDeso1(indice, indiceb)
                        AxeDesoY(indice, indiceb) = lo_EBSD.AxeDeso2(indice, indiceb)
                        AxeDesoZ(indice, indiceb) = lo_EBSD.AxeDeso3(indice, indiceb)
                    Next
                Next

            ' This case also fills the arrays exactly as "boundaries" does.
            Case "boundcustomcolor"
                ComboBoxColoringProj.Visible = True
                PictureBox13.Visible = False
                Label15.Visible = True
                tailletheta = (lo_EBSD.ttheta.Length \ 2) - 1
                ReDim lttheta(tailletheta, 1)
                ReDim AxeDesoX(tailletheta, 1)
                ReDim AxeDesoY(tailletheta, 1)
                ReDim AxeDesoZ(tailletheta, 1)

                For indice = 0 To tailletheta - 1
                    Dim indiceb As Integer
                    For indiceb = 0 To 1
                        lttheta(indice, indiceb) = lo_EBSD.ttheta(indice, indiceb)
                        AxeDesoX(indice, indiceb) = lo_EBSD.AxeDeso1(indice, indiceb)
                        AxeDesoY(indice, indiceb) = lo_EBSD.AxeDeso2(indice, indiceb)
                        AxeDesoZ(indice, indiceb) = lo_EBSD.AxeDeso3(indice, indiceb)
                    Next
                Next
            ' In instant-plot mode the legend box replaces the colouring combo box and Label15.
            Case "instantplotPtoP"
                ComboBoxColoringProj.Visible = False
                PictureBox13.Visible = True
                Label15.Visible = False
                ' The row count is taken from the instant-plot grid, minus one. The loop below
                ' reads instantplotdesoPtoP at indices 0 to tailletheta - 1, so that list must
                ' have at least that many entries.
                tailletheta = instantplot.DataGridView_instantplot.Rows.Count - 1
                ReDim lttheta(tailletheta, 1)
                ReDim AxeDesoX(tailletheta, 1)
                ReDim AxeDesoY(tailletheta, 1)
                ReDim AxeDesoZ(tailletheta, 1)

                ReDim FI1A(tailletheta), FIA(tailletheta), FI2A(tailletheta)

                For indice = 0 To tailletheta - 1
                    Dim indiceb As Integer
                    For indiceb = 0 To 1
                        ' Both columns of a row receive the same values. lttheta gets q1, and the
                        ' X, Y and Z arrays get q2, q3 and q4.
                        lttheta(indice, indiceb) = instantplotdesoPtoP(indice).q1
                        AxeDesoX(indice, indiceb) = instantplotdesoPtoP(indice).q2
                        AxeDesoY(indice, indiceb) = instantplotdesoPtoP(indice).q3
                        AxeDesoZ(indice, indiceb) = instantplotdesoPtoP(indice).q4
                        ' Euler angles are copied only when the combination of integration and
                        ' RB_Integr_Larg is not selected. Otherwise the FI arrays keep their
                        ' default zeros.
                        If Not (instantplot.CB_Integration.Checked And instantplot.RB_Integr_Larg.Checked) Then
                            FI1A(indice) = instantplotdesoPtoPeuler(indice).fi1
                            FIA(indice) = instantplotdesoPtoPeuler(indice).fi
                            FI2A(indice) = instantplotdesoPtoPeuler(indice).fi2
                        End If
                    Next
                Next
                ' Called after the arrays are resized, because the legend's maximum label is
                ' derived from the new size of lttheta.
                lalegende()
            ' This case mirrors "instantplotPtoP" but reads from the INIP lists.
            Case "instantplotINIP"
                ComboBoxColoringProj.Visible = False
                PictureBox13.Visible = True
                Label15.Visible = False
                tailletheta = instantplot.DataGridView_instantplot.Rows.Count - 1
                ReDim lttheta(tailletheta, 1)
                ReDim AxeDesoX(tailletheta, 1)
                ReDim AxeDesoY(tailletheta, 1)
                ReDim AxeDesoZ(tailletheta, 1)

                ReDim FI1A(tailletheta), FIA(tailletheta), FI2A(tailletheta)

                For indice = 0 To tailletheta - 1
                    Dim indiceb As Integer
                    For indiceb = 0 To 1
                        lttheta(indice, indiceb) = instantplotdesoINIP(indice).q1
                        AxeDesoX(indice, indiceb) = instantplotdesoINIP(indice).q2
                        AxeDesoY(indice, indiceb) = instantplotdesoINIP(indice).q3
                        AxeDesoZ(indice, indiceb) = instantplotdesoINIP(indice).q4
                        If Not (instantplot.CB_Integration.Checked And instantplot.RB_Integr_Larg.Checked) Then
                            FI1A(indice) = instantplotdesoINIPeuler(indice).fi1
                            FIA(indice) = instantplotdesoINIPeuler(indice).fi
                            FI2A(indice) = instantplotdesoINIPeuler(indice).fi2
                        End If
                    Next
                Next
                ' The legend is drawn here for the same reason as in the PtoP case: the arrays
                ' have just been resized.
                lalegende()
        End Select

        ' There is one pass per requested picture box. Only counts from 1 to 12 map to a box in
        ' the Select below, so the counter must not go above 12.
        For indice = 0 To NUDNbPole.Value - 1
            Dim MaxAngle, MinAngle As Single
            MaxAngle = CSng(NUD_MaxAngle_par.Value)
            MinAngle = CSng(NUD_MinAngle_par.Value)
            Dim angledelta As Single
            ' The angle range is divided evenly among the boxes. For example, a minimum of 0, a
            ' maximum of 60 and 3 boxes give a step of 20, and slices of 0–20, 20–40 and 40–60.
            angledelta = (MaxAngle - MinAngle) / CSng(NUDNbPole.Value)
            Dim shapepil As PictureBox
            Select Case indice + 1
                Case 1
                    shapepil = PictureBox1
                Case 2
                    shapepil = PictureBox2
                Case 3
                    shapepil = PictureBox3
                Case 4
                    shapepil = PictureBox4
                Case 5
                    shapepil = PictureBox5
                Case 6
                    shapepil = PictureBox6
                Case 7
                    shapepil = PictureBox7
                Case 8
                    shapepil = PictureBox8
                Case 9
                    shapepil = PictureBox9
                Case 10
                    shapepil = PictureBox10
                Case 11
                    shapepil = PictureBox11
                Case 12
                    shapepil = PictureBox12
            End Select

            Dim ratiodezoom As Integer = 1
            ' On screen the box uses a dark background at normal size. When saving, it uses a
            ' white background and is enlarged six times so the exported image has more pixels.
            If flagsave = False Then
                shapepil.BackColor = Color.FromArgb(255, 38, 46, 54)
            Else
                shapepil.BackColor = Color.FromArgb(255, 255, 255, 255)
                ratiodezoom = 6
                shapepil.Width *= ratiodezoom
                shapepil.Height *= ratiodezoom
            End If

            shapepil.Refresh()
            ' The old image is detached from the box before it is disposed, so the box never holds
            ' a disposed image.
            Dim oldimage As Image = shapepil.Image
            shapepil.Image = Nothing
            If oldimage IsNot Nothing Then oldimage.Dispose()
            ' The bitmap is taken from the refreshed box, so it starts with the background colour
            ' set above.
            imagesave = New Bitmap(shapepil.Width, shapepil.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            shapepil.DrawToBitmap(imagesave, New Rectangle(0, 0, shapepil.Width, shapepil.Height))
            ' Both Graphics fields draw onto imagesave. Anything drawn through either of them ends
            ' up in the same bitmap that is assigned to the box further down.
            graphic_wulf = Graphics.FromImage(imagesave)
            graphic_IPF = Graphics.FromImage(imagesave)
            Dim valalphaMIN, valalphaMAX As Single

            ' This box's slice runs from MinAngle + indice·delta to MinAngle + (indice + 1)·delta.
            ' In the earlier example, the second box (indice = 1) covers 20 to 40.
            valalphaMIN = MinAngle + (indice * angledelta)
            valalphaMAX = MinAngle + ((indice + 1) * angledelta)

            Dim colorbar_ODF_Hist = colorbar_ODF
            Get_Colorbars_Structure(300, 100, colorbar_TALLAZA.name, Not colorbar_TALLAZA.Reverse, colorbar_TALLAZA.custom_color1, colorbar_TALLAZA.custom_color2, colorbar_TALLAZA.mono_color, colorbar_TALLAZA.progression_type)
            Get_Colorbars_Structure(300, 100, colorbar_TALLAZA.name, Not colorbar_TALLAZA.Reverse, colorbar_TALLAZA.custom_color1, colorbar_TALLAZA.custom_color2, colorbar_TALLAZA.mono_color, colorbar_TALLAZA.progression_type)


            ' Drawing in the sample frame, with the Euler arrays, happens only when CB_in_sample
            ' is checked and neither integration option is selected. Every other combination uses
            ' traceaxefdp with the zoom ratio.
            If instantplot.CB_in_sample.Checked = True And instantplot.CB_Integration.Checked = False And instantplot.RB_Integr_Larg.Checked = False Then
                traceaxefdpsample(shapepil, valalphaMIN, valalphaMAX, FI1A, FIA, FI2A)
            Else
                traceaxefdp(shapepil, valalphaMIN, valalphaMAX, ratiodezoom)
            End If



            If CB_WULF_IPF.Checked = True Then
                ' PROJ_NUDPhase is one-based, so its value minus one indexes les_phases.
                Dim symmetry_texture As String = lo_EBSD.les_phases(PROJ_NUDPhase.Value - 1).Groupe_Ponc2
                Select Case symmetry_texture
                    ' The hexagonal point groups listed here use the HEXA axis routine. Every
                    ' other group, cubic or not, falls through to trace_main_axes_IPF.
                    Case "-3m", "622", "6mm", "6/mmm"
                        trace_main_axes_IPF_HEXA(shapepil.Width, shapepil.Height, CSng(NUD_maxindice.Value), ratiodezoom)
                    Case "23", "m3"
                        trace_main_axes_IPF(shapepil.Width, shapepil.Height, CSng(NUD_maxindice.Value), ratiodezoom)
                    Case "432", "-43m", "m3m"
                        trace_main_axes_IPF(shapepil.Width, shapepil.Height, CSng(NUD_maxindice.Value), ratiodezoom)
                    Case Else
                        trace_main_axes_IPF(shapepil.Width, shapepil.Height, CSng(NUD_maxindice.Value), ratiodezoom)
                End Select
            End If

            ' The bitmap is assigned to the box only after all the overlays have been drawn onto
            ' it.
            shapepil.Image = imagesave

            If flagsave = True Then
                ' The enlarged slice is saved first. The box is then divided back by the same
                ' ratio, so a 200 px box becomes 1200 px and then returns to exactly 200 px.
                vazysavela(valalphaMIN, valalphaMAX)
                shapepil.Width /= ratiodezoom
                shapepil.Height /= ratiodezoom
            End If
        Next
    End Sub


End Class
