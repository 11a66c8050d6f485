Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Payroll: the list of open payrolls, which opens an employee's payroll detail (FrmDNomina) and
''' the payroll's advances (FrmVales) for the payroll chosen.
''' </summary>
<TestFixture>
Public Class NominaTests
    <SetUp>
    Public Sub Entrar()
        LogIn()
        Exec("insert into NMEmpleados(CodEmpleado, Nombres, Apellidos) values (1, 'Juan', 'Pérez'), (2, 'María', 'López')")
        ' Payroll 7 holds two employee rows with Estado 0 and payroll 6 one row with Estado 1.
        ' AbrirNomina's list is expected to show a single item, payroll 7.
        Exec("insert into Nomina(CodNomina, CodEmpleado, FechaInicio, FechaFin, Estado, SalarioB, Comision, Subsidio, SubsidioT) values " &
             "(7, 1, '2026-03-01', '2026-03-15', 0, 9000, 0, 300, 200), (7, 2, '2026-03-01', '2026-03-15', 0, 12000, 1500, 300, 200), " &
             "(6, 1, '2026-02-16', '2026-02-28', 1, 9000, 0, 0, 0)")
        ' Employee 2 starts with a saved 250 advance in payroll 7. ValesSeImprimen expects it on
        ' the printout, and ValesSeGuardanPorEmpleado expects it gone once that employee's amount
        ' is left empty and saved.
        Exec("insert into DNomina(CodNomina, CodEmpleado, Fecha, Concepto, Monto, Tipo) values (7, 2, '2026-03-15', 'Vales', 250, 'Adelantos')")
    End Sub

    <TearDown>
    Public Sub Cerrar()
        CloseForms()
    End Sub

    ''' <summary>Nómina > Lista de Nóminas, then a double-click on the only open payroll, 7.</summary>
    Private Function AbrirNomina() As FrmDNomina
        Forms.MDIControl.ListNominaToolStripMenuItem.PerformClick()
        Dim lista = Forms.FrmListNomina
        Assert.AreEqual(1, lista.ListViewE.Items.Count)
        lista.ListViewE.Items(0).Selected = True
        ' The double-click on the selected item opens FrmDNomina for that payroll, together with
        ' FrmVales.
        Raise(lista.ListViewE, "OnDoubleClick")
        Return Forms.FrmDNomina
    End Function

    ''' <summary>Picks an employee in FrmDNomina's list as a click does.</summary>
    Private Sub Elegir(detalle As FrmDNomina, fila As Integer)
        detalle.ListViewE.Items(fila).Selected = True
        Raise(detalle.ListViewE, "OnClick")
    End Sub

    <Test>
    Public Sub ListaAbreLaNominaElegida()
        Dim detalle = AbrirNomina()
        Assert.AreEqual("7", detalle.txtcodnomina.Text)
        CollectionAssert.AreEqual({"1 Juan Pérez", "2 María López"}, detalle.ListViewE.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & " " & i.SubItems(1).Text))
        Assert.AreEqual(#3/15/2026#, detalle.dtpPFFin.Value)
        ' Opening a payroll also shows the advances form and sets the global VGCodNomina to the
        ' chosen payroll.
        Assert.IsTrue(Forms.FrmVales.Visible)
        Assert.AreEqual(7, VGCodNomina)
    End Sub

    <Test>
    Public Sub DetalleCalculaDevengadoYNeto()
        Dim detalle = AbrirNomina()
        Elegir(detalle, 1)
        Assert.AreEqual("María López", detalle.cbEmpleado.Text)
        ' From María's row, half of the 12000 base salary gives 6,000.00. Adding 1500 commission
        ' and the 300 + 200 subsidies gives 8,000.00. The money boxes carry a leading space.
        Assert.AreEqual(" 6,000.00", detalle.txtsdevengado.Text)
        Assert.AreEqual(" 8,000.00", detalle.txtTDevengado.Text)
        detalle.txt2INSS.Text = "420"
        ' Net to collect is the total earned less the INSS typed: 8000 - 420 = 7580.
        Assert.AreEqual(7580D, CDec(detalle.txtNCobrar.Text))
        detalle.txtHNLaboradas.Text = "1"
        ' The hours are typed as two changes, 1 then 12, and the mirrored box must end with the
        ' last value, 12.
        detalle.txtHNLaboradas.Text = "12"
        Assert.AreEqual("12", detalle.txtHNALaboradas.Text)
    End Sub

    <Test>
    Public Sub OtrosIngresosSumanAlTotal()
        Dim detalle = AbrirNomina()
        Elegir(detalle, 1)
        detalle.TabControl1.SelectedTab = detalle.TabPage11
        detalle.txtOIMonto.Text = "500"
        detalle.txtOI.Text = "Bono"
        detalle.btnOI.PerformClick()
        Assert.AreEqual("Bono", detalle.ListViewOI.Items(0).SubItems(detalle.ColumnHeader11.Index).Text)
        ' The 500 added as other income shows in txtOtros and lifts the total earned from 8000 to
        ' 8500.
        Assert.AreEqual(" 500.00", detalle.txtOtros.Text)
        Assert.AreEqual(" 8,500.00", detalle.txtTDevengado.Text)
        detalle.ListViewOI.Items(0).Selected = True
        ' Answering Yes to the double-click's confirmation removes the line and brings the total
        ' back to 8000.
        Answer(Sub() Raise(detalle.ListViewOI, "OnDoubleClick"), "Yes")
        Assert.AreEqual(0, detalle.ListViewOI.Items.Count)
        Assert.AreEqual(" 8,000.00", detalle.txtTDevengado.Text)
    End Sub

    <Test>
    Public Sub EliminarQuitaAlEmpleadoDeLaNomina()
        Dim detalle = AbrirNomina()
        Elegir(detalle, 0)
        CollectionAssert.AreEqual({"Esta seguro de eliminar el registro empleado"}, Answer(Sub() detalle.btnEliminar.PerformClick(), "Yes"))
        ' Only employee 1's row of payroll 7 is deleted; employee 2's stays.
        Assert.AreEqual(0L, Scalar("select count(*) from Nomina where CodNomina = 7 and CodEmpleado = 1"))
        Assert.AreEqual(1L, Scalar("select count(*) from Nomina where CodNomina = 7 and CodEmpleado = 2"))
    End Sub

    <Test>
    Public Sub ValesSeGuardanPorEmpleado()
        AbrirNomina()
        Dim vales = Forms.FrmVales
        ' Column 4 holds the advance amount; row 0 is employee 1 and row 1 employee 2.
        vales.dgvFacturacion.Rows(0).Cells(4).Value = 100D
        vales.dgvFacturacion.Rows(1).Cells(4).Value = DBNull.Value
        CollectionAssert.IsEmpty(Answer(Sub() vales.btnGuardar.PerformClick()))
        Assert.AreEqual(100D, Scalar("select Monto from DNomina where CodNomina = 7 and CodEmpleado = 1 and Concepto = 'Vales' and Tipo = 'Adelantos'"))
        ' The advance is dated with payroll 7's FechaFin, not with today.
        Assert.AreEqual(#3/15/2026#, Scalar("select Fecha from DNomina where CodEmpleado = 1"))
        ' The empty amount in employee 2's row removes the 250 advance inserted in Entrar.
        Assert.AreEqual(0L, Scalar("select count(*) from DNomina where CodEmpleado = 2"))
    End Sub

    <Test>
    Public Sub ValesSeImprimen()
        AbrirNomina()
        Dim vales = Forms.FrmVales
        vales.dgvFacturacion.Rows(0).Cells(4).Value = 100D
        ' Printing needs no save first: the 100 typed for employee 1 is printed beside employee
        ' 2's stored 250.
        CollectionAssert.IsEmpty(Answer(Sub() vales.btnImprimir.PerformClick()))
        Dim visor = Forms.FRVRep.CRV1
        Assert.IsInstanceOf(Of CRLVales)(visor.ReportSource)
        ' The viewer exposes the data given to the report as a grid named BuscarVales, whose table
        ' is read to check names and amounts.
        Dim tabla = CType(CType(visor.Controls.Find("BuscarVales", True).Single(), DataGridView).DataSource, DataTable)
        CollectionAssert.AreEqual({"Juan Pérez 100", "María López 250"}, tabla.Rows.Cast(Of DataRow).Select(Function(r) r("Empleado") & " " & CDec(r("Monto")).ToString("0")))
    End Sub
End Class
