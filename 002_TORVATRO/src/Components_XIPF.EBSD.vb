Partial Public Class Components_XIPF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Components of the EBSD map, each pixel of the chosen phase counted for its nearest
    ''' component (one orientation of weight 1 a pixel), through the orientation-list analysis.
    ''' lemode is the a-axis convention passed on (1 x along a, 2 y along a).
    ''' </summary>
    Private Sub text_comp_ebsd(ByVal pourreport As Boolean, ByVal lemode As Integer)
        Dim orientations As New List(Of Integer())
        For ii = 0 To lo_EBSD.NbpixY - 1
            For jj = 0 To lo_EBSD.NbpixX - 1
                If lo_EBSD.Phase(jj, ii) = NUDPhase.Value Then orientations.Add({jj, ii})
            Next
        Next
        Dim n As Integer = orientations.Count
        Dim lo_pixels As New ORLI
        lo_pixels.nbpoint_orli = n
        ReDim lo_pixels.phi1(n - 1), lo_pixels.phi0(n - 1), lo_pixels.phi2(n - 1), lo_pixels.volfrac(n - 1)
        For k = 0 To n - 1
            Dim jj As Integer = orientations(k)(0), ii As Integer = orientations(k)(1)
            lo_pixels.phi1(k) = lo_EBSD.Phi1(jj, ii)
            lo_pixels.phi0(k) = lo_EBSD.Phi0(jj, ii)
            lo_pixels.phi2(k) = lo_EBSD.Phi2(jj, ii)
            lo_pixels.volfrac(k) = 1
        Next
        lo_pixels.C1 = lo_pixels.volfrac : lo_pixels.C2 = lo_pixels.volfrac : lo_pixels.C3 = lo_pixels.volfrac : lo_pixels.C4 = lo_pixels.volfrac : lo_pixels.C5 = lo_pixels.volfrac
        lo_pixels.laphase = lo_EBSD.les_phases(CInt(NUDPhase.Value) - 1)
        text_comp_orli(pourreport, lo_pixels, lemode)
    End Sub

End Class
