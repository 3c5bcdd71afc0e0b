' Keeps the map tab of the HR_EBSD form in step with its state fields: it redraws the map picture
' box with the analyzed area and grain reference markers, and sets the buttons, numeric fields and
' labels of the area-selection and reference panels. Each event handler writes the user's choice
' into a form field (string codes such as ALL_, LIST, CRIT, RECT, FREE for TAB_Map_Area_Method and
' AUTO, CUST, UNIQ for TAB_Map_Refs_Method), then calls the Update_GUI routines to refresh the
' panels and the picture box. The shared EventsOn flag is cleared while code sets control values,
' and every handler here returns at once when it is False, so programmatic changes do not re-enter
' the handlers.
Option Explicit On
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Drawing.Drawing2D

Partial Public Class HR_EBSD
    Inherits Form

#Region "TAB MAP"
#Region "Map - Update_GUI"
    ''' <summary>
    ''' Redraws the map overlays. Refresh repaints the control first, which wipes earlier overlay
    ''' drawings; the overlays are then drawn straight onto a Graphics from CreateGraphics, so they
    ''' are not persistent and are lost on the next repaint. The drawing order is analyzed area,
    ''' then grain reference markers, then the CUST/UNIQ plot.
    ''' </summary>
    Private Sub TAB_Map___Update_GUI___PB_Map(Optional refresh_map As Boolean = False)
        Dim G As Graphics
        PB_TAB_Map.Refresh()
        G = PB_TAB_Map.CreateGraphics()

        ' The image is re-zoomed and re-aligned only when refresh_map is True; every call in this
        ' file omits the argument, so they only redraw the overlays.
        If refresh_map Then PicBox___Image_Zoom_and_TopLeftAlignment(PB_TAB_Map, CurrentMap.limage, InterpolationMode.HighQualityBilinear)

        If TAB_Map_PlotArea Then Call TAB_Map___AnalyzedArea___Plot()
        If TAB_Map_PlotRef Then
            ' Only "CUST" uses the custom reference table; any other method code, including AUTO
            ' and UNIQ, plots Grain_Ref_Default.
            Select Case TAB_Map_Refs_Method
                Case "CUST"
                    Call TAB_Map___PlotRefs___Grains(G, Grain_Ref_Custom, TAB_Map_PlotRef_Custom_Disp, TAB_Map_PlotRef_Custom_Color)
                    ' Custom mode also hatches the grain currently being edited
                    ' (TAB_Map_Refs_Cust_GrID). Nothing is passed where a Graphics object would
                    ' go.
                    Call TAB_Map___AnalyzedArea___Hachure_les_Grains_de_la_Liste(Nothing, TAB_Map_Refs_Cust_GrID)

                Case Else
                    Call TAB_Map___PlotRefs___Grains(G, Grain_Ref_Default, TAB_Map_PlotRef_Default_Disp, TAB_Map_PlotRef_Custom_Color)

            End Select
        End If

        ' The CUST/UNIQ plot is skipped while a grain-list or free-shape selection is in progress.
        If Not (TAB_Map_Area_GrainList_SelectionEnCours Or TAB_Map_Area_FreeShape_SelectionEnCours) Then Call TAB_Map___PlotRefs___CUST_or_UNIQ()
        ' G is created on every call, so it is disposed here after all the drawing helpers have
        ' used it.
        G.Dispose()

    End Sub
    Private Sub TAB_Map___Update_GUI___ListView()
        Call TAB_Map___Create_ListView()
    End Sub

    ''' <summary>
    ''' The buttons have three states: list defined (Edit and Clear enabled, Start/End disabled and
    ''' green "Grains Selected"), selection in progress (Select All, Unselect All and End
    ''' Selection), and idle (only Start Selection enabled). With TB_only, the buttons are left as
    ''' they are and only the text box is rebuilt.
    ''' </summary>
    Private Sub TAB_Map___Update_GUI___Panel_Area_GrainList(Optional TB_only As Boolean = False)
        ' UpdateON is always True, so the nested test below matches the Case True branch exactly.
        Dim UpdateON As Boolean = True

        ' Turning events off stops the TextChanged handler from replacing the text written below
        ' with TAB_Map_Area_GrainList_Text.
        EventsOn = False
        If Not TB_only Then
            If TAB_Map_Area_GrainList_IsDefined = True Then

                Btn_TAB_Map_Area_List_SelectAll.Enabled = True
                Btn_TAB_Map_Area_List_SelectAll.Text = "Edit"

                Btn_TAB_Map_Area_List_Clear.Enabled = True
                Btn_TAB_Map_Area_List_Clear.Text = "Clear"
                Btn_TAB_Map_Area_List_Clear.BackColor = Color_ATEXred
                Btn_TAB_Map_Area_List_Clear.ForeColor = Color_ATEXwhite

                Btn_TAB_Map_Area_List_StartEnd.Enabled = False
                Btn_TAB_Map_Area_List_StartEnd.Text = "Grains Selected"
                Btn_TAB_Map_Area_List_StartEnd.BackColor = Color_ATEXgreen
                Btn_TAB_Map_Area_List_StartEnd.ForeColor = Color_ATEXdkgray


            Else
                Select Case TAB_Map_Area_GrainList_SelectionEnCours
                    Case True
                        If TAB_Map_Area_GrainList_SelectionEnCours = UpdateON Then

                            Btn_TAB_Map_Area_List_SelectAll.Enabled = True
                            Btn_TAB_Map_Area_List_SelectAll.Text = "Select All"
                            Btn_TAB_Map_Area_List_SelectAll.BackColor = Color_ATEXblue
                            Btn_TAB_Map_Area_List_SelectAll.ForeColor = Color_ATEXwhite

                            Btn_TAB_Map_Area_List_Clear.Enabled = True
                            Btn_TAB_Map_Area_List_Clear.Text = "Unselect All"
                            Btn_TAB_Map_Area_List_Clear.BackColor = Color_ATEXblue
                            Btn_TAB_Map_Area_List_Clear.ForeColor = Color_ATEXwhite

                            Btn_TAB_Map_Area_List_StartEnd.Enabled = True
                            Btn_TAB_Map_Area_List_StartEnd.Text = "End Selection"
                            Btn_TAB_Map_Area_List_StartEnd.BackColor = Color_ATEXblue
                            Btn_TAB_Map_Area_List_StartEnd.ForeColor = Color_ATEXwhite

                        End If

                    Case False

                        Btn_TAB_Map_Area_List_StartEnd.Enabled = True
                        Btn_TAB_Map_Area_List_StartEnd.Text = "Start Selection"
                        Btn_TAB_Map_Area_List_StartEnd.BackColor = Color_ATEXblue
                        Btn_TAB_Map_Area_List_StartEnd.ForeColor = Color_ATEXwhite

                        Btn_TAB_Map_Area_List_SelectAll.Enabled = False
                        Btn_TAB_Map_Area_List_SelectAll.Text = "Edit"
                        Btn_TAB_Map_Area_List_SelectAll.BackColor = Color_ATEXltgray
                        Btn_TAB_Map_Area_List_SelectAll.ForeColor = Color_ATEXdkgray

                        Btn_TAB_Map_Area_List_Clear.Enabled = False
                        Btn_TAB_Map_Area_List_Clear.Text = "Clear"
                        Btn_TAB_Map_Area_List_Clear.BackColor = Color_ATEXltgray
                        Btn_TAB_Map_Area_List_Clear.ForeColor = Color_ATEXdkgray

                End Select
            End If
        End If

        ' Each ID is followed by ", " and the last two characters are then cut off. Example: list
        ' {3, 7} gives "3, 7, " (length 6), and Substring(0, 4) gives "3, 7". An empty list skips
        ' the Substring, which would fail with a negative length.
        Dim TextList As String = ""
        For i = 0 To TAB_Map_Area_GrainList.Count - 1
            TextList = TextList & CStr(TAB_Map_Area_GrainList(i)) & ", "
        Next
        If TextList <> "" Then
            TextList = TextList.Substring(0, Len(TextList) - 2)
        End If
        TB_TAB_Map_Area_List.Text = TextList

        EventsOn = True
    End Sub

