' Declares plain data structures and an enumeration nested in a partial form class, plus a
' separate comparer that sorts ListView rows. The structures carry no behaviour and are filled and
' read by other members of the form. In the comparer, the column index and sort direction are
' fixed at construction, and each call to Compare uses them to order two rows.
Partial Public Class TEM_Condition_2_Ondes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds a total cost together with a list of integer index pairs; as with every reference-type
    ''' field in these structures, pairs is Nothing in a default value until a list is assigned.
    ''' </summary>
    Public Structure AssignmentResult
        Public totalCost As Single
        Public pairs As List(Of Tuple(Of Integer, Integer))
    End Structure

    ''' <summary>
    ''' Values are numbered 0 to 6, and None = 0 is the value of any EditMode variable that has not
    ''' been assigned.
    ''' </summary>
    Public Enum EditMode As Integer
        None = 0
        CreatingP1 = 1
        CreatingP2 = 2
        CreatingWidth = 3
        MoveP1 = 4
        MoveP2 = 5
        MoveWidth = 6
    End Enum

    Public Structure TripletEuler
        Public fi1 As Single
        Public fi As Single
        Public fi2 As Single
    End Structure

    ''' <summary>
    ''' Has the same three fields as magnification below, but the two are distinct types and cannot
    ''' be assigned to each other.
    ''' </summary>
    Public Structure cam_lenght
        Public displayed As Single
        Public effective As Single
        Public rotation As Single
    End Structure

    ''' <summary>
    ''' Stores a position plus two integer triples and three integer prod components, all kept as
    ''' whole numbers rather than Single.
    ''' </summary>
    Public Structure intersection_bande
        Public position As PointF
        Public h1 As Integer
        Public k1 As Integer
        Public l1 As Integer
        Public h2 As Integer
        Public k2 As Integer
        Public l2 As Integer
        Public prodX As Integer
        Public prodY As Integer
        Public prodZ As Integer
    End Structure

    Public Structure magnification
        Public displayed As Single
        Public effective As Single
        Public rotation As Single
    End Structure

    ''' <summary>
    ''' Nine Singles grouped by letter (p1 to p3, q1 to q3, r1 to r3); nonuplet_plan below uses its
    ''' own h, k, l grouping in the same way.
    ''' </summary>
    Public Structure nonuplet_bande
        Public p1 As Single
        Public p2 As Single
        Public p3 As Single
        Public q1 As Single
        Public q2 As Single
        Public q3 As Single
        Public r1 As Single
        Public r2 As Single
        Public r3 As Single
    End Structure

    Public Structure nonuplet_plan
        Public h1 As Single
        Public h2 As Single
        Public h3 As Single
        Public k1 As Single
        Public k2 As Single
        Public k3 As Single
        Public l1 As Single
        Public l2 As Single
        Public l3 As Single
    End Structure

    ''' <summary>
    ''' Each entry in tensions carries its own lists of camera lengths and magnifications, so
    ''' settings nest per tension value.
    ''' </summary>
    Public Structure un_TEM
        Public nom As String
        Public Detector_Width_mm As Single
        Public Detector_Height_mm As Single
        Public Detector_Width_Resolution_pixels As Single
        Public Detector_Height_Resolution_pixels As Single
        Public Detector_Tilt_DEG As Single
        Public Detector_Camera_Above As Boolean
        Public Beam_Convergence_mrad As Single
        Public Beam_Divergence_mrad As Single
        Public Beam_ShiftX_mrad As Single
        Public Beam_ShiftY_mrad As Single
        Public Beam_TiltX_mrad As Single
        Public Beam_TiltY_mrad As Single
        Public Holder_Type As String
        Public Holder_max_gamma_or_beta_DEG As Single
        Public Holder_max_alpha_DEG As Single
        Public tensions As List(Of une_tension)
    End Structure

    ''' <summary>
    ''' Keeps a single Beam_tension_V and flat detector fields instead of the nested tensions list
    ''' used by un_TEM.
    ''' </summary>
    Public Structure un_microscope
        Public type_TEM As String
        Public Holder_Type As String
        Public Holder_max_gamma_or_beta_DEG As Single
        Public Holder_max_alpha_DEG As Single
        Public Beam_tension_V As Single
        Public Beam_Convergence_mrad As Single
        Public Beam_Divergence_mrad As Single
        Public Beam_ShiftX_mrad As Single
        Public Beam_ShiftY_mrad As Single
        Public Beam_TiltX_mrad As Single
        Public Beam_TiltY_mrad As Single
        Public Beam_Rotation_DEG As Single
        Public Beam_Lens_Excitation_A As Single
        Public Beam_Magnification As Single
        Public Beam_lambda_nm As Single
        Public Detector_PCX_Frac As Single
        Public Detector_PCY_Frac As Single
        Public Detector_DD_Frac As Single
        Public Detector_Sample_Det_Dist_mm As Single
        Public Detector_Width_mm As Single
        Public Detector_Height_mm As Single
        Public Detector_Width_Resolution_pixels As Single
        Public Detector_Height_Resolution_pixels As Single
        Public Detector_Tilt_DEG As Single
        Public Detector_Camera_Lens_mm As Single
        Public Detector_Camera_Exposure_Time As Single
        Public Detector_Camera_Above As Boolean
        Public Detector_taille_du_pixels_mm As Single
        Public PCX_pos_interface_pixels As Single
        Public PCY_pos_interface_pixels As Single
        Public DD_pos_interface_pixels As Single
    End Structure

    ''' <summary>
    ''' The h_int, k_int and l_int fields are declared as Single like h, k and l, so whole-number
    ''' values are held in floating point.
    ''' </summary>
    Public Structure une_bande_candidate
        Public h As Single
        Public k As Single
        Public l As Single
        Public h_int As Single
        Public k_int As Single
        Public l_int As Single
        Public P1 As PointF
        Public P2 As PointF
        Public Width_theo As Single
        Public Width_exp As Single
        Public AngleRad As Single
    End Structure

    Public Structure une_tension
        Public Beam_tension_V As Single
        Public Camera_Lenght As List(Of cam_lenght)
        Public Camera_Magnification As List(Of magnification)
    End Structure

