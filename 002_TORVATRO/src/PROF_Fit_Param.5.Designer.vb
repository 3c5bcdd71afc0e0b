Partial Class PROF_Fit_Param
    Inherits System.Windows.Forms.Form

End Class
