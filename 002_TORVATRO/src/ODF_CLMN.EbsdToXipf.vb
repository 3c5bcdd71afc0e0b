' Converts the orientations of one phase into the parallel arrays of Lo_xipf_trace that the XIPF
' plot reads, taking them either from a 2D EBSD grid (EBSD_to_XIPF) or from a flat list of 3D
' points (E_3D_to_XIPF). Both methods first size the arrays to the full pixel count. They then
' fill them in scan order with only the points whose phase equals Num_Phase, and finally shrink
' them to the number kept. For hexagonal phases, a radio button on the source form picks the axis
' convention, which is stored in hexa_conv, and the Y_in_A case adds a π/6 rad (30°) offset to
' phi2.
Imports System.Threading.Interlocked
Imports System.Drawing
Imports System.Windows.Forms.FileDialog
Imports System.Security
Imports System.Security.Permissions
Imports System.Windows
Imports System.Math
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Linq

Partial Public Class ODF_CLMN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Num_Phase is 1-based: it is compared directly with the values in lo_EBSD.Phase, and
    ''' Num_Phase - 1 indexes les_phases, so phase 1 is les_phases(0).
    ''' </summary>
    Public Sub EBSD_to_XIPF(Num_Phase As Integer)

        Dim decalage As Single = 0
        Dim nelem As Integer
        Dim numero = -1
        Dim i, j As Integer

        la_phase_courante = lo_EBSD.les_phases(Num_Phase - 1)
        Lo_xipf_trace.Lo_Sample.la_Phase = lo_EBSD.les_phases(Num_Phase - 1)

        ' The arrays start at the full pixel count, the largest number of points that can be kept;
        ' because the fill loops index by numero, nbpix must be at least the number of grid cells
        ' of this phase.
        nelem = lo_EBSD.nbpix - 1

        ReDim Lo_xipf_trace.Euler_Phi1(nelem)
        ReDim Lo_xipf_trace.Euler_Phi(nelem)
        ReDim Lo_xipf_trace.Euler_Phi2(nelem)
        ReDim Lo_xipf_trace.Poids(nelem)
        ReDim Lo_xipf_trace.current_Map_Value(nelem)
        ReDim Lo_xipf_trace.Color_Map(nelem)


        ' If neither radio button is checked, decalage stays 0 and hexa_conv keeps its previous
        ' value.
        If Lo_xipf_trace.Lo_Sample.la_Phase.SystemCrist = "Hexagonal" Then
            If EBSD_Interface.RB_x_in_a.Checked = True Then
                decalage = 0.0
                Lo_xipf_trace.Lo_Sample.la_Phase.hexa_conv = "X_in_A"
                la_phase_courante.hexa_conv = "X_in_A"
            ElseIf EBSD_Interface.RB_y_in_a.Checked = True Then
                decalage = 0.5235988
                Lo_xipf_trace.Lo_Sample.la_Phase.hexa_conv = "Y_in_A"
                la_phase_courante.hexa_conv = "Y_in_A"
            End If
        End If

        ' Without a loaded map, each point gets value 0 and one fixed colour; otherwise the value
        ' and colour come from the same (i, j) cell of currentmap.
        If currentmap Is Nothing Then
            numero = -1
            For i = 0 To lo_EBSD.NbpixX - 1
                For j = 0 To lo_EBSD.NbpixY - 1
                    If lo_EBSD.Phase(i, j) = Num_Phase Then
                        numero += 1
                        Lo_xipf_trace.Euler_Phi1(numero) = lo_EBSD.Phi1(i, j)
                        Lo_xipf_trace.Euler_Phi(numero) = lo_EBSD.Phi0(i, j)
                        Lo_xipf_trace.Euler_Phi2(numero) = lo_EBSD.Phi2(i, j) + decalage
                        ' A single subtraction brings phi2 back into range. For example, phi2 =
                        ' 6.0 with the Y_in_A offset gives 6.0 + 0.5236 = 6.5236, which is above
                        ' 6.2832, so the stored value is 0.2404; a value of exactly 2π is kept.
                        If Lo_xipf_trace.Euler_Phi2(numero) > 2 * Math.PI Then
                            Lo_xipf_trace.Euler_Phi2(numero) = Lo_xipf_trace.Euler_Phi2(numero) - 2 * Math.PI
                        End If
                        Lo_xipf_trace.Poids(numero) = 1
                        Lo_xipf_trace.current_Map_Value(numero) = 0
                        Lo_xipf_trace.Color_Map(numero) = Color.DodgerBlue
                    End If
                Next
            Next
        Else
            numero = -1
            For i = 0 To lo_EBSD.NbpixX - 1
                For j = 0 To lo_EBSD.NbpixY - 1
                    If lo_EBSD.Phase(i, j) = Num_Phase Then
                        numero += 1
                        Lo_xipf_trace.Euler_Phi1(numero) = lo_EBSD.Phi1(i, j)
                        Lo_xipf_trace.Euler_Phi(numero) = lo_EBSD.Phi0(i, j)
                        Lo_xipf_trace.Euler_Phi2(numero) = lo_EBSD.Phi2(i, j) + decalage
                        If Lo_xipf_trace.Euler_Phi2(numero) > 2 * Math.PI Then
                            Lo_xipf_trace.Euler_Phi2(numero) = Lo_xipf_trace.Euler_Phi2(numero) - 2 * Math.PI
                        End If
                        Lo_xipf_trace.Poids(numero) = 1
                        Lo_xipf_trace.current_Map_Value(numero) = currentmap.lesdonneesdelamap(i, j)
                        Lo_xipf_trace.Color_Map(numero) = currentmap.lescouleurdelamap(i, j)
                    End If
                Next
            Next
        End If
        ' numero stays -1 when no pixel matches, so returning here leaves the arrays at full pixel
        ' size and keeps the min and max fields from the previous run.
        If numero < 0 Then
            MsgBox("No data to plot, please check the phase number.")
            Exit Sub
        End If
        ' ReDim Preserve keeps indices 0 to numero, so each array ends with exactly as many
        ' elements as points kept.
        ReDim Preserve Lo_xipf_trace.Euler_Phi1(numero)
        ReDim Preserve Lo_xipf_trace.Euler_Phi(numero)
        ReDim Preserve Lo_xipf_trace.Euler_Phi2(numero)
        ReDim Preserve Lo_xipf_trace.Poids(numero)
        ReDim Preserve Lo_xipf_trace.current_Map_Value(numero)
        ReDim Preserve Lo_xipf_trace.Color_Map(numero)

        ' Max and Min are the LINQ extensions, which need non-empty arrays, as these are here.
        ' With no map, current_Map_Value gives min = max = 0, and Poids always gives min = max =
        ' 1.
        Lo_xipf_trace.Euler_Phi1_Max = Lo_xipf_trace.Euler_Phi1.Max
        Lo_xipf_trace.Euler_Phi1_Min = Lo_xipf_trace.Euler_Phi1.Min
        Lo_xipf_trace.Euler_Phi_Max = Lo_xipf_trace.Euler_Phi.Max
        Lo_xipf_trace.Euler_Phi_Min = Lo_xipf_trace.Euler_Phi.Min
        Lo_xipf_trace.Euler_Phi2_Max = Lo_xipf_trace.Euler_Phi2.Max
        Lo_xipf_trace.Euler_Phi2_Min = Lo_xipf_trace.Euler_Phi2.Min
        Lo_xipf_trace.Poids_Max = Lo_xipf_trace.Poids.Max
        Lo_xipf_trace.Poids_Min = Lo_xipf_trace.Poids.Min
        Lo_xipf_trace.current_Map_Value_Max = Lo_xipf_trace.current_Map_Value.Max
        Lo_xipf_trace.current_Map_Value_Min = Lo_xipf_trace.current_Map_Value.Min

    End Sub
    ''' <summary>
    ''' Follows the same flow for 3D data read as a flat list of NbPix points. Lattice parameters
    ''' come from lo_E_3D, while the crystal system and space group come from lo_EBSD, all at index
    ''' Num_Phase - 1; no map values or min/max fields are set here.
    ''' </summary>
    Public Sub E_3D_to_XIPF(Num_Phase As Integer)

        Dim decalage As Single = 0
        Dim nelem As Integer
        Dim numero = -1
        Dim i, j As Integer

        With Lo_xipf_trace.Lo_Sample.la_Phase
            .latt_a = lo_E_3D.sym_a(Num_Phase - 1)
            .Latt_b = lo_E_3D.sym_b(Num_Phase - 1)
            .latt_c = lo_E_3D.sym_c(Num_Phase - 1)
            .latt_al = lo_E_3D.sym_al(Num_Phase - 1)
            .latt_be = lo_E_3D.sym_be(Num_Phase - 1)
            .latt_ga = lo_E_3D.sym_ga(Num_Phase - 1)
            .SystemCrist = lo_EBSD.LesSyms(Num_Phase - 1)
            .Spatial_Grp = lo_EBSD.les_phases(Num_Phase - 1).Spatial_Grp
        End With


        nelem = lo_E_3D.NbPix - 1

        ReDim Lo_xipf_trace.Euler_Phi1(nelem)
        ReDim Lo_xipf_trace.Euler_Phi(nelem)
        ReDim Lo_xipf_trace.Euler_Phi2(nelem)
        ReDim Lo_xipf_trace.Poids(nelem)
        ReDim Lo_xipf_trace.Color_Map(nelem)

        If Lo_xipf_trace.Lo_Sample.la_Phase.SystemCrist = "Hexagonal" Then
            ' Because the form is typed as Object, RB_x_in_a and RB_y_in_a are resolved at run
            ' time, and a missing member fails only when this line runs.
            Dim EBSD3D As Object = My.Forms.EBSD3D ' late bound, as in Read_Param_CLMN
            If EBSD3D.RB_x_in_a.Checked = True Then
                Lo_xipf_trace.Lo_Sample.la_Phase.hexa_conv = "x_in_A"
                la_phase_courante.hexa_conv = "X_in_A"
                decalage = 0.0
            ElseIf EBSD3D.RB_y_in_a.Checked = True Then
                decalage = 0.5235988
                Lo_xipf_trace.Lo_Sample.la_Phase.hexa_conv = "Y_in_A"
                la_phase_courante.hexa_conv = "Y_in_A"
            End If
        End If

        For i = 0 To nelem
            ' CInt rounds the stored phase to the nearest integer, with .5 going to the even
            ' neighbour, before the comparison.
            If CInt(lo_E_3D.phas(i)) = Num_Phase Then
                numero = numero + 1
                Lo_xipf_trace.Euler_Phi1(numero) = lo_E_3D.phi1(i)
                Lo_xipf_trace.Euler_Phi(numero) = lo_E_3D.phi0(i)
                ' The test includes the offset, but 2π is subtracted from lo_E_3D.phi2 itself, so
                ' the source data changes. For example, phi2 = 6.0 with offset 0.5236 becomes
                ' -0.2832 in lo_E_3D and 0.2404 in Euler_Phi2; a later call with the same offset
                ' finds -0.2832 + 0.5236 below 2π and leaves it unchanged.
                If lo_E_3D.phi2(i) + decalage > (2 * PI) Then lo_E_3D.phi2(i) = lo_E_3D.phi2(i) - (2 * PI)
                Lo_xipf_trace.Euler_Phi2(numero) = lo_E_3D.phi2(i) + decalage
                Lo_xipf_trace.Poids(numero) = 1
            End If
        Next
        ' With no matching point, the arrays are left at NbPix elements.
        If numero < 0 Then
            MsgBox("No data to plot, please check the phase number.")
            Exit Sub
        End If
        ReDim Preserve Lo_xipf_trace.Euler_Phi1(numero)
        ReDim Preserve Lo_xipf_trace.Euler_Phi(numero)
        ReDim Preserve Lo_xipf_trace.Euler_Phi2(numero)
        ReDim Preserve Lo_xipf_trace.Poids(numero)
        ReDim Preserve Lo_xipf_trace.Color_Map(numero)

    End Sub


End Class