#Region "Map - Update_GUI_Area"

    ''' <summary>
    ''' All threshold controls are hidden first, then only those for the current criterion are
    ''' shown. SMALLER/BIGGER_ show one threshold in a 25-pixel panel, and BETWEEN shows min and max
    ''' in a 50-pixel panel. Any other code leaves everything hidden and the height unchanged. The
    ''' combo box and numeric values are set with events off, so their handlers do not fire. The
    ''' grain list is then recomputed.
    ''' </summary>
    Private Sub TAB_Map___Update_GUI___Panel_Area_Crit_Opt()

        EventsOn = False

        ' Mise à jour de l'affichage
        NUD_TAB_Map_Area_Crit_Thr.Visible = False
        Lbl_TAB_Map_Area_Crit_Thr1.Visible = False
        Lbl_TAB_Map_Area_Crit_Thr2.Visible = False
        NUD_TAB_Map_Area_Crit_Max.Visible = False
        NUD_TAB_Map_Area_Crit_Min.Visible = False
        Lbl_TAB_Map_Area_Crit_Betw1.Visible = False
        Lbl_TAB_Map_Area_Crit_Betw2.Visible = False

        ' These seven-character codes must match the ones written by
        ' CBox_TAB_Map_Area_Crit_SelectedIndexChanged, including the trailing underscore in
        ' "BIGGER_".
        Select Case TAB_Map_Area_Crit

            Case "SMALLER", "BIGGER_"

                If TAB_Map_Area_Crit = "SMALLER" Then
                    CBox_TAB_Map_Area_Crit.SelectedItem = "Smaller"
                Else
                    CBox_TAB_Map_Area_Crit.SelectedItem = "Bigger"
                End If

                NUD_TAB_Map_Area_Crit_Thr.Visible = True
                Lbl_TAB_Map_Area_Crit_Thr1.Visible = True
                Lbl_TAB_Map_Area_Crit_Thr2.Visible = True

                ' NumericUpDown throws if the value is outside its Minimum..Maximum, so the stored
                ' threshold and bounds must fit the controls' ranges.
                NUD_TAB_Map_Area_Crit_Thr.Value = TAB_Map_Area_Crit_Thr
                Panel_TAB_Map_Area_Crit_Opt.Height = 25

            Case "BETWEEN"
                CBox_TAB_Map_Area_Crit.SelectedItem = "Between"
                NUD_TAB_Map_Area_Crit_Max.Visible = True
                NUD_TAB_Map_Area_Crit_Min.Visible = True
                Lbl_TAB_Map_Area_Crit_Betw1.Visible = True
                Lbl_TAB_Map_Area_Crit_Betw2.Visible = True

                NUD_TAB_Map_Area_Crit_Min.Value = TAB_Map_Area_Crit_Min
                NUD_TAB_Map_Area_Crit_Max.Value = TAB_Map_Area_Crit_Max

                Panel_TAB_Map_Area_Crit_Opt.Height = 50
        End Select

        ' Lancement de la fonction principale qui actualise les informations sur les grains (GUI et ListeView)
        Call TAB_Map___AnalyzedArea___Liste_des_Grains_CRITERION()

        EventsOn = True
    End Sub
    ''' <summary>
    ''' The state depends only on TAB_Map_Area_Free_IsDefined. When undefined, Start/Stop stays
    ''' enabled and its text follows whether drawing is in progress, while Clear and Edit are greyed
    ''' out. When defined, Start/Stop is locked as a green "Region Defined" and Clear and Edit
    ''' become active. Start/Stop's ForeColor is never set here.
    ''' </summary>
    Private Sub TAB_Map___Update_GUI___Panel_Area_Free_Opt()
        Dim UpdateON As Boolean = True

        EventsOn = False
        Select Case TAB_Map_Area_Free_IsDefined
            Case False
                Btn_TAB_Map_Area_Free_StartStop.Enabled = True
                Btn_TAB_Map_Area_Free_StartStop.BackColor = Color_ATEXblue
                If TAB_Map_Area_FreeShape_SelectionEnCours = True Then
                    Btn_TAB_Map_Area_Free_StartStop.Text = "End Selection"
                Else
                    Btn_TAB_Map_Area_Free_StartStop.Text = "Start Selection"
                End If

                Btn_TAB_Map_Area_Free_Clear.Enabled = False
                Btn_TAB_Map_Area_Free_Clear.BackColor = Color_ATEXltgray
                Btn_TAB_Map_Area_Free_Clear.ForeColor = Color_ATEXdkgray
                Btn_TAB_Map_Area_Free_Edit.Enabled = False
                Btn_TAB_Map_Area_Free_Edit.BackColor = Color_ATEXltgray
                Btn_TAB_Map_Area_Free_Edit.ForeColor = Color_ATEXdkgray


            Case True
                If TAB_Map_Area_Free_IsDefined = UpdateON Then

                    Btn_TAB_Map_Area_Free_StartStop.Enabled = False
                    Btn_TAB_Map_Area_Free_StartStop.BackColor = Color_ATEXgreen
                    Btn_TAB_Map_Area_Free_StartStop.Text = "Region Defined"
                    Btn_TAB_Map_Area_Free_Clear.Enabled = True
                    Btn_TAB_Map_Area_Free_Clear.BackColor = Color_ATEXred
                    Btn_TAB_Map_Area_Free_Clear.ForeColor = Color_ATEXwhite
                    Btn_TAB_Map_Area_Free_Edit.Enabled = True
                    Btn_TAB_Map_Area_Free_Edit.BackColor = Color_ATEXblue
                    Btn_TAB_Map_Area_Free_Edit.ForeColor = Color_ATEXwhite

                End If
        End Select
        EventsOn = True
    End Sub

#End Region

#Region "Map - Update_GUI_Refs"
    ''' <summary>
    ''' The reference pixel's linear index is computed row-major. Example: Map_NbpixX = 200, X = 5,
    ''' Y = 3 gives 3*200+5 = 605. A warning is shown if no pattern exists there (Kiku_ID = 0), or
    ''' if the pixel belongs to a different grain. The warnings do not block anything: the
    ''' coordinates are still pushed to the controls. X and Y must address a pixel inside the map
    ''' for the array lookups to succeed.
    ''' </summary>
    Private Sub TAB_Map___Update_GUI___Panel_Refs_Cust_Opt()
        EventsOn = False

        ' The warning is hidden first, so it stays visible only when a check fails on this call.
        Lbl_TAB_Map_Refs_Cust_Warning.Visible = False
        Kiku_LePix = TAB_Map_Refs_Cust_RefY * Map_NbpixX + TAB_Map_Refs_Cust_RefX
        If Kiku_ID(Kiku_LePix) = 0 Then
            Lbl_TAB_Map_Refs_Cust_Warning.Text = "/!\ No Pattern at this location."
            Lbl_TAB_Map_Refs_Cust_Warning.Visible = True
            Lbl_TAB_Map_Refs_Cust_Warning.Update()
        ElseIf Pix_GrainID(TAB_Map_Refs_Cust_RefX, TAB_Map_Refs_Cust_RefY) <> TAB_Map_Refs_Cust_GrID Then
            Lbl_TAB_Map_Refs_Cust_Warning.Text = "/!\ Reference out of the grain."
            Lbl_TAB_Map_Refs_Cust_Warning.Visible = True
            Lbl_TAB_Map_Refs_Cust_Warning.Update()
        End If

        If TAB_Map_Refs_ShowKiku_MouseMoveOn Then
            Lbl_TAB_Map_Refs_Cust_MouseMove.Text = "MouseMove On"
            Lbl_TAB_Map_Refs_Cust_MouseMove.ForeColor = Color_ATEXgreen
            Lbl_TAB_Map_Refs_Cust_MouseMove.Update()
        Else
            Lbl_TAB_Map_Refs_Cust_MouseMove.Text = "MouseMove Off"
            Lbl_TAB_Map_Refs_Cust_MouseMove.ForeColor = Color_ATEXred
            Lbl_TAB_Map_Refs_Cust_MouseMove.Update()
        End If

        If TAB_Map_ShowKiku_Apply Then Call TAB_Map___Update_GUI___Panel_ShowKiku___PictureBox(Kiku_LePix)

        ' Setting these values with events off keeps the GrID/RefX/RefY ValueChanged handlers from
        ' calling this routine again. Update forces an immediate repaint of each control.
        NUD_TAB_Map_Refs_Cust_GrID.Value = TAB_Map_Refs_Cust_GrID
        NUD_TAB_Map_Refs_Cust_GrID.Update()
        NUD_TAB_Map_Refs_Cust_RefX.Value = TAB_Map_Refs_Cust_RefX
        NUD_TAB_Map_Refs_Cust_RefX.Update()
        NUD_TAB_Map_Refs_Cust_RefY.Value = TAB_Map_Refs_Cust_RefY
        NUD_TAB_Map_Refs_Cust_RefY.Update()

        Dim Xdef = Grain_Ref_Default(TAB_Map_Refs_Cust_GrID).X
        Dim Ydef = Grain_Ref_Default(TAB_Map_Refs_Cust_GrID).Y
        Dim Xcust = Grain_Ref_Custom(TAB_Map_Refs_Cust_GrID).X
        Dim Ycust = Grain_Ref_Custom(TAB_Map_Refs_Cust_GrID).Y

        ' The status shows "Default" only when both coordinates match. Example: default (10, 4)
        ' and custom (10, 5) gives "Custom Ref."
        If Xdef = Xcust And Ydef = Ycust Then
            Lbl_TAB_Map_Refs_Cust_Status.Text = "Default Ref."
            Lbl_TAB_Map_Refs_Cust_Status.ForeColor = Color_ATEXblue
        Else
            Lbl_TAB_Map_Refs_Cust_Status.Text = "Custom Ref."
            Lbl_TAB_Map_Refs_Cust_Status.ForeColor = Color_ATEXgreen
        End If

        Btn_TAB_Map_Refs_Cust_Color.BackColor = TAB_Map_Refs_Cust_Color

        EventsOn = True
    End Sub
    ''' <summary>
    ''' The IncludeUnindexed option is usable only for the RECT and FREE area methods. For any other
    ''' method it is disabled and the flag is forced to False. A reference pixel without a pattern
    ''' is rejected with a message, and the coordinates fall back to those shown in the numeric
    ''' controls.
    ''' </summary>
    Private Sub TAB_Map___Update_GUI___Panel_Refs_Uniq_Opt()

        EventsOn = False

        Kiku_LePix = TAB_Map_Refs_Uniq_Y * Map_NbpixX + TAB_Map_Refs_Uniq_X

        Select Case TAB_Map_Area_Method

            Case "RECT", "FREE"
                CB_TAB_Map_Refs_Uniq_IncludeUnindexed.Enabled = True

            Case Else
                CB_TAB_Map_Refs_Uniq_IncludeUnindexed.Enabled = False
                TAB_Map_Refs_Uniq_IncludeUnindexed = False

        End Select

        If TAB_Map_Refs_Uniq_IncludeUnindexed Then
            CB_TAB_Map_Refs_Uniq_IncludeUnindexed.Checked = True
        Else
            CB_TAB_Map_Refs_Uniq_IncludeUnindexed.Checked = False
        End If

        If Kiku_ID(Kiku_LePix) = 0 Then
            MsgBox___OK("Impossible to set this reference. There is no pattern at this location.")
            ' The fallback coordinates are read from the numeric controls and the index is
            ' recomputed from them. The restored pixel is not checked again.
            TAB_Map_Refs_Uniq_X = NUD_TAB_Map_Refs_Uniq_X.Value
            TAB_Map_Refs_Uniq_Y = NUD_TAB_Map_Refs_Uniq_Y.Value
            Kiku_LePix = TAB_Map_Refs_Uniq_Y * Map_NbpixX + TAB_Map_Refs_Uniq_X
        End If
        If TAB_Map_ShowKiku_Apply Then Call TAB_Map___Update_GUI___Panel_ShowKiku___PictureBox(Kiku_LePix)

        NUD_TAB_Map_Refs_Uniq_X.Value = TAB_Map_Refs_Uniq_X
        NUD_TAB_Map_Refs_Uniq_X.Update()
        NUD_TAB_Map_Refs_Uniq_Y.Value = TAB_Map_Refs_Uniq_Y
        NUD_TAB_Map_Refs_Uniq_Y.Update()

        Btn_TAB_Map_Refs_Uniq_Color.BackColor = TAB_Map_Refs_Uniq_Color

        If TAB_Map_Refs_ShowKiku_MouseMoveOn Then
            Lbl_TAB_Map_Refs_Uniq_MouseMove.Text = "MouseMove On"
            Lbl_TAB_Map_Refs_Uniq_MouseMove.ForeColor = Color_ATEXgreen
            Lbl_TAB_Map_Refs_Uniq_MouseMove.Update()
        Else
            Lbl_TAB_Map_Refs_Uniq_MouseMove.Text = "MouseMove Off"
            Lbl_TAB_Map_Refs_Uniq_MouseMove.ForeColor = Color_ATEXred
            Lbl_TAB_Map_Refs_Uniq_MouseMove.Update()
        End If


        EventsOn = True
    End Sub
