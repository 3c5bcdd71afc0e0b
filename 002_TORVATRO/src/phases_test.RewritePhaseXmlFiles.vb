' Rebuilds phase description files: a button handler gathers the XML files under the application's
' phases folder, reads each into a Structure_Phase through phase_from_fichier_xml, and writes a
' fresh XML file for it into a fixed output folder. Control runs in two passes. The first builds
' two parallel arrays holding the output name and the source path of each kept file. The second
' reads and writes one file per index. Each written file holds general data, crystallographic
' data, an optional block of property tensors, and a fixed list of diffraction plane families
' chosen by crystal system. A small vecteur structure adds normalization and a colinearity test
' for three-component Single vectors.
Imports System.IO
Imports System.Windows.Controls.Primitives.TextBoxBase
Imports Accord.Math

Partial Public Class phases_test
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole conversion on the UI thread when the button is clicked. Nothing is returned
    ''' or displayed, so the only result is the set of files written. Any exception from listing,
    ''' reading or writing stops the batch at that point.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click


        Dim fich_u As New List(Of Structure_Phase)
        ' récupération des phases
        Dim fileList() As String

        ' Searches the folder and all of its subfolders. The pattern has a three-letter extension,
        ' so .NET also matches longer extensions that begin with "xml". A missing phases folder
        ' makes GetFiles throw before anything is written.
        fileList = System.IO.Directory.GetFiles(mypath + "\phases", "*.xml", System.IO.SearchOption.AllDirectories)


        Dim uniqueFileList = fileList.Distinct()

        ' An upper bound of -1 gives arrays of length zero, so both start empty and grow only as
        ' files are kept.
        Dim xfild_n(-1), xfild_u(-1) As String
        ' Counts the kept files and keeps xfild_n and xfild_u the same length, so index i in one
        ' array matches index i in the other.
        Dim p As Integer = 0

        For Each xmlfile In fileList
            ' The test looks at the full path, not just the file name, so every file inside a
            ' folder with this name is skipped too. Skipped files are simply not added.
            If xmlfile.IndexOf("0000_MATERIAL_FILE_EXAMPLE") >= 0 Then

            Else
                p = p + 1
                ' Each kept file grows both arrays by one slot. Preserve keeps earlier entries, so
                ' after three kept files p is 3 and both arrays run from 0 to 2.
                ReDim Preserve xfild_n(p - 1)
                ReDim Preserve xfild_u(p - 1)
                ' Path.GetFileNameWithoutExtension strips both the folder and the extension, so a
                ' file in any subfolder gives only its bare name.
                xfild_n(p - 1) = Path.GetFileNameWithoutExtension(xmlfile)
                ' Drops the "TORVATRO_" prefix of the base name, so "TORVATRO_Fe_alpha" is written as
                ' TORVATRO_Fe_alpha.xml. A name shorter than nine characters makes Substring throw.
                xfild_n(p - 1) = xfild_n(p - 1).Substring(9, xfild_n(p - 1).Length - 9)
                ' The full source path is kept so the reader can open the file wherever it sits in
                ' the folder tree.
                xfild_u(p - 1) = xmlfile


            End If

        Next
        ' These category counters are members of the form declared outside this handler. They are
        ' set to zero before the files are read again.
        nb_metals = 0
        nb_steels = 0
        nb_oxides = 0
        nb_hidrid = 0

        nb_minera = 0
        nb_nuclea = 0
        nb_rares = 0

        ' If no file was kept, the arrays are empty and the loop does not run.
        For xm = 0 To xfild_u.Length - 1
            Dim PHO As New Structure_Phase
            ' The instance created on the line above is replaced by the one this call returns. The
            ' second argument is passed as it stands.
            PHO = phase_from_fichier_xml(xfild_u(xm), 3)
            ' The output path is built from the trimmed name alone and drops the subfolder, so two
            ' source files with the same base name in different subfolders write to the same path,
            ' and the later one replaces the earlier. The target folder must already exist, or the
            ' StreamWriter constructor throws. An existing file is overwritten, and the default
            ' encoding is UTF-8.
            Using monecriture As New StreamWriter("D:\NEWPHASES\TORVATRO_" + xfild_n(xm) + ".xml")

            ' The declared encoding agrees with StreamWriter's default UTF-8 encoding, so a parser
            ' reading this header decodes the bytes correctly.
            monecriture.WriteLine("<?xml version=""1.0"" encoding=""UTF-8""?>")
            monecriture.WriteLine("")
            monecriture.WriteLine("<material>")
            ' The general block carries the descriptive fields. Each value is joined into its
            ' element exactly as the phase holds it.
            monecriture.WriteLine("	<general>")

            monecriture.WriteLine("		<name>" + PHO.Nom + "</name>")
            monecriture.WriteLine("		<formula>" + PHO.formule + "</formula>")
            monecriture.WriteLine("		<source>" + PHO.source + "</source>")

            monecriture.WriteLine("		<comments>" + PHO.Comment + "</comments>")
            monecriture.WriteLine("		<temperature_K>" + PHO.temperature + "</temperature_K>")
            monecriture.WriteLine("		<element_list>" + PHO.element_list + "</element_list>")

            monecriture.WriteLine("		<category>" + PHO.categorie_1 + "</category>")
            monecriture.WriteLine("	</general>")

            monecriture.WriteLine("	<crystallographic_info>")
            ' The space group and the six lattice parameters go out through their default
            ' ToString, which follows the current culture.
            monecriture.WriteLine("		<space_groupe>" + PHO.Spatial_Grp.ToString + "</space_groupe>")
            monecriture.WriteLine("		<lattice_parameters>")
            monecriture.WriteLine("			<a>" + PHO.latt_a.ToString + "</a>")
            monecriture.WriteLine("			<b>" + PHO.Latt_b.ToString + "</b>")
            monecriture.WriteLine("			<c>" + PHO.latt_c.ToString + "</c>")
            monecriture.WriteLine("			<alpha>" + PHO.latt_al.ToString + "</alpha>")
            monecriture.WriteLine("			<beta>" + PHO.latt_be.ToString + "</beta>")
            monecriture.WriteLine("			<gamma>" + PHO.latt_ga.ToString + "</gamma>")
            monecriture.WriteLine("		</lattice_parameters>")

            ' The count is written before the atom entries, and the loop uses the same count.
            ' NomAtome, wyckoff_multi, wyckoff_letter, Occupancy and atom_position must therefore
            ' each hold at least NbElement entries. A count of zero writes the count and no atoms.
            monecriture.WriteLine("		<number_of_kind_of_atome>" + PHO.NbElement.ToString + "</number_of_kind_of_atome>")
            For x = 0 To PHO.NbElement - 1
                ' Atom ids are 1-based while the arrays are 0-based. With NbElement = 2, entries 0
                ' and 1 come out as ids 1 and 2.
                monecriture.WriteLine("		<atom id=""" + (x + 1).ToString + """>")
                monecriture.WriteLine("			<atome_name>" + PHO.NomAtome(x).ToString + "</atome_name>")
                monecriture.WriteLine("			<wyckoff_multi>" + PHO.wyckoff_multi(x).ToString + "</wyckoff_multi>")
                monecriture.WriteLine("			<wyckoff_letter>" + PHO.wyckoff_letter(x).ToString + "</wyckoff_letter>")
                monecriture.WriteLine("			<Ocuppancy>" + PHO.Occupancy(x).ToString + "</Ocuppancy>")

                monecriture.WriteLine("			<atom_positions_in_the_cell>")
                ' Each position of the atom becomes one element with X, Y and Z joined by commas.
                ' An atom with no positions gives an empty positions block.
                For i = 0 To PHO.atom_position(x).count - 1
                    monecriture.WriteLine("				<X_Y_Z>" + PHO.atom_position(x)(i).X.ToString + "," + PHO.atom_position(x)(i).Y.ToString + "," + PHO.atom_position(x)(i).Z.ToString + "</X_Y_Z>")
                Next


                monecriture.WriteLine("			</atom_positions_in_the_cell>")
                monecriture.WriteLine("		</atom>")
            Next

            monecriture.WriteLine("	</crystallographic_info>")

            ' The whole properties block depends only on Elastic_Constants being set. The other
            ' five arrays are then indexed without a check, so they must exist with the sizes read
            ' here: 6×6 for elastic constants, 3×3 for the loss, expansion, conductivity and
            ' resistivity arrays, and 3×6 for piezo_electric.
            If IsNothing(PHO.Elastic_Constants) = False Then
                monecriture.WriteLine("	<properties>")
                monecriture.WriteLine("		<Elastic_Constants>")
                ' Each line holds one row of the 6×6 array as six space-separated values. Row
                ' index 0 is written under the tag for entries 11 to 16, row 1 under 21 to 26, and
                ' so on.
                monecriture.WriteLine("			<_11_to_16>" + PHO.Elastic_Constants(0, 0).ToString + " " + PHO.Elastic_Constants(0, 1).ToString + " " + PHO.Elastic_Constants(0, 2).ToString + " " + PHO.Elastic_Constants(0, 3).ToString + " " + PHO.Elastic_Constants(0, 4).ToString + " " + PHO.Elastic_Constants(0, 5).ToString + "</_11_to_16>")
                monecriture.WriteLine("			<_21_to_26>" + PHO.Elastic_Constants(1, 0).ToString + " " + PHO.Elastic_Constants(1, 1).ToString + " " + PHO.Elastic_Constants(1, 2).ToString + " " + PHO.Elastic_Constants(1, 3).ToString + " " + PHO.Elastic_Constants(1, 4).ToString + " " + PHO.Elastic_Constants(1, 5).ToString + "</_21_to_26>")
                monecriture.WriteLine("			<_31_to_36>" + PHO.Elastic_Constants(2, 0).ToString + " " + PHO.Elastic_Constants(2, 1).ToString + " " + PHO.Elastic_Constants(2, 2).ToString + " " + PHO.Elastic_Constants(2, 3).ToString + " " + PHO.Elastic_Constants(2, 4).ToString + " " + PHO.Elastic_Constants(2, 5).ToString + "</_31_to_36>")
                monecriture.WriteLine("			<_41_to_46>" + PHO.Elastic_Constants(3, 0).ToString + " " + PHO.Elastic_Constants(3, 1).ToString + " " + PHO.Elastic_Constants(3, 2).ToString + " " + PHO.Elastic_Constants(3, 3).ToString + " " + PHO.Elastic_Constants(3, 4).ToString + " " + PHO.Elastic_Constants(3, 5).ToString + "</_41_to_46>")
                monecriture.WriteLine("			<_51_to_56>" + PHO.Elastic_Constants(4, 0).ToString + " " + PHO.Elastic_Constants(4, 1).ToString + " " + PHO.Elastic_Constants(4, 2).ToString + " " + PHO.Elastic_Constants(4, 3).ToString + " " + PHO.Elastic_Constants(4, 4).ToString + " " + PHO.Elastic_Constants(4, 5).ToString + "</_51_to_56>")
                monecriture.WriteLine("			<_61_to_66>" + PHO.Elastic_Constants(5, 0).ToString + " " + PHO.Elastic_Constants(5, 1).ToString + " " + PHO.Elastic_Constants(5, 2).ToString + " " + PHO.Elastic_Constants(5, 3).ToString + " " + PHO.Elastic_Constants(5, 4).ToString + " " + PHO.Elastic_Constants(5, 5).ToString + "</_61_to_66>")
                monecriture.WriteLine("		</Elastic_Constants>")

                ' The 3×3 arrays follow the same pattern: one line per row, three space-separated
                ' values, with tag names giving the 1-based row and column span.
                monecriture.WriteLine("		<Mechanical_Loss_Coefficients_tan_delta>")
                monecriture.WriteLine("			<_11_to_13>" + PHO.Mechanical_Loss_Coefficients_tan_delta(0, 0).ToString + " " + PHO.Mechanical_Loss_Coefficients_tan_delta(0, 1).ToString + " " + PHO.Mechanical_Loss_Coefficients_tan_delta(0, 2).ToString + "</_11_to_13>")
                monecriture.WriteLine("			<_21_to_23>" + PHO.Mechanical_Loss_Coefficients_tan_delta(1, 0).ToString + " " + PHO.Mechanical_Loss_Coefficients_tan_delta(1, 1).ToString + " " + PHO.Mechanical_Loss_Coefficients_tan_delta(1, 2).ToString + "</_21_to_23>")
                monecriture.WriteLine("			<_31_to_33>" + PHO.Mechanical_Loss_Coefficients_tan_delta(2, 0).ToString + " " + PHO.Mechanical_Loss_Coefficients_tan_delta(2, 1).ToString + " " + PHO.Mechanical_Loss_Coefficients_tan_delta(2, 2).ToString + "</_31_to_33>")
                monecriture.WriteLine("		</Mechanical_Loss_Coefficients_tan_delta>")

                monecriture.WriteLine("		<Thermal_Expansion_coefficients_ustrain_per_C>")
                monecriture.WriteLine("			<_11_to_13>" + PHO.Thermal_Expansion_coefficients_ustrain_per_C(0, 0).ToString + " " + PHO.Thermal_Expansion_coefficients_ustrain_per_C(0, 1).ToString + " " + PHO.Thermal_Expansion_coefficients_ustrain_per_C(0, 2).ToString + "</_11_to_13>")
                monecriture.WriteLine("			<_21_to_23>" + PHO.Thermal_Expansion_coefficients_ustrain_per_C(1, 0).ToString + " " + PHO.Thermal_Expansion_coefficients_ustrain_per_C(1, 1).ToString + " " + PHO.Thermal_Expansion_coefficients_ustrain_per_C(1, 2).ToString + "</_21_to_23>")
                monecriture.WriteLine("			<_31_to_33>" + PHO.Thermal_Expansion_coefficients_ustrain_per_C(2, 0).ToString + " " + PHO.Thermal_Expansion_coefficients_ustrain_per_C(2, 1).ToString + " " + PHO.Thermal_Expansion_coefficients_ustrain_per_C(2, 2).ToString + "</_31_to_33>")
                monecriture.WriteLine("		</Thermal_Expansion_coefficients_ustrain_per_C>")

                monecriture.WriteLine("		<Thermal_Conductivity_W_per_m_per_C>")
                monecriture.WriteLine("			<_11_to_13>" + PHO.Thermal_Conductivity_W_per_m_per_C(0, 0).ToString + " " + PHO.Thermal_Conductivity_W_per_m_per_C(0, 1).ToString + " " + PHO.Thermal_Conductivity_W_per_m_per_C(0, 2).ToString + "</_11_to_13>")
                monecriture.WriteLine("			<_21_to_23>" + PHO.Thermal_Conductivity_W_per_m_per_C(1, 0).ToString + " " + PHO.Thermal_Conductivity_W_per_m_per_C(1, 1).ToString + " " + PHO.Thermal_Conductivity_W_per_m_per_C(1, 2).ToString + "</_21_to_23>")
                monecriture.WriteLine("			<_31_to_33>" + PHO.Thermal_Conductivity_W_per_m_per_C(2, 0).ToString + " " + PHO.Thermal_Conductivity_W_per_m_per_C(2, 1).ToString + " " + PHO.Thermal_Conductivity_W_per_m_per_C(2, 2).ToString + "</_31_to_33>")
                monecriture.WriteLine("		</Thermal_Conductivity_W_per_m_per_C>")

                monecriture.WriteLine("		<Electrical_Resistivity_uohm_cm>")
                monecriture.WriteLine("			<_11_to_13>" + PHO.Electrical_Resistivity_uohm_cm(0, 0).ToString + " " + PHO.Electrical_Resistivity_uohm_cm(0, 1).ToString + " " + PHO.Electrical_Resistivity_uohm_cm(0, 2).ToString + "</_11_to_13>")
                monecriture.WriteLine("			<_21_to_23>" + PHO.Electrical_Resistivity_uohm_cm(1, 0).ToString + " " + PHO.Electrical_Resistivity_uohm_cm(1, 1).ToString + " " + PHO.Electrical_Resistivity_uohm_cm(1, 2).ToString + "</_21_to_23>")
                monecriture.WriteLine("			<_31_to_33>" + PHO.Electrical_Resistivity_uohm_cm(2, 0).ToString + " " + PHO.Electrical_Resistivity_uohm_cm(2, 1).ToString + " " + PHO.Electrical_Resistivity_uohm_cm(2, 2).ToString + "</_31_to_33>")
                monecriture.WriteLine("		</Electrical_Resistivity_uohm_cm>")

                monecriture.WriteLine("		<piezo_electric>")
                ' piezo_electric is read as three rows of six columns, so its tags run from 11 to
                ' 16 through 31 to 36.
                monecriture.WriteLine("			<_11_to_16>" + PHO.piezo_electric(0, 0).ToString + " " + PHO.piezo_electric(0, 1).ToString + " " + PHO.piezo_electric(0, 2).ToString + " " + PHO.piezo_electric(0, 3).ToString + " " + PHO.piezo_electric(0, 4).ToString + " " + PHO.piezo_electric(0, 5).ToString + "</_11_to_16>")
                monecriture.WriteLine("			<_21_to_26>" + PHO.piezo_electric(1, 0).ToString + " " + PHO.piezo_electric(1, 1).ToString + " " + PHO.piezo_electric(1, 2).ToString + " " + PHO.piezo_electric(1, 3).ToString + " " + PHO.piezo_electric(1, 4).ToString + " " + PHO.piezo_electric(1, 5).ToString + "</_21_to_26>")
                monecriture.WriteLine("			<_31_to_36>" + PHO.piezo_electric(2, 0).ToString + " " + PHO.piezo_electric(2, 1).ToString + " " + PHO.piezo_electric(2, 2).ToString + " " + PHO.piezo_electric(2, 3).ToString + " " + PHO.piezo_electric(2, 4).ToString + " " + PHO.piezo_electric(2, 5).ToString + "</_31_to_36>")
                monecriture.WriteLine("		</piezo_electric>")

                monecriture.WriteLine("	</properties>")
            End If

            ' The plane families are fixed lists and do not come from the phase, apart from the
            ' choice between the two lists.
            monecriture.WriteLine("	<diff_planes>")
            Dim mm As Integer
            Dim nb_planes As Integer
            ' Only a SystemCrist equal to "Hexagonal" takes this branch. Any other value,
            ' including an empty or differently spelled one, gets the sixteen-family list.
            If PHO.SystemCrist = "Hexagonal" Then
                ' This count must equal the number of family blocks written below it, seven here.
                ' Adding or removing a block means changing this number as well.
                Dim nb_families As Integer = 7
                monecriture.WriteLine("	<nb_families>" + nb_families.ToString + "</nb_families>")

                Dim p_ As Integer

                p_ = 0
                ' The counter is raised before each block, so family ids run 1 to 7 in the order
                ' the blocks appear.
                p_ = p_ + 1
                monecriture.WriteLine("		<family id=""" + p_.ToString + """>")
                ' Planes are written as three-index triples, with one member of each plus/minus
                ' pair. For example, -1,1,0 is listed but 1,-1,0 is not.
                monecriture.WriteLine("			<plane>1,0,0</plane>")
                monecriture.WriteLine("			<plane>0,1,0</plane>")
                monecriture.WriteLine("			<plane>-1,1,0</plane>")
                monecriture.WriteLine("		</family>")

                p_ = p_ + 1
                monecriture.WriteLine("		<family id=""" + p_.ToString + """>")
                ' This family has a single entry because its only other member, 0,0,-2, is its
                ' negative.
                monecriture.WriteLine("			<plane>0,0,2</plane>")
                monecriture.WriteLine("		</family>")

                p_ = p_ + 1
                monecriture.WriteLine("		<family id=""" + p_.ToString + """>")
                ' Families with a nonzero last index list six planes. 1,0,1 and -1,0,1 both appear
                ' because neither is the negative of the other.
                monecriture.WriteLine("			<plane>1,0,1</plane>")
                monecriture.WriteLine("			<plane>0,1,1</plane>")
                monecriture.WriteLine("			<plane>-1,0,1</plane>")
                monecriture.WriteLine("			<plane>1,-1,1</plane>")
                monecriture.WriteLine("			<plane>-1,1,1</plane>")
                monecriture.WriteLine("			<plane>0,-1,1</plane>")
                monecriture.WriteLine("		</family>")

                p_ = p_ + 1
                monecriture.WriteLine("		<family id=""" + p_.ToString + """>")
                monecriture.WriteLine("			<plane>1,0,2</plane>")
                monecriture.WriteLine("			<plane>0,1,2</plane>")
                monecriture.WriteLine("			<plane>-1,0,2</plane>")
                monecriture.WriteLine("			<plane>1,-1,2</plane>")
                monecriture.WriteLine("			<plane>-1,1,2</plane>")
                monecriture.WriteLine("			<plane>0,-1,2</plane>")
                monecriture.WriteLine("		</family>")

                p_ = p_ + 1
                monecriture.WriteLine("		<family id=""" + p_.ToString + """>")
                monecriture.WriteLine("			<plane>1,1,0</plane>")
                monecriture.WriteLine("			<plane>-2,1,0</plane>")
                monecriture.WriteLine("			<plane>-1,2,0</plane>")
                monecriture.WriteLine("		</family>")

                p_ = p_ + 1
                monecriture.WriteLine("		<family id=""" + p_.ToString + """>")
                monecriture.WriteLine("			<plane>1,0,3</plane>")
                monecriture.WriteLine("			<plane>0,1,3</plane>")
                monecriture.WriteLine("			<plane>-1,0,3</plane>")
                monecriture.WriteLine("			<plane>1,-1,3</plane>")
                monecriture.WriteLine("			<plane>-1,1,3</plane>")
                monecriture.WriteLine("			<plane>0,-1,3</plane>")
                monecriture.WriteLine("		</family>")

                p_ = p_ + 1
                monecriture.WriteLine("		<family id=""" + p_.ToString + """>")
                ' The seventh family closes the hexagonal list, and its id matches the nb_families
                ' value written above.
                monecriture.WriteLine("			<plane>1,1,2</plane>")
                monecriture.WriteLine("			<plane>-1,2,2</plane>")
                monecriture.WriteLine("			<plane>1,-2,2</plane>")
                monecriture.WriteLine("			<plane>-1,-1,2</plane>")
                monecriture.WriteLine("			<plane>-2,1,2</plane>")
                monecriture.WriteLine("			<plane>2,-1,2</plane>")
                monecriture.WriteLine("		</family>")


            Else
                ' The sixteen here must match the sixteen blocks that follow, numbered by mm.
                Dim nb_families As Integer = 16
                monecriture.WriteLine("	<nb_families>" + nb_families.ToString + "</nb_families>")

                Dim p_ As Integer

                mm = 0
                ' mm starts at 0 and is raised before each block, so ids run 1 to 16. p_ plays no
                ' part in this branch.
                mm = mm + 1
                monecriture.WriteLine("		<family id=""" + mm.ToString + """>")

                ' Each family lists index permutations with sign variants. A plane and its
                ' negative count once, so the 1,0,0 family has three entries.
                monecriture.WriteLine("			<plane>1,0,0</plane>")
                monecriture.WriteLine("			<plane>0,1,0</plane>")
                monecriture.WriteLine("			<plane>0,0,1</plane>")

                monecriture.WriteLine("		</family>")

                mm = mm + 1
                monecriture.WriteLine("		<family id=""" + mm.ToString + """>")

                monecriture.WriteLine("			<plane>1,1,0</plane>")
                monecriture.WriteLine("			<plane>0,1,1</plane>")
                monecriture.WriteLine("			<plane>1,0,1</plane>")
                monecriture.WriteLine("			<plane>-1,1,0</plane>")
                monecriture.WriteLine("			<plane>0,-1,1</plane>")
                monecriture.WriteLine("			<plane>1,0,-1</plane>")


                monecriture.WriteLine("		</family>")

                mm = mm + 1
                monecriture.WriteLine("		<family id=""" + mm.ToString + """>")

                ' The four entries are the eight sign patterns of 1,1,1 with each plane merged
                ' with its negative, for example 1,1,1 with -1,-1,-1.
                monecriture.WriteLine("			<plane>1,1,1</plane>")
                monecriture.WriteLine("			<plane>-1,1,1</plane>")
                monecriture.WriteLine("			<plane>1,-1,1</plane>")
                monecriture.WriteLine("			<plane>1,1,-1</plane>")
                monecriture.WriteLine("		</family>")

                mm = mm + 1
                monecriture.WriteLine("		<family id=""" + mm.ToString + """>")

                ' Twelve entries: the six orderings of 0,1,2 times two sign choices. Once the
                ' negative is merged, only the relative sign of the two nonzero indices matters.
                monecriture.WriteLine("			<plane>0,1,2</plane>")
                monecriture.WriteLine("			<plane>2,0,1</plane>")
                monecriture.WriteLine("			<plane>1,2,0</plane>")
                monecriture.WriteLine("			<plane>0,2,1</plane>")
                monecriture.WriteLine("			<plane>1,0,2</plane>")
                monecriture.WriteLine("			<plane>2,1,0</plane>")
                monecriture.WriteLine("			<plane>0,-1,2</plane>")
                monecriture.WriteLine("			<plane>2,0,-1</plane>")
                monecriture.WriteLine("			<plane>-1,2,0</plane>")
                monecriture.WriteLine("			<plane>0,-2,1</plane>")
                monecriture.WriteLine("			<plane>1,0,-2</plane>")
                monecriture.WriteLine("			<plane>-2,1,0</plane>")
                monecriture.WriteLine("		</family>")

                mm = mm + 1
                monecriture.WriteLine("		<family id=""" + mm.ToString + """>")

                ' Twelve entries: three distinct orderings of 1,1,2 times four sign patterns,
                ' which is eight patterns halved by merging each plane with its negative.
                monecriture.WriteLine("			<plane>1,1,2</plane>")
                monecriture.WriteLine("			<plane>1,2,1</plane>")
                monecriture.WriteLine("			<plane>2,1,1</plane>")
                monecriture.WriteLine("			<plane>-1,1,2</plane>")
                monecriture.WriteLine("			<plane>-1,2,1</plane>")
                monecriture.WriteLine("			<plane>-2,1,1</plane>")
                monecriture.WriteLine("			<plane>1,-1,2</plane>")
                monecriture.WriteLine("			<plane>1,-2,1</plane>")
                monecriture.WriteLine("			<plane>2,-1,1</plane>")
                monecriture.WriteLine("			<plane>1,1,-2</plane>")
                monecriture.WriteLine("			<plane>1,2,-1</plane>")
                monecriture.WriteLine("			<plane>2,1,-1</plane>")
                monecriture.WriteLine("		</family>")

                mm = mm + 1
                monecriture.WriteLine("		<family id=""" + mm.ToString + """>")

                ' All three indices differ, so there are six orderings times four sign patterns,
                ' which gives the twenty-four entries listed.
                monecriture.WriteLine("			<plane>1,2,3</plane>")
                monecriture.WriteLine("			<plane>3,1,2</plane>")
                monecriture.WriteLine("			<plane>2,3,1</plane>")
                monecriture.WriteLine("			<plane>-1,2,3</plane>")
                monecriture.WriteLine("			<plane>3,-1,2</plane>")
                monecriture.WriteLine("			<plane>2,3,-1</plane>")
                monecriture.WriteLine("			<plane>1,-2,3</plane>")
                monecriture.WriteLine("			<plane>3,1,-2</plane>")
                monecriture.WriteLine("			<plane>-2,3,1</plane>")
                monecriture.WriteLine("			<plane>1,2,-3</plane>")
                monecriture.WriteLine("			<plane>-3,1,2</plane>")
                monecriture.WriteLine("			<plane>2,-3,1</plane>")
                monecriture.WriteLine("			<plane>2,1,3</plane>")
                monecriture.WriteLine("			<plane>1,3,2</plane>")
                monecriture.WriteLine("			<plane>3,2,1</plane>")
                monecriture.WriteLine("			<plane>2,-1,3</plane>")
                monecriture.WriteLine("			<plane>-1,3,2</plane>")
                monecriture.WriteLine("			<plane>3,2,-1</plane>")
                monecriture.WriteLine("			<plane>-2,1,3</plane>")
                monecriture.WriteLine("			<plane>1,3,-2</plane>")
                monecriture.WriteLine("			<plane>3,-2,1</plane>")
                monecriture.WriteLine("			<plane>2,1,-3</plane>")
                monecriture.WriteLine("			<plane>1,-3,2</plane>")
                monecriture.WriteLine("			<plane>-3,2,1</plane>")
                monecriture.WriteLine("		</family>")

                mm = mm + 1
                monecriture.WriteLine("		<family id=""" + mm.ToString + """>")

                ' Multiples of earlier triples, such as 2,0,0 against 1,0,0, are listed as their
                ' own families and are not reduced.
                monecriture.WriteLine("			<plane>2,0,0</plane>")
                monecriture.WriteLine("			<plane>0,2,0</plane>")
                monecriture.WriteLine("			<plane>0,0,2</plane>")
                monecriture.WriteLine("		</family>")

                mm = mm + 1
                monecriture.WriteLine("		<family id=""" + mm.ToString + """>")

                monecriture.WriteLine("			<plane>2,2,0</plane>")
                monecriture.WriteLine("			<plane>0,2,2</plane>")
                monecriture.WriteLine("			<plane>2,0,2</plane>")
                monecriture.WriteLine("			<plane>-2,2,0</plane>")
                monecriture.WriteLine("			<plane>0,-2,2</plane>")
                monecriture.WriteLine("			<plane>2,0,-2</plane>")
                monecriture.WriteLine("		</family>")

                mm = mm + 1
                monecriture.WriteLine("		<family id=""" + mm.ToString + """>")

                monecriture.WriteLine("			<plane>2,2,2</plane>")
                monecriture.WriteLine("			<plane>-2,2,2</plane>")
                monecriture.WriteLine("			<plane>2,-2,2</plane>")
                monecriture.WriteLine("			<plane>2,2,-2</plane>")
                monecriture.WriteLine("		</family>")

                mm = mm + 1
                monecriture.WriteLine("		<family id=""" + mm.ToString + """>")

                monecriture.WriteLine("			<plane>0,1,3</plane>")
                monecriture.WriteLine("			<plane>3,0,1</plane>")
                monecriture.WriteLine("			<plane>1,3,0</plane>")
                monecriture.WriteLine("			<plane>0,3,1</plane>")
                monecriture.WriteLine("			<plane>1,0,3</plane>")
                monecriture.WriteLine("			<plane>3,1,0</plane>")
                monecriture.WriteLine("			<plane>0,-1,3</plane>")
                monecriture.WriteLine("			<plane>3,0,-1</plane>")
                monecriture.WriteLine("			<plane>-1,3,0</plane>")
                monecriture.WriteLine("			<plane>0,-3,1</plane>")
                monecriture.WriteLine("			<plane>1,0,-3</plane>")
                monecriture.WriteLine("			<plane>-3,1,0</plane>")
                monecriture.WriteLine("		</family>")

                mm = mm + 1
                monecriture.WriteLine("		<family id=""" + mm.ToString + """>")

                monecriture.WriteLine("			<plane>1,1,3</plane>")
                monecriture.WriteLine("			<plane>1,3,1</plane>")
                monecriture.WriteLine("			<plane>3,1,1</plane>")
                monecriture.WriteLine("			<plane>-1,1,3</plane>")
                monecriture.WriteLine("			<plane>-1,3,1</plane>")
                monecriture.WriteLine("			<plane>-3,1,1</plane>")
                monecriture.WriteLine("			<plane>1,-1,3</plane>")
                monecriture.WriteLine("			<plane>1,-3,1</plane>")
                monecriture.WriteLine("			<plane>3,-1,1</plane>")
                monecriture.WriteLine("			<plane>1,1,-3</plane>")
                monecriture.WriteLine("			<plane>1,3,-1</plane>")
                monecriture.WriteLine("			<plane>3,1,-1</plane>")
                monecriture.WriteLine("		</family>")

                mm = mm + 1
                monecriture.WriteLine("		<family id=""" + mm.ToString + """>")

                ' The third-order multiples of the first three families follow the same rule, each
                ' kept as a separate family.
                monecriture.WriteLine("			<plane>3,0,0</plane>")
                monecriture.WriteLine("			<plane>0,3,0</plane>")
                monecriture.WriteLine("			<plane>0,0,3</plane>")
                monecriture.WriteLine("		</family>")

                mm = mm + 1
                monecriture.WriteLine("		<family id=""" + mm.ToString + """>")

                monecriture.WriteLine("			<plane>3,3,0</plane>")
                monecriture.WriteLine("			<plane>0,3,3</plane>")
                monecriture.WriteLine("			<plane>3,0,3</plane>")
                monecriture.WriteLine("			<plane>-3,3,0</plane>")
                monecriture.WriteLine("			<plane>0,-3,3</plane>")
                monecriture.WriteLine("			<plane>3,0,-3</plane>")
                monecriture.WriteLine("		</family>")

                mm = mm + 1
                monecriture.WriteLine("		<family id=""" + mm.ToString + """>")

                monecriture.WriteLine("			<plane>3,3,3</plane>")
                monecriture.WriteLine("			<plane>-3,3,3</plane>")
                monecriture.WriteLine("			<plane>3,-3,3</plane>")
                monecriture.WriteLine("			<plane>3,3,-3</plane>")
                monecriture.WriteLine("		</family>")

                mm = mm + 1
                monecriture.WriteLine("		<family id=""" + mm.ToString + """>")

                ' Twelve entries, built the same way as the 0,1,2 family: six orderings of 0,2,3
                ' times two relative signs.
                monecriture.WriteLine("			<plane>0,2,3</plane>")
                monecriture.WriteLine("			<plane>3,0,2</plane>")
                monecriture.WriteLine("			<plane>2,3,0</plane>")
                monecriture.WriteLine("			<plane>0,3,2</plane>")
                monecriture.WriteLine("			<plane>2,0,3</plane>")
                monecriture.WriteLine("			<plane>3,2,0</plane>")
                monecriture.WriteLine("			<plane>0,-2,3</plane>")
                monecriture.WriteLine("			<plane>3,0,-2</plane>")
                monecriture.WriteLine("			<plane>-2,3,0</plane>")
                monecriture.WriteLine("			<plane>0,-3,2</plane>")
                monecriture.WriteLine("			<plane>2,0,-3</plane>")
                monecriture.WriteLine("			<plane>-3,2,0</plane>")
                monecriture.WriteLine("		</family>")

                mm = mm + 1
                monecriture.WriteLine("		<family id=""" + mm.ToString + """>")

                ' Twelve entries, built the same way as the 1,1,2 family: three orderings of 2,2,3
                ' times four sign patterns.
                monecriture.WriteLine("			<plane>2,2,3</plane>")
                monecriture.WriteLine("			<plane>2,3,2</plane>")
                monecriture.WriteLine("			<plane>3,2,2</plane>")
                monecriture.WriteLine("			<plane>-2,2,3</plane>")
                monecriture.WriteLine("			<plane>-2,3,2</plane>")
                monecriture.WriteLine("			<plane>-3,2,2</plane>")
                monecriture.WriteLine("			<plane>2,-2,3</plane>")
                monecriture.WriteLine("			<plane>2,-3,2</plane>")
                monecriture.WriteLine("			<plane>3,-2,2</plane>")
                monecriture.WriteLine("			<plane>2,2,-3</plane>")
                monecriture.WriteLine("			<plane>2,3,-2</plane>")
                monecriture.WriteLine("			<plane>3,2,-2</plane>")
                monecriture.WriteLine("		</family>")

            End If
            ' Closing diff_planes and then material completes the document. A maintainer changing
            ' the layout must keep this nesting in step with the opening tags above.
            monecriture.WriteLine("	</diff_planes>")

            monecriture.WriteLine("</material>")

            ' An exception on any file ends the whole run: earlier outputs are complete, and the
            ' Using block still closes the current one, so its buffered lines reach disk.
            monecriture.Close()
            End Using


        Next

    End Sub
    ''' <summary>
    ''' A value type of three Single components. Methods work on copies, so Normalize returns a new
    ''' vector and leaves the caller's value unchanged.
    ''' </summary>
    Structure vecteur
        Public X, Y, Z As Single
        Public Function Normalize() As vecteur
            ' The length is computed in Double, and each component is cast back to Single after
            ' division. For (3,4,0) the length is 5 and the result is (0.6,0.8,0).
            Dim length As Double = Math.Sqrt(X * X + Y * Y + Z * Z)
            If length = 0 Then
                ' A zero-length vector comes back unchanged, so Normalize of (0,0,0) is still
                ' (0,0,0) and not a unit vector.
                Return Me ' Éviter la division par zéro
            Else
                Return New vecteur With {.X = CSng(X / length), .Y = CSng(Y / length), .Z = CSng(Z / length)}
            End If
        End Function
        ''' <summary>
        ''' Both vectors are normalized first, so only their directions matter: (1,2,3) and (2,4,6)
        ''' both give the same unit vector and test as colinear.
        ''' </summary>
        Public Function IsColinear(other As vecteur, Optional tolerance As Double = 0.000001) As Boolean
            Dim v1 = Me.Normalize()
            Dim v2 = other.Normalize()
            Dim dotProduct As Double = v1.X * v2.X + v1.Y * v2.Y + v1.Z * v2.Z
            ' Taking the absolute value of the dot product counts opposite directions as colinear.
            ' For (1,0,0) and (-2,0,0) the dot product is -1, the difference from 1 is 0, and the
            ' result is True. A zero vector gives a dot product of 0 and a difference of 1, so it
            ' is False for any tolerance below 1.
            Return Math.Abs(Math.Abs(dotProduct) - 1) < tolerance
        End Function
    End Structure


End Class
