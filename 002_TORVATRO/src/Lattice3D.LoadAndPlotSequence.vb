' Loads the current crystal phase when the form opens, expands each listed atom into its
' symmetry-equivalent positions, and builds the WPF 3D scene shown in the form. The load handler
' reads the space-group, Wyckoff and element files first, then calls Relit_Param and sequenceplot,
' in that order. sequenceplot recreates every model group and a new Viewport3D from scratch, so
' each call replaces the whole displayed scene rather than adding to it.
Option Explicit On
Imports System.Windows.Media
Imports System.Windows.Media.Media3D
Imports System.Windows.Controls
Imports System.Windows.Markup
Imports System.Xml.Serialization
Imports System.Math

Partial Public Class Lattice3D
    Inherits System.Windows.Forms.Form

    Public WithEvents ElementHost1 As System.Windows.Forms.Integration.ElementHost

#Region "sequenceplot"




    Private Sub Lattice3D_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        EBSD_Interface.SaveUnitCellToPngToolStripMenuItem.Enabled = True
        EBSD_Interface.AddUnitCellToReportToolStripMenuItem.Enabled = True

        ComboBoxColoringProj.SelectedItem = ComboBoxColoringProj.Items(0)
        ' The view always starts on the first phase in lo_EBSD.les_phases, so that list must hold
        ' at least one phase.
        la_phase_courante = lo_EBSD.les_phases(0)

        read_space_groupe()
        Phases_IO.read_Wyckoff_ini(mypath & "\INI_FILE_TORVATRO_wyckoff.ini")
        Tableau_periodique.read_atome()

        Relit_Param()

        sequenceplot()

    End Sub
    Private Sub sequenceplot()

        ' Every group and visual is recreated here, so no object from an earlier plot is reused.
        cube = New Model3DGroup
        tole = New Model3DGroup
        myModelVisual3D = New ModelVisual3D
        myModelVisual3D_tole = New ModelVisual3D
        axeX = New Model3DGroup
        axeY = New Model3DGroup
        axeZ = New Model3DGroup
        myModelVisual3D_axeX = New ModelVisual3D
        myModelVisual3D_axeY = New ModelVisual3D
        myModelVisual3D_axeZ = New ModelVisual3D
        paxeX = New Model3DGroup
        paxeY = New Model3DGroup
        paxeZ = New Model3DGroup
        myModelVisual3D_paxeX = New ModelVisual3D
        myModelVisual3D_paxeY = New ModelVisual3D
        myModelVisual3D_paxeZ = New ModelVisual3D

        atomes = New Model3DGroup
        myModelVisual3D_atomes = New ModelVisual3D

        arrete1 = New Model3DGroup
        myModelVisual3D_arrete1 = New ModelVisual3D


        ' A fresh viewport is built on each call; assigning it to UserControl11 at the end swaps
        ' out the previous scene as a whole.
        myViewport3D = New Viewport3D

        ' The symmetry matrices of the current phase are stored in slot 0 of LesMatSyms.
        LesMatSyms(0) = matrices_de_sym(la_phase_courante)
        init_tole()

        ' All shafts start at the corner (-X_tole/2, -Y_tole/2, -Z_tole/2), and every length
        ' scales with X_tole. The X and Z shafts are 1.1 times X_tole and the Y shaft is 0.25
        ' times; X_tole = 10 gives lengths 11, 2.5 and 11.
        axeX = cylindre("X", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 1.1, 0.1, 0.1, 15, 255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)
        axeY = cylindre("Y", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 0.25, 0.1, 0.1, 15, 255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)
        axeZ = cylindre("Z", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 1.1, 0.1, 0.1, 15, 255, Colors.Red.R, Colors.Red.G, Colors.Red.B)

        ' Each tip is offset along its axis by the same length as its shaft, so it begins where
        ' the shaft ends. With X_tole = 10, the X tip starts at -5 + 11 = 6 and is 1 long.
        paxeX = cylindre("X", -X_tole / 2 + X_tole * 1.1, -Y_tole / 2, -Z_tole / 2, X_tole * 0.1, 0.25, 0, 15, 255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)
        paxeY = cylindre("Y", -X_tole / 2, -Y_tole / 2 + X_tole * 0.25, -Z_tole / 2, X_tole * 0.1, 0.25, 0, 15, 255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)
        paxeZ = cylindre("Z", -X_tole / 2, -Y_tole / 2, -Z_tole / 2 + X_tole * 1.1, X_tole * 0.1, 0.25, 0, 15, 255, Colors.Red.R, Colors.Red.G, Colors.Red.B)


        titi()


        ' When the box is unticked, the atomes group stays empty but is still added to the
        ' viewport below.
        If CB_ShowAtoms.Checked Then
            Trace_Atomes()
        End If

        init_camera_light()

        myModelVisual3D.Content = cube
        myViewport3D.Children.Add(myModelVisual3D)

        myModelVisual3D_atomes.Content = atomes
        myViewport3D.Children.Add(myModelVisual3D_atomes)

        myModelVisual3D_tole.Content = tole
        myViewport3D.Children.Add(myModelVisual3D_tole)

        myModelVisual3D_axeX.Content = axeX
        myViewport3D.Children.Add(myModelVisual3D_axeX)
        myModelVisual3D_axeY.Content = axeY
        myViewport3D.Children.Add(myModelVisual3D_axeY)
        myModelVisual3D_axeZ.Content = axeZ
        myViewport3D.Children.Add(myModelVisual3D_axeZ)

        myModelVisual3D_paxeX.Content = paxeX
        myViewport3D.Children.Add(myModelVisual3D_paxeX)
        myModelVisual3D_paxeY.Content = paxeY
        myViewport3D.Children.Add(myModelVisual3D_paxeY)
        myModelVisual3D_paxeZ.Content = paxeZ
        myViewport3D.Children.Add(myModelVisual3D_paxeZ)

        myModelVisual3D_arrete1.Content = arrete1
        myViewport3D.Children.Add(myModelVisual3D_arrete1)

        UserControl11.Content = myViewport3D


    End Sub

