''' <summary>Registers a subaccount of an account in CTSubCuentas.</summary>
Public Class FrmRSCuentas
    Inherits FrmRegistroCuenta

    Public Sub New()
        Text = "Crear Nueva SubCuenta"
        GroupBox1.Text = "SubCuenta"
        Label3.Text = "Cuenta *"
        ' btncrear in the base form binds @superior to cbsuperior's selected value, which the load
        ' below makes a CodCuenta.
        Insercion = "insert into CTSubCuentas(CodSubCuenta,Nombre,CodCuenta) values (@codigo,@nombre,@superior)"
        Mensaje = "SubCuenta agregada satisfactoriamente"
    End Sub

    Private Sub FrmRSCuentas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only accounts with Estado 0 are offered as the superior level.
        funciones.cargar_combobox(cbsuperior, "select Nombre,CodCuenta from CTCuentas where Estado=0", "Nombre", "CodCuenta")
    End Sub
End Class
