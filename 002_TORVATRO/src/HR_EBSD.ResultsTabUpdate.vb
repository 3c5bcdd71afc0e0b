' Copies the results tab's stored plot-selection flags onto its checkboxes, so that the form shows
' the current state of those Boolean fields. TAB_Res___Update_GUI is the entry point. It clears
' EventsOn, syncs the map checkboxes, runs the units/min-max refresh and then the plot-option
' refresh, and sets EventsOn back to True. The map sync reads one field per checkbox, grouped as
' CS1, CSc, CS2, frame-independent and CS1 independent-grid. TAB_Config_Output_Frame decides
' whether the CSc group is shown. The fields are the source and the boxes only mirror them, except
' for the CSc fields, which the sync may reset itself.
Imports System.Windows.Forms.DataVisualization.Charting
Imports PureHDF
Imports Accord.Imaging.Filters
Imports AForge
Imports Accord
Imports Accord.Math
Imports Accord.Collections
Imports Accord.Statistics
Imports Accord.Imaging
Imports System.Runtime
Imports Accord.IO
Imports Accord.Math.Optimization.Losses
Imports System.Math
Imports Accord.Fuzzy
Imports Accord.Diagnostics
Imports Accord.Audio
Imports Accord.Neuro
Imports Accord.Neuro.Networks
Imports Accord.Neuro.ActivationFunctions
Imports Accord.Neuro.Learning
Imports Accord.MachineLearning
Imports System.Drawing.Imaging


Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form

#Region "TAB_Config"
#End Region


#Region "TAB_Res"

    'TAB_Res_Plot#


#End Region



