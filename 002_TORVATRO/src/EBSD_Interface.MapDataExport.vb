' Exports the loaded EBSD map, or the grains of one phase, in the format picked with a set of
' radio buttons: a CTF text map, SMT or TXT orientation lists in degrees, or an ORLI orientation
' set handed to Save_un_dataset_h5 for the orli.torvatro and h5atex choices. A single click
' handler does all of it. It first sets the filter and default name of SaveFileDialog_ctf, handles
' h5atex at once without the dialog, and otherwise writes the chosen format once the user confirms
' a path. Data come from shared state: lo_EBSD holds per-pixel phase, Euler angles in radians, BC,
' BS and MAD, and the 1-based grain arrays GrPhase, GrEul and surface hold nbgrain entries. Lists
' are filtered by the phase in NUD_export_orli_phase and keep every matching grain, every matching
' pixel, or every stride-th pixel when NUD_export_nbor asks for fewer points than nbpix.
Option Explicit On
Imports TORVATRO.ModulepublicDeclarations
Imports TORVATRO.EBSD_Manips
Imports TORVATRO.Def_mesh
Imports TORVATRO.libMath
Imports TORVATRO.Map_mngt
Imports TORVATRO.Ellispe
Imports TORVATRO.UC_ImageManips
Imports System.Drawing.Drawing2D
Imports TORVATRO.UC_manips_Combine_Phases
Imports Accord.MachineLearning
Imports Accord.Statistics
Imports Accord.Math
Imports System.Math
Imports Accord.Math.Optimization
Imports Accord.Statistics.Distributions.Univariate
Imports System.IO
Imports HDF5DotNet
Imports lumenera.api
Imports System.Data.SqlClient
Imports PureHDF

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The branches after the save dialog are separate If blocks on the radio buttons, not ElseIf,
    ''' so each checked choice writes its own output in turn. The debut_PGB and fin_PGB calls
    ''' bracket each export, and active_PGB is fed the current row or grain against the last one.
    ''' </summary>
    Private Sub btn_export_to_Click(sender As Object, e As EventArgs) Handles btn_export_to.Click


        ' Each format choice here only prepares the dialog filter and a default file name built
        ' from FileSansExt plus the format extension; nothing is written yet.
        If RB_export_to_ctf.Checked = True Then
            SaveFileDialog_ctf.Filter = "CTF files (*.ctf)|*.ctf"

            SaveFileDialog_ctf.FileName = FileSansExt & ".ctf"
        End If
        If RB_export_to_smt.Checked = True Then
            SaveFileDialog_ctf.Filter = "SMT files (*.smt)|*.smt"

            SaveFileDialog_ctf.FileName = FileSansExt & ".smt"
        End If
        If RB_export_to_orli.Checked = True Then
            SaveFileDialog_ctf.Filter = "TORVATRO files (*.orli.torvatro)|*.orli.torvatro"

            SaveFileDialog_ctf.FileName = FileSansExt & ".orli.torvatro"
        End If
        If RB_export_to_txt.Checked = True Then
            SaveFileDialog_ctf.Filter = "TXT files (*.txt)|*.txt"
            SaveFileDialog_ctf.FileName = FileSansExt & ".txt"
        End If


        ' The h5atex choice gets its filter and name set like the others, even though its branch
        ' below never opens the dialog.
        If RB_export_to_h5atex.Checked = True Then
            SaveFileDialog_ctf.Filter = "h5atex files (*.h5atex)|*.h5atex"
            SaveFileDialog_ctf.FileName = FileSansExt & ".h5atex"
        End If


        ' The h5atex choice is handled completely here and returns before the save dialog, so the
        ' filter and file name set above for it are not read in this method. The ORLI structure is
        ' passed to Save_un_dataset_h5 with True, the same call the orli.torvatro branch makes.
        If RB_export_to_h5atex.Checked Then
            debut_PGB("Writing orli.torvatro file", 0, 0)
            ' Grain mode writes one entry per grain of the chosen phase, weighted by the grain's
            ' surface value instead of the 1.0 used for pixels.
            If CB_export_orli_grain.Checked Then
                Dim cmpt As New Integer
                cmpt = 0
                ' The first pass only counts matching grains so the four arrays can be sized
                ' exactly; grain arrays are read from index 1 through nbgrain.
                For i = 1 To nbgrain
                    If GrPhase(i) = NUD_export_orli_phase.Value Then
                        cmpt += 1
                    End If
                Next

                ' New Single(cmpt - 1) {} has cmpt elements, so with no matching grain cmpt is 0
                ' and the arrays are empty.
                Dim phi1_tab() As Single = New Single(cmpt - 1) {}
                Dim phi0_tab() As Single = New Single(cmpt - 1) {}
                Dim phi2_tab() As Single = New Single(cmpt - 1) {}
                Dim volfrac() As Single = New Single(cmpt - 1) {}

                ' Starting at -1 and incrementing before each write makes cmpt the index just
                ' filled, so afterwards cmpt + 1 is the entry count. The second pass must test
                ' exactly the same condition as the first, or the writes run past the array end.
                cmpt = -1
                For i = 1 To nbgrain
                    If GrPhase(i) = NUD_export_orli_phase.Value Then

                        ' Each angle is shifted by whole turns until it is non-negative, so -0.5
                        ' rad becomes about 5.783 rad. This writes back into GrEul itself, so a
                        ' later SMT or TXT grain export in the same session prints the shifted
                        ' values.
                        While GrEul(i).fi1 < 0
                            GrEul(i).fi1 += 2.0 * Math.PI
                        End While
                        While GrEul(i).fi < 0
                            GrEul(i).fi += 2.0 * Math.PI
                        End While
                        While GrEul(i).fi2 < 0
                            GrEul(i).fi2 += 2.0 * Math.PI
                        End While

                        cmpt += 1
                        phi1_tab(cmpt) = GrEul(i).fi1
                        phi0_tab(cmpt) = GrEul(i).fi
                        phi2_tab(cmpt) = GrEul(i).fi2
                        ' The surface value becomes the weight that is later copied into volfrac
                        ' and into every C1 to C5 field.
                        volfrac(cmpt) = surface(i)
                    End If
                Next

                ' nbpoint_orli records the count. The arrays filled above then replace the freshly
                ' ReDim'd fields, and C1 to C5 are all given the same volfrac array.
                Dim the_orli As New ORLI
                the_orli.nbpoint_orli = cmpt + 1
                ReDim the_orli.phi1(0 To cmpt)
                ReDim the_orli.phi0(0 To cmpt)
                ReDim the_orli.phi2(0 To cmpt)
                ReDim the_orli.volfrac(0 To cmpt)
                ReDim the_orli.C1(0 To cmpt)
                ReDim the_orli.C2(0 To cmpt)
                ReDim the_orli.C3(0 To cmpt)
                ReDim the_orli.C4(0 To cmpt)
                ReDim the_orli.C5(0 To cmpt)
                the_orli.laphase = New Structure_Phase
                ' Phase numbers in GrPhase and the numeric control start at 1 while les_phases is
                ' 0-based, so phase 1 maps to les_phases(0).
                the_orli.laphase = lo_EBSD.les_phases(NUD_export_orli_phase.Value - 1)
                the_orli.phi1 = phi1_tab
                the_orli.phi0 = phi0_tab
                the_orli.phi2 = phi2_tab
                the_orli.volfrac = volfrac
                the_orli.C1 = volfrac
                the_orli.C2 = volfrac
                the_orli.C3 = volfrac
                the_orli.C4 = volfrac
                the_orli.C5 = volfrac
                Save_un_dataset_h5(the_orli, True)
            Else
                Dim cmpt As New Integer
                cmpt = 0
                ' When the requested count equals nbpix, every pixel of the chosen phase is kept
                ' with weight 1.0. Pixels are scanned row by row, with j over NbpixY outside and i
                ' over NbpixX inside.
                If NUD_export_nbor.Value = lo_EBSD.nbpix Then
                    For j = 0 To lo_EBSD.NbpixY - 1
                        For i = 0 To lo_EBSD.NbpixX - 1
                            If lo_EBSD.Phase(i, j) = NUD_export_orli_phase.Value Then
                                cmpt += 1
                            End If
                        Next
                    Next

                    Dim phi1_tab() As Single = New Single(cmpt - 1) {}
                    Dim phi0_tab() As Single = New Single(cmpt - 1) {}
                    Dim phi2_tab() As Single = New Single(cmpt - 1) {}
                    Dim volfrac() As Single = New Single(cmpt - 1) {}

                    cmpt = -1
                    For j = 0 To lo_EBSD.NbpixY - 1
                        For i = 0 To lo_EBSD.NbpixX - 1
                            If lo_EBSD.Phase(i, j) = NUD_export_orli_phase.Value Then
                                cmpt += 1
                                ' Pixel angles are copied exactly as stored in lo_EBSD, without
                                ' the non-negative shift that the grain branch applies.
                                phi1_tab(cmpt) = lo_EBSD.Phi1(i, j)
                                phi0_tab(cmpt) = lo_EBSD.Phi0(i, j)
                                phi2_tab(cmpt) = lo_EBSD.Phi2(i, j)
                                volfrac(cmpt) = 1.0
                            End If

                        Next
                    Next

                    Dim the_orli As New ORLI
                    the_orli.nbpoint_orli = cmpt + 1
                    ReDim the_orli.phi1(0 To cmpt)
                    ReDim the_orli.phi0(0 To cmpt)
                    ReDim the_orli.phi2(0 To cmpt)
                    ReDim the_orli.volfrac(0 To cmpt)
                    ReDim the_orli.C1(0 To cmpt)
                    ReDim the_orli.C2(0 To cmpt)
                    ReDim the_orli.C3(0 To cmpt)
                    ReDim the_orli.C4(0 To cmpt)
                    ReDim the_orli.C5(0 To cmpt)
                    ' As in the grain branch, the 1-based phase number is lowered by one to index
                    ' les_phases.
                    the_orli.laphase = lo_EBSD.les_phases(NUD_export_orli_phase.Value - 1)
                    the_orli.phi1 = phi1_tab
                    the_orli.phi0 = phi0_tab
                    the_orli.phi2 = phi2_tab
                    the_orli.volfrac = volfrac
                    the_orli.C1 = volfrac
                    the_orli.C2 = volfrac
                    the_orli.C3 = volfrac
                    the_orli.C4 = volfrac
                    the_orli.C5 = volfrac
                    Save_un_dataset_h5(the_orli, True)

                Else
                    ' For subsampling, nbor_Point numbers the pixels 1 to nbpix in row-major
                    ' order. A pixel is kept when that number is a multiple of the stride
                    ' Int(nbpix / NUD_export_nbor.Value) and its phase matches. With nbpix 10000
                    ' and 2500 requested, the stride is 4 and the candidates are 4, 8, ..., 10000.
                    ' With 3000 requested, 10000/3000 = 3.33 truncates to 3, giving 3333
                    ' candidates, more than asked. Only candidates of the chosen phase survive.
                    Dim nbor_Point As Integer = 0
                    For j = 0 To lo_EBSD.NbpixY - 1
                        For i = 0 To lo_EBSD.NbpixX - 1
                            nbor_Point += 1

                            ' Mod needs a stride of at least 1, which holds while the requested
                            ' count is not above nbpix.
                            If ((nbor_Point Mod Int(lo_EBSD.nbpix / NUD_export_nbor.Value)) = 0) AndAlso (lo_EBSD.Phase(i, j) = NUD_export_orli_phase.Value) Then
                                cmpt += 1
                            End If
                        Next
                    Next

                    Dim phi1_tab() As Single = New Single(cmpt - 1) {}
                    Dim phi0_tab() As Single = New Single(cmpt - 1) {}
                    Dim phi2_tab() As Single = New Single(cmpt - 1) {}
                    Dim volfrac() As Single = New Single(cmpt - 1) {}
                    ' Both cmpt and nbor_Point are reset so the filling pass visits exactly the
                    ' pixels the counting pass counted.
                    cmpt = -1
                    nbor_Point = 0
                    For j = 0 To lo_EBSD.NbpixY - 1
                        For i = 0 To lo_EBSD.NbpixX - 1
                            nbor_Point += 1

                            If ((nbor_Point Mod Int(lo_EBSD.nbpix / NUD_export_nbor.Value)) = 0) AndAlso (lo_EBSD.Phase(i, j) = NUD_export_orli_phase.Value) Then
                                cmpt += 1
                                phi1_tab(cmpt) = lo_EBSD.Phi1(i, j)
                                phi0_tab(cmpt) = lo_EBSD.Phi0(i, j)
                                phi2_tab(cmpt) = lo_EBSD.Phi2(i, j)
                                volfrac(cmpt) = 1.0
                            End If

                        Next
                    Next

                    ' The structure is assembled the same way as in the other two modes; only the
                    ' source of the angles and weights differs.
                    Dim the_orli As New ORLI
                    the_orli.nbpoint_orli = cmpt + 1
                    ReDim the_orli.phi1(0 To cmpt)
                    ReDim the_orli.phi0(0 To cmpt)
                    ReDim the_orli.phi2(0 To cmpt)
                    ReDim the_orli.volfrac(0 To cmpt)
                    ReDim the_orli.C1(0 To cmpt)
                    ReDim the_orli.C2(0 To cmpt)
                    ReDim the_orli.C3(0 To cmpt)
                    ReDim the_orli.C4(0 To cmpt)
                    ReDim the_orli.C5(0 To cmpt)
                    the_orli.laphase = lo_EBSD.les_phases(NUD_export_orli_phase.Value - 1)
                    the_orli.phi1 = phi1_tab
                    the_orli.phi0 = phi0_tab
                    the_orli.phi2 = phi2_tab
                    the_orli.volfrac = volfrac
                    the_orli.C1 = volfrac
                    the_orli.C2 = volfrac
                    the_orli.C3 = volfrac
                    the_orli.C4 = volfrac
                    the_orli.C5 = volfrac
                    Save_un_dataset_h5(the_orli, True)
                End If


            End If

            ' fin_PGB closes the debut_PGB call made above, and Exit Sub keeps the h5atex choice
            ' from reaching the save dialog.
            fin_PGB()
            Exit Sub
        End If

        ' All other formats go through the save dialog, which opens in DirName_TORVATRO; if the
        ' dialog is cancelled, nothing is written.
        SaveFileDialog_ctf.Title = "Save As...."
        SaveFileDialog_ctf.InitialDirectory = DirName_TORVATRO
        If SaveFileDialog_ctf.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' The chosen name is turned into an absolute path before the file is created; the ORLI
            ' branch below does not use it.
            Dim myDataFile As String = Path.GetFullPath(SaveFileDialog_ctf.FileName)
            If RB_export_to_ctf.Checked = True Then
                ' CTF output is a tab-separated header followed by one line per pixel for the
                ' whole map, covering every phase. The phase and point-count controls play no part
                ' here.
                Using fctf As New StreamWriter(myDataFile)
                debut_PGB("Writing ctf file", 0, 0)
                fctf.WriteLine("Channel Text File")
                fctf.WriteLine("Prj" & vbTab & "\\from torvatro software.cpr")
                fctf.WriteLine("Author")

                fctf.WriteLine("JobMode" & vbTab & "Grid")

                ' XCells and YCells give the grid size, and XStep and YStep give the spacing used
                ' below to compute pixel coordinates.
                fctf.WriteLine("XCells" & vbTab & lo_EBSD.NbpixX.ToString)

                fctf.WriteLine("YCells" & vbTab & lo_EBSD.NbpixY.ToString)
                fctf.WriteLine("XStep" & vbTab & lo_EBSD.stepX.ToString)
                fctf.WriteLine("YStep" & vbTab & lo_EBSD.stepY.ToString)
                fctf.WriteLine("AcqE1" & vbTab & lo_EBSD.DataRotation_EUL1.ToString)
                fctf.WriteLine("AcqE2" & vbTab & lo_EBSD.DataRotation_EUL2.ToString)
                fctf.WriteLine("AcqE3" & vbTab & lo_EBSD.DataRotation_EUL3.ToString)
                ' All acquisition parameters go on this one tab-separated line as alternating name
                ' and value fields.
                fctf.WriteLine("Euler angles refer to Sample Coordinate system (CS0)!" & vbTab & "Mag" & vbTab & lo_EBSD.Magnification.ToString & vbTab & "Coverage" & vbTab & lo_EBSD.Coverage.ToString & vbTab & "Device" & vbTab & lo_EBSD.Device.ToString & vbTab & "KV" & vbTab & lo_EBSD.Tension.ToString & vbTab & "TiltAngle" & vbTab & lo_EBSD.TiltAngle.ToString & vbTab & "TiltAxis" & vbTab & lo_EBSD.TiltAxis.ToString & vbTab & "DetectorOrientationE1" & vbTab & lo_EBSD.DetectorOrientationE1.ToString & vbTab & "DetectorOrientationE2" & vbTab & lo_EBSD.DetectorOrientationE2.ToString & vbTab & "DetectorOrientationE3" & vbTab & lo_EBSD.DetectorOrientationE3.ToString & vbTab & "WorkingDistance" & vbTab & lo_EBSD.WorkingDistance.ToString & vbTab & "InsertionDistance" & vbTab & lo_EBSD.InsertionDistance.ToString)
                fctf.WriteLine("Phases" & vbTab & lo_EBSD.Nbphase.ToString)
                ' Each phase line holds the a;b;c lattice lengths, then the three cell angles, the
                ' name, a Laue number derived from the space group, and the space group itself.
                For i = 0 To lo_EBSD.Nbphase - 1
                    Dim the_laueNum As Integer = la_phase_courante.LaueNum_from_SpcGrp(lo_EBSD.les_phases(i).Spatial_Grp)
                    fctf.WriteLine(lo_EBSD.les_phases(i).latt_a.ToString + ";" + lo_EBSD.les_phases(i).Latt_b.ToString + ";" + lo_EBSD.les_phases(i).latt_c.ToString + vbTab & lo_EBSD.les_phases(i).latt_al.ToString + ";" + lo_EBSD.les_phases(i).latt_be.ToString + ";" + lo_EBSD.les_phases(i).latt_ga.ToString + vbTab & lo_EBSD.les_phases(i).Nom.ToString & vbTab & the_laueNum.ToString & vbTab & lo_EBSD.les_phases(i).Spatial_Grp.ToString)
                Next

                ' This column header fixes the order of the eleven per-pixel fields written below.
                fctf.WriteLine("Phase" & vbTab & "X" & vbTab & "Y" & vbTab & "Bands" & vbTab & "Error" + vbTab + "Euler1" + vbTab + "Euler2" & vbTab & "Euler3" & vbTab & "MAD" & vbTab & "BC" & vbTab & "BS")
                Dim BC_u16 As Integer
                Dim BS_u16 As Integer
                Dim lx As Single
                Dim ly As Single
                For j = 0 To lo_EBSD.NbpixY - 1
                    active_PGB(j, lo_EBSD.NbpixY - 1, 0, 0)
                    For i = 0 To lo_EBSD.NbpixX - 1
                        ' Coordinates are the grid position times the step, so pixel (3, 2) with
                        ' steps of 0.5 is written as X 1.5, Y 1.
                        lx = i * lo_EBSD.stepX
                        ly = j * lo_EBSD.stepY
                        ' BC and BS are rescaled to 0-255 against their map maxima. With BC 120
                        ' and BCMax 240 the product is 127.5, which assignment to Integer rounds
                        ' to the even value 128.
                        BC_u16 = (lo_EBSD.BC(i, j) / lo_EBSD.BCMax) * 255
                        BS_u16 = (lo_EBSD.BS(i, j) / lo_EBSD.BSMax) * 255

                        ' Bands and Error are written as the constants 8 and 0. Euler angles go
                        ' from radians to degrees rounded to 3 decimals, so 1.0 rad prints as
                        ' 57.296.
                        fctf.WriteLine((lo_EBSD.Phase(i, j)).ToString + vbTab & lx.ToString & vbTab & ly.ToString + vbTab + "8" + vbTab + "0" + vbTab & (Round((lo_EBSD.Phi1(i, j)) * 180.0F / PI, 3)).ToString & vbTab & (Round((lo_EBSD.Phi0(i, j)) * 180.0F / PI, 3)).ToString & vbTab & (Round((lo_EBSD.Phi2(i, j)) * 180.0F / PI, 3)).ToString & vbTab & (lo_EBSD.MAD(i, j)).ToString & vbTab & BC_u16.ToString & vbTab & BS_u16.ToString)
                    Next
                Next
                End Using
                ' The box is shown after the Using block ends, so the CTF file is already closed
                ' when it appears.
                Dim succes_box As New MessageBox("The ctf file has been written successfully In your working directory.", False, False, "succes")
                succes_box.ShowDialog()
                fin_PGB()
            End If

            ' SMT output lists orientations in degrees for the chosen phase. It has three header
            ' lines, a "B n" line with the number of entries, then one "phi1 Phi phi2 weight" line
            ' per entry, separated by spaces.
            If RB_export_to_smt.Checked = True Then

                Using fsmt As New StreamWriter(myDataFile)

                debut_PGB("Writing smt file", 0, 0)
                If CB_export_orli_grain.Checked Then
                    ' The "B n" count line must come before the entries, which is why matching
                    ' grains are counted in a separate pass first.
                    Dim cmpt As Integer = 0
                    For i = 1 To nbgrain
                        If GrPhase(i) = NUD_export_orli_phase.Value Then
                            cmpt += 1
                        End If
                    Next
                    fsmt.WriteLine(datafilefull_TORVATRO)
                    fsmt.WriteLine("Data converted from TORVATRO")
                    fsmt.WriteLine("Grain list")
                    fsmt.WriteLine("B " + cmpt.ToString)

                    ' Grain angles are converted as they currently stand in GrEul; an ORLI grain
                    ' export run earlier will already have shifted negative ones up by whole
                    ' turns.
                    For i = 1 To nbgrain
                        active_PGB(i - 1, nbgrain - 1, 0, 0)

                        If GrPhase(i) = NUD_export_orli_phase.Value Then
                            ' The weight is the grain's surface value rounded to 3 decimals.
                            fsmt.WriteLine((Round((GrEul(i).fi1) * 180.0F / PI, 3)).ToString + " " + (Round((GrEul(i).fi) * 180.0F / PI, 3)).ToString + " " + (Round((GrEul(i).fi2) * 180.0F / PI, 3)).ToString + " " + (Round((surface(i)), 3)).ToString)
                        End If

                    Next

                Else
                    fsmt.WriteLine(datafilefull_TORVATRO)
                    fsmt.WriteLine("Data converted from TORVATRO")
                    fsmt.WriteLine(" ")

                    ' In these loops i runs over rows and j over columns, hence Phase(j, i); the
                    ' visiting order is the same row-major order as the ORLI loops.
                    If NUD_export_nbor.Value = lo_EBSD.nbpix Then
                        Dim cmpt As Integer = 0
                        For i = 0 To lo_EBSD.NbpixY - 1
                            For j = 0 To lo_EBSD.NbpixX - 1
                                If lo_EBSD.Phase(j, i) = NUD_export_orli_phase.Value Then
                                    cmpt += 1
                                End If
                            Next

                        Next
                        fsmt.WriteLine("B " + cmpt.ToString)
                        For i = 0 To lo_EBSD.NbpixY - 1
                            active_PGB(i, lo_EBSD.NbpixY - 1, 0, 0)
                            For j = 0 To lo_EBSD.NbpixX - 1
                                If lo_EBSD.Phase(j, i) = NUD_export_orli_phase.Value Then
                                    ' Pixel entries carry the literal weight text 1.0.
                                    fsmt.WriteLine((Round((lo_EBSD.Phi1(j, i)) * 180.0F / PI, 3)).ToString + " " + (Round((lo_EBSD.Phi0(j, i)) * 180.0F / PI, 3)).ToString + " " + (Round((lo_EBSD.Phi2(j, i)) * 180.0F / PI, 3)).ToString + " " + "1.0")
                                End If
                            Next
                        Next
                    Else

                        ' The subsampling rule and stride are the same as in the ORLI export, so
                        ' both formats pick the same pixels for the same settings.
                        Dim cmpt As Integer = 0
                        Dim nbor_Point As Integer = 0
                        For i = 0 To lo_EBSD.NbpixY - 1
                            For j = 0 To lo_EBSD.NbpixX - 1
                                nbor_Point += 1

                                If ((nbor_Point Mod Int(lo_EBSD.nbpix / NUD_export_nbor.Value)) = 0) AndAlso (lo_EBSD.Phase(j, i) = NUD_export_orli_phase.Value) Then
                                    cmpt += 1
                                End If
                            Next

                        Next
                        fsmt.WriteLine("B " + cmpt.ToString)

                        ' nbor_Point is reset so the writing pass selects the same pixels the
                        ' count line reported.
                        nbor_Point = 0
                        For i = 0 To lo_EBSD.NbpixY - 1
                            active_PGB(i, lo_EBSD.NbpixY - 1, 0, 0)
                            For j = 0 To lo_EBSD.NbpixX - 1
                                nbor_Point += 1

                                If ((nbor_Point Mod Int(lo_EBSD.nbpix / NUD_export_nbor.Value)) = 0) AndAlso (lo_EBSD.Phase(j, i) = NUD_export_orli_phase.Value) Then
                                    fsmt.WriteLine((Round((lo_EBSD.Phi1(j, i)) * 180.0F / PI, 3)).ToString + " " + (Round((lo_EBSD.Phi0(j, i)) * 180.0F / PI, 3)).ToString + " " + (Round((lo_EBSD.Phi2(j, i)) * 180.0F / PI, 3)).ToString + " " + "1.0")
                                End If
                            Next
                        Next
                    End If
                End If
                ' This box is shown inside the Using block, so the SMT file stays open until the
                ' user closes the message.
                Dim succes_box As New MessageBox("The SMT file has been written successfully In your working directory.", False, False, "succes")
                succes_box.ShowDialog()
                End Using
                fin_PGB()
            End If

            ' TXT output follows the SMT layout line for line, except that grain entries are
            ' prefixed with their grain index.
            If RB_export_to_txt.Checked = True Then
                debut_PGB("Writing txt file", 0, 0)
                Using ftxt As New StreamWriter(myDataFile)
                If CB_export_orli_grain.Checked Then
                    Dim cmpt As Integer = 0
                    For i = 1 To nbgrain
                        If GrPhase(i) = NUD_export_orli_phase.Value Then
                            cmpt += 1
                        End If
                    Next
                    ftxt.WriteLine(datafilefull_TORVATRO)
                    ftxt.WriteLine("Data converted from TORVATRO")
                    ftxt.WriteLine("Grain list")
                    ftxt.WriteLine("B " + cmpt.ToString)

                    For i = 1 To nbgrain
                        active_PGB(i - 1, nbgrain - 1, 0, 0)

                        If GrPhase(i) = NUD_export_orli_phase.Value Then
                            ' The grain index is followed by three spaces. A grain 7 with angles
                            ' 0.1, 0.2 and 0.3 rad and surface 12.3456 prints as "7   5.73 11.459
                            ' 17.189 12.346".
                            ftxt.WriteLine(i.ToString + "   " + (Round((GrEul(i).fi1) * 180.0F / PI, 3)).ToString + " " + (Round((GrEul(i).fi) * 180.0F / PI, 3)).ToString + " " + (Round((GrEul(i).fi2) * 180.0F / PI, 3)).ToString + " " + (Round((surface(i)), 3)).ToString)
                        End If

                    Next
                Else
                    ftxt.WriteLine(datafilefull_TORVATRO)
                    ftxt.WriteLine("Data converted from TORVATRO")
                    ftxt.WriteLine(" ")
                    ' Pixel mode writes no index, so its lines match the SMT pixel lines exactly.
                    If NUD_export_nbor.Value = lo_EBSD.nbpix Then
                        Dim cmpt As Integer = 0
                        For i = 0 To lo_EBSD.NbpixY - 1
                            For j = 0 To lo_EBSD.NbpixX - 1
                                If lo_EBSD.Phase(j, i) = NUD_export_orli_phase.Value Then
                                    cmpt += 1
                                End If
                            Next
                        Next
                        ftxt.WriteLine("B " + cmpt.ToString)
                        For i = 0 To lo_EBSD.NbpixY - 1
                            active_PGB(i, lo_EBSD.NbpixY - 1, 0, 0)
                            For j = 0 To lo_EBSD.NbpixX - 1
                                If lo_EBSD.Phase(j, i) = NUD_export_orli_phase.Value Then
                                    ftxt.WriteLine((Round((lo_EBSD.Phi1(j, i)) * 180.0F / PI, 3)).ToString + " " + (Round((lo_EBSD.Phi0(j, i)) * 180.0F / PI, 3)).ToString + " " + (Round((lo_EBSD.Phi2(j, i)) * 180.0F / PI, 3)).ToString + " " + "1.0")
                                End If
                            Next
                        Next
                    Else

                        ' This uses the same stride selection as the SMT and ORLI exports.
                        Dim cmpt As Integer = 0
                        Dim nbor_Point As Integer = 0
                        For i = 0 To lo_EBSD.NbpixY - 1
                            For j = 0 To lo_EBSD.NbpixX - 1
                                nbor_Point += 1

                                If ((nbor_Point Mod Int(lo_EBSD.nbpix / NUD_export_nbor.Value)) = 0) AndAlso (lo_EBSD.Phase(j, i) = NUD_export_orli_phase.Value) Then
                                    cmpt += 1
                                End If
                            Next

                        Next
                        ftxt.WriteLine("B " + cmpt.ToString)

                        ' The counter is reset here for the same reason as in SMT: the second pass
                        ' must reproduce the first pass's selection.
                        nbor_Point = 0
                        For i = 0 To lo_EBSD.NbpixY - 1
                            active_PGB(i, lo_EBSD.NbpixY - 1, 0, 0)
                            For j = 0 To lo_EBSD.NbpixX - 1
                                nbor_Point += 1

                                If ((nbor_Point Mod Int(lo_EBSD.nbpix / NUD_export_nbor.Value)) = 0) AndAlso (lo_EBSD.Phase(j, i) = NUD_export_orli_phase.Value) Then
                                    ftxt.WriteLine((Round((lo_EBSD.Phi1(j, i)) * 180.0F / PI, 3)).ToString + " " + (Round((lo_EBSD.Phi0(j, i)) * 180.0F / PI, 3)).ToString + " " + (Round((lo_EBSD.Phi2(j, i)) * 180.0F / PI, 3)).ToString + " " + "1.0")
                                End If
                            Next
                        Next
                    End If
                End If
                ' As with SMT, the message appears before the Using block closes the file.
                Dim succes_box As New MessageBox("The TXT file has been written successfully In your working directory.", False, False, "succes")
                succes_box.ShowDialog()
                End Using
                fin_PGB()
            End If

            ' This builds the same ORLI structure as the h5atex branch, with the same grain,
            ' full-pixel and subsampled modes, and passes it to Save_un_dataset_h5 with True. The
            ' path chosen in the dialog is not handed to that call.
            If RB_export_to_orli.Checked Then
                debut_PGB("Writing orli.torvatro file", 0, 0)
                If CB_export_orli_grain.Checked Then
                    Dim cmpt As New Integer
                    cmpt = 0
                    For i = 1 To nbgrain
                        If GrPhase(i) = NUD_export_orli_phase.Value Then
                            cmpt += 1
                        End If
                    Next

                    Dim phi1_tab() As Single = New Single(cmpt - 1) {}
                    Dim phi0_tab() As Single = New Single(cmpt - 1) {}
                    Dim phi2_tab() As Single = New Single(cmpt - 1) {}
                    Dim volfrac() As Single = New Single(cmpt - 1) {}

                    cmpt = -1
                    For i = 1 To nbgrain
                        If GrPhase(i) = NUD_export_orli_phase.Value Then

                            ' These shifts write back into GrEul exactly as in the h5atex grain
                            ' branch.
                            While GrEul(i).fi1 < 0
                                GrEul(i).fi1 += 2.0 * Math.PI
                            End While
                            While GrEul(i).fi < 0
                                GrEul(i).fi += 2.0 * Math.PI
                            End While
                            While GrEul(i).fi2 < 0
                                GrEul(i).fi2 += 2.0 * Math.PI
                            End While

                            cmpt += 1
                            phi1_tab(cmpt) = GrEul(i).fi1
                            phi0_tab(cmpt) = GrEul(i).fi
                            phi2_tab(cmpt) = GrEul(i).fi2
                            volfrac(cmpt) = surface(i)
                        End If
                    Next

                    Dim the_orli As New ORLI
                    the_orli.nbpoint_orli = cmpt + 1
                    ReDim the_orli.phi1(0 To cmpt)
                    ReDim the_orli.phi0(0 To cmpt)
                    ReDim the_orli.phi2(0 To cmpt)
                    ReDim the_orli.volfrac(0 To cmpt)
                    ReDim the_orli.C1(0 To cmpt)
                    ReDim the_orli.C2(0 To cmpt)
                    ReDim the_orli.C3(0 To cmpt)
                    ReDim the_orli.C4(0 To cmpt)
                    ReDim the_orli.C5(0 To cmpt)
                    the_orli.laphase = New Structure_Phase
                    ' The 1-based phase number is lowered by one to index les_phases.
                    the_orli.laphase = lo_EBSD.les_phases(NUD_export_orli_phase.Value - 1)
                    the_orli.phi1 = phi1_tab
                    the_orli.phi0 = phi0_tab
                    the_orli.phi2 = phi2_tab
                    the_orli.volfrac = volfrac
                    the_orli.C1 = volfrac
                    the_orli.C2 = volfrac
                    the_orli.C3 = volfrac
                    the_orli.C4 = volfrac
                    the_orli.C5 = volfrac
                    Save_un_dataset_h5(the_orli, True)
                Else
                    Dim cmpt As New Integer
                    cmpt = 0
                    ' The full-pixel mode keeps every matching pixel with weight 1.0 and leaves
                    ' its angles unshifted.
                    If NUD_export_nbor.Value = lo_EBSD.nbpix Then
                        For j = 0 To lo_EBSD.NbpixY - 1
                            For i = 0 To lo_EBSD.NbpixX - 1
                                If lo_EBSD.Phase(i, j) = NUD_export_orli_phase.Value Then
                                    cmpt += 1
                                End If
                            Next
                        Next

                        Dim phi1_tab() As Single = New Single(cmpt - 1) {}
                        Dim phi0_tab() As Single = New Single(cmpt - 1) {}
                        Dim phi2_tab() As Single = New Single(cmpt - 1) {}
                        Dim volfrac() As Single = New Single(cmpt - 1) {}

                        cmpt = -1
                        For j = 0 To lo_EBSD.NbpixY - 1
                            For i = 0 To lo_EBSD.NbpixX - 1
                                If lo_EBSD.Phase(i, j) = NUD_export_orli_phase.Value Then
                                    cmpt += 1
                                    phi1_tab(cmpt) = lo_EBSD.Phi1(i, j)
                                    phi0_tab(cmpt) = lo_EBSD.Phi0(i, j)
                                    phi2_tab(cmpt) = lo_EBSD.Phi2(i, j)
                                    volfrac(cmpt) = 1.0
                                End If

                            Next
                        Next

                        Dim the_orli As New ORLI
                        the_orli.nbpoint_orli = cmpt + 1
                        ReDim the_orli.phi1(0 To cmpt)
                        ReDim the_orli.phi0(0 To cmpt)
                        ReDim the_orli.phi2(0 To cmpt)
                        ReDim the_orli.volfrac(0 To cmpt)
                        ReDim the_orli.C1(0 To cmpt)
                        ReDim the_orli.C2(0 To cmpt)
                        ReDim the_orli.C3(0 To cmpt)
                        ReDim the_orli.C4(0 To cmpt)
                        ReDim the_orli.C5(0 To cmpt)
                        the_orli.laphase = lo_EBSD.les_phases(NUD_export_orli_phase.Value - 1)
                        the_orli.phi1 = phi1_tab
                        the_orli.phi0 = phi0_tab
                        the_orli.phi2 = phi2_tab
                        the_orli.volfrac = volfrac
                        the_orli.C1 = volfrac
                        the_orli.C2 = volfrac
                        the_orli.C3 = volfrac
                        the_orli.C4 = volfrac
                        the_orli.C5 = volfrac
                        Save_un_dataset_h5(the_orli, True)

                    Else
                        ' Subsampled mode uses the stride Int(nbpix / NUD_export_nbor.Value),
                        ' counted over all pixels in row-major order, before the phase filter is
                        ' applied.
                        Dim nbor_Point As Integer = 0
                        For j = 0 To lo_EBSD.NbpixY - 1
                            For i = 0 To lo_EBSD.NbpixX - 1
                                nbor_Point += 1

                                If ((nbor_Point Mod Int(lo_EBSD.nbpix / NUD_export_nbor.Value)) = 0) AndAlso (lo_EBSD.Phase(i, j) = NUD_export_orli_phase.Value) Then
                                    cmpt += 1
                                End If
                            Next
                        Next

                        Dim phi1_tab() As Single = New Single(cmpt - 1) {}
                        Dim phi0_tab() As Single = New Single(cmpt - 1) {}
                        Dim phi2_tab() As Single = New Single(cmpt - 1) {}
                        Dim volfrac() As Single = New Single(cmpt - 1) {}
                        ' Both counters are reset so the filling pass matches the counting pass
                        ' and the array writes stay in bounds.
                        cmpt = -1
                        nbor_Point = 0
                        For j = 0 To lo_EBSD.NbpixY - 1
                            For i = 0 To lo_EBSD.NbpixX - 1
                                nbor_Point += 1

                                If ((nbor_Point Mod Int(lo_EBSD.nbpix / NUD_export_nbor.Value)) = 0) AndAlso (lo_EBSD.Phase(i, j) = NUD_export_orli_phase.Value) Then
                                    cmpt += 1
                                    phi1_tab(cmpt) = lo_EBSD.Phi1(i, j)
                                    phi0_tab(cmpt) = lo_EBSD.Phi0(i, j)
                                    phi2_tab(cmpt) = lo_EBSD.Phi2(i, j)
                                    volfrac(cmpt) = 1.0
                                End If

                            Next
                        Next

                        Dim the_orli As New ORLI
                        the_orli.nbpoint_orli = cmpt + 1
                        ReDim the_orli.phi1(0 To cmpt)
                        ReDim the_orli.phi0(0 To cmpt)
                        ReDim the_orli.phi2(0 To cmpt)
                        ReDim the_orli.volfrac(0 To cmpt)
                        ReDim the_orli.C1(0 To cmpt)
                        ReDim the_orli.C2(0 To cmpt)
                        ReDim the_orli.C3(0 To cmpt)
                        ReDim the_orli.C4(0 To cmpt)
                        ReDim the_orli.C5(0 To cmpt)
                        the_orli.laphase = lo_EBSD.les_phases(NUD_export_orli_phase.Value - 1)
                        the_orli.phi1 = phi1_tab
                        the_orli.phi0 = phi0_tab
                        the_orli.phi2 = phi2_tab
                        the_orli.volfrac = volfrac
                        the_orli.C1 = volfrac
                        the_orli.C2 = volfrac
                        the_orli.C3 = volfrac
                        the_orli.C4 = volfrac
                        the_orli.C5 = volfrac
                        Save_un_dataset_h5(the_orli, True)
                    End If
                End If
                ' Unlike the SMT, TXT and CTF branches, this one shows no success message before
                ' closing out with fin_PGB.
                fin_PGB()
            End If

        End If

    End Sub


End Class
