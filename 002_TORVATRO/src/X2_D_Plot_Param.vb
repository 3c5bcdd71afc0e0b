''' <summary>
''' Plot levels of the 2-D diffraction pattern window (Detect2D): the intensity range and, when a
''' layer channel is shown, the layer range. Detect2D fills the values before showing it.
''' </summary>
Public Class X2_D_Plot_Param

    Private Sub btn_apply_Click(sender As Object, e As EventArgs) Handles btn_apply.Click
        Detect2D.NUD_Interest_max.Value = Math.Max(Math.Min(NUD_maxlevel.Value, Detect2D.NUD_Interest_max.Maximum), Detect2D.NUD_Interest_max.Minimum)
        Detect2D.NUD_Interest_min.Value = Math.Max(Math.Min(NUD_minlevel.Value, Detect2D.NUD_Interest_min.Maximum), Detect2D.NUD_Interest_min.Minimum)
        If Panel8.Visible Then
            Lo_X_2D.Layer_maxscale = NUD_Layer_maxlevel.Value
            Lo_X_2D.Layer_minscale = NUD_Layer_minlevel.Value
        End If
        Detect2D.Trace_tout()
    End Sub

End Class
