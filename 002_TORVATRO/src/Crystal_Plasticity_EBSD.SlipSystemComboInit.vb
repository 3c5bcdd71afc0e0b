' Fills the CB_Ideal combo box with slip and twin system labels for a named lattice symmetry.
' Cubic and hexagonal symmetries each get a fixed list of labels, and any other name shows an
' error dialog instead.
Imports Accord
Imports Accord.Controls
Imports Accord.Imaging
Imports Accord.Imaging.Converters
Imports Accord.Imaging.Filters
Imports Accord.Math
Imports Accord.Math.Optimization
Imports Accord.Statistics
Imports Accord.Statistics.Analysis
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Math
Imports PureHDF
Imports System.Runtime.CompilerServices

Partial Public Class Crystal_Plasticity_EBSD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' lasym must equal "Cubic" or "Hexagonal" exactly to get any entries, so the combo box comes
    ''' out empty for every other name.
    ''' </summary>
    Private Sub inti_combobox_SS(ByVal lasym As String)

        ' Clearing first means a repeat call, for example after a phase change, replaces the
        ' previous list instead of appending to it.
        Me.CB_Ideal.Items.Clear()

        Select Case lasym
            Case "Cubic"
                Me.CB_Ideal.Items.Add("(111)<110>")
                Me.CB_Ideal.Items.Add("(111)<112>")
                Me.CB_Ideal.Items.Add("(100)<110>")
                Me.CB_Ideal.Items.Add("(110)<110>")
                Me.CB_Ideal.Items.Add("(110)<100>")
                Me.CB_Ideal.Items.Add("(110)<111>")
                Me.CB_Ideal.Items.Add("(112)<111>")
                Me.CB_Ideal.Items.Add("(123)<111>")
                Me.CB_Ideal.Items.Add("(332)<113>Twin")

            Case "Hexagonal"
                ' Hexagonal labels use the three-index shorthand of Miller–Bravais notation, where
                ' the dot stands in for the omitted redundant third index.
                Me.CB_Ideal.Items.Add("(00.1)<12.0>")
                Me.CB_Ideal.Items.Add("(10.0)<12.0>")
                Me.CB_Ideal.Items.Add("(10.1)<12.0>")
                Me.CB_Ideal.Items.Add("(10.1)<21.3>")
                Me.CB_Ideal.Items.Add("(21.2)<21.3>")
                Me.CB_Ideal.Items.Add("(10.2)<10.1>Twin")
                Me.CB_Ideal.Items.Add("(11.1)<11.6>Twin")
                Me.CB_Ideal.Items.Add("(11.2)<11.3>Twin")
                Me.CB_Ideal.Items.Add("(10.1)<10.2>Twin")
                Me.CB_Ideal.Items.Add("(10.3)<30.2>Twin")
            Case Else
                Dim dummy2 As DialogResult
                Dim message As String
                ' This branch adds no items, so the user sees an empty list along with this
                ' message.
                message = "The crystal symmetry of the selected phase is not considered by the simulation"

                Dim dummysilent1 As Boolean = False
                Dim dummysilent2 As Boolean = False


                Dim msg_error As New TORVATRO.MessageBox(message, dummysilent1, dummysilent2, "echec")

                dummy2 = msg_error.ShowDialog
                If dummy2 = DialogResult.Yes Then

                ElseIf dummy2 = DialogResult.No Then
                    Return
                End If
        End Select

    End Sub

End Class
