' Fills and draws the pole-figure panel of the Detect2D form. Remets_limite_fichier_TORVATRO
' copies stored pole-figure settings into the ten rows of NUD_* controls. Trouve_2theta fills
' those rows itself from the crystal phases whose reflections fall inside the current image's
' 2theta span. drawPF and drawPF_Somme redraw PictureBox2 from scratch, plotting a dot by
' goniometer phi and khi for the current image or for every image in Lo_X_2D.Les_Cliches. Both
' drawing routines replace and dispose the shared form fields myGraphics and imageFile2 on each
' call, and both rewrite the lbl_phikhi caption.
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports TORVATRO.GroupBox

Partial Public Class Detect2D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the saved pole-figure definitions of Lo_X_2D.Les_Parametres into the on-screen rows,
    ''' so row i gets entry i of each FDP_ array. Only the first FDP_Nb rows are touched. The Select
    ''' Case covers rows 0 to 9 only, so an index of 10 or more runs the loop without changing
    ''' anything. Rows at or above FDP_Nb keep whatever they showed before. A NumericUpDown throws
    ''' when given a value outside its Minimum..Maximum, so each stored value must fit its control's
    ''' range.
    ''' </summary>
    Private Sub Remets_limite_fichier_TORVATRO()
        Dim PP As X_2D_Param_Integration
        PP = Lo_X_2D.Les_Parametres
        ' FDP_Nb also bounds the loop below; a count of 0 leaves every row unchanged.
        NUD_nbfigure.Value = PP.FDP_Nb
        For i = 0 To PP.FDP_Nb - 1
            Select Case i
                Case 0
                    NUD_Ph_0.Value = PP.FDP_index_phase(0)
                    NUD_h_0.Value = PP.FDP_Xh(0)
                    NUD_k_0.Value = PP.FDP_Xk(0)
                    NUD_l_0.Value = PP.FDP_Xl(0)
                    NUD_pic_sta_0.Value = PP.FDP_thetai(0)
                    NUD_pic_end_0.Value = PP.FDP_thetaf(0)
                    NUD_gamInf_0.Value = PP.FDP_Gamma_inf(0)
                    NUD_gamSup_0.Value = PP.FDP_Gamma_sup(0)
                    ' The row's line colour is kept as the BackColor of Button1; Button2 to
                    ' Button10 do the same for rows 1 to 9.
                    Button1.BackColor = PP.FDP_couleurdroites(0)

                Case 1
                    NUD_Ph_1.Value = PP.FDP_index_phase(1)
                    NUD_h_1.Value = PP.FDP_Xh(1)
                    NUD_k_1.Value = PP.FDP_Xk(1)
                    NUD_l_1.Value = PP.FDP_Xl(1)
                    NUD_pic_sta_1.Value = PP.FDP_thetai(1)
                    NUD_pic_end_1.Value = PP.FDP_thetaf(1)
                    NUD_gamInf_1.Value = PP.FDP_Gamma_inf(1)
                    NUD_gamSup_1.Value = PP.FDP_Gamma_sup(1)
                    Button2.BackColor = PP.FDP_couleurdroites(1)


                Case 2
                    NUD_Ph_2.Value = PP.FDP_index_phase(2)
                    NUD_h_2.Value = PP.FDP_Xh(2)
                    NUD_k_2.Value = PP.FDP_Xk(2)
                    NUD_l_2.Value = PP.FDP_Xl(2)
                    NUD_pic_sta_2.Value = PP.FDP_thetai(2)
                    NUD_pic_end_2.Value = PP.FDP_thetaf(2)
                    NUD_gamInf_2.Value = PP.FDP_Gamma_inf(2)
                    NUD_gamSup_2.Value = PP.FDP_Gamma_sup(2)
                    Button3.BackColor = PP.FDP_couleurdroites(2)

                Case 3
                    NUD_Ph_3.Value = PP.FDP_index_phase(3)
                    NUD_h_3.Value = PP.FDP_Xh(3)
                    NUD_k_3.Value = PP.FDP_Xk(3)
                    NUD_l_3.Value = PP.FDP_Xl(3)
                    NUD_pic_sta_3.Value = PP.FDP_thetai(3)
                    NUD_pic_end_3.Value = PP.FDP_thetaf(3)
                    NUD_gamInf_3.Value = PP.FDP_Gamma_inf(3)
                    NUD_gamSup_3.Value = PP.FDP_Gamma_sup(3)
                    Button4.BackColor = PP.FDP_couleurdroites(3)
                Case 4
                    NUD_Ph_4.Value = PP.FDP_index_phase(4)
                    NUD_h_4.Value = PP.FDP_Xh(4)
                    NUD_k_4.Value = PP.FDP_Xk(4)
                    NUD_l_4.Value = PP.FDP_Xl(4)
                    NUD_pic_sta_4.Value = PP.FDP_thetai(4)
                    NUD_pic_end_4.Value = PP.FDP_thetaf(4)
                    NUD_gamInf_4.Value = PP.FDP_Gamma_inf(4)
                    NUD_gamSup_4.Value = PP.FDP_Gamma_sup(4)
                    Button5.BackColor = PP.FDP_couleurdroites(4)
                Case 5
                    NUD_Ph_5.Value = PP.FDP_index_phase(5)
                    NUD_h_5.Value = PP.FDP_Xh(5)
                    NUD_k_5.Value = PP.FDP_Xk(5)
                    NUD_l_5.Value = PP.FDP_Xl(5)
                    NUD_pic_sta_5.Value = PP.FDP_thetai(5)
                    NUD_pic_end_5.Value = PP.FDP_thetaf(5)
                    NUD_gamInf_5.Value = PP.FDP_Gamma_inf(5)
                    NUD_gamSup_5.Value = PP.FDP_Gamma_sup(5)
                    Button6.BackColor = PP.FDP_couleurdroites(5)
                Case 6
                    NUD_Ph_6.Value = PP.FDP_index_phase(6)
                    NUD_h_6.Value = PP.FDP_Xh(6)
                    NUD_k_6.Value = PP.FDP_Xk(6)
                    NUD_l_6.Value = PP.FDP_Xl(6)
                    NUD_pic_sta_6.Value = PP.FDP_thetai(6)
                    NUD_pic_end_6.Value = PP.FDP_thetaf(6)
                    NUD_gamInf_6.Value = PP.FDP_Gamma_inf(6)
                    NUD_gamSup_6.Value = PP.FDP_Gamma_sup(6)
                    Button7.BackColor = PP.FDP_couleurdroites(6)
                Case 7
                    NUD_Ph_7.Value = PP.FDP_index_phase(7)
                    NUD_h_7.Value = PP.FDP_Xh(7)
                    NUD_k_7.Value = PP.FDP_Xk(7)
                    NUD_l_7.Value = PP.FDP_Xl(7)
                    NUD_pic_sta_7.Value = PP.FDP_thetai(7)
                    NUD_pic_end_7.Value = PP.FDP_thetaf(7)
                    NUD_gamInf_7.Value = PP.FDP_Gamma_inf(7)
                    NUD_gamSup_7.Value = PP.FDP_Gamma_sup(7)
                    Button8.BackColor = PP.FDP_couleurdroites(7)
                Case 8
                    NUD_Ph_8.Value = PP.FDP_index_phase(8)
                    NUD_h_8.Value = PP.FDP_Xh(8)
                    NUD_k_8.Value = PP.FDP_Xk(8)
                    NUD_l_8.Value = PP.FDP_Xl(8)
                    NUD_pic_sta_8.Value = PP.FDP_thetai(8)
                    NUD_pic_end_8.Value = PP.FDP_thetaf(8)
                    NUD_gamInf_8.Value = PP.FDP_Gamma_inf(8)
                    NUD_gamSup_8.Value = PP.FDP_Gamma_sup(8)
                    Button9.BackColor = PP.FDP_couleurdroites(8)
                Case 9
                    NUD_Ph_9.Value = PP.FDP_index_phase(9)
                    NUD_h_9.Value = PP.FDP_Xh(9)
                    NUD_k_9.Value = PP.FDP_Xk(9)
                    NUD_l_9.Value = PP.FDP_Xl(9)
                    NUD_pic_sta_9.Value = PP.FDP_thetai(9)
                    NUD_pic_end_9.Value = PP.FDP_thetaf(9)
                    NUD_gamInf_9.Value = PP.FDP_Gamma_inf(9)
                    NUD_gamSup_9.Value = PP.FDP_Gamma_sup(9)
                    Button10.BackColor = PP.FDP_couleurdroites(9)
            End Select
        Next
        ' Clears only this local reference; the parameter object is still held by Lo_X_2D.
        PP = Nothing
    End Sub
