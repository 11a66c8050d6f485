' Builds the line items of a proforma or service remission and keeps its totals current. Services
' picked in the combo box go into ListViewDfactura, with USD prices converted by the exchange rate
' and 15% tax columns filled. Rows of dgvFacturacion get a running number and are saved to
' VTDetalleFactura. Totals are recomputed into the amount text boxes. The handlers share
' form-level state: the row indexes Item and ItemServicio, the row Capturarrow, and the
' VAsignarSubtotal flag that asignar_Subtotal sets before it writes so that the next
' CellValueChanged skips numbering. Calular_Subtotal fills txtstotal, which the tax combo handler
' then reads.
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class FrmProformasSC
    Inherits Form

    ''' <summary>
    ''' Validates the selection, exchange rate and price type, then appends one ListView row. Its
    ''' columns in order are code, name, quantity, unit price, line total, the item's column 5
    ''' value, three 15% tax amounts and a trailing zero. Calculos then refreshes the totals.
    ''' </summary>
    Private Sub btnagregar_Click(sender As Object, e As EventArgs) Handles btnagregar.Click

        Dim oProductos As New ListViewItem
        Dim ITotal As Decimal
        Dim Total15 As Decimal = 0
        If cbproducto.SelectedItem IsNot Nothing Then
            ' An exchange rate is demanded only for items whose column 6 reads the USD marker and
            ' only while txtTC is shown. Otherwise an empty rate falls through to the price
            ' branches.
            If txtTC.Text <> "" Then

            Else
                If Trim(cbproducto.SelectedItem(6)) = "USD    $" And txtTC.Visible = True Then
                    MsgBox("Favor digitar Tasa de Cambio", MsgBoxStyle.Information, "LANVELIA")
                    txtTC.Focus()
                    Exit Sub
                End If
            End If
            ' The radio buttons choose which of the three price boxes the line uses. Focusing a
            ' price box checks its radio button, so this test normally passes once a price was
            ' typed.
            If RadioButton1.Checked = True Or RadioButton2.Checked = True Or RadioButton3.Checked = True Then

                If cbproducto.Text <> "" And txtcantidad.Text <> "" Then
                    oProductos = ListViewDfactura.Items.Add(cbproducto.SelectedItem(0))
                    oProductos.Tag = cbproducto.SelectedItem(0)
                    oProductos.SubItems.Add(cbproducto.Text)
                    oProductos.SubItems.Add(txtcantidad.Text)
                    If RadioButton1.Checked = True Then
                        If Trim(cbproducto.SelectedItem(6)) = "USD    $" Then
                            Dim _Total As Decimal
                            ' USD prices are stored already converted. For example, a price of 10
                            ' at a rate of 36 shows a unit price of 360.00, and 3 units give an
                            ' ITotal of 1080.00. Format rounds both values to two decimals before
                            ' they are stored as Decimal.
                            _Total = Format(CDec(txtprecio1.Text) * CDec(txtTC.Text), " #,##0.00")
                            oProductos.SubItems.Add(_Total)
                            ITotal = Format((CDec(txtcantidad.Text) * CDec(txtprecio1.Text)) * CDec(txtTC.Text), "#,##0.00")
                        Else

                            oProductos.SubItems.Add(txtprecio1.Text)
                            ITotal = Format(CDec(txtcantidad.Text) * CDec(txtprecio1.Text), "#,##0.00")
                        End If

                    ElseIf RadioButton2.Checked = True Then

                        If Trim(cbproducto.SelectedItem(6)) = "USD    $" Then
                            Dim _Total As Decimal
                            _Total = Format(CDec(txtprecio2.Text) * CDec(txtTC.Text), " #,##0.00")
                            oProductos.SubItems.Add(_Total)
                            ITotal = Format((CDec(txtcantidad.Text) * CDec(txtprecio2.Text)) * CDec(txtTC.Text), "#,##0.00")
                        Else
                            oProductos.SubItems.Add(txtprecio2.Text)
                            ITotal = Format(CDec(txtcantidad.Text) * CDec(txtprecio2.Text), "#,##0.00")
                        End If
                    ElseIf RadioButton3.Checked = True Then

                        If Trim(cbproducto.SelectedItem(6)) = "USD    $" Then
                            Dim _Total As Decimal
                            _Total = Format(CDec(txtprecio3.Text) * CDec(txtTC.Text), " #,##0.00")
                            oProductos.SubItems.Add(_Total)
                            ITotal = Format((CDec(txtcantidad.Text) * CDec(txtprecio3.Text)) * CDec(txtTC.Text), "#,##0.00")
                        Else
                            oProductos.SubItems.Add(txtprecio3.Text)
                            ITotal = Format(CDec(txtcantidad.Text) * CDec(txtprecio3.Text), "#,##0.00")
                        End If
                    End If
                    oProductos.SubItems.Add(ITotal)
                    oProductos.SubItems.Add(cbproducto.SelectedItem(5))

                    ' The first tax column is 15% only when the tax type is "Grabado" and the
                    ' item's column 5 is 0. For an ITotal of 1080.00 that gives 162. Total15 is
                    ' set here but is not read again in this method.
                    If cbimpuesto.Text = "Grabado" And cbproducto.SelectedItem(5) = 0 Then
                        oProductos.SubItems.Add(Convert.ToDouble(ITotal) * 0.15)
                        Total15 = Convert.ToDouble(ITotal) * 0.15
                    Else
                        oProductos.SubItems.Add(0)
                    End If
                    ' An item whose column 5 is 2 gets 15% in the second tax column, whatever the
                    ' tax type is.
                    If cbproducto.SelectedItem(5) = 2 Then
                        oProductos.SubItems.Add(Convert.ToDouble(ITotal) * 0.15)
                    Else
                        oProductos.SubItems.Add(0)
                    End If

                    If cbimpuesto.Text = "Exonerado" Then
                        oProductos.SubItems.Add(Convert.ToDouble(ITotal) * 0.15)
                    Else
                        oProductos.SubItems.Add(0)
                    End If

                    oProductos.SubItems.Add(0)
                    ' The inputs are cleared only after a line was added, so a rejected attempt
                    ' keeps what the user typed.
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
                MsgBox("Favor seleccionar un tipo de Precio", MsgBoxStyle.Information, "LANVELIA")
            End If
        Else
            MsgBox("El Servicio a Agregar no Existe", vbInformation, "LANVELIA")
        End If
    End Sub


    Private Sub cbproducto_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbproducto.SelectedIndexChanged
        txtcodC.Text = cbproducto.SelectedItem(0)
    End Sub

    ''' <summary>
    ''' The client list is reloaded each time the box gets focus. Clients with Estado 0 are filtered
    ''' by the Tipo that matches the record type, with the highest CodCliente first. A null
    ''' Apellidos counts as empty, so the name still shows. Any other record type leaves the list
    ''' unchanged.
    ''' </summary>
    Private Sub cbcliente_GotFocus(sender As Object, e As EventArgs) Handles cbcliente.GotFocus
        If cbTipoRegistro.Text = "Proformas" Then
            cargar_combobox(cbcliente, "select (Nombres + ' '  + case when Apellidos is null then '' else Apellidos end) as Cliente,CodCliente,CodCuenta from CCClientes where Estado=0 and Tipo='Facturacion' order by codcliente DESC", "Cliente", "CodCliente")
        ElseIf cbTipoRegistro.Text = "Remisiones Servicios" Then
            cargar_combobox(cbcliente, "select (Nombres + ' '  + case when Apellidos is null then '' else Apellidos end) as Cliente,CodCliente,CodCuenta from CCClientes where Estado=0 and Tipo='Remision' order by codcliente DESC", "Cliente", "CodCliente")
        End If
    End Sub

    ''' <summary>
    ''' Column 1 of the selected row is CodCliente in both queries above, so txtcliente holds the
    ''' client code, not the name.
    ''' </summary>
    Private Sub cbcliente_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbcliente.SelectedIndexChanged
        If cbcliente.Text <> "" Then
            txtcliente.Text = Trim(cbcliente.SelectedItem(1))
        End If
    End Sub

    ''' <summary>
    ''' Products can be entered only when both a seller and a client are set. Only changes to the
    ''' client text re-run this check.
    ''' </summary>
    Private Sub cbcliente_TextChanged(sender As Object, e As EventArgs) Handles cbcliente.TextChanged
        If cbvendedor.Text <> "" And cbcliente.Text <> "" Then
            gbProducto.Enabled = True
        Else
            gbProducto.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' "NGrabado" moves the 15% into txtivang and leaves the total equal to the subtotal. Any other
    ''' choice charges it. For example, a subtotal of 1,000.00 gives IVA 150.00 and a total of
    ''' 1,150.00. Nothing changes while txtstotal is empty.
    ''' </summary>
    Private Sub cbimpuesto_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbimpuesto.SelectedIndexChanged
        If txtstotal.Text <> "" Then
            If cbimpuesto.Text = "NGrabado" Then
                txtiva.Text = 0
                txtivang.Text = Format((Convert.ToDouble(CDec(txtstotal.Text)) * 0.15), "#,##0.00")
                txttotal.Text = Format((CDec(txtstotal.Text)), "#,##0.00")
            Else
                txtivang.Text = 0
                txtiva.Text = Format((Convert.ToDouble(CDec(txtstotal.Text)) * 0.15), "#,##0.00")
                txttotal.Text = Format((CDec(txtstotal.Text) + CDec(txtiva.Text)), "#,##0.00")
            End If
        End If
    End Sub

    Private Sub btnNServicio_Click(sender As Object, e As EventArgs) Handles btnNServicio.Click
        FrmNServicio.Show()
    End Sub

    ''' <summary>
    ''' Focusing a price box selects its price type, which btnagregar_Click reads.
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

        ' Remembers the clicked row so Enter can move to the next row.
        ItemServicio = e.RowIndex
    End Sub

    Private Sub dgvFacturacion_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvFacturacion.CellContentClick

    End Sub

    Private Sub dgvFacturacion_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvFacturacion.CellValueChanged
        ' Mono raises CellValueChanged again for the same item number written below (.NET does not).
        If e.ColumnIndex = 5 Then Exit Sub

        Item = e.RowIndex
        ItemServicio = e.RowIndex
        ' asignar_Subtotal sets VAsignarSubtotal to 1 before it writes a subtotal. The first
        ' change after that only clears the flag instead of renumbering.
        If VAsignarSubtotal = 0 Then
            Dim VColumnaSubtotali As Integer = 4
            Dim Facturai As Integer = 0
            Dim VSuma As Integer = 0
            Dim vFactura As String = ""
            Dim VCount As Integer = 0
            Dim VResponsables As String = ""
            ' Numbering needs both column 6 and column 4 to hold values.
            If Not dgvFacturacion.Rows(Item).Cells(6).Value Is System.DBNull.Value Then
                If Not dgvFacturacion.Rows(Item).Cells(4).Value Is System.DBNull.Value Then

                    vFactura = ""
                    Facturai = 0
                    VSuma = 0
                    ' Counts the rows from the top through the edited row whose column 4 is not
                    ' null. That count becomes the line's position among the filled rows.
                    For Each ingrediente As DataGridViewRow In dgvFacturacion.Rows
                        VSuma = VSuma + 1
                        If VSuma < Item + 1 Or VSuma = Item + 1 Then
                            If ingrediente.Cells(VColumnaSubtotali).Value Is System.DBNull.Value Then
                                Facturai = Facturai + 0
                            Else
                                Facturai = Facturai + 1
                            End If
                        End If
                    Next

                    ' The number is padded to three digits. The third filled row gets "003" and
                    ' the twelfth gets "012". Counts above 99 gain a fourth digit, because only
                    ' one zero is added.
                    If Facturai > 9 Then
                        vFactura = "0" & Facturai
                        Me.dgvFacturacion.Rows(Item).Cells(5).Value = vFactura
                        GuardarCProduccion()
                    Else
                        vFactura = "00" & Facturai
                        Me.dgvFacturacion.Rows(Item).Cells(5).Value = vFactura
                        GuardarCProduccion()
                    End If


                End If
            End If
        Else
            VAsignarSubtotal = 0
        End If
    End Sub

    ''' <summary>
    ''' Inserts each grid row whose column 1 holds a value as a detail line of series "PR". Each
    ''' insert opens and closes its own connection. A failed insert shows its message and the loop
    ''' goes on with the next row, so earlier inserts stay in place.
    ''' </summary>
    Public Sub Guardar_Detalle()
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
        Dim vCodigoDes As Integer = 0
        Dim Vsql As String = ""
        For Each orow As DataGridViewRow In dgvFacturacion.Rows
            If Not orow.Cells(1).Value Is Nothing Then
                Dim Cantidad As String = ""
                ' A null quantity leaves the Cantidad column out of the insert, so the database
                ' default applies instead of an empty string.
                If orow.Cells(4).Value Is DBNull.Value Then
                    Cantidad = ""
                    Vsql = "insert into VTDetalleFactura(Serie,NoFactura,CodProducto,CodServicio,NombreS,Precio,SubTotal) values  (" & "'" & "PR" & "',@NoFactura,@CodProducto,@CodServicio,@NombreS,@Precio,@SubTotal)"
                Else
                    Cantidad = orow.Cells(4).Value
                    Vsql = "insert into VTDetalleFactura(Serie,NoFactura,CodProducto,Cantidad,CodServicio,NombreS,Precio,SubTotal) values  (" & "'" & "PR" & "',@NoFactura,@CodProducto,@Cantidad,@CodServicio,@NombreS,@Precio,@SubTotal)"
                End If

                Dim cmdEjecutor As New SqlClient.SqlCommand(cn)
                Dim con As New SqlClient.SqlConnection(cn)
                Try
                    cmdEjecutor = New SqlClient.SqlCommand(Vsql, con)
                    ' Val keeps only the leading number of the invoice box. "125A" is stored as
                    ' "125", and text with no leading digits is stored as "0".
                    cmdEjecutor.Parameters.AddWithValue("@NoFactura", CStr(Val(Me.txtfactura.Text)))
                    ' Prefixing "" turns a missing cell into an empty string instead of passing
                    ' Nothing as a parameter value.
                    cmdEjecutor.Parameters.AddWithValue("@CodProducto", "" & orow.Cells(3).Value)
                    cmdEjecutor.Parameters.AddWithValue("@Cantidad", Trim(Cantidad))
                    cmdEjecutor.Parameters.AddWithValue("@CodServicio", "" & orow.Cells(5).Value)
                    cmdEjecutor.Parameters.AddWithValue("@NombreS", "" & orow.Cells(6).Value)
                    cmdEjecutor.Parameters.AddWithValue("@Precio", "" & orow.Cells(7).Value)
                    cmdEjecutor.Parameters.AddWithValue("@SubTotal", "" & orow.Cells(13).Value)
                    cmdEjecutor.Connection.Open()
                    cmdEjecutor.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("query: " & vbCrLf & ex.Message)
                Finally
                    cmdEjecutor.Connection.Close()
                End Try
            End If
        Next
    End Sub

    Private Sub dgvFacturacion_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvFacturacion.KeyDown
        ' Enter opens the quantity cell (column 4) of the row after ItemServicio. It does nothing
        ' on the last row. KeyPress below does the same when the grid receives the Enter
        ' character.
        If e.KeyCode = Keys.Enter And ItemServicio + 1 < dgvFacturacion.RowCount Then
            dgvFacturacion.CurrentCell = dgvFacturacion.Rows(ItemServicio + 1).Cells(4)
            dgvFacturacion.BeginEdit(True)
        End If
    End Sub

    ''' <summary>
    ''' Sums column 13 over all rows, writing 0 into any null cell as it goes. The discount is
    ''' subtracted, then the tax is applied by type. For example, rows of 100 and 250 with a
    ''' discount of 50 give Monto 350.00, a subtotal of 300.00 and, when "Grabado", IVA 45.00 and a
    ''' total of 345.00. txtDescuento must hold a number. A tax type other than the three named
    ''' leaves the tax and total boxes as they were.
    ''' </summary>
    Public Sub Calular_Subtotal()
        Dim Vtotal As Decimal
        Dim VColumnaSubtotal As Integer = 13
        For Each orow As DataGridViewRow In dgvFacturacion.Rows
            If orow.Cells(VColumnaSubtotal).Value Is System.DBNull.Value Then
                orow.Cells(VColumnaSubtotal).Value = 0
            End If
            ' Val reads only the leading number of each cell value.
            Vtotal = Vtotal + Val(orow.Cells(VColumnaSubtotal).Value)
        Next
        txtMonto.Text = Format(CDec(Vtotal.ToString), " #,##0.00")
        txtstotal.Text = Format(CDec(Vtotal.ToString) - CDec(txtDescuento.Text), " #,##0.00")
        If cbimpuesto.Text = "Grabado" Then
            txtiva.Text = Format(Convert.ToDouble(CDec(txtstotal.Text)) * 0.15, " #,##0.00")
            txttotal.Text = Format(CDec(txtstotal.Text) + CDec(txtiva.Text), " #,##0.00")
        ElseIf cbimpuesto.Text = "NGrabado" Then
            txtivang.Text = Format(Convert.ToDouble(CDec(txtstotal.Text)) * 0.15, " #,##0.00")
            txttotal.Text = Format((CDec(txtstotal.Text)), " #,##0.00")
        ElseIf cbimpuesto.Text = "Exento" Then
            txtivaex.Text = Format(Convert.ToDouble(CDec(txtstotal.Text)) * 0.15, " #,##0.00")
            txttotal.Text = Format((CDec(txtstotal.Text)), " #,##0.00")
        End If
    End Sub

    Private Sub dgvFacturacion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgvFacturacion.KeyPress
        If e.KeyChar = Chr(Keys.Enter) And ItemServicio + 1 < dgvFacturacion.RowCount Then
            dgvFacturacion.CurrentCell = dgvFacturacion.Rows(ItemServicio + 1).Cells(4)
            dgvFacturacion.BeginEdit(True)
        End If
    End Sub

    ''' <summary>
    ''' Writes the typed subtotal into column 13 of Capturarrow. When a quantity is present it also
    ''' derives the unit price, so a subtotal of 500 over 4 units gives 125 in column 7. The totals
    ''' are then recomputed.
    ''' </summary>
    Public Sub asignar_Subtotal()
        If txtSubTotal.Text <> "" Then
            VAsignarSubtotal = 1

            Dim VSubEdita As String = CDbl(Me.txtSubTotal.Text)
            Capturarrow.Cells(13).Value = CDbl(txtSubTotal.Text)
            VAsignarSubtotal = 1
            VAsignarSubtotal = 1
            If Capturarrow.Cells(4).Value IsNot DBNull.Value Then Capturarrow.Cells(7).Value = CDbl(txtSubTotal.Text) / Capturarrow.Cells(4).Value

            Calular_Subtotal()
        End If
    End Sub

    Private Sub dgvFacturacion_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvFacturacion.EditingControlShowing
        ' The editing control is cast to TextBox, so this expects every editable column to be a
        ' text column. The handler is removed before it is added so that a reused editor ends up
        ' with exactly one validar_Keypress.
        Dim CAlTexto As TextBox = CType(e.Control, TextBox)
        RemoveHandler CAlTexto.KeyPress, AddressOf validar_Keypress
        AddHandler CAlTexto.KeyPress, AddressOf validar_Keypress
        Dim VContFac As String
        VContFac = dgvFacturacion.Rows.Count
        ' The row count includes the new-row placeholder. Once it passes 10, the grid stops
        ' offering new rows.
        If VContFac > 10 Then
            Me.dgvFacturacion.AllowUserToAddRows = False
        End If
    End Sub

    Private Sub validar_Keypress(sender As Object, e As KeyPressEventArgs)
        Dim VColumnaSubtotal As Integer = 13
        Dim colActual As Integer = dgvFacturacion.CurrentCell.ColumnIndex
        If dgvFacturacion.CurrentCell.ColumnIndex = 6 Then
            Dim currentRow As DataGridViewRow = dgvFacturacion.CurrentRow
        End If
        ' The unit price (column 7) and subtotal (column 13) accept digits, comma, period and
        ' backspace. They also raise the flags that mark which value the user is editing. Column 5
        ' holds the running number and rejects every key. Columns 3, 4 and 8 take digits, period
        ' and backspace, and other columns take any key.
        If (colActual = 3 Or colActual = 7 Or colActual = 8 Or colActual = 4 Or colActual = VColumnaSubtotal Or colActual = 5) Then
            Dim Cptrarnumero As Char = e.KeyChar
            If colActual = 7 Then
                VIsPrecio = 1
                VIsEditarPS = 1
                VIsActualizarMG = 1
                If InStr(1, "0123456789,." & vbBack, e.KeyChar) = 0 Then e.KeyChar = ""
                Exit Sub
            End If
            If colActual = 5 Then
                e.KeyChar = ""
                Exit Sub
            End If
            If colActual = VColumnaSubtotal Then
                VIsSubTotal = 1
                VIsEditarPS = 1
                VIsActualizarMG = 1
                If InStr(1, "0123456789,." & vbBack, e.KeyChar) = 0 Then e.KeyChar = ""
                Exit Sub
            End If
            If Cptrarnumero = "." Then
                Exit Sub
            Else
                If Not Char.IsNumber(Cptrarnumero) And Cptrarnumero <> Chr(8) Then
                    e.KeyChar = ""
                Else

                End If
            End If
        Else

        End If
    End Sub

    Private Sub dgvFacturacion_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgvFacturacion.RowsRemoved
        ' Totals are recomputed so that removed lines drop out of them; not while Mono clears the
        ' rows of the closed form it disposes.
        If Me.Disposing Then Exit Sub
        Calular_Subtotal()
    End Sub

    Private Sub cbdiasF_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbdiasF.SelectedIndexChanged
        ' The due date is the invoice date plus the chosen number of days, so 30 puts it 30 days
        ' after dtpfecha. The combo text must be a whole number for CInt.
        Me.dtpvencimiento.Value = Me.dtpfecha.Value.AddDays(CInt(cbdiasF.Text))
    End Sub

    Private Sub txtcodC_GotFocus(sender As Object, e As EventArgs) Handles txtcodC.GotFocus
        ' The code box cannot take focus. The code is filled from the product selection instead.
        cbproducto.Focus()
    End Sub

    Private Sub txtTC_TextChanged(sender As Object, e As EventArgs) Handles txtTC.TextChanged
        ' Any text in the exchange rate box relabels the amounts as dollars, and an empty box
        ' relabels them as córdobas.
        If txtTC.Text <> "" Then
            gbmontos.Text = "Montos USD $"
            LMontos.Text = "MONTOS EN DOLARES"
        Else
            gbmontos.Text = "Montos C$"
            LMontos.Text = "MONTOS EN CORDOBAS"
        End If
    End Sub

End Class
