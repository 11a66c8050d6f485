' Handles the invoice detail grid of FrmDigital: it writes grid lines to VTDetalleFactura, keeps
' the amount, discount, tax and total boxes in step with column 13 of the grid, and filters keys
' typed in the grid editor and in the exchange-rate box. Typing in the grid runs through
' validar_Keypress, which raises shared flags, to CellEndEdit, which calls EDICION only when
' VIsPrecio or VIsSubTotal is 1. asignar_Subtotal, row removal and line deletion recompute the
' totals through Calular_Subtotal. The write routines open a separate connection from the
' connection string cn for each grid row, close it in Finally, and report each failure in a
' message box before going on to the next row. A double-click on the pending list builds a
' statement-of-account report in FrmECuentasC from three queries.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class FrmDigital
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For each grid line with a value in cell 1, adds cell 18 to the stored Remisionado of the
    ''' detail whose IdDetalle is in cell 2, and sets its height to 0. The addition happens in SQL,
    ''' so running this twice over the same grid adds the quantity twice. Example: Remisionado 5 in
    ''' the table and 3 in cell 18 gives 8.
    ''' </summary>
    Public Sub Actualizar_Detalle()
        If CnxSql.State = ConnectionState.Open Then
            CnxSql.Close()
        End If
        Dim Contador As Integer = 0
        Dim Query As String = ""
        Dim i As Integer = 0
        For Each row As DataGridViewRow In dgvFacturacion.Rows
            ' Only a cell that is Nothing skips the row; a DBNull cell is not Nothing, so that row
            ' is still written.
            If row.Cells(1).Value IsNot Nothing Then
                Dim VLNParte As String = ""
                Query = "Update VTDetalleFactura set height=0,Remisionado=Remisionado+@Remisionado where IdDetalle=@IdDetalle"

                Dim cmd As New SqlCommand(cn)
                Dim cn2 As New SqlConnection(cn)
                Try
                    cmd = New SqlCommand(Query, cn2)
                    ' Appending "" turns a Nothing cell into an empty string, so the parameter is
                    ' always sent as text.
                    cmd.Parameters.AddWithValue("@Remisionado", row.Cells(18).Value & "")
                    cmd.Parameters.AddWithValue("@IdDetalle", row.Cells(2).Value & "")
                    ' Each row opens its own connection here, and Finally closes it even when the
                    ' update fails; a failing row shows its message and the loop moves on.
                    cmd.Connection.Open()
                    cmd.ExecuteNonQuery()
                Catch SqlEx As Exception
                    MsgBox("query: " & vbCrLf & SqlEx.Message)
                Finally
                    cmd.Connection.Close()
                End Try
            End If
        Next
    End Sub
    ''' <summary>
    ''' Inserts each grid line that has a value in cell 1 as a VTDetalleFactura row under invoice
    ''' number VLNoDoc. The series is "RM" when cbTipoRegistro is "OTrabajo" and "RMV" for any other
    ''' type. Cells map as 3 product, 4 quantity, 5 service, 6 name, 7 price, 13 subtotal and 18
    ''' remitted.
    ''' </summary>
    Public Sub Guardar_DetalleRM()
        Dim U As String = ""
        If cbTipoRegistro.Text = "OTrabajo" Then
            U = "RM"
        Else
            U = "RMV"
        End If


        If CnxSql.State = ConnectionState.Open Then
            CnxSql.Close()
        End If
        Dim Contador As Integer = 0
        Dim Query As String = ""
        Dim i As Integer = 0
        For Each row As DataGridViewRow In dgvFacturacion.Rows
            If row.Cells(1).Value IsNot Nothing Then
                Dim VLNParte As String = ""
                ' A DBNull quantity selects the statement without Cantidad, so no quantity is
                ' written. @Cantidad is still added below, but that statement text does not use
                ' it.
                If row.Cells(4).Value Is System.DBNull.Value Then
                    VLNParte = ""
                    Query = "insert into VTDetalleFactura(Serie,NoFactura,CodProducto,CodServicio,NombreS,Precio,SubTotal,Remisionado) values  (@Serie,@NoFactura,@CodProducto,@CodServicio,@NombreS,@Precio,@SubTotal,@Remisionado)"
                Else
                    VLNParte = row.Cells(4).Value
                    Query = "insert into VTDetalleFactura(Serie,NoFactura,CodProducto,Cantidad,CodServicio,NombreS,Precio,SubTotal,Remisionado) values  (@Serie,@NoFactura,@CodProducto,@Cantidad,@CodServicio,@NombreS,@Precio,@SubTotal,@Remisionado)"
                End If

                Dim cmd As New SqlCommand(cn)
                Dim cn2 As New SqlConnection(cn)
                Try

                    cmd = New SqlCommand(Query, cn2)
                    cmd.Parameters.AddWithValue("@Serie", U)
                    cmd.Parameters.AddWithValue("@NoFactura", VLNoDoc & "")
                    cmd.Parameters.AddWithValue("@CodProducto", row.Cells(3).Value & "")
                    ' The quantity is sent as trimmed text, for example " 4 " becomes "4".
                    cmd.Parameters.AddWithValue("@Cantidad", Trim(VLNParte))
                    cmd.Parameters.AddWithValue("@CodServicio", row.Cells(5).Value & "")
                    cmd.Parameters.AddWithValue("@NombreS", row.Cells(6).Value & "")
                    cmd.Parameters.AddWithValue("@Precio", row.Cells(7).Value & "")
                    cmd.Parameters.AddWithValue("@SubTotal", row.Cells(13).Value & "")
                    cmd.Parameters.AddWithValue("@Remisionado", row.Cells(18).Value & "")
                    cmd.Connection.Open()
                    cmd.ExecuteNonQuery()
                Catch SqlEx As Exception
                    MsgBox("query: " & vbCrLf & SqlEx.Message)
                Finally
                    cmd.Connection.Close()
                End Try
            End If

        Next

    End Sub

    Private Sub dgvFacturacion_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvFacturacion.KeyDown
        ' Enter moves editing to the quantity cell (index 4) of the row after ItemServicio and
        ' selects its content, but only while that row exists. Example: with ItemServicio 2 and
        ' five rows the cursor goes to row 3; with ItemServicio 4 nothing happens.
        If e.KeyCode = Keys.Enter And ItemServicio + 1 < dgvFacturacion.RowCount Then
            dgvFacturacion.CurrentCell = dgvFacturacion.Rows(ItemServicio + 1).Cells(4)
            dgvFacturacion.BeginEdit(True)
        End If
    End Sub

    Public Sub Calular_Subtotal()
        Dim VTot As Decimal
        Dim J As Integer
        J = 13
        For Each fila As DataGridViewRow In dgvFacturacion.Rows
            ' A DBNull subtotal is written back into the grid as 0 before it is added.
            If fila.Cells(J).Value Is System.DBNull.Value Then
                fila.Cells(J).Value = 0
            End If
            VTot = VTot + Val(fila.Cells(J).Value)
        Next
        txtMonto.Text = Format(CDec(VTot.ToString), " #,##0.00")
        ' txtDescuento must already hold a number; txtPDesc_TextChanged sets it to 0 when no
        ' percentage is entered.
        ' Below zero (a discount larger than the lines left) the boxes read " -26.00", which CDec
        ' reads back.
        txtstotal.Text = Format(CDec(VTot.ToString) - CDec(txtDescuento.Text), " #,##0.00; -#,##0.00")
        If cbimpuesto.Text = "Grabado" Then
            ' The tax is computed from the already rounded subtotal text, and the total adds the
            ' rounded tax text, so txttotal always equals the sum of the two boxes shown.
            txtiva.Text = Format(Convert.ToDouble(CDec(txtstotal.Text)) * 0.15, " #,##0.00; -#,##0.00")
            txttotal.Text = Format(CDec(txtstotal.Text) + CDec(txtiva.Text), " #,##0.00; -#,##0.00")
        ElseIf cbimpuesto.Text = "NGrabado" Then
            txtivang.Text = Format(Convert.ToDouble(CDec(txtstotal.Text)) * 0.15, " #,##0.00; -#,##0.00")
            txttotal.Text = Format(CDec(txtstotal.Text), " #,##0.00; -#,##0.00")
        ElseIf cbimpuesto.Text = "Exento" Then
            txtivaex.Text = Format(Convert.ToDouble(CDec(txtstotal.Text)) * 0.15, " #,##0.00; -#,##0.00")
            txttotal.Text = Format(CDec(txtstotal.Text), " #,##0.00; -#,##0.00")
        End If


    End Sub

    Private Sub dgvFacturacion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgvFacturacion.KeyPress
        If e.KeyChar = Chr(13) And ItemServicio + 1 < dgvFacturacion.RowCount Then
            dgvFacturacion.CurrentCell = dgvFacturacion.Rows(ItemServicio + 1).Cells(4)
            dgvFacturacion.BeginEdit(True)
        End If
    End Sub
    ''' <summary>
    ''' Writes the typed subtotal into cell 13 and derives the unit price from quantity cell 4.
    ''' Example: subtotal 300 with quantity 4 gives price 75. An empty cell 4 leaves the price; a
    ''' filled one must be non-zero.
    ''' </summary>
    Public Sub asignar_Subtotal()
        ' An empty txtSubTotal leaves the grid and the totals untouched.
        If txtSubTotal.Text <> "" Then
            VAsignarSubtotal = 1
            Dim VSubtotal As String = CDbl(txtSubTotal.Text)
            Capturarrow.Cells(13).Value = CDbl(txtSubTotal.Text)
            VAsignarSubtotal = 1
            VAsignarSubtotal = 1
            ' The price cell receives the full quotient without rounding; for example, 100 over
            ' quantity 3 gives 33.333...
            If Capturarrow.Cells(4).Value IsNot DBNull.Value Then Capturarrow.Cells(7).Value = CDbl(txtSubTotal.Text) / Capturarrow.Cells(4).Value
            ' Recalculating after the write makes txtMonto include the new subtotal.
            Calular_Subtotal()
        End If

    End Sub
    ''' <summary>
    ''' Each time a cell editor appears, the key filter is detached and attached again, so the
    ''' reused TextBox carries it only once. The handler then sums the heights of all rows and sets
    ''' the font size VLTFuente, which drops from 12 to 7 as the detail grows. At 1505 pixels or
    ''' more the grid stops offering new rows. Example: 30 rows of 22 pixels total 660, which is
    ''' below 775 and gives size 10.
    ''' </summary>
    Private Sub dgvFacturacion_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvFacturacion.EditingControlShowing
        Dim TxtEditor As TextBox = CType(e.Control, TextBox)
        RemoveHandler TxtEditor.KeyPress, AddressOf validar_Keypress
        AddHandler TxtEditor.KeyPress, AddressOf validar_Keypress
        Dim Conteo As String
        Conteo = dgvFacturacion.Rows.Count
        VLContarAlto = 0

        For k As Integer = 0 To Conteo - 1
            row = dgvFacturacion.Rows(k)
            VLContarAlto = VLContarAlto + row.Height
        Next
        If VLContarAlto < 580 Then
            VLTFuente = 12
        ElseIf VLContarAlto < 640 Then
            VLTFuente = 11
        ElseIf VLContarAlto < 775 Then
            VLTFuente = 10
        ElseIf VLContarAlto < 915 Then
            VLTFuente = 9
        ElseIf VLContarAlto < 1150 Then
            VLTFuente = 8
        ElseIf VLContarAlto < 1505 Then
            VLTFuente = 7
        Else
            ' VLTFuente is not changed in this branch, so it keeps its last value.
            dgvFacturacion.AllowUserToAddRows = False
            MsgBox("Limite alcanzado en el detalle", vbInformation, "LANVELIA")
        End If
    End Sub
    ''' <summary>
    ''' Filters keys typed into the editor for columns 3, 4, 5, 7, 8 and 13; every other column
    ''' accepts any key. Price (7) and subtotal (13) accept digits, comma, dot and backspace. On any
    ''' key there, accepted or not, they raise VIsEditarPS and VIsActualizarMG plus VIsPrecio or
    ''' VIsSubTotal. Column 5 rejects every key. Columns 3, 4 and 8 accept a dot, digits and
    ''' backspace. Every filtered column resets VFocusServicio to 0.
    ''' </summary>
    Private Sub validar_Keypress(sender As Object, e As KeyPressEventArgs)
        Dim Coilindex As Integer
        Coilindex = dgvFacturacion.CurrentCell.ColumnIndex
        If Coilindex = 3 Or Coilindex = 7 Or Coilindex = 8 Or Coilindex = 4 Or Coilindex = 13 Or Coilindex = 5 Then

            VFocusServicio = 0
            Dim key As Char = e.KeyChar
            If Coilindex = 7 Then
                VIsPrecio = 1
                VIsEditarPS = 1
                VIsActualizarMG = 1

                ' InStr returns 0 when the typed character is not in the allowed list; that
                ' character is then replaced in KeyChar, so it does not reach the cell.
                If InStr(1, "0123456789,." + Chr(8), e.KeyChar) = 0 Then
                    e.KeyChar = ""
                End If
                Return
            ElseIf Coilindex = 5 Then
                e.KeyChar = ""
                Return
            ElseIf Coilindex = 13 Then
                VIsSubTotal = 1
                VIsEditarPS = 1
                VIsActualizarMG = 1
                If InStr(1, "0123456789,." + Chr(8), e.KeyChar) = 0 Then
                    e.KeyChar = ""
                End If
                Return
            Else
                If key = "." Then

                Else
                    ' Char.IsNumber also accepts Unicode numeric characters other than 0 to 9.
                    If Not Char.IsNumber(key) And key <> ChrW(Keys.Back) Then
                        e.KeyChar = ""
                    Else

                    End If
                End If

            End If
        Else

        End If
    End Sub

    ''' <summary>
    ''' Any row removal brings the totals back in line with the remaining lines.
    ''' </summary>
    Private Sub dgvFacturacion_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgvFacturacion.RowsRemoved
        Calular_Subtotal()
    End Sub

    Private Sub cbdiasF_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbdiasF.SelectedIndexChanged
        ' The due date is the invoice date plus the chosen number of days. Example: 30 days from
        ' the first of a month lands on the 31st, or on the 1st of the next month when the month
        ' has 30 days.
        dtpvencimiento.Value = dtpfecha.Value.AddDays(CInt(cbdiasF.Text))
    End Sub

    ''' <summary>
    ''' Focus that reaches txtcodC is passed straight on to cbproducto, so tabbing or clicking never
    ''' leaves the cursor in the code box.
    ''' </summary>
    Private Sub txtcodC_GotFocus(sender As Object, e As EventArgs) Handles txtcodC.GotFocus
        cbproducto.Focus()
    End Sub

    ''' <summary>
    ''' The exchange-rate box accepts only digits, comma, dot and backspace.
    ''' </summary>
    Private Sub txtTC_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTC.KeyPress
        If InStr(1, "0123456789,." + Chr(8), e.KeyChar) = 0 Then
            e.KeyChar = ""
        End If
    End Sub

    ''' <summary>
    ''' Any text in the exchange rate switches the amount captions to dollars, and clearing it
    ''' switches them back to cordobas; only the captions change here, not the amounts.
    ''' </summary>
    Private Sub txtTC_TextChanged(sender As Object, e As EventArgs) Handles txtTC.TextChanged
        If txtTC.Text <> "" Then
            gbmontos.Text = "Montos USD $"
            LMontos.Text = "MONTOS EN DOLARES"
            Label42.Text = "MONTOS EN DOLARES"
        Else
            gbmontos.Text = "Montos C$"
            LMontos.Text = "MONTOS EN CORDOBAS"
            Label42.Text = "MONTOS EN CORDOBAS"
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the discount and subtotal from txtMonto and the percentage, then the tax and
    ''' total in the same way as Calular_Subtotal. Example: an amount of 1,000.00 at 10 percent
    ''' gives a discount of 100.00 and a subtotal of 900.00; with "Grabado" the tax is 135.00 and
    ''' the total 1,035.00.
    ''' </summary>
    Private Sub txtPDesc_TextChanged(sender As Object, e As EventArgs) Handles txtPDesc.TextChanged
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

    Private Sub btnncliente_Click(sender As Object, e As EventArgs) Handles btnncliente.Click
        ISFacturacion = 1
        FrmEstadoC = 0
        FrmRClientes.Show()
    End Sub

    ''' <summary>
    ''' Opens the client's statement of account for the type in cbTipoRegistro. ODigital, OContado
    ''' and PCredito select invoices of types OD, OC and PC; any other type selects remissions of
    ''' types RM and RMS. Entries with estado 9 are left out, and the newest come first.
    ''' </summary>
    Private Sub ListVServicios_DoubleClick(sender As Object, e As EventArgs) Handles ListFPendientes.DoubleClick
        If ListFPendientes.Items.Count > 0 Then
            ' txtcliente must hold a whole number; the converted number is then placed in the
            ' query text.
            Dim VLCodigo As Integer = Trim(txtcliente.Text)

            FrmECuentasC.Show()
            FrmECuentasC.MdiParent = MDIControl
            Dim Reporte As CRECuentasC
            Dim ECreporte As TextObject

            Dim Query As String = ""
            Dim Query2 As String = ""
            Dim Query3 As String = ""
            If cbTipoRegistro.Text = "ODigital" Then
                Query = "Select * from ECuentasC where CodCliente= '" & VLCodigo & "' and (TipoR='OD') and estado<>9 and Tipo='Facturacion' order by FechaFactura Desc"
            ElseIf cbTipoRegistro.Text = "OContado" Then
                Query = "Select * from ECuentasC where CodCliente= '" & VLCodigo & "' and (TipoR='OC') and estado<>9 and Tipo='Facturacion' order by FechaFactura Desc"
            ElseIf cbTipoRegistro.Text = "PCredito" Then
                Query = "Select * from ECuentasC where CodCliente= '" & VLCodigo & "' and (TipoR='PC') and estado<>9 and Tipo='Facturacion' order by FechaFactura Desc"
            Else
                Query = "Select * from ECuentasC where CodCliente= '" & VLCodigo & "' and (TipoR='RM' or TipoR='RMS') and estado<>9 and Tipo='Remision' order by FechaFactura Desc"
            End If
            Query2 = "Select * from CJDReciboCobro"
            Query3 = "Select * From VTIFactura"

            Dim Dt As New SqlDataAdapter(Query, Cnx)
            Dim Dt2 As New SqlDataAdapter(Query2, Cnx)
            Dim Dt3 As New SqlDataAdapter(Query3, Cnx)
            Dim DS As New DataSet
            Dim DS2 As New DataSet
            Dim DS3 As New DataSet
            Dt.Fill(DS, "ECuentasC")
            Dt2.Fill(DS2, "CJDReciboCobro")
            Dt3.Fill(DS3, "VTIFactura")
            Reporte = New CRECuentasC
            ' The report text object named txtEmpresa gets NEmpresa before the data is bound.
            ECreporte = Reporte.ReportDefinition.ReportObjects("txtEmpresa")
            ECreporte.Text = NEmpresa
            Reporte.SetDataSource(DS)
            ' Subreport 0 gets the whole CJDReciboCobro table and subreport 1 the whole VTIFactura
            ' table, so the order of the subreports inside CRECuentasC must match these
            ' assignments.
            Reporte.Subreports(0).SetDataSource(DS2)
            Reporte.Subreports(1).SetDataSource(DS3)
            Reporte.Refresh()
            Mostrar_Reporte(FrmECuentasC.CRVResumenDC, Reporte)
            FrmECuentasC.CRVResumenDC.Zoom(80)
            ' "OVendedores" and "OTrabajo" title the window as orders; every other type is titled
            ' as remissions.
            If cbTipoRegistro.Text = "OVendedores" Or cbTipoRegistro.Text = "OTrabajo" Then
                FrmECuentasC.Text = "Estados de Cuentas Ordenes"
            Else
                FrmECuentasC.Text = "Estados de Cuentas Remisiones"
            End If
        End If
    End Sub

    Private Sub dgvFacturacion_DoubleClick(sender As Object, e As EventArgs) Handles dgvFacturacion.DoubleClick
        ' Once the grid has rows, a double-click anywhere on it asks for confirmation before the
        ' line at ItemServicio is removed.
        If dgvFacturacion.RowCount > 0 Then
            Dim respuesta As String
            respuesta = MsgBox("Desea eliminar este registro", MsgBoxStyle.YesNo)
            If respuesta = vbYes Then
                ' The database delete reads CurrentRow, while the grid removal uses ItemServicio.
                ' Both must refer to the same row. The line leaves the bound table (Mono's grid
                ' would drop only its own row and show the next line's data in it).
                Eliminar_CProduccionD()
                bs.RemoveAt(ItemServicio)
                ' Totals are recalculated after the line has left the binding source.
                Calular_Subtotal()
            Else
                Exit Sub
            End If

        End If
    End Sub
    ''' <summary>
    ''' Every production entry that matches is deleted, so two lines with the same service on one
    ''' invoice lose their entries together. A failure is only shown in a message box, and the
    ''' caller still removes the grid line.
    ''' </summary>
    Public Sub Eliminar_CProduccionD()
        Dim cmd As New SqlCommand(cn)
        Dim cn2 As New SqlConnection(cn)
        Try

            Dim row = dgvFacturacion.CurrentRow

            ' The production entry is matched by invoice number and the service code of the
            ' current row.
            cmd = New SqlCommand("delete from VTCProduccion WHERE NoFactura=@NoFactura and CodServicio=@CodServicio", cn2)
            cmd.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
            cmd.Parameters.AddWithValue("@CodServicio", row.Cells(5).Value & "")

            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            If CnxSql.State = ConnectionState.Open Then
                CnxSql.Close()
            End If

        Catch SqlEx As Exception
            MsgBox("query: " & vbCrLf & SqlEx.Message)
        Finally
            cmd.Connection.Close()
        End Try

    End Sub
    Private Sub dgvFacturacion_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvFacturacion.CellEndEdit
        ' EDICION runs only while VIsPrecio or VIsSubTotal is 1; validar_Keypress raises these
        ' flags when keys are typed in the price or subtotal column.
        If VIsPrecio = 1 Or VIsSubTotal = 1 Then
            EDICION()
        Else
            Exit Sub
        End If
    End Sub

End Class
