Imports System.Data.SqlClient

''' <summary>
''' The proforma editor's members that its twin FrmProformasSC holds: opening a proforma by its
''' number, the production-cost panel and the copy of a proforma into another series.
''' </summary>
Partial Public Class FrmProformas
    Inherits System.Windows.Forms.Form

    Dim VLIsExiste As Integer = 0

    ''' <summary>Sets VSiExistePR to the client of proforma txtfactura of series cbserie, or Nothing.</summary>
    Sub SiExiste_Proforma()
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
        Dim query As String = "select Nombres + ' ' + Apellidos as Cliente from VTFactura inner join dbo.CCClientes ON  VTFactura.CodCliente= CCClientes.CodCliente where VTFactura.NoFactura = @NoFactura and Serie = @Serie"
        Try
            Dim cmd As New SqlCommand(query, CnxSql)
            cmd.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
            cmd.Parameters.AddWithValue("@Serie", cbserie.Text)
            CnxSql.Open()
            VSiExistePR = cmd.ExecuteScalar()
        Catch ex As Exception
        Finally
            If CnxSql.State <> ConnectionState.Closed Then CnxSql.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The first time a line (NoFactura, Item) is seen, seeds its fifteen production steps in
    ''' VTCProduccion with no cost; then shows the line's steps in dgvCProduccion.
    ''' </summary>
    Sub GuardarCProduccion()
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
        Dim VRowActual As DataGridViewRow = dgvFacturacion.CurrentRow
        If VRowActual Is Nothing OrElse VRowActual.Cells(4).Value Is DBNull.Value Then Exit Sub
        Dim VServicio As String = Trim(VRowActual.Cells(5).Value)
        Dim cnx As New SqlConnection(cn)
        Try
            Dim cmd As New SqlCommand("select count(*) from VTCProduccion where NoFactura = @NoFactura and CodServicio = @CodServicio", cnx)
            cmd.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
            cmd.Parameters.AddWithValue("@CodServicio", VServicio)
            cmd.Connection.Open()
            VSiExisteCP = cmd.ExecuteScalar()
            If VSiExisteCP = 0 Then
                cmd.CommandText = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values (@NoFactura, @CodServicio, @Trabajo, 0)"
                cmd.Parameters.AddWithValue("@Trabajo", "")
                For Each Trabajo As String In {"PAPEL1", "PAPEL2", "PAPEL3", "PAPEL4", "SEPARACION", "TIRAJE", "COMPAGINADO", "BARNIZ", "CORTE", "NUMERADO", "DOBLADO", "TROQUEL", "TROQUELADO", "PEGADO", "EMPAQUE"}
                    cmd.Parameters("@Trabajo").Value = Trabajo
                    cmd.ExecuteNonQuery()
                Next
            End If
        Catch ex As Exception
            MsgBox("query: " & vbCrLf & ex.Message)
        Finally
            cnx.Close()
        End Try
        dgvCProduccion.DataSource = bs2
        ConsultasItem = "select * from VTCProduccion where NoFactura ='" & TextoLiteralSql(txtfactura.Text) & "' and CodServicio ='" & TextoLiteralSql(VServicio) & "'"
        cargar_DataList2()
        Calular_Costos()
    End Sub

    ''' <summary>
    ''' Loads the production steps of ConsultasItem into bs2 through SqlDataAdapter2, whose command
    ''' builder writes the grid's edits back to VTCProduccion.
    ''' </summary>
    Sub cargar_DataList2()
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
        Try
            SqlDataAdapter2 = New SqlClient.SqlDataAdapter(ConsultasItem, Cnx)
            Dim cb As New SqlCommandBuilder(SqlDataAdapter2)
            Dim tabla As New DataTable
            SqlDataAdapter2.Fill(tabla)
            rejilla.Asignar_Tabla(dgvCProduccion, bs2, tabla)
            With dgvCProduccion
                For Each Columna As Integer In {0, 1, 2, 5, 6, 7, 8}
                    .Columns(Columna).Visible = False
                Next
                .Columns(3).Width = 115
                .Columns(4).Width = 80
            End With
            If dgvCProduccion.RowCount - 1 <= 0 Then
                txtTotalCostos.Text = 0
                txtSubTotal.Text = 0
            End If
        Catch ex2 As SqlException
            MsgBox(ex2.Message.ToString)
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>Sums the costs into txtTotalCostos and puts costs plus the line's margin into txtSubTotal.</summary>
    Sub Calular_Costos()
        Dim vSumaCosto As Double = 0
        For Each fila As DataGridViewRow In dgvCProduccion.Rows
            If fila.Cells(4).Value Is DBNull.Value Then fila.Cells(4).Value = 0
            vSumaCosto = vSumaCosto + Val(fila.Cells(4).Value)
        Next
        Capturar_Margen()
        txtTotalCostos.Text = Format(CDec(vSumaCosto), " #,##0.00")
        If txtMGan.Text <> "" AndAlso CDbl(txtMGan.Text) <> 0 Then
            txtSubTotal.Text = Format(CDec(vSumaCosto) + (CDec(vSumaCosto) * (CDec(txtMGan.Text) / 100)), " #,##0.00")
        Else
            txtSubTotal.Text = Format(CDec(vSumaCosto), " #,##0.00")
        End If
    End Sub

    ''' <summary>Puts the stored margin of the current line into txtMGan (0 when it has none).</summary>
    Sub Capturar_Margen()
        Dim Vrow As DataGridViewRow = dgvFacturacion.CurrentRow
        If Vrow Is Nothing OrElse Vrow.Cells(5).Value Is DBNull.Value Then Exit Sub
        Try
            Dim cmd As New SqlCommand("select distinct Margen from VTCProduccion where NoFactura =@NoFactura and CodServicio =@CodServicio", CnxSql)
            cmd.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
            cmd.Parameters.AddWithValue("@CodServicio", Vrow.Cells(5).Value & "")
            CnxSql.Open()
            Dim vmgan As Object = cmd.ExecuteScalar()
            ' Marked as loaded, a line's own margin or its 0 alike (also with no cost rows): typed,
            ' txtMGan_TextChanged would store it for the line clicked before (Capturarrow).
            Dim vtexto As String = If(vmgan Is Nothing OrElse vmgan Is DBNull.Value, 0, CDec(vmgan))
            If txtMGan.Text <> vtexto Then VCapMargen = 1
            txtMGan.Text = vtexto
        Catch ex As Exception
        Finally
            If CnxSql.State <> ConnectionState.Closed Then CnxSql.Close()
        End Try
    End Sub

    ''' <summary>Writes the margin in txtMGan to every production step of the line last clicked.</summary>
    Sub Act_MargenCProduccion()
        If txtfactura.Text <> "" And Val(txtMGan.Text) >= 0 Then
            Dim cnx As New SqlConnection(cn)
            Try
                Dim cmd As New SqlCommand("UPDATE VTCProduccion SET Margen= @Margen WHERE NoFactura = @NoFactura and CodServicio=@CodServicio", cnx)
                cmd.Parameters.AddWithValue("@Margen", txtMGan.Text)
                cmd.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
                cmd.Parameters.AddWithValue("@CodServicio", Capturarrow.Cells(5).Value & "")
                cmd.Connection.Open()
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("query: " & vbCrLf & ex.Message)
            Finally
                cnx.Close()
            End Try
        End If
    End Sub

    ''' <summary>Runs one copy statement; a failure sets VLIsExiste and is reported, as an existing target number when the key is broken.</summary>
    Sub Trasladar_AFactura(ByVal vconsulta As String)
        Dim conex As New SqlConnection(cn)
        Try
            Dim adoCommand As New SqlCommand(vconsulta, conex)
            adoCommand.Connection.Open()
            adoCommand.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(Mensaje_Traslado(ex))
            VLIsExiste = 1
        Finally
            conex.Close()
        End Try
    End Sub

    ''' <summary>Binds the header fields of the proforma shown to its VTFactura row and seller.</summary>
    Sub Cargar_DatosProforma()
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
        Dim Adp As New SqlDataAdapter("select *,NMEmpleados.Nombres + ' ' + NMEmpleados.Apellidos as Vendedor,NRuc from  dbo.VTFactura INNER JOIN dbo.NMEmpleados ON dbo.VTFactura.CodVendedor = dbo.NMEmpleados.CodEmpleado INNER JOIN dbo.CCClientes ON dbo.VTFactura.CodCliente = dbo.CCClientes.CodCliente where Serie=@Serie  and NoFactura= @NoFactura", Cnx)
        Adp.SelectCommand.Parameters.AddWithValue("@Serie", cbserie.Text)
        Adp.SelectCommand.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
        Dim ds As New DataSet
        Adp.Fill(ds, "VTFactura")
        For Each Control As Control In {txtobservacion, txtcomision, dtpvencimiento, cbvendedor, txtcliente, txtDescripcion}
            Control.DataBindings.Clear()
        Next
        If ds.Tables("VTFactura").Rows.Count > 0 Then
            txtobservacion.DataBindings.Add("text", ds, "VTFactura.Observaciones")
            txtcomision.DataBindings.Add("text", ds, "VTFactura.Comision")
            ' Value, not text: Mono's DateTimePicker takes a Text only in its own display format.
            dtpvencimiento.DataBindings.Add("Value", ds, "VTFactura.FechaVencimiento")
            cbvendedor.DataBindings.Add("text", ds, "VTFactura.Vendedor")
            txtcliente.DataBindings.Add("text", ds, "VTFactura.CodCliente")
            txtDescripcion.DataBindings.Add("text", ds, "VTFactura.Descripcion")
            ' Payment, tax code, rate and discount as saved, as FrmFacturacion2 keeps them.
            Cargar_Montos(ds.Tables("VTFactura").Rows(0), cbfpago, cbimpuesto, txtTC, txtDescuento)
            txtRuc.Text = ds.Tables("VTFactura").Rows(0)("NRuc").ToString
        End If
    End Sub

    Private Sub txtfactura_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfactura.GotFocus
        FocusTxtFactura = 1
    End Sub

    Private Sub txtfactura_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfactura.LostFocus
        FocusTxtFactura = 0
    End Sub

    ''' <summary>A number typed (or set by FrmrProforma's Modificar) loads that proforma: lines, totals, header and client.</summary>
    Private Sub txtfactura_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfactura.TextChanged
        If FocusTxtFactura = 1 Then
            SiExiste_Proforma()
            If txtfactura.Text <> "" Then
                Consultas = "Select Serie,NoFactura,IdDetalle,CodProducto as Servicio,Cantidad,CodServicio as Item,NombreS as Descripción,Precio,CostoProm,Exento,IVA,IVAExento,IVANGrabado,SubTotal,FechaAlta,SOUser,Estado from VTDetalleFactura where NoFactura='" & TextoLiteralSql(txtfactura.Text) & "' and Serie='" & TextoLiteralSql(cbserie.Text) & "'"
                cargar_DataList()
                Cargar_DatosProforma()
                Calular_Subtotal()
            End If
            If VSiExistePR = "" Then
                ConsultasItem = "select * from VTCProduccion where NoFactura ='" & TextoLiteralSql(txtfactura.Text) & "' and CodServicio ='0'"
                cargar_DataList2()
                txtTotalCostos.Text = ""
                VCapMargen = 1
                txtMGan.Text = ""
                txtSubTotal.Text = ""
                cbcliente.Text = ""
                txtobservacion.Text = ""
                txtcomision.Text = ""
            End If
            cbcliente.Text = VSiExistePR
        End If
    End Sub

    ''' <summary>Subtotal = total costs plus the margin; the margin is stored for the line and the line's price follows.</summary>
    Private Sub txtMGan_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGan.TextChanged
        If txtMGan.Text <> "" Then
            If VCapMargen = 0 Then
                If bs2.DataSource IsNot Nothing Then SqlDataAdapter2.Update(CType(bs2.DataSource, DataTable))
                If txtTotalCostos.Text <> "" Then
                    If Val(txtMGan.Text) > 0 Then
                        txtSubTotal.Text = CDbl(txtTotalCostos.Text) + (CDbl(txtTotalCostos.Text) * (CDbl(txtMGan.Text) / 100))
                    End If
                Else
                    txtSubTotal.Text = txtTotalCostos.Text
                End If
                If VIsEditarPS = 0 Then asignar_Subtotal()
                If VIsClicGrid = 0 Or VIsActualizarMG = 1 Then Act_MargenCProduccion()
                VIsClicGrid = 0
                VIsActualizarMG = 0
            End If
        Else
            txtMGan.Text = 0
        End If
        VCapMargen = 0
        VIsEditarPS = 0
    End Sub

    Private Sub txtMGan_GotFocus(sender As Object, e As EventArgs) Handles txtMGan.GotFocus
        VIsClicGrid = 0
    End Sub

    Private Sub txtPorcentajeC_TextChanged(sender As Object, e As EventArgs) Handles txtPorcentajeC.TextChanged
        If IsNumeric(txtPorcentajeC.Text) And IsNumeric(txtstotal.Text) Then
            txtcomision.Text = CDec(txtstotal.Text) * (CDec(txtPorcentajeC.Text) / 100)
        End If
    End Sub

    Private Sub dgvFacturacion_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvFacturacion.GotFocus
        If dgvFacturacion.Rows(Item).Cells(4).Value IsNot DBNull.Value AndAlso dgvFacturacion.Rows(Item).Cells(6).Value IsNot DBNull.Value _
           AndAlso bs2.DataSource IsNot Nothing Then
            SqlDataAdapter2.Update(CType(bs2.DataSource, DataTable))
            Calular_Costos()
        End If
    End Sub

    ''' <summary>Saves the costs typed in dgvCProduccion and works out the totals again.</summary>
    Private Sub dgvCProduccion_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCProduccion.CellContentClick
        If VCServicio = "" Then
            MsgBox("Favor seleccione adecuadamente la descripcion principal", MsgBoxStyle.Information, "LANVELIA")
        ElseIf bs2.DataSource IsNot Nothing Then
            SqlDataAdapter2.Update(DirectCast(bs2.DataSource, DataTable))
            Calular_Costos()
        End If
    End Sub

    ''' <summary>As a click, and the line's subtotal and price then follow the costs and margin.</summary>
    Private Sub dgvCProduccion_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCProduccion.CellEndEdit
        dgvCProduccion_CellContentClick(sender, e)
        If VCServicio <> "" AndAlso bs2.DataSource IsNot Nothing Then asignar_Subtotal()
    End Sub

    Private Sub dgvCProduccion_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles dgvCProduccion.EditingControlShowing
        Dim tb As TextBox = CType(e.Control, TextBox)
        RemoveHandler tb.KeyPress, AddressOf validar_KeypressCP
        AddHandler tb.KeyPress, AddressOf validar_KeypressCP
        dgvCProduccion_CellEndEdit(sender, Nothing)
    End Sub

    ''' <summary>The step name (column 3) takes no keys; the cost (column 4) only digits, '.' and backspace.</summary>
    Private Sub validar_KeypressCP(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Dim vi As Integer = dgvCProduccion.CurrentCell.ColumnIndex
        If vi = 3 Or (vi = 4 And VCServicio = "") Then
            e.KeyChar = ""
        ElseIf vi = 4 AndAlso e.KeyChar <> "." AndAlso Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> Chr(8) Then
            e.KeyChar = ""
        End If
    End Sub
End Class