#Region "TAB_Res_subs"

    Private Sub TAB_Res___Update_GUI()
        ' In WinForms, setting Checked from code raises CheckedChanged. EventsOn stays False while
        ' the boxes are written, so handlers that test it can tell these writes apart from user
        ' clicks.
        EventsOn = False

        TAB_Res___Update_GUI___CB_Map_to_plot()
        TAB_Res___Update_GUI___Units_and_MinMax("")
        TAB_Res___Update_GUI___PlotOpt()

        EventsOn = True
    End Sub
    ''' <summary>
    ''' Sets each checkbox's Checked to exactly its field's value, so a box is cleared as well as
    ''' ticked. Nothing is read back from the boxes into the fields.
    ''' </summary>
    Private Sub TAB_Res___Update_GUI___CB_Map_to_plot()
        ' This is cleared again here so that the method can also be called on its own, outside
        ' TAB_Res___Update_GUI.
        EventsOn = False

        ' CS1 variables
        If TAB_Res_Plot_Wij_____CS1 Then CB_TAB_Res_Plot_Wij_____CS1.Checked = True Else CB_TAB_Res_Plot_Wij_____CS1.Checked = False
        If TAB_Res_Plot_Eij_____CS1 Then CB_TAB_Res_Plot_Eij_____CS1.Checked = True Else CB_TAB_Res_Plot_Eij_____CS1.Checked = False
        If TAB_Res_Plot_Sij_____CS1 Then CB_TAB_Res_Plot_Sij_____CS1.Checked = True Else CB_TAB_Res_Plot_Sij_____CS1.Checked = False
        If TAB_Res_Plot_GND_____CS1 Then CB_TAB_Res_Plot_GND_____CS1.Checked = True Else CB_TAB_Res_Plot_GND_____CS1.Checked = False
        If TAB_Res_Plot_GNDcurv_CS1 Then CB_TAB_Res_Plot_GNDcurv_CS1.Checked = True Else CB_TAB_Res_Plot_GNDcurv_CS1.Checked = False
        If TAB_Res_Plot_GNDcurl_CS1 Then CB_TAB_Res_Plot_GNDcurl_CS1.Checked = True Else CB_TAB_Res_Plot_GNDcurl_CS1.Checked = False

        ' CSc variables
        Select Case TAB_Config_Output_Frame
            ' With output frame "CS1", the CSc boxes are hidden and their fields are forced to
            ' False. A CSc plot chosen earlier is therefore dropped rather than kept while hidden,
            ' and switching to "CSC" later shows those boxes unticked.
            Case = "CS1"
                CB_TAB_Res_Plot_Wij_____CSc.Visible = False : TAB_Res_Plot_Wij_____CSc = False
                CB_TAB_Res_Plot_Eij_____CSc.Visible = False : TAB_Res_Plot_Eij_____CSc = False
                CB_TAB_Res_Plot_Sij_____CSc.Visible = False : TAB_Res_Plot_Sij_____CSc = False
                CB_TAB_Res_Plot_GND_____CSc.Visible = False : TAB_Res_Plot_GND_____CSc = False
                CB_TAB_Res_Plot_GNDcurv_CSc.Visible = False : TAB_Res_Plot_GNDcurv_CSc = False
                CB_TAB_Res_Plot_GNDcurl_CSc.Visible = False : TAB_Res_Plot_GNDcurl_CSc = False

            ' With "CSC", each box is made visible and then mirrors its field. Any other frame
            ' string matches neither case and leaves CSc visibility, ticks and fields as they
            ' were.
            Case = "CSC"
                CB_TAB_Res_Plot_Wij_____CSc.Visible = True : If TAB_Res_Plot_Wij_____CSc Then CB_TAB_Res_Plot_Wij_____CSc.Checked = True Else CB_TAB_Res_Plot_Wij_____CSc.Checked = False
                CB_TAB_Res_Plot_Eij_____CSc.Visible = True : If TAB_Res_Plot_Eij_____CSc Then CB_TAB_Res_Plot_Eij_____CSc.Checked = True Else CB_TAB_Res_Plot_Eij_____CSc.Checked = False
                CB_TAB_Res_Plot_Sij_____CSc.Visible = True : If TAB_Res_Plot_Sij_____CSc Then CB_TAB_Res_Plot_Sij_____CSc.Checked = True Else CB_TAB_Res_Plot_Sij_____CSc.Checked = False
                CB_TAB_Res_Plot_GND_____CSc.Visible = True : If TAB_Res_Plot_GND_____CSc Then CB_TAB_Res_Plot_GND_____CSc.Checked = True Else CB_TAB_Res_Plot_GND_____CSc.Checked = False
                CB_TAB_Res_Plot_GNDcurv_CSc.Visible = True : If TAB_Res_Plot_GNDcurv_CSc Then CB_TAB_Res_Plot_GNDcurv_CSc.Checked = True Else CB_TAB_Res_Plot_GNDcurv_CSc.Checked = False
                CB_TAB_Res_Plot_GNDcurl_CSc.Visible = True : If TAB_Res_Plot_GNDcurl_CSc Then CB_TAB_Res_Plot_GNDcurl_CSc.Checked = True Else CB_TAB_Res_Plot_GNDcurl_CSc.Checked = False

        End Select

        ' CS2
        If TAB_Res_Plot_Wij_____CS2 Then CB_TAB_Res_Plot_Wij_____CS2.Checked = True Else CB_TAB_Res_Plot_Wij_____CS2.Checked = False
        ' The CS2 group has only the Wij, Eij and Sij maps, with no GND boxes. It is synced
        ' whatever the output frame is.
        If TAB_Res_Plot_Eij_____CS2 Then CB_TAB_Res_Plot_Eij_____CS2.Checked = True Else CB_TAB_Res_Plot_Eij_____CS2.Checked = False
        If TAB_Res_Plot_Sij_____CS2 Then CB_TAB_Res_Plot_Sij_____CS2.Checked = True Else CB_TAB_Res_Plot_Sij_____CS2.Checked = False

        ' CS independent
        If TAB_Res_Plot_Deso_______ Then CB_TAB_Res_Plot_Deso_______.Checked = True Else CB_TAB_Res_Plot_Deso_______.Checked = False
        If TAB_Res_Plot_EeqVM______ Then CB_TAB_Res_Plot_EeqVM______.Checked = True Else CB_TAB_Res_Plot_EeqVM______.Checked = False
        If TAB_Res_Plot_SeqVM______ Then CB_TAB_Res_Plot_SeqVM______.Checked = True Else CB_TAB_Res_Plot_SeqVM______.Checked = False
        If TAB_Res_Plot_Shydrostat_ Then CB_TAB_Res_Plot_Shydrostat_.Checked = True Else CB_TAB_Res_Plot_Shydrostat_.Checked = False
        If TAB_Res_Plot_EnergyDensi Then CB_TAB_Res_Plot_EnergyDensi.Checked = True Else CB_TAB_Res_Plot_EnergyDensi.Checked = False
        If TAB_Res_Plot_GNDnorm____ Then CB_TAB_Res_Plot_GNDnorm____.Checked = True Else CB_TAB_Res_Plot_GNDnorm____.Checked = False
        If TAB_Res_Plot_ICGN_NbIter Then CB_TAB_Res_Plot_ICGN_NbIter.Checked = True Else CB_TAB_Res_Plot_ICGN_NbIter.Checked = False
        If TAB_Res_Plot_ICGN_RsdIni Then CB_TAB_Res_Plot_ICGN_RsdIni.Checked = True Else CB_TAB_Res_Plot_ICGN_RsdIni.Checked = False
        If TAB_Res_Plot_ICGN_RsdFin Then CB_TAB_Res_Plot_ICGN_RsdFin.Checked = True Else CB_TAB_Res_Plot_ICGN_RsdFin.Checked = False

        ' CS1 independant grid data
        If TAB_Res_Plot_Wij_IND_CS1 Then CB_TAB_Res_Plot_Wij_IND_CS1.Checked = True Else CB_TAB_Res_Plot_Wij_IND_CS1.Checked = False
        ' The CS1 independent-grid group is synced regardless of output frame, just like the CS2
        ' and frame-independent groups above.
        If TAB_Res_Plot_Deso_IND___ Then CB_TAB_Res_Plot_Deso_IND___.Checked = True Else CB_TAB_Res_Plot_Deso_IND___.Checked = False
        If TAB_Res_Plot_GND_IND_CS1 Then CB_TAB_Res_Plot_GND_IND_CS1.Checked = True Else CB_TAB_Res_Plot_GND_IND_CS1.Checked = False
        If TAB_Res_Plot_GNDnorm_IND Then CB_TAB_Res_Plot_GNDnorm_IND.Checked = True Else CB_TAB_Res_Plot_GNDnorm_IND.Checked = False

        ' Turns handler processing back on once every box in the groups above has been written.
        EventsOn = True
    End Sub


#End Region

End Class
