' Manages the line grid of a proforma form. It filters keystrokes, moves to the next row on Enter,
' recalculates each line's price, subtotal and tax cells, keeps the form totals with discount and
' a 15 percent tax, and saves or deletes lines in SQL Server. Edits flow from validar_Keypress,
' which sets flags per column, through CellEndEdit to EDICION, which recomputes the row at index
' ItemServicio and then calls Calular_Subtotal. A grid click records the row in Capturarrow, which
' asignar_Subtotal later writes to. Each database method opens its own SqlConnection from cn and
' closes it in Finally.
Imports System.Data.SqlClient

Partial Public Class FrmProformas
    Inherits System.Windows.Forms.Form

    Public Sub Guardar_Detalle()
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
        Dim conta As Integer = 0
        Dim consulta As String = ""
        ' Only rows whose cell 1 is not Nothing are inserted, so a row is skipped until EDICION
        ' has written the invoice number into it.
        For Each row As DataGridViewRow In dgvFacturacion.Rows
            If row.Cells(1).Value IsNot Nothing Then
                Dim Cantidad As String = ""
                ' With no quantity, the insert leaves out the Cantidad column, and the @Cantidad
                ' parameter added below goes unused. The invoice number is the larger of
                ' VSiexisteR and the number in txtfactura: with VSiexisteR 120 and text "118", the
                ' line is saved under 120.
                If row.Cells(4).Value Is System.DBNull.Value Then
                    Cantidad = ""
                    If VSiexisteR >= Val(txtfactura.Text) Then
                        consulta = "insert into VTDetalleFactura(Serie,NoFactura,CodProducto,CodServicio,NombreS,Precio,SubTotal) values  ('" & "PR" & "','" & VSiexisteR & "',@CodProducto,@CodServicio,@NombreS,@Precio,@SubTotal)"
                    Else
                        consulta = "insert into VTDetalleFactura(Serie,NoFactura,CodProducto,CodServicio,NombreS,Precio,SubTotal) values  ('" & "PR" & "','" & Val(txtfactura.Text) & "',@CodProducto,@CodServicio,@NombreS,@Precio,@SubTotal)"
                    End If
                Else
                    Cantidad = row.Cells(4).Value
                    If VSiexisteR >= Val(txtfactura.Text) Then
                        consulta = "insert into VTDetalleFactura(Serie,NoFactura,CodProducto,Cantidad,CodServicio,NombreS,Precio,SubTotal) values  ('" & "PR" & "','" & VSiexisteR & "',@CodProducto,@Cantidad,@CodServicio,@NombreS,@Precio,@SubTotal)"
                    Else
                        consulta = "insert into VTDetalleFactura(Serie,NoFactura,CodProducto,Cantidad,CodServicio,NombreS,Precio,SubTotal) values  ('" & "PR" & "','" & Val(txtfactura.Text) & "',@CodProducto,@Cantidad,@CodServicio,@NombreS,@Precio,@SubTotal)"
                    End If
                End If
                Dim cmd As New SqlCommand(cn)
                Dim conex As New SqlConnection(cn)
                ' A failing row shows its error and the loop goes on to the next row, so the rows
                ' before and after it are still inserted.
                Try
                    cmd = New SqlCommand(consulta, conex)
                    cmd.Parameters.AddWithValue("@CodProducto", Convert.ToString(row.Cells(3).Value))
                    cmd.Parameters.AddWithValue("@Cantidad", Trim(Cantidad))
                    cmd.Parameters.AddWithValue("@CodServicio", Convert.ToString(row.Cells(5).Value))
                    cmd.Parameters.AddWithValue("@NombreS", Convert.ToString(row.Cells(6).Value))
                    cmd.Parameters.AddWithValue("@Precio", Convert.ToString(row.Cells(7).Value))
                    cmd.Parameters.AddWithValue("@SubTotal", Convert.ToString(row.Cells(13).Value))
                    cmd.Connection.Open()
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("query: " & vbCrLf & ex.Message)
                Finally
                    cmd.Connection.Close()
                End Try
            End If
        Next
    End Sub
    Private Sub dgvFacturacion_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvFacturacion.KeyDown
        ' Enter moves editing to the quantity cell of the row after ItemServicio, only if that row
        ' exists: with ItemServicio 2 and RowCount 4, row 3 is edited. KeyPress below does the
        ' same thing.
        If e.KeyCode = Keys.Enter And ItemServicio + 1 < dgvFacturacion.RowCount Then
            dgvFacturacion.CurrentCell = dgvFacturacion.Rows(ItemServicio + 1).Cells(4)
            dgvFacturacion.BeginEdit(True)
        End If
    End Sub
    Public Sub Calular_Subtotal()
        ' Sums column 13 of every row and writes each DBNull cell back as 0. It then sets the
        ' gross amount, the amount minus txtDescuento, and the total according to cbimpuesto.
        ' Example: subtotals 100 and 200 give 300; a discount of 30 gives 270; "Grabado" adds
        ' 40.50 for a total of 310.50.
        Dim totale As Decimal = Nothing
        Dim Col As Integer = 13
        For Each Row As DataGridViewRow In dgvFacturacion.Rows
            If Row.Cells(Col).Value Is DBNull.Value Then Row.Cells(Col).Value = 0
            totale += Val(Row.Cells(Col).Value)
        Next
        txtMonto.Text = Format(CDec(totale.ToString), " #,##0.00")
        txtstotal.Text = Format(CDec(totale.ToString) - CDec(txtDescuento.Text), " #,##0.00")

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
    Private Sub dgvFacturacion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgvFacturacion.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) And ItemServicio + 1 < dgvFacturacion.RowCount Then
            dgvFacturacion.CurrentCell = dgvFacturacion.Rows(ItemServicio + 1).Cells(4)
            dgvFacturacion.BeginEdit(True)
        End If
    End Sub

    ''' <summary>
    ''' Works on Capturarrow, the row recorded by the last grid click, not on ItemServicio.
    ''' </summary>
    Public Sub asignar_Subtotal()
        If txtSubTotal.Text <> "" Then
            VAsignarSubtotal = 1

            Dim VSubtotal As String = CStr(CDbl(txtSubTotal.Text))

            Capturarrow.Cells(13).Value = CDbl(txtSubTotal.Text)
            VAsignarSubtotal = 1
            VAsignarSubtotal = 1
            ' With a quantity present, the price is derived from the typed subtotal: 300 over a
            ' quantity of 4 gives 75.
            If Capturarrow.Cells(4).Value IsNot DBNull.Value Then Capturarrow.Cells(7).Value = CDbl(txtSubTotal.Text) / Capturarrow.Cells(4).Value
            Calular_Subtotal()

        End If
    End Sub
    Private Sub dgvFacturacion_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvFacturacion.EditingControlShowing

        ' The editing control is reused, so the handler is removed before it is added. This keeps
        ' it attached once. Removing a handler that was never added does nothing.
        Dim tb As TextBox = CType(e.Control, TextBox)
        RemoveHandler tb.KeyPress, AddressOf validar_Keypress
        AddHandler tb.KeyPress, AddressOf validar_Keypress

        Dim cantidadR As String = dgvFacturacion.Rows.Count.ToString
    End Sub
    Private Sub validar_Keypress(ByVal sender As Object, ByVal e As KeyPressEventArgs)

        Dim ic As Integer

        ic = Me.dgvFacturacion.CurrentCell.ColumnIndex

        If ic = 6 Then
            Dim rowProducto As DataGridViewRow
            rowProducto = Me.dgvFacturacion.CurrentRow

        End If


        ' Columns 7 and 13 accept digits, comma, dot and backspace. Column 5 rejects every key.
        ' Columns 3, 4 and 8 accept digits, backspace and a dot. Other columns are not filtered.
        ' Setting KeyChar to Chr(0) discards the key.
        If (ic = 3 Or ic = 7 Or ic = 8 Or ic = 4 Or ic = 13 Or ic = 5) Then

            Dim letra As Char = e.KeyChar
            If (ic = 7) Then
                ' These flags are set on any key in the price column, rejected keys included.
                ' CellEndEdit then runs EDICION in price-to-subtotal mode.
                VIsPrecio = 1
                VIsEditarPS = 1
                VIsActualizarMG = 1
                If InStr(1, "0123456789,." & Chr(8), e.KeyChar) = 0 Then
                    e.KeyChar = Chr(0)
                End If

            ElseIf (ic = 5) Then
                e.KeyChar = Chr(0)
            ElseIf (ic = 13) Then
                ' Marks a subtotal edit, so EDICION derives the price from the subtotal instead.
                VIsSubTotal = 1
                VIsEditarPS = 1
                VIsActualizarMG = 1
                If InStr(1, "0123456789,." & Chr(8), e.KeyChar) = 0 Then
                    e.KeyChar = Chr(0)
                End If


            Else
                If e.KeyChar = "." Then
                    Exit Sub
                End If

                If Char.IsNumber(letra) = False And AscW(letra) <> 8 Then
                    e.KeyChar = Chr(0)
                Else
                End If


            End If

        Else
        End If
    End Sub
    Private Sub dgvFacturacion_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgvFacturacion.RowsRemoved
        ' Mono clears the rows, and so raises this, while it disposes the closed form.
        If Me.Disposing Then Exit Sub
        ' Keeps the totals in step after a row leaves the grid.
        Calular_Subtotal()
    End Sub
    Private Sub cbdiasF_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbdiasF.SelectedIndexChanged
        ' The due date is the document date plus the number of days chosen: 30 days from the 1st
        ' of a 31-day month falls on the 31st. The combo text must parse as an integer.
        dtpvencimiento.Value = dtpfecha.Value.AddDays(CInt(cbdiasF.Text))
    End Sub

    Private Sub txtcodC_GotFocus(sender As Object, e As EventArgs) Handles txtcodC.GotFocus
        ' Focus is passed straight on to cbproducto, so txtcodC cannot be typed into.
        cbproducto.Focus()
    End Sub

    Private Sub txtTC_TextChanged(sender As Object, e As EventArgs) Handles txtTC.TextChanged
        ' Any text in txtTC switches the amount labels to dollars; clearing it switches them back
        ' to córdobas.
        If txtTC.Text <> "" Then
            gbmontos.Text = "Montos USD $"
            LMontos.Text = "MONTOS EN DOLARES"
        Else
            gbmontos.Text = "Montos C$"
            LMontos.Text = "MONTOS EN CORDOBAS"
        End If

    End Sub

    Private Sub txtPDesc_TextChanged(sender As Object, e As EventArgs) Handles txtPDesc.TextChanged
        If txtPDesc.Text <> "" And txtMonto.Text <> "" Then
            ' The discount is a percentage of the gross amount: 300 at 10 percent gives 30,
            ' leaving 270. With either box empty, the discount is 0.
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

        ' Repeats the tax branch of Calular_Subtotal against the new discounted amount, so a
        ' change to the tax rules has to be made in both places.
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

    Public Sub verificar_Seguridad()
        Dim cmd As New SqlCommand(cn)
        Dim conex As New SqlConnection(cn)
        Try
            ' MAX returns one row even when no permission row matches, and its NULL turns into an
            ' empty string. That case is stored as 1, and callers grant access only on 0. The
            ' scalar query runs a second time to read the value.
            cmd = New SqlCommand("SELECT max(Estado) FROM STNivelSeguridad where IdUsuario = @IdUsuario and IdInterfazRegistro='" & IDIRegistroVT & "'", conex)
            cmd.Parameters.AddWithValue("@IdUsuario", Trim(IDUser))
            cmd.Connection.Open()
            If String.IsNullOrEmpty(cmd.ExecuteScalar().ToString) = True Then
                VFrmEstadoVT = 1
            Else
                VFrmEstadoVT = cmd.ExecuteScalar().ToString
            End If

        Catch ex As Exception
            ' A failed check refuses, as in FrmrProforma, rather than keep an earlier grant.
            VFrmEstadoVT = 1
            MsgBox("query: " & vbCrLf & ex.Message)
        Finally
            cmd.Connection.Close()
        End Try
    End Sub

    Private Sub btnncliente_Click(sender As Object, e As EventArgs) Handles btnncliente.Click
        ' The interface id must be set before verificar_Seguridad runs, because the query filters
        ' on it.
        IDIRegistroVT = 18
        verificar_Seguridad()
        If VFrmEstadoVT = 0 Then
            FrmEstadoC = 0
            FrmRClientes.Show()
            FrmRClientes.Focus()
        Else
            MsgBox("Acceso Restringido", MsgBoxStyle.Information, "LANVELIA")
        End If

    End Sub
    Private Sub ListVServicios_DoubleClick(sender As Object, e As EventArgs) Handles ListVServicios.DoubleClick
        ' Needs a selected item; the code from its first column goes into column 3 of row
        ' ItemServicio.
        VCodServicio = Trim(ListVServicios.SelectedItems(0).SubItems(0).Text)
        Me.dgvFacturacion.Rows(ItemServicio).Cells(3).Value = VCodServicio
    End Sub

    Private Sub dgvFacturacion_DoubleClick(sender As Object, e As EventArgs) Handles dgvFacturacion.DoubleClick
        If dgvFacturacion.RowCount > 0 Then

            Dim msgEliminar As String
            msgEliminar = MsgBox("Desea eliminar este registro", MsgBoxStyle.YesNo)

            ' Choosing No leaves the grid and the database unchanged.
            If msgEliminar = vbYes Then
                ListVServicios.Clear()
                ' The delete must run before RemoveAt. It reads the current row's cell 5, and that
                ' value is gone once the row is removed.
                Eliminar_CProduccionD()
                ' bs, not the grid: Mono's bound grid drops only its own row and leaves the line in the table.
                bs.RemoveAt(ItemServicio)
                Calular_Subtotal()
                ListVServicios.Clear()


            Else

                Exit Sub

            End If
        End If
    End Sub
    Public Sub Eliminar_CProduccionD()
        Dim cmd As New SqlCommand(cn)
        Dim conex As New SqlConnection(cn)
        Try
            Dim row As DataGridViewRow
            row = Me.dgvFacturacion.CurrentRow

            ' Deletes the production lines for the invoice number as typed in txtfactura and for
            ' the service code in cell 5 of the current row. All lines matching that pair are
            ' removed.
            cmd = New SqlCommand("delete from VTCProduccion WHERE NoFactura=@NoFactura and CodServicio=@CodServicio", conex)
            cmd.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
            cmd.Parameters.AddWithValue("@CodServicio", Convert.ToString(row.Cells(5).Value))
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()

            If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
        Catch ex As Exception
            MsgBox("query: " & vbCrLf & ex.Message)
        Finally
            cmd.Connection.Close()
        End Try
    End Sub
    Private Sub dgvFacturacion_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvFacturacion.CellEndEdit

        ' EDICION runs only after a keystroke in column 7 or 13 set a flag. Other edits do not
        ' recalculate the row.
        If VIsPrecio = 1 Or VIsSubTotal = 1 Then
            EDICION()
        End If

    End Sub

    Public Sub EDICION()
        ' A row with no quantity is left as it is. Otherwise its serie and invoice number are
        ' filled in, and that invoice number later lets Guardar_Detalle save the row.
        If dgvFacturacion.Rows(ItemServicio).Cells(4).Value Is System.DBNull.Value = True Then
        Else
            dgvFacturacion.Rows(ItemServicio).Cells(0).Value = Trim(cbserie.Text)
            dgvFacturacion.Rows(ItemServicio).Cells(1).Value = Trim(txtfactura.Text)

            If VIsPrecio = 1 Then
                If dgvFacturacion.Rows(ItemServicio).Cells(7).Value Is System.DBNull.Value = True Then
                Else
                    ' A price edit sets subtotal = price × quantity, e.g. 75 × 4 = 300. All the
                    ' cells are those of row ItemServicio.
                    dgvFacturacion.Rows(ItemServicio).Cells(13).Value = dgvFacturacion.Rows(ItemServicio).Cells(7).Value * dgvFacturacion.Rows(ItemServicio).Cells(4).Value
                    VIsPrecio = 0
                End If
            End If

            If VIsSubTotal = 1 Then
                ' A subtotal edit derives the price: 300 over a quantity of 4 gives 75. Each flag
                ' is cleared only when its source cell has a value.
                If dgvFacturacion.Rows(ItemServicio).Cells(13).Value Is System.DBNull.Value = True Then
                Else
                    dgvFacturacion.Rows(ItemServicio).Cells(7).Value = dgvFacturacion.Rows(ItemServicio).Cells(13).Value / dgvFacturacion.Rows(ItemServicio).Cells(4).Value
                    VIsSubTotal = 0
                End If
            End If

            If dgvFacturacion.Rows(ItemServicio).Cells(7).Value Is System.DBNull.Value = True Then
            Else
                If dgvFacturacion.Rows(ItemServicio).Cells(13).Value Is System.DBNull.Value = True Then
                    If dgvFacturacion.Rows(ItemServicio).Cells(7).Value Is System.DBNull.Value = True Then
                        Exit Sub
                    End If
                Else

                    ' The margin is the line subtotal over total costs, as a percentage above 100.
                    ' For example, 300 against costs of 250 gives 20.0000. It is skipped when
                    ' costs are 0.
                    If CDbl(txtTotalCostos.Text) = 0 Then
                    Else
                        Dim Sumar As Double = Val(dgvFacturacion.Rows(ItemServicio).Cells(13).Value)
                        VCapMargen = 0
                        txtMGan.Text = Format((CDbl(dgvFacturacion.Rows(ItemServicio).Cells(13).Value) / CDbl(txtTotalCostos.Text)) * 100 - 100, " #,##0.0000")
                    End If
                End If

                ' Exactly one of cells 10, 11 and 12 receives 15 percent of price times quantity,
                ' chosen by cbimpuesto; the other two are set to 0.
                If cbimpuesto.Text = "Grabado" Then
                    dgvFacturacion.Rows(ItemServicio).Cells(10).Value = dgvFacturacion.Rows(ItemServicio).Cells(7).Value * dgvFacturacion.Rows(ItemServicio).Cells(4).Value * 0.15

                Else
                    dgvFacturacion.Rows(ItemServicio).Cells(10).Value = 0
                End If

                If cbimpuesto.Text = "Exento" Then
                    dgvFacturacion.Rows(ItemServicio).Cells(11).Value = dgvFacturacion.Rows(ItemServicio).Cells(7).Value * dgvFacturacion.Rows(ItemServicio).Cells(4).Value * 0.15
                Else
                    dgvFacturacion.Rows(ItemServicio).Cells(11).Value = 0
                End If

                If cbimpuesto.Text = "NGrabado" Then
                    dgvFacturacion.Rows(ItemServicio).Cells(12).Value = dgvFacturacion.Rows(ItemServicio).Cells(7).Value * dgvFacturacion.Rows(ItemServicio).Cells(4).Value * 0.15
                Else
                    dgvFacturacion.Rows(ItemServicio).Cells(12).Value = 0
                End If

                dgvFacturacion.Rows(ItemServicio).Cells(8).Value = 0
                ' Cell 9 takes 0, 1 or 2 depending on which tax box is nonzero. When several are
                ' nonzero, the later check wins.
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
    Private Sub dgvFacturacion_Click(sender As Object, e As EventArgs) Handles dgvFacturacion.Click
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
        If dgvFacturacion.RowCount > 0 Then
            Dim row As DataGridViewRow
            row = Me.dgvFacturacion.CurrentRow

            ' A row with a service code in cell 5 loads its production lines and recalculates
            ' costs. A row without one loads the lines under service code "0" and clears
            ' VCServicio.
            If Not row.Cells(5).Value Is DBNull.Value Then
                VIsClicGrid = 1
                Dim NumeroFila As String = Trim(row.Cells(5).Value)
                VCServicio = Trim(row.Cells(5).Value)
                With dgvCProduccion
                    .AlternatingRowsDefaultCellStyle.BackColor = Color.White
                    .DefaultCellStyle.BackColor = Color.White
                    .DataSource = bs2
                End With
                ' ConsultasItem is assigned before cargar_DataList2 is called. The quotes in both
                ' values are doubled by TextoLiteralSql.
                ConsultasItem = "select * from VTCProduccion where NoFactura ='" & TextoLiteralSql(txtfactura.Text) & "' and CodServicio ='" & TextoLiteralSql(NumeroFila) & "'"
                cargar_DataList2()
                Calular_Costos()
            Else
                VCServicio = ""
                ConsultasItem = "select * from VTCProduccion where NoFactura ='" & TextoLiteralSql(txtfactura.Text) & "' and CodServicio ='0'"
                cargar_DataList2()
            End If

            ' Records the clicked row for asignar_Subtotal.
            Capturarrow = dgvFacturacion.CurrentRow
        End If
    End Sub

    Private Shared Function TextoLiteralSql(ByVal valor As String) As String
        ' Doubles each single quote so the value stays inside a quoted SQL literal: a'b becomes
        ' a''b. Nothing yields an empty string.
        If valor Is Nothing Then Return ""
        Return valor.Replace("'", "''")
    End Function


End Class
