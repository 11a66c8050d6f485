Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Invoices (FrmFacturacion2 from MDIControl's menu; FrmFacturacion from the printed invoice's
''' Modificar), production costs of a line, new client and new service.
''' </summary>
<TestFixture>
Public Class FacturacionTests
    ''' <summary>
    ''' Form opened by Abrir; Teclear, the helpers and the tests all act on this one instance, so
    ''' Abrir must run before any of them.
    ''' </summary>
    Private f As FrmFacturacion2

    ''' <summary>
    ''' Each test starts logged in, with seller 5 and clients 1 and 2 stored; client 1's name and
    ''' RUC are what ElegirVendedorYCliente picks and the first test checks.
    ''' </summary>
    <SetUp>
    Public Sub Entrar()
        LogIn()
        Exec("insert into NMEmpleados(CodEmpleado, Nombres, Apellidos, Comision) values (5, 'Ana', 'Ruiz', 3)")
        Exec("insert into CCClientes(CodCliente, Nombres, Apellidos, NRuc) values (1, 'Imprenta', 'Sol', 'J031'), (2, 'Otro', 'Cliente', 'J032')")
    End Sub

    Private Sub Abrir()
        Forms.MDIControl.NFacturaToolStripMenuItem.PerformClick()
        f = Forms.FrmFacturacion2
    End Sub

    <TearDown>
    Public Sub Cerrar()
        CloseForms()
    End Sub

    ''' <summary>
    ''' Types into column col of the line being written (the new line first), key by key, as a user does.
    ''' </summary>
    Private Sub Teclear(ByVal col As Integer, ByVal texto As String)
        Dim g = f.dgvFacturacion
        ' With no current row, or when on the new row, the cursor moves to the new row's cell;
        ' otherwise the line already being written keeps receiving text.
        If g.CurrentRow Is Nothing OrElse g.CurrentRow.IsNewRow Then g.CurrentCell = g.Rows(g.NewRowIndex).Cells(col)
        ' Lets the grid process the move, so CurrentRow below is the row it settled on.
        Application.DoEvents()
        g.CurrentCell = g.CurrentRow.Cells(col)
        g.BeginEdit(True)
        Dim caja = CType(g.EditingControl, TextBox)
        ' Emptied so the typed keys replace any value the cell held rather than appending to it.
        caja.Text = ""
        For Each c In texto
            Dim e As New KeyPressEventArgs(c)
            ' Each key goes through the editing box's KeyPress handlers; a handler that blanks
            ' KeyChar rejects the key, which is then left out of the text.
            Raise(caja, "OnKeyPress", e)
            If e.KeyChar <> ChrW(0) Then caja.Text &= e.KeyChar
        Next
        ' Committing the edit lets the form recompute the line and totals from the typed value.
        g.EndEdit()
    End Sub

    ''' <summary>
    ''' Cantidad, Descripción, Precio and SubTotal of the first line are drawn inside the grid: each cell
    ''' shows more colours than its own background.
    ''' </summary>
    Private Sub VerLinea(ByVal g As DataGridView)
        ' The whole grid is rendered to a bitmap so the pixels inside the first row's cells can be
        ' counted.
        Using pantalla As New Drawing.Bitmap(g.Width, g.Height)
            g.DrawToBitmap(pantalla, New Drawing.Rectangle(0, 0, g.Width, g.Height))
            For Each col In {4, 6, 7, 13}
                Dim celda = g.GetCellDisplayRectangle(col, 0, False)
                Dim colores As New HashSet(Of Integer)
                ' The 3-pixel inset on each side keeps cell borders and the focus frame out of the
                ' count, leaving background and text pixels.
                For x = celda.Left + 3 To celda.Right - 4
                    For y = celda.Top + 3 To celda.Bottom - 4
                        colores.Add(pantalla.GetPixel(x, y).ToArgb())
                    Next
                Next
                ' A blank cell gives one or two colours; drawn text with its smoothed edges gives
                ' at least three.
                Assert.Greater(colores.Count, 2, "text of column " & col & " on screen")
            Next
        End Using
    End Sub

    ''' <summary>Invoice NA 1 of client 1, Contado, one line of 2 x 150 less 30 of discount, and proforma PR 1 of client 2.</summary>
    Private Sub FacturaGuardada()
        ' NA 1 is Contado and fully paid (Estado 0); PR 1 is an unpaid Credito in another series,
        ' which lets the tests check that work on NA leaves it alone.
        Exec("insert into VTFactura(Serie, NoFactura, FechaFactura, FechaVencimiento, CodVendedor, CodCliente, SubTotal, IVA, Descuento, Total, TotalAbonado, Tipo, Estado, Exenta) values " &
             "('NA', 1, '2026-12-01', '2026-12-31', 5, 1, 270, 40.5, 30, 310.5, 310.5, 'Contado', 0, 0), ('PR', 1, '2026-12-01', '2026-12-31', 5, 2, 100, 15, 0, 115, 0, 'Credito', 1, 0)")
        ' Each detail SubTotal is Cantidad times Precio before the invoice discount: 2 x 150 =
        ' 300, and 300 - 30 = 270 is NA 1's SubTotal.
        Exec("insert into VTDetalleFactura(Serie, NoFactura, Cantidad, CodServicio, NombreS, Precio, SubTotal) values ('NA', 1, 2, '001', 'Volantes', 150, 300), ('PR', 1, 1, '001', 'Tarjetas', 100, 100)")
    End Sub

    ''' <summary>The number typed in the invoice's number box.</summary>
    Private Sub AbrirNumero(ByVal numero As String)
        Abrir()
        ' Focus is set before the number is written, in the order a user would.
        f.txtfactura.Focus()
        f.txtfactura.Text = numero
    End Sub

    ''' <summary>Seller and client chosen from their lists, as the user picks them.</summary>
    Private Sub ElegirVendedorYCliente()
        Abrir()
        f.cbvendedor.Focus()
        f.cbvendedor.SelectedIndex = 0
        f.cbcliente.Focus()
        f.cbcliente.SelectedIndex = f.cbcliente.FindStringExact("Imprenta Sol")
    End Sub

    <Test>
    Public Sub NuevaFacturaGuardaCabeceraYLineas()
        ElegirVendedorYCliente()
        ' With VTFactura empty the next number is 1, and choosing the client fills the RUC box.
        Assert.AreEqual("1", f.txtfactura.Text)
        Assert.AreEqual("J031", f.txtRuc.Text)
        Teclear(4, "2")
        Teclear(6, "Volantes")
        Teclear(7, "61728.39")
        ' 2 x 61728.39 = 123456.78, shown with thousands separators and a leading space.
        Assert.AreEqual(" 123,456.78", f.txtMonto.Text)
        VerLinea(f.dgvFacturacion)
        f.txtPDesc.Text = "5"
        f.cbdiasF.Text = "30"
        f.txtPorcentajeC.Text = "5"
        ' Discount 5% of 123456.78 is 6172.84, leaving 117283.94; IVA 15% of that is 17592.59, so
        ' the total is 134876.53.
        Assert.AreEqual(" 134,876.53", f.txttotal.Text)
        CollectionAssert.AreEqual({"FacturacionAgregada satisfactoriamente"}, Answer(Sub() f.btguardar.PerformClick()))

        ' Commission is 5% of the discounted subtotal, 5864.20; 30 credit days make the invoice
        ' Credito with Estado 1.
        Assert.AreEqual("5|1|117283.9400|17592.5900|6172.8400|134876.5300|5864.2000|Credito|1", Scalar(
            "select concat_ws('|', CodVendedor, CodCliente, SubTotal, IVA, Descuento, Total, Comision, Tipo, Estado) from VTFactura where Serie = 'NA' and NoFactura = 1"))
        ' The due date is the invoice date plus the days chosen in cbdiasF.
        Assert.AreEqual(30, Scalar("select FechaVencimiento::date - FechaFactura::date from VTFactura"))
        Assert.AreEqual("Volantes|2|001|61728.3900|123456.7800", Scalar(
            "select string_agg(concat_ws('|', NombreS, Cantidad, CodServicio, Precio, SubTotal), ';') from VTDetalleFactura"))
        Assert.IsTrue(Forms.FrmVentas.Visible, "back to the sales window")
    End Sub

    <Test>
    Public Sub NumeroExistenteSeCargaYSeModifica()
        FacturaGuardada()
        AbrirNumero("1")
        ' Typing a stored number fills client, payment type, tax and amounts from the saved
        ' header.
        Assert.AreEqual("Imprenta Sol|Contado|Grabado| 270.00| 310.50", String.Join("|", f.cbcliente.Text, f.cbfpago.Text, f.cbimpuesto.Text, f.txtstotal.Text, f.txttotal.Text))
        Teclear(7, "200")
        ' 2 x 200 = 400, less the stored discount of 30 gives 370; IVA 15% adds 55.50, so 425.50.
        Assert.AreEqual(" 425.50", f.txttotal.Text)
        CollectionAssert.AreEqual({"FacturacionAgregada satisfactoriamente"}, Answer(Sub() f.btguardar.PerformClick()))

        ' Saving an existing number updates it: the discount stays an amount of 30, and a Contado
        ' invoice has TotalAbonado equal to Total.
        Assert.AreEqual("1|370.0000|30.0000|425.5000|425.5000|Contado|0", Scalar(
            "select concat_ws('|', CodCliente, SubTotal, Descuento, Total, TotalAbonado, Tipo, Estado) from VTFactura where Serie = 'NA'"))
        Assert.AreEqual("200.0000|400.0000", Scalar("select concat_ws('|', Precio, SubTotal) from VTDetalleFactura where Serie = 'NA'"))
        ' PR 1 shares number 1 but lies in another series, so its line is untouched.
        Assert.AreEqual("Tarjetas", Scalar("select NombreS from VTDetalleFactura where Serie = 'PR'"))
    End Sub

    <Test>
    Public Sub ImprimirGuardaYMuestraLaFactura()
        ElegirVendedorYCliente()
        Teclear(4, "1")
        Teclear(6, "Tarjetas")
        Teclear(7, "8700")
        ' Printing saves first, with the same message as btguardar, then opens the viewer.
        CollectionAssert.AreEqual({"FacturacionAgregada satisfactoriamente"}, Answer(Sub() f.btimprimir.PerformClick()))

        Dim visor = Forms.FrmrProforma
        Assert.IsTrue(visor.Visible)
        Assert.AreEqual("Impresión Factura|1", visor.Text & "|" & visor.txtNProforma.Text)
        Dim informe = CType(visor.CRV1.ReportSource, ReportDocument)
        Assert.IsInstanceOf(Of CRFacturacionS)(informe)
        ' 8700 plus 15% IVA is 10005, written out in words on the report.
        Assert.AreEqual("SON:DIEZ MIL CINCO CORDOBAS", CType(informe.ReportDefinition.ReportObjects("txtMontoL"), TextObject).Text)
        Dim tabla = CType(visor.CRV1.Controls.Find("VTIFactura", True).Single(), DataGridView)
        Dim linea = tabla.Rows.Cast(Of DataGridViewRow).Single(Function(r) "Tarjetas".Equals(r.Cells("NombreS").Value))
        Assert.AreEqual("Imprenta Sol|10005", linea.Cells("DCliente").Value.ToString.Trim & "|" & CDec(linea.Cells("Total").Value).ToString("0"))
    End Sub

    <Test>
    Public Sub FrmFacturacionCargaYConvierteAFacturaYOrden()
        FacturaGuardada()
        ' Turned into an unpaid credit invoice so FrmFacturacion lists it as pending with 310.50
        ' still owed.
        Exec("update VTFactura set Tipo = 'Credito', Estado = 1, TotalAbonado = 0 where Serie = 'NA'")
        ' User 1 gets a row for interface 20 in STNivelSeguridad before Modificar is used.
        Exec("insert into STNivelSeguridad(IdUsuario, IdInterfazRegistro, Estado) values (1, 20, 0)")
        AbrirNumero("1")
        Answer(Sub() f.btimprimir.PerformClick())
        Forms.FrmrProforma.btnModificar.PerformClick()

        Dim a = Forms.FrmFacturacion
        VerLinea(a.dgvFacturacion)
        Assert.AreEqual("Imprenta Sol|Volantes| 310.50|310.50", String.Join("|", a.cbcliente.Text, a.dgvFacturacion.Rows(0).Cells(6).Value, a.txttotal.Text, a.txtTPendiente.Text))
        Assert.AreEqual("1", a.ListFPendientes.Items(0).Text)
        ' Converting to number 1, which already exists, is refused and copies no line, as the
        ' count below shows.
        CollectionAssert.AreEqual({"Digite el Numero de Factura a Convertir", "Mensaje: La Factura digitada ya existe"}, Answer(Sub() a.btnCFact.PerformClick(), "1", "OK"))
        Assert.AreEqual(1L, Scalar("select count(*) from VTDetalleFactura where Serie = 'NA' and NoFactura = 1"))
        ' A free number such as 9 receives a copy of the header and its line.
        CollectionAssert.AreEqual({"Digite el Numero de Factura a Convertir", "Factura Trasladada"}, Answer(Sub() a.btnCFact.PerformClick(), "9", "OK"))
        Assert.AreEqual("1|310.5000", Scalar("select concat_ws('|', CodCliente, Total) from VTFactura where Serie = 'NA' and NoFactura = 9"))
        Assert.AreEqual("Volantes", Scalar("select NombreS from VTDetalleFactura where Serie = 'NA' and NoFactura = 9"))

        Forms.FrmrProforma.btnModificar.PerformClick()
        a = Forms.FrmFacturacion
        Answer(Sub() a.btnOrden.PerformClick(), "4", "OK")
        ' Work order OT 4 records the invoice it came from as "FACT: 1", with Estado 0 and the
        ' same total.
        Assert.AreEqual("FACT: 1|0|310.5000", Scalar("select concat_ws('|', NFactura, Estado, Total) from VTFactura where Serie = 'OT' and NoFactura = 4"))
        Assert.AreEqual("Volantes", Scalar("select NombreS from VTDetalleFactura where Serie = 'OT' and NoFactura = 4"))
    End Sub

    <Test>
    Public Sub CostosDeProduccionDanElSubtotalDeLaLinea()
        ElegirVendedorYCliente()
        Teclear(4, "2")
        Teclear(6, "Libros")
        ' Kept to show below that editing costs and margin leaves the line's service code as it
        ' was.
        Dim servicio = f.dgvFacturacion.CurrentRow.Cells(3).Value & ""
        ' Entering quantity and description creates 15 cost rows for service 001 of invoice 1.
        Assert.AreEqual(15L, Scalar("select count(*) from VTCProduccion where NoFactura = 1 and CodServicio = '001'"))

        ' Clicking the grid fills dgvCProduccion with the current line's cost rows.
        Raise(f.dgvFacturacion, "OnClick")
        Dim costos = f.dgvCProduccion
        ' The layout leaves the cost grid 15 pixels high; Mono's grid cannot scroll to a row there.
        costos.Height = 400
        Assert.AreEqual("PAPEL1", costos.Rows(0).Cells(3).Value)
        For Each costo In {"100", "50"}
            costos.CurrentCell = costos.Rows(If(costo = "100", 0, 1)).Cells(4)
            costos.BeginEdit(True)
            costos.EditingControl.Text = costo
            costos.EndEdit()
        Next
        ' The total of costs sums the rows: 100 + 50 = 150.
        Assert.AreEqual(" 150.00", f.txtTotalCostos.Text)
        ' Each edited cost is written to its VTCProduccion row before anything is saved.
        Assert.AreEqual(100D, Scalar("select Costo::numeric from VTCProduccion where Trabajo = 'PAPEL1'"))
        f.txtMGan.Focus()
        f.txtMGan.Text = "20"

        ' A 20% margin on 150 gives 180 for the line, so with quantity 2 the unit price is 90.
        Assert.AreEqual(" 180.00|90|" & servicio, f.txtMonto.Text & "|" & f.dgvFacturacion.CurrentRow.Cells(7).Value & "|" & f.dgvFacturacion.CurrentRow.Cells(3).Value)
        ' The margin is stored on all 15 cost rows of the line.
        Assert.AreEqual(15L, Scalar("select count(*) from VTCProduccion where Margen::numeric = 20"))
        ' A line without costs shows margin 0 and leaves the first line's margin and price as they were.
        f.dgvFacturacion.CurrentCell = f.dgvFacturacion.Rows(f.dgvFacturacion.NewRowIndex).Cells(4)
        Teclear(4, "1")
        Teclear(6, "Sobres")
        ' The second line's cost rows are removed so it has none when clicked.
        Exec("delete from VTCProduccion where CodServicio = '002'")
        ' Clicking the first line then the second ends on the line without costs.
        For Each fila In {0, 1}
            f.dgvFacturacion.CurrentCell = f.dgvFacturacion.Rows(fila).Cells(6)
            Raise(f.dgvFacturacion, "OnClick")
        Next
        Assert.AreEqual("0|90|180", f.txtMGan.Text & "|" & f.dgvFacturacion.Rows(0).Cells(7).Value & "|" & f.dgvFacturacion.Rows(0).Cells(13).Value)
        Assert.AreEqual(15L, Scalar("select count(*) from VTCProduccion where Margen::numeric = 20"))
        ' A line without quantity takes its margin and keeps its empty price.
        f.dgvFacturacion.CurrentCell = f.dgvFacturacion.Rows(f.dgvFacturacion.NewRowIndex).Cells(6)
        Teclear(6, "Carpetas")
        Raise(f.dgvFacturacion, "OnClick")
        f.txtMGan.Focus()
        f.txtMGan.Text = "10"
        ' With no quantity the price cannot be derived, so it stays DBNull though the margin
        ' changes.
        Assert.AreEqual(DBNull.Value, f.dgvFacturacion.Rows(2).Cells(7).Value)
    End Sub

    <Test>
    Public Sub LineaBorradaSeLlevaSusCostos()
        ElegirVendedorYCliente()
        Dim g = f.dgvFacturacion
        For Each linea In {"Afiches", "Sobres", "Folders"}
            ' Each line starts on the new row; every line adds 15 cost rows, 45 in all.
            g.CurrentCell = g.Rows(g.NewRowIndex).Cells(4)
            Teclear(4, "1")
            Teclear(6, linea)
            Teclear(7, "10")
        Next
        g.CurrentCell = g.Rows(1).Cells(6)
        ' The cell click selects the second line (Sobres) before the double click asks to delete
        ' it.
        Raise(g, "OnCellClick", New DataGridViewCellEventArgs(6, 1))
        CollectionAssert.AreEqual({"Desea eliminar este registro"}, Answer(Sub() Raise(g, "OnDoubleClick"), "Yes"))
        ' Deleting the line removes its cost rows (service 002) and keeps the other two lines' 30.
        Assert.AreEqual(0L, Scalar("select count(*) from VTCProduccion where NoFactura = 1 and CodServicio = '002'"))
        Assert.AreEqual(30L, Scalar("select count(*) from VTCProduccion where NoFactura = 1"))
        Answer(Sub() f.btguardar.PerformClick())
        ' Only the remaining lines are saved.
        Assert.AreEqual("Afiches|Folders", Scalar("select string_agg(NombreS, '|' order by NombreS) from VTDetalleFactura"))
    End Sub

    <Test>
    Public Sub NuevoClienteYNuevoServicio()
        Abrir()
        f.btnncliente.PerformClick()
        Dim c = Forms.FrmRClientes
        ' The next client code follows the stored clients 1 and 2.
        Assert.AreEqual("3", c.txtcodcliente.Text)
        c.txtnombres.Text = "Librería"
        c.txtapellidos.Text = "Central"
        c.txtruc.Text = "J033"
        CollectionAssert.AreEqual({"Cliente agregado satisfactoriamente"}, Answer(Sub() c.btguardar.PerformClick()))
        ' New clients are saved with Estado 0 and Tipo Facturacion.
        Assert.AreEqual("Librería|Central|J033|0|Facturacion", Scalar("select concat_ws('|', Nombres, Apellidos, NRuc, Estado, Tipo) from CCClientes where CodCliente = 3"))
        f.cbcliente.Focus()
        ' Back in the invoice form, the client list holds the new client as its first item.
        Assert.AreEqual("Librería Central", f.cbcliente.GetItemText(f.cbcliente.Items(0)))

        Exec("insert into CBServicios(CodProducto, Nombre) values ('12', 'Diseño')")
        f.BtnNS.PerformClick()
        Dim s = Forms.FrmNServicio
        ' The next service code follows the highest stored code, 12.
        Assert.AreEqual("13", s.txtcodigo.Text)
        s.txtnombre.Text = "Encuadernado"
        CollectionAssert.AreEqual({"Servicio agregado satisfactoriamente"}, Answer(Sub() s.btguardar.PerformClick()))
        Assert.AreEqual("Encuadernado", Scalar("select Nombre from CBServicios where CodProducto = '13'"))
    End Sub
End Class
