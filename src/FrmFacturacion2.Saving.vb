' Totals an invoice's line list, saves the invoice header, its detail lines and cost rows through
' SQL Server stored procedures and data adapters, prints the saved document with Crystal Reports,
' and handles leaving the form. Calculos sums the list view into the total text boxes, and
' Guardar_Facturas later reads those text boxes rather than the list, so the totals saved are the
' ones from the last Calculos run. Both save buttons close the shared conexion.CnxSql first,
' because each save step opens it and closes it again. FacturaGuardada tells a button whether the
' header procedure succeeded, and the buttons stop if it did not. VSiExistePR chooses between the
' insert and modify paths on save and on exit.
Imports System.Data.SqlClient
Partial Public Class FrmFacturacion2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reset to False by each save button just before Guardar_Facturas. It becomes True right after
    ''' the header procedure runs without error, and it stays True even if a later detail or cost
    ''' step throws.
    ''' </summary>
    Private FacturaGuardada As Boolean

    ''' <summary>
    ''' Adds up each row's subtotal (column 4), IVA (6), not-taxed IVA (7), exempt (8) and
    ''' commission (9). Any cell that is not numeric makes CDec throw. The loop direction does not
    ''' change the sums.
    ''' </summary>
    Private Function Calculos() As Double
        VSubTotal = 0
        VIVA = 0
        VIVANGrabado = 0
        VIVAExento = 0
        VComision = 0
        For i = ListViewDfactura.Items.Count - 1 To 0 Step -1
            VSubTotal = VSubTotal + CDec(ListViewDfactura.Items(i).SubItems(4).Text)
            VIVA = VIVA + CDec(ListViewDfactura.Items(i).SubItems(6).Text)
            VIVANGrabado = VIVANGrabado + CDec(ListViewDfactura.Items(i).SubItems(7).Text)
            VIVAExento = VIVAExento + CDec(ListViewDfactura.Items(i).SubItems(8).Text)
            VComision = VComision + CDec(ListViewDfactura.Items(i).SubItems(9).Text)
        Next

        ' The format string has a leading space, so every total box holds text such as "
        ' 1,150.00". Later code turns that text back into numbers.
        txtstotal.Text = Format(VSubTotal, " #,##0.00")
        txtiva.Text = Format(VIVA, " #,##0.00")
        txtivang.Text = Format(VIVANGrabado, " #,##0.00")
        txtivaex.Text = Format(VIVAExento, " #,##0.00")

        ' Under NGrabado the total equals the subtotal, and the not-taxed box is replaced by 15%
        ' of it. For example, a subtotal of 200 gives a total of " 200.00" and a not-taxed value
        ' of " 30.00". Otherwise the total is the subtotal plus the IVA read back from its
        ' formatted box. For example, 100 + " 15.00" gives " 115.00".
        If cbimpuesto.Text = "NGrabado" Then
            txttotal.Text = Format(VSubTotal, " #,##0.00")
            txtivang.Text = Format(CDbl(VSubTotal) * (0.15), " #,##0.00")
        Else
            txttotal.Text = Format(CDbl(VSubTotal) + (CDbl(txtiva.Text)), " #,##0.00")
        End If
    End Function
    ''' <summary>
    ''' Reloads the seller list each time the box gets focus. Only employees with TipoEmpleado 1 are
    ''' listed. Each row carries name, code and commission, in that order.
    ''' </summary>
    Private Sub cbvendedor_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbvendedor.GotFocus
        funciones.cargar_combobox(cbvendedor, "select (Nombres  + ' '+ Apellidos) as Vendedor,CodEmpleado,Comision from NMEmpleados where TipoEmpleado=1", "Vendedor", "CodEmpleado")
    End Sub
    Private Sub cbvendedor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbvendedor.TextChanged
        ' Products can be entered only while both a seller and a client are filled in. Clearing
        ' either one disables the product group again.
        If cbvendedor.Text <> "" And cbcliente.Text <> "" Then
            gbProducto.Enabled = True
        Else
            gbProducto.Enabled = False
        End If
    End Sub

    Private Sub cbvendedor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbvendedor.SelectedIndexChanged
        ' Item index 1 is CodEmpleado in the loading query. It is copied into txtvendedor and
        ' later sent as @CodVendedor.
        txtvendedor.Text = Trim(cbvendedor.SelectedItem(1))
    End Sub

    Private Sub ListViewDfactura_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewDfactura.DoubleClick
        ' Selected rows are removed from the last index to the first, because each removal shrinks
        ' the SelectedItems collection. After that the totals are recomputed and focus returns to
        ' product entry.
        If ListViewDfactura.SelectedItems.Count > 0 Then
            Dim i As String
            i = MsgBox("Desea Eliminar Esta Venta", MsgBoxStyle.YesNo, "LANVELIA")
            If i = vbYes Then
                For j As Integer = ListViewDfactura.SelectedItems.Count - 1 To 0 Step -1
                    ListViewDfactura.SelectedItems(j).Remove()
                Next
                Calculos()
                cbproducto.Focus()
            Else
                Exit Sub
            End If
        End If
    End Sub

    Private Sub txtporcentaje_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtporcentaje.TextChanged

    End Sub
    ''' <summary>
    ''' Adds the invoice total to the client's sub-account balance. The selected client item
    ''' supplies the sub-account code at index 1 and the account code at index 2. It uses its own
    ''' connection built from conexion.cn, which the Finally block closes.
    ''' </summary>
    Public Sub Actualizar_SaldosCC()
        Dim cmd As New SqlCommand(conexion.cn)
        Dim SQLConn = New SqlConnection(conexion.cn)
        Dim CodCuenta, VCliente As String
        VCliente = cbcliente.SelectedItem(1)
        CodCuenta = cbcliente.SelectedItem(2)
        Try
            ' This command replaces the one created above. The total goes in as the formatted text
            ' of txttotal.
            cmd = New SqlCommand("UPDATE CTSubCuentas SET BalanceSCta= BalanceSCta + @Total WHERE CodSubCuenta = @CodSubCuenta and CodCuenta=@CodCuenta", SQLConn)
            cmd.Parameters.AddWithValue("@Total", txttotal.Text)
            cmd.Parameters.AddWithValue("@CodSubCuenta", VCliente)
            cmd.Parameters.AddWithValue("@CodCuenta", CodCuenta)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("query: " & vbNewLine & ex.Message)
        Finally
            cmd.Connection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Runs the kardex procedure for invoice IdFactAuto with the series fixed to "NA". Only
    ''' SqlException is caught here. Any other exception, for example from opening a connection that
    ''' is already open, reaches the caller.
    ''' </summary>
    Public Sub Salida_Kardex()
        Dim cmdname As String = "sp_SalIVKardex_x_Venta" ' Nombre del Procedimiento Almacenado
        Dim cmd As New SqlCommand(cmdname) ' Asignamos a la variable cmd el procedimiento almacenado

        cmd.CommandType = CommandType.StoredProcedure    ' Tipo de comando: procedimiento almacenado
        cmd.Parameters.Add("@NoFacturaVenta", SqlDbType.Int).Value = IdFactAuto
        cmd.Parameters.Add("@Serie", SqlDbType.Char).Value = "NA"
        cmd.Connection = conexion.CnxSql  ' Asignamos la conexion
        Try

            conexion.CnxSql.Open()  ' Abrimos la conexion
            cmd.ExecuteNonQuery()  'Ejecutamos el procedimiento almacenado
            If conexion.CnxSql.State = ConnectionState.Open Then conexion.CnxSql.Close() 'Si la conexion no se cierra la cerramos
        Catch ex As SqlException ' En caso de que existan algunos errores de SQL Sever 
            MsgBox("Verificar que los datos sean correctos")
            If conexion.CnxSql.State = ConnectionState.Open Then conexion.CnxSql.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Saves the header with Modificar_Factura when VSiExistePR holds text and with
    ''' Ingresar_Factura otherwise. On success it rewrites the detail lines and the cost rows.
    ''' Without a client it only shows a message.
    ''' </summary>
    Public Sub Guardar_Facturas()
        If cbcliente.Text <> "" Then
            Dim cmdname As String
            Dim cmd As SqlCommand
            If VSiExistePR <> "" Then
                cmdname = "Modificar_Factura"
            Else
                cmdname = "Ingresar_Factura"
            End If
            cmd = New SqlCommand(cmdname)
            cmd.CommandType = CommandType.StoredProcedure

            '@serie, @NoFactura, @FechaFactura ,@CodVendedor  ,@Tipo ,@CodCliente ,@SubTotal, @Iva ,@TC ,@Total,  
            '@FechaVencimiento ,@Comision ,@Exenta, @Observaciones, @Descuento,@Estado,@TotalAbonado
            cmd.Parameters.Add("@serie", SqlDbType.Char).Value = Trim(cbserie.Text)
            ' Values are passed as text and converted to the declared SQL type when the command
            ' runs. A box that cannot be converted fails the whole save and shows the generic
            ' message.
            cmd.Parameters.Add("@NoFactura", SqlDbType.Int).Value = txtfactura.Text
            cmd.Parameters.Add("@FechaFactura", SqlDbType.DateTime).Value = dtpfecha.Text
            cmd.Parameters.Add("@CodVendedor", SqlDbType.Int).Value = txtvendedor.Text
            cmd.Parameters.Add("@Tipo", SqlDbType.NVarChar).Value = cbfpago.Text
            cmd.Parameters.Add("@CodCliente", SqlDbType.Int).Value = txtcliente.Text
            cmd.Parameters.Add("@SubTotal", SqlDbType.Money).Value = txtstotal.Text
            cmd.Parameters.Add("@IVA", SqlDbType.Money).Value = txtiva.Text
            cmd.Parameters.Add("@IVAExento", SqlDbType.Money).Value = txtivaex.Text
            cmd.Parameters.Add("@IVANGrabado", SqlDbType.Money).Value = txtivang.Text
            ' An empty exchange rate or description is sent as NULL instead of an empty string.
            If txtTC.Text <> "" Then
                cmd.Parameters.Add("@TC", SqlDbType.Money).Value = txtTC.Text
            Else
                cmd.Parameters.Add("@TC", SqlDbType.Money).Value = DBNull.Value
            End If
            If txtDescripcion.Text <> "" Then
                cmd.Parameters.Add("@Descripcion", SqlDbType.NVarChar).Value = txtDescripcion.Text
            Else
                cmd.Parameters.Add("@Descripcion", SqlDbType.NVarChar).Value = DBNull.Value
            End If
            cmd.Parameters.Add("@Total", SqlDbType.Money).Value = txttotal.Text
            cmd.Parameters.Add("@FechaVencimiento", SqlDbType.DateTime).Value = dtpvencimiento.Text
            ' Val reads the leading number of the commission text, which is then reformatted. For
            ' example, "12.5" is sent as " 12.50".
            cmd.Parameters.Add("@Comision", SqlDbType.Money).Value = Format(Val(txtcomision.Text), " #,##0.00")
            Dim Vcm As Decimal = (Val(CDec(txttotal.Text)) * (Val(cbvendedor.SelectedItem(2)) / 100))
            ' Tax mode code: Grabado gives 0, NGrabado gives 1, and any other text, including
            ' empty, gives 2. The line procedure uses the same 0, 1, 2 coding for @Exento.
            If cbimpuesto.Text = "Grabado" Then
                cmd.Parameters.Add("@Exenta", SqlDbType.SmallInt).Value = 0
            ElseIf cbimpuesto.Text = "NGrabado" Then
                cmd.Parameters.Add("@Exenta", SqlDbType.SmallInt).Value = 1
            Else
                cmd.Parameters.Add("@Exenta", SqlDbType.SmallInt).Value = 2
            End If
            cmd.Parameters.Add("@Observaciones", SqlDbType.NVarChar).Value = txtobservacion.Text
            cmd.Parameters.Add("@Descuento", SqlDbType.Money).Value = txtDescuento.Text
            ' Cash sales (Contado) are marked fully paid, with the total as the amount paid and
            ' state 0. Credito gets state 1 with nothing paid. Any other payment type gets state 2
            ' and is treated as paid.
            If cbfpago.Text = "Contado" Then
                cmd.Parameters.Add("@Estado", SqlDbType.SmallInt).Value = 0
                cmd.Parameters.Add("@TotalAbonado", SqlDbType.Money).Value = txttotal.Text
            ElseIf cbfpago.Text = "Credito" Then
                cmd.Parameters.Add("@Estado", SqlDbType.SmallInt).Value = 1
                cmd.Parameters.Add("@TotalAbonado", SqlDbType.Money).Value = 0
            Else
                cmd.Parameters.Add("@Estado", SqlDbType.SmallInt).Value = 2
                cmd.Parameters.Add("@TotalAbonado", SqlDbType.Money).Value = txttotal.Text
            End If
            ' The shared connection must be closed on entry, or Open throws and the save ends in
            ' the Catch.
            cmd.Connection = conexion.CnxSql
            Try
                conexion.CnxSql.Open()
                cmd.ExecuteNonQuery()
                ' The flag is set before the detail steps, so a failure in them still lets the
                ' calling button close the form.
                FacturaGuardada = True
                MsgBox(cbTipoRegistro.Text + "Agregada satisfactoriamente", MsgBoxStyle.OkOnly, "LANVELIA")
                If conexion.CnxSql.State = ConnectionState.Open Then conexion.CnxSql.Close()
                ' Old detail lines for this number are deleted before the lines are written again,
                ' so saving an existing invoice again does not duplicate them. These steps run
                ' only if the header procedure did not fail.
                Eliminar_DFacturacion()
                Guardar_Detalle()
                ' Guardar_CProduccion also uses conexion.CnxSql. It relies on the close above and
                ' on the detail steps leaving the connection closed.
                Guardar_CProduccion()
            Catch ex As Exception
                ' Any exception from the header, the line rewrite or the cost save ends up here
                ' with the same message, and the connection is closed if it is still open.
                MsgBox("Verificar que los datos sean correctos", MsgBoxStyle.Information, "LANVELIA")
                If conexion.CnxSql.State = ConnectionState.Open Then conexion.CnxSql.Close()
            End Try
        Else
            MsgBox("Favor detallar al cliente", MsgBoxStyle.Information, "LANVELIA")
        End If
    End Sub

    ''' <summary>
    ''' Writes pending changes of bs2's table through SqlDataAdapter2, using whatever commands that
    ''' adapter holds. It does nothing when no data source is bound. The cast throws if the source
    ''' is not a DataTable.
    ''' </summary>
    Public Sub Guardar_CProduccion()
        If bs2.DataSource Is Nothing Then
        Else
            SqlDataAdapter2.Update(CType(bs2.DataSource, DataTable))
        End If
    End Sub
    ''' <summary>
    ''' Same pattern for bs and SqlDataAdapter. With no bound source, nothing is written.
    ''' </summary>
    Public Sub Guardar_DetalleFactura2()
        If bs.DataSource Is Nothing Then
        Else
            SqlDataAdapter.Update(CType(bs.DataSource, DataTable))
        End If
    End Sub
    ''' <summary>
    ''' Sends one Ingresar_DFactura call per list row. Each call opens and closes the shared
    ''' connection. A failing row shows its error, and the loop goes on to the next row.
    ''' </summary>
    Public Sub Guardar_DetalleFactura()
        ' These values are declared outside the row loop. A row with fewer sub-items keeps the
        ' previous row's value for any missing column.
        Dim VCod As String = "" : Dim VPrecio, Vcantidad, VCostoProm, VSubTotal, VIvaLinea, VExento, VIvaNGrabadoLinea As Decimal
        ' Columns read by index: 0 is the code, 2 the quantity, 3 the price, 4 the subtotal, 5 the
        ' average cost, 6 IVA, 7 not-taxed IVA and 8 exempt. Column 1 and any column after 8 are
        ' skipped.
        For x As Integer = 0 To ListViewDfactura.Items.Count - 1
            For y As Integer = 0 To ListViewDfactura.Items(x).SubItems.Count - 1
                If y = 0 Then
                    VCod = Trim(ListViewDfactura.Items(x).SubItems(y).Text)
                ElseIf y = 2 Then
                    Vcantidad = CDec(ListViewDfactura.Items(x).SubItems(y).Text)
                ElseIf y = 3 Then
                    VPrecio = CDec(ListViewDfactura.Items(x).SubItems(y).Text)
                ElseIf y = 4 Then
                    VSubTotal = CDec(ListViewDfactura.Items(x).SubItems(y).Text)
                ElseIf y = 5 Then
                    VCostoProm = CDec(ListViewDfactura.Items(x).SubItems(y).Text)
                ElseIf y = 6 Then
                    VIvaLinea = CDec(ListViewDfactura.Items(x).SubItems(y).Text)
                ElseIf y = 7 Then
                    VIvaNGrabadoLinea = CDec(ListViewDfactura.Items(x).SubItems(y).Text)
                ElseIf y = 8 Then
                    VExento = CDec(ListViewDfactura.Items(x).SubItems(y).Text)
                End If
            Next
            Dim cmdname As String = "Ingresar_DFactura"
            Dim cmd As New SqlCommand(cmdname)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@Serie", SqlDbType.Char).Value = cbserie.Text
            cmd.Parameters.Add("@NoFactura", SqlDbType.Int).Value = txtfactura.Text
            cmd.Parameters.Add("@CodProducto", SqlDbType.Char).Value = VCod
            cmd.Parameters.Add("@Precio", SqlDbType.Money).Value = VPrecio
            cmd.Parameters.Add("@CostoProm", SqlDbType.Money).Value = VCostoProm
            ' The quantity is read as Decimal but sent as Int, so it is converted to a whole
            ' number when the command runs.
            cmd.Parameters.Add("@Cantidad", SqlDbType.Int).Value = Vcantidad
            cmd.Parameters.Add("@IVA", SqlDbType.Money).Value = VIvaLinea
            cmd.Parameters.Add("@IVAExento", SqlDbType.Money).Value = VExento
            cmd.Parameters.Add("@IVANGrabado", SqlDbType.Money).Value = VIvaNGrabadoLinea
            ' @Exento is added once for each tax column that is nonzero. A row whose three tax
            ' columns are all zero sends no @Exento at all.
            If VIvaLinea <> 0 Then
                cmd.Parameters.Add("@Exento", SqlDbType.Money).Value = 0
            End If
            If VIvaNGrabadoLinea <> 0 Then
                cmd.Parameters.Add("@Exento", SqlDbType.Money).Value = 1
            End If
            If VExento <> 0 Then
                cmd.Parameters.Add("@Exento", SqlDbType.Money).Value = 2
            End If
            cmd.Parameters.Add("@SubTotal", SqlDbType.Money).Value = VSubTotal
            cmd.Connection = conexion.CnxSql
            Try
                conexion.CnxSql.Open()
                cmd.ExecuteNonQuery()
                If conexion.CnxSql.State = ConnectionState.Open Then conexion.CnxSql.Close()
            Catch ex As Exception
                MsgBox("Verifique que los datos esten correctos" & ex.Message)
                If conexion.CnxSql.State = ConnectionState.Open Then conexion.CnxSql.Close()
            End Try
        Next
    End Sub

    Private Sub FrmFacturacion_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Validated
        ' When the form is validated and Ncliente is anything other than 1, it closes the shared
        ' connection and then the form.
        If conexion.Ncliente <> 1 Then
            If conexion.CnxSql.State = ConnectionState.Open Then conexion.CnxSql.Close()
            Me.Close()
        End If
    End Sub

    Private Sub btguardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btguardar.Click
        If cbcliente.Text <> "" Then
            ' Saving needs at least one grid row and a nonzero total. txttotal's text is converted
            ' to a number for this comparison.
            If dgvFacturacion.RowCount > 0 And txttotal.Text <> 0 Then
                ' Closed here so that the Open inside Guardar_Facturas does not fail on a
                ' connection left open.
                If conexion.CnxSql.State = ConnectionState.Open Then conexion.CnxSql.Close()
                ISCERRAR = 1
                dgvFacturacion.Focus()
                FacturaGuardada = False
                Guardar_Facturas()
                ' Stays on the form after a failed header save, so the entered data is not lost.
                If Not FacturaGuardada Then Exit Sub
                conexion.FocusTxtFactura = 0
                Me.Close()
                ' Returns to the sales list only after a successful save.
                FrmVentas.Show()
                FrmVentas.Focus()
            Else
                MsgBox("Ventas No Registradas", MsgBoxStyle.Information, "LANVELIA")
            End If
        Else
            MsgBox("Favor detallar al cliente", MsgBoxStyle.Information, "LANVELIA")
        End If
    End Sub
    Public Sub Validar_Servicios()

    End Sub

    ''' <summary>
    ''' Saves exactly as the save button does, then loads the saved document from VTIFactura and
    ''' shows it in FrmrProforma.
    ''' </summary>
    Private Sub btimprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btimprimir.Click

        Dim vconsulta As String = ""
        If cbcliente.Text <> "" Then
            If dgvFacturacion.RowCount > 0 And txttotal.Text <> 0 Then
                If conexion.CnxSql.State = ConnectionState.Open Then conexion.CnxSql.Close()
                ISCERRAR = 1
                dgvFacturacion.Focus()
                FacturaGuardada = False
                Guardar_Facturas()
                If Not FacturaGuardada Then Exit Sub
                If cbTipoRegistro.Text = "Remisiones Servicios" Then
                    ' CInt keeps the concatenated number numeric. Every other type (Facturacion,
                    ' Proformas) prints its series' document of CTipo Facturacion.
                    vconsulta = "Select * from VTIFactura where Registro ='" & CInt(txtfactura.Text) & "' and Serie =@Serie and CTipo='Remision' "
                Else
                    vconsulta = "Select * from VTIFactura where Registro ='" & CInt(txtfactura.Text) & "' and Serie =@Serie and CTipo='Facturacion' "
                End If
                ' The series is bound as a parameter, while the number is already inside the query
                ' text. The adapter fills a table named VTIFactura for the report.
                Dim SqlDataAdapter = New SqlDataAdapter(vconsulta, conexion.Cnx)
                SqlDataAdapter.SelectCommand.Parameters.AddWithValue("@Serie", Trim(cbserie.Text))
                Dim Dset = New DataSet
                SqlDataAdapter.Fill(Dset, "VTIFactura")
                Dim Reporte, Reporte2 As CrystalDecisions.CrystalReports.Engine.TextObject
                Dim rptDoc As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                ' Service remissions use the CRRemisionS layout with its title text set. Every
                ' other type uses CRFacturacionS.
                If cbTipoRegistro.Text = "Remisiones Servicios" Then
                    rptDoc = New CRRemisionS()
                    Reporte = rptDoc.ReportDefinition.ReportObjects.Item("titulo")
                    Reporte.Text = "REMISION X SERVICIOS"
                    Reporte.Font.Size.ToString(500)
                Else
                    rptDoc = New CRFacturacionS()
                End If

                ' Both layouts must contain a text object named txtMontoL. It receives "SON:"
                ' followed by the total in words from monto_letras.Letras.
                Reporte2 = rptDoc.ReportDefinition.ReportObjects.Item("txtMontoL")
                Dim MontoL As Double
                ' The formatted total text is converted implicitly to Double. For example, "
                ' 1,150.00" becomes 1150 under a culture that uses a comma for thousands.
                MontoL = Trim(Trim(txttotal.Text))
                Reporte2.Text = "SON:" & monto_letras.Letras(MontoL)
                rptDoc.SetDataSource(Dset)
                ' The viewer form receives the number and the series, because VImprSerie is kept
                ' on conexion.
                FrmrProforma.txtNProforma.Text = txtfactura.Text
                conexion.VImprSerie = Trim(cbserie.Text)
                If Me IsNot Nothing Then
                    Me.Close()
                End If
                conexion.FocusTxtFactura = 0
                Me.Close()
                conexion.ISCTipoRegistro = "Factura"
                Mostrar_Reporte(FrmrProforma.CRV1, rptDoc)
                FrmrProforma.Text = "Impresión Factura"
                FrmrProforma.Show()
            Else
                MsgBox("Ventas No Registradas", MsgBoxStyle.Information, "LANVELIA")
            End If
        Else
            MsgBox("Favor detalle Cliente", MsgBoxStyle.Information, "LANVELIA")
        End If
    End Sub

    ''' <summary>
    ''' Leaving a new record deletes cost rows for this number that have no saved invoice, and sets
    ''' ISCERRAR to 0. Leaving an existing record sets it to 1.
    ''' </summary>
    Private Sub btsalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btsalir.Click
        If conexion.CnxSql.State = ConnectionState.Open Then conexion.CnxSql.Close()
        If VSiExistePR = "" Then
            Eliminar_CProduccion()
            ISCERRAR = 0
        Else
            ISCERRAR = 1
        End If
        conexion.FocusTxtFactura = 0
        Me.Close()
        FrmVentas.Show()
        FrmVentas.Focus()
    End Sub
    ''' <summary>
    ''' Uses its own connection from conexion.cn. The Finally block closes that connection, while
    ''' the check after the delete only touches the shared CnxSql.
    ''' </summary>
    Public Sub Eliminar_CProduccion()
        Dim cmd As New SqlCommand(conexion.cn)
        Dim SQLConn = New SqlConnection(conexion.cn)
        Try
            ' Costs are keyed by number alone: those of a number saved in any series stay.
            cmd = New SqlCommand("delete from VTCProduccion WHERE NoFactura=@NoFactura and NoFactura not in (select NoFactura from VTFactura)", SQLConn)
            cmd.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            If conexion.CnxSql.State = ConnectionState.Open Then conexion.CnxSql.Close()
        Catch ex As Exception
            MsgBox("query: " & vbNewLine & ex.Message)
        Finally
            cmd.Connection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Runs inside Guardar_Facturas after the header has saved. Its own Catch means a failed delete
    ''' shows a message but does not stop the detail rewrite that follows.
    ''' </summary>
    Public Sub Eliminar_DFacturacion()
        Dim cmd As New SqlCommand(conexion.cn)
        Dim SQLConn = New SqlConnection(conexion.cn)
        Try
            ' Numbers are per series: the lines of this series only.
            cmd = New SqlCommand("delete from VTDetalleFactura WHERE NoFactura=@NoFactura and Serie=@Serie", SQLConn)
            cmd.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
            cmd.Parameters.AddWithValue("@Serie", Trim(cbserie.Text))
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            If conexion.CnxSql.State = ConnectionState.Open Then conexion.CnxSql.Close()
        Catch ex As Exception
            MsgBox("query: " & vbNewLine & ex.Message)
        Finally
            cmd.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Proformas switch the series to "PR" and Facturacion to "NA". Other types keep the current
    ''' series. Then a new number is drawn into IdFactAuto and shown in txtfactura.
    ''' </summary>
    Private Sub cbTipoRegistro_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbTipoRegistro.SelectedIndexChanged
        If cbTipoRegistro.Text = "Proformas" Then
            cbserie.Text = "PR"
        ElseIf cbTipoRegistro.Text = "Facturacion" Then
            cbserie.Text = "NA"
        End If
        Factura_Autonumerico()
        txtfactura.Text = IdFactAuto
    End Sub

    Private Sub cbproducto_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbproducto.GotFocus
        ' Reloads services on focus. Adding 0 makes SQL Server order the codes numerically, so "2"
        ' comes before "10". A code that is not numeric makes the query fail.
        funciones.cargar_combobox(cbproducto, "select * from CBServicios Order by CodProducto + 0 asc", "Nombre", "Codproducto")
    End Sub


End Class