#End Region

#End Region

#Region "Map - Events"

#Region "Map - Events - CHConvexHull"
#End Region

#Region "Map - Events - Crop"
#End Region

#Region "Map - Events - Area"
    ''' <summary>
    ''' Folds or unfolds the area panel through Panel_Repli_ou_Depli, using the stored panel size.
    ''' </summary>
    Private Sub Lbl_Panel_TAB_Map_Area_Click(sender As Object, e As EventArgs) Handles Lbl_Panel_TAB_Map_Area.Click
        If EventsOn = False Then Exit Sub

        Call Panel_Repli_ou_Depli(Taille_Panel_TAB_Map_Area)
    End Sub
    ''' <summary>
    ''' The Checked guard ignores clicks that leave the radio button unchecked. Each area radio
    ''' button stores its method code, then refreshes the area panel and the map.
    ''' </summary>
    Private Sub RB_TAB_Map_Area_AllGr_Click(sender As Object, e As EventArgs) Handles RB_TAB_Map_Area_AllGr.Click
        If EventsOn = False Then Exit Sub
        If RB_TAB_Map_Area_AllGr.Checked = False Then Exit Sub

        TAB_Map_Area_Method = "ALL_"

        Call TAB_Map___Update_GUI___Panel_Area()
        Call TAB_Map___Update_GUI___PB_Map
    End Sub
    Private Sub RB_TAB_Map_Area_List_Click(sender As Object, e As EventArgs) Handles RB_TAB_Map_Area_List.Click
        If EventsOn = False Then Exit Sub

        ' Unlike the other radio buttons, this one does not exit when unchecked: the panel and map
        ' are still refreshed with the method code unchanged.
        If RB_TAB_Map_Area_List.Checked = True Then TAB_Map_Area_Method = "LIST"

        Call TAB_Map___Update_GUI___Panel_Area()
        Call TAB_Map___Update_GUI___PB_Map
    End Sub
    Private Sub RB_TAB_Map_Area_Crit_Click(sender As Object, e As EventArgs) Handles RB_TAB_Map_Area_Crit.Click
        If EventsOn = False Then Exit Sub

        If RB_TAB_Map_Area_Crit.Checked = False Then Exit Sub

        TAB_Map_Area_Method = "CRIT"

        Call TAB_Map___Update_GUI___Panel_Area()
        Call TAB_Map___Update_GUI___PB_Map
    End Sub
    Private Sub RB_TAB_Map_Area_Rect_Click(sender As Object, e As EventArgs) Handles RB_TAB_Map_Area_Rect.Click
        If EventsOn = False Then Exit Sub
        If RB_TAB_Map_Area_Rect.Checked = False Then Exit Sub

        TAB_Map_Area_Method = "RECT"

        Call TAB_Map___Update_GUI___Panel_Area()
        Call TAB_Map___Update_GUI___PB_Map
    End Sub
    Private Sub RB_TAB_Map_Area_Free_Click(sender As Object, e As EventArgs) Handles RB_TAB_Map_Area_Free.Click
        If EventsOn = False Then Exit Sub
        If RB_TAB_Map_Area_Free.Checked = False Then Exit Sub

        TAB_Map_Area_Method = "FREE"

        Call TAB_Map___Update_GUI___Panel_Area()
        Call TAB_Map___Update_GUI___PB_Map
    End Sub

#Region "Map - Events - Area - Grains"
    ''' <summary>
    ''' Toggles grain picking. Ending with an empty list shows a warning and leaves IsDefined False,
    ''' so the panel returns to "Start Selection". Ending with grains leaves SelectionEnCours False
    ''' and IsDefined True.
    ''' </summary>
    Private Sub Btn_TAB_Map_Area_List_StartEnd_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Map_Area_List_StartEnd.Click
        If EventsOn = False Then Exit Sub

        If TAB_Map_Area_GrainList_SelectionEnCours = True Then
            TAB_Map_Area_GrainList_SelectionEnCours = False

            If TAB_Map_Area_GrainList.Count = 0 Then
                MsgBox___Warning_OK("The list is empty. No grain has been selected.")
            Else
                TAB_Map_Area_GrainList_IsDefined = True
            End If

        Else
            TAB_Map_Area_GrainList_SelectionEnCours = True

        End If

        Call TAB_Map___Update_GUI___Panel_Area()
        Call TAB_Map___Update_GUI___PB_Map
    End Sub
    ''' <summary>
    ''' SelectionEnCours is not touched, so clearing during a selection empties the list but stays
    ''' in selection mode.
    ''' </summary>
    Private Sub Btn_TAB_Map_Area_List_Clear_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Map_Area_List_Clear.Click
        If EventsOn = False Then Exit Sub

        TAB_Map_Area_GrainList.Clear()
        If TAB_Map_Area_GrainList_IsDefined Then TAB_Map_Area_GrainList_IsDefined = False

        Call TAB_Map___Update_GUI___Panel_Area_GrainList()
        Call TAB_Map___Update_GUI___PB_Map
    End Sub
    ''' <summary>
    ''' During a selection, the list is replaced with every grain ID from 1 to Map_NbGrain (ID 0 is
    ''' never added; zero grains gives an empty list). Otherwise the button reads "Edit": it
    ''' re-enters selection mode and keeps the current list.
    ''' </summary>
    Private Sub Btn_TAB_Map_Area_List_SelectAll_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Map_Area_List_SelectAll.Click
        If EventsOn = False Then Exit Sub

        If TAB_Map_Area_GrainList_SelectionEnCours Then
            ' L'utilisateur souhaite selectionner tous les grains
            TAB_Map_Area_GrainList.Clear()
            Dim Nb_Grain = Map_NbGrain
            For i = 1 To Nb_Grain
                TAB_Map_Area_GrainList.Add(i)
            Next

        Else
            TAB_Map_Area_GrainList_SelectionEnCours = True
            TAB_Map_Area_GrainList_IsDefined = False

        End If

        Call TAB_Map___Update_GUI___Panel_Area_GrainList()
        Call TAB_Map___Update_GUI___PB_Map
    End Sub
    ''' <summary>
    ''' The text box cannot be edited by the user: any typed change is overwritten with
    ''' TAB_Map_Area_GrainList_Text. Events are off during that write, so the handler does not
    ''' recurse.
    ''' </summary>
    Private Sub TB_TAB_Map_Area_List_TextChanged(sender As Object, e As EventArgs) Handles TB_TAB_Map_Area_List.TextChanged
        If EventsOn = False Then Exit Sub

        EventsOn = False

        TB_TAB_Map_Area_List.Text = TAB_Map_Area_GrainList_Text

        EventsOn = True
    End Sub
#End Region
#Region "Map - Events - Area - CRITERION"
    ''' <summary>
    ''' A selected item other than the three listed leaves TAB_Map_Area_Crit unchanged.
    ''' </summary>
    Private Sub CBox_TAB_Map_Area_Crit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBox_TAB_Map_Area_Crit.SelectedIndexChanged
        If EventsOn = False Then Exit Sub

        Select Case CBox_TAB_Map_Area_Crit.SelectedItem
            Case "Smaller"
                TAB_Map_Area_Crit = "SMALLER"
            Case "Bigger"
                TAB_Map_Area_Crit = "BIGGER_"
            Case "Between"
                TAB_Map_Area_Crit = "BETWEEN"
        End Select

        Call TAB_Map___Update_GUI___Panel_Area_Crit_Opt()
        Call TAB_Map___Update_GUI___PB_Map
    End Sub
    ''' <summary>
    ''' Each threshold change recomputes the grain list under the criterion and redraws the map.
    ''' </summary>
    Private Sub NUD_TAB_Map_Area_Crit_Thr_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Map_Area_Crit_Thr.ValueChanged
        If EventsOn = False Then Exit Sub

        TAB_Map_Area_Crit_Thr = CSng(NUD_TAB_Map_Area_Crit_Thr.Value)

        Call TAB_Map___AnalyzedArea___Liste_des_Grains_CRITERION()
        Call TAB_Map___Update_GUI___PB_Map
    End Sub
    ''' <summary>
    ''' Min must stay strictly below Max. Example: Min 10, Max 50, user enters 60. Since 60 &gt;=
    ''' 50, the control is set back to 10 while events are still on. That raises this handler again:
    ''' 10 &lt; 50, so 10 is stored and the list and map are recomputed, and the outer call then
    ''' exits.
    ''' </summary>
    Private Sub NUD_TAB_Map_Area_Crit_Min_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Map_Area_Crit_Min.ValueChanged
        If EventsOn = False Then Exit Sub

        Dim init = TAB_Map_Area_Crit_Min
        If CSng(NUD_TAB_Map_Area_Crit_Min.Value) >= TAB_Map_Area_Crit_Max Then
            NUD_TAB_Map_Area_Crit_Min.Value = init
            Exit Sub
        Else
            TAB_Map_Area_Crit_Min = CSng(NUD_TAB_Map_Area_Crit_Min.Value)
        End If

        Call TAB_Map___AnalyzedArea___Liste_des_Grains_CRITERION()
        Call TAB_Map___Update_GUI___PB_Map
    End Sub
    ''' <summary>
    ''' Mirror of the Min handler: Max must stay strictly above Min. A rejected value is written
    ''' back to the control, which re-enters this handler with the old value.
    ''' </summary>
    Private Sub NUD_TAB_Map_Area_Crit_Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Map_Area_Crit_Max.ValueChanged
        If EventsOn = False Then Exit Sub

        Dim init = TAB_Map_Area_Crit_Max
        If CSng(NUD_TAB_Map_Area_Crit_Max.Value) <= TAB_Map_Area_Crit_Min Then
            NUD_TAB_Map_Area_Crit_Max.Value = init
            Exit Sub
        Else
            TAB_Map_Area_Crit_Max = CSng(NUD_TAB_Map_Area_Crit_Max.Value)
        End If

        Call TAB_Map___AnalyzedArea___Liste_des_Grains_CRITERION()
        Call TAB_Map___Update_GUI___PB_Map
    End Sub

#End Region

#Region "Map - Events - Area - Rectangle"

    ''' <summary>
    ''' X1 may equal X2, because the test uses &gt; rather than &gt;=. A rejected value is written
    ''' back while events are on, so the handler runs again with the previous value, which passes
    ''' and redraws. Only the map is redrawn; nothing is recomputed.
    ''' </summary>
    Private Sub NUD_TAB_Map_Area_Rect_X1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Map_Area_Rect_X1.ValueChanged
        If EventsOn = False Then Exit Sub

        Dim init = TAB_Map_Area_Rect_X1
        If NUD_TAB_Map_Area_Rect_X1.Value > TAB_Map_Area_Rect_X2 Then
            NUD_TAB_Map_Area_Rect_X1.Value = init
            Exit Sub
        Else
            TAB_Map_Area_Rect_X1 = CInt(NUD_TAB_Map_Area_Rect_X1.Value)
            Call TAB_Map___Update_GUI___PB_Map
        End If
    End Sub
    ''' <summary>
    ''' X2 may equal X1, but may not go below it. The same revert-and-reenter behaviour applies.
    ''' </summary>
    Private Sub NUD_TAB_Map_Area_Rect_X2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Map_Area_Rect_X2.ValueChanged
        If EventsOn = False Then Exit Sub

        Dim init = TAB_Map_Area_Rect_X2
        If NUD_TAB_Map_Area_Rect_X2.Value < TAB_Map_Area_Rect_X1 Then
            NUD_TAB_Map_Area_Rect_X2.Value = init
            Exit Sub
        Else
            TAB_Map_Area_Rect_X2 = CInt(NUD_TAB_Map_Area_Rect_X2.Value)
            Call TAB_Map___Update_GUI___PB_Map
        End If
    End Sub
    ''' <summary>
    ''' Same rule as X1, applied to the vertical bounds: Y1 may not exceed Y2.
    ''' </summary>
    Private Sub NUD_TAB_Map_Area_Rect_Y1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Map_Area_Rect_Y1.ValueChanged
        If EventsOn = False Then Exit Sub

        Dim init = TAB_Map_Area_Rect_Y1
        If NUD_TAB_Map_Area_Rect_Y1.Value > TAB_Map_Area_Rect_Y2 Then
            NUD_TAB_Map_Area_Rect_Y1.Value = init
            Exit Sub
        Else
            TAB_Map_Area_Rect_Y1 = CInt(NUD_TAB_Map_Area_Rect_Y1.Value)
            Call TAB_Map___Update_GUI___PB_Map
        End If
    End Sub
    ''' <summary>
    ''' Y2 may not go below Y1. Equal values are accepted.
    ''' </summary>
    Private Sub NUD_TAB_Map_Area_Rect_Y2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Map_Area_Rect_Y2.ValueChanged
        If EventsOn = False Then Exit Sub

        Dim init = TAB_Map_Area_Rect_Y2
        If NUD_TAB_Map_Area_Rect_Y2.Value < TAB_Map_Area_Rect_Y1 Then
            NUD_TAB_Map_Area_Rect_Y2.Value = init
            Exit Sub
        Else
            TAB_Map_Area_Rect_Y2 = CInt(NUD_TAB_Map_Area_Rect_Y2.Value)
            Call TAB_Map___Update_GUI___PB_Map
        End If
    End Sub

#End Region

#Region "Map - Events - Area - Free Shape"
    ''' <summary>
    ''' Removes all vertices and clears both flags, returning the free-shape panel to its idle
    ''' "Start Selection" state.
    ''' </summary>
    Private Sub Btn_TAB_Map_Area_Free_Clear_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Map_Area_Free_Clear.Click
        If EventsOn = False Then Exit Sub

        TAB_Map_Area_FreeShape_Vertices.Clear()
        TAB_Map_Area_FreeShape_SelectionEnCours = False
        TAB_Map_Area_Free_IsDefined = False
        Call TAB_Map___Update_GUI___Panel_Area_Free_Opt()
        Call TAB_Map___Update_GUI___PB_Map()

    End Sub
    ''' <summary>
    ''' Re-enters drawing mode while keeping the existing vertices, so the user can extend the
    ''' current polygon.
    ''' </summary>
    Private Sub Btn_TAB_Map_Area_Free_Edit_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Map_Area_Free_Edit.Click
        If EventsOn = False Then Exit Sub

        TAB_Map_Area_FreeShape_SelectionEnCours = True
        TAB_Map_Area_Free_IsDefined = False
        Call TAB_Map___Update_GUI___Panel_Area_Free_Opt()
        Call TAB_Map___Update_GUI___PB_Map()

    End Sub
    ''' <summary>
    ''' Ending with fewer than 3 vertices warns and leaves the area undefined; the vertices are
    ''' kept. Starting clears IsDefined. Only the area panel is refreshed here; the map is not
    ''' redrawn, unlike Clear and Edit.
    ''' </summary>
    Private Sub Btn_TAB_Map_Area_Free_StartStop_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Map_Area_Free_StartStop.Click
        If EventsOn = False Then Exit Sub

        If TAB_Map_Area_FreeShape_SelectionEnCours = True Then
            TAB_Map_Area_FreeShape_SelectionEnCours = False

            If TAB_Map_Area_FreeShape_Vertices.Count < 3 Then
                MsgBox___Warning_OK("No area defined. At least 3 points are required.")
                TAB_Map_Area_Free_IsDefined = False
            Else
                TAB_Map_Area_Free_IsDefined = True
            End If

        Else
            TAB_Map_Area_FreeShape_SelectionEnCours = True
            TAB_Map_Area_Free_IsDefined = False
        End If

        Call TAB_Map___Update_GUI___Panel_Area()

    End Sub



#End Region

#End Region

#Region "Map - Events - Refs"
    ''' <summary>
    ''' Folds or unfolds the references panel through Panel_Repli_ou_Depli.
    ''' </summary>
    Private Sub Lbl_Panel_TAB_Map_Refs_Click(sender As Object, e As EventArgs) Handles Lbl_Panel_TAB_Map_Refs.Click
        If EventsOn = False Then Exit Sub

        Call Panel_Repli_ou_Depli(Taille_Panel_TAB_Map_Refs)
    End Sub

    ''' <summary>
    ''' Each reference radio button stores its method code, then refreshes the references panel, the
    ''' header and the map, in that order.
    ''' </summary>
    Private Sub RB_TAB_Map_Refs_Auto_Click(sender As Object, e As EventArgs) Handles RB_TAB_Map_Refs_Auto.Click
        If EventsOn = False Then Exit Sub
        If RB_TAB_Map_Refs_Auto.Checked = False Then Exit Sub

        TAB_Map_Refs_Method = "AUTO"

        Call TAB_Map___Update_GUI___Panel_Refs()
        Call TAB_Map___Update_GUI___Header()
        Call TAB_Map___Update_GUI___PB_Map

    End Sub
    Private Sub RB_TAB_Map_Refs_Cust_Click(sender As Object, e As EventArgs) Handles RB_TAB_Map_Refs_Cust.Click
        If EventsOn = False Then Exit Sub
        If RB_TAB_Map_Refs_Cust.Checked = False Then Exit Sub

        TAB_Map_Refs_Method = "CUST"

        Call TAB_Map___Update_GUI___Panel_Refs()
        Call TAB_Map___Update_GUI___Header()
        Call TAB_Map___Update_GUI___PB_Map
    End Sub
    Private Sub RB_TAB_Map_Refs_Uniq_Click(sender As Object, e As EventArgs) Handles RB_TAB_Map_Refs_Uniq.Click
        If EventsOn = False Then Exit Sub
        If RB_TAB_Map_Refs_Uniq.Checked = False Then Exit Sub

        TAB_Map_Refs_Method = "UNIQ"

        Call TAB_Map___Update_GUI___Panel_Refs()
        Call TAB_Map___Update_GUI___Header()
        Call TAB_Map___Update_GUI___PB_Map
    End Sub

    ''' <summary>
    ''' Selecting a grain loads its stored custom reference into RefX/RefY. The panel then pushes
    ''' them into the numeric controls with events off. The grain ID must be a valid index into
    ''' Grain_Ref_Custom.
    ''' </summary>
    Private Sub NUD_TAB_Map_Refs_Cust_GrNb_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Map_Refs_Cust_GrID.ValueChanged
        If EventsOn = False Then Exit Sub

        TAB_Map_Refs_Cust_GrID = CInt(NUD_TAB_Map_Refs_Cust_GrID.Value)

        TAB_Map_Refs_Cust_RefX = Grain_Ref_Custom(TAB_Map_Refs_Cust_GrID).X
        TAB_Map_Refs_Cust_RefY = Grain_Ref_Custom(TAB_Map_Refs_Cust_GrID).Y
        Call TAB_Map___Update_GUI___Panel_Refs_Cust_Opt()
        Call TAB_Map___Update_GUI___PB_Map
    End Sub
    ''' <summary>
    ''' Only TAB_Map_Refs_Cust_RefX changes; Grain_Ref_Custom is not written here, so the status
    ''' label still compares the stored default and custom references. The panel re-runs the pattern
    ''' and grain checks for the new pixel.
    ''' </summary>
    Private Sub NUD_TAB_Map_Refs_Cust_RefX_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Map_Refs_Cust_RefX.ValueChanged
        If EventsOn = False Then Exit Sub

        TAB_Map_Refs_Cust_RefX = CInt(NUD_TAB_Map_Refs_Cust_RefX.Value)
        Call TAB_Map___Update_GUI___Panel_Refs_Cust_Opt()
        Call TAB_Map___Update_GUI___PB_Map
    End Sub
    ''' <summary>
    ''' Same as the RefX handler, for the vertical coordinate.
    ''' </summary>
    Private Sub NUD_TAB_Map_Refs_Cust_RefY_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Map_Refs_Cust_RefY.ValueChanged
        If EventsOn = False Then Exit Sub

        TAB_Map_Refs_Cust_RefY = CInt(NUD_TAB_Map_Refs_Cust_RefY.Value)
        Call TAB_Map___Update_GUI___Panel_Refs_Cust_Opt()
        Call TAB_Map___Update_GUI___PB_Map
    End Sub

#End Region

#End Region

#End Region


End Class
