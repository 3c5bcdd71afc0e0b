Imports Accord.Imaging.Filters
Imports Accord.Video
Imports Accord.Video.DirectShow
Imports System.Drawing.Imaging 'Cette bibliothèque, qui est importée dans les projets VB.NET en Visual Studio, définit un certain nombre de classes et de véritables structures qui fournissent une fonctionnalité graphique GDI plus pour les applications .NET.

Partial Public Class Microscope_Optique
    Inherits System.Windows.Forms.Form

    Private myPen_rect As Pen = New Pen(Color.GreenYellow, 2)
    Private FS_Intersepts As Font = New Font("Arial", 11, FontStyle.Bold)         'Declaration de la font pour l'ecriture des résultats dans l'image
    Private Camera_Running As Boolean = False
    Dim i_compteur As Integer = 0
    Dim nbzoomcount As Integer = 0
    Dim nbclick As Integer = 0
    ''' <summary>
    ''' A bound of 11 gives 12 entries, with indexes 0 to 11.
    ''' </summary>
    Private Nb_Intersec(11) As Integer 'Tableau du nombre d'intersections pour chaque X.
    Private Lg_Intersec(11) As Single 'Tableau de longueur d'intersections pour chaque X.
    Dim Facteur_Joints As Single = 1

    ''' <summary>
    ''' All six high-pass kernels have entries that sum to 1 (3x3 light: 1-2+1-2+5-2+1-2+1 = 1). A
    ''' flat area keeps its value and only edges are boosted. Keep that sum when editing one.
    ''' </summary>
    Public Kernel_HighPass_3x3_ligth(,) As Integer =
           {{1, -2, 1},
            {-2, 5, -2},
            {1, -2, 1}}

    Public Kernel_HighPass_3x3_Medium(,) As Integer =
           {{0, -1, 0},
            {-1, 5, -1},
            {0, -1, 0}}

    Public Kernel_HighPass_3x3_Heavy(,) As Integer =
           {{-1, -1, -1},
            {-1, 9, -1},
            {-1, -1, -1}}

    Public Kernel_HighPass_5x5_ligth(,) As Integer =
            {{-1, 0, 1, 0, -1},
             {0, 3, -6, 3, 0},
             {1, -6, 13, -6, 1},
             {0, 3, -6, 3, 0},
             {-1, 0, 1, 0, -1}}

    Public Kernel_HighPass_5x5_Medium(,) As Integer =
           {{0, -1, 2, -1, 0},
            {-1, 3, -8, 3, -1},
            {2, -8, 21, -8, 2},
            {-1, 3, -8, 3, -1},
            {0, -1, 2, -1, 0}}

    Public Kernel_HighPass_5x5_Heavy(,) As Integer =
            {{0, -1, 1, -1, 0},
             {-1, 2, -4, 2, -1},
             {1, -4, 13, -4, 1},
             {-1, 2, -4, 2, -1},
             {0, -1, 1, -1, 0}}

    Public Kernel_HighPass_7x7_ligth(,) As Integer =
            {{0, -1, 1, -2, 1, -1, 0},
             {-1, 4, -6, 9, -6, 4, -1},
             {1, -6, 13, -25, 13, -6, 1},
             {-2, 9, -25, 53, -25, 9, -2},
             {1, -6, 13, -25, 13, -6, 1},
             {-1, 4, -6, 9, -6, 4, -1},
             {0, -1, 1, -2, 1, -1, 0}}

    Public Kernel_HighPass_7x7_Medium(,) As Integer =
           {{0, -1, 0, -1, 0, -1, 0},
            {-1, 2, -3, 5, -3, 2, -1},
            {0, -3, 8, -30, 8, -3, 0},
            {-1, 5, -30, 97, -30, 5, -1},
            {0, -3, 8, -30, 8, -3, 0},
            {-1, 2, -3, 5, -3, 2, -1},
            {0, -1, 0, -1, 0, -1, 0}}

    Public Kernel_HighPass_7x7_Heavy(,) As Integer =
           {{0, -1, 0, -2, 0, -1, 0},
            {-1, 1, -3, 2, -3, 1, -1},
            {0, -3, 3, -7, 3, -3, 0},
            {-2, 2, -7, 45, -7, 2, -2},
            {0, -3, 3, -7, 3, -3, 0},
            {-1, 1, -3, 2, -3, 1, -1},
            {0, -1, 0, -2, 0, -1, 0}}

    ''' <summary>
    ''' For the low-pass kernels, dividing by the entry sum keeps brightness. The sums are 16, 10
    ''' and 9 for 3x3, then 60, 160 and 25 for 5x5, then 569, 120 and 49 for 7x7. Sizes stay odd so
    ''' each kernel has a centre pixel.
    ''' </summary>
    Public Kernel_LowPass_3x3_ligth(,) As Integer =
           {{1, 2, 1},
            {2, 4, 2},
            {1, 2, 1}}

    Public Kernel_LowPass_3x3_Medium(,) As Integer =
           {{1, 1, 1},
            {1, 2, 1},
            {1, 1, 1}}

    Public Kernel_LowPass_3x3_Heavy(,) As Integer =
           {{1, 1, 1},
            {1, 1, 1},
            {1, 1, 1}}

    Public Kernel_LowPass_5x5_ligth(,) As Integer =
           {{1, 1, 1, 1, 1},
            {1, 4, 4, 4, 1},
            {1, 4, 12, 4, 1},
            {1, 4, 4, 4, 1},
            {1, 1, 1, 1, 1}}

    Public Kernel_LowPass_5x5_Medium(,) As Integer =
           {{5, 5, 5, 5, 5},
            {5, 8, 8, 8, 5},
            {5, 8, 16, 8, 5},
            {5, 8, 8, 8, 5},
            {5, 5, 5, 5, 5}}

    Public Kernel_LowPass_5x5_Heavy(,) As Integer =
           {{1, 1, 1, 1, 1},
            {1, 1, 1, 1, 1},
            {1, 1, 1, 1, 1},
            {1, 1, 1, 1, 1},
            {1, 1, 1, 1, 1}}

    Public Kernel_LowPass_7x7_ligth(,) As Integer =
           {{2, 2, 2, 2, 2, 2, 2},
            {2, 9, 9, 9, 9, 9, 2},
            {2, 9, 24, 24, 24, 9, 2},
            {2, 9, 24, 192, 24, 9, 2},
            {2, 9, 24, 24, 24, 9, 2},
            {2, 9, 9, 9, 9, 9, 2},
            {2, 2, 2, 2, 2, 2, 2}}

    Public Kernel_LowPass_7x7_Medium(,) As Integer =
           {{1, 1, 1, 1, 1, 1, 1},
            {1, 2, 2, 2, 2, 2, 1},
            {1, 2, 4, 4, 4, 2, 1},
            {1, 2, 4, 32, 4, 2, 1},
            {1, 2, 4, 4, 4, 2, 1},
            {1, 2, 2, 2, 2, 2, 1},
            {1, 1, 1, 1, 1, 1, 1}}

    Public Kernel_LowPass_7x7_Heavy(,) As Integer =
           {{1, 1, 1, 1, 1, 1, 1},
            {1, 1, 1, 1, 1, 1, 1},
            {1, 1, 1, 1, 1, 1, 1},
            {1, 1, 1, 1, 1, 1, 1},
            {1, 1, 1, 1, 1, 1, 1},
            {1, 1, 1, 1, 1, 1, 1},
            {1, 1, 1, 1, 1, 1, 1}}

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        ' The Closing handler also calls CameraStop, so on this path it runs twice and has to
        ' accept a repeated call.
        CameraStop()
        lo_OPTI = Nothing
        If My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated = True Then
            instantgraph.Close()
        End If
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub
#Region "Btn_Small_Maxi_Click"
    Private leresize As Boolean = False
    ''' <summary>
    ''' leresize flips on every click, whatever size the form has, so the next click always takes
    ''' the other branch.
    ''' </summary>
    Private Sub Btn_Small_maxi_Click(sender As Object, e As EventArgs)
        Dim evscreen = Screen.FromControl(Me)
        Dim largeur, hauteur As Integer
        If leresize = False Then
            largeur = evscreen.WorkingArea.Width 'Zone "utile" ecran, ie. sans la barre des taches
            hauteur = evscreen.WorkingArea.Height
            Me.Location = evscreen.Bounds.Location  'Location, pour retouner en haut, à gauche de l'ecran
            Me.Height = hauteur 'Affecte la taille de la form a l'ecran
            Me.Width = largeur
            leresize = True
        Else
            hauteur = Screen.FromControl(Me).Bounds.Size.Height  'Récupére la taille de l'ecran
            largeur = Screen.FromControl(Me).Bounds.Size.Width  'Récupére la taille de l'ecran
            ' This compares against the full screen height, not the working area. With a 1080
            ' screen and a 40 px taskbar, a filled height of 1040 differs by 40, under 80, so the
            ' form shrinks to 940 and moves 40 px in. A form resized by hand outside that gap
            ' keeps its size, but the flag still resets.
            If Math.Abs(Me.Height - hauteur) < 80 Then
                Me.Height = Me.Height - 100
                Me.Width = Me.Width - 100
                Me.Location = New Point(evscreen.Bounds.Location.X + 40, evscreen.Bounds.Location.Y + 40)
            End If

            leresize = False

        End If
        PictureBox1.Size = Panel_Image.Size
    End Sub

    'Resize de la forme
    Dim newpoint As Point = New Point
    Dim newsize As Size = New Size
    ' Déclarer les tailles minimales de la forme
    Dim leMinW As Integer = 900
    Dim leMinH As Integer = 800

    'Le déplacement de la souris à l'interieur du bouton provoque cet evènemnt (a chaque pixel franchit)

    Private Sub btn_resize_MouseMove(sender As Object, e As MouseEventArgs)   'MouseEventArgs permet de definir le type de bouton utiliser Left, Droit ou Milieu
        If e.Button = MouseButtons.Left Then 'Si on enfonce le bouton gauche de la souris 
            newpoint = Control.MousePosition ' MousePosition déplacement à l'interieur du bouton
            ' The new size is the cursor's screen position minus the form's top-left, so the
            ' form's bottom-right corner follows the cursor.
            Me.Size = New Size(Math.Max(newpoint.X - Me.Location.X, leMinW), Math.Max(newpoint.Y - Me.Location.Y, leMinH)) 'Met à jour la taille du formulaire, à chaque mouvement de la souris
        End If
    End Sub
    'Le relachement du bouton provoque cet evènemnt
    Private Sub btn_resize_MouseUp(sender As Object, e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then 'Si on relache le bouton gauche de la souris 
            newpoint = Control.MousePosition ' MousePosition déplacement à l'interieur du bouton
            Me.Size = New Size(Math.Max(newpoint.X - Me.Location.X, leMinW), Math.Max(newpoint.Y - Me.Location.Y, leMinH)) 'Met à jour la taille du formulaire
        End If
    End Sub

    'Le déplacement de la forme

    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs)
        ' Mesure la distance entre mouse et la form
        leX = Control.MousePosition.X - Me.Location.X
        ' Storing the cursor offset inside the form keeps the grab point fixed. Grabbing at (50,
        ' 10) and moving the cursor to (550, 310) puts the form at (500, 300).
        leY = Control.MousePosition.Y - Me.Location.Y
    End Sub
    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs)
        ' leX and leY come from the last MouseDown and start at 0, so without one the form's
        ' top-left jumps to the cursor.
        If e.Button = MouseButtons.Left Then
            ' Déplace la form, par rapport à la souris
            newpoint = Control.MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub

    'Le formulaire est redimensionné ou agrandi
    Private Sub Microscope_Optique_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Call resize_bouton_menu(FlowLayoutPanel10, 0, 3000)

        PictureBox1.Width = Panel_Image.Width
        PictureBox1.Height = Panel_Image.Height
        ' image_actuelle is Nothing before any image is set and after Closing, so redraw can
        ' receive Nothing here.
        redraw(image_actuelle)
    End Sub

    Private Sub Microscope_Optique_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        PictureBox1.Width = Panel_Image.Width
        PictureBox1.Height = Panel_Image.Height
        redraw(image_actuelle)
    End Sub

    ''' <summary>
    ''' This handles the Closing event, which also fires from Me.Close in the exit button.
    ''' </summary>
    Private Sub Microscope_Optique_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        CameraStop()
        lo_OPTI = Nothing
        image_actuelle = Nothing
    End Sub
#End Region

End Class
