''' <summary>
''' Lists open payrolls (estado=0), newest code first. A double-click passes the chosen row's dates
''' to FrmDNomina, calls its Cargar, sets VGCodNomina, opens FrmVales, and then closes this list.
''' </summary>
Public Class FrmListNomina
    Private Sub FrmListNomina_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The column order of the query sets the SubItems indexes that the double-click reads: 0
        ' is CodNomina, 1 is FechaInicio and 2 is FechaFin.
        mostrar_ListView(ListViewE, "select distinct CodNomina, FechaInicio,FechaFin from Nomina where estado=0 order by CodNomina DESC", "ais", "Empleado")
        ListViewE.Columns(0).Width = 49
        ListViewE.Columns(1).Width = 92
        ListViewE.Columns(2).Width = 92
        ' Closes the shared connection if it is still open after the fill.
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
    End Sub


    Private Sub ListViewE_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewE.DoubleClick
        If ListViewE.SelectedItems.Count > 0 Then
            ' Cargar is called only after every picker holds the chosen row's dates.
            My.Forms.FrmDNomina.Show()
            ' Value, not Text: Mono's DateTimePicker reads Text only in its short date format, and the
            ' list shows the time too.
            My.Forms.FrmDNomina.dtpPFInicio.Value = CDate(Trim(ListViewE.SelectedItems.Item(0).SubItems(1).Text))
            My.Forms.FrmDNomina.dtpPFFin.Value = CDate(Trim(ListViewE.SelectedItems.Item(0).SubItems(2).Text))

            ' Every section date picker starts at the period's end date, FechaFin.
            My.Forms.FrmDNomina.dtpHEFecha.Value = CDate(Trim(ListViewE.SelectedItems.Item(0).SubItems(2).Text))
            My.Forms.FrmDNomina.dtpVFecha.Value = CDate(Trim(ListViewE.SelectedItems.Item(0).SubItems(2).Text))
            My.Forms.FrmDNomina.dtpFFecha.Value = CDate(Trim(ListViewE.SelectedItems.Item(0).SubItems(2).Text))
            My.Forms.FrmDNomina.dtpPFecha.Value = CDate(Trim(ListViewE.SelectedItems.Item(0).SubItems(2).Text))
            My.Forms.FrmDNomina.dtpAbFecha.Value = CDate(Trim(ListViewE.SelectedItems.Item(0).SubItems(2).Text))
            My.Forms.FrmDNomina.dtpAFecha.Value = CDate(Trim(ListViewE.SelectedItems.Item(0).SubItems(2).Text))
            My.Forms.FrmDNomina.dtpOIFecha.Value = CDate(Trim(ListViewE.SelectedItems.Item(0).SubItems(2).Text))
            My.Forms.FrmDNomina.Cargar()
            ' The chosen payroll's advances, in FrmVales.
            VGCodNomina = ListViewE.SelectedItems.Item(0).Text
            My.Forms.FrmVales.Show()
        End If
        ' Runs even with no selection, so any double-click dismisses the list.
        Me.Close()
    End Sub

    Private Sub ListViewE_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListViewE.SelectedIndexChanged

    End Sub


End Class
