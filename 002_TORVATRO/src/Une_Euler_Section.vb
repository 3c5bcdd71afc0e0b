' Holds one section of a function sampled on an Euler-angle grid: its angle steps and limits, the
' F_de_G grid of values, its minimum and maximum, its texture components, and every pen, font,
' color and flag used to draw it. Plot_section, Plot_Reference and Get_Status_Info each choose
' between the cylindrical routines and the Euler routines. The cylindrical routines are only
' reached when Type_Coupe is above zero. Plot_Graphics drives the Euler drawing, needs Le_graphics
' to be set first, and paints layers in a fixed order so later layers cover earlier ones. Clone
' copies this whole state into another instance.
Imports TORVATRO.Missive

Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Partial Public Class Une_Euler_Section

    ''' <summary>
    ''' Only values above zero let the dispatch methods below draw, reference or query in
    ''' cylindrical mode.
    ''' </summary>
    Public Type_Coupe As Integer        ' Coupe 0<-> 1/2; 1<->0; 2<->0, 3<-1/2
    Public Affiche_section As Boolean        ' Trace de cette section? oui/non
    Public Val_Ang0 As Single    ' Data re pour ramener à 180°x180°x90° (ou moins ...)
    Public Pas_Ang0 As Single  ' Valeurs moyennes de theta ? associer ? cette section
    Public Pas_Ang1 As Single   ' Valeur moyennes de Psi  ? associer ? cette section
    Public Pas_Ang2 As Single   ' Valeur moyennes de Phi  ? associer ? cette section

    Public Ang0_Limit As Single   ' intervalle de validit? pour theta 
    Public Ang1_Limit As Single   ' intervalle de validit? psi 
    Public Ang2_Limit As Single ' intervalle de validit? pour phi 

    ''' <summary>
    ''' These are the upper bounds of F_de_G, and Clone treats both as inclusive, so the grid holds
    ''' (Nb_Ang1+1) by (Nb_Ang2+1) values; for example, 18 and 36 give 19 by 37.
    ''' </summary>
    Public Nb_Ang1 As Integer
    Public Nb_Ang2 As Integer

    Public F_de_G As Single(,) ' tableau de distribution de la fonction sur cette section (pas corrig? volume)
    '
    Public Max_Section As Single        ' Valeur maximale sur cetter section
    Public Min_Section As Single        ' Valeur minimum sur cetter section
    Public Fdg_Max As Single        ' Valeur maximale sur cette section
    Public Fdg_Min As Single        ' Valeur minimum sur cette section

    Public La_Phase As New Structure_Phase
    Public Sample_Symetry As String

    Public phi_point_X, phi_point_Y As Single(,)
    '   
    Public Les_Composantes As New List(Of Texture_Component)
    '

    ' partie graphique
    Public Le_graphics As Graphics
    Public Nb_Niveaux As Integer
    Public Couleurs() As Color ' doit Etre egal ou depasser nb_niveaux   
    Public Levels() As Single ' doit etre inferieur a nb_niveaux
    Public Contour_Pen As Pen
    Public Repere_Pen As Pen
    Public Ecriture_Brush As SolidBrush
    Public Ecriture_FontName As String = "Arial"
    Public Ecriture_FontSize As Integer = 12
    Public Ecriture_Font As Font
    ''' <summary>
    ''' Built from the field default of 12 when the instance is created, so a later change to
    ''' Ecriture_FontSize does not resize this font.
    ''' </summary>
    Public Ecriture_Symbol_Font As New Font("Symbol", Ecriture_FontSize, FontStyle.Regular)

    Public Epaisseur_traits As Single
    Public Composantes_Taille As Single
    Public Composantes_Font As Font

    Public Composantes_FontName As String = "Arial"

    Public composantes_Brush As SolidBrush

    Public Taille_Projection_Directe As Single
    Public Label_Axe_X, Label_Axe_Y As String
    Public message As New Missive
    Public Color_Fill As Integer
    'Color_Channel defines if each rgb color channel should be inverted
    Public Color_Channel As String

    ' Booleans to control what will be ploted 
    Public Plot_Contour As Boolean
    Public Plot_Fill_Contour As Boolean
    Public Plot_Fill As Boolean
    Public Plot_Points As Boolean
    Public Plot_Composantes As Boolean
    Public Plot_Direct As Boolean

    Public Affiche_Composantes_Nom As Boolean
    Public Affiche_Composantes_Symbol As Boolean
    Public Affiche_Composantes_Points As Boolean
    Public Affiche_Composantes_Spread As Boolean
    Public Affiche_Repere As Boolean
    Public Affiche_Colorbar As Boolean
    Public Affiche_Axes As Boolean
    Public Affiche_Grille As Boolean
    Public Affiche_Max_Min As Boolean
    Public Affiche_Domaine_Fond As Boolean
    Public Affiche_hkl As Boolean
    Public Affiche_Message As Boolean ' pour afficher un message
    '

    ' OpenGL Visualization variables
    '
    Public grad_seuil_plot As Single
    Public grad_arrow_length As Single
    Public grad_arrow_cap As Single
    Public grad_arrow_thick As Single
    Public grad_colorby As String
    Public grad_plot_gradient As String
    Public grad_velo_field As Boolean = False
    Public rayon As Single

    '

    ' temporary variables for ploting 
    '
    Public xm As Single
    Public ym As Single
    Public Label_Size As SizeF
    Public LesMatSyms As DataTable
    Public Lasym As String
    Public PasAng1_rad As Single
    Public PasAng2_rad As Single
    Public Max_Khi_rad As Single

    'PART UNE EULERE
    Public savXref, savYref, savWref, savHref As Integer
    '
    Const RAC2 As Single = 1.41421352

    ''' <summary>
    ''' Copies this section's state into la_section, which must already exist. Pens, brushes, fonts
    ''' and the Graphics are assigned by reference, so both sections share them, while F_de_G,
    ''' Couleurs and Levels get new arrays. Couleurs and Levels must not be Nothing, because Clone
    ''' is called on each.
    ''' </summary>
    Public Sub Clone(ByRef la_section As Une_Euler_Section)
        With la_section
            .Type_Coupe = Type_Coupe
            .Affiche_section = Affiche_section
            .Val_Ang0 = Val_Ang0
            .Pas_Ang0 = Pas_Ang0
            .Pas_Ang1 = Pas_Ang1
            .Pas_Ang2 = Pas_Ang2
            .Ang0_Limit = Ang0_Limit
            .Ang1_Limit = Ang1_Limit
            .Ang2_Limit = Ang2_Limit
            .Nb_Ang1 = Nb_Ang1
            .Nb_Ang2 = Nb_Ang2
            ' ReDim gives the target a fresh grid, and the loops copy every cell including both
            ' upper bounds. This instance's F_de_G must be at least that large, or the indexing
            ' throws.
            ReDim .F_de_G(Nb_Ang1, Nb_Ang2)
            For i As Integer = 0 To Nb_Ang1
                For j As Integer = 0 To Nb_Ang2
                    .F_de_G(i, j) = F_de_G(i, j)
                Next
            Next
            .Max_Section = Max_Section
            .Min_Section = Min_Section
            .Fdg_Max = Fdg_Max
            .Fdg_Min = Fdg_Min
            .La_Phase = La_Phase
            .Sample_Symetry = Sample_Symetry

            ' The target list is emptied first so repeated cloning does not pile up components;
            ' the same items are then added in the same order.
            .Les_Composantes.Clear()
            For Each une_compo As Texture_Component In Les_Composantes
                .Les_Composantes.Add(une_compo)
            Next
            .Le_graphics = Le_graphics
            .Nb_Niveaux = Nb_Niveaux
            .Couleurs = Couleurs.Clone()
            .Levels = Levels.Clone()
            .Contour_Pen = Contour_Pen
            .Repere_Pen = Repere_Pen
            .Ecriture_Brush = Ecriture_Brush
            .Ecriture_FontName = Ecriture_FontName
            .Ecriture_FontSize = Ecriture_FontSize
            .Ecriture_Font = Ecriture_Font
            .Ecriture_Symbol_Font = Ecriture_Symbol_Font
            .Epaisseur_traits = Epaisseur_traits
            .Composantes_Taille = Composantes_Taille
            .Composantes_Font = Composantes_Font
            .Composantes_FontName = Composantes_FontName
            .composantes_Brush = composantes_Brush
            .Taille_Projection_Directe = Taille_Projection_Directe
            .Label_Axe_X = Label_Axe_X
            .Label_Axe_Y = Label_Axe_Y
            ' The message is copied field by field into the target's own Missive, so the two
            ' sections keep separate message objects.
            .message.Texte = message.Texte
            .message.Taille = message.Taille
            .message.Couleur = message.Couleur
            .message.Position = message.Position
            .Color_Fill = Color_Fill
            .Color_Channel = Color_Channel
            .Plot_Contour = Plot_Contour
            .Plot_Fill_Contour = Plot_Fill_Contour
            .Plot_Fill = Plot_Fill
            .Plot_Points = Plot_Points
            .Plot_Composantes = Plot_Composantes
            .Plot_Direct = Plot_Direct
            .Affiche_Composantes_Nom = Affiche_Composantes_Nom
            .Affiche_Composantes_Symbol = Affiche_Composantes_Symbol
            .Affiche_Composantes_Points = Affiche_Composantes_Points
            .Affiche_Composantes_Spread = Affiche_Composantes_Spread
            .Affiche_Repere = Affiche_Repere
            .Affiche_Colorbar = Affiche_Colorbar
            .Affiche_Axes = Affiche_Axes
            .Affiche_Grille = Affiche_Grille
            .Affiche_Max_Min = Affiche_Max_Min
            .Affiche_Domaine_Fond = Affiche_Domaine_Fond
            .Affiche_hkl = Affiche_hkl
            .Affiche_Message = Affiche_Message
        End With

    End Sub

    ''' <summary>
    ''' In cylindrical mode a Type_Coupe of zero or less draws nothing at all. Euler mode always
    ''' goes to Plot_Graphics.
    ''' </summary>
    Public Sub Plot_section(ByRef Cylindrical As Boolean)

        If Cylindrical Then
            If Type_Coupe > 0 Then
                Cyl_Plot_Graphics()
            End If
        Else
            Plot_Graphics()
        End If

    End Sub

    ''' <summary>
    ''' Follows the same dispatch rule as Plot_section, using the reference-drawing routines
    ''' instead.
    ''' </summary>
    Public Sub Plot_Reference(ByRef cylindrical As Boolean)

        If cylindrical Then
            If Type_Coupe > 0 Then
                Cyl_Plot_Reference()
            End If
        Else
            Euler_Plot_Reference()
        End If

    End Sub

    ''' <summary>
    ''' Maps a position X, Y to two angles and an intensity through the ByRef outputs. In
    ''' cylindrical mode with Type_Coupe of zero or less, all three outputs are set to -1 so callers
    ''' can tell that no value exists.
    ''' </summary>
    Public Sub Get_Status_Info(ByRef cylindrical As Boolean, ByVal X As Single, ByVal Y As Single, ByRef ang_x As Single, ByRef ang_y As Single, ByRef Intens As Single)

        If cylindrical Then
            If Type_Coupe > 0 Then
                Cyl_Get_Status_Info(X, Y, ang_x, ang_y, Intens)
            Else
                ang_x = -1
                ang_y = -1
                Intens = -1

            End If
        Else
            Euler_Get_Status_Info(X, Y, ang_x, ang_y, Intens)
        End If

    End Sub

    Public Sub Plot_Graphics()
        ' Procedure pilote parcourant toutes les diverses routines pour tracer les diverses
        ' parties d'un graphique EN COUPE HORIZONTALE d'EULER POUR psi0=0,  Pas_ang0 plutot que phi0 ...
        '
        If Le_graphics Is Nothing Then Exit Sub
        '   en premier lieu:
        If Plot_Fill = True Or Plot_Fill_Contour = True Then
            ' Fill modes use HighSpeed smoothing and AssumeLinear compositing, while line-only
            ' plots use HighQuality for both. Text, interpolation and pixel-offset settings are
            ' the same in both branches.
            Le_graphics.SmoothingMode = SmoothingMode.HighSpeed
            Le_graphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
            Le_graphics.CompositingQuality = CompositingQuality.AssumeLinear
            Le_graphics.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
            Le_graphics.PixelOffsetMode = PixelOffsetMode.HighQuality
        Else
            Le_graphics.SmoothingMode = SmoothingMode.HighQuality
            Le_graphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
            Le_graphics.CompositingQuality = CompositingQuality.HighQuality
            Le_graphics.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
            Le_graphics.PixelOffsetMode = PixelOffsetMode.HighQuality
        End If
        '

        ' Calculer la taille dun pixels logique pour le graphe    

        Quel_Rayon()


        ' Direct projection replaces points, fill, contours and gradients entirely, but the
        ' overlays after this block still apply.
        If Plot_Direct Then
            Trace_Projection_Directe()
        Else

            ' Data layers draw in this order: points, fill, contours, gradient, then velocity
            ' field, so each later layer paints over the earlier ones.
            If Plot_Points Then
                Trace_Points()
                ' The background domain is drawn after points, after fill, and once more after the
                ' whole block. With both modes on and the flag set, it is drawn three times and
                ' ends above every data layer.
                If Affiche_Domaine_Fond Then
                    Trace_Domaine_Fond()
                End If
            End If

            If Plot_Fill Then
                Trace_Fill()
                If Affiche_Domaine_Fond Then
                    Trace_Domaine_Fond()
                End If
            End If

            If Plot_Contour Then
                Trace_Niveaux()
            End If

            If grad_plot_gradient Is Nothing Then
                grad_plot_gradient = False
            End If

            If grad_plot_gradient Then
                Trace_Gradient()
            End If

            If grad_velo_field Then
                Trace_Gradient_velocity_field()
            End If
        End If

        If Affiche_Domaine_Fond Then
            Trace_Domaine_Fond()
        End If


        ' Max/min labels, color bar, components, cases and axes follow the data layers so they
        ' stay visible above them.
        If Affiche_Max_Min Then Trace_Min_Max()

        If Affiche_Colorbar Then Trace_Colorbar()

        ' Besides Plot_Composantes, at least one of the name, points or symbol display flags must
        ' be on, or nothing is drawn for components.
        If (Plot_Composantes) And (Affiche_Composantes_Nom Or Affiche_Composantes_Points Or Affiche_Composantes_Symbol) Then

            Trace_Composantes()

        End If
        ' Trace_Cases runs on every call, whatever the flags are.
        Trace_Cases()
        If Affiche_Axes Then Trace_Repere()


        If Affiche_Message Then

            Trace_Texte()

            ' Clearing the flag makes the message appear on this one redraw only, so it must be
            ' set again to show it next time.
            Affiche_Message = False

        End If


        ' When FULLVERSION is False, Trace_le_fond runs last and so draws over everything else.
        If Not FULLVERSION Then
            Trace_le_fond()
        End If


    End Sub

End Class
'
