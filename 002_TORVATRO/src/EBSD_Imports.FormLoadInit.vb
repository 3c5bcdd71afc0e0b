Imports System.Windows.Forms

Imports System.IO
Imports System.Text 'TextEncoding
Imports TORVATRO.ModulepublicDeclarations

Partial Public Class EBSD_Imports
    Inherits System.Windows.Forms.Form

    '------------ Form initialisation ------------ 
    Private Sub EBSD_Imports_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lo_EBSD = Nothing   'initialize link with Module
        mypath = System.Windows.Forms.Application.StartupPath
        '--- Default position for an input file in (.txt) or (.csv) format ---
        If ModulepublicDeclarations.FileExtension_TORVATRO = "txt" Or ModulepublicDeclarations.FileExtension_TORVATRO = "csv" Then
            ' The X-or-Y scan order choice is only shown for txt or csv input, and is hidden for
            ' every other extension
            Panel_X_varie_first.Visible = True
        Else
            Panel_X_varie_first.Visible = False
        End If
    End Sub

    '--- Init Form variables
    Public Sub init_control_import(filefull As String, filedir As String, filesansext As String)
        ' Output name is the input name with ".ebsd.torvatro" appended, e.g. filedir "D:\maps" and
        ' filesansext "scan1" give "D:\maps\scan1.ebsd.torvatro"
        FileDeSortie = filedir & "\" & filesansext & ".ebsd.torvatro"

        ' Clears the status text from a previous import so it does not show for the new file
        StatusLabel.Text = "" 'efface la baleine de succès
        TextBox2.Clear()
        TextBox2.Visible = True

        TextBox1.Clear()
        TBoxNbX.Text = ""
        TBoxNbY.Text = ""
        TBoxStepX.Text = ""
        TBoxStepY.Text = ""
        TBoxNbPhase.Text = ""
        TextBoxNbLineHeader.Text = ""
        '
        NUDPhase.Value = 0 'first phase number
        ' Each of these NumericUpDown controls needs a Minimum of 0 or less, otherwise setting 0
        ' throws ArgumentOutOfRangeException
        NUDEuler1.Value = 0
        NUDEuler2.Value = 0
        NUDEuler3.Value = 0
        NUDMAD.Value = 0
        NUDBC.Value = 0
        NUDBS.Value = 0
        ' The separator list needs at least one item, otherwise Items(0) throws
        CB_separator.SelectedItem = CB_separator.Items(0)
        '
        DGW_Phases.RowCount = 0    'Reset datagridview
        DGW_Phases.ColumnCount = 0    'Reset datagridview
        '
        For ValV As Integer = 0 To 5
            ' TablVal must already hold at least six elements (indexes 0 to 5), otherwise this
            ' loop throws
            TablVal(ValV) = 0
        Next

        '-- Error cases
        ErrCol = 0
        ErrVal = 0
        ErrPhase = 0

        ' Both text boxes only display information, so the user cannot edit them
        TextBox1.ReadOnly = True
        TextBox2.ReadOnly = True

        '-- Label for info
        Label17.Text = "Input File: " + ModulepublicDeclarations.datafilefull_TORVATRO
        ' Must run after FileDeSortie is set at the top of this method, or the label shows a stale
        ' name
        Label2.Text = "Output File: " + FileDeSortie    'initialize label for info + visibility
        Label2.Visible = True
        Btn_noisered.Visible = True

    End Sub

End Class
