Imports System.Reflection
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Accounting reports, chart of accounts and exchange rates (Contabilidad menu), on a small chart and
''' three journal entries: 15/01 Caja General 1000 / Ventas; 10/02 Caja General 500 / Ventas;
''' 20/02 Sueldos 300 / Caja Chica.
''' </summary>
<TestFixture>
Public Class ContabilidadTests
    <SetUp>
    Public Sub Entrar()
        LogIn()
        ' Fiscal year 1 has to exist first, because both periods below refer to it through
        ' IdAñoFiscal.
        Exec("insert into CTAñoFiscal(IdAñoFiscal, Nombre) values (1, '2026')")
        ' Period 1 is January and period 2 is February. The test asserts a 1/2/2026 start date,
        ' which shows that index 1 in the period combo picks February.
        Exec("insert into CTPeriodoContable(IdPeriodoContable, IdAñoFiscal, Nombre, FechaInicio, FechaFin) values " &
             "(1, 1, 'Enero', '2026-01-01', '2026-01-31'), (2, 1, 'Febrero', '2026-02-01', '2026-02-28')")
        Exec("insert into CTClases values ('1', 'Activo', 'Activo'), ('4', 'Ingresos', 'Ingreso'), ('6', 'Gastos', 'Gasto')")
        Exec("insert into CTGruposCtas(CodGrupo, Nombre, CodClase) values ('11', 'Activo Corriente', '1'), ('41', 'Ventas', '4'), ('61', 'Gastos de Operación', '6')")
        Exec("insert into CTCuentas(CodCuenta, Nombre, CodGrupo) values ('1101', 'Caja', '11'), ('4101', 'Ventas de Contado', '41'), ('6101', 'Sueldos', '61')")
        Exec("insert into CTSubCuentas(CodSubCuenta, Nombre, CodCuenta) values ('1101-01', 'Caja General', '1101'), ('1101-02', 'Caja Chica', '1101')")
        ' Each entry balances, with debit equal to credit (1000, 500 and 300). Lines on accounts
        ' without a subaccount carry NULL in CodSubCuenta, and later tests read that as an empty
        ' code.
        Exec("insert into CTAsientos(NoAsiento, FechaAsiento, CodCuenta, CodSubCuenta, Debe, Haber) values " &
             "(1, '2026-01-15', '1101', '1101-01', 1000, 0), (1, '2026-01-15', '4101', NULL, 0, 1000), " &
             "(2, '2026-02-10', '1101', '1101-01', 500, 0), (2, '2026-02-10', '4101', NULL, 0, 500), " &
             "(3, '2026-02-20', '6101', NULL, 300, 0), (3, '2026-02-20', '1101', '1101-02', 0, 300)")
    End Sub

    <TearDown>
    Public Sub Cerrar()
        CloseForms()
    End Sub

    ''' <summary>The table the viewer shows under that name.</summary>
    Private Function Tabla(viewer As Control, nombre As String) As DataTable
        ' Find also searches nested controls. Single throws unless exactly one control has that
        ' name, and the cast requires the grid to be bound directly to a DataTable.
        Return CType(CType(viewer.Controls.Find(nombre, True).Single(), DataGridView).DataSource, DataTable)
    End Function

    ''' <summary>Each row as the values of the columns named, amounts to two decimals at most.</summary>
    Private Function Filas(t As DataTable, ParamArray columnas() As String) As String()
        ' Decimals use the 0.## format, so 1000.00 becomes 1000 and 36.50 becomes 36.5. DBNull
        ' prints as an empty string, which is why some expected rows start with a space.
        Return t.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", columnas.Select(Function(c) If(TypeOf r(c) Is Decimal, CDec(r(c)).ToString("0.##"), r(c).ToString())))).ToArray()
    End Function

    Private Function Texto(viewer As CrystalDecisions.Windows.Forms.CrystalReportViewer, nombre As String) As String
        ' Reads the text of a named TextObject from the report loaded in the viewer. The cast
        ' fails if the source is not a ReportDocument or the object is not a TextObject.
        Return CType(CType(viewer.ReportSource, ReportDocument).ReportDefinition.ReportObjects(nombre), TextObject).Text
    End Function

    <Test>
    Public Sub BalanzaDeMayoresEnDolares()
        ' A rate of 25 for February turns the amounts into dollars by division: 1000 becomes 40,
        ' 500 becomes 20 and 300 becomes 12.
        Exec("insert into CTTCambio(FechaDia, IdPeriodoContable, TC) values ('2026-02-01', 2, 25)")
        Forms.MDIControl.BComprobacionToolStripMenuItem.PerformClick()
        Dim f = Forms.Dialogo_BComprobacion
        f.CBPeriodo.SelectedIndex = 1
        ' Dates show the day first, so choosing February sets the start to 1/2/2026.
        Assert.AreEqual("1/2/2026", f.DtpFInicio.Text)
        ' The rate combo is focused before its selection changes, as it is when a user picks from
        ' it.
        f.cbtcambio.Focus()
        f.cbtcambio.SelectedIndex = 0
        f.btnaceptar.PerformClick()
        Assert.IsInstanceOf(Of CRBComprobacionTC)(f.CRVMCtas.ReportSource)
        Assert.AreEqual("1/2/2026 Al 28/2/2026", Texto(f.CRVMCtas, "txtfecha"))
        Assert.AreEqual("25.0000", Texto(f.CRVMCtas, "txttcambio"))
        ' January's 1000 lands in SAnterior as 40 for 1101 and as -40 for 4101. February's
        ' movements give 1101 a DebeC of 20 and a HaberC of 12, and the expected SDeudor of 8 is
        ' 20 minus 12.
        CollectionAssert.AreEqual({"1101 40 20 12 8 0", "4101 -40 0 20 0 20", "6101 0 12 0 12 0"},
            Filas(Tabla(f.CRVMCtas, "CTBComprobacionP"), "CodCuenta", "SAnterior", "DebeC", "HaberC", "SDeudor", "SAcreedor"))
    End Sub

    <Test>
    Public Sub BalanzaDeSubMayoresSoloSaldos()
        Forms.MDIControl.BComprobacionToolStripMenuItem.PerformClick()
        Dim f = Forms.Dialogo_BComprobacion
        f.CBPeriodo.SelectedIndex = 1
        f.cbtipo.SelectedItem = "SubMayores"
        f.cbmostrar.SelectedItem = "Solo Saldos"
        f.btnaceptar.PerformClick()
        Assert.IsInstanceOf(Of CRBComprobacionSMCSS)(f.CRVMCtas.ReportSource)
        ' Row order is not checked. The two rows with an empty subaccount code are 4101, with
        ' January's credit as -1000 and February's 500, and 6101, with February's 300 debit.
        ' 1101-02 ends with a 300 credit balance.
        CollectionAssert.AreEquivalent({"1101-01 1000 500 0 500 0", "1101-02 0 0 300 0 300", " -1000 0 500 0 500", " 0 300 0 300 0"},
            Filas(Tabla(f.CRVMCtas, "CTBComprobacionPSM"), "CodSubCuenta", "SAnterior", "DebeS", "HaberS", "SDeudor", "SAcreedor"))
    End Sub

    <Test>
    Public Sub LibroDiarioDeUnRango()
        Forms.MDIControl.LibroDiarioToolStripMenuItem.PerformClick()
        Dim f = Forms.Dialogo_LibroDiario
        f.DtpFinicio.Value = #2/1/2026#
        f.DtpFfin.Value = #2/28/2026#
        f.btnaceptar.PerformClick()
        ' Only entries 2 and 3 fall in February, so January's entry 1 must be absent. The order of
        ' the lines is checked as well.
        CollectionAssert.AreEqual({"2 1101 500 0", "2 4101 0 500", "3 6101 300 0", "3 1101 0 300"},
            Filas(Tabla(f.CRVMCtas, "CTLibroDiario"), "NoAsiento", "CodCuenta", "Debe", "Haber"))
    End Sub

    <Test>
    Public Sub MayorDeUnaCuenta()
        Forms.MDIControl.MayorCtasToolStripMenuItem.PerformClick()
        Dim f = Forms.Dialogo_MayorCtas
        ' With no account chosen, clicking Aceptar is expected to produce only this message.
        CollectionAssert.AreEqual({"Favor seleccione la cuenta"}, Answer(Sub() f.btnaceptar.PerformClick()))
        ' The first group, as any other.
        f.cbGrupo.SelectedIndex = 0
        ' Picking a group fills txtcuenta with the group's name, and picking an account after that
        ' replaces it with the account's name.
        Assert.AreEqual("Activo Corriente", f.txtcuenta.Text)
        f.cbCuenta.Focus()
        f.cbCuenta.SelectedIndex = 0
        Assert.AreEqual("Caja", f.txtcuenta.Text)
        f.btnaceptar.PerformClick()
        ' The running balance of 1101 covers both of its subaccounts: 1000, then 1000 + 500 =
        ' 1500, then 1500 − 300 = 1200 after the Caja Chica credit.
        CollectionAssert.AreEqual({"1000 0 1000", "500 0 1500", "0 300 1200"},
            Filas(Tabla(f.CRVMCtas, "CTMayorCta"), "Debe", "Haber", "Saldo"))
    End Sub

    <Test>
    Public Sub EstadoDeResultados()
        Forms.MDIControl.EResultadoToolStripMenuItem.PerformClick()
        Dim f = Forms.FrmEResultado
        ' A start date later than the end date is refused with this message, and the start is
        ' reset, here to today.
        CollectionAssert.AreEqual({"Rango Invalido"}, Answer(Sub() f.DtpFinicio.Value = Today.AddDays(2)))
        Assert.AreEqual(Today, f.DtpFinicio.Value.Date)
        f.DtpFinicio.Value = #1/1/2026#
        f.DtpFfin.Value = #2/28/2026#
        ' With the range 1/1 to 28/2, a start of 15/3 is refused and the start falls back to the
        ' end date, 28/2.
        CollectionAssert.AreEqual({"Rango Invalido"}, Answer(Sub() f.DtpFinicio.Value = #3/15/2026#))
        Assert.AreEqual(#2/28/2026#, f.DtpFinicio.Value.Date)
        ' The end is moved first so that the later start of today plus five days stays inside the
        ' range.
        f.DtpFfin.Value = Today.AddDays(10)
        f.DtpFinicio.Value = Today.AddDays(5)
        ' An end before the start is refused too, and the end returns to the start date.
        CollectionAssert.AreEqual({"Rango Invalido"}, Answer(Sub() f.DtpFfin.Value = Today.AddDays(2)))
        Assert.AreEqual(Today.AddDays(5), f.DtpFfin.Value.Date)
        f.DtpFinicio.Value = #1/1/2026#
        f.DtpFfin.Value = #2/28/2026#
        f.btnaceptar.PerformClick()
        ' The expected text has two spaces before the end date.
        Assert.AreEqual("Del 1/1/2026 al  28/2/2026", Texto(f.CRVER, "txtfechas"))
        ' Income 4101 sums both sales, 1000 + 500 = 1500, and expense 6101 is the 300 of Sueldos.
        ' Row order is not checked.
        CollectionAssert.AreEquivalent({"4101 Ingreso 1500", "6101 Gasto 300"},
            Filas(Tabla(f.CRVER, "EResultadosRang"), "CodCuenta", "tipo", "BalanceCta"))
    End Sub

    <Test>
    Public Sub CatalogoRegistraClaseGrupoCuentaYSubCuenta()
        Forms.MDIControl.CCuentasToolStripMenuItem.PerformClick()
        Dim f = Forms.FrmCCuentas
        ' Each level is created under the one made just before it: class 2, then group 21 under
        ' it, then account 2101, then subaccount 2101-01.
        f.btnClase.PerformClick()
        Forms.FrmRCClase.txtcodigo.Text = "2"
        Forms.FrmRCClase.txtnombre.Text = "Pasivo"
        Forms.FrmRCClase.cbsuperior.SelectedItem = "Pasivo"
        CollectionAssert.AreEqual({"Clase agregada satisfactoriamente"}, Answer(Sub() Forms.FrmRCClase.btncrear.PerformClick()))
        f.cmdNGrupo.PerformClick()
        Forms.FrmRCGrupos.txtcodigo.Text = "21"
        Forms.FrmRCGrupos.txtnombre.Text = "Pasivo Corriente"
        Forms.FrmRCGrupos.cbsuperior.SelectedValue = "2"
        CollectionAssert.AreEqual({"Grupo agregado satisfactoriamente"}, Answer(Sub() Forms.FrmRCGrupos.btncrear.PerformClick()))
        f.cmdNCuentas.PerformClick()
        Forms.FrmRCCuentas.txtcodigo.Text = "2101"
        Forms.FrmRCCuentas.txtnombre.Text = "Proveedores"
        Forms.FrmRCCuentas.cbsuperior.SelectedValue = "21"
        CollectionAssert.AreEqual({"Cuenta agregada satisfactoriamente"}, Answer(Sub() Forms.FrmRCCuentas.btncrear.PerformClick()))
        f.cmdNSCuentas.PerformClick()
        Forms.FrmRSCuentas.txtcodigo.Text = "2101-01"
        Forms.FrmRSCuentas.txtnombre.Text = "Proveedores Locales"
        Forms.FrmRSCuentas.cbsuperior.SelectedValue = "2101"
        CollectionAssert.AreEqual({"SubCuenta agregada satisfactoriamente"}, Answer(Sub() Forms.FrmRSCuentas.btncrear.PerformClick()))
        ' The catalog viewer must hold exactly one Button, otherwise Single throws. That button is
        ' clicked before the CCuentas table is read.
        f.CRVCCuentas.Controls.OfType(Of Button).Single().PerformClick()
        CollectionAssert.Contains(Filas(Tabla(f.CRVCCuentas, "CCuentas"), "Tipo", "CodGrupo", "CodCuenta", "CodSubCuenta", "NombreS"),
            "Pasivo 21 2101 2101-01 Proveedores Locales")
    End Sub

    <Test>
    Public Sub TasasPegadasSeGuardan()
        ' Two February days exist with no rate yet, and the paste below fills in their rates.
        Exec("insert into CTTCambio(FechaDia, IdPeriodoContable) values ('2026-02-01', 2), ('2026-02-02', 2)")
        Forms.MDIControl.TCambiosToolStripMenuItem.PerformClick()
        Dim f = Forms.FrmTCambios
        f.CBPeriodo.Focus()
        f.CBPeriodo.SelectedIndex = 1
        ' The grid shows one row more than the two rate days, hence the minus one.
        Assert.AreEqual(2, f.dgvFacturacion.Rows.Count - 1)
        Dim datos As New DataObject()
        ' The clipboard offers the same two rates twice, as CSV and as tab-separated text, each
        ' with the day first.
        datos.SetData("CSV", "01/02/2026,36.5" & vbCrLf & "02/02/2026,36.6")
        datos.SetData(DataFormats.Text, "01/02/2026" & vbTab & "36.5" & vbCrLf & "02/02/2026" & vbTab & "36.6")
        Clipboard.SetDataObject(datos)
        ' The paste handler is private, so it is found by reflection. It is then called with a
        ' KeyPress of character 22, the character a Ctrl+V key press produces.
        Dim pegar = f.GetType().GetMethod("dgvFacturacion_KeyPress", BindingFlags.NonPublic Or BindingFlags.Instance)
        pegar.Invoke(f, {f.dgvFacturacion, New KeyPressEventArgs(ChrW(22))})
        CollectionAssert.AreEqual({"Tasa de Cambio Actualizadas Satisfactoriamente"}, Answer(Sub() f.btncrear.PerformClick()))
        ' The second pasted rate is read back from the table, which shows that the save reached
        ' the database.
        Assert.AreEqual(36.6D, Scalar("select TC from CTTCambio where FechaDia = '2026-02-02'"))
    End Sub

    ''' <summary>Seller Ana Ruiz; her invoice NA-1 to Juan Pérez of 1000, due 31/01/2026; receipt RC-1 of 10/03/2026 pays 600.</summary>
    Private Sub Ventas()
        Exec("insert into NMEmpleados(CodEmpleado, Nombres, Apellidos, TipoEmpleado) values (1, 'Ana', 'Ruiz', 1)")
        Exec("insert into CCClientes(CodCliente, Nombres, Apellidos) values (1, 'Juan', 'Pérez')")
        Exec("insert into VTFactura(Serie, NoFactura, FechaFactura, FechaVencimiento, CodVendedor, CodCliente, Total) values ('NA', 1, '2026-01-01', '2026-01-31', 1, 1, 1000)")
        Exec("insert into CJReciboCobro(Serie, NoRecibo, Fecha, CodEntidad) values ('RC', 1, '2026-03-10', 1)")
        Exec("insert into CJDReciboCobro(Serie, NoRecibo, Registro, SerieF, Cuota) values ('RC', 1, 1, 'NA', 600)")
    End Sub

    ''' <summary>Supplier 1's invoice F-10 of 1000 (lines of 600 and 400); cheque 55 pays 400 of it.</summary>
    Private Sub Compras()
        Exec("insert into IVProveedores(CodProveedor, Proveedor) values ('1', 'Papelera Central')")
        Exec("insert into IVFacturaCompras(CodProveedor, NoFacturaCompra, FechaFactura, Total) values ('1', 'F-10', '2026-02-01', 1000)")
        ' The Kardex costs make up the invoice's lines: 10 × 60 = 600 for P1 and 2 × 200 = 400 for
        ' P2. They are tied to the invoice through NoDocumento and CodEntidad.
        Exec("insert into IVMKardex(TipoMovimiento, NoDocumento, CodEntidad, CodProducto, Cantidad, Costo) values ('Entrada', 'F-10', '1', 'P1', 10, 60), ('Entrada', 'F-10', '1', 'P2', 2, 200)")
        ' This 400 cheque is what the payables report shows as paid, leaving 1000 − 400 = 600.
        Exec("insert into CBCheques(NoCheque, CodProveedor, NoFacturaCompra, MontoMN) values ('55', '1', 'F-10', 400)")
    End Sub

    <Test>
    Public Sub CuentasPorPagarDeUnProveedor()
        Compras()
        Forms.MDIControl.CXPagarToolStripMenuItem.PerformClick()
        Dim f = Forms.Dialogo_CXPagar
        ' Choosing the first supplier fills its code, 1, into txtcodproveedor.
        f.cbproveedor.SelectedIndex = 0
        Assert.AreEqual("1", f.txtcodproveedor.Text)
        f.btnaceptar.PerformClick()
        CollectionAssert.AreEqual({"F-10 1000 400 600"}, Filas(Tabla(f.CRVCXP, "EPagosProveedores"), "NoFacturaCompra", "Total", "Pagado", "Saldo"))
    End Sub

    <Test>
    Public Sub FacturaDeCompra()
        Compras()
        ' Another supplier's invoice under the same number stays out.
        Exec("insert into IVProveedores(CodProveedor, Proveedor) values ('2', 'Tintas del Norte')")
        ' Supplier 2's F-10 has the same number but a different supplier, so its P9 line of 90
        ' must not join supplier 1's lines.
        Exec("insert into IVFacturaCompras(CodProveedor, NoFacturaCompra, FechaFactura, Total) values ('2', 'F-10', '2026-02-03', 90)")
        Exec("insert into IVMKardex(TipoMovimiento, NoDocumento, CodEntidad, CodProducto, Cantidad, Costo) values ('Entrada', 'F-10', '2', 'P9', 1, 90)")
        Forms.MDIControl.ComprasToolStripMenuItem.PerformClick()
        Dim f = Forms.Dialogo_Compras
        f.cbNFactura.Focus()
        f.cbNFactura.SelectedIndex = 0
        f.btnaceptar.PerformClick()
        CollectionAssert.AreEqual({"F-10 P1 600", "F-10 P2 400"}, Filas(Tabla(f.CRVFComp, "FacturasComprasM"), "NoFacturaCompra", "CodProducto", "Importe"))
    End Sub

    <Test>
    Public Sub ComisionesDeUnVendedor()
        Ventas()
        Forms.MDIControl.ComisionesFToolStripMenuItem.PerformClick()
        Dim f = Forms.Dialogo_Comisiones
        Assert.AreEqual("Comisiones", f.Text)
        f.cbvendedor.Focus()
        f.cbvendedor.SelectedIndex = 0
        f.DtpFinicio.Value = #3/1/2026#
        f.DtpFfin.Value = #3/31/2026#
        ' Without a percentage, the report is refused with this message.
        CollectionAssert.AreEqual({"Favor detallar porcentaje comisión"}, Answer(Sub() f.btnmostrar.PerformClick()))
        f.txtPorcentaje.Text = "10"
        f.btnmostrar.PerformClick()
        Assert.AreEqual("Del 1/3/2026 al  31/3/2026", Texto(f.CRV1, "txtfechas"))
        ' 10 percent of the 600 collected on 10/03 gives a commission of 60.
        CollectionAssert.AreEqual({"Ana Ruiz NA 1 600 60"}, Filas(Tabla(f.CRV1, "Cobro_Comisiones"), "Vendedor", "Serie", "Registro", "MontoCobro", "Comision"))
        ' A remission's commission takes the percentage typed too.
        Exec("update VTFactura set Serie = 'RM'")
        Exec("update CJDReciboCobro set SerieF = 'RM'")
        Exec("update CCClientes set Tipo = 'Remision'")
        Forms.MDIControl.ComisionesRToolStripMenuItem.PerformClick()
        f = Forms.Dialogo_Comisiones
        f.cbvendedor.Focus()
        f.cbvendedor.SelectedIndex = 0
        f.DtpFinicio.Value = #3/1/2026#
        f.txtPorcentaje.Text = "10"
        f.btnmostrar.PerformClick()
        CollectionAssert.AreEqual({"Ana Ruiz RM 1 600 60"}, Filas(Tabla(f.CRV1, "Cobro_Comisiones"), "Vendedor", "Serie", "Registro", "MontoCobro", "Comision"))
    End Sub

    <Test>
    Public Sub FacturasVencidasDeUnCliente()
        Ventas()
        Forms.MDIControl.VencidasFToolStripMenuItem.PerformClick()
        Dim f = Forms.Dialogo_FVencidas
        Assert.AreEqual("Facturas Vencidas Clientes Facturación", f.Text)
        f.cbclientes.SelectedIndex = 0
        f.btnaceptar.PerformClick()
        ' The invoice fell due on 31/01/2026. The receipt paid 600 of its 1000, leaving 400.
        CollectionAssert.AreEqual({"NA 1 1000 600 400"}, Filas(Tabla(f.CRVFVencidas, "FVencidas"), "Serie", "Registro", "Total", "Abonado", "Saldo"))
    End Sub
End Class
