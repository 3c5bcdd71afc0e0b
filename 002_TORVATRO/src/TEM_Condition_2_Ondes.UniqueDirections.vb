' Expands a crystal direction (u, v, w) into its symmetry-equivalent directions for a named point
' group. It returns them as a list of vecteur with repeats removed. GetUniqueDirections builds a
' raw list in one branch of a Select Case keyed on the point-group string, then filters it in a
' single pass. Hexagonal and trigonal groups work through a four-index row whose third index is
' computed and then dropped. Cubic groups combine all axis permutations with all sign changes.
Option Explicit On

Imports Accord
Imports Accord.Math
Imports Accord.Math.Geometry
Imports System
Imports System.Windows
Imports System.Media
Imports System.Drawing.Color
Imports System.Windows.Controls
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class TEM_Condition_2_Ondes
    Inherits System.Windows.Forms.Form

    ' Fonction principale pour obtenir les directions uniques
    Public Function GetUniqueDirections(u As Single, v As Single, w As Single, pointGroup As String) As List(Of vecteur)
        ' Raw candidates, which may repeat when components coincide; the filter at the end removes
        ' the repeats.
        Dim directions As New List(Of vecteur)
        ' Both sign factors, iterated by the nested loops of the tetragonal and cubic branches.
        Dim signs() As Single = New Single() {1, -1}
        ' Matching is exact and case-sensitive, so only the listed spellings match. For example,
        ' "MMM" without its suffix falls to Case Else and returns only the input direction.
        Select Case pointGroup
            Case "1 (C1)", "-1 (CI)", "1", "-1"
                directions.Add(New vecteur With {.X = u, .Y = v, .Z = w})
            Case "2 (C2)", "M (CS)", "2/M (C2H)", "2", "m", "2/m"
                directions.Add(New vecteur With {.X = u, .Y = v, .Z = w})
                ' A twofold axis along Y: X and Z change sign and Y is kept.
                directions.Add(New vecteur With {.X = -u, .Y = v, .Z = -w})
            Case "222 (D2)", "222"
                ' Three twofold axes, each keeping one component and negating the other two.
                directions.Add(New vecteur With {.X = u, .Y = v, .Z = w})
                directions.Add(New vecteur With {.X = -u, .Y = -v, .Z = w})
                directions.Add(New vecteur With {.X = -u, .Y = v, .Z = -w})
                directions.Add(New vecteur With {.X = u, .Y = -v, .Z = -w})
            Case "MM2 (C2V)", "mm2"
                ' Only X and Y change sign and Z is never negated, giving four sign combinations.
                directions.Add(New vecteur With {.X = u, .Y = v, .Z = w})
                directions.Add(New vecteur With {.X = -u, .Y = v, .Z = w})
                directions.Add(New vecteur With {.X = u, .Y = -v, .Z = w})
                directions.Add(New vecteur With {.X = -u, .Y = -v, .Z = w})
            Case "MMM (D2H)", "mmm"
                ' All eight sign combinations of (u, v, w).
                directions.Add(New vecteur With {.X = u, .Y = v, .Z = w})
                directions.Add(New vecteur With {.X = -u, .Y = v, .Z = w})
                directions.Add(New vecteur With {.X = u, .Y = -v, .Z = w})
                directions.Add(New vecteur With {.X = -u, .Y = -v, .Z = w})
                directions.Add(New vecteur With {.X = u, .Y = v, .Z = -w})
                directions.Add(New vecteur With {.X = -u, .Y = v, .Z = -w})
                directions.Add(New vecteur With {.X = u, .Y = -v, .Z = -w})
                directions.Add(New vecteur With {.X = -u, .Y = -v, .Z = -w})
            Case "4 (C4)", "-4 (S4)", "4/M (C4H)", "4", "-4", "4/m"
                ' Successive 90-degree turns about Z map (u, v) to (-v, u). For example, (1, 2, 3)
                ' gives (1,2,3), (-2,1,3), (-1,-2,3), (2,-1,3).
                directions.Add(New vecteur With {.X = u, .Y = v, .Z = w})
                directions.Add(New vecteur With {.X = -v, .Y = u, .Z = w})
                directions.Add(New vecteur With {.X = -u, .Y = -v, .Z = w})
                directions.Add(New vecteur With {.X = v, .Y = -u, .Z = w})
            Case "422 (D4)", "4MM (C4V)", "-42M (D2D)", "422", "4mm", "-42m"
                ' The four sign pairs, each applied to (u, v) and to the swapped pair (v, u), give
                ' eight entries with Z fixed. When u equals v the two Adds in an iteration build
                ' equal components.
                For Each i As Single In signs
                    For Each j As Single In signs
                        directions.Add(New vecteur With {.X = i * u, .Y = j * v, .Z = w})
                        directions.Add(New vecteur With {.X = i * v, .Y = j * u, .Z = w})
                    Next
                Next
            Case "4/MMM (D4H)", "4/mmm"
                ' As in the branch above, but each entry is also added with Z negated, giving
                ' sixteen entries.
                For Each i As Single In signs
                    For Each j As Single In signs
                        directions.Add(New vecteur With {.X = i * u, .Y = j * v, .Z = w})
                        directions.Add(New vecteur With {.X = i * v, .Y = j * u, .Z = w})
                        directions.Add(New vecteur With {.X = i * u, .Y = j * v, .Z = -w})
                        directions.Add(New vecteur With {.X = i * v, .Y = j * u, .Z = -w})
                    Next
                Next
            Case "3 (C3)", "-3 (S6)", "3", "-3"
                ' k is the redundant third Miller-Bravais index, so u + v + k = 0. For example,
                ' u=1, v=0 gives k=-1.
                Dim k As Single = -(u + v)
                ' The rows cycle (u, v, k) through its three positions, once as given and once
                ' negated together with w. Only indices 0, 1 and 3 reach the output, so k affects
                ' X and Y only through the cycling. With u=1, v=0, the first three rows give XY
                ' pairs (1,0), (0,-1), (-1,1).
                Dim vecs()() As Single = {
                    New Single() {u, v, k, w},
                    New Single() {v, k, u, w},
                    New Single() {k, u, v, w},
                    New Single() {-u, -v, -k, -w},
                    New Single() {-v, -k, -u, -w},
                    New Single() {-k, -u, -v, -w}
                }
                For Each vec In vecs
                    ' Index 2 is skipped: X and Y come from the first two hexagonal indices and Z
                    ' comes from w.
                    directions.Add(New vecteur With {.X = vec(0), .Y = vec(1), .Z = vec(3)})
                Next
            Case "32 (D3)", "3M (C3V)", "32", "3m"
                Dim k As Single = -(u + v)
                ' The rows are identical to the 3 / -3 table, so these groups return the same set
                ' as 3.
                Dim vecs()() As Single = {
                    New Single() {u, v, k, w},
                    New Single() {v, k, u, w},
                    New Single() {k, u, v, w},
                    New Single() {-u, -v, -k, -w},
                    New Single() {-v, -k, -u, -w},
                    New Single() {-k, -u, -v, -w}
                }
                For Each vec In vecs
                    directions.Add(New vecteur With {.X = vec(0), .Y = vec(1), .Z = vec(3)})
                Next
            Case "-3M (D3D)", "-3m"
                Dim k As Single = -(u + v)
                ' Three cyclic rows, each combined with both signs of the (u, v, k) part and both
                ' signs of w, giving twelve entries.
                Dim vecs()() As Single = {
                    New Single() {u, v, k, w},
                    New Single() {v, k, u, w},
                    New Single() {k, u, v, w},
                    New Single() {u, v, k, -w},
                    New Single() {v, k, u, -w},
                    New Single() {k, u, v, -w},
                    New Single() {-u, -v, -k, w},
                    New Single() {-v, -k, -u, w},
                    New Single() {-k, -u, -v, w},
                    New Single() {-u, -v, -k, -w},
                    New Single() {-v, -k, -u, -w},
                    New Single() {-k, -u, -v, -w}
                }
                For Each vec In vecs
                    directions.Add(New vecteur With {.X = vec(0), .Y = vec(1), .Z = vec(3)})
                Next
            ' These are the six rows of the 3 / -3 case with w kept, as for rotations about c.
            Case "6 (C6)", "-6 (C3H)", "6", "-6"
                Dim k As Single = -(u + v)
                Dim vecs()() As Single = {
                    New Single() {u, v, k, w},
                    New Single() {v, k, u, w},
                    New Single() {k, u, v, w},
                    New Single() {-u, -v, -k, w},
                    New Single() {-v, -k, -u, w},
                    New Single() {-k, -u, -v, w}
                }
                For Each vec In vecs
                    directions.Add(New vecteur With {.X = vec(0), .Y = vec(1), .Z = vec(3)})
                Next
            ' These are the same six rows as the 6 case.
            Case "622 (D6)", "6MM (C6V)", "-6M2 (D3H)", "622", "6mm", "-6m2"
                Dim k As Single = -(u + v)
                Dim vecs()() As Single = {
                    New Single() {u, v, k, w},
                    New Single() {v, k, u, w},
                    New Single() {k, u, v, w},
                    New Single() {-u, -v, -k, w},
                    New Single() {-v, -k, -u, w},
                    New Single() {-k, -u, -v, w}
                }
                For Each vec In vecs
                    directions.Add(New vecteur With {.X = vec(0), .Y = vec(1), .Z = vec(3)})
                Next
            Case "6/MMM (D6H)", "6/mmm", "6/M (C6H)", "6/m"
                Dim k As Single = -(u + v)
                ' The same twelve-row table as the -3m branch.
                Dim vecs()() As Single = {
                    New Single() {u, v, k, w},
                    New Single() {v, k, u, w},
                    New Single() {k, u, v, w},
                    New Single() {u, v, k, -w},
                    New Single() {v, k, u, -w},
                    New Single() {k, u, v, -w},
                    New Single() {-u, -v, -k, w},
                    New Single() {-v, -k, -u, w},
                    New Single() {-k, -u, -v, w},
                    New Single() {-u, -v, -k, -w},
                    New Single() {-v, -k, -u, -w},
                    New Single() {-k, -u, -v, -w}
                }
                For Each vec In vecs
                    directions.Add(New vecteur With {.X = vec(0), .Y = vec(1), .Z = vec(3)})
                Next
            Case "23 (T)", "M-3 (TH)", "432 (O)", "-43M (TD)", "M-3M (OH)", "23", "m3", "432", "-43m", "m3m"
                ' The eight sign triples (i, k, l) multiply every ordering of (u, v, w), so 48
                ' entries are built. Here k is a sign factor, not the hexagonal index used above.
                ' For (1, 1, 2) only three orderings differ, so at most 24 distinct entries
                ' result.
                For Each i As Single In signs
                    For Each k As Single In signs
                        For Each l As Single In signs
                            ' This table is rebuilt on every pass of the sign loops but always
                            ' holds the same six permutations.
                            Dim vecs()() As Single = {
                                New Single() {u, v, w},
                                New Single() {u, w, v},
                                New Single() {v, u, w},
                                New Single() {v, w, u},
                                New Single() {w, u, v},
                                New Single() {w, v, u}
                            }
                            For Each vec In vecs
                                directions.Add(New vecteur With {.X = i * vec(0), .Y = k * vec(1), .Z = l * vec(2)})
                            Next
                        Next
                    Next
                Next
            Case Else
                ' Unrecognised groups return only the input direction.
                directions.Add(New vecteur With {.X = u, .Y = v, .Z = w})
        End Select
        ' A linear scan over the kept entries preserves first-seen order. This costs quadratic
        ' time, which stays small since no branch adds more than 48 entries.
        Dim uniqueDirections As New List(Of vecteur)()
        For Each dir As vecteur In directions
            ' Whether two entries count as duplicates depends entirely on vecteur's = operator.
            If Not uniqueDirections.Any(Function(existing) existing = dir) Then
                uniqueDirections.Add(dir)
            End If
        Next
        Return uniqueDirections
    End Function


End Class
