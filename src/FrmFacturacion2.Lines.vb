' Builds invoice lines on this form in two places. btnagregar_Click adds the selected product to
' ListViewDfactura. It takes one of three prices chosen by radio button, converts dollar-priced
' items with the typed exchange rate, and adds 15% tax columns. The dgvFacturacion grid holds the
' editable detail. Its events filter keystrokes, cap the grid height, number rows that have a
' quantity into column 5, and rebuild the totals through Calular_Subtotal. Guardar_Detalle inserts
' every grid row into VTDetalleFactura. asignar_Subtotal and the CellValueChanged handler share
' the VAsignarSubtotal flag, so a subtotal written by code skips the numbering once.
Imports MySql.Data.MySqlClient.MySqlConnection
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Drawing.Graphics
Imports System.Math

Partial Public Class FrmFacturacion2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks for a selected product, an exchange rate when one is needed, a price type, and a name
    ''' and quantity. Then it appends one list row: code, name, quantity, unit price, subtotal,
    ''' product column 5, three 15% tax columns and a closing 0. Example: quantity 3, price 10.00
    ''' and rate 36.50 on a dollar item give unit 365.00 and subtotal 1095.00.
    ''' </summary>
    Private Sub btnagregar_Click(sender As Object, e As EventArgs) Handles btnagregar.Click
        Dim NewLine As New ListViewItem
        Dim LimpiarSum As Decimal
        Dim Subtotal As Decimal
        LimpiarSum = 0
        Subtotal = 0
        If cbproducto.SelectedItem IsNot Nothing Then
            If txtTC.Text = "" Then
                ' The exchange rate is demanded only when the box is empty and visible and column
                ' 6 of the product row holds the dollar marker, spacing included.
                If Trim(cbproducto.SelectedItem(6)) = "USD    $" And txtTC.Visible = True Then
                    MsgBox("Favor digitar Tasa de Cambio", MsgBoxStyle.Information, "SAIS")
                    txtTC.Focus()
                    Exit Sub
                End If
            End If
            If RadioButton1.Checked = True Or RadioButton2.Checked = True Or RadioButton3.Checked = True Then
                If cbproducto.Text <> "" And txtcantidad.Text <> "" Then

                    ' The product code becomes both the row text and its Tag, so later code can
                    ' read it from either.
                    NewLine = ListViewDfactura.Items.Add(cbproducto.SelectedItem(0))
                    NewLine.Tag = cbproducto.SelectedItem(0)
                    NewLine.SubItems.Add(cbproducto.Text)
                    NewLine.SubItems.Add(txtcantidad.Text)
                    If RadioButton1.Checked = True Then

                        If Trim(cbproducto.SelectedItem(6)) = "USD    $" Then
                            Dim NewNPrecio1 As Decimal
                            ' The unit price is converted to local currency and rounded to two
                            ' decimals through Format before it goes back to Decimal.
                            NewNPrecio1 = CDec(Format(CDec(txtprecio1.Text) * CDec(txtTC.Text), " #,##0.00"))
                            NewLine.SubItems.Add(NewNPrecio1)

                            ' The subtotal multiplies the unconverted price by quantity and rate
                            ' in one step, so it is rounded once and not from the already-rounded
                            ' unit price.
                            Subtotal = CDec(Format(CDec(txtcantidad.Text) * CDec(txtprecio1.Text) * CDec(txtTC.Text), "#,##0.00"))

                        Else
                            NewLine.SubItems.Add(txtprecio1.Text)
                            Subtotal = CDec(Format(CDec(txtcantidad.Text) * CDec(txtprecio1.Text), "#,##0.00"))
                        End If
                    ElseIf RadioButton2.Checked = True Then

                        If Trim(cbproducto.SelectedItem(6)) = "USD    $" Then
                            Dim NewNPrecio2 As Decimal
                            NewNPrecio2 = CDec(Format(CDec(txtprecio2.Text) * CDec(txtTC.Text), " #,##0.00"))
                            NewLine.SubItems.Add(NewNPrecio2)
                            Subtotal = CDec(Format(CDec(txtcantidad.Text) * CDec(txtprecio2.Text) * CDec(txtTC.Text), "#,##0.00"))

                        Else

                            NewLine.SubItems.Add(txtprecio2.Text)
                            Subtotal = CDec(Format(CDec(txtcantidad.Text) * CDec(txtprecio2.Text), "#,##0.00"))
                        End If
                    ElseIf RadioButton3.Checked = True Then

                        If Trim(cbproducto.SelectedItem(6)) = "USD    $" Then
                            Dim NewNPrecio3 As Decimal
                            NewNPrecio3 = CDec(Format(CDec(txtprecio3.Text) * CDec(txtTC.Text), " #,##0.00"))
                            NewLine.SubItems.Add(NewNPrecio3)
                            Subtotal = CDec(Format(CDec(txtcantidad.Text) * CDec(txtprecio3.Text) * CDec(txtTC.Text), "#,##0.00"))

                        Else
                            NewLine.SubItems.Add(txtprecio3.Text)
                            Subtotal = CDec(Format(CDec(txtcantidad.Text) * CDec(txtprecio3.Text), "#,##0.00"))
                        End If
                    End If
                    NewLine.SubItems.Add(Subtotal)

                    NewLine.SubItems.Add(cbproducto.SelectedItem(5))
                    ' First tax column: 15% of the subtotal only when the invoice is "Grabado" and
                    ' product column 5 is 0; otherwise 0.
                    If cbimpuesto.Text = "Grabado" And cbproducto.SelectedItem(5) = 0 Then
                        NewLine.SubItems.Add(Subtotal * 0.15)
                        LimpiarSum = Subtotal * 0.15
                    Else
                        NewLine.SubItems.Add(0)

                    End If
                    ' Second tax column depends only on product column 5 being 2, whatever the
                    ' invoice tax mode.
                    If cbproducto.SelectedItem(5) = 2 Then
                        NewLine.SubItems.Add(Subtotal * 0.15)

                    Else
                        NewLine.SubItems.Add(0)

                    End If
                    ' Third tax column is filled for an "Exonerado" invoice regardless of the
                    ' product.
                    If cbimpuesto.Text = "Exonerado" Then
                        NewLine.SubItems.Add(Subtotal * 0.15)

                    Else
                        NewLine.SubItems.Add(0)

                    End If
                    NewLine.SubItems.Add(0)
                    ' Clearing the inputs before Calculos leaves the form ready for the next
                    ' product.
                    cbproducto.Text = ""
                    txtcantidad.Text = ""
                    txtprecio1.Text = ""
                    txtprecio2.Text = ""
                    txtprecio3.Text = ""
                    Calculos()
                    cbproducto.Focus()
                Else
                    MsgBox("Faltan Campos Requeridos")
                    txtcantidad.Focus()
                End If
            Else
                MsgBox("Favor seleccionar un tipo de Precio", MsgBoxStyle.Information, "SAIS")
            End If
        Else
            MsgBox("El Servicio a Agregar no Existe", MsgBoxStyle.Information, "SAIS")
        End If
    End Sub
    ''' <summary>
    ''' Copies the code from column 0 of the selected product row into the code box.
    ''' </summary>
    Private Sub cbproducto_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbproducto.SelectedIndexChanged
        txtcodC.Text = cbproducto.SelectedItem(0)
    End Sub
    ''' <summary>
    ''' Reloads the client list each time the combo gains focus. Registration type "Facturacion"
    ''' lists only active clients with Tipo 'Facturacion', and "Remisiones Servicios" lists Tipo
    ''' 'Remision'. Any other type leaves the list as it was.
    ''' </summary>
    Private Sub cbcliente_GotFocus(sender As Object, e As EventArgs) Handles cbcliente.GotFocus
        If cbTipoRegistro.Text = "Facturacion" Then
            cargar_combobox(cbcliente, "select (Nombres + ' '  + case when Apellidos is null then '' else Apellidos end) as Cliente,CodCliente,CodCuenta,NRuc from CCClientes where Estado=0 and Tipo='Facturacion' ORDER BY CodCliente DESC", "Cliente", "CodCliente")
        ElseIf cbTipoRegistro.Text = "Remisiones Servicios" Then
            cargar_combobox(cbcliente, "select (Nombres + ' '  + case when Apellidos is null then '' else Apellidos end) as Cliente,CodCliente,CodCuenta,NRuc from CCClientes where Estado=0 and Tipo='Remision' ORDER BY CodCliente DESC", "Cliente", "CodCliente")
        End If
    End Sub
    Private Sub cbcliente_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbcliente.SelectedIndexChanged
        If cbcliente.Text <> "" Then
            ' Indexes 1 and 3 follow the select list order used in cbcliente_GotFocus: CodCliente
            ' and NRuc.
            txtcliente.Text = Trim(cbcliente.SelectedItem(1))
            txtRuc.Text = Trim(cbcliente.SelectedItem(3))
        End If
    End Sub
    Private Sub cbcliente_TextChanged(sender As Object, e As EventArgs) Handles cbcliente.TextChanged
        ' The product group opens only when both a seller and a client are filled in. This runs
        ' only when the client text changes.
        If cbvendedor.Text <> "" And cbcliente.Text <> "" Then
            gbProducto.Enabled = True
        Else
            gbProducto.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Re-splits tax when the mode changes. Example: subtotal 100 under "NGrabado" gives iva 0,
    ''' non-taxed iva 15.00 and total 100.00. Any other mode gives iva 15.00, non-taxed iva 0 and
    ''' total 115.00.
    ''' </summary>
    Private Sub cbimpuesto_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbimpuesto.SelectedIndexChanged
        If txtstotal.Text <> "" Then
            If cbimpuesto.Text = "NGrabado" Then
                txtiva.Text = 0
                txtivang.Text = Format((CDec(txtstotal.Text) * 0.15), "#,##0.00")
                txttotal.Text = Format(CDec(txtstotal.Text), "#,##0.00")
            Else
                txtivang.Text = 0
                txtiva.Text = Format((CDec(txtstotal.Text) * 0.15), "#,##0.00")
                txttotal.Text = Format((CDec(txtstotal.Text) + CDec(txtiva.Text)), "#,##0.00")
            End If
        End If
    End Sub
    Private Sub btnNServicio_Click(sender As Object, e As EventArgs) Handles btnNServicio.Click
        FrmNServicio.Show()
    End Sub
    ''' <summary>
    ''' Entering a price box selects its matching radio button, and btnagregar_Click uses that
    ''' button to choose the price.
    ''' </summary>
    Private Sub txtprecio1_GotFocus(sender As Object, e As EventArgs) Handles txtprecio1.GotFocus
        RadioButton1.Checked = True
    End Sub
    Private Sub txtprecio2_GotFocus(sender As Object, e As EventArgs) Handles txtprecio2.GotFocus
        RadioButton2.Checked = True
    End Sub
    Private Sub txtprecio3_GotFocus(sender As Object, e As EventArgs) Handles txtprecio3.GotFocus
        RadioButton3.Checked = True
    End Sub
    Private Sub dgvFacturacion_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvFacturacion.CellClick
        ' Remembers the clicked row index in the form-level ItemServicio.
        ItemServicio = e.RowIndex
    End Sub
    Private Sub dgvFacturacion_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFacturacion.CellContentClick
    End Sub
    Private Sub dgvFacturacion_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFacturacion.CellValueChanged
        ' Column 5 is written only below; Mono raises this event again for the same number, without end.
        If e.ColumnIndex = 5 Then Exit Sub
        ' Item and ItemServicio are form-level fields, so other methods such as GuardarCProduccion
        ' can see which row changed.
        Item = e.RowIndex
        ItemServicio = e.RowIndex
        Dim NumeroColumnaO As Integer = 4
        Dim TextoControl As String
        Dim VLContarA As Integer
        Dim VLContarRegistro As Integer
        ' A nonzero flag means asignar_Subtotal wrote the value. That change is skipped once and
        ' the flag is cleared.
        If VAsignarSubtotal = 0 Then
            If dgvFacturacion.Rows(Item).Cells(6).Value Is DBNull.Value = False Then
                If dgvFacturacion.Rows(Item).Cells(4).Value Is DBNull.Value = False Then
                    TextoControl = ""
                    VLContarA = 0
                    VLContarRegistro = 0
                    ' Counts the rows from the first through the edited one whose quantity cell
                    ' (column 4) is not DBNull. That gives the edited row its position among the
                    ' rows that have quantities.
                    For Each FColumna As DataGridViewRow In dgvFacturacion.Rows
                        VLContarRegistro = VLContarRegistro + 1
                        If VLContarRegistro < Item + 1 Or VLContarRegistro = Item + 1 Then
                            If FColumna.Cells(NumeroColumnaO).Value Is DBNull.Value = True Then
                                VLContarA = VLContarA + 0
                            Else
                                VLContarA = VLContarA + 1

                            End If
                        End If
                    Next
                    ' Zero-pads the count to three digits when it is below 100: 3 becomes "003"
                    ' and 12 becomes "012". A count of 100 or more gets one leading zero, so 100
                    ' becomes "0100".
                    If VLContarA > 9 Then
                        TextoControl = "0" & VLContarA
                        dgvFacturacion.Rows(Item).Cells(5).Value = TextoControl
                        GuardarCProduccion()
                    Else
                        TextoControl = "00" & VLContarA
                        dgvFacturacion.Rows(Item).Cells(5).Value = TextoControl
                        GuardarCProduccion()
                    End If
                End If

            End If
        Else
            VAsignarSubtotal = 0
        End If

    End Sub
    ''' <summary>
    ''' Saves the grid detail row by row for the invoice number in txtfactura. Each row gets its own
    ''' connection, and an error is shown for that row while the loop goes on.
    ''' </summary>
    Public Sub Guardar_Detalle()
        ' The shared CnxSql connection is closed first. The inserts below use their own
        ' connections built from cn.
        If CnxSql.State = ConnectionState.Open Then
            CnxSql.Close()
        End If
        Dim xcontador As Integer = 0
        Dim lsql As String = ""
        For Each fila As DataGridViewRow In dgvFacturacion.Rows
            If fila.Cells(1).Value IsNot Nothing Then
                Dim Cantidad As String = ""
                ' Rows without a quantity use an insert that leaves Cantidad out of the column
                ' list.
                If fila.Cells(4).Value Is DBNull.Value Then
                    Cantidad = ""
                    lsql = "insert into VTDetalleFactura(Serie,NoFactura,CodProducto,CodServicio,NombreS,Precio,SubTotal) values  ('NA',@NoFactura,@CodProducto,@CodServicio,@NombreS,@Precio,@SubTotal)"
                Else
                    Cantidad = fila.Cells(4).Value
                    lsql = "insert into VTDetalleFactura(Serie,NoFactura,CodProducto,Cantidad,CodServicio,NombreS,Precio,SubTotal) values  ('NA',@NoFactura,@CodProducto,@Cantidad,@CodServicio,@NombreS,@Precio,@SubTotal)"
                End If
                Dim cm As New SqlClient.SqlCommand(cn)
                Dim cnn As New SqlClient.SqlConnection(cn)
                Try
                    cm = New SqlClient.SqlCommand(lsql, cnn)
                    ' Val keeps only the leading numeric part of the invoice text, so "00123" is
                    ' stored as "123".
                    cm.Parameters.AddWithValue("@NoFactura", CStr(Val(txtfactura.Text)))
                    ' Grid columns map to table columns as follows: 3 is CodProducto, 5 is
                    ' CodServicio, 6 is NombreS, 7 is Precio and 13 is SubTotal. Appending ""
                    ' turns a Nothing cell into an empty string.
                    cm.Parameters.AddWithValue("@CodProducto", fila.Cells(3).Value & "")
                    cm.Parameters.AddWithValue("@Cantidad", Trim(Cantidad))
                    cm.Parameters.AddWithValue("@CodServicio", fila.Cells(5).Value & "")
                    cm.Parameters.AddWithValue("@NombreS", fila.Cells(6).Value & "")
                    cm.Parameters.AddWithValue("@Precio", fila.Cells(7).Value & "")
                    cm.Parameters.AddWithValue("@SubTotal", fila.Cells(13).Value & "")
                    cm.Connection.Open()
                    cm.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("query: " & vbCrLf & ex.Message)
                Finally
                    cm.Connection.Close()
                End Try
            End If
        Next
    End Sub
    Private Sub dgvFacturacion_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvFacturacion.KeyDown
    End Sub
    ''' <summary>
    ''' Sums the subtotal column (13) of every row into txtMonto, subtracts txtDescuento to get
    ''' txtstotal, then applies 15% tax according to the mode. Example: rows total 200 and discount
    ''' 20 give 180. "Grabado" gives iva 27.00 and total 207.00, while "NGrabado" or "Exento" put
    ''' 27.00 in their own box and give total 180.00.
    ''' </summary>
    Public Sub Calular_Subtotal()
        Dim TotalMontos As Decimal
        Dim NumeroCelda As Integer = 13
        For Each FColumna As DataGridViewRow In dgvFacturacion.Rows
            ' DBNull subtotals are written back as 0 in the grid so Val can read them.
            If FColumna.Cells(NumeroCelda).Value Is DBNull.Value = True Then
                FColumna.Cells(NumeroCelda).Value = 0
            End If
            ' Val reads the cell text with "." as the decimal point, whatever the culture.
            TotalMontos = TotalMontos + Val(FColumna.Cells(NumeroCelda).Value)

        Next
        txtMonto.Text = Format(CDec(TotalMontos.ToString), " #,##0.00")
        ' txtDescuento must hold a number, because CDec of its text is taken on every
        ' recalculation.
        txtstotal.Text = Format(CDec(TotalMontos.ToString) - CDec(txtDescuento.Text), " #,##0.00")
        If cbimpuesto.Text = "Grabado" Then
            txtiva.Text = Format((CDec(txtstotal.Text) * 0.15), " #,##0.00")
            txttotal.Text = Format(CDec(txtstotal.Text) + CDec(txtiva.Text), " #,##0.00")
        ElseIf cbimpuesto.Text = "NGrabado" Then
            txtivang.Text = Format((CDec(txtstotal.Text) * 0.15), " #,##0.00")
            txttotal.Text = Format(CDec(txtstotal.Text), " #,##0.00")
        ElseIf cbimpuesto.Text = "Exento" Then
            txtivaex.Text = Format((CDec(txtstotal.Text) * 0.15), " #,##0.00")
            txttotal.Text = Format(CDec(txtstotal.Text), " #,##0.00")
        End If
    End Sub
    Private Sub dgvFacturacion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgvFacturacion.KeyPress
    End Sub
    ''' <summary>
    ''' Applies a typed subtotal to the captured row Capturarrow and derives its unit price as
    ''' subtotal divided by quantity. Example: 150 over 3 gives 50. Totals are then rebuilt.
    ''' </summary>
    Public Sub asignar_Subtotal()
        If txtSubTotal.Text <> "" Then
            ' The flag is set before the column 13 write, so CellValueChanged skips numbering for
            ' that write.
            VAsignarSubtotal = 1
            Dim VSubtotalCA As String
            VSubtotalCA = CDbl(txtSubTotal.Text)
            Capturarrow.Cells(13).Value = CDbl(txtSubTotal.Text)
            VAsignarSubtotal = 1
            VAsignarSubtotal = 1
            If Capturarrow.Cells(4).Value IsNot DBNull.Value Then Capturarrow.Cells(7).Value = CDbl(txtSubTotal.Text) / Capturarrow.Cells(4).Value
            Calular_Subtotal()
        End If
    End Sub
    Private Sub dgvFacturacion_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvFacturacion.EditingControlShowing

        ' Removing the handler before adding it keeps exactly one KeyPress handler on an editing
        ' control that the grid reuses.
        Dim txtxctl As TextBox = e.Control
        RemoveHandler txtxctl.KeyPress, AddressOf validar_Keypress
        AddHandler txtxctl.KeyPress, AddressOf validar_Keypress
        '-------------------Limitar Detalle-----------------------------------'

        Dim VFilas As String
        VFilas = dgvFacturacion.Rows.Count

        VLContarAlto = 0
        ' Adds up the row heights. Once they exceed 620 pixels, no new rows may be added and a
        ' notice is shown each time editing starts.
        For i As Integer = 0 To VFilas - 1

            row = dgvFacturacion.Rows(i)
            VLContarAlto = VLContarAlto + row.Height

        Next

        If VLContarAlto > 620 Then
            dgvFacturacion.AllowUserToAddRows = False
            MsgBox("Limite alcanzado en el detalle", vbInformation, "SAIS")

        End If

    End Sub
    ''' <summary>
    ''' Filters keys typed into grid cells. Unit price (7) and subtotal (13) accept digits, comma,
    ''' dot and backspace, and they also set the editing flags VIsPrecio or VIsSubTotal, VIsEditarPS
    ''' and VIsActualizarMG. Column 5 rejects every key. Columns 3, 4 and 8 accept digits, dot and
    ''' backspace. All other columns are unfiltered.
    ''' </summary>
    Private Sub validar_Keypress(sender As Object, e As KeyPressEventArgs)

        Dim NumeroColDGV As Integer
        NumeroColDGV = dgvFacturacion.CurrentCell().ColumnIndex
        Dim fila As DataGridViewRow
        If NumeroColDGV = 6 Then
            fila = dgvFacturacion.CurrentRow
        End If
        If NumeroColDGV = 3 Or NumeroColDGV = 7 Or NumeroColDGV = 8 Or NumeroColDGV = 4 Or NumeroColDGV = 13 Or NumeroColDGV = 5 Then

            Dim caracter As Char = e.KeyChar

            If NumeroColDGV = 7 Then ' Cambiar el 7 Si aumentamos las columnas en el Detalle de facturacion
                VIsPrecio = 1
                VIsEditarPS = 1
                VIsActualizarMG = 1
                ' InStr returns 0 when the key is not in the allowed set, and setting KeyChar to
                ' character 0 drops the key.
                If InStr(1, "0123456789,." & ChrW(Keys.Back), e.KeyChar) = 0 Then
                    e.KeyChar = ChrW(0)
                End If
                Exit Sub
            ElseIf NumeroColDGV = 5 Then
                ' Column 5 holds the number set by CellValueChanged, so typing into it is blocked.
                e.KeyChar = ChrW(0)
                Exit Sub
            ElseIf NumeroColDGV = 13 Then
                VIsSubTotal = 1
                VIsEditarPS = 1
                VIsActualizarMG = 1
                If InStr(1, "0123456789,." & ChrW(Keys.Back), e.KeyChar) = 0 Then
                    e.KeyChar = ChrW(0)
                End If
                Exit Sub
            Else
                If CStr(caracter) = "." Then
                    Exit Sub
                End If
                If Char.IsNumber(caracter) = False And caracter <> ChrW(Keys.Back) Then
                    e.KeyChar = ChrW(0)
                Else

                End If
            End If

        Else

        End If

    End Sub
    Private Sub dgvFacturacion_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvFacturacion.RowsRemoved
        ' Mono clears the rows, and so raises this, while it disposes the closed form.
        If Me.Disposing Then Exit Sub
        ' Totals are rebuilt after rows are deleted so the removed subtotals drop out.
        Calular_Subtotal()
    End Sub
    Private Sub cbdiasF_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbdiasF.SelectedIndexChanged
        ' Due date is the invoice date plus the chosen number of days; for example, 30 gives a
        ' date thirty days later. The text must convert to an integer.
        dtpvencimiento.Value = dtpfecha.Value.AddDays(CInt(cbdiasF.Text))
    End Sub
    Private Sub txtcodC_GotFocus(sender As Object, e As EventArgs) Handles txtcodC.GotFocus
        ' Focus is sent straight to the product combo, so the code box is filled only through
        ' product selection.
        cbproducto.Focus()
    End Sub
End Class
