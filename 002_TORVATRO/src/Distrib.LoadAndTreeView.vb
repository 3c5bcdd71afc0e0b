' Builds a tree of distribution choices in three branches (pixels, grains, plotted maps) and draws
' a histogram for the selected entry. On load the form rebuilds the tree, checks the map node
' whose text equals the current map's title, draws that map's histogram and stores the title in
' savnode. treeviewrefresh saves the checked entry's text before clearing the tree and re-checks
' matching nodes afterwards.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Distrib
    Inherits System.Windows.Forms.Form


    Private Sub Distrib_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CB_add_random.Visible = False
        NUD_phase_distrib.Visible = False
        'on construit le treeview selon les données disponibles
        treeviewrefresh()

        ' Nodes(2) is the "On Plotted Maps" branch. Because treeviewrefresh leaves out "Phases",
        ' no node is checked when that is the current map, but its histogram is still drawn below.
        For Each t2 In TreeView_distrib.Nodes(2).Nodes
            If t2.Text = currentmap.titre Then
                t2.checked = True
            End If
        Next
        faitlhisto(currentmap.titre, False)
        savnode = currentmap.titre
    End Sub

    ''' <summary>
    ''' Builds the same three branches but adds every map title, including "Phases", and does not
    ''' restore the checked node.
    ''' </summary>
    Sub treeviewrefresh_old()
        TreeView_distrib.Nodes.Clear()
        TreeView_distrib.Nodes.Add("On Pixels")
        Dim nn As TreeNode
        nn = TreeView_distrib.Nodes(0)
        nn.Nodes.Add("Disorientation")
        TreeView_distrib.Nodes.Add("On Grains")
        nn = TreeView_distrib.Nodes(1)
        nn.Nodes.Add("Number of Neighbors")
        nn.Nodes.Add("Grains Disorientations")
        nn.Nodes.Add("Grains Disor. Uncorrelated")

        TreeView_distrib.Nodes.Add("On Plotted Maps")

        nn = TreeView_distrib.Nodes(2)

        For Each themap As MAP In listmap
            nn.Nodes.Add(themap.titre)
        Next

        TreeView_distrib.ExpandAll()
    End Sub

    Sub treeviewrefresh()
        'quand on reconstruit le treeview, il faut se rappeler de ce qui était cochée avant
        Dim savn As String
        ' On the first call the tree is still empty, so Nodes(0) throws and savn stays Nothing. If
        ' several nodes are checked, the last one scanned wins, so the maps branch takes priority.
        Try
            For Each t3 In TreeView_distrib.Nodes(0).Nodes
                If t3.checked Then savn = t3.text
            Next
            For Each t3 In TreeView_distrib.Nodes(1).Nodes
                If t3.checked Then savn = t3.text
            Next
            For Each t3 In TreeView_distrib.Nodes(2).Nodes
                If t3.checked Then savn = t3.text
            Next
        Catch ex As Exception

        End Try
        ' Clearing discards all check marks, which is why savn was captured first.
        TreeView_distrib.Nodes.Clear()
        TreeView_distrib.Nodes.Add("On Pixels")
        Dim nn As TreeNode
        nn = TreeView_distrib.Nodes(0)
        nn.Nodes.Add("Disorientation")
        TreeView_distrib.Nodes.Add("On Grains")
        nn = TreeView_distrib.Nodes(1)
        nn.Nodes.Add("Number of Neighbors")
        nn.Nodes.Add("Grains Disorientations")
        nn.Nodes.Add("Grains Disor. Uncorrelated")

        TreeView_distrib.Nodes.Add("On Plotted Maps")

        nn = TreeView_distrib.Nodes(2)


        For Each themap As MAP In listmap
            If themap.titre <> "Phases" Then  ' on ne prend pas en compte la map 'phases' qui vaut zéro partout mais qui a des valeurs aux bords
                nn.Nodes.Add(themap.titre)
            End If
        Next

        TreeView_distrib.ExpandAll()
        ' Every node in any branch whose text equals savn is checked, so two maps with the same
        ' title would both be checked.
        Try
            For Each t3 In TreeView_distrib.Nodes(0).Nodes
                If savn = t3.text Then t3.checked = True
            Next
            For Each t3 In TreeView_distrib.Nodes(1).Nodes
                If savn = t3.text Then t3.checked = True
            Next
            For Each t3 In TreeView_distrib.Nodes(2).Nodes
                If savn = t3.text Then t3.checked = True
            Next
        Catch ex As Exception

        End Try
    End Sub




    ''' <summary>
    ''' Passes both arguments straight to faitlhisto.
    ''' </summary>
    Sub vazy_la_distrib(ByVal ladistrib As String, ByVal pourreport As Boolean)
        faitlhisto(ladistrib, pourreport)
    End Sub

End Class
