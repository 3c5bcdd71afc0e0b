' Marks each grid point of the calibration map's X/Y range with a translucent disc and a
' crosshair, drawn over the map image at image scale. Drawing goes straight onto the control after
' a Refresh, so the next repaint erases it.
Imports TORVATRO.Indexation
Imports NationalInstruments.DAQmx.Internal
Imports NationalInstruments.DAQmx
Imports Lumenera_api
Imports Lumenera_api.Helpers
Imports Accord.Video
Imports Accord.Video.FFMPEG
Imports System.Drawing
Imports PureHDF
Imports TwainControl
Imports System.Drawing.Imaging
Imports Accord.Math
Imports NationalInstruments
Imports System.Drawing.Drawing2D

Partial Public Class Indexation
    Inherits System.Windows.Forms.Form

#Region "indexation_pour_caracterisation"
    Private Sub draw_grille_calibration_map()

        ' initialisation indexation_pour_caracterisation
        PB_calibration_map.Refresh()
        Dim rect As New Rectangle
        Dim echelle As Single
        ' Scan pixels to image pixels, from the width alone and used for Y too: a 1000-pixel-wide
        ' image over 500 scan pixels gives 2.
        echelle = PB_calibration_map.Image.Width / (param_scan.area_NbpixX)
        Dim g As Graphics = PB_calibration_map.CreateGraphics
        Dim brush As New SolidBrush(Color.FromArgb(128, 33, 145, 255))
        Dim pas_X, pas_Y, Nb_X, NB_Y As Integer
        pas_X = NUD_Xmap_stp.Value
        pas_Y = NUD_Ymap_stp.Value
        ' Integer division, counting both ends: min 1, max 21, step 5 gives 20\5+1 = 5 points.
        Nb_X = (NUD_Xmap_max.Value - NUD_Xmap_min.Value) \ pas_X + 1
        NB_Y = (NUD_Ymap_max.Value - NUD_Ymap_min.Value) \ pas_Y + 1
        rect.Width = Int(pas_X * echelle)
        rect.Height = Int(pas_Y * echelle)


        For Xmap_i = 0 To Nb_X - 1
            ' Coordinates are treated as 1-based, so the point sits at (min-1+i*step)*echelle, and
            ' half the width is taken off to centre the disc on it.
            rect.X = Xmap_i * pas_X * echelle + (NUD_Xmap_min.Value - 1) * echelle - rect.Width / 2
            For Ymap_i = 0 To NB_Y - 1
                rect.Y = Ymap_i * pas_Y * echelle + (NUD_Ymap_min.Value - 1) * echelle - rect.Height / 2
                ' A 360-degree pie fills the whole ellipse.
                g.FillPie(brush, rect, 0, 360)
                g.DrawLine(Pens.DodgerBlue, New Point(rect.X + rect.Width / 2, rect.Y), New Point(rect.X + rect.Width / 2, rect.Y + rect.Height))
                g.DrawLine(Pens.DodgerBlue, New Point(rect.X, rect.Y + rect.Height / 2), New Point(rect.X + rect.Width, rect.Y + rect.Height / 2))
            Next
        Next
        brush.Dispose()
        g.Dispose()
    End Sub
#End Region

End Class
