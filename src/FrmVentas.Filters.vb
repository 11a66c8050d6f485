Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class FrmVentas
    Inherits Form

    ''' <summary>The currency filter is offered for invoices, the remitted filters for orders.</summary>
    Private Sub cbtiporesumen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbtiporesumen.SelectedIndexChanged
        ' The five order-type names here are the same ones that txtdescripcion_TextChanged and
        ' FrmVentas_Load test to choose Cambiar_EstadoOrden.
        LMoneda.Visible = cbtiporesumen.Text = "Facturacion"
        CbMoneda.Visible = LMoneda.Visible
        CkbRM.Visible = cbtiporesumen.Text = "Orden Vendedores" Or cbtiporesumen.Text = "Orden de Trabajo" Or cbtiporesumen.Text = "Ordenes Digital" Or cbtiporesumen.Text = "Ordenes Contado" Or cbtiporesumen.Text = "Proformas Credito"
        CkbSRem.Visible = CkbRM.Visible
    End Sub

    ''' <summary>
    ''' The series of the summary type chosen, as btnmostrar maps it.
    ''' </summary>
    Private Function Serie_Resumen() As String
        ' Both Remisiones types share series RM. Any text not listed here returns an empty series.
        Select Case cbtiporesumen.Text
            Case "Facturacion" : Return "NA"
            Case "Proformas" : Return "PR"
            Case "Remisiones Insumos", "Remisiones Servicios" : Return "RM"
            Case "Remisiones Vendedores" : Return "RMV"
            Case "Orden Vendedores" : Return "OV"
            Case "Orden de Trabajo" : Return "OT"
            Case "Ordenes Digital" : Return "OD"
            Case "Ordenes Contado" : Return "OC"
            Case "Proformas Credito" : Return "PC"
        End Select
        Return ""
    End Function

    ' A filter's check box makes its value choosable; "Remisionados" and "Sin Remisionar" exclude each other.
    Private Sub ckbFactura_CheckedChanged(sender As Object, e As EventArgs) Handles ckbFactura.CheckedChanged
        cbfactura.Enabled = ckbFactura.Checked
    End Sub

    Private Sub ckbestados_CheckedChanged(sender As Object, e As EventArgs) Handles ckbestados.CheckedChanged
        cbestados.Enabled = ckbestados.Checked
    End Sub

    Private Sub ckbcliente_CheckedChanged(sender As Object, e As EventArgs) Handles ckbcliente.CheckedChanged
        cbcliente.Enabled = ckbcliente.Checked
    End Sub

    Private Sub ckbvendedor_CheckedChanged(sender As Object, e As EventArgs) Handles ckbvendedor.CheckedChanged
        cbvendedor.Enabled = ckbvendedor.Checked
    End Sub

    Private Sub CkbRM_CheckedChanged(sender As Object, e As EventArgs) Handles CkbRM.CheckedChanged
        ' Clearing the other box raises its handler, but that box is then unchecked, so the two
        ' handlers do not loop.
        If CkbRM.Checked Then CkbSRem.Checked = False
    End Sub

    Private Sub CkbSRem_CheckedChanged(sender As Object, e As EventArgs) Handles CkbSRem.CheckedChanged
        If CkbSRem.Checked Then CkbRM.Checked = False
    End Sub

    ' The filters' values are reloaded on each focus; choosing one lists again with it.
    Private Sub cbcliente_GotFocus(sender As Object, e As EventArgs) Handles cbcliente.GotFocus
        ' Clients of every type are offered here, unlike the type-filtered list of the receipt
        ' form.
        cargar_combobox(cbcliente, "select (Nombres + ' ' +  CASE WHEN Apellidos IS NULL THEN '' ELSE Apellidos END) as Cliente,CodCliente from CCClientes order by Cliente", "Cliente", "CodCliente")
    End Sub

    Private Sub cbvendedor_GotFocus(sender As Object, e As EventArgs) Handles cbvendedor.GotFocus
        ' Comision is loaded but not bound; only Vendedor is shown and CodEmpleado is the value.
        cargar_combobox(cbvendedor, "select (Nombres  + ' ' +  Apellidos) as Vendedor,CodEmpleado,Comision from NMEmpleados where TipoEmpleado=1", "Vendedor", "CodEmpleado")
    End Sub

    Private Sub cbfactura_GotFocus(sender As Object, e As EventArgs) Handles cbfactura.GotFocus
        ' Serie_Resumen is read at each focus, so after the summary type changes, the next focus
        ' lists that series' numbers, newest first.
        Dim da As New SqlDataAdapter("select Registro from VTLFacturas where Serie = @Serie order by Registro DESC", Cnx)
        da.SelectCommand.Parameters.AddWithValue("@Serie", Serie_Resumen())
        Dim tabla As New DataTable
        da.Fill(tabla)
        cbfactura.DisplayMember = "Registro"
        ' DisplayMember is set before DataSource so the list shows Registro from the moment it is
        ' bound.
        cbfactura.DataSource = tabla
    End Sub

    Private Sub cbcliente_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbcliente.SelectedIndexChanged
        ' Choosing a filter value lists again at once through btnmostrar.
        btnmostrar.PerformClick()
    End Sub

    Private Sub cbvendedor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbvendedor.SelectedIndexChanged
        btnmostrar.PerformClick()
    End Sub

    Private Sub cbfactura_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbfactura.SelectedIndexChanged
        btnmostrar.PerformClick()
    End Sub

    Private Sub CbMoneda_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbMoneda.SelectedIndexChanged
        ' The designer's "C$" selects an item before the form is shown and listed.
        If Visible Then btnmostrar.PerformClick()
    End Sub

    ''' <summary>The documents of the summary type whose description holds the text typed.</summary>
    Private Sub txtdescripcion_TextChanged(sender As Object, e As EventArgs) Handles txtdescripcion.TextChanged
        ' The typed text is a parameter placed inside LIKE wildcards, so any % or _ typed in it
        ' also act as wildcards.
        Dim da As New SqlDataAdapter("select * from VTLFacturas where Serie = @Serie and Descripcion like '%' + @Descripcion + '%' order by Registro DESC", Cnx)
        da.SelectCommand.Parameters.AddWithValue("@Serie", Serie_Resumen())
        da.SelectCommand.Parameters.AddWithValue("@Descripcion", txtdescripcion.Text)
        Dim tabla As New DataTable
        da.Fill(tabla)
        ListViewVentas.Items.Clear()
        For Each fila As DataRow In tabla.Rows
            Dim item As New ListViewItem(fila(0).ToString)
            ' Every column of the view is copied in order, so subitem positions follow
            ' VTLFacturas. The status labelling and the handlers below rely on subitems 1 and 11.
            For i As Integer = 1 To tabla.Columns.Count - 1
                item.SubItems.Add(fila(i).ToString)
            Next
            ListViewVentas.Items.Add(item)
        Next
        ' The same five order types as in FrmVentas_Load choose the order layout; any other type
        ' takes Cambiar_Estado.
        If cbtiporesumen.Text = "Orden Vendedores" Or cbtiporesumen.Text = "Orden de Trabajo" Or cbtiporesumen.Text = "Ordenes Digital" Or cbtiporesumen.Text = "Ordenes Contado" Or cbtiporesumen.Text = "Proformas Credito" Then
            Cambiar_EstadoOrden()
        Else
            Cambiar_Estado()
        End If
    End Sub

    Private Sub ListViewVentas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListViewVentas.SelectedIndexChanged
        ' Subitem 1 is the document number. The row's own text is its series, which the handlers
        ' below trim and read.
        If ListViewVentas.SelectedItems.Count > 0 Then VNoFactura = ListViewVentas.SelectedItems(0).SubItems(1).Text
    End Sub

    Private Sub ListViewVentas_DoubleClick(sender As Object, e As EventArgs) Handles ListViewVentas.DoubleClick
        cmdFdetalle.PerformClick()
    End Sub

    Private Sub ListViewVentas_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ListViewVentas.KeyPress
        If e.KeyChar = Chr(13) Then cmdFdetalle.PerformClick()
    End Sub

    ''' <summary>Shows the document selected in its print form.</summary>
    Private Sub cmdFdetalle_Click(sender As Object, e As EventArgs) Handles cmdFdetalle.Click
        If ListViewVentas.SelectedItems.Count > 0 Then
            ' The print form receives the series through VImprSerie and the number through
            ' txtNProforma before Imprimir_FuenteAC is called.
            VImprSerie = Trim(ListViewVentas.SelectedItems(0).Text)
            FrmrProforma.txtNProforma.Text = VNoFactura
            FrmrProforma.Imprimir_FuenteAC()
            FrmrProforma.Show()
        End If
    End Sub

    ''' <summary>Opens the document selected for editing, through its print form's Modificar.</summary>
    Private Sub btnMRegistro_Click(sender As Object, e As EventArgs) Handles btnMRegistro.Click
        If ListViewVentas.SelectedItems.Count > 0 Then
            ' cmdFdetalle runs first so FrmrProforma already holds the selected document when
            ' Modificar is clicked.
            cmdFdetalle.PerformClick()
            FrmrProforma.btnModificar.PerformClick()
        End If
    End Sub

    ''' <summary>Marks the document selected as uncollectable (Estado 8).</summary>
    Private Sub btnIncobrable_Click(sender As Object, e As EventArgs) Handles btnIncobrable.Click
        If ListViewVentas.SelectedItems.Count > 0 Then
            ' This uses its own connection, opened and closed around the single update.
            Dim Cmd As New SqlCommand("UPDATE VTFactura SET Estado = 8 WHERE NoFactura = @NoFactura AND Serie = @Serie", New SqlConnection(cn))
            Cmd.Parameters.AddWithValue("@NoFactura", VNoFactura)
            Cmd.Parameters.AddWithValue("@Serie", Trim(ListViewVentas.SelectedItems(0).Text))
            Cmd.Connection.Open()
            Cmd.ExecuteNonQuery()
            Cmd.Connection.Close()
            ' Only the row shown is relabelled, in status column 11, with the label
            ' Cambiar_EstadoOrden gives code 8; the list is not queried again.
            ListViewVentas.SelectedItems(0).SubItems(11).Text = "Incobrable"
        End If
    End Sub

    ''' <summary>The credit documents the program knows, the credit proformas (PC), listed as Mostrar lists them.</summary>
    Private Sub btnNCreditos_Click(sender As Object, e As EventArgs) Handles btnNCreditos.Click
        ' Setting the type first makes Serie_Resumen and btnmostrar work with series PC.
        cbtiporesumen.Text = "Proformas Credito"
        btnmostrar.PerformClick()
    End Sub

    ''' <summary>Copies the proforma selected, with its lines, into the next proforma number, dated today.</summary>
    Private Sub btnproformas_Click(sender As Object, e As EventArgs) Handles btnproformas.Click
        ' Only a selected row of series PR is copied; any other selection does nothing.
        If ListViewVentas.SelectedItems.Count > 0 AndAlso Trim(ListViewVentas.SelectedItems(0).Text) = "PR" Then
            Dim Cnx As New SqlConnection(cn)
            Cnx.Open()
            ' The copy takes the number one past the highest PR; for example, 120 gives 121.
            Dim Cmd As New SqlCommand("SELECT MAX(NoFactura) FROM VTFactura WHERE Serie = 'PR'", Cnx)
            Dim VNuevo As Integer = CInt(Cmd.ExecuteScalar()) + 1
            ' Every listed column keeps the source's value, except that Serie stays PR, the number
            ' becomes @Nuevo and FechaFactura becomes getdate().
            Cmd = New SqlCommand("INSERT INTO VTFactura " &
                "(Serie,NoFactura,FechaFactura,FechaVencimiento,CodVendedor,CodCliente," &
                "IdlPrecios,SubTotal,IVA,IVAExento,IVANGrabado,Descuento,Total,TotalAbonado,Comision,Exenta,Observaciones,Tipo,TC,Descripcion) " &
                "SELECT 'PR',@Nuevo,getdate(),FechaVencimiento,CodVendedor,CodCliente," &
                "IdlPrecios,SubTotal,IVA,IVAExento,IVANGrabado,Descuento,Total,TotalAbonado,Comision,Exenta,Observaciones,Tipo,TC,Descripcion FROM VTFactura WHERE NoFactura = @NoFactura AND Serie = 'PR'", Cnx)
            Cmd.Parameters.AddWithValue("@Nuevo", VNuevo)
            Cmd.Parameters.AddWithValue("@NoFactura", VNoFactura)
            Cmd.ExecuteNonQuery()
            ' The lines are copied after the header, under the same new number.
            Cmd = New SqlCommand("INSERT INTO VTDetalleFactura " &
                "(Serie,NoFactura,CodProducto,CodServicio,NombreS,Precio,CostoProm,Cantidad,Exento,IVA,IVAExento,IVANGrabado,SubTotal) " &
                "SELECT 'PR',@Nuevo,CodProducto,CodServicio,NombreS,Precio,CostoProm,Cantidad,Exento,IVA,IVAExento,IVANGrabado,SubTotal FROM VTDetalleFactura WHERE NoFactura = @NoFactura AND Serie = 'PR'", Cnx)
            Cmd.Parameters.AddWithValue("@Nuevo", VNuevo)
            Cmd.Parameters.AddWithValue("@NoFactura", VNoFactura)
            Cmd.ExecuteNonQuery()
            Cnx.Close()
            MsgBox("Proforma Duplicada N°: " & VNuevo, MsgBoxStyle.Information, "LANVELIA")
        End If
    End Sub

    ''' <summary>Prints the list shown (Consultas2).</summary>
    Private Sub btnifiltro_Click(sender As Object, e As EventArgs) Handles btnifiltro.Click
        ' The report gets the rows of the last listing query, Consultas2, with Parametros() added
        ' to the same command.
        Dim da As New SqlDataAdapter(Consultas2, Cnx)
        da.SelectCommand.Parameters.AddRange(Parametros())
        Dim ds As New DataSet
        da.Fill(ds, "VTLFacturas")
        Dim Rptd As ReportDocument = New CRResumenVentas
        Rptd.SetDataSource(ds)
        Mostrar_Reporte(FRVRep.CRV1, Rptd)
        FRVRep.CRV1.Zoom(90)
        FRVRep.Show()
    End Sub

    ''' <summary>Prints the lines of the documents listed.</summary>
    Private Sub btnRDet_Click(sender As Object, e As EventArgs) Handles btnRDet.Click
        Dim ds As New DataSet
        ' There is one query per listed row, each appended to the same VTIFactura table, so the
        ' report covers exactly the documents listed. Subitem 1 is the number and the row text is
        ' the series.
        For Each item As ListViewItem In ListViewVentas.Items
            Dim da As New SqlDataAdapter("Select * from VTIFactura where Registro = @Registro and Serie = @Serie", Cnx)
            da.SelectCommand.Parameters.AddWithValue("@Registro", item.SubItems(1).Text)
            da.SelectCommand.Parameters.AddWithValue("@Serie", Trim(item.Text))
            da.Fill(ds, "VTIFactura")
        Next
        Dim Rptd As ReportDocument = New CRResumenDetalle
        Rptd.SetDataSource(ds)
        Mostrar_Reporte(FRVRep.CRV1, Rptd)
        FRVRep.CRV1.Zoom(90)
        FRVRep.Show()
    End Sub

    Private Sub btnicomisiones_Click(sender As Object, e As EventArgs) Handles btnicomisiones.Click
        ' The commissions dialog opens as an MDI child of MDIControl.
        Dialogo_Comisiones.MdiParent = MDIControl
        Dialogo_Comisiones.Show()
    End Sub

    Private Sub btsalir_Click(sender As Object, e As EventArgs) Handles btsalir.Click
        ' Leaving through this button or through Validated does the same: the shared CnxSql is
        ' closed if open, then the form closes.
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
        Me.Close()
    End Sub

    Private Sub FrmVentas_Validated(sender As Object, e As EventArgs) Handles Me.Validated
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
        Me.Close()
    End Sub
End Class
