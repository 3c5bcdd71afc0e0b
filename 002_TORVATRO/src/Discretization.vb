' Converts a loaded spherical-harmonic texture dataset into a finite list of discrete orientations
' and writes the result out. The user loads a CLMN dataset, picks one of five discretization
' methods with its radio button and spinner, and then runs the calculation. The dataset's
' coefficients and symmetry are copied into a Texturex_Fortran object, Calcul_Texture runs, and
' the resulting Euler angles and volume fractions are packed into an ORLI dataset and saved. A
' plain-text copy can also be written. The form's fields carry the loaded file and the chosen
' notes between these steps, so a load must happen before discretization can run.
Imports System.IO
Public Class Discretization

    Dim DirName_TORVATRO_discret As String
    Dim datafilefull_TORVATRO_discret As String
    Dim FileExtension_TORVATRO_discret As String
    Dim FileSansExt_discret As String
    Dim pa As Single
    Dim pb As Single
    Dim pc As Single
    Dim pal As Single
    Dim pbe As Single
    Dim pga As Single
    ''' <summary>
    ''' Fixed 140-character note buffer. A method description string is assigned into it, and it is
    ''' later trimmed back to 140 characters and stripped of zero characters before it is written as
    ''' the text file's header line.
    ''' </summary>
    Dim lesnotes(139) As Char
    Dim nbordis As Integer
    ''' <summary>
    ''' These arrays, the count nbordis and the lattice fields pa to pga feed writeTXTDIS only.
    ''' vazydiscretise writes from its own ORLI object instead.
    ''' </summary>
    Dim phi1dis() As Single
    Dim phi0dis() As Single
    Dim phi2dis() As Single
    Dim voldis() As Single
    Dim lo_CLMN_DISCRET As CLMN
    ''' <summary>
    ''' Drag state: leX and leY hold the cursor's offset from the form's corner, and newpoint is the
    ''' recomputed form location while dragging.
    ''' </summary>
    Private newpoint As Drawing.Point = New Drawing.Point()
    Dim leX As Integer
    Dim leY As Integer
    Dim newsize As Drawing.Size = New Drawing.Size()
    Dim leW As Integer
    Dim leH As Integer
    Dim leresize As Boolean

    ''' <summary>
    ''' Opens a file dialog, records the chosen file's folder, full path and base name in the form's
    ''' fields, and reads its CLMN dataset. Discretization is refused until this has run.
    ''' </summary>
    Private Sub btn_load_discret_Click(sender As Object, e As EventArgs) Handles btn_load_discret.Click

        OpenFileDialog_discretization.Title = "Open *.h5atex file (CLMN dataset type)"
        OpenFileDialog_discretization.InitialDirectory = DirName_TORVATRO
        OpenFileDialog_discretization.Filter = "TORVATRO files (*.h5atex)|*.h5atex"


        If OpenFileDialog_discretization.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If (OpenFileDialog_discretization.FileName() <> String.Empty) Then

                DirName_TORVATRO_discret = Path.GetDirectoryName(OpenFileDialog_discretization.FileName())
                datafilefull_TORVATRO_discret = Path.GetFullPath(OpenFileDialog_discretization.FileName())
                ' Mid starts three characters before the end and asks for four, so it returns only
                ' the last three characters. For example, "a.h5atex" has length 8, so it starts at
                ' 6 and returns "tex".
                FileExtension_TORVATRO_discret = Microsoft.VisualBasic.Mid(datafilefull_TORVATRO_discret, Len(datafilefull_TORVATRO_discret) - 2, 4)
                FileSansExt_discret = Path.GetFileNameWithoutExtension(OpenFileDialog_discretization.FileName())

                ' The global path and the label are updated only after a file has actually been
                ' chosen. Cancelling the dialog leaves the previous dataset loaded.
                datafilefull_TORVATRO = datafilefull_TORVATRO_discret
                lo_CLMN_DISCRET = New CLMN
                lo_CLMN_DISCRET = Read_un_dataset_h5(datafilefull_TORVATRO_discret, "CLMN")

                lbl_file_discret.Text = datafilefull_TORVATRO_discret + " - " + H5_data_set_to_be_open

            End If

        End If

    End Sub

    Private Sub openatex_odf()


    End Sub

    Private Sub btn_discret_Click(sender As Object, e As EventArgs) Handles btn_discret.Click

        ' vazydiscretise reads many members of lo_CLMN_DISCRET, so the guard shows a message
        ' instead of running it before a dataset is loaded.
        If Not lo_CLMN_DISCRET Is Nothing Then
            Call vazydiscretise()
        Else
            Dim q = "Please load the data first !"
            Dim res As DialogResult
            Dim mybox As New MessageBox(q, False, False, "info")
            res = mybox.ShowDialog()
            If res = DialogResult.Yes Then
            ElseIf res = DialogResult.No Then
            Else
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds the calculation input from the checked radio button and the loaded dataset, runs it,
    ''' converts the output to an ORLI dataset, saves it, optionally writes a text file, and then
    ''' closes the form. If no radio button is checked, codedisc stays 0 and the Select below sets
    ''' no count or angle.
    ''' </summary>
    Private Sub vazydiscretise()
        Dim codedisc As Integer
        Dim pass As Integer
        Dim poids As Single
        Dim lo_Texturex_Fortran As New Texturex_Fortran

        ' Each branch sets codedisc (1 to 5) and pass from its own spinner. The radio buttons are
        ' exclusive, so only one branch applies. Branch 1 sets no note, so the text header then
        ' holds only what lesnotes already contained.
        If RB_nbor.Checked Then ' Integer Number Of Orientations
            codedisc = 1
            pass = NUD_NbOr.Value
        End If

        If RB_AngRes.Checked Then ' Minimum Disorientation Angle + Random Second Stage
            codedisc = 2
            pass = NUD_AngRes.Value ' Minimum Distance Between Two Orientations in Degrees
            lesnotes = FileSansExt_discret + " discretized With Random Distribution - Minimum Disorientation Angle method"
        End If

        If RB_Regul.Checked Then  ' Regular Grid - Angular Resolution in Degrees
            codedisc = 3
            pass = NUD_Regul.Value ' Angular Resolution in Degrees
            lesnotes = FileSansExt_discret + " discretized With Regular Grid - Angular Resolution method"
        End If

        If RB_PoidsCst.Checked Then ' Constant Weight - Angular Resolution in Degrees
            codedisc = 4
            pass = NUD_PoidsCst.Value ' Angular Resolutionin Degrees
            ' Only the constant-weight method uses a second value: poids comes from NUD_PC_nbor
            ' and is passed on as the orientation count.
            poids = NUD_PC_nbor.Value
            lesnotes = FileSansExt_discret + " discretized With Constant Weight - Angular Resolution method"
        End If

        If RB_random.Checked Then  ' Random Distribution - Number Of Orientations
            codedisc = 5
            pass = NUD_random.Value
            lesnotes = FileSansExt_discret + " discretized With Random Distribution -  Number Of Orientations method"
        End If

        With lo_Texturex_Fortran
            ' Fixed calculation settings for every method. Only the discretization code and its
            ' count or angle depend on the user's choice.
            .Ecriture_Log = 2
            .From_CLM = 21
            .Boxing_Step = 5.0!
            .Angular_Step = 5.0!
            .Gauss_Phi0 = lo_CLMN_DISCRET.Gauss_Phi_0
            .Isotropic_part = lo_CLMN_DISCRET.Isotropic_Part
            .Lmaxp = lo_CLMN_DISCRET.lmaxpp
            .lmaxi = lo_CLMN_DISCRET.lmaxi

            ' Maps the dataset's sample-symmetry label to a four-letter code. Upper- and
            ' mixed-case spellings are both accepted, and unknown labels fall back to "TRIC".
            Select Case lo_CLMN_DISCRET.Sample_Symetry
                Case "Triclinic", "TRICLINIC", "None", "NONE", "none"
                    .TSymE = "TRIC"
                Case "Monoclinic / X", "MONOCLINIC / X"
                    .TSymE = "MONX"
                Case "Monoclinic / Y", "MONOCLINIC / Y"
                    .TSymE = "MONY"
                Case "Monoclinic / Z", "MONOCLINIC / Z"
                    .TSymE = "MONZ"
                Case "Orthorhombic", "ORTHORHOMBIC"
                    .TSymE = "ORTH"
                Case "Axisymmetric / Z", "AXISYMMETRIC / Z"
                    .TSymE = "AXIZ"
                Case Else
                    .TSymE = "TRIC"
            End Select

            .Code_FDP_ODF = 4

            .Code_Discret = codedisc 'Valeur initialisee pour tous les calculs de discretisation FDPODF
            ' Codes 1 and 5 pass an orientation count, codes 2 and 3 pass an angle, and code 4
            ' passes both the angle and the count from NUD_PC_nbor.
            Select Case .Code_Discret
                Case 1
                    .Nb_OI_Discret = pass
                Case 2
                    .Omega_Discret = pass
                Case 3
                    .Omega_Discret = pass
                Case 4
                    .Omega_Discret = pass
                    .Nb_OI_Discret = poids
                Case 5
                    .Nb_OI_Discret = pass

            End Select

            ' Unflattens the 1-D coefficient arrays into 46 x 46 x 47 arrays, with Lx2 varying
            ' fastest. Index ui = (Lz-1)*2116 + (Lx1-1)*46 + (Lx2-1). For example, (1,1,1) takes
            ' element 0, (2,1,1) takes 1, (1,2,1) takes 46 and (1,1,2) takes 2116. The source
            ' arrays therefore need at least 99452 entries each.
            Dim ui As Long = -1
            For Lz = 1 To 47
                For Lx1 = 1 To 46
                    For Lx2 = 1 To 46
                        ui = ui + 1
                        .Coef_C(Lx2, Lx1, Lz) = lo_CLMN_DISCRET.CLMN_R(ui)
                        .Coef_CI(Lx2, Lx1, Lz) = lo_CLMN_DISCRET.CLMN_I(ui)
                    Next Lx2
                Next Lx1
            Next Lz

            .la_Phase = lo_CLMN_DISCRET.la_phase
        End With

        Dim tille = lo_Texturex_Fortran.Lmaxp

        ' The progress indicator brackets the calculation, and the global working folder is set to
        ' the loaded file's folder before Calcul_Texture starts.
        Public_Functions.debut_PGB("Texture calculation in progress", 0, 0)
        DirName_TORVATRO = DirName_TORVATRO_discret
        lo_Texturex_Fortran.Calcul_Texture()
        Public_Functions.fin_PGB()

        Dim lo_ORLI As New ORLI

        With lo_ORLI

            .laphase = New Structure_Phase
            .laphase = lo_CLMN_DISCRET.la_phase
            ' Nb_OI_Discret is read after Calcul_Texture, and the ORLI arrays are sized from it,
            ' indexed from 0 to nbpoint_orli - 1.
            .nbpoint_orli = lo_Texturex_Fortran.Nb_OI_Discret

            ReDim .phi1(.nbpoint_orli - 1)
            ReDim .phi0(.nbpoint_orli - 1)
            ReDim .phi2(.nbpoint_orli - 1)
            ReDim .volfrac(.nbpoint_orli - 1)
            ReDim .C1(.nbpoint_orli - 1)
            ReDim .C2(.nbpoint_orli - 1)
            ReDim .C3(.nbpoint_orli - 1)
            ReDim .C4(.nbpoint_orli - 1)
            ReDim .C5(.nbpoint_orli - 1)

            ' Output row Lx+1 (1-based) fills ORLI index Lx. Columns 1 to 3 are angles in degrees
            ' converted to radians (90 becomes about 1.5708), column 8 is the volume fraction, and
            ' column 9 fills C1 to C5.
            For Lx = 0 To .nbpoint_orli - 1
                .phi1(Lx) = lo_Texturex_Fortran.Composante_Fract_Vol(Lx + 1, 1) * Math.PI / 180
                .phi0(Lx) = lo_Texturex_Fortran.Composante_Fract_Vol(Lx + 1, 2) * Math.PI / 180
                .phi2(Lx) = lo_Texturex_Fortran.Composante_Fract_Vol(Lx + 1, 3) * Math.PI / 180
                .volfrac(Lx) = lo_Texturex_Fortran.Composante_Fract_Vol(Lx + 1, 8)
                .C1(Lx) = lo_Texturex_Fortran.Composante_Fract_Vol(Lx + 1, 9)
                .C2(Lx) = lo_Texturex_Fortran.Composante_Fract_Vol(Lx + 1, 9)
                .C3(Lx) = lo_Texturex_Fortran.Composante_Fract_Vol(Lx + 1, 9)
                .C4(Lx) = lo_Texturex_Fortran.Composante_Fract_Vol(Lx + 1, 9)
                .C5(Lx) = lo_Texturex_Fortran.Composante_Fract_Vol(Lx + 1, 9)
            Next

        End With

        Try
            ' creation du fic binaire
            Dim titre = DirName_TORVATRO_discret + "\" + FileSansExt_discret + ".orli.torvatro"
            ' The dataset is saved before the optional text file, so declining the overwrite
            ' prompt below still leaves the saved dataset in place.
            Call Save_un_dataset_h5(lo_ORLI, True)

            If CB_ascii.Checked Then  'creation du fich texte
                Dim fich_3 As StreamWriter
                Dim titre_Orli = DirName_TORVATRO_discret + "\" + FileSansExt_discret + ".txt"
                ' Asks before overwriting an existing text file. Yes overwrites it. No or Cancel
                ' restores the cursor and leaves the sub at once, which keeps the form open and
                ' skips the final progress cleanup.
                If File.Exists(titre_Orli) = True Then
                    Dim q = "The file : " + titre_Orli + vbCr + "exists, you wish to replace it ?"
                    Dim res As DialogResult
                    Dim mybox As New MessageBox(q, False, True, "info")
                    res = mybox.ShowDialog()

                    If res = DialogResult.Yes Then
                        fich_3 = New StreamWriter(titre_Orli)
                    ElseIf res = DialogResult.No Then
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    ElseIf res = DialogResult.Cancel Then
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                Else
                    fich_3 = New StreamWriter(titre_Orli)
                End If

                Dim notes$ = ""
                ' Forces the buffer back to exactly 140 characters, which cuts a longer note and
                ' pads a shorter one. The loop then keeps only non-zero characters, so the header
                ' holds the note text without padding.
                ReDim Preserve lesnotes(139)
                For il = 0 To 139
                    If Asc(Mid(lesnotes(il), 1, 1)) > 0 Then
                        notes = notes + lesnotes(il)
                    End If
                Next il
                fich_3.WriteLine("# " & Trim(notes))

                With lo_ORLI.laphase
                    fich_3.WriteLine("# Phase (a,b,c,alpha,beta,gamma) : " + .latt_a.ToString + "; " + .Latt_b.ToString _
                                     + "; " + .latt_c.ToString + "; " + .latt_al.ToString + "; " + .latt_be.ToString _
                                     + "; " + .latt_ga.ToString)
                End With
                fich_3.WriteLine("# ")
                With lo_ORLI
                    ' Text layout: comment lines start with "#", then "B" followed by the
                    ' orientation count, then one row per orientation.
                    fich_3.WriteLine("B " + .nbpoint_orli.ToString)

                    For Lx = 0 To .nbpoint_orli - 1
                        ' Each row has four fields, each right-aligned to 8 characters with two
                        ' decimals. Angles are converted back to degrees. For example, phi1 =
                        ' 0.7854 rad gives 45.00 and the field "   45.00".
                        fich_3.WriteLine(RSet(Format(.phi1(Lx) * 180 / Math.PI, "####0.00"), 8) + RSet(Format(.phi0(Lx) * 180 / Math.PI, "####0.00"), 8) _
                                         + RSet(Format(.phi2(Lx) * 180 / Math.PI, "####0.00"), 8) + RSet(Format(.volfrac(Lx), "####0.00"), 8))
                    Next
                End With
                fich_3.Close()

                Dim q1 = FileSansExt_discret + ".txt file has been created in your working directory"
                Dim res1 As DialogResult
                Dim mybox1 As New MessageBox(q1, False, False, "succes")
                res1 = mybox1.ShowDialog()

                If res1 = DialogResult.Yes Then
                ElseIf res1 = DialogResult.No Then
                Else
                End If
            End If

            Public_Functions.fin_PGB()

        Catch ex As Exception
            Dim mybox2 As New MessageBox(ex.Message, False, False, "info")
            mybox2.ShowDialog()
        End Try

        ' Reached after success or a caught error, so the form ends after one discretization run.
        ' Only the No and Cancel answers at the overwrite prompt return earlier.
        MyBase.Dispose()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Writes the same text layout as the export in vazydiscretise, but takes the lattice
    ''' parameters, count and angle arrays from the form's own fields rather than from an ORLI
    ''' object.
    ''' </summary>
    Private Sub writeTXTDIS()
        Dim fich_3 As StreamWriter
        Dim titre_Orli = DirName_TORVATRO_discret + "\" + FileSansExt_discret + ".txt"
        If File.Exists(titre_Orli) = True Then
            Dim q = "The file : " + titre_Orli + vbCr + "exists, do you wish to replace it ?"
            Dim res As DialogResult
            Dim mybox As New MessageBox(q, False, True, "info")
            res = mybox.ShowDialog()

            If res = DialogResult.Yes Then
                fich_3 = New StreamWriter(titre_Orli)
            ElseIf res = DialogResult.No Then
                Me.Cursor = Cursors.Default
                Exit Sub
            ElseIf res = DialogResult.Cancel Then
            End If
        Else
            fich_3 = New StreamWriter(titre_Orli)
        End If

        Dim notes$ = ""
        ReDim Preserve lesnotes(139)
        For il = 0 To 139
            If Asc(Mid(lesnotes(il), 1, 1)) > 0 Then
                notes = notes + lesnotes(il)
            End If
        Next il
        fich_3.WriteLine("# " & Trim(notes))

        fich_3.WriteLine("# Phase (a,b,c,alpha,beta,gamma) : " + pa.ToString + "; " + pb.ToString _
                             + "; " + pc.ToString + "; " + pal.ToString + "; " + pbe.ToString _
                             + "; " + pga.ToString)

        fich_3.WriteLine("# ")

        fich_3.WriteLine("B " + nbordis.ToString)

        For Lx = 0 To nbordis - 1
            fich_3.WriteLine(RSet(Format(phi1dis(Lx) * 180 / Math.PI, "####0.00"), 8) + RSet(Format(phi0dis(Lx) * 180 / Math.PI, "####0.00"), 8) _
                                         + RSet(Format(phi2dis(Lx) * 180 / Math.PI, "####0.00"), 8) + RSet(Format(voldis(Lx), "####0.00"), 8))
        Next

        fich_3.Close()

        Dim q1 = FileSansExt_discret + ".txt file has been created in your working directory"
        Dim res1 As DialogResult
        Dim mybox1 As New MessageBox(q1, False, False, "succes")
        res1 = mybox1.ShowDialog()

        If res1 = DialogResult.Yes Then
        ElseIf res1 = DialogResult.No Then
            Exit Sub
        Else
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Each radio handler enables only the spinner or spinners of its own method and refreshes that
    ''' method's estimate label. The Try ignores any exception from the estimate formula, so the
    ''' label keeps its old text.
    ''' </summary>
    Private Sub RB_nbor_CheckedChanged(sender As Object, e As EventArgs) Handles RB_nbor.CheckedChanged

        If RB_nbor.Checked = True Then
            NUD_PoidsCst.Enabled = False
            NUD_PC_nbor.Enabled = False
            NUD_AngRes.Enabled = False
            NUD_Regul.Enabled = False
            NUD_NbOr.Enabled = True
            NUD_random.Enabled = False

            Try

                ' Cube root of 2916000 divided by the count. For 1000 orientations this is 2916,
                ' and its cube root gives "14.29°".
                lbl_nbor.Text = ("Expected minimum disorientation between orientations: ") + Math.Round(((2916000) / (NUD_NbOr.Value)) ^ (1 / 3), 2).ToString + "°"
            Catch ex As Exception
            End Try
        Else
            NUD_NbOr.Enabled = False
        End If

    End Sub

    Private Sub RB_AngRes_CheckedChanged(sender As Object, e As EventArgs) Handles RB_AngRes.CheckedChanged

        If RB_AngRes.Checked = True Then
            NUD_PoidsCst.Enabled = False
            NUD_PC_nbor.Enabled = False
            NUD_AngRes.Enabled = True
            NUD_Regul.Enabled = False
            NUD_NbOr.Enabled = False
            NUD_random.Enabled = False
            Try

                ' The estimated count is the cube of 62 divided by the angle, truncated. For 10°
                ' this is 6.2 cubed = 238.328, shown as 238.
                lbl_angres.Text = ("Expected number of orientations: ") + (Int((62 / (NUD_AngRes.Value)) ^ (3))).ToString
            Catch ex As Exception
            End Try
        Else
            NUD_AngRes.Enabled = False
        End If

    End Sub

    Private Sub RB_Regul_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Regul.CheckedChanged

        If RB_Regul.Checked = True Then
            NUD_PoidsCst.Enabled = False
            NUD_PC_nbor.Enabled = False
            NUD_AngRes.Enabled = False
            NUD_Regul.Enabled = True
            NUD_NbOr.Enabled = False
            NUD_random.Enabled = False
            Try
                ' 1.458 * 10 ^ 6 * 2 equals 2916000, the same constant used for the count method.
                ' For 10° this gives 2916000 / 1000 = 2916.
                lbl_regul.Text = ("Expected number of orientations: ") + (Int((1.458 * 10 ^ 6 * 2) / (NUD_Regul.Value) ^ 3)).ToString
            Catch ex As Exception
            End Try
        Else
            NUD_Regul.Enabled = False
        End If

    End Sub

    Private Sub RB_PoidsCst_CheckedChanged(sender As Object, e As EventArgs) Handles RB_PoidsCst.CheckedChanged

        If RB_PoidsCst.Checked = True Then
            NUD_PoidsCst.Enabled = True
            NUD_PC_nbor.Enabled = True
            NUD_AngRes.Enabled = False
            NUD_Regul.Enabled = False
            NUD_NbOr.Enabled = False
            NUD_random.Enabled = False
            Try
                lbl_poidscst.Text = (Int((1.458 * 10 ^ 6 * 2) / (NUD_PoidsCst.Value) ^ 3)).ToString
            Catch ex As Exception
            End Try
        Else
            ' Leaving constant-weight mode disables both of its spinners, the angle and the
            ' orientation count.
            NUD_PoidsCst.Enabled = False
            NUD_PC_nbor.Enabled = False
        End If

    End Sub

    Private Sub RB_random_CheckedChanged(sender As Object, e As EventArgs) Handles RB_random.CheckedChanged

        If RB_random.Checked = True Then
            NUD_PoidsCst.Enabled = False
            NUD_PC_nbor.Enabled = False
            NUD_AngRes.Enabled = False
            NUD_Regul.Enabled = False
            NUD_NbOr.Enabled = False
            NUD_random.Enabled = True

        Else
            NUD_random.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' These ValueChanged handlers repeat the radio handlers' estimate formulas so the labels
    ''' follow the spinners as they change.
    ''' </summary>
    Private Sub NUD_NbOr_ValueChanged(sender As Object, e As EventArgs) Handles NUD_NbOr.ValueChanged
        lbl_nbor.Text = ("Expected minimum disorientation between orientations: ") + Math.Round(((2916000) / (NUD_NbOr.Value)) ^ (1 / 3), 2).ToString + "°"
    End Sub

    Private Sub NUD_Regul_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Regul.ValueChanged
        lbl_regul.Text = ("Expected number of orientations: ") + (Int((1.458 * 10 ^ 6 * 2) / (NUD_Regul.Value) ^ 3)).ToString
    End Sub


    Private Sub NUD_AngRes_ValueChanged(sender As Object, e As EventArgs) Handles NUD_AngRes.ValueChanged
        lbl_angres.Text = ("Expected number of orientations: ") + (Int((62 / (NUD_AngRes.Value)) ^ (3))).ToString
    End Sub

    ''' <summary>
    ''' The orientation-count spinner is given the estimate for the chosen angle as both its floor
    ''' and its value. For 10° both become 2916, since CInt rounds. Minimum is set first so that the
    ''' new Value is never below the current floor.
    ''' </summary>
    Private Sub NUD_PoidsCst_ValueChanged(sender As Object, e As EventArgs) Handles NUD_PoidsCst.ValueChanged
        NUD_PC_nbor.Minimum = CInt((1.458 * 10 ^ 6 * 2) / (NUD_PoidsCst.Value) ^ 3)
        NUD_PC_nbor.Value = CInt((1.458 * 10 ^ 6 * 2) / (NUD_PoidsCst.Value) ^ 3)
    End Sub

    ''' <summary>
    ''' Records where inside the form the mouse was pressed, so the drag keeps that same point under
    ''' the cursor.
    ''' </summary>
    Private Sub Panel1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub Panel1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Moves the form only while the left button is held, placing it so that the recorded
        ' offset stays under the cursor.
        If e.Button = MouseButtons.Left Then
            Me.newpoint = MousePosition
            Me.newpoint.X -= Me.leX
            Me.newpoint.Y -= Me.leY
            Me.Location = Me.newpoint
        End If
    End Sub

    Private Sub Btn_Small_Exit_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs)
        Me.Close()
        MyBase.Dispose()

    End Sub

    Private Sub Btn_Small_mini_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Starts with defaults of 1000 orientations and 10° for each angle method. Setting these
    ''' values can also fire the ValueChanged handlers, such as the one that fills NUD_PC_nbor. The
    ''' estimate labels are then set directly.
    ''' </summary>
    Private Sub Discretization_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        NUD_NbOr.Value = 1000
        NUD_AngRes.Value = 10
        NUD_Regul.Value = 10
        NUD_PoidsCst.Value = 10
        NUD_random.Value = 1000

        lbl_nbor.Text = ("Expected minimum disorientation between orientations: ") + Math.Round(((2916000) / (NUD_NbOr.Value)) ^ (1 / 3), 2).ToString + "°"
        lbl_angres.Text = ("Expected number of orientations: ") + (Int((62 / (NUD_AngRes.Value)) ^ (3))).ToString
        lbl_regul.Text = ("Expected number of orientations: ") + (Int((1.458 * 10 ^ 6 * 2) / (NUD_Regul.Value) ^ 3)).ToString
        ' On load, only the count spinner is enabled when the count method is selected. Otherwise
        ' only that spinner is disabled, and the others keep their designer state.
        If RB_nbor.Checked = True Then
            NUD_NbOr.Enabled = True
            NUD_AngRes.Enabled = False
            NUD_Regul.Enabled = False
            NUD_PoidsCst.Enabled = False
            NUD_PC_nbor.Enabled = False
            NUD_random.Enabled = False
        Else
            NUD_NbOr.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' All five help buttons share this handler and open the help page with the system's default
    ''' handler for web addresses.
    ''' </summary>
    Private Sub btn_ref_bf12_Click(sender As Object, e As EventArgs) Handles btn_ref_bf12.Click, Button1.Click, Button2.Click, Button3.Click, Button4.Click

        System.Diagnostics.Process.Start("http://www.texture-help.example/help.html")

    End Sub

End Class
