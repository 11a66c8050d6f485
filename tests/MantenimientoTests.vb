''' <summary>
''' Company data, users, employees, clients, units of measure, classifications and providers, each
''' from MDIControl's menu.
''' </summary>
<TestFixture>
Public Class MantenimientoTests
    <SetUp>
    Public Sub Entrar()
        LogIn()
    End Sub

    <TearDown>
    Public Sub Cerrar()
        CloseForms()
    End Sub

    <Test>
    Public Sub EmpresaPrimeraFilaLuegoCambiosYNombreEnMDIControl()
        Forms.MDIControl.EmpresaToolStripMenuItem.PerformClick()
        Dim form = Forms.FrmREmpresa
        ' With no company stored the form offers id 1.
        Assert.AreEqual("1", form.txtidempresa.Text)
        form.txtEmpresa.Text = "Taller Central"
        form.txttelefono.Text = "2222-0000"
        CollectionAssert.AreEqual({"Empresa agregada satisfactoriamente"}, Answer(Sub() form.btncrear.PerformClick()))

        ' Reopening loads the saved row, so the second save modifies it rather than adding
        ' another.
        Forms.MDIControl.EmpresaToolStripMenuItem.PerformClick()
        form = Forms.FrmREmpresa
        Assert.AreEqual("Taller Central", form.txtEmpresa.Text)
        form.txttelefono.Text = "2222-1111"
        ' Cancel is given as the reply to the restart message; the table still holds one row, now
        ' with the new phone.
        CollectionAssert.AreEqual({"Datos modificados satisfactoriamente,Reinicio obligatorio "}, Answer(Sub() form.btncrear.PerformClick(), "Cancel"))
        Assert.AreEqual(1L, Scalar("select count(*) from STEmpresa"))
        Assert.AreEqual("2222-1111", Scalar("select Telefono from STEmpresa"))

        ' Closing and showing MDIControl again puts the saved company name in NEmpresa.
        Forms.MDIControl.Close()
        Forms.MDIControl.Show()
        Assert.AreEqual("Taller Central", NEmpresa)
    End Sub

    <Test>
    Public Sub UsuarioSeBorraConSusNiveles()
        Exec("insert into Usuarios(IdUsuario, Usuario, Password, Estado) values (2, 'caja', 'x', 0)")
        ' User 2 has two security rows and user 1 has one.
        Exec("insert into STNivelSeguridad(IdUsuario, IdInterfazRegistro, Estado) values (2, 20, 0), (2, 21, 0), (1, 20, 0)")
        Forms.MDIControl.UsuariosToolStripMenuItem.PerformClick()
        Forms.FrmUsuarioMant.txtCod1.Text = "2"
        ' Deleting user 2 removes both of its rows and leaves user 1's.
        CollectionAssert.AreEqual({"Usuario Actualizado"}, Answer(Sub() Forms.FrmUsuarioMant.btnProcesar.PerformClick()))
        Assert.AreEqual(0L, Scalar("select count(*) from Usuarios where IdUsuario = 2"))
        Assert.AreEqual(1L, Scalar("select count(*) from STNivelSeguridad"))
    End Sub

    <Test>
    Public Sub EmpleadoPasaSusFacturasYSeBorra()
        ' Seller 5 has invoices 1 and 2, seller 6 has invoice 3.
        Exec("insert into NMEmpleados(CodEmpleado, Nombres) values (5, 'Ana'), (6, 'Luis')")
        Exec("insert into VTFactura(Serie, NoFactura, CodVendedor) values ('NA', 1, 5), ('NA', 2, 5), ('NA', 3, 6)")
        Forms.MDIControl.EmpleadosToolStripMenuItem.PerformClick()
        Forms.FrmEmpMant.txtCod1.Text = "5"
        ' A new code mistyped moves nothing and deletes nothing.
        Forms.FrmEmpMant.txtCod2.Text = "6y"
        CollectionAssert.DoesNotContain(Answer(Sub() Forms.FrmEmpMant.btnProcesar.PerformClick()), "Empleado Actualizado")
        Assert.AreEqual(1L, Scalar("select count(*) from NMEmpleados where CodEmpleado = 5"))
        Forms.FrmEmpMant.txtCod2.Text = "6"
        ' With a valid target both of seller 5's invoices move to 6, giving 3, and seller 5 is
        ' deleted.
        CollectionAssert.AreEqual({"Empleado Actualizado"}, Answer(Sub() Forms.FrmEmpMant.btnProcesar.PerformClick()))
        Assert.AreEqual(3L, Scalar("select count(*) from VTFactura where CodVendedor = 6"))
        Assert.AreEqual(0L, Scalar("select count(*) from NMEmpleados where CodEmpleado = 5"))
    End Sub

    <Test>
    Public Sub ClientePasaFacturasRecibosYKardexYSeBorra()
        ' Client 10 is referenced by an invoice, a receipt and a kardex movement; IVMKardex keeps
        ' the code as text.
        Exec("insert into CCClientes(CodCliente, Nombres) values (10, 'Viejo'), (11, 'Nuevo')")
        Exec("insert into VTFactura(Serie, NoFactura, CodCliente) values ('NA', 1, 10)")
        Exec("insert into CJReciboCobro(Serie, NoRecibo, CodEntidad) values ('RO', 1, 10)")
        Exec("insert into IVMKardex(TipoMovimiento, CodEntidad, CodProducto) values ('Salida', '10', 'P1')")
        Forms.MDIControl.ClientesToolStripMenuItem.PerformClick()
        Forms.FrmClientesMant.txtCod1.Text = "10"
        ' A new code mistyped moves nothing and deletes nothing.
        Forms.FrmClientesMant.txtCod2.Text = "1l"
        CollectionAssert.DoesNotContain(Answer(Sub() Forms.FrmClientesMant.btnProcesar.PerformClick()), "Cliente Actualizado")
        Assert.AreEqual(1L, Scalar("select count(*) from CCClientes where CodCliente = 10"))
        Forms.FrmClientesMant.txtCod2.Text = "11"
        ' Processing moves all three references to 11 before client 10 is deleted.
        CollectionAssert.AreEqual({"Cliente Actualizado"}, Answer(Sub() Forms.FrmClientesMant.btnProcesar.PerformClick()))
        Assert.AreEqual(11, Scalar("select CodCliente from VTFactura"))
        Assert.AreEqual(11, Scalar("select CodEntidad from CJReciboCobro"))
        Assert.AreEqual("11", Scalar("select CodEntidad from IVMKardex"))
        Assert.AreEqual(0L, Scalar("select count(*) from CCClientes where CodCliente = 10"))
    End Sub

    <Test>
    Public Sub UnidadDeMedidaSeAgrega()
        Forms.MDIControl.UMedidaToolStripMenuItem.PerformClick()
        Forms.FrmRUMedida.txtumedida.Text = "Kilogramo"
        Forms.FrmRUMedida.txtsimboloum.Text = "kg"
        CollectionAssert.AreEqual({"UnidadMedida agregado satisfactoriamente"}, Answer(Sub() Forms.FrmRUMedida.btncrear.PerformClick()))
        ' Name and symbol are stored together in IVUM.
        Assert.AreEqual("kg", Scalar("select SimboloUM from IVUM where Nombre = 'Kilogramo'"))
    End Sub

    <Test>
    Public Sub ClasificacionSeAgregaYSalirCierra()
        Forms.MDIControl.ClasificacionToolStripMenuItem.PerformClick()
        Forms.FrmRClasificacion.txtclasificacion.Text = "Repuestos"
        Forms.FrmRClasificacion.txtsimbolo.Text = "RP"
        CollectionAssert.AreEqual({"Clasificación agregado satisfactoriamente"}, Answer(Sub() Forms.FrmRClasificacion.btncrear.PerformClick()))
        Assert.AreEqual("RP", Scalar("select Simbolo from IVClasificacion where Nombre = 'Repuestos'"))

        Forms.MDIControl.ClasificacionToolStripMenuItem.PerformClick()
        Dim form = Forms.FrmRClasificacion
        form.btsalir.PerformClick()
        ' Salir disposes the form rather than only hiding it.
        Assert.IsTrue(form.IsDisposed)
    End Sub

    <Test>
    Public Sub ProveedoresSeBuscanYSeModifican()
        ' D'Agostino carries a quote in its name; Ferretería and Dimasa have Estado 0, D'Agostino
        ' Estado 1.
        Exec("insert into IVProveedores(CodProveedor, Proveedor, Telefono, Estado) values ('1', 'Ferretería Sol', '1', 0), ('2', 'D''Agostino', '2', 1), ('10', 'Dimasa', '10', 0)")
        Forms.MDIControl.ProveedoresToolStripMenuItem.PerformClick()
        Dim lista = Forms.FrmLProveedores
        Assert.AreEqual({"1", "2", "10"}, Codigos(lista.ListViewProveedores))
        lista.txtbuscarP.Text = "d'a"
        ' The name search ignores case and handles the quote, matching only D'Agostino.
        Assert.AreEqual({"2"}, Codigos(lista.ListViewProveedores))
        lista.txtbuscarCP.Text = "1"
        ' The code search gives codes containing 1, namely 1 and 10, though the name box still
        ' holds d'a, so that text does not narrow this search.
        Assert.AreEqual({"1", "10"}, Codigos(lista.ListViewProveedores))

        ' The second row of the code-filtered list is Dimasa, code 10.
        Dim item = lista.ListViewProveedores.Items(1)
        item.Selected = True
        lista.ListViewProveedores.FocusedItem = item
        ' Double-click opens the provider form in modify mode with the focused item's data.
        Raise(lista.ListViewProveedores, "OnDoubleClick")
        Dim form = Application.OpenForms.OfType(Of FrmRProveedores).Single()
        Assert.AreEqual("Registro Modificar Proveedores", form.Text)
        Assert.AreEqual("Dimasa", form.txtproveedor.Text)
        ' Estado 0 is shown as active.
        Assert.IsTrue(form.rbactivo.Checked)
        form.txttelefono.Text = "2270-1010"
        form.rbinactivo.Checked = True
        CollectionAssert.AreEqual({"Proveedor guardado satisfactoriamente"}, Answer(Sub() form.btncrear.PerformClick()))
        Assert.AreEqual("2270-1010", Scalar("select Telefono from IVProveedores where CodProveedor = '10'"))
        ' Inactive is stored as Estado 1, a smallint; the name is left as it was.
        Assert.AreEqual(1S, Scalar("select Estado from IVProveedores where CodProveedor = '10'"))
        Assert.AreEqual("Dimasa", Scalar("select Proveedor from IVProveedores where CodProveedor = '10'"))
    End Sub

    ''' <summary>
    ''' Item texts in display order, which is each row's first column, the provider code here.
    ''' </summary>
    Private Function Codigos(ByVal lv As ListView) As String()
        Return lv.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
    End Function
End Class
