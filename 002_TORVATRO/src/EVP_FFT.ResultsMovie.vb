' Turns a run of EVP-FFT binary outputs into a video of one chosen quantity. For each time step,
' make_evpfft_movie builds that step's Output file name and maps the quantity name to its block
' index. It then skips the blocks stored ahead of that quantity and hands the open file number to
' read_and_plot_map_bin, which fills a fresh MAP. EBSD_Interface redraws that MAP and captures it
' as a bitmap. The bitmaps build up in a list that TORVATRO_Video.make_mpg4_from_image encodes
' once the loop ends. The form-level counters N_Step_G and I_Step_G hold the total and current
' frame counts during the run and are cleared on both ways out of the method.
Imports Accord.Video.FFMPEG
Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord


Partial Public Class EVP_FFT
    Inherits Form


    ''' <summary>
    ''' Draws one frame per time step from the EVP-FFT result files, captures each as a bitmap, and
    ''' encodes all frames into an MP4 at the chosen FPS. The step loop reads every step's file and
    ''' ends before any video is written if lamapnom is not a drawable quantity.
    ''' </summary>
    Private Sub make_evpfft_movie(lamapnom As String)
        ' Holds the 1-based block index chosen by the lookup table below. Only a matching Case
        ' assigns it, so for a name the table lacks it keeps its declared Integer value of 0. The
        ' skip loop then runs from 0 to -2, reads nothing, and the Case Else in the second Select
        ' rejects the name.
        Dim type_image As Integer
        ' N_Step_G holds the total frame count for this run and is set back to zero when the video
        ' is done.
        N_Step_G = NUD_number_of_timesteps.Value
        ' Starting at zero means the first drawn step raises I_Step_G to 1 and the last raises it
        ' to the step count, which equals N_Step_G when every step is drawn.
        I_Step_G = 0
        Dim timeStep As Integer
        ' Declared outside the loop and overwritten on each pass by whichever padding branch
        ' matches the current step.
        Dim st As String = ""
        ' Collects one captured bitmap per drawn step, in step order, and is passed whole to the
        ' encoder after the loop. If the step count is 0, the loop has no passes and the list
        ' reaches the encoder empty.
        Dim liste_im As New List(Of Bitmap)
        ' Steps run from 1 to the value of NUD_number_of_timesteps, and one frame is captured per
        ' step.
        For tmp = 0 To NUD_number_of_timesteps.Value - 1
            ' tmp counts from 0 but the Output files are numbered from 1. So tmp 0 reads
            ' Output_00001.bin, and the last pass reads the file whose number equals
            ' NUD_number_of_timesteps.
            timeStep = tmp + 1
            ' Pads the step number to five digits to build the file name. For example, step 7
            ' gives "00007" and step 123 gives "00123". The branches cover steps 1 to 9999.
            If timeStep < 10 Then st = "0000" + timeStep.ToString
            ' The ranges do not overlap, so at most one branch assigns st for a given step. For
            ' example, step 10 fails the first test, takes this branch and gives "00010".
            If timeStep > 9 And timeStep < 100 Then st = "000" + timeStep.ToString
            If timeStep > 99 And timeStep < 1000 Then st = "00" + timeStep.ToString
            If timeStep > 999 And timeStep < 10000 Then st = "0" + timeStep.ToString
            ' For step 12, st is "00012" and the path ends in \evpfft\Outputs\Output_00012.bin
            ' under mypath.
            Dim fichier As String = mypath + "\evpfft\Outputs\Output_" + st + ".bin"

            ' The grid size comes from lo_EBSD and sets both the read buffer and the drawn map, so
            ' the Output files must have been written for the same grid.
            Dim dimx As Integer = lo_EBSD.NbpixX
            ' Both sizes are read again on every pass. Their product dimx*dimy also sizes the skip
            ' buffer below.
            Dim dimy As Integer = lo_EBSD.NbpixY




            ' The index is the 1-based position of the quantity's block inside each Output file,
            ' so this order has to follow the file layout. A name missing here must also be
            ' missing from the Select below, where it is rejected.
            Select Case lamapnom
                ' lamapnom does not change inside the loop, so this lookup gives the same index on
                ' every step. The blocks run in this order: alpha and its nine components, theta
                ' and its nine components, six stress components and the von Mises stress, six
                ' strain components and the von Mises strain, three elastic rotations, three
                ' plastic rotations, energy, then SSD density.
                Case "FDM__ALPHA"
                    type_image = 1
                Case "FDM__ALP11"
                    type_image = 2
                Case "FDM__ALP12"
                    type_image = 3
                Case "FDM__ALP13"
                    type_image = 4
                Case "FDM__ALP21"
                    type_image = 5
                Case "FDM__ALP22"
                    type_image = 6
                Case "FDM__ALP23"
                    type_image = 7
                Case "FDM__ALP31"
                    type_image = 8
                Case "FDM__ALP32"
                    type_image = 9
                Case "FDM__ALP33"
                    type_image = 10
                Case "FDM__THETA"
                    type_image = 11
                Case "FDM__THE11"
                    type_image = 12
                Case "FDM__THE12"
                    type_image = 13
                Case "FDM__THE13"
                    type_image = 14
                Case "FDM__THE21"
                    type_image = 15
                Case "FDM__THE22"
                    type_image = 16
                Case "FDM__THE23"
                    type_image = 17
                Case "FDM__THE31"
                    type_image = 18
                Case "FDM__THE32"
                    type_image = 19
                Case "FDM__THE33"
                    type_image = 20
                ' The stress and strain components are indexed in the order 11, 22, 33, 32, 31,
                ' 12. This differs from the row-by-row order used for the alpha and theta
                ' components, so any new entry has to follow the block order actually stored in
                ' the file.
                Case "FDM__SIG11"
                    type_image = 21
                Case "FDM__SIG22"
                    type_image = 22
                Case "FDM__SIG33"
                    type_image = 23
                Case "FDM__SIG32"
                    type_image = 24
                Case "FDM__SIG31"
                    type_image = 25
                Case "FDM__SIG12"
                    type_image = 26
                Case "FDM_SIG_VM"
                    type_image = 27
                Case "FDM__EPS11"
                    type_image = 28
                Case "FDM__EPS22"
                    type_image = 29
                Case "FDM__EPS33"
                    type_image = 30
                Case "FDM__EPS32"
                    type_image = 31
                Case "FDM__EPS31"
                    type_image = 32
                Case "FDM__EPS12"
                    type_image = 33
                Case "FDM_EPS_VM"
                    type_image = 34
                Case "FDM__OMEl1"
                    type_image = 35
                Case "FDM__OMEl2"
                    type_image = 36
                Case "FDM__OMEl3"
                    type_image = 37
                Case "FDM__OMPl1"
                    type_image = 38
                Case "FDM__OMPl2"
                    type_image = 39
                Case "FDM__OMPl3"
                    type_image = 40
                Case "FDM__ENERG"
                    type_image = 41
                Case "FDM_RhoSSD"
                    type_image = 42
            End Select

            'reading

            Dim flnb1 As Integer = FreeFile()
            ' FreeFile supplies an unused file number for this step. Binary mode lets FileGet read
            ' raw Singles from the current position, with no record structure.
            FileOpen(flnb1, fichier, OpenMode.Binary)
            ' Each FileGet into this buffer advances the file position by its size, dimx*dimy*2
            ' Singles of 4 bytes. For a 100 x 50 grid that is 10000 values, or 40000 bytes per
            ' quantity block, so the buffer size must match the block size in the file.
            Dim var(0 To dimx * dimy * 2 - 1) As Single
            ' Skips the type_image-1 blocks stored before the chosen quantity, leaving the file
            ' positioned at its block for read_and_plot_map_bin. For type_image 1 nothing is
            ' skipped, and for 42 the first 41 blocks are passed over.
            For i = 0 To type_image - 1 - 1
                ' Each call fills the whole buffer, so every skipped block is read as exactly
                ' dimx*dimy*2 values. The values read here are thrown away; only the file position
                ' they leave behind matters.
                FileGet(flnb1, var)
            Next


            ' A placeholder that each drawable case replaces with the map it has just filled, so
            ' the capture below always gets the current step's map. The Case Else path exits
            ' before this value is ever used.
            Dim ALLMAPS As New MAP
            ' Every case reads from the current position of flnb1, so it relies on the skip loop
            ' above. Each name here needs a matching entry in the index table.
            Select Case lamapnom

                ' Index 1, so nothing has been skipped and the file is still at offset zero when
                ' read_and_plot_map_bin reads this block.
                Case "FDM__ALPHA"
                    ' Counts the frames drawn so far. It is reset to zero before the loop and
                    ' after the video is made, alongside N_Step_G.
                    I_Step_G += 1
                    ' Each step drops the previous step's map from listmap and builds a fresh MAP,
                    ' so a frame never shows data left over from an earlier step.
                    listmap.Remove(map_FDM_ALPHA)
                    ' The new MAP is stored back into the form-level field. After the movie, that
                    ' field therefore holds the map from the last step.
                    map_FDM_ALPHA = New MAP
                    ' "pos" is passed for ALPHA, THETA, the von Mises values, energy and SSD
                    ' density, and "posneg" for the tensor and rotation components.
                    Call read_and_plot_map_bin(map_FDM_ALPHA, "FDM__ALPHA", "Alpha FDDM EVPFFT", "pos", flnb1, dimx, dimy, True)
                    ' Only the chosen quantity's map is redrawn on each step. The other map fields
                    ' are left as they were.
                    EBSD_Interface.redraw(map_FDM_ALPHA)
                    ' ALLMAPS lets the single capture call after this Select serve all 42 cases
                    ' without knowing which field was filled.
                    ALLMAPS = map_FDM_ALPHA

                ' The first of the nine alpha components, which take indices 2 to 10. Its block
                ' starts after one skipped block, at byte offset dimx*dimy*8 in the file.
                Case "FDM__ALP11"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_ALP11)
                    map_FDM_ALP11 = New MAP
                    Call read_and_plot_map_bin(map_FDM_ALP11, "FDM__ALP11", "Alpha11 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_ALP11)
                    ALLMAPS = map_FDM_ALP11

                Case "FDM__ALP12"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_ALP12)
                    map_FDM_ALP12 = New MAP
                    Call read_and_plot_map_bin(map_FDM_ALP12, "FDM__ALP12", "Alpha12 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_ALP12)
                    ALLMAPS = map_FDM_ALP12

                Case "FDM__ALP13"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_ALP13)
                    map_FDM_ALP13 = New MAP
                    Call read_and_plot_map_bin(map_FDM_ALP13, "FDM__ALP13", "Alpha13 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_ALP13)
                    ALLMAPS = map_FDM_ALP13

                Case "FDM__ALP21"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_ALP21)
                    map_FDM_ALP21 = New MAP
                    Call read_and_plot_map_bin(map_FDM_ALP21, "FDM__ALP21", "Alpha21 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_ALP21)
                    ALLMAPS = map_FDM_ALP21

                Case "FDM__ALP22"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_ALP22)
                    map_FDM_ALP22 = New MAP
                    Call read_and_plot_map_bin(map_FDM_ALP22, "FDM__ALP22", "Alpha22 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_ALP22)
                    ALLMAPS = map_FDM_ALP22

                Case "FDM__ALP23"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_ALP23)
                    map_FDM_ALP23 = New MAP
                    Call read_and_plot_map_bin(map_FDM_ALP23, "FDM__ALP23", "Alpha23 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_ALP23)
                    ALLMAPS = map_FDM_ALP23

                Case "FDM__ALP31"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_ALP31)
                    map_FDM_ALP31 = New MAP
                    Call read_and_plot_map_bin(map_FDM_ALP31, "FDM__ALP31", "Alpha31 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_ALP31)
                    ALLMAPS = map_FDM_ALP31

                Case "FDM__ALP32"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_ALP32)
                    map_FDM_ALP32 = New MAP
                    Call read_and_plot_map_bin(map_FDM_ALP32, "FDM__ALP32", "Alpha32 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_ALP32)
                    ALLMAPS = map_FDM_ALP32

                Case "FDM__ALP33"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_ALP33)
                    map_FDM_ALP33 = New MAP
                    Call read_and_plot_map_bin(map_FDM_ALP33, "FDM__ALP33", "Alpha33 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_ALP33)
                    ALLMAPS = map_FDM_ALP33

                ' Index 11, so ten blocks are skipped first. Theta and its components follow the
                ' same pattern as the alpha entries above.
                Case "FDM__THETA"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_THETA)
                    map_FDM_THETA = New MAP
                    Call read_and_plot_map_bin(map_FDM_THETA, "FDM__THETA", "Theta FDDM EVPFFT", "pos", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_THETA)
                    ALLMAPS = map_FDM_THETA

                ' The theta components take indices 12 to 20, in the same row order 11, 12, 13, 21
                ' up to 33 as the alpha components.
                Case "FDM__THE11"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_THE11)
                    map_FDM_THE11 = New MAP
                    Call read_and_plot_map_bin(map_FDM_THE11, "FDM__THE11", "Theta11 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_THE11)
                    ALLMAPS = map_FDM_THE11

                Case "FDM__THE12"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_THE12)
                    map_FDM_THE12 = New MAP
                    Call read_and_plot_map_bin(map_FDM_THE12, "FDM__THE12", "Theta12 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_THE12)
                    ALLMAPS = map_FDM_THE12

                Case "FDM__THE13"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_THE13)
                    map_FDM_THE13 = New MAP
                    Call read_and_plot_map_bin(map_FDM_THE13, "FDM__THE13", "Theta13 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_THE13)
                    ALLMAPS = map_FDM_THE13

                Case "FDM__THE21"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_THE21)
                    map_FDM_THE21 = New MAP
                    Call read_and_plot_map_bin(map_FDM_THE21, "FDM__THE21", "Theta21 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_THE21)
                    ALLMAPS = map_FDM_THE21

                Case "FDM__THE22"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_THE22)
                    map_FDM_THE22 = New MAP
                    Call read_and_plot_map_bin(map_FDM_THE22, "FDM__THE22", "Theta22 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_THE22)
                    ALLMAPS = map_FDM_THE22

                Case "FDM__THE23"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_THE23)
                    map_FDM_THE23 = New MAP
                    Call read_and_plot_map_bin(map_FDM_THE23, "FDM__THE23", "Theta23 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_THE23)
                    ALLMAPS = map_FDM_THE23

                Case "FDM__THE31"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_THE31)
                    map_FDM_THE31 = New MAP
                    Call read_and_plot_map_bin(map_FDM_THE31, "FDM__THE31", "Theta31 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_THE31)
                    ALLMAPS = map_FDM_THE31

                Case "FDM__THE32"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_THE32)
                    map_FDM_THE32 = New MAP
                    Call read_and_plot_map_bin(map_FDM_THE32, "FDM__THE32", "Theta32 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_THE32)
                    ALLMAPS = map_FDM_THE32

                Case "FDM__THE33"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_THE33)
                    map_FDM_THE33 = New MAP
                    Call read_and_plot_map_bin(map_FDM_THE33, "FDM__THE33", "Theta33 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_THE33)
                    ALLMAPS = map_FDM_THE33

                ' The stress components take indices 21 to 26, in the order 11, 22, 33, 32, 31,
                ' 12.
                Case "FDM__SIG11"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_SIG11)
                    map_FDM_SIG11 = New MAP
                    Call read_and_plot_map_bin(map_FDM_SIG11, "FDM__SIG11", "Sigma 11 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_SIG11)
                    ALLMAPS = map_FDM_SIG11

                Case "FDM__SIG22"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_SIG22)
                    map_FDM_SIG22 = New MAP
                    Call read_and_plot_map_bin(map_FDM_SIG22, "FDM__SIG22", "Sigma 22 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_SIG22)
                    ALLMAPS = map_FDM_SIG22

                Case "FDM__SIG33"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_SIG33)
                    map_FDM_SIG33 = New MAP
                    Call read_and_plot_map_bin(map_FDM_SIG33, "FDM__SIG33", "Sigma 33 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_SIG33)
                    ALLMAPS = map_FDM_SIG33

                Case "FDM__SIG32"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_SIG32)
                    map_FDM_SIG32 = New MAP
                    Call read_and_plot_map_bin(map_FDM_SIG32, "FDM__SIG32", "Sigma 32 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_SIG32)
                    ALLMAPS = map_FDM_SIG32

                Case "FDM__SIG31"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_SIG31)
                    map_FDM_SIG31 = New MAP
                    Call read_and_plot_map_bin(map_FDM_SIG31, "FDM__SIG31", "Sigma 31 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_SIG31)
                    ALLMAPS = map_FDM_SIG31

                Case "FDM__SIG12"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_SIG12)
                    map_FDM_SIG12 = New MAP
                    Call read_and_plot_map_bin(map_FDM_SIG12, "FDM__SIG12", "Sigma 12 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_SIG12)
                    ALLMAPS = map_FDM_SIG12

                ' The von Mises stress comes right after the six stress components, at index 27,
                ' so 26 blocks are skipped before it. Unlike most cases, its title has no EVPFFT
                ' suffix.
                Case "FDM_SIG_VM"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_SIGVM)
                    map_FDM_SIGVM = New MAP
                    Call read_and_plot_map_bin(map_FDM_SIGVM, "FDM_SIG_VM", "Sigma von Mises", "pos", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_SIGVM)
                    ALLMAPS = map_FDM_SIGVM

                ' The strain components take indices 28 to 33, in the same 11, 22, 33, 32, 31, 12
                ' order as the stress components.
                Case "FDM__EPS11"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_EPS11)
                    map_FDM_EPS11 = New MAP
                    Call read_and_plot_map_bin(map_FDM_EPS11, "FDM__EPS11", "Epsilon 11 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_EPS11)
                    ALLMAPS = map_FDM_EPS11

                Case "FDM__EPS22"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_EPS22)
                    map_FDM_EPS22 = New MAP
                    Call read_and_plot_map_bin(map_FDM_EPS22, "FDM__EPS22", "Epsilon 22 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_EPS22)
                    ALLMAPS = map_FDM_EPS22

                Case "FDM__EPS33"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_EPS33)
                    map_FDM_EPS33 = New MAP
                    Call read_and_plot_map_bin(map_FDM_EPS33, "FDM__EPS33", "Epsilon 33 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_EPS33)
                    ALLMAPS = map_FDM_EPS33

                Case "FDM__EPS32"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_EPS32)
                    map_FDM_EPS32 = New MAP
                    Call read_and_plot_map_bin(map_FDM_EPS32, "FDM__EPS32", "Epsilon 32 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_EPS32)
                    ALLMAPS = map_FDM_EPS32

                Case "FDM__EPS31"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_EPS31)
                    map_FDM_EPS31 = New MAP
                    Call read_and_plot_map_bin(map_FDM_EPS31, "FDM__EPS31", "Epsilon 31 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_EPS31)
                    ALLMAPS = map_FDM_EPS31

                Case "FDM__EPS12"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_EPS12)
                    map_FDM_EPS12 = New MAP
                    Call read_and_plot_map_bin(map_FDM_EPS12, "FDM__EPS12", "Epsilon 12 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_EPS12)
                    ALLMAPS = map_FDM_EPS12

                ' Index 34. Like the von Mises stress, its title has no EVPFFT suffix.
                Case "FDM_EPS_VM"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_EPSVM)
                    map_FDM_EPSVM = New MAP
                    Call read_and_plot_map_bin(map_FDM_EPSVM, "FDM_EPS_VM", "Epsilon von Mises", "pos", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_EPSVM)
                    ALLMAPS = map_FDM_EPSVM

                ' The elastic rotations take indices 35 to 37, and the plastic rotations that
                ' follow take 38 to 40.
                Case "FDM__OMEl1"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_OMEl1)
                    map_FDM_OMEl1 = New MAP
                    Call read_and_plot_map_bin(map_FDM_OMEl1, "FDM__OMEl1", "Elastic Rotation /1 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_OMEl1)
                    ALLMAPS = map_FDM_OMEl1

                Case "FDM__OMEl2"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_OMEl2)
                    map_FDM_OMEl2 = New MAP
                    Call read_and_plot_map_bin(map_FDM_OMEl2, "FDM__OMEl2", "Elastic Rotation /2 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_OMEl2)
                    ALLMAPS = map_FDM_OMEl2

                Case "FDM__OMEl3"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_OMEl3)
                    map_FDM_OMEl3 = New MAP
                    Call read_and_plot_map_bin(map_FDM_OMEl3, "FDM__OMEl3", "Elastic Rotation /3 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_OMEl3)
                    ALLMAPS = map_FDM_OMEl3

                Case "FDM__OMPl1"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_OMPl1)
                    map_FDM_OMPl1 = New MAP
                    Call read_and_plot_map_bin(map_FDM_OMPl1, "FDM__OMPl1", "Plastic Rotation /1 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_OMPl1)
                    ALLMAPS = map_FDM_OMPl1

                Case "FDM__OMPl2"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_OMPl2)
                    map_FDM_OMPl2 = New MAP
                    Call read_and_plot_map_bin(map_FDM_OMPl2, "FDM__OMPl2", "Plastic Rotation /2 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_OMPl2)
                    ALLMAPS = map_FDM_OMPl2

                Case "FDM__OMPl3"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_OMPl3)
                    map_FDM_OMPl3 = New MAP
                    Call read_and_plot_map_bin(map_FDM_OMPl3, "FDM__OMPl3", "Plastic Rotation /3 FDDM EVPFFT", "posneg", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_OMPl3)
                    ALLMAPS = map_FDM_OMPl3

                ' Index 41, the second-to-last block in the table.
                Case "FDM__ENERG"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_ENERG)
                    map_FDM_ENERG = New MAP
                    Call read_and_plot_map_bin(map_FDM_ENERG, "FDM__ENERG", "Energy FDDM EVPFFT", "pos", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_ENERG)
                    ALLMAPS = map_FDM_ENERG

                ' The field is named map_FDM_RhoSS, while the Case label and the key passed to the
                ' reader are both FDM_RhoSSD. This is index 42, the last entry in the table.
                Case "FDM_RhoSSD"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_RhoSS)
                    map_FDM_RhoSS = New MAP
                    Call read_and_plot_map_bin(map_FDM_RhoSS, "FDM_RhoSSD", "SSD Density FDDM EVPFFT", "pos", flnb1, dimx, dimy, True)
                    EBSD_Interface.redraw(map_FDM_RhoSS)
                    ALLMAPS = map_FDM_RhoSS

                Case Else
                    ' Because the lookup is the same on every pass, this is reached on the first
                    ' step for any name outside the 42 drawable keys. By this point the step's
                    ' file has already been opened.
                    Dim Message As String = "This quantity can not be drawn"
                    ' Either answer leaves the method at once, so no video is produced for an
                    ' undrawable quantity.
                    Dim MSGBOX As New MessageBox(Message, False, False, "echec")
                    ' The file is closed before the dialog is shown, so the file number is
                    ' released on this early exit as well.
                    FileClose(flnb1)
                    ' Both counters are cleared here too, so this early exit leaves them as the
                    ' normal end does. liste_im is simply dropped, and fin_PGB is not called on
                    ' this path.
                    N_Step_G = 0
                    I_Step_G = 0
                    ' ShowDialog blocks until the user closes the dialog. The result only decides
                    ' which Exit Sub runs.
                    Select Case MSGBOX.ShowDialog
                        Case DialogResult.Yes, DialogResult.No
                            Exit Sub
                        Case Else
                            Exit Sub
                    End Select

            End Select


            ' The capture must follow the redraw so the bitmap holds this step's map. The
            ' dark-background and map-only choices are read from EBSD_Interface on every frame.
            Dim bb = EBSD_Interface.savemapasclipboard2(ALLMAPS, True, EBSD_Interface.CB_dark_background.Checked, EBSD_Interface.CB_Map_Only.Checked, False)

            ' All frames stay in memory until encoding, so memory use grows with the number of
            ' time steps.
            liste_im.Add(bb)


            ' The file is closed only after read_and_plot_map_bin has finished reading from flnb1,
            ' because it reads through this file number.
            FileClose(flnb1)

        Next
        ' Frames are encoded in capture order, so step 1 comes first. The frame rate is taken from
        ' NUD_video_FPS.
        TORVATRO_Video.make_mpg4_from_image(liste_im, "", NUD_video_FPS.Value)

        ' Both counters are cleared only after encoding has returned.
        N_Step_G = 0
        ' Because the counters are cleared only at this point, N_Step_G and I_Step_G still hold
        ' the run's final counts while make_mpg4_from_image is encoding.
        I_Step_G = 0

        ' Called last, after the frames have gone to the encoder and both counters are zero. It is
        ' reached only on the normal path, where every step was drawn.
        Call fin_PGB()

    End Sub


End Class
