' Builds boundary maps from the loaded EBSD data, adds them to the shared listmap, and defines
' LAYER, which holds one map layer's values, colors and image. Each Bound method follows the same
' order: compute disorientation data if ttheta is still Nothing, apply boundary exclusion when any
' exclusion checkbox is ticked, remove the previous map of its kind from listmap, build a new MAP
' that writes a PNG named from FileSansExt, then add that map to listmap. The partial-boundary
' method can also run grain detection and split the boundaries, then uses the split fractions to
' retitle the partial map.
Imports System.Math
Imports System.Drawing.Imaging
Imports HDF.PInvoke
Imports PureHDF
Imports PureHDF.Selections
Imports TORVATRO.EBSD

Partial Public Class EBSD
    Implements System.ICloneable


    ''' <summary>
    ''' Groups three Euler angles, a position, a tilt angle with its axis, three rotation components
    ''' and a rotation direction. Every field is Single except Rot_Dir, which is text.
    ''' </summary>
    Structure REF_SYSTEM
        Dim Euler1 As Single
        Dim Euler2 As Single
        Dim Euler3 As Single
        Dim PosX As Single
        Dim PosY As Single
        Dim PosZ As Single
        Dim Tilt_Angle As Single
        Dim Tilt_Axis_X As Single
        Dim Tilt_Axis_Y As Single
        Dim Tilt_Axis_Z As Single
        Dim Rot_X As Single
        Dim Rot_Y As Single
        Dim Rot_Z As Single
        Dim Rot_Dir As String
    End Structure

    ''' <summary>
    ''' Holds a path record: a cumulative disorientation, a node count, the node indices, a marked
    ''' flag per node and a success flag.
    ''' </summary>
    Structure un_chemin
        Dim Cumul_Deso As Single
        Dim nb_noeud As Integer
        Dim les_noeuds() As Integer
        Dim noeuds_marques() As Boolean
        Dim ok_chemin As Boolean
    End Structure

