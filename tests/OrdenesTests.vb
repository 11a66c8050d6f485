''' <summary>
''' Orders (FrmOrdenes, from MDIControl's menu), the digital, cash and credit documents (FrmDigital,
''' opened by number as FrmrProforma's Modificar opens it) and the customer statement (FrmECuentasC).
''' </summary>
<TestFixture>
Public Class OrdenesTests
    <SetUp>
    Public Sub Entrar()
        LogIn()
        Exec("insert into CCClientes(CodCliente, Nombres, Apellidos) values (5, 'Ana', 'Ruiz')")
        Exec("insert into NMEmpleados(CodEmpleado, Nombres, Apellidos) values (2, 'Luis', 'Paz')")
    End Sub

    <TearDown>
    Public Sub Cerrar()
        CloseForms()
    End Sub

    ''' <summary>Document serie/numero of client 5 and seller 2 with two lines: 4 x 50 (item 001) and 10 x 4 (item 002).</summary>
    Private Sub Documento(ByVal serie As String, ByVal numero As Integer)
        ' The header Total 240 matches the two lines: 4 x 50 = 200 plus 10 x 4 = 40. The due date
        ' equals the document date.
        Exec("insert into VTFactura(Serie, NoFactura, FechaFactura, FechaVencimiento, CodVendedor, CodCliente, Total, Estado) values (@p0, @p1, @p2, @p2, 2, 5, 240, 0)", serie, numero, Today)
        Exec("insert into VTDetalleFactura(Serie, NoFactura, CodProducto, Cantidad, CodServicio, NombreS, Precio, SubTotal) values (@p0, @p1, '1', 4, '001', 'Afiches', 50, 200), (@p0, @p1, '2', 10, '002', 'Volantes', 4, 40)", serie, numero)
        ' These cost rows carry only a document number and a service code, with no series column,
        ' one cost step per line.
        Exec("insert into VTCProduccion(NoFactura, CodServicio, Trabajo, Costo) values (@p0, '001', 'PAPEL1', 100), (@p0, '002', 'PAPEL1', 20)", numero)
    End Sub

    ''' <summary>Types a price into line fila as a user does: the cell's editor, its keys, then leaving the cell.</summary>
    Private Sub Precio(ByVal grid As DataGridView, ByVal fila As Integer, ByVal texto As String)
        ' Column 7 is the price. Setting CurrentCell and raising CellClick leaves the grid as a
        ' mouse click on that cell would.
        grid.CurrentCell = grid.Rows(fila).Cells(7)
        Raise(grid, "OnCellClick", New DataGridViewCellEventArgs(7, fila))
        grid.BeginEdit(True)
        Dim editor = CType(grid.EditingControl, TextBox)
        ' Only the first character goes through the editor's KeyPress, where the grid's key
        ' handling sees it. The full text is then set at once, and EndEdit commits it so the
        ' grid's end-of-edit handling runs.
        Raise(editor, "OnKeyPress", New KeyPressEventArgs(texto(0)))
        editor.Text = texto
        grid.EndEdit()
    End Sub

    <Test>
    Public Sub OrdenLineasTotalesRemisionesYBorrado()
        Documento("OV", 7)
        ' Remission RMV 30 points to order 7 through NFactura and carries one Afiches line.
        Exec("insert into VTFactura(Serie, NoFactura, FechaFactura, CodCliente, NFactura, Estado) values ('RMV', 30, @p0, 5, '7', 0)", Today)
        Exec("insert into VTDetalleFactura(Serie, NoFactura, Cantidad, CodServicio, NombreS) values ('RMV', 30, 2, '001', 'Afiches')")
        Forms.MDIControl.OrdenesToolStripMenuItem.PerformClick()
        Dim form = Forms.FrmOrdenes
        form.txtfactura.Focus()
        form.txtfactura.Text = "7"
        ' The count skips the grid's new-row placeholder.
        Assert.AreEqual(2, form.dgvFacturacion.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
        Assert.AreEqual("5", form.txtcliente.Text)
        Assert.AreEqual(" 240.00", form.txtMonto.Text)

        Precio(form.dgvFacturacion, 1, "6")
        ' Price 6 on the Volantes line gives 10 x 6 = 60 in column 13 and 15% of it, 9, in column
        ' 12. The order then sums 200 + 60 = 260, with 39 of tax (15% of 260).
        Assert.AreEqual(60D, form.dgvFacturacion.Rows(1).Cells(13).Value)
        Assert.AreEqual(9D, form.dgvFacturacion.Rows(1).Cells(12).Value)
        Assert.AreEqual(" 260.00", form.txtMonto.Text)
        Assert.AreEqual(" 39.00", form.txtivang.Text)
        form.txtPDesc.Text = "10"
        ' A 10% discount takes 26 off 260, leaving 234.
        Assert.AreEqual(" 26.00", form.txtDescuento.Text)
        Assert.AreEqual(" 234.00", form.txttotal.Text)
        ' A lone decimal point is typed first and must not break the commission box. At 5% of 234
        ' the commission is 11.7.
        form.txtPorcentajeC.Text = "."
        form.txtPorcentajeC.Text = "5"
        Assert.AreEqual(11.7D, CDec(form.txtcomision.Text))
        ' The third entry of the days list sets the due date 30 days after the document date.
        form.cbdiasF.SelectedIndex = 2
        Assert.AreEqual(form.dtpfecha.Value.Date.AddDays(30), form.dtpvencimiento.Value.Date)

        form.dgvFacturacion.CurrentCell = form.dgvFacturacion.Rows(0).Cells(6)
        Raise(form.dgvFacturacion, "OnClick", EventArgs.Empty)
        ' Clicking a cell of the Afiches line lists its pending remissions; column 1 of the item
        ' is the remission number, 30.
        Assert.AreEqual("30", form.ListFPendientes.Items(0).SubItems(1).Text)

        Raise(form.dgvFacturacion, "OnCellClick", New DataGridViewCellEventArgs(6, 0))
        ' The confirmation is answered Yes. This removes the Afiches line and its 001 cost rows,
        ' Volantes moves up to row 0, and the amount drops to 60.
        CollectionAssert.AreEqual({"Desea eliminar este registro"}, Answer(Sub() Raise(form.dgvFacturacion, "OnDoubleClick", EventArgs.Empty), "Yes"))
        Assert.AreEqual("Volantes", form.dgvFacturacion.Rows(0).Cells(6).Value)
        Assert.AreEqual(" 60.00", form.txtMonto.Text)
        Assert.AreEqual(0L, Scalar("select count(*) from VTCProduccion where CodServicio = '001'"))
        Assert.AreEqual(1L, Scalar("select count(*) from VTCProduccion where CodServicio = '002'"))
        Precio(form.dgvFacturacion, 0, "123456.78")
        ' 10 x 123456.78 = 1,234,567.80, so a large typed price keeps its cents in the amount.
        Assert.AreEqual(" 1,234,567.80", form.txtMonto.Text)
    End Sub

    <Test>
    Public Sub OrdenDeTrabajoListaSusRemisionesRM()
        Documento("OT", 7)
        ' Order number 7 exists in both series OT and OV. The OT Volantes line is renamed Sobres
        ' so the grid shows which one was loaded.
        Documento("OV", 7)
        ' RM 41 and RMV 42 both point to number 7 and service 002. With cbTipoRegistro on entry 1,
        ' only RM 41 is expected in the pending list.
        Exec("insert into VTFactura(Serie, NoFactura, FechaFactura, CodCliente, NFactura, Estado) values ('RM', 41, @p0, 5, '7', 0), ('RMV', 42, @p0, 5, '7', 0)", Today)
        Exec("insert into VTDetalleFactura(Serie, NoFactura, Cantidad, CodServicio) values ('RM', 41, 1, '002'), ('RMV', 42, 1, '002')")
        Exec("update VTDetalleFactura set NombreS = 'Sobres' where Serie = 'OT' and CodServicio = '002'")
        Forms.MDIControl.OrdenesToolStripMenuItem.PerformClick()
        Dim form = Forms.FrmOrdenes
        form.cbTipoRegistro.SelectedIndex = 1
        form.txtfactura.Focus()
        form.txtfactura.Text = "7"
        Assert.AreEqual("Sobres", form.dgvFacturacion.Rows(1).Cells(6).Value)
        form.dgvFacturacion.CurrentCell = form.dgvFacturacion.Rows(1).Cells(6)
        Raise(form.dgvFacturacion, "OnClick", EventArgs.Empty)
        Assert.AreEqual({"41"}, form.ListFPendientes.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray())
    End Sub

    <Test>
    Public Sub DigitalAbiertaPorNumeroDesdeModificar()
        Documento("OD", 8)
        Exec("update VTFactura set Descripcion = 'Catálogo', Observaciones = 'urgente', Comision = 12 where Serie = 'OD'")
        ' Estado 0 for screen 20 lets Modificar through; ModificarAbreElEditorDeLaSerie shows that
        ' Estado 1 there gives Acceso Restringido.
        Exec("insert into STNivelSeguridad(IdUsuario, IdInterfazRegistro, Estado) values (1, 20, 0)")
        ' VImprSerie is the global series that FrmrProforma works with, and it is set before the
        ' form is taken.
        VImprSerie = "OD"
        Dim impresion = Forms.FrmrProforma
        impresion.txtNProforma.Text = "8"
        impresion.Show()
        impresion.btnModificar.PerformClick()
        Dim form = Forms.FrmDigital
        Assert.AreEqual("OD", form.cbserie.Text)
        Assert.AreEqual("Ana Ruiz", form.cbcliente.Text)
        Assert.AreEqual("Luis Paz|5|Catálogo|urgente|12.0000", String.Join("|", form.cbvendedor.Text, form.txtcliente.Text, form.txtDescripcion.Text, form.txtobservacion.Text, form.txtcomision.Text))
        Assert.AreEqual(" 240.00", form.txtMonto.Text)

        form.cbimpuesto.Text = "Grabado"
        Precio(form.dgvFacturacion, 0, "60")
        ' With the document taxed and price 60 on the Afiches line, 4 x 60 = 240 and 15% tax gives
        ' 36 in column 10. The amount becomes 240 + 40 = 280.
        Assert.AreEqual(240D, form.dgvFacturacion.Rows(0).Cells(13).Value)
        Assert.AreEqual(36D, form.dgvFacturacion.Rows(0).Cells(10).Value)
        Assert.AreEqual(" 280.00", form.txtMonto.Text)
        form.txtPDesc.Text = "50"
        ' A 50% discount leaves 140, and 140 plus 15% tax gives 161.
        Assert.AreEqual(" 161.00", form.txttotal.Text)

        form.dgvFacturacion.CurrentCell = form.dgvFacturacion.Rows(0).Cells(6)
        ' The same delete runs twice on row 0: the second time it hits Volantes, after Afiches has
        ' moved out. Each confirmation is answered Yes.
        For vez = 1 To 2
            Raise(form.dgvFacturacion, "OnCellClick", New DataGridViewCellEventArgs(6, 0))
            Answer(Sub() Raise(form.dgvFacturacion, "OnDoubleClick", EventArgs.Empty), "Yes")
        Next
        ' With both lines gone, the discounted subtotal is 0 - 140 = -140 and the taxed total is
        ' -161, the values the test pins.
        Assert.AreEqual(" -140.00", form.txtstotal.Text)
        Assert.AreEqual(" -161.00", form.txttotal.Text)
        Assert.AreEqual(0L, Scalar("select count(*) from VTCProduccion"))
    End Sub

    <Test>
    Public Sub OrdenImpresaConservaSuReporteAlReimprimir()
        Documento("OT", 7)
        VImprSerie = "OT"
        Dim impresion = Forms.FrmrProforma
        impresion.txtNProforma.Text = "7"
        ' The report is loaded once before the form shows. Reprinting with description size 9 must
        ' keep the work-order report CROTrabajo.
        impresion.Imprimir_FuenteAC()
        impresion.Show()
        impresion.txtTDescrip.Text = "9"
        impresion.Button1.PerformClick()
        Assert.IsInstanceOf(Of CROTrabajo)(impresion.CRV1.ReportSource)
    End Sub

    <Test>
    Public Sub EstadoDeCuentaDesdeLasRemisiones()
        Exec("insert into STEmpresa(Nombre) values ('Imprenta Sol')")
        ' MDIControl is closed and shown again after the company row is inserted, so it opens with
        ' that row present.
        Forms.MDIControl.Close()
        Forms.MDIControl.Show()
        Documento("OV", 7)
        Exec("insert into VTFactura(Serie, NoFactura, FechaFactura, CodCliente, NFactura, Total, Estado) values ('RMV', 30, @p0, 5, '7', 100, 0)", Today)
        Exec("insert into VTDetalleFactura(Serie, NoFactura, Cantidad, CodServicio, NombreS) values ('RMV', 30, 2, '001', 'Afiches')")
        Exec("insert into CJReciboCobro(Serie, NoRecibo, CodEntidad) values ('RO', 1, 5)")
        ' Receipt RO 1 pays 90 against order OV 7, whose total is 240, so the statement's balance
        ' is 240 - 90 = 150. The remission's 100 does not enter it.
        Exec("insert into CJDReciboCobro(Serie, NoRecibo, Registro, SerieF, Cuota) values ('RO', 1, 7, 'OV', 90)")
        Forms.MDIControl.OrdenesToolStripMenuItem.PerformClick()
        Dim form = Forms.FrmOrdenes
        form.txtfactura.Focus()
        form.txtfactura.Text = "7"
        form.dgvFacturacion.CurrentCell = form.dgvFacturacion.Rows(0).Cells(6)
        Raise(form.dgvFacturacion, "OnClick", EventArgs.Empty)
        ' Double-clicking the pending remissions list opens the customer statement for the order.
        Raise(form.ListFPendientes, "OnDoubleClick", EventArgs.Empty)

        Dim estado = Forms.FrmECuentasC
        Assert.AreEqual("Estados de Cuentas Ordenes", estado.Text)
        Assert.AreSame(Forms.MDIControl, estado.MdiParent)
        Dim reporte = CType(estado.CRVResumenDC.ReportSource, CRECuentasC)
        Assert.AreEqual("Imprenta Sol", CType(reporte.ReportDefinition.ReportObjects("txtEmpresa"), CrystalDecisions.CrystalReports.Engine.TextObject).Text)
        Dim cuentas = CType(estado.CRVResumenDC.Controls.Find("ECuentasC", True).Single(), DataGridView).DataSource
        Assert.AreEqual(150D, CType(cuentas, DataTable).Rows.Cast(Of DataRow).Single()("Saldo"))
        ' Subreport 0 expects one receipt row, and subreport 1 expects three invoice rows: the
        ' order's two lines plus the remission's one.
        Assert.AreEqual(1, CType(estado.CRVResumenDC.Controls.Find("Subreports(0).CJDReciboCobro", True).Single(), DataGridView).RowCount)
        Assert.AreEqual(3, CType(estado.CRVResumenDC.Controls.Find("Subreports(1).VTIFactura", True).Single(), DataGridView).RowCount)
    End Sub
End Class
