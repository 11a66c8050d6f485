' Saves a sales invoice from this form and keeps its totals, next number and related balances in
' step. Totals are summed from the detail list view into the total text boxes, and those boxes
' then become stored procedure parameters. btguardar_Click checks the client and total and, for a
' new invoice, gets the next free number per series through Factura_SIExiste. It then calls
' Guardar_Facturas, which writes the header and, after that succeeds, the detail and production
' rows. Most database calls share the form-level CnxSql, closing it before and after each use,
' while the number lookups and the balance update open their own connection from cn.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms

Partial Public Class FrmProformas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Carries the save result from Guardar_Facturas to btguardar_Click; the click handler clears
    ''' it before the call, and only a header insert or update that runs without an exception sets
    ''' it True.
    ''' </summary>
    Private FacturaGuardada As Boolean

    ''' <summary>
    ''' Fills ListVServicios with Trabajo and Costo rows for the current invoice number and the
    ''' service code in column 4 of the grid's current row, then totals them with carcular. When
    ''' that cell is DBNull the list is left empty and VCostoP keeps its previous value. Single
    ''' quotes are doubled so an apostrophe in either value stays inside the SQL literal.
    ''' </summary>
    Public Sub Lista_CProduccion()
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
        ListVServicios.Clear()
        Dim Selfactura As DataGridViewRow = dgvFacturacion.CurrentRow
        If (Selfactura.Cells(4).Value Is DBNull.Value) Then
        Else
            Dim CodServicio As String = Selfactura.Cells(4).Value
            mostrar_ListView(ListVServicios, "select Trabajo,Costo  from VTCProduccion where NoFactura = '" & Replace(txtfactura.Text, "'", "''") & "' and CodServicio = '" & Replace(CodServicio, "'", "''") & "'Order by trabajo asc", "ais", "clientes")
            ListVServicios.Columns(0).Width = 125
            ListVServicios.Columns(1).Width = 65
            carcular()
        End If
    End Sub
    ''' <summary>
    ''' Sums the Costo column (subitem 1) of ListVServicios into VCostoP, converting each text to a
    ''' number. For example, rows of 120.50 and 30 give 150.50; an empty list gives 0.
    ''' </summary>
    Public Sub carcular()
        VCostoP = 0
        For i As Integer = ListVServicios.Items.Count - 1 To 0 Step -1
            VCostoP = VCostoP + ListVServicios.Items(i).SubItems(1).Text
        Next
    End Sub

    ''' <summary>
    ''' Loads the query in Consultas into a new DataTable and binds it to dgvFacturacion through bs.
    ''' The SqlCommandBuilder attached to SqlDataAdapter lets Guardar_DetalleFactura2 later write
    ''' grid edits back with Update.
    ''' </summary>
    Public Sub cargar_DataList()
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
        Try
            SqlDataAdapter = New SqlClient.SqlDataAdapter(Consultas, Cnx)
            Dim comandBuilder As New SqlClient.SqlCommandBuilder(SqlDataAdapter)
            Dim table As New DataTable
            SqlDataAdapter.Fill(table)
            rejilla.Asignar_Tabla(dgvFacturacion, bs, table)
            ' RowCount includes any new-row placeholder, so this branch runs only when the grid
            ' reports two or more rows, and it scrolls to the binding source position.
            If dgvFacturacion.RowCount - 1 > 0 Then
                With dgvFacturacion
                    .Refresh()
                    .FirstDisplayedScrollingRowIndex = bs.Position
                End With
            Else
                ' Column hiding and widths are applied only when the grid has at most one row, and
                ' the indexes assume the query returns at least 17 columns.
                With dgvFacturacion
                    .Columns(0).Visible = False
                    .Columns(1).Visible = False
                    .Columns(2).Visible = False
                    .Columns(3).Visible = False
                    .Columns(8).Visible = False
                    .Columns(9).Visible = False
                    .Columns(10).Visible = False
                    .Columns(11).Visible = False
                    .Columns(12).Visible = False
                    .Columns(14).Visible = False
                    .Columns(15).Visible = False
                    .Columns(16).Visible = False

                    .Columns(3).Width = 45
                    .Columns(4).Width = 71
                    .Columns(5).Width = 45
                    .Columns(6).Width = 505
                    .Columns(7).Width = 70
                    .Columns(13).Width = 90

                End With
            End If

        Catch ex As System.Data.SqlClient.SqlException
            MsgBox(ex.Message.ToString)
        Catch ex As System.Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Sets IdFactAuto to the next invoice number for the series in cbserie. With no invoices in
    ''' that series MAX returns NULL, ExecuteScalar gives DBNull whose text is empty, and the number
    ''' starts at 1; with a maximum of 57 it becomes 58.
    ''' </summary>
    Public Sub Factura_Autonumerico()
        Dim Com As New SqlClient.SqlCommand(cn)
        Dim Cnn As New SqlClient.SqlConnection(cn)
        Try
            Com = New SqlClient.SqlCommand("SELECT MAX(NoFactura) + 1 AS cod FROM dbo.VTFactura where serie = @serie", Cnn)
            Com.Parameters.AddWithValue("@serie", Trim(cbserie.Text))
            Com.Connection.Open()
            If String.IsNullOrEmpty(Com.ExecuteScalar.ToString()) Then

                IdFactAuto = 1
            Else
                IdFactAuto = Com.ExecuteScalar.ToString()
            End If
        Catch ex As Exception
            MsgBox("query: " & vbNewLine & ex.Message)
        Finally
            Com.Connection.Close()
        End Try
    End Sub

    Private Sub txtprecio_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)


        ' InStr returns 0 when the typed character is not a digit, comma, period or backspace
        ' (Chr(8)), and the key is then replaced so the character is not entered.
        If InStr(1, "0123456789,." & Chr(8), e.KeyChar) = 0 Then
            e.KeyChar = ""
        End If
     
    End Sub

    ''' <summary>
    ''' Same filter as txtprecio_KeyPress: digits, comma, period and backspace only.
    ''' </summary>
    Private Sub txtcantidad_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)

        If InStr(1, "0123456789,." & Chr(8), e.KeyChar) = 0 Then
            e.KeyChar = ""
        End If
        
    End Sub

    ''' <summary>
    ''' Recomputes the invoice totals from ListViewDfactura: subitem 4 is the line subtotal, 6 IVA,
    ''' 7 non-taxed IVA, 8 exempt IVA and 9 commission. Each total is formatted into its text box,
    ''' and txttotal is derived from them.
    ''' </summary>
    Private Function Calculos() As Double


        VSubTotal = 0
        VIVA = 0
        VIVANGrabado = 0
        VIVAExento = 0
        VComision = 0

        For i As Integer = ListViewDfactura.Items.Count - 1 To 0 Step -1
            VSubTotal = VSubTotal + ListViewDfactura.Items(i).SubItems(4).Text
            VIVA = VIVA + ListViewDfactura.Items(i).SubItems(6).Text
            VIVANGrabado = VIVANGrabado + ListViewDfactura.Items(i).SubItems(7).Text
            VIVAExento = VIVAExento + ListViewDfactura.Items(i).SubItems(8).Text
            VComision = VComision + ListViewDfactura.Items(i).SubItems(9).Text
        Next
        txtstotal.Text = Format(VSubTotal, " #,##0.00")
        txtiva.Text = Format(VIVA, " #,##0.00")
        txtivang.Text = Format(VIVANGrabado, " #,##0.00")
        txtivaex.Text = Format(VIVAExento, " #,##0.00")

        ' For NGrabado the total is the subtotal alone, and the non-taxed box is overwritten with
        ' 15 percent of it. A subtotal of 1000 shows 150.00 there and a total of 1,000.00.
        If cbimpuesto.Text = "NGrabado" Then
            txttotal.Text = Format(VSubTotal, " #,##0.00")

            txtivang.Text = Format(VSubTotal * 0.15, " #,##0.00")
        Else
            ' The IVA box was just formatted, so its text is converted back to a number here. A
            ' subtotal of 1000 with IVA 150 gives a total of 1,150.00.
            txttotal.Text = Format(VSubTotal + txtiva.Text, " #,##0.00")
        End If

    End Function

  
    Private Sub cbvendedor_GotFocus(sender As Object, e As System.EventArgs) Handles cbvendedor.GotFocus

        ' Reloads the vendor list on every focus from employees of type 1. Column 0 is the
        ' displayed name, column 1 the code and column 2 the commission rate read later by
        ' Guardar_Facturas.
        cargar_combobox(cbvendedor, "select (Nombres  + ' '+ Apellidos) as Vendedor,CodEmpleado,Comision from NMEmpleados where TipoEmpleado=1 order by Nombres", "Vendedor", "CodEmpleado")
        cbvendedor.SelectAll()
    End Sub

    Private Sub cbvendedor_TextChanged(sender As Object, e As System.EventArgs) Handles cbvendedor.TextChanged
        ' The product group is usable only while both a vendor and a client have text.
        If cbvendedor.Text <> "" And cbcliente.Text <> "" Then
            gbProducto.Enabled = True
        Else
            gbProducto.Enabled = False
        End If
       

    End Sub

    Private Sub cbvendedor_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbvendedor.SelectedIndexChanged
        ' Column 1 of the selected row is the employee code, which Guardar_Facturas sends as
        ' @CodVendedor.
        txtvendedor.Text = Trim(cbvendedor.SelectedItem(1))

    End Sub

    Private Sub ListViewDfactura_DoubleClick(sender As Object, e As System.EventArgs) Handles ListViewDfactura.DoubleClick

        If ListViewDfactura.SelectedItems.Count > 0 Then
            ' MsgBox returns 6 when Yes is pressed; any other answer leaves the items untouched.
            Dim op As String = MsgBox("Desea Eliminar Esta Venta", MsgBoxStyle.YesNo, "LANVELIA")
            If op = 6 Then
                ' Walks the selection backwards because each Remove shrinks SelectedItems, and the
                ' totals are recomputed afterwards.
                For i As Integer = ListViewDfactura.SelectedItems.Count - 1 To 0 Step -1
                    ListViewDfactura.SelectedItems(i).Remove()
                Next
                Calculos()
                cbproducto.Focus()
            Else
                Exit Sub
            End If
        End If
    End Sub

    Private Sub txtporcentaje_TextChanged(sender As Object, e As System.EventArgs) Handles txtporcentaje.TextChanged


    End Sub
    ''' <summary>
    ''' Adds the text of txttotal to BalanceSCta of the sub-account whose codes are columns 1 and 2
    ''' of the selected client. It uses its own connection and closes it in Finally.
    ''' </summary>
    Public Sub Actualizar_SaldosCC()
        '-----------------------
        '  OBTENER ACTUALIZARCASDO EN CUENTA
        '-----------------------

        Dim Com As New SqlClient.SqlCommand(cn)
        Dim Cnn As New SqlClient.SqlConnection(cn)
        Dim VCodSaldos As String
        Dim VCodCuenta As String

        VCodSaldos = cbcliente.SelectedItem(1)
        VCodCuenta = cbcliente.SelectedItem(2)

        Try

            Com = New SqlClient.SqlCommand("UPDATE CTSubCuentas SET BalanceSCta= BalanceSCta + @Total WHERE CodSubCuenta = @CodSubCuenta and CodCuenta= @CodCuenta", Cnn)
            Com.Parameters.AddWithValue("@Total", txttotal.Text)
            Com.Parameters.AddWithValue("@CodSubCuenta", VCodSaldos)
            Com.Parameters.AddWithValue("@CodCuenta", VCodCuenta)
            Com.Connection.Open()
            Com.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("query: " & vbNewLine & ex.Message)
        Finally
            Com.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs sp_SalIVKardex_x_Venta for IdFactAuto with the fixed series NA on the shared
    ''' connection. A SqlException shows a generic message and closes the connection, and other
    ''' exception types are not caught here.
    ''' </summary>
    Public Sub Salida_Kardex()
        Dim Procedimiento As String = "sp_SalIVKardex_x_Venta"
        Dim cmd As New SqlCommand(Procedimiento)

        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Add("@NoFacturaVenta", SqlDbType.Int).Value = IdFactAuto
        cmd.Parameters.Add("@Serie", SqlDbType.Char).Value = "NA"
        cmd.Connection = CnxSql
        Try
            CnxSql.Open()
            cmd.ExecuteNonQuery()
            If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
        Catch ws As SqlException
            MsgBox("Verificar que los datos sean correctos")
            If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Builds the header call and does nothing but warn when no client is chosen. A non-empty
    ''' VSiExistePR selects Modificar_Factura for an existing invoice; otherwise Ingresar_Factura is
    ''' used.
    ''' </summary>
    Public Sub Guardar_Facturas()
        If cbcliente.Text <> "" Then
            Dim Procedimiento, VNumerol As String
            If VSiExistePR <> "" Then
                Procedimiento = "Modificar_Factura"
            Else
                Procedimiento = "Ingresar_Factura"
            End If
            Dim cmd As New SqlCommand(Procedimiento)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@serie", SqlDbType.Char).Value = Trim(cbserie.Text)
            If VSiExistePR <> "" Then
                cmd.Parameters.Add("@NoFactura", SqlDbType.Int).Value = txtfactura.Text
            Else
                ' For a new invoice, @NoFactura is added only when the next free number from
                ' Factura_SIExiste is at least the typed one. Typed 58 with next free 60 sends 60;
                ' typed 58 with next free 57 sends no @NoFactura.
                If VSiexisteR >= Val(txtfactura.Text) Then
                    cmd.Parameters.Add("@NoFactura", SqlDbType.Int).Value = VSiexisteR
                End If
            End If
            cmd.Parameters.Add("@FechaFactura", SqlDbType.DateTime).Value = dtpfecha.Value
            cmd.Parameters.Add("@CodVendedor", SqlDbType.Int).Value = txtvendedor.Text
            cmd.Parameters.Add("@Tipo", SqlDbType.NVarChar).Value = cbfpago.Text
            cmd.Parameters.Add("@CodCliente", SqlDbType.Int).Value = txtcliente.Text
            cmd.Parameters.Add("@SubTotal", SqlDbType.Money).Value = txtstotal.Text
            cmd.Parameters.Add("@IVA", SqlDbType.Money).Value = txtiva.Text
            cmd.Parameters.Add("@IVAExento", SqlDbType.Money).Value = txtivaex.Text
            cmd.Parameters.Add("@IVANGrabado", SqlDbType.Money).Value = txtivang.Text
            ' An empty exchange rate or description is sent as DBNull rather than as empty text.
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
            ' The commission is sent as formatted text that the parameter converts to Money; for
            ' example, 12.5 becomes " 12.50".
            cmd.Parameters.Add("@Comision", SqlDbType.Money).Value = Format(Val(txtcomision.Text), " #,##0.00")
            Dim VComi As Decimal
            ' Total times the vendor's commission rate from column 2 as a percentage: a total of
            ' 1000 at rate 5 gives 50.
            If cbvendedor.SelectedItem IsNot Nothing Then VComi = (Val(CDec(txttotal.Text)) * (Val(cbvendedor.SelectedItem(2)) / 100))
            ' @Exenta is 0 for Grabado, 1 for NGrabado and 2 for any other text in cbimpuesto.
            If cbimpuesto.Text = "Grabado" Then
                cmd.Parameters.Add("@Exenta", SqlDbType.SmallInt).Value = 0
            Else
                If cbimpuesto.Text = "NGrabado" Then
                    cmd.Parameters.Add("@Exenta", SqlDbType.SmallInt).Value = 1
                Else
                    cmd.Parameters.Add("@Exenta", SqlDbType.SmallInt).Value = 2
                End If

            End If

            cmd.Parameters.Add("@Observaciones", SqlDbType.NVarChar).Value = txtobservacion.Text


            cmd.Parameters.Add("@Descuento", SqlDbType.Money).Value = txtDescuento.Text
            ' Contado gives state 0 and counts the full total as paid, Credito gives state 1 with
            ' nothing paid, and any other payment type gives state 2 with the full total paid.
            If cbfpago.Text = "Contado" Then
                cmd.Parameters.Add("@Estado", SqlDbType.SmallInt).Value = 0

                cmd.Parameters.Add("@TotalAbonado", SqlDbType.Money).Value = txttotal.Text
            Else
                If cbfpago.Text = "Credito" Then
                    cmd.Parameters.Add("@Estado", SqlDbType.SmallInt).Value = 1
                    cmd.Parameters.Add("@TotalAbonado", SqlDbType.Money).Value = 0
                Else
                    cmd.Parameters.Add("@Estado", SqlDbType.SmallInt).Value = 2

                    cmd.Parameters.Add("@TotalAbonado", SqlDbType.Money).Value = txttotal.Text
                End If

            End If
            cmd.Parameters.Add("@Maquinista", SqlDbType.NVarChar).Value = DBNull.Value
            cmd.Parameters.Add("@NSolvencia", SqlDbType.NVarChar).Value = DBNull.Value
            cmd.Parameters.Add("@NFactura", SqlDbType.NVarChar).Value = DBNull.Value
            cmd.Parameters.Add("@FFactura", SqlDbType.NVarChar).Value = DBNull.Value
            ' The user recorded with the invoice is the text of the MDI window's status label.
            cmd.Parameters.Add("@SoUser", SqlDbType.NVarChar).Value = MDIControl.ToolStripStatusLabel.Text
            cmd.Connection = CnxSql
            Try
                CnxSql.Open()
                cmd.ExecuteNonQuery()
                ' Set right after the header call, so later failures in the detail saves still
                ' leave FacturaGuardada True even though they show the same message.
                FacturaGuardada = True
                MsgBox(cbTipoRegistro.Text & "Agregada satisfactoriamente", MsgBoxStyle.OkOnly, "LANVELIA")
                If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
                ' An edit removes the old detail before Guardar_Detalle writes the current one, so
                ' the header comes first, then the detail, then production rows.
                If VSiExistePR <> "" Then
                    'Eliminamos Detallado de Factura
                    Eliminar_DFacturacion()
                End If
                Guardar_Detalle()
                Guardar_CProduccion()
            Catch ws As Exception
                MsgBox("Verificar que los datos sean correctos", MsgBoxStyle.Information, "LANVELIA")
                If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
            End Try
        Else
            MsgBox("Favor detallar al cliente", MsgBoxStyle.Information, "LANVELIA")
        End If
    End Sub

    ''' <summary>
    ''' Pushes pending changes in the table bound to bs2 through SqlDataAdapter2, and does nothing
    ''' when bs2 has no data source.
    ''' </summary>
    Public Sub Guardar_CProduccion()
        If bs2.DataSource IsNot Nothing Then
            SqlDataAdapter2.Update(CType(bs2.DataSource, DataTable))
        End If

    End Sub


    ''' <summary>
    ''' Writes grid edits in the table bound to bs back through SqlDataAdapter, whose commands come
    ''' from the builder created in cargar_DataList.
    ''' </summary>
    Public Sub Guardar_DetalleFactura2() 'Guardamos detallada desde el data grid 2

        If bs.DataSource IsNot Nothing Then
            SqlDataAdapter.Update(CType(bs.DataSource, DataTable))
        End If

    End Sub


    ''' <summary>
    ''' Sends each ListViewDfactura row to Ingresar_DFactura. Subitem 0 is the product code, then 2
    ''' quantity, 3 price, 4 subtotal, 5 cost, 6 IVA, 7 non-taxed IVA and 8 exempt IVA; subitem 1 is
    ''' not read.
    ''' </summary>
    Public Sub Guardar_DetalleFactura() 'Guardamos detallada desde el list view
        Dim Vcodpr As String = ""
        Dim VPrecio, VCantidad, VSubTotals, VCosto, VIVA, VIVAE, VIVANGrava As Decimal
        For i As Integer = 0 To ListViewDfactura.Items.Count() - 1
            For j As Integer = 0 To ListViewDfactura.Items(i).SubItems.Count() - 1
                If j = 0 Then
                    Vcodpr = Trim(ListViewDfactura.Items(i).SubItems(j).Text)
                ElseIf j = 2 Then
                    VCantidad = CDec(ListViewDfactura.Items(i).SubItems(j).Text)
                ElseIf j = 3 Then
                    VPrecio = CDec(ListViewDfactura.Items(i).SubItems(j).Text)
                ElseIf j = 4 Then
                    VSubTotals = CDec(ListViewDfactura.Items(i).SubItems(j).Text)
                ElseIf j = 5 Then
                    VCosto = CDec(ListViewDfactura.Items(i).SubItems(j).Text)
                ElseIf j = 6 Then
                    VIVA = CDec(ListViewDfactura.Items(i).SubItems(j).Text)
                ElseIf j = 7 Then
                    VIVANGrava = CDec(ListViewDfactura.Items(i).SubItems(j).Text)
                ElseIf j = 8 Then
                    VIVAE = CDec(ListViewDfactura.Items(i).SubItems(j).Text)
                End If
            Next
            Dim Procedimiento As String = "Ingresar_DFactura"
            Dim cmd As New SqlCommand(Procedimiento)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@Serie", SqlDbType.Char).Value = cbserie.Text
            cmd.Parameters.Add("@NoFactura", SqlDbType.Int).Value = txtfactura.Text
            cmd.Parameters.Add("@CodProducto", SqlDbType.Char).Value = Vcodpr
            cmd.Parameters.Add("@Precio", SqlDbType.Money).Value = VPrecio
            cmd.Parameters.Add("@CostoProm", SqlDbType.Money).Value = VCosto
            cmd.Parameters.Add("@Cantidad", SqlDbType.Int).Value = VCantidad
            cmd.Parameters.Add("@IVA", SqlDbType.Money).Value = VIVA
            cmd.Parameters.Add("@IVAExento", SqlDbType.Money).Value = VIVAE
            cmd.Parameters.Add("@IVANGrabado", SqlDbType.Money).Value = VIVANGrava
            '--------------------------------------------
            If VIVA <> 0 Then
                cmd.Parameters.Add("@Exento", SqlDbType.Money).Value = 0
            End If
            If VIVANGrava <> 0 Then
                cmd.Parameters.Add("@Exento", SqlDbType.Money).Value = 1
            End If
            If VIVAE <> 0 Then
                cmd.Parameters.Add("@Exento", SqlDbType.Money).Value = 2
            End If
            '-----------------------------------
            cmd.Parameters.Add("@SubTotal", SqlDbType.Money).Value = VSubTotals

            cmd.Connection = CnxSql
            ' The connection is opened and closed per row, and a failing row shows its message
            ' while the loop goes on to the next row.
            Try
                CnxSql.Open()
                cmd.ExecuteNonQuery()
                If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
            Catch ws As Exception
                MsgBox("Verifique que los datos esten correctos" & ws.Message)
                If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
            End Try
        Next

    End Sub

    Private Sub FrmFacturacion_Validated(sender As Object, e As System.EventArgs) Handles Me.Validated
        ' Unless Ncliente is 1, validating the form closes the shared connection and then the
        ' form.
        If Ncliente <> 1 Then
            If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
            Me.Close()
        End If
    End Sub
    Private Sub btguardar_Click(sender As System.Object, e As System.EventArgs) Handles btguardar.Click
        If cbcliente.Text <> "" Then
            ' Requires at least one grid row and a total other than zero, with the total's text
            ' converted for the comparison.
            If dgvFacturacion.RowCount > 0 And txttotal.Text <> 0 Then
                If CnxSql.State = ConnectionState.Open Then CnxSql.Close()

                ' Editing an existing invoice skips the number check; only a new invoice looks up
                ' the next free number.
                If VSiExistePR <> "" Then
                Else
                    Factura_SIExiste()
                    Dim VRespuesta As String = ""

                    ' When the next free number is higher than the typed one the user must accept
                    ' it. OK returns 1 and continues; Cancel stops the save.
                    If VSiexisteR > Val(txtfactura.Text) Then
                        VRespuesta = MsgBox("El consecutivo ya existe,desea asignar N°:" & VSiexisteR, MsgBoxStyle.OkCancel)
                        If VRespuesta = 1 Then
                        Else
                            Exit Sub
                        End If
                    End If
                End If

                ISCERRAR = 1

                dgvFacturacion.Focus()
                ' Cleared before saving so the form stays open unless Guardar_Facturas confirms
                ' the header was written.
                FacturaGuardada = False
                Guardar_Facturas()
                If Not FacturaGuardada Then Exit Sub
                ' After a successful save this form closes and FrmVentas is shown and focused.
                FocusTxtFactura = 0
                Me.Close()
                FrmVentas.Show()
                FrmVentas.Focus()
            Else
                MsgBox("Ventas No Registradas", MsgBoxStyle.Information, "LANVELIA")
            End If
        Else
            MsgBox("Favor detallar al cliente", MsgBoxStyle.Information, "LANVELIA")
        End If
    End Sub
    Public Sub Factura_SIExiste()
        Dim Com As New SqlClient.SqlCommand(cn)
        Dim Cnn As New SqlClient.SqlConnection(cn)
        Try
            Com = New SqlClient.SqlCommand("SELECT MAX(NoFactura) + 1 AS cod FROM dbo.VTFactura where serie = @serie", Cnn)
            Com.Parameters.AddWithValue("@serie", Trim(cbserie.Text))
            Com.Connection.Open()
            If String.IsNullOrEmpty(Com.ExecuteScalar.ToString()) Then

                VSiexisteR = 1
            Else
                VSiexisteR = Com.ExecuteScalar.ToString()
            End If
        Catch ex As Exception
            MsgBox("query: " & vbNewLine & ex.Message)
        Finally
            Com.Connection.Close()
        End Try
    End Sub

End Class
