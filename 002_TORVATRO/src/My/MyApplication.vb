' Hooks the application framework's initialization so the splash screen is created and held for a
' minimum time before startup continues.
Namespace My

Partial Class MyApplication


    Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup


    End Sub



    Public Delegate Sub ShowProgressDelegate(progress As Integer)

    Protected Overrides Function OnInitialize(commandLineArgs As  _
System.Collections.ObjectModel.ReadOnlyCollection(Of String)) As Boolean

        ' The value is in milliseconds, so seven seconds.
        Me.MinimumSplashScreenDisplayTime = 7000
        OnCreateSplashScreen()
        ' The base call decides whether startup proceeds.
        Return MyBase.OnInitialize(commandLineArgs)
    End Function

End Class

End Namespace
