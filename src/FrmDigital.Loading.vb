''' <summary>
''' The members of the digital, cash-order and credit-proforma form that its twins hold (FrmOrdenes
''' for EDICION, FrmFacturacion2 and FrmProformasSC for the rest): opening, closing, loading the
''' document FrmrProforma hands it by number, the current grid row and the line calculation.
''' </summary>
Partial Public Class FrmDigital
    Inherits System.Windows.Forms.Form

    Private Sub FrmDigital_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' As the twins' btsalir and FormClosed do, the production costs are discarded only for a
        ' document that is not saved (VSiExistePR empty: no such number in its series).
        If ISCERRAR = 0 And VSiExistePR = "" Then
            Eliminar_CProduccion()
        End If
    End Sub

    ''' <summary>
    ''' FrmrProforma shows the form first and then sets cbTipoRegistro, cbserie and txtfactura, whose
    ''' change loads the document; so the record type and series are not set here.
    ''' </summary>
    Private Sub FrmDigital_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
        dgvFacturacion.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        ISCERRAR = 0

        ' Columns 0-16 as in the twins, then 17 height and 18 Remisionado, which Guardar_DetalleRM and
        ' Actualizar_Detalle read.
        Consultas = "Select Serie,NoFactura,IdDetalle,CodProducto as Servicio,Cantidad,CodServicio as Item,NombreS as Descripción,Precio," _
                   + "CostoProm,Exento,IVA,IVAExento,IVANGrabado,SubTotal,FechaAlta,SOUser,Estado,height,Remisionado from VTDetalleFactura where NoFactura=@NoFactura and Serie=@Serie"

        ' bs gets its table before the grid is bound to it: Mono's grid makes its columns only when
        ' bound to a source that already holds a list.
        cargar_DataList()
        With dgvFacturacion
            .AlternatingRowsDefaultCellStyle.BackColor = Color.FloralWhite
            .DefaultCellStyle.BackColor = Color.Beige
            .DataSource = bs
            For Each Columna As Integer In {0, 1, 2, 8, 9, 10, 11, 12, 14, 15, 16, 17}
                .Columns(Columna).Visible = False
            Next
        End With

        ' The twins' Cambria 12 and the description filling the grid's width are left out: Mono draws
        ' no text taller than the rows, and its filled column leaves Precio and SubTotal out of reach.
    End Sub

    Private Sub FrmDigital_Validated(sender As Object, e As EventArgs) Handles Me.Validated
        If Ncliente <> 1 Then
            If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
            Me.Close()
        End If
    End Sub

    Public Sub Eliminar_CProduccion()
        Dim cmd As New SqlClient.SqlCommand("delete from VTCProduccion WHERE NoFactura=@NoFactura and NoFactura not in (select NoFactura from VTFactura)", New SqlClient.SqlConnection(cn))
        Try
            cmd.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("query: " & vbNewLine & ex.Message)
        Finally
            cmd.Connection.Close()
        End Try
    End Sub

    ''' <summary>Loads the lines of document txtfactura of series cbserie (Consultas) into bs.</summary>
    Sub cargar_DataList()
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
        Try
            SqlDataAdapter = New SqlClient.SqlDataAdapter(Consultas, Cnx)
            SqlDataAdapter.SelectCommand.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
            SqlDataAdapter.SelectCommand.Parameters.AddWithValue("@Serie", cbserie.Text)
            Dim DatosFacturar As New DataTable
            SqlDataAdapter.Fill(DatosFacturar)
            rejilla.Asignar_Tabla(dgvFacturacion, bs, DatosFacturar)
        Catch ex1 As SqlClient.SqlException
            MsgBox(ex1.Message.ToString)
        End Try
    End Sub

    Private Sub txtfactura_TextChanged(sender As Object, e As EventArgs) Handles txtfactura.TextChanged
        If FocusTxtFactura = 1 Then
            SiExiste_Proforma()
            If txtfactura.Text <> "" Then
                cargar_DataList()
                Calular_Subtotal()
                Cargar_DatosProforma()
            End If
            cbcliente.Text = VSiExistePR
        End If
    End Sub

    ''' <summary>Shows the header of document txtfactura of series cbserie, as its twin FrmOrdenes: seller, client, notes.</summary>
    Sub Cargar_DatosProforma()
        Cargar_Cabecera(cbserie.Text, txtfactura.Text, txtobservacion, txtcomision, cbvendedor, txtcliente, txtDescripcion)
    End Sub

    ''' <summary>Sets VSiExistePR to the client of document txtfactura of series cbserie, or Nothing.</summary>
    Sub SiExiste_Proforma()
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
        Dim cmd As New SqlClient.SqlCommand("select Nombres + ' ' + Apellidos as Cliente from VTFactura inner join dbo.CCClientes ON  VTFactura.CodCliente= CCClientes.CodCliente where VTFactura.NoFactura = @NoFactura and Serie = @Serie", CnxSql)
        Try
            cmd.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
            cmd.Parameters.AddWithValue("@Serie", cbserie.Text)
            CnxSql.Open()
            VSiExistePR = cmd.ExecuteScalar()
        Catch ex As Exception
        Finally
            If CnxSql.State <> ConnectionState.Closed Then CnxSql.Close()
        End Try
    End Sub

    Private Sub dgvFacturacion_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvFacturacion.CellClick
        ItemServicio = e.RowIndex
    End Sub

    Private Sub dgvFacturacion_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvFacturacion.CellValueChanged
        Item = e.RowIndex
        ItemServicio = e.RowIndex
    End Sub

    ''' <summary>
    ''' The line ItemServicio after its price (VIsPrecio) or subtotal (VIsSubTotal) was typed: the
    ''' other of the two from the quantity of line Item, the 15 % tax in the column of cbimpuesto,
    ''' then the totals.
    ''' </summary>
    Sub EDICION()
        dgvFacturacion.Rows(ItemServicio).Cells(0).Value = Trim(cbserie.Text)
        row = dgvFacturacion.Rows(ItemServicio)
        dgvFacturacion.Rows(ItemServicio).Cells(1).Value = Trim(txtfactura.Text)

        If dgvFacturacion.Rows(ItemServicio).Cells(4).Value IsNot DBNull.Value Then
            If VIsPrecio = 1 Then
                'calculo el subtotal Precio * Cant
                If dgvFacturacion.Rows(ItemServicio).Cells(7).Value IsNot DBNull.Value Then
                    dgvFacturacion.Rows(ItemServicio).Cells(13).Value = dgvFacturacion.Rows(ItemServicio).Cells(7).Value * dgvFacturacion.Rows(ItemServicio).Cells(4).Value
                    VIsPrecio = 0
                End If
            End If

            If VIsSubTotal = 1 Then
                'calculo el precio  Precio = Subtotal / Cant
                If dgvFacturacion.Rows(ItemServicio).Cells(13).Value IsNot DBNull.Value Then
                    dgvFacturacion.Rows(ItemServicio).Cells(7).Value = dgvFacturacion.Rows(ItemServicio).Cells(13).Value / dgvFacturacion.Rows(ItemServicio).Cells(4).Value
                    VIsSubTotal = 0
                End If
            End If

            If dgvFacturacion.Rows(ItemServicio).Cells(7).Value IsNot DBNull.Value Then
                If dgvFacturacion.Rows(ItemServicio).Cells(13).Value IsNot DBNull.Value Then
                    If txtTotalCostos.Text <> 0 Then
                        VCapMargen = False
                        txtMGan.Text = Format(CDbl(dgvFacturacion.Rows(ItemServicio).Cells(13).Value) / CDbl(txtTotalCostos.Text) * 100 - 100, " #,##0.0000")
                    End If
                ElseIf dgvFacturacion.Rows(ItemServicio).Cells(7).Value IsNot DBNull.Value Then
                Else : Exit Sub
                End If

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

                dgvFacturacion.Rows(ItemServicio).Cells(8).Value = 0    'Descuentos
                If txtiva.Text <> 0 Then
                    dgvFacturacion.Rows(ItemServicio).Cells(9).Value = 0   'campo por si aplica o no
                End If
                If txtivang.Text <> 0 Then
                    dgvFacturacion.Rows(ItemServicio).Cells(9).Value = 1   'campo por si aplica o no
                End If
                If txtivaex.Text <> 0 Then
                    dgvFacturacion.Rows(ItemServicio).Cells(9).Value = 2   'campo por si aplica o no
                End If

                Calular_Subtotal()
            End If
        End If
    End Sub
End Class
