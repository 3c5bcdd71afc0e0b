' Keeps one inverse pole figure as a khi–phi grid of intensities, plus optional measured
' orientations and texture components, and draws it into Le_graphics as a stereographic or
' equal-area sector. plot_Graphics drives the drawing. Quel_Rayon first fits the radius rayon and
' the centre (xm, ym) to the visible bounds and refreshes the radian steps. The Trace_ routines
' then read that shared private state to paint grid points or fills, contour lines or projected
' orientations, components, the frame, the colour bar and text. Get_Status_Info runs Quel_Rayon
' again and inverts the same projection to turn a pixel back into khi, phi and a cell intensity,
' while write_bin and read_bin store and restore the grid in a fixed binary sequence.
Imports System.Drawing.Drawing2D
Imports System.Windows.Media.Media3D

''' <summary>
''' Holds one inverse pole figure: the gridded intensities, the measured orientations for direct
''' projection, the texture components and every display option. All drawing goes to Le_graphics,
''' which must be set before plot_Graphics or Get_Status_Info does anything. Nothing is drawn into
''' the unused row 0 or column 0 of the grids.
''' </summary>
Public Class Inverse_Pole_Figure
    Implements ICloneable

    ''' <summary>
    ''' The crystal phase drives many branches. SystemCrist chooses the cubic or general drawing
    ''' paths. SYM and the lattice lengths and angles reshape the direction in direct projection.
    ''' hexa_conv selects the convention for fibre axes, and matrices_de_sym builds the symmetry
    ''' operators from it.
    ''' </summary>
    Public la_phase As New Structure_Phase
    ''' <summary>
    ''' The sample direction whose inverse pole figure is drawn; it is normalised before use.
    ''' </summary>
    Public xyz(2) As Integer
    ''' <summary>
    ''' Grid steps in degrees. Cell (i, j) covers khi from (i − 1)·PasKhi to i·PasKhi and phi from
    ''' (j − 1)·PasPhi to j·PasPhi, which is how Get_Status_Info picks its indices; the plotting
    ''' routines put each cell's point or ring at its middle. Quel_Rayon and read_bin derive
    ''' PasKhi_rad and PasPhi_rad from them. Neither may be zero, because both are divisors
    ''' throughout.
    ''' </summary>
    Public PasKhi As Single
    Public PasPhi As Single
    ''' <summary>
    ''' Nbe_Cour counts khi rows (the first grid index) and Nbe_Cases counts phi columns (the
    ''' second).
    ''' </summary>
    Public Nbe_Cour As Integer
    Public Nbe_Cases As Integer
    ''' <summary>
    ''' Angular extent of the drawn sector, in degrees. Dividing by the steps gives the number of
    ''' rings and columns visited, and the assignment to an Integer rounds: Khi_Limit 54.74 with
    ''' PasKhi 5 gives 10.948, so 11 rings. Phi_Limit also picks the layout branch in Quel_Rayon and
    ''' the label placement in Trace_Repere and Trace_hkl.
    ''' </summary>
    Public Khi_Limit As Single
    Public Phi_Limit As Single
    ''' <summary>
    ''' Only the exact strings "Monoclinic / X", "Monoclinic / Y", "Monoclinic / Z" and
    ''' "Orthorhombic" add mirrored component images in Trace_Composantes. Any other value, an empty
    ''' string included, adds none. Trace_Min_Max prints the value as it stands.
    ''' </summary>
    Public Sample_Symetry As String
    ''' <summary>
    ''' Each grid is sized (Nbe_Cour, Nbe_Cases) with 1-based use; index 0 is left empty.
    ''' </summary>
    Public khi_reg(,) As Single
    Public Phi_reg(,) As Single
    Public intensite_reg(,) As Single
    Public bdf_inf_reg(,) As Single
    Public bdf_sup_reg(,) As Single
    Public Coef_Cor_reg(,) As Single
    ''' <summary>
    ''' Euler angles in radians, one entry per measured point; Poids, current_Map_Value and
    ''' Color_Map are indexed in parallel with them.
    ''' </summary>
    Public Euler_Phi1() As Single
    Public Euler_Phi() As Single
    Public Euler_Phi2() As Single
    Public Poids() As Single
    ''' <summary>
    ''' Per-orientation values used for colouring when Color_Channel matches none of the named
    ''' channels. Every drawn index ifim must exist in it.
    ''' </summary>
    Public current_Map_Value() As Single
    ''' <summary>
    ''' Precomputed colours used directly for "Current Map" and "Channel 1" to "Channel 5",
    ''' bypassing the colour bar mapping.
    ''' </summary>
    Public Color_Map() As System.Drawing.Color
    ''' <summary>
    ''' Extremes of the three Euler arrays, in radians like the arrays themselves. No routine in
    ''' this class computes them. Trace_Projection_Directe and Trace_Colorbar convert them to
    ''' degrees, so point colours and bar labels agree.
    ''' </summary>
    Public Euler_Phi1_Max As Single
    Public Euler_Phi1_Min As Single
    Public Euler_Phi_Max As Single
    Public Euler_Phi_Min As Single
    Public Euler_Phi2_Max As Single
    Public Euler_Phi2_Min As Single
    ''' <summary>
    ''' Weight range for the "Vol. Fraction" channel. Trace_Projection_Directe widens it by 0.1%
    ''' when both ends are equal, but Trace_Colorbar labels the unwidened values.
    ''' </summary>
    Public Poids_Max As Single
    Public Poids_Min As Single
    ''' <summary>
    ''' Range used for "Current Map" and for every channel name not matched by a case, both in point
    ''' colouring and in the colour-bar labels.
    ''' </summary>
    Public Current_Map_Value_Max As Single
    Public Current_Map_Value_Min As Single
    ''' <summary>
    ''' read_bin sets these from intensite_reg, and Trace_Min_Max prints them with two decimals. The
    ''' colour scale does not use them: fills, points and contours are scaled by Levels instead.
    ''' </summary>
    Public Intens_Max As Single
    Public Intens_Min As Single
    ''' <summary>
    ''' Degrees. Quel_Rayon converts it to Max_Khi_rad on each layout pass.
    ''' </summary>
    Public Max_Khi As Single
    ''' <summary>
    ''' Stride over the measured orientations in direct projection; it must be at least 1.
    ''' </summary>
    Public nbpointstep As Integer
    ''' <summary>
    ''' Only lmaxpp is read here, for the Lmax line of Trace_Min_Max.
    ''' </summary>
    Public La_ODF As New Param_ODF
    ''' <summary>
    ''' Trace_Composantes draws the entries whose Checked flag is set, in list order. Later
    ''' components therefore paint over earlier ones where their markers meet.
    ''' </summary>
    Public Les_Composantes As New List(Of TORVATRO.Texture_Component)

    ''' <summary>
    ''' Settings for Trace_Wulf. Wulf_axe is normalised there and, with Wulf_Rot in degrees, builds
    ''' the rotation of the net. Wulf_Pas is the spacing of its circles in degrees, and Wulf_Trait
    ''' is the diameter of each dot drawn along them.
    ''' </summary>
    Public Wulf_axe As vecteur
    Public Wulf_Rot As Single
    Public Wulf_Pas As Single
    Public Wulf_Brush As SolidBrush
    Public Wulf_Trait As Single
    Public Le_graphics As Graphics
    ''' <summary>
    ''' Number of contour levels. Levels and Couleurs are indexed 0..Nb_Niveaux − 1 by the contour,
    ''' fill and colour-bar code, so both must hold at least that many entries.
    ''' </summary>
    Public Nb_Niveaux As Integer
    Public Couleurs() As Drawing.Color
    ''' <summary>
    ''' Levels(0) and Levels(Nb_Niveaux − 1) act as the minimum and maximum of the fill and point
    ''' colour scale.
    ''' </summary>
    Public Levels() As Single
    ''' <summary>
    ''' Trace_Niveaux sets this pen's Color to Couleurs(level) before each segment. After a plot it
    ''' therefore holds the colour of the last segment drawn.
    ''' </summary>
    Public Contour_Pen As System.Drawing.Pen
    ''' <summary>
    ''' Draws the sector frame and the colour-bar outline. Its Width also shifts the non-cubic frame
    ''' and the Label_IPF position, and Trace_Repere clones it to build the background band.
    ''' </summary>
    Public Repere_Pen As System.Drawing.Pen
    Public Ecriture_Brush As SolidBrush
    Public Ecriture_FontName As String = "Arial"
    Public Ecriture_FontSize As Integer = 12
    ''' <summary>
    ''' Rebuilt from Ecriture_FontName and Ecriture_FontSize by Quel_Rayon on every layout pass, so
    ''' a font assigned here directly is replaced at the next plot.
    ''' </summary>
    Public Ecriture_Font As Font
    ''' <summary>
    ''' Used only to cap the colour-bar tick pen at three times this width.
    ''' </summary>
    Public Epaisseur_traits As Single
    ''' <summary>
    ''' Font size of component symbols and names, and marker diameter for single orientations. Fibre
    ''' markers take a quarter of it.
    ''' </summary>
    Public Composantes_Taille As Single
    Public Composantes_Font As Font
    Public Composantes_FontName As String = "Arial"
    Public composantes_Brush As SolidBrush
    ''' <summary>
    ''' Diameter in pixels of each orientation disc in direct projection.
    ''' </summary>
    Public Taille_Projection_Directe As Single
    Public Label_Axe_X As String
    Public Label_Axe_Y As String
    Public Label_Axe_Z As String
    Public Label_IPF As String

    ''' <summary>
    ''' Text, size, colour and position drawn by Trace_Texte when Affiche_Message is set.
    ''' </summary>
    Public message As Missive

    ''' <summary>
    ''' Trace_Fill paints only when this is 1, 2, 11 or 12.
    ''' </summary>
    Public Color_Fill As Integer
    ''' <summary>
    ''' Chooses how direct-projection points are coloured and which range labels the colour bar.
    ''' "Current Map" and "Channel 1".."Channel 5" use Color_Map. "Phi1", "Phi", "Phi2" and "Vol.
    ''' Fraction" map the named quantity, and any other name maps current_Map_Value. An empty string
    ''' suppresses the direct-mode colour bar.
    ''' </summary>
    Public Color_Channel As String
    ''' <summary>
    ''' Colour of the masking band Trace_Repere paints along the cubic arc when fills are shown.
    ''' </summary>
    Public Couleur_Fond As Color
    ''' <summary>
    ''' Plot_Direct takes priority: when it is True, plot_Graphics ignores Plot_Points, Plot_Fill
    ''' and Plot_Contour. Plot_Fill_Contour draws nothing by itself here. It only enables the
    ''' masking band in Trace_Repere and the filled colour bar.
    ''' </summary>
    Public Plot_Contour As Boolean
    Public Plot_Fill_Contour As Boolean
    Public Plot_Fill As Boolean
    Public Plot_Points As Boolean
    Public Plot_Composantes As Boolean
    Public Plot_Direct As Boolean


    Public Affiche As Boolean
    ''' <summary>
    ''' Chooses the projection in every Trace_ routine and in Get_Status_Info. The readout matches
    ''' the picture only while this flag is unchanged between a plot and the next query.
    ''' </summary>
    Public Affiche_Stereo As Boolean
    Public Affiche_Composantes_Nom As Boolean
    Public Affiche_Composantes_Symbol As Boolean
    Public Affiche_Composantes_Points As Boolean
    Public Affiche_Composantes_Spread As Boolean
    ''' <summary>
    ''' Turns on the axis labels. Quel_Rayon also reserves margins for them when set, so toggling it
    ''' changes rayon and the centre.
    ''' </summary>
    Public Affiche_Repere As Boolean
    ''' <summary>
    ''' When set, Quel_Rayon shrinks the radius to leave room for the bar, and plot_Graphics calls
    ''' Trace_Colorbar after the frame.
    ''' </summary>
    Public Affiche_Colorbar As Boolean
    Public Affiche_Axes As Boolean
    ''' <summary>
    ''' Adds the text column drawn by Trace_Min_Max.
    ''' </summary>
    Public Affiche_Max_Min As Boolean
    Public Affiche_Wulf As Boolean
    Public Affiche_hkl As Boolean
    Public Affiche_Main_hkl As Boolean
    Public Affiche_Message As Boolean
    ''' <summary>
    ''' Layout values set by Quel_Rayon; hauteur is set by Trace_Repere on the cubic path.
    ''' </summary>
    Private rayon, xm, ym, hauteur As Single
    ''' <summary>
    ''' Symmetry operators rebuilt from la_phase at the start of each direct projection and
    ''' component pass. Every loop passes each row index 0..Rows.Count − 1 to MULTMATtable.
    ''' </summary>
    Private LesMatSyms As DataTable
    ''' <summary>
    ''' Radian versions of PasKhi, PasPhi and Max_Khi. Quel_Rayon refreshes all three, and read_bin
    ''' also refreshes the two steps.
    ''' </summary>
    Private PasKhi_rad As Single
    Private PasPhi_rad As Single
    Private Max_Khi_rad As Single

    ''' <summary>
    ''' Text sizes measured in Quel_Rayon with Ecriture_Font, or with the 1.4-times font for
    ''' Label_IPF. They set the layout margins and the label offsets in Trace_Repere and Trace_hkl.
    ''' </summary>
    Private LabelAxeXSize As SizeF
    Private LabelAxeYSize As SizeF
    Private LabelAxeZSize As SizeF
    Private Label_IPF_Size As SizeF

    ''' <summary>
    ''' √2 scales the equal-area radius so that khi 90° lands exactly on rayon.
    ''' </summary>
    Private Const RAC2 As Single = 1.4142135

    ''' <summary>
    ''' Only message is created. Pens, brushes, fonts, Levels and Couleurs stay Nothing until the
    ''' caller assigns them.
    ''' </summary>
    Public Sub New()
        message = New Missive
    End Sub


    ''' <summary>
    ''' Record layout: xyz as three Integers, PasKhi and PasPhi as Singles, Nbe_Cour and Nbe_Cases
    ''' as Integers, the cell count as a check, then six Singles per cell in row order. read_bin
    ''' must read the same sequence. Khi_Limit, Phi_Limit and the display settings are not stored.
    ''' </summary>
    Public Sub write_bin(ByVal Num_Fichier As Integer)

        ' FilePut writes at the file's current position. In Binary mode each Integer and Single
        ' takes 4 bytes, so the header of three xyz values, two steps, two counts and the cell
        ' count is 32 bytes before the cells start.
        FilePut(Num_Fichier, xyz(0))
        FilePut(Num_Fichier, xyz(1))
        FilePut(Num_Fichier, xyz(2))

        FilePut(Num_Fichier, PasKhi)
        FilePut(Num_Fichier, PasPhi)
        ' read_bin uses these counts to size its arrays, so they must match the actual bounds of
        ' the six grids.
        FilePut(Num_Fichier, Nbe_Cour)
        FilePut(Num_Fichier, Nbe_Cases)
        ' Example: an 18 × 72 grid writes 1296 here and then 1296 × 6 Singles, which is 24 bytes
        ' per cell.
        Dim longueur As Integer = Nbe_Cases * Nbe_Cour
        FilePut(Num_Fichier, longueur)
        ' Cells run from 1 to the bounds; index 0 of each grid is never written.
        For i = 1 To Nbe_Cour
            For j = 1 To Nbe_Cases
                FilePut(Num_Fichier, khi_reg(i, j))
                FilePut(Num_Fichier, Phi_reg(i, j))
                FilePut(Num_Fichier, intensite_reg(i, j))
                FilePut(Num_Fichier, bdf_inf_reg(i, j))
                FilePut(Num_Fichier, bdf_sup_reg(i, j))
                FilePut(Num_Fichier, Coef_Cor_reg(i, j))
            Next
        Next

    End Sub
    ''' <summary>
    ''' Reads the layout written by write_bin. The caller owns the open file number and its
    ''' position.
    ''' </summary>
    Public Sub read_bin(ByVal Num_Fichier As Integer)
        ' xyz is already sized to three entries by its declaration, so FileGet fills the existing
        ' elements in place.
        FileGet(Num_Fichier, xyz(0))
        FileGet(Num_Fichier, xyz(1))
        FileGet(Num_Fichier, xyz(2))

        FileGet(Num_Fichier, PasKhi)
        FileGet(Num_Fichier, PasPhi)
        ' These counts fix the array bounds below. Any value is accepted, and a zero count gives
        ' empty loops.
        FileGet(Num_Fichier, Nbe_Cour)
        FileGet(Num_Fichier, Nbe_Cases)

        ' Quel_Rayon recomputes both steps on each plot, so these values matter only to code that
        ' runs before the next layout pass.
        PasPhi_rad = PasPhi * Math.PI / 180
        PasKhi_rad = PasKhi * Math.PI / 180

        Dim longueur As Integer
        FileGet(Num_Fichier, longueur)

        ' A mismatch only shows a message. The grids are still sized from Nbe_Cour × Nbe_Cases and
        ' reading continues with those bounds.
        If longueur <> Nbe_Cases * Nbe_Cour Then MsgBox("Pb during reading Nbe_Cases or Nbe_Cour is wrong")
        ' ReDim with upper bounds Nbe_Cour and Nbe_Cases leaves row 0 and column 0 as unused
        ' zeros.
        ReDim khi_reg(Nbe_Cour, Nbe_Cases)
        ReDim Phi_reg(Nbe_Cour, Nbe_Cases)
        ReDim intensite_reg(Nbe_Cour, Nbe_Cases)
        ReDim bdf_inf_reg(Nbe_Cour, Nbe_Cases)
        ReDim bdf_sup_reg(Nbe_Cour, Nbe_Cases)
        ReDim Coef_Cor_reg(Nbe_Cour, Nbe_Cases)

        For i = 1 To Nbe_Cour
            For j = 1 To Nbe_Cases
                FileGet(Num_Fichier, khi_reg(i, j))
                FileGet(Num_Fichier, Phi_reg(i, j))
                FileGet(Num_Fichier, intensite_reg(i, j))
                FileGet(Num_Fichier, bdf_inf_reg(i, j))
                FileGet(Num_Fichier, bdf_sup_reg(i, j))
                FileGet(Num_Fichier, Coef_Cor_reg(i, j))
            Next
        Next

        ' The seeds bound the result: Intens_Max is never below −1000 and Intens_Min never above
        ' 1000000. An empty grid leaves exactly those two values.
        Dim mn, mx As Single
        mx = -1000
        mn = 1000000
        For i = 1 To Nbe_Cour
            For j = 1 To Nbe_Cases
                If intensite_reg(i, j) > mx Then mx = intensite_reg(i, j)
                If intensite_reg(i, j) < mn Then mn = intensite_reg(i, j)
            Next
        Next

        ' Only intensite_reg is scanned, and row 0 and column 0 are skipped, so the zeros there do
        ' not pull the minimum down.
        Intens_Max = mx
        Intens_Min = mn

    End Sub
    ''' <summary>
    ''' Copies the display and data fields from PF. Only intensite_reg gets its own array. The other
    ''' grids, the Euler arrays, the component list, pens, brushes and fonts stay shared with PF, so
    ''' editing them in place affects both. Khi_Limit, Phi_Limit, Color_Channel, Couleur_Fond and
    ''' Affiche_Message are not copied and keep their New() values.
    ''' </summary>
    Public Function copie(ByVal PF As Inverse_Pole_Figure) As Inverse_Pole_Figure
        ' Starts from a new instance, so every field not assigned below keeps its declaration or
        ' New() value. Le_graphics, current_Map_Value and Color_Map are Nothing, and the Euler,
        ' weight and current-map extremes are 0. The copy cannot draw until Le_graphics is
        ' assigned.
        Dim dummy As New Inverse_Pole_Figure
        dummy.la_phase = PF.la_phase
        dummy.xyz(0) = PF.xyz(0)
        dummy.xyz(1) = PF.xyz(1)
        dummy.xyz(2) = PF.xyz(2)
        dummy.PasKhi = PF.PasKhi
        dummy.PasPhi = PF.PasPhi
        dummy.Nbe_Cour = PF.Nbe_Cour
        dummy.Nbe_Cases = PF.Nbe_Cases
        dummy.Sample_Symetry = PF.Sample_Symetry
        dummy.khi_reg = PF.khi_reg
        dummy.Phi_reg = PF.Phi_reg
        ' Single is a value type, so Clone copies every cell. This one grid can then be rescaled
        ' in the copy without touching PF.
        dummy.intensite_reg = PF.intensite_reg.Clone
        dummy.bdf_inf_reg = PF.bdf_inf_reg
        dummy.bdf_sup_reg = PF.bdf_sup_reg
        dummy.Coef_Cor_reg = PF.Coef_Cor_reg
        dummy.Euler_Phi1 = PF.Euler_Phi1
        dummy.Euler_Phi = PF.Euler_Phi
        dummy.Euler_Phi2 = PF.Euler_Phi2
        dummy.Poids = PF.Poids
        dummy.Intens_Max = PF.Intens_Max
        dummy.Intens_Min = PF.Intens_Min
        dummy.Max_Khi = PF.Max_Khi
        dummy.nbpointstep = PF.nbpointstep
        dummy.La_ODF = PF.La_ODF
        dummy.Les_Composantes = PF.Les_Composantes

        dummy.Wulf_axe = PF.Wulf_axe
        dummy.Wulf_Rot = PF.Wulf_Rot
        dummy.Wulf_Pas = PF.Wulf_Pas
        dummy.Wulf_Brush = PF.Wulf_Brush
        dummy.Wulf_Trait = PF.Wulf_Trait
        dummy.Nb_Niveaux = PF.Nb_Niveaux
        dummy.Couleurs = PF.Couleurs
        dummy.Levels = PF.Levels
        dummy.Contour_Pen = PF.Contour_Pen
        dummy.Repere_Pen = PF.Repere_Pen
        dummy.Ecriture_Brush = PF.Ecriture_Brush
        dummy.Ecriture_FontName = PF.Ecriture_FontName
        dummy.Ecriture_FontSize = PF.Ecriture_FontSize
        dummy.Ecriture_Font = PF.Ecriture_Font
        dummy.Epaisseur_traits = PF.Epaisseur_traits
        dummy.Composantes_Taille = PF.Composantes_Taille
        dummy.Composantes_Font = PF.Composantes_Font
        dummy.Composantes_FontName = PF.Composantes_FontName
        dummy.composantes_Brush = PF.composantes_Brush
        dummy.Taille_Projection_Directe = PF.Taille_Projection_Directe
        dummy.Label_Axe_X = PF.Label_Axe_X
        dummy.Label_Axe_Y = PF.Label_Axe_Y
        dummy.Label_Axe_Z = PF.Label_Axe_Z
        dummy.Label_IPF = PF.Label_IPF
        dummy.Plot_Contour = PF.Plot_Contour
        dummy.Plot_Fill_Contour = PF.Plot_Fill_Contour
        dummy.Plot_Fill = PF.Plot_Fill
        dummy.Color_Fill = PF.Color_Fill
        dummy.Plot_Points = PF.Plot_Points
        dummy.Plot_Composantes = PF.Plot_Composantes
        dummy.Plot_Direct = PF.Plot_Direct
        dummy.Affiche = PF.Affiche
        dummy.Affiche_Stereo = PF.Affiche_Stereo
        dummy.Affiche_Composantes_Nom = PF.Affiche_Composantes_Nom
        dummy.Affiche_Composantes_Symbol = PF.Affiche_Composantes_Symbol
        dummy.Affiche_Composantes_Points = PF.Affiche_Composantes_Points
        dummy.Affiche_Composantes_Spread = PF.Affiche_Composantes_Spread
        dummy.Affiche_Repere = PF.Affiche_Repere
        dummy.Affiche_Colorbar = PF.Affiche_Colorbar
        dummy.Affiche_Axes = PF.Affiche_Axes
        dummy.Affiche_Max_Min = PF.Affiche_Max_Min
        dummy.Affiche_Wulf = PF.Affiche_Wulf
        dummy.Affiche_hkl = PF.Affiche_hkl
        dummy.Affiche_Main_hkl = PF.Affiche_Main_hkl


        Return dummy
    End Function
    ''' <summary>
    ''' MemberwiseClone copies references only: arrays, lists, pens, fonts and la_phase are shared
    ''' with the source.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        ' Besides the public fields, the private layout state (rayon, xm, ym, hauteur, the radian
        ' steps and the label sizes) and the Le_graphics reference come along. The clone therefore
        ' draws on the same surface as its source until Le_graphics is reassigned.
        Return Me.MemberwiseClone()
    End Function
    ''' <summary>
    ''' Clones the six grids, Couleurs and Levels, so these must not be Nothing. The Euler and
    ''' weight arrays are cloned only when Euler_Phi is set. Pens, brushes, fonts, la_phase, La_ODF
    ''' and Les_Composantes are still shared.
    ''' </summary>
    Public Function DeepClone() As Inverse_Pole_Figure
        ' Like copie, the new instance starts without Le_graphics, Color_Map or current_Map_Value.
        ' Khi_Limit, Phi_Limit, Color_Channel, Couleur_Fond and the Euler, weight and current-map
        ' extremes keep their defaults. Unlike copie, Affiche_Message is carried over.
        Dim dummy As New Inverse_Pole_Figure
        With dummy
            .la_phase = la_phase
            .xyz(0) = xyz(0)
            .xyz(1) = xyz(1)
            .xyz(2) = xyz(2)
            .PasKhi = PasKhi
            .PasPhi = PasPhi
            .Nbe_Cour = Nbe_Cour
            .Nbe_Cases = Nbe_Cases
            .Sample_Symetry = Sample_Symetry
            .khi_reg = khi_reg.Clone
            .Phi_reg = Phi_reg.Clone
            .intensite_reg = intensite_reg.Clone
            .bdf_inf_reg = bdf_inf_reg.Clone
            .bdf_sup_reg = bdf_sup_reg.Clone
            .Coef_Cor_reg = Coef_Cor_reg.Clone
            ' The test is on Euler_Phi alone, so Euler_Phi1, Euler_Phi2 and Poids are expected to
            ' be set whenever it is.
            If Not Euler_Phi Is Nothing Then
                .Euler_Phi1 = Euler_Phi1.Clone
                .Euler_Phi = Euler_Phi.Clone
                .Euler_Phi2 = Euler_Phi2.Clone
                .Poids = Poids.Clone
            End If

            .Intens_Max = Intens_Max
            .Intens_Min = Intens_Min
            .Max_Khi = Max_Khi
            .nbpointstep = nbpointstep
            .La_ODF = La_ODF
            .Les_Composantes = Les_Composantes

            .Wulf_axe = Wulf_axe
            .Wulf_Rot = Wulf_Rot
            .Wulf_Pas = Wulf_Pas
            .Wulf_Brush = Wulf_Brush
            .Wulf_Trait = Wulf_Trait
            .Nb_Niveaux = Nb_Niveaux
            ' Couleurs and Levels are always cloned, so the clone's colour scale and contour
            ' levels can be edited independently of the source.
            .Couleurs = Couleurs.Clone
            .Levels = Levels.Clone
            .Contour_Pen = Contour_Pen
            .Repere_Pen = Repere_Pen
            .Ecriture_Brush = Ecriture_Brush
            .Ecriture_FontName = Ecriture_FontName
            .Ecriture_FontSize = Ecriture_FontSize
            .Ecriture_Font = Ecriture_Font
            .Epaisseur_traits = Epaisseur_traits
            .Composantes_Taille = Composantes_Taille
            .Composantes_Font = Composantes_Font
            .Composantes_FontName = Composantes_FontName
            .composantes_Brush = composantes_Brush
            .Taille_Projection_Directe = Taille_Projection_Directe
            .Label_Axe_X = Label_Axe_X
            .Label_Axe_Y = Label_Axe_Y
            .Label_Axe_Z = Label_Axe_Z
            .Label_IPF = Label_IPF
            .Plot_Contour = Plot_Contour
            .Plot_Fill_Contour = Plot_Fill_Contour
            .Plot_Fill = Plot_Fill
            .Color_Fill = Color_Fill
            .Plot_Points = Plot_Points
            .Plot_Composantes = Plot_Composantes
            .Plot_Direct = Plot_Direct
            .Affiche = Affiche
            .Affiche_Stereo = Affiche_Stereo
            .Affiche_Composantes_Nom = Affiche_Composantes_Nom
            .Affiche_Composantes_Symbol = Affiche_Composantes_Symbol
            .Affiche_Composantes_Points = Affiche_Composantes_Points
            .Affiche_Composantes_Spread = Affiche_Composantes_Spread
            .Affiche_Repere = Affiche_Repere
            .Affiche_Colorbar = Affiche_Colorbar
            .Affiche_Axes = Affiche_Axes
            .Affiche_Max_Min = Affiche_Max_Min
            .Affiche_Wulf = Affiche_Wulf
            .Affiche_hkl = Affiche_hkl
            .Affiche_Main_hkl = Affiche_Main_hkl
            .Affiche_Message = Affiche_Message
        End With

        Return dummy
    End Function

    ''' <summary>
    ''' Converts a pixel position into khi and phi in degrees and reads the intensity of the cell
    ''' under it. Only points inside the unit circle and above the centre (y1 &lt; 0) are decoded.
    ''' Anything else returns −1 for all three outputs.
    ''' </summary>
    Public Sub Get_Status_Info(ByVal X As Single, ByVal Y As Single, ByRef Phi As Single, ByRef Khi As Single, ByRef Intens As Single)
        ' Without a surface, the ByRef outputs are left exactly as the caller passed them.
        If Le_graphics Is Nothing Then Exit Sub

        ' The layout is recomputed from the current surface. The decoded angles match the last
        ' plot only while the surface size, Phi_Limit, the phase and the layout flags are
        ' unchanged.
        Quel_Rayon()

        Dim x2, x1, y2, y1 As Single
        ' Offsets are scaled so that the khi 90° circle sits at distance 1. Screen y grows
        ' downwards, so points above the centre have y1 < 0.
        x1 = (X - xm) / rayon
        y1 = (Y - ym) / rayon
        If x1 * x1 + y1 * y1 < 1 And y1 < 0 Then
            ' The arguments are (x1, y1), not (y, x). After the shifts at the end, a point to the
            ' right of the centre gives Phi 0 and a point straight above gives Phi 90.
            Phi = Math.Atan2(x1, y1)
            Dim cos_phi As Single = Math.Cos(Phi)

            ' Example, stereographic: a point 0.5·rayon straight above the centre has x1 = 0 and
            ' y1 = −0.5. Atan2 gives π and the cosine is −1, so Khi = 2·atan(0.5) = 53.13°. The
            ' equal-area branch gives 2·asin(0.5/√2) = 41.41° for the same point.
            If Affiche_Stereo Then
                ' Divides by whichever of cos and sin is larger than 0.5 in magnitude, so the
                ' radius is never recovered through a near-zero divisor. Both branches yield r =
                ' √(x1² + y1²).
                If Math.Abs(cos_phi) > 0.5 Then
                    Khi = 2 * Math.Atan(y1 / Math.Cos(Phi))
                Else
                    Khi = 2 * Math.Atan(x1 / Math.Sin(Phi))
                End If
            Else
                If Math.Abs(cos_phi) > 0.5 Then
                    ' Inverts the equal-area law r = √2·sin(khi/2). The stereographic branch above
                    ' inverts r = tan(khi/2).
                    Khi = 2 * Math.Asin(y1 / Math.Cos(Phi) / RAC2)
                Else
                    Khi = 2 * Math.Asin(x1 / Math.Sin(Phi) / RAC2)
                End If
            End If

            Khi = Khi * 180 / Math.PI
            Phi = Phi * 180 / Math.PI
            ' Atan2 returns (−180, 180], so after +180 and −270 the right-hand axis maps to 0 and
            ' the top to 90.
            Phi += 180
            Phi -= 270
            ' Example: a point up and to the left with x1 = y1 = −0.5 gives Atan2 = −135°. That
            ' becomes 45 after +180 and −225 after −270, and this wrap turns it into 135°.
            If Phi < 0 Then Phi = 360 + Phi

            ' Only the upper bounds are clamped. The cell indices below are 1-based, so Khi 12
            ' with PasKhi 5 reads ring 3.
            Khi = Math.Min(Khi, Khi_Limit)
            Phi = Math.Min(Phi, Phi_Limit)

            ' Indices outside the grid land in the Catch and report an intensity of 0.
            Try
                ' Example: Phi 135 with PasPhi 5 reads column Int(1 + 27) = 28. Both angles are at
                ' least 0 here, so the smallest index reached is 1.
                Intens = intensite_reg(Int(1 + Khi / PasKhi), Int(1 + Phi / PasPhi))
            Catch ex As Exception
                Intens = 0
            End Try
        Else
            Phi = -1
            Khi = -1
            Intens = -1
        End If


    End Sub

    Public Sub plot_Panel(ByVal le_panel As Panel)
        Exit Sub

    End Sub

    Public Sub plot_Bitmap(ByVal la_image As Bitmap)
        Exit Sub

    End Sub

    ''' <summary>
    ''' Quel_Rayon must run first. It sets rayon, xm, ym, Ecriture_Font, the label sizes and the
    ''' radian steps that every Trace_ routine reads. Trace_Repere must run before Trace_Colorbar
    ''' because it sets hauteur, which sizes the colour bar. Each layer paints over the previous
    ''' one, so fills cover points, contours cover fills, and the frame and watermark sit on top.
    ''' </summary>
    Public Sub plot_Graphics()
        If Le_graphics Is Nothing Then Exit Sub

        ' High-quality smoothing, compositing and ClearType text are set on the shared Graphics
        ' and stay set after this call returns.
        Le_graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
        Le_graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        Le_graphics.CompositingQuality = CompositingQuality.HighQuality

        Quel_Rayon()
        Reduit_FDP()
        ' Trace_Min_Max and Trace_hkl run before the data layers, so points, fills and contours
        ' can paint over their text where they overlap.
        If Affiche_Max_Min Then Trace_Min_Max()
        Trace_hkl()

        ' Direct projection and the grid-based layers are exclusive. With Plot_Direct set, points,
        ' fills and contours are skipped even if their flags are on.
        If Plot_Direct Then
            Trace_Projection_Directe()
        Else
            If Plot_Points Then Trace_Points()
            If Plot_Fill Then Trace_Fill()
            If Plot_Contour Then Trace_Niveaux()
        End If

        ' Components need Plot_Composantes and at least one of name, points or symbol. A
        ' spread-only setting does not reach Trace_Composantes.
        If Plot_Composantes And _
          (Affiche_Composantes_Nom Or Affiche_Composantes_Points Or Affiche_Composantes_Symbol) Then
            Trace_Composantes()
        End If

        ' The message is drawn once and the flag is then cleared, so the next redraw omits it.
        If Affiche_Message Then
            Trace_Texte()
            Affiche_Message = False
        End If


        ' The frame is drawn after the data, components and message, so its lines and the masking
        ' band of the cubic arc sit on top of them.
        Trace_Repere()

        If Affiche_Colorbar Then Trace_Colorbar()

        ' When FULLVERSION is False, the grey two-line text of Trace_le_fond is written last,
        ' centred across the whole visible area.
        If Not FULLVERSION Then
            Trace_le_fond()
        End If

    End Sub

    ''' <summary>
    ''' Draws one disc per grid cell at the cell centre, coloured on the
    ''' Levels(0)..Levels(Nb_Niveaux − 1) scale.
    ''' </summary>
    Private Sub Trace_Points()
        Dim X1, Y1, rayon_pt, aaa, bbb As Single
        Dim il, jphi As Integer
        Dim bh1, bphi1 As Integer
        Dim bkhi As Single
        Dim rectangle_carre As Rectangle
        Dim la_couleur As Color
        ' One brush is recoloured for every cell instead of a new brush being made per disc.
        Dim black_brush As New SolidBrush(la_couleur)
        Dim compare_colors() As Color
        Dim compare_inter() As Single

        ' Both calls take identical arguments, so colours and intervals describe the same bar.
        With colorbar_InvPole
            compare_colors = Get_Colorbars_Structure(300, 100,
                                                     .name,
                                                     .Reverse,
                                                     .custom_color1,
                                                     .custom_color2,
                                                     .mono_color,
                                                     .progression_type).couleurs
            compare_inter = Get_Colorbars_Structure(300, 100,
                                                     .name,
                                                     .Reverse,
                                                     .custom_color1,
                                                     .custom_color2,
                                                     .mono_color,
                                                     .progression_type).intervals
        End With

        ' Ring and column counts come from the sector limits, not from Nbe_Cour and Nbe_Cases, so
        ' the limits must stay within the grid. Khi_Limit 90 with PasKhi 5 needs at least 18 rows.
        bh1 = Khi_Limit / PasKhi
        bphi1 = Phi_Limit / PasPhi
        ' Rings are visited from the outermost inwards. Each disc is drawn whole, so where
        ' neighbouring discs overlap, the inner ring ends up on top.
        For il = bh1 To 1 Step -1

            ' Ring centre in radians: PasKhi 5 gives 2.5° for il 1 and 7.5° for il 2.
            bkhi = PasKhi_rad * (il - 1) + PasKhi_rad / 2


            If Affiche_Stereo Then
                rayon_pt = rayon * Math.Tan(bkhi / 2)
            Else
                rayon_pt = rayon * RAC2 * Math.Sin(bkhi / 2)
            End If

            ' The disc size is the smaller of the arc spacing 2π·r/Nbe_Cases and the radial
            ' spacing r/Nbe_Cour, plus 1 px.
            aaa = CInt(2 * Math.PI * rayon_pt / Nbe_Cases) + 1
            bbb = CInt(rayon_pt / Nbe_Cour) + 1

            aaa = Math.Min(aaa, bbb)

            rectangle_carre.Width = aaa
            rectangle_carre.Height = aaa

            ' Non-cubic cells sit at screen offset (+r·cos, −r·sin) from the centre, with the
            ' angle at the middle of column jphi. For PasPhi 5, column 1 is at 2.5°.
            If Not (la_phase.SystemCrist = "Cubic") Then
                For jphi = 1 To bphi1

                    X1 = xm + rayon_pt * Math.Cos(PasPhi_rad * (jphi - 1 + 1 / 2))
                    Y1 = ym - rayon_pt * Math.Sin(PasPhi_rad * (jphi - 1 + 1 / 2))

                    ' Rectangle fields are Integers, so the centred corner is rounded to whole
                    ' pixels.
                    rectangle_carre.X = X1 - aaa / 2
                    rectangle_carre.Y = Y1 - aaa / 2

                    ' The scale spans Levels(0)..Levels(Nb_Niveaux − 1) only. Map_colorbar decides
                    ' how values beyond that span are coloured.
                    black_brush.Color = Map_colorbar(Levels(0), Levels(Nb_Niveaux - 1),
                                                    intensite_reg(il, jphi), compare_colors, compare_inter,
                                                    colorbar_InvPole.progression_type)

                    Le_graphics.FillPie(black_brush, rectangle_carre, 0, 360)

                Next
            Else
                For jphi = 1 To bphi1

                    ' Offsets stay relative to the centre here so the circle test below can use
                    ' them before the shift to screen coordinates.
                    X1 = rayon_pt * Math.Cos(PasPhi_rad * (jphi - 1 + 1 / 2))
                    Y1 = rayon_pt * Math.Sin(PasPhi_rad * (jphi - 1 + 1 / 2))
                    ' Keeps only cells inside the circle of radius rayon·√2 centred on (xm −
                    ' rayon, ym), the curved edge drawn by Trace_Repere.
                    If (X1 + rayon) * (X1 + rayon) + Y1 * Y1 < 2 * rayon * rayon Then
                        rectangle_carre.X = xm + X1 - aaa / 2
                        rectangle_carre.Y = ym - Y1 - aaa / 2

                        black_brush.Color = Map_colorbar(Levels(0), Levels(Nb_Niveaux - 1),
                                                        intensite_reg(il, jphi), compare_colors, compare_inter,
                                                        colorbar_InvPole.progression_type)

                        Le_graphics.FillPie(black_brush, rectangle_carre, 0, 360)

                    End If

                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Plots every nbpointstep-th measured orientation. The sample direction xyz is carried into
    ''' crystal axes by the Euler matrix and each symmetry operator, and every image that falls
    ''' inside the sector is drawn. When Euler_Phi is Nothing the routine draws nothing and shows no
    ''' message.
    ''' </summary>
    Private Sub Trace_Projection_Directe()
        Dim monrectangle_carre As System.Drawing.Rectangle
        Dim pht2, pkt2, pzt2, ph2, pk2, pl2 As Single
        Dim ang_euler1, ang_euler, ang_euler2, pk_r, pl_r, rse As Single
        Dim phsc, pksc, pzsc As Single
        Dim MVect(2, 2) As Single
        Dim monvecteur3(2, 2) As Single
        Dim a, b, c, a1, b1, c1 As Single
        Dim astar, bstar, cstar As Single
        Dim alphastarrad, betastarrad, gammastarrad As Single
        Dim les_value, P1, P2 As Single
        Dim rho As Single
        Dim signeP1 As Single
        Dim r1, r2, r3 As Single
        Dim monpoint As System.Drawing.PointF


        Dim couleur As Color
        Dim La_Brush As SolidBrush
        ' In the sector test, epsi is a radian margin on the lower bounds and a degree margin on
        ' the upper bounds. Trace_Composantes uses 0.01 instead of 0.001.
        Dim epsi As Single = 0.001
        Dim les_cols_ipf() As Color
        Dim les_vals_ipf() As Single

        Dim les_min, les_max As Single

        ' Nothing is drawn without Euler data. An allocated but empty array shows a message and
        ' returns.
        If Not Euler_Phi Is Nothing Then
            Dim taille As Integer = Euler_Phi.Length
            If taille < 1 Then
                MsgBox("No data to display.")
                Exit Sub
            End If

            ' xyz holds Integers, so the direction starts as an integer triple such as (0, 0, 1)
            ' before normalisation.
            ph2 = xyz(0)
            pk2 = xyz(1)
            pl2 = xyz(2)
            rho = Math.Sqrt(ph2 * ph2 + pk2 * pk2 + pl2 * pl2)
            ' A near-zero direction only shows a message; execution continues.
            If rho > 0.000001 Then
                ph2 = ph2 / rho ' normalisation
                pk2 = pk2 / rho
                pl2 = pl2 / rho
            Else
                MsgBox("The Inverse pole figure direction cannot be normalised.",
                       MsgBoxStyle.Information, "A T E X ")
            End If


            ' The symmetry table is rebuilt on every call, and the lattice angles are converted to
            ' radians for the reciprocal-lattice formulas of the "C1" case.
            LesMatSyms = matrices_de_sym(la_phase)
            a = la_phase.latt_a
            b = la_phase.Latt_b
            c = la_phase.latt_c
            a1 = la_phase.latt_al * Math.PI / 180
            b1 = la_phase.latt_be * Math.PI / 180
            c1 = la_phase.latt_ga * Math.PI / 180

            Dim Ligne_vect As Integer

            Dim vecsym() As vecteur

            ' SYM decides how the normalised direction is reshaped before the orientations are
            ' applied. "D4", "C4" and "D2" divide by the lattice lengths, "C1" converts through
            ' the reciprocal lattice, and "O", "C2" and the six- and three-fold codes leave the
            ' components unchanged. "T" and unknown codes only show a message, and drawing goes on
            ' with the current direction.
            Select Case la_phase.SYM
                Case "O"
                Case "T"
                    Call MsgBox("This crystal symmetry ""T"" is not yet implemented in TORVATRO pole figure calculation.")
                Case "D6"
                    ang_euler2 = ang_euler2 + Math.PI / 6
                    MVect = EULER(ang_euler1, ang_euler, ang_euler2)
                Case "C6"
                    ang_euler2 = ang_euler2 + Math.PI / 6
                    MVect = EULER(ang_euler1, ang_euler, ang_euler2)
                Case "D3"
                    ang_euler2 = ang_euler2 + Math.PI / 3
                    MVect = EULER(ang_euler1, ang_euler, ang_euler2)
                Case "C3"
                    ang_euler2 = ang_euler2 + 2 * Math.PI / 3
                    MVect = EULER(ang_euler1, ang_euler, ang_euler2)
                ' For these symmetries the components are divided by the lattice lengths a, b and
                ' c. The result is renormalised after the Select.
                Case "D4"
                    ph2 = ph2 / a
                    pk2 = pk2 / b
                    pl2 = pl2 / c
                Case "C4"
                    pk2 = pk2 / b
                    pl2 = pl2 / c
                    ph2 = ph2 / a
                Case "D2"
                    ph2 = ph2 / a
                    pk2 = pk2 / b
                    pl2 = pl2 / c
                Case "C2"
                Case "C1"
                    ' These are the reciprocal-lattice angles from the direct angles, for example
                    ' cos α* = (cos β·cos γ − cos α)/(sin β·sin γ). The lengths a*, b*, c* below
                    ' follow from them.
                    alphastarrad = Math.Acos((Math.Cos(c1) * Math.Cos(b1) - Math.Cos(a1)) / Math.Sin(c1) / Math.Sin(b1))
                    betastarrad = Math.Acos((Math.Cos(a1) * Math.Cos(c1) - Math.Cos(b1)) / Math.Sin(a1) / Math.Sin(c1))
                    gammastarrad = Math.Acos((Math.Cos(b1) * Math.Cos(a1) - Math.Cos(c1)) / Math.Sin(b1) / Math.Sin(a1))
                    astar = 1 / a / Math.Sin(b1) / Math.Sin(gammastarrad)
                    bstar = 1 / b / Math.Sin(c1) / Math.Sin(alphastarrad)
                    cstar = 1 / c / Math.Sin(a1) / Math.Sin(betastarrad)

                    ' Takes (ph2, pk2, pl2) as components along a*, b*, c* and writes their sum in
                    ' Cartesian form, using the reciprocal lengths and angles above. The third
                    ' component gathers each axis's share through cos β*, cos α* and the full c*.
                    pht2 = ph2 * astar * Math.Sin(betastarrad) * Math.Sin(c1)
                    pkt2 = -ph2 * astar * Math.Sin(betastarrad) * Math.Cos(c1) + pk2 * bstar * Math.Sin(alphastarrad)
                    pzt2 = ph2 * astar * Math.Cos(betastarrad) + pk2 * bstar * Math.Cos(alphastarrad) + pl2 * cstar
                    ' Initialisation matrice pour passage de representation cristallo. -> cartesienne
                    Dim la_mat_cri(2, 2) As Single
                    Dim Un_Mat As New Fonction_Utiles
                    la_mat_cri = Un_Mat.Crystal_to_Cartesian(la_phase)

                    ' Only rows and columns 1..3 are filled and index 0 is left unused, matching
                    ' how fmt is read afterwards.
                    Dim atemps2(3, 3), fmt(3, 3) As Single
                    For i = 0 To 2
                        atemps2(i + 1, 1) = la_mat_cri(i, 0)
                        atemps2(i + 1, 2) = la_mat_cri(i, 1)
                        atemps2(i + 1, 3) = la_mat_cri(i, 2)
                    Next
                    fmt = inversemat(atemps2, 3)
                    pksc = pkt2
                    phsc = pht2
                    pzsc = pzt2

                    ' The sums run down the columns of fmt, so the vector is multiplied by the
                    ' transpose of the inverted matrix.
                    P1 = fmt(1, 1) * phsc + fmt(2, 1) * pksc + fmt(3, 1) * pzsc
                    P2 = fmt(1, 2) * phsc + fmt(2, 2) * pksc + fmt(3, 2) * pzsc
                    signeP1 = fmt(1, 3) * phsc + fmt(2, 3) * pksc + fmt(3, 3) * pzsc
                    ph2 = P1
                    pk2 = P2
                    pl2 = signeP1

                Case Else

                    Call MsgBox("The symmetry is not supported by this TORVATRO version", MsgBoxStyle.Information, "A T E X")

            End Select
            ' Renormalised because the lattice scalings above change the length. A zero vector
            ' here gives NaN components.
            rho = Math.Sqrt(ph2 * ph2 + pk2 * pk2 + pl2 * pl2)
            ph2 = ph2 / rho
            pk2 = pk2 / rho
            pl2 = pl2 / rho

            ' These limits feed Map_colorbar only for the numeric channels. The Color_Map channels
            ' ignore them.
            Select Case Color_Channel
                Case "Current Map"
                    les_max = Current_Map_Value_Max
                    les_min = Current_Map_Value_Min
                Case "Phi1"
                    ' The Euler arrays hold radians, so the limits are converted to degrees to
                    ' match les_value below.
                    les_max = Euler_Phi1_Max * 180 / Math.PI
                    les_min = Euler_Phi1_Min * 180 / Math.PI
                Case "Phi"
                    les_max = Euler_Phi_Max * 180 / Math.PI
                    les_min = Euler_Phi_Min * 180 / Math.PI
                Case "Phi2"
                    les_max = Euler_Phi2_Max * 180 / Math.PI
                    les_min = Euler_Phi2_Min * 180 / Math.PI
                Case "Vol. Fraction"
                    les_max = Poids_Max
                    les_min = Poids_Min
                    ' This keeps a non-zero span for the colour scale when every weight is equal.
                    ' Example: 2 becomes 1.998..2.002. All-zero weights stay at 0..0.
                    If les_max = les_min Then
                        les_max = les_max + les_max * 0.001
                        les_min = les_min - les_min * 0.001
                    End If
                Case Else
                    les_max = Current_Map_Value_Max
                    les_min = Current_Map_Value_Min
            End Select


            ' Only vecsym(0) and vecsym(1) are used in this routine: the point and its
            ' opposite-hemisphere twin near the rim.
            ReDim vecsym(LesMatSyms.Rows.Count * 8 - 1)
            Dim ListTheta(1) As Single
            Dim ListPhi(1) As Single
            Dim ListRho(1) As Single

            With colorbar_InvPole_DirectProj
                les_cols_ipf = Get_Colorbars_Structure(300, 100,
                                                       .name,
                                                       .Reverse,
                                                       .custom_color1,
                                                       .custom_color2,
                                                       .mono_color,
                                                       .progression_type).couleurs
                les_vals_ipf = Get_Colorbars_Structure(300, 100,
                                                       .name,
                                                       .Reverse,
                                                       .custom_color1,
                                                       .custom_color2,
                                                       .mono_color,
                                                       .progression_type).intervals
            End With

            ' nbpointstep must be at least 1. Example: a step of 10 over 1000 orientations draws
            ' 100 of them.
            Dim fim As Integer = taille - 1
            For ifim = 0 To fim Step nbpointstep
                ang_euler1 = Euler_Phi1(ifim)
                ang_euler = Euler_Phi(ifim)
                ang_euler2 = Euler_Phi2(ifim)

                ' MVect is rebuilt for each orientation from its three stored angles, in radians.
                MVect = EULER(ang_euler1, ang_euler, ang_euler2)


                ' These channels use the precomputed Color_Map, which must hold one colour per
                ' orientation index.
                If Color_Channel = "Current Map" Or Color_Channel = "Channel 1" Or Color_Channel = "Channel 2" _
                  Or Color_Channel = "Channel 3" Or Color_Channel = "Channel 4" Or Color_Channel = "Channel 5" Then
                    couleur = Color_Map(ifim)
                Else
                    Select Case Color_Channel
                        Case "Current Map"
                            MsgBox("If this point is reached, something went wrong.")
                        Case "Phi1"
                            les_value = ang_euler1 * 180 / Math.PI
                        Case "Phi"
                            les_value = ang_euler * 180 / Math.PI
                        Case "Phi2"
                            les_value = ang_euler2 * 180 / Math.PI
                        Case "Vol. Fraction"
                            les_value = Poids(ifim)
                        Case Else
                            les_value = current_Map_Value(ifim)
                    End Select

                    ' Map_colorbar places les_value within les_min..les_max on the
                    ' direct-projection colour bar, following its progression type.
                    couleur = Map_colorbar(les_min, les_max, les_value, les_cols_ipf, les_vals_ipf, colorbar_InvPole_DirectProj.progression_type)

                End If

                ' A new brush is made for each orientation and disposed once all its symmetry
                ' images are drawn.
                La_Brush = New SolidBrush(couleur)


                ' Parcours des symetries equivalentes
                monrectangle_carre.Width = Taille_Projection_Directe
                ' Width and Height are Integers, so Taille_Projection_Directe is rounded to whole
                ' pixels.
                monrectangle_carre.Height = Taille_Projection_Directe

                ' Each symmetry operator gives one image of the sample direction in crystal axes.
                ' MULTMATtable combines MVect with row indice_vect of the table, and the rows of
                ' the result are dotted with the direction to give r1, r2 and r3.
                For indice_vect = 0 To LesMatSyms.Rows.Count - 1
                    monvecteur3 = MULTMATtable(MVect, LesMatSyms, indice_vect)
                    r1 = monvecteur3(0, 0) * ph2 + monvecteur3(0, 1) * pk2 + monvecteur3(0, 2) * pl2
                    r2 = monvecteur3(1, 0) * ph2 + monvecteur3(1, 1) * pk2 + monvecteur3(1, 2) * pl2
                    r3 = monvecteur3(2, 0) * ph2 + monvecteur3(2, 1) * pk2 + monvecteur3(2, 2) * pl2
                    If Math.Abs(r1) < 0.001 Then pk_r = 0.001 Else pk_r = r1
                    If Math.Abs(r2) < 0.001 Then pl_r = 0.001 * Math.Sign(r2) Else pl_r = r2
                    If Math.Abs(r3) < 0.001 Then rse = 0.001 * Math.Sign(r3) Else rse = r3

                    ' Clamps each component to [−1, 1] before projvec. This assignment replaces
                    ' the value set on the line just above in every case.
                    If Math.Abs(r1) > 1 Then pk_r = 1 * Math.Sign(r1) Else pk_r = r1
                    If Math.Abs(r2) > 1 Then pl_r = 1 * Math.Sign(r2) Else pl_r = r2
                    If Math.Abs(r3) > 1 Then rse = 1 * Math.Sign(r3) Else rse = r3


                    ' Ligne_vect restarts at 0 for each operator, so one operator's images are
                    ' tested and drawn before the next operator is applied.
                    Ligne_vect = 0
                    vecsym(Ligne_vect) = projvec(pk_r, pl_r, rse)
                    ListTheta(Ligne_vect) = pk_r
                    ListPhi(Ligne_vect) = pl_r
                    ListRho(Ligne_vect) = rse

                    ' Within 0.01 rad (about 0.57°) of the equator, the twin with the opposite z
                    ' sign is also tested. A point just below the rim can then still show on the
                    ' upper side.
                    If Math.Abs(vecsym(Ligne_vect).X - Math.PI / 2) < 0.01 Then
                        Ligne_vect += 1
                        rse = -rse
                        vecsym(Ligne_vect) = projvec(pk_r, pl_r, rse)
                        ListTheta(Ligne_vect) = pk_r
                        ListPhi(Ligne_vect) = pl_r
                        ListRho(Ligne_vect) = rse

                    End If

                    For indice_cour = 0 To Ligne_vect
                        ' Keeps images whose azimuth is 0..Phi_Limit and colatitude 0..Khi_Limit
                        ' in degrees, with epsi as the tolerance. Cubic phases additionally need
                        ' |z| > |x| > |y|, strictly. Trace_Composantes uses ≥, so images exactly
                        ' on a cubic edge show for components but not here.
                        If -vecsym(indice_cour).Z >= 0 - epsi And -vecsym(indice_cour).Z * 180 / Math.PI <= Phi_Limit + epsi And _
                          vecsym(indice_cour).X >= 0 - epsi And vecsym(indice_cour).X * 180 / Math.PI <= Khi_Limit + epsi _
                          And (Not (la_phase.SystemCrist = "Cubic") _
                          Or (la_phase.SystemCrist = "Cubic" And Math.Abs(ListRho(indice_cour)) > Math.Abs(ListTheta(indice_cour)) _
                          And Math.Abs(ListTheta(indice_cour)) > Math.Abs(ListPhi(indice_cour)))) Then

                            If la_phase.SystemCrist = "Monoclinic" Then
                                ' Monoclinic phases take the azimuth plus π instead of its
                                ' negation.
                                monpoint = projection_IPF(rayon, vecsym(indice_cour).X, Math.PI + vecsym(indice_cour).Z)
                            Else
                                monpoint = projection_IPF(rayon, vecsym(indice_cour).X, -vecsym(indice_cour).Z)
                            End If
                            ' Int floors, so the corner is the whole pixel at or below the centred
                            ' position. A size of 6 with a point at 100.4 gives 97.
                            monrectangle_carre.X = Int(monpoint.X - Taille_Projection_Directe / 2)
                            monrectangle_carre.Y = Int(monpoint.Y - Taille_Projection_Directe / 2)

                            Le_graphics.FillEllipse(La_Brush, monrectangle_carre)


                        End If
                    Next
                Next
                La_Brush.Dispose()
            Next
        End If


    End Sub

    ''' <summary>
    ''' Draws every checked texture component at each symmetry-equivalent position inside the
    ''' sector. There are three modes: a Miller fibre swept about its uvw axis, an Euler-range
    ''' fibre, or a single Euler orientation. An empty list returns at once.
    ''' </summary>
    Private Sub Trace_Composantes()
        Dim MonRectangle As Rectangle

        Dim theta1, phi1, services As Single
        Dim ph2, pk2, pl2 As Single
        Dim P1, r, t1, p, ri, rk As Single
        Dim r1, r2, r3, pk_r, pl_r As Single
        Dim rigr, rjgr, rlgr, rsra, rsrb, rsrc, rsrd As Single
        Dim Ligne_vect, LineCount As Integer
        Dim epsi As Single = 0.01
        Dim la_taille As Single
        Dim rse As Single
        Dim MVect(2, 2), monvecteur3(2, 2) As Single
        Dim MonMatRot(2, 2), MatFibre1(2, 2), MatResult(2, 2) As Single
        Dim MonAngle, MonAngleRot As Single
        Dim MonTriplet, MonAxeRet As vecteur
        Dim F_est_vide As Boolean
        Dim monpoint As System.Drawing.PointF
        Dim le_col As Global.System.Drawing.Color


        If Les_Composantes.Count < 1 Then Exit Sub

        ' The operator table comes from la_phase on each call, and the image arrays are sized from
        ' it once for all components.
        LesMatSyms = matrices_de_sym(la_phase)

        Dim vecsym() As vecteur
        ' Eight slots per symmetry operator cover the worst case. That is the base image, one rim
        ' twin, and six orthorhombic sample-symmetry copies.
        ReDim vecsym(LesMatSyms.Rows.Count * 8 - 1)
        Dim ListTheta(LesMatSyms.Rows.Count * 8 - 1) As Single
        Dim ListPhi(LesMatSyms.Rows.Count * 8 - 1) As Single
        Dim ListRho(LesMatSyms.Rows.Count * 8 - 1) As Single

        ' One font serves every component's symbol and name, with size Composantes_Taille.
        Dim LeFontCompo As New Font(Composantes_FontName, Composantes_Taille, FontStyle.Regular)

        For Each une_composante As TORVATRO.Texture_Component In Les_Composantes
            If une_composante.Checked Then
                ' The sizes are measured once per component. The symbol is centred on its point,
                ' and the name is placed with its lower-right corner at the point.
                Dim large_symbole As SizeF = Le_graphics.MeasureString(une_composante.Symbole, LeFontCompo)
                Dim large_nom As SizeF = Le_graphics.MeasureString(une_composante.Nom, LeFontCompo)

                ' The component colour fills symbols, names and markers, and gives the RGB of the
                ' translucent spread disc.
                Dim la_dest As Global.System.Drawing.SolidBrush = New Global.System.Drawing.SolidBrush(une_composante.Couleur)

                ' The direction is normalised again for each component. The result is the same
                ' each time, because xyz does not change inside the loop.
                ph2 = xyz(0)
                pk2 = xyz(1)
                pl2 = xyz(2)
                rse = Math.Sqrt(ph2 * ph2 + pk2 * pk2 + pl2 * pl2)

                If rse > 0.000001 Then
                    ph2 = ph2 / rse ' normalisation
                    pk2 = pk2 / rse
                    pl2 = pl2 / rse
                Else
                    MsgBox("There is a problem with the Inverse Pole Figure direction.",
                        MsgBoxStyle.Information, "A T E X ")
                End If

                If une_composante.Fibre Then
                    ' Fibre markers are a quarter of Composantes_Taille but never under 3 px.
                    ' Example: 20 gives 5 and 8 gives 3.
                    la_taille = Math.Max(Composantes_Taille / 4, 3)
                    If une_composante.Miller_Fibre Then

                        MonRectangle.Width = CInt(la_taille)
                        MonRectangle.Height = MonRectangle.Width

                        ' uvw goes through calculnormal and the resulting Cartesian triple is the
                        ' sweep axis. hkl is only normalised.
                        rigr = une_composante.uvw(0)
                        rjgr = une_composante.uvw(1)
                        rlgr = une_composante.uvw(2)

                        ' The hexagonal axis setting picks the Cartesian convention for the uvw
                        ' direction. Any value other than the two named falls back to 0.
                        If la_phase.hexa_conv = "X_in_A" Then
                            MonTriplet = calculnormal(rigr, rjgr, rlgr, la_phase, 0)
                        ElseIf la_phase.hexa_conv = "Y_in_A" Then
                            MonTriplet = calculnormal(rigr, rjgr, rlgr, la_phase, 1)
                        Else
                            MonTriplet = calculnormal(rigr, rjgr, rlgr, la_phase, 0)
                        End If

                        rigr = MonTriplet.X
                        rjgr = MonTriplet.Y
                        rlgr = MonTriplet.Z

                        rsra = une_composante.hkl(0)
                        rsrb = une_composante.hkl(1)
                        rsrc = une_composante.hkl(2)

                        ' Example: hkl (1, 1, 0) has length √2 and becomes (0.707, 0.707, 0).
                        rsrd = Math.Sqrt(rsra * rsra + rsrb * rsrb + rsrc * rsrc)

                        rsra = rsra / rsrd
                        rsrb = rsrb / rsrd
                        rsrc = rsrc / rsrd

                        ' This is the angle in degrees between the uvw direction and the
                        ' normalised hkl. MonMatRot below rotates by it about their cross product.
                        MonAngle = Math.Acos(rigr * rsra + rjgr * rsrb + rlgr * rsrc) / Math.PI * 180

                        ' L'axe de rotation est le produit vectoriel des deux directions ;
                        ' s'il est nul, il n'est pas normalise.
                        MonAxeRet.X = rlgr * rsrb - rjgr * rsrc
                        MonAxeRet.Y = rigr * rsrc - rlgr * rsra
                        MonAxeRet.Z = rjgr * rsra - rigr * rsrb
                        Dim la_norm As Single

                        la_norm = Math.Sqrt(MonAxeRet.X * MonAxeRet.X + MonAxeRet.Y * MonAxeRet.Y + MonAxeRet.Z * MonAxeRet.Z)
                        If la_norm <> 0 Then
                            MonAxeRet.X = MonAxeRet.X / la_norm
                            MonAxeRet.Y = MonAxeRet.Y / la_norm
                            MonAxeRet.Z = MonAxeRet.Z / la_norm
                        End If

                        ' MonAngle is in degrees, the same unit that MonAngleRot uses for the
                        ' sweep below.
                        MonMatRot = Mat_Axe_Angle(MonAxeRet.X, MonAxeRet.Y, MonAxeRet.Z, MonAngle)
                        ' F_est_vide stays True until the name has been drawn once for this
                        ' component.
                        F_est_vide = True

                        ' Sweeps the fibre in pas_omega-degree steps about uvw. Example: pas_omega
                        ' 5 gives 72 orientations, from 0° to 355°. pas_omega must not be zero.
                        For iRot = 0 To 360 / une_composante.pas_omega - 1
                            MonAngleRot = iRot * une_composante.pas_omega
                            ' Each step turns about the uvw triple itself by MonAngleRot degrees.
                            MatFibre1 = Mat_Axe_Angle(rigr, rjgr, rlgr, MonAngleRot)
                            For satom1 = 0 To 2
                                For satom2 = 0 To 2
                                    ' Applies MatFibre1 after MonMatRot, so the fibre spin acts on
                                    ' the already tilted orientation.
                                    MatResult(satom1, satom2) = MatFibre1(satom1, 0) * MonMatRot(0, satom2) _
                                      + MatFibre1(satom1, 1) * MonMatRot(1, satom2) _
                                      + MatFibre1(satom1, 2) * MonMatRot(2, satom2)
                                Next
                            Next

                            ' The image list restarts for each fibre step, so only the images of
                            ' the current step are tested below.
                            Ligne_vect = -1
                            For indice_vect = 0 To LesMatSyms.Rows.Count - 1
                                monvecteur3 = MULTMATtable(MatResult, LesMatSyms, indice_vect)
                                ' P1, r and t1 are the sample direction's three components after
                                ' the fibre orientation and operator indice_vect are applied.
                                P1 = monvecteur3(0, 0) * ph2 + monvecteur3(0, 1) * pk2 + monvecteur3(0, 2) * pl2
                                r = monvecteur3(1, 0) * ph2 + monvecteur3(1, 1) * pk2 + monvecteur3(1, 2) * pl2
                                t1 = monvecteur3(2, 0) * ph2 + monvecteur3(2, 1) * pk2 + monvecteur3(2, 2) * pl2


                                If Math.Abs(P1) < 0.001 Then p = 0.001 Else p = P1
                                If Math.Abs(r) < 0.001 Then ri = 0.001 * Math.Sign(r) Else ri = r
                                If Math.Abs(t1) < 0.001 Then rk = 0.001 * Math.Sign(t1) Else rk = t1

                                If Math.Abs(P1) > 1 Then p = 1 * Math.Sign(P1) Else p = P1
                                If Math.Abs(r) > 1 Then ri = 1 * Math.Sign(r) Else ri = r
                                If Math.Abs(t1) > 1 Then rk = 1 * Math.Sign(t1) Else rk = t1

                                ' Ligne_vect grows across all operators of one fibre step. Every
                                ' image of that step, including rim twins and sample-symmetry
                                ' copies, is tested in the loop that follows.
                                Ligne_vect += 1
                                vecsym(Ligne_vect) = projvec(p, ri, rk)
                                ListTheta(Ligne_vect) = p
                                ListPhi(Ligne_vect) = ri
                                ListRho(Ligne_vect) = rk
                                If Math.Abs(vecsym(Ligne_vect).X - Math.PI / 2) < 0.01 Then
                                    Ligne_vect += 1
                                    rk = -rk
                                    vecsym(Ligne_vect) = projvec(p, ri, rk)
                                    ListTheta(Ligne_vect) = p
                                    ListPhi(Ligne_vect) = ri
                                    ListRho(Ligne_vect) = rk
                                End If
                                ' Each sample-symmetry branch flips the values left by the steps
                                ' before it, including any rim-twin flip of rk. The order of these
                                ' blocks therefore decides which sign combinations are produced.
                                If Sample_Symetry = "Monoclinic / X" Then
                                    Ligne_vect += 1
                                    p = -p
                                    vecsym(Ligne_vect) = projvec(p, ri, rk)
                                    ListTheta(Ligne_vect) = p
                                    ListPhi(Ligne_vect) = ri
                                    ListRho(Ligne_vect) = rk
                                    If Math.Abs(vecsym(Ligne_vect).X - Math.PI / 2) < 0.01 Then
                                        Ligne_vect += 1
                                        rk = -rk
                                        vecsym(Ligne_vect) = projvec(p, ri, rk)
                                        ListTheta(Ligne_vect) = p
                                        ListPhi(Ligne_vect) = ri
                                        ListRho(Ligne_vect) = rk
                                    End If
                                End If

                                If Sample_Symetry = "Monoclinic / Y" Then
                                    Ligne_vect += 1
                                    ri = -ri
                                    vecsym(Ligne_vect) = projvec(p, ri, rk)
                                    ListTheta(Ligne_vect) = p
                                    ListPhi(Ligne_vect) = ri
                                    ListRho(Ligne_vect) = rk
                                    If Math.Abs(vecsym(Ligne_vect).X - Math.PI / 2) < 0.01 Then
                                        Ligne_vect += 1
                                        rk = -rk
                                        vecsym(Ligne_vect) = projvec(p, ri, rk)
                                        ListTheta(Ligne_vect) = p
                                        ListPhi(Ligne_vect) = ri
                                        ListRho(Ligne_vect) = rk
                                    End If
                                End If

                                If Sample_Symetry = "Monoclinic / Z" Then
                                    Ligne_vect += 1
                                    rk = -rk
                                    vecsym(Ligne_vect) = projvec(p, ri, rk)
                                    ListTheta(Ligne_vect) = p
                                    ListPhi(Ligne_vect) = ri
                                    ListRho(Ligne_vect) = rk
                                    If Math.Abs(vecsym(Ligne_vect).X - Math.PI / 2) < 0.01 Then
                                        Ligne_vect += 1
                                        rk = -rk
                                        vecsym(Ligne_vect) = projvec(p, ri, rk)
                                        ListTheta(Ligne_vect) = p
                                        ListPhi(Ligne_vect) = ri
                                        ListRho(Ligne_vect) = rk
                                    End If
                                End If

                                ' Adds six sign-flipped copies in sequence. Each flip acts on the
                                ' result of the previous one, not on the base image.
                                If Sample_Symetry = "Orthorhombic" Then
                                    Ligne_vect += 1
                                    rk = -rk
                                    p = -p
                                    vecsym(Ligne_vect) = projvec(p, ri, rk)
                                    ListTheta(Ligne_vect) = p
                                    ListPhi(Ligne_vect) = ri
                                    ListRho(Ligne_vect) = rk

                                    Ligne_vect += 1
                                    rk = -rk
                                    vecsym(Ligne_vect) = projvec(p, ri, rk)
                                    ListTheta(Ligne_vect) = p
                                    ListPhi(Ligne_vect) = ri
                                    ListRho(Ligne_vect) = rk

                                    Ligne_vect += 1
                                    ri = -ri
                                    vecsym(Ligne_vect) = projvec(p, ri, rk)
                                    ListTheta(Ligne_vect) = p
                                    ListPhi(Ligne_vect) = ri
                                    ListRho(Ligne_vect) = rk

                                    Ligne_vect += 1
                                    p = -p
                                    vecsym(Ligne_vect) = projvec(p, ri, rk)
                                    ListTheta(Ligne_vect) = p
                                    ListPhi(Ligne_vect) = ri
                                    ListRho(Ligne_vect) = rk

                                    Ligne_vect += 1
                                    p = -p
                                    ri = -ri
                                    vecsym(Ligne_vect) = projvec(p, ri, rk)
                                    ListTheta(Ligne_vect) = p
                                    ListPhi(Ligne_vect) = ri
                                    ListRho(Ligne_vect) = rk

                                    Ligne_vect += 1
                                    rk = -rk
                                    ri = -ri
                                    vecsym(Ligne_vect) = projvec(p, ri, rk)
                                    ListTheta(Ligne_vect) = p
                                    ListPhi(Ligne_vect) = ri
                                    ListRho(Ligne_vect) = rk
                                End If

                            Next

                            ' Here epsi is 0.01: a radian margin on the lower bounds, but only
                            ' 0.01° on the upper bounds, because it is added to degrees there.
                            For indice_cour = 0 To Ligne_vect
                                If -vecsym(indice_cour).Z >= 0 - epsi And -vecsym(indice_cour).Z * 180 / Math.PI <= Phi_Limit + epsi And _
                                (vecsym(indice_cour).X >= 0 - epsi And vecsym(indice_cour).X * 180 / Math.PI <= Khi_Limit + epsi) _
                                And (Not (la_phase.SystemCrist = "Cubic") _
                                Or (la_phase.SystemCrist = "Cubic" And Math.Abs(ListRho(indice_cour)) >= Math.Abs(ListTheta(indice_cour)) _
                                And Math.Abs(ListTheta(indice_cour)) >= Math.Abs(ListPhi(indice_cour)))) Then
                                    ' Both fibre branches use −Z as the azimuth for every crystal
                                    ' system, monoclinic included. Only the single-orientation
                                    ' branch and Trace_Projection_Directe switch to Z + π for
                                    ' monoclinic phases.
                                    monpoint = projection_IPF(rayon, vecsym(indice_cour).X, -vecsym(indice_cour).Z)
                                    If Affiche_Composantes_Symbol Then

                                        Le_graphics.DrawString(une_composante.Symbole, LeFontCompo,
                                                            la_dest,
                                                            monpoint.X - large_symbole.Width / 2,
                                                            monpoint.Y - large_symbole.Height / 2)
                                    End If
                                    If Affiche_Composantes_Nom Then

                                        ' The name is drawn only once per component, at the first
                                        ' visible image of the whole sweep.
                                        If F_est_vide Then
                                            Le_graphics.DrawString(une_composante.Nom, LeFontCompo,
                                                                la_dest,
                                                                monpoint.X - large_nom.Width,
                                                                monpoint.Y - large_nom.Height)
                                            F_est_vide = False
                                        End If
                                    End If

                                    ' Points are plain markers of size la_taille. The spread
                                    ' option below redraws the same marker before adding its halo.
                                    If Affiche_Composantes_Points Then


                                        MonRectangle.X = Int(monpoint.X - la_taille / 2)

                                        MonRectangle.Y = Int(monpoint.Y - la_taille / 2)

                                        Le_graphics.FillEllipse(la_dest, MonRectangle)


                                    End If
                                    If Affiche_Composantes_Spread Then

                                        MonRectangle.X = Int(monpoint.X - la_taille / 2)

                                        MonRectangle.Y = Int(monpoint.Y - la_taille / 2)
                                        ' The size is reset here because the spread disc below
                                        ' overwrites Width and Height.
                                        MonRectangle.Width = CInt(la_taille)
                                        MonRectangle.Height = CInt(la_taille)

                                        Le_graphics.FillEllipse(la_dest, MonRectangle)

                                        ' The translucent spread disc has radius Spread·rayon/250
                                        ' and alpha 64. Example: Spread 10 with rayon 250 gives a
                                        ' 20 px wide disc.
                                        MonRectangle.X = Int(monpoint.X - une_composante.Spread * rayon / 250)

                                        MonRectangle.Y = Int(monpoint.Y - une_composante.Spread * rayon / 250)
                                        MonRectangle.Height = CInt(une_composante.Spread * 2 * rayon / 250)
                                        MonRectangle.Width = CInt(une_composante.Spread * 2 * rayon / 250)

                                        ' Alpha 64 of 255 makes the halo about a quarter opaque,
                                        ' so markers and fills beneath stay visible.
                                        le_col = Drawing.Color.FromArgb(64, la_dest.Color.R, la_dest.Color.G, la_dest.Color.B)
                                        Using spread_brush As New Global.System.Drawing.SolidBrush(le_col)
                                            Le_graphics.FillEllipse(spread_brush, MonRectangle)
                                        End Using
                                    End If
                                End If
                            Next


                        Next

                    Else ' Non Miller_fibre

                        ' Each Euler angle of the range advances by one degree per step.
                        Dim Counter_plot_fibre As Integer = 1
                        ' The offsets start at −1 so the first increment yields 0 and the first
                        ' orientation sits exactly at min.
                        Dim Previous_angle As Single = -1
                        Dim Previous_phi As Single = -1
                        Dim Previous_services As Single = -1

                        Dim azi_rot_burgers, azi_rot_miller, azi_rot_cube As Single
                        Dim rot_miller, rot_burgers, rot_cube As Boolean

                        ' An angle is swept only when the integer parts of its min and max differ.
                        ' A fixed angle loops once with its offset forced to 0.
                        rot_miller = False
                        rot_burgers = False
                        rot_cube = False

                        F_est_vide = True

                        ' Gestion des fibres : rotation selon chacun des trois angles d'Euler
                        If Int(une_composante.min(0)) <> Int(une_composante.max(0)) Then
                            rot_burgers = True
                        End If

                        If Int(une_composante.min(1)) <> Int(une_composante.max(1)) Then
                            rot_miller = True
                        End If
                        If Int(une_composante.min(2)) <> Int(une_composante.max(2)) Then
                            rot_cube = True
                        End If


                        MonRectangle.Width = CInt(la_taille)
                        MonRectangle.Height = MonRectangle.Width

                        ' The three angles step by one degree from min. Example: min 10.4 and max
                        ' 20.7 give 11 steps, at 10.4° up to 20.4°.
                        For azi_rot_burgers = Int(une_composante.min(0)) To Int(une_composante.max(0)) Step Counter_plot_fibre
                            ' The loop variable only counts steps. The angle itself is min plus
                            ' the running offset, so any fraction in min is kept.
                            Previous_angle += Counter_plot_fibre
                            If Not rot_burgers Then Previous_angle = 0
                            ' The first Euler angle is shifted by 90° here. The single-orientation
                            ' branch below uses the stored angles as they are.
                            theta1 = (une_composante.min(0) + Previous_angle) * Math.PI / 180 + Math.PI / 2
                            Previous_phi = -1
                            For azi_rot_miller = Int(une_composante.min(1)) To Int(une_composante.max(1)) Step Counter_plot_fibre


                                Previous_phi += Counter_plot_fibre
                                If Not rot_miller Then Previous_phi = 0
                                ' The second angle is used as stored, without the 90° shift given
                                ' to the first.
                                phi1 = (une_composante.min(1) + Previous_phi) * Math.PI / 180


                                Previous_services = -1
                                For azi_rot_cube = Int(une_composante.min(2)) To Int(une_composante.max(2)) Step Counter_plot_fibre
                                    Previous_services += Counter_plot_fibre
                                    If Not rot_cube Then Previous_services = 0
                                    services = (une_composante.min(2) + Previous_services) * Math.PI / 180
                                    ' EULER receives the three range angles, in radians, for this
                                    ' point of the range.
                                    MVect = EULER(theta1, phi1, services)


                                    ' The image list is rebuilt for each orientation in the range.
                                    LineCount = -1
                                    For indice_vect = 0 To LesMatSyms.Rows.Count - 1

                                        monvecteur3 = MULTMATtable(MVect, LesMatSyms, indice_vect)
                                        r1 = monvecteur3(0, 0) * ph2 + monvecteur3(0, 1) * pk2 + monvecteur3(0, 2) * pl2
                                        r2 = monvecteur3(1, 0) * ph2 + monvecteur3(1, 1) * pk2 + monvecteur3(1, 2) * pl2
                                        r3 = monvecteur3(2, 0) * ph2 + monvecteur3(2, 1) * pk2 + monvecteur3(2, 2) * pl2
                                        If Math.Abs(r1) < 0.001 Then pk_r = 0.001 Else pk_r = r1
                                        If Math.Abs(r2) < 0.001 Then pl_r = 0.001 * Math.Sign(r2) Else pl_r = r2
                                        If Math.Abs(r3) < 0.001 Then rse = 0.001 * Math.Sign(r3) Else rse = r3

                                        If Math.Abs(r1) > 1 Then pk_r = 1 * Math.Sign(r1) Else pk_r = r1
                                        If Math.Abs(r2) > 1 Then pl_r = 1 * Math.Sign(r2) Else pl_r = r2
                                        If Math.Abs(r3) > 1 Then rse = 1 * Math.Sign(r3) Else rse = r3

                                        ' LineCount collects the images from all operators of this
                                        ' one orientation before any of them is drawn.
                                        LineCount += 1
                                        vecsym(LineCount) = projvec(pk_r, pl_r, rse)
                                        ListTheta(LineCount) = pk_r
                                        ListPhi(LineCount) = pl_r
                                        ListRho(LineCount) = rse

                                        If Math.Abs(vecsym(LineCount).X - Math.PI / 2) < 0.01 Then

                                            LineCount += 1
                                            rse = -rse

                                            vecsym(LineCount) = projvec(pk_r, pl_r, rse)
                                            ListTheta(LineCount) = pk_r
                                            ListPhi(LineCount) = pl_r
                                            ListRho(LineCount) = rse
                                        End If

                                        ' The sample-symmetry copies follow the same flip sequence
                                        ' as the Miller-fibre branch, applied to pk_r, pl_r and
                                        ' rse.
                                        If Sample_Symetry = "Monoclinic / X" Then
                                            LineCount += 1
                                            pk_r = -pk_r
                                            vecsym(LineCount) = projvec(pk_r, pl_r, rse)
                                            ListTheta(LineCount) = pk_r
                                            ListPhi(LineCount) = pl_r
                                            ListRho(LineCount) = rse
                                            If Math.Abs(vecsym(LineCount).X - Math.PI / 2) < 0.01 Then
                                                LineCount += 1
                                                rse = -rse
                                                vecsym(LineCount) = projvec(pk_r, pl_r, rse)
                                                ListTheta(LineCount) = pk_r
                                                ListPhi(LineCount) = pl_r
                                                ListRho(LineCount) = rse
                                            End If
                                        End If

                                        If Sample_Symetry = "Monoclinic / Y" Then
                                            LineCount += 1
                                            pl_r = -pl_r
                                            vecsym(LineCount) = projvec(pk_r, pl_r, rse)
                                            ListTheta(LineCount) = pk_r
                                            ListPhi(LineCount) = pl_r
                                            ListRho(LineCount) = rse
                                            If Math.Abs(vecsym(LineCount).X - Math.PI / 2) < 0.01 Then
                                                LineCount += 1
                                                rse = -rse
                                                vecsym(LineCount) = projvec(pk_r, pl_r, rse)
                                                ListTheta(LineCount) = pk_r
                                                ListPhi(LineCount) = pl_r
                                                ListRho(LineCount) = rse
                                            End If
                                        End If

                                        If Sample_Symetry = "Monoclinic / Z" Then
                                            LineCount += 1
                                            rse = -rse
                                            vecsym(LineCount) = projvec(pk_r, pl_r, rse)
                                            ListTheta(LineCount) = pk_r
                                            ListPhi(LineCount) = pl_r
                                            ListRho(LineCount) = rse
                                            If Math.Abs(vecsym(LineCount).X - Math.PI / 2) < 0.01 Then
                                                LineCount += 1
                                                rse = -rse
                                                vecsym(LineCount) = projvec(pk_r, pl_r, rse)
                                                ListTheta(LineCount) = pk_r
                                                ListPhi(LineCount) = pl_r
                                                ListRho(LineCount) = rse
                                            End If
                                        End If

                                        If Sample_Symetry = "Orthorhombic" Then
                                            LineCount += 1
                                            rse = -rse
                                            pk_r = -pk_r
                                            vecsym(LineCount) = projvec(pk_r, pl_r, rse)
                                            ListTheta(LineCount) = pk_r
                                            ListPhi(LineCount) = pl_r
                                            ListRho(LineCount) = rse

                                            LineCount += 1
                                            rse = -rse
                                            vecsym(LineCount) = projvec(pk_r, pl_r, rse)
                                            ListTheta(LineCount) = pk_r
                                            ListPhi(LineCount) = pl_r
                                            ListRho(LineCount) = rse


                                            LineCount += 1
                                            pl_r = -pl_r
                                            vecsym(LineCount) = projvec(pk_r, pl_r, rse)
                                            ListTheta(LineCount) = pk_r
                                            ListPhi(LineCount) = pl_r
                                            ListRho(LineCount) = rse

                                            LineCount += 1
                                            pk_r = -pk_r
                                            vecsym(LineCount) = projvec(pk_r, pl_r, rse)
                                            ListTheta(LineCount) = pk_r
                                            ListPhi(LineCount) = pl_r
                                            ListRho(LineCount) = rse


                                            LineCount += 1
                                            pk_r = -pk_r
                                            pl_r = -pl_r
                                            vecsym(LineCount) = projvec(pk_r, pl_r, rse)
                                            ListTheta(LineCount) = pk_r
                                            ListPhi(LineCount) = pl_r
                                            ListRho(LineCount) = rse


                                            LineCount += 1
                                            rse = -rse
                                            pl_r = -pl_r
                                            vecsym(LineCount) = projvec(pk_r, pl_r, rse)
                                            ListTheta(LineCount) = pk_r
                                            ListPhi(LineCount) = pl_r
                                            ListRho(LineCount) = rse

                                        End If
                                    Next

                                    For indice_cour = 0 To LineCount

                                        ' Uses the same sector test as the direct projection, but
                                        ' cubic edge cases with equal components are kept (≥).
                                        If -vecsym(indice_cour).Z >= 0 - epsi And -vecsym(indice_cour).Z * 180 / Math.PI <= Phi_Limit + epsi And
                                            (vecsym(indice_cour).X >= 0 - epsi And vecsym(indice_cour).X * 180 / Math.PI <= Khi_Limit + epsi) _
                                            And (Not (la_phase.SystemCrist = "Cubic") Or
                                                    (la_phase.SystemCrist = "Cubic" And Math.Abs(ListRho(indice_cour)) >= Math.Abs(ListTheta(indice_cour)) _
                                                    And Math.Abs(ListTheta(indice_cour)) >= Math.Abs(ListPhi(indice_cour)))) Then

                                            monpoint = projection_IPF(rayon, vecsym(indice_cour).X, -vecsym(indice_cour).Z)

                                            If Affiche_Composantes_Symbol Then
                                                Le_graphics.DrawString(une_composante.Symbole, LeFontCompo,
                                                        la_dest,
                                                        monpoint.X - large_symbole.Width / 2,
                                                        monpoint.Y - large_symbole.Height / 2)
                                            End If
                                            If Affiche_Composantes_Nom Then

                                                If F_est_vide Then
                                                    Le_graphics.DrawString(une_composante.Nom, LeFontCompo,
                                                        la_dest,
                                                        monpoint.X - large_nom.Width,
                                                        monpoint.Y - large_nom.Height)
                                                End If
                                            End If

                                            If Affiche_Composantes_Points Then
                                                MonRectangle.X = Int(monpoint.X - la_taille / 2)

                                                MonRectangle.Y = Int(monpoint.Y - la_taille / 2)

                                                Le_graphics.FillEllipse(la_dest, MonRectangle)

                                            End If
                                            If Affiche_Composantes_Spread Then
                                                MonRectangle.X = Int(monpoint.X - la_taille / 2)

                                                MonRectangle.Y = Int(monpoint.Y - la_taille / 2)
                                                MonRectangle.Width = CInt(la_taille)
                                                MonRectangle.Height = CInt(la_taille)


                                                Le_graphics.FillEllipse(la_dest, MonRectangle)

                                                MonRectangle.X = Int(monpoint.X - une_composante.Spread * rayon / 250)

                                                MonRectangle.Y = Int(monpoint.Y - une_composante.Spread * rayon / 250)
                                                MonRectangle.Height = CInt(une_composante.Spread * 2 * rayon / 250)
                                                MonRectangle.Width = CInt(une_composante.Spread * 2 * rayon / 250)


                                                le_col = Drawing.Color.FromArgb(64, la_dest.Color.R, la_dest.Color.G, la_dest.Color.B)
                                                Using spread_brush As New Global.System.Drawing.SolidBrush(le_col)
                                                    Le_graphics.FillEllipse(spread_brush, MonRectangle)
                                                End Using
                                            End If

                                        End If

                                    Next
                                    ' After the first orientation of the range the name is no
                                    ' longer drawn. It stays at every visible image of that first
                                    ' orientation only.
                                    F_est_vide = False
                                Next
                            Next


                        Next

                    End If 'Miller_fibre



                Else
                    ' Single orientation: the stored angles are converted from degrees without
                    ' offset. The name is drawn at every visible image.
                    theta1 = une_composante.Euler(0) * Math.PI / 180
                    phi1 = une_composante.Euler(1) * Math.PI / 180
                    services = une_composante.Euler(2) * Math.PI / 180

                    MVect = EULER(theta1, phi1, services)
                    ' Single orientations use the full Composantes_Taille as marker size. That is
                    ' four times the fibre size before its 3 px floor.
                    MonRectangle.Width = CInt(Composantes_Taille)
                    MonRectangle.Height = CInt(Composantes_Taille)

                    ' Ligne_vect keeps growing across operators here. All images of all operators
                    ' are collected first and drawn in one pass after the loop.
                    Ligne_vect = -1

                    For indice_vect = 0 To LesMatSyms.Rows.Count - 1
                        ' The increment comes before the first store, so operator 0 writes slot 0.
                        Ligne_vect += 1
                        monvecteur3 = MULTMATtable(MVect, LesMatSyms, indice_vect)
                        r1 = monvecteur3(0, 0) * ph2 + monvecteur3(0, 1) * pk2 + monvecteur3(0, 2) * pl2
                        r2 = monvecteur3(1, 0) * ph2 + monvecteur3(1, 1) * pk2 + monvecteur3(1, 2) * pl2
                        r3 = monvecteur3(2, 0) * ph2 + monvecteur3(2, 1) * pk2 + monvecteur3(2, 2) * pl2
                        If Math.Abs(r1) < 0.001 Then pk_r = 0.001 Else pk_r = r1
                        If Math.Abs(r2) < 0.001 Then pl_r = 0.001 * Math.Sign(r2) Else pl_r = r2
                        If Math.Abs(r3) < 0.001 Then rse = 0.001 * Math.Sign(r3) Else rse = r3

                        If Math.Abs(r1) > 1 Then pk_r = 1 * Math.Sign(r1) Else pk_r = r1
                        If Math.Abs(r2) > 1 Then pl_r = 1 * Math.Sign(r2) Else pl_r = r2
                        If Math.Abs(r3) > 1 Then rse = 1 * Math.Sign(r3) Else rse = r3


                        vecsym(Ligne_vect) = projvec(pk_r, pl_r, rse)
                        ListTheta(Ligne_vect) = pk_r
                        ListPhi(Ligne_vect) = pl_r
                        ListRho(Ligne_vect) = rse
                        If Math.Abs(vecsym(Ligne_vect).X - Math.PI / 2) < 0.01 Then
                            Ligne_vect += 1
                            rse = -rse
                            vecsym(Ligne_vect) = projvec(pk_r, pl_r, rse)
                            ListTheta(Ligne_vect) = pk_r
                            ListPhi(Ligne_vect) = pl_r
                            ListRho(Ligne_vect) = rse
                        End If

                        If Sample_Symetry = "Monoclinic / X" Then
                            Ligne_vect += 1
                            pk_r = -pk_r
                            vecsym(Ligne_vect) = projvec(pk_r, pl_r, rse)
                            ListTheta(Ligne_vect) = pk_r
                            ListPhi(Ligne_vect) = pl_r
                            ListRho(Ligne_vect) = rse
                            If Math.Abs(vecsym(Ligne_vect).X - Math.PI / 2) < 0.01 Then
                                Ligne_vect += 1
                                rse = -rse
                                vecsym(Ligne_vect) = projvec(pk_r, pl_r, rse)
                                ListTheta(Ligne_vect) = pk_r
                                ListPhi(Ligne_vect) = pl_r
                                ListRho(Ligne_vect) = rse
                            End If
                        End If

                        If Sample_Symetry = "Monoclinic / Y" Then
                            Ligne_vect += 1
                            pl_r = -pl_r
                            vecsym(Ligne_vect) = projvec(pk_r, pl_r, rse)
                            ListTheta(Ligne_vect) = pk_r
                            ListPhi(Ligne_vect) = pl_r
                            ListRho(Ligne_vect) = rse
                            If Math.Abs(vecsym(Ligne_vect).X - Math.PI / 2) < 0.01 Then
                                Ligne_vect += 1
                                rse = -rse
                                vecsym(Ligne_vect) = projvec(pk_r, pl_r, rse)
                                ListTheta(Ligne_vect) = pk_r
                                ListPhi(Ligne_vect) = pl_r
                                ListRho(Ligne_vect) = rse
                            End If

                        End If

                        If Sample_Symetry = "Monoclinic / Z" Then
                            Ligne_vect += 1
                            rse = -rse
                            vecsym(Ligne_vect) = projvec(pk_r, pl_r, rse)
                            ListTheta(Ligne_vect) = pk_r
                            ListPhi(Ligne_vect) = pl_r
                            ListRho(Ligne_vect) = rse
                            If Math.Abs(vecsym(Ligne_vect).X - Math.PI / 2) < 0.01 Then
                                Ligne_vect += 1
                                rse = -rse
                                vecsym(Ligne_vect) = projvec(pk_r, pl_r, rse)
                                ListTheta(Ligne_vect) = pk_r
                                ListPhi(Ligne_vect) = pl_r
                                ListRho(Ligne_vect) = rse
                            End If
                        End If

                        If Sample_Symetry = "Orthorhombic" Then
                            Ligne_vect += 1
                            rse = -rse
                            pk_r = -pk_r
                            vecsym(Ligne_vect) = projvec(pk_r, pl_r, rse)
                            ListTheta(Ligne_vect) = pk_r
                            ListPhi(Ligne_vect) = pl_r
                            ListRho(Ligne_vect) = rse

                            Ligne_vect += 1
                            rse = -rse
                            vecsym(Ligne_vect) = projvec(pk_r, pl_r, rse)
                            ListTheta(Ligne_vect) = pk_r
                            ListPhi(Ligne_vect) = pl_r
                            ListRho(Ligne_vect) = rse

                            Ligne_vect = Ligne_vect + 1
                            pl_r = -pl_r
                            vecsym(Ligne_vect) = projvec(pk_r, pl_r, rse)
                            ListTheta(Ligne_vect) = pk_r
                            ListPhi(Ligne_vect) = pl_r
                            ListRho(Ligne_vect) = rse


                            Ligne_vect = Ligne_vect + 1
                            pk_r = -pk_r
                            vecsym(Ligne_vect) = projvec(pk_r, pl_r, rse)
                            ListTheta(Ligne_vect) = pk_r
                            ListPhi(Ligne_vect) = pl_r
                            ListRho(Ligne_vect) = rse

                            Ligne_vect = Ligne_vect + 1
                            pk_r = -pk_r
                            pl_r = -pl_r
                            vecsym(Ligne_vect) = projvec(pk_r, pl_r, rse)
                            ListTheta(Ligne_vect) = pk_r
                            ListPhi(Ligne_vect) = pl_r
                            ListRho(Ligne_vect) = rse


                            Ligne_vect += 1
                            rse = -rse
                            pl_r = -pl_r
                            vecsym(Ligne_vect) = projvec(pk_r, pl_r, rse)
                            ListTheta(Ligne_vect) = pk_r
                            ListPhi(Ligne_vect) = pl_r
                            ListRho(Ligne_vect) = rse

                        End If

                    Next

                    For indice_cour = 0 To Ligne_vect

                        If -vecsym(indice_cour).Z >= 0 - epsi And -vecsym(indice_cour).Z * 180 / Math.PI <= Phi_Limit + epsi And _
                        (vecsym(indice_cour).X >= 0 - epsi And vecsym(indice_cour).X * 180 / Math.PI <= Khi_Limit + epsi) _
                        And (Not (la_phase.SystemCrist = "Cubic") _
                        Or (la_phase.SystemCrist = "Cubic" And Math.Abs(ListRho(indice_cour)) >= Math.Abs(ListTheta(indice_cour)) _
                        And Math.Abs(ListTheta(indice_cour)) >= Math.Abs(ListPhi(indice_cour)))) Then

                            ' As in Trace_Projection_Directe, monoclinic phases shift the azimuth
                            ' by π instead of negating it.
                            If la_phase.SystemCrist = "Monoclinic" Then
                                monpoint = projection_IPF(rayon, vecsym(indice_cour).X, Math.PI + vecsym(indice_cour).Z)
                            Else
                                monpoint = projection_IPF(rayon, vecsym(indice_cour).X, -vecsym(indice_cour).Z)
                            End If

                            If Affiche_Composantes_Symbol Then
                                Le_graphics.DrawString(une_composante.Symbole, LeFontCompo,
                                        la_dest,
                                        monpoint.X - large_symbole.Width / 2,
                                        monpoint.Y - large_symbole.Height / 2)
                            End If
                            If Affiche_Composantes_Nom Then
                                Le_graphics.DrawString(une_composante.Nom, LeFontCompo,
                                        la_dest,
                                        monpoint.X - large_nom.Width,
                                        monpoint.Y - large_nom.Height)
                            End If


                            If Affiche_Composantes_Points Then
                                ' The size is set again because the spread branch of an earlier
                                ' image may have enlarged the shared rectangle.
                                MonRectangle.Width = CInt(Composantes_Taille)
                                MonRectangle.Height = CInt(Composantes_Taille)
                                MonRectangle.X = Int(monpoint.X - Composantes_Taille / 2)

                                MonRectangle.Y = Int(monpoint.Y - Composantes_Taille / 2)

                                Le_graphics.FillEllipse(la_dest, MonRectangle)

                            End If


                            If Affiche_Composantes_Spread Then

                                MonRectangle.X = Int(monpoint.X - Composantes_Taille / 2)

                                MonRectangle.Y = Int(monpoint.Y - Composantes_Taille / 2)
                                MonRectangle.Width = CInt(Composantes_Taille)
                                MonRectangle.Height = CInt(Composantes_Taille)

                                Le_graphics.FillEllipse(la_dest, MonRectangle)

                                MonRectangle.X = Int(monpoint.X - une_composante.Spread * rayon / 250)

                                MonRectangle.Y = Int(monpoint.Y - une_composante.Spread * rayon / 250)
                                MonRectangle.Height = CInt(une_composante.Spread * 2 * rayon / 250)
                                MonRectangle.Width = CInt(une_composante.Spread * 2 * rayon / 250)

                                Using spread_brush As New Global.System.Drawing.SolidBrush(Drawing.Color.FromArgb(64, la_dest.Color.R, la_dest.Color.G, la_dest.Color.B))
                                    Le_graphics.FillEllipse(spread_brush, MonRectangle)
                                End Using
                            End If
                        End If
                    Next

                End If
            End If
        Next


    End Sub

    ''' <summary>
    ''' Splits each cell along one diagonal into two triangles whose corners carry the grid values
    ''' themselves. Khi and phi here are node angles (i − 1)·PasKhi and (j − 1)·PasPhi, without the
    ''' half-step offset that Trace_Niveaux uses.
    ''' </summary>
    Private Sub Trace_Niveaux_2triangles()
        Dim c_niveau As Integer
        Dim fX, fdX, fdX_1, fdX1 As Single
        Dim i, j, j_1, i_1 As Integer
        Dim khi, khi_1, phi, phi1, phi_1_1 As Single
        Dim khi_3, khi_4 As Single
        Dim phi_5, khi_5, phi_6, khi_6 As Single
        Dim les_value As Single
        Dim X1, Y1, X2, Y2 As Single
        Dim le_point1, le_point2 As System.Drawing.PointF
        Dim mon_inter As Single = 0.00001

        For i = 1 To Nbe_Cour - 1
            i_1 = i + 1
            khi = (i_1 - 1) * PasKhi
            khi_1 = (i - 1) * PasKhi
            khi_3 = khi
            khi_4 = khi_1
            For j = 1 To Nbe_Cases - 1

                j_1 = j + 1
                fX = intensite_reg(i_1, j)
                fdX = intensite_reg(i, j)
                fdX_1 = intensite_reg(i_1, j_1)
                fdX1 = intensite_reg(i, j_1)
                phi_1_1 = (j - 1) * PasPhi
                phi = phi_1_1
                phi1 = (j_1 - 1) * PasPhi


                ' Cells where any two neighbouring corners differ by less than 1e-5 are skipped
                ' whole. This also keeps the interpolations below from dividing by a near-zero
                ' difference.
                If Not (Math.Abs(fdX - fX) < mon_inter Or
                    Math.Abs(fdX_1 - fX) < mon_inter Or
                   Math.Abs(fdX1 - fdX_1) < mon_inter Or
                   Math.Abs(fdX1 - fdX) < mon_inter) Then

                    For c_niveau = 0 To (Nb_Niveaux - 1)
                        les_value = Levels(c_niveau)
                        phi_5 = -1000
                        phi_6 = -1000

                        ' A level between two corner values crosses that edge at the fraction
                        ' (level − a)/(b − a). The first crossing found goes into phi_5/khi_5 and
                        ' the second into phi_6/khi_6.
                        If (les_value >= fdX And les_value <= fX) Or (les_value <= fdX And les_value >= fX) Then
                            phi_5 = phi
                            khi_5 = khi_1 + PasKhi * (les_value - fdX) / (fX - fdX)
                        End If

                        If (les_value >= fX And les_value <= fdX_1) Or (les_value <= fX And les_value >= fdX_1) Then
                            If phi_5 > -100 Then
                                phi_6 = phi_1_1 + PasPhi * (les_value - fX) / (fdX_1 - fX)
                                khi_6 = khi
                            Else
                                phi_5 = phi_1_1 + PasPhi * (les_value - fX) / (fdX_1 - fX)
                                khi_5 = khi
                            End If
                        End If


                        If (les_value >= fdX And les_value <= fdX_1) Or (les_value <= fdX And les_value >= fdX_1) Then
                            If phi_5 > -100 Then
                                phi_6 = phi + PasPhi * (les_value - fdX) / (fdX_1 - fdX)
                                khi_6 = khi_1 + PasKhi * (les_value - fdX) / (fdX_1 - fdX)
                            Else
                                Exit For
                            End If
                        End If

                        If phi_5 > -100 And phi_6 > -100 Then
                            projection(Y1, X1, rayon, khi_5, phi_5)
                            projection(Y2, X2, rayon, khi_6, phi_6)
                            le_point1.X = -X1 + xm
                            le_point1.Y = -Y1 + ym
                            le_point2.X = -X2 + xm
                            le_point2.Y = -Y2 + ym
                            Me.Contour_Pen.Color = Couleurs(c_niveau)
                            Le_graphics.DrawLine(Contour_Pen,
                                                le_point1,
                                                le_point2)
                            If phi_5 > phi1 Or phi_5 < phi_1_1 Or khi_5 > khi_3 Or khi_5 < khi_1 Then MsgBox("achtung... P1 deconne")
                            If phi_6 > phi1 Or phi_6 < phi_1_1 Or khi_6 > khi_3 Or khi_6 < khi_1 Then MsgBox("achtung... P2 deconne")
                        End If


                    Next
                    ' Second triangle de la case

                    For c_niveau = 0 To (Nb_Niveaux - 1)
                        les_value = Levels(c_niveau)
                        phi_5 = -1000
                        phi_6 = -1000
                        If (les_value >= fdX_1 And les_value <= fdX1) Or (les_value <= fdX_1 And les_value >= fdX1) Then
                            phi_5 = phi1
                            khi_5 = khi_4 + PasKhi * (les_value - fdX1) / (fdX_1 - fdX1)
                        End If

                        If (les_value >= fdX And les_value <= fdX1) Or (les_value <= fdX And les_value >= fdX1) Then
                            If phi_5 > -100 Then
                                phi_6 = phi + PasPhi * (les_value - fdX) / (fdX1 - fdX)
                                khi_6 = khi_1
                            Else
                                phi_5 = phi + PasPhi * (les_value - fdX) / (fdX1 - fdX)
                                khi_5 = khi_1
                            End If
                        End If

                        If (les_value >= fdX And les_value <= fdX_1) Or (les_value <= fdX And les_value >= fdX_1) Then
                            If phi_5 > -100 Then
                                phi_6 = phi + PasPhi * (les_value - fdX) / (fdX_1 - fdX)
                                khi_6 = khi_1 + PasKhi * (les_value - fdX) / (fdX_1 - fdX)
                            Else
                                Exit For
                            End If
                        End If

                        If phi_5 > -100 And phi_6 > -100 Then
                            projection(Y1, X1, rayon, khi_5, phi_5)
                            projection(Y2, X2, rayon, khi_6, phi_6)
                            le_point1.X = -X1 + xm
                            le_point1.Y = -Y1 + ym
                            le_point2.X = -X2 + xm
                            le_point2.Y = -Y2 + ym
                            Me.Contour_Pen.Color = Couleurs(c_niveau)
                            Le_graphics.DrawLine(Contour_Pen,
                                                le_point1,
                                                le_point2)
                            If phi_5 > phi1 Or phi_5 < phi_1_1 Or khi_5 > khi_3 Or khi_5 < khi_1 Then MsgBox("achtung... P1 deconne")
                            If phi_6 > phi1 Or phi_6 < phi_1_1 Or khi_6 > khi_3 Or khi_6 < khi_1 Then MsgBox("achtung... P2 deconne")
                        End If
                    Next
                End If
            Next
        Next

    End Sub
    ''' <summary>
    ''' Each cell is split into four triangles meeting at its centre value, and level crossings are
    ''' found by linear interpolation along the edges. Grid rows and columns are taken at cell
    ''' centres, (i − 1 + 0.5)·PasKhi.
    ''' </summary>
    Private Sub Trace_Niveaux()
        '///////////////////////////////////////////////////////////////////////////////
        'Calcul des iso-valeurs et trace des niveaux
        '///////////////////////////////////////////////////////////////////////////////
        Dim c_niveau As Integer
        Dim fdX, fdX_1, fdX1, fX1 As Single
        Dim i, j, j_1, i_1, j1 As Integer
        Dim khi, khi_1, khi_3, khi_4 As Single
        Dim phimoins, phi_3, phi_4, phiplus As Single
        Dim val_centre, les_value As Single
        Dim phi_5, phi_6, khi_5, khi_6 As Single
        Dim X1, Y1, X2, Y2 As Single


        ' The row and column counts come from the sector limits with Integer rounding, as in
        ' Trace_Points.
        Dim Nbe_Cour_1 As Integer = Khi_Limit / PasKhi
        j1 = Phi_Limit / PasPhi
        Dim le_point1, le_point2 As System.Drawing.PointF

        ' Stops one row short because each cell also reads row i + 1.
        For i = 1 To Nbe_Cour_1 - 1
            i_1 = i + 1
            ' khi is the centre of row i and khi_1 the centre of row i + 1, both in radians. khi_3
            ' and khi_4 are aliases used by the later triangles.
            khi = (i - 1) * PasKhi_rad + PasKhi_rad / 2
            khi_1 = (i_1 - 1) * PasKhi_rad + PasKhi_rad / 2
            khi_3 = khi_1
            khi_4 = khi
            For j = 1 To j1


                ' j_1 reaches j1 + 1. The grid must therefore hold that column, unless j equals
                ' Nbe_Cases, where it wraps to column 1.
                j_1 = j + 1
                If j = Nbe_Cases Then j_1 = 1

                ' Corner values: fdX_1 is the inner-khi corner of column j, fdX the outer one, fX1
                ' the inner corner of the next column and fdX1 the outer one there.
                fdX = intensite_reg(i_1, j)
                fdX_1 = intensite_reg(i, j)
                fdX1 = intensite_reg(i_1, j_1)
                fX1 = intensite_reg(i, j_1)

                ' The centre is the mean of the four corners. Example: 1, 2, 3 and 4 give 2.5.
                val_centre = 0.25 * (fdX + fdX_1 + fdX1 + fX1)

                ' phimoins is the centre of column j and phi_4 the centre of column j + 1, so the
                ' triangle corners sit on the lattice of cell centres.
                phimoins = (j - 1) * PasPhi_rad + PasPhi_rad / 2
                phi_3 = phimoins
                phi_4 = phimoins + PasPhi_rad
                phiplus = phi_4

                ' A cell whose lower phi edge and lower khi row already give x > z lies outside
                ' the cubic triangle and is skipped.
                If Math.Cos(phi_3) * Math.Sin(khi) > Math.Cos(khi) And la_phase.SystemCrist = "Cubic" Then
                    Continue For
                End If

                ' First triangle: the radial edge at phi_3 between the two corners of column j,
                ' plus the two edges to the cell centre.
                For c_niveau = 0 To (Nb_Niveaux - 1)
                    les_value = Levels(c_niveau)

                    ' −1000 marks "no crossing yet". Real angles are radians, so the test > −100
                    ' separates them.
                    phi_5 = -1000
                    phi_6 = -1000
                    If (les_value >= fdX_1 And les_value <= fdX) Or (les_value <= fdX_1 And les_value >= fdX) Then
                        phi_5 = phi_3
                        ' The crossing is placed proportionally along the edge. Example: corners 1
                        ' and 3 with level 2 put it halfway.
                        khi_5 = khi + PasKhi_rad * (les_value - fdX_1) / (fdX - fdX_1)
                    End If

                    ' Example: fdX = 1 and val_centre = 3 with level 2 give a fraction of 0.5,
                    ' halved to 0.25. The point sits a quarter step in phi past phimoins and a
                    ' quarter step in khi inward from khi_1.
                    If (les_value >= fdX And les_value <= val_centre) Or (les_value <= fdX And les_value >= val_centre) Then
                        If phi_5 > -100 Then
                            ' The /2 is there because the centre is half a cell away along both
                            ' khi and phi.
                            phi_6 = phimoins + PasPhi_rad * (les_value - fdX) / (val_centre - fdX) / 2
                            khi_6 = khi_1 - PasKhi_rad * (les_value - fdX) / (val_centre - fdX) / 2
                        Else
                            phi_5 = phimoins + PasPhi_rad * (les_value - fdX) / (val_centre - fdX) / 2
                            khi_5 = khi_1 - PasKhi_rad * (les_value - fdX) / (val_centre - fdX) / 2
                        End If
                    End If

                    If (les_value >= fdX_1 And les_value <= val_centre) Or (les_value <= fdX_1 And les_value >= val_centre) Then
                        If phi_5 > -100 Then
                            phi_6 = phi_3 + PasPhi_rad * (les_value - fdX_1) / (val_centre - fdX_1) / 2
                            khi_6 = khi + PasKhi_rad * (les_value - fdX_1) / (val_centre - fdX_1) / 2
                        Else
                            ' When only this edge crosses, the remaining levels of this triangle
                            ' are not checked.
                            Exit For
                        End If
                    End If


                    ' A segment is drawn only when two crossings were found. A level that touches
                    ' just one edge of the triangle draws nothing.
                    If phi_5 > -100 And phi_6 > -100 Then
                        If la_phase.SystemCrist = "Cubic" Then
                            ' This pulls an end point outside the cubic boundary x = z back onto
                            ' it, where khi = atan(1/cos phi). Example: phi 0 gives 45°.
                            If Math.Cos(phi_5) * Math.Sin(khi_5) > Math.Cos(khi_5) Then
                                khi_5 = Math.Atan(1 / Math.Cos(phi_5))
                            End If
                            If Math.Cos(phi_6) * Math.Sin(khi_6) > Math.Cos(khi_6) Then
                                khi_6 = Math.Atan(1 / Math.Cos(phi_6))
                            End If
                        End If
                        ' projection returns y upwards, so Y is subtracted from ym.
                        projection(X1, Y1, rayon, khi_5, phi_5)
                        projection(X2, Y2, rayon, khi_6, phi_6)
                        le_point1.X = X1 + xm
                        le_point1.Y = -Y1 + ym
                        le_point2.X = X2 + xm
                        le_point2.Y = -Y2 + ym
                        ' Each level takes the Couleurs entry with the same index as its Levels
                        ' entry.
                        Me.Contour_Pen.Color = Couleurs(c_niveau)
                        Le_graphics.DrawLine(Contour_Pen,
                                            le_point1,
                                            le_point2)

                    End If


                Next


                ' Second triangle: the edge along the outer row khi_1 from column j to j + 1, plus
                ' the edges from both its ends to the centre.
                For c_niveau = 0 To (Nb_Niveaux - 1)
                    les_value = Levels(c_niveau)
                    phi_5 = -1000
                    phi_6 = -1000
                    If (les_value >= fdX And les_value <= fdX1) Or (les_value <= fdX And les_value >= fdX1) Then
                        phi_5 = phimoins + PasPhi_rad * (les_value - fdX) / (fdX1 - fdX)
                        khi_5 = khi_1
                    End If

                    If (les_value >= fdX1 And les_value <= val_centre) Or (les_value <= fdX1 And les_value >= val_centre) Then
                        If phi_5 > -100 Then
                            phi_6 = phi_4 - PasPhi_rad * (les_value - fdX1) / (val_centre - fdX1) / 2
                            khi_6 = khi_3 - PasKhi_rad * (les_value - fdX1) / (val_centre - fdX1) / 2
                        Else
                            phi_5 = phi_4 - PasPhi_rad * (les_value - fdX1) / (val_centre - fdX1) / 2
                            khi_5 = khi_3 - PasKhi_rad * (les_value - fdX1) / (val_centre - fdX1) / 2
                        End If
                    End If

                    If (les_value >= fdX And les_value <= val_centre) Or (les_value <= fdX And les_value >= val_centre) Then
                        If phi_5 > -100 Then

                            phi_6 = phimoins + PasPhi_rad * (les_value - fdX) / (val_centre - fdX) / 2
                            khi_6 = khi_1 - PasKhi_rad * (les_value - fdX) / (val_centre - fdX) / 2
                        Else
                            Exit For
                        End If
                    End If

                    If phi_5 > -100 And phi_6 > -100 Then
                        If la_phase.SystemCrist = "Cubic" Then
                            If Math.Cos(phi_5) * Math.Sin(khi_5) > Math.Cos(khi_5) Then
                                khi_5 = Math.Atan(1 / Math.Cos(phi_5))
                            End If
                            If Math.Cos(phi_6) * Math.Sin(khi_6) > Math.Cos(khi_6) Then
                                khi_6 = Math.Atan(1 / Math.Cos(phi_6))
                            End If
                        End If
                        projection(X1, Y1, rayon, khi_5, phi_5)
                        projection(X2, Y2, rayon, khi_6, phi_6)
                        le_point1.X = X1 + xm
                        le_point1.Y = -Y1 + ym
                        le_point2.X = X2 + xm
                        le_point2.Y = -Y2 + ym
                        Me.Contour_Pen.Color = Couleurs(c_niveau)
                        Le_graphics.DrawLine(Contour_Pen,
                                            le_point1,
                                            le_point2)

                    End If
                Next

                ' Third triangle: the radial edge at phi_4 between the inner and outer corners of
                ' column j + 1, plus the edges to the centre.
                For c_niveau = 0 To (Nb_Niveaux - 1)
                    les_value = Levels(c_niveau)
                    phi_5 = -1000
                    phi_6 = -1000
                    If (les_value >= fdX1 And les_value <= fX1) Or (les_value <= fdX1 And les_value >= fX1) Then
                        phi_5 = phi_4

                        khi_5 = khi_4 + PasKhi_rad * (les_value - fX1) / (fdX1 - fX1)
                    End If

                    If (les_value >= fdX1 And les_value <= val_centre) Or (les_value <= fdX1 And les_value >= val_centre) Then
                        If phi_5 > -100 Then
                            phi_6 = phi_4 - PasPhi_rad * (les_value - fdX1) / (val_centre - fdX1) / 2
                            khi_6 = khi_3 - PasKhi_rad * (les_value - fdX1) / (val_centre - fdX1) / 2
                        Else
                            phi_5 = phi_4 - PasPhi_rad * (les_value - fdX1) / (val_centre - fdX1) / 2
                            khi_5 = khi_3 - PasKhi_rad * (les_value - fdX1) / (val_centre - fdX1) / 2
                        End If
                    End If

                    If (les_value >= fX1 And les_value <= val_centre) Or (les_value <= fX1 And les_value >= val_centre) Then
                        If phi_5 > -100 Then
                            phi_6 = phiplus - PasPhi_rad * (les_value - fX1) / (val_centre - fX1) / 2
                            khi_6 = khi_4 + PasKhi_rad * (les_value - fX1) / (val_centre - fX1) / 2
                        Else
                            Exit For
                        End If
                    End If


                    If phi_5 > -100 And phi_6 > -100 Then
                        If la_phase.SystemCrist = "Cubic" Then
                            If Math.Cos(phi_5) * Math.Sin(khi_5) > Math.Cos(khi_5) Then
                                khi_5 = Math.Atan(1 / Math.Cos(phi_5))
                            End If
                            If Math.Cos(phi_6) * Math.Sin(khi_6) > Math.Cos(khi_6) Then
                                khi_6 = Math.Atan(1 / Math.Cos(phi_6))
                            End If
                        End If
                        projection(X1, Y1, rayon, khi_5, phi_5)
                        projection(X2, Y2, rayon, khi_6, phi_6)
                        le_point1.X = X1 + xm
                        le_point1.Y = -Y1 + ym
                        le_point2.X = X2 + xm
                        le_point2.Y = -Y2 + ym
                        Me.Contour_Pen.Color = Couleurs(c_niveau)
                        Le_graphics.DrawLine(Contour_Pen,
                                            le_point1,
                                            le_point2)

                    End If
                Next

                ' Fourth triangle: the edge along the inner row khi from column j to j + 1, plus
                ' the edges to the centre.
                For c_niveau = 0 To (Nb_Niveaux - 1)
                    les_value = Levels(c_niveau)
                    phi_5 = -1000
                    phi_6 = -1000
                    If (les_value >= fdX_1 And les_value <= fX1) Or (les_value <= fdX_1 And les_value >= fX1) Then
                        phi_5 = phi_3 + PasPhi_rad * (les_value - fdX_1) / (fX1 - fdX_1)
                        khi_5 = khi
                    End If

                    If (les_value >= fdX_1 And les_value <= val_centre) Or (les_value <= fdX_1 And les_value >= val_centre) Then
                        If phi_5 > -100 Then
                            phi_6 = phi_3 + PasPhi_rad * (les_value - fdX_1) / (val_centre - fdX_1) / 2
                            khi_6 = khi + PasKhi_rad * (les_value - fdX_1) / (val_centre - fdX_1) / 2
                        Else
                            phi_5 = phi_3 + PasPhi_rad * (les_value - fdX_1) / (val_centre - fdX_1) / 2
                            khi_5 = khi + PasKhi_rad * (les_value - fdX_1) / (val_centre - fdX_1) / 2
                        End If
                    End If

                    If (les_value >= fX1 And les_value <= val_centre) Or (les_value <= fX1 And les_value >= val_centre) Then
                        If phi_5 > -100 Then
                            phi_6 = phiplus - PasPhi_rad * (les_value - fX1) / (val_centre - fX1) / 2
                            khi_6 = khi_4 + PasKhi_rad * (les_value - fX1) / (val_centre - fX1) / 2
                        Else
                            Exit For
                        End If
                    End If

                    If phi_5 > -100 And phi_6 > -100 Then
                        If la_phase.SystemCrist = "Cubic" Then
                            If Math.Cos(phi_5) * Math.Sin(khi_5) > Math.Cos(khi_5) Then
                                khi_5 = Math.Atan(1 / Math.Cos(phi_5))
                            End If
                            If Math.Cos(phi_6) * Math.Sin(khi_6) > Math.Cos(khi_6) Then
                                khi_6 = Math.Atan(1 / Math.Cos(phi_6))
                            End If
                        End If
                        projection(X1, Y1, rayon, khi_5, phi_5)
                        projection(X2, Y2, rayon, khi_6, phi_6)
                        le_point1.X = X1 + xm
                        le_point1.Y = -Y1 + ym
                        le_point2.X = X2 + xm
                        le_point2.Y = -Y2 + ym
                        Me.Contour_Pen.Color = Couleurs(c_niveau)
                        Le_graphics.DrawLine(Contour_Pen,
                                            le_point1,
                                            le_point2)

                    End If
                Next

            Next
        Next
    End Sub
    ''' <summary>
    ''' Only Color_Fill 1, 2, 11 or 12 draws anything. Rings are filled from the outermost inwards
    ''' as pies, and each smaller pie covers the inner part of the previous one. This leaves one
    ''' annular sector per cell, so reversing the order would hide the outer rings.
    ''' </summary>
    Private Sub Trace_Fill()


        Dim indise_cour, indice_col As Integer
        Dim khi_moins, phi_moins As Single
        Dim nbel1, nbel2 As Integer
        Dim les_col_count As Single
        ' FillPie takes degrees, so the phi step is kept in degrees here while the radii use the
        ' radian values.
        Dim phi_pas As Single = PasPhi
        Dim rectangle_zone As System.Drawing.Rectangle
        Dim couleur As Color
        ' One brush is recoloured for every pie.
        Dim La_Brush As New SolidBrush(couleur)


        ' Ring and column counts again come from the sector limits with Integer rounding.
        nbel1 = Khi_Limit / PasKhi
        nbel2 = Phi_Limit / PasPhi

        Dim metre_gris_ou_couleur() As Color
        Dim metre_valeurs() As Single

        ' Any other Color_Fill value skips the whole fill, so Plot_Fill alone is not enough to
        ' paint.
        Select Case Color_Fill
            Case 1, 2, 11, 12
                With colorbar_InvPole
                    metre_gris_ou_couleur = Get_Colorbars_Structure(300, 100,
                                                                       .name,
                                                                       .Reverse,
                                                                       .custom_color1,
                                                                       .custom_color2,
                                                                       .mono_color,
                                                                       .progression_type).couleurs
                    metre_valeurs = Get_Colorbars_Structure(300, 100,
                                                       .name,
                                                       .Reverse,
                                                       .custom_color1,
                                                       .custom_color2,
                                                       .mono_color,
                                                       .progression_type).intervals
                End With

                For indise_cour = nbel1 To 1 Step -1

                    ' The pie radius is taken at the middle of the ring.
                    khi_moins = PasKhi_rad * (indise_cour - 1) + PasKhi_rad / 2


                    If Affiche_Stereo Then
                        les_col_count = rayon * Math.Tan(khi_moins / 2)
                    Else
                        les_col_count = rayon * RAC2 * Math.Sin(khi_moins / 2)
                    End If

                    ' Rectangle takes Integers, so the square around the centre is rounded to
                    ' whole pixels. A radius of 100.6 gives a 201 px square.
                    rectangle_zone.X = xm - les_col_count
                    rectangle_zone.Y = ym - les_col_count
                    rectangle_zone.Width = 2 * les_col_count
                    rectangle_zone.Height = 2 * les_col_count

                    For indice_col = 1 To nbel2

                        ' phi_moins is the upper phi edge of column indice_col. Only the cubic
                        ' test below uses it.
                        phi_moins = PasPhi_rad * (indice_col)

                        If la_phase.SystemCrist = "Cubic" Then
                            ' Cells are kept when the point at the upper phi edge and one khi step
                            ' lower still satisfies x ≤ z.
                            If Math.Cos(phi_moins) * Math.Sin(khi_moins - PasKhi_rad) <= Math.Cos(khi_moins - PasKhi_rad) Then
                                ' c'est dans le triangle fondamental.
                                couleur = Map_colorbar(Levels(0), Levels(Nb_Niveaux - 1),
                                                       intensite_reg(indise_cour, indice_col),
                                                       metre_gris_ou_couleur,
                                                       metre_valeurs,
                                                       colorbar_InvPole.progression_type)

                                La_Brush.Color = couleur

                                ' GDI+ angles run clockwise, so starting at 360 − k·PasPhi covers
                                ' the k-th step counter-clockwise from the x axis. Example: PasPhi
                                ' 5 with k = 1 fills 355°..360°.
                                Le_graphics.FillPie(La_Brush, rectangle_zone,
                                            360 - phi_pas * indice_col, phi_pas)

                            End If
                        Else
                            couleur = Map_colorbar(Levels(0), Levels(Nb_Niveaux - 1),
                                                       intensite_reg(indise_cour, indice_col),
                                                       metre_gris_ou_couleur,
                                                       metre_valeurs,
                                                       colorbar_InvPole.progression_type)

                            La_Brush.Color = couleur

                            ' Example: PasPhi 5 with column 3 starts at 345° and sweeps 5°,
                            ' covering 10°..15° counter-clockwise from the right-hand axis.
                            Le_graphics.FillPie(La_Brush, rectangle_zone,
                                            360 - phi_pas * indice_col, phi_pas)
                        End If
                    Next
                Next
        End Select


    End Sub
    ''' <summary>
    ''' Draws a net of dots: circles of constant latitude and of constant longitude every Wulf_Pas
    ''' degrees, each traced in 1° steps. The net is rotated about Wulf_axe by Wulf_Rot and
    ''' projected with the current law.
    ''' </summary>
    Private Sub Trace_Wulf()

        Dim racinede2 As Single = Math.Sqrt(2)
        Dim RayonPt As Single
        Dim PasLongitude As Single
        Dim PasLatitude As Single
        Dim matWulf(2, 2) As Single
        Dim composante, composante2, composante3, composante2_new, composante3_new, compo_new As Single
        Dim latitude As Single
        Dim longitude As Single
        Dim ilatitude, ilongitude As Integer
        Dim colatitude, azimut, azimut_final As Single
        Dim x_cour, y_cour, z_cour As Single
        Dim coord_latitude As Single
        Dim coord_longitude As Single
        Dim col As Integer = 1
        Dim rect_fond_title As RectangleF
        Dim axeX, axeY, axeZ, angrot, rho As Single
        Dim M1 As Single

        RayonPt = rayon

        axeX = Wulf_axe.X
        axeY = Wulf_axe.Y
        axeZ = Wulf_axe.Z

        angrot = Wulf_Rot * Math.PI / 180

        ' The axis is normalised before ROTW. A zero axis gives NaN components.
        rho = Math.Sqrt(axeX * axeX + axeY * axeY + axeZ * axeZ)
        axeX = axeX / rho
        axeY = axeY / rho
        axeZ = axeZ / rho

        ' ROTW receives the axis components in the order Z, X, Y.
        matWulf = ROTW(axeZ, axeX, axeY, angrot)

        PasLongitude = 180 - Wulf_Pas
        PasLatitude = Wulf_Pas
        ' Latitude runs from 0 to 180 − Wulf_Pas in Wulf_Pas steps. For example, Wulf_Pas 10 gives
        ' 18 circles, from 0° to 170°.
        For latitude = 0 To 180 - Wulf_Pas Step PasLatitude
            coord_latitude = latitude * Math.PI / 180
            For ilongitude = 0 To 180 - col Step col
                coord_longitude = ilongitude * Math.PI / 180
                ' Unit vector at this latitude and longitude, with x along the polar axis.
                x_cour = Math.Cos(coord_latitude)
                y_cour = Math.Sin(coord_latitude) * Math.Sin(coord_longitude)
                z_cour = Math.Sin(coord_latitude) * Math.Cos(coord_longitude)
                ' The sums run down the columns of matWulf, so the point is multiplied by its
                ' transpose.
                composante = matWulf(0, 0) * x_cour + matWulf(1, 0) * y_cour + matWulf(2, 0) * z_cour
                composante2 = matWulf(0, 1) * x_cour + matWulf(1, 1) * y_cour + matWulf(2, 1) * z_cour
                composante3 = matWulf(0, 2) * x_cour + matWulf(1, 2) * y_cour + matWulf(2, 2) * z_cour


                ' Swaps the first and third components with a sign change: the new first is minus
                ' the third, and the new third is the old first.
                M1 = composante
                composante = -composante3
                composante3 = M1

                ' Changement variable and mirror by Y
                If Math.Abs(composante) < 0.001 Then
                    composante2_new = 0.001
                Else
                    composante2_new = composante
                End If

                If Math.Abs(composante2) < 0.001 Then
                    composante3_new = 0.001 * Math.Sign(composante2)
                Else
                    composante3_new = composante2
                End If

                If Math.Abs(composante3) < 0.001 Then
                    compo_new = 0.001 * Math.Sign(composante3)
                Else
                    compo_new = composante3
                End If

                ' Calcul de la colatitude
                If (compo_new) < 0 Then
                    colatitude = Math.PI - Math.Acos(compo_new)
                Else
                    colatitude = Math.Acos(compo_new)
                End If

                ' Calcul de la longitude
                If (composante2_new) < 0 Then
                    azimut = Math.PI + Math.Atan(composante3_new / composante2_new)
                Else
                    azimut = Math.Atan(composante3_new / composante2_new)
                End If


                ' Lower-hemisphere points take the opposite azimuth. Together with the folded
                ' colatitude, this maps them to their antipode on the upper hemisphere.
                If compo_new < 0 Then
                    azimut_final = azimut + Math.PI
                Else
                    azimut_final = azimut
                End If

                ' Here y is added to ym without a flip, unlike in projection_IPF.
                If Affiche_Stereo Then
                    x_cour = RayonPt * Math.Tan(colatitude / 2) * Math.Cos(azimut_final) + xm
                    y_cour = RayonPt * Math.Tan(colatitude / 2) * Math.Sin(azimut_final) + ym
                Else
                    x_cour = RayonPt * racinede2 * Math.Sin(colatitude / 2) * Math.Cos(azimut_final) + xm
                    y_cour = RayonPt * racinede2 * Math.Sin(colatitude / 2) * Math.Sin(azimut_final) + ym
                End If

                ' Each sample is a dot of diameter Wulf_Trait centred on the point.
                rect_fond_title.X = x_cour - Wulf_Trait / 2
                rect_fond_title.Y = y_cour - Wulf_Trait / 2
                rect_fond_title.Width = Wulf_Trait
                rect_fond_title.Height = Wulf_Trait

                Le_graphics.FillEllipse(Wulf_Brush, rect_fond_title)


            Next ilongitude


        Next latitude

        PasLongitude = 180 - Wulf_Pas
        PasLatitude = Wulf_Pas
        ' Second pass: circles of constant longitude at the same spacing, with the same transform
        ' and projection.
        For longitude = 0 To 180 - Wulf_Pas Step PasLatitude
            coord_longitude = longitude * Math.PI / 180

            For ilatitude = 0 To 180 - col Step col

                coord_latitude = ilatitude * Math.PI / 180

                x_cour = Math.Cos(coord_latitude)

                y_cour = -Math.Sin(coord_longitude) * Math.Sin(coord_latitude)

                z_cour = Math.Cos(coord_longitude) * Math.Sin(coord_latitude)

                composante = matWulf(0, 0) * x_cour + matWulf(1, 0) * y_cour + matWulf(2, 0) * z_cour


                composante2 = matWulf(0, 1) * x_cour + matWulf(1, 1) * y_cour + matWulf(2, 1) * z_cour

                composante3 = matWulf(0, 2) * x_cour + matWulf(1, 2) * y_cour + matWulf(2, 2) * z_cour

                M1 = composante
                composante = -composante3
                composante3 = M1

                ' Changement variable and mirror by Y
                If Math.Abs(composante) < 0.001 Then
                    composante2_new = 0.001
                Else
                    composante2_new = composante
                End If

                If Math.Abs(composante2) < 0.001 Then
                    composante3_new = 0.001 * Math.Sign(composante2)
                Else
                    composante3_new = composante2
                End If

                If Math.Abs(composante3) < 0.001 Then
                    compo_new = 0.001 * Math.Sign(composante3)
                Else
                    compo_new = composante3
                End If

                ' Calcul de la colatitude
                If (compo_new) < 0 Then
                    colatitude = Math.PI - Math.Acos(compo_new)
                Else
                    colatitude = Math.Acos(compo_new)
                End If

                ' Calcul de la longitude
                If (composante2_new) < 0 Then
                    azimut = Math.PI + Math.Atan(composante3_new / composante2_new)
                Else
                    azimut = Math.Atan(composante3_new / composante2_new)
                End If


                If compo_new < 0 Then
                    azimut_final = azimut + Math.PI
                Else
                    azimut_final = azimut
                End If

                If Affiche_Stereo Then
                    x_cour = RayonPt * Math.Tan(colatitude / 2) * Math.Cos(azimut_final) + xm
                    y_cour = RayonPt * Math.Tan(colatitude / 2) * Math.Sin(azimut_final) + ym
                Else
                    x_cour = RayonPt * racinede2 * Math.Sin(colatitude / 2) * Math.Cos(azimut_final) + xm
                    y_cour = RayonPt * racinede2 * Math.Sin(colatitude / 2) * Math.Sin(azimut_final) + ym
                End If

                rect_fond_title.X = x_cour - Wulf_Trait / 2
                rect_fond_title.Y = y_cour - Wulf_Trait / 2
                rect_fond_title.Width = Wulf_Trait
                rect_fond_title.Height = Wulf_Trait

                Le_graphics.FillEllipse(Wulf_Brush, rect_fond_title)

            Next ilatitude
        Next longitude


    End Sub

    Private Sub Trace_Repere()
        Dim PiSur180 As Double = Math.PI / 180
        Dim rect_axe_X As System.Drawing.RectangleF
        Dim X1, Y1, X2, Y2, medio, prof1, prof2 As Single
        Dim corr, Rayon_arc As Single

        ' Cubic sectors get two straight edges and a curved third edge. Every other system gets a
        ' plain circular sector from 0 to Phi_Limit.
        If la_phase.SystemCrist = "Cubic" Then
            If Affiche_Stereo Then
                ' medio is the stereographic radius fraction of khi 45° at phi 0. It fixes where
                ' the horizontal edge ends: X1 = xm + 0.414·rayon.
                medio = Math.Tan(45 * PiSur180 / 2)
                prof1 = Math.Tan((Khi_Limit * Math.PI / 180) / 2)
                X1 = xm + rayon * medio
                X2 = xm + rayon * prof1 * Math.Cos(Phi_Limit * PiSur180)
                Y2 = ym - rayon * prof1 * Math.Sin(Phi_Limit * PiSur180)
                ' hauteur is only set on this cubic path. For other systems Trace_Colorbar reads
                ' whatever value it held before, which starts at 0.
                hauteur = rayon * prof1 * Math.Sin(Phi_Limit * PiSur180)

                ' Here 2 + medio = 2 + tan 22.5° = 1 + √2. The bounding square is therefore
                ' centred on (xm − rayon, ym) with radius rayon·√2, the same circle Trace_Points
                ' uses to keep cubic points. Example, Khi_Limit 54.74 and Phi_Limit 45: the arc
                ' ends at the corner (X2, Y2) seen 15° above that centre.
                rect_axe_X.X = xm - rayon * (2 + medio)
                rect_axe_X.Y = ym - rayon * (1 + medio)
                rect_axe_X.Width = 2 * rayon * Math.Sqrt(2)
                rect_axe_X.Height = 2 * rayon * Math.Sqrt(2)
                ' This is the sweep, in degrees, from the arc centre to the (Khi_Limit, Phi_Limit)
                ' corner. Example: prof1 = tan 27.37° = 0.5176 gives Asin(0.2588) = 15°. The arc
                ' is drawn from −15° (upwards on screen) back to the x axis.
                Rayon_arc = Math.Asin(prof1 / 2) / PiSur180
            Else
                ' Equal-area counterpart: prof1 = sin 22.5° = 0.3827, so the horizontal edge ends
                ' at xm + √2·0.3827·rayon = xm + 0.541·rayon.
                prof1 = Math.Sin(45 * PiSur180 / 2)
                prof2 = Math.Sin(Khi_Limit * PiSur180 / 2)
                X1 = xm + rayon * RAC2 * prof1
                X2 = xm + rayon * RAC2 * prof2 * Math.Cos(Phi_Limit * PiSur180)
                Y2 = ym - rayon * RAC2 * prof2 * Math.Sin(Phi_Limit * PiSur180)
                hauteur = rayon * RAC2 * prof2 * Math.Sin(Phi_Limit * PiSur180)

                rect_axe_X.X = xm - rayon * (2 + RAC2 * prof1)
                rect_axe_X.Y = ym - rayon * 1.44
                rect_axe_X.Width = 2 * rayon * (1 + RAC2 * prof1)
                rect_axe_X.Height = 2 * rayon * 1.44
                ' This sweep and the 1.44 factor above are fixed numbers, so changing Khi_Limit
                ' does not move the equal-area cubic arc.
                Rayon_arc = 17.54
            End If

            ' Point takes Integers, so the Single coordinates are rounded when the lines are
            ' built.
            Le_graphics.DrawLine(Repere_Pen,
                              New Point(xm, ym), New Point(X1, ym))

            Le_graphics.DrawLine(Repere_Pen,
                              New Point(xm, ym), New Point(X2, Y2))

            Le_graphics.DrawArc(Repere_Pen, rect_axe_X, -Rayon_arc, Rayon_arc)

            If Plot_Fill_Contour Or Plot_Fill Then
                ' This paints a background-coloured band just outside the curved edge to hide the
                ' parts of the fill pies that spill past it. The rectangle grows by corr/2 per
                ' side and the pen is corr − pen width wide, so the band starts at the outer edge
                ' of the boundary stroke. Example: rayon 300 with PasKhi 5° gives corr ≈ 26.2 px.
                corr = rayon * PasKhi_rad
                rect_axe_X.X = rect_axe_X.X - corr / 2
                rect_axe_X.Y = rect_axe_X.Y - corr / 2
                rect_axe_X.Width = rect_axe_X.Width + corr
                rect_axe_X.Height = rect_axe_X.Height + corr

                Dim pen_back As Pen

                ' A clone is recoloured and widened, so Repere_Pen itself keeps its colour and
                ' width.
                pen_back = Repere_Pen.Clone
                pen_back.Color = Couleur_Fond

                pen_back.Width = corr - Repere_Pen.Width
                Le_graphics.DrawArc(pen_back, rect_axe_X, -Rayon_arc, Rayon_arc)
                pen_back.Dispose()

            End If


        Else

            ' Non-cubic frames are pulled in by half a khi step. Example: PasKhi 5 with Khi_Limit
            ' 90 draws the arc at 0.972·rayon.
            X1 = xm + rayon * (1 - PasKhi / Khi_Limit / 2) - Repere_Pen.Width / 2
            Y1 = ym
            X2 = xm + rayon * (1 - PasKhi / Khi_Limit / 2) * Math.Cos(Phi_Limit * PiSur180) - Repere_Pen.Width / 2
            Y2 = ym - rayon * (1 - PasKhi / Khi_Limit / 2) * Math.Sin(Phi_Limit * PiSur180) - Repere_Pen.Width / 2
            Le_graphics.DrawLine(Repere_Pen,
                              New Point(xm, ym), New Point(X1, Y1))

            Le_graphics.DrawLine(Repere_Pen,
                          New Point(xm, ym), New Point(X2, Y2))

            rect_axe_X.X = xm - rayon * (1 - PasKhi / Khi_Limit / 2) - Repere_Pen.Width / 2
            rect_axe_X.Y = ym - rayon * (1 - PasKhi / Khi_Limit / 2)
            rect_axe_X.Width = 2 * rayon - rayon * PasKhi / Khi_Limit
            rect_axe_X.Height = 2 * rayon - rayon * PasKhi / Khi_Limit
            ' Starts at 360 − Phi_Limit and sweeps Phi_Limit, so the arc rises from the x axis to
            ' the Phi_Limit edge.
            Le_graphics.DrawArc(Repere_Pen, rect_axe_X, 360 - Phi_Limit, Phi_Limit)

        End If

        ' Label positions reuse X1, X2 and Y2 from the frame code above, so the labels follow the
        ' corners of the sector.
        If Affiche_Repere Then

            ' Label placement changes above 121° and again above 179°, where the Y axis label
            ' moves over the top of the circle.
            If Phi_Limit > 121 Then
                If Phi_Limit > 179 Then
                    Le_graphics.DrawString(Label_Axe_X,
                                            Ecriture_Font, Ecriture_Brush, X1 - LabelAxeXSize.Width / 2, ym + LabelAxeXSize.Height / 2)
                    ' For a full circle, the Y label is written above the top of the circle, one
                    ' and a half label heights up.
                    Le_graphics.DrawString(Label_Axe_Y, Ecriture_Font, Ecriture_Brush, xm - LabelAxeYSize.Width / 2, ym - rayon - LabelAxeXSize.Height * 3 / 2)
                    Le_graphics.DrawString(Label_Axe_Z,
                           Ecriture_Font, Ecriture_Brush, xm - LabelAxeZSize.Width / 2, ym + LabelAxeZSize.Height / 2)
                Else
                    Le_graphics.DrawString(Label_Axe_X,
                                Ecriture_Font, Ecriture_Brush, X1 - LabelAxeXSize.Width / 2, ym + LabelAxeXSize.Height / 2)
                    Le_graphics.DrawString(Label_Axe_Y,
                                Ecriture_Font, Ecriture_Brush, X2 - LabelAxeYSize.Width / 2, ym + LabelAxeXSize.Height / 2)
                    Le_graphics.DrawString(Label_Axe_Z,
                           Ecriture_Font, Ecriture_Brush, xm - LabelAxeZSize.Width / 2, ym + LabelAxeZSize.Height / 2)
                End If
            Else
                Le_graphics.DrawString(Label_Axe_X,
                                       Ecriture_Font, Ecriture_Brush, X1 - LabelAxeXSize.Width / 2, ym + LabelAxeXSize.Height / 2)
                ' Up to 121°, the Y label is written above the end of the Phi_Limit edge.
                Le_graphics.DrawString(Label_Axe_Y, Ecriture_Font, Ecriture_Brush, X2 - LabelAxeYSize.Width / 2, Y2 - LabelAxeYSize.Height * 3 / 2)
                Le_graphics.DrawString(Label_Axe_Z,
                       Ecriture_Font, Ecriture_Brush, xm - LabelAxeZSize.Width / 2, ym + LabelAxeZSize.Height / 2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws the colour bar beside the figure. In direct mode the bar follows Color_Channel;
    ''' otherwise it follows Levels, with one tick per contour level when contours are shown.
    ''' </summary>
    Private Sub Trace_Colorbar()

        Dim rect As Rectangle
        Dim i As Integer
        Dim blend As New System.Drawing.Drawing2D.ColorBlend

        Dim cols() As Color = Nothing
        Dim vals() As Single = Nothing
        Dim y, x As Single
        Dim monpen As New Pen(Brushes.Black)
        Dim string_max, string_min, current_les As String

        ' The top level's label, measured with Ecriture_Font, gives the text line height used for
        ' the minimum bar height.
        Dim taille As SizeF = Le_graphics.MeasureString(Levels(Nb_Niveaux - 1).ToString("##0.00"), Ecriture_Font)
        ' The bar is at least one text line per level tall, otherwise as tall as the sector.
        rect.Height = CInt(Math.Max(hauteur, Nb_Niveaux * (taille.Height + 0)))
        ' The bar's lower edge sits on the horizontal through the centre, at ym.
        rect.Y = ym - rect.Height

        If la_phase.SystemCrist = "Cubic" Then

            If Affiche_Stereo Then
                Dim prof1 As Single = Math.Tan(Khi_Limit * Math.PI / 180 / 2)
                ' The cubic bar starts 1.3 times as far right as the Khi_Limit corner. Example,
                ' stereographic with Khi_Limit 54.74 and Phi_Limit 45: 0.5176·0.7071·1.3 = 0.476,
                ' so rect.X = xm + 0.476·rayon.
                rect.X = CInt(xm + rayon * prof1 * Math.Cos(Phi_Limit * Math.PI / 180) * 1.3)
            Else
                Dim prof1 As Single = Math.Sin(Khi_Limit * Math.PI / 180 / 2)
                rect.X = CInt(xm + rayon * RAC2 * prof1 * Math.Cos(Phi_Limit * Math.PI / 180) * 1.3)
            End If
            rect.Width = CInt(rayon / 30)
        Else
            ' Non-cubic bars sit 10% of rayon beyond the circle and are a twentieth of rayon wide.
            rect.X = CInt(xm + rayon * 1.1)
            rect.Width = CInt(rayon / 20)

        End If
        ' Direct mode labels the bar with the range of the chosen channel instead of Levels.
        If Plot_Direct Then

            blend = New System.Drawing.Drawing2D.ColorBlend
            Dim les_Max, les_min As Single

            ' These are the same limits as in Trace_Projection_Directe, except that equal weight
            ' limits are not widened here.
            Select Case Color_Channel
                Case "Current Map"
                    les_Max = Current_Map_Value_Max
                    les_min = Current_Map_Value_Min
                Case "Phi1"
                    les_Max = Euler_Phi1_Max * 180 / Math.PI
                    les_min = Euler_Phi1_Min * 180 / Math.PI
                Case "Phi"
                    les_Max = Euler_Phi_Max * 180 / Math.PI
                    les_min = Euler_Phi_Min * 180 / Math.PI
                Case "Phi2"
                    les_Max = Euler_Phi2_Max * 180 / Math.PI
                    les_min = Euler_Phi2_Min * 180 / Math.PI
                Case "Vol. Fraction"
                    les_Max = Poids_Max
                    les_min = Poids_Min
                Case Else
                    les_Max = Current_Map_Value_Max
                    les_min = Current_Map_Value_Min
            End Select

            With colorbar_InvPole_DirectProj
                ' Reverse is inverted relative to the plot because the vertical gradient starts at
                ' the top edge, where the maximum label is written.
                cols = Get_Colorbars_Structure(300, 100,
                                                   .name,
                                                   Not (.Reverse),
                                                   .custom_color1,
                                                   .custom_color2,
                                                   .mono_color,
                                                   .progression_type).couleurs
                vals = Get_Colorbars_Structure(300, 100,
                                                   .name,
                                                   Not (.Reverse),
                                                   .custom_color1,
                                                   .custom_color2,
                                                   .mono_color,
                                                   .progression_type).intervals
            End With
            ' GDI+ needs one blend position per colour, with the first at 0 and the last at 1, so
            ' the intervals returned for the bar must follow that.
            blend.Colors = cols
            blend.Positions = vals
            ' An empty channel draws no bar in direct mode.
            If Not Color_Channel = "" Then

                Select Case colorbar_InvPole_DirectProj.progression_type
                    Case "linear"

                        Using rect_brush = New LinearGradientBrush(rect,
                                                               Color.White,
                                                               Color.Black,
                                                               LinearGradientMode.Vertical)
                            rect_brush.InterpolationColors = blend
                            Le_graphics.FillRectangle(rect_brush,
                                                  rect)
                        End Using

                    Case "sector"
                        ' There is one band per returned colour, stacked from top to bottom in the
                        ' order returned.
                        Dim quantities_of_sectors As Integer = cols.Count
                        Dim new_step As Rectangle
                        new_step.Width = rect.Width
                        ' The band height is rounded to whole pixels, so 300 px over 7 colours
                        ' gives 43 px bands and 301 px in all.
                        new_step.Height = rect.Height / quantities_of_sectors
                        new_step.X = rect.X
                        For indice = 0 To quantities_of_sectors - 1
                            new_step.Y = rect.Y + indice * new_step.Height
                            Le_graphics.FillRectangle(New SolidBrush(cols(indice)), new_step)
                        Next
                End Select

                Le_graphics.DrawRectangle(Repere_Pen,
                                          rect)

                string_max = les_Max.ToString("##0.00")
                string_min = les_min.ToString("##0.00")
                ' Labels sit half a font height right of the bar. The minimum is centred on the
                ' bottom edge and the maximum on the top edge.
                x = rect.X + rect.Width + Ecriture_Font.Height / 2
                y = rect.Y + rect.Height - Ecriture_Font.Height / 2

                Le_graphics.DrawString(string_min,
                                   Ecriture_Font,
                                   Ecriture_Brush,
                                   New PointF(x, y))

                Le_graphics.DrawString(string_max,
                                   Ecriture_Font,
                                   Ecriture_Brush,
                                   New PointF(x, y - rect.Height))
                ' Direct mode ends here, so contour ticks are never added to its bar.
                Exit Sub
            End If
        Else
            ' Outside direct mode, the filled bar appears only for fills or points. Contour-only
            ' plots get just the ticks.
            If Plot_Fill Or Plot_Fill_Contour Or Plot_Points Then
                blend = New System.Drawing.Drawing2D.ColorBlend

                ' The grid-mode bar uses colorbar_InvPole, the settings that also colour fills and
                ' points, with Reverse inverted as in direct mode.
                With colorbar_InvPole
                    cols = Get_Colorbars_Structure(300, 100,
                                                       .name,
                                                       Not (.Reverse),
                                                       .custom_color1,
                                                       .custom_color2,
                                                       .mono_color,
                                                       .progression_type).couleurs
                    vals = Get_Colorbars_Structure(300, 100,
                                                       .name,
                                                       Not (.Reverse),
                                                       .custom_color1,
                                                       .custom_color2,
                                                       .mono_color,
                                                       .progression_type).intervals
                End With
                blend.Colors = cols
                blend.Positions = vals
                Select Case colorbar_InvPole.progression_type
                    Case "linear"

                        Using rect_brush = New LinearGradientBrush(rect,
                                                               Color.White,
                                                               Color.Black,
                                                               LinearGradientMode.Vertical)
                            rect_brush.InterpolationColors = blend
                            Le_graphics.FillRectangle(rect_brush,
                                                  rect)
                        End Using

                    Case "sector"
                        Dim quantities_of_sectors As Integer = cols.Count
                        Dim new_step As Rectangle
                        new_step.Width = rect.Width
                        new_step.Height = rect.Height / quantities_of_sectors
                        new_step.X = rect.X
                        For indice = 0 To quantities_of_sectors - 1
                            new_step.Y = rect.Y + indice * new_step.Height
                            Le_graphics.FillRectangle(New SolidBrush(cols(indice)), new_step)
                        Next
                End Select

                Le_graphics.DrawRectangle(Repere_Pen,
                                          rect)


                ' With contours shown, the per-level tick labels below replace the min and max
                ' labels.
                If Not Plot_Contour Then
                    string_max = Levels(Nb_Niveaux - 1).ToString("##0.00")
                    string_min = Levels(0).ToString("##0.00")
                    x = rect.X + rect.Width + Ecriture_Font.Height / 2
                    y = rect.Y + rect.Height - Ecriture_Font.Height / 2

                    Le_graphics.DrawString(string_min,
                                       Ecriture_Font,
                                       Ecriture_Brush,
                                       New PointF(x, y))

                    Le_graphics.DrawString(string_max,
                                       Ecriture_Font,
                                       Ecriture_Brush,
                                       New PointF(x, y - rect.Height))
                End If

            End If

            If Plot_Contour Then

                ' The pen is at most three line widths and 70% of the gap between ticks. Example:
                ' a 300 px bar with 11 levels gives a 30 px gap and a 21 px cap. Tick spacing
                ' divides by Nb_Niveaux − 1, so at least two levels are expected.
                monpen.Width = Math.Min(Epaisseur_traits * 3, 0.7 * rect.Height / (Nb_Niveaux - 1))


                ' Each level's tick is drawn in its contour colour and labelled with its value to
                ' two decimals.
                For i = 0 To Nb_Niveaux - 1

                    x = rect.X
                    ' Tick i sits i/(Nb_Niveaux − 1) of the way up from the bottom, so level 0 is
                    ' on the lower edge and the last level on the upper edge.
                    y = rect.Y + rect.Height - i * rect.Height / (Nb_Niveaux - 1)
                    monpen.Color = Couleurs(i)

                    Le_graphics.DrawLine(monpen,
                                                      x,
                                                      y,
                                                      x + rect.Width,
                                                      y)


                    current_les = Levels(i).ToString("##0.00")

                    Le_graphics.DrawString(current_les,
                                           Ecriture_Font,
                                           Ecriture_Brush,
                                           New Point(x + rect.Width + Ecriture_Font.Height / 2, y - Ecriture_Font.Height / 2))
                Next

            End If
        End If
    End Sub
    ''' <summary>
    ''' Colour-bar variant that takes a fixed six-stop blend from the gray or jet scales chosen by
    ''' Color_Fill. It returns without drawing anything for the "Current Map" channel.
    ''' </summary>
    Private Sub Trace_Colorbar_o()

        Dim rect As Rectangle
        Dim i As Integer
        Dim blend As New System.Drawing.Drawing2D.ColorBlend
        Dim y, x As Single
        Dim monpen As New Pen(Brushes.Black)
        Dim string_max, string_min, current_les As String

        Dim taille As SizeF = Le_graphics.MeasureString(Levels(Nb_Niveaux - 1).ToString("##0.00"), Ecriture_Font)
        rect.Height = CInt(Math.Max(hauteur, Nb_Niveaux * (taille.Height + 0)))
        rect.Y = ym - rect.Height

        If la_phase.SystemCrist = "Cubic" Then

            If Affiche_Stereo Then
                Dim prof1 As Single = Math.Tan(Khi_Limit * Math.PI / 180 / 2)
                rect.X = CInt(xm + rayon * prof1 * Math.Cos(Phi_Limit * Math.PI / 180) * 1.3)
            Else
                Dim prof1 As Single = Math.Sin(Khi_Limit * Math.PI / 180 / 2)
                rect.X = CInt(xm + rayon * prof1 * Math.Cos(Phi_Limit * Math.PI / 180) * 1.3)
            End If
            rect.Width = CInt(rayon / 30)
        Else
            rect.X = CInt(xm + rayon * 1.1)
            rect.Width = CInt(rayon / 20)

        End If
        If Plot_Fill Or Plot_Fill_Contour Or Plot_Points Or Plot_Direct Then

            If Color_Channel = "Current Map" Then

                Exit Sub

            Else

                blend = New System.Drawing.Drawing2D.ColorBlend
                Select Case Color_Fill
                    Case 2

                        Dim couleur6 = graycolorbar(0, 1, 0)
                        Dim couleur5 = graycolorbar(0, 1, 0.125)
                        Dim couleur4 = graycolorbar(0, 1, 0.375)
                        Dim couleur3 = graycolorbar(0, 1, 0.625)
                        Dim couleur2 = graycolorbar(0, 1, 0.875)
                        Dim couleur1 = graycolorbar(0, 1, 0.999)
                        blend.Colors = New Drawing.Color() {couleur1, couleur2, couleur3, couleur4, couleur5, couleur6}

                        blend.Positions = New Single() {0,
                                           0.125,
                                           0.375,
                                           0.625,
                                           0.875,
                                           1}
                    Case 12

                        Dim couleur6 = graycolorbar_FB(0, 1, 0)
                        Dim couleur5 = graycolorbar_FB(0, 1, 0.125)
                        Dim couleur4 = graycolorbar_FB(0, 1, 0.375)
                        Dim couleur3 = graycolorbar_FB(0, 1, 0.625)
                        Dim couleur2 = graycolorbar_FB(0, 1, 0.875)
                        Dim couleur1 = graycolorbar_FB(0, 1, 0.999)
                        blend.Colors = New Drawing.Color() {couleur1, couleur2, couleur3, couleur4, couleur5, couleur6}

                        blend.Positions = New Single() {0,
                                           0.125,
                                           0.375,
                                           0.625,
                                           0.875,
                                           1}
                    Case 1
                        Dim couleur6 = jetcolorbar(0, 1, 0)
                        Dim couleur5 = jetcolorbar(0, 1, 0.125)
                        Dim couleur4 = jetcolorbar(0, 1, 0.375)
                        Dim couleur3 = jetcolorbar(0, 1, 0.625)
                        Dim couleur2 = jetcolorbar(0, 1, 0.875)
                        Dim couleur1 = jetcolorbar(0, 1, 0.999)
                        blend.Colors = New Drawing.Color() {couleur1, couleur2, couleur3, couleur4, couleur5, couleur6}

                        blend.Positions = New Single() {0,
                                           0.125,
                                           0.375,
                                           0.625,
                                           0.875,
                                           1}
                    Case 11
                        Dim couleur6 = jetcolorbarfb(0, 1, 0)
                        Dim couleur5 = jetcolorbarfb(0, 1, 0.125)
                        Dim couleur4 = jetcolorbarfb(0, 1, 0.375)
                        Dim couleur3 = jetcolorbarfb(0, 1, 0.625)
                        Dim couleur2 = jetcolorbarfb(0, 1, 0.875)
                        Dim couleur1 = jetcolorbarfb(0, 1, 0.999)
                        blend.Colors = New Drawing.Color() {couleur1, couleur2, couleur3, couleur4, couleur5, couleur6}

                        blend.Positions = New Single() {0,
                                           0.125,
                                           0.375,
                                           0.625,
                                           0.875,
                                           1}
                End Select

                Using rect_brush = New LinearGradientBrush(rect,
                                                       Color.White,
                                                       Color.Black,
                                                       LinearGradientMode.Vertical)
                    rect_brush.InterpolationColors = blend
                    Le_graphics.FillRectangle(rect_brush,
                                          rect)
                End Using
                Le_graphics.DrawRectangle(Repere_Pen,
                                          rect)


                If Not Plot_Contour Then
                    string_max = Levels(Nb_Niveaux - 1).ToString("##0.00")
                    string_min = Levels(0).ToString("##0.00")
                    x = rect.X + rect.Width + Ecriture_Font.Height / 2
                    y = rect.Y + rect.Height - Ecriture_Font.Height / 2

                    Le_graphics.DrawString(string_min,
                                       Ecriture_Font,
                                       Ecriture_Brush,
                                       New PointF(x, y))

                    Le_graphics.DrawString(string_max,
                                       Ecriture_Font,
                                       Ecriture_Brush,
                                       New PointF(x, y - rect.Height))
                End If
            End If

        End If
        If Plot_Contour Then

            monpen.Width = Math.Min(Epaisseur_traits * 3, (rect.Height / Nb_Niveaux) - 2)


            For i = 0 To Nb_Niveaux - 1

                x = rect.X
                y = rect.Y + rect.Height - i * rect.Height / (Nb_Niveaux - 1)
                monpen.Color = Couleurs(i)

                Le_graphics.DrawLine(monpen,
                                                  x,
                                                  y,
                                                  x + rect.Width,
                                                  y)


                current_les = Levels(i).ToString("##0.00")

                Le_graphics.DrawString(current_les,
                                       Ecriture_Font,
                                       Ecriture_Brush,
                                       New Point(x + rect.Width + Ecriture_Font.Height / 2, y - Ecriture_Font.Height / 2))
            Next

        End If
    End Sub
    ''' <summary>
    ''' Writes max, min, Lmax, up to 15 characters of FileSansExt and the sample symmetry in a
    ''' column right of the figure. Lines are spaced by the full font height although the text is
    ''' drawn at 80% size.
    ''' </summary>
    Private Sub Trace_Min_Max()
        Dim Titre_Max, Titre_min, Titre_compteur, Titre_convention, Titre_Lissage, Titre_Sym As String
        Dim rect_zone As System.Drawing.RectangleF
        Dim x, y As Single
        ' CInt rounds the reduced size: 12 gives 9.6, so size 10.
        Dim smallfont As New System.Drawing.Font(Ecriture_FontName, CInt(Ecriture_FontSize * 0.8), Ecriture_Font.Style)

        If Affiche_Stereo Then
            Titre_convention = "Stereographic"
            Titre_convention = FileSansExt.Substring(0, Math.Min(FileSansExt.Length, 15))
        Else
            Titre_convention = "Schmidt"
            Titre_convention = FileSansExt.Substring(0, Math.Min(FileSansExt.Length, 15))
        End If

        ' The Lmax line shows lmaxpp of La_ODF.
        Titre_compteur = "Lmax = " + La_ODF.lmaxpp.ToString

        Titre_Lissage = "CS = " + la_phase.SystemCrist
        If Not Sample_Symetry = "" Then
            Titre_Sym = "SS = " + Sample_Symetry
        End If
        Titre_Max = "max = " + Intens_Max.ToString("##0.00")
        Titre_min = "min = " + Intens_Min.ToString("##0.00")

        Le_graphics.MeasureString(Label_Axe_X, Ecriture_Font)

        ' The column starts a tenth of rayon right of the circle. The first text line sits one
        ' font height below ym + rayon/3, the bottom of rect_zone.
        rect_zone.X = xm + rayon + rayon / 10
        rect_zone.Y = ym - rayon
        rect_zone.Width = rayon / 5
        rect_zone.Height = rayon * 4 / 3
        x = rect_zone.X
        y = rect_zone.Y + rect_zone.Height
        y = y + Ecriture_Font.Height

        Le_graphics.DrawString(Titre_Max, smallfont, Ecriture_Brush, New Point(x, y))
        y = y + Ecriture_Font.Height
        Le_graphics.DrawString(Titre_min, smallfont, Ecriture_Brush, New Point(x, y))
        y = y + Ecriture_Font.Height
        Le_graphics.DrawString(Titre_compteur, smallfont, Ecriture_Brush, New Point(x, y))

        y = y + Ecriture_Font.Height
        Le_graphics.DrawString(Titre_convention, smallfont, Ecriture_Brush, New Point(x, y))

        y = y + Ecriture_Font.Height
        ' The last line shows Sample_Symetry as it stands, and it is blank when empty.
        Le_graphics.DrawString(Sample_Symetry, smallfont, Ecriture_Brush, New Point(x, y))

        y = y + Ecriture_Font.Height

    End Sub

    ''' <summary>
    ''' Places Label_IPF at 1.4 times the font size. Its position depends on the crystal system and
    ''' on Phi_Limit thresholds of 70°, 91° and 121°.
    ''' </summary>
    Private Sub Trace_hkl()

        Dim x, y As Single
        ' CInt rounds 1.4 times the size: 12 gives 16.8, so 17.
        Dim smallfont As New System.Drawing.Font(Ecriture_FontName, CInt(Ecriture_FontSize * 1.4), Ecriture_Font.Style)
        ' For cubic sectors, the label's left edge is at xm and its top is half a label height
        ' below the height of the Khi_Limit, Phi_Limit corner.
        If la_phase.SystemCrist = "Cubic" Then
            If Affiche_Stereo Then
                Dim prof1 As Single = Math.Tan(Khi_Limit * Math.PI / 180 / 2)
                y = ym - rayon * prof1 * Math.Sin(Phi_Limit * Math.PI / 180)
                x = xm
            Else
                Dim prof1 As Single = Math.Sin(Khi_Limit * Math.PI / 180 / 2)
                y = ym - rayon * RAC2 * prof1 * Math.Sin(Phi_Limit * Math.PI / 180)
                x = xm
            End If

        Else
            ' Non-cubic placement: up to 70°, above the Phi_Limit edge at xm; up to 91°, the same
            ' height but √3/2·rayon to the right; up to 121°, 0.8·rayon up on the right; beyond
            ' that, at the top of the circle, √3/2·rayon to the left of the centre.
            If Phi_Limit > 70 Then
                If Phi_Limit > 91 Then
                    If Phi_Limit > 121 Then
                        y = ym - rayon * 1 + Repere_Pen.Width / 2
                        x = xm - rayon * Math.Sqrt(3) / 2
                    Else
                        y = ym - rayon * 0.8 - Repere_Pen.Width / 2
                        x = xm + rayon * Math.Sqrt(3) / 2
                    End If
                Else
                    y = ym - rayon * Math.Sin(Phi_Limit * Math.PI / 180) - Repere_Pen.Width / 2
                    x = xm + rayon * Math.Sqrt(3) / 2
                End If
            Else
                y = ym - rayon * Math.Sin(Phi_Limit * Math.PI / 180) - Repere_Pen.Width / 2
                x = xm
            End If

        End If
        ' Label_IPF_Size comes from Quel_Rayon, measured with the same 1.4-times font.
        Le_graphics.DrawString(Label_IPF,
                               smallfont,
                               Ecriture_Brush,
                               x,
                               y + Label_IPF_Size.Height / 2)

    End Sub

    Private Sub Trace_Texte()

        ' A new font and brush are built from message on each call, and the text goes at
        ' message.Position in the surface's coordinates.
        Le_graphics.DrawString(message.Texte,
                               New Font(Ecriture_FontName, message.Taille),
                               New SolidBrush(message.Couleur),
                               message.Position)

    End Sub
    ''' <summary>
    ''' The font is scaled so the second line spans 90% of the visible width. Example: width 800
    ''' with a 200 px line gives a factor of 3.6, turning size 12 into 43.2.
    ''' </summary>
    Private Sub Trace_le_fond()
        ' Alpha 255 makes this mid grey opaque, so the text hides whatever lies under it.
        Dim new_pen As New SolidBrush(Color.FromArgb(255, 128, 128, 128))
        Dim text1 As String = "TORVATRO"
        Dim text2 As String = "Unregistered Version"
        Dim x1, y1, x2, y2 As Single

        Dim size1 As SizeF = Le_graphics.MeasureString(text1, Ecriture_Font)
        Dim size2 As SizeF = Le_graphics.MeasureString(text2, Ecriture_Font)
        Dim rapport As Single = 1
        Dim blablada As RectangleF = Le_graphics.VisibleClipBounds
        rapport = blablada.Width * 0.9 / size2.Width
        Dim le_font1 As New Font(Ecriture_FontName,
                                 Ecriture_FontSize * rapport,
                                 FontStyle.Regular)

        ' Both lines are measured again with the scaled font so they can be centred.
        size1 = Le_graphics.MeasureString(text1, le_font1)
        size2 = Le_graphics.MeasureString(text2, le_font1)

        ' Each line is centred horizontally. The first ends at the vertical middle and the second
        ' starts there.
        x1 = (blablada.Width / 2 - size1.Width / 2)
        y1 = blablada.Height / 2 - size1.Height
        x2 = (blablada.Width / 2 - size2.Width / 2)
        y2 = blablada.Height / 2


        Le_graphics.DrawString(text1,
                                       le_font1,
                                       new_pen,
                                       New Point(x1, y1))
        Le_graphics.DrawString(text2,
                                       le_font1,
                                       new_pen,
                                       New Point(x2, y2))


    End Sub

    ''' <summary>
    ''' Returns offsets from the centre with y pointing up. Stereographic uses r = R·tan(dec/2) and
    ''' equal-area uses r = R·√2·sin(dec/2); both give r = R at dec = 90°. Callers add xm and flip Y
    ''' themselves.
    ''' </summary>
    Private Sub projection(ByRef X As Single, ByRef Y As Single, ByVal Rayon As Single, ByVal dec As Single, ByVal azi As Single)

        If Affiche_Stereo Then
            X = Rayon * Math.Tan(dec / 2) * Math.Cos(azi)
            Y = Rayon * Math.Tan(dec / 2) * Math.Sin(azi)
        Else
            X = Rayon * RAC2 * Math.Sin(dec / 2) * Math.Cos(azi)
            Y = Rayon * RAC2 * Math.Sin(dec / 2) * Math.Sin(azi)
        End If
    End Sub

    ''' <summary>
    ''' Same radius laws as the Sub, but it returns a screen point with the y offset added to ym, so
    ''' a positive azimuth goes downwards. projection_IPF is the upward variant.
    ''' </summary>
    Private Function projection(ByVal rayon As Single, ByVal dec As Single, ByVal azi As Single) As System.Drawing.PointF
        Dim retour As System.Drawing.PointF
        If Affiche_Stereo Then
            retour.X = rayon * Math.Tan(dec / 2) * Math.Cos(azi) + xm
            retour.Y = rayon * Math.Tan(dec / 2) * Math.Sin(azi) + ym
        Else
            retour.X = rayon * RAC2 * Math.Sin(dec / 2) * Math.Cos(azi) + xm
            retour.Y = rayon * RAC2 * Math.Sin(dec / 2) * Math.Sin(azi) + ym
        End If
        Return retour
    End Function

    ''' <summary>
    ''' Screen position of a point: Y is subtracted from ym so a positive azimuth goes upwards. The
    ''' radius laws match projection above.
    ''' </summary>
    Private Function projection_IPF(ByVal rayon As Single, ByVal dec As Single, ByVal azi As Single) As System.Drawing.PointF
        Dim retour As System.Drawing.PointF
        If Affiche_Stereo Then
            ' Example: equal-area with dec π/2 and azi 0 gives (xm + rayon, ym). Stereographic
            ' with dec π/3 and azi π/2 gives (xm, ym − 0.577·rayon).
            retour.X = xm + rayon * Math.Tan(dec / 2) * Math.Cos(azi)
            retour.Y = ym - rayon * Math.Tan(dec / 2) * Math.Sin(azi)
        Else
            retour.X = xm + rayon * RAC2 * Math.Sin(dec / 2) * Math.Cos(azi)
            retour.Y = ym - rayon * RAC2 * Math.Sin(dec / 2) * Math.Sin(azi)
        End If
        Return retour
    End Function

    ''' <summary>
    ''' Sets the layout of the figure inside VisibleClipBounds. It reads Levels(Nb_Niveaux − 1), so
    ''' Levels must hold at least Nb_Niveaux entries before any plot or status call.
    ''' </summary>
    Private Sub Quel_Rayon()
        Dim Y2 As Single
        ' Ecriture_Font is replaced on every pass from the name and size fields.
        Ecriture_Font = New Font(Ecriture_FontName, Ecriture_FontSize, FontStyle.Regular)
        LabelAxeXSize = Le_graphics.MeasureString(Label_Axe_X, Ecriture_Font)
        LabelAxeYSize = Le_graphics.MeasureString(Label_Axe_Y, Ecriture_Font)
        LabelAxeZSize = Le_graphics.MeasureString(Label_Axe_Z, Ecriture_Font)
        Label_IPF_Size = Le_graphics.MeasureString(Label_IPF,
                               New Font(Ecriture_FontName, CInt(Ecriture_FontSize * 1.4), Ecriture_Font.Style))

        ' Only the top level's label is measured. Its width is the room reserved for colour-bar
        ' text when the bar is shown.
        Dim taille_colorbar As SizeF = Le_graphics.MeasureString(Levels(Nb_Niveaux - 1).ToString("##0.00"), Ecriture_Font)

        Dim rectaxe2 As RectangleF
        ' All sizes derive from the visible clip bounds, so a clip region set on the Graphics
        ' changes the layout.
        rectaxe2 = Le_graphics.VisibleClipBounds

        ' Below 91° the sector is a quadrant anchored at the lower left. Above 359° it is a full
        ' circle centred in the surface. In between, the width must also hold the part left of the
        ' centre, hence the cos(Phi_Limit) in the divisor.
        Select Case Phi_Limit

            ' Quadrant layout: the centre sits near the lower-left corner, and the division by
            ' 1.15 leaves 15% of rayon on the right for the colour bar.
            Case Is < 91

                If Affiche_Colorbar Then

                    If Affiche_Repere Then
                        rayon = ((rectaxe2.Width * 0.9 - LabelAxeXSize.Width / 2 - LabelAxeZSize.Width / 2 - taille_colorbar.Width) / 1.15)
                        xm = ((rectaxe2.Width * 0.05) + LabelAxeZSize.Width / 2)
                        ym = (rectaxe2.Height * 0.95 - 2.5 * LabelAxeZSize.Height)
                        Y2 = rayon * Math.Sin(Phi_Limit * Math.PI / 180) + 5 * LabelAxeZSize.Height

                    Else
                        rayon = ((rectaxe2.Width * 0.9 - taille_colorbar.Width) / 1.15)
                        xm = (rectaxe2.Width * 0.05)
                        ym = rectaxe2.Height * 0.95
                        Y2 = rayon * Math.Sin(Phi_Limit * Math.PI / 180)
                    End If
                Else
                    If Affiche_Repere Then
                        rayon = ((rectaxe2.Width * 0.9 - LabelAxeXSize.Width / 2 - LabelAxeZSize.Width / 2))
                        xm = ((rectaxe2.Width * 0.05 + LabelAxeZSize.Width / 2))
                        ym = (rectaxe2.Height * 0.95 - 2.5 * LabelAxeZSize.Height)
                        Y2 = rayon * Math.Sin(Phi_Limit * Math.PI / 180) + 5 * LabelAxeZSize.Height
                    Else
                        ' Example: width 800 and height 600 with no bar and no labels give rayon
                        ' 720, xm 40 and ym 570. For Phi_Limit 90, Y2 = 720 exceeds 540, so rayon
                        ' shrinks to 540.
                        rayon = ((rectaxe2.Width * 0.9))
                        xm = ((rectaxe2.Width * 0.05))
                        ym = (rectaxe2.Height * 0.95)
                        Y2 = rayon * Math.Sin(Phi_Limit * Math.PI / 180)
                    End If
                End If

                ' The check scales rayon so that Y2 fits within 90% of the height, label room
                ' included when it was counted. xm and ym are not moved.
                If Y2 > 0.9 * rectaxe2.Height Then
                    rayon = rayon * 0.9 * rectaxe2.Height / Y2
                End If

            ' Full-circle layout: the radius is the smaller of half the usable width and half the
            ' usable height, and the centre sits one radius in from the top-left margin.
            Case Is > 359

                If Affiche_Colorbar Then
                    If Affiche_Repere Then

                        ' Dividing by 2.15 leaves 15% of rayon beyond the circle for the colour
                        ' bar.
                        rayon = Math.Min(((rectaxe2.Width * 0.9 - LabelAxeXSize.Width / 2 - LabelAxeZSize.Width / 2 - taille_colorbar.Width) / 2.15),
                                             (rectaxe2.Height * 0.9 - LabelAxeXSize.Height / 2 - LabelAxeZSize.Height / 2) / 2)
                        xm = (rectaxe2.Width * 0.05) + rayon + LabelAxeZSize.Width / 2
                        ym = (rectaxe2.Height * 0.05) + rayon + 1 * LabelAxeZSize.Height
                        Y2 = rayon + 5 * LabelAxeZSize.Height
                    Else
                        rayon = Math.Min(((rectaxe2.Width * 0.9 - LabelAxeXSize.Width / 2 - LabelAxeZSize.Width / 2 - taille_colorbar.Width) / 2.15),
                                         (rectaxe2.Height * 0.9 - LabelAxeXSize.Height / 2 - LabelAxeZSize.Height / 2) / 2)

                        xm = (rectaxe2.Width * 0.05) + rayon + LabelAxeZSize.Width / 2
                        ym = (rectaxe2.Height * 0.05) + rayon + 1 * LabelAxeZSize.Height
                        Y2 = rayon + 5 * LabelAxeZSize.Height
                    End If
                Else
                    If Affiche_Repere Then
                        rayon = Math.Min(((rectaxe2.Width * 0.9 - LabelAxeXSize.Width / 2 - LabelAxeZSize.Width / 2)) / 2,
                                             (rectaxe2.Height * 0.9 - LabelAxeXSize.Height / 2 - LabelAxeZSize.Height / 2) / 2)
                        xm = (rectaxe2.Width * 0.05) + rayon + LabelAxeZSize.Width / 2
                        ym = (rectaxe2.Height * 0.05) + rayon + 1 * LabelAxeZSize.Height
                        Y2 = rayon + 5 * LabelAxeZSize.Height
                    Else
                        rayon = Math.Min((rectaxe2.Width * 0.9) / 2,
                                             (rectaxe2.Height * 0.9) / 2)
                        xm = (rectaxe2.Width * 0.05) + rayon
                        ym = (rectaxe2.Height * 0.05) + rayon
                        Y2 = rayon
                    End If
                End If

                If Y2 > 0.9 * rectaxe2.Height Then
                    rayon = (rayon * 0.9 * rectaxe2.Height / Y2)
                End If

            Case Else

                If Affiche_Colorbar Then

                    If Affiche_Repere Then
                        ' The divisor 1.15 − cos(Phi_Limit) counts the part left of the centre
                        ' (−cos(Phi_Limit)·rayon), the radius to the right, and 15% for the bar.
                        rayon = ((rectaxe2.Width * 0.9 - LabelAxeXSize.Width / 2 - LabelAxeZSize.Width / 2 - taille_colorbar.Width) /
                                     (1.15 - Math.Cos(Phi_Limit * Math.PI / 180)))
                        xm = ((rectaxe2.Width * 0.05) +
                                  rayon * Math.Abs(Math.Cos(Phi_Limit * Math.PI / 180)) + LabelAxeZSize.Width / 2)
                        ym = (rectaxe2.Height * 0.95 - 2.5 * LabelAxeZSize.Height)
                        Y2 = rayon + 5 * LabelAxeZSize.Height
                    Else
                        rayon = ((rectaxe2.Width * 0.9 - taille_colorbar.Width) /
                                     (1.15 - Math.Cos(Phi_Limit * Math.PI / 180)))
                        xm = (rectaxe2.Width * 0.05 +
                                  rayon * Math.Abs(Math.Cos(Phi_Limit * Math.PI / 180)))
                        ym = (rectaxe2.Height * 0.95)
                        Y2 = rayon
                    End If
                Else
                    If Affiche_Repere Then
                        rayon = ((rectaxe2.Width * 0.9 - LabelAxeXSize.Width / 2 - LabelAxeZSize.Width / 2) /
                                     (1 - Math.Cos(Phi_Limit * Math.PI / 180)))
                        xm = (rectaxe2.Width * 0.05 +
                                  rayon * Math.Abs(Math.Cos(Phi_Limit * Math.PI / 180)) + LabelAxeZSize.Width / 2)
                        ym = (rectaxe2.Height * 0.95 - 2.5 * LabelAxeZSize.Height)
                        Y2 = rayon + 5 * LabelAxeZSize.Height
                    Else
                        ' Example: width 800 with Phi_Limit 120 gives rayon = 720 / (1 − (−0.5)) =
                        ' 480 and xm = 40 + 480·0.5 = 280. With a height of 400 the check below
                        ' shrinks rayon to 480·360/480 = 360.
                        rayon = (rectaxe2.Width * 0.9 /
                                     (1 - Math.Cos(Phi_Limit * Math.PI / 180)))
                        xm = (rectaxe2.Width * 0.05 +
                                  rayon * Math.Abs(Math.Cos(Phi_Limit * Math.PI / 180)))
                        ym = (rectaxe2.Height * 0.95)
                        Y2 = rayon
                    End If
                End If

                If Y2 > 0.9 * rectaxe2.Height Then
                    rayon = rayon * 0.9 * rectaxe2.Height / Y2
                End If
        End Select

        ' For cubic phases the radius is rescaled so the Khi_Limit ring lands at 95% of the fitted
        ' radius. Example, stereographic with Khi_Limit 54.74: X3 = 0.5176·rayon, so the new rayon
        ' is 0.95·rayon/0.5176 ≈ 1.835·rayon, and that ring then sits at 1.835·0.5176 ≈ 0.95 of
        ' the old radius.
        Dim X3, Y3 As Single
        If la_phase.SystemCrist = "Cubic" Then
            projection(X3, Y3, rayon, Khi_Limit * Math.PI / 180, 0)
            rayon = 0.95 * rayon * rayon / X3
        End If

        ' The radian steps are refreshed on every layout pass, so a change to PasKhi or PasPhi
        ' takes effect at the next plot.
        PasPhi_rad = PasPhi * Math.PI / 180
        PasKhi_rad = PasKhi * Math.PI / 180
        Max_Khi_rad = Max_Khi * Math.PI / 180

    End Sub

    Private Sub Reduit_FDP()

    End Sub

    ''' <summary>
    ''' Folds any direction into the upper hemisphere. X is the colatitude acos(|pl2|), in 0..π/2. Y
    ''' is atan2(pk2, ph2). Z is minus the azimuth, with π added for lower-hemisphere vectors, so
    ''' callers use −Z as the azimuth. Example: (1, 0, −0.5) gives X = π − 2π/3 = π/3, Y = 0, Z =
    ''' −π.
    ''' </summary>
    Private Function projvec(ByVal ph2 As Single, ByVal pk2 As Single, ByVal pl2 As Single) As vecteur
        Dim retour As vecteur
        ' Clamps to [−1, 1] so Acos stays defined when rounding pushes the component just past 1.
        ' A zero input stays zero because Math.Sign(0) is 0.
        pl2 = Math.Sign(pl2) * Math.Min(Math.Abs(pl2), 1)
        If pl2 < 0 Then
            retour.X = Math.PI - Math.Acos(pl2)
        Else
            retour.X = Math.Acos(pl2)
        End If
        retour.Y = Math.Atan2(pk2, ph2)
        If pl2 < 0 Then
            retour.Z = retour.Y + Math.PI
        Else
            retour.Z = retour.Y
        End If
        retour.Z = -retour.Z

        Return retour
    End Function


End Class
