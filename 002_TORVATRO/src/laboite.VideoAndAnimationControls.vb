' Implements the video export, PNG snapshot, mouse-wheel zoom and slider animations for the 3D ODF
' view of the laboite form. The video export enlarges the host control, then for each frame sets
' TrB_Theta, TrB_Alpha and TrB_Zoom from the chosen evolution curves. It then calls
' change_Position_ODF, renders UserControl11 to a WPF bitmap, converts it to a GDI+ Bitmap through
' an in-memory PNG and writes it to the video file. The animation buttons set flaganim and step a
' NumericUpDown from 0 to its Maximum, and each step fires a ValueChanged handler that calls
' redraw_ODF. Output files go to DirName_TORVATRO.
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Windows.Media.Imaging
Imports Accord.Video.FFMPEG

Partial Public Class laboite
    Inherits System.Windows.Forms.Form


    Private Sub btn_video_maker_Click(sender As Object, e As EventArgs) Handles btn_video_maker.Click

        'Adapting video resolution
        ElementHost1.Width = ElementHost1.Width * NUD_VIDEO_QUALITY.Value / 2
        ElementHost1.Height = ElementHost1.Height * NUD_VIDEO_QUALITY.Value / 2

        Dim frameWidth As Integer = ElementHost1.Width
        Dim frameHeight As Integer = ElementHost1.Height

        ' Odd sizes are rounded up to the next even number because MPEG4 and H264 encoding with
        ' 4:2:0 chroma needs even dimensions. For example, 751 becomes 752.
        If frameWidth Mod 2 > 0 Then
            frameWidth = frameWidth + 1
        End If

        If frameHeight Mod 2 > 0 Then
            frameHeight = frameHeight + 1
        End If

        Dim fichier_video As String = ""
        Dim VF As New VideoFileWriter
        'Open the video file

        Select Case CB_VIDEO_CODEC.SelectedItem
            ' Both codecs write the same .mp4 name, so only the codec differs and a new export
            ' replaces the previous file.
            Case "MPEG4"
                fichier_video = "TORVATRO_ODF_VIDEO.mp4"
                VF.Open(DirName_TORVATRO & "\" & fichier_video, frameWidth, frameHeight, NUD_video_FPS.Value, VideoCodec.MPEG4)

            Case "H264"
                fichier_video = "TORVATRO_ODF_VIDEO.mp4"
                VF.Open(DirName_TORVATRO & "\" & fichier_video, frameWidth, frameHeight, NUD_video_FPS.Value, VideoCodec.H264)
        End Select

        'define bitmap size
        Dim bmp As New Bitmap(frameWidth, frameHeight, PixelFormat.Format24bppRgb)

        Dim theta0 As Single = NUD_video_ROT_H_START.Value
        Dim alpha0 As Single = NUD_video_ROT_V_START.Value
        Dim zoom0 As Single = NUD_video_ZOOM_START.Value

        Dim theta1 As Single = NUD_video_ROT_H_END.Value
        Dim alpha1 As Single = NUD_video_ROT_V_END.Value
        Dim zoom1 As Single = NUD_video_ZOOM_END.Value

        ' The deltas are used only by the Linear and Triangle curves. The Sinus curves combine the
        ' start and end values directly.
        Dim dtheta As Single = NUD_video_ROT_H_END.Value - NUD_video_ROT_H_START.Value
        Dim dalpha As Single = NUD_video_ROT_V_END.Value - NUD_video_ROT_V_START.Value
        Dim dzoom As Single = NUD_video_ZOOM_END.Value - NUD_video_ZOOM_START.Value
        Dim nbf As Single = NUD_video_NBFRAMES.Value

        Dim phi As Single

        Public_Functions.debut_PGB("Making Video", 0, 0)

        Try
        ' frame / (nbf - 1) runs from 0 on the first frame to 1 on the last. With nbf = 101, frame
        ' 50 gives 0.5.
        For frame As Single = 0 To nbf - 1

            Public_Functions.active_PGB(frame, nbf - 1, 0, 0)

            Select Case CB_VIDEO_HROT_EVOL.SelectedItem

                Case "Linear"
                    'linear evolution for the angle H
                    TrB_Theta.Value = Math.Min(Math.Max(theta0 + dtheta * frame / (nbf - 1), 0), 360)

                Case "Triangle"

                    ' The first half covers start to end at double speed and the second half
                    ' returns to start. With start 0, end 180 and nbf 101, frames 25 and 75 both
                    ' give 90 and frame 100 gives 0.
                    If frame < nbf / 2 Then
                        TrB_Theta.Value = Math.Min(Math.Max(theta0 + dtheta * frame / (nbf - 1) * 2, 0), 360)
                    Else
                        TrB_Theta.Value = Math.Min(Math.Max(theta0 - dtheta * frame / (nbf - 1) * 2 + dtheta * 2, 0), 360)
                    End If

                Case "Sinus"
                    ' phi covers a full period, so the angle reaches end at a quarter, start at
                    ' half and 2*start - end at three quarters. Values outside 0..360 are wrapped
                    ' instead of clamped: start 10 and end 60 give -40 at three quarters, which
                    ' becomes (360 - 40) Mod 360 = 320.
                    phi = frame / (nbf - 1) * 2 * Math.PI
                    Dim thetaM As Single = theta0 + Math.Sin(phi) * theta1 - Math.Sin(phi) * theta0
                    If thetaM >= 0 And thetaM <= 360 Then
                        TrB_Theta.Value = thetaM
                    Else TrB_Theta.Value = (360 + thetaM) Mod 360
                    End If

                Case "Half Sinus"
                    phi = frame / (nbf - 1) * 2 * Math.PI
                    ' sin(phi/2) covers only half a period, so the angle rises from start to end
                    ' at the middle frame and returns to start on the last frame, clamped to
                    ' 0..360.
                    TrB_Theta.Value = Math.Min(Math.Max(theta0 + Math.Sin(phi / 2) * theta1 - Math.Sin(phi / 2) * theta0, 0), 360)

            End Select

            Select Case CB_VIDEO_VROT_EVOL.SelectedItem

                Case "Linear"
                    TrB_Alpha.Value = Math.Min(Math.Max(alpha0 + dalpha * frame / (nbf - 1), 0), 360)

                Case "Triangle"
                    If frame < nbf / 2 Then
                        TrB_Alpha.Value = Math.Min(Math.Max(alpha0 + dalpha * frame / (nbf - 1) * 2, 0), 360)
                    Else
                        TrB_Alpha.Value = Math.Min(Math.Max(alpha0 - dalpha * frame / (nbf - 1) * 2 + dalpha * 2, 0), 360)
                    End If

                Case "Sinus"

                    phi = frame / (nbf - 1) * 2 * Math.PI
                    Dim alphaM As Single = alpha0 + Math.Sin(phi) * alpha1 - Math.Sin(phi) * alpha0

                    ' Unlike the other vertical cases, the upper clamp here is the trackbar's own
                    ' Maximum rather than 360.
                    TrB_Alpha.Value = Math.Min(Math.Max(alphaM, 0), TrB_Alpha.Maximum)

                Case "Half Sinus"
                    phi = frame / (nbf - 1) * 2 * Math.PI
                    TrB_Alpha.Value = Math.Min(Math.Max(alpha0 + Math.Sin(phi / 2) * alpha1 - Math.Sin(phi / 2) * alpha0, 0), 360)

            End Select

            Select Case CB_VIDEO_ZOOM_EVOL.SelectedItem

                Case "Linear"
                    ' Zoom values are clamped to 0..100 in every curve.
                    TrB_Zoom.Value = Math.Min(Math.Max(zoom0 + dzoom * frame / (nbf - 1), 0), 100)

                Case "Triangle"
                    If frame < nbf / 2 Then
                        TrB_Zoom.Value = Math.Min(Math.Max(zoom0 + dzoom * frame / (nbf - 1) * 2, 0), 100)
                    Else
                        TrB_Zoom.Value = Math.Min(Math.Max(zoom0 - dzoom * frame / (nbf - 1) * 2 + dzoom * 2, 0), 100)
                    End If

                Case "Sinus"
                    phi = frame / (nbf - 1) * 2 * Math.PI
                    TrB_Zoom.Value = Math.Min(Math.Max(zoom0 + Math.Sin(phi) * zoom1 - Math.Sin(phi) * zoom0, 0), 100)

                Case "Half Sinus"
                    phi = frame / (nbf - 1) * 2 * Math.PI
                    TrB_Zoom.Value = Math.Min(Math.Max(zoom0 + Math.Sin(phi / 2) * zoom1 - Math.Sin(phi / 2) * zoom0, 0), 100)

            End Select

            'apply these ODF settings

            change_Position_ODF()
            ' change_Position_ODF applies the three trackbar values. DoEvents then lets pending UI
            ' messages, including the progress bar update, be processed before the view is
            ' captured.
            Application.DoEvents()

            ' At 96 DPI one device-independent unit is one pixel, so the capture matches
            ' frameWidth x frameHeight, which is what the video writer was opened with.
            Dim RTB As New System.Windows.Media.Imaging.RenderTargetBitmap(frameWidth, frameHeight, 96, 96, System.Windows.Media.PixelFormats.Default)
            RTB.Render(UserControl11)


            ' Encoding to PNG in memory and decoding it turns the WPF bitmap into the
            ' System.Drawing.Bitmap that WriteVideoFrame takes. IMG is disposed before MS because
            ' a GDI+ Bitmap built from a stream needs that stream for its whole lifetime.
            Dim MS As New MemoryStream()
            Dim BPE As New PngBitmapEncoder()
            BPE.Frames.Add(BitmapFrame.Create(RTB))
            BPE.Save(MS)
            Dim IMG As New System.Drawing.Bitmap(MS)

            VF.WriteVideoFrame(IMG)
            IMG.Dispose()
            MS.Dispose()

        Next

        Finally
        ' The Finally block runs even if a frame fails, so the progress bar is closed, the file is
        ' closed and the host is returned to its earlier size. The restore divides by the quality
        ' and multiplies by 2, which reverses the scaling done at the start.
        Public_Functions.fin_PGB()

        'Closing the video file
        VF.Close()

        'Readjusting video resolution
        ElementHost1.Width = Decimal.Multiply(Decimal.Divide(ElementHost1.Width, NUD_VIDEO_QUALITY.Value), 2)
        ElementHost1.Height = Decimal.Multiply(Decimal.Divide(ElementHost1.Height, NUD_VIDEO_QUALITY.Value), 2)
        End Try


        Dim DR As DialogResult
            ' The success dialog is the project's MessageBox form, built with the message, two
            ' flags and a title.
            Dim Msg As String = "The file " & fichier_video & vbCrLf & " has been created in your working directory: " & vbCrLf & DirName_TORVATRO
            Dim Boolret As Boolean = False
            Dim BoolLEGEND As Boolean = False
            Dim MY_MSG As New MessageBox(Msg, BoolRet, BoolLEGEND, "succes")

        DR = MY_MSG.ShowDialog()

            If DR = Windows.Forms.DialogResult.Yes Then

            Else
                If DR = Windows.Forms.DialogResult.No Then

                End If
            End If


    End Sub

    Private Sub NUD_SphereDiam_ValueChanged(sender As Object, e As EventArgs) Handles NUD_SphereDiam.ValueChanged

    End Sub

    Private Sub btn_redraw_Click(sender As Object, e As EventArgs) Handles btn_redraw.Click
        Me.Cursor = Cursors.WaitCursor
        ' Clearing flaganim before redrawing means redraw_ODF sees the state used outside the
        ' animation loops, which set it to 1 to 4.
        flaganim = 0
        redraw_ODF()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btn_savepng_Click(sender As Object, e As EventArgs) Handles Btn_savepng.Click
        Me.Cursor = Cursors.WaitCursor

        ' Uses the same PNG round trip as the video export, via ConvertToBitmapPF at 96 DPI. The
        ' fixed name 3D_ODF.png means every save goes to the same path.
        Dim RTB As RenderTargetBitmap = ConvertToBitmapPF(UserControl11, 96)
        Dim MS As New MemoryStream()
        Dim BPE As New PngBitmapEncoder()
        BPE.Frames.Add(BitmapFrame.Create(RTB))
        BPE.Save(MS)
        Dim bmp As Bitmap = New System.Drawing.Bitmap(MS)

        Dim nom As String = "3D_ODF.png"

        bmp.Save(DirName_TORVATRO & "\" & nom, Imaging.ImageFormat.Png)
        lbl_info.Text = "The file: " & nom & " is in your data directory"
        lbl_info.Visible = True

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Each wheel event moves the zoom one step, whatever the size of e.Delta. The Minimum and
    ''' Maximum checks keep TrackBar.Value inside its range, since an out-of-range value would
    ''' throw.
    ''' </summary>
    Private Sub laboule_MouseWheel(sender As Object, e As MouseEventArgs) Handles Me.MouseWheel
        'zoom management

        If e.Delta > 0 Then
            If Me.TrB_Zoom.Value < Me.TrB_Zoom.Maximum Then
                'ZOOM UP
                Me.TrB_Zoom.Value = Me.TrB_Zoom.Value + 1
                change_Position_ODF()
            Else

            End If

        Else
            If Me.TrB_Zoom.Value > Me.TrB_Zoom.Minimum Then
                'ZOOM DOWN
                Me.TrB_Zoom.Value = TrB_Zoom.Value - 1
                change_Position_ODF()
            Else

            End If

        End If


    End Sub

    Private Sub NUD_odfmaxphi1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_odfmaxphi1.ValueChanged
        ' Each change redraws, so the animation loops below redraw once per step.
        redraw_ODF()
    End Sub

    Private Sub NUD_odfmaxphi0_ValueChanged(sender As Object, e As EventArgs) Handles NUD_odfmaxphi0.ValueChanged
        redraw_ODF()
    End Sub

    Private Sub NUD_odfmaxphi2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_odfmaxphi2.ValueChanged
        redraw_ODF()
    End Sub

    Private Sub Btn_Animphi1_Click(sender As Object, e As EventArgs) Handles Btn_Animphi1.Click
        ' flaganim identifies which angle is being animated. The loop assigns 0, Increment,
        ' 2*Increment, and so on up to Maximum, and each change fires the ValueChanged handler and
        ' so redraw_ODF. For example, Maximum 90 and Increment 5 give 19 values, and DoEvents lets
        ' each redraw be shown.
        flaganim = 1
        Dim maxx As Decimal
        maxx = NUD_odfmaxphi1.Maximum
        For u = 0 To maxx Step NUD_odfmaxphi1.Increment
            NUD_odfmaxphi1.Value = u
            Application.DoEvents()
        Next

    End Sub

    Private Sub Btn_Animphi0_Click(sender As Object, e As EventArgs) Handles Btn_Animphi0.Click
        flaganim = 2
        Dim maxx As Decimal
        maxx = NUD_odfmaxphi0.Maximum
        For u = 0 To maxx Step NUD_odfmaxphi0.Increment
            NUD_odfmaxphi0.Value = u
            Application.DoEvents()
        Next

    End Sub

    Private Sub Btn_Animphi2_Click(sender As Object, e As EventArgs) Handles Btn_Animphi2.Click
        flaganim = 3
        Dim maxx As Decimal
        maxx = NUD_odfmaxphi2.Maximum
        For u = 0 To maxx Step NUD_odfmaxphi2.Increment
            NUD_odfmaxphi2.Value = u
            Application.DoEvents()
        Next

    End Sub

    Private Sub CB_drawmode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_drawmode.SelectedIndexChanged
        ' Each mode enables at most one of Panel3 and Panel8 and sets the elevation, 4 for Pseudo
        ' 3D and 2 otherwise, before redrawing.
        Select Case CStr(CB_drawmode.SelectedItem)
            Case "Full 3D"
                Panel3.Enabled = False
                Panel8.Enabled = False
                NUD_elevation.Value = 2

            Case "Sections Only"
                Panel3.Enabled = True
                Panel8.Enabled = False
                NUD_elevation.Value = 2

            Case "Pseudo 3D"
                Panel8.Enabled = True
                Panel3.Enabled = False
                NUD_elevation.Value = 4

        End Select

        redraw_ODF()

    End Sub

    Private Sub BTN_P3D_phi1_Click(sender As Object, e As EventArgs) Handles BTN_P3D_phi1.Click
        ' The pseudo-3D animations run only when the matching radio button is checked, and all
        ' three use flaganim = 4.
        If RB_P3D_phi1.Checked = True Then
            flaganim = 4
            Dim maxx As Decimal
            maxx = NUD_P3D_phi1.Maximum
            For u = 0 To maxx Step NUD_P3D_phi1.Increment
                NUD_P3D_phi1.Value = u
                Application.DoEvents()
            Next
        End If
    End Sub

    Private Sub BTN_P3D_phi0_Click(sender As Object, e As EventArgs) Handles BTN_P3D_phi0.Click
        If RB_P3D_phi.Checked = True Then
            flaganim = 4
            Dim maxx As Decimal
            maxx = NUD_P3D_phi0.Maximum
            For u = 0 To maxx Step NUD_P3D_phi0.Increment
                NUD_P3D_phi0.Value = u
                Application.DoEvents()
            Next
        End If
    End Sub

    Private Sub BTN_P3D_phi2_Click(sender As Object, e As EventArgs) Handles BTN_P3D_phi2.Click
        If RB_P3D_phi2.Checked = True Then
            flaganim = 4
            Dim maxx As Decimal
            maxx = NUD_P3D_phi2.Maximum
            For u = 0 To maxx Step NUD_P3D_phi2.Increment
                NUD_P3D_phi2.Value = u
                Application.DoEvents()
            Next
        End If
    End Sub

    Private Sub NUD_P3D_phi1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_P3D_phi1.ValueChanged
        redraw_ODF()
    End Sub

    Private Sub NUD_P3D_phi0_ValueChanged(sender As Object, e As EventArgs) Handles NUD_P3D_phi0.ValueChanged
        redraw_ODF()
    End Sub

    Private Sub NUD_P3D_phi2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_P3D_phi2.ValueChanged
        redraw_ODF()
    End Sub

    Private Sub RB_P3D_phi1_CheckedChanged(sender As Object, e As EventArgs) Handles RB_P3D_phi1.CheckedChanged
        ' CheckedChanged fires for both the button being checked and the one being cleared.
        ' Testing Checked limits the redraw to one per switch.
        If RB_P3D_phi1.Checked Then
            redraw_ODF()
        End If
    End Sub

    Private Sub RB_P3D_phi_CheckedChanged(sender As Object, e As EventArgs) Handles RB_P3D_phi.CheckedChanged
        If RB_P3D_phi.Checked Then
            redraw_ODF()
        End If
    End Sub

    Private Sub RB_P3D_phi2_CheckedChanged(sender As Object, e As EventArgs) Handles RB_P3D_phi2.CheckedChanged
        If RB_P3D_phi2.Checked Then
            redraw_ODF()
        End If
    End Sub

End Class
