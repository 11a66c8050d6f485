' Saves a proforma or service remission built on this form, and can print it through a Crystal
' Reports document. Line items in ListViewDfactura are summed by Calculos into shared totals and
' text boxes, and Guardar_Facturas reads those boxes back as stored-procedure parameters, so
' totals must be recalculated after any change to the list. The save and print buttons both reset
' FacturaGuardada, run Guardar_Facturas and go on only if it comes back True. Most database steps
' share CnxSql and open and close it themselves, so callers close it first when it was left open.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class FrmProformasSC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to True by Guardar_Facturas once the header procedure runs without error; the buttons
    ''' reset it to False before each save so an earlier success cannot hide a later failure.
    ''' </summary>
    Private FacturaGuardada As Boolean

    ''' <summary>
    ''' Rebuilds the totals from scratch on every call by zeroing the shared sums and walking every
    ''' list row; rows are read by column index, so the column order of ListViewDfactura is fixed: 4
    ''' subtotal, 6 IVA, 7 not-taxed IVA, 8 exempt, 9 commission.
    ''' </summary>
    Private Function Calculos() As Double
        VSubTotal = 0
        VIVA = 0
        VIVANGrabado = 0
        VIVAExento = 0
        VComision = 0
        Dim row As Integer

        For row = ListViewDfactura.Items.Count - 1 To 0 Step -1
            'Sumar el subtotal 
            VSubTotal = VSubTotal + CDec(ListViewDfactura.Items(row).SubItems(4).Text)
            'Sumar El Total de IVA
            VIVA = VIVA + CDec(ListViewDfactura.Items(row).SubItems(6).Text)
            '15% de IVA
            VIVANGrabado = VIVANGrabado + CDec(ListViewDfactura.Items(row).SubItems(7).Text)
            'IVA Exento de impuesto
            VIVAExento = VIVAExento + CDec(ListViewDfactura.Items(row).SubItems(8).Text)
            'Suma comision
            VComision = VComision + CDec(ListViewDfactura.Items(row).SubItems(9).Text)

        Next
        'Mostramos los datos en los cuadros de texto.
        txtstotal.Text = Format(VSubTotal, " #,##0.00")
        ' The formatted boxes feed the save: Guardar_Facturas sends txtstotal, txtiva, txtivaex
        ' and txtivang as Money parameters, so their text must stay parseable as numbers.
        txtiva.Text = Format(VIVA, " #,##0.00")
        txtivang.Text = Format(VIVANGrabado, " #,##0.00")
        txtivaex.Text = Format(VIVAExento, " #,##0.00")

        'Condiciones para comprobar que tipo de impuesto se utilizara y para calcular el total
        If cbimpuesto.Text = "NGrabado" Then
            ' For NGrabado the total is the subtotal alone and txtivang is replaced by 15% of it,
            ' e.g. subtotal 200.00 gives total 200.00 and txtivang 30.00, overwriting the column-7
            ' sum shown just above.
            txttotal.Text = Format(VSubTotal, " #,##0.00")
            txtivang.Text = Format((VSubTotal) * 0.15, " #,##0.00")
        Else
            ' Otherwise the total adds the IVA as read back from txtiva rather than VIVA, e.g.
            ' subtotal 200.00 and IVA 30.00 give 230.00.
            txttotal.Text = Format((VSubTotal) + CType(txtiva.Text, Double), " #,##0.00")
        End If
    End Function
    ''' <summary>
    ''' Reloads the list on every focus, so newly added sellers appear; column 2 of each item
    ''' (Comision) is read by Guardar_Facturas through SelectedItem(2).
    ''' </summary>
    Private Sub cbvendedor_GotFocus(sender As Object, e As EventArgs) Handles cbvendedor.GotFocus
        'cargar combobox con declaracion previa
        funciones.cargar_combobox(cbvendedor, "select (Nombres  + ' '+ Apellidos) as Vendedor,CodEmpleado,Comision from NMEmpleados where TipoEmpleado=1", "Vendedor", "CodEmpleado")
    End Sub

    Private Sub cbvendedor_TextChanged(sender As Object, e As EventArgs) Handles cbvendedor.TextChanged
        ' Products can be added only after both seller and client have text; clearing either
        ' disables the product group again.
        If cbvendedor.Text <> "" And cbcliente.Text <> "" Then
            gbProducto.Enabled = True
        Else
            gbProducto.Enabled = False
        End If
    End Sub

    Private Sub cbvendedor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbvendedor.SelectedIndexChanged
        'Segun el valor seleccionado en el combobox carvendedor mostramos en los cuadros de texto los valores correspondientes 
        'Eliminamos los btos nulos
        txtvendedor.Text = Trim(cbvendedor.SelectedItem(1))
    End Sub

    Private Sub ListViewDfactura_DoubleClick(sender As Object, e As EventArgs) Handles ListViewDfactura.DoubleClick
        Dim row As Integer

        ' Nothing happens when no row is selected; on "No" the list is left unchanged.
        If ListViewDfactura.SelectedItems.Count > 0 Then
            Dim msg As String
            msg = MsgBox("Desea Eliminar Esta Venta", vbYesNo, "SAIS")
            If msg = vbYes Then
                ' Removing an item shrinks SelectedItems, so the loop walks it from the last index
                ' down to keep the remaining indexes valid.
                For row = ListViewDfactura.SelectedItems.Count - 1 To 0 Step -1
                    ListViewDfactura.SelectedItems(row).Remove() 'eliminamos el item
                Next
                ' Totals must be recomputed here or the text boxes would still include the removed
                ' lines when saved.
                Call Calculos() 'Calculamos 
                cbproducto.Focus()  'Seleccionamos kel cuadro de texto en codproducto
            Else
                Exit Sub
            End If
        End If
    End Sub

    Private Sub txtporcentaje_TextChanged(sender As Object, e As EventArgs) Handles txtporcentaje.TextChanged

    End Sub

    ''' <summary>
    ''' Adds the invoice total to the client's sub-account balance; the client combo must have a
    ''' selected item whose columns 1 and 2 hold the sub-account and account codes.
    ''' </summary>
    Public Sub Actualizar_SaldosCC()
        Dim cmd As New SqlCommand(cn)
        Dim cnx As New SqlConnection(cn)
        Dim CodSubCuenta, CodCuenta As String
        CodSubCuenta = cbcliente.SelectedItem(1)
        CodCuenta = cbcliente.SelectedItem(2)

        Try
            'Actualizar saldos
            cmd = New SqlCommand("UPDATE CTSubCuentas SET BalanceSCta= BalanceSCta + @Total WHERE CodSubCuenta = @CodSubCuenta and CodCuenta=@CodCuenta", cnx)
            ' The total is passed as text, so the update uses whatever txttotal shows, as
            ' formatted by Calculos.
            cmd.Parameters.AddWithValue("@Total", txttotal.Text)
            cmd.Parameters.AddWithValue("@CodSubCuenta", CodSubCuenta)
            cmd.Parameters.AddWithValue("@CodCuenta", CodCuenta)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("query: " & vbNewLine & ex.Message)
        Finally
            ' Runs on success and failure, closing the private connection used by this command
            ' rather than the shared CnxSql.
            cmd.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs the kardex-output procedure for the number in IdFactAuto with the serie fixed to NA, on
    ''' the shared connection.
    ''' </summary>
    Public Sub Salida_Kardex()
        Dim query = "sp_SalIVKardex_x_Venta"
        Dim CmdKardex As New SqlCommand(query)

        CmdKardex.CommandType = CommandType.StoredProcedure
        CmdKardex.Parameters.Add("@NoFacturaVenta", SqlDbType.Int).Value = IdFactAuto
        CmdKardex.Parameters.Add("@Serie", SqlDbType.Char).Value = "NA"
        CmdKardex.Connection = CnxSql

        Try
            CnxSql.Open()
            CmdKardex.ExecuteNonQuery()
            ' The connection is closed on success and again in the handler, because only
            ' SqlException is caught here; any other exception leaves the method with CnxSql still
            ' open.
            If CnxSql.State = ConnectionState.Open Then
                CnxSql.Close()
            End If
        Catch ex As SqlException
            MsgBox("Verificar que los datos sean correctos")
            If CnxSql.State = ConnectionState.Open Then
                CnxSql.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Writes the header through a stored procedure, then replaces the detail lines; an empty
    ''' client stops before any database work.
    ''' </summary>
    Public Sub Guardar_Facturas()
        If cbcliente.Text <> "" Then
            'validamos tipo de ingresos y tipo de impuestos
            Dim query As String
            ' A non-empty VSiExistePR means the record already exists, so it is modified instead
            ' of inserted.
            If VSiExistePR <> "" Then
                query = "Modificar_Factura"
            Else
                query = "Ingresar_Factura"
            End If
            Dim Cmd As New SqlCommand(query)
            Cmd.CommandType = CommandType.StoredProcedure
            'Parametros de la Factura
            Cmd.Parameters.Add("@serie", SqlDbType.Char).Value = Trim(cbserie.Text)
            ' Text values are placed straight into typed parameters and are converted when the
            ' command executes, so a non-numeric box fails the whole save in the Catch below.
            Cmd.Parameters.Add("@NoFactura", SqlDbType.Int).Value = txtfactura.Text
            Cmd.Parameters.Add("@FechaFactura", SqlDbType.DateTime).Value = dtpfecha.Text
            Cmd.Parameters.Add("@CodVendedor", SqlDbType.Int).Value = txtvendedor.Text
            Cmd.Parameters.Add("@Tipo", SqlDbType.NVarChar).Value = cbfpago.Text
            Cmd.Parameters.Add("@CodCliente", SqlDbType.Int).Value = txtcliente.Text
            Cmd.Parameters.Add("@SubTotal", SqlDbType.Money).Value = txtstotal.Text
            Cmd.Parameters.Add("@IVA", SqlDbType.Money).Value = txtiva.Text 'impuesto =15%
            Cmd.Parameters.Add("@IVAExento", SqlDbType.Money).Value = txtivaex.Text
            Cmd.Parameters.Add("@IVANGrabado", SqlDbType.Money).Value = txtivang.Text
            If txtTC.Text <> "" Then
                Cmd.Parameters.Add("@TC", SqlDbType.Money).Value = txtTC.Text
            Else
                Cmd.Parameters.Add("@TC", SqlDbType.Money).Value = DBNull.Value
            End If
            If txtDescripcion.Text <> "" Then
                Cmd.Parameters.Add("@Descripcion", SqlDbType.NVarChar).Value = txtDescripcion.Text
            Else
                Cmd.Parameters.Add("@Descripcion", SqlDbType.NVarChar).Value = DBNull.Value
            End If
            Cmd.Parameters.Add("@Total", SqlDbType.Money).Value = txttotal.Text
            Cmd.Parameters.Add("@FechaVencimiento", SqlDbType.DateTime).Value = dtpvencimiento.Text
            ' Val reads only the leading numeric part of the box, and the result is formatted to
            ' two decimals before being sent as Money.
            Cmd.Parameters.Add("@Comision", SqlDbType.Money).Value = Format(Val(txtcomision.Text), " #,##0.00")
            Dim VTotalComision As Decimal = Val(CType(txttotal.Text, Decimal)) * (Val(cbvendedor.SelectedItem(2)) / 100)

            ' Tax type maps to @Exenta: Grabado 0, NGrabado 1, any other text 2.
            If cbimpuesto.Text = "Grabado" Then
                Cmd.Parameters.Add("@Exenta", SqlDbType.SmallInt).Value = 0
            ElseIf cbimpuesto.Text = "NGrabado" Then
                Cmd.Parameters.Add("@Exenta", SqlDbType.SmallInt).Value = 1
            Else
                Cmd.Parameters.Add("@Exenta", SqlDbType.SmallInt).Value = 2
            End If

            Cmd.Parameters.Add("@Observaciones", SqlDbType.NVarChar).Value = txtobservacion.Text
            Cmd.Parameters.Add("@Descuento", SqlDbType.Money).Value = txtDescuento.Text

            ' Cash sales are stored as state 0 and fully paid, credit sales as state 1 with
            ' nothing paid, and any other payment type as state 2, also fully paid.
            If cbfpago.Text = "Contado" Then
                Cmd.Parameters.Add("@Estado", SqlDbType.SmallInt).Value = 0
                Cmd.Parameters.Add("@TotalAbonado", SqlDbType.Money).Value = txttotal.Text
            ElseIf cbfpago.Text = "Credito" Then
                Cmd.Parameters.Add("@Estado", SqlDbType.SmallInt).Value = 1
                Cmd.Parameters.Add("@TotalAbonado", SqlDbType.Money).Value = 0
            Else
                Cmd.Parameters.Add("@Estado", SqlDbType.SmallInt).Value = 2
                Cmd.Parameters.Add("@TotalAbonado", SqlDbType.Money).Value = txttotal.Text
            End If

            Cmd.Connection = CnxSql
            Try
                CnxSql.Open()
                Cmd.ExecuteNonQuery()
                ' The flag is set as soon as the header is stored, before the detail steps, so a
                ' failure in those steps still reports the save as done.
                FacturaGuardada = True
                MsgBox(cbTipoRegistro.Text & "Agregada satisfactoriamente", vbOKOnly, "SAIS")
                ' The shared connection must be closed here because the detail steps that follow
                ' open connections of their own.
                If CnxSql.State = ConnectionState.Open Then
                    CnxSql.Close()
                End If

                'Eliminar primero los detalles de las facturas para insertar nuevamente 
                Eliminar_DFacturacion()
                'GuardarDetallesFACTURA
                Guardar_Detalle()

            Catch ex As Exception
                ' Any error in the header or in the detail steps ends up here with the same
                ' message and no detail from the exception.
                MsgBox("Verificar que los datos sean correctos", vbInformation, "SAIS")
                If CnxSql.State = ConnectionState.Open Then
                    CnxSql.Close()
                End If
            End Try
        Else
            MsgBox("Favor detallar al cliente", vbInformation, "SAIS")
        End If
    End Sub
    ' En esta funcion se guarda el detalle de facturacion
    Public Sub Guardar_CProduccion()
        ' DataAdapter.Update sends each pending row change in the table to the database through
        ' the adapter's commands; nothing is done when bs2 is not bound.
        If bs2.DataSource IsNot Nothing Then
            SqlDataAdapter2.Update(CType(bs2.DataSource, DataTable)) 'INSERTAMOS CON EL DATASET
        End If
    End Sub
    ''' <summary>
    ''' Same pattern for bs and the invoice detail table: only rows with pending changes are
    ''' written.
    ''' </summary>
    Public Sub Guardar_DetalleFactura2()
        If bs.DataSource IsNot Nothing Then
            SqlDataAdapter.Update(CType(bs.DataSource, DataTable))   'Insertamos los valores  en la tabla de Detallefactura
        End If
    End Sub
    ''' <summary>
    ''' Inserts one detail row per list item, one stored-procedure call each; column 1 is not read,
    ''' and column 9 (commission) is not sent.
    ''' </summary>
    Public Sub Guardar_DetalleFactura()
        Dim caso As String
        'Variables necesarias para el detalle
        Dim vPrecio, CostoProm, SubTotal, st, ttSubTotal, cantidad As Decimal
        Dim ProductoS As String = ""
        Dim ivacio As Decimal

        ' Each row opens and closes CnxSql on its own, and a failing row shows its message and the
        ' loop goes on with the next row, so a partial set of lines can be stored.
        For row = 0 To ListViewDfactura.Items.Count - 1
            'Obtener datos del detalle de facturacion
            For col = 0 To ListViewDfactura.Items(row).SubItems.Count - 1
                If col = 0 Then
                    ProductoS = Trim(ListViewDfactura.Items(row).SubItems(col).Text)
                ElseIf col = 2 Then
                    ' Text cells are converted implicitly to Decimal; a blank or non-numeric cell
                    ' throws before the command is built, outside the Try below.
                    cantidad = ListViewDfactura.Items(row).SubItems(col).Text
                ElseIf col = 3 Then
                    vPrecio = ListViewDfactura.Items(row).SubItems(col).Text
                ElseIf col = 4 Then
                    SubTotal = ListViewDfactura.Items(row).SubItems(col).Text
                ElseIf col = 5 Then 'En esta celda es donde debe de lleva el costo promedio
                    CostoProm = ListViewDfactura.Items(row).SubItems(col).Text
                ElseIf col = 6 Then
                    st = ListViewDfactura.Items(row).SubItems(col).Text
                ElseIf col = 7 Then
                    ttSubTotal = ListViewDfactura.Items(row).SubItems(col).Text
                ElseIf col = 8 Then
                    ivacio = ListViewDfactura.Items(row).SubItems(col).Text
                End If
            Next

            'Comprobar si es insert or update
            caso = "Ingresar_DFactura"
            Dim cmd As New SqlCommand(caso)
            cmd.CommandType = CommandType.StoredProcedure

            'Detalle de la Compra
            cmd.Parameters.Add("@Serie", SqlDbType.Char).Value = cbserie.Text
            cmd.Parameters.Add("@NoFactura", SqlDbType.Int).Value = txtfactura.Text
            cmd.Parameters.Add("@CodProducto", SqlDbType.Char).Value = ProductoS
            cmd.Parameters.Add("@Precio", SqlDbType.Money).Value = vPrecio
            cmd.Parameters.Add("@CostoProm", SqlDbType.Money).Value = CostoProm
            cmd.Parameters.Add("@Cantidad", SqlDbType.Int).Value = cantidad
            cmd.Parameters.Add("@IVA", SqlDbType.Money).Value = st
            cmd.Parameters.Add("@IVAExento", SqlDbType.Money).Value = ivacio
            cmd.Parameters.Add("@IVANGrabado", SqlDbType.Money).Value = ttSubTotal


            ' The exemption code follows which tax column is non-zero: IVA gives 0, not-taxed IVA
            ' 1, exempt 2; a row with all three at zero sends no @Exento at all.
            If st <> 0 Then
                cmd.Parameters.Add("@Exento", SqlDbType.Money).Value = 0
            End If

            If ttSubTotal <> 0 Then
                cmd.Parameters.Add("@Exento", SqlDbType.Money).Value = 1
            End If

            If ivacio <> 0 Then
                cmd.Parameters.Add("@Exento", SqlDbType.Money).Value = 2
            End If

            cmd.Parameters.Add("@SubTotal", SqlDbType.Money).Value = SubTotal

            cmd.Connection = CnxSql
            Try
                CnxSql.Open()
                cmd.ExecuteNonQuery()

                If CnxSql.State = ConnectionState.Open Then
                    CnxSql.Close()
                End If
            Catch ex As Exception
                MsgBox("Verifique que los datos esten correctos" & ex.Message)
                If CnxSql.State = ConnectionState.Open Then
                    CnxSql.Close()
                End If
            End Try
        Next
    End Sub


    ''' <summary>
    ''' Closes the shared connection and the form whenever Ncliente is not 1.
    ''' </summary>
    Private Sub FrmFacturacion_Validated(sender As Object, e As EventArgs) Handles Me.Validated
        If Ncliente <> 1 Then
            If CnxSql.State = ConnectionState.Open Then
                CnxSql.Close()
            End If
            Me.Close()
        End If
    End Sub

    Private Sub btguardar_Click(sender As Object, e As EventArgs) Handles btguardar.Click
        If cbcliente.Text <> "" Then
            ' Saving needs a client, at least one grid row and a non-zero total.
            If dgvFacturacion.RowCount > 0 And txttotal.Text <> 0 Then

                ' Guardar_Facturas calls Open on CnxSql, which fails if the connection is already
                ' open, so it is closed first.
                If CnxSql.State = ConnectionState.Open Then
                    CnxSql.Close()
                End If
                ISCERRAR = 1
                dgvFacturacion.Focus()
                FacturaGuardada = False
                Guardar_Facturas()
                ' A failed header save keeps the form open with its data so the user can correct
                ' it.
                If Not FacturaGuardada Then Exit Sub
                FocusTxtFactura = 0
                Me.Close()
                FrmVentas.Show()
            Else
                MsgBox("Ventas No Registradas", vbInformation, "SAIS")
            End If

        Else
            MsgBox("Favor detallar al cliente", vbInformation, "SAIS")
        End If
    End Sub

    Public Sub Validar_Servicios()

    End Sub

    ''' <summary>
    ''' Saves exactly like btguardar_Click, then loads the saved record back from VTIFactura and
    ''' shows it as a report.
    ''' </summary>
    Private Sub btimprimir_Click(sender As Object, e As EventArgs) Handles btimprimir.Click
        Dim Query As String = ""
        If cbcliente.Text <> "" Then

            If dgvFacturacion.RowCount > 0 And txttotal.Text <> 0 Then

                If CnxSql.State = ConnectionState.Open Then
                    CnxSql.Close()
                End If
                ISCERRAR = 1
                dgvFacturacion.Focus()
                FacturaGuardada = False
                Guardar_Facturas()
                If Not FacturaGuardada Then Exit Sub


                'declaracion de variable Selectfactura para filtrar los datos  
                If cbTipoRegistro.Text = "Remisiones Servicios" Then
                    ' The view holds both kinds of record, so CTipo picks Remision or Facturacion
                    ' to match the register type.
                    Query = "Select * from VTIFactura where Registro =@Registro and Serie =@Serie and CTipo='Remision' "
                Else
                    Query = "Select * from VTIFactura where Registro =@Registro and Serie =@Serie and CTipo='Facturacion' "
                End If
                Dim ad As New SqlDataAdapter(Query, Cnx) 'llenado de datos
                ' Converting through CInt drops leading zeros and spaces, e.g. "0045" becomes
                ' "45", matching Registro in the view.
                ad.SelectCommand.Parameters.AddWithValue("@Registro", CStr(CInt(txtfactura.Text)))
                ad.SelectCommand.Parameters.AddWithValue("@Serie", Trim(cbserie.Text))
                Dim DT As New DataSet
                ad.Fill(DT, "VTIFactura")

                'Interfaz para imprimir Facturacion
                Dim letra As TextObject
                Dim CR As New ReportDocument()
                Dim titulo As TextObject
                ' Remissions use their own report with the title text replaced; every other type
                ' uses the proforma report.
                If cbTipoRegistro.Text = "Remisiones Servicios" Then
                    CR = New CRRemisionS
                    titulo = CR.ReportDefinition.ReportObjects("titulo")
                    titulo.Text = "REMISION X SERVICIOS"
                    titulo.Font.Size.ToString(500)

                Else
                    CR = New CRProformasS
                End If

                'Monto en letras
                letra = CR.ReportDefinition.ReportObjects("txtMontoL")
                ' Formatting rounds the total to two decimals before it is turned into words, e.g.
                ' 1500.456 prints as 1500.46.
                Dim mon As Decimal = CType(Trim(Format(CDbl(txttotal.Text), " #,##0.00")), Decimal)
                letra.Text = "SON:" & monto_letras.Letras(mon)

                ' For proformas, the NombreS1 field in Section3 is hidden, and only when it really
                ' is a field object.
                If cbTipoRegistro.Text = "Proformas" Then
                    Dim objSeccion As Section
                    objSeccion = CR.ReportDefinition.Sections("Section3")

                    If objSeccion.ReportObjects("NombreS1").Kind = CrystalDecisions.Shared.ReportObjectKind.FieldObject Then
                        Dim field As FieldObject
                        Dim fmt As FieldFormat

                        field = objSeccion.ReportObjects("NombreS1")
                        fmt = field.FieldFormat
                        field.ObjectFormat.EnableSuppress = True


                    End If
                End If
                ' The data set must be attached before display; the report form gets the number
                ' and serie for its own use.
                CR.SetDataSource(DT)
                FrmrProforma.txtNProforma.Text = txtfactura.Text
                conexion.VImprSerie = Trim(cbserie.Text)
                If Me IsNot Nothing Then Me.Close() 'cierra el formulario actual
                FocusTxtFactura = 0
                Me.Close()
                Mostrar_Reporte(FrmrProforma.CRV1, CR)
                ISCTipoRegistro = "Proforma"
                FrmrProforma.Show()
            Else
                MsgBox("Ventas No Registradas", vbInformation, "SAIS")
            End If
        Else
            MsgBox("Favor detalle Cliente", vbInformation, "SAIS")
        End If
    End Sub

    ''' <summary>
    ''' Leaving a record that was never saved (VSiExistePR empty) deletes its cost rows; ISCERRAR
    ''' records which case applied.
    ''' </summary>
    Private Sub btsalir_Click(sender As Object, e As EventArgs) Handles btsalir.Click
        If CnxSql.State = ConnectionState.Open Then
            CnxSql.Close()
        End If
        If VSiExistePR = "" Then
            Call Eliminar_CProduccion()
            ISCERRAR = 0
        Else
            ISCERRAR = 1
        End If
        FocusTxtFactura = 0
        Me.Close()
        FrmVentas.Show()
        FrmVentas.Focus()
        'Eliminar CProduccion  que esta  en 0 
    End Sub

    ''' <summary>
    ''' Removes cost rows for the current number unless a header with that number already exists in
    ''' VTFactura.
    ''' </summary>
    Public Sub Eliminar_CProduccion()
        Dim cmd As New SqlCommand(cn)
        Dim cnx As New SqlConnection(cn)
        Try
            'Borramos los datos por el  codigo del producto-------------------------------------------------
            cmd = New SqlCommand("delete from VTCProduccion WHERE NoFactura=@NoFactura and NoFactura not in (select NoFactura from VTFactura)", cnx)
            ' Costs are keyed by number alone: those of a number saved in any serie stay.
            cmd.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
            ' The command runs on its own connection, closed in Finally on every path; the check
            ' below closes the shared CnxSql only if it was left open elsewhere.
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            If CnxSql.State = ConnectionState.Open Then
                CnxSql.Close()
            End If
            '-----------------------------------------------------------------------------------------------
        Catch ex As Exception
            MsgBox("query: " & vbNewLine & ex.Message)
        Finally
            cmd.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the stored lines for the current number and serie together, so the same number in
    ''' another serie keeps its lines.
    ''' </summary>
    Public Sub Eliminar_DFacturacion()
        Dim cmd As New SqlCommand(cn)
        Dim cnx As New SqlConnection(cn)

        Try
            'Borramos los datos por el  codigo del producto-------------------------------------------------
            cmd = New SqlCommand("delete from VTDetalleFactura WHERE NoFactura=@NoFactura and Serie=@Serie", cnx)
            cmd.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
            cmd.Parameters.AddWithValue("@Serie", Trim(cbserie.Text))
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()

            If CnxSql.State = ConnectionState.Open Then
                CnxSql.Close()
            End If
            '-----------------------------------------------------------------------------------------------
        Catch ex As Exception
            MsgBox("query: " & vbNewLine & ex.Message)
        Finally
            cmd.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Proformas take serie PR and Facturacion takes NA; other types keep the current serie, and a
    ''' new number is then fetched in every case.
    ''' </summary>
    Private Sub cbTipoRegistro_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbTipoRegistro.SelectedIndexChanged
        If cbTipoRegistro.Text = "Proformas" Then
            cbserie.Text = "PR"
        ElseIf cbTipoRegistro.Text = "Facturacion" Then
            cbserie.Text = "NA"
        End If
        Call Factura_Autonumerico()
        ' IdFactAuto is read after Factura_Autonumerico runs and becomes the number shown and
        ' later saved.
        txtfactura.Text = IdFactAuto

    End Sub

    ''' <summary>
    ''' Adding 0 to CodProducto makes SQL Server sort the codes as numbers, so 2 comes before 10,
    ''' instead of as text.
    ''' </summary>
    Private Sub cbproducto_GotFocus(sender As Object, e As EventArgs) Handles cbproducto.GotFocus
        'cargar combobox con declaracion previa---
        funciones.cargar_combobox(cbproducto, "select * from CBServicios Order by CodProducto + 0 asc", "Nombre", "Codproducto")
    End Sub

End Class
