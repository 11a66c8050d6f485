' Prepares the invoice form for a new invoice and reads its detail rows and production costs from
' SQL Server. On load, Factura_Autonumerico picks the next number for the series in cbserie. That
' number goes into txtfactura, and the text boxes then shape the query kept in Consultas.
' cargar_DataList runs Consultas and binds the result to dgvFacturacion through bs.
' Lista_CProduccion uses the item of the grid's current row to fill ListVServicios, and carcular
' totals those costs into VCostoP. On close, Eliminar_CProduccion runs if ISCERRAR is still 0.
Imports System.Data.SqlClient

Partial Public Class FrmFacturacion2
    Inherits System.Windows.Forms.Form

    Private Sub FrmProformas_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Load sets ISCERRAR to 0, so this call is made unless other code changes the flag before
        ' the form closes.
        If ISCERRAR = 0 Then
            Eliminar_CProduccion()
        End If
    End Sub

    Private Sub FrmProformas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If CnxSql.State = ConnectionState.Open Then

            CnxSql.Close()

        End If

        dgvFacturacion.DefaultCellStyle.WrapMode = DataGridViewTriState.True

        cbTipoRegistro.Text = "Facturacion"

        ' The series must be set before Factura_Autonumerico, because its query filters on
        ' cbserie.
        cbserie.Text = "NA"
        Me.Text = "NUEVA FACTURA"

        ISCERRAR = 0

        Lista_Servicios()

        ' This must run before Consultas is built, because the query reads the number from
        ' txtfactura.
        Factura_Autonumerico()
        txtfactura.Text = IdFactAuto

        ' Doubling each single quote keeps a quote in either text box from ending the SQL literal.
        ' The column order here fixes the indexes used in cargar_DataList and Lista_CProduccion,
        ' for example 5 for Item.
        Consultas = "Select Serie,NoFactura,IdDetalle,CodProducto as Servicio,Cantidad,CodServicio as Item,NombreS as Descripción,Precio," _
                   + "CostoProm,Exento,IVA,IVAExento,IVANGrabado,SubTotal,FechaAlta,SOUser,Estado from VTDetalleFactura where NoFactura='" + Replace(txtfactura.Text, "'", "''") + "' and Serie='" + Replace(cbserie.Text, "'", "''") + "'"

        cbcliente.Text = ""
        cbproducto.Text = ""
        cbvendedor.Text = ""

        txtprecio1.Text = ""
        txtprecio2.Text = ""
        txtprecio3.Text = ""

        With dgvFacturacion
            .AlternatingRowsDefaultCellStyle.BackColor = Color.FloralWhite
            .DefaultCellStyle.BackColor = Color.Beige
            .DataSource = bs
            ' Columns keep the widths cargar_DataList gives them: Mono gives a Fill column the grid's
            ' whole width, which pushes Precio and SubTotal out of view.
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        End With
        rejilla.Preparar_FilaNueva(dgvFacturacion)

        With dgvCProduccion
            .AlternatingRowsDefaultCellStyle.BackColor = Color.White
            .DefaultCellStyle.BackColor = Color.White
            .DataSource = bs2
        End With

        ' This must follow the assignment of Consultas and the binding of bs to the grid.
        cargar_DataList()

        funciones.cargar_combobox(cbproducto, "select CodProducto,Nombre from CBServicios order by nombre", "Nombre", "Codproducto")

        dgvFacturacion.DefaultCellStyle.Font = New Font("Cambria", 12)
        ' Mono draws no text in a row lower than its font.
        dgvFacturacion.RowTemplate.Height = 30

        cbvendedor.Focus()

    End Sub


    Sub Lista_CProduccion()

        If CnxSql.State = ConnectionState.Open Then

            CnxSql.Close()

        End If
        ListVServicios.Clear()

        Dim fila As DataGridViewRow
        Dim servico As String

        fila = dgvFacturacion.CurrentRow

        ' A null Item leaves the list empty, because it was cleared above, and leaves VCostoP at
        ' its old value.
        If fila.Cells(5).Value Is DBNull.Value Then
        Else
            servico = fila.Cells(5).Value
            funciones.mostrar_ListView(ListVServicios, "select Trabajo,Costo " + " from VTCProduccion where NoFactura = '" + Replace(txtfactura.Text, "'", "''") + "' and CodServicio = '" + Replace(servico, "'", "''") + "'Order by trabajo asc", "ais", "clientes")

            ListVServicios.Columns(0).Width = 125 'TRABAJO
            ListVServicios.Columns(1).Width = 65 'COSTO

            carcular()

        End If

    End Sub

    ''' <summary>
    ''' Adds the Costo subitem of every list row into VCostoP. For costs 10.50 and 4, the total is
    ''' 14.50. The backward loop does not change the sum, and CDec throws on text that is not
    ''' numeric.
    ''' </summary>
    Sub carcular()
        Dim i, n As Integer

        VCostoP = 0

        n = ListVServicios.Items.Count - 1

        For i = n To 0 Step -1
            VCostoP = VCostoP + CDec(ListVServicios.Items(i).SubItems(1).Text)
        Next

    End Sub


    Sub cargar_DataList()
        If CnxSql.State = ConnectionState.Open Then

            CnxSql.Close()

        End If

        ' SqlCommandBuilder derives insert, update and delete commands for the adapter from its
        ' select query.
        Try
            'CONSULTA
            SqlDataAdapter = New SqlDataAdapter(Consultas, Cnx)

            'USA LA CONSULTA PARA RECONSTRUIRLA PARA RELIZAR LAS OTRAS OPERACIONES
            Dim SqlCommand As SqlCommandBuilder = New SqlCommandBuilder(SqlDataAdapter)

            'CREAR TABLA LOCAL
            Dim DatosFacturar As DataTable = New DataTable()

            'LLENA LA TABLA LOCAL CON DATOS DEL DATAADAPTER
            SqlDataAdapter.Fill(DatosFacturar)

            'ASIGNAR LA TABLA DE DatosFacturar a BindingSource
            rejilla.Asignar_Tabla(dgvFacturacion, bs, DatosFacturar)
            ' With more than one grid row, the grid scrolls to the binding position. Otherwise it
            ' hides the key, tax, date and user columns and sets fixed widths, which the None
            ' autosize mode set at load keeps.
            If (dgvFacturacion.RowCount - 1) > 0 Then
                With dgvFacturacion
                    .Refresh()
                    .FirstDisplayedScrollingRowIndex = bs.Position
                End With
            Else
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

    Sub Factura_Autonumerico()
        Dim cmd As SqlCommand
        Dim cnn As SqlConnection

        cmd = New SqlCommand(cn)
        cnn = New SqlConnection(cn)
        Try
            cmd = New SqlCommand("SELECT MAX(NoFactura) + 1 AS cod FROM dbo.VTFactura where serie = @serie", cnn)
            cmd.Parameters.AddWithValue("@serie", Trim(cbserie.Text))
            cmd.Connection.Open()

            ' MAX over no rows gives DBNull, whose ToString is empty, so a series with no invoices
            ' starts at 1. For a highest number of 41, the result is 42. The Else branch runs the
            ' query a second time.
            If String.IsNullOrEmpty(cmd.ExecuteScalar.ToString) Then
                IdFactAuto = 1
            Else
                IdFactAuto = cmd.ExecuteScalar.ToString
            End If
        Catch ex As Exception
            MsgBox("query: " & vbCrLf & ex.Message)
        Finally
            ' The connection closes in Finally, so it is released even after a failed query.
            cmd.Connection.Close()
        End Try
    End Sub

    Private Sub txtprecio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Only digits, comma, period and backspace (Chr(8)) are accepted. Any other key character
        ' is replaced.
        If InStr("0123456789,." & Chr(8), e.KeyChar) = 0 Then
            e.KeyChar = ""
        End If

    End Sub

    Private Sub txtcantidad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' This uses the same filter as txtprecio_KeyPress, with the same allowed characters.
        If InStr("0123456789,." & Chr(8), e.KeyChar) = 0 Then
            e.KeyChar = ""
        End If
    End Sub

End Class
