' Exports an EBSD map as a CSV file with one row per pixel, and wires up the form's
' boundary-exclusion and axis-selection controls. The export walks the pixel grid of lo_EBSD,
' looks up each pixel's grain in igrain, and joins the pixel's own measurements to that grain's
' values taken from arrays shared across the partial class. Those arrays must be filled, and sized
' above the largest grain id, before the export runs. Optional result sets that are Nothing are
' written as "?" columns, so every row matches the header. The check-box handlers enable or
' disable the numeric inputs of three exclusion sets, and the apply button runs the exclusion only
' when at least one set is checked.
Imports System.IO
Imports TORVATRO.Public_Functions
Imports Accord.Diagnostics
Imports System.Math
Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes TORVATRO_OUT_InfosGrainsPixels.csv into DirName_TORVATRO, replacing any earlier copy.
    ''' The progress bar is driven by the shared I_Step_G and N_Step_G, not by the optional
    ''' parameters, so the method can run as one step of a longer sequence.
    ''' </summary>
    Private Sub writeinfosgrains3(Optional i_step As Integer = 0, Optional n_step As Integer = 0)
        Dim filewriter As StreamWriter

        ' The writer is opened in its own Try so that a failure, such as the file being held open
        ' elsewhere, only shows a message and leaves the method. This happens before the progress
        ' bar is started, so there is nothing to finish.
        Try
            filewriter = New StreamWriter(DirName_TORVATRO & "\TORVATRO_OUT_InfosGrainsPixels.csv")
        Catch ex As Exception
            Dim msg As String = "The file TORVATRO_OUT_InfosGrainsPixels.csv is already opened, please close it"
            Dim clickedButton As DialogResult = New MessageBox(msg, False, False, "echec").ShowDialog
            ' The dialog result does nothing in either case; whichever button is pressed, the
            ' method exits.
            Select Case clickedButton
                Case DialogResult.Yes
                Case DialogResult.No
            End Select
            Exit Sub
        End Try
        ' Try/Finally closes the writer even if building a row throws, for example when a grain id
        ' is beyond the end of a per-grain array.
        Try
        filewriter.WriteLine(
                    "X(p)," &
                    "Y(p)," &
                    "BC(p)," &
                    "BS(p)," &
                    "MAD(p)," &
                    "Phase(p)," &
                    "Phi1(p)," &
                    "Phi(p)," &
                    "Phi2(p)," &
                    "GNDNorm(p)," &
                    "IDgrain(g)," &
                    "Phi1(g)," &
                    "Phi(g)," &
                    "Phi2(g)," &
                    "surface(g)," &
                    "Size(g)," &
                    "Xg(g)," &
                    "Yg(g)," &
                    "AvDisorGrav(g)," &
                    "AvDisorGravMAX(g)," &
                    "AvDisorAver(g)," &
                    "AvDisorAverMAX(g)," &
                    "GND12(g)," &
                    "GND13(g)," &
                    "GND21(g)," &
                    "GND23(g)," &
                    "GND33(g)," &
                    "GNDn(g)," &
                    "GNDt(g)," &
                    "DCL13(g)," &
                    "DCL23(g)," &
                    "DCL33(g)," &
                    "DCLnorm(g)," &
                    "GND11c(g)," &
                    "GND12c(g)," &
                    "GND13c(g)," &
                    "GND21c(g)," &
                    "GND22c(g)," &
                    "GND23c(g)," &
                    "GND31c(g)," &
                    "GND32c(g)," &
                    "GND33c(g)," &
                    "NbNbg(g)"
                    )
        ' Makes sure the four disorientation arrays exist and can be indexed up to nbgrain. ReDim
        ' (nbgrain) gives nbgrain+1 elements, and new elements are 0, so grains without computed
        ' values are exported as 0. Each pair is created or resized together, based on the first
        ' array of the pair.
        If avdesoaver Is Nothing Then
            ReDim avdesoaver(nbgrain)
            ReDim avdesoaverMAX(nbgrain)
        End If
        If avdesograv Is Nothing Then
            ReDim avdesograv(nbgrain)
            ReDim avdesogravMAX(nbgrain)
        End If
        ' ReDim Preserve keeps the existing values. For example, with nbgrain = 5 and a 4-element
        ' array, the array grows to 6 elements, keeps indices 0 to 3, and sets 4 and 5 to 0.
        If avdesoaver.Length <= nbgrain Then
            ReDim Preserve avdesoaver(nbgrain)
            ReDim Preserve avdesoaverMAX(nbgrain)
        End If
        If avdesograv.Length <= nbgrain Then
            ReDim Preserve avdesograv(nbgrain)
            ReDim Preserve avdesogravMAX(nbgrain)
        End If
        Public_Functions.debut_PGB("Writing TORVATRO_OUT_InfosGrainsPixels.csv", I_Step_G, N_Step_G)
        Dim igp As Integer
        Dim buffix As Integer

        ' buffix is the row-major flat index of pixel (ix, iy), used to read the flat per-pixel
        ' array normgnd. For example, with NbpixX = 100, pixel (3, 2) gives 2*100+3 = 203.
        buffix = -1
        ' The outer loop is over x, so the file lists pixels column by column, and successive rows
        ' do not have successive buffix values.
        For ix = 0 To lo_EBSD.NbpixX - 1 'On parcourt la matrice 
            ' The progress bar advances once per column, not once per pixel.
            Public_Functions.active_PGB(ix, lo_EBSD.NbpixX, I_Step_G, N_Step_G)


            For iy = 0 To lo_EBSD.NbpixY - 1
                ' igp indexes every per-grain array below (GrEul, surface, GrSize, XG, YG, NbNbg
                ' and the others), so they must all cover the largest grain id found in igrain.
                igp = igrain(ix, iy)
                buffix = iy * lo_EBSD.NbpixX + ix
                ' gnd12 and GND12c act as flags for whether each optional result set was computed,
                ' and one of four row layouts is chosen from them. In this first case neither set
                ' exists, so GNDNorm and all 20 GND/DCL columns are written as "?". Each layout
                ' writes 43 fields, the same as the header.
                If gnd12 Is Nothing And GND12c Is Nothing Then
                    ' Positions are the pixel index times the step, for example ix = 3 with stepX
                    ' = 0.5 gives 1.5. Angles are converted from radians to degrees by *180/PI,
                    ' for example PI/2 gives 90.
                    filewriter.WriteLine(
                    (ix * lo_EBSD.stepX).ToString + "," +
                    (iy * lo_EBSD.stepY).ToString + "," +
                    lo_EBSD.BC(ix, iy).ToString + "," +
                    lo_EBSD.BS(ix, iy).ToString + "," +
                    lo_EBSD.MAD(ix, iy).ToString + "," +
                    lo_EBSD.Phase(ix, iy).ToString + "," +
                    (lo_EBSD.Phi1(ix, iy) * 180 / PI).ToString + "," +
                    (lo_EBSD.Phi0(ix, iy) * 180 / PI).ToString + "," +
                    (lo_EBSD.Phi2(ix, iy) * 180 / PI).ToString + "," +
                    "?" + "," +
                    igp.ToString + "," +
                      (GrEul(igp).fi1 * 180 / PI).ToString + "," +
                    (GrEul(igp).fi * 180 / PI).ToString + "," +
                    (GrEul(igp).fi2 * 180 / PI).ToString + "," +
                    surface(igp).ToString + "," +
                    GrSize(igp).ToString + "," +
                    XG(igp).ToString + "," +
                    YG(igp).ToString + "," +
                    ((avdesograv(igp)) * 180 / PI).ToString + "," +
                    ((avdesogravMAX(igp)) * 180 / PI).ToString + "," +
                    (avdesoaver(igp)).ToString + "," +
                    ((avdesoaverMAX(igp)) * 180 / PI).ToString + "," +
                    "?" + "," +
                    "?" + "," +
                    "?" + "," +
                    "?" + "," +
                    "?" + "," +
                    "?" + "," +
                    "?" + "," +
                    "?" + "," +
                    "?" + "," +
                    "?" + "," +
                    "?" + "," +
                    "?" + "," +
                    "?" + "," +
                    "?" + "," +
                    "?" + "," +
                    "?" + "," +
                    "?" + "," +
                    "?" + "," +
                    "?" + "," +
                    "?" + "," +
                    NbNbg(igp).ToString
                        )
                ElseIf gnd12 Is Nothing Then
                    ' Only the "c" set exists. The pixel GND norm and the 11 GND/DCL columns
                    ' become "?", and the nine AvA..c values fill the GND11c to GND33c columns.
                    filewriter.WriteLine(
                    (ix * lo_EBSD.stepX).ToString + "," +
                    (iy * lo_EBSD.stepY).ToString + "," +
                    lo_EBSD.BC(ix, iy).ToString + "," +
                    lo_EBSD.BS(ix, iy).ToString + "," +
                    lo_EBSD.MAD(ix, iy).ToString + "," +
                    lo_EBSD.Phase(ix, iy).ToString + "," +
                      (lo_EBSD.Phi1(ix, iy) * 180 / PI).ToString + "," +
                    (lo_EBSD.Phi0(ix, iy) * 180 / PI).ToString + "," +
                    (lo_EBSD.Phi2(ix, iy) * 180 / PI).ToString + "," +
                    "?" + "," +
                    igp.ToString + "," +
                        (GrEul(igp).fi1 * 180 / PI).ToString + "," +
                    (GrEul(igp).fi * 180 / PI).ToString + "," +
                    (GrEul(igp).fi2 * 180 / PI).ToString + "," +
                    surface(igp).ToString + "," +
                    GrSize(igp).ToString + "," +
                    XG(igp).ToString + "," +
                    YG(igp).ToString + "," +
                    ((avdesograv(igp)) * 180 / PI).ToString + "," +
                    ((avdesogravMAX(igp)) * 180 / PI).ToString + "," +
                    (avdesoaver(igp)).ToString + "," +
                    ((avdesoaverMAX(igp)) * 180 / PI).ToString + "," +
                    "?" + "," +
                    "?" + "," +
                    "?" + "," +
                    "?" + "," +
                    "?" + "," +
                    "?" + "," +
                    "?" + "," +
                    "?" + "," +
                    "?" + "," +
                    "?" + "," +
                    "?" + "," +
                    AvA11c(igp).ToString + "," +
                    AvA12c(igp).ToString + "," +
                    AvA13c(igp).ToString + "," +
                    AvA21c(igp).ToString + "," +
                    AvA22c(igp).ToString + "," +
                    AvA23c(igp).ToString + "," +
                    AvA31c(igp).ToString + "," +
                    AvA32c(igp).ToString + "," +
                    AvA33c(igp).ToString + "," +
                    NbNbg(igp).ToString
                        )
                ElseIf GND12c Is Nothing Then

                    ' Only the first set exists. The pixel norm comes from normgnd(buffix), and
                    ' DCLnorm is computed here as the Euclidean norm of the three DCL components,
                    ' for example 3, 4 and 0 give 5. The nine "c" columns become "?".
                    filewriter.WriteLine(
                (ix * lo_EBSD.stepX).ToString + "," +
                (iy * lo_EBSD.stepY).ToString + "," +
                lo_EBSD.BC(ix, iy).ToString + "," +
                lo_EBSD.BS(ix, iy).ToString + "," +
                lo_EBSD.MAD(ix, iy).ToString + "," +
                lo_EBSD.Phase(ix, iy).ToString + "," +
                      (lo_EBSD.Phi1(ix, iy) * 180 / PI).ToString + "," +
                    (lo_EBSD.Phi0(ix, iy) * 180 / PI).ToString + "," +
                    (lo_EBSD.Phi2(ix, iy) * 180 / PI).ToString + "," +
                normgnd(buffix).ToString + "," +
                    igp.ToString + "," +
                      (GrEul(igp).fi1 * 180 / PI).ToString + "," +
                    (GrEul(igp).fi * 180 / PI).ToString + "," +
                    (GrEul(igp).fi2 * 180 / PI).ToString + "," +
                surface(igp).ToString + "," +
                GrSize(igp).ToString + "," +
                XG(igp).ToString + "," +
                YG(igp).ToString + "," +
                ((avdesograv(igp)) * 180 / PI).ToString + "," +
                ((avdesogravMAX(igp)) * 180 / PI).ToString + "," +
                (avdesoaver(igp)).ToString + "," +
                ((avdesoaverMAX(igp)) * 180 / PI).ToString + "," +
                AvA12(igp).ToString + "," +
                AvA13(igp).ToString + "," +
                AvA21(igp).ToString + "," +
                AvA23(igp).ToString + "," +
                AvA33(igp).ToString + "," +
                AvANorm(igp).ToString + "," +
                AvATot(igp).ToString + "," +
                AvDCL13(igp).ToString + "," +
                AvDCL23(igp).ToString + "," +
                AvDCL33(igp).ToString + "," +
                Math.Sqrt((AvDCL13(igp) ^ 2) + (AvDCL23(igp) ^ 2) + (AvDCL33(igp) ^ 2)).ToString + "," +
                "?" + "," +
                "?" + "," +
                "?" + "," +
                "?" + "," +
                "?" + "," +
                "?" + "," +
                "?" + "," +
                "?" + "," +
                "?" + "," +
                NbNbg(igp).ToString
                )
                Else
                ' Both sets exist, so every column is filled with a value and no "?" is written.
                filewriter.WriteLine(
                    (ix * lo_EBSD.stepX).ToString + "," +
                    (iy * lo_EBSD.stepY).ToString + "," +
                    lo_EBSD.BC(ix, iy).ToString + "," +
                    lo_EBSD.BS(ix, iy).ToString + "," +
                    lo_EBSD.MAD(ix, iy).ToString + "," +
                    lo_EBSD.Phase(ix, iy).ToString + "," +
                      (lo_EBSD.Phi1(ix, iy) * 180 / PI).ToString + "," +
                    (lo_EBSD.Phi0(ix, iy) * 180 / PI).ToString + "," +
                    (lo_EBSD.Phi2(ix, iy) * 180 / PI).ToString + "," +
                    normgnd(buffix).ToString + "," +
                    igp.ToString + "," +
                      (GrEul(igp).fi1 * 180 / PI).ToString + "," +
                    (GrEul(igp).fi * 180 / PI).ToString + "," +
                    (GrEul(igp).fi2 * 180 / PI).ToString + "," +
                    surface(igp).ToString + "," +
                    GrSize(igp).ToString + "," +
                    XG(igp).ToString + "," +
                    YG(igp).ToString + "," +
                    ((avdesograv(igp)) * 180 / PI).ToString + "," +
                    ((avdesogravMAX(igp)) * 180 / PI).ToString + "," +
                    (avdesoaver(igp)).ToString + "," +
                    ((avdesoaverMAX(igp)) * 180 / PI).ToString + "," +
                    AvA12(igp).ToString + "," +
                    AvA13(igp).ToString + "," +
                    AvA21(igp).ToString + "," +
                    AvA23(igp).ToString + "," +
                    AvA33(igp).ToString + "," +
                    AvANorm(igp).ToString + "," +
                    AvATot(igp).ToString + "," +
                    AvDCL13(igp).ToString + "," +
                    AvDCL23(igp).ToString + "," +
                    AvDCL33(igp).ToString + "," +
                    Math.Sqrt((AvDCL13(igp) ^ 2) + (AvDCL23(igp) ^ 2) + (AvDCL33(igp) ^ 2)).ToString + "," +
                    AvA11c(igp).ToString + "," +
                    AvA12c(igp).ToString + "," +
                    AvA13c(igp).ToString + "," +
                    AvA21c(igp).ToString + "," +
                    AvA22c(igp).ToString + "," +
                    AvA23c(igp).ToString + "," +
                    AvA31c(igp).ToString + "," +
                    AvA32c(igp).ToString + "," +
                    AvA33c(igp).ToString + "," +
                    NbNbg(igp).ToString
                        )
                End If
                Next
        Next
        Finally
        filewriter.Close()
        End Try
        FileClose(66)
        ' The progress bar is closed only for a standalone run (N_Step_G = 0) or for the last step
        ' of a sequence. For example, with I_Step_G = 2 and N_Step_G = 3 the bar stays open for
        ' the next step.
        If I_Step_G = N_Step_G Or N_Step_G = 0 Then
            fin_PGB()
        End If

    End Sub

    ''' <summary>
    ''' The six NUD_*_Ex_1 inputs follow the check box, so set 1 can only be edited while it is
    ''' checked. The handlers for sets 2 and 3 below do the same for their own inputs.
    ''' </summary>
    Private Sub CB_Ex_1_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Ex_1.CheckedChanged
        If CB_Ex_1.Checked Then
            NUD_axZ_Ex_1.Enabled = True
            NUD_axY_Ex_1.Enabled = True
            NUD_axX_Ex_1.Enabled = True
            NUD_Min_Ex_1.Enabled = True
            NUD_Max_Ex_1.Enabled = True
            NUD_TolAx_Ex_1.Enabled = True
        Else
            NUD_axZ_Ex_1.Enabled = False
            NUD_axY_Ex_1.Enabled = False
            NUD_axX_Ex_1.Enabled = False
            NUD_Min_Ex_1.Enabled = False
            NUD_Max_Ex_1.Enabled = False
            NUD_TolAx_Ex_1.Enabled = False
        End If
    End Sub

    Private Sub CB_Ex_2_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Ex_2.CheckedChanged
        If CB_Ex_2.Checked Then
            NUD_axZ_Ex_2.Enabled = True
            NUD_axY_Ex_2.Enabled = True
            NUD_axX_Ex_2.Enabled = True
            NUD_Min_Ex_2.Enabled = True
            NUD_Max_Ex_2.Enabled = True
            NUD_TolAx_Ex_2.Enabled = True
        Else
            NUD_axZ_Ex_2.Enabled = False
            NUD_axY_Ex_2.Enabled = False
            NUD_axX_Ex_2.Enabled = False
            NUD_Min_Ex_2.Enabled = False
            NUD_Max_Ex_2.Enabled = False
            NUD_TolAx_Ex_2.Enabled = False
        End If
    End Sub

    Private Sub CB_Ex_3_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Ex_3.CheckedChanged
        If CB_Ex_3.Checked Then
            NUD_axZ_Ex_3.Enabled = True
            NUD_axY_Ex_3.Enabled = True
            NUD_axX_Ex_3.Enabled = True
            NUD_Min_Ex_3.Enabled = True
            NUD_Max_Ex_3.Enabled = True
            NUD_TolAx_Ex_3.Enabled = True
        Else
            NUD_axZ_Ex_3.Enabled = False
            NUD_axY_Ex_3.Enabled = False
            NUD_axX_Ex_3.Enabled = False
            NUD_Min_Ex_3.Enabled = False
            NUD_Max_Ex_3.Enabled = False
            NUD_TolAx_Ex_3.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' lo_EBSD.desoaxecarte(True) runs on every click. excludebound is called only when at least
    ''' one of the three exclusion sets is checked; with none checked, only the first call happens.
    ''' </summary>
    Private Sub btn_excludeboundapply_Click(sender As Object, e As EventArgs) Handles btn_excludeboundapply.Click

        lo_EBSD.desoaxecarte(True)

        If CB_Ex_1.Checked Or CB_Ex_2.Checked Or CB_Ex_3.Checked Then
            excludebound()
        End If

    End Sub

    ''' <summary>
    ''' Only shows an information dialog; the result is ignored and no processing is done.
    ''' </summary>
    Private Sub btn_indexation_Click(sender As Object, e As EventArgs) Handles btn_indexation.Click
        Dim msg As String = "This module is under improvement, be patient"
        Dim clickedButton As DialogResult = New MessageBox(msg, False, False, "info").ShowDialog
        Select Case clickedButton
            Case DialogResult.Yes
            Case DialogResult.No
        End Select

    End Sub
    ''' <summary>
    ''' Checking RB_x_in_a lets the usual radio-button behaviour clear the other buttons in its
    ''' group, and raises its own CheckedChanged if the state changes.
    ''' </summary>
    Private Sub btn_X_A_Click(sender As Object, e As EventArgs) Handles btn_X_A.Click
        RB_x_in_a.Checked = True
    End Sub
    ''' <summary>
    ''' Same as btn_X_A, but selects RB_y_in_a.
    ''' </summary>
    Private Sub btn_Y_A_Click(sender As Object, e As EventArgs) Handles btn_Y_A.Click
        RB_y_in_a.Checked = True
    End Sub
End Class
