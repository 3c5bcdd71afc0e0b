Partial Class EVP_FFT
    Inherits System.Windows.Forms.Form

End Class
