<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PROF_Strain
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lbl_min As Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SaveAsImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddToReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents CB_drawmode As System.Windows.Forms.ComboBox
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyToClipboardToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Lbl_hkl_section As System.Windows.Forms.Label
    Friend WithEvents Lbl_PROF_Options As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents NUD_alpha_inf As System.Windows.Forms.NumericUpDown
    Friend WithEvents CB_nbpt As System.Windows.Forms.CheckBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Regression_a As System.Windows.Forms.Label
    Friend WithEvents Lbl_Stress As System.Windows.Forms.Label
    Friend WithEvents Panel_PROF_Strain_Options As System.Windows.Forms.Panel
    Friend WithEvents lbl_Max As System.Windows.Forms.Label
    Friend WithEvents CB_charttype As System.Windows.Forms.ComboBox
    Friend WithEvents Label274 As System.Windows.Forms.Label
    Friend WithEvents Panel_PROF_Strain_Plot_Ligne As System.Windows.Forms.Panel
    Friend WithEvents Lbl_PROF_Plot_Ligne As System.Windows.Forms.Label
    Friend WithEvents Btn_color_line As System.Windows.Forms.Button
    Friend WithEvents Label278 As System.Windows.Forms.Label
    Friend WithEvents Label277 As System.Windows.Forms.Label
    Friend WithEvents NUD_linewidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents CB_markertype As System.Windows.Forms.ComboBox
    Friend WithEvents Label276 As System.Windows.Forms.Label
    Friend WithEvents NUD_markersize As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label275 As System.Windows.Forms.Label
    Friend WithEvents Btn_color_Points As System.Windows.Forms.Button
    Friend WithEvents Label279 As System.Windows.Forms.Label
    Friend WithEvents ColorDialogLine As System.Windows.Forms.ColorDialog
    Friend WithEvents ColorDialogPoints As System.Windows.Forms.ColorDialog
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Nud_alpha_sup As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RB_Theta_0_enter As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Theta_0_Mean As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Nud_Isotrop_Nu_1 As NumericUpDown
    Friend WithEvents Label2 As Label
    Friend WithEvents Nud_Isotrop_E_1 As NumericUpDown
    Friend WithEvents Label5 As Label
    Friend WithEvents Nud_Incidence_angle As NumericUpDown
    Friend WithEvents CB_Spiral_Correction As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents NUD_PROF_Theta0_1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Regression_b As System.Windows.Forms.Label
    Friend WithEvents Lbl_Regression_R As System.Windows.Forms.Label
    Friend WithEvents Panel_PROF_Strain_Results As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Pic_Box_PROF_Detecteur As System.Windows.Forms.PictureBox
    Friend WithEvents Lbl_Local_Val As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Nud_Distance_Detec_Sample As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Distance_init As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog_Prof As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Lbl_Select_Phase As System.Windows.Forms.Label
    Friend WithEvents Panel_Select_Phase As System.Windows.Forms.Panel
    Friend WithEvents RB_Phase_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Phase_1 As System.Windows.Forms.RadioButton
    Friend WithEvents NUD_PROF_Theta0_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Nud_Isotrop_E_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Nud_Isotrop_Nu_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Lambda_used As System.Windows.Forms.Label
End Class
