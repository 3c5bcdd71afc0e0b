Imports TensileTest.Data
Imports System

Module Fit

    ''' <param name="Model"> Model choosen to perform fitting</param>
    ''' <param name="params">Parameters that gives the law</param>
    Public Function DeterminationCoefficient(ByVal Model As FitModel, ByVal xData As Single(), ByVal yData As Single(), Optional ByVal params As Single() = Nothing) As Single
        ' Without params, the model's own Params are scored.
        If xData.Count = yData.Count Then
            ' Calcul du coefficient de détermination (e^2)
            params = If(params Is Nothing, Model.Params, params)
            Dim SSr As Single = 0.0
            Dim SST As Single = 0.0
            Dim YMean As Single = yData.Sum / yData.Count
            For i As Integer = 0 To xData.Count - 1
                ' Calcul des modèle et de son carré, somme cumulée 
                SSr += (yData(i) - Model.Law(xData(i), params)) ^ 2
                ' Calcul de la valeur moyenne et de son carré
                SST += (yData(i) - YMean) ^ 2
            Next
            ' For example, SSr 2 and SST 8 give 0.75. A constant yData makes SST zero, and the
            ' Single division then returns NaN or negative infinity rather than raising an error.
            Return 1 - SSr / SST
        Else
            Throw New Exception($"xData length ({xData.Count}) and yData length ({yData.Count}) must be the same")
        End If
    End Function

End Module
