' Loads one timestep's result file from the EVPFFT solver into the form's display maps. read_bin
' builds a zero-padded file name from the timestep control and opens the file in binary mode. It
' then replaces each result map with a fresh MAP and fills the maps one after another through
' read_and_plot_map_bin, redrawing each as soon as it is read. All reads share one handle and
' nothing here seeks, so the order of the calls has to follow the order of the blocks in the file.
' The shared counters N_Step_G and I_Step_G drive the progress display; after that, the list view
' is rebuilt and units are attached.
Imports System.Security.Cryptography
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Accord
Imports TORVATRO.analysis
Imports HDF.PInvoke
Imports NationalInstruments

Partial Public Class FDDM_EVPFFT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the output for the step after the current value of NUD_number_of_timesteps, because
    ''' the value is incremented by one before it is used in the file name.
    ''' </summary>
    Private Sub read_bin()

        ' The file index is one more than the control's value; for example, a value of 7 gives
        ' numb = 8 and the name part "00008".
        Dim numb As Integer = NUD_number_of_timesteps.Value + 1
        Dim nb As String = ""
        ' The four branches pad numb to five digits for values from 1 to 9999, with each range
        ' taking one fewer leading zero; for example, 8 becomes "00008", 42 becomes "00042", 999
        ' becomes "00999" and 1234 becomes "01234".
        If numb < 10 Then
            nb = "0000" & numb.ToString
        End If
        If numb > 9 And numb < 100 Then
            nb = "000" & numb.ToString
        End If
        If numb > 99 And numb < 1000 Then
            nb = "00" & numb.ToString
        End If
        If numb > 999 And numb < 10000 Then
            nb = "0" & numb.ToString
        End If

        ' With numb = 8 this resolves to mypath followed by \evpfft\Outputs\Output_00008.bin.
        Dim filepath As String = mypath & "\evpfft\Outputs\Output_" & nb & ".bin"

        ' The EBSD grid size is passed to every read below, so each result map is laid out on the
        ' same X by Y pixel grid as the loaded EBSD data.
        Dim dimxspecimen As Integer = lo_EBSD.NbpixX ' number of pixels in x direction
        Dim dimyspecimen As Integer = lo_EBSD.NbpixY ' number of pixels in y direction


        ' FreeFile hands out the next unused file number for the VB FileOpen/FileClose functions.
        ' The open sits before Try, so if the open itself throws, the Finally block with the
        ' counter reset and FileClose does not run.
        Dim handle As Integer = FreeFile()
        FileOpen(handle, filepath, OpenMode.Binary, OpenAccess.Default)
        Try


        ' Each old map is taken out of listmap before its field is pointed at a new empty MAP, so
        ' listmap no longer holds the previous timestep's object. This method does not add the new
        ' objects to listmap.
        listmap.Remove(map_FDM_PHASE)
        map_FDM_PHASE = New MAP
        listmap.Remove(map_FDM_ALPHA)
        map_FDM_ALPHA = New MAP
        listmap.Remove(map_FDM_ALP11)
        map_FDM_ALP11 = New MAP
        listmap.Remove(map_FDM_ALP12)
        map_FDM_ALP12 = New MAP
        listmap.Remove(map_FDM_ALP13)
        map_FDM_ALP13 = New MAP
        listmap.Remove(map_FDM_ALP21)
        map_FDM_ALP21 = New MAP
        listmap.Remove(map_FDM_ALP22)
        map_FDM_ALP22 = New MAP
        listmap.Remove(map_FDM_ALP23)
        map_FDM_ALP23 = New MAP
        listmap.Remove(map_FDM_ALP31)
        map_FDM_ALP31 = New MAP
        listmap.Remove(map_FDM_ALP32)
        map_FDM_ALP32 = New MAP
        listmap.Remove(map_FDM_ALP33)
        map_FDM_ALP33 = New MAP
        listmap.Remove(map_FDM_THETA)
        map_FDM_THETA = New MAP
        listmap.Remove(map_FDM_THE11)
        map_FDM_THE11 = New MAP
        listmap.Remove(map_FDM_THE12)
        map_FDM_THE12 = New MAP
        listmap.Remove(map_FDM_THE13)
        map_FDM_THE13 = New MAP
        listmap.Remove(map_FDM_THE21)
        map_FDM_THE21 = New MAP
        listmap.Remove(map_FDM_THE22)
        map_FDM_THE22 = New MAP
        listmap.Remove(map_FDM_THE23)
        map_FDM_THE23 = New MAP
        listmap.Remove(map_FDM_THE31)
        map_FDM_THE31 = New MAP
        listmap.Remove(map_FDM_THE32)
        map_FDM_THE32 = New MAP
        listmap.Remove(map_FDM_THE33)
        map_FDM_THE33 = New MAP
        listmap.Remove(map_FDM_SIG11)
        map_FDM_SIG11 = New MAP
        listmap.Remove(map_FDM_SIG22)
        map_FDM_SIG22 = New MAP
        listmap.Remove(map_FDM_SIG33)
        map_FDM_SIG33 = New MAP
        listmap.Remove(map_FDM_SIG32)
        map_FDM_SIG32 = New MAP
        listmap.Remove(map_FDM_SIG31)
        map_FDM_SIG31 = New MAP
        listmap.Remove(map_FDM_SIG12)
        map_FDM_SIG12 = New MAP
        listmap.Remove(map_FDM_SIGVM)
        map_FDM_SIGVM = New MAP
        listmap.Remove(map_FDM_EPS11)
        map_FDM_EPS11 = New MAP
        listmap.Remove(map_FDM_EPS22)
        map_FDM_EPS22 = New MAP
        listmap.Remove(map_FDM_EPS33)
        map_FDM_EPS33 = New MAP
        listmap.Remove(map_FDM_EPS32)
        map_FDM_EPS32 = New MAP
        listmap.Remove(map_FDM_EPS31)
        map_FDM_EPS31 = New MAP
        listmap.Remove(map_FDM_EPS12)
        map_FDM_EPS12 = New MAP
        listmap.Remove(map_FDM_EPSVM)
        map_FDM_EPSVM = New MAP
        listmap.Remove(map_FDM_OMEl1)
        map_FDM_OMEl1 = New MAP
        listmap.Remove(map_FDM_OMEl2)
        map_FDM_OMEl2 = New MAP
        listmap.Remove(map_FDM_OMEl3)
        map_FDM_OMEl3 = New MAP
        listmap.Remove(map_FDM_OMPl1)
        map_FDM_OMPl1 = New MAP
        listmap.Remove(map_FDM_OMPl2)
        map_FDM_OMPl2 = New MAP
        listmap.Remove(map_FDM_OMPl3)
        map_FDM_OMPl3 = New MAP
        listmap.Remove(map_FDM_ENERG)
        map_FDM_ENERG = New MAP
        listmap.Remove(map_FDM_RhoSS)
        map_FDM_RhoSS = New MAP
        ' 42 is exactly the number of read_and_plot_map_bin calls below: 10 alpha, 10 theta, 6
        ' stress, 1 von Mises stress, 6 strain, 1 von Mises strain, 6 rotations, 1 energy and 1
        ' density. With this count, I_Step_G reaches N_Step_G on the last read, and adding or
        ' removing a map means changing this total.
        N_Step_G = 42 : I_Step_G = 0

        ' The counter is raised before each read, so the first map reports step 1 of 42 and the
        ' last reports 42 of 42.
        I_Step_G = I_Step_G + 1
        ' The alpha block comes first in the file: the scalar map, then the nine components in row
        ' order 11 to 33. Every code passed as the second argument is ten characters long. "pos"
        ' is used for the scalar and magnitude maps here, and "posneg" for the signed tensor
        ' components.
        read_and_plot_map_bin(map_FDM_ALPHA, "FDM__ALPHA", "Alpha FDDM EVPFFT", "pos", handle, dimxspecimen, dimyspecimen, True)
        ' Each map is redrawn right after its read, so the display updates map by map while the
        ' file is still being read.
        EBSD_Interface.redraw(map_FDM_ALPHA)
        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_ALP11, "FDM__ALP11", "Alpha11 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_ALP11)
        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_ALP12, "FDM__ALP12", "Alpha12 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_ALP12)
        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_ALP13, "FDM__ALP13", "Alpha13 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_ALP13)
        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_ALP21, "FDM__ALP21", "Alpha21 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_ALP21)
        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_ALP22, "FDM__ALP22", "Alpha22 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_ALP22)
        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_ALP23, "FDM__ALP23", "Alpha23 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_ALP23)
        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_ALP31, "FDM__ALP31", "Alpha31 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_ALP31)
        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_ALP32, "FDM__ALP32", "Alpha32 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_ALP32)
        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_ALP33, "FDM__ALP33", "Alpha33 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_ALP33)

        I_Step_G = I_Step_G + 1
        ' The theta block follows the alpha block in the same layout: the scalar map first, then
        ' the nine components from 11 to 33.
        read_and_plot_map_bin(map_FDM_THETA, "FDM__THETA", "Theta FDDM EVPFFT", "pos", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_THETA)
        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_THE11, "FDM__THE11", "Theta11 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_THE11)
        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_THE12, "FDM__THE12", "Theta12 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_THE12)
        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_THE13, "FDM__THE13", "Theta13 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_THE13)
        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_THE21, "FDM__THE21", "Theta21 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_THE21)
        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_THE22, "FDM__THE22", "Theta22 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_THE22)
        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_THE23, "FDM__THE23", "Theta23 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_THE23)
        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_THE31, "FDM__THE31", "Theta31 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_THE31)
        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_THE32, "FDM__THE32", "Theta32 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_THE32)
        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_THE33, "FDM__THE33", "Theta33 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_THE33)

        I_Step_G = I_Step_G + 1
        ' Stress components are read in the order 11, 22, 33, 32, 31, 12. This order has to match
        ' the file, not the numeric order of the indices.
        read_and_plot_map_bin(map_FDM_SIG11, "FDM__SIG11", "Sigma 11 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_SIG11)
        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_SIG22, "FDM__SIG22", "Sigma 22 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_SIG22)
        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_SIG33, "FDM__SIG33", "Sigma 33 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_SIG33)
        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_SIG32, "FDM__SIG32", "Sigma 32 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_SIG32)
        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_SIG31, "FDM__SIG31", "Sigma 31 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_SIG31)
        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_SIG12, "FDM__SIG12", "Sigma 12 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_SIG12)

        I_Step_G = I_Step_G + 1
        ' The von Mises stress map comes directly after the six stress components and, like the
        ' other magnitude maps, uses "pos".
        read_and_plot_map_bin(map_FDM_SIGVM, "FDM_SIG_VM", "Sigma von Mises", "pos", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_SIGVM)

        I_Step_G = I_Step_G + 1
        ' Strain components use the same 11, 22, 33, 32, 31, 12 order as the stress block,
        ' followed by their von Mises map.
        read_and_plot_map_bin(map_FDM_EPS11, "FDM__EPS11", "Epsilon 11 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_EPS11)
        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_EPS22, "FDM__EPS22", "Epsilon 22 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_EPS22)
        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_EPS33, "FDM__EPS33", "Epsilon 33 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_EPS33)
        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_EPS32, "FDM__EPS32", "Epsilon 32 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_EPS32)
        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_EPS31, "FDM__EPS31", "Epsilon 31 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_EPS31)
        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_EPS12, "FDM__EPS12", "Epsilon 12 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_EPS12)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_EPSVM, "FDM_EPS_VM", "Epsilon von Mises", "pos", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_EPSVM)


        I_Step_G = I_Step_G + 1
        ' The three elastic rotation maps are read before the three plastic rotation maps, each
        ' set in order 1 to 3.
        read_and_plot_map_bin(map_FDM_OMEl1, "FDM__OMEl1", "Elastic Rotation /1 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_OMEl1)
        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_OMEl2, "FDM__OMEl2", "Elastic Rotation /2 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_OMEl2)
        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_OMEl3, "FDM__OMEl3", "Elastic Rotation /3 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_OMEl3)
        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_OMPl1, "FDM__OMPl1", "Plastic Rotation /1 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_OMPl1)
        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_OMPl2, "FDM__OMPl2", "Plastic Rotation /2 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_OMPl2)
        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_OMPl3, "FDM__OMPl3", "Plastic Rotation /3 FDDM EVPFFT", "posneg", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_OMPl3)

        I_Step_G = I_Step_G + 1
        ' Energy and then SSD density close the sequence; both use "pos", and density is the 42nd
        ' read.
        read_and_plot_map_bin(map_FDM_ENERG, "FDM__ENERG", "Energy FDDM EVPFFT", "pos", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_ENERG)

        I_Step_G = I_Step_G + 1
        ' After this read, I_Step_G equals N_Step_G, just before the Finally block resets both
        ' counters to zero.
        read_and_plot_map_bin(map_FDM_RhoSS, "FDM_RhoSSD", "SSD Density FDDM EVPFFT", "pos", handle, dimxspecimen, dimyspecimen, True)
        EBSD_Interface.redraw(map_FDM_RhoSS)

        Finally
        ' Both counters go back to zero once the reads end or one fails, before the progress display is
        ' finished.
        N_Step_G = 0 : I_Step_G = 0
        fin_PGB()

        ' The file stays open for the whole sequence of reads and is closed after the last
        ' map or when a read fails.
        FileClose(handle)
        End Try

        ' This and the lines below run only when every read succeeded, because an exception raised
        ' inside Try leaves the method once Finally has run. The list view is therefore rebuilt
        ' only from a complete set of maps.
        EBSD_Interface.CreateMyListView()

        ' SIG12 is redrawn once more after the list view rebuild, so it is the map left on display
        ' when loading ends.
        EBSD_Interface.redraw(map_FDM_SIG12)

        ' Units are assigned after the reads and redraws. Only the maps named in the lines below
        ' get a unit here, and among the alpha and theta components only ALP13, ALP23 and THE33
        ' get one.
        map_FDM_ALPHA.unite = "µm-1"
        map_FDM_ALP13.unite = "µm-1"
        map_FDM_ALP23.unite = "µm-1"

        ' Theta and its 33 component get "µm-2", while the alpha maps set above get "µm-1".
        map_FDM_THETA.unite = "µm-2"
        map_FDM_THE33.unite = "µm-2"

        ' All six stress components and the von Mises stress get "MPa", while the von Mises strain
        ' gets an empty unit like the strain components.
        map_FDM_SIG11.unite = "MPa"
        map_FDM_SIG22.unite = "MPa"
        map_FDM_SIG33.unite = "MPa"
        map_FDM_SIG32.unite = "MPa"
        map_FDM_SIG31.unite = "MPa"
        map_FDM_SIG12.unite = "MPa"
        map_FDM_EPSVM.unite = ""
        map_FDM_SIGVM.unite = "MPa"
        ' The six rotation maps, elastic and plastic, all get "rad".
        map_FDM_OMEl1.unite = "rad"
        map_FDM_OMEl2.unite = "rad"
        map_FDM_OMEl3.unite = "rad"
        map_FDM_OMPl1.unite = "rad"
        map_FDM_OMPl2.unite = "rad"
        map_FDM_OMPl3.unite = "rad"

        map_FDM_EPS11.unite = ""
        map_FDM_EPS22.unite = ""
        map_FDM_EPS33.unite = ""
        map_FDM_EPS32.unite = ""
        map_FDM_EPS31.unite = ""
        map_FDM_EPS12.unite = ""

        ' The energy unit is built by appending _3_sup to "J/cm".
        map_FDM_ENERG.unite = "J/cm" & _3_sup
    End Sub

End Class
