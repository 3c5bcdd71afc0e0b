' Builds per-indentation summary values and drives the nanoindentation side panels of the form,
' all through the shared lo_NANO object. Choosing a quantity first picks one sample row per
' indentation, at the peak of HMax or Force A depending on the pickup radio button. It then copies
' the chosen quantity at that row into lo_NANO.quantity_to_plot and proposes colour limits from
' its spread. The interpolate button reads quantity_to_plot as a nbPTX by nbPTY grid, so a
' quantity must be chosen before interpolating. Label clicks fold or unfold sub-panels, and the
' axis combos redraw the chart at the current point.
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Numerics
Imports System.Windows.Forms.DataVisualization.Charting
Imports NationalInstruments.DAQmx
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Accord.Video.FFMPEG
Imports System.Runtime.InteropServices
Imports System.Management

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One field per foldable sub-panel; each header label click passes its panel together with the
    ''' matching field to repli_Petit_Panel.
    ''' </summary>
    Dim Panel_NANO_Graph_Taille, Panel_NANO_IndentationZone_Taille, Panel_NANO_Grains_Taille, Panel_NANO_Export_Taille, Panel_NANO_DisplayLayer_Taille, Panel_NANO_MyData_Taille As taille


    ''' <summary>
    ''' Recomputes quantity_to_plot and the suggested min/max limits whenever the selected quantity
    ''' changes; both arrays are rebuilt from scratch on every call.
    ''' </summary>
    Private Sub Combo_nano_quantities_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_nano_quantities.SelectedIndexChanged

        ' ReDim without Preserve discards earlier results and zero-fills both arrays, sized one
        ' entry per indentation; with nb_nano at 0 they become empty.
        ReDim lo_NANO.quantity_to_plot(lo_NANO.nb_nano - 1)
        ReDim lo_NANO.HMax_index(lo_NANO.nb_nano - 1)

        ' Only this machine type is handled; for any other, both arrays stay all zeros and the
        ' limit text boxes keep their previous text.
        Select Case combo_machine_type.SelectedItem.ToString
            Case "OXFORD | FT-NMT04 In-Situ SEM"
                'HMAX_index setup
                For ii = 0 To lo_NANO.nb_nano - 1
                    ' Starting below every real value with a strict comparison keeps the earliest
                    ' row on ties, e.g. HMax row {0.1, 0.5, 0.5, 0.3} gives HMax_index 1. If
                    ' neither pickup button is checked the index stays at its zero-filled value,
                    ' so row 0 is used.
                    Dim value_max = Single.MinValue ' Start with very low value
                    For jj = 0 To lo_NANO.nblignes(ii) - 1
                        ' Rows are scanned up to nblignes(ii), which must not exceed the length of
                        ' that indentation's HMax and Force_A arrays.
                        If RB_nano_Pickup_Hmax.Checked = True Then
                            If lo_NANO.HMax(ii)(jj) > value_max Then
                                value_max = lo_NANO.HMax(ii)(jj)
                                lo_NANO.HMax_index(ii) = jj
                            End If
                        End If
                        If RB_nano_Pickup_Fmax.Checked = True Then
                            If lo_NANO.Force_A(ii)(jj) > value_max Then
                                value_max = lo_NANO.Force_A(ii)(jj)
                                lo_NANO.HMax_index(ii) = jj
                            End If
                        End If

                    Next jj
                Next ii

                ' Each case reads the chosen quantity at the picked row of every indentation; an
                ' item not listed here leaves quantity_to_plot all zeros.
                Select Case Combo_nano_quantities.SelectedItem.ToString

                    ' Index and Phase hold one value per indentation, so they are read directly
                    ' without the picked row.
                    Case "Index [#]"
                        For ii = 0 To lo_NANO.nb_nano - 1
                            lo_NANO.quantity_to_plot(ii) = lo_NANO.Index(ii)
                        Next ii

                    Case "Phase [#]"
                        For ii = 0 To lo_NANO.nb_nano - 1
                            lo_NANO.quantity_to_plot(ii) = lo_NANO.Phase(ii)
                        Next ii

                    ' The remaining cases are jagged arrays, one sample array per indentation,
                    ' indexed by the row picked above.
                    Case "Displacement [um]"
                        For ii = 0 To lo_NANO.nb_nano - 1
                            lo_NANO.quantity_to_plot(ii) = lo_NANO.Displacement(ii)(lo_NANO.HMax_index(ii))
                        Next ii

                    Case "Time [s]"
                        For ii = 0 To lo_NANO.nb_nano - 1
                            lo_NANO.quantity_to_plot(ii) = lo_NANO.Time(ii)(lo_NANO.HMax_index(ii))
                        Next ii

                    Case "Pos X [um]"
                        For ii = 0 To lo_NANO.nb_nano - 1
                            lo_NANO.quantity_to_plot(ii) = lo_NANO.Pos_X(ii)(lo_NANO.HMax_index(ii))
                        Next ii

                    Case "Pos Y [um]"
                        For ii = 0 To lo_NANO.nb_nano - 1
                            lo_NANO.quantity_to_plot(ii) = lo_NANO.Pos_Y(ii)(lo_NANO.HMax_index(ii))
                        Next ii

                    Case "Pos Z [um]"
                        For ii = 0 To lo_NANO.nb_nano - 1
                            lo_NANO.quantity_to_plot(ii) = lo_NANO.Pos_Z(ii)(lo_NANO.HMax_index(ii))
                        Next ii

                    Case "Rot A [m°]"
                        For ii = 0 To lo_NANO.nb_nano - 1
                            lo_NANO.quantity_to_plot(ii) = lo_NANO.Rot_A(ii)(lo_NANO.HMax_index(ii))
                        Next ii

                    Case "Rot B [m°]"
                        For ii = 0 To lo_NANO.nb_nano - 1
                            lo_NANO.quantity_to_plot(ii) = lo_NANO.Rot_B(ii)(lo_NANO.HMax_index(ii))
                        Next ii

                    Case "Piezo X [um]"
                        For ii = 0 To lo_NANO.nb_nano - 1
                            lo_NANO.quantity_to_plot(ii) = lo_NANO.Piezo_X(ii)(lo_NANO.HMax_index(ii))
                        Next ii

                    ' With Fmax pickup this is each indentation's largest Force A sample; with
                    ' Hmax pickup it is the force at the deepest point instead.
                    Case "Force A [uN]"
                        For ii = 0 To lo_NANO.nb_nano - 1
                            lo_NANO.quantity_to_plot(ii) = lo_NANO.Force_A(ii)(lo_NANO.HMax_index(ii))
                        Next ii

                    Case "Force B [uN]"
                        For ii = 0 To lo_NANO.nb_nano - 1
                            lo_NANO.quantity_to_plot(ii) = lo_NANO.Force_B(ii)(lo_NANO.HMax_index(ii))
                        Next ii

                    Case "Gripper [V]"
                        For ii = 0 To lo_NANO.nb_nano - 1
                            lo_NANO.quantity_to_plot(ii) = lo_NANO.Gripper(ii)(lo_NANO.HMax_index(ii))
                        Next ii

                    Case "Voltage A [V]"
                        For ii = 0 To lo_NANO.nb_nano - 1
                            lo_NANO.quantity_to_plot(ii) = lo_NANO.Voltage_A(ii)(lo_NANO.HMax_index(ii))
                        Next ii

                    Case "Voltage B [V]"
                        For ii = 0 To lo_NANO.nb_nano - 1
                            lo_NANO.quantity_to_plot(ii) = lo_NANO.Voltage_B(ii)(lo_NANO.HMax_index(ii))
                        Next ii

                    Case "Temperature [°C]"
                        For ii = 0 To lo_NANO.nb_nano - 1
                            lo_NANO.quantity_to_plot(ii) = lo_NANO.Temperature(ii)(lo_NANO.HMax_index(ii))
                        Next ii

                    Case "Amplitude force [uN]"
                        For ii = 0 To lo_NANO.nb_nano - 1
                            lo_NANO.quantity_to_plot(ii) = lo_NANO.Amplitude_force(ii)(lo_NANO.HMax_index(ii))
                        Next ii

                    Case "Amplitude pos [um]"
                        For ii = 0 To lo_NANO.nb_nano - 1
                            lo_NANO.quantity_to_plot(ii) = lo_NANO.Amplitude_pos(ii)(lo_NANO.HMax_index(ii))
                        Next ii

                    Case "Stiffness [N/m]"
                        For ii = 0 To lo_NANO.nb_nano - 1
                            lo_NANO.quantity_to_plot(ii) = lo_NANO.Stiffness(ii)(lo_NANO.HMax_index(ii))
                        Next ii

                    Case "Phase shift [°]"
                        For ii = 0 To lo_NANO.nb_nano - 1
                            lo_NANO.quantity_to_plot(ii) = lo_NANO.Phase_shift(ii)(lo_NANO.HMax_index(ii))
                        Next ii

                    Case "Phase excitation [°]"
                        For ii = 0 To lo_NANO.nb_nano - 1
                            lo_NANO.quantity_to_plot(ii) = lo_NANO.Phase_excitation(ii)(lo_NANO.HMax_index(ii))
                        Next ii

                    Case "Force A raw [uN]"
                        For ii = 0 To lo_NANO.nb_nano - 1
                            lo_NANO.quantity_to_plot(ii) = lo_NANO.Force_A_raw(ii)(lo_NANO.HMax_index(ii))
                        Next ii

                    Case "Displacement raw [um]"
                        For ii = 0 To lo_NANO.nb_nano - 1
                            lo_NANO.quantity_to_plot(ii) = lo_NANO.Displacement_raw(ii)(lo_NANO.HMax_index(ii))
                        Next ii

                    ' With Hmax pickup this returns each indentation's largest HMax; with Fmax
                    ' pickup it returns HMax at peak force.
                    Case "HMax [um]"
                        For ii = 0 To lo_NANO.nb_nano - 1
                            lo_NANO.quantity_to_plot(ii) = lo_NANO.HMax(ii)(lo_NANO.HMax_index(ii))
                        Next ii

                    Case "HMax raw [um]"
                        For ii = 0 To lo_NANO.nb_nano - 1
                            lo_NANO.quantity_to_plot(ii) = lo_NANO.HMax_raw(ii)(lo_NANO.HMax_index(ii))
                        Next ii

                    Case "Real Force [uN]"
                        For ii = 0 To lo_NANO.nb_nano - 1
                            lo_NANO.quantity_to_plot(ii) = lo_NANO.Real_Force(ii)(lo_NANO.HMax_index(ii))
                        Next ii

                    Case "Real Stiffness [N/m]"
                        For ii = 0 To lo_NANO.nb_nano - 1
                            lo_NANO.quantity_to_plot(ii) = lo_NANO.Real_Stiffness(ii)(lo_NANO.HMax_index(ii))
                        Next ii

                    Case "Contact Depth [um]"
                        For ii = 0 To lo_NANO.nb_nano - 1
                            lo_NANO.quantity_to_plot(ii) = lo_NANO.Contact_Depth(ii)(lo_NANO.HMax_index(ii))
                        Next ii

                    Case "Area [um^2]"
                        For ii = 0 To lo_NANO.nb_nano - 1
                            lo_NANO.quantity_to_plot(ii) = lo_NANO.Area(ii)(lo_NANO.HMax_index(ii))
                        Next ii

                    Case "Hardness [MPa]"
                        For ii = 0 To lo_NANO.nb_nano - 1
                            lo_NANO.quantity_to_plot(ii) = lo_NANO.Hardness(ii)(lo_NANO.HMax_index(ii))
                        Next ii

                    Case "Reduced Mod. [MPa]"
                        For ii = 0 To lo_NANO.nb_nano - 1
                            lo_NANO.quantity_to_plot(ii) = lo_NANO.Reduced_Mod(ii)(lo_NANO.HMax_index(ii))
                        Next ii

                End Select

                ' The limits are moy minus and plus two times ecartype from average1D, e.g. moy
                ' 100 and ecartype 10 give "8.00e1" and "1.20e2" in the 0.00e0 format.
                Dim ty = average1D(lo_NANO.quantity_to_plot)
                TB_nano_minval.Text = (ty.moy - 2 * ty.ecartype).ToString("0.00e0")
                TB_nano_maxval.Text = (ty.moy + 2 * ty.ecartype).ToString("0.00e0")

        End Select
    End Sub

    ''' <summary>
    ''' Lays quantity_to_plot onto a regular point grid and passes it with its bounds and an output
    ''' size to InterpolateIrregularGrid.
    ''' </summary>
    Private Sub btn_interpolate_Click(sender As Object, e As EventArgs) Handles btn_interpolate.Click
        ' Coordinates are grid column and row numbers, not stage positions, so the bounds below
        ' are 0 to nbPTX-1 and 0 to nbPTY-1.
        Dim points = New List(Of (X As Double, Y As Double, Z As Double))()
        For nbx = 0 To lo_NANO.nbPTX - 1 ' -1 to start at position 0
            For nby = 0 To lo_NANO.nbPTY - 1 ' -1 to start at position 0
                ' Indentations are taken in row order with X varying fastest, e.g. with nbPTX 10
                ' the point at column 3, row 2 reads entry 23. quantity_to_plot must therefore
                ' hold at least nbPTX times nbPTY entries.
                Dim kk = nby * lo_NANO.nbPTX + nbx
                points.Add((CDbl(nbx), CDbl(nby), CDbl(lo_NANO.quantity_to_plot(CInt(kk)))))
            Next
        Next
        ' Output size grows with the square root of the indentation count, e.g. 100 indentations
        ' give 5 times 10 = 50; CInt rounds to the nearest integer.
        Dim outputWidth As Integer = CInt(5 * Math.Sqrt(lo_NANO.nb_nano))
        ' With nbPTX or nbPTY at zero the list is empty and the LINQ Min call throws
        ' InvalidOperationException, so no interpolation is attempted.
        Dim minX As Double = points.Min(Function(p) p.X)
        Dim maxX As Double = points.Max(Function(p) p.X)
        Dim minY As Double = points.Min(Function(p) p.Y)
        Dim maxY As Double = points.Max(Function(p) p.Y)
        InterpolateIrregularGrid(points, minX, maxX, minY, maxY, outputWidth)
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''' REPLI PANEL 
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub lbl_NANO_Graph_Click(sender As Object, e As EventArgs) Handles lbl_NANO_Graph.Click
        ' Each header label handler below follows the same pattern, pairing one panel with its own
        ' stored field so the panels fold independently.
        repli_Petit_Panel(Panel_NANO_Graph, Panel_NANO_Graph_Taille)
    End Sub

    Private Sub lbl_NANO_IndentationZone_Click(sender As Object, e As EventArgs) Handles lbl_NANO_IndentationZone.Click
        repli_Petit_Panel(Panel_NANO_IndentationZone, Panel_NANO_IndentationZone_Taille)
    End Sub

    Private Sub lbl_NANO_Grains_Click(sender As Object, e As EventArgs) Handles lbl_NANO_Grains.Click
        repli_Petit_Panel(Panel_NANO_Grains, Panel_NANO_Grains_Taille)
    End Sub

    Private Sub lbl_NANO_Export_Click(sender As Object, e As EventArgs) Handles lbl_NANO_Export.Click
        repli_Petit_Panel(Panel_NANO_Export, Panel_NANO_Export_Taille)
    End Sub

    Private Sub lbl_NANO_DisplayLayer_Click(sender As Object, e As EventArgs) Handles lbl_NANO_DisplayLayer.Click
        repli_Petit_Panel(Panel_NANO_DisplayLayer, Panel_NANO_DisplayLayer_Taille)
    End Sub

    Private Sub lbl_NANO_MyData_Click(sender As Object, e As EventArgs) Handles lbl_NANO_MyData.Click
        repli_Petit_Panel(Panel_NANO_MyData, Panel_NANO_MyData_Taille)
    End Sub

    ''' <summary>
    ''' Both axis combos share this handler, so changing either axis redraws the chart for the point
    ''' stored in lepointcourant.
    ''' </summary>
    Private Sub Combo_nano_Xaxis_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_nano_Xaxis.SelectedIndexChanged, Combo_nano_Yaxis.SelectedIndexChanged ' update_chart_nano
        ' Any exception from the redraw is caught and dropped, so a selection change never shows
        ' an error to the user.
        Try
            update_chart_nano(lo_NANO.lepointcourant)
        Catch ex As Exception
        End Try
    End Sub

End Class
