''' <summary>Registers an account class of a type in CTClases.</summary>
Public Class FrmRCClase
    Inherits FrmRegistroCuenta

    Public Sub New()
        Text = "Crear Nueva Clase de Cuentas"
        GroupBox1.Text = "Clase"
        Label3.Text = "Tipo *"
        ' All three account forms share the parameters @codigo, @nombre and @superior; only the
        ' table and the column that @superior fills change, and here it fills Tipo.
        Insercion = "insert into CTClases(CodClase,Nombre,Tipo) values (@codigo,@nombre,@superior)"
        Mensaje = "Clase agregada satisfactoriamente"
    End Sub

    Private Sub FrmRCClase_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The five type names are a fixed list, not read from the database.
        cbsuperior.DataSource = New String() {"Activo", "Pasivo", "Capital", "Ingreso", "Gasto"}
    End Sub
End Class
