' Builds a video of one chosen simulation output quantity as it changes over every timestep of an
' EVPFFT run. For each timestep it opens that step's binary output file and skips over the blocks
' that come before the requested quantity. It then replaces the form's map for that quantity with
' a freshly read one, redraws it, and captures the drawn map as a bitmap. The bitmaps are
' collected in timestep order and handed to the video writer at the frame rate set on the form.
' The shared counters N_Step_G and I_Step_G are set at the start, advanced once per frame, and
' reset to zero with a call to fin_PGB on both the normal and the failure exit.
Imports System.IO
Imports System.Threading.Thread
Imports System.Math
Imports System.Convert
Imports System.Environment
Imports Microsoft.VisualBasic.FileIO
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Imports HDF.PInvoke
Imports HDF5DotNet


Partial Public Class FDDM_EVPFFT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' lamapnom selects the quantity and must equal one of the case labels exactly, including case
    ''' and underscores, for example "FDM__SIG11" or "FDM_RhoSSD". Any other value is rejected
    ''' inside the loop on the first timestep, so no frame is captured and no video is produced.
    ''' </summary>
    Private Sub make_evpfft_movie(lamapnom As String) 'makes a movie of an evolving quantity
        ' N_Step_G is the total number of frames to build and I_Step_G counts the frames done so
        ' far. Each successful case below adds one to I_Step_G, so after the last timestep the two
        ' are equal.
        N_Step_G = NUD_number_of_timesteps.Value
        I_Step_G = 0


        'folder containing evpfft ouptut - for each timestep corresponding to each iteration
        Dim ifolder As Integer
        ' Holds the five-digit, zero-padded step index that forms part of each output file name.
        Dim smovie As String = ""
        ' Collects one captured bitmap per timestep; the order of this list is the frame order of
        ' the final video.
        Dim RAW As List(Of Bitmap) = New List(Of Bitmap)


        ' Runs once per timestep, with l going from 0 to count-1. If the timestep count is zero
        ' the body never runs and the video call receives an empty list.
        For l = 0 To NUD_number_of_timesteps.Value - 1
            'define file to open
            ifolder = l + 1

            ' The four range tests pad ifolder to five characters. For example, step 7 gives
            ' "00007", 42 gives "00042", 356 gives "00356" and 1234 gives "01234". Only indices
            ' from 1 to 9999 are covered by these branches.
            If ifolder < 10 Then
                smovie = "0000" & ifolder.ToString
            End If
            If ifolder > 9 And ifolder < 100 Then
                smovie = "000" & ifolder.ToString
            End If
            If ifolder > 99 And ifolder < 1000 Then
                smovie = "00" & ifolder.ToString
            End If
            If ifolder > 999 And ifolder < 10000 Then
                smovie = "0" & ifolder.ToString
            End If

            ' For example, the first pass opens mypath\evpfft\Outputs\Output_00001.bin, and step
            ' 12 opens Output_00012.bin.
            Dim chemin As String = mypath & "\evpfft\Outputs\Output_" & smovie & ".bin"

            ' The map grid size comes from the loaded EBSD data. It fixes both the size of each
            ' block in the file and the size of the map that is read.
            Dim px = lo_EBSD.NbpixX
            Dim py = lo_EBSD.NbpixY

            'Reads one particular file in the directory "Outputs"
            '*********************************
            Dim num As Integer
            ' num is the 1-based position of the requested quantity's block inside each output
            ' file. Because num alone decides how many blocks are skipped, the order of these
            ' cases has to match the block layout of the file. A name not listed here leaves num
            ' at 0.
            Select Case lamapnom
                Case "FDM__ALPHA"
                    num = 1
                Case "FDM__ALP11"
                    num = 2
                Case "FDM__ALP12"
                    num = 3
                Case "FDM__ALP13"
                    num = 4
                Case "FDM__ALP21"
                    num = 5
                Case "FDM__ALP22"
                    num = 6
                Case "FDM__ALP23"
                    num = 7
                Case "FDM__ALP31"
                    num = 8
                Case "FDM__ALP32"
                    num = 9
                Case "FDM__ALP33"
                    num = 10
                Case "FDM__THETA"
                    num = 11
                Case "FDM__THE11"
                    num = 12
                Case "FDM__THE12"
                    num = 13
                Case "FDM__THE13"
                    num = 14
                Case "FDM__THE21"
                    num = 15
                Case "FDM__THE22"
                    num = 16
                Case "FDM__THE23"
                    num = 17
                Case "FDM__THE31"
                    num = 18
                Case "FDM__THE32"
                    num = 19
                Case "FDM__THE33"
                    num = 20
                Case "FDM__SIG11"
                    num = 21
                Case "FDM__SIG22"
                    num = 22
                Case "FDM__SIG33"
                    num = 23
                Case "FDM__SIG32"
                    num = 24
                Case "FDM__SIG31"
                    num = 25
                Case "FDM__SIG12"
                    num = 26
                Case "FDM_SIG_VM"
                    num = 27
                Case "FDM__EPS11"
                    num = 28
                Case "FDM__EPS22"
                    num = 29
                Case "FDM__EPS33"
                    num = 30
                Case "FDM__EPS32"
                    num = 31
                Case "FDM__EPS31"
                    num = 32
                Case "FDM__EPS12"
                    num = 33
                Case "FDM_EPS_VM"
                    num = 34
                Case "FDM__OMEl1"
                    num = 35
                Case "FDM__OMEl2"
                    num = 36
                Case "FDM__OMEl3"
                    num = 37
                Case "FDM__OMPl1"
                    num = 38
                Case "FDM__OMPl2"
                    num = 39
                Case "FDM__OMPl3"
                    num = 40
                Case "FDM__ENERG"
                    num = 41
                Case "FDM_RhoSSD"
                    num = 42
            End Select

            'define variable
            Dim FileNum As Integer = FreeFile()
            'open binary file
            FileOpen(FileNum, chemin, OpenMode.Binary, OpenAccess.Default, OpenShare.Default, -1)

            ' The skip buffer holds px*py*2 Single values, and each FileGet of it consumes that
            ' many 4-byte values from the file. For example, with px=100 and py=80 that is 16000
            ' values, or 64000 bytes, per skipped block.
            Dim single_array() As Single = New Single(px * py * 2 - 1) {}
            'skip the columns before the column num
            For k = 0 To num - 1 - 1
                ' The loop from 0 to num-2 runs num-1 times, so "FDM__ALPHA" (num 1) skips nothing
                ' and "FDM__SIG11" (num 21) skips 20 blocks. This leaves the file position at the
                ' start of block num, which is where read_and_plot_map_bin then reads through
                ' FileNum. When num is 0 the loop does not run at all.
                FileGet(FileNum, single_array)
            Next k

            ' themap records which map was rebuilt, so the single capture call after the Select
            ' can work for every quantity.
            Dim themap As MAP = New MAP
            ' Every case follows the same order. It advances the frame counter, removes the
            ' previous map object from listmap, creates a new MAP in the quantity's field, reads
            ' and plots it from the open file, redraws it, and finally points themap at it. Remove
            ' has to run before the field is reassigned, because it needs the previous step's
            ' object reference.
            Select Case lamapnom
                Case "FDM__ALPHA"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_ALPHA)
                    map_FDM_ALPHA = New MAP
                    ' The magnitude-type quantities (ALPHA, THETA, SIG_VM, EPS_VM, ENERG, RhoSSD)
                    ' pass "pos", and all tensor and rotation components pass "posneg". A new
                    ' quantity must be given one of these two strings to match its group.
                    read_and_plot_map_bin(map_FDM_ALPHA, "FDM__ALPHA", "Alpha FDDM EVPFFT", "pos", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_ALPHA)
                    themap = map_FDM_ALPHA
                Case "FDM__ALP11"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_ALP11)
                    map_FDM_ALP11 = New MAP
                    read_and_plot_map_bin(map_FDM_ALP11, "FDM__ALP11", "Alpha11 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_ALP11)
                    themap = map_FDM_ALP11
                Case "FDM__ALP12"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_ALP12)
                    map_FDM_ALP12 = New MAP
                    read_and_plot_map_bin(map_FDM_ALP12, "FDM__ALP12", "Alpha12 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_ALP12)
                    themap = map_FDM_ALP12
                Case "FDM__ALP13"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_ALP13)
                    map_FDM_ALP13 = New MAP
                    read_and_plot_map_bin(map_FDM_ALP13, "FDM__ALP13", "Alpha13 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_ALP13)
                    themap = map_FDM_ALP13
                Case "FDM__ALP21"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_ALP21)
                    map_FDM_ALP21 = New MAP
                    read_and_plot_map_bin(map_FDM_ALP21, "FDM__ALP21", "Alpha21 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_ALP21)
                    themap = map_FDM_ALP21
                Case "FDM__ALP22"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_ALP22)
                    map_FDM_ALP22 = New MAP
                    read_and_plot_map_bin(map_FDM_ALP22, "FDM__ALP22", "Alpha22 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_ALP22)
                    themap = map_FDM_ALP22
                Case "FDM__ALP23"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_ALP23)
                    map_FDM_ALP23 = New MAP
                    read_and_plot_map_bin(map_FDM_ALP23, "FDM__ALP23", "Alpha23 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_ALP23)
                    themap = map_FDM_ALP23
                Case "FDM__ALP31"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_ALP31)
                    map_FDM_ALP31 = New MAP
                    read_and_plot_map_bin(map_FDM_ALP31, "FDM__ALP31", "Alpha31 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_ALP31)
                    themap = map_FDM_ALP31
                Case "FDM__ALP32"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_ALP32)
                    map_FDM_ALP32 = New MAP
                    read_and_plot_map_bin(map_FDM_ALP32, "FDM__ALP32", "Alpha32 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_ALP32)
                    themap = map_FDM_ALP32
                Case "FDM__ALP33"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_ALP33)
                    map_FDM_ALP33 = New MAP
                    read_and_plot_map_bin(map_FDM_ALP33, "FDM__ALP33", "Alpha33 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_ALP33)
                    themap = map_FDM_ALP33
                Case "FDM__THETA"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_THETA)
                    map_FDM_THETA = New MAP
                    read_and_plot_map_bin(map_FDM_THETA, "FDM__THETA", "Theta FDDM EVPFFT", "pos", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_THETA)
                    themap = map_FDM_THETA
                Case "FDM__THE11"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_THE11)
                    map_FDM_THE11 = New MAP
                    read_and_plot_map_bin(map_FDM_THE11, "FDM__THE11", "Theta11 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_THE11)
                    themap = map_FDM_THE11
                Case "FDM__THE12"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_THE12)
                    map_FDM_THE12 = New MAP
                    read_and_plot_map_bin(map_FDM_THE12, "FDM__THE12", "Theta12 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_THE12)
                    themap = map_FDM_THE12
                Case "FDM__THE13"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_THE13)
                    map_FDM_THE13 = New MAP
                    read_and_plot_map_bin(map_FDM_THE13, "FDM__THE13", "Theta13 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_THE13)
                    themap = map_FDM_THE13
                Case "FDM__THE21"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_THE21)
                    map_FDM_THE21 = New MAP
                    read_and_plot_map_bin(map_FDM_THE21, "FDM__THE21", "Theta21 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_THE21)
                    themap = map_FDM_THE21
                Case "FDM__THE22"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_THE22)
                    map_FDM_THE22 = New MAP
                    read_and_plot_map_bin(map_FDM_THE22, "FDM__THE22", "Theta22 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_THE22)
                    themap = map_FDM_THE22
                Case "FDM__THE23"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_THE23)
                    map_FDM_THE23 = New MAP
                    read_and_plot_map_bin(map_FDM_THE23, "FDM__THE23", "Theta23 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_THE23)
                    themap = map_FDM_THE23
                Case "FDM__THE31"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_THE31)
                    map_FDM_THE31 = New MAP
                    read_and_plot_map_bin(map_FDM_THE31, "FDM__THE31", "Theta31 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_THE31)
                    themap = map_FDM_THE31
                Case "FDM__THE32"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_THE32)
                    map_FDM_THE32 = New MAP
                    read_and_plot_map_bin(map_FDM_THE32, "FDM__THE32", "Theta32 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_THE32)
                    themap = map_FDM_THE32
                Case "FDM__THE33"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_THE33)
                    map_FDM_THE33 = New MAP
                    read_and_plot_map_bin(map_FDM_THE33, "FDM__THE33", "Theta33 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_THE33)
                    themap = map_FDM_THE33
                Case "FDM__SIG11"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_SIG11)
                    map_FDM_SIG11 = New MAP
                    read_and_plot_map_bin(map_FDM_SIG11, "FDM__SIG11", "Sigma 11 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_SIG11)
                    themap = map_FDM_SIG11
                Case "FDM__SIG22"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_SIG22)
                    map_FDM_SIG22 = New MAP
                    read_and_plot_map_bin(map_FDM_SIG22, "FDM__SIG22", "Sigma 22 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_SIG22)
                    themap = map_FDM_SIG22
                Case "FDM__SIG33"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_SIG33)
                    map_FDM_SIG33 = New MAP
                    read_and_plot_map_bin(map_FDM_SIG33, "FDM__SIG33", "Sigma 33 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_SIG33)
                    themap = map_FDM_SIG33
                Case "FDM__SIG32"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_SIG32)
                    map_FDM_SIG32 = New MAP
                    read_and_plot_map_bin(map_FDM_SIG32, "FDM__SIG32", "Sigma 32 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_SIG32)
                    themap = map_FDM_SIG32
                Case "FDM__SIG31"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_SIG31)
                    map_FDM_SIG31 = New MAP
                    read_and_plot_map_bin(map_FDM_SIG31, "FDM__SIG31", "Sigma 31 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_SIG31)
                    themap = map_FDM_SIG31
                Case "FDM__SIG12"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_SIG12)
                    map_FDM_SIG12 = New MAP
                    read_and_plot_map_bin(map_FDM_SIG12, "FDM__SIG12", "Sigma 12 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_SIG12)
                    themap = map_FDM_SIG12
                Case "FDM_SIG_VM"
                    I_Step_G += 1
                    ' The key "FDM_SIG_VM" is kept in the field map_FDM_SIGVM. The underscored key
                    ' is still what gets passed as the map name.
                    listmap.Remove(map_FDM_SIGVM)
                    map_FDM_SIGVM = New MAP
                    read_and_plot_map_bin(map_FDM_SIGVM, "FDM_SIG_VM", "Sigma von Mises", "pos", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_SIGVM)
                    themap = map_FDM_SIGVM
                Case "FDM__EPS11"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_EPS11)
                    map_FDM_EPS11 = New MAP
                    read_and_plot_map_bin(map_FDM_EPS11, "FDM__EPS11", "Epsilon 11 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_EPS11)
                    themap = map_FDM_EPS11
                Case "FDM__EPS22"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_EPS22)
                    map_FDM_EPS22 = New MAP
                    read_and_plot_map_bin(map_FDM_EPS22, "FDM__EPS22", "Epsilon 22 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_EPS22)
                    themap = map_FDM_EPS22
                Case "FDM__EPS33"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_EPS33)
                    map_FDM_EPS33 = New MAP
                    read_and_plot_map_bin(map_FDM_EPS33, "FDM__EPS33", "Epsilon 33 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_EPS33)
                    themap = map_FDM_EPS33
                Case "FDM__EPS32"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_EPS32)
                    map_FDM_EPS32 = New MAP
                    read_and_plot_map_bin(map_FDM_EPS32, "FDM__EPS32", "Epsilon 32 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_EPS32)
                    themap = map_FDM_EPS32
                Case "FDM__EPS31"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_EPS31)
                    map_FDM_EPS31 = New MAP
                    read_and_plot_map_bin(map_FDM_EPS31, "FDM__EPS31", "Epsilon 31 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_EPS31)
                    themap = map_FDM_EPS31
                Case "FDM__EPS12"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_EPS12)
                    map_FDM_EPS12 = New MAP
                    read_and_plot_map_bin(map_FDM_EPS12, "FDM__EPS12", "Epsilon 12 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_EPS12)
                    themap = map_FDM_EPS12
                Case "FDM_EPS_VM"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_EPSVM)
                    map_FDM_EPSVM = New MAP
                    ' The "FDM_EPS_VM" key likewise maps to the field map_FDM_EPSVM, and the key
                    ' string itself is the name passed on.
                    read_and_plot_map_bin(map_FDM_EPSVM, "FDM_EPS_VM", "Epsilon von Mises", "pos", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_EPSVM)
                    themap = map_FDM_EPSVM
                Case "FDM__OMEl1"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_OMEl1)
                    map_FDM_OMEl1 = New MAP
                    read_and_plot_map_bin(map_FDM_OMEl1, "FDM__OMEl1", "Elastic Rotation /1 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_OMEl1)
                    themap = map_FDM_OMEl1
                Case "FDM__OMEl2"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_OMEl2)
                    map_FDM_OMEl2 = New MAP
                    read_and_plot_map_bin(map_FDM_OMEl2, "FDM__OMEl2", "Elastic Rotation /2 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_OMEl2)
                    themap = map_FDM_OMEl2
                Case "FDM__OMEl3"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_OMEl3)
                    map_FDM_OMEl3 = New MAP
                    read_and_plot_map_bin(map_FDM_OMEl3, "FDM__OMEl3", "Elastic Rotation /3 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_OMEl3)
                    themap = map_FDM_OMEl3
                Case "FDM__OMPl1"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_OMPl1)
                    map_FDM_OMPl1 = New MAP
                    read_and_plot_map_bin(map_FDM_OMPl1, "FDM__OMPl1", "Plastic Rotation /1 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_OMPl1)
                    themap = map_FDM_OMPl1
                Case "FDM__OMPl2"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_OMPl2)
                    map_FDM_OMPl2 = New MAP
                    read_and_plot_map_bin(map_FDM_OMPl2, "FDM__OMPl2", "Plastic Rotation /2 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_OMPl2)
                    themap = map_FDM_OMPl2
                Case "FDM__OMPl3"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_OMPl3)
                    map_FDM_OMPl3 = New MAP
                    read_and_plot_map_bin(map_FDM_OMPl3, "FDM__OMPl3", "Plastic Rotation /3 FDDM EVPFFT", "posneg", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_OMPl3)
                    themap = map_FDM_OMPl3
                Case "FDM__ENERG"
                    I_Step_G += 1
                    listmap.Remove(map_FDM_ENERG)
                    map_FDM_ENERG = New MAP
                    read_and_plot_map_bin(map_FDM_ENERG, "FDM__ENERG", "Energy FDDM EVPFFT", "pos", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_ENERG)
                    themap = map_FDM_ENERG
                Case "FDM_RhoSSD"
                    I_Step_G += 1
                    ' The key "FDM_RhoSSD" is kept in the field map_FDM_RhoSS, while the full key
                    ' string is passed to read_and_plot_map_bin.
                    listmap.Remove(map_FDM_RhoSS)
                    map_FDM_RhoSS = New MAP
                    read_and_plot_map_bin(map_FDM_RhoSS, "FDM_RhoSSD", "SSD Density FDDM EVPFFT", "pos", FileNum, px, py, True)
                    EBSD_Interface.redraw(map_FDM_RhoSS)
                    themap = map_FDM_RhoSS
                ' Reached for any lamapnom that is not listed. Since lamapnom is the same on every
                ' pass, this happens on the first timestep, after the first file is opened and
                ' before anything is added to RAW. The branch closes that file, resets both
                ' counters, calls fin_PGB, and leaves without calling the video writer.
                Case Else
                    Dim mytext As String
                    mytext = "This quantity can not be drawn"
                    Dim rep As System.Windows.Forms.DialogResult
                    Dim MessBox As New MessageBox(mytext, False, False, "echec")
                    rep = MessBox.ShowDialog
                    FileClose(FileNum)
                    N_Step_G = 0
                    I_Step_G = 0
                    fin_PGB()
                    Exit Sub
            End Select

            ' Captures the map that was just redrawn as a bitmap. The dark-background and map-only
            ' choices are read from the interface's checkboxes again on every pass, so each frame
            ' uses their state at the moment it is captured.
            Dim raw1 As Bitmap = CType(EBSD_Interface.savemapasclipboard2(themap, True, EBSD_Interface.CB_dark_background.Checked, EBSD_Interface.CB_Map_Only.Checked, False), Bitmap)
            RAW.Add(raw1)
            ' The file is closed only after the map has been read and captured, so each timestep's
            ' file number is released before FreeFile is called on the next pass.
            FileClose(FileNum)
        Next
        ' The frames are passed in timestep order, from step 1 to step N, and the frame rate comes
        ' from NUD_video_FPS.
        TORVATRO_Video.make_mpg4_from_image(RAW, "", NUD_video_FPS.Value)

        ' These resets mirror the failure branch, so the shared counters go back to zero whichever
        ' way the method ends.
        N_Step_G = 0
        I_Step_G = 0

        ' fin_PGB is called at the end of both the normal and the failure path, after the counters
        ' have been reset.
        fin_PGB()

    End Sub

End Class
