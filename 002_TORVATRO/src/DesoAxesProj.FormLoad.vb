' On form load, fills the projection controls with defaults taken from the current phase data,
' then calls vazytrace once.
Partial Public Class DesoAxesProj
    Inherits System.Windows.Forms.Form

    Private Sub DesoAxesProj_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call initval()
    End Sub


    Sub initval()
        ' The phase selector is one-based, so each lookup below subtracts one to index the phase
        ' arrays.
        PROJ_NUDPhase.Maximum = lo_EBSD.Nbphase
        ComboBoxColoringProj.SelectedItem = ComboBoxColoringProj.Items(0)
        ColorDialog1.Color = Color.GhostWhite
        NUD_oneover.Value = 1
        Try
            Dim phaseSyms = lo_EBSD.LesSyms(PROJ_NUDPhase.Value - 1)
        Catch ex As Exception
        End Try
        PRM_nbpolefig = 12
        Dim nbSym As Integer = lo_EBSD.LesSyms(PROJ_NUDPhase.Value - 1).length - 1
        NUD_MinAngle_par.Value = 2
        NUD_MaxAngle_par.Value = lo_EBSD.les_phases(PROJ_NUDPhase.Value - 1).maxdeso
        NUDNbPole.Value = PRM_nbpolefig
        ' Runs last, once every control above holds its default.
        vazytrace()

    End Sub

End Class