#Region "Boundary"

    Public Sub Bound_EBSD(minbound As Single, maxbound As Single, colortype As String, backgroungmap As String, thickness As Integer, nonindex As Boolean, phascol As Boolean, quelphase As Integer, phlacol As Color)
        ' desoaxecarte runs only while ttheta is Nothing, so data that already exists is reused by
        ' later boundary maps.
        If lo_EBSD.ttheta Is Nothing Then lo_EBSD.desoaxecarte(True)

        ' Exclusion is applied before MAP is created, so the map is drawn after it has run.
        If (EBSD_Interface.CB_Ex_1.Checked = True Or EBSD_Interface.CB_Ex_2.Checked = True Or EBSD_Interface.CB_Ex_3.Checked = True) Then
            Public_Functions.excludebound()
        End If

        ' fichier image
        listmap.Remove(map_BOUND)
        ' At most the first 8 characters of FileSansExt go into the image file name, before any
        ' map is built.
        Dim fichier1 As String = DirName_TORVATRO & "\BOUNDARIES " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"
        ' The previous map_BOUND was removed from listmap just above, so listmap keeps only the
        ' newest boundary map of this kind.
        map_BOUND = New MAP
        map_BOUND.faitunemapbound(minbound, maxbound, colortype, backgroungmap, thickness, nonindex, phascol, quelphase, phlacol, lo_EBSD.ifois, fichier1, True)

        map_BOUND.unite = "°"
        map_BOUND.titre = "Boundaries Map"
        map_BOUND.COMMENTAIRE = "The boundaries are colored according their disorientation"
        listmap.Add(map_BOUND)

    End Sub

    Public Sub Boundpar_EBSD(minbound As Single, maxbound As Single, ax_u As Single, ax_v As Single, ax_w As Single, ax_tol As Single, colortype As String, backgroungmap As String, thickness As Integer, nonindex As Boolean, phascol As Boolean, quelphase As Integer, phlacol As Color)
        If lo_EBSD.ttheta Is Nothing Then lo_EBSD.desoaxecarte(True)

        If (EBSD_Interface.CB_Ex_1.Checked = True Or EBSD_Interface.CB_Ex_2.Checked = True Or EBSD_Interface.CB_Ex_3.Checked = True) Then
            Public_Functions.excludebound()
        End If

        ' fichier image
        listmap.Remove(map_BOUNDPAR)
        ' The name uses the same eight-character limit as BOUNDARIES, with the BOUND_PARTI prefix.
        Dim fichier2 As String = DirName_TORVATRO & "\BOUND_PARTI " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"
        '------------------------
        ' ecritures des données et trace des lignes de joints de grains
        '------------------------
        map_BOUNDPAR = New MAP
        map_BOUNDPAR.faitunemapboundpar(minbound, maxbound, ax_u, ax_v, ax_w, ax_tol, colortype, backgroungmap, thickness, nonindex, phascol, quelphase, phlacol, lo_EBSD.ifois, fichier2, True)
        map_BOUNDPAR.unite = "°"
        listmap.Add(map_BOUNDPAR)

        If EBSD_Interface.CB_split_coherent.Checked Then
            If EBSD_Interface.CB_split_coherent.Checked Then
                ' Grain detection runs only when GrSize is Nothing, and I_Step_G is reset to 0
                ' first so the step count starts over.
                If GrSize Is Nothing Then
                    'Detect grains
                    Dim grain_d As New Grain_Detection
                    I_Step_G = 0
                    grain_d.detectgr(False, True, False, True)
                End If
                ' ReDim without Preserve clears lecouple_bound and sizes it to the pixel grid with
                ' two entries per pixel, indices 0 and 1.
                ReDim lecouple_bound(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1, 1)
                I_Step_G = I_Step_G + 1  'Laisser IMPERATIVEMENT
                ' normalbound receives the incremented step, so it runs as the step after any
                ' grain detection above.
                EBSD_Interface.normalbound(I_Step_G, N_Step_G, False)
            End If

            ' fichier image
            listmap.Remove(map_BOUNDPAR_SPLIT)
            Dim fichier4 As String = DirName_TORVATRO & "\BOUND_SPLIT " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"
            '------------------------
            ' ecritures des données et trace des lignes de joints de grains
            '------------------------
            map_BOUNDPAR_SPLIT = New MAP
            map_BOUNDPAR_SPLIT.faitunemapboundparsplit(minbound, maxbound, ax_u, ax_v, ax_w, ax_tol, colortype, backgroungmap, thickness, nonindex, phascol, quelphase, phlacol, lo_EBSD.ifois, fichier4, True)
            map_BOUNDPAR_SPLIT.unite = ""
            listmap.Add(map_BOUNDPAR_SPLIT)
            ' The title is set only after the split map exists, because it reads that map's
            ' fractions; for example, 0.1234 coherent plus 0.2 incoherent gives 32.34, rounded to
            ' 32.3%.
            map_BOUNDPAR.titre = _sigmaG & EBSD_Interface.nom_csl & " | " & Math.Round((map_BOUNDPAR_SPLIT.frac_coherent + map_BOUNDPAR_SPLIT.frac_incoherent) * 100, 1).ToString & "%"

        End If

    End Sub

    ''' <summary>
    ''' Unlike the other two methods, this one takes no disorientation bounds and passes none to
    ''' faitunemapboundcol.
    ''' </summary>
    Public Sub Boundcolor_EBSD(backgroungmap As String, thickness As Integer, nonindex As Boolean, phascol As Boolean, quelphase As Integer, phlacol As Color)
        If lo_EBSD.ttheta Is Nothing Then lo_EBSD.desoaxecarte(True)

        If (EBSD_Interface.CB_Ex_1.Checked = True Or EBSD_Interface.CB_Ex_2.Checked = True Or EBSD_Interface.CB_Ex_3.Checked = True) Then
            Public_Functions.excludebound()
        End If

        ' fichier image
        listmap.Remove(map_BOUNDCOL)
        Dim fichier1 As String = DirName_TORVATRO & "\COLOR_BOUNDARIES " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"
        map_BOUNDCOL = New MAP
        map_BOUNDCOL.faitunemapboundcol(backgroungmap, thickness, nonindex, phascol, quelphase, phlacol, lo_EBSD.ifois, fichier1, True)
        map_BOUNDCOL.unite = "°"
        map_BOUNDCOL.titre = "Custom Colored Boundaries Map"
        map_BOUNDCOL.COMMENTAIRE = "The boundaries are colored the range of disorientation"
        listmap.Add(map_BOUNDCOL)

    End Sub


#End Region

#Region "Layer"


#End Region

End Class


Public Class LAYER
    ' une couche de données associées à une carte

    Public leMin As Single
    Public leMax As Single
    Public leMinABS As Single
    Public leMaxABS As Single
    Public lacouleur As Color
    Public lamoy As Single
    Public limage As Bitmap
    Public colorbartype As String
    Public nommap As String
    Public progression_type As String
    ''' <summary>
    ''' The layer data can be kept as a grid of numbers, of text or of colors.
    ''' </summary>
    Public lesdonneesdelayer(,) As Single
    Public lesdonneesdelayer2(,) As String
    Public lescouleurdelayer(,) As Color
    Public unite As String
    Public scale_couleurs() As Color
    Public scale_intervals() As Single

    Public titre As String
    Public legendetype As String
    Public commentaire As String
    Public legraphic As Graphics

    ' Releases the layer's Graphics and image, before the layer is replaced.
    Public Sub libere()
        ' The Graphics is disposed before the bitmap it may draw on; neither field is set to
        ' Nothing afterward.
        If legraphic IsNot Nothing Then legraphic.Dispose()
        If limage IsNot Nothing Then limage.Dispose()
    End Sub

End Class
