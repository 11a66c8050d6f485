''' <summary>
''' The order form's members that its twins FrmFacturacion2 and FrmProformasSC hold: opening, closing,
''' the series of each record type, loading a document by its number and the current grid row.
''' </summary>
Partial Public Class FrmOrdenes
    Inherits System.Windows.Forms.Form

    Private Sub FrmOrdenes_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' As the twins' btsalir and FormClosed do, the production costs are discarded only for a
        ' document that is not saved (VSiExistePR empty: no such number in its series).
        If ISCERRAR = 0 And VSiExistePR = "" Then
            Eliminar_CProduccion()
        End If
    End Sub

    Private Sub FrmOrdenes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
        dgvFacturacion.DefaultCellStyle.WrapMode = DataGridViewTriState.True

        cbTipoRegistro.Text = "OVendedores"
        cbserie.Text = "OV"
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

    Private Sub FrmOrdenes_Validated(sender As Object, e As EventArgs) Handles Me.Validated
        If Ncliente <> 1 Then
            If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
            Me.Close()
        End If
    End Sub

    Private Sub cbTipoRegistro_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbTipoRegistro.SelectedIndexChanged
        ' The series of each record type, as FrmVentas lists them.
        If cbTipoRegistro.Text = "OVendedores" Then
            cbserie.Text = "OV"
        ElseIf cbTipoRegistro.Text = "OTrabajo" Then
            cbserie.Text = "OT"
        ElseIf cbTipoRegistro.Text = "Remisiones Servicios" Then
            cbserie.Text = "RM"
        ElseIf cbTipoRegistro.Text = "Remisiones Vendedores" Then
            cbserie.Text = "RMV"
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

    ''' <summary>Shows the header of document txtfactura of series cbserie: seller, client, notes.</summary>
    Sub Cargar_DatosProforma()
        Cargar_Cabecera(cbserie.Text, txtfactura.Text, txtobservacion, txtcomision, cbvendedor, txtcliente, txtDescripcion)
    End Sub

    Private Sub dgvFacturacion_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvFacturacion.CellClick
        ItemServicio = e.RowIndex
    End Sub

    Private Sub dgvFacturacion_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvFacturacion.CellValueChanged
        Item = e.RowIndex
        ItemServicio = e.RowIndex
    End Sub
End Class
