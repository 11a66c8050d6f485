''' <summary>Registers an account of a group in CTCuentas.</summary>
Public Class FrmRCCuentas
    Inherits FrmRegistroCuenta

    Public Sub New()
        Text = "Crear Nueva Cuenta"
        GroupBox1.Text = "Cuenta"
        Label3.Text = "Grupo *"
        ' Here @superior fills CodGrupo, so the group chosen in cbsuperior becomes the parent of
        ' the new account.
        Insercion = "insert into CTCuentas(CodCuenta,Nombre,CodGrupo) values (@codigo,@nombre,@superior)"
        Mensaje = "Cuenta agregada satisfactoriamente"
    End Sub

    Private Sub FrmRCCuentas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only groups with Estado 0 are offered; Nombre is shown and CodGrupo is the value.
        funciones.cargar_combobox(cbsuperior, "select Nombre,CodGrupo from CTGruposCtas where Estado=0", "Nombre", "CodGrupo")
    End Sub
End Class
