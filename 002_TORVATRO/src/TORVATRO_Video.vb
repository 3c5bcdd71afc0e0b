' Writes MP4 videos through the Accord FFMPEG VideoFileWriter, either from a list of maps rendered
' one by one or from ready bitmaps. Each routine asks the user for a target with a SaveFileDialog
' and takes the frame size from the first image. It rounds that size up to even numbers, opens the
' writer, and stretches every frame to that size before writing it. The module-level Largeur,
' Hauteur and currentmap are shared state that these routines overwrite. The writer is closed even
' when a frame fails.
Option Strict Off
Option Explicit On

Imports NationalInstruments.DAQmx
Imports PureHDF
Imports System.Numerics
Imports HDF5DotNet

Imports System.Windows.Threading

Imports System.Threading.Thread
Imports System.Windows.Forms
Imports Accord.Video.DirectShow
Imports Accord.Video.FFMPEG

Module TORVATRO_Video
    Public Sub make_mpg4_from_maps(maplist As List(Of MAP), fichierdesortie As String)
        Dim savefile As New SaveFileDialog
        savefile.Title = "Save your Movie As...."
        savefile.InitialDirectory = DirName_TORVATRO
        savefile.FileName = "TORVATRO_LATTICE_VIDEO.mp4"
        savefile.Filter = "MPEG4 files (*.mp4)|*.mp4"

        If savefile.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            If savefile.FileName <> String.Empty Then
                ' This render, with its first two flags set, is used only to set the video size.
                ' Frames are rendered without those flags and are rescaled to this size.
                Dim the_map As Bitmap = EBSD_Interface.savemapasclipboard2(currentmap, True, True, False, False)
                Largeur = the_map.Width
                Hauteur = the_map.Height
                ' take even dimension for all image to be the same size
                If Largeur Mod 2 > 0 Then
                    ' For example, a 301x200 render gives a 302x200 video.
                    Largeur += 1
                End If
                If Hauteur Mod 2 > 0 Then
                    Hauteur += 1
                End If
                Dim I_video As New VideoFileWriter
                Dim filename As String = ""
                filename = savefile.FileName
                ' One frame per second, so each map stays on screen for one second.
                I_video.Open(filename, Largeur, Hauteur, 1, VideoCodec.Default)
                Try
                    For k As Integer = 0 To maplist.Count - 1
                        ' Each map becomes currentmap for its render, and the last map stays
                        ' current afterwards.
                        currentmap = maplist.Item(k)
                        Dim ImageSource As Bitmap = EBSD_Interface.savemapasclipboard2(currentmap, False, False, False, False)
                        Using frame As New Bitmap(ImageSource, Largeur, Hauteur)
                            I_video.WriteVideoFrame(frame)
                        End Using
                    Next
                Catch ex As Exception
                    ' A failure stops at the failing frame, and the frames written before it stay
                    ' in the file once the writer is closed below.
                    System.Windows.Forms.MessageBox.Show("Video export failed: " & ex.Message)
                End Try

                I_video.Close()
            End If
        End If
    End Sub
    Public Sub make_mpg4_from_image(imagelist As List(Of Bitmap), fichierdesortie As String, FPS As Integer)
        Dim savefile As New SaveFileDialog
        savefile.Title = "Save your Movie As...."
        savefile.InitialDirectory = DirName_TORVATRO
        savefile.FileName = fichierdesortie
        savefile.Filter = "MPEG4 files (*.mp4)|*.mp4"

        If savefile.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            If savefile.FileName <> String.Empty Then

                ' The first bitmap fixes the size; an empty list throws here, before the writer is
                ' opened and outside the Try.
                Largeur = imagelist.Item(0).Width
                Hauteur = imagelist.Item(0).Height
                ' take even dimension for all image to be the same size
                If Largeur Mod 2 > 0 Then
                    Largeur += 1
                End If
                If Hauteur Mod 2 > 0 Then
                    Hauteur += 1
                End If
                Dim I_video As New VideoFileWriter
                Dim filename As String = ""
                filename = savefile.FileName
                ' The caller's FPS sets how long each bitmap stays on screen, for example 10 gives
                ' 0.1 s per frame.
                I_video.Open(filename, Largeur, Hauteur, FPS, VideoCodec.Default)
                Try
                    For k As Integer = 0 To imagelist.Count - 1
                        Dim ImageSource As Bitmap = imagelist.Item(k)
                        ' Only the scaled copy is disposed; the caller's bitmaps stay owned by the
                        ' caller.
                        Using frame As New Bitmap(ImageSource, Largeur, Hauteur)
                            I_video.WriteVideoFrame(frame)
                        End Using
                    Next
                Catch ex As Exception
                    System.Windows.Forms.MessageBox.Show("Video export failed: " & ex.Message)
                End Try

                I_video.Close()
            End If
        End If
    End Sub

End Module
