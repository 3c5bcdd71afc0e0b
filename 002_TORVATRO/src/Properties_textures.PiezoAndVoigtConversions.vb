' Computes a piezoelectric tensor averaged over crystal orientations, shows it on the form, and
' provides converters between 6x6 Voigt-style matrices and full 3x3x3x3 tensors. In vazycalculPE,
' 18 text boxes supply a 3x6 tensor. It is rotated at every node of an Euler-angle grid using
' EULERtrans and the 6x6 matrix from matricePV, weighted by lo_ODF_Sections_properties.fgtdg, and
' summed into PE_Dir. PE_Dir is then written to labels and, if requested, projected onto a grid of
' directions whose extremes go to lemaxprop/leminprop before Put_XIPF runs. The four index
' converters do not call each other. IJKL_tovoigt and C_VoigtTOIJKL use 1-based 7x7 matrices,
' while VoigtTOIJKL and ReussTOIJKL read 0-based 6x6 matrices.
Imports System
Imports System.Math
Imports System.Xml.Serialization
Imports System.Windows.Forms.DataVisualization.Charting


Imports System.Data.OleDb
Imports System.IO.File
Imports NationalInstruments.DAQmx

Partial Public Class Properties_textures
    Inherits System.Windows.Forms.Form

#Region "PiezoEletric"

    ''' <summary>
    ''' Reads the tensor from the form, averages it over the orientation grid, fills the result
    ''' labels, and for the direction map sets laprp, lemaxprop and leminprop. Grid sizes, angle
    ''' steps, scrot and the rphi angles are form-level fields shared with the rest of the class.
    ''' </summary>
    Private Sub vazycalculPE()
        Application.DoEvents()
        debut_PGB("Piezo Electric Tensor Calculation", 0, 0)

        ReDim PE_Dir(2, 5)
        Dim nbdec As Integer = 2

        Dim tenstoorig(2, 5) As Single
        Dim Tens6scr As Single(,)
        Dim MTrot As Single(,)
        Dim i1 As Integer = 0

        ' Rows are the three field components and columns the six Voigt components. Val returns 0
        ' for text with no leading number and always reads a period as the decimal point, so
        ' "1.5x" gives 1.5 and "abc" gives 0.
        tenstoorig(0, 0) = Val(TB_PE00.Text)
        tenstoorig(0, 1) = Val(TB_PE01.Text)
        tenstoorig(0, 2) = Val(TB_PE02.Text)
        tenstoorig(1, 0) = Val(TB_PE10.Text)
        tenstoorig(1, 1) = Val(TB_PE11.Text)
        tenstoorig(1, 2) = Val(TB_PE12.Text)
        tenstoorig(2, 0) = Val(TB_PE20.Text)
        tenstoorig(2, 1) = Val(TB_PE21.Text)
        tenstoorig(2, 2) = Val(TB_PE22.Text)

        tenstoorig(0, 3) = Val(TB_PE03.Text)
        tenstoorig(0, 4) = Val(TB_PE04.Text)
        tenstoorig(0, 5) = Val(TB_PE05.Text)
        tenstoorig(1, 3) = Val(TB_PE13.Text)
        tenstoorig(1, 4) = Val(TB_PE14.Text)
        tenstoorig(1, 5) = Val(TB_PE15.Text)
        tenstoorig(2, 3) = Val(TB_PE23.Text)
        tenstoorig(2, 4) = Val(TB_PE24.Text)
        tenstoorig(2, 5) = Val(TB_PE25.Text)


        ReDim Tens6scr(5, 5)
        ReDim MTrot(5, 5)
        Dim TS6scr_RCXt(2, 5) As Single

        ' Three passes (i1 = 0, 1, 2) drive the progress bar through active_PGB, and each pass
        ' repeats the whole grid sum.
        Do
            active_PGB(i1, 3, 0, 0)

            For i5 = 0 To 5
                ' ReDim resets every PE_Dir entry to zero, so the sum below restarts on each i5
                ' pass and the labels show the total from the final pass.
                ReDim PE_Dir(2, 5)
                For i2 = 1 To nb_phi1
                    For i3 = 1 To nb_phi
                        For i4 = 1 To nb_phi2
                            ' Grid index 1 maps to angle 0, so for example i2 = 3 gives rphi1 = 2
                            ' * pas_fi1rad.
                            rphi1 = (i2 - 1) * pas_fi1rad
                            rphi0 = (i3 - 1) * pas_fi0rad
                            rphi2 = (i4 - 1) * pas_fi2rad

                            ' scrot is read as a 3x3 matrix below and MTrot as 6x6; matricePV
                            ' builds the 6x6 form from the 3x3 rotation.
                            scrot = EULERtrans(rphi1, rphi0, rphi2)
                            MTrot = matriceMTrans(matricePV(scrot))

                            ' Forms w * d * MTrot for this node, where w is the orientation weight
                            ' fgtdg(i2, i3, i4). Each element is reset to zero before its sum, and
                            ' since w is the same for all terms, the result is simply scaled by
                            ' it.
                            For Ik = 0 To 2
                                For Il = 0 To 5
                                    TS6scr_RCXt(Ik, Il) = 0
                                    For Im = 0 To 5
                                        TS6scr_RCXt(Ik, Il) = TS6scr_RCXt(Ik, Il) + tenstoorig(Ik, Im) * MTrot(Im, Il) * lo_ODF_Sections_properties.fgtdg(i2, i3, i4)
                                    Next
                                Next
                            Next
                            ' Left-multiplies by the 3x3 rotation and adds into PE_Dir, so PE_Dir
                            ' ends as the sum over nodes of w * R * d * M. No division by the node
                            ' count happens here, so the scale comes from the fgtdg weights.
                            For Ii = 0 To 2
                                For Ij = 0 To 5
                                    For Ij2 = 0 To 2
                                        PE_Dir(Ii, Ij) = PE_Dir(Ii, Ij) + scrot(Ii, Ij2) * TS6scr_RCXt(Ij2, Ij)

                                    Next
                                Next
                            Next
                        Next
                    Next
                Next
            Next

            i1 = i1 + 1
        Loop Until i1 > 2

        ' nbdec = 2 gives values like 0.12345 -> "0.12". Math.Round rounds midpoints to even
        ' (2.125 -> 2.12), and ToString uses the current culture's decimal separator.
        lbl_PE_00.Text = Math.Round(PE_Dir(0, 0), nbdec).ToString
        lbl_PE_01.Text = Math.Round(PE_Dir(0, 1), nbdec).ToString
        lbl_PE_02.Text = Math.Round(PE_Dir(0, 2), nbdec).ToString
        lbl_PE_10.Text = Math.Round(PE_Dir(1, 0), nbdec).ToString
        lbl_PE_11.Text = Math.Round(PE_Dir(1, 1), nbdec).ToString
        lbl_PE_12.Text = Math.Round(PE_Dir(1, 2), nbdec).ToString
        lbl_PE_20.Text = Math.Round(PE_Dir(2, 0), nbdec).ToString
        lbl_PE_21.Text = Math.Round(PE_Dir(2, 1), nbdec).ToString
        lbl_PE_22.Text = Math.Round(PE_Dir(2, 2), nbdec).ToString

        lbl_PE_03.Text = Math.Round(PE_Dir(0, 3), nbdec).ToString
        lbl_PE_04.Text = Math.Round(PE_Dir(0, 4), nbdec).ToString
        lbl_PE_05.Text = Math.Round(PE_Dir(0, 5), nbdec).ToString
        lbl_PE_13.Text = Math.Round(PE_Dir(1, 3), nbdec).ToString
        lbl_PE_14.Text = Math.Round(PE_Dir(1, 4), nbdec).ToString
        lbl_PE_15.Text = Math.Round(PE_Dir(1, 5), nbdec).ToString
        lbl_PE_23.Text = Math.Round(PE_Dir(2, 3), nbdec).ToString
        lbl_PE_24.Text = Math.Round(PE_Dir(2, 4), nbdec).ToString
        lbl_PE_25.Text = Math.Round(PE_Dir(2, 5), nbdec).ToString
        GroupBoxPE.Visible = True

        ' The direction map reuses PE_Dir and runs only when the check box is ticked.
        If CB_Every_Dir_PE.Checked = True Then
            ' These starting values are overwritten by the grid extremes before Put_XIPF is
            ' called.
            lemaxprop = 0
            leminprop = 10 ^ 6
            Dim long_PEdir(2) As Single

            ' Both loops include their upper bounds, covering (nbalpha + 1) * (nbbeta + 1)
            ' directions.
            For ial = 0 To nbalpha
                For ibe = 0 To nbbeta
                    ' This is a unit vector from azimuth ial * stepprop and elevation ibe *
                    ' stepprop, both scaled by rad. If the azimuth reaches pi/2 with elevation 0,
                    ' it is (0, 1, 0); an elevation of pi/2 gives (0, 0, 1).
                    long_PEdir(0) = Cos(ial * stepprop * rad) * Cos(ibe * stepprop * rad)
                    long_PEdir(1) = Sin(ial * stepprop * rad) * Cos(ibe * stepprop * rad)
                    long_PEdir(2) = Sin(ibe * stepprop * rad)

                    For i1 = 0 To 2
                        For i2 = 0 To 2
                            ' Only columns 0 to 2 of PE_Dir enter this quadratic form. With n =
                            ' (0, 0, 1) the term is PE_Dir(2, 2). The value is added onto laprp's
                            ' current entry, so laprp must hold zeros on entry for the map to
                            ' contain only this tensor.
                            laprp(ial, ibe) = laprp(ial, ibe) + PE_Dir(i1, i2) * long_PEdir(i1) * long_PEdir(i2)
                        Next
                    Next
                Next
            Next


            Dim lapprtemp(,) As Single
            Dim MaxValue As Single
            Dim MinValue As Single
            ' Holds the map with rows for elevation and columns for azimuth, both 1-based. Row 0
            ' and column 0 stay zero and are not scanned for the extremes.
            ReDim lapprtemp(nbbeta + 1, nbalpha + 1)
            ' Because the maximum starts at 0, an all-negative map leaves MaxValue at 0. Likewise,
            ' MinValue stays at 1e7 if every value exceeds it.
            MaxValue = 0
            MinValue = 10 ^ 7
            For ial = 1 To nbalpha + 1
                For ibe = 1 To nbbeta + 1
                    ' Elevation is reversed so the highest elevation comes first. With nbbeta =
                    ' 18, ibe = 1 reads laprp(ial - 1, 18) and ibe = 19 reads laprp(ial - 1, 0).
                    lapprtemp(ibe, ial) = laprp(ial - 1, nbbeta - ibe + 1)
                    If MaxValue < lapprtemp(ibe, ial) Then MaxValue = lapprtemp(ibe, ial)
                    If MinValue > lapprtemp(ibe, ial) Then MinValue = lapprtemp(ibe, ial)
                Next
            Next
            Dim titre As String = "Piezo Electric"
            ' The extremes are stored in shared fields before Put_XIPF is called with the title.
            lemaxprop = MaxValue
            leminprop = MinValue
            Put_XIPF(titre)

        End If
        ' Reached in both branches, so the progress display opened by debut_PGB is always closed.
        fin_PGB()

    End Sub

#End Region

    ''' <summary>
    ''' Builds the 6x6 matrix that rotates Voigt vectors from a 3x3 rotation matrix a. Columns 3, 4
    ''' and 5 stand for the index pairs (1,2), (0,2) and (0,1), and rows 3 to 5 use the row pairs
    ''' (1,2), (0,2) and (0,1). The factor 2 appears only in rows 0 to 2, columns 3 to 5, which is
    ''' the layout of the Bond stress-transformation matrix. With a as the identity, every
    ''' off-diagonal product vanishes and b is the 6x6 identity, e.g. b(4,4) = a02 * a20 + a00 * a22
    ''' = 1.
    ''' </summary>
    Private Function matricePV(ByVal a As Single(,)) As Array
        Dim b(5, 5) As Single
        'jonctions
        b(0, 0) = a(0, 0) * a(0, 0)
        b(0, 1) = a(0, 1) * a(0, 1)
        b(0, 2) = a(0, 2) * a(0, 2)
        b(0, 3) = 2 * a(0, 1) * a(0, 2)
        b(0, 4) = 2 * a(0, 0) * a(0, 2)
        b(0, 5) = 2 * a(0, 0) * a(0, 1)


        b(1, 0) = a(1, 0) * a(1, 0)
        b(1, 1) = a(1, 1) * a(1, 1)
        b(1, 2) = a(1, 2) * a(1, 2)
        b(1, 3) = 2 * a(1, 1) * a(1, 2)
        b(1, 4) = 2 * a(1, 0) * a(1, 2)
        b(1, 5) = 2 * a(1, 1) * a(1, 0)

        b(2, 0) = a(2, 0) * a(2, 0)
        b(2, 1) = a(2, 1) * a(2, 1)
        b(2, 2) = a(2, 2) * a(2, 2)
        b(2, 3) = 2 * a(2, 2) * a(2, 1)
        b(2, 4) = 2 * a(2, 2) * a(2, 0)
        b(2, 5) = 2 * a(2, 0) * a(2, 1)

        b(3, 0) = a(1, 0) * a(2, 0)
        b(3, 1) = a(1, 1) * a(2, 1)
        b(3, 2) = a(1, 2) * a(2, 2)
        b(3, 3) = a(1, 1) * a(2, 2) + a(1, 2) * a(2, 1)
        b(3, 4) = a(1, 0) * a(2, 2) + a(1, 2) * a(2, 0)
        b(3, 5) = a(1, 1) * a(2, 0) + a(1, 0) * a(2, 1)

        b(4, 0) = a(0, 0) * a(2, 0)
        b(4, 1) = a(0, 1) * a(2, 1)
        b(4, 2) = a(0, 2) * a(2, 2)
        b(4, 3) = a(0, 1) * a(2, 2) + a(0, 2) * a(2, 1)
        b(4, 4) = a(0, 2) * a(2, 0) + a(0, 0) * a(2, 2)
        b(4, 5) = a(0, 0) * a(2, 1) + a(0, 1) * a(2, 0)

        b(5, 0) = a(0, 0) * a(1, 0)
        b(5, 1) = a(0, 1) * a(1, 1)
        b(5, 2) = a(0, 2) * a(1, 2)
        b(5, 3) = a(0, 1) * a(1, 2) + a(0, 2) * a(1, 1)
        b(5, 4) = a(0, 2) * a(1, 0) + a(0, 0) * a(1, 2)
        b(5, 5) = a(0, 0) * a(1, 1) + a(0, 1) * a(1, 0)

        Return b


    End Function
    ''' <summary>
    ''' Packs a 3x3x3x3 tensor into a 1-based 7x7 matrix. Row 0 and column 0 stay zero. Pairs (0,0),
    ''' (1,1), (2,2), (1,2), (0,2), (0,1) map to 1 through 6, and only that ordering of each pair is
    ''' read, with no factors. For example, b(4,5) = a(1,2,0,2).
    ''' </summary>
    Private Function IJKL_tovoigt(ByVal a As Single(,,,)) As Array

        Dim b(6, 6) As Single

        b(1, 1) = a(0, 0, 0, 0)
        b(2, 1) = a(1, 1, 0, 0)
        b(3, 1) = a(2, 2, 0, 0)
        b(1, 2) = a(0, 0, 1, 1)
        b(2, 2) = a(1, 1, 1, 1)
        b(3, 2) = a(2, 2, 1, 1)
        b(1, 3) = a(0, 0, 2, 2)
        b(2, 3) = a(1, 1, 2, 2)
        b(3, 3) = a(2, 2, 2, 2)

        b(1, 4) = a(0, 0, 1, 2)
        b(1, 5) = a(0, 0, 0, 2)
        b(1, 6) = a(0, 0, 0, 1)

        b(2, 4) = a(1, 1, 1, 2)
        b(2, 5) = a(1, 1, 0, 2)
        b(2, 6) = a(1, 1, 0, 1)

        b(3, 4) = a(2, 2, 1, 2)
        b(3, 5) = a(2, 2, 0, 2)
        b(3, 6) = a(2, 2, 0, 1)
        b(4, 1) = a(1, 2, 0, 0)
        b(5, 1) = a(0, 2, 0, 0)
        b(6, 1) = a(0, 1, 0, 0)

        b(4, 2) = a(1, 2, 1, 1)
        b(5, 2) = a(0, 2, 1, 1)
        b(6, 2) = a(0, 1, 1, 1)
        b(4, 3) = a(1, 2, 2, 2)
        b(5, 3) = a(0, 2, 2, 2)
        b(6, 3) = a(0, 1, 2, 2)


        b(4, 4) = a(1, 2, 1, 2)
        b(5, 4) = a(0, 2, 1, 2)
        b(6, 4) = a(0, 1, 1, 2)
        b(4, 5) = a(1, 2, 0, 2)
        b(5, 5) = a(0, 2, 0, 2)
        b(6, 5) = a(0, 1, 0, 2)
        b(4, 6) = a(1, 2, 0, 1)
        b(5, 6) = a(0, 2, 0, 1)
        b(6, 6) = a(0, 1, 0, 1)

        Return b


    End Function


    ''' <summary>
    ''' Reverses IJKL_tovoigt, reading a 1-based matrix with indices 1 to 6. It sets 36 entries
    ''' directly and then fills the other 45 by copying, so all 81 entries of b are written. For
    ''' example, a(4,5) ends up in b(1,2,0,2), b(2,1,0,2), b(1,2,2,0) and b(2,1,2,0).
    ''' </summary>
    Private Function C_VoigtTOIJKL(ByVal a As Single(,)) As Array

        Dim b(2, 2, 2, 2) As Single

        b(0, 0, 0, 0) = a(1, 1)
        b(1, 1, 0, 0) = a(2, 1)
        b(2, 2, 0, 0) = a(3, 1)
        b(0, 0, 1, 1) = a(1, 2)
        b(1, 1, 1, 1) = a(2, 2)
        b(2, 2, 1, 1) = a(3, 2)
        b(0, 0, 2, 2) = a(1, 3)
        b(1, 1, 2, 2) = a(2, 3)
        b(2, 2, 2, 2) = a(3, 3)

        b(0, 0, 1, 2) = a(1, 4)
        b(0, 0, 0, 2) = a(1, 5)
        b(0, 0, 0, 1) = a(1, 6)

        b(1, 1, 1, 2) = a(2, 4)
        b(1, 1, 0, 2) = a(2, 5)
        b(1, 1, 0, 1) = a(2, 6)

        b(2, 2, 1, 2) = a(3, 4)
        b(2, 2, 0, 2) = a(3, 5)
        b(2, 2, 0, 1) = a(3, 6)

        b(1, 2, 0, 0) = a(4, 1)
        b(0, 2, 0, 0) = a(5, 1)
        b(0, 1, 0, 0) = a(6, 1)

        b(1, 2, 1, 1) = a(4, 2)
        b(0, 2, 1, 1) = a(5, 2)
        b(0, 1, 1, 1) = a(6, 2)

        b(1, 2, 2, 2) = a(4, 3)
        b(0, 2, 2, 2) = a(5, 3)
        b(0, 1, 2, 2) = a(6, 3)

        b(1, 2, 1, 2) = a(4, 4)
        b(0, 2, 1, 2) = a(5, 4)
        b(0, 1, 1, 2) = a(6, 4)

        b(1, 2, 0, 2) = a(4, 5)
        b(0, 2, 0, 2) = a(5, 5)
        b(0, 1, 0, 2) = a(6, 5)

        b(1, 2, 0, 1) = a(4, 6)
        b(0, 2, 0, 1) = a(5, 6)
        b(0, 1, 0, 1) = a(6, 6)

        ' These copies give b(i,j,k,l) = b(j,i,k,l) = b(i,j,l,k). Each copy reads only an entry
        ' set directly above, so the direct assignments must come first, but the order among the
        ' copies does not matter.
        b(1, 0, 0, 0) = b(0, 1, 0, 0)
        b(2, 0, 0, 0) = b(0, 2, 0, 0)
        b(2, 1, 0, 0) = b(1, 2, 0, 0)


        b(0, 0, 1, 0) = b(0, 0, 0, 1)
        b(1, 0, 1, 0) = b(0, 1, 0, 1)
        b(2, 0, 1, 0) = b(0, 2, 0, 1)

        b(0, 1, 1, 0) = b(0, 1, 0, 1)
        b(1, 1, 1, 0) = b(1, 1, 0, 1)
        b(2, 1, 1, 0) = b(1, 2, 0, 1)

        b(0, 2, 1, 0) = b(0, 2, 0, 1)
        b(1, 2, 1, 0) = b(1, 2, 0, 1)
        b(2, 2, 1, 0) = b(2, 2, 0, 1)

        b(0, 0, 2, 0) = b(0, 0, 0, 2)
        b(1, 0, 2, 0) = b(0, 1, 0, 2)
        b(2, 0, 2, 0) = b(0, 2, 0, 2)

        b(0, 1, 2, 0) = b(0, 1, 0, 2)
        b(1, 1, 2, 0) = b(1, 1, 0, 2)
        b(2, 1, 2, 0) = b(1, 2, 0, 2)

        b(0, 2, 2, 0) = b(0, 2, 0, 2)
        b(1, 2, 2, 0) = b(1, 2, 0, 2)
        b(2, 2, 2, 0) = b(2, 2, 0, 2)

        b(1, 0, 0, 1) = b(0, 1, 0, 1)
        b(2, 0, 0, 1) = b(0, 2, 0, 1)
        b(2, 1, 0, 1) = b(1, 2, 0, 1)

        b(1, 0, 1, 1) = b(0, 1, 1, 1)
        b(2, 0, 1, 1) = b(0, 2, 1, 1)
        b(2, 1, 1, 1) = b(1, 2, 1, 1)

        b(0, 0, 2, 1) = b(0, 0, 1, 2)
        b(1, 0, 2, 1) = b(0, 1, 1, 2)
        b(2, 0, 2, 1) = b(0, 2, 1, 2)

        b(0, 1, 2, 1) = b(0, 1, 1, 2)
        b(1, 1, 2, 1) = b(1, 1, 1, 2)
        b(2, 1, 2, 1) = b(1, 2, 1, 2)

        b(0, 2, 2, 1) = b(0, 2, 1, 2)
        b(1, 2, 2, 1) = b(1, 2, 1, 2)
        b(2, 2, 2, 1) = b(2, 2, 1, 2)

        b(1, 0, 0, 2) = b(0, 1, 0, 2)
        b(2, 0, 0, 2) = b(0, 2, 0, 2)
        b(2, 1, 0, 2) = b(1, 2, 0, 2)

        b(1, 0, 1, 2) = b(0, 1, 1, 2)
        b(2, 0, 1, 2) = b(0, 2, 1, 2)
        b(2, 1, 1, 2) = b(1, 2, 1, 2)

        b(1, 0, 2, 2) = b(0, 1, 2, 2)
        b(2, 0, 2, 2) = b(0, 2, 2, 2)
        b(2, 1, 2, 2) = b(1, 2, 2, 2)


        Return b


    End Function

    ''' <summary>
    ''' Does the same as C_VoigtTOIJKL but reads a 0-based 6x6 matrix, with Voigt indices 0 to 5 for
    ''' pairs (0,0), (1,1), (2,2), (1,2), (0,2), (0,1). For example, b(1,0,2,0) = b(0,1,0,2) =
    ''' a(5,4).
    ''' </summary>
    Private Function VoigtTOIJKL(ByVal a As Single(,)) As Array

        Dim b(2, 2, 2, 2) As Single


        b(0, 0, 0, 0) = a(0, 0)
        b(1, 1, 0, 0) = a(1, 0)
        b(2, 2, 0, 0) = a(2, 0)
        b(0, 0, 1, 1) = a(0, 1)
        b(1, 1, 1, 1) = a(1, 1)
        b(2, 2, 1, 1) = a(2, 1)
        b(0, 0, 2, 2) = a(0, 2)
        b(1, 1, 2, 2) = a(1, 2)
        b(2, 2, 2, 2) = a(2, 2)

        b(0, 0, 1, 2) = a(0, 3)
        b(0, 0, 0, 2) = a(0, 4)
        b(0, 0, 0, 1) = a(0, 5)

        b(1, 1, 1, 2) = a(1, 3)
        b(1, 1, 0, 2) = a(1, 4)
        b(1, 1, 0, 1) = a(1, 5)

        b(2, 2, 1, 2) = a(2, 3)
        b(2, 2, 0, 2) = a(2, 4)
        b(2, 2, 0, 1) = a(2, 5)

        b(1, 2, 0, 0) = a(3, 0)
        b(0, 2, 0, 0) = a(4, 0)
        b(0, 1, 0, 0) = a(5, 0)

        b(1, 2, 1, 1) = a(3, 1)
        b(0, 2, 1, 1) = a(4, 1)
        b(0, 1, 1, 1) = a(5, 1)

        b(1, 2, 2, 2) = a(3, 2)
        b(0, 2, 2, 2) = a(4, 2)
        b(0, 1, 2, 2) = a(5, 2)

        b(1, 2, 1, 2) = a(3, 3)
        b(0, 2, 1, 2) = a(4, 3)
        b(0, 1, 1, 2) = a(5, 3)

        b(1, 2, 0, 2) = a(3, 4)
        b(0, 2, 0, 2) = a(4, 4)
        b(0, 1, 0, 2) = a(5, 4)

        b(1, 2, 0, 1) = a(3, 5)
        b(0, 2, 0, 1) = a(4, 5)
        b(0, 1, 0, 1) = a(5, 5)

        ' This uses the same symmetric fill as in C_VoigtTOIJKL. Together with the 36 direct
        ' assignments, all 81 entries are written, and every copy reads a directly set entry.
        b(1, 0, 0, 0) = b(0, 1, 0, 0)
        b(2, 0, 0, 0) = b(0, 2, 0, 0)
        b(2, 1, 0, 0) = b(1, 2, 0, 0)


        b(0, 0, 1, 0) = b(0, 0, 0, 1)
        b(1, 0, 1, 0) = b(0, 1, 0, 1)
        b(2, 0, 1, 0) = b(0, 2, 0, 1)

        b(0, 1, 1, 0) = b(0, 1, 0, 1)
        b(1, 1, 1, 0) = b(1, 1, 0, 1)
        b(2, 1, 1, 0) = b(1, 2, 0, 1)

        b(0, 2, 1, 0) = b(0, 2, 0, 1)
        b(1, 2, 1, 0) = b(1, 2, 0, 1)
        b(2, 2, 1, 0) = b(2, 2, 0, 1)

        b(0, 0, 2, 0) = b(0, 0, 0, 2)
        b(1, 0, 2, 0) = b(0, 1, 0, 2)
        b(2, 0, 2, 0) = b(0, 2, 0, 2)

        b(0, 1, 2, 0) = b(0, 1, 0, 2)
        b(1, 1, 2, 0) = b(1, 1, 0, 2)
        b(2, 1, 2, 0) = b(1, 2, 0, 2)

        b(0, 2, 2, 0) = b(0, 2, 0, 2)
        b(1, 2, 2, 0) = b(1, 2, 0, 2)
        b(2, 2, 2, 0) = b(2, 2, 0, 2)

        b(1, 0, 0, 1) = b(0, 1, 0, 1)
        b(2, 0, 0, 1) = b(0, 2, 0, 1)
        b(2, 1, 0, 1) = b(1, 2, 0, 1)

        b(1, 0, 1, 1) = b(0, 1, 1, 1)
        b(2, 0, 1, 1) = b(0, 2, 1, 1)
        b(2, 1, 1, 1) = b(1, 2, 1, 1)

        b(0, 0, 2, 1) = b(0, 0, 1, 2)
        b(1, 0, 2, 1) = b(0, 1, 1, 2)
        b(2, 0, 2, 1) = b(0, 2, 1, 2)

        b(0, 1, 2, 1) = b(0, 1, 1, 2)
        b(1, 1, 2, 1) = b(1, 1, 1, 2)
        b(2, 1, 2, 1) = b(1, 2, 1, 2)

        b(0, 2, 2, 1) = b(0, 2, 1, 2)
        b(1, 2, 2, 1) = b(1, 2, 1, 2)
        b(2, 2, 2, 1) = b(2, 2, 1, 2)

        b(1, 0, 0, 2) = b(0, 1, 0, 2)
        b(2, 0, 0, 2) = b(0, 2, 0, 2)
        b(2, 1, 0, 2) = b(1, 2, 0, 2)

        b(1, 0, 1, 2) = b(0, 1, 1, 2)
        b(2, 0, 1, 2) = b(0, 2, 1, 2)
        b(2, 1, 1, 2) = b(1, 2, 1, 2)

        b(1, 0, 2, 2) = b(0, 1, 2, 2)
        b(2, 0, 2, 2) = b(0, 2, 2, 2)
        b(2, 1, 2, 2) = b(1, 2, 2, 2)


        Return b


    End Function
    ''' <summary>
    ''' Expands a 0-based 6x6 matrix into a full tensor like VoigtTOIJKL, but divides each block by
    ''' a form-level coefficient first. Normal-normal entries are divided by coeff1R, normal-shear
    ''' and shear-normal entries by coeff2R, and shear-shear entries by coeff3R.
    ''' </summary>
    Private Function ReussTOIJKL(ByVal a As Single(,)) As Array

        Dim b(2, 2, 2, 2) As Single

        ' The top-left 3x3 block, with every index pair from (0,0), (1,1), (2,2), is divided by
        ' coeff1R.
        b(0, 0, 0, 0) = a(0, 0) / coeff1R
        b(1, 1, 0, 0) = a(1, 0) / coeff1R
        b(2, 2, 0, 0) = a(2, 0) / coeff1R
        b(0, 0, 1, 1) = a(0, 1) / coeff1R
        b(1, 1, 1, 1) = a(1, 1) / coeff1R
        b(2, 2, 1, 1) = a(2, 1) / coeff1R
        b(0, 0, 2, 2) = a(0, 2) / coeff1R
        b(1, 1, 2, 2) = a(1, 2) / coeff1R
        b(2, 2, 2, 2) = a(2, 2) / coeff1R

        ' Entries where exactly one index pair is a shear pair are divided by coeff2R, whether the
        ' shear pair comes first or second.
        b(0, 0, 1, 2) = a(0, 3) / coeff2R
        b(0, 0, 0, 2) = a(0, 4) / coeff2R
        b(0, 0, 0, 1) = a(0, 5) / coeff2R

        b(1, 1, 1, 2) = a(1, 3) / coeff2R
        b(1, 1, 0, 2) = a(1, 4) / coeff2R
        b(1, 1, 0, 1) = a(1, 5) / coeff2R

        b(2, 2, 1, 2) = a(2, 3) / coeff2R
        b(2, 2, 0, 2) = a(2, 4) / coeff2R
        b(2, 2, 0, 1) = a(2, 5) / coeff2R

        b(1, 2, 0, 0) = a(3, 0) / coeff2R
        b(0, 2, 0, 0) = a(4, 0) / coeff2R
        b(0, 1, 0, 0) = a(5, 0) / coeff2R

        b(1, 2, 1, 1) = a(3, 1) / coeff2R
        b(0, 2, 1, 1) = a(4, 1) / coeff2R
        b(0, 1, 1, 1) = a(5, 1) / coeff2R

        b(1, 2, 2, 2) = a(3, 2) / coeff2R
        b(0, 2, 2, 2) = a(4, 2) / coeff2R
        b(0, 1, 2, 2) = a(5, 2) / coeff2R

        ' The shear-shear block is divided by coeff3R. For example, a(4,4) / coeff3R becomes
        ' b(0,2,0,2) and, after the fill below, also b(2,0,0,2), b(0,2,2,0) and b(2,0,2,0).
        b(1, 2, 1, 2) = a(3, 3) / coeff3R
        b(0, 2, 1, 2) = a(4, 3) / coeff3R
        b(0, 1, 1, 2) = a(5, 3) / coeff3R

        b(1, 2, 0, 2) = a(3, 4) / coeff3R
        b(0, 2, 0, 2) = a(4, 4) / coeff3R
        b(0, 1, 0, 2) = a(5, 4) / coeff3R

        b(1, 2, 0, 1) = a(3, 5) / coeff3R
        b(0, 2, 0, 1) = a(4, 5) / coeff3R
        b(0, 1, 0, 1) = a(5, 5) / coeff3R

        ' The copies that complete the minor symmetries take already-divided values, so the
        ' coefficients must not be applied again here.
        b(1, 0, 0, 0) = b(0, 1, 0, 0)
        b(2, 0, 0, 0) = b(0, 2, 0, 0)
        b(2, 1, 0, 0) = b(1, 2, 0, 0)


        b(0, 0, 1, 0) = b(0, 0, 0, 1)
        b(1, 0, 1, 0) = b(0, 1, 0, 1)
        b(2, 0, 1, 0) = b(0, 2, 0, 1)

        b(0, 1, 1, 0) = b(0, 1, 0, 1)
        b(1, 1, 1, 0) = b(1, 1, 0, 1)
        b(2, 1, 1, 0) = b(1, 2, 0, 1)

        b(0, 2, 1, 0) = b(0, 2, 0, 1)
        b(1, 2, 1, 0) = b(1, 2, 0, 1)
        b(2, 2, 1, 0) = b(2, 2, 0, 1)


        b(0, 0, 2, 0) = b(0, 0, 0, 2)
        b(1, 0, 2, 0) = b(0, 1, 0, 2)
        b(2, 0, 2, 0) = b(0, 2, 0, 2)

        b(0, 1, 2, 0) = b(0, 1, 0, 2)
        b(1, 1, 2, 0) = b(1, 1, 0, 2)
        b(2, 1, 2, 0) = b(1, 2, 0, 2)

        b(0, 2, 2, 0) = b(0, 2, 0, 2)
        b(1, 2, 2, 0) = b(1, 2, 0, 2)
        b(2, 2, 2, 0) = b(2, 2, 0, 2)

        b(1, 0, 0, 1) = b(0, 1, 0, 1)
        b(2, 0, 0, 1) = b(0, 2, 0, 1)
        b(2, 1, 0, 1) = b(1, 2, 0, 1)

        b(1, 0, 1, 1) = b(0, 1, 1, 1)
        b(2, 0, 1, 1) = b(0, 2, 1, 1)
        b(2, 1, 1, 1) = b(1, 2, 1, 1)

        b(0, 0, 2, 1) = b(0, 0, 1, 2)
        b(1, 0, 2, 1) = b(0, 1, 1, 2)
        b(2, 0, 2, 1) = b(0, 2, 1, 2)

        b(0, 1, 2, 1) = b(0, 1, 1, 2)
        b(1, 1, 2, 1) = b(1, 1, 1, 2)
        b(2, 1, 2, 1) = b(1, 2, 1, 2)

        b(0, 2, 2, 1) = b(0, 2, 1, 2)
        b(1, 2, 2, 1) = b(1, 2, 1, 2)
        b(2, 2, 2, 1) = b(2, 2, 1, 2)

        b(1, 0, 0, 2) = b(0, 1, 0, 2)
        b(2, 0, 0, 2) = b(0, 2, 0, 2)
        b(2, 1, 0, 2) = b(1, 2, 0, 2)

        b(1, 0, 1, 2) = b(0, 1, 1, 2)
        b(2, 0, 1, 2) = b(0, 2, 1, 2)
        b(2, 1, 1, 2) = b(1, 2, 1, 2)

        b(1, 0, 2, 2) = b(0, 1, 2, 2)
        b(2, 0, 2, 2) = b(0, 2, 2, 2)
        b(2, 1, 2, 2) = b(1, 2, 2, 2)


        Return b


    End Function

End Class
