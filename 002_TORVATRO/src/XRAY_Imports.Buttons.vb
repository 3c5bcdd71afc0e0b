Partial Public Class XRAY_Imports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts the import panels away and every file-type button back to its resting look, before
    ''' the button just pressed is highlighted (as in PROF_Imports and X2_D_Imports).
    ''' </summary>
    Private Sub backbtn()
        Panel_load_file_xray.Visible = False
        Panel_structure.Visible = False
        Panel_xray_loaded.Visible = False
        CB_filetypePF.Items.Clear()
        For Each lebouton As Button In {btn_SELBEVEL, btn_RIGAKU, btn_ResMat, btn_LABOTEX, btn_BRUKER, btn_Pana, btn_SEIFERT,
                                        btn_phikhi, btn_profiles, btn_2D, btn_SYNC, btn_KU_Velvitec, btn_Beartex, Btn_Neutron}
            lebouton.BackColor = Color.WhiteSmoke
            lebouton.FlatAppearance.BorderColor = Color.FromArgb(255, 93, 112, 130)
        Next
    End Sub

End Class
