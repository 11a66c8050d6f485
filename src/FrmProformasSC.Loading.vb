' Sets up a new proforma draft in the PR series: Load takes the next invoice number, builds the
' detail query for it, binds both grids and fills the detail grid and the service combo.
' Factura_Autonumerico must run before Consultas is built, because the query reads txtfactura,
' which that number fills, and cargar_DataList reads Consultas. Lista_CProduccion lists the
' production costs of the current detail row's item, and carcular sums them into VCostoP. Closing
' a new draft calls Eliminar_CProduccion.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class FrmProformasSC
    Inherits System.Windows.Forms.Form

#Region "Declaracion de Variables"
#End Region


#Region "MEtodos"


    Private Sub FrmProformas_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Eliminar_CProduccion runs when a new draft closes unless ISCERRAR has been set True; Load
        ' resets it to False, so a plain close of a new draft always triggers it.
        If ISCERRAR = False And VSiExistePR = "" Then
            Eliminar_CProduccion()
        End If

    End Sub

    Private Sub FrmProformas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If CnxSql.State = ConnectionState.Open Then
            CnxSql.Close()
        End If
        dgvFacturacion.DefaultCellStyle.WrapMode = DataGridViewTriState.True


        cbTipoRegistro.Text = "Proformas"
        ' The series must be set before Factura_Autonumerico, which looks up the highest number
        ' for Trim(cbserie.Text); if the highest PR number is 41, the draft gets 42.
        cbserie.Text = "PR"
        Me.Text = "Nueva Proformas"
        Me.ISCERRAR = False
        Me.Factura_Autonumerico()
        txtfactura.Text = Me.IdFactAuto

        ' Doubling single quotes keeps an apostrophe inside the SQL literal. The query loads only
        ' detail rows already saved under this number and series, and its column order fixes the
        ' grid indexes used in cargar_DataList and Lista_CProduccion.
        Me.Consultas = "Select Serie,NoFactura,IdDetalle,CodProducto as Servicio,Cantidad,CodServicio as Item,NombreS as Descripción,Precio,CostoProm,Exento,IVA,IVAExento,IVANGrabado,SubTotal,FechaAlta,SOUser,Estado from VTDetalleFactura where NoFactura='" & Replace(txtfactura.Text, "'", "''") & "' and Serie='" & Replace(cbserie.Text, "'", "''") & "'"

        Me.cbcliente.Text = ""
        Me.cbproducto.Text = ""
        Me.cbvendedor.Text = ""
        Me.txtprecio1.Text = ""
        Me.txtprecio2.Text = ""
        Me.txtprecio3.Text = ""


        '------------Formatear Facturacion---------------
        With dgvFacturacion
            .AlternatingRowsDefaultCellStyle.BackColor = Color.FloralWhite
            .DefaultCellStyle.BackColor = Color.Beige

            ' The grid is bound to bs before cargar_DataList passes the filled table to
            ' rejilla.Asignar_Tabla with this same binding source.
            .DataSource = Me.bs
        End With
        rejilla.Preparar_FilaNueva(dgvFacturacion)

        With dgvCProduccion
            .AlternatingRowsDefaultCellStyle.BackColor = Color.White
            .DefaultCellStyle.BackColor = Color.White

            .DataSource = Me.bs2

        End With


        Me.cargar_DataList()
        funciones.cargar_combobox(Me.cbproducto, "select CodProducto,Nombre from CBServicios order by nombre", "Nombre", "Codproducto")


        Me.dgvFacturacion.DefaultCellStyle.Font = New Font("Cambria", 12)
        ' Mono draws no text in a row lower than its font.
        dgvFacturacion.RowTemplate.Height = 30
        Me.cbvendedor.Focus()
    End Sub

    Sub Lista_CProduccion()
        If CnxSql.State = ConnectionState.Open Then
            CnxSql.Close()
        End If
        Me.ListVServicios.Clear()
        Dim codser As String
        Dim fila As DataGridViewRow = Me.dgvFacturacion.CurrentRow
        ' A null sixth cell leaves the list empty and skips the cost total, so VCostoP keeps its
        ' previous value.
        If fila.Cells(5).Value Is DBNull.Value Then Exit Sub
        ' Cell 5 is the Item column, which the detail query aliases from CodServicio.
        codser = fila.Cells(5).Value
        ' Lists Trabajo and Costo for this invoice number and item code, ordered by Trabajo, so
        ' the Costo text sits in SubItems(1) for carcular.
        funciones.mostrar_ListView(Me.ListVServicios, "select Trabajo,Costo  from VTCProduccion where NoFactura = '" & Replace(Me.txtfactura.Text, "'", "''") & "' and CodServicio = '" & Replace(codser, "'", "''") & "'Order by trabajo asc", "ais", "clientes")
        Me.ListVServicios.Columns(0).Width = 125
        Me.ListVServicios.Columns(1).Width = 65
        carcular()
    End Sub
    Sub carcular()
        VCostoP = 0
        ' The total restarts from zero and adds every item's Costo, and the backward loop does not
        ' change the sum: costs 10.50 and 4.25 give VCostoP 14.75.
        For index As Integer = Me.ListVServicios.Items.Count - 1 To 0 Step -1
            VCostoP = VCostoP + CDec(Me.ListVServicios.Items.Item(index).SubItems(1).Text)
        Next
    End Sub
    Sub cargar_DataList()


        Dim DbDatos As DataTable

        If CnxSql.State = ConnectionState.Open Then
            CnxSql.Close()
        End If

        Try


            Me.SqlDataAdapter = New SqlDataAdapter(consultas, Cnx)
            ' The command builder lets the adapter derive its update commands from the Consultas
            ' select.
            Dim Cbuilder As SqlCommandBuilder = New SqlCommandBuilder(Me.SqlDataAdapter)
            DbDatos = New DataTable
            Me.SqlDataAdapter.Fill(DbDatos)
            rejilla.Asignar_Tabla(dgvFacturacion, Me.bs, DbDatos)

            ' When RowCount is 1 or 0, the expression is not above zero, so the Else branch runs.
            ' Hiding and sizing of columns happen only in that branch.
            If (dgvFacturacion.RowCount - 1) > 0 Then
                With dgvFacturacion
                    .Refresh()
                    .FirstDisplayedScrollingRowIndex = bs.Position
                End With
            Else
                With dgvFacturacion
                    ' Following the select order, this hides Serie, NoFactura, IdDetalle,
                    ' Servicio, CostoProm, the tax columns, FechaAlta, SOUser and Estado. That
                    ' leaves Cantidad, Item, Descripción, Precio and SubTotal visible.
                    .Columns(0).Visible = False
                    .Columns(1).Visible = False
                    .Columns(2).Visible = False
                    .Columns(3).Visible = False
                    .Columns(8).Visible = False
                    .Columns(9).Visible = False
                    .Columns(10).Visible = False
                    .Columns(11).Visible = False
                    .Columns(12).Visible = False
                    .Columns(14).Visible = False
                    .Columns(15).Visible = False
                    .Columns(16).Visible = False
                    .Columns(3).Width = 45
                    .Columns(4).Width = 55
                    .Columns(5).Width = 45
                    .Columns(6).Width = 505
                    .Columns(7).Width = 70
                    .Columns(13).Width = 90

                End With

            End If
        Catch myerror As SqlException
            MsgBox(myerror.Message.ToString)
        Catch ex As Exception

        End Try
    End Sub
    Sub Factura_Autonumerico()
        Dim cmd As New SqlCommand(conexion.cn)
        Dim cn As New SqlConnection(conexion.cn)
        Try
            ' With no invoices in the series, MAX is NULL. ExecuteScalar then returns DBNull,
            ' whose ToString is empty, so the branch below sets the number to 1.
            cmd = New SqlCommand("SELECT MAX(NoFactura) + 1 AS cod FROM dbo.VTFactura where serie = @serie", cn)
            cmd.Parameters.AddWithValue("@serie", Trim(cbserie.Text))

            cmd.Connection.Open()
            If String.IsNullOrEmpty(cmd.ExecuteScalar.ToString) = True Then
                Me.IdFactAuto = 1
            Else
                ' The query runs a second time here; a result of "42" becomes 42.
                Me.IdFactAuto = CDec(cmd.ExecuteScalar.ToString)

            End If
        Catch ex As Exception
            MsgBox("query: " & vbNewLine & ex.Message)
        Finally
            ' Finally closes the connection whether the query succeeded or raised an error.
            cmd.Connection.Close()
        End Try
    End Sub

    Private Sub txtprecio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' InStr returns 0 for any key outside digits, comma and period, and such a key is replaced
        ' unless it is Backspace. Several separators can still be typed.
        If InStr(1, "0123456789,.", e.KeyChar) = 0 Then
            If e.KeyChar <> ControlChars.Back Then
                e.KeyChar = ""

            End If
        End If
    End Sub

    Private Sub txtcantidad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Same filter as txtprecio_KeyPress: only digits, comma, period and Backspace pass
        ' through.
        If InStr(1, "0123456789,.", e.KeyChar) = 0 Then
            If e.KeyChar <> ControlChars.Back Then
                e.KeyChar = ""

            End If
        End If
    End Sub

#End Region
End Class
