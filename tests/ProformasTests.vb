Imports System.Reflection
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Proformas: a new proforma in FrmProformas and FrmProformasSC, opened again by its number,
''' converted, searched, and the print form FrmrProforma's jobs.
''' </summary>
<TestFixture>
Public Class ProformasTests
    <SetUp>
    Public Sub Entrar()
        LogIn()
        ' Employee 5 is the seller and client 10 the customer of the proformas here. The RUC J0310
        ' is checked in the reopening test.
        Exec("insert into NMEmpleados(CodEmpleado, Nombres, Apellidos) values (5, 'Ana', 'Ruiz')")
        Exec("insert into CCClientes(CodCliente, Nombres, Apellidos, NRuc) values (10, 'Imprenta', 'Sol', 'J0310')")
    End Sub

    <TearDown>
    Public Sub Cerrar()
        CloseForms()
    End Sub

    ''' <summary>Types text into a grid cell as a user does: each key through the editing box's KeyPress.</summary>
    Private Sub Teclear(grid As DataGridView, fila As Integer, col As Integer, texto As String)
        ' Focus and DoEvents let the grid settle on the new current cell before BeginEdit opens
        ' its text editor.
        grid.Focus()
        grid.CurrentCell = grid.Rows(fila).Cells(col)
        Application.DoEvents()
        grid.BeginEdit(True)
        Dim box = DirectCast(grid.EditingControl, TextBox)
        ' Control.OnKeyPress is protected, so it is reached by reflection. Calling it raises
        ' KeyPress on the editing box, where handlers can change or reject the key.
        Dim onKeyPress = GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each c In texto
            Dim e As New KeyPressEventArgs(c)
            onKeyPress.Invoke(box, {e})
            ' A key is inserted only if no handler set Handled or cleared KeyChar to Chr(0), just
            ' as a real keystroke would be kept or dropped.
            If e.KeyChar <> Chr(0) AndAlso Not e.Handled Then box.SelectedText = e.KeyChar
        Next
        grid.EndEdit()
    End Sub

    ''' <summary>Seller, client and two lines (4 × 250 by price, 2 for a subtotal of 100) as a user enters them.</summary>
    Private Sub Llenar(vendedor As ComboBox, cliente As ComboBox, grid As DataGridView)
        vendedor.Focus()
        vendedor.SelectedIndex = 0
        cliente.Focus()
        cliente.SelectedIndex = 0
        ' Row 0 gets quantity 4, Tarjetas and price 250, a subtotal of 1000. Row 1 gets quantity
        ' 2, Sobres and a subtotal of 100 typed into column 13, from which the price comes out as
        ' 50. That makes 1100 in all.
        Teclear(grid, grid.NewRowIndex, 4, "4")
        Teclear(grid, 0, 6, "Tarjetas")
        Teclear(grid, 0, 7, "250")
        ' grid.NewRowIndex is read again because typing the first line moved the new row down to
        ' index 1.
        Teclear(grid, grid.NewRowIndex, 4, "2")
        Teclear(grid, 1, 6, "Sobres")
        Teclear(grid, 1, 13, "100")
    End Sub

    ''' <summary>Proforma PR 1 as saved earlier: 4 Tarjetas at 250, not taxed, for client 10 by seller 5.</summary>
    Private Sub ProformaGuardada()
        ' Exenta 1 marks the proforma as not taxed, and its Total equals the 1000 subtotal. Estado
        ' 1 is the state that conversion later changes to 4, 5 or 6.
        Exec("insert into VTFactura(Serie, NoFactura, FechaFactura, FechaVencimiento, CodVendedor, CodCliente, SubTotal, IVANGrabado, Total, Exenta, Observaciones, Tipo, Estado) values ('PR', 1, @p0, @p0, 5, 10, 1000, 150, 1000, 1, 'urgente', 'Credito', 1)", Today)
        Exec("insert into VTDetalleFactura(Serie, NoFactura, CodProducto, Cantidad, CodServicio, NombreS, Precio, SubTotal) values ('PR', 1, '', 4, '001', 'Tarjetas', 250, 1000)")
    End Sub

    ''' <summary>FrmProformas from the menu, with proforma PR 1 opened by its number.</summary>
    Private Function AbrirProforma() As FrmProformas
        ProformaGuardada()
        ' Estado 0 for screen 53 is the access the proforma menu is given in these tests.
        Exec("insert into STNivelSeguridad(IdUsuario, IdInterfazRegistro, Estado) values (1, 53, 0)")
        Forms.MDIControl.NProformaToolStripMenuItem.PerformClick()
        Dim f = Forms.FrmProformas
        ' The number box is focused before typing, following the user's path that loads proforma 1
        ' into the form.
        f.txtfactura.Focus()
        f.txtfactura.Text = "1"
        Return f
    End Function

    ''' <summary>Proforma PR 1 opened by its number and printed: FrmrProforma shows it.</summary>
    Private Function Impresa() As FrmrProforma
        Dim f = AbrirProforma()
        Answer(Sub() f.btimprimir.PerformClick())
        Return Forms.FrmrProforma
    End Function

    ''' <summary>The proforma editor named (FrmProformas or FrmProformasSC) from its menu, for a user with access to screen 53.</summary>
    Private Function AbrirEditor(editor As String) As Form
        Exec("insert into STNivelSeguridad(IdUsuario, IdInterfazRegistro, Estado) values (1, 53, 0)")
        Dim menu = If(editor = "FrmProformas", Forms.MDIControl.NProformaToolStripMenuItem, Forms.MDIControl.NProformaSCToolStripMenuItem)
        menu.PerformClick()
        ' Both editors are looked up by form name among the open forms.
        Return Application.OpenForms(editor)
    End Function

    ''' <summary>The control of that name on form f.</summary>
    Private Function Caja(f As Form, nombre As String) As Control
        ' Find with True searches nested containers too, and the first match is returned.
        Return f.Controls.Find(nombre, True)(0)
    End Function

    Private Function Reporte() As ReportDocument
        Return CType(Forms.FrmrProforma.CRV1.ReportSource, ReportDocument)
    End Function

    Private Function Texto(rpt As ReportDocument, nombre As String) As String
        Return CType(rpt.ReportDefinition.ReportObjects(nombre), TextObject).Text
    End Function

    <Test>
    Public Sub NuevaProformaSeGuardaEImprime()
        Exec("insert into STNivelSeguridad(IdUsuario, IdInterfazRegistro, Estado) values (1, 53, 0)")
        Forms.MDIControl.NProformaToolStripMenuItem.PerformClick()
        Dim f = Forms.FrmProformas
        ' With no proforma saved yet, the new one is numbered 1.
        Assert.AreEqual("1", f.txtfactura.Text)
        Llenar(f.cbvendedor, f.cbcliente, f.dgvFacturacion)
        ' Two lines times 15 cost steps each are written as soon as the lines are typed, before
        ' any save.
        Assert.AreEqual(30L, Scalar("select count(*) from VTCProduccion where NoFactura = 1"), "15 cost steps a line")
        f.txtPorcentajeC.Text = "5"
        CollectionAssert.AreEqual({"ProformasAgregada satisfactoriamente"}, Answer(Sub() f.btimprimir.PerformClick()))

        Assert.AreEqual(1100D, Scalar("select Total from VTFactura where Serie = 'PR' and NoFactura = 1 and CodCliente = 10 and CodVendedor = 5"))
        ' The commission is 5% of the 1100 total: 55.
        Assert.AreEqual(55D, Scalar("select Comision from VTFactura where Serie = 'PR' and NoFactura = 1"))
        ' Sobres is stored with price 50 because its 100 subtotal was typed over 2 units.
        Assert.AreEqual("001 Tarjetas 250.0000 1000.0000|002 Sobres 50.0000 100.0000",
                        Scalar("select string_agg(CodServicio || ' ' || NombreS || ' ' || Precio || ' ' || SubTotal, '|' order by CodServicio) from VTDetalleFactura where Serie = 'PR' and NoFactura = 1"))
        Dim rpt = Reporte()
        Assert.IsInstanceOf(Of CRProformasS)(rpt)
        ' The amount-in-words box holds SON: followed by Letras of the total.
        Assert.AreEqual("SON:" & monto_letras.Letras("1100"), Texto(rpt, "txtMontoL"))
        ' The VTIFactura grid holds the report's lines: one row for each of the two proforma
        ' lines.
        Assert.AreEqual(2, CType(Forms.FrmrProforma.CRV1.Controls.Find("VTIFactura", True)(0), DataGridView).RowCount)
    End Sub
    <Test>
    Public Sub NuevaProformaSinCostosSeGuardaEImprime()
        ' The series is set to NA beforehand, yet the saved proforma is still found under PR.
        VImprSerie = "NA"
        Forms.MDIControl.NProformaSCToolStripMenuItem.PerformClick()
        Dim f = Forms.FrmProformasSC
        Llenar(f.cbvendedor, f.cbcliente, f.dgvFacturacion)
        ' Enter on the last row has no row to go to.
        Raise(f.dgvFacturacion, "OnCellClick", New DataGridViewCellEventArgs(4, f.dgvFacturacion.NewRowIndex))
        ' Enter is sent as both KeyDown and KeyPress, as a real keystroke brings both; the count
        ' below checks that no third line appears.
        Raise(f.dgvFacturacion, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Raise(f.dgvFacturacion, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
        CollectionAssert.AreEqual({"ProformasAgregada satisfactoriamente"}, Answer(Sub() f.btimprimir.PerformClick()))

        ' The saved total is 1100 plus 15% tax: 1265.
        Assert.AreEqual(1265D, Scalar("select Total from VTFactura where Serie = 'PR' and NoFactura = 1"))
        Assert.AreEqual(2L, Scalar("select count(*) from VTDetalleFactura where Serie = 'PR' and NoFactura = 1"))
        Dim rpt = Reporte()
        Assert.IsInstanceOf(Of CRProformasS)(rpt)
        Assert.AreEqual("SON:" & monto_letras.Letras("1265.00"), Texto(rpt, "txtMontoL"))
        Forms.FrmrProforma.txtTDescrip.Text = "9"
        Forms.FrmrProforma.btnPDF.PerformClick()
        ' The PDF button swaps the viewer's report to CRProformasSPDF.
        Assert.IsInstanceOf(Of CRProformasSPDF)(Reporte())
        Assert.AreEqual(2, CType(Forms.FrmrProforma.CRV1.Controls.Find("VTIFactura", True)(0), DataGridView).RowCount)
    End Sub
    <Test>
    Public Sub ProformaSeAbrePorSuNumeroYSeModifica()
        Dim f = AbrirProforma()
        Assert.AreEqual("Imprenta Sol", f.cbcliente.Text)
        Assert.AreEqual("urgente", f.txtobservacion.Text)
        Assert.AreEqual("Tarjetas", f.dgvFacturacion.Rows(0).Cells(6).Value)
        ' Price 300 on the 4 Tarjetas gives the saved total of 4 x 300 = 1200.
        Teclear(f.dgvFacturacion, 0, 7, "300")
        CollectionAssert.AreEqual({"ProformasAgregada satisfactoriamente"}, Answer(Sub() f.btimprimir.PerformClick()))

        Assert.AreEqual(1200D, Scalar("select Total from VTFactura where Serie = 'PR' and NoFactura = 1"))
        Assert.AreEqual("Tarjetas 300.0000", Scalar("select string_agg(NombreS || ' ' || Precio, '|') from VTDetalleFactura where Serie = 'PR' and NoFactura = 1"))
    End Sub
    <TestCase("btnCFact", "NA", 4, "Proforma Actualizada a Factura")>
    <TestCase("btnCOV", "OV", 5, "Proforma Actualizada a Orden Vendedor")>
    <TestCase("btnCOT", "OT", 6, "Proforma Actualizada a Orden de Trabajo")>
    Public Sub ProformaSeConvierte(boton As String, serie As String, estado As Integer, mensaje As String)
        ' A cost row under number 1 is set up to show that conversion does not remove the
        ' proforma's costs.
        Exec("insert into VTCProduccion(NoFactura, CodServicio, Trabajo, Costo) values (1, '001', 'PAPEL1', 30)")
        Dim f = AbrirProforma()
        ' The answer 7 is the new document number asked for during conversion. The second message
        ' shown is the confirmation checked below.
        Dim shown = Answer(Sub() CType(f.Controls.Find(boton, True)(0), Button).PerformClick(), "7")
        Assert.AreEqual(mensaje, shown(1))
        Assert.AreEqual(1000D, Scalar("select Total from VTFactura where Serie = @p0 and NoFactura = 7 and CodCliente = 10", serie))
        Assert.AreEqual("Tarjetas", Scalar("select string_agg(NombreS, '|') from VTDetalleFactura where Serie = @p0 and NoFactura = 7", serie))
        ' The proforma row stays, with its Estado set to the case's value: 4 for invoice, 5 for
        ' seller order, 6 for work order.
        Assert.AreEqual(CShort(estado), Scalar("select Estado from VTFactura where Serie = 'PR' and NoFactura = 1"))
        Assert.AreEqual(1L, Scalar("select count(*) from VTCProduccion where NoFactura = 1"), "the proforma keeps its costs")
        Assert.IsTrue(Forms.FrmVentas.Visible)
    End Sub
    <Test>
    Public Sub ConvertirAUnNumeroQueExisteNoToca()
        ' OT 7 already exists, so converting to 7 must show the error and copy no line.
        Exec("insert into VTFactura(Serie, NoFactura, CodCliente) values ('OT', 7, 10)")
        Dim f = AbrirProforma()
        Dim shown = Answer(Sub() f.btnCOT.PerformClick(), "7")
        CollectionAssert.Contains(shown, "Mensaje: La Factura digitada ya existe")
        Assert.AreEqual(0L, Scalar("select count(*) from VTDetalleFactura where Serie = 'OT'"))
        ' Estado keeps 1, the value the proforma was saved with.
        Assert.AreEqual(1S, Scalar("select Estado from VTFactura where Serie = 'PR' and NoFactura = 1"))
    End Sub
    <Test>
    Public Sub VendedorBuscaSusProformas()
        ProformaGuardada()
        Exec("insert into NMEmpleados(CodEmpleado, Nombres, Apellidos) values (6, 'Luis', 'Paz')")
        ' Proforma 2 belongs to seller 6 and must not be listed for seller 5.
        Exec("insert into VTFactura(Serie, NoFactura, FechaFactura, CodVendedor, CodCliente) values ('PR', 2, @p0, 6, 10)", Today)
        ' After logging in as employee 5, the seller combo is expected fixed on Ana Ruiz and
        ' disabled.
        LogIn(5, "ana")
        Forms.MDIControl.VentasFToolStripMenuItem.PerformClick()
        Forms.MDIControl.NProformaToolStripMenuItem.PerformClick()
        Forms.FrmProformas.btnBuscar.PerformClick()
        Dim v = Forms.FrmVentas
        Assert.AreEqual("Proformas", v.cbtiporesumen.Text)
        Assert.AreEqual("Ana Ruiz", v.cbvendedor.Text)
        Assert.IsFalse(v.cbvendedor.Enabled)
        v.btnmostrar.PerformClick()
        ' Only proforma 1 comes up; column 1 of each item is the number.
        CollectionAssert.AreEqual({"1"}, v.ListViewVentas.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
    End Sub
    <Test>
    Public Sub SeReimprimeConElTamanoDeLetra()
        ' Button1 reprints with description size 9, keeping the CRProformasS report, the words for
        ' 1000 and the single line.
        Dim r = Impresa()
        r.txtTDescrip.Text = "9"
        r.Button1.PerformClick()
        Dim rpt = Reporte()
        Assert.IsInstanceOf(Of CRProformasS)(rpt)
        Assert.AreEqual("SON:" & monto_letras.Letras("1000"), Texto(rpt, "txtMontoL"))
        Assert.AreEqual(1, CType(r.CRV1.Controls.Find("VTIFactura", True)(0), DataGridView).RowCount)
    End Sub

    <TestCase("btnPDF", GetType(CRProformasSPDF))>
    <TestCase("btnPDFST", GetType(CRProformasSPDFSSELLO))>
    Public Sub PdfConYSinSello(boton As String, clase As Type)
        Dim r = Impresa()
        r.txtTDescrip.Text = "9"
        ' The description size is expected on DetallePr1 in subreport 0, and the customer size on
        ' DCliente1 in Section2, which is also made bold.
        r.TxtTCliente.Text = "11"
        CType(r.Controls.Find(boton, True)(0), Button).PerformClick()
        Dim rpt = Reporte()
        Assert.IsInstanceOf(clase, rpt)
        Dim detalle = rpt.Subreports(0).ReportDefinition.Sections("DetailSection1")
        Assert.AreEqual("SON:" & monto_letras.Letras("1000"), Texto(rpt.Subreports(0), "txtMontoL"))
        Assert.AreEqual(9, detalle.ReportObjects("DetallePr1").Font.Size)
        ' NombreS1 is expected to be suppressed in the PDF detail section.
        Assert.IsTrue(detalle.ReportObjects("NombreS1").ObjectFormat.EnableSuppress)
        Assert.IsTrue(rpt.ReportDefinition.Sections("Section2").ReportObjects("DCliente1").Font.Bold)
        Assert.AreEqual(11, rpt.ReportDefinition.Sections("Section2").ReportObjects("DCliente1").Font.Size)
        Assert.AreEqual(1, CType(r.CRV1.Controls.Find("Subreports(0).VTIFactura", True)(0), DataGridView).RowCount)
        ' An empty customer size leaves that block's font; 0 is taken as 1.
        r.TxtTCliente.Text = ""
        CType(r.Controls.Find(boton, True)(0), Button).PerformClick()
        Assert.IsFalse(Reporte().ReportDefinition.Sections("Section2").ReportObjects("DCliente1").Font.Bold)
        r.TxtTCliente.Text = "0"
        CType(r.Controls.Find(boton, True)(0), Button).PerformClick()
        Assert.AreEqual(1, Reporte().ReportDefinition.Sections("Section2").ReportObjects("DCliente1").Font.Size)
    End Sub

    <Test>
    Public Sub SubtotalSinImpuestoNiTotal()
        ' The proforma is made taxed with IVA 150 and Total 1150. The subtotal print words only
        ' the 1000 and hides the total and tax boxes.
        Exec("update VTFactura set IVA = 150, Total = 1150, Exenta = 0")
        Dim r = Impresa()
        r.btnSTotal.PerformClick()
        Dim rpt = Reporte()
        Assert.IsInstanceOf(Of CRProformasS)(rpt)
        Assert.AreEqual("SON:" & monto_letras.Letras("1000"), Texto(rpt, "txtMontoL"))
        Assert.IsTrue(rpt.ReportDefinition.Sections("Section3").ReportObjects("Total1").ObjectFormat.EnableSuppress)
        Assert.IsTrue(rpt.ReportDefinition.Sections("Section3").ReportObjects("IVA1").ObjectFormat.EnableSuppress)
    End Sub

    <TestCase(0, 0, "FrmProformas", "")>
    <TestCase(0, 1, "FrmProformasSC", "")>
    <TestCase(1, 0, "", "Acceso Restringido")>
    Public Sub ModificarAbreElEditorDeLaSerie(interfaz20 As Integer, interfaz21 As Integer, editor As String, mensaje As String)
        Dim r = Impresa()
        ' Screens 20 and 21 both at 0 open FrmProformas; 21 at 1 opens FrmProformasSC; 20 at 1 is
        ' refused with Acceso Restringido.
        Exec("insert into STNivelSeguridad(IdUsuario, IdInterfazRegistro, Estado) values (1, 20, @p0), (1, 21, @p1)", interfaz20, interfaz21)
        Dim shown = Answer(Sub() r.btnModificar.PerformClick())
        If mensaje <> "" Then
            CollectionAssert.AreEqual({mensaje}, shown)
            Return
        End If
        ' The editor opened holds proforma 1: its number, client and first line.
        Dim f = Application.OpenForms(editor)
        Assert.AreEqual("1", CType(f.Controls.Find("txtfactura", True)(0), TextBox).Text)
        Assert.AreEqual("Imprenta Sol", CType(f.Controls.Find("cbcliente", True)(0), ComboBox).Text)
        Assert.AreEqual("Tarjetas", CType(f.Controls.Find("dgvFacturacion", True)(0), DataGridView).Rows(0).Cells(6).Value)
    End Sub
    <Test>
    Public Sub TamanoMenorQueCincoSeRechaza()
        Dim r = Impresa()
        r.Activate()
        r.txtTDescrip.Focus()
        ' A size of 3 is below the allowed 5. Leaving the box by focusing the customer size shows
        ' the message and clears the box.
        r.txtTDescrip.Text = "3"
        CollectionAssert.AreEqual({"Tamaño descripción no permitido"}, Answer(Sub() r.TxtTCliente.Focus()))
        Assert.AreEqual("", r.txtTDescrip.Text)
    End Sub
    <Test>
    Public Sub SinCostosModificaSoloLaProforma()
        Exec("insert into CCClientes(CodCliente, Nombres) values (11, 'Otro')")
        ' NA 1 is a different document with the same number and its own line. Editing PR 1 through
        ' FrmProformasSC must leave that line as it is.
        Exec("insert into VTFactura(Serie, NoFactura, CodVendedor, CodCliente) values ('NA', 1, 5, 11)")
        Exec("insert into VTDetalleFactura(Serie, NoFactura, Cantidad, CodServicio, NombreS, Precio, SubTotal) values ('NA', 1, 1, '001', 'Factura', 5, 5)")
        Dim r = Impresa()
        Exec("insert into STNivelSeguridad(IdUsuario, IdInterfazRegistro, Estado) values (1, 20, 0), (1, 21, 1)")
        r.btnModificar.PerformClick()
        Dim f = Forms.FrmProformasSC
        Assert.AreEqual("Imprenta Sol", f.cbcliente.Text)
        Teclear(f.dgvFacturacion, 0, 7, "300")
        Answer(Sub() f.btimprimir.PerformClick())
        Assert.AreEqual("Tarjetas 300.0000", Scalar("select string_agg(NombreS || ' ' || Precio, '|') from VTDetalleFactura where Serie = 'PR'"))
        Assert.AreEqual("Factura", Scalar("select string_agg(NombreS, '|') from VTDetalleFactura where Serie = 'NA'"))
    End Sub
    <Test>
    Public Sub LineaBorradaSeLlevaSusCostos()
        Exec("insert into STNivelSeguridad(IdUsuario, IdInterfazRegistro, Estado) values (1, 53, 0)")
        Forms.MDIControl.NProformaToolStripMenuItem.PerformClick()
        Dim f = Forms.FrmProformas
        Llenar(f.cbvendedor, f.cbcliente, f.dgvFacturacion)
        Dim grid = f.dgvFacturacion
        grid.CurrentCell = grid.Rows(0).Cells(6)
        Raise(grid, "OnCellClick", New DataGridViewCellEventArgs(6, 0))
        ' Deleting the Tarjetas line removes its 15 cost rows for 001 and leaves the 15 of 002,
        ' which is now the first line.
        CollectionAssert.AreEqual({"Desea eliminar este registro"}, Answer(Sub() Raise(grid, "OnDoubleClick"), "Yes"))
        Assert.AreEqual("002", grid.Rows(0).Cells(5).Value)
        Assert.AreEqual(0L, Scalar("select count(*) from VTCProduccion where NoFactura = 1 and CodServicio = '001'"))
        Assert.AreEqual(15L, Scalar("select count(*) from VTCProduccion where NoFactura = 1 and CodServicio = '002'"))
    End Sub
    <Test>
    Public Sub SinCostosConvierteAFactura()
        Dim r = Impresa()
        Exec("insert into STNivelSeguridad(IdUsuario, IdInterfazRegistro, Estado) values (1, 20, 0), (1, 21, 1)")
        r.btnModificar.PerformClick()
        Dim f = Forms.FrmProformasSC
        ' From FrmProformasSC, the conversion to invoice NA 7 copies the 1000 total and the
        ' Tarjetas line.
        CollectionAssert.Contains(Answer(Sub() f.btnCFact.PerformClick(), "7"), "Proforma Actualizada a Factura")
        Assert.AreEqual(1000D, Scalar("select Total from VTFactura where Serie = 'NA' and NoFactura = 7"))
        Assert.AreEqual("Tarjetas", Scalar("select string_agg(NombreS, '|') from VTDetalleFactura where Serie = 'NA' and NoFactura = 7"))
    End Sub
    <Test>
    Public Sub CostosYMargenDeUnaLinea()
        Exec("insert into STNivelSeguridad(IdUsuario, IdInterfazRegistro, Estado) values (1, 53, 0)")
        Forms.MDIControl.NProformaToolStripMenuItem.PerformClick()
        Dim f = Forms.FrmProformas
        Llenar(f.cbvendedor, f.cbcliente, f.dgvFacturacion)
        Dim grid = f.dgvFacturacion
        grid.CurrentCell = grid.Rows(0).Cells(6)
        Raise(grid, "OnClick")
        Assert.AreEqual("PAPEL1", f.dgvCProduccion.Rows(0).Cells(3).Value)
        Teclear(f.dgvCProduccion, 0, 4, "800")
        ' The cost typed is written straight to VTCProduccion, without a save.
        Assert.AreEqual(800D, Scalar("select Costo::numeric from VTCProduccion where NoFactura = 1 and CodServicio = '001' and Trabajo = 'PAPEL1'"))
        Assert.AreEqual(" 800.00", f.txtTotalCostos.Text)
        ' Total costs of 800 over the quantity 4 set the price to 200.
        Assert.AreEqual(200.0, grid.Rows(0).Cells(7).Value, "price = costs / quantity")
        f.txtMGan.Focus()
        f.txtMGan.Text = "25"
        ' A 25% margin on the 800 costs gives the subtotal 800 x 1.25 = 1000, and all 15 cost rows
        ' of the line take Margen 25.
        Assert.AreEqual("1000", f.txtSubTotal.Text)
        Assert.AreEqual(15L, Scalar("select count(*) from VTCProduccion where NoFactura = 1 and CodServicio = '001' and Margen = 25::money"))
        ' Each line keeps its own margin through typing another line, saving and reopening.
        Teclear(grid, grid.NewRowIndex, 4, "1")
        Teclear(grid, 2, 6, "Folders")
        Answer(Sub() f.btguardar.PerformClick())
        Assert.AreEqual(15L, Scalar("select count(*) from VTCProduccion where NoFactura = 1 and CodServicio = '001' and Margen = 25::money"))
        Forms.MDIControl.NProformaToolStripMenuItem.PerformClick()
        f = Forms.FrmProformas
        f.txtfactura.Focus()
        f.txtfactura.Text = "1"
        grid = f.dgvFacturacion
        grid.CurrentCell = grid.Rows(0).Cells(6)
        Raise(grid, "OnClick")
        Assert.AreEqual(" 800.00|25.0000|1,000.00", f.txtTotalCostos.Text & "|" & f.txtMGan.Text & "|" & f.txtSubTotal.Text.Trim)
    End Sub
    <TestCase("FrmProformas")>
    <TestCase("FrmProformasSC")>
    Public Sub ReabiertaConservaImpuestoDescuentoTasaYPago(editor As String)
        ProformaGuardada()
        ' The proforma is taxed, with discount 61, rate 36.5 and cash payment. The expected total
        ' is (1000 - 61) x 1.15 = 1079.85.
        Exec("update VTFactura set Exenta = 0, Descuento = 61, TC = 36.5, Tipo = 'Contado'")
        Dim f = AbrirEditor(editor)
        Caja(f, "txtfactura").Focus()
        Caja(f, "txtfactura").Text = "1"
        Assert.AreEqual("Grabado|Contado|36.5000| 61.00| 1,079.85", String.Join("|", Caja(f, "cbimpuesto").Text, Caja(f, "cbfpago").Text, Caja(f, "txtTC").Text, Caja(f, "txtDescuento").Text, Caja(f, "txttotal").Text))
        ' Only FrmProformas shows the client's RUC.
        If editor = "FrmProformas" Then Assert.AreEqual("J0310", Caja(f, "txtRuc").Text)
        Answer(Sub() CType(Caja(f, "btimprimir"), Button).PerformClick())
        ' Printing saves again, and each value shown on reopening is written back unchanged.
        Assert.AreEqual("0|61.0000|36.5000|Contado|1079.8500", Scalar("select concat_ws('|', Exenta, Descuento::numeric, TC::numeric, Tipo, Total::numeric) from VTFactura where Serie = 'PR' and NoFactura = 1"))
    End Sub
    <TestCase("FrmProformas")>
    <TestCase("FrmProformasSC")>
    Public Sub ConDescuentoSeGuardaEImprime(editor As String)
        Dim f = AbrirEditor(editor)
        Llenar(Caja(f, "cbvendedor"), Caja(f, "cbcliente"), Caja(f, "dgvFacturacion"))
        ' 10% of the 1100 is saved as the 110 discount.
        Caja(f, "txtPDesc").Text = "10"
        CollectionAssert.AreEqual({"ProformasAgregada satisfactoriamente"}, Answer(Sub() CType(Caja(f, "btimprimir"), Button).PerformClick()))
        Assert.IsTrue(Forms.FrmrProforma.Visible, "the print opens")
        Assert.AreEqual("110.0000", Scalar("select Descuento::numeric::text from VTFactura where Serie = 'PR' and NoFactura = 1"))
    End Sub
    <TestCase("FrmProformas")>
    <TestCase("FrmProformasSC")>
    Public Sub GuardadoFallidoDejaLaProformaAbierta(editor As String)
        Dim f = AbrirEditor(editor)
        Llenar(Caja(f, "cbvendedor"), Caja(f, "cbcliente"), Caja(f, "dgvFacturacion"))
        ' An empty discount box makes the save fail with the data-check message. The form stays
        ' open and no header row is written.
        Caja(f, "txtDescuento").Text = ""
        CollectionAssert.Contains(Answer(Sub() CType(Caja(f, "btimprimir"), Button).PerformClick()), "Verificar que los datos sean correctos")
        Assert.IsTrue(f.Visible, "the proforma stays open")
        Assert.AreEqual(0L, Scalar("select count(*) from VTFactura"))
    End Sub
    <Test>
    Public Sub SalirSinGuardarDejaLosCostosDeOtraSerie()
        ' Invoice NA 1 and a cost row for number 1 exist. FrmProformasSC proposes PR 1, and
        ' leaving without saving must not delete that cost row.
        Exec("insert into VTFactura(Serie, NoFactura, CodVendedor, CodCliente) values ('NA', 1, 5, 10)")
        Exec("insert into VTCProduccion(NoFactura, CodServicio, Trabajo, Costo) values (1, '001', 'PAPEL1', 20)")
        Dim f = AbrirEditor("FrmProformasSC")
        Assert.AreEqual("1", Caja(f, "txtfactura").Text)
        CType(Caja(f, "btsalir"), Button).PerformClick()
        Assert.AreEqual(1L, Scalar("select count(*) from VTCProduccion where NoFactura = 1"))
    End Sub
    <TestCase("FrmProformas")>
    <TestCase("FrmProformasSC")>
    Public Sub MontoGrandeConservaLosCentavos(editor As String)
        Dim f = AbrirEditor(editor)
        Dim grid As DataGridView = Caja(f, "dgvFacturacion")
        Teclear(grid, grid.NewRowIndex, 4, "3")
        Teclear(grid, 0, 6, "Libros")
        Teclear(grid, 0, 7, "41152.26")
        ' 3 x 41152.26 = 123,456.78, so the cents survive a large amount in both editors.
        Assert.AreEqual(" 123,456.78", Caja(f, "txtMonto").Text)
    End Sub
End Class
