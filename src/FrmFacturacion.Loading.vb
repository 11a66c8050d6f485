Imports System.Data.SqlClient

Partial Public Class FrmFacturacion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' As its twin FrmFacturacion2: the grids are bound and the (empty) list of lines read before
    ''' txtfactura_TextChanged loads the number its caller types.
    ''' </summary>
    Private Sub FrmFacturacion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
        dgvFacturacion.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        cbserie.Text = "NA"
        ISCERRAR = 0
        ' No number is typed yet: Val gives 0, which no document has.
        Consultas = "Select Serie,NoFactura,IdDetalle,CodProducto as Servicio,Cantidad,CodServicio as Item,NombreS as Descripción,Precio,CostoProm,Exento,IVA,IVAExento,IVANGrabado,SubTotal,FechaAlta,SOUser,Estado from VTDetalleFactura where NoFactura='" & Val(txtfactura.Text) & "' and Serie='" & LiteralSql(cbserie.Text) & "'"
        With dgvFacturacion
            .AlternatingRowsDefaultCellStyle.BackColor = Color.FloralWhite
            .DefaultCellStyle.BackColor = Color.Beige
            .DataSource = bs
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        End With
        With dgvCProduccion
            .AlternatingRowsDefaultCellStyle.BackColor = Color.White
            .DefaultCellStyle.BackColor = Color.White
            .DataSource = bs2
        End With
        cargar_DataList()
        ' As in FrmFacturacion2: the widths of cargar_DataList, rows as tall as the Cambria lines.
        dgvFacturacion.RowTemplate.Height = 30
    End Sub

    ''' <summary>
    ''' The twin drops the production costs of a document never saved; this form only opens saved
    ''' ones, so it keeps them and ends the opening by number its caller started.
    ''' </summary>
    Private Sub FrmFacturacion_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        conexion.FocusTxtFactura = 0
    End Sub

    Private Sub FrmFacturacion_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Validated
        ' Closes the form whenever conexion.Ncliente is anything but 1.
        If conexion.Ncliente <> 1 Then
            If conexion.CnxSql.State = ConnectionState.Open Then conexion.CnxSql.Close()
            Me.Close()
        End If
    End Sub

    Sub cargar_DataList()
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
        Try
            SqlDataAdapter = New SqlDataAdapter(Consultas, Cnx)
            Dim SqlCommand As SqlCommandBuilder = New SqlCommandBuilder(SqlDataAdapter)
            Dim DatosFacturar As DataTable = New DataTable()
            SqlDataAdapter.Fill(DatosFacturar)
            rejilla.Asignar_Tabla(dgvFacturacion, bs, DatosFacturar)
            If (dgvFacturacion.RowCount - 1) > 0 Then
                With dgvFacturacion
                    .Refresh()
                    .FirstDisplayedScrollingRowIndex = bs.Position
                End With
            Else
                ' These indexes follow the SELECT order in Consultas.
                With dgvFacturacion
                    .Columns(0).Visible = False 'Serie
                    .Columns(1).Visible = False 'NoFactura
                    .Columns(2).Visible = False 'IdDetalle
                    .Columns(8).Visible = False 'CostoProm
                    .Columns(9).Visible = False 'Exento
                    .Columns(10).Visible = False 'IVA
                    .Columns(11).Visible = False 'IVAExento
                    .Columns(12).Visible = False 'IVANGrabado
                    .Columns(14).Visible = False 'FechaAlta
                    .Columns(15).Visible = False 'SOUser
                    .Columns(16).Visible = False 'Estado
                    .Columns(3).Width = 55 'Servicio
                    .Columns(4).Width = 60 'Cantidad
                    .Columns(5).Width = 50 'Item
                    .Columns(6).Width = 530 'Descripcion
                    .Columns(7).Width = 100 'PRECIO
                    .Columns(13).Width = 110 'TOTAL S/I.
                End With
            End If
        Catch ex1 As SqlException
            MsgBox(ex1.Message.ToString)
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub

    Public Sub Calular_Subtotal()
        Dim TotalMontos As Decimal
        Dim NumeroCelda As Integer = 13
        For Each FColumna As DataGridViewRow In dgvFacturacion.Rows
            If FColumna.Cells(NumeroCelda).Value Is DBNull.Value = True Then
                FColumna.Cells(NumeroCelda).Value = 0
            End If
            TotalMontos = TotalMontos + Val(FColumna.Cells(NumeroCelda).Value)
        Next
        txtMonto.Text = Format(TotalMontos, " #,##0.00")
        txtstotal.Text = Format(TotalMontos - CDec(txtDescuento.Text), " #,##0.00")
        ' Tax is added to the total only for "Grabado"; "NGrabado" and "Exento" show the 15% in
        ' their own box.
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

    Public Sub asignar_Subtotal()
        If txtSubTotal.Text <> "" Then
            ' Each cell write raises CellValueChanged, which clears the flag, so it is set before
            ' each write.
            VAsignarSubtotal = 1
            Capturarrow.Cells(13).Value = CDbl(txtSubTotal.Text)
            VAsignarSubtotal = 1
            VAsignarSubtotal = 1
            If Capturarrow.Cells(4).Value IsNot DBNull.Value Then Capturarrow.Cells(7).Value = CDbl(txtSubTotal.Text) / Capturarrow.Cells(4).Value
            Calular_Subtotal()
        End If
    End Sub

    ''' <summary>
    ''' The client's documents of this series still to collect (number and balance) and what they
    ''' add up to.
    ''' </summary>
    Sub Clientes_Facturas()
        Dim da As New SqlDataAdapter("select Registro, Saldo from Estado_Pendientes where CodCliente = @CodCliente and Serie = @Serie order by Registro", Cnx)
        da.SelectCommand.Parameters.AddWithValue("@CodCliente", Val(txtcliente.Text))
        da.SelectCommand.Parameters.AddWithValue("@Serie", cbserie.Text)
        Dim dt As New DataTable
        da.Fill(dt)
        Dim total As Decimal = 0
        ListFPendientes.Clear()
        ListFPendientes.Columns.Add("Factura", 70)
        ListFPendientes.Columns.Add("Saldo", 90)
        For Each fila As DataRow In dt.Rows
            ListFPendientes.Items.Add(fila(0).ToString).SubItems.Add(Format(fila(1), "#,##0.00"))
            total += fila(1)
        Next
        txtTPendiente.Text = Format(total, "#,##0.00")
    End Sub
End Class
