' Loads one time step's binary result file into the form's result-map fields and shows each map as
' soon as it is read. read_bin builds the file name from the step-count control and drops the
' previous maps from listmap. It then reads 42 maps in file order through one open file number,
' passing each call the EBSD grid size. The shared counters N_Step_G and I_Step_G track those
' reads and are cleared at the end. Once the file is closed, the list view is rebuilt and unit
' labels are attached to a subset of the maps.
Partial Public Class EVP_FFT
    Inherits System.Windows.Forms.Form

#Region "READ EVP FFT"

    ''' <summary>
    ''' Reads Output_NNNNN.bin for the step after the control's value and replaces every result map.
    ''' There is no Catch, so an I/O or read failure leaves the method once the file is closed, and
    ''' the list view rebuild and unit assignments are skipped.
    ''' </summary>
    Private Sub read_bin()
        Dim nbbuf As Integer
        ' The control value plus one, so a control showing 11 gives nbbuf = 12.
        nbbuf = NUD_number_of_timesteps.Value + 1

        Dim nb_line As String = ""

        ' Pads to five digits. For example, 12 fails this test, matches the next one and becomes
        ' "00012", giving Output_00012.bin. Likewise 5 becomes "00005" and 1234 becomes "01234". A
        ' value of 10000 or more matches no branch, so nb_line stays empty.
        If nbbuf < 10 Then
            nb_line = "0000" + nbbuf.ToString
        End If
        If nbbuf > 9 And nbbuf < 100 Then
            nb_line = "000" + nbbuf.ToString
        End If
        If nbbuf > 99 And nbbuf < 1000 Then
            nb_line = "00" + nbbuf.ToString
        End If
        If nbbuf > 999 And nbbuf < 10000 Then
            nb_line = "0" + nbbuf.ToString
        End If

        ' The file is expected under mypath\evpfft\Outputs, and nothing checks that it exists
        ' before FileOpen is called.
        Dim path As String = mypath & "\evpfft\Outputs\Output_" & nb_line & ".bin"
        ' The grid size comes from the loaded EBSD map and is passed unchanged to every one of the
        ' 42 reads.
        Dim Xpix As Integer = lo_EBSD.NbpixX
        Dim Ypix As Integer = lo_EBSD.NbpixY

        ' FreeFile returns a file number not yet in use. That one number is shared by all the
        ' reads below, and each read continues from wherever the file position stands.
        Dim FileNumber = FreeFile()
        FileOpen(FileNumber, path, OpenMode.Binary)
        Try

        ' Each old map is removed from listmap before its field is pointed at a new MAP. If the
        ' order were reversed, Remove would look for the new, unlisted object and the old one
        ' would stay in the list. map_FDM_PHASE is reset here, but no read in this method fills
        ' it.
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

        ' N_Step_G holds the number of read calls below (42, ALPHA through RhoSS). I_Step_G is
        ' raised before each call, so it runs from 1 to 42. Adding or removing a read call means
        ' changing 42 as well.
        N_Step_G = 42
        I_Step_G = 0

        I_Step_G = I_Step_G + 1
        ' The arguments are the target map, a ten-character name, a display title, "pos" or
        ' "posneg", the open file number, the grid size and True. "pos" goes only to ALPHA, THETA,
        ' the two von Mises maps, ENERG and RhoSS; every component map gets "posneg". A redraw
        ' follows each read, so the maps appear one at a time.
        read_and_plot_map_bin(map_FDM_ALPHA, "FDM__ALPHA", "Alpha FDDM EVPFFT", "pos", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_ALPHA)

        I_Step_G = I_Step_G + 1
        ' The nine ALPHA components follow in row order 11 to 33, the same order the THETA block
        ' uses below.
        read_and_plot_map_bin(map_FDM_ALP11, "FDM__ALP11", "Alpha11 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_ALP11)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_ALP12, "FDM__ALP12", "Alpha12 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_ALP12)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_ALP13, "FDM__ALP13", "Alpha13 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_ALP13)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_ALP21, "FDM__ALP21", "Alpha21 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_ALP21)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_ALP22, "FDM__ALP22", "Alpha22 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_ALP22)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_ALP23, "FDM__ALP23", "Alpha23 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_ALP23)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_ALP31, "FDM__ALP31", "Alpha31 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_ALP31)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_ALP32, "FDM__ALP32", "Alpha32 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_ALP32)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_ALP33, "FDM__ALP33", "Alpha33 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_ALP33)

        I_Step_G = I_Step_G + 1
        ' THETA starts a second block of ten that mirrors the ALPHA block: a total map first, then
        ' nine components.
        read_and_plot_map_bin(map_FDM_THETA, "FDM__THETA", "Theta FDDM EVPFFT", "pos", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_THETA)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_THE11, "FDM__THE11", "Theta11 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_THE11)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_THE12, "FDM__THE12", "Theta12 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_THE12)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_THE13, "FDM__THE13", "Theta13 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_THE13)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_THE21, "FDM__THE21", "Theta21 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_THE21)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_THE22, "FDM__THE22", "Theta22 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_THE22)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_THE23, "FDM__THE23", "Theta23 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_THE23)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_THE31, "FDM__THE31", "Theta31 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_THE31)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_THE32, "FDM__THE32", "Theta32 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_THE32)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_THE33, "FDM__THE33", "Theta33 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_THE33)

        I_Step_G = I_Step_G + 1
        ' Stress components come in the order 11, 22, 33, 32, 31, 12, followed by the von Mises
        ' map, and the strain block uses the same order. Swapping two calls raises no error; it
        ' just files one component's values under the other's name and title.
        read_and_plot_map_bin(map_FDM_SIG11, "FDM__SIG11", "Sigma 11 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_SIG11)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_SIG22, "FDM__SIG22", "Sigma 22 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_SIG22)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_SIG33, "FDM__SIG33", "Sigma 33 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_SIG33)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_SIG32, "FDM__SIG32", "Sigma 32 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_SIG32)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_SIG31, "FDM__SIG31", "Sigma 31 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_SIG31)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_SIG12, "FDM__SIG12", "Sigma 12 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_SIG12)

        I_Step_G = I_Step_G + 1
        ' This name departs from the FDM__ pattern of the component maps but keeps the
        ' ten-character length shared by every name here, as do FDM_EPS_VM and FDM_RhoSSD.
        read_and_plot_map_bin(map_FDM_SIGVM, "FDM_SIG_VM", "Sigma von Mises", "pos", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_SIGVM)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_EPS11, "FDM__EPS11", "Epsilon 11 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_EPS11)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_EPS22, "FDM__EPS22", "Epsilon 22 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_EPS22)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_EPS33, "FDM__EPS33", "Epsilon 33 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_EPS33)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_EPS32, "FDM__EPS32", "Epsilon 32 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_EPS32)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_EPS31, "FDM__EPS31", "Epsilon 31 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_EPS31)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_EPS12, "FDM__EPS12", "Epsilon 12 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_EPS12)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_EPSVM, "FDM_EPS_VM", "Epsilon von Mises", "pos", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_EPSVM)

        I_Step_G = I_Step_G + 1
        ' Three elastic rotation maps come first, then three plastic ones, each numbered 1 to 3.
        read_and_plot_map_bin(map_FDM_OMEl1, "FDM__OMEl1", "Elastic Rotation /1 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_OMEl1)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_OMEl2, "FDM__OMEl2", "Elastic Rotation /2 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_OMEl2)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_OMEl3, "FDM__OMEl3", "Elastic Rotation /3 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_OMEl3)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_OMPl1, "FDM__OMPl1", "Plastic Rotation /1 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_OMPl1)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_OMPl2, "FDM__OMPl2", "Plastic Rotation /2 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_OMPl2)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_OMPl3, "FDM__OMPl3", "Plastic Rotation /3 FDDM EVPFFT", "posneg", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_OMPl3)

        I_Step_G = I_Step_G + 1
        ' ENERG and RhoSS are the last two blocks read from the file.
        read_and_plot_map_bin(map_FDM_ENERG, "FDM__ENERG", "Energy FDDM EVPFFT", "pos", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_ENERG)

        I_Step_G = I_Step_G + 1
        read_and_plot_map_bin(map_FDM_RhoSS, "FDM_RhoSSD", "SSD Density FDDM EVPFFT", "pos", FileNumber, Xpix, Ypix, True)
        EBSD_Interface.redraw(map_FDM_RhoSS)

        ' The counters are cleared only after the last read succeeds. If a read throws, they keep
        ' their partial values, because the Finally block only closes the file.
        N_Step_G = 0
        I_Step_G = 0

        ' fin_PGB sits inside the Try, so it does not run when any read fails.
        fin_PGB()

        ' On success the file is closed only after the last read, because every read depends on
        ' the position left by the one before it.
        Finally
            ' This runs whether or not a read threw, so the file number is released in both cases.
            FileClose(FileNumber)
        End Try
        ' Reached only when all 42 reads succeeded, so the list view is rebuilt after every map
        ' field has been replaced.
        EBSD_Interface.CreateMyListView()

        ' SIG12 is redrawn again after the list view rebuild, which makes it the last map drawn by
        ' this method.
        EBSD_Interface.redraw(map_FDM_SIG12)

        ' Units are set after all redraws, so every drawing above was made before these units were
        ' attached. Only part of the maps get one: ALP13 and ALP23 get µm-1 and THE33 gets µm-2,
        ' while the other components of those two tensors, RhoSS and PHASE are not assigned here.
        map_FDM_ALPHA.unite = "µm-1"
        map_FDM_ALP13.unite = "µm-1"
        map_FDM_ALP23.unite = "µm-1"
        map_FDM_THETA.unite = "µm-2"
        map_FDM_THE33.unite = "µm-2"
        map_FDM_SIG11.unite = "MPa"
        map_FDM_SIG22.unite = "MPa"
        map_FDM_SIG33.unite = "MPa"
        map_FDM_SIG32.unite = "MPa"
        map_FDM_SIG31.unite = "MPa"
        map_FDM_SIG12.unite = "MPa"
        ' The von Mises strain and all six strain components are given an empty unit. The von
        ' Mises stress gets MPa like the stress components.
        map_FDM_EPSVM.unite = ""
        map_FDM_SIGVM.unite = "MPa"
        ' All six rotation maps, elastic and plastic, are labelled in radians.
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
        ' The energy unit is "J/cm" followed by the value of _3_sup.
        map_FDM_ENERG.unite = "J/cm" & _3_sup
    End Sub
#End Region

End Class
