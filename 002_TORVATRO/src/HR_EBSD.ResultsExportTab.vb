' Writes the selected result maps to a tab-separated text file, one header row and then one row
' per pixel, and also holds the export tab's report defaults and refresh routine. The export
' handler asks for a target path, builds a table that maps each grain ID to the linear index of
' its reference pixel, and can rebuild the exclusion mask before reading any value. It then writes
' the header and walks every pixel, adding only the column groups whose TAB_Res_Plot_* flag is
' True. Before each value is read, its map goes through a Mappings___convert_* helper with the
' chosen unit. The handler reads class-level state that other parts of the form fill: the map
' size, Pix_GrainID, lo_EBSD, the result maps and the reference lists. Progress is reported
' through debut_PGB, active_PGB and fin_PGB.
Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs in this order: guard and path choice, reference table, optional mask refresh, header,
    ''' then one written row per pixel. Nothing is written until the header string is complete, and
    ''' the file is opened only after every step before it has succeeded.
    ''' </summary>
    Private Sub Btn_TAB_Res_ExportResults_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Res_ExportResults.Click
        ' The handler does nothing while EventsOn is False.
        If EventsOn = False Then Exit Sub

        ' Only three members of the returned info are used. fullpath decides whether the export
        ' goes ahead, while the file actually written is built from folder and filename_sans_ext.
        Dim SaveFileInfo As OpenDialogInfo
        ' KIKU_File_Info.folder, the dialog title and ".txt" are passed to the dialog helper, and
        ' its result describes the path the user chose.
        SaveFileInfo = Directory___SaveFileDialog(SaveFileDialog_HR_EBSD, KIKU_File_Info.folder, "Export Results", ".txt", Nothing)
        ' A path of Nothing ends the handler before any check, computation or file write.
        If SaveFileInfo.fullpath Is Nothing Then Exit Sub

        ' Declared outside the Try and set to Nothing, so the Catch closes it only once it has
        ' been opened. A failure before the StreamWriter is created leaves it Nothing, and no file
        ' is touched.
        Dim writer As IO.StreamWriter = Nothing
        ' The reference lookup, the mask refresh, the header and every row write all sit inside
        ' this one Try. If a step fails after the file was opened, the rows written so far stay in
        ' the file, which is then closed.
        Try


            'Checking references definitions before exporting
            Dim uniq As Integer
            ' Rebuilt on every click, so it always reflects the reference method and reference
            ' positions at the moment of export.
            Dim refID As New List(Of Integer)
            Select Case TAB_Map_Refs_Method
                ' refID is indexed by grain ID. Entry 0 is filled with 0 so that entry k holds the
                ' linear index X + Map_NbpixX * Y of reference k. For example, with Map_NbpixX =
                ' 100, a reference at (3, 2) is stored as 3 + 100 * 2 = 203.
                Case "AUTO" : refID.Add(0) : For i = 1 To Grain_Ref_Default.Count : refID.Add(Grain_Ref_Default(i).X + Map_NbpixX * Grain_Ref_Default(i).Y) : Next
                ' The custom list is read over the same range as the AUTO case, indices 1 to
                ' Grain_Ref_Default.Count, and each entry is flattened in the same way, X +
                ' Map_NbpixX * Y.
                Case "CUST" : refID.Add(0) : For i = 1 To Grain_Ref_Default.Count : refID.Add(Grain_Ref_Custom(i).X + Map_NbpixX * Grain_Ref_Custom(i).Y) : Next
                ' With a single reference, refID holds only entries 0 and 1, and entry 1 is the
                ' index of (TAB_Map_Refs_Uniq_X, TAB_Map_Refs_Uniq_Y).
                Case "UNIQ" : refID.Add(0) : uniq = TAB_Map_Refs_Uniq_X + Map_NbpixX * TAB_Map_Refs_Uniq_Y : refID.Add(uniq)
            End Select
            ' The exclusion mask is rebuilt and Mappings___precmp_GND_HREBSD is rerun only when
            ' TAB_Res_PlotOpt_Exclu_Update is True, and always before any pixel value is read.
            If TAB_Res_PlotOpt_Exclu_Update = True Then
                ' Pix_Exclu is the shared mask, passed ByRef so it can be replaced. As a side
                ' effect, the misorientation, equivalent strain and equivalent stress maps whose
                ' filters are on are converted to the display units before the comparison.
                TAB_Res___set_Exclusion_Mask(Pix_Exclu)
                ' Runs after the mask is rebuilt, the same order TAB_Res___precmp_All_Maps uses.
                Mappings___precmp_GND_HREBSD()
            End If

            'Preparing header
            Dim unit_Wij As String = "[-]" : If TAB_Res_Unit_Wij <> "" Then unit_Wij = " [" & TAB_Res_Unit_Wij & "]"
            ' The fallback "[-]" has no leading space, unlike a named unit. With TAB_Res_Unit_Eij
            ' = "%", the header reads "e11 in CS1 [%]". With an empty unit, it reads "e11 in
            ' CS1[-]".
            Dim unit_Eij As String = "[-]" : If TAB_Res_Unit_Eij <> "" Then unit_Eij = " [" & TAB_Res_Unit_Eij & "]"
            ' The stress and GND units have no empty-string fallback, so an empty unit gives a
            ' label ending in " []".
            Dim unit_Sij As String = " [" & TAB_Res_Unit_Sij & "]"
            Dim unit_GND As String = " [" & TAB_Res_Unit_GND & "]"
            ' Starts empty and is replaced on the next line by the seven fixed columns, to which
            ' each enabled group then appends.
            Dim header As String = ""
            ' The column order and count here must match the order in which values are appended to
            ' each line below. Each flag adds the same number of header columns as data columns,
            ' and the first seven columns are always present.
            header = "X" & vbTab & "Y" & vbTab & "Grain ID" & vbTab & "Is the reference" & vbTab & "phi1 [-]" & vbTab & "phi [-]" & vbTab & "phi2 [-]"
            ' Column counts per flag are 3 for each rotation frame, 6 for each strain or stress
            ' frame, 5 for each GND total or Kappa frame, 3 for each curl frame and 2 for the
            ' norms. A reader that splits rows on tabs therefore finds the same count on every
            ' row.
            If TAB_Res_Plot_Wij_____CS1 = True Then header = header & vbTab & "w32 in CS1" & unit_Wij & vbTab & "w13 in CS1" & unit_Wij & vbTab & "w12 in CS1" & unit_Wij
            If TAB_Res_Plot_Wij_____CSc = True Then header = header & vbTab & "w32 in CSc" & unit_Wij & vbTab & "w13 in CSc" & unit_Wij & vbTab & "w12 in CSc" & unit_Wij
            If TAB_Res_Plot_Wij_____CS2 = True Then header = header & vbTab & "w32 in CS2" & unit_Wij & vbTab & "w13 in CS2" & unit_Wij & vbTab & "w12 in CS2" & unit_Wij
            ' Misorientation is labelled with the rotation unit, and its data is converted with
            ' TAB_Res_Unit_Wij in the loop, so label and value share one unit.
            If TAB_Res_Plot_Deso_______ = True Then header = header & vbTab & "Disor." & unit_Wij
            If TAB_Res_Plot_Eij_____CS1 = True Then header = header & vbTab & "e11 in CS1" & unit_Eij & vbTab & "e12 in CS1" & unit_Eij & vbTab & "e13 in CS1" & unit_Eij & vbTab & "e22 in CS1" & unit_Eij & vbTab & "e23 in CS1" & unit_Eij & vbTab & "e33 in CS1" & unit_Eij
            If TAB_Res_Plot_Eij_____CSc = True Then header = header & vbTab & "e11 in CSc" & unit_Eij & vbTab & "e12 in CSc" & unit_Eij & vbTab & "e13 in CSc" & unit_Eij & vbTab & "e22 in CSc" & unit_Eij & vbTab & "e23 in CSc" & unit_Eij & vbTab & "e33 in CSc" & unit_Eij
            If TAB_Res_Plot_Eij_____CS2 = True Then header = header & vbTab & "e11 in CS2" & unit_Eij & vbTab & "e12 in CS2" & unit_Eij & vbTab & "e13 in CS2" & unit_Eij & vbTab & "e22 in CS2" & unit_Eij & vbTab & "e23 in CS2" & unit_Eij & vbTab & "e33 in CS2" & unit_Eij
            ' The von Mises strain is labelled with the strain unit, matching the TAB_Res_Unit_Eij
            ' conversion applied to Map___EVM__________ in the loop.
            If TAB_Res_Plot_EeqVM______ = True Then header = header & vbTab & "EeqVM" & unit_Eij
            If TAB_Res_Plot_Sij_____CS1 = True Then header = header & vbTab & "S11 in CS1" & unit_Sij & vbTab & "S12 in CS1" & unit_Sij & vbTab & "S13 in CS1" & unit_Sij & vbTab & "S22 in CS1" & unit_Sij & vbTab & "S23 in CS1" & unit_Sij & vbTab & "S33 in CS1" & unit_Sij
            If TAB_Res_Plot_Sij_____CSc = True Then header = header & vbTab & "S11 in CSc" & unit_Sij & vbTab & "S12 in CSc" & unit_Sij & vbTab & "S13 in CSc" & unit_Sij & vbTab & "S22 in CSc" & unit_Sij & vbTab & "S23 in CSc" & unit_Sij & vbTab & "S33 in CSc" & unit_Sij
            If TAB_Res_Plot_Sij_____CS2 = True Then header = header & vbTab & "S11 in CS2" & unit_Sij & vbTab & "S12 in CS2" & unit_Sij & vbTab & "S13 in CS2" & unit_Sij & vbTab & "S22 in CS2" & unit_Sij & vbTab & "S23 in CS2" & unit_Sij & vbTab & "S33 in CS2" & unit_Sij
            ' The von Mises stress column carries the stress unit, the same TAB_Res_Unit_Sij
            ' passed when Map___SVM__________ is converted in the loop.
            If TAB_Res_Plot_SeqVM______ = True Then header = header & vbTab & "SeqVM" & unit_Sij
            ' This column is labelled with the stress unit, but every row writes "/" in it.
            If TAB_Res_Plot_Shydrostat_ = True Then header = header & vbTab & "Shydro" & unit_Sij
            ' No unit is added here, while TAB_Res___precmp_All_Maps sets the energy density map's
            ' unite field to "J".
            If TAB_Res_Plot_EnergyDensi = True Then header = header & vbTab & "Energy Density"
            If TAB_Res_Plot_GND_____CS1 = True Then header = header & vbTab & "a12 total in CS1" & unit_GND & vbTab & "a21 total in CS1" & unit_GND & vbTab & "a13 total in CS1" & unit_GND & vbTab & "a23 total in CS1" & unit_GND & vbTab & "a33 total in CS1" & unit_GND
            If TAB_Res_Plot_GND_____CSc = True Then header = header & vbTab & "a12 total in CSc" & unit_GND & vbTab & "a21 total in CSc" & unit_GND & vbTab & "a13 total in CSc" & unit_GND & vbTab & "a23 total in CSc" & unit_GND & vbTab & "a33 total in CSc" & unit_GND
            If TAB_Res_Plot_GNDcurv_CS1 = True Then header = header & vbTab & "a12 Kappa in CS1" & unit_GND & vbTab & "a21 Kappa in CS1" & unit_GND & vbTab & "a13 Kappa in CS1" & unit_GND & vbTab & "a23 Kappa in CS1" & unit_GND & vbTab & "a33 Kappa in CS1" & unit_GND
            If TAB_Res_Plot_GNDcurv_CSc = True Then header = header & vbTab & "a12 Kappa in CSc" & unit_GND & vbTab & "a21 Kappa in CSc" & unit_GND & vbTab & "a13 Kappa in CSc" & unit_GND & vbTab & "a23 Kappa in CSc" & unit_GND & vbTab & "a33 Kappa in CSc" & unit_GND
            If TAB_Res_Plot_GNDcurl_CS1 = True Then header = header & vbTab & "a13 curlE in CS1" & unit_GND & vbTab & "a23 curlE in CS1" & unit_GND & vbTab & "a33 curlE in CS1" & unit_GND
            If TAB_Res_Plot_GNDcurl_CSc = True Then header = header & vbTab & "a13 curlE in CSc" & unit_GND & vbTab & "a23 curlE in CSc" & unit_GND & vbTab & "a33 curlE in CSc" & unit_GND
            ' Two columns follow, the total norm and then the Kappa-only norm, in that order on
            ' each row.
            If TAB_Res_Plot_GNDnorm____ = True Then header = header & vbTab & "a_norm (total)" & unit_GND & vbTab & "a_norm (Kappa only)" & unit_GND
            ' The iteration count is written raw, with no unit label and no conversion.
            If TAB_Res_Plot_ICGN_NbIter = True Then header = header & vbTab & "Nb of Iterations"
            ' Each residual flag adds a pair of columns, the average first and the standard
            ' deviation second. The initial pair comes from the IG maps and the final pair from
            ' the SR maps.
            If TAB_Res_Plot_ICGN_RsdIni = True Then header = header & vbTab & "Initial Residuals Avrg" & vbTab & "Initial Residuals StdDev"
            If TAB_Res_Plot_ICGN_RsdFin = True Then header = header & vbTab & "Final Residuals Avrg" & vbTab & "Final Residuals StdDev"
            ' The indexing-derived groups follow every cross-correlation group, so turning them on
            ' appends columns at the end without shifting earlier ones.
            If TAB_Res_Plot_Wij_IND_CS1 = True Then header = header & vbTab & "w32 indexing in CS1" & unit_Wij & vbTab & "w13 indexing in CS1" & unit_Wij & vbTab & "w12 indexing in CS1" & unit_Wij
            If TAB_Res_Plot_Deso_IND___ = True Then header = header & vbTab & "Disor. indexing" & unit_Wij
            If TAB_Res_Plot_GND_IND_CS1 = True Then header = header & vbTab & "a12 indexing in CS1" & unit_GND & vbTab & "a21 indexing in CS1" & unit_GND & vbTab & "a13 indexing in CS1" & unit_GND & vbTab & "a23 indexing in CS1" & unit_GND & vbTab & "a33 indexing in CS1" & unit_GND
            If TAB_Res_Plot_GNDnorm_IND = True Then header = header & vbTab & "a_norm indexing" & unit_GND

            'Export
            Dim id, refresult As Integer
            ' Progress is started before the file is opened, and fin_PGB closes it only after the
            ' last row.
            debut_PGB("Exporting results", 0, 0)
            ' The path is rebuilt from the folder and the name without extension, so the file
            ' always ends in ".txt".
            writer = New IO.StreamWriter(SaveFileInfo.folder & SaveFileInfo.filename_sans_ext & ".txt")

            ' The StreamWriter(path) constructor overwrites any existing file at that path and
            ' uses UTF-8 encoding. The header is the first line, and data rows follow.
            writer.WriteLine(header)
            ' Starts at -1 so that the first pixel gets index 0, matching the linear indices
            ' stored in refID.
            Dim count As Integer = -1
            ' This is the last value count reaches, so the progress bar ends exactly at total on
            ' the final pixel.
            Dim total As Integer = Map_NbpixY * Map_NbpixX - 1
            ' Rows come out with X varying fastest. With Map_NbpixX = 100, pixel (3, 2) has count
            ' 203 and is the 204th data row, just after the header.
            For j = 0 To Map_NbpixY - 1
                For i = 0 To Map_NbpixX - 1
                    ' Reset for each pixel, so a row never carries values from the previous pixel.
                    Dim line As String = ""
                    ' Incremented before any use, so the value compared with refID and the value
                    ' sent to the progress bar are the same for this pixel.
                    count += 1
                    ' Pix_GrainID and every result map are indexed (i, j), with i along X, which
                    ' is the same order used to build refID.
                    id = Pix_GrainID(i, j)
                    ' refID(id) throws when a grain ID has no entry, or when TAB_Map_Refs_Method
                    ' matched no case and refID is empty. Either way the Catch below shows the
                    ' generic error message.
                    uniq = refID(id)
                    ' A pixel is flagged as its grain's reference only when its running index
                    ' equals the index stored for its grain ID. This holds only while j is the
                    ' outer loop and i the inner one, so that count runs X + Map_NbpixX * Y.
                    ' Swapping the loops would flag different pixels.
                    refresult = 0 : If uniq = count Then refresult = 1
                    ' ToString uses the current culture, so the decimal separator in the file
                    ' follows the system locale. The phi columns are written as read from lo_EBSD,
                    ' with no unit conversion.
                    line = i.ToString & vbTab & j.ToString & vbTab & id.ToString & vbTab & refresult.ToString & vbTab & lo_EBSD.Phi1(i, j).ToString & vbTab & lo_EBSD.Phi0(i, j).ToString & vbTab & lo_EBSD.Phi2(i, j).ToString
                    ' The seven fixed columns are in place at this point, and each enabled block
                    ' below appends its values in the same order its header group was appended.
                    If TAB_Res_Plot_Wij_____CS1 = True Then
                        ' The conversion calls run for every pixel, each time just before that
                        ' map's value at (i, j) is read.
                        Mappings___convert_angles(Map___W32_______CS1, TAB_Res_Unit_Wij)
                        Mappings___convert_angles(Map___W13_______CS1, TAB_Res_Unit_Wij)
                        Mappings___convert_angles(Map___W21_______CS1, TAB_Res_Unit_Wij)
                        ' The three values follow the header's rotation columns in order: the W32,
                        ' W13 and W21 maps.
                        line = line & vbTab & Map___W32_______CS1.lesdonneesdelamap(i, j).ToString & vbTab & Map___W13_______CS1.lesdonneesdelamap(i, j).ToString & vbTab & Map___W21_______CS1.lesdonneesdelamap(i, j).ToString
                    End If
                    If TAB_Res_Plot_Wij_____CSc = True Then
                        Mappings___convert_angles(Map___W32_______CSc, TAB_Res_Unit_Wij)
                        Mappings___convert_angles(Map___W13_______CSc, TAB_Res_Unit_Wij)
                        Mappings___convert_angles(Map___W21_______CSc, TAB_Res_Unit_Wij)
                        line = line & vbTab & Map___W32_______CSc.lesdonneesdelamap(i, j).ToString & vbTab & Map___W13_______CSc.lesdonneesdelamap(i, j).ToString & vbTab & Map___W21_______CSc.lesdonneesdelamap(i, j).ToString
                    End If
                    If TAB_Res_Plot_Wij_____CS2 = True Then
                        Mappings___convert_angles(Map___W32_______CS2, TAB_Res_Unit_Wij)
                        Mappings___convert_angles(Map___W13_______CS2, TAB_Res_Unit_Wij)
                        Mappings___convert_angles(Map___W21_______CS2, TAB_Res_Unit_Wij)
                        line = line & vbTab & Map___W32_______CS2.lesdonneesdelamap(i, j).ToString & vbTab & Map___W13_______CS2.lesdonneesdelamap(i, j).ToString & vbTab & Map___W21_______CS2.lesdonneesdelamap(i, j).ToString
                    End If
                    ' Map___Deso_________ is the array that TAB_Res___precmp_All_Maps fills from
                    ' the three CS1 rotation maps, and it is also the array the misorientation
                    ' exclusion filter compares.
                    If TAB_Res_Plot_Deso_______ = True Then
                        Mappings___convert_angles(Map___Deso_________, TAB_Res_Unit_Wij)
                        line = line & vbTab & Map___Deso_________.lesdonneesdelamap(i, j).ToString
                    End If
                    ' Six values in header order: E11, E12, E13, E22, E23, E33. Each map is
                    ' converted with TAB_Res_Unit_Eij before its value is read.
                    If TAB_Res_Plot_Eij_____CS1 = True Then
                        Mappings___convert_strains(Map___E11_______CS1, TAB_Res_Unit_Eij)
                        Mappings___convert_strains(Map___E12_______CS1, TAB_Res_Unit_Eij)
                        Mappings___convert_strains(Map___E13_______CS1, TAB_Res_Unit_Eij)
                        Mappings___convert_strains(Map___E22_______CS1, TAB_Res_Unit_Eij)
                        Mappings___convert_strains(Map___E23_______CS1, TAB_Res_Unit_Eij)
                        Mappings___convert_strains(Map___E33_______CS1, TAB_Res_Unit_Eij)
                        line = line & vbTab & Map___E11_______CS1.lesdonneesdelamap(i, j).ToString & vbTab & Map___E12_______CS1.lesdonneesdelamap(i, j).ToString & vbTab & Map___E13_______CS1.lesdonneesdelamap(i, j).ToString & vbTab & Map___E22_______CS1.lesdonneesdelamap(i, j).ToString & vbTab & Map___E23_______CS1.lesdonneesdelamap(i, j).ToString & vbTab & Map___E33_______CS1.lesdonneesdelamap(i, j).ToString
                    End If
                    If TAB_Res_Plot_Eij_____CSc = True Then
                        Mappings___convert_strains(Map___E11_______CSc, TAB_Res_Unit_Eij)
                        Mappings___convert_strains(Map___E12_______CSc, TAB_Res_Unit_Eij)
                        Mappings___convert_strains(Map___E13_______CSc, TAB_Res_Unit_Eij)
                        Mappings___convert_strains(Map___E22_______CSc, TAB_Res_Unit_Eij)
                        Mappings___convert_strains(Map___E23_______CSc, TAB_Res_Unit_Eij)
                        Mappings___convert_strains(Map___E33_______CSc, TAB_Res_Unit_Eij)
                        line = line & vbTab & Map___E11_______CSc.lesdonneesdelamap(i, j).ToString & vbTab & Map___E12_______CSc.lesdonneesdelamap(i, j).ToString & vbTab & Map___E13_______CSc.lesdonneesdelamap(i, j).ToString & vbTab & Map___E22_______CSc.lesdonneesdelamap(i, j).ToString & vbTab & Map___E23_______CSc.lesdonneesdelamap(i, j).ToString & vbTab & Map___E33_______CSc.lesdonneesdelamap(i, j).ToString
                    End If
                    If TAB_Res_Plot_Eij_____CS2 = True Then
                        Mappings___convert_strains(Map___E11_______CS2, TAB_Res_Unit_Eij)
                        Mappings___convert_strains(Map___E12_______CS2, TAB_Res_Unit_Eij)
                        Mappings___convert_strains(Map___E13_______CS2, TAB_Res_Unit_Eij)
                        Mappings___convert_strains(Map___E22_______CS2, TAB_Res_Unit_Eij)
                        Mappings___convert_strains(Map___E23_______CS2, TAB_Res_Unit_Eij)
                        Mappings___convert_strains(Map___E33_______CS2, TAB_Res_Unit_Eij)
                        line = line & vbTab & Map___E11_______CS2.lesdonneesdelamap(i, j).ToString & vbTab & Map___E12_______CS2.lesdonneesdelamap(i, j).ToString & vbTab & Map___E13_______CS2.lesdonneesdelamap(i, j).ToString & vbTab & Map___E22_______CS2.lesdonneesdelamap(i, j).ToString & vbTab & Map___E23_______CS2.lesdonneesdelamap(i, j).ToString & vbTab & Map___E33_______CS2.lesdonneesdelamap(i, j).ToString
                    End If
                    ' Map___EVM__________ is the array built from the six CS1 strain maps in
                    ' TAB_Res___precmp_All_Maps, and it is also the one the strain exclusion
                    ' filter compares.
                    If TAB_Res_Plot_EeqVM______ = True Then
                        Mappings___convert_strains(Map___EVM__________, TAB_Res_Unit_Eij)
                        line = line & vbTab & Map___EVM__________.lesdonneesdelamap(i, j).ToString
                    End If

                    If TAB_Res_Plot_Sij_____CS1 = True Then
                        ' Stress maps also go through Mappings___convert_strains, but with
                        ' TAB_Res_Unit_Sij, the same unit that labels the S columns in the header.
                        Mappings___convert_strains(Map___S11_______CS1, TAB_Res_Unit_Sij)
                        Mappings___convert_strains(Map___S12_______CS1, TAB_Res_Unit_Sij)
                        Mappings___convert_strains(Map___S13_______CS1, TAB_Res_Unit_Sij)
                        Mappings___convert_strains(Map___S22_______CS1, TAB_Res_Unit_Sij)
                        Mappings___convert_strains(Map___S23_______CS1, TAB_Res_Unit_Sij)
                        Mappings___convert_strains(Map___S33_______CS1, TAB_Res_Unit_Sij)
                        line = line & vbTab & Map___S11_______CS1.lesdonneesdelamap(i, j).ToString & vbTab & Map___S12_______CS1.lesdonneesdelamap(i, j).ToString & vbTab & Map___S13_______CS1.lesdonneesdelamap(i, j).ToString & vbTab & Map___S22_______CS1.lesdonneesdelamap(i, j).ToString & vbTab & Map___S23_______CS1.lesdonneesdelamap(i, j).ToString & vbTab & Map___S33_______CS1.lesdonneesdelamap(i, j).ToString
                    End If
                    If TAB_Res_Plot_Sij_____CSc = True Then
                        Mappings___convert_strains(Map___S11_______CSc, TAB_Res_Unit_Sij)
                        Mappings___convert_strains(Map___S12_______CSc, TAB_Res_Unit_Sij)
                        Mappings___convert_strains(Map___S13_______CSc, TAB_Res_Unit_Sij)
                        Mappings___convert_strains(Map___S22_______CSc, TAB_Res_Unit_Sij)
                        Mappings___convert_strains(Map___S23_______CSc, TAB_Res_Unit_Sij)
                        Mappings___convert_strains(Map___S33_______CSc, TAB_Res_Unit_Sij)
                        line = line & vbTab & Map___S11_______CSc.lesdonneesdelamap(i, j).ToString & vbTab & Map___S12_______CSc.lesdonneesdelamap(i, j).ToString & vbTab & Map___S13_______CSc.lesdonneesdelamap(i, j).ToString & vbTab & Map___S22_______CSc.lesdonneesdelamap(i, j).ToString & vbTab & Map___S23_______CSc.lesdonneesdelamap(i, j).ToString & vbTab & Map___S33_______CSc.lesdonneesdelamap(i, j).ToString
                    End If
                    If TAB_Res_Plot_Sij_____CS2 = True Then
                        Mappings___convert_strains(Map___S11_______CS2, TAB_Res_Unit_Sij)
                        Mappings___convert_strains(Map___S12_______CS2, TAB_Res_Unit_Sij)
                        Mappings___convert_strains(Map___S13_______CS2, TAB_Res_Unit_Sij)
                        Mappings___convert_strains(Map___S22_______CS2, TAB_Res_Unit_Sij)
                        Mappings___convert_strains(Map___S23_______CS2, TAB_Res_Unit_Sij)
                        Mappings___convert_strains(Map___S33_______CS2, TAB_Res_Unit_Sij)
                        line = line & vbTab & Map___S11_______CS2.lesdonneesdelamap(i, j).ToString & vbTab & Map___S12_______CS2.lesdonneesdelamap(i, j).ToString & vbTab & Map___S13_______CS2.lesdonneesdelamap(i, j).ToString & vbTab & Map___S22_______CS2.lesdonneesdelamap(i, j).ToString & vbTab & Map___S23_______CS2.lesdonneesdelamap(i, j).ToString & vbTab & Map___S33_______CS2.lesdonneesdelamap(i, j).ToString
                    End If
                    ' Map___SVM__________ is the array TAB_Res___precmp_All_Maps builds from the
                    ' six CS1 stress maps, and it is the one the stress exclusion filter compares.
                    If TAB_Res_Plot_SeqVM______ = True Then
                        Mappings___convert_strains(Map___SVM__________, TAB_Res_Unit_Sij)
                        line = line & vbTab & Map___SVM__________.lesdonneesdelamap(i, j).ToString
                    End If
                    ' A "/" is written so the Shydro header column still gets a cell on every row,
                    ' keeping later columns aligned.
                    If TAB_Res_Plot_Shydrostat_ = True Then line = line & vbTab & "/"
                    ' Energy density is written without any conversion call, and its header
                    ' carries no unit.
                    If TAB_Res_Plot_EnergyDensi = True Then line = line & vbTab & Map___EnergyDensity.lesdonneesdelamap(i, j).ToString
                    ' Five values, a12, a21, a13, a23 and a33, each converted with
                    ' TAB_Res_Unit_GND, which is also the unit shown in their headers.
                    If TAB_Res_Plot_GND_____CS1 = True Then
                        Mappings___convert_GND(Map__a12_Total__CS1, TAB_Res_Unit_GND)
                        Mappings___convert_GND(Map__a21_Total__CS1, TAB_Res_Unit_GND)
                        Mappings___convert_GND(Map__a13_Total__CS1, TAB_Res_Unit_GND)
                        Mappings___convert_GND(Map__a23_Total__CS1, TAB_Res_Unit_GND)
                        Mappings___convert_GND(Map__a33_Total__CS1, TAB_Res_Unit_GND)
                        line = line & vbTab & Map__a12_Total__CS1.lesdonneesdelamap(i, j).ToString & vbTab & Map__a21_Total__CS1.lesdonneesdelamap(i, j).ToString & vbTab & Map__a13_Total__CS1.lesdonneesdelamap(i, j).ToString & vbTab & Map__a23_Total__CS1.lesdonneesdelamap(i, j).ToString & vbTab & Map__a33_Total__CS1.lesdonneesdelamap(i, j).ToString
                    End If
                    If TAB_Res_Plot_GND_____CSc = True Then
                        Mappings___convert_GND(Map__a12_Total__CSc, TAB_Res_Unit_GND)
                        Mappings___convert_GND(Map__a21_Total__CSc, TAB_Res_Unit_GND)
                        Mappings___convert_GND(Map__a13_Total__CSc, TAB_Res_Unit_GND)
                        Mappings___convert_GND(Map__a23_Total__CSc, TAB_Res_Unit_GND)
                        Mappings___convert_GND(Map__a33_Total__CSc, TAB_Res_Unit_GND)
                        line = line & vbTab & Map__a12_Total__CSc.lesdonneesdelamap(i, j).ToString & vbTab & Map__a21_Total__CSc.lesdonneesdelamap(i, j).ToString & vbTab & Map__a13_Total__CSc.lesdonneesdelamap(i, j).ToString & vbTab & Map__a23_Total__CSc.lesdonneesdelamap(i, j).ToString & vbTab & Map__a33_Total__CSc.lesdonneesdelamap(i, j).ToString
                    End If
                    If TAB_Res_Plot_GNDcurv_CS1 = True Then
                        Mappings___convert_GND(Map__a12_Kappa__CS1, TAB_Res_Unit_GND)
                        Mappings___convert_GND(Map__a21_Kappa__CS1, TAB_Res_Unit_GND)
                        Mappings___convert_GND(Map__a13_Kappa__CS1, TAB_Res_Unit_GND)
                        Mappings___convert_GND(Map__a23_Kappa__CS1, TAB_Res_Unit_GND)
                        Mappings___convert_GND(Map__a33_Kappa__CS1, TAB_Res_Unit_GND)
                        line = line & vbTab & Map__a12_Kappa__CS1.lesdonneesdelamap(i, j).ToString & vbTab & Map__a21_Kappa__CS1.lesdonneesdelamap(i, j).ToString & vbTab & Map__a13_Kappa__CS1.lesdonneesdelamap(i, j).ToString & vbTab & Map__a23_Kappa__CS1.lesdonneesdelamap(i, j).ToString & vbTab & Map__a33_Kappa__CS1.lesdonneesdelamap(i, j).ToString
                    End If
                    If TAB_Res_Plot_GNDcurv_CSc = True Then
                        Mappings___convert_GND(Map__a12_Kappa__CSc, TAB_Res_Unit_GND)
                        Mappings___convert_GND(Map__a21_Kappa__CSc, TAB_Res_Unit_GND)
                        Mappings___convert_GND(Map__a13_Kappa__CSc, TAB_Res_Unit_GND)
                        Mappings___convert_GND(Map__a23_Kappa__CSc, TAB_Res_Unit_GND)
                        Mappings___convert_GND(Map__a33_Kappa__CSc, TAB_Res_Unit_GND)
                        line = line & vbTab & Map__a12_Kappa__CSc.lesdonneesdelamap(i, j).ToString & vbTab & Map__a21_Kappa__CSc.lesdonneesdelamap(i, j).ToString & vbTab & Map__a13_Kappa__CSc.lesdonneesdelamap(i, j).ToString & vbTab & Map__a23_Kappa__CSc.lesdonneesdelamap(i, j).ToString & vbTab & Map__a33_Kappa__CSc.lesdonneesdelamap(i, j).ToString
                    End If
                    ' The curl groups carry only three components, a13, a23 and a33, matching
                    ' their three header columns.
                    If TAB_Res_Plot_GNDcurl_CS1 = True Then
                        Mappings___convert_GND(Map__a13_CurlE__CS1, TAB_Res_Unit_GND)
                        Mappings___convert_GND(Map__a23_CurlE__CS1, TAB_Res_Unit_GND)
                        Mappings___convert_GND(Map__a33_CurlE__CS1, TAB_Res_Unit_GND)
                        line = line & vbTab & Map__a13_CurlE__CS1.lesdonneesdelamap(i, j).ToString & vbTab & Map__a23_CurlE__CS1.lesdonneesdelamap(i, j).ToString & vbTab & Map__a33_CurlE__CS1.lesdonneesdelamap(i, j).ToString
                    End If
                    If TAB_Res_Plot_GNDcurl_CSc = True Then
                        Mappings___convert_GND(Map__a13_CurlE__CSc, TAB_Res_Unit_GND)
                        Mappings___convert_GND(Map__a23_CurlE__CSc, TAB_Res_Unit_GND)
                        Mappings___convert_GND(Map__a33_CurlE__CSc, TAB_Res_Unit_GND)
                        line = line & vbTab & Map__a13_CurlE__CSc.lesdonneesdelamap(i, j).ToString & vbTab & Map__a23_CurlE__CSc.lesdonneesdelamap(i, j).ToString & vbTab & Map__a33_CurlE__CSc.lesdonneesdelamap(i, j).ToString
                    End If
                    ' The total norm is written before the Kappa norm, the same order as their
                    ' header columns.
                    If TAB_Res_Plot_GNDnorm____ = True Then
                        Mappings___convert_GND(Map__anorm_Total___, TAB_Res_Unit_GND)
                        Mappings___convert_GND(Map__anorm_Kappa___, TAB_Res_Unit_GND)
                        line = line & vbTab & Map__anorm_Total___.lesdonneesdelamap(i, j).ToString & vbTab & Map__anorm_Kappa___.lesdonneesdelamap(i, j).ToString
                    End If
                    ' Map__ICGN_SR_NbIter is also the map the iteration exclusion filter compares
                    ' against TAB_Res_PlotOpt_Exclu_Iter_Thr. It is written here with no
                    ' conversion.
                    If TAB_Res_Plot_ICGN_NbIter = True Then line = line & vbTab & Map__ICGN_SR_NbIter.lesdonneesdelamap(i, j).ToString
                    ' The average is written before the standard deviation, matching the header
                    ' pair. No conversion is applied.
                    If TAB_Res_Plot_ICGN_RsdIni = True Then line = line & vbTab & Map__ICGN_IG_RsdAvg.lesdonneesdelamap(i, j).ToString & vbTab & Map__ICGN_IG_RsdDev.lesdonneesdelamap(i, j).ToString
                    If TAB_Res_Plot_ICGN_RsdFin = True Then line = line & vbTab & Map__ICGN_SR_RsdAvg.lesdonneesdelamap(i, j).ToString & vbTab & Map__ICGN_SR_RsdDev.lesdonneesdelamap(i, j).ToString
                    ' The indexing rotations use the rotation unit, like the cross-correlation
                    ' ones, so both sets of columns can be compared directly.
                    If TAB_Res_Plot_Wij_IND_CS1 = True Then
                        Mappings___convert_angles(Map___W32_Index_CS1, TAB_Res_Unit_Wij)
                        Mappings___convert_angles(Map___W13_Index_CS1, TAB_Res_Unit_Wij)
                        Mappings___convert_angles(Map___W21_Index_CS1, TAB_Res_Unit_Wij)
                        line = line & vbTab & Map___W32_Index_CS1.lesdonneesdelamap(i, j).ToString & vbTab & Map___W13_Index_CS1.lesdonneesdelamap(i, j).ToString & vbTab & Map___W21_Index_CS1.lesdonneesdelamap(i, j).ToString
                    End If
                    If TAB_Res_Plot_Deso_IND___ = True Then
                        Mappings___convert_angles(Map___Deso_Indexing, TAB_Res_Unit_Wij)
                        line = line & vbTab & Map___Deso_Indexing.lesdonneesdelamap(i, j).ToString
                    End If
                    ' Five indexing GND components, in the same a12, a21, a13, a23, a33 order as
                    ' the other GND groups.
                    If TAB_Res_Plot_GND_IND_CS1 = True Then
                        Mappings___convert_GND(Map__a12_Index__CS1, TAB_Res_Unit_GND)
                        Mappings___convert_GND(Map__a21_Index__CS1, TAB_Res_Unit_GND)
                        Mappings___convert_GND(Map__a13_Index__CS1, TAB_Res_Unit_GND)
                        Mappings___convert_GND(Map__a23_Index__CS1, TAB_Res_Unit_GND)
                        Mappings___convert_GND(Map__a33_Index__CS1, TAB_Res_Unit_GND)
                        line = line & vbTab & Map__a12_Index__CS1.lesdonneesdelamap(i, j).ToString & vbTab & Map__a21_Index__CS1.lesdonneesdelamap(i, j).ToString & vbTab & Map__a13_Index__CS1.lesdonneesdelamap(i, j).ToString & vbTab & Map__a23_Index__CS1.lesdonneesdelamap(i, j).ToString & vbTab & Map__a33_Index__CS1.lesdonneesdelamap(i, j).ToString
                    End If
                    If TAB_Res_Plot_GNDnorm_IND = True Then
                        Mappings___convert_GND(Map__anorm_Indexing, TAB_Res_Unit_GND)
                        line = line & vbTab & Map__anorm_Indexing.lesdonneesdelamap(i, j).ToString
                    End If
                    ' Every row gets the seven fixed cells plus one cell per enabled header
                    ' column, so the column count matches the header.
                    writer.WriteLine(line)
                    ' Progress advances once per written row, from 0 up to total.
                    active_PGB(count, total, 0, 0)
                Next
            Next
            ' Closing flushes any buffered rows to disk, so the file holds all its data only once
            ' this call returns.
            writer.Close()
            fin_PGB()

        Catch ex As Exception
            ' Any exception raised in the block ends here with a single generic message.
            If writer IsNot Nothing Then writer.Close()
            ' ex is not used, so the message says nothing of which step failed.
            MsgBox___Fail_OK("EXPORT RESULTS: An error occured.")
        End Try

    End Sub

    ''' <summary>
    ''' The report name is taken from TORVATRO_File_Info at the moment of the call, so it follows
    ''' whichever file is loaded then.
    ''' </summary>
    Private Sub TAB_Exp___Initialise_GV()
        ' The default report name puts "REPORT_" before the TORVATRO file name without extension; for
        ' example, "sample" gives "REPORT_sample". PDF and images are on by default, Word and zip
        ' are off.
        TAB_Exp_RPT_Name = "REPORT_" & TORVATRO_File_Info.filename_sans_ext
        TAB_Exp_RPT_Pdf = True
        TAB_Exp_RPT_Wrd = False
        TAB_Exp_RPT_Img = True
        TAB_Exp_RPT_Zip = False
    End Sub

    ''' <summary>
    ''' All of the refreshing is delegated to TAB_Exp___Update_GUI___RPT.
    ''' </summary>
    Private Sub TAB_Exp___Update_GUI()
        ' Only the report section of the export tab is refreshed.
        TAB_Exp___Update_GUI___RPT()
    End Sub

End Class
