' Keeps production-cost rows in VTCProduccion, looked up by invoice number and service code, in
' step with the lines of the invoice grid, and derives costs, margin, taxes and commission from
' them. Clicking a line, or saving it through GuardarCProduccion, loads that line's cost rows into
' dgvCProduccion via cargar_DataList2. GuardarCProduccion first seeds fifteen blank work-step rows
' when the service has none. Edits in the cost grid are written back through the adapter kept by
' cargar_DataList2 and summed again by Calular_Costos, which first reads the stored margin through
' Capturar_Margen. State passes through form-level fields such as ItemServicio, ConsultasItem,
' ConsultasCodServicio, Capturarrow, VCServicio and the flags VIsPrecio, VIsSubTotal and
' VCapMargen, so the query fields must be set before each load.
Imports System.Data.SqlClient

Partial Public Class FrmFacturacion2
    Inherits System.Windows.Forms.Form

    Dim ConsultasCodServicio As String

    ''' <summary>
    ''' Only captions change here: any non-empty text in txtTC switches the amount labels to dollars
    ''' and an empty box switches them back; no amount is converted.
    ''' </summary>
    Private Sub txtTC_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTC.TextChanged
        If txtTC.Text <> "" Then
            gbmontos.Text = "Montos USD $"
            LMontos.Text = "MONTOS EN DOLARES"
        Else
            gbmontos.Text = "Montos C$"
            LMontos.Text = "MONTOS EN CORDOBAS"
        End If

    End Sub

    ''' <summary>
    ''' The discount is a percentage of txtMonto: 1,000.00 at 10 gives a discount of 100.00 and a
    ''' subtotal of 900.00. Without both values the discount is 0 and the subtotal is the amount, or
    ''' 0 when the amount is empty too.
    ''' </summary>
    Private Sub txtPDesc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPDesc.TextChanged
        If txtPDesc.Text <> "" And txtMonto.Text <> "" Then
            txtDescuento.Text = Format(CDec(txtMonto.Text) * (CDec(txtPDesc.Text) / 100), " #,##0.00")
            txtstotal.Text = Format(CDec(txtMonto.Text) - CDec(txtDescuento.Text), " #,##0.00")
        Else
            txtDescuento.Text = 0
            If txtMonto.Text <> "" Then
                txtstotal.Text = Format(CDec(txtMonto.Text), " #,##0.00")
            Else
                txtstotal.Text = Format(0, " #,##0.00")
            End If
        End If

        ' The tax choice decides where 15 percent of the subtotal goes: under "Grabado" 900.00
        ' gives 135.00 in txtiva and a total of 1,035.00; under the other two the same amount
        ' lands in txtivang or txtivaex and the total equals the subtotal. Any other text leaves
        ' the tax boxes and the total untouched.
        If cbimpuesto.Text = "Grabado" Then
            txtiva.Text = Format(Convert.ToDouble(CDec(txtstotal.Text)) * 0.15, " #,##0.00")
            txttotal.Text = Format(CDec(txtstotal.Text) + CDec(txtiva.Text), " #,##0.00")
        ElseIf cbimpuesto.Text = "NGrabado" Then
            txtivang.Text = Format(Convert.ToDouble(CDec(txtstotal.Text)) * 0.15, " #,##0.00")
            txttotal.Text = Format(CDec(txtstotal.Text), " #,##0.00")
        ElseIf cbimpuesto.Text = "Exento" Then
            txtivaex.Text = Format(Convert.ToDouble(CDec(txtstotal.Text)) * 0.15, " #,##0.00")
            txttotal.Text = Format(CDec(txtstotal.Text), " #,##0.00")
        End If

    End Sub

    ''' <summary>
    ''' The two shared flags are set before Show, so they are already in place when the customer
    ''' form opens.
    ''' </summary>
    Private Sub btnncliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnncliente.Click
        ISFacturacion = 1
        FrmEstadoC = 0
        FrmRClientes.Show()
    End Sub

    ''' <summary>
    ''' The code goes into column 3 of the row indexed by ItemServicio, which this handler does not
    ''' change, not into the row under the mouse.
    ''' </summary>
    Private Sub ListVServicios_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListVServicios.DoubleClick
        VCodServicio = Trim(ListVServicios.SelectedItems(0).SubItems.Item(0).Text)
        dgvFacturacion.Rows(ItemServicio).Cells(3).Value = VCodServicio
    End Sub

    ''' <summary>
    ''' Nothing happens on an empty grid. The database delete reads CurrentRow while the removal
    ''' uses ItemServicio, so both must point at the same line.
    ''' </summary>
    Private Sub dgvFacturacion_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvFacturacion.DoubleClick
        If dgvFacturacion.RowCount > 0 Then

            Dim mnsje As String = MsgBox("Desea eliminar este registro", MsgBoxStyle.YesNo)
            If mnsje = vbYes Then
                ' The delete reads the item number from column 5 of the current row, so it has to
                ' run before the row is removed below.
                Eliminar_CProduccionD()
                ' bs, not the grid: Mono's bound grid drops only its own row and leaves the line in the table.
                bs.RemoveAt(ItemServicio)
                Calular_Subtotal()
            Else : Exit Sub
            End If
        End If

    End Sub
    ''' <summary>
    ''' Deletes every VTCProduccion row for this invoice number and the current line's service code.
    ''' Errors are shown in a message box and not rethrown, so the caller still removes the line
    ''' from the grid when the delete fails.
    ''' </summary>
    Public Sub Eliminar_CProduccionD()

        Dim cmd As SqlCommand = New SqlCommand(cn)
        Dim sqlCnx As SqlConnection = New SqlConnection(cn)

        Try

            Dim row As DataGridViewRow = dgvFacturacion.CurrentRow
            ' Both values are bound as parameters; the invoice number is taken from txtfactura
            ' exactly as typed.
            cmd = New SqlCommand("delete from VTCProduccion WHERE NoFactura=@NoFactura and CodServicio=@CodServicio", sqlCnx)
            cmd.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
            cmd.Parameters.AddWithValue("@CodServicio", Convert.ToString(row.Cells(5).Value))
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            ' Closes the shared CnxSql, which is a different connection from the local one this
            ' delete uses.
            If CnxSql.State = ConnectionState.Open Then CnxSql.Close()

        Catch ex As Exception 'Capturamos el error en caso de que exista.
            MsgBox("query: " & vbNewLine & ex.Message)
        Finally
            cmd.Connection.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Recomputes only when one of the flags was raised before the edit; EDICION clears whichever
    ''' flag it acts on once the dependent value is filled.
    ''' </summary>
    Private Sub dgvFacturacion_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFacturacion.CellEndEdit
        If VIsPrecio = 1 Or VIsSubTotal = 1 Then
            EDICION()
        End If

    End Sub
    ''' <summary>
    ''' Recomputes the line at ItemServicio. It writes the series and invoice number into columns 0
    ''' and 1, then fills either column 13 from 7 × 4 or column 7 from 13 ÷ 4, depending on which
    ''' flag is set. Finally it sets the tax columns and refreshes the subtotal. Past the first two
    ''' columns nothing changes while column 4 is DBNull.
    ''' </summary>
    Public Sub EDICION()
        dgvFacturacion.Rows(ItemServicio).Cells(0).Value = Trim(cbserie.Text)
        row = dgvFacturacion.Rows(ItemServicio)
        dgvFacturacion.Rows(ItemServicio).Cells(1).Value = Trim(txtfactura.Text)
        If dgvFacturacion.Rows(ItemServicio).Cells(4).Value IsNot DBNull.Value Then
            If VIsPrecio = 1 Then
                If dgvFacturacion.Rows(ItemServicio).Cells(7).Value IsNot DBNull.Value Then
                    ' Column 13 = column 7 × column 4 of the same row, so 2.50 × 400 = 1,000. The flag
                    ' is cleared so the next edit does not recompute it.
                    dgvFacturacion.Rows(ItemServicio).Cells(13).Value = dgvFacturacion.Rows(ItemServicio).Cells(7).Value * dgvFacturacion.Rows(ItemServicio).Cells(4).Value
                    VIsPrecio = 0
                End If
            End If

            If VIsSubTotal = 1 Then

                If dgvFacturacion.Rows(ItemServicio).Cells(13).Value IsNot DBNull.Value Then
                    ' The inverse of the product above: 1,000 ÷ 400 = 2.50.
                    dgvFacturacion.Rows(ItemServicio).Cells(7).Value = dgvFacturacion.Rows(ItemServicio).Cells(13).Value / dgvFacturacion.Rows(ItemServicio).Cells(4).Value
                    VIsSubTotal = 0
                End If

            End If


            If dgvFacturacion.Rows(ItemServicio).Cells(7).Value IsNot DBNull.Value Then
                If dgvFacturacion.Rows(ItemServicio).Cells(13).Value IsNot DBNull.Value Then

                    ' The margin is the line amount over total cost, times 100, minus 100: 1,000
                    ' against costs of 800 gives 25.0000. VCapMargen goes back to 0 here, while
                    ' Capturar_Margen sets it to 1 when it loads a margin.
                    If txtTotalCostos.Text <> 0 Then
                        Dim vSubTotal As Double = Val(dgvFacturacion.Rows(ItemServicio).Cells(13).Value)

                        VCapMargen = 0
                        txtMGan.Text = Format(CDbl(dgvFacturacion.Rows(ItemServicio).Cells(13).Value) / CDbl(txtTotalCostos.Text) * 100 - 100, " #,##0.0000")

                    End If
                Else
                    If dgvFacturacion.Rows(ItemServicio).Cells(7).Value IsNot DBNull.Value Then

                    Else
                        Exit Sub
                    End If
                End If


                ' Columns 10, 11 and 12 each get 15 percent of column 7 × column 4 only when
                ' cbimpuesto matches their type, and 0 otherwise, so at most one is non-zero: 2.50
                ' × 400 under "Grabado" puts 150 in column 10.
                If cbimpuesto.Text = "Grabado" Then
                    dgvFacturacion.Rows(ItemServicio).Cells(10).Value = dgvFacturacion.Rows(ItemServicio).Cells(7).Value * dgvFacturacion.Rows(ItemServicio).Cells(4).Value * 0.15
                Else : dgvFacturacion.Rows(ItemServicio).Cells(10).Value = 0
                End If

                If cbimpuesto.Text = "Exento" Then
                    dgvFacturacion.Rows(ItemServicio).Cells(11).Value = dgvFacturacion.Rows(ItemServicio).Cells(7).Value * dgvFacturacion.Rows(ItemServicio).Cells(4).Value * 0.15
                Else : dgvFacturacion.Rows(ItemServicio).Cells(11).Value = 0
                End If

                If cbimpuesto.Text = "NGrabado" Then
                    dgvFacturacion.Rows(ItemServicio).Cells(12).Value = dgvFacturacion.Rows(ItemServicio).Cells(7).Value * dgvFacturacion.Rows(ItemServicio).Cells(4).Value * 0.15
                Else : dgvFacturacion.Rows(ItemServicio).Cells(12).Value = 0
                End If

                ' Column 9 records the tax type from the header boxes as 0, 1 or 2 when txtiva,
                ' txtivang or txtivaex is non-zero. The checks run in that order, so a later
                ' non-zero box wins. When all three are zero, column 9 keeps its earlier value.
                dgvFacturacion.Rows(ItemServicio).Cells(8).Value = 0
                If txtiva.Text <> 0 Then
                    dgvFacturacion.Rows(ItemServicio).Cells(9).Value = 0
                End If

                If txtivang.Text <> 0 Then
                    dgvFacturacion.Rows(ItemServicio).Cells(9).Value = 1
                End If

                If txtivaex.Text <> 0 Then
                    dgvFacturacion.Rows(ItemServicio).Cells(9).Value = 2
                End If

                Calular_Subtotal()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the clicked line's cost rows into the lower grid. A line without a service code is
    ''' loaded with code "0" and skips Calular_Costos.
    ''' </summary>
    Private Sub dgvFacturacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvFacturacion.Click

        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()

        If Me.dgvFacturacion.RowCount > 0 Then
            Dim row As DataGridViewRow = dgvFacturacion.CurrentRow
            If row.Cells(5).Value IsNot DBNull.Value Then

                VIsClicGrid = 1
                Dim codigoser As String = Trim(row.Cells(5).Value)
                VCServicio = Trim(row.Cells(5).Value)

                With dgvCProduccion
                    .AlternatingRowsDefaultCellStyle.BackColor = Color.White
                    .DefaultCellStyle.BackColor = Color.White
                    .DataSource = bs2

                End With
                ConsultasItem = "select * from VTCProduccion where NoFactura = @NoFactura and CodServicio = @CodServicio"
                ConsultasCodServicio = codigoser
                cargar_DataList2()
                Calular_Costos()
            Else
                VCServicio = ""
                ConsultasItem = "select * from VTCProduccion where NoFactura = @NoFactura and CodServicio = @CodServicio"
                ConsultasCodServicio = "0"
                cargar_DataList2()
            End If

            ' Capturarrow keeps the clicked line, so Act_MargenCProduccion updates this service's
            ' margin even after the current row moves.
            Capturarrow = dgvFacturacion.CurrentRow

            row = dgvFacturacion.Rows(ItemServicio)
        End If

    End Sub
    ''' <summary>
    ''' Seeds and shows the cost rows of the current line. Lines whose column 4 is DBNull are
    ''' skipped entirely. The fifteen inserts run only when SiExiste_CProduccion finds no row for
    ''' the service, leaving VSiExisteCP at 0.
    ''' </summary>
    Public Sub GuardarCProduccion()
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
        Dim vinsert As String = ""
        Dim row As DataGridViewRow = dgvFacturacion.CurrentRow
        If row IsNot Nothing Then
            If row.Cells(4).Value IsNot DBNull.Value Then
                Dim codigoser As String = Trim(row.Cells(5).Value)

                SiExiste_CProduccion(codigoser)
                If VSiExisteCP = 0 Then


                    ' Each insert opens its own connection and reports its own error, so when one
                    ' work step fails the remaining steps are still inserted.
                    Insertar_CProduccion(codigoser, "PAPEL1")
                    Insertar_CProduccion(codigoser, "PAPEL2")
                    Insertar_CProduccion(codigoser, "PAPEL3")
                    Insertar_CProduccion(codigoser, "PAPEL4")
                    Insertar_CProduccion(codigoser, "SEPARACION")

                    Insertar_CProduccion(codigoser, "TIRAJE")
                    Insertar_CProduccion(codigoser, "COMPAGINADO")
                    Insertar_CProduccion(codigoser, "BARNIZ")
                    Insertar_CProduccion(codigoser, "CORTE")
                    Insertar_CProduccion(codigoser, "NUMERADO")
                    Insertar_CProduccion(codigoser, "DOBLADO")

                    Insertar_CProduccion(codigoser, "TROQUEL")
                    Insertar_CProduccion(codigoser, "TROQUELADO")
                    Insertar_CProduccion(codigoser, "PEGADO")
                    Insertar_CProduccion(codigoser, "EMPAQUE")

                End If

                With dgvCProduccion
                    .AlternatingRowsDefaultCellStyle.BackColor = Color.White
                    .DefaultCellStyle.BackColor = Color.White
                    .DataSource = bs2

                End With
                ConsultasItem = "select * from VTCProduccion where NoFactura = @NoFactura and CodServicio = @CodServicio"
                ConsultasCodServicio = codigoser
                cargar_DataList2()
                Calular_Costos()

            End If

        End If
    End Sub
    ''' <summary>
    ''' Fills a fresh DataTable from ConsultasItem with the invoice and service parameters and
    ''' passes it, with dgvCProduccion and bs2, to rejilla.Asignar_Tabla. The adapter stays in
    ''' SqlDataAdapter2 with a command builder attached, so the cost grid's edit and click handlers
    ''' can later write changes back through its Update.
    ''' </summary>
    Public Sub cargar_DataList2()

        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
        Try

            SqlDataAdapter2 = New SqlDataAdapter(ConsultasItem, Cnx)
            SqlDataAdapter2.SelectCommand.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
            ' A code that was never set is bound as an empty string rather than Nothing.
            SqlDataAdapter2.SelectCommand.Parameters.AddWithValue("@CodServicio", If(ConsultasCodServicio, String.Empty))
            Dim command2 As SqlCommandBuilder = New SqlCommandBuilder(SqlDataAdapter2)
            Dim datatable As New DataTable()

            SqlDataAdapter2.Fill(datatable)
            rejilla.Asignar_Tabla(dgvCProduccion, bs2, datatable)
            ' This branch needs RowCount of at least 2. Either way, columns 0–2 and 5–8 are
            ' hidden, leaving 3 and 4 visible. With fewer rows, the cost and subtotal boxes are
            ' also reset to 0. The scroll position is taken from bs, the invoice grid's source.
            If dgvCProduccion.RowCount - 1 > 0 Then
                With dgvCProduccion
                    .Refresh()
                    .FirstDisplayedScrollingRowIndex = bs.Position
                    .Columns(0).Visible = False
                    .Columns(1).Visible = False
                    .Columns(2).Visible = False
                    .Columns(5).Visible = False
                    .Columns(6).Visible = False
                    .Columns(7).Visible = False
                    .Columns(8).Visible = False
                    .Columns(3).Width = 115
                    .Columns(4).Width = 80
                End With

            Else
                dgvCProduccion.Columns(0).Visible = False
                dgvCProduccion.Columns(1).Visible = False
                dgvCProduccion.Columns(2).Visible = False
                dgvCProduccion.Columns(5).Visible = False
                dgvCProduccion.Columns(6).Visible = False
                dgvCProduccion.Columns(7).Visible = False
                dgvCProduccion.Columns(8).Visible = False
                dgvCProduccion.Columns(3).Width = 115
                dgvCProduccion.Columns(4).Width = 80
                Me.txtTotalCostos.Text = 0
                Me.txtSubTotal.Text = 0
            End If

        Catch sqliteEx As SqlException

            ' SQL errors are shown; any other exception is swallowed without a message.
            MsgBox(sqliteEx.Message.ToString) 'imprimir el texto de la excepcion

        Catch ex As Exception 'Capturamos el resto de excepciones que existan.


        End Try
    End Sub

    ''' <summary>
    ''' Writes txtMGan as the margin into every VTCProduccion row of the invoice and of the service
    ''' held in Capturarrow. It runs only with an invoice number and a non-negative margin, and
    ''' since Val of empty text is 0, an empty margin also passes.
    ''' </summary>
    Public Sub Act_MargenCProduccion()
        Dim cmd As SqlCommand = New SqlCommand(cn) 'para ejecutar los encargos SqlCommand 
        Dim sqlCnx As SqlConnection = New SqlConnection(cn) 'para conectarnos


        If txtfactura.Text <> "" And Val(txtMGan.Text) >= 0 Then
            Try
                cmd = New SqlCommand("UPDATE VTCProduccion SET Margen= @Margen WHERE NoFactura = @NoFactura and CodServicio=@CodServicio", sqlCnx)
                cmd.Parameters.AddWithValue("@Margen", txtMGan.Text)
                cmd.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
                cmd.Parameters.AddWithValue("@CodServicio", Convert.ToString(Capturarrow.Cells(5).Value))
                cmd.Connection.Open()
                cmd.ExecuteNonQuery() 'ejecutamos el encargo, puede ser un update, insert o delete
            Catch ex As Exception 'Capturamos el error en caso de que exista.
                MsgBox("query: " & vbNewLine & ex.Message)
            Finally
                cmd.Connection.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Puts into VSiExisteCP the NoFactura of the first matching row, or Nothing when none match.
    ''' Errors are swallowed and leave VSiExisteCP as it was.
    ''' </summary>
    Public Sub SiExiste_CProduccion(ByVal Codservicio As String)
        Dim vquery As String
        vquery = "select NoFactura from VTCProduccion where NoFactura = @NoFactura and CodServicio = @CodServicio"

        Dim command As SqlCommand = Nothing
        Try

            command = New SqlCommand(vquery, CnxSql)
            command.CommandType = CommandType.Text
            command.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
            command.Parameters.AddWithValue("@CodServicio", Convert.ToString(Codservicio))
            CnxSql.Open()
            VSiExisteCP = command.ExecuteScalar()

        Catch ex As Exception

        Finally

            If CnxSql IsNot Nothing AndAlso CnxSql.State <> ConnectionState.Closed Then
                CnxSql.Close()
            End If

        End Try
    End Sub



    ''' <summary>
    ''' Same pattern for the invoice header: VSiExistePR receives the customer's first and last
    ''' names joined by a space for this invoice and series, Nothing when there is no such invoice,
    ''' and errors are ignored.
    ''' </summary>
    Public Sub SiExiste_Proforma()
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
        Dim vquery As String
        vquery = "select Nombres + ' ' + Apellidos as Cliente from VTFactura inner join dbo.CCClientes ON  VTFactura.CodCliente= CCClientes.CodCliente where NoFactura = @NoFactura and Serie=@Serie"

        Dim command As SqlCommand = Nothing
        Try

            command = New SqlCommand(vquery, CnxSql)
            command.CommandType = CommandType.Text
            command.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
            command.Parameters.AddWithValue("@Serie", Trim(cbserie.Text))
            CnxSql.Open()
            VSiExistePR = command.ExecuteScalar()

        Catch ex As Exception

        Finally

            If CnxSql IsNot Nothing AndAlso CnxSql.State <> ConnectionState.Closed Then
                CnxSql.Close()
            End If

        End Try

    End Sub
    ''' <summary>
    ''' Loads the stored margin of the current line into txtMGan and sets VCapMargen. Calular_Costos
    ''' calls it before computing the subtotal, so the subtotal uses the stored margin.
    ''' </summary>
    Public Sub Capturar_Margen()
        Dim VCMargen As Decimal
        VCMargen = Nothing
        Dim row As DataGridViewRow = dgvFacturacion.CurrentRow
        If row.Cells(5).Value IsNot DBNull.Value Then
            Dim codserv As String = row.Cells(5).Value
            Dim vquery As String = "select distinct Margen from VTCProduccion where NoFactura = @NoFactura and CodServicio = @CodServicio"
            Dim command As SqlCommand = Nothing
            Try
                command = New SqlCommand(vquery, CnxSql)
                command.CommandType = CommandType.Text
                command.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
                command.Parameters.AddWithValue("@CodServicio", Convert.ToString(codserv))
                CnxSql.Open()
                ' A NULL margin or no matching row shows 0, marked as loaded like a stored margin.
                ' Act_MargenCProduccion writes one value to every row of the service, so distinct
                ' yields one margin.
                If String.IsNullOrEmpty(Convert.ToString(command.ExecuteScalar())) Then

                    ' txtMGan is tested before being overwritten, so VCapMargen becomes 1 only
                    ' when the box held something other than "0"; the box then shows 0 either way.
                    VCMargen = Nothing
                    If txtMGan.Text <> "0" Then VCapMargen = 1

                Else
                    ' The scalar query runs a second time here to obtain the value itself.
                    VCMargen = command.ExecuteScalar.ToString
                    VCapMargen = 1

                End If

                txtMGan.Text = VCMargen
            Catch ex As Exception

            Finally

                If CnxSql IsNot Nothing AndAlso CnxSql.State <> ConnectionState.Closed Then
                    CnxSql.Close()
                End If
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Runs whatever SQL text the caller passes, without parameters, on a connection of its own;
    ''' errors are shown and not rethrown.
    ''' </summary>
    Public Sub Guardar_CProduccion(ByVal vconsulta As String)

        Dim cmd As SqlCommand = New SqlCommand(cn)
        Dim sqlCnx As SqlConnection = New SqlConnection(cn)

        Try

            cmd = New SqlCommand(vconsulta, sqlCnx)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()

        Catch ex As Exception 'Capturamos el error en caso de que exista.
            MsgBox("query: " & vbNewLine & ex.Message)
        Finally
            cmd.Connection.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Inserts one work step for the invoice and service, with Costo bound as an empty string.
    ''' </summary>
    Private Sub Insertar_CProduccion(ByVal codigoser As String, ByVal trabajo As String)

        Dim sqlCnx As SqlConnection = New SqlConnection(cn)
        Dim cmd As SqlCommand = New SqlCommand("insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values  (@NoFactura,@CodServicio,@Trabajo,@Costo)", sqlCnx)

        Try

            cmd.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
            cmd.Parameters.AddWithValue("@CodServicio", codigoser)
            cmd.Parameters.AddWithValue("@Trabajo", trabajo)
            cmd.Parameters.AddWithValue("@Costo", "")
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()

        Catch ex As Exception 'Capturamos el error en caso de que exista.
            MsgBox("query: " & vbNewLine & ex.Message)
        Finally
            cmd.Connection.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Commission is subtotal × percentage / 100: 900.00 at 5 gives 45. Non-numeric text in either
    ''' box leaves txtcomision unchanged, and the result is not formatted.
    ''' </summary>
    Private Sub txtPorcentajeC_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPorcentajeC.TextChanged


        If IsNumeric(txtPorcentajeC.Text) And IsNumeric(txtstotal.Text) Then
            txtcomision.Text = CDec(txtstotal.Text) * (CDec(txtPorcentajeC.Text) / 100)

        End If

    End Sub

    ''' <summary>
    ''' Any click on cell content pushes pending edits of the cost table to the database through
    ''' SqlDataAdapter2 and sums the costs again. An empty VCServicio means the last clicked line
    ''' had no service code.
    ''' </summary>
    Private Sub dgvCProduccion_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCProduccion.CellContentClick

        If VCServicio <> "" Then
            If (bs2.DataSource IsNot Nothing) Then
                SqlDataAdapter2.Update(CType(bs2.DataSource, DataTable))
                Calular_Costos()
            End If

        Else

            MsgBox("Favor seleccione adecuadamente la descripcion principal", MsgBoxStyle.Information, "LANVELIA")
        End If
    End Sub
    ''' <summary>
    ''' Sums column 4 of every cost row, writing 0 into empty cells first. The subtotal is costs
    ''' plus the margin percentage: 800 at 25 gives 1,000.00, and an empty or zero margin leaves it
    ''' equal to the costs.
    ''' </summary>
    Public Sub Calular_Costos()
        Dim acumcosto As Double

        Dim indice As Integer = 4

        For Each row As DataGridViewRow In dgvCProduccion.Rows
            ' Validación para ver que los valores no sean vacíos
            If row.Cells(indice).Value Is DBNull.Value Then
                row.Cells(indice).Value = 0
            End If
            acumcosto += Val(row.Cells(indice).Value)
        Next
        Capturar_Margen()
        txtTotalCostos.Text = Format(CDec(acumcosto.ToString), " #,##0.00")
        If txtMGan.Text <> "" Then
            If txtMGan.Text = 0 Then
                txtSubTotal.Text = Format(CDec(acumcosto.ToString), " #,##0.00")
            Else : txtSubTotal.Text = Format(CDec(acumcosto.ToString) + CDec(acumcosto.ToString) * (CDec(txtMGan.Text) / 100), " #,##0.00")
            End If

        Else : txtSubTotal.Text = Format(CDec(acumcosto.ToString), " #,##0.00")
        End If


    End Sub

    ''' <summary>
    ''' Same write-back as the click handler, after which asignar_Subtotal runs with the refreshed
    ''' totals.
    ''' </summary>
    Private Sub dgvCProduccion_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCProduccion.CellEndEdit
        If VCServicio <> "" Then
            If (bs2.DataSource IsNot Nothing) Then
                SqlDataAdapter2.Update(CType(bs2.DataSource, DataTable))
                Calular_Costos()
                asignar_Subtotal()
            End If
        Else

            MsgBox("Favor seleccione adecuadamente la descripcion principal", MsgBoxStyle.Information, "LANVELIA")

        End If
    End Sub

    ''' <summary>
    ''' Clears VIsClicGrid, which dgvFacturacion_Click sets to 1 for a line with a service code.
    ''' </summary>
    Private Sub txtMGan_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGan.GotFocus
        VIsClicGrid = 0
    End Sub

End Class