#End Region


#Region "lecture_cif"

    ''' <summary>
    ''' Reduces each atom of the current phase into the unit cell and finds its Wyckoff site in the
    ''' table for its space group. It then fills row i of Atom_Coord_X/Y/Z with one column per
    ''' equivalent position.
    ''' </summary>
    Private Sub Relit_Param()
        ' This local shadows the module field of the same name, so setting it to Nothing at the
        ' end clears only the local.
        Dim la_phase_courante As Structure_Phase
        Dim temp(3) As Single
        Dim Matsym(3, 3) As Single
        Dim Coord_atome As Point3D
        Dim i_wyck As Integer

        la_phase_courante = ModulepublicDeclarations.la_phase_courante

        ' Each atom gets columns 0 to 198, so a site can hold up to 199 positions. Columns beyond
        ' a site's multiplicity stay zero.
        ReDim Atom_Coord_X(la_phase_courante.NbAtome - 1, 198)
        ReDim Atom_Coord_Y(la_phase_courante.NbAtome - 1, 198)
        ReDim Atom_Coord_Z(la_phase_courante.NbAtome - 1, 198)

        ReDim Atoms_Selected(la_phase_courante.NbAtome - 1)
        For i As Integer = 0 To la_phase_courante.NbAtome - 1

            Atoms_Selected(i) = Phases_Definition.Z_from_Symbol(la_phase_courante.symbol(i))

            ' Int rounds down, so subtracting it maps any coordinate into [0,1). For example,
            ' -0.25 becomes -0.25 - (-1) = 0.75.
            temp(0) = la_phase_courante.Coord_X(i) - Int(la_phase_courante.Coord_X(i))
            temp(1) = la_phase_courante.Coord_Y(i) - Int(la_phase_courante.Coord_Y(i))
            temp(2) = la_phase_courante.Coord_Z(i) - Int(la_phase_courante.Coord_Z(i))
            ' The fourth component is set to 1 so the 4x4 matrix from Decortique_sym can also
            ' apply a translation.
            temp(3) = 1
            i_wyck = -1
            ' Spatial_Grp counts from 1, hence the -1. A site matches when the joined multiplicity
            ' and letter text agree, for example 4 and a giving 4a, and the first match wins.
            For running As Integer = 0 To Le_Wyck(la_phase_courante.Spatial_Grp - 1).Nb_Wyck - 1
                If la_phase_courante.wyckoff_multi(i).ToString + la_phase_courante.wyckoff_letter(i) = Le_Wyck(la_phase_courante.Spatial_Grp - 1).Multi(running).ToString + Le_Wyck(la_phase_courante.Spatial_Grp - 1).letter(running) Then
                    i_wyck = running
                    Exit For
                End If
            Next
            ' An unmatched atom is skipped after the message. Its row keeps zero coordinates, and
            ' later atoms are still processed.
            If i_wyck < 0 Then
                MsgBox("Wyckoff notation not found!")
                Continue For
            Else
                la_phase_courante.wyckoff_multi(i) = Le_Wyck(la_phase_courante.Spatial_Grp - 1).Multi(i_wyck) 'so we left the good wyckoff multi even if the affect programm reorder it...
            End If
            'coordonné

            Atom_Coord_X(i, 0) = temp(0)
            Atom_Coord_Y(i, 0) = temp(1)
            Atom_Coord_Z(i, 0) = temp(2)


            ' Column 0 holds the reduced input position. Operators 1 to Multi-1 of the matched
            ' site produce the rest, so multiplicity 4 fills columns 1 to 3 from Txt(1) to Txt(3),
            ' each reduced into the cell like temp.
            For i_mat As Integer = 1 To Le_Wyck(la_phase_courante.Spatial_Grp - 1).Multi(i_wyck) - 1
                Matsym = Decortique_sym(Le_Wyck(la_phase_courante.Spatial_Grp - 1).Equi(i_wyck).Txt(i_mat))
                Coord_atome = Produit_Matrice_Vecteur(Matsym, temp)
                Atom_Coord_X(i, i_mat) = Coord_atome.X - Int(Coord_atome.X)
                Atom_Coord_Y(i, i_mat) = Coord_atome.Y - Int(Coord_atome.Y)
                Atom_Coord_Z(i, i_mat) = Coord_atome.Z - Int(Coord_atome.Z)
            Next

        Next
        la_phase_courante = Nothing

    End Sub


#End Region

End Class
