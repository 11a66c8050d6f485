' Manages the production-cost breakdown behind each invoice line: for the line selected in
' dgvFacturacion (service code in column 5) it seeds a fixed set of VTCProduccion rows, loads them
' into dgvCProduccion through SqlDataAdapter2 and bs2, writes grid edits back through that adapter
' and totals them. Calular_Costos sums the costs, reloads the stored margin through
' Capturar_Margen and derives txtTotalCostos and txtSubTotal from them. Form-level flags
' (VCapMargen, VIsPrecio, VIsSubTotal, VIsEditarPS, VIsClicGrid) tell the event handlers whether a
' change came from the user or from code, so that loading a stored margin does not trigger a
' recalculation. The lookup methods hand their results back through fields such as VSiExisteCP,
' VSiEstado and VSiExistePR instead of return values, and cargar_DataList2 runs whatever query was
' last put in ConsultasItem.
Imports System.Data.Sql
Imports System.Data.SqlClient

Partial Public Class FrmFacturacion
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

#Region "Precargado"

    ''' <summary>
    ''' Deletes every cost row stored for the current invoice number and for the service code in
    ''' column 5 of the current invoice line. If there is no current row, the exception is shown in
    ''' a message box and Finally still closes the command's connection.
    ''' </summary>
    Public Sub Eliminar_CProduccionD()
        Dim cmd As New SqlCommand(cn)
        Dim cnx As New SqlConnection(cn)
        Try
            Dim row As DataGridViewRow
            row = dgvFacturacion.CurrentRow
            cmd = New SqlCommand("delete from VTCProduccion WHERE NoFactura=@NoFactura and CodServicio=@CodServicio", cnx)
            cmd.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
            ' Convert.ToString turns DBNull into an empty string, so a line without a code deletes
            ' rows whose CodServicio is empty.
            cmd.Parameters.AddWithValue("@CodServicio", Convert.ToString(row.Cells(5).Value))
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            ' The delete runs on its own local connection, and Finally closes that one; this line
            ' only closes the shared CnxSql.
            If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
        Catch ex As Exception
            MsgBox("query: " & vbCrLf & ex.Message)
        Finally
            cmd.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Recalculates only when a price or subtotal edit has been flagged; otherwise ending an edit
    ''' leaves the row as typed.
    ''' </summary>
    Private Sub dgvFacturacion_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFacturacion.CellEndEdit
        If VIsPrecio = 1 Or VIsSubTotal = 1 Then
            EDICION()
        End If
    End Sub

    ''' <summary>
    ''' Recomputes row ItemServicio. It first stamps the series and invoice number into columns 0
    ''' and 1, then derives either column 13 from column 7 or column 7 from column 13, depending on
    ''' which flag is set. After that it fills the margin, the tax columns and column 9, and finally
    ''' calls Calular_Subtotal.
    ''' </summary>
    Public Sub EDICION()
        dgvFacturacion.Rows(ItemServicio).Cells(0).Value = Trim(Me.cbserie.Text)
        row = dgvFacturacion.Rows(ItemServicio)
        dgvFacturacion.Rows(ItemServicio).Cells(1).Value = Trim(txtfactura.Text)

        ' When column 4 is DBNull, none of the price, margin or tax values below are recalculated.
        If dgvFacturacion.Rows(ItemServicio).Cells(4).Value Is DBNull.Value Then

        Else
            If VIsPrecio = 1 Then
                'verificar existe precio 
                If dgvFacturacion.Rows(ItemServicio).Cells(7).Value Is DBNull.Value Then
                Else
                    ' Column 13 is column 7 times column 4 of the same row; for example, 2.50 × 40 =
                    ' 100.
                    dgvFacturacion.Rows(ItemServicio).Cells(13).Value = dgvFacturacion.Rows(ItemServicio).Cells(7).Value * dgvFacturacion.Rows(ItemServicio).Cells(4).Value
                    ' Clearing the flag makes the next CellEndEdit skip EDICION unless a new price
                    ' edit sets it again.
                    VIsPrecio = 0
                End If
            End If
            If VIsSubTotal = 1 Then
                If dgvFacturacion.Rows(ItemServicio).Cells(13).Value Is DBNull.Value Then

                Else
                    ' Reverse of the step above: column 7 is column 13 divided by column 4 of the
                    ' same row, for example 100 / 40 = 2.50.
                    dgvFacturacion.Rows(ItemServicio).Cells(7).Value = dgvFacturacion.Rows(ItemServicio).Cells(13).Value / dgvFacturacion.Rows(ItemServicio).Cells(4).Value
                    ' Cleared for the same reason as VIsPrecio above, so each subtotal edit is
                    ' applied only once.
                    VIsSubTotal = 0
                End If

            End If

            If dgvFacturacion.Rows(ItemServicio).Cells(7).Value Is DBNull.Value Then

            Else
                If dgvFacturacion.Rows(ItemServicio).Cells(13).Value Is DBNull.Value Then

                Else
                    ' The text is converted to a number for this comparison, so a zero cost total
                    ' skips the margin and avoids dividing by zero in the formula below.
                    If txtTotalCostos.Text = 0 Then

                    Else
                        Dim VSDbSUBTOTAL As Double
                        VSDbSUBTOTAL = Val(dgvFacturacion.Rows(ItemServicio).Cells(13).Value)

                        ' With VCapMargen at 0, writing txtMGan below counts as a real change, so
                        ' txtMGan_TextChanged saves pending cost edits and recomputes the
                        ' subtotal.
                        VCapMargen = 0

                        ' Margin percent is column 13 over total costs, times 100, minus 100. For
                        ' example, with a subtotal of 150 and costs of 100, 150 / 100 × 100 − 100
                        ' gives " 50.0000".
                        txtMGan.Text = Format(CDbl(dgvFacturacion.Rows(ItemServicio).Cells(13).Value) / CDbl(txtTotalCostos.Text) * 100 - 100, " #,##0.0000")

                    End If
                End If

                ' Only one of columns 10, 11 and 12 receives 15% of column 7 × column 4, picked by
                ' the text of cbimpuesto, and the other two get 0. For example, "Grabado" with
                ' 2.50 × 40 puts 15 in column 10; any other text zeroes all three.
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
                dgvFacturacion.Rows(ItemServicio).Cells(8).Value = 0 ' Descuentos en combos comentado por ahora
                ' Column 9 becomes 0, 1 or 2 from txtiva, txtivang and txtivaex, tested in that
                ' order, so the last non-zero box wins. If all three are zero, column 9 keeps its
                ' previous value.
                If txtiva.Text = 0 Then
                Else
                    dgvFacturacion.Rows(ItemServicio).Cells(9).Value = 0
                End If
                If txtivang.Text = 0 Then
                Else
                    dgvFacturacion.Rows(ItemServicio).Cells(9).Value = 1
                End If
                If txtivaex.Text = 0 Then
                Else
                    dgvFacturacion.Rows(ItemServicio).Cells(9).Value = 2
                End If

                Calular_Subtotal()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Capturarrow is read later by Act_MargenCProduccion for its service code; it is only updated
    ''' while the grid has rows.
    ''' </summary>
    Private Sub dgvFacturacion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvFacturacion.Click
        If dgvFacturacion.RowCount > 0 Then
            Capturarrow = dgvFacturacion.CurrentRow
        End If
    End Sub

    ''' <summary>
    ''' Loads the cost rows for the current invoice line into dgvCProduccion. When the line has no
    ''' service code, VCServicio is cleared, which blocks editing in the cost grid, and the query
    ''' uses the code '0'; that branch does not call Calular_Costos.
    ''' </summary>
    Public Sub clic_Factura()
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()

        If dgvFacturacion.RowCount > 0 Then

            Dim row As DataGridViewRow
            row = dgvFacturacion.CurrentRow
            If row.Cells(5).Value Is DBNull.Value Then
                VCServicio = ""
                ConsultasItem = "select * from VTCProduccion where NoFactura ='" & SqlTexto(txtfactura.Text) & "' and CodServicio ='0'"
                cargar_DataList2()
            Else
                ' VIsClicGrid stays 1 until txtMGan gains focus or its text handler runs.
                VIsClicGrid = 1
                Dim CodProducto As String = Trim(row.Cells(5).Value)
                VCServicio = Trim(row.Cells(5).Value)
                With dgvCProduccion
                    .AlternatingRowsDefaultCellStyle.BackColor = Color.White
                    .DefaultCellStyle.BackColor = Color.White
                    .DataSource = bs2
                End With
                ConsultasItem = "select * from VTCProduccion where NoFactura ='" & SqlTexto(CStr(txtfactura.Text)) & "' and CodServicio ='" & SqlTexto(CodProducto) & "'"
                cargar_DataList2()

                ' Totals and the margin box are refreshed only after the new rows are loaded,
                ' because Calular_Costos reads the grid.
                Calular_Costos()
            End If

            Capturarrow = dgvFacturacion.CurrentRow
        End If
    End Sub

