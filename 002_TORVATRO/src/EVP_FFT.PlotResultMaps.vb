' Reads one field map per call from an open simulation output, either a binary file opened by
' number or a text stream, chooses a colour-scale range for it, passes it to the MAP object's
' plotting method and then appends the map to listmap. Both readers lay out the NX by NY values
' row by row in a flat Single array at index I*NX+J. The range comes from the min and max text
' boxes when the matching custom-scale check box is ticked, and otherwise from the extremes of the
' values being plotted. Each call consumes a fixed-size block of input, so calls must follow the
' order in which the maps were written.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Accord.Math.Geometry
Imports Accord.Math.Optimization
Imports Accord.Statistics
Imports Accord.Statistics.Models.Regression.Fitting
Imports HDF.PInvoke
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports Microsoft.VisualBasic.FileIO
Imports Accord.Statistics.Kernels
Imports PureHDF
Imports PureHDF.VOL.Native
Imports System.Drawing.Drawing2D
Partial Public Class EVP_FFT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Binary reader: reads a block of 2*NX*NY Singles for one map from file number lefich, keeps
    ''' only the first NX*NY values, sets the map's unit from prefixe, then plots and stores the map
    ''' when tobeplotted is True.
    ''' </summary>
    Private Sub read_and_plot_map_bin(lamap As MAP, prefixe As String, letitre As String, typecolorbar As String, lefich As Integer, NX As Integer, NY As Integer, tobeplotted As Boolean)

        ' The name is assigned before any reading, so it is set even when the map is not plotted.
        lamap.nommap = prefixe

        ' Upper index of a block twice the grid size; for NX=4, NY=3 this is 23, so 24 Singles are
        ' read but only 12 are plotted.
        Dim mydatasize As Integer = (NX * NY * 2) - 1
        Dim flattensize_fft(0 To mydatasize) As Single

        ' FileGet fills the whole array from the current file position and moves the position past
        ' it, so the next call starts at the next map's block.
        FileGet(lefich, flattensize_fft)

        ' When False, the block is still consumed, which keeps the file position aligned, but
        ' nothing is plotted and listmap is unchanged.
        If tobeplotted = True Then
            Dim mymapbis(0 To (NX * NY) - 1) As Single
            Dim ij As Int32 = -1

            ' Copies only the first NX*NY values; the second half of the block is dropped. With
            ' NX=4, row I=2, column J=1 maps to index 9.
            For I = 0 To NY - 1
                For J = 0 To NX - 1
                    ij = I * NX + J
                    mymapbis(ij) = flattensize_fft(ij)
                Next
            Next

            ' Both start at 0, but every branch of the Select assigns them before the plot call.
            Dim min As Single = 0
            Dim max As Single = 0


            ' The prefix selects the unit label and which check box and text-box pair supply a
            ' fixed range.
            Select Case prefixe
                Case "FDM_SIG_VM"
                    lamap.unite = "MPa"
                    ' CSng parses the text using the current culture and throws if the box does
                    ' not hold a number, so a ticked box with bad text stops the read.
                    If cb_evpfft_custom_scale_Sigma_vM.Checked = True Then
                        min = CSng(Me.TB_evpfft_Sigma_vM_min.Text)
                        max = CSng(Me.TB_evpfft_Sigma_vM_max.Text)
                    Else
                        min = Minifromarray1D(mymapbis)
                        max = Maxifromarray1D(mymapbis)
                    End If
                    For I = 0 To NY - 1
                        For J = 0 To NX - 1
                            ij = I * NX + J
                            mymapbis(ij) = mymapbis(ij)
                        Next
                    Next
                Case "FDM_EPS_VM"
                    lamap.unite = ""
                    If cb_evpfft_custom_scale_Epsilon_vM.Checked = True Then
                        min = CSng(Me.TB_evpfft_Epsilon_vM_min.Text)
                        max = CSng(Me.TB_evpfft_Epsilon_vM_max.Text)
                    Else
                        min = Minifromarray1D(mymapbis)
                        max = Maxifromarray1D(mymapbis)
                    End If
                    For I = 0 To NY - 1
                        For J = 0 To NX - 1
                            ij = I * NX + J
                            mymapbis(ij) = mymapbis(ij)
                        Next
                    Next
                ' All three components share one range pair, so with the box ticked they are drawn
                ' on the same colour scale; without it each component gets its own extremes.
                Case "FDM__OME11", "FDM__OME12", "FDM__OME13"
                    lamap.unite = "rad"
                    If cb_evpfft_custom_scale_Omega_El.Checked = True Then
                        min = CSng(Me.TB_evpfft_Omega_El_min.Text)
                        max = CSng(Me.TB_evpfft_Omega_El_max.Text)
                    Else
                        min = Minifromarray1D(mymapbis)
                        max = Maxifromarray1D(mymapbis)
                    End If
                Case "FDM__OMP11", "FDM__OMP12", "FDM__OMP13"
                    lamap.unite = "rad"
                    If cb_evpfft_custom_scale_Omega_Pl.Checked = True Then
                        min = CSng(Me.TB_evpfft_Omega_Pl_min.Text)
                        max = CSng(Me.TB_evpfft_Omega_Pl_max.Text)
                    Else
                        min = Minifromarray1D(mymapbis)
                        max = Maxifromarray1D(mymapbis)
                    End If
                ' One Sigma range pair serves all six stress components.
                Case "FDM__SIG11", "FDM__SIG22", "FDM__SIG33", "FDM__SIG32", "FDM__SIG31", "FDM__SIG12"
                    lamap.unite = "MPa"
                    If cb_evpfft_custom_scale_Sigma.Checked = True Then
                        min = CSng(Me.TB_evpfft_Sigma_min.Text)
                        max = CSng(Me.TB_evpfft_Sigma_max.Text)
                    Else
                        min = Minifromarray1D(mymapbis)
                        max = Maxifromarray1D(mymapbis)
                    End If
                Case "FDM__EPS11", "FDM__EPS22", "FDM__EPS33", "FDM__EPS32", "FDM__EPS31", "FDM__EPS12"
                    lamap.unite = ""
                    If cb_evpfft_custom_scale_Epsilon.Checked = True Then
                        min = CSng(Me.TB_evpfft_Epsilon_min.Text)
                        max = CSng(Me.TB_evpfft_Epsilon_max.Text)
                    Else
                        min = Minifromarray1D(mymapbis)
                        max = Maxifromarray1D(mymapbis)
                    End If
                Case "FDM__ENERG"
                    lamap.unite = "J/cm" & _3_sup
                    If cb_evpfft_custom_scale_Energy.Checked = True Then
                        min = CSng(Me.TB_evpfft_Energy_min.Text)
                        max = CSng(Me.TB_evpfft_Energy_max.Text)
                    Else
                        min = Minifromarray1D(mymapbis)
                        max = Maxifromarray1D(mymapbis)
                    End If
                Case "FDM_RhoSSD"
                    lamap.unite = "m" & _minus_sub & _2_sub
                    If cb_evpfft_custom_scale_rhoSSD.Checked = True Then
                        min = CSng(Me.TB_evpfft_rhoSSD_min.Text)
                        max = CSng(Me.TB_evpfft_rhoSSD_max.Text)
                    Else
                        min = Minifromarray1D(mymapbis)
                        max = Maxifromarray1D(mymapbis)
                    End If
                ' The nine alpha components share one range pair, separate from the pair used for
                ' the ALPHA map.
                Case "FDM__ALP11", "FDM__ALP12", "FDM__ALP13", "FDM__ALP21", "FDM__ALP22", "FDM__ALP23", "FDM__ALP31", "FDM__ALP32", "FDM__ALP33"
                    lamap.unite = "m" & _minus_sub & _1_sub
                    If cb_evpfft_custom_scale_alpha_ij.Checked = True Then
                        min = CSng(Me.TB_evpfft_alpha_ij_min.Text)
                        max = CSng(Me.TB_evpfft_alpha_ij_max.Text)
                    Else
                        min = Minifromarray1D(mymapbis)
                        max = Maxifromarray1D(mymapbis)
                    End If
                Case "FDM__ALPHA"
                    lamap.unite = "m" & _minus_sub & _1_sub
                    If cb_evpfft_custom_scale_alpha_norm.Checked = True Then
                        min = CSng(Me.TB_evpfft_alpha_norm_min.Text)
                        max = CSng(Me.TB_evpfft_alpha_norm_max.Text)
                    Else
                        min = Minifromarray1D(mymapbis)
                        max = Maxifromarray1D(mymapbis)
                    End If
                ' Likewise, the nine theta components share one pair, separate from the THETA
                ' map's pair.
                Case "FDM__THE11", "FDM__THE12", "FDM__THE13", "FDM__THE21", "FDM__THE22", "FDM__THE23", "FDM__THE31", "FDM__THE32", "FDM__THE33"
                    lamap.unite = "m" & _minus_sub & _2_sub
                    If cb_evpfft_custom_scale_theta_ij.Checked = True Then
                        min = CSng(Me.TB_evpfft_theta_ij_min.Text)
                        max = CSng(Me.TB_evpfft_theta_ij_max.Text)
                    Else
                        min = Minifromarray1D(mymapbis)
                        max = Maxifromarray1D(mymapbis)
                    End If
                Case "FDM__THETA"
                    lamap.unite = "m" & _minus_sub & _2_sub
                    If cb_evpfft_custom_scale_theta_norm.Checked = True Then
                        min = CSng(Me.TB_evpfft_theta_norm_min.Text)
                        max = CSng(Me.TB_evpfft_theta_norm_max.Text)
                    Else
                        min = Minifromarray1D(mymapbis)
                        max = Maxifromarray1D(mymapbis)
                    End If
                ' An unlisted prefix gets an automatic range and no unit assignment, so unite
                ' keeps whatever value the MAP object already held.
                Case Else
                    min = Minifromarray1D(mymapbis)
                    max = Maxifromarray1D(mymapbis)
            End Select

            ' The chosen min and max are passed with the current and total step counters I_Step_G
            ' and N_Step_G.
            lamap.plot_les_maps_evpfft(mymapbis, prefixe, "", typecolorbar, min, max, True, I_Step_G, N_Step_G)
            lamap.titre = letitre
            listmap.Add(lamap)
        End If
    End Sub

    ''' <summary>
    ''' Text reader: skips two header lines, reads NX*NY values one per line, skips a second block
    ''' of the same size, then chooses a range and plots. Unlike the binary version it sets no unit
    ''' and always plots.
    ''' </summary>
    Private Sub read_and_plot_map(lamap As MAP, prefixe As String, letitre As String, typecolorbar As String, lefich As IO.StreamReader, NX As Integer, NY As Integer)
        ' prefixe est à chercher
        Dim stop1 = lefich.ReadLine
        ' Neither header line is checked against prefixe; their content is ignored.
        Dim stop2 = lefich.ReadLine
        Dim Npts_loc = NX * NY
        Dim mymapbis(0 To (NX * NY) - 1) As Single
        Dim ij As Int32 = -1

        For I = 0 To NY - 1
            For J = 0 To NX - 1
                ij = I * NX + J
                ' Each line must hold exactly one number that CSng can parse, or the read throws.
                mymapbis(ij) = CSng(lefich.ReadLine)
            Next
        Next
        ' Discards the second block of NX*NY lines so the stream ends up at the next map. For
        ' NX=NY=2 a call consumes 2+4+4 = 10 lines.
        For N = 0 To Npts_loc - 1
            lefich.ReadLine()
        Next
        Dim min As Single = 0
        Dim max As Single = 0

        ' Fewer prefixes have their own case here than in the binary reader; rho, alpha and theta
        ' maps fall through to the automatic range.
        Select Case prefixe
            Case "FDM_SIG_VM"

                If cb_evpfft_custom_scale_Sigma_vM.Checked = True Then
                    min = CSng(Me.TB_evpfft_Sigma_vM_min.Text)
                    max = CSng(Me.TB_evpfft_Sigma_vM_max.Text)
                Else
                    ' For this prefix both the automatic range and the plotted values come from
                    ' the form-level SIGMA_VM array, so the values just read from the stream are
                    ' overwritten before plotting.
                    min = Minifromarray1D(SIGMA_VM)
                    max = Maxifromarray1D(SIGMA_VM)
                End If
                For I = 0 To NY - 1
                    For J = 0 To NX - 1
                        ij = I * NX + J
                        ' SIGMA_VM must hold at least NX*NY entries in the same row-major order.
                        mymapbis(ij) = SIGMA_VM(ij)
                    Next
                Next
            Case "FDM_EPS_VM"

                If cb_evpfft_custom_scale_Epsilon_vM.Checked = True Then
                    min = CSng(Me.TB_evpfft_Epsilon_vM_min.Text)
                    max = CSng(Me.TB_evpfft_Epsilon_vM_max.Text)
                Else
                    ' Same pattern as the stress case: EPSIL_VM supplies both the automatic range
                    ' and the displayed values.
                    min = Minifromarray1D(EPSIL_VM)
                    max = Maxifromarray1D(EPSIL_VM)
                End If
                For I = 0 To NY - 1
                    For J = 0 To NX - 1
                        ij = I * NX + J
                        mymapbis(ij) = EPSIL_VM(ij)
                    Next
                Next
            Case "FDM__OME11", "FDM__OME12", "FDM__OME13"

                If cb_evpfft_custom_scale_Omega_El.Checked = True Then
                    min = CSng(Me.TB_evpfft_Omega_El_min.Text)
                    max = CSng(Me.TB_evpfft_Omega_El_max.Text)
                Else
                    min = Minifromarray1D(mymapbis)
                    max = Maxifromarray1D(mymapbis)
                End If
            Case "FDM__OMP11", "FDM__OMP12", "FDM__OMP13"

                If cb_evpfft_custom_scale_Omega_Pl.Checked = True Then
                    min = CSng(Me.TB_evpfft_Omega_Pl_min.Text)
                    max = CSng(Me.TB_evpfft_Omega_Pl_max.Text)
                Else
                    min = Minifromarray1D(mymapbis)
                    max = Maxifromarray1D(mymapbis)
                End If
            Case "FDM__SIG11", "FDM__SIG22", "FDM__SIG33", "FDM__SIG32", "FDM__SIG31", "FDM__SIG12"

                If cb_evpfft_custom_scale_Sigma.Checked = True Then
                    min = CSng(Me.TB_evpfft_Sigma_min.Text)
                    max = CSng(Me.TB_evpfft_Sigma_max.Text)
                Else
                    min = Minifromarray1D(mymapbis)
                    max = Maxifromarray1D(mymapbis)
                End If
            Case "FDM__EPS11", "FDM__EPS22", "FDM__EPS33", "FDM__EPS32", "FDM__EPS31", "FDM__EPS12"

                If cb_evpfft_custom_scale_Epsilon.Checked = True Then
                    min = CSng(Me.TB_evpfft_Epsilon_min.Text)
                    max = CSng(Me.TB_evpfft_Epsilon_max.Text)
                Else
                    min = Minifromarray1D(mymapbis)
                    max = Maxifromarray1D(mymapbis)
                End If
            Case "FDM__ENERG"

                If cb_evpfft_custom_scale_Energy.Checked = True Then
                    min = CSng(Me.TB_evpfft_Energy_min.Text)
                    max = CSng(Me.TB_evpfft_Energy_max.Text)
                Else
                    min = Minifromarray1D(mymapbis)
                    max = Maxifromarray1D(mymapbis)
                End If
            ' Automatic range taken from the values read from the stream.
            Case Else
                min = Minifromarray1D(mymapbis)
                max = Maxifromarray1D(mymapbis)
        End Select

        ' Plots after the range is fixed; the title is assigned afterwards, and the map is then
        ' added to listmap.
        lamap.plot_les_maps_evpfft(mymapbis, prefixe, "", typecolorbar, min, max, True, I_Step_G, N_Step_G)
        lamap.titre = letitre
        listmap.Add(lamap)
    End Sub

End Class
