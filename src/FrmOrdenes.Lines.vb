' Handles the line grid of the orders form: it keeps the amount boxes in step with the grid,
' limits what can be typed in each column, and writes the lines to VTDetalleFactura. Typing in the
' price or subtotal column sets the VIsPrecio or VIsSubTotal flags in validar_Keypress, and
' CellEndEdit then calls EDICION. Removing a line, changing the discount percent, or assigning a
' subtotal all recalculate the totals, working from column 13 through the discount to tax and
' total. Each database write opens its own SqlConnection from cn for a single command, so rows are
' saved one at a time and are not grouped into a transaction.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class FrmOrdenes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds each line's cell 18 to Remisionado and sets height to 0 for the row whose IdDetalle is
    ''' in cell 2, so calling it twice adds the quantity twice.
    ''' </summary>
    Public Sub Actualizar_Detalle()
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()

        Dim fila As Integer = 0
        Dim cadena As String = ""

        Dim Item As Integer = 0
        For Each r As DataGridViewRow In dgvFacturacion.Rows
            ' A row with nothing in cell 1, such as the grid's empty new row, is skipped.
            If r.Cells(1).Value IsNot Nothing Then
                Dim VLStock_Result = ""
                cadena = "Update VTDetalleFactura set height=0,Remisionado=Remisionado+@Remisionado where IdDetalle=@IdDetalle"

                Dim cmdf As New SqlCommand(cn)
                Dim cnxf As New SqlConnection(cn)
                Try
                    cmdf = New SqlCommand(cadena, cnxf)
                    ' Joining with "" sends every value as a string, with Nothing becoming empty
                    ' text, and SQL Server converts it to the column's type.
                    cmdf.Parameters.AddWithValue("@Remisionado", "" & r.Cells(18).Value)
                    cmdf.Parameters.AddWithValue("@IdDetalle", "" & r.Cells(2).Value)
                    'Abrir cn
                    cmdf.Connection.Open()
                    'Ejecutar consulta
                    cmdf.ExecuteNonQuery()

                Catch ex As Exception
                    ' A failing row only shows a message and the loop moves on, so rows already
                    ' updated stay updated.
                    MsgBox("query: " & vbCrLf & ex.Message)
                Finally
                    cmdf.Connection.Close()
                End Try

            End If
        Next r
    End Sub
    ''' <summary>
    ''' Inserts one VTDetalleFactura row per filled grid line under the document number VLNoDoc. The
    ''' series is "RM" for "OTrabajo" and "RMV" for every other record type.
    ''' </summary>
    Public Sub Guardar_DetalleRM()
        Dim n As String = ""

        If cbTipoRegistro.Text = "OTrabajo" Then
            n = "RM"
        Else
            n = "RMV"
        End If
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()

        Dim fila As Integer = 0
        Dim cadena As String = ""

        Dim Item As Integer = 0
        For Each r As DataGridViewRow In dgvFacturacion.Rows
            If r.Cells(1).Value IsNot Nothing Then
                Dim VLStock_Result = ""
                ' When the quantity in cell 4 is DBNull, the first insert leaves the Cantidad
                ' column out, so the table's own default or NULL applies instead of an empty
                ' string.
                If r.Cells(4).Value Is DBNull.Value Then
                    VLStock_Result = ""
                    cadena = "insert into VTDetalleFactura(Serie,NoFactura,CodProducto,CodServicio,NombreS,Precio,SubTotal,Remisionado) values  (@Serie,@NoFactura,@CodProducto,@CodServicio,@NombreS,@Precio,@SubTotal,@Remisionado)"

                Else
                    VLStock_Result = r.Cells(4).Value
                    cadena = "insert into VTDetalleFactura(Serie,NoFactura,CodProducto,Cantidad,CodServicio,NombreS,Precio,SubTotal,Remisionado) values  (@Serie,@NoFactura,@CodProducto,@Cantidad,@CodServicio,@NombreS,@Precio,@SubTotal,@Remisionado)"

                End If

                Dim cmdf As New SqlCommand(cn)
                Dim cnxf As New SqlConnection(cn)
                Try
                    cmdf = New SqlCommand(cadena, cnxf)
                    cmdf.Parameters.AddWithValue("@Serie", n)
                    cmdf.Parameters.AddWithValue("@NoFactura", "" & VLNoDoc)
                    ' Cells map as 3 product, 5 service, 6 name, 7 price, 13 subtotal and 18
                    ' remitted; a change to the grid's column order must be carried over here.
                    cmdf.Parameters.AddWithValue("@CodProducto", "" & r.Cells(3).Value)
                    cmdf.Parameters.AddWithValue("@Cantidad", "" & Trim(VLStock_Result))
                    cmdf.Parameters.AddWithValue("@CodServicio", "" & r.Cells(5).Value)
                    cmdf.Parameters.AddWithValue("@NombreS", "" & r.Cells(6).Value)
                    cmdf.Parameters.AddWithValue("@Precio", "" & r.Cells(7).Value)
                    cmdf.Parameters.AddWithValue("@SubTotal", "" & r.Cells(13).Value)
                    cmdf.Parameters.AddWithValue("@Remisionado", "" & r.Cells(18).Value)
                    'Abrir cn
                    cmdf.Connection.Open()
                    'Ejecutar consulta
                    cmdf.ExecuteNonQuery()

                Catch ex As Exception
                    MsgBox("query: " & vbCrLf & ex.Message)
                Finally
                    cmdf.Connection.Close()
                End Try

            End If
        Next r
    End Sub
    Private Sub dgvFacturacion_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dgvFacturacion.KeyDown
        If e.KeyCode = Keys.Enter And ItemServicio + 1 < dgvFacturacion.RowCount Then
            ' Enter moves to column 4 of the row after ItemServicio, so ItemServicio must hold the
            ' current row index; on the last row Enter stays where it is.
            dgvFacturacion.CurrentCell = dgvFacturacion.Rows(ItemServicio + 1).Cells(4)
            ' BeginEdit(True) selects the cell's text, so the next keys replace the old value
            ' instead of adding to it.
            dgvFacturacion.BeginEdit(True)
        End If
    End Sub
    ''' <summary>
    ''' Sums column 13 over every row and writes DBNull cells back as 0. Example: lines of 100.00
    ''' and 50.50 give txtMonto " 150.50"; with a discount of 10.50 the subtotal is 140.00, and
    ''' "Grabado" gives 21.00 tax and 161.00 total.
    ''' </summary>
    Public Sub Calular_Subtotal()
        Dim iTotal As Decimal

        Dim col As Integer = 13 'columna donde revisará el valor
        For Each r As DataGridViewRow In dgvFacturacion.Rows
            If r.Cells(col).Value Is DBNull.Value Then r.Cells(col).Value = 0
            iTotal = iTotal + Val(r.Cells(col).Value)
        Next

        txtMonto.Text = Format(CDec(iTotal.ToString), " #,##0.00")
        ' txtDescuento must already hold a number, since CDec fails on empty text; the stored
        ' discount amount is subtracted here, and the percent is not applied again.
        ' Below zero (a discount larger than the lines left) the boxes read " -26.00", which CDec
        ' reads back.
        txtstotal.Text = Format(CDec(iTotal.ToString) - CDec(txtDescuento.Text), " #,##0.00; -#,##0.00")
        ' For "NGrabado" and "Exento" the 15% figure goes to its own box and the total equals the
        ' subtotal. Any other text leaves the tax and total boxes unchanged.
        If cbimpuesto.Text = "Grabado" Then
            txtiva.Text = Format(CDec(txtstotal.Text) * 0.15, " #,##0.00; -#,##0.00")
            txttotal.Text = Format(CDec(txtstotal.Text) + CDec(txtiva.Text), " #,##0.00; -#,##0.00")
        ElseIf cbimpuesto.Text = "NGrabado" Then
            txtivang.Text = Format(CDec(txtstotal.Text) * 0.15, " #,##0.00; -#,##0.00")
            txttotal.Text = Format(CDec(txtstotal.Text), " #,##0.00; -#,##0.00")
        ElseIf cbimpuesto.Text = "Exento" Then
            txtivaex.Text = Format(CDec(txtstotal.Text) * 0.15, " #,##0.00; -#,##0.00")
            txttotal.Text = Format(CDec(txtstotal.Text), " #,##0.00; -#,##0.00")
        End If
    End Sub
    Private Sub dgvFacturacion_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles dgvFacturacion.KeyPress
        If e.KeyChar = Chr(13) And ItemServicio + 1 < dgvFacturacion.RowCount Then
            dgvFacturacion.CurrentCell = dgvFacturacion.Rows(ItemServicio + 1).Cells(4)
            dgvFacturacion.BeginEdit(True)

        End If
    End Sub
    ''' <summary>
    ''' Writes txtSubTotal into cell 13 of Capturarrow and works the unit price back from it.
    ''' Example: 300 over a quantity of 4 puts 75 in cell 7. With an empty box nothing is changed.
    ''' </summary>
    Public Sub asignar_Subtotal()
        If txtSubTotal.Text <> "" Then
            VAsignarSubtotal = 1
            Dim mSubtotal As String = CDbl(txtSubTotal.Text)


            Capturarrow.Cells(13).Value = CDbl(txtSubTotal.Text)
            VAsignarSubtotal = 1
            VAsignarSubtotal = 1
            ' The price is derived only when a quantity is present, and the totals are then
            ' rebuilt from the grid.
            If Capturarrow.Cells(4).Value IsNot DBNull.Value Then Capturarrow.Cells(7).Value = (CDbl(txtSubTotal.Text) / Capturarrow.Cells(4).Value)

            Calular_Subtotal()
        End If
    End Sub
    ''' <summary>
    ''' The editing control must be a TextBox, because CType throws otherwise. Removing the handler
    ''' before adding it keeps one subscription when the grid reuses the same editing box.
    ''' </summary>
    Private Sub dgvFacturacion_EditingControlShowing(sender As Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvFacturacion.EditingControlShowing
        Dim tb As TextBox = CType(e.Control, TextBox)
        RemoveHandler tb.KeyPress, AddressOf validar_Keypress
        AddHandler tb.KeyPress, AddressOf validar_Keypress

        Dim lNroElementos As String = dgvFacturacion.Rows.Count

        VLContarAlto = 0
        ' Adds up the heights of all rows and picks a font size from that total. Example: 20 rows
        ' of 30 pixels make 600, which falls between 580 and 640 and gives 11.
        For lCont As Integer = 0 To lNroElementos - 1 Step 1
            row = dgvFacturacion.Rows(lCont)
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
            ' At 1505 pixels or more no new rows can be added. Nothing here turns
            ' AllowUserToAddRows back on.
            dgvFacturacion.AllowUserToAddRows = False
            MsgBox("Limite alcanzado en el detalle", vbInformation, "LANVELIA")
        End If

    End Sub

    Private Sub validar_Keypress(sender As Object, e As KeyPressEventArgs)
        Dim intColumna As Integer
        intColumna = dgvFacturacion.CurrentCell.ColumnIndex


        If intColumna = 6 Then

            Dim Boton As DataGridViewRow = dgvFacturacion.CurrentRow
            If VFocusServicio = 0 Then

            End If
        End If


        ' Column 5 takes no typed keys. Columns 7 and 13 take digits, comma, period and backspace
        ' and set the flags that make CellEndEdit run EDICION. Columns 3, 4 and 8 take digits,
        ' backspace and a period.
        If intColumna = 3 Or intColumna = 7 Or intColumna = 8 Or intColumna = 4 Or intColumna = 13 Or intColumna = 5 Then
            VFocusServicio = 0
            Dim caracter As Char = e.KeyChar
            If intColumna = 7 Then
                VIsPrecio = 1
                VIsEditarPS = 1
                VIsActualizarMG = 1
                If InStr(1, "0123456789,." & vbBack, e.KeyChar) = 0 Then e.KeyChar = ""
                Exit Sub
            ElseIf intColumna = 5 Then
                e.KeyChar = ""
                Exit Sub
            ElseIf intColumna = 13 Then
                VIsSubTotal = 1
                VIsEditarPS = 1
                VIsActualizarMG = 1
                If InStr(1, "0123456789,." & vbBack, e.KeyChar) = 0 Then e.KeyChar = ""
                Exit Sub
            Else

                ' A period is let through without the number check, so a decimal point can be
                ' typed in the quantity-type columns.
                If caracter = "." Then Exit Sub

                If Not Char.IsNumber(caracter) And Not caracter = ChrW(Keys.Back) Then

                    e.KeyChar = ""
                    Exit Sub
                Else
                End If
            End If
        Else

        End If
    End Sub
    ''' <summary>
    ''' Keeps the amount boxes equal to the remaining lines whenever rows leave the grid.
    ''' </summary>
    Private Sub dgvFacturacion_RowsRemoved(sender As Object, e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvFacturacion.RowsRemoved
        Calular_Subtotal()
    End Sub

    Private Sub cbdiasF_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbdiasF.SelectedIndexChanged
        ' Due date is dtpfecha plus the number of days shown in cbdiasF. The text must be a whole
        ' number, because CInt throws otherwise.
        dtpvencimiento.Value = dtpfecha.Value.AddDays(CInt(cbdiasF.Text))
    End Sub

    Private Sub txtcodC_GotFocus(sender As Object, e As System.EventArgs) Handles txtcodC.GotFocus
        ' Focus is passed on at once, so txtcodC can't be typed into and the cursor goes to
        ' cbproducto.
        cbproducto.Focus()
    End Sub

    Private Sub txtTC_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtTC.KeyPress
        ' Allows only digits, comma, period and backspace.
        If InStr(1, "0123456789,." & vbBack, e.KeyChar) = 0 Then e.KeyChar = ""
    End Sub

    Private Sub txtTC_TextChanged(sender As Object, e As System.EventArgs) Handles txtTC.TextChanged
        ' Any text in txtTC switches the amount labels to dollars, and clearing it switches them
        ' back to córdobas. The amounts themselves are not converted here.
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
    ''' Turns the percent into an amount of txtMonto. Example: 200.00 at 10 gives a discount of
    ''' 20.00, a subtotal of 180.00, and with "Grabado" 27.00 tax and 207.00 total. If either box is
    ''' empty the discount becomes 0.
    ''' </summary>
    Private Sub txtPDesc_TextChanged(sender As Object, e As System.EventArgs) Handles txtPDesc.TextChanged
        If txtPDesc.Text <> "" And txtMonto.Text <> "" Then
            txtDescuento.Text = Format(CDec(txtMonto.Text) * (CDec(txtPDesc.Text) / 100), " #,##0.00")
            txtstotal.Text = Format(CDec(txtMonto.Text) - CDec(txtDescuento.Text), " #,##0.00")

        Else
            ' The discount box must still hold a number, because Calular_Subtotal reads it with
            ' CDec.
            txtDescuento.Text = 0
            If txtMonto.Text <> "" Then
                txtstotal.Text = Format(CDec(txtMonto.Text), " #,##0.00")
            Else
                txtstotal.Text = Format(0, " #,##0.00")
            End If
        End If

        If cbimpuesto.Text = "Grabado" Then
            txtiva.Text = Format(CDec(txtstotal.Text) * 0.15, " #,##0.00")
            txttotal.Text = Format(CDec(txtstotal.Text) + CDec(txtiva.Text), " #,##0.00")
        ElseIf cbimpuesto.Text = "NGrabado" Then
            txtivang.Text = Format(CDec(txtstotal.Text) * 0.15, " #,##0.00")
            txttotal.Text = Format(CDec(txtstotal.Text), " #,##0.00")
        ElseIf cbimpuesto.Text = "Exento" Then
            txtivaex.Text = Format(CDec(txtstotal.Text) * 0.15, " #,##0.00")
            txttotal.Text = Format(CDec(txtstotal.Text), " #,##0.00")
        End If
    End Sub

    Private Sub btnncliente_Click(sender As System.Object, e As System.EventArgs) Handles btnncliente.Click
        ' Both flags are set before FrmRClientes is shown, so that form is opened with
        ' ISFacturacion at 1 and FrmEstadoC at 0.
        ISFacturacion = 1
        FrmEstadoC = 0
        FrmRClientes.Show()

    End Sub
    Private Sub ListVServicios_DoubleClick(sender As System.Object, e As System.EventArgs) Handles ListFPendientes.DoubleClick
        If ListFPendientes.Items.Count > 0 Then

            Dim VLCodCliente As Integer
            ' txtcliente must hold a whole number, because assigning it to an Integer throws
            ' otherwise. Being an Integer, only digits reach the query text.
            VLCodCliente = Trim(txtcliente.Text)
            FrmECuentasC.Show()
            FrmECuentasC.MdiParent = MDIControl
            Dim consulta As String = ""
            Dim consultain As String = ""
            Dim consultaFact As String = ""

            ' Order types list the client's "Facturacion" entries of type OV; any other type lists
            ' "Remision" entries of type RM or RMS. Status 9 is excluded and the newest entries
            ' come first.
            If cbTipoRegistro.Text = "OVendedores" Or cbTipoRegistro.Text = "OTrabajo" Then

                consulta = "Select * from ECuentasC where CodCliente= '" & VLCodCliente & "' and (TipoR='OV') and estado<>9 and Tipo='Facturacion' order by FechaFactura Desc"

            Else
                consulta = "Select * from ECuentasC where CodCliente= '" & VLCodCliente & "' and (TipoR='RM' or TipoR='RMS') and estado<>9 and Tipo='Remision' order by FechaFactura Desc"

            End If

            consultain = "Select * from CJDReciboCobro"
            consultaFact = "Select * From VTIFactura"
            Dim data As New SqlDataAdapter(consulta, Cnx)
            Dim data1 As New SqlDataAdapter(consultain, Cnx)
            Dim data2 As New SqlDataAdapter(consultaFact, Cnx)
            Dim dataSet1 As New DataSet
            Dim dataSet2 As New DataSet
            Dim dataSet3 As New DataSet
            Dim Queryitem As TextObject
            ' The DataSet table names must match the tables the report and its subreports expect.
            ' The two subreport tables are loaded whole, without a client filter.
            data.Fill(dataSet1, "ECuentasC")
            data1.Fill(dataSet2, "CJDReciboCobro")
            data2.Fill(dataSet3, "VTIFactura")
            Dim reporte As New CRECuentasC
            ' The report's txtEmpresa text object is filled with NEmpresa before the data is
            ' bound.
            Queryitem = reporte.ReportDefinition.ReportObjects("txtEmpresa")
            Queryitem.Text = NEmpresa
            reporte.SetDataSource(dataSet1)
            reporte.Subreports.Item(0).SetDataSource(dataSet2)
            reporte.Subreports.Item(1).SetDataSource(dataSet3)
            reporte.Refresh()

            Mostrar_Reporte(FrmECuentasC.CRVResumenDC, reporte)
            FrmECuentasC.CRVResumenDC.Zoom(80)
            ' The window title follows the same split between orders and remissions used by the
            ' query.
            If cbTipoRegistro.Text = "OVendedores" Or cbTipoRegistro.Text = "OTrabajo" Then
                FrmECuentasC.Text = "Estados de Cuentas Ordenes"
            Else
                FrmECuentasC.Text = "Estados de Cuentas Remisiones"
            End If

        End If
    End Sub
    Private Sub dgvFacturacion_DoubleClick(sender As System.Object, e As System.EventArgs) Handles dgvFacturacion.DoubleClick
        ' Runs only while the grid has rows, and asks for confirmation before anything is deleted.
        If dgvFacturacion.RowCount > 0 Then

            Dim result As String = MsgBox("Desea eliminar este registro", MsgBoxStyle.YesNo)
            If result = MsgBoxResult.Yes Then
                Call Eliminar_CProduccionD()
                ' Eliminar_CProduccionD deletes by CurrentRow while this removes the row at
                ' ItemServicio, so both must point to the same row. The line leaves the bound table
                ' (Mono's grid would drop only its own row and show the next line's data in it).
                bs.RemoveAt(ItemServicio)
                ' Rebuilds the amount boxes so they leave out the removed line.
                Calular_Subtotal()

            Else
                Exit Sub
            End If


        End If
    End Sub
    ''' <summary>
    ''' Uses txtfactura.Text as the document number and the service code in cell 5 of the current
    ''' row.
    ''' </summary>
    Public Sub Eliminar_CProduccionD()
        Dim cmdf As New SqlCommand(cn)
        Dim cnxf As New SqlConnection(cn)
        Try
            Dim fila As DataGridViewRow = dgvFacturacion.CurrentRow
            ' Removes every production entry for this document and the line's service code.
            cmdf = New SqlCommand("delete from VTCProduccion WHERE NoFactura=@NoFactura and CodServicio=@CodServicio", cnxf)
            cmdf.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
            cmdf.Parameters.AddWithValue("@CodServicio", "" & fila.Cells(5).Value)
            'Abrir cn
            cmdf.Connection.Open()
            'Ejecutar consulta
            cmdf.ExecuteNonQuery()
            If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
        Catch ex As Exception
            ' Errors are caught here, so the caller still removes the grid line after a failed
            ' delete.
            MsgBox("query: " & vbCrLf & ex.Message)
        Finally
            cmdf.Connection.Close()
        End Try
    End Sub
    Private Sub dgvFacturacion_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFacturacion.CellEndEdit
        ' Runs EDICION only after a key was typed in the price or subtotal column, since
        ' validar_Keypress sets these flags.
        If VIsPrecio = 1 Or VIsSubTotal = 1 Then
            Call EDICION()
        End If

    End Sub

End Class