#End Region

#Region "CProduccion"

    ''' <summary>
    ''' Doubles each single quote so a value stays inside a SQL string literal; for example, 12'A
    ''' becomes 12''A.
    ''' </summary>
    Private Function SqlTexto(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    ''' <summary>
    ''' Makes sure the current invoice line has its cost rows, then shows and totals them. Nothing
    ''' happens when there is no current row or its column 4 is DBNull. When no row exists yet for
    ''' the invoice number and service code, 15 rows are inserted, one per job name, each with an
    ''' empty Costo.
    ''' </summary>
    Public Sub GuardarCProduccion()
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
        Dim VConSulta As String = ""

        Dim row As DataGridViewRow
        row = dgvFacturacion.CurrentRow
        If row Is Nothing Then
            'nothing
        Else
            If row.Cells(4).Value Is DBNull.Value Then
                'nothing
            Else
                Dim VCodSerivico As String = Trim(row.Cells(5).Value)
                SiExiste_CProduccion(VCodSerivico)
                ' SiExiste_CProduccion leaves its result in VSiExisteCP; a value of 0 is taken as
                ' "no rows yet", so the rows are seeded only once per invoice and service.
                If VSiExisteCP = 0 Then
                    'guardar items
                    VConSulta = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values " & " ('" & SqlTexto(txtfactura.Text) & "','" & SqlTexto(VCodSerivico) & "','PAPEL1','')"
                    ' Each insert runs on its own connection. A failing insert only shows a
                    ' message, and the inserts after it still run.
                    Guardar_CProduccion(VConSulta)
                    VConSulta = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values " & " ('" & SqlTexto(txtfactura.Text) & "','" & SqlTexto(VCodSerivico) & "','PAPEL2','')"
                    Guardar_CProduccion(VConSulta)
                    VConSulta = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values " & " ('" & SqlTexto(txtfactura.Text) & "','" & SqlTexto(VCodSerivico) & "','PAPEL3','')"
                    Guardar_CProduccion(VConSulta)
                    VConSulta = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values " & " ('" & SqlTexto(txtfactura.Text) & "','" & SqlTexto(VCodSerivico) & "','PAPEL4','')"
                    Guardar_CProduccion(VConSulta)
                    VConSulta = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values " & " ('" & SqlTexto(txtfactura.Text) & "','" & SqlTexto(VCodSerivico) & "','SEPARACION','')"
                    Guardar_CProduccion(VConSulta)
                    VConSulta = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values " & " ('" & SqlTexto(txtfactura.Text) & "','" & SqlTexto(VCodSerivico) & "','TIRAJE','')"
                    Guardar_CProduccion(VConSulta)
                    VConSulta = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values " & " ('" & SqlTexto(txtfactura.Text) & "','" & SqlTexto(VCodSerivico) & "','COMPAGINADO','')"
                    Guardar_CProduccion(VConSulta)
                    VConSulta = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values " & " ('" & SqlTexto(txtfactura.Text) & "','" & SqlTexto(VCodSerivico) & "','BARNIZ','')"
                    Guardar_CProduccion(VConSulta)
                    VConSulta = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values " & " ('" & SqlTexto(txtfactura.Text) & "','" & SqlTexto(VCodSerivico) & "','CORTE','')"
                    Guardar_CProduccion(VConSulta)
                    VConSulta = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values " & " ('" & SqlTexto(txtfactura.Text) & "','" & SqlTexto(VCodSerivico) & "','NUMERADO','')"
                    Guardar_CProduccion(VConSulta)
                    VConSulta = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values " & " ('" & SqlTexto(txtfactura.Text) & "','" & SqlTexto(VCodSerivico) & "','DOBLADO','')"
                    Guardar_CProduccion(VConSulta)
                    VConSulta = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values " & " ('" & SqlTexto(txtfactura.Text) & "','" & SqlTexto(VCodSerivico) & "','TROQUEL','')"
                    Guardar_CProduccion(VConSulta)
                    VConSulta = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values " & " ('" & SqlTexto(txtfactura.Text) & "','" & SqlTexto(VCodSerivico) & "','TROQUELADO','')"
                    Guardar_CProduccion(VConSulta)
                    VConSulta = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values " & " ('" & SqlTexto(txtfactura.Text) & "','" & SqlTexto(VCodSerivico) & "','PEGADO','')"
                    Guardar_CProduccion(VConSulta)
                    VConSulta = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values " & " ('" & SqlTexto(txtfactura.Text) & "','" & SqlTexto(VCodSerivico) & "','EMPAQUE','')"
                    Guardar_CProduccion(VConSulta)
                End If

                With dgvCProduccion
                    .AlternatingRowsDefaultCellStyle.BackColor = Color.White
                    .DefaultCellStyle.BackColor = Color.White
                    .DataSource = bs2
                End With
                ' Same reload as in clic_Factura, so a freshly seeded line shows its rows right
                ' away.
                ConsultasItem = "select * from VTCProduccion where NoFactura ='" & SqlTexto(CStr(txtfactura.Text)) & "' and CodServicio ='" & SqlTexto(VCodSerivico) & "'"
                cargar_DataList2()

                Calular_Costos()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs the query held in ConsultasItem into a new DataTable shown in dgvCProduccion. The
    ''' SqlCommandBuilder lets the later SqlDataAdapter2.Update calls write grid edits back. Like
    ''' any command builder, it needs the query to return a key column in order to build update and
    ''' delete commands.
    ''' </summary>
    Public Sub cargar_DataList2()

        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
        Try

            SqlDataAdapter2 = New SqlDataAdapter(ConsultasItem, Cnx)
            Dim SqlCommandBuilder As New SqlCommandBuilder(SqlDataAdapter2)

            Dim DTable As New DataTable
            SqlDataAdapter2.Fill(DTable)

            rejilla.Asignar_Tabla(dgvCProduccion, bs2, DTable)
            ' RowCount minus one, so a grid holding a single row takes the else branch, which also
            ' resets both totals to 0.
            Dim VFilas As Integer = dgvCProduccion.RowCount - 1

            If VFilas > 0 Then
                With dgvCProduccion
                    .Refresh()
                    If bs.Position >= 0 AndAlso bs.Position < .RowCount Then .FirstDisplayedScrollingRowIndex = bs.Position

                    ' Only columns 3 and 4 are left visible out of the first nine; the key filter
                    ' keeps column 3 read-only and column 4 numeric.
                    .Columns(0).Visible = False
                    .Columns(1).Visible = False
                    .Columns(2).Visible = False
                    .Columns(5).Visible = False
                    .Columns(6).Visible = False
                    .Columns(7).Visible = False
                    .Columns(8).Visible = False
                    .Columns(3).Width = 115
                    .Columns(4).Width = 80
                End With
            Else
                dgvCProduccion.Columns(0).Visible = False
                dgvCProduccion.Columns(1).Visible = False
                dgvCProduccion.Columns(2).Visible = False
                dgvCProduccion.Columns(5).Visible = False
                dgvCProduccion.Columns(6).Visible = False
                dgvCProduccion.Columns(7).Visible = False
                dgvCProduccion.Columns(8).Visible = False
                dgvCProduccion.Columns(3).Width = 115
                dgvCProduccion.Columns(4).Width = 80
                txtTotalCostos.Text = 0
                txtSubTotal.Text = 0
            End If

        Catch exSql As SqlException
            MsgBox(exSql.Message.ToString)
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Copies the text of txtMGan into Margen on every cost row of the invoice and of the service
    ''' code held in Capturarrow. Nothing is written when the invoice box is empty or when Val reads
    ''' a negative margin; Val of empty text is 0, so an empty margin is still written.
    ''' </summary>
    Public Sub Act_MargenCProduccion()
        Dim cmd As New SqlCommand(cn)
        Dim cnx As New SqlConnection(cn)
        If txtfactura.Text <> "" And Val(txtMGan.Text) >= 0 Then
            Try
                cmd = New SqlCommand("UPDATE VTCProduccion SET Margen= @Margen WHERE NoFactura = @NoFactura and CodServicio=@CodServicio", cnx)
                cmd.Parameters.AddWithValue("@Margen", txtMGan.Text)
                cmd.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
                cmd.Parameters.AddWithValue("@CodServicio", Convert.ToString(Capturarrow.Cells(5).Value))
                cmd.Connection.Open()
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("query: " & vbCrLf & ex.Message)
            Finally
                cmd.Connection.Close()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' ExecuteScalar gives the first NoFactura found, or Nothing when no row matches. Exceptions
    ''' are swallowed, so after a failure VSiExisteCP keeps its earlier value.
    ''' </summary>
    Public Sub SiExiste_CProduccion(Codservicio As String)
        Dim VSiExiste_CP As String
        VSiExiste_CP = "select NoFactura from VTCProduccion where NoFactura =@NoFactura and CodServicio =@CodServicio"
        Dim cmd As SqlCommand = Nothing
        Try

            cmd = New SqlCommand(VSiExiste_CP, CnxSql)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
            ' If() turns a Nothing code into an empty string before it is bound.
            cmd.Parameters.AddWithValue("@CodServicio", If(Codservicio, ""))
            CnxSql.Open()
            VSiExisteCP = cmd.ExecuteScalar 'retorna 0 si no existe

        Catch ex As Exception
        Finally
            If Not CnxSql Is Nothing Then
                If CnxSql.State <> ConnectionState.Closed Then
                    CnxSql.Close()
                End If
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Puts the Estado of the invoice matching both invoice number and series into VSiEstado; with
    ''' no match ExecuteScalar yields Nothing, and errors leave the field unchanged.
    ''' </summary>
    Public Sub Estado_Proforma()
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()

        Dim ConsultaEstado As String
        ConsultaEstado = "select VTFactura.Estado from VTFactura where VTFactura.NoFactura =@NoFactura and Serie=@Serie"
        Dim cmd As SqlCommand = Nothing
        Try

            cmd = New SqlCommand(ConsultaEstado, CnxSql)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
            cmd.Parameters.AddWithValue("@Serie", Me.cbserie.Text)
            CnxSql.Open()
            VSiEstado = cmd.ExecuteScalar 'retorna 0 si no existe

        Catch ex As Exception
        Finally
            If Not CnxSql Is Nothing Then
                If CnxSql.State <> ConnectionState.Closed Then
                    CnxSql.Close()
                End If
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Puts the client's full name into VSiExistePR, but only for an invoice with Estado below 2
    ''' and the matching series. With no such invoice ExecuteScalar yields Nothing.
    ''' </summary>
    Public Sub SiExiste_Proforma()
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()

        Dim VSiExiste_Proforma As String
        VSiExiste_Proforma = "select Nombres + ' ' + Apellidos as Cliente from VTFactura inner join dbo.CCClientes ON  VTFactura.CodCliente= CCClientes.CodCliente where VTFactura.NoFactura =@NoFactura and (VTFactura.Estado < 2) and Serie=@Serie"
        Dim cmd As SqlCommand = Nothing
        Try

            cmd = New SqlCommand(VSiExiste_Proforma, CnxSql)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
            cmd.Parameters.AddWithValue("@Serie", Me.cbserie.Text)
            CnxSql.Open()
            VSiExistePR = cmd.ExecuteScalar 'retorna 0 si no existe

        Catch ex As Exception
        Finally
            If Not CnxSql Is Nothing Then
                If CnxSql.State <> ConnectionState.Closed Then
                    CnxSql.Close()
                End If
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Loads the stored margin of the current line into txtMGan. It sets VCapMargen = 1 first, so
    ''' txtMGan_TextChanged treats the new text as loaded rather than typed and skips the
    ''' recalculation. DISTINCT returns one of the values if the rows differ, and any exception,
    ''' including a non-numeric margin, leaves txtMGan unchanged.
    ''' </summary>
    Public Sub Capturar_Margen()
        Dim valor As Decimal
        valor = 0
        Dim row As DataGridViewRow
        row = dgvFacturacion.CurrentRow
        If row.Cells(5).Value Is DBNull.Value Then

        Else
            Dim valor2 As String = row.Cells(5).Value
            Dim VSiExiste_CMargen As String
            VSiExiste_CMargen = "select distinct Margen from VTCProduccion where NoFactura =@NoFactura and CodServicio =@CodServicio"
            Dim cmd As SqlCommand = Nothing
            Try

                cmd = New SqlCommand(VSiExiste_CMargen, CnxSql)
                cmd.CommandType = CommandType.Text
                cmd.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
                cmd.Parameters.AddWithValue("@CodServicio", If(valor2, ""))
                CnxSql.Open()
                If String.IsNullOrEmpty(Convert.ToString(cmd.ExecuteScalar())) Then
                    ' A line without costs or margin shows 0, marked as loaded like a stored margin.
                    valor = 0
                    ' Writing "0" over "0" raises no TextChanged, and that handler is what resets
                    ' VCapMargen. The flag is therefore set only when the text will really change.
                    If txtMGan.Text <> "0" Then VCapMargen = 1
                Else
                    valor = CDec(cmd.ExecuteScalar.ToString) 'retorna el margen
                    VCapMargen = 1
                End If

                txtMGan.Text = valor

            Catch ex As Exception
            Finally
                If Not CnxSql Is Nothing Then
                    If CnxSql.State <> ConnectionState.Closed Then
                        CnxSql.Close()
                    End If
                End If
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Runs a complete SQL statement on a fresh connection. Errors are shown to the user and not
    ''' passed to the caller.
    ''' </summary>
    Public Sub Guardar_CProduccion(vconsulta As String)
        Dim cmd As New SqlCommand(cn)
        Dim cnx As New SqlConnection(cn)
        Try
            cmd = New SqlCommand(vconsulta, cnx)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("query: " & vbCrLf & ex.Message)
        Finally
            cmd.Connection.Close()
        End Try

    End Sub

    Private Sub txtPorcentajeC_TextChanged(sender As Object, e As EventArgs) Handles txtPorcentajeC.TextChanged
        If IsNumeric(txtPorcentajeC.Text) And IsNumeric(txtstotal.Text) Then
            ' Commission is subtotal × percentage / 100; for example, 1,000 at 5 gives 50. Both
            ' boxes must hold a number.
            txtcomision.Text = CDec(txtstotal.Text) * (CDec(txtPorcentajeC.Text) / 100)
        End If
    End Sub

    ''' <summary>
    ''' Writes pending cost edits to the database and retotals, but only while a service line is
    ''' selected.
    ''' </summary>
    Private Sub dgvCProduccion_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCProduccion.CellContentClick
        If VCServicio <> "" Then
            If bs2.DataSource Is Nothing Then

            Else
                SqlDataAdapter2.Update(CType(bs2.DataSource, DataTable))
                Calular_Costos()
            End If
        Else
            MsgBox("Favor seleccione adecuadamente la descripcion principal", MsgBoxStyle.Information, "SAIS")
        End If

    End Sub

    ''' <summary>
    ''' Adds up column 4 of every cost row, writing 0 back into empty cells. Val reads the leading
    ''' number of each value, and an empty value counts as 0. The margin is loaded before the
    ''' subtotal is computed. For example, costs summing to 200 with a margin of 25 give 200 + 200 ×
    ''' 25 / 100 = " 250.00".
    ''' </summary>
    Public Sub Calular_Costos()
        Dim contador As Double
        Dim Item As Int32 = 4
        For Each dgvitem As DataGridViewRow In dgvCProduccion.Rows
            If dgvitem.Cells(Item).Value Is DBNull.Value Then
                dgvitem.Cells(Item).Value = 0
            End If
            contador = contador + Val(dgvitem.Cells(Item).Value)
        Next
        Capturar_Margen()
        ' The format adds a leading space and group separators, for example " 1,234.50", and other
        ' handlers parse it back with CDbl.
        txtTotalCostos.Text = Format(CDec(contador.ToString), " #,##0.00")

        If txtMGan.Text <> "" Then
            If CDbl(txtMGan.Text) = 0 Then
                txtSubTotal.Text = Format(CDec(contador.ToString), " #,##0.00")
            Else
                txtSubTotal.Text = Format(CDec(contador.ToString) + CDec(contador.ToString) * (CDec(txtMGan.Text) / 100), " #,##0.00")
            End If
        Else
            txtSubTotal.Text = Format(CDec(contador.ToString), " #,##0.00")
        End If
    End Sub

    ''' <summary>
    ''' Besides saving and retotaling, passes the new subtotal on through asignar_Subtotal.
    ''' </summary>
    Private Sub dgvCProduccion_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCProduccion.CellEndEdit
        If VCServicio <> "" Then
            If bs2.DataSource Is Nothing Then

            Else
                SqlDataAdapter2.Update(CType(bs2.DataSource, DataTable))
                Calular_Costos()
                asignar_Subtotal()
            End If
        Else
            MsgBox("Favor seleccione adecuadamente la descripcion principal", MsgBoxStyle.Information, "SAIS")
        End If
    End Sub

    Private Sub txtMGan_GotFocus(sender As Object, e As EventArgs) Handles txtMGan.GotFocus
        VIsClicGrid = 0
    End Sub

    ''' <summary>
    ''' Reacts to a margin change. When VCapMargen is 0 it saves pending cost edits and, for a
    ''' margin above zero, sets the subtotal to costs × (1 + margin / 100); for example, 100 and 50
    ''' give 150. A zero or negative margin leaves txtSubTotal as it was. VCapMargen and VIsEditarPS
    ''' are reset on every call, so each suppression lasts for one change only.
    ''' </summary>
    Private Sub txtMGan_TextChanged(sender As Object, e As EventArgs) Handles txtMGan.TextChanged
        If txtMGan.Text <> "" Then
            If VCapMargen = 0 Then
                If bs2.DataSource Is Nothing Then

                Else
                    SqlDataAdapter2.Update(CType(bs2.DataSource, DataTable))
                End If
                If txtMGan.Text <> "" And txtTotalCostos.Text <> "" Then

                    If Val(txtMGan.Text) > 0 Then 'Subtotal
                        ' The result is stored unformatted, for example "150", unlike the
                        ' formatted value from Calular_Costos.
                        txtSubTotal.Text = CDbl(txtTotalCostos.Text) + CDbl(txtTotalCostos.Text) * (CDbl(txtMGan.Text) / 100)
                    End If
                Else
                    If txtTotalCostos.Text <> "" Then
                        txtSubTotal.Text = CStr(0)
                    Else
                        ' Reached when txtTotalCostos is empty, so the subtotal is also left
                        ' empty.
                        txtSubTotal.Text = txtTotalCostos.Text
                    End If
                End If

                If VIsEditarPS = 0 Then
                    asignar_Subtotal()
                Else

                End If

                VIsClicGrid = 0
                VIsActualizarMG = 0

            End If
        Else
            ' Setting the text raises TextChanged again, and that nested call handles "0" as an
            ' ordinary value.
            txtMGan.Text = CStr(0)
        End If

        VCapMargen = 0
        VIsEditarPS = 0
    End Sub

    ''' <summary>
    ''' When row Item has values in both column 4 and column 6, returning to the invoice grid first
    ''' saves any pending cost edits and retotals.
    ''' </summary>
    Private Sub dgvFacturacion_GotFocus(sender As Object, e As EventArgs) Handles dgvFacturacion.GotFocus
        If dgvFacturacion.Rows(Item).Cells(4).Value Is DBNull.Value Then
            'pass
        Else
            If dgvFacturacion.Rows(Item).Cells(6).Value Is DBNull.Value Then
                'pass
            Else
                If bs2.DataSource Is Nothing Then

                Else
                    SqlDataAdapter2.Update(CType(bs2.DataSource, DataTable))
                    Calular_Costos()
                End If
            End If
        End If
    End Sub

    Private Sub dgvCProduccion_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvCProduccion.EditingControlShowing
        Dim objTextBox As TextBox = CType(e.Control, TextBox)
        ' The grid reuses its editing TextBox, so the handler is removed before it is added again,
        ' which keeps one subscription per control.
        RemoveHandler objTextBox.KeyPress, AddressOf validar_KeypressCP
        AddHandler objTextBox.KeyPress, AddressOf validar_KeypressCP
        If VCServicio <> "" Then
            If bs2.DataSource Is Nothing Then

            Else
                SqlDataAdapter2.Update(CType(bs2.DataSource, DataTable))
                Calular_Costos()
                asignar_Subtotal()
            End If
        Else
            MsgBox("Favor seleccione adecuadamente la descripcion principal", MsgBoxStyle.Information, "SAIS")
        End If

    End Sub

    ''' <summary>
    ''' Filters keys typed in the cost grid: Chr(0) discards a key. Column 3 accepts nothing. Column
    ''' 4 accepts digits, backspace and "." only while a service line is selected, and a second "."
    ''' is not blocked. Other columns are not filtered.
    ''' </summary>
    Private Sub validar_KeypressCP(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Dim VColumnaA As Int32
        VColumnaA = dgvCProduccion.CurrentCell.ColumnIndex

        If VColumnaA = 3 Then
            e.KeyChar = Chr(0)

        ElseIf VColumnaA = 4 Then
            If VCServicio = "" Then
                e.KeyChar = Chr(0)
            Else
                Dim caracter As Char = e.KeyChar
                If caracter = "." Then
                    Exit Sub
                End If
                If Char.IsNumber(caracter) = False And caracter <> Chr(8) Then
                    e.KeyChar = Chr(0)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' FocusTxtFactura records whether the invoice box has focus. Selecting all its text makes the
    ''' next typed number replace the old one.
    ''' </summary>
    Private Sub txtfactura_GotFocus(sender As Object, e As EventArgs) Handles txtfactura.GotFocus
        FocusTxtFactura = 1
        txtfactura.SelectAll()
    End Sub

    Private Sub txtfactura_LostFocus(sender As Object, e As EventArgs) Handles txtfactura.LostFocus
        FocusTxtFactura = 0
    End Sub

#End Region

End Class