End Class

Public Class ListViewItemComparer
    Implements System.Collections.IComparer

    ''' <summary>
    ''' Both fields are ReadOnly, so a new comparer must be built to change the column or the
    ''' direction.
    ''' </summary>
    Private ReadOnly col As Integer
    Private ReadOnly order As SortOrder

    Public Sub New(ByVal column As Integer, ByVal order As SortOrder)
        col = column
        Me.order = order
    End Sub

    ' Compare the items in the appropriate column
    ' for objects x and y.
    Public Function Compare(ByVal x As Object,
        ByVal y As Object) As Integer _
        Implements IComparer.Compare

        ' DirectCast throws InvalidCastException if either argument is not a ListViewItem.
        Dim item1 As ListViewItem = DirectCast(x, ListViewItem)
        Dim item2 As ListViewItem = DirectCast(y, ListViewItem)

        Dim returnVal As Integer

        ' Column 0 is compared as text; any positive column is compared as a number, and a
        ' negative index falls to the text branch. For example, "2.5" and "10" compare numerically
        ' as -1, whereas a text comparison would place "10" first.
        If (col > 0) Then
            ' Parse the two sub-items as numbers.
            Dim value1 As Double = Double.Parse(item1.SubItems(col).Text)
            ' Double.Parse uses the current culture and throws FormatException on empty or
            ' non-numeric sub-item text.
            Dim value2 As Double = Double.Parse(item2.SubItems(col).Text)

            ' Compare the two numbers.
            returnVal = value1.CompareTo(value2)
        Else
            ' Compare the two texts.
            returnVal = String.Compare(item1.Text, item2.Text)
        End If

        ' Determine whether the sort order is descending.
        If (order = SortOrder.Descending) Then
            ' Invert the value returned by the comparison.
            returnVal *= -1
        End If

        ' A negative result puts x before y. In descending mode an ascending result of -1 becomes
        ' 1, while Ascending and None keep the original sign.
        Return returnVal

    End Function
End Class
