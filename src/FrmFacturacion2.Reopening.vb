Imports System.Data.SqlClient
Partial Public Class FrmFacturacion2
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Recomputes the subtotal and saves the margin when the margin box changes, unless
    ''' Capturar_Margen has just loaded it and set VCapMargen to 1. In that case everything up to
    ''' the flag resets is skipped, so loading a stored margin neither writes it back nor
    ''' recalculates.
    ''' </summary>
    Private Sub txtMGan_TextChanged(sender As Object, e As System.EventArgs) Handles txtMGan.TextChanged

        If Me.txtMGan.Text <> "" Then
            If VCapMargen = 0 Then
                If bs2.DataSource IsNot Nothing Then
                    ' Pending edits in the cost grid are saved before the margin is applied.
                    SqlDataAdapter2.Update(DirectCast(bs2.DataSource, DataTable))
                End If
                If Me.txtMGan.Text <> "" And Me.txtTotalCostos.Text <> "" Then
                    ' Only a positive margin changes the subtotal. Costs of 1,000.00 at margin 15
                    ' give 1000 + 150 = "1150", stored unformatted, unlike Calular_Costos. A
                    ' margin of 0 leaves the previous subtotal.
                    If Val(txtMGan.Text) > 0 Then
                        Me.txtSubTotal.Text = CStr(CDbl(Me.txtTotalCostos.Text) + ((CDbl(Me.txtTotalCostos.Text) * (CDbl(Me.txtMGan.Text) / 100))))
                    End If
                Else
                    If Me.txtTotalCostos.Text <> "" Then
                        Me.txtSubTotal.Text = CStr(0)
                    Else
                        Me.txtSubTotal.Text = Me.txtTotalCostos.Text
                    End If
                End If
                ' asignar_Subtotal runs unless VIsEditarPS is set. That flag is cleared at the end
                ' of every call, so it suppresses only one change.
                If VIsEditarPS = 0 Then


                    asignar_Subtotal()


                Else

                End If
                ' The margin is saved when the change did not follow a click on the invoice grid,
                ' or when VIsActualizarMG asks for it. dgvFacturacion_Click sets VIsClicGrid to 1,
                ' and focusing this box clears it.
                If VIsClicGrid = 0 Then
                    Act_MargenCProduccion()

                End If

                If VIsActualizarMG = 1 Then

                    Act_MargenCProduccion()
                End If

                ' Both request flags are cleared only on this path, so they stay set across
                ' changes that skip the block.
                VIsClicGrid = 0
                VIsActualizarMG = 0

            End If

        Else
            ' An emptied box is set to "0", which raises this handler again with that text before
            ' the flags below are cleared.
            Me.txtMGan.Text = CStr(0)
        End If
        ' These resets run on every change, so a loaded margin suppresses only the one change that
        ' carried it.
        VCapMargen = 0
        VIsEditarPS = 0
    End Sub




    ''' <summary>
    ''' This uses row Item, not ItemServicio. When that row has a quantity (column 4) and a
    ''' description (column 6), focusing the invoice grid saves pending cost edits and refreshes the
    ''' cost totals.
    ''' </summary>
    Private Sub dgvFacturacion_GotFocus(sender As System.Object, e As System.EventArgs) Handles dgvFacturacion.GotFocus
        If dgvFacturacion.Rows(Item).Cells(4).Value IsNot DBNull.Value Then
            If Me.dgvFacturacion.Rows(Item).Cells(6).Value IsNot DBNull.Value Then
                If bs2.DataSource IsNot Nothing Then

                    SqlDataAdapter2.Update(DirectCast(bs2.DataSource, DataTable))
                    Calular_Costos()

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The editing control can be reused between cells, so the handler is removed before it is
    ''' added, keeping one KeyPress handler attached. Starting any edit also saves earlier pending
    ''' changes and recalculates.
    ''' </summary>
    Private Sub dgvCProduccion_EditingControlShowing(sender As Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvCProduccion.EditingControlShowing
        Dim txt As TextBox = CType(e.Control, TextBox)
        RemoveHandler txt.KeyPress, AddressOf validar_KeypressCP
        AddHandler txt.KeyPress, New KeyPressEventHandler(AddressOf validar_KeypressCP)
        If VCServicio <> "" Then

            If bs2.DataSource IsNot Nothing Then
                SqlDataAdapter2.Update(DirectCast(bs2.DataSource, DataTable))
                Calular_Costos()
                asignar_Subtotal()
            End If
        Else
            MsgBox("Favor seleccione adecuadamente la descripcion principal", MsgBoxStyle.Information, "LANVELIA")
        End If
    End Sub


    ''' <summary>
    ''' Filters keystrokes in the cost grid. Column 3 accepts no typed key. Column 4, the summed
    ''' cost column, accepts digits, "." and Backspace, and only while a service is selected. Other
    ''' columns are not filtered.
    ''' </summary>
    Private Sub validar_KeypressCP(sender As Object, e As KeyPressEventArgs)
        Dim columna As Integer

        columna = Me.dgvCProduccion.CurrentCell.ColumnIndex


        If columna = 3 Then


            e.KeyChar = ""

            Return
        End If

        If columna = 4 Then

            If VCServicio = "" Then
                e.KeyChar = ""
                Return
            Else
                Dim l_Key As Char = e.KeyChar


                ' The point returns before the digit check, so it is always accepted.
                Select Case CStr(l_Key)

                    Case "."
                        Return

                End Select

                If (Not Char.IsNumber(l_Key)) And l_Key <> ChrW(Keys.Back) Then
                    e.KeyChar = ""
                Else

                End If


            End If


        End If
    End Sub

    ''' <summary>
    ''' FocusTxtFactura limits the invoice lookup in txtfactura_TextChanged to changes made while
    ''' this box has focus.
    ''' </summary>
    Private Sub txtfactura_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtfactura.GotFocus
        FocusTxtFactura = 1
    End Sub

    Private Sub txtfactura_LostFocus(sender As Object, e As System.EventArgs) Handles txtfactura.LostFocus
        FocusTxtFactura = 0

    End Sub

    Private Sub txtfactura_TextChanged(sender As Object, e As System.EventArgs) Handles txtfactura.TextChanged
        If FocusTxtFactura = 1 Then
            ' This runs before the empty check, so VSiExistePR holds the client name found for
            ' this series and number, or its earlier value if the query fails.
            SiExiste_Proforma()
            If Me.txtfactura.Text <> "" Then

                ' The aliases fix the invoice grid layout used elsewhere: 0 Serie, 1 NoFactura, 4
                ' Cantidad, 5 Item (service code), 7 Precio, 9 Exento, 10 IVA, 11 IVAExento, 12
                ' IVANGrabado, 13 SubTotal. Quotes in both values are doubled so they stay inside
                ' the string literals.
                Consultas = "Select Serie,NoFactura,IdDetalle,CodProducto as Servicio,Cantidad,CodServicio as Item,NombreS as Descripción,Precio," & _
                            "CostoProm,Exento,IVA,IVAExento,IVANGrabado,SubTotal,FechaAlta,SOUser,Estado" & _
                            " from VTDetalleFactura where NoFactura='" & Me.txtfactura.Text.Replace("'", "''") & "' and Serie='" & Me.cbserie.Text.Replace("'", "''") & "'"


                cargar_DataList()
                Me.dgvFacturacion.DefaultCellStyle.Font = New Font("Cambria", 12)
                Cargar_DatosProforma()
                ' As FrmFacturacion: the stored tax code as its label, and the totals after the
                ' header, which holds the discount.
                If cbimpuesto.Text = "1" Then
                    cbimpuesto.Text = "NGrabado"
                ElseIf cbimpuesto.Text = "0" Then
                    cbimpuesto.Text = "Grabado"
                End If
                Calular_Subtotal()
            End If

            ' With no client found, the cost grid is loaded for code "0" and the header boxes are
            ' cleared. cbcliente is then set again below from the same value.
            If VSiExistePR = "" Then

                ConsultasItem = "select * from VTCProduccion where NoFactura ='" & Me.txtfactura.Text.Replace("'", "''") & "' and CodServicio ='0'"
                cargar_DataList2()
                Me.txtTotalCostos.Text = ""
                ' VCapMargen = 1 makes txtMGan_TextChanged skip saving and recalculating when the
                ' box is emptied next. That handler then puts "0" in it.
                VCapMargen = 1
                Me.txtMGan.Text = ""
                Me.txtSubTotal.Text = ""
                Me.cbcliente.Text = ""
                Me.txtobservacion.Text = ""
                Me.txtcomision.Text = ""

            End If
            Me.cbcliente.Text = VSiExistePR

        End If
    End Sub
    ''' <summary>
    ''' Loads the invoice header for this series and number into the form's boxes, but only when the
    ''' record type is "Facturacion". For any other type it returns at once, and the old bindings
    ''' and values stay.
    ''' </summary>
    Sub Cargar_DatosProforma()


        If CnxSql.State = ConnectionState.Open Then
            CnxSql.Close()
        End If
        Dim sqlC As String
        sqlC = ""

        If Trim(Me.cbTipoRegistro.Text) = "Facturacion" Then
            sqlC = "select *,NMEmpleados.Nombres + ' ' + NMEmpleados.Apellidos as Vendedor,NRuc from  dbo.VTFactura INNER JOIN dbo.NMEmpleados ON dbo.VTFactura.CodVendedor = dbo.NMEmpleados.CodEmpleado " & _
                  "INNER JOIN  dbo.CCClientes ON dbo.VTFactura.CodCliente = dbo.CCClientes.CodCliente where Serie=@Serie  and " & _
                  "NoFactura= @NoFactura"
        End If
        If sqlC = "" Then
            Exit Sub
        End If

        ' The same query fills Ds, whose table named VTFactura the bindings address, and dt, which
        ' gives the row count and the copied tax values.
        Dim Sqld As New SqlDataAdapter(sqlC, Cnx)
        Sqld.SelectCommand.Parameters.AddWithValue("@Serie", Me.cbserie.Text)
        Sqld.SelectCommand.Parameters.AddWithValue("@NoFactura", Me.txtfactura.Text)
        Dim Ds As New DataSet
        Dim dt As New DataTable
        Sqld.Fill(Ds, "VTFactura")
        Sqld.Fill(dt)

        If dt.Rows.Count > 0 Then

            ' Old bindings are cleared first, because adding a second binding for the same
            ' property throws.
            Me.txtobservacion.DataBindings.Clear()
            Me.txtcomision.DataBindings.Clear()
            Me.dtpvencimiento.DataBindings.Clear()
            Me.cbvendedor.DataBindings.Clear()
            Me.txtcliente.DataBindings.Clear()

            Me.txtDescripcion.DataBindings.Clear()
            Me.txtRuc.DataBindings.Clear()
            Me.dtpfecha.DataBindings.Clear()
            Me.cbfpago.DataBindings.Clear()
            Me.txtDescuento.DataBindings.Clear()

            ' Each binding shows the current row of VTFactura in Ds, which is the first row after
            ' the fill.
            Me.txtobservacion.DataBindings.Add(New Binding("text", Ds, "VTFactura.Observaciones"))
            Me.txtcomision.DataBindings.Add(New Binding("text", Ds, "VTFactura.Comision"))
            ' Value: Mono's DateTimePicker reads a Text only in its own display format.
            Me.dtpvencimiento.DataBindings.Add(New Binding("Value", Ds, "VTFactura.FechaVencimiento"))
            Me.cbvendedor.DataBindings.Add(New Binding("text", Ds, "VTFactura.Vendedor"))
            Me.txtcliente.DataBindings.Add(New Binding("text", Ds, "VTFactura.CodCliente"))
            Me.txtDescripcion.DataBindings.Add(New Binding("text", Ds, "VTFactura.Descripcion"))
            Me.txtRuc.DataBindings.Add(New Binding("text", Ds, "VTFactura.NRuc"))
            Me.dtpfecha.DataBindings.Add(New Binding("Value", Ds, "VTFactura.FechaFactura"))
            ' Payment, tax code, rate and discount as saved, so that saving again keeps them.
            Me.cbfpago.DataBindings.Add(New Binding("text", Ds, "VTFactura.Tipo"))
            ' Tax code and rate copied, not bound (as FrmFacturacion): Mono could not read an empty rate or
            ' the tax label back into the row, and would keep the form from closing.
            Me.cbimpuesto.Text = dt.Rows(0)("Exenta").ToString
            Me.txtTC.Text = dt.Rows(0)("TC").ToString
            Me.txtDescuento.DataBindings.Add(New Binding("text", Ds, "VTFactura.Descuento"))


        Else

            ' With no header row the bindings are only removed. The boxes keep the text they
            ' showed, and cbimpuesto and txtTC are not touched.
            Me.txtobservacion.DataBindings.Clear()
            Me.txtcomision.DataBindings.Clear()
            Me.dtpvencimiento.DataBindings.Clear()
            Me.cbvendedor.DataBindings.Clear()
            Me.txtcliente.DataBindings.Clear()
            Me.txtDescripcion.DataBindings.Clear()
            Me.txtRuc.DataBindings.Clear()

            Me.dtpfecha.DataBindings.Clear()
            Me.cbfpago.DataBindings.Clear()
            Me.txtDescuento.DataBindings.Clear()


        End If

    End Sub

    Public Sub Lista_Servicios()

        Dim Servicio As ListView
        Servicio = ListVServicios

        ' COD comes first because ListVServicios_DoubleClick reads the service code from the first
        ' subitem. The widths below assume these two columns.
        mostrar_ListView(Servicio, "select CodProducto as COD,Nombre as Servicio  from CBServicios Order by Nombre asc", "ais", "clientes")
        ListVServicios = Servicio

        ListVServicios.Columns(0).Width = 50
        ListVServicios.Columns(1).Width = 200


    End Sub

    Private Sub BtnNS_Click(sender As System.Object, e As System.EventArgs) Handles BtnNS.Click
        FrmNServicio.Show()
    End Sub
    Private Sub GroupBox7_Enter(sender As Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Any other text leaves the font unchanged. Loading an invoice resets it to Cambria 12.
    ''' </summary>
    Private Sub cbVista_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbVista.SelectedIndexChanged
        If Me.cbVista.Text = "Vista 12 Cambria" Then

            Me.dgvFacturacion.DefaultCellStyle.Font = New Font("Cambria", 12)
        ElseIf Me.cbVista.Text = "Vista 11 Cambria" Then

            Me.dgvFacturacion.DefaultCellStyle.Font = New Font("Cambria", 11)
        ElseIf Me.cbVista.Text = "Vista 10 Cambria" Then

            Me.dgvFacturacion.DefaultCellStyle.Font = New Font("Cambria", 10)
        End If
    End Sub
End Class
