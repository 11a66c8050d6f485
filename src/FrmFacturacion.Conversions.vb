' Loads a saved document (series in cbserie, number typed in txtfactura) into the billing form and
' copies it into a new document of another series. Typing a number first runs a status check that
' refuses states 4, 5 and 9. It then loads the lines into the grid and the header into bound
' controls. Each of the three conversion buttons prompts for a new number and runs two
' INSERT…SELECT statements through Trasladar_AFactura, header first and then lines, stopping when
' the shared flag VLIsExiste reports a failure. State passes through form-level and shared
' variables such as Consultas, VAFactura, VLRegistro, IdRegULT and VLIsExiste.
Imports System.Data.SqlClient
Partial Public Class FrmFacturacion
    Inherits Form

    ''' <summary>
    ''' Acts only while FocusTxtFactura is 1; a change made while it holds any other value is
    ''' ignored entirely, including the cbcliente update at the end.
    ''' </summary>
    Private Sub txtfactura_TextChanged(sender As Object, e As EventArgs) Handles txtfactura.TextChanged
        If FocusTxtFactura = 1 Then
            SiExiste_Proforma()
            Estado_Proforma()
            ' VSiEstado was just refreshed by Estado_Proforma, so these two calls must stay before
            ' the test. On 4, 5 or 9 the handler returns without loading anything and without
            ' setting cbcliente.
            If VSiEstado = 4 Or VSiEstado = 5 Or VSiEstado = 9 Then
                MsgBox("El Registro se encuentra cobrado o abonado o anulado", MsgBoxStyle.Information, "LANVELIA")
                Exit Sub
            Else
                If txtfactura.Text <> "" Then
                    cbdiasF.Text = ""
                    ' The number and series are quote-escaped by LiteralSql, so 12'A becomes 12''A
                    ' inside the literal. The text is stored in Consultas just before
                    ' cargar_DataList is called.
                    Consultas = "Select Serie,NoFactura,IdDetalle,CodProducto as Servicio,Cantidad,CodServicio as Item,NombreS as Descripción,Precio,CostoProm,Exento,IVA,IVAExento,IVANGrabado,SubTotal,FechaAlta,SOUser,Estado from VTDetalleFactura where NoFactura='" & LiteralSql(txtfactura.Text) & "' and Serie='" & LiteralSql(cbserie.Text) & "'"
                    cargar_DataList()


                    Me.dgvFacturacion.DefaultCellStyle.Font = New Font("Cambria", 10)
                    ' The discount percent is reset before the header load. Cargar_DatosProforma
                    ' clears txtPDesc's binding but never re-adds it, so this 0 remains.
                    txtPDesc.Text = 0
                    Cargar_DatosProforma()
                    Clientes_Facturas()
                    ' Cargar_DatosProforma copies the raw Exenta value into cbimpuesto; codes 1
                    ' and 0 become the labels NGrabado and Grabado, and any other text is left
                    ' unchanged. Calular_Subtotal then runs on the label.
                    If cbimpuesto.Text = "1" Then
                        cbimpuesto.Text = "NGrabado"
                    ElseIf cbimpuesto.Text = "0" Then
                        cbimpuesto.Text = "Grabado"
                    End If
                    Calular_Subtotal()

                End If

            End If

            ' Runs in both branches, so it also runs when txtfactura has been emptied; it takes
            ' whatever VSiExistePR holds after the earlier calls.
            cbcliente.Text = VSiExistePR
        End If

    End Sub


    ''' <summary>
    ''' Reads the header of the document cbserie/txtfactura, with vendor name and client RUC, and
    ''' binds its fields to the header controls, or resets tax and payment defaults when nothing
    ''' matches.
    ''' </summary>
    Sub Cargar_DatosProforma()
        ' Only the shared CnxSql is closed here; the query itself runs on Cnx, which Fill opens
        ' and closes by itself when it finds it closed.
        If CnxSql.State = ConnectionState.Open Then
            CnxSql.Close()
        End If

        Dim sQuery As String = ""
        ' Both joins are inner, so a document whose vendor or client row is missing returns no
        ' rows and takes the default branch below.
        sQuery = "select *,NMEmpleados.Nombres + ' ' + NMEmpleados.Apellidos as Vendedor,NRuc from  dbo.VTFactura INNER JOIN dbo.NMEmpleados ON dbo.VTFactura.CodVendedor = dbo.NMEmpleados.CodEmpleado INNER JOIN  dbo.CCClientes ON dbo.VTFactura.CodCliente = dbo.CCClientes.CodCliente where Serie=@Serie  and NoFactura= @NoFactura"

        Dim SqlDataAdapter = New SqlDataAdapter(sQuery, Cnx)
        SqlDataAdapter.SelectCommand.Parameters.AddWithValue("@Serie", cbserie.Text)
        SqlDataAdapter.SelectCommand.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
        Dim DataSet As New DataSet()
        Dim dt As DataTable = New DataTable()
        ' Each Fill executes the query separately: the DataSet table backs the bindings, while dt
        ' gives the row count and the directly copied values.
        SqlDataAdapter.Fill(DataSet, "VTFactura")
        SqlDataAdapter.Fill(dt)

        If dt.Rows.Count > 0 Then

            ' Existing bindings are removed first because adding a second binding for the same
            ' property of a control throws.
            txtobservacion.DataBindings.Clear()
            txtcomision.DataBindings.Clear()
            dtpvencimiento.DataBindings.Clear()
            cbvendedor.DataBindings.Clear()
            txtcliente.DataBindings.Clear()
            txtDescripcion.DataBindings.Clear()
            txtRuc.DataBindings.Clear()
            dtpfecha.DataBindings.Clear()

            cbimpuesto.DataBindings.Clear()
            cbfpago.DataBindings.Clear()

            txtTC.DataBindings.Clear()
            txtOrden.DataBindings.Clear()
            txtPDesc.DataBindings.Clear()
            txtDescuento.DataBindings.Clear()


            ' Bindings through "VTFactura.<column>" show the current row of the DataSet table,
            ' which is the first row right after loading.
            txtobservacion.DataBindings.Add("text", DataSet, "VTFactura.Observaciones")
            txtcomision.DataBindings.Add("text", DataSet, "VTFactura.Comision")
            ' Value: Mono's DateTimePicker reads a Text only in its own display format.
            dtpvencimiento.DataBindings.Add("Value", DataSet, "VTFactura.FechaVencimiento")
            cbvendedor.DataBindings.Add("text", DataSet, "VTFactura.Vendedor")
            txtcliente.DataBindings.Add("text", DataSet, "VTFactura.CodCliente")
            txtDescripcion.DataBindings.Add("text", DataSet, "VTFactura.Descripcion")
            txtRuc.DataBindings.Add("text", DataSet, "VTFactura.NRuc")
            txtOrden.DataBindings.Add("text", DataSet, "VTFactura.NFactura")
            dtpfecha.DataBindings.Add("Value", DataSet, "VTFactura.FechaFactura")
            ' Tax code and rate copied, not bound: Mono checks a removed binding still, and cannot read an
            ' empty rate (or the tax label) back into the row, which keeps the form from closing.
            cbimpuesto.Text = dt.Rows(0)("Exenta").ToString
            cbfpago.DataBindings.Add("text", DataSet, "VTFactura.Tipo")
            txtTC.Text = dt.Rows(0)("TC").ToString
            txtDescuento.DataBindings.Add("text", DataSet, "VTFactura.Descuento")

        Else

            txtobservacion.DataBindings.Clear()
            txtcomision.DataBindings.Clear()
            dtpvencimiento.DataBindings.Clear()
            cbvendedor.DataBindings.Clear()
            txtcliente.DataBindings.Clear()
            txtDescripcion.DataBindings.Clear()
            txtRuc.DataBindings.Clear()
            dtpfecha.DataBindings.Clear()

            cbimpuesto.DataBindings.Clear()
            cbfpago.DataBindings.Clear()
            txtPDesc.DataBindings.Clear()
            txtDescuento.DataBindings.Clear()


            ' With no match, the bindings are dropped, so the text controls keep their last
            ' values; only tax and payment type are set to these defaults.
            cbimpuesto.Text = "Grabado"
            cbfpago.Text = "Credito"

        End If
    End Sub
    ''' <summary>
    ''' Fills ListFPendientes with code and name from CBServicios sorted by name; the two width
    ''' settings match the two columns the query returns.
    ''' </summary>
    Sub Lista_Servicios()

        funciones.mostrar_ListView(ListFPendientes, "select CodProducto as COD,Nombre as Servicio  from CBServicios Order by Nombre asc", "ais", "clientes")

        ListFPendientes.Columns(0).Width = 50
        ListFPendientes.Columns(1).Width = 200

    End Sub

    Private Sub BtnNS_Click(sender As Object, e As EventArgs) Handles btnNServicio.Click
        FrmNServicio.Show()
    End Sub

    Private Sub GroupBox7_Enter(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Any text other than these three leaves the grid font as it is; loading a document sets it
    ''' back to Cambria 10.
    ''' </summary>
    Private Sub cbVista_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbVista.SelectedIndexChanged

        If cbVista.Text = "Vista 12 Cambria" Then
            dgvFacturacion.DefaultCellStyle.Font = New Font("Cambria", 12)
        ElseIf cbVista.Text = "Vista 11 Cambria" Then
            dgvFacturacion.DefaultCellStyle.Font = New Font("Cambria", 11)
        ElseIf cbVista.Text = "Vista 10 Cambria" Then
            dgvFacturacion.DefaultCellStyle.Font = New Font("Cambria", 10)
        End If
    End Sub
    ''' <summary>
    ''' Same as the parameterized overload with an empty parameter array, for statements that carry
    ''' no parameters.
    ''' </summary>
    Sub Trasladar_AFactura(ByVal vconsulta As String)
        Trasladar_AFactura(vconsulta, New SqlParameter() {})
    End Sub
    ''' <summary>
    ''' Runs one statement on its own connection. Any exception sets VLIsExiste, which the caller
    ''' checks and resets; a broken key is reported as an existing invoice number, others as they are.
    ''' </summary>
    Private Sub Trasladar_AFactura(ByVal vconsulta As String, ByVal parametros As SqlParameter())
        Dim Cmd As New SqlCommand(conexion.cn)
        Dim Cn As New SqlConnection(conexion.cn)

        Try
            Cmd = New SqlCommand(vconsulta, Cn)
            Cmd.Parameters.AddRange(parametros)
            Cmd.Connection.Open()
            Cmd.ExecuteNonQuery()

        Catch ex As Exception
            ' The message text comes from Mensaje_Traslado; setting the flag to 1 is what makes
            ' the calling button stop before the next statement.
            MsgBox(Mensaje_Traslado(ex))
            VLIsExiste = 1
        Finally
            ' Cmd.Connection is Cn here; closing a connection that failed to open does nothing.
            Cmd.Connection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Copies the loaded NA document, header and lines, into a new NA number typed by the user.
    ''' </summary>
    Private Sub btnCFact_Click(sender As Object, e As EventArgs) Handles btnCFact.Click

        If cbcliente.Text <> "" Then

            ' And evaluates both sides, and txttotal.Text is compared with 0 numerically, so its
            ' text must convert to a number; a total of zero blocks the copy.
            If dgvFacturacion.RowCount > 0 And txttotal.Text <> 0 Then

                Dim varsNFact As String = 0
                varsNFact = InputBox("Digite el Numero de Factura a Convertir", "Nuevo Registro", "")
                ' A String is never DBNull.Value, so both cancel and empty input arrive as an
                ' empty string and reach the Else below.
                If varsNFact IsNot DBNull.Value Then

                    If varsNFact <> ("") Then
                        ' The source is always series NA, whatever cbserie shows. Example: loaded
                        ' 120 and input 121 give a new NA 121 header with every listed column of
                        ' NA 120.
                        VAFactura = "INSERT INTO VTFactura (Serie,NoFactura,FechaFactura,FechaVencimiento,CodVendedor,CodCliente,IdlPrecios,SubTotal,IVA,IVAExento,IVANGrabado,Descuento,Total,TotalAbonado,Comision,Exenta,Observaciones,Tipo,TC,Descripcion) SELECT 'NA',@NoNuevo,FechaFactura,FechaVencimiento,CodVendedor,CodCliente,IdlPrecios,SubTotal,IVA,IVAExento,IVANGrabado,Descuento,Total,TotalAbonado,Comision,Exenta,Observaciones,Tipo,TC,Descripcion FROM VTFactura WHERE NoFactura=@NoFactura and Serie='NA'"
                        ' Header and lines are copied by separate calls; when the header copy
                        ' fails the lines are not copied and the form stays open.
                        Trasladar_AFactura(VAFactura, {New SqlParameter("@NoNuevo", varsNFact), New SqlParameter("@NoFactura", txtfactura.Text)})
                        ' The flag is reset so the next conversion starts clean; Exit Sub leaves
                        ' the form open on the failed copy.
                        If VLIsExiste = 1 Then VLIsExiste = 0 : Exit Sub

                        ' IdDetalle, FechaAlta, SOUser and Estado are not listed, so the new lines
                        ' get whatever the table supplies for them.
                        VAFactura = "INSERT INTO VTDetalleFactura (Serie,NoFactura,CodProducto,CodServicio,NombreS,Precio,CostoProm,Cantidad,Exento,IVA,IVAExento,IVANGrabado,SubTotal) SELECT 'NA',@NoNuevo,CodProducto,CodServicio,NombreS,Precio,CostoProm,Cantidad,Exento,IVA,IVAExento,IVANGrabado,SubTotal FROM VTDetalleFactura WHERE NoFactura=@NoFactura and Serie='NA'"
                        Trasladar_AFactura(VAFactura, {New SqlParameter("@NoNuevo", varsNFact), New SqlParameter("@NoFactura", txtfactura.Text)})
                        If VLIsExiste = 1 Then VLIsExiste = 0 : Exit Sub
                        MsgBox("Factura Trasladada", MsgBoxStyle.Information, "LANVELIA")
                    Else
                        MsgBox("No se ha cargado ninguna Factura", MsgBoxStyle.Information, "LANVELIA")

                    End If
                End If

                ' The form closes and returns to FrmVentas even after a cancel.
                Me.Close()
                FrmVentas.Show()
                FrmVentas.Focus()

            Else
                MsgBox("No se ha cargado ninguna Factura", MsgBoxStyle.Information, "LANVELIA")

            End If
        Else
            MsgBox("No se ha cargado ninguna Factura", MsgBoxStyle.Information, "LANVELIA")

        End If

    End Sub
    ''' <summary>
    ''' ItemServicio must be a valid grid row index, or the Rows indexer throws; the code goes into
    ''' the cell at index 3.
    ''' </summary>
    Private Sub txtCodServ_TextChanged(sender As Object, e As EventArgs) Handles txtCodServ.TextChanged
        dgvFacturacion.Rows(ItemServicio).Cells(3).Value = txtCodServ.Text
    End Sub

    Private Sub ListFPendientes_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub dgvFacturacion_CellErrorTextChanged(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    ''' <summary>
    ''' Copies the loaded NA document into series OT under a typed number and links the new header
    ''' back to the source number.
    ''' </summary>
    Private Sub btnOrden_Click(sender As Object, e As EventArgs) Handles btnOrden.Click

        If cbcliente.Text <> "" Then
            If dgvFacturacion.RowCount > 0 And txttotal.Text <> 0 Then

                Dim varsNOt As String = 0

                varsNOt = InputBox("Digite el Numero de Orden de Trabajo a Convertir", "Nuevo Registro", "")
                If varsNOt IsNot DBNull.Value Then

                    If varsNOt <> ("") Then
                        ' Example: source 120, input 7 give OT 7 with NFactura 'FACT: 120',
                        ' FFactura from the date picker and Estado 0.
                        VAFactura = "INSERT INTO VTFactura (Serie,NoFactura,FechaFactura,FechaVencimiento,CodVendedor,CodCliente,IdlPrecios,SubTotal,IVA,IVAExento,IVANGrabado,Descuento,Total,TotalAbonado,Comision,Exenta,Observaciones,Tipo,TC,Descripcion,NFactura,FFactura,Estado) SELECT 'OT',@NoNuevo,FechaFactura,FechaVencimiento,CodVendedor,CodCliente,IdlPrecios,SubTotal,IVA,IVAExento,IVANGrabado,Descuento,Total,TotalAbonado,Comision,Exenta,Observaciones,Tipo,TC,Descripcion,'FACT: ' + @NoFactura,@FFactura,0 FROM VTFactura WHERE NoFactura=@NoFactura and Serie='NA'"
                        ' dtpfecha.Text is sent as a string, so the server must convert the
                        ' picker's display format to the FFactura column type.
                        Trasladar_AFactura(VAFactura, {New SqlParameter("@NoNuevo", varsNOt), New SqlParameter("@NoFactura", txtfactura.Text), New SqlParameter("@FFactura", dtpfecha.Text)})
                        If VLIsExiste = 1 Then VLIsExiste = 0 : Exit Sub

                        VAFactura = "INSERT INTO VTDetalleFactura (Serie,NoFactura,CodProducto,CodServicio,NombreS,Precio,CostoProm,Cantidad,Exento,IVA,IVAExento,IVANGrabado,SubTotal) SELECT 'OT',@NoNuevo,CodProducto,CodServicio,NombreS,Precio,CostoProm,Cantidad,Exento,IVA,IVAExento,IVANGrabado,SubTotal FROM VTDetalleFactura WHERE NoFactura=@NoFactura and Serie='NA'"
                        Trasladar_AFactura(VAFactura, {New SqlParameter("@NoNuevo", varsNOt), New SqlParameter("@NoFactura", txtfactura.Text)})
                        If VLIsExiste = 1 Then VLIsExiste = 0 : Exit Sub
                        MsgBox("Factura Actualizada a Orden de Trabajo", MsgBoxStyle.Information, "LANVELIA")

                    Else
                        MsgBox("No se ha cargado ninguna Factura", MsgBoxStyle.Information, "LANVELIA")
                        ' Unlike the other two buttons, empty input keeps the form open; it closes
                        ' only after both inserts succeed.
                        Exit Sub
                    End If
                    Me.Close()
                    FrmVentas.Show()
                    FrmVentas.Focus()

                End If

            Else
                MsgBox("No se ha cargado ninguna Factura", MsgBoxStyle.Information, "LANVELIA")

            End If
        Else
            MsgBox("No se ha cargado ninguna Factura", MsgBoxStyle.Information, "LANVELIA")

        End If

    End Sub

    Private Sub GroupBox7_Enter_1(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Puts the highest NoFactura of series VLRegistro into IdRegULT, or 0 when the series has no
    ''' rows.
    ''' </summary>
    Sub registro_Ultimo()
        Dim Cmd As New SqlCommand(conexion.cn)
        Dim Cn As New SqlConnection(conexion.cn)

        Try

            Cmd = New SqlCommand("SELECT MAX(NoFactura) AS cod FROM dbo.VTFactura where serie = @serie", Cn)
            ' VLRegistro left at Nothing is sent as an empty series.
            Cmd.Parameters.AddWithValue("@serie", If(VLRegistro, ""))
            Cmd.Connection.Open()
            ' MAX over no rows returns NULL, which reaches here as DBNull.Value whose text is
            ' empty, giving 0. A non-empty result runs ExecuteScalar a second time to read the
            ' value.
            If String.IsNullOrEmpty(Cmd.ExecuteScalar.ToString) Then
                IdRegULT = 0
            Else
                IdRegULT = Cmd.ExecuteScalar.ToString
            End If

        Catch ex As Exception
            ' On error IdRegULT keeps whatever value it held before.
            MsgBox("query: " & vbNewLine & ex.Message)

        Finally
            Cmd.Connection.Close()

        End Try
    End Sub
    ''' <summary>
    ''' Copies the loaded document into series RM, taking the source series from cbTipoRegistro.
    ''' </summary>
    Private Sub BtnCRem_Click(sender As Object, e As EventArgs) Handles BtnCRem.Click

        Dim varSerie As String = ""

        ' Only these two constants can reach the SQL text where varSerie is concatenated:
        ' Facturacion selects NA and any other choice selects RM.
        If cbTipoRegistro.Text = "Facturacion" Then
            varSerie = "NA"
        Else
            varSerie = "RM"
        End If


        If cbcliente.Text <> "" Then
            ' Unlike the other two conversions, there is no check on txttotal here.
            If dgvFacturacion.RowCount > 0 Then

                Dim varsNRem As String = 0
                ' The prompt shows the last RM number, for example ULT:'45', so the user can pick
                ' the next one.
                VLRegistro = "RM"
                registro_Ultimo()
                varsNRem = InputBox("Digite el Numero de Remision a Convertir;ULT:'" & IdRegULT & "'", "Nuevo Registro", "")
                If varsNRem IsNot DBNull.Value Then

                    If varsNRem <> ("") Then
                        ' Example: Facturacion, loaded 120 and input 46 copy header NA 120 into RM
                        ' 46.
                        VAFactura = "INSERT INTO VTFactura (Serie,NoFactura,FechaFactura,FechaVencimiento,CodVendedor,CodCliente,IdlPrecios,SubTotal,IVA,IVAExento,IVANGrabado,Descuento,Total,TotalAbonado,Comision,Exenta,Observaciones,Tipo,TC,Descripcion) SELECT 'RM',@NoNuevo,FechaFactura,FechaVencimiento,CodVendedor,CodCliente,IdlPrecios,SubTotal,IVA,IVAExento,IVANGrabado,Descuento,Total,TotalAbonado,Comision,Exenta,Observaciones,Tipo,TC,Descripcion FROM VTFactura WHERE NoFactura=@NoFactura and Serie='" & varSerie & "'"
                        Trasladar_AFactura(VAFactura, {New SqlParameter("@NoNuevo", varsNRem), New SqlParameter("@NoFactura", txtfactura.Text)})
                        If VLIsExiste = 1 Then VLIsExiste = 0 : Exit Sub

                        VAFactura = "INSERT INTO VTDetalleFactura (Serie,NoFactura,CodProducto,CodServicio,NombreS,Precio,CostoProm,Cantidad,Exento,IVA,IVAExento,IVANGrabado,SubTotal) SELECT 'RM',@NoNuevo,CodProducto,CodServicio,NombreS,Precio,CostoProm,Cantidad,Exento,IVA,IVAExento,IVANGrabado,SubTotal FROM VTDetalleFactura WHERE NoFactura=@NoFactura and Serie='" & varSerie & "'"
                        Trasladar_AFactura(VAFactura, {New SqlParameter("@NoNuevo", varsNRem), New SqlParameter("@NoFactura", txtfactura.Text)})
                        If VLIsExiste = 1 Then VLIsExiste = 0 : Exit Sub
                        MsgBox("'" & cbTipoRegistro.Text & " ' Trasladada a Remision", MsgBoxStyle.Information, "LANVELIA")
                    Else
                        MsgBox("No se ha cargado ningun registro", MsgBoxStyle.Information, "LANVELIA")

                    End If
                End If

                ' Reached after success, cancel or empty input; only a failed insert exits
                ' earlier.
                Me.Close()
                FrmVentas.Show()
                FrmVentas.Focus()

            Else
                MsgBox("No se ha cargado ninguna Registro", MsgBoxStyle.Information, "LANVELIA")

            End If
        Else
            MsgBox("No se ha cargado ninguna Registro", MsgBoxStyle.Information, "LANVELIA")

        End If

    End Sub
    ''' <summary>
    ''' Makes text fit inside a single-quoted SQL literal: Nothing becomes "" and each quote is
    ''' doubled, so O'Neil becomes O''Neil.
    ''' </summary>
    Private Shared Function LiteralSql(ByVal valor As String) As String
        If valor Is Nothing Then
            Return ""
        End If
        Return valor.Replace("'", "''")
    End Function
    Private Sub txtMonto_TextChanged(sender As Object, e As EventArgs)

    End Sub
    Private Sub txtiva_TextChanged(sender As Object, e As EventArgs)

    End Sub

End Class
