' Shows the Alpha, 2Theta and count values under a pole-figure point in Lbl_Local_Val, reading
' them from FDP_Detecteur and writing Ind when all three come back negative.
Partial Public Class Prof_Strain_Complet
    Inherits System.Windows.Forms.Form

#Region "remplissage des StatusStrip lors du survol des figures de pole"

    Private Sub Remplit_StatusStrip(ByVal LePoint As PointF)
        Dim Alpha, TwoTheta, Counts As Single
        Dim StatusTxt As String = ""

        Try
            With FDP_Detecteur
                Try
                    .Get_Status_Info(LePoint.X, LePoint.Y, Alpha, TwoTheta, Counts)
                    If Alpha < 0 And TwoTheta < 0 And Counts < 0 Then
                        StatusTxt += " | Alpha= Ind,  2Theta= Ind"
                        StatusTxt += " | Current Value:  Ind"
                    Else
                        ' TwoTheta is rescaled by 2·Eta_max/90 and subtracted from 179; with
                        ' TwoTheta 45 and Eta_max 90 the label reads 89 °.
                        StatusTxt += " | Alpha= " & Alpha.ToString("0.## °") & ",  2Theta= " & (179 - TwoTheta * 2 * Eta_max / (90)).ToString("#0.### °")
                        StatusTxt += " | Current Value:  " & Counts.ToString("0.###")
                    End If
                Catch ex As Exception
                    ' A failed lookup clears the label.
                    StatusTxt = ""
                End Try

                Lbl_Local_Val.Text = StatusTxt
            End With
        Catch ex As Exception
        End Try

    End Sub


#End Region
End Class
