Partial Class PROF_Strain
    Inherits System.Windows.Forms.Form

End Class
