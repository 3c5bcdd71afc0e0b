' Sets up the EBSD 3D form on load by styling the tabs, initializing lo_E_3D, drawing its Euler
' map and choosing texture defaults, then switches between three drawing panels by draw mode.
Imports System.Windows.Forms.DataVisualization.Charting

Imports System.Drawing.Imaging
Imports System.Drawing
Imports Accord.Imaging
Imports Accord.Imaging.Filters
Imports System.Math
Imports Accord.Math
Imports System.Windows.Forms.DataVisualization.Charting.SeriesChartType



Imports System.Globalization.CultureInfo


Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Public Class EBSD3D
    Inherits System.Windows.Forms.Form

    Private Sub EBSD3D_Load(sender As Object, e As EventArgs)

        BraveVo_EB3D.ItemSize = New Size(34, 136)
        BraveVo_EB3D.Font = New Font("Candara", 14.25, FontStyle.Bold)


        ' initcontrol_EBSD3D runs before plot3D, so the map named in currentmap_EB3D is drawn on
        ' an initialized control.
        lo_E_3D.initcontrol_EBSD3D()
        currentmap_EB3D = " Euler"
        lo_E_3D.plot3D(currentmap_EB3D)


        ' A count of 1001 pixels picks item 0, while exactly 1000 picks item 1.
        If lo_E_3D.NbPix > 1000 Then
            CB_Method_texture.SelectedItem = CB_Method_texture.Items(0)
        Else
            CB_Method_texture.SelectedItem = CB_Method_texture.Items(1)
        End If
        CB_Method_texture.SelectedItem = CB_Method_texture.Items(0)
        CB_Sample_Sym_Texture.SelectedItem = CB_Sample_Sym_Texture.Items(0)

    End Sub

    Private Sub CB_drawmode_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles CB_drawmode.SelectedIndexChanged

        ' Each case shows one panel and hides the other two; text matching no case leaves
        ' visibility unchanged.
        Select Case CStr(CB_drawmode.SelectedItem)


            Case "Full 3D"

                Pn_Full3D.Visible = True : pn_sectionsonly.Visible = False : Pn_pseudo3D.Visible = False

            Case "Sections Only"

                pn_sectionsonly.Visible = True : Pn_pseudo3D.Visible = False : Pn_Full3D.Visible = False


            Case "Pseudo 3D"

                Pn_pseudo3D.Visible = True : pn_sectionsonly.Visible = False : Pn_Full3D.Visible = False




        End Select
    End Sub

End Class
