Partial Class PROF_Param_Fit
    Inherits System.Windows.Forms.Form

End Class
