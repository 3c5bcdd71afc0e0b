' Enforces the tree-view checking rules for plot options, lets the borderless window be dragged by
' its labels, and wires the integration option controls together. A node named "Phases" may only
' be checked on its own, and the integration panel and width input are enabled only while their
' options are selected.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class instantplot
    Inherits System.Windows.Forms.Form


    Private Sub TreeView1_NodeMouseClick_1(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView_instant_plot.NodeMouseClick
        Dim newSelected As TreeNode = e.Node

        ' Clicking "Phases" unchecks every child of the first three root nodes and then checks it
        ' alone. Clicking any other node unchecks "Phases" under the third root, so it never stays
        ' checked alongside other choices. The tree must have at least three root nodes.
        If (e.Node.Text = "Phases") Then
            For Each node In TreeView_instant_plot.Nodes(0).Nodes()
                node.checked = False
            Next
            For Each node In TreeView_instant_plot.Nodes(1).Nodes()
                node.checked = False
            Next
            For Each node In TreeView_instant_plot.Nodes(2).Nodes()
                node.checked = False
            Next
            newSelected.Checked = True
        Else
            For Each node In TreeView_instant_plot.Nodes(2).Nodes()
                If node.Text = "Phases" Then
                    node.checked = False
                End If
            Next
        End If
    End Sub

    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs) Handles Label4.MouseDown, Label17.MouseDown, Label16.MouseDown, Label14.MouseDown
        ' Saves the cursor's offset from the form's top-left corner in screen coordinates. For
        ' example, a form at (100,50) clicked at (130,60) stores (30,10).
        leX = MousePosition.X - Location.X
        leY = MousePosition.Y - Location.Y
    End Sub
    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs) Handles Label4.MouseMove, Label17.MouseMove, Label16.MouseMove, Label14.MouseMove
        If e.Button = MouseButtons.Left Then
            ' Keeps that offset while dragging: a cursor at (200,90) moves the form to (170,80).
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub
    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub CB_Integration_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Integration.CheckedChanged
        If CB_Integration.Checked Then
            Panel_integration.Enabled = True
        Else
            Panel_integration.Enabled = False
        End If
        ' Each toggle of the checkbox checks whichever of the two direction buttons is not
        ' currently checked.
        If RB_Integr_Hori.Checked Then
            RB_Integr_vert.Checked = True
        Else
            RB_Integr_Hori.Checked = True
        End If
    End Sub

    Private Sub RB_Integr_Larg_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Integr_Larg.CheckedChanged
        ' The width input is usable only while the width option is selected.
        If RB_Integr_Larg.Checked Then
            NUD_Integr_width.Enabled = True
        Else
            NUD_Integr_width.Enabled = False
        End If
    End Sub

    Private Sub RB_Integr_Hori_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Integr_Hori.CheckedChanged
        draw_full_map_integration()
    End Sub

    Public Property MyFormatter As Func(Of Double, String)

    Private Sub RB_Integr_vert_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Integr_vert.CheckedChanged

    End Sub
End Class
