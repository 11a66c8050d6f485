''' <summary>Registers a group of accounts of a class in CTGruposCtas.</summary>
Public Class FrmRCGrupos
    Inherits FrmRegistroCuenta

    Public Sub New()
        Text = "Crear Nuevo Grupo de Cuentas"
        GroupBox1.Text = "Grupo"
        Label3.Text = "Clase *"
        ' Here @superior fills CodClase, so the class chosen in cbsuperior becomes the parent of
        ' the new group.
        Insercion = "insert into CTGruposCtas(CodGrupo,Nombre,CodClase) values (@codigo,@nombre,@superior)"
        Mensaje = "Grupo agregado satisfactoriamente"
    End Sub

    Private Sub FrmRCGrupos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Every class is listed, with no Estado filter; Nombre is shown and CodClase is the value.
        funciones.cargar_combobox(cbsuperior, "select Nombre,CodClase from CTClases", "Nombre", "CodClase")
    End Sub
End Class
