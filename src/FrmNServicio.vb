Public Class FrmNServicio

End Class
