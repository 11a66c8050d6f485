''' <summary>
''' Sales summary (FrmVentas), pending documents (FrmEstadoPendientes), collection receipts
''' (FrmRecibosCobros, FrmReciboDPagos), cash transactions (FrmTransCaja) and cheque print (FrmICheques).
''' </summary>
<TestFixture>
Public Class VentasTests
    ''' <summary>
    ''' Runs before each test: LogIn rebuilds the database from the schema and logs in as user 1, so
    ''' the rows below are the only clients and employees any test starts with.
    ''' </summary>
    <SetUp>
    Public Sub Entrar()
        LogIn()
        ' Clients 1 and 2 are of type Facturacion and client 3 of type Remision; the tests pick
        ' clients and sellers from the combos by full name, such as "Eva Ruiz" for employee 2.
        Exec("insert into CCClientes(CodCliente, Nombres, Apellidos, CodCuenta, Tipo) values (1, 'Ana', 'Lopez', '1101', 'Facturacion'), (2, 'Luis', 'Mora', '1102', 'Facturacion'), (3, 'Rita', 'Paz', '1103', 'Remision')")
        Exec("insert into NMEmpleados(CodEmpleado, Nombres, Apellidos) values (1, 'Juan', 'Perez'), (2, 'Eva', 'Ruiz')")
    End Sub

    <TearDown>
    Public Sub Cerrar()
        ' Closes every form left open, MDIControl included, so no window from one test is still
        ' showing when the next one logs in.
        CloseForms()
    End Sub

    ''' <summary>A document header: series, number, date, seller, client, total (15 % tax in it), state.</summary>
    Private Sub Documento(serie As String, numero As Integer, fecha As Date, vendedor As Integer, cliente As Integer, total As Decimal, estado As Integer)
        ' The total includes the tax: SubTotal is total / 1.15 and IVA the rest, so 1150 gives
        ' 1000 and 150; estado goes in as given, and the tests expect 1 to show as "Credito" and 4
        ' as "Cobrado".
        Exec("insert into VTFactura(Serie, NoFactura, FechaFactura, CodVendedor, CodCliente, SubTotal, IVA, Total, Estado) values (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8)",
             serie, numero, fecha, vendedor, cliente, total / 1.15D, total - total / 1.15D, total, estado)
    End Sub

    ''' <summary>
    ''' Returns the second column of each row in list order; for the sales and pending lists the
    ''' tests compare it with document numbers.
    ''' </summary>
    Private Function Registros(lv As ListView) As String()
        Return lv.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray()
    End Function

    <Test>
    Public Sub ResumenDeVentas()
        ' Only document 1 is dated today, so the list as first opened shows it alone with a total
        ' of 1,150.00.
        Documento("NA", 1, Today, 1, 1, 1150, 1)
        Documento("NA", 2, Today.AddDays(-3), 2, 2, 2300, 0)
        Documento("NA", 3, Today.AddDays(-3), 1, 2, 575, 4)
        Exec("insert into VTDetalleFactura(Serie, NoFactura, CodProducto, Cantidad, CodServicio, NombreS, Precio, SubTotal) values ('NA', 3, '1', 5, '001', 'Afiches', 100, 500)")
        Forms.MDIControl.VentasFToolStripMenuItem.PerformClick()
        Dim f = Forms.FrmVentas
        CollectionAssert.AreEqual({"1"}, Registros(f.ListViewVentas))
        Assert.AreEqual("Credito", f.ListViewVentas.Items(0).SubItems(11).Text)
        Assert.AreEqual(" 1,150.00", f.txttotales.Text)
        ' Moving the start date back five days takes in the two documents dated three days ago:
        ' the list becomes 3, 2, 1 and the total 1150 + 2300 + 575 = 4,025.00.
        f.DtpFinicio.Value = Today.AddDays(-5)
        f.btnmostrar.PerformClick()
        CollectionAssert.AreEqual({"3", "2", "1"}, Registros(f.ListViewVentas))
        Assert.AreEqual(" 4,025.00", f.txttotales.Text)
        Assert.IsTrue(f.CbMoneda.Visible)

        f.ckbvendedor.Checked = True
        ' The combo gets focus before its text changes, as a user's choice would, and the list is
        ' expected to refresh from that change alone, without btnmostrar.
        f.cbvendedor.Focus()
        f.cbvendedor.Text = "Eva Ruiz"
        CollectionAssert.AreEqual({"2"}, Registros(f.ListViewVentas))
        Assert.AreEqual(" 2,300.00", f.txttotales.Text)
        f.ckbvendedor.Checked = False
        f.ckbestados.Checked = True
        ' With the state filter set to "Cobrado", only document 3 (estado 4) remains.
        f.cbestados.Text = "Cobrado"
        f.btnmostrar.PerformClick()
        CollectionAssert.AreEqual({"3"}, Registros(f.ListViewVentas))
        Assert.AreEqual("Cobrado", f.ListViewVentas.Items(0).SubItems(11).Text)

        ' The detail of document 3 opens FrmrProforma, whose grid VTIFactura must hold just the
        ' one line inserted for that document.
        f.ListViewVentas.Items(0).Selected = True
        f.cmdFdetalle.PerformClick()
        Dim lineas = CType(CType(Forms.FrmrProforma.CRV1.Controls.Find("VTIFactura", True).Single(), DataGridView).DataSource, DataTable)
        Assert.AreEqual("Afiches", lineas.Rows.Cast(Of DataRow).Single()("NombreS"))
    End Sub

    <Test>
    Public Sub ResumenEnDolaresDeUnVendedorYUnCliente()
        ' The doubled quote escapes the apostrophe in the SQL literal; the combo text is then
        ' "Rosa D'Arce".
        Exec("insert into CCClientes(CodCliente, Nombres, Apellidos, Tipo) values (4, 'Rosa', 'D''Arce', 'Facturacion')")
        Documento("NA", 5, Today, 2, 4, 115, 1)
        Documento("NA", 6, Today, 1, 4, 230, 1)
        ' Document 7 is a month old and document 6 belongs to seller 1, so filtering on seller 2
        ' and client 4 leaves document 5 alone.
        Documento("NA", 7, Today.AddDays(-30), 2, 4, 115, 1)
        ' Sets the exchange rate on every document for the dollar view chosen below.
        Exec("update VTFactura set TC = 36.6")
        Forms.MDIControl.VentasFToolStripMenuItem.PerformClick()
        Dim f = Forms.FrmVentas
        f.CbMoneda.Text = "USD $"
        f.ckbvendedor.Checked = True
        f.cbvendedor.Focus()
        f.cbvendedor.Text = "Eva Ruiz"
        f.ckbcliente.Checked = True
        f.cbcliente.Focus()
        f.cbcliente.Text = "Rosa D'Arce"
        CollectionAssert.AreEqual({"5"}, Registros(f.ListViewVentas))
        ' Printing the filtered list fills FRVRep, whose grid VTLFacturas must hold the same
        ' single row.
        f.btnifiltro.PerformClick()
        Assert.AreEqual(1, CType(Forms.FRVRep.CRV1.Controls.Find("VTLFacturas", True)(0), DataGridView).RowCount)
    End Sub

    <Test>
    Public Sub NotasDeCreditoListanLasProformasCredito()
        ' Only the PC document is expected in the credit proforma summary; the PR document must
        ' not appear.
        Documento("PC", 6, Today, 1, 1, 230, 1)
        Documento("PR", 7, Today, 1, 1, 115, 1)
        Forms.MDIControl.VentasFToolStripMenuItem.PerformClick()
        Dim f = Forms.FrmVentas
        ' Raise calls OnClick directly instead of PerformClick, so the click is raised whatever
        ' the button's state.
        Raise(f.btnNCreditos, "OnClick")
        Assert.AreEqual("Proformas Credito", f.cbtiporesumen.Text)
        CollectionAssert.AreEqual({"6"}, Registros(f.ListViewVentas))
    End Sub

    <Test>
    Public Sub ResumenDeRemisiones()
        ' Both remissions belong to client 3 of type Remision; document 8 is dated yesterday, so
        ' only document 4 shows at first, and the number filter must still bring back document 8
        ' with its 230.00.
        Documento("RM", 4, Today, 2, 3, 115, 1)
        Documento("RM", 8, Today.AddDays(-1), 2, 3, 230, 1)
        ' Open from Facturación first: Remisiones shows it again in its own mode.
        Forms.MDIControl.VentasFToolStripMenuItem.PerformClick()
        ' A second menu reopens the same FrmVentas instance, which must switch to "Remisiones
        ' Insumos".
        Forms.MDIControl.VentasRToolStripMenuItem.PerformClick()
        Dim f = Forms.FrmVentas
        Assert.AreEqual("Remisiones Insumos", f.cbtiporesumen.Text)
        CollectionAssert.AreEqual({"4"}, Registros(f.ListViewVentas))
        f.ckbFactura.Checked = True
        f.cbfactura.Focus()
        f.cbfactura.Text = "8"
        f.btnmostrar.PerformClick()
        CollectionAssert.AreEqual({"8"}, Registros(f.ListViewVentas))
        Assert.AreEqual(" 230.00", f.txttotales.Text)
    End Sub

    <Test>
    Public Sub FiltroDeVendedorGuardaElRangoDeFechas()
        ' Document 2 lies outside the default date range and document 4 has seller 1 and a
        ' Remision client, so seller 2 gives only document 3.
        Documento("RM", 2, Today.AddDays(-30), 2, 1, 500, 1)
        Documento("RM", 3, Today, 2, 1, 460, 1)
        Documento("RM", 4, Today, 1, 3, 115, 1)
        Forms.MDIControl.VentasRToolStripMenuItem.PerformClick()
        Dim f = Forms.FrmVentas
        f.cbtiporesumen.Text = "Remisiones Servicios"
        f.ckbvendedor.Checked = True
        f.cbvendedor.Focus()
        f.cbvendedor.Text = "Eva Ruiz"
        CollectionAssert.AreEqual({"3"}, Registros(f.ListViewVentas))
        ' Without a seller the list keeps to service remissions (client of type Facturacion).
        f.ckbvendedor.Checked = False
        f.btnmostrar.PerformClick()
        CollectionAssert.AreEqual({"3"}, Registros(f.ListViewVentas))
    End Sub

    <Test>
    Public Sub CobroDeUnPendienteConRetenciones()
        ' Client 1 owes documents 1 and 5 (1150 + 575 = 1,725.00) and client 2 owes document 6,
        ' which together give the balance of 1,955.00.
        Documento("NA", 1, Today.AddDays(-10), 1, 1, 1150, 1)
        Documento("NA", 5, Today.AddDays(-2), 1, 1, 575, 1)
        Documento("NA", 6, Today, 1, 2, 230, 1)
        Forms.MDIControl.PendientesFToolStripMenuItem.PerformClick()
        Dim pendientes = Forms.FrmEstadoPendientes
        Assert.AreEqual(" 1,955.00", pendientes.txtbalance.Text)
        ' A new receipt opened and closed first leaves a listed document to open as that document.
        pendientes.BtnNRC.PerformClick()
        Forms.FrmRecibosCobros.Close()
        ' Picks the row whose second column is document 1, not simply the first row.
        pendientes.ListViewFacturas.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = "1").Selected = True
        Raise(pendientes.ListViewFacturas, "OnDoubleClick")

        Dim recibo = Forms.FrmRecibosCobros
        ' The receipt number is 1 because the fresh schema has no receipts yet.
        Assert.AreEqual("1", recibo.txtrecibo.Text)
        Assert.AreEqual("Ana Lopez", recibo.cbcliente.Text)
        CollectionAssert.AreEqual({"1", "5"}, recibo.ListVFacturas.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        Assert.AreEqual(" 1,725.00", recibo.txtTPendiente.Text)
        Raise(recibo.ListVFacturas, "OnDoubleClick")

        Dim detalle = Forms.FrmReciboDPagos
        detalle.txtRDGI.Focus()
        detalle.txtRTALC.Focus()
        ' The retentions appear once their fields have had focus; 20 and 10 taken from 1,150 leave
        ' the receipt total of 1,120.00.
        Assert.AreEqual(" 20.00", detalle.txtRDGI.Text)
        Assert.AreEqual(" 10.00", detalle.txtRTALC.Text)
        detalle.btnagregar.PerformClick()
        Assert.AreEqual(" 1,120.00", recibo.txttotal.Text)
        recibo.txtmontomn.Text = "1120"
        ' Answer closes the confirmation box with its first choice and returns its text.
        CollectionAssert.AreEqual({"Recibo agregado satisfactoriamente"}, Answer(Sub() recibo.btguardar.PerformClick()))

        ' The stored receipt has series RO, client 1 as entity and an empty bank.
        Assert.AreEqual(1120D, Scalar("select MontoMN from CJReciboCobro where Serie = 'RO' and NoRecibo = 1 and CodEntidad = 1 and Banco = ''"))
        Assert.AreEqual("1120.0000 20.0000 10.0000 0.0000 NA", Scalar("select Cuota || ' ' || RetDGI || ' ' || RetALC || ' ' || Balance || ' ' || SerieF from CJDReciboCobro where Serie = 'RO' and NoRecibo = 1 and Registro = 1"))
        ' Document 1 moves to estado 4, and only document 5 is still pending for client 1.
        Assert.AreEqual(4, Scalar("select Estado from VTFactura where Serie = 'NA' and NoFactura = 1"))
        Assert.AreEqual(1, Scalar("select count(*) from Estado_Pendientes where CodCliente = 1"))
    End Sub

    <Test>
    Public Sub TransaccionDeCaja()
        Forms.MDIControl.TransCajaToolStripMenuItem.PerformClick()
        Dim f = Forms.FrmTransCaja
        f.cbtransaccion.Text = "Salida"
        ' For "Salida" the type combo offers exactly these three entries, in this order.
        CollectionAssert.AreEqual({"Depositos", "Pagos", "Otros"}, f.cbtipo.Items)
        f.cbtipo.Text = "Pagos"
        f.txtmontorecmn.Text = "500"
        f.txttasacambio.Text = "36.5"
        CollectionAssert.AreEqual({"Transacción agregada satisfactoriamente"}, Answer(Sub() f.btnaceptar.PerformClick()))
        ' Expects a single CJDCaja row: 500 in local currency, nothing in dollars, rate 36.5.
        Assert.AreEqual("Pagos 500.00 0.00 36.5000", Scalar("select Transaccion || ' ' || MontoMN::numeric || ' ' || MontoUS::numeric || ' ' || TC from CJDCaja"))
    End Sub

    <Test>
    Public Sub ImpresionDeCheque()
        ' The cheque's date is expected to come back as spelled-out text in FechaChk and as the
        ' year in ANO1.
        Exec("insert into CBCheques(IdRegistro, NoCheque, Fecha, PagueseA, MontoMN, MontoLtr) values (7, '1001', @p0, 'Papelera SA', 2500, 'DOS MIL QUINIENTOS')", New Date(2026, 3, 9))
        Dim menu = Forms.MDIControl.ChequeToolStripMenuItem
        ' With no answers given, the first input box is cancelled, and no cheque form may open.
        Answer(Sub() menu.PerformClick())
        Assert.IsFalse(Application.OpenForms.Cast(Of Form).Any(Function(v) TypeOf v Is FrmICheques), "Cancel prints nothing")
        ' Register 7 and year 2026 answer the two input boxes; the list returned holds their
        ' prompts in the order shown.
        CollectionAssert.AreEqual({"Digite el Numero de Registro del Cheque", "Digite el Año del Cheque"}, Answer(Sub() menu.PerformClick(), "7", "2026"))
        Dim f = Forms.FrmICheques
        Assert.AreSame(Forms.MDIControl, f.MdiParent)
        Assert.IsInstanceOf(Of CRCBDFCord)(f.CRV1.ReportSource)
        Dim cheque = CType(CType(f.CRV1.Controls.Find("Imprimir_Cheque", True).Single(), DataGridView).DataSource, DataTable)
        Assert.AreEqual(1, cheque.Rows.Count)
        Assert.AreEqual("1001 Papelera SA 9 de marzo de 2026 2026", String.Join(" ", cheque.Rows(0)("chequeNo"), cheque.Rows(0)("PagueseA"), cheque.Rows(0)("FechaChk"), cheque.Rows(0)("ANO1")))
    End Sub
End Class
