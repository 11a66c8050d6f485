Public Class FrmRClientes

End Class
