' Measures how much of an orientation list belongs to each selected texture component, as a
' percentage of the list's total volume fraction. The list is first copied and expanded with the
' extra orientations that the chosen sample symmetry generates. Every expanded orientation is then
' tested against every component in one of three ways. Ideal components use the misorientation to
' the component's Euler angles and their symmetric variants. Euler-range fibres use the smallest
' misorientation over a 5° grid. Miller fibres use the angle between a rotated crystal vector and
' a given direction. A point adds its normalised weight to volfracideal when that angle lies
' within the component's spread, and the crystal symmetry operators loaded once from SymMatLoad
' are shared by all three tests.
Option Strict On

Imports TORVATRO.Public_Functions
Imports TORVATRO.Private_Functions
Imports TORVATRO.ModulepublicDeclarations
Imports System
Imports System.IO.Compression
Imports System.Threading.Thread
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Drawing.Color
Imports System.Windows.Forms
Imports System.Math
Imports Microsoft.VisualBasic
Imports Accord
Imports Accord.Math
Imports Accord.Video.FFMPEG
Imports Accord.Math.Optimization
Imports PgsWpf
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows
Imports System.Windows.Media
Imports System.Windows.Controls
Imports TORVATRO.Public_Variables

Partial Public Class Components_XIPF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The expansion writes only to the local copy loc_ORLI. Component definitions come from
    ''' lo_Components, and the count comes from nbcomp. Results go to the shared arrays volfracideal
    ''' and COMPO_*, which are resized here at the start of every run.
    ''' </summary>
    Public Sub text_comp_orli(ByVal pourreport As Boolean, ByVal lo_ORLI As ORLI, ByVal laconv As Integer)

        ' With no components there is nothing to measure, so the user is told and nothing is
        ' resized or computed.
        If nbcomp = 0 Then
            MsgBox("You have to select at least one orientation", MsgBoxStyle.Information, "A T E X - Info")
            Exit Sub
        End If

        Dim loc_ORLI As New ORLI
        loc_ORLI.copy(lo_ORLI)

        Dim sam_sym As String = "Triclinic"

        ' If the orientation-list combo box has no selection, SelectedItem is Nothing and ToString
        ' throws. The catch then falls back to Triclinic, which means the list is not expanded.
        Try
            sam_sym = ORIENTATION_LIST.CB_Sample_Sym_Texture.SelectedItem.ToString
        Catch ex As Exception
            sam_sym = "Triclinic"
        End Try

        Dim Y_in_axe As Boolean

        ' Reads the Y-in-a convention from the orientation-list form, falling back to the EBSD
        ' interface's radio button if that read throws.
        Try
            Y_in_axe = ORIENTATION_LIST.RB_y_in_a.Checked
        Catch ex As Exception
            Y_in_axe = EBSD_Interface.RB_y_in_a.Checked
        End Try


        ' Each symmetric case multiplies the point count and gives every copy the source point's
        ' volume fraction. The total weight therefore grows by the same factor, and the later
        ' division by somme_volfrac cancels it. A string that matches no case leaves the copy
        ' unchanged.
        Select Case sam_sym
            Case "Triclinic"
                loc_ORLI.nbpoint_orli = lo_ORLI.nbpoint_orli
            ' Copies are placed from both ends: source i stays at i and its mirror goes to 2N-1-i.
            ' With N = 3, point 0 pairs with index 5 and point 2 with index 3. The mirror uses
            ' 2π-phi1 and π/2-phi0 and keeps phi2.
            Case "Monoclinic / X"
                loc_ORLI.nbpoint_orli = 2 * lo_ORLI.nbpoint_orli
                ReDim loc_ORLI.phi1(loc_ORLI.nbpoint_orli - 1)
                ReDim loc_ORLI.phi0(loc_ORLI.nbpoint_orli - 1)
                ReDim loc_ORLI.phi2(loc_ORLI.nbpoint_orli - 1)
                ReDim loc_ORLI.volfrac(loc_ORLI.nbpoint_orli - 1)
                For i = 0 To lo_ORLI.nbpoint_orli - 1
                    loc_ORLI.phi1(i) = lo_ORLI.phi1(i)
                    loc_ORLI.phi1(loc_ORLI.nbpoint_orli - i - 1) = CSng(2 * PI - lo_ORLI.phi1(i))
                    loc_ORLI.phi0(i) = lo_ORLI.phi0(i)
                    loc_ORLI.phi0(loc_ORLI.nbpoint_orli - i - 1) = CSng(PI / 2 - lo_ORLI.phi0(i))
                    loc_ORLI.phi2(i) = lo_ORLI.phi2(i)
                    loc_ORLI.phi2(loc_ORLI.nbpoint_orli - i - 1) = lo_ORLI.phi2(i)
                    loc_ORLI.volfrac(i) = lo_ORLI.volfrac(i)
                    loc_ORLI.volfrac(loc_ORLI.nbpoint_orli - i - 1) = lo_ORLI.volfrac(i)
                Next
            ' Same layout as Monoclinic / X, but the mirror maps phi1 to π-phi1.
            Case "Monoclinic / Y"
                loc_ORLI.nbpoint_orli = 2 * lo_ORLI.nbpoint_orli
                ReDim loc_ORLI.phi1(loc_ORLI.nbpoint_orli - 1)
                ReDim loc_ORLI.phi0(loc_ORLI.nbpoint_orli - 1)
                ReDim loc_ORLI.phi2(loc_ORLI.nbpoint_orli - 1)
                ReDim loc_ORLI.volfrac(loc_ORLI.nbpoint_orli - 1)
                For i = 0 To lo_ORLI.nbpoint_orli - 1
                    loc_ORLI.phi1(i) = lo_ORLI.phi1(i)
                    loc_ORLI.phi1(loc_ORLI.nbpoint_orli - i - 1) = CSng(PI - lo_ORLI.phi1(i))
                    loc_ORLI.phi0(i) = lo_ORLI.phi0(i)
                    loc_ORLI.phi0(loc_ORLI.nbpoint_orli - i - 1) = CSng(PI / 2 - lo_ORLI.phi0(i))
                    loc_ORLI.phi2(i) = lo_ORLI.phi2(i)
                    loc_ORLI.phi2(loc_ORLI.nbpoint_orli - i - 1) = lo_ORLI.phi2(i)
                    loc_ORLI.volfrac(i) = lo_ORLI.volfrac(i)
                    loc_ORLI.volfrac(loc_ORLI.nbpoint_orli - i - 1) = lo_ORLI.volfrac(i)
                Next
            ' Here only phi1 changes in the mirror, shifted by π; phi0 and phi2 are kept.
            Case "Monoclinic / Z"
                loc_ORLI.nbpoint_orli = 2 * lo_ORLI.nbpoint_orli
                ReDim loc_ORLI.phi1(loc_ORLI.nbpoint_orli - 1)
                ReDim loc_ORLI.phi0(loc_ORLI.nbpoint_orli - 1)
                ReDim loc_ORLI.phi2(loc_ORLI.nbpoint_orli - 1)
                ReDim loc_ORLI.volfrac(loc_ORLI.nbpoint_orli - 1)
                For i = 0 To lo_ORLI.nbpoint_orli - 1
                    loc_ORLI.phi1(i) = lo_ORLI.phi1(i)
                    loc_ORLI.phi1(loc_ORLI.nbpoint_orli - i - 1) = CSng(PI + lo_ORLI.phi1(i))
                    loc_ORLI.phi0(i) = lo_ORLI.phi0(i)
                    loc_ORLI.phi0(loc_ORLI.nbpoint_orli - i - 1) = lo_ORLI.phi0(i)
                    loc_ORLI.phi2(i) = lo_ORLI.phi2(i)
                    loc_ORLI.phi2(loc_ORLI.nbpoint_orli - i - 1) = lo_ORLI.phi2(i)
                    loc_ORLI.volfrac(i) = lo_ORLI.volfrac(i)
                    loc_ORLI.volfrac(loc_ORLI.nbpoint_orli - i - 1) = lo_ORLI.volfrac(i)
                Next
            ' Copies are interleaved rather than mirrored: source i fills k = 4i to 4i+3, so i = 2
            ' fills 8 to 11. Starting k at -4 makes the first pass land on 0. The four copies are
            ' the identity, phi1+π, (π-phi1, π-phi0) and (2π-phi1, π-phi0).
            Case "Orthorhombic"
                loc_ORLI.nbpoint_orli = 4 * lo_ORLI.nbpoint_orli
                ReDim loc_ORLI.phi1(loc_ORLI.nbpoint_orli - 1)
                ReDim loc_ORLI.phi0(loc_ORLI.nbpoint_orli - 1)
                ReDim loc_ORLI.phi2(loc_ORLI.nbpoint_orli - 1)
                ReDim loc_ORLI.volfrac(loc_ORLI.nbpoint_orli - 1)
                Dim k As Integer = -4
                For i = 0 To lo_ORLI.nbpoint_orli - 1
                    k = k + 4
                    loc_ORLI.phi1(k) = lo_ORLI.phi1(i)
                    loc_ORLI.phi0(k) = lo_ORLI.phi0(i)
                    loc_ORLI.phi2(k) = lo_ORLI.phi2(i)
                    loc_ORLI.phi1(k + 1) = CSng(PI + lo_ORLI.phi1(i))
                    loc_ORLI.phi0(k + 1) = lo_ORLI.phi0(i)
                    loc_ORLI.phi2(k + 1) = lo_ORLI.phi2(i)
                    loc_ORLI.phi1(k + 2) = CSng(PI - lo_ORLI.phi1(i))
                    loc_ORLI.phi0(k + 2) = CSng(PI - lo_ORLI.phi0(i))
                    loc_ORLI.phi2(k + 2) = lo_ORLI.phi2(i)
                    loc_ORLI.phi1(k + 3) = CSng(2 * PI - lo_ORLI.phi1(i))
                    loc_ORLI.phi0(k + 3) = CSng(PI - lo_ORLI.phi0(i))
                    loc_ORLI.phi2(k + 3) = lo_ORLI.phi2(i)
                    loc_ORLI.volfrac(k) = lo_ORLI.volfrac(i)
                    loc_ORLI.volfrac(k + 1) = lo_ORLI.volfrac(i)
                    loc_ORLI.volfrac(k + 2) = lo_ORLI.volfrac(i)
                    loc_ORLI.volfrac(k + 3) = lo_ORLI.volfrac(i)
                Next
            ' Each source point becomes 360 points with phi1 advanced by 0° to 359° in 1° steps,
            ' so 50 points become 18000. This multiplies the work of every later loop by 360. phi1
            ' is not wrapped, so values can pass 2π.
            Case "Axisymmetric / Z"
                loc_ORLI.nbpoint_orli = 360 * lo_ORLI.nbpoint_orli
                ReDim loc_ORLI.phi1(loc_ORLI.nbpoint_orli - 1)
                ReDim loc_ORLI.phi0(loc_ORLI.nbpoint_orli - 1)
                ReDim loc_ORLI.phi2(loc_ORLI.nbpoint_orli - 1)
                ReDim loc_ORLI.volfrac(loc_ORLI.nbpoint_orli - 1)
                Dim k As Integer = -360

                For i = 0 To lo_ORLI.nbpoint_orli - 1
                    k = k + 360

                    For j = 0 To 359

                        loc_ORLI.phi1(j + k) = CSng(lo_ORLI.phi1(i) + (j * PI / 180))
                        loc_ORLI.phi0(j + k) = lo_ORLI.phi0(i)
                        loc_ORLI.phi2(j + k) = lo_ORLI.phi2(i)
                        loc_ORLI.volfrac(j + k) = lo_ORLI.volfrac(i)
                    Next
                Next
        End Select

        'Calcul

        ReDim COMPO_name(nbcomp - 1)
        ReDim COMPO_color(nbcomp - 1)
        ReDim COMPO_pourcent(nbcomp - 1)

        ' EulO_1 holds the measured orientation as a 9-element matrix and EulO_2 the reference
        ' one. Each EULER1D call replaces the whole array.
        Dim EulO_1(8), EulO_2(8) As Single
        Dim deso As Single
        Dim mindeso() As Single

        ReDim mindeso(loc_ORLI.nbpoint_orli - 1)

        Dim minposdeso() As Integer
        ReDim minposdeso(loc_ORLI.nbpoint_orli - 1)

        Dim spread As Single
        spread = CSng((lo_Components(0).Spread * PI / 180))

        ' The acceptance window runs from lowspread to the component spread in radians. With
        ' lowspread at 0, every angle up to the spread counts.
        Dim lowspread As Single = 0

        ' ReDim resets every fraction to zero, so each run accumulates from scratch.
        ReDim volfracideal(nbcomp - 1)
        Dim comp As Integer = 0

        ' Each of the nine arrays holds one matrix element per crystal symmetry operator. Row i of
        ' the table gives a 3x3 operator in columns 0 to 8, read row by row as the Miller fibre
        ' branch uses them. With bounds 0 to 24, at most 25 operators fit.
        Dim varchive1(24), varchive2(24), varchive3(24), varchive4(24), varchive5(24), varchive6(24), varchive7(24), varchive8(24), varchive9(24) As Double
        ' The phase's crystal system name selects which operator table is loaded.
        Dim SystemCrist As DataTable = SymMatLoad(loc_ORLI.laphase.SystemCrist)
        Dim nombre_elements As Integer = SystemCrist.Rows.Count

        For i As Integer = 0 To nombre_elements - 1
            varchive1(i) = CDbl(SystemCrist.Rows(i).Item(0))
            varchive2(i) = CDbl(SystemCrist.Rows(i).Item(1))
            varchive3(i) = CDbl(SystemCrist.Rows(i).Item(2))
            varchive4(i) = CDbl(SystemCrist.Rows(i).Item(3))
            varchive5(i) = CDbl(SystemCrist.Rows(i).Item(4))
            varchive6(i) = CDbl(SystemCrist.Rows(i).Item(5))
            varchive7(i) = CDbl(SystemCrist.Rows(i).Item(6))
            varchive8(i) = CDbl(SystemCrist.Rows(i).Item(7))
            varchive9(i) = CDbl(SystemCrist.Rows(i).Item(8))
        Next

        debut_PGB("Calculating Disorientations", 0, 0)

        ' Total weight of the expanded list, so each matched weight becomes a fraction of the
        ' whole list whatever the symmetry factor. For example, 4 points of weight 0.25 expanded
        ' orthorhombically give 16 points summing to 4, and each copy contributes 0.25/4.
        Dim somme_volfrac As Single = 0
        For i = 0 To loc_ORLI.nbpoint_orli - 1
            somme_volfrac = somme_volfrac + loc_ORLI.volfrac(i)
        Next

        ' Components are tested independently, so one point can count toward several overlapping
        ' components and the percentages need not sum to 100.
        For ind_comp As Integer = 0 To nbcomp - 1
            ' The progress bar advances once per component, not once per point.
            active_PGB(ind_comp, nbcomp - 1, 0, 0)
            comp = comp + 1

            For i = 0 To loc_ORLI.nbpoint_orli - 1
                ' Ideal component: the point's matrix is compared with the component orientation
                ' and, depending on the component's own sample symmetry, with its symmetric
                ' equivalents.
                If lo_Components(ind_comp).Fibre = False Then
                    EulO_1 = CType(EULER1D(loc_ORLI.phi1(i), loc_ORLI.phi0(i), loc_ORLI.phi2(i)), Single())
                    ' For hexagonal phases with the Y-in-a convention, phi2 is turned by π/6 (30°)
                    ' before the matrix is built. The same shift is repeated in both fibre
                    ' branches.
                    If Y_in_axe = True And loc_ORLI.laphase.SystemCrist = "Hexagonal" Then
                        EulO_1 = CType(EULER1D(loc_ORLI.phi1(i), loc_ORLI.phi0(i), CSng(loc_ORLI.phi2(i) + (PI / 6))), Single())
                    End If


                    ' A component symmetry string that matches no case leaves the point uncounted
                    ' for this component.
                    Select Case lo_Components(ind_comp).Component_Sample_Symmetry

                        ' k = 0 is the component orientation itself. k = 1 passes 360-Euler(0) as
                        ' first angle, 90-Euler(1) as second and Euler(2) as third, like the
                        ' Monoclinic / X list mirror.
                        Case "Monoclinic / X"

                            For k As Integer = 0 To 1

                                If k = 0 Then
                                    Dim a As Single
                                    Dim b As Single
                                    Dim c As Single
                                    a = CSng((lo_Components(ind_comp).Euler(0) * PI / 180))
                                    b = CSng((lo_Components(ind_comp).Euler(1) * PI / 180))
                                    c = CSng((lo_Components(ind_comp).Euler(2) * PI / 180))
                                    EulO_2 = CType(EULER1D(a, b, c), Single())
                                End If

                                If k = 1 Then
                                    Dim a, b, c As Single
                                    c = CSng(((360 - lo_Components(ind_comp).Euler(0)) * PI / 180))
                                    b = CSng(((90 - lo_Components(ind_comp).Euler(1)) * PI / 180))
                                    a = CSng((lo_Components(ind_comp).Euler(2) * PI / 180))
                                    EulO_2 = CType(EULER1D(c, b, a), Single())
                                End If

                                Dim Y_in_a As Boolean = False
                                ' Only the deso field of the result is used. It is compared with
                                ' the spread in radians. The operator arrays and their count are
                                ' passed with Y_in_a forced to False.
                                deso = CSng(DesoFromMatandAXes2(EulO_1, EulO_2, varchive1, varchive2, varchive3, varchive4, varchive5, varchive6, varchive7, varchive8, varchive9, nombre_elements, Y_in_a).deso)

                                ' Spread is in degrees and converted here, so 15° gives about
                                ' 0.262 rad. On the first matching variant the weight is added
                                ' once, and GoTo suivant skips the remaining variants, so a point
                                ' counts at most once per component.
                                If deso >= lowspread And deso <= lo_Components(ind_comp).Spread * PI / 180 Then
                                    volfracideal(ind_comp) = volfracideal(ind_comp) + loc_ORLI.volfrac(i) / somme_volfrac
                                    GoTo suivant
                                End If
                            Next

                        ' The second variant uses 180-Euler(0) and 90-Euler(1), matching the
                        ' Monoclinic / Y mirror of the list.
                        Case "Monoclinic / Y"

                            For k As Integer = 0 To 1

                                If k = 0 Then
                                    Dim a As Single
                                    Dim b As Single
                                    Dim c As Single
                                    a = CSng((lo_Components(ind_comp).Euler(0) * PI / 180))
                                    b = CSng((lo_Components(ind_comp).Euler(1) * PI / 180))
                                    c = CSng((lo_Components(ind_comp).Euler(2) * PI / 180))
                                    EulO_2 = CType(EULER1D(a, b, c), Single())
                                End If

                                If k = 1 Then
                                    Dim a, b, c As Single
                                    c = CSng(((180 - lo_Components(ind_comp).Euler(0)) * PI / 180))
                                    b = CSng(((90 - lo_Components(ind_comp).Euler(1)) * PI / 180))
                                    a = CSng((lo_Components(ind_comp).Euler(2) * PI / 180))
                                    EulO_2 = CType(EULER1D(c, b, a), Single())
                                End If

                                Dim Y_in_a As Boolean = False
                                deso = CSng(DesoFromMatandAXes2(EulO_1, EulO_2, varchive1, varchive2, varchive3, varchive4, varchive5, varchive6, varchive7, varchive8, varchive9, nombre_elements, Y_in_a).deso)

                                If deso >= lowspread And deso <= lo_Components(ind_comp).Spread * PI / 180 Then
                                    volfracideal(ind_comp) = volfracideal(ind_comp) + loc_ORLI.volfrac(i) / somme_volfrac
                                    GoTo suivant
                                End If
                            Next

                        ' The second variant shifts the first angle by 180° and keeps the other
                        ' two.
                        Case "Monoclinic / Z"

                            For k As Integer = 0 To 1

                                If k = 0 Then
                                    Dim a As Single
                                    Dim b As Single
                                    Dim c As Single
                                    a = CSng((lo_Components(ind_comp).Euler(0) * PI / 180))
                                    b = CSng((lo_Components(ind_comp).Euler(1) * PI / 180))
                                    c = CSng((lo_Components(ind_comp).Euler(2) * PI / 180))
                                    EulO_2 = CType(EULER1D(a, b, c), Single())
                                End If

                                If k = 1 Then
                                    Dim a, b, c As Single
                                    c = CSng(((180 + lo_Components(ind_comp).Euler(0)) * PI / 180))
                                    b = CSng((lo_Components(ind_comp).Euler(1) * PI / 180))
                                    a = CSng((lo_Components(ind_comp).Euler(2) * PI / 180))
                                    EulO_2 = CType(EULER1D(c, b, a), Single())
                                End If

                                Dim Y_in_a As Boolean = False
                                deso = CSng(DesoFromMatandAXes2(EulO_1, EulO_2, varchive1, varchive2, varchive3, varchive4, varchive5, varchive6, varchive7, varchive8, varchive9, nombre_elements, Y_in_a).deso)

                                If deso >= lowspread And deso <= lo_Components(ind_comp).Spread * PI / 180 Then
                                    volfracideal(ind_comp) = volfracideal(ind_comp) + loc_ORLI.volfrac(i) / somme_volfrac
                                    GoTo suivant
                                End If
                            Next

                        ' Four variants with Euler(1) unchanged throughout. They are the identity,
                        ' (360-Euler(0), 90-Euler(2)), (180-Euler(0), 90-Euler(2)) and
                        ' (180+Euler(0), Euler(2)).
                        Case "Orthorhombic"

                            For k As Integer = 0 To 3

                                If k = 0 Then
                                    Dim a As Single
                                    Dim b As Single
                                    Dim c As Single
                                    a = CSng((lo_Components(ind_comp).Euler(0) * PI / 180))
                                    b = CSng((lo_Components(ind_comp).Euler(1) * PI / 180))
                                    c = CSng((lo_Components(ind_comp).Euler(2) * PI / 180))
                                    EulO_2 = CType(EULER1D(a, b, c), Single())
                                End If

                                If k = 1 Then
                                    Dim a, b, c As Single
                                    c = CSng(((360 - lo_Components(ind_comp).Euler(0)) * PI / 180))
                                    b = CSng((lo_Components(ind_comp).Euler(1) * PI / 180))
                                    a = CSng(((90 - lo_Components(ind_comp).Euler(2)) * PI / 180))
                                    EulO_2 = CType(EULER1D(c, b, a), Single())
                                End If

                                If k = 2 Then
                                    Dim a, b, c As Single
                                    a = CSng(((180 - lo_Components(ind_comp).Euler(0)) * PI / 180))
                                    b = CSng((lo_Components(ind_comp).Euler(1) * PI / 180))
                                    c = CSng(((90 - lo_Components(ind_comp).Euler(2)) * PI / 180))
                                    EulO_2 = CType(EULER1D(a, b, c), Single())
                                End If

                                If k = 3 Then
                                    Dim a, b, c As Single
                                    c = CSng(((180 + lo_Components(ind_comp).Euler(0)) * PI / 180))
                                    b = CSng((lo_Components(ind_comp).Euler(1) * PI / 180))
                                    a = CSng((lo_Components(ind_comp).Euler(2) * PI / 180))
                                    EulO_2 = CType(EULER1D(c, b, a), Single())
                                End If

                                Dim Y_in_a As Boolean = False
                                deso = CSng(DesoFromMatandAXes2(EulO_1, EulO_2, varchive1, varchive2, varchive3, varchive4, varchive5, varchive6, varchive7, varchive8, varchive9, nombre_elements, Y_in_a).deso)

                                If deso >= lowspread And deso <= lo_Components(ind_comp).Spread * PI / 180 Then
                                    volfracideal(ind_comp) = volfracideal(ind_comp) + loc_ORLI.volfrac(i) / somme_volfrac
                                    GoTo suivant
                                End If
                            Next

                        ' Only one comparison, so no jump is needed; control reaches suivant by
                        ' falling through.
                        Case "Triclinic"
                            Dim a As Single
                            Dim b As Single
                            Dim c As Single
                            a = CSng((lo_Components(ind_comp).Euler(0) * PI / 180))
                            b = CSng((lo_Components(ind_comp).Euler(1) * PI / 180))
                            c = CSng((lo_Components(ind_comp).Euler(2) * PI / 180))
                            EulO_2 = CType(EULER1D(a, b, c), Single())

                            Dim Y_in_a As Boolean = False
                            deso = CSng(DesoFromMatandAXes2(EulO_1, EulO_2, varchive1, varchive2, varchive3, varchive4, varchive5, varchive6, varchive7, varchive8, varchive9, nombre_elements, Y_in_a).deso)

                            If deso >= lowspread And deso <= lo_Components(ind_comp).Spread * PI / 180 Then
                                volfracideal(ind_comp) = volfracideal(ind_comp) + loc_ORLI.volfrac(i) / somme_volfrac
                            End If
                    End Select
                End If
' Jump target of the variant loops. The two fibre blocks below test Fibre = True, so they are
' skipped for ideal components.
suivant:

                ' Euler-range fibre: the component is a box of Euler angles in degrees, min(j) to
                ' max(j). The point's distance to it is the smallest misorientation over all grid
                ' points and symmetric variants.
                If lo_Components(ind_comp).Fibre = True And lo_Components(ind_comp).Miller_Fibre = False Then

                    EulO_1 = CType(EULER1D(loc_ORLI.phi1(i), loc_ORLI.phi0(i), loc_ORLI.phi2(i)), Single())
                    If Y_in_axe = True And loc_ORLI.laphase.SystemCrist = "Hexagonal" Then
                        EulO_1 = CType(EULER1D(loc_ORLI.phi1(i), loc_ORLI.phi0(i), CSng(loc_ORLI.phi2(i) + (PI / 6))), Single())
                    End If

                    ' The sentinel of 1000 rad is far above any angle from the spread test. If any
                    ' range has min above max, the loops never run, the sentinel survives, and the
                    ' point is not counted.
                    Dim minimum_deso_all_point As Single = 1000

                    ' The grid step is 5° on every axis. The endpoint is included when the range
                    ' is a multiple of 5. For example, min 0 and max 10 give 0, 5 and 10, so 27
                    ' grid points, and with orthorhombic symmetry that is 108 misorientation calls
                    ' per orientation.
                    For l As Single = lo_Components(ind_comp).min(0) To lo_Components(ind_comp).max(0) Step 5
                        For m As Single = lo_Components(ind_comp).min(1) To lo_Components(ind_comp).max(1) Step 5
                            For n As Single = lo_Components(ind_comp).min(2) To lo_Components(ind_comp).max(2) Step 5

                                Select Case lo_Components(ind_comp).Component_Sample_Symmetry

                                    ' The same two variants as the ideal Monoclinic / X case,
                                    ' applied to the grid angles l, m, n.
                                    Case "Monoclinic / X"

                                        For k As Integer = 0 To 1

                                            If k = 0 Then
                                                EulO_2 = CType(EULER1D(CSng(l * PI / 180), CSng(m * PI / 180), CSng(n * PI / 180)), Single())
                                            End If

                                            If k = 1 Then
                                                EulO_2 = CType(EULER1D(CSng((360 - l) * PI / 180), CSng((90 - m) * PI / 180), CSng(n * PI / 180)), Single())
                                            End If

                                            Dim Y_in_a As Boolean = False
                                            deso = CSng(DesoFromMatandAXes2(EulO_1, EulO_2, varchive1, varchive2, varchive3, varchive4, varchive5, varchive6, varchive7, varchive8, varchive9, nombre_elements, Y_in_a).deso)
                                            If minimum_deso_all_point > deso Then minimum_deso_all_point = deso

                                        Next

                                    ' The same two variants as the ideal Monoclinic / Y case,
                                    ' applied to the grid angles.
                                    Case "Monoclinic / Y"

                                        For k As Integer = 0 To 1

                                            If k = 0 Then
                                                EulO_2 = CType(EULER1D(CSng(l * PI / 180), CSng(m * PI / 180), CSng(n * PI / 180)), Single())
                                            End If

                                            If k = 1 Then
                                                EulO_2 = CType(EULER1D(CSng((180 - l) * PI / 180), CSng((90 - m) * PI / 180), CSng(n * PI / 180)), Single())
                                            End If

                                            Dim Y_in_a As Boolean = False
                                            deso = CSng(DesoFromMatandAXes2(EulO_1, EulO_2, varchive1, varchive2, varchive3, varchive4, varchive5, varchive6, varchive7, varchive8, varchive9, nombre_elements, Y_in_a).deso)
                                            If minimum_deso_all_point > deso Then minimum_deso_all_point = deso


                                        Next

                                    ' The same two variants as the ideal Monoclinic / Z case,
                                    ' applied to the grid angles.
                                    Case "Monoclinic / Z"

                                        For k As Integer = 0 To 1

                                            If k = 0 Then
                                                EulO_2 = CType(EULER1D(CSng(l * PI / 180), CSng(m * PI / 180), CSng(n * PI / 180)), Single())
                                            End If

                                            If k = 1 Then
                                                EulO_2 = CType(EULER1D(CSng((180 + l) * PI / 180), CSng((m) * PI / 180), CSng(n * PI / 180)), Single())
                                            End If


                                            Dim Y_in_a As Boolean = False
                                            deso = CSng(DesoFromMatandAXes2(EulO_1, EulO_2, varchive1, varchive2, varchive3, varchive4, varchive5, varchive6, varchive7, varchive8, varchive9, nombre_elements, Y_in_a).deso)
                                            If minimum_deso_all_point > deso Then minimum_deso_all_point = deso


                                        Next

                                    ' The same four variants as the ideal orthorhombic case,
                                    ' applied to the grid angles.
                                    Case "Orthorhombic"

                                        For k As Integer = 0 To 3

                                            If k = 0 Then
                                                EulO_2 = CType(EULER1D(CSng(l * PI / 180), CSng(m * PI / 180), CSng(n * PI / 180)), Single())
                                            End If

                                            If k = 1 Then
                                                EulO_2 = CType(EULER1D(CSng((360 - l) * PI / 180), CSng(m * PI / 180), CSng((90 - n) * PI / 180)), Single())
                                            End If

                                            If k = 2 Then
                                                EulO_2 = CType(EULER1D(CSng((180 - l) * PI / 180), CSng(m * PI / 180), CSng((90 - n) * PI / 180)), Single())
                                            End If

                                            If k = 3 Then
                                                EulO_2 = CType(EULER1D(CSng((180 + l) * PI / 180), CSng(m * PI / 180), CSng((n) * PI / 180)), Single())
                                            End If


                                            Dim Y_in_a As Boolean = False
                                            deso = CSng(DesoFromMatandAXes2(EulO_1, EulO_2, varchive1, varchive2, varchive3, varchive4, varchive5, varchive6, varchive7, varchive8, varchive9, nombre_elements, Y_in_a).deso)
                                            If minimum_deso_all_point > deso Then minimum_deso_all_point = deso


                                        Next

                                    ' A single variant; its minimum is taken after the Select.
                                    Case "Triclinic"


                                        EulO_2 = CType(EULER1D(CSng(l * PI / 180), CSng(m * PI / 180), CSng(n * PI / 180)), Single())


                                        Dim Y_in_a As Boolean = False
                                        deso = CSng(DesoFromMatandAXes2(EulO_1, EulO_2, varchive1, varchive2, varchive3, varchive4, varchive5, varchive6, varchive7, varchive8, varchive9, nombre_elements, Y_in_a).deso)

                                End Select

                                ' Updates the running minimum for every case, including Triclinic,
                                ' whose branch does not update it itself.
                                If minimum_deso_all_point > deso Then
                                    minimum_deso_all_point = deso
                                End If
                            Next
                        Next
                    Next

                    ' The box distance replaces deso, so the same spread test as for ideal
                    ' components applies.
                    deso = minimum_deso_all_point

                    If deso >= lowspread And deso <= lo_Components(ind_comp).Spread * PI / 180 Then
                        volfracideal(ind_comp) = volfracideal(ind_comp) + loc_ORLI.volfrac(i) / somme_volfrac
                    End If

                End If


                ' Miller fibre: the angle between the uvw vector, taken through each crystal
                ' symmetry operator and EulO_1, and the normalised hkl vector. The smallest angle
                ' over all operators is used.
                If lo_Components(ind_comp).Fibre = True And lo_Components(ind_comp).Miller_Fibre = True Then


                    ' EulO_1 comes from EULER1Dtrans here and is applied below to the
                    ' symmetry-rotated uvw vector.
                    EulO_1 = CType(EULER1Dtrans(loc_ORLI.phi1(i), loc_ORLI.phi0(i), loc_ORLI.phi2(i)), Single())
                    If Y_in_axe = True And loc_ORLI.laphase.SystemCrist = "Hexagonal" Then
                        EulO_1 = CType(EULER1Dtrans(loc_ORLI.phi1(i), loc_ORLI.phi0(i), CSng(loc_ORLI.phi2(i) + (PI / 6))), Single())
                    End If
                    Dim a, b, c As Single

                    ' With the direction option, uvw is converted as a Miller direction and then
                    ' normalised. Otherwise it is normalised first and passed to calculnormal.
                    ' Both conversions receive the phase and laconv.
                    If RB_mil_fibre_direction.Checked = True Then
                        a = CSng(lo_Components(ind_comp).uvw(0))
                        b = CSng(lo_Components(ind_comp).uvw(1))
                        c = CSng(lo_Components(ind_comp).uvw(2))
                        Dim vecteur_lo As vecteur = Miller_To_Ortho_DIRECTION(a, b, c, loc_ORLI.laphase, laconv)
                        a = CType(vecteur_lo.X, Single)
                        b = CType(vecteur_lo.Y, Single)
                        c = CType(vecteur_lo.Z, Single)
                        Dim taze As Single = CType(Sqrt(a * a + b * b + c * c), Single)
                        a = CSng(a / taze)
                        b = CSng(b / taze)
                        c = CSng(c / taze)

                    Else
                        a = CSng(lo_Components(ind_comp).uvw(0))
                        b = CSng(lo_Components(ind_comp).uvw(1))
                        c = CSng(lo_Components(ind_comp).uvw(2))
                        Dim taze As Single = CType(Sqrt(a * a + b * b + c * c), Single)
                        a = CSng(a / taze)
                        b = CSng(b / taze)
                        c = CSng(c / taze)
                        Dim vecteur_lo As vecteur = calculnormal(a, b, c, loc_ORLI.laphase, laconv)
                        a = CType(vecteur_lo.X, Single)
                        b = CType(vecteur_lo.Y, Single)
                        c = CType(vecteur_lo.Z, Single)
                    End If

                    ' hkl is only normalised, not converted, so it is used as Cartesian
                    ' components; (0,0,2) becomes (0,0,1). A zero vector here or in uvw gives NaN,
                    ' and every comparison with NaN is false. The minimum then stays at 1000 and
                    ' the point is not counted.
                    Dim d, e, f As Single
                    d = CSng(lo_Components(ind_comp).hkl(0))
                    e = CSng(lo_Components(ind_comp).hkl(1))
                    f = CSng(lo_Components(ind_comp).hkl(2))
                    Dim taze2 As Single = CType(Sqrt(d * d + e * e + f * f), Single)
                    d = CSng(d / taze2)
                    e = CSng(e / taze2)
                    f = CSng(f / taze2)

                    ' The 1000 rad sentinel exceeds any Acos result, so the first operator always
                    ' replaces it unless deso is NaN.
                    Dim min_deso_all_sym As Single = 1000

                    ' Operator k is applied to the crystal vector first, using rows varchive1-3,
                    ' 4-6 and 7-9. EulO_1's rows are then applied to that result.
                    For k As Integer = 0 To nombre_elements - 1

                        Dim dotgx, dotgy, dotgz, dotcx, dotcy, dotcz As Single
                        dotgx = CSng(a * varchive1(k) + b * varchive2(k) + c * varchive3(k))
                        dotgy = CSng(a * varchive4(k) + b * varchive5(k) + c * varchive6(k))
                        dotgz = CSng(a * varchive7(k) + b * varchive8(k) + c * varchive9(k))

                        dotcx = CSng(dotgx * EulO_1(0) + dotgy * EulO_1(1) + dotgz * EulO_1(2))
                        dotcy = CSng(dotgx * EulO_1(3) + dotgy * EulO_1(4) + dotgz * EulO_1(5))
                        dotcz = CSng(dotgx * EulO_1(6) + dotgy * EulO_1(7) + dotgz * EulO_1(8))

                        If lo_Components(ind_comp).Miller_Fibre_para = True Then
                            ' The cosine is clamped to [-1, 1] so that rounding just past 1 cannot
                            ' make Acos return NaN. Parallel mode takes the angle itself;
                            ' otherwise the deviation from 90° is used. A cosine of 0 gives π/2
                            ' when parallel but 0 when perpendicular, and a cosine of 1 gives 0
                            ' and π/2 respectively.
                            deso = CSng(Abs(Acos(Max(-1.0F, Min(1.0F, dotcx * d + dotcy * e + dotcz * f)))))
                        Else
                            deso = CSng(Abs(Acos(Max(-1.0F, Min(1.0F, dotcx * d + dotcy * e + dotcz * f))) - (PI / 2)))
                        End If
                        If (min_deso_all_sym > deso) Then min_deso_all_sym = deso

                    Next

                    ' The best operator gives the fibre angle used in the spread test.
                    deso = min_deso_all_sym

                    If deso >= lowspread And deso <= lo_Components(ind_comp).Spread * PI / 180 Then
                        volfracideal(ind_comp) = volfracideal(ind_comp) + loc_ORLI.volfrac(i) / somme_volfrac
                    End If


                End If

            Next

            ' Turns the accumulated fraction into a percentage, so matched weights summing to 0.3
            ' of the total give 30.
            volfracideal(ind_comp) = volfracideal(ind_comp) * 100

        Next

        ' COMPO_nb is set before plotlegraphcomponents_ebsd runs. COMPO_color is filled from each
        ' component's Couleur afterwards, by the loop below.
        COMPO_nb = nbcomp
        plotlegraphcomponents_ebsd()

        For i As Integer = 0 To nbcomp - 1
            ' The full type name is needed because System.Windows.Media, also imported, defines
            ' its own Color.
            COMPO_color(i) = CType(lo_Components(i).Couleur, System.Drawing.Color)
        Next

        ' Closes the progress bar opened before the component loop.
        fin_PGB()


    End Sub

End Class
