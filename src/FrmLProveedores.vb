' Shows the supplier list from IVProveedores in ListViewProveedores through mostrar_ListView, and
' reloads it as the user types a name or code prefix. Double-clicking a row copies that row's
' columns into a new FrmRProveedores, sets the shared IdProvAuto and FrmEstadoP, closes this form
' and shows the edit form. The shared connection CnxSql is closed before each filtered reload and
' whenever the form closes.
Imports MySql.Data.MySqlClient

Public Class FrmLProveedores

    Dim dv As New DataView
    Private Sub FrmLProveedores_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If CnxSql.State = ConnectionState.Open Then
            CnxSql.Close()
        End If

    End Sub

    Private Sub FrmLProveedores_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' The CASE maps estado 0 to Activo and 1 to Inactivo; any other value yields NULL.
        mostrar_ListView(ListViewProveedores, "select CodProveedor,Proveedor,Contacto,Direccion,Pais,ciudad,Telefono,Fax,Email,Web, case estado when 0 then 'Activo' when 1 then 'Inactivo' end as Estado from IVProveedores order by codProveedor +1", "ais", "clientes")
    End Sub

    Private Sub ListViewProveedores_DoubleClick(sender As Object, e As EventArgs) Handles ListViewProveedores.DoubleClick

        If (ListViewProveedores.SelectedItems.Count > 0) Then

            Dim ConsultarProveedore As New FrmRProveedores()

            ' SubItems indexes follow the SELECT column order: 0 is CodProveedor, 1 is Proveedor,
            ' and so on up to 10 for Estado.
            IdProvAuto = ListViewProveedores.FocusedItem.Text
            ConsultarProveedore.txtproveedor.Text = ListViewProveedores.FocusedItem.SubItems(1).Text
            ConsultarProveedore.txtcontacto.Text = ListViewProveedores.FocusedItem.SubItems(2).Text
            ConsultarProveedore.txtdireccion.Text = ListViewProveedores.FocusedItem.SubItems(3).Text
            ConsultarProveedore.txtpais.Text = ListViewProveedores.FocusedItem.SubItems(4).Text
            ConsultarProveedore.txtciudad.Text = ListViewProveedores.FocusedItem.SubItems(5).Text
            ConsultarProveedore.txttelefono.Text = ListViewProveedores.FocusedItem.SubItems(6).Text
            ConsultarProveedore.txtfax.Text = ListViewProveedores.FocusedItem.SubItems(7).Text
            ConsultarProveedore.txtemail.Text = ListViewProveedores.FocusedItem.SubItems(8).Text
            ConsultarProveedore.txtweb.Text = ListViewProveedores.FocusedItem.SubItems(9).Text

            ' Anything other than "Activo", including an empty Estado, checks the inactive option.
            If (ListViewProveedores.FocusedItem.SubItems(10).Text) = "Activo" Then
                ConsultarProveedore.rbactivo.Checked = True
            Else
                ConsultarProveedore.rbinactivo.Checked = True
            End If

            FrmEstadoP = 1
            ' Closing raises FormClosed, which closes CnxSql before the edit form is shown.
            Me.Close()
            ConsultarProveedore.Text = "Registro Modificar Proveedores"
            ConsultarProveedore.Show()

        End If
    End Sub

    Private Sub ListViewProveedores_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListViewProveedores.SelectedIndexChanged

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)

        Me.ListViewProveedores.Refresh()
    End Sub


    Private Sub txtbuscarP_TextChanged(sender As Object, e As EventArgs) Handles txtbuscarP.TextChanged


        ' Each keystroke reruns the query. Doubling single quotes keeps a name such as O'Brien
        ' inside the literal as 'O''Brien%'. The trailing % makes it a prefix match, so empty text
        ' matches every non-null name.
        If CnxSql.State = ConnectionState.Open Then
            CnxSql.Close()
        End If
        mostrar_ListView(ListViewProveedores, "select CodProveedor,Proveedor,Contacto,Direccion,Pais,ciudad,Telefono,Fax,Email,Web, case estado when 0 then 'Activo' when 1 then 'Inactivo' end as Estado from IVProveedores where Proveedor like '" & Replace(Trim(txtbuscarP.Text), "'", "''") & "%' order by codProveedor +1", "ais", "clientes")
    End Sub

    Private Sub btsalir_Click(sender As Object, e As EventArgs) Handles btsalir.Click


        ' Both branches close the form; the first also closes the open connection.
        If CnxSql.State = ConnectionState.Open Then
            CnxSql.Close()
            Me.Close()
        Else
            Close()
        End If
    End Sub

    Private Sub txtbuscarCP_TextChanged(sender As Object, e As EventArgs) Handles txtbuscarCP.TextChanged


        If CnxSql.State = ConnectionState.Open Then
            CnxSql.Close()
        End If
        ' The code filter is also a prefix match, so typing 1 matches codes 1, 10 and 15.
        mostrar_ListView(ListViewProveedores, "select CodProveedor,Proveedor,Contacto,Direccion,Pais,ciudad,Telefono,Fax,Email,Web, case estado when 0 then 'Activo' when 1 then 'Inactivo' end as Estado from IVProveedores where CodProveedor like '" & Replace(Trim(txtbuscarCP.Text), "'", "''") & "%' order by codProveedor +1", "ais", "clientes")

    End Sub
End Class
