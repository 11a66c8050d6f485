' Prices invoice lines from their production costs. Each line of dgvFacturacion has work-stage
' costs in VTCProduccion, shown in dgvCProduccion through bs2 and SqlDataAdapter2. Selecting a
' line loads them with cargar_DataList2, and Calular_Costos sums them, loads the stored margin and
' derives the marked-up subtotal; GuardarCProduccion first seeds fifteen empty stages for a line
' that has none. Cost-grid edits are written back through the adapter and re-totalled, and EDICION
' writes price, taxes and margin back to the line. Lookups open and close the shared CnxSql, so
' callers close it first, and VCapMargen tells the margin box's handler whether code or the user
' changed it.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class FrmOrdenes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refreshes line ItemServicio of dgvFacturacion from the header fields. Using the quantity in
    ''' cell 4, it derives whichever of price (cell 7) or subtotal (cell 13) was not just edited.
    ''' VIsPrecio and VIsSubTotal mark which one changed and are cleared once applied, so an edit is
    ''' converted only once. With price and subtotal known, it recomputes the margin against
    ''' txtTotalCostos, fills the tax cells and the tax-kind flag, and ends with Calular_Subtotal. A
    ''' null quantity leaves everything after the serie and number unchanged.
    ''' </summary>
    Sub EDICION()

        dgvFacturacion.Rows(ItemServicio).Cells(0).Value = Trim(cbserie.Text)
        ' The shared row variable is pointed at the edited line before its remaining cells are
        ' written.
        row = dgvFacturacion.Rows(ItemServicio)
        dgvFacturacion.Rows(ItemServicio).Cells(1).Value = Trim(txtfactura.Text)

        If dgvFacturacion.Rows(ItemServicio).Cells(4).Value IsNot DBNull.Value Then

            If VIsPrecio = 1 Then
                'calculo el subtotal Precio * Cant
                If dgvFacturacion.Rows(ItemServicio).Cells(7).Value IsNot DBNull.Value Then
                    ' Subtotal = price * quantity, e.g. 2.50 * 40 = 100.00. Quantity, price
                    ' and subtotal are all cells of row ItemServicio.
                    dgvFacturacion.Rows(ItemServicio).Cells(13).Value = dgvFacturacion.Rows(ItemServicio).Cells(7).Value * dgvFacturacion.Rows(ItemServicio).Cells(4).Value
                    VIsPrecio = 0
                End If
            End If

            If VIsSubTotal = 1 Then
                'calculo el precio  Precio = Subtotal / Cant
                If dgvFacturacion.Rows(ItemServicio).Cells(13).Value IsNot DBNull.Value Then
                    ' Price = subtotal / quantity, e.g. 100.00 / 40 = 2.50.
                    dgvFacturacion.Rows(ItemServicio).Cells(7).Value = dgvFacturacion.Rows(ItemServicio).Cells(13).Value / dgvFacturacion.Rows(ItemServicio).Cells(4).Value
                    VIsSubTotal = 0
                End If
            End If

            If dgvFacturacion.Rows(ItemServicio).Cells(7).Value IsNot DBNull.Value Then
                If dgvFacturacion.Rows(ItemServicio).Cells(13).Value IsNot DBNull.Value Then
                    ' The cost total is compared as a number, so a zero total skips the margin and
                    ' never becomes a divisor.
                    If txtTotalCostos.Text <> 0 Then
                        Dim VPrecioS As Double = Val(dgvFacturacion.Rows(ItemServicio).Cells(13).Value)
                        ' VCapMargen is cleared before txtMGan is written, so its TextChanged
                        ' handler takes the new margin as a real change and recomputes the
                        ' subtotal.
                        VCapMargen = False
                        ' Margin is the percent by which the line subtotal exceeds total
                        ' production cost: a subtotal of 1,150 over a cost of 1,000 gives 1150 /
                        ' 1000 * 100 - 100 = 15.0000.
                        txtMGan.Text = Format(CDbl(dgvFacturacion.Rows(ItemServicio).Cells(13).Value) / CDbl(txtTotalCostos.Text) * 100 - 100, " #,##0.0000")
                    End If

                ElseIf dgvFacturacion.Rows(ItemServicio).Cells(7).Value IsNot DBNull.Value Then
                Else : Exit Sub
                End If


                ' Only one of cells 10, 11 and 12 gets 15% of price times quantity, chosen by the
                ' tax kind in cbimpuesto (e.g. 2.50 * 40 * 0.15 = 15.00 under "Grabado"). The
                ' other two are set to 0, and any other text leaves all three at 0.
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

                ' Cell 9 records which tax box is non-zero: 0 for txtiva, 1 for txtivang and 2 for
                ' txtivaex. The checks run in that order, so when several are non-zero the last
                ' one wins, and when all are zero the cell keeps its previous value.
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

                ' Called only after every cell of the line is written, so it sees the new price,
                ' subtotal and taxes.
                Calular_Subtotal()

            End If
        End If


    End Sub

    ''' <summary>
    ''' Clicking a line lists in ListFPendientes the dates and numbers of pending (Estado 0)
    ''' VTFactura records whose detail carries that line's service code and whose NFactura matches
    ''' the current number. Capturarrow keeps the clicked row for Act_MargenCProduccion.
    ''' </summary>
    Private Sub dgvFacturacion_Click(sender As Object, e As EventArgs) Handles dgvFacturacion.Click

        If dgvFacturacion.RowCount > 0 Then
            Capturarrow = dgvFacturacion.CurrentRow
            ' Leaves the shared connection closed, the state the lookups in this form expect
            ' before they open it.
            If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
            Dim row As DataGridViewRow = dgvFacturacion.CurrentRow
            If row.Cells(5).Value IsNot DBNull.Value Then
                Dim CodSerV = Trim(row.Cells(5).Value)

                ' The record type picks the series: "OVendedores" searches serie RMV and
                ' "OTrabajo" searches serie RM. Any other type leaves the list as it was but still
                ' sets the widths. Quotes in the code and number are doubled so they stay inside
                ' the SQL literals.
                If cbTipoRegistro.Text = "OVendedores" Then
                    mostrar_ListView(ListFPendientes, "select distinct VTFactura.FechaFactura as Fecha,VTFactura.NoFactura as Registro from VTFactura inner join VTDetalleFactura on VTFactura.NoFactura=VTDetalleFactura.NoFactura and VTFactura.Serie=VTDetalleFactura.Serie where VTDetalleFactura.CodServicio='" + Replace(CodSerV, "'", "''") + "' and VTFactura.NFactura='" + Replace(txtfactura.Text, "'", "''") + "' and VTFactura.Estado = 0  and VTFactura.serie='RMV'", "ais", "clientes")
                ElseIf cbTipoRegistro.Text = "OTrabajo" Then
                    mostrar_ListView(ListFPendientes, "select distinct VTFactura.FechaFactura as Fecha,VTFactura.NoFactura as Registro from VTFactura inner join VTDetalleFactura on VTFactura.NoFactura=VTDetalleFactura.NoFactura and VTFactura.Serie=VTDetalleFactura.Serie where VTDetalleFactura.CodServicio='" + Replace(CodSerV, "'", "''") + "' and VTFactura.NFactura='" + Replace(txtfactura.Text, "'", "''") + "' and VTFactura.Estado = 0 and VTFactura.serie='RM'", "ais", "clientes")

                End If
                ListFPendientes.Columns(0).Width = 90
                ListFPendientes.Columns(1).Width = 85

            End If
        End If
    End Sub

    ''' <summary>
    ''' Makes the current invoice line the active one for cost editing. VCServicio takes its service
    ''' code, and dgvCProduccion is bound to bs2 and filled with that line's VTCProduccion rows
    ''' before Calular_Costos totals them. VIsClicGrid is set to 1 to mark a selection from the
    ''' grid.
    ''' </summary>
    Sub clic_Factura()

        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()

        If dgvFacturacion.RowCount > 0 Then
            Dim row As DataGridViewRow = dgvFacturacion.CurrentRow
            If row.Cells(5).Value IsNot DBNull.Value Then
                VIsClicGrid = 1
                Dim CodSer = Trim(row.Cells(5).Value)
                VCServicio = Trim(row.Cells(5).Value)

                With dgvCProduccion
                    .AlternatingRowsDefaultCellStyle.BackColor = Color.White
                    .DefaultCellStyle.BackColor = Color.White
                    .DataSource = bs2
                End With


                ConsultasItem = "select * from VTCProduccion where NoFactura ='" + Replace(txtfactura.Text, "'", "''") + "' and CodServicio ='" + Replace(CodSer, "'", "''") + "'"
                cargar_DataList2()

                Calular_Costos()

            Else
                ' A line without a service code clears VCServicio, which makes the cost-grid
                ' handlers refuse edits, and it loads the rows filed under service code '0'
                ' instead.
                VCServicio = ""
                ConsultasItem = "select * from VTCProduccion where NoFactura ='" + Replace(txtfactura.Text, "'", "''") + "' and CodServicio ='0'"
                cargar_DataList2()
            End If

            ' Capturarrow is refreshed here too, so Act_MargenCProduccion updates the line just
            ' selected.
            Capturarrow = dgvFacturacion.CurrentRow

        End If

    End Sub

    ''' <summary>
    ''' Ensures the current line has its production-cost rows, then loads and totals them. When
    ''' SiExiste_CProduccion finds no row, fifteen fixed stages (PAPEL1 to PAPEL4, then SEPARACION
    ''' through EMPAQUE) are inserted with an empty cost. Each insert uses its own statement and
    ''' connection, so a failure shows a message and the remaining inserts still run.
    ''' </summary>
    Sub GuardarCProduccion()

        ' CnxSql must be closed here because SiExiste_CProduccion opens it, and opening an already
        ' open SqlConnection throws.
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()

        Dim VConsulta As String = ""
        Dim row As DataGridViewRow = dgvFacturacion.CurrentRow
        Dim VCodServicio As String
        If row IsNot Nothing Then
            If row.Cells(5).Value IsNot DBNull.Value Then
                VCodServicio = Trim(row.Cells(5).Value)
                Dim VFacturaSql As String = Replace(txtfactura.Text, "'", "''")
                Dim VCodServicioSql As String = Replace(VCodServicio, "'", "''")


                SiExiste_CProduccion(VCodServicio)
                ' VSiExisteCP holds the NoFactura that was found, or compares equal to 0 when the
                ' lookup returned no row. If the lookup itself failed, it keeps its earlier value.
                If VSiExisteCP = 0 Then
                    VConsulta = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values  ('" + VFacturaSql + "','" + VCodServicioSql + "','PAPEL1','')"
                    Guardar_CProduccion(VConsulta)
                    VConsulta = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values  ('" + VFacturaSql + "','" + VCodServicioSql + "','PAPEL2','')"
                    Guardar_CProduccion(VConsulta)
                    VConsulta = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values  ('" + VFacturaSql + "','" + VCodServicioSql + "','PAPEL3','')"
                    Guardar_CProduccion(VConsulta)
                    VConsulta = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values  ('" + VFacturaSql + "','" + VCodServicioSql + "','PAPEL4','')"
                    Guardar_CProduccion(VConsulta)
                    VConsulta = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values  ('" + VFacturaSql + "','" + VCodServicioSql + "','SEPARACION','')"
                    Guardar_CProduccion(VConsulta)
                    VConsulta = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values  ('" + VFacturaSql + "','" + VCodServicioSql + "','TIRAJE','')"
                    Guardar_CProduccion(VConsulta)
                    VConsulta = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values  ('" + VFacturaSql + "','" + VCodServicioSql + "','COMPAGINADO','')"
                    Guardar_CProduccion(VConsulta)
                    VConsulta = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values  ('" + VFacturaSql + "','" + VCodServicioSql + "','BARNIZ','')"
                    Guardar_CProduccion(VConsulta)
                    VConsulta = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values  ('" + VFacturaSql + "','" + VCodServicioSql + "','CORTE','')"
                    Guardar_CProduccion(VConsulta)
                    VConsulta = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values  ('" + VFacturaSql + "','" + VCodServicioSql + "','NUMERADO','')"
                    Guardar_CProduccion(VConsulta)
                    VConsulta = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values  ('" + VFacturaSql + "','" + VCodServicioSql + "','DOBLADO','')"
                    Guardar_CProduccion(VConsulta)
                    VConsulta = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values  ('" + VFacturaSql + "','" + VCodServicioSql + "','TROQUEL','')"
                    Guardar_CProduccion(VConsulta)
                    VConsulta = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values  ('" + VFacturaSql + "','" + VCodServicioSql + "','TROQUELADO','')"
                    Guardar_CProduccion(VConsulta)
                    VConsulta = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values  ('" + VFacturaSql + "','" + VCodServicioSql + "','PEGADO','')"
                    Guardar_CProduccion(VConsulta)
                    VConsulta = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values  ('" + VFacturaSql + "','" + VCodServicioSql + "','EMPAQUE','')"
                    Guardar_CProduccion(VConsulta)

                End If

                With dgvCProduccion
                    .AlternatingRowsDefaultCellStyle.BackColor = Color.White
                    .DefaultCellStyle.BackColor = Color.White
                    .DataSource = bs2
                End With

                ' Same select as in clic_Factura, so a freshly seeded line shows its fifteen empty
                ' stages.
                ConsultasItem = "select * from VTCProduccion where NoFactura ='" + VFacturaSql + "' and CodServicio ='" + VCodServicioSql + "'"
                cargar_DataList2()

                Calular_Costos()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the rows chosen by ConsultasItem into a new DataTable behind bs2 and lays out
    ''' dgvCProduccion to show only the stage name (column 3) and the cost (column 4).
    ''' SqlDataAdapter2 keeps a SqlCommandBuilder so the grid handlers can later write edits back
    ''' with Update. The builder can only generate update and delete statements when the select
    ''' returns the table's key columns.
    ''' </summary>
    Sub cargar_DataList2()
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()

        Try
            ' Cnx here is the shared connection, not the locals of that name declared in
            ' Act_MargenCProduccion and Guardar_CProduccion.
            SqlDataAdapter2 = New SqlDataAdapter(ConsultasItem, Cnx)
            Dim sqladapter As SqlCommandBuilder = New SqlCommandBuilder(SqlDataAdapter2)

            Dim ds4 As New DataTable

            SqlDataAdapter2.Fill(ds4)
            bs2.DataSource = ds4

            ' One grid row or none takes the other branch, which applies the same layout and also
            ' resets the cost total and subtotal to 0.
            If dgvCProduccion.RowCount - 1 > 0 Then
                With dgvCProduccion
                    .Refresh()
                    .FirstDisplayedScrollingRowIndex = bs.Position()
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


        Catch ex As SqlException
            ' Database errors are shown. Any other error, such as a result with fewer than nine
            ' columns, is ignored and leaves the layout partly applied.
            MsgBox(ex.Message.ToString)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Stores the margin text in the Margen column of every VTCProduccion row for the current
    ''' number and the service code in Capturarrow, using its own connection built from cn. It runs
    ''' only when a number is entered and the margin's leading number is not negative. A DBNull code
    ''' becomes an empty string through the &amp; "" concatenation.
    ''' </summary>
    Sub Act_MargenCProduccion()

        Dim cmd As SqlCommand = New SqlCommand(cn)
        Dim Cnx As SqlConnection = New SqlConnection(cn)
        If txtfactura.Text <> "" And Val(txtMGan.Text) >= 0 Then
            Try
                cmd = New SqlCommand("UPDATE VTCProduccion SET Margen= @Margen WHERE NoFactura = @NoFactura and CodServicio=@CodServicio", Cnx)
                cmd.Parameters.AddWithValue("@Margen", txtMGan.Text)
                cmd.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
                cmd.Parameters.AddWithValue("@CodServicio", Capturarrow.Cells(5).Value & "")
                cmd.Connection.Open()
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("query: " + vbCrLf + ex.Message)
            Finally
                cmd.Connection.Close()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Sets VSiExisteCP to the NoFactura of any VTCProduccion row for the current number and the
    ''' given service code, or to Nothing when there is none. It opens CnxSql itself, so the
    ''' connection must be closed on entry, and it closes it again whatever happens. Errors are
    ''' swallowed and leave VSiExisteCP unchanged.
    ''' </summary>
    Sub SiExiste_CProduccion(Codservicio As String)

        Dim query As String = "select NoFactura from VTCProduccion where NoFactura = @NoFactura and CodServicio = @CodServicio"
        Dim cmd As SqlCommand = Nothing

        Try

            cmd = New SqlCommand(query, CnxSql)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
            cmd.Parameters.AddWithValue("@CodServicio", Codservicio)

            CnxSql.Open()

            VSiExisteCP = cmd.ExecuteScalar()

        Catch ex As Exception

        Finally

            If CnxSql IsNot Nothing AndAlso CnxSql.State <> ConnectionState.Closed Then
                CnxSql.Close()
            End If
        End Try

    End Sub


    ''' <summary>
    ''' Sets VSiEstado to the Estado of the VTFactura record with the current number and series, or
    ''' Nothing when no record matches. Errors are swallowed, and CnxSql is left closed.
    ''' </summary>
    Sub Estado_Proforma()

        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()

        Dim query As String = "select VTFactura.Estado from VTFactura where VTFactura.NoFactura = @NoFactura and  Serie = @Serie"
        Dim cmd As SqlCommand = Nothing

        Try

            cmd = New SqlCommand(query, CnxSql)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
            cmd.Parameters.AddWithValue("@Serie", cbserie.Text)

            CnxSql.Open()

            VSiEstado = cmd.ExecuteScalar()

        Catch ex As Exception

        Finally

            If CnxSql IsNot Nothing AndAlso CnxSql.State <> ConnectionState.Closed Then
                CnxSql.Close()
            End If
        End Try

    End Sub


    ''' <summary>
    ''' Sets VSiExistePR to the client's Nombres and Apellidos, joined by a space, for the VTFactura
    ''' record with the current number and series. A Nothing result means no such record joined to a
    ''' client; errors leave the previous value.
    ''' </summary>
    Sub SiExiste_Proforma()

        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()

        Dim query As String = "select Nombres + ' ' + Apellidos as Cliente from VTFactura inner join dbo.CCClientes ON  VTFactura.CodCliente= CCClientes.CodCliente where VTFactura.NoFactura = @NoFactura and Serie = @Serie"
        Dim cmd As SqlCommand = Nothing

        Try

            cmd = New SqlCommand(query, CnxSql)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
            cmd.Parameters.AddWithValue("@Serie", cbserie.Text)

            CnxSql.Open()

            VSiExistePR = cmd.ExecuteScalar()

        Catch ex As Exception

        Finally

            If CnxSql IsNot Nothing AndAlso CnxSql.State <> ConnectionState.Closed Then
                CnxSql.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Reads the current line's stored margin from VTCProduccion into txtMGan. VCapMargen is set to
    ''' 1 first, so the resulting TextChanged treats the write as a load and skips recalculation;
    ''' that handler then clears the flag. It does not close CnxSql first, so it depends on callers
    ''' leaving the connection closed. If the connection is open, Open throws, the error is
    ''' swallowed and txtMGan keeps its value.
    ''' </summary>
    Sub Capturar_Margen()
        Dim VMargen As Decimal = 0.00
        Dim row As DataGridViewRow = dgvFacturacion.CurrentRow

        If row.Cells(5).Value IsNot DBNull.Value Then
            Dim VCodServicio As String = CType(row.Cells(5).Value, String)

            Dim Query = "select distinct Margen from VTCProduccion where NoFactura = @NoFactura and CodServicio = @CodServicio"
            Dim cmd As SqlCommand = Nothing

            Try
                cmd = New SqlCommand(Query, CnxSql)
                cmd.CommandType = CommandType.Text
                cmd.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
                cmd.Parameters.AddWithValue("@CodServicio", VCodServicio)

                CnxSql.Open()

                ' A null Margen or no matching row gives margin 0, marked as loaded like a stored
                ' margin.
                If String.IsNullOrEmpty(Convert.ToString(cmd.ExecuteScalar())) Then
                    VMargen = 0.00
                    ' When the box already shows "0", writing 0 raises no TextChanged. The flag is
                    ' left alone so it doesn't stay set and swallow the next user edit.
                    If txtMGan.Text <> "0" Then VCapMargen = 1
                Else

                    ' The query is run a second time to read the value. If a line has several
                    ' distinct margins, the first one returned is used.
                    VMargen = cmd.ExecuteScalar().ToString()
                    VCapMargen = 1

                End If

                txtMGan.Text = VMargen

            Catch ex As Exception

            Finally

                If CnxSql IsNot Nothing AndAlso CnxSql.State <> ConnectionState.Closed Then
                    CnxSql.Close()
                End If
            End Try
        End If


    End Sub

    ''' <summary>
    ''' Runs one non-query statement on a fresh connection built from cn and always closes it. A
    ''' failure is shown as "query:" followed by the error message and is not rethrown, so callers
    ''' carry on.
    ''' </summary>
    Sub Guardar_CProduccion(vconsulta As String)

        Dim cmd As SqlCommand = New SqlCommand(cn)
        Dim Cnx As SqlConnection = New SqlConnection(cn)

        Try
            cmd = New SqlCommand(vconsulta, Cnx)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()

        Catch ex As Exception

            MsgBox("query: " + vbCrLf + ex.Message)

        Finally

            cmd.Connection.Close()

        End Try

    End Sub


    Private Sub txtPorcentajeC_TextChanged(sender As Object, e As EventArgs) Handles txtPorcentajeC.TextChanged
        If IsNumeric(txtPorcentajeC.Text) And IsNumeric(txtstotal.Text) Then

            ' Commission = txtstotal * percent / 100, e.g. 1,000.00 at 5 gives 50.00. Text that is
            ' not a number yet, such as a lone "-", or an empty total leaves it as it is.
            txtcomision.Text = CDec(txtstotal.Text) * (CDec(txtPorcentajeC.Text) / 100)

        End If
    End Sub

    ''' <summary>
    ''' A click on cost-grid content writes the pending changes of the bs2 table to VTCProduccion
    ''' through SqlDataAdapter2 and re-totals. With no service selected, it only prompts the user.
    ''' </summary>
    Private Sub dgvCProduccion_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCProduccion.CellContentClick

        If VCServicio <> "" Then
            If bs2.DataSource IsNot Nothing Then
                SqlDataAdapter2.Update(CType(bs2.DataSource, DataTable))

                Calular_Costos()

            End If

        Else
            MsgBox("Favor seleccione adecuadamente la descripcion principal", MsgBoxStyle.Information, "LANVELIA")
        End If

    End Sub

    ''' <summary>
    ''' Sums column 4 (cost) over every dgvCProduccion row, writing 0 into null cells so they count
    ''' as zero. Val reads a text value only up to its first non-numeric character, so "1,200" would
    ''' count as 1. Capturar_Margen then loads the stored margin, and txtSubTotal becomes the total
    ''' plus the margin percent: 1,000.00 at 15 gives 1,150.00. An empty or zero margin gives the
    ''' plain total.
    ''' </summary>
    Sub Calular_Costos()

        Dim Total As Double
        Dim Num As Integer = 4

        For Each t As DataGridViewRow In dgvCProduccion.Rows
            If t.Cells(Num).Value Is DBNull.Value Then
                t.Cells(Num).Value = 0
            End If
            Total += Val(t.Cells(Num).Value)
        Next
        Capturar_Margen()
        txtTotalCostos.Text = Format(CDec(Total.ToString), " #,##0.00")

        If txtMGan.Text <> "" Then
            If txtMGan.Text = 0 Then
                txtSubTotal.Text = Format(CDec(Total.ToString), " #,##0.00")
            Else
                txtSubTotal.Text = Format(CDec(Total.ToString) + (CDec(Total.ToString) * (CDec(txtMGan.Text) / 100)), " #,##0.00")
            End If
        Else
            txtSubTotal.Text = Format(CDec(Total.ToString), " #,##0.00")
        End If

    End Sub
    ''' <summary>
    ''' When an edit ends, the same write-back and re-total as a content click run. asignar_Subtotal
    ''' follows, so it gets the new txtSubTotal.
    ''' </summary>
    Private Sub dgvCProduccion_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCProduccion.CellEndEdit

        If VCServicio <> "" Then
            If bs2.DataSource IsNot Nothing Then
                SqlDataAdapter2.Update(CType(bs2.DataSource, DataTable))

                Calular_Costos()

                asignar_Subtotal()


            End If

        Else
            MsgBox("Favor seleccione adecuadamente la descripcion principal", MsgBoxStyle.Information, "LANVELIA")
        End If

    End Sub


    ''' <summary>
    ''' Focusing the margin box clears VIsClicGrid, the flag clic_Factura raises when a line is
    ''' selected.
    ''' </summary>
    Private Sub txtMGan_GotFocus(sender As Object, e As EventArgs) Handles txtMGan.GotFocus
        VIsClicGrid = 0
    End Sub

    ''' <summary>
    ''' Recomputes the subtotal whenever the margin changes while VCapMargen is 0, as with user
    ''' edits or EDICION; a write by Capturar_Margen sets it to 1 and is skipped. Pending cost-grid
    ''' edits are saved first. Then txtSubTotal becomes the cost total plus the margin percent (1000
    ''' at 15 gives 1150, written unformatted), and asignar_Subtotal runs unless VIsEditarPS is set.
    ''' Both flags are reset at the end, so each suppression covers only one change.
    ''' </summary>
    Private Sub txtMGan_TextChanged(sender As Object, e As EventArgs) Handles txtMGan.TextChanged
        If txtMGan.Text <> "" Then
            If VCapMargen = 0 Then
                If bs2.DataSource IsNot Nothing Then SqlDataAdapter2.Update(CType(bs2.DataSource, DataTable))

                If txtMGan.Text <> "" And txtTotalCostos.Text <> "" Then
                    ' A zero or negative margin leaves the subtotal as it was.
                    If Val(txtMGan.Text) > 0 Then
                        txtSubTotal.Text = CDbl(txtTotalCostos.Text) + (CDbl(txtTotalCostos.Text) * (txtMGan.Text / 100))
                    End If
                Else
                    ' Reached only when txtTotalCostos is empty, so the subtotal takes that empty
                    ' text.
                    If txtTotalCostos.Text <> "" Then
                        txtSubTotal.Text = 0
                    Else
                        txtSubTotal.Text = txtTotalCostos.Text
                    End If
                End If
                If VIsEditarPS = 0 Then
                    asignar_Subtotal()
                Else

                End If

                If VIsClicGrid = 0 Then

                End If
                If VIsActualizarMG = 1 Then

                End If

                VIsClicGrid = 0
                VIsActualizarMG = 0
            End If
        Else
            ' Emptying the box puts "0" back, which raises this handler again with that text
            ' before the flags below are reset.
            txtMGan.Text = 0
        End If
        VCapMargen = 0
        VIsEditarPS = 0
    End Sub

    Private Sub dgvFacturacion_GotFocus(sender As Object, e As EventArgs) Handles dgvFacturacion.GotFocus

    End Sub

    ''' <summary>
    ''' Each time a cost cell enters edit mode, the key filter is attached to its text box. Removing
    ''' it first keeps a single handler, since the grid reuses the same editing control; the cast
    ''' assumes that control is a TextBox. Entering edit also saves pending changes and re-totals,
    ''' as the handlers above do.
    ''' </summary>
    Private Sub dgvCProduccion_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvCProduccion.EditingControlShowing

        Dim validar As TextBox = CType(e.Control, TextBox)
        RemoveHandler validar.KeyPress, AddressOf validar_KeypressCP
        AddHandler validar.KeyPress, AddressOf validar_KeypressCP

        If VCServicio <> "" Then
            If bs2.DataSource IsNot Nothing Then
                SqlDataAdapter2.Update(CType(bs2.DataSource, DataTable))

                Calular_Costos()

                asignar_Subtotal()
            End If

        Else
            MsgBox("Favor seleccione adecuadamente la descripcion principal", MsgBoxStyle.Information, "LANVELIA")
        End If

    End Sub

    ''' <summary>
    ''' Filters keys typed into the cost grid. Column 3, the stage name, takes no input, and column
    ''' 4, the cost, takes only digits, "." and Backspace, and nothing while no service is selected.
    ''' Blocked keys are replaced by a null character, which the text box ignores; other columns are
    ''' not filtered.
    ''' </summary>
    Private Sub validar_KeypressCP(sender As Object, e As KeyPressEventArgs)

        Dim col As Integer = dgvCProduccion.CurrentCell.ColumnIndex

        If col = 3 Then
            e.KeyChar = ""
            Exit Sub
        End If

        If col = 4 Then
            If VCServicio = "" Then
                e.KeyChar = ""
                Exit Sub
            End If

            Dim KeyAscii As Char = e.KeyChar

            ' The decimal point is let through before the digit test, which would otherwise reject
            ' it.
            If CType(KeyAscii, String) = "." Then
                Exit Sub
            End If


            ' Char.IsNumber also accepts non-ASCII digits and other Unicode numeric characters.
            If Char.IsNumber(KeyAscii) = False And KeyAscii <> ChrW(Keys.Back) Then
                e.KeyChar = ""

            End If


        Else

        End If

    End Sub

    ''' <summary>
    ''' FocusTxtFactura is 1 only while the number box has focus. Selecting all its text lets a new
    ''' number be typed over the old one.
    ''' </summary>
    Private Sub txtfactura_GotFocus(sender As Object, e As EventArgs) Handles txtfactura.GotFocus
        FocusTxtFactura = 1
        txtfactura.SelectAll()

    End Sub


    Private Sub txtfactura_LostFocus(sender As Object, e As EventArgs) Handles txtfactura.LostFocus
        FocusTxtFactura = 0

    End Sub
End Class
