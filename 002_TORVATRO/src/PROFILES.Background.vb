Partial Public Class PROFILES
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A background zone whose start lies beyond its end (peaks too close together) marks both
    ''' bounds, as checkNUD marks a missing value; a valid or unused (0, 0) zone is shown normal.
    ''' </summary>
    Private Sub checknud_bgd(ByVal NUD_debut As NumericUpDown, ByVal NUD_fin As NumericUpDown)
        Dim couleur As Color = If(NUD_debut.Value > NUD_fin.Value, Color.OrangeRed, Color.DodgerBlue)
        NUD_debut.BackColor = couleur
        NUD_fin.BackColor = couleur
    End Sub

End Class