#Region "dessine boitiers"

    ''' <summary>
    ''' Redraws PictureBox2 as a pole-figure frame with one dot for the current image,
    ''' Lo_X_2D.Le_Cliche_Courant, and writes that image's phi and khi into lbl_phikhi.
    ''' </summary>
    Public Sub drawPF()

        ' The previous Graphics drew on the image that is about to be replaced, so it is disposed
        ' before a new one is made.
        If myGraphics IsNot Nothing Then myGraphics.Dispose()
        Dim oldImage As Image = PictureBox2.Image
        ' A fresh transparent 32-bit bitmap the size of the box. It is set on the box before the
        ' old image is disposed, so the box never holds a disposed image.
        imageFile2 = New Bitmap(PictureBox2.Width, PictureBox2.Height, Imaging.PixelFormat.Format32bppArgb)
        PictureBox2.Image = imageFile2
        If oldImage IsNot Nothing Then oldImage.Dispose()
        imageFile2 = PictureBox2.Image
        myGraphics = Graphics.FromImage(imageFile2)
        myGraphics.SmoothingMode = SmoothingMode.HighSpeed
        ' Figure Pole Figure
        ' Draw background
        Dim PFRect As New Rectangle
        Dim PFPen As New Pen(Color.GhostWhite, 1)
        ' The frame is inset by 2 px on each side so the circle's pen stays inside the bitmap. For
        ' a 300 x 300 box the circle runs from 2 to 298, a 296 px diameter.
        Dim PFPx1 As Integer = 2
        Dim PFPy1 As Integer = 2
        ' Width / 2 is a Double rounded into the Integer with round-half-to-even, so 301 / 2 =
        ' 150.5 becomes 150.
        Dim PFPxCenter As Integer = PictureBox2.Width / 2
        Dim PFPyCenter As Integer = PictureBox2.Height / 2
        Dim PFPx2 As Integer = PictureBox2.Width - 2
        Dim PFPy2 As Integer = PictureBox2.Height - 2

        Dim PFPosX As Single
        Dim PFPosY As Single
        Dim PFWbande As Single
        Dim PFColor As Color
        Dim PFScale As Single
        Dim PFScaleFactorX As Single
        Dim PFScaleFactorY As Single
        ' Degrees to radians.
        Dim PFFactor As Single = Math.PI / 180
        Dim RayonCircFig As Single

        PFRect.X = PFPx1
        PFRect.Y = PFPy1
        PFRect.Width = PFPx2 - PFPx1
        PFRect.Height = PFPy2 - PFPy1
        myGraphics.DrawEllipse(PFPen, PFRect)

        '' Draw center lines
        '' Horizontal line
        myGraphics.DrawLine(PFPen, New Point(PFPx1, PFPyCenter), New Point(PFPx2, PFPyCenter))
        ' Vertical line
        myGraphics.DrawLine(PFPen, New Point(PFPxCenter, PFPy1), New Point(PFPxCenter, PFPy2))
        ' --- trace point
        ' Draw the points in the figure

        Dim Wbande_Tab(Nb_Donnees_lu_max - 1) As Single
        Dim K_Max_Wbande_Tab As Single = 0

        '       Check orientation Ok
        Dim ChiF As Single
        ' With Complement_Khi set, the plotted tilt is 90 minus the stored khi, so a stored 30
        ' plots as 60. Otherwise the stored khi is used as it is.
        If ModulepublicDeclarations.Lo_X_2D.Complement_Khi Then
            ChiF = 90 - Lo_X_2D.Le_Cliche_Courant.Gonio_Khi    ' column hexapod
        Else
            ChiF = Lo_X_2D.Le_Cliche_Courant.Gonio_Khi        ' row :   line goni A
        End If
        Dim PhiF As Single = Lo_X_2D.Le_Cliche_Courant.Gonio_Phi

        PFWbande = ChiF * PFFactor

        ' Stereographic radius r = R * tan(khi / 2), where R is half the frame width. Khi 0 lands
        ' on the centre and khi 90 on the rim (tan 45° = 1). With R = 148 and khi = 60, r = 148 *
        ' 0.577, about 85 px.
        RayonCircFig = PFRect.Width / 2 * (Math.Tan(PFWbande / 2))
        PFColor = Color.GreenYellow
        PFScale *= 3
        Dim oldFont As Font = lbl_phikhi.Font
        ' The Symbol font renders the Latin j and c of the caption below as the Greek phi and chi.
        lbl_phikhi.Font = New Font("Symbol", 12, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ' The old font is disposed only when it is not the parent's font. A label with no font of
        ' its own returns its parent's font, and disposing that would affect the parent.
        If oldFont IsNot lbl_phikhi.Parent.Font Then oldFont.Dispose()
        lbl_phikhi.Text = "j = " + Math.Round(PhiF, 2).ToString + "° - c = " + Math.Round(ChiF, 2).ToString + "°"
        Dim PFBrush As New SolidBrush(PFColor)
        PFScale = 9

        ' Azimuth is drawn at -(phi + 90) degrees in screen coordinates, where y grows downward.
        ' Phi = 0 gives cos = 0 and sin = -1, a point straight above the centre. Phi = 90 gives
        ' -180, a point to the left, so phi runs anticlockwise from the top.
        PFPosX = PFPxCenter + RayonCircFig * System.Math.Cos(-(PhiF + 90) * PFFactor)
        PFPosY = PFPyCenter + RayonCircFig * System.Math.Sin(-(PhiF + 90) * PFFactor)

        ' Centres a 9 px square on the point; the Single results are rounded into the Integer
        ' rectangle fields.
        PFRect.X = PFPosX - PFScale / 2
        PFRect.Y = PFPosY - PFScale / 2
        PFRect.Width = PFScale
        PFRect.Height = PFScale
        ' A full 360° pie fills the circle inscribed in that square, giving a solid dot.
        myGraphics.FillPie(PFBrush, PFRect, 0.0, 360)
        ' Only the pen and brush are released here. myGraphics and the bitmap stay alive until the
        ' next redraw disposes them.
        PFPen.Dispose()
        PFBrush.Dispose()

    End Sub

    ''' <summary>
    ''' Draws the same frame as drawPF, but with one dot per image in Lo_X_2D.Les_Cliches, so every
    ''' measured phi/khi orientation shows at once. An empty collection leaves only the circle and
    ''' cross.
    ''' </summary>
    Private Sub drawPF_Somme()

        If myGraphics IsNot Nothing Then myGraphics.Dispose()
        Dim oldImage As Image = PictureBox2.Image
        imageFile2 = New Bitmap(PictureBox2.Width, PictureBox2.Height, Imaging.PixelFormat.Format32bppArgb)
        PictureBox2.Image = imageFile2
        If oldImage IsNot Nothing Then oldImage.Dispose()
        imageFile2 = PictureBox2.Image
        myGraphics = Graphics.FromImage(imageFile2)
        myGraphics.SmoothingMode = SmoothingMode.HighSpeed


        ' Figure Pole Figure
        ' Draw background
        Dim PFRect As New Rectangle
        Dim PFPen As New Pen(Color.GhostWhite, 1)
        Dim PFPx1 As Integer = 2
        Dim PFPy1 As Integer = 2
        Dim PFPxCenter As Integer = PictureBox2.Width / 2
        Dim PFPyCenter As Integer = PictureBox2.Height / 2
        Dim PFPx2 As Integer = PictureBox2.Width - 2
        Dim PFPy2 As Integer = PictureBox2.Height - 2

        Dim PFPosX As Single
        Dim PFPosY As Single
        Dim PFWbande As Single
        Dim PFColor As Color
        Dim PFScale As Single
        Dim RayonCircFig As Single

        Dim ChiF As Single

        PFRect.X = PFPx1
        PFRect.Y = PFPy1
        PFRect.Width = PFPx2 - PFPx1
        PFRect.Height = PFPy2 - PFPy1
        myGraphics.DrawEllipse(PFPen, PFRect)

        '' Draw center lines
        '' Horizontal line
        myGraphics.DrawLine(PFPen, New Point(PFPx1, PFPyCenter), New Point(PFPx2, PFPyCenter))
        ' Vertical line
        myGraphics.DrawLine(PFPen, New Point(PFPxCenter, PFPy1), New Point(PFPxCenter, PFPy2))
        ' --- trace point
        ' Draw the points in the figure
        Dim PhiF As Single
        Dim RayonCurrent As Single
        ' Here the rim radius stays fixed and each image gets its own RayonCurrent. drawPF instead
        ' folds tan(khi / 2) straight into RayonCircFig.
        RayonCircFig = PFRect.Width / 2

        PFColor = Color.GreenYellow
        PFScale *= 3
        Dim oldFont As Font = lbl_phikhi.Font
        ' Back to a plain font because this caption uses Latin letters rather than Symbol glyphs.
        lbl_phikhi.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        If oldFont IsNot lbl_phikhi.Parent.Font Then oldFont.Dispose()
        lbl_phikhi.Text = " for all Phi/Khi"
        Dim PFBrush As New SolidBrush(PFColor)
        PFScale = 9

        For iii = 0 To Lo_X_2D.Les_Cliches.Count - 1
            '         Check orientation Ok
            If ModulepublicDeclarations.Lo_X_2D.Complement_Khi Then
                ' Same khi choice as drawPF, made per image since each image carries its own
                ' goniometer angles.
                ChiF = 90 - Lo_X_2D.Les_Cliches(iii).Gonio_Khi    ' column hexapod
            Else
                ChiF = Lo_X_2D.Les_Cliches(iii).Gonio_Khi        ' row :   line goni A
            End If
            PhiF = Lo_X_2D.Les_Cliches(iii).Gonio_Phi

            ' rad takes the place of drawPF's PFFactor, multiplying each angle in degrees before
            ' the trig calls.
            PFWbande = ChiF * rad


            RayonCurrent = RayonCircFig * (Math.Tan(PFWbande / 2))

            ' Same azimuth rule as drawPF: phi 0 at the top, increasing anticlockwise.
            PFPosX = PFPxCenter + RayonCurrent * System.Math.Cos(-(PhiF + 90) * rad)
            PFPosY = PFPyCenter + RayonCurrent * System.Math.Sin(-(PhiF + 90) * rad)


            PFRect.X = PFPosX - PFScale / 2
            PFRect.Y = PFPosY - PFScale / 2
            PFRect.Width = PFScale
            PFRect.Height = PFScale
            myGraphics.FillPie(PFBrush, PFRect, 0.0, 360)
        Next
        PFPen.Dispose()
        PFBrush.Dispose()

    End Sub

    Private Sub Draw2theta()

    End Sub

    ''' <summary>
    ''' Fills up to ten pole-figure rows from the loaded phases. Each phase's reflections are
    ''' recomputed for the current wavelength, and those whose Largeur_bande lies inside the 2theta
    ''' span of the detector's centre row are collected and sorted ascending. The lowest ten are
    ''' written to rows 0 to 9 as h, k, l, phase number and a 2theta window. NUD_nbfigure, the gamma
    ''' limits and the colour buttons are not touched.
    ''' </summary>
    Private Sub Trouve_2theta()
        ' Room for 101 reflections at first, indices 0 to 100, grown when more match. P holds the last used index and stays -1
        ' while none match.
        Dim Tab_2T(100) As Single
        Dim Tab_Index(100) As Integer
        Dim Tab_Phase(100) As Integer
        Dim P As Integer = -1


        ' Recherche du 2theta max jusqu'où il y a des reflexions
        Dim Valeur_max As Single

        ' Tab_2T is indexed row by row, so pixel (x, row) sits at x + row * Nb_Pixel_X_bin. The
        ' row is the beam centre's Y converted to pixels. For a centre at 128 mm, 0.25 mm pixels
        ' and 1024 columns, the last pixel of row 512 is index 1023 + 512 * 1024.
        Valeur_max = Lo_X_2D.Le_Cliche_Courant.Tab_2T(Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin - 1 + Int(Lo_X_2D.le_Detecteur.Y_centre_mm_bin / Lo_X_2D.le_Detecteur.Pixel_Size_Y_mm_bin) * Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin)
        Dim Valeur_min As Single

        ' The first pixel of the same row gives the low end of the span.
        Valeur_min = Lo_X_2D.Le_Cliche_Courant.Tab_2T(0 + Int(Lo_X_2D.le_Detecteur.Y_centre_mm_bin / Lo_X_2D.le_Detecteur.Pixel_Size_Y_mm_bin) * Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin)

        Dim A As Integer, B As Single, T As Single, Cpt, n1, n2, n3 As Integer

        ' When the detector arm sits below 0.1 degree 2theta, or the gamma range spans more than
        ' 359 degrees, the low end is read at the beam-centre column Int(X_centre / pixel X size)
        ' of that row. The high end is read from the same pixel as before.
        If (Lo_X_2D.Le_Cliche_Courant.Gonio_Deux_Theta < 0.1) Or (NUD_Gamma_Sup.Value - NUD_Gamma_Inf.Value > 359) Then
            Valeur_max = Lo_X_2D.Le_Cliche_Courant.Tab_2T(Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin - 1 + Int(Lo_X_2D.le_Detecteur.Y_centre_mm_bin / Lo_X_2D.le_Detecteur.Pixel_Size_Y_mm_bin) * Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin)
            Valeur_min = Lo_X_2D.Le_Cliche_Courant.Tab_2T(Int(Lo_X_2D.le_Detecteur.X_centre_mm_bin / Lo_X_2D.le_Detecteur.Pixel_Size_X_mm_bin) + Int(Lo_X_2D.le_Detecteur.Y_centre_mm_bin / Lo_X_2D.le_Detecteur.Pixel_Size_Y_mm_bin) * Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin)
        End If

        For i As Integer = 0 To Lo_X_2D.Nb_Phases - 1
            ' Calcul_dtheta is called on each phase with the current wavelength before its plans
            ' are read, so Largeur_bande is compared as it stands after that call.
            Calcul_dtheta(ModulepublicDeclarations.Lo_X_2D.Les_Phases(i), ModulepublicDeclarations.Lo_X_2D.Lambda)
            For j = 0 To ModulepublicDeclarations.Lo_X_2D.Les_Phases(i).Nb_Plans - 1
                ' Both bounds are strict, so a reflection exactly at Valeur_min or Valeur_max is
                ' left out.
                If (ModulepublicDeclarations.Lo_X_2D.Les_Phases(i).plans(j).Largeur_bande < Valeur_max) And (ModulepublicDeclarations.Lo_X_2D.Les_Phases(i).plans(j).Largeur_bande > Valeur_min) Then
                    P += 1
                    ' All three arrays grow together, so each index keeps its 2theta, plan and
                    ' phase at the same position.
                    If P > UBound(Tab_2T) Then
                        ReDim Preserve Tab_2T(P)
                        ReDim Preserve Tab_Index(P)
                        ReDim Preserve Tab_Phase(P)
                    End If
                    Tab_2T(P) = Lo_X_2D.Les_Phases(i).plans(j).Largeur_bande
                    Tab_Index(P) = j
                    Tab_Phase(P) = i
                End If
            Next
        Next


        'Application d'un tri a bulle pour classer par ordre croissant
        For Cpt = 0 To P
            ' Bubble sort on Tab_2T that swaps Tab_Index and Tab_Phase in step, so each entry
            ' keeps its plan and phase. With P = -1 or 0 no comparison runs. Equal 2theta values
            ' are never swapped, so they keep the order in which they were found.
            For n1 = 0 To P - Cpt - 1
                If Tab_2T(n1) > Tab_2T(n1 + 1) Then
                    B = Tab_2T(n1)
                    Tab_2T(n1) = Tab_2T(n1 + 1)
                    Tab_2T(n1 + 1) = B
                    A = Tab_Index(n1)
                    Tab_Index(n1) = Tab_Index(n1 + 1)
                    Tab_Index(n1 + 1) = A
                    A = Tab_Phase(n1)
                    Tab_Phase(n1) = Tab_Phase(n1 + 1)
                    Tab_Phase(n1 + 1) = A

                End If
            Next
        Next
        ' Half-width of the window around each peak, in Tab_2T's unit: a reflection at 30.40 gives
        ' 29.15 to 31.65. Math.Max keeps the start from going below 0, so a peak at 0.80 starts at
        ' 0.
        T = 1.25

        ' P is the last used index, so P + 1 reflections were found. With none, every row is left
        ' as it was.
        If P = -1 Then Exit Sub
        ' Labels st0 to st8 fill rows from high to low, and each one falls through to the next.
        ' Jumping in at the right label therefore fills exactly rows P down to 0. Three matches (P
        ' = 2) jump to st6 and fill rows 2, 1 and 0. Ten or more take no jump and fill all ten
        ' rows from the ten lowest 2theta values; the rest are ignored.
        If P <= 9 Then
            If P = 8 Then GoTo st0
            If P = 7 Then GoTo st1
            If P = 6 Then GoTo st2
            If P = 5 Then GoTo st3
            If P = 4 Then GoTo st4
            If P = 3 Then GoTo st5
            If P = 2 Then GoTo st6
            If P = 1 Then GoTo st7
            If P = 0 Then GoTo st8
        End If

        ' n3 counts rows 1-based; sorted entry n3 - 1 goes to row n3 - 1.
        n3 = 10


        With Lo_X_2D.Les_Phases(Tab_Phase(n3 - 1))
            NUD_h_9.Value = .plans(Tab_Index(n3 - 1)).h
            NUD_k_9.Value = .plans(Tab_Index(n3 - 1)).k
            NUD_l_9.Value = .plans(Tab_Index(n3 - 1)).l
            NUD_pic_sta_9.Value = Math.Max((Tab_2T(n3 - 1) - T), 0)
            NUD_pic_end_9.Value = Math.Max((Tab_2T(n3 - 1) + T), 0)
            ' Phase numbers are shown 1-based, so phase index 0 appears as 1.
            NUD_Ph_9.Value = (Tab_Phase(n3 - 1) + 1)
        End With

st0:
        n3 = 9

        With Lo_X_2D.Les_Phases(Tab_Phase(n3 - 1))
            NUD_h_8.Value = .plans(Tab_Index(n3 - 1)).h
            NUD_k_8.Value = .plans(Tab_Index(n3 - 1)).k
            NUD_l_8.Value = .plans(Tab_Index(n3 - 1)).l
            NUD_pic_sta_8.Value = Math.Max((Tab_2T(n3 - 1) - T), 0)
            NUD_pic_end_8.Value = Math.Max((Tab_2T(n3 - 1) + T), 0)
            NUD_Ph_8.Value = (Tab_Phase(n3 - 1) + 1)
        End With


st1:

        n3 = 8

        With Lo_X_2D.Les_Phases(Tab_Phase(n3 - 1))
            NUD_h_7.Value = .plans(Tab_Index(n3 - 1)).h
            NUD_k_7.Value = .plans(Tab_Index(n3 - 1)).k
            NUD_l_7.Value = .plans(Tab_Index(n3 - 1)).l
            NUD_pic_sta_7.Value = Math.Max((Tab_2T(n3 - 1) - T), 0)
            NUD_pic_end_7.Value = Math.Max((Tab_2T(n3 - 1) + T), 0)
            NUD_Ph_7.Value = (Tab_Phase(n3 - 1) + 1)
        End With


st2:
        n3 = 7

        With Lo_X_2D.Les_Phases(Tab_Phase(n3 - 1))
            NUD_h_6.Value = .plans(Tab_Index(n3 - 1)).h
            NUD_k_6.Value = .plans(Tab_Index(n3 - 1)).k
            NUD_l_6.Value = .plans(Tab_Index(n3 - 1)).l
            NUD_pic_sta_6.Value = Math.Max((Tab_2T(n3 - 1) - T), 0)
            NUD_pic_end_6.Value = Math.Max((Tab_2T(n3 - 1) + T), 0)
            NUD_Ph_6.Value = (Tab_Phase(n3 - 1) + 1)
        End With


st3:
        n3 = 6

        With Lo_X_2D.Les_Phases(Tab_Phase(n3 - 1))
            NUD_h_5.Value = .plans(Tab_Index(n3 - 1)).h
            NUD_k_5.Value = .plans(Tab_Index(n3 - 1)).k
            NUD_l_5.Value = .plans(Tab_Index(n3 - 1)).l
            NUD_pic_sta_5.Value = Math.Max((Tab_2T(n3 - 1) - T), 0)
            NUD_pic_end_5.Value = Math.Max((Tab_2T(n3 - 1) + T), 0)
            NUD_Ph_5.Value = (Tab_Phase(n3 - 1) + 1)
        End With


st4:
        n3 = 5

        With Lo_X_2D.Les_Phases(Tab_Phase(n3 - 1))
            NUD_h_4.Value = .plans(Tab_Index(n3 - 1)).h
            NUD_k_4.Value = .plans(Tab_Index(n3 - 1)).k
            NUD_l_4.Value = .plans(Tab_Index(n3 - 1)).l
            NUD_pic_sta_4.Value = Math.Max((Tab_2T(n3 - 1) - T), 0)
            NUD_pic_end_4.Value = Math.Max((Tab_2T(n3 - 1) + T), 0)
            NUD_Ph_4.Value = (Tab_Phase(n3 - 1) + 1)
        End With


st5:
        n3 = 4

        With Lo_X_2D.Les_Phases(Tab_Phase(n3 - 1))
            NUD_h_3.Value = .plans(Tab_Index(n3 - 1)).h
            NUD_k_3.Value = .plans(Tab_Index(n3 - 1)).k
            NUD_l_3.Value = .plans(Tab_Index(n3 - 1)).l
            NUD_pic_sta_3.Value = Math.Max((Tab_2T(n3 - 1) - T), 0)
            NUD_pic_end_3.Value = Math.Max((Tab_2T(n3 - 1) + T), 0)
            NUD_Ph_3.Value = (Tab_Phase(n3 - 1) + 1)
        End With


st6:
        n3 = 3

        With Lo_X_2D.Les_Phases(Tab_Phase(n3 - 1))
            NUD_h_2.Value = .plans(Tab_Index(n3 - 1)).h
            NUD_k_2.Value = .plans(Tab_Index(n3 - 1)).k
            NUD_l_2.Value = .plans(Tab_Index(n3 - 1)).l
            NUD_pic_sta_2.Value = Math.Max((Tab_2T(n3 - 1) - T), 0)
            NUD_pic_end_2.Value = Math.Max((Tab_2T(n3 - 1) + T), 0)
            NUD_Ph_2.Value = (Tab_Phase(n3 - 1) + 1)
        End With


st7:
        n3 = 2

        With Lo_X_2D.Les_Phases(Tab_Phase(n3 - 1))
            NUD_h_1.Value = .plans(Tab_Index(n3 - 1)).h
            NUD_k_1.Value = .plans(Tab_Index(n3 - 1)).k
            NUD_l_1.Value = .plans(Tab_Index(n3 - 1)).l
            NUD_pic_sta_1.Value = Math.Max((Tab_2T(n3 - 1) - T), 0)
            NUD_pic_end_1.Value = Math.Max((Tab_2T(n3 - 1) + T), 0)
            NUD_Ph_1.Value = (Tab_Phase(n3 - 1) + 1)
        End With

st8:

        ' Row 0 always receives the lowest 2theta found.
        n3 = 1
        With Lo_X_2D.Les_Phases(Tab_Phase(n3 - 1))
            NUD_h_0.Value = .plans(Tab_Index(n3 - 1)).h
            NUD_k_0.Value = .plans(Tab_Index(n3 - 1)).k
            NUD_l_0.Value = .plans(Tab_Index(n3 - 1)).l
            NUD_pic_sta_0.Value = Math.Max((Tab_2T(n3 - 1) - T), 0)
            NUD_pic_end_0.Value = Math.Max((Tab_2T(n3 - 1) + T), 0)
            NUD_Ph_0.Value = (Tab_Phase(n3 - 1) + 1)
        End With
    End Sub

#End Region
End Class
