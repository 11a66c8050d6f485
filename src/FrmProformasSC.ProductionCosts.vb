' Prices a quote form and tracks the production costs behind each of its service lines. Header
' fields turn amount, discount percent and tax type into a discount, a subtotal, a tax amount and
' a total. Rows of dgvFacturacion keep price, quantity and subtotal in step and split tax into
' per-type cells. Clicking a service row builds ConsultasItem and loads its VTCProduccion cost
' rows into dgvCProduccion through bs2 and SqlDataAdapter2. Edits there are written back through
' that adapter and summed by Calular_Costos, which also reads the stored margin. cargar_DataList2
' must run before cost-grid edits, since it creates the adapter those handlers use.
Imports System.Data.SqlClient
Partial Public Class FrmProformasSC
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs on every change of the percent box. Both boxes must hold text CDec can parse. Example:
    ''' amount 1000 and percent 10 give discount 100.00 and subtotal 900.00. With "Grabado" the tax
    ''' is 135.00 and the total 1035.00.
    ''' </summary>
    Private Sub txtPDesc_TextChanged(sender As Object, e As EventArgs) Handles txtPDesc.TextChanged
        If txtPDesc.Text <> "" And txtMonto.Text <> "" Then
            txtDescuento.Text = Format(CDec(txtMonto.Text) * (CDec(txtPDesc.Text) / 100), " #,##0.00")
            txtstotal.Text = Format(CDec(txtMonto.Text) - CDec(txtDescuento.Text), " #,##0.00")
        Else
            ' If either box is empty the discount is 0. The subtotal is then the plain amount, or
            ' 0.00 when the amount is empty too.
            txtDescuento.Text = 0
            If txtMonto.Text <> "" Then
                txtstotal.Text = Format(CDec(txtMonto.Text), " #,##0.00")
            Else
                txtstotal.Text = Format(0, " #,##0.00")
            End If

        End If
        ' Only "Grabado" adds the 0.15 amount to the total. "NGrabado" and "Exento" each put that
        ' amount in their own box but leave the total equal to the subtotal. Any other text leaves
        ' all tax boxes and the total unchanged.
        If cbimpuesto.Text = "Grabado" Then
            ' The subtotal is read back from its formatted text and converted to Double so it can
            ' be multiplied by the Double literal.
            txtiva.Text = Format(Convert.ToDouble(CDec(txtstotal.Text)) * 0.15, " #,##0.00")
            txttotal.Text = Format(CDec(txtstotal.Text) + CDec(txtiva.Text), " #,##0.00")

        ElseIf cbimpuesto.Text = "NGrabado" Then
            txtivang.Text = Format(Convert.ToDouble(CDec(txtstotal.Text)) * 0.15, " #,##0.00")
            txttotal.Text = Format(CDec(txtstotal.Text), " #,##0.00")
        ElseIf cbimpuesto.Text = "Exento" Then
            txtivaex.Text = Format(Convert.ToDouble(CDec(txtstotal.Text)) * 0.15, " #,##0.00")
            txttotal.Text = Format(CDec(txtstotal.Text), " #,##0.00")
        End If
    End Sub

    ''' <summary>
    ''' Sets both shared flags before FrmRClientes is shown, so they already hold these values when
    ''' that form opens.
    ''' </summary>
    Private Sub btnncliente_Click(sender As Object, e As EventArgs) Handles btnncliente.Click
        ISProformasSC = 1
        FrmEstadoC = 0
        FrmRClientes.Show()
    End Sub

    ''' <summary>
    ''' Needs a selected item. The trimmed code from its first column goes into cell 3 of the row at
    ''' ItemServicio, which may differ from the row the user is on.
    ''' </summary>
    Private Sub ListVServicios_DoubleClick(sender As Object, e As EventArgs) Handles ListVServicios.DoubleClick
        VCodServicio = Trim(ListVServicios.SelectedItems(0).SubItems(0).Text)
        dgvFacturacion.Rows(ItemServicio).Cells(3).Value = VCodServicio
    End Sub

    ''' <summary>
    ''' Deletion order matters. Eliminar_CProduccionD reads the service code from CurrentRow, so it
    ''' has to run before the row leaves the binding source. The totals are recomputed only after
    ''' the row is gone.
    ''' </summary>
    Private Sub dgvFacturacion_DoubleClick(sender As Object, e As EventArgs) Handles dgvFacturacion.DoubleClick
        If dgvFacturacion.RowCount > 0 Then
            Dim Mensaje As String
            Mensaje = MsgBox("Desea eliminar este registro", MsgBoxStyle.YesNo)

            If Mensaje = vbYes Then
                ListVServicios.Clear()

                Eliminar_CProduccionD()
                ' bs, not the grid: Mono's bound grid drops only its own row and leaves the line in the table.
                bs.RemoveAt(ItemServicio)
                Calular_Subtotal()
                ListVServicios.Clear()
            Else
                Exit Sub
            End If
        End If

    End Sub
    ''' <summary>
    ''' Deletes every VTCProduccion row for the invoice number and the service code in cell 5 of the
    ''' current invoice row. It opens its own connection built from cn. Errors are shown in a
    ''' message box and are not rethrown.
    ''' </summary>
    Sub Eliminar_CProduccionD()
        Dim cmd As New SqlCommand(cn)
        Dim cnx As New SqlConnection(cn)
        Try
            Dim Vrow As DataGridViewRow
            Vrow = dgvFacturacion.CurrentRow
            cmd = New SqlCommand("delete from VTCProduccion WHERE NoFactura=@NoFactura and CodServicio=@CodServicio", cnx)
            cmd.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
            ' Concatenating "" turns an empty or DBNull cell into an empty string, so the
            ' parameter always gets a string value.
            cmd.Parameters.AddWithValue("@CodServicio", Vrow.Cells(5).Value & "")
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            If CnxSql.State = ConnectionState.Open Then
                CnxSql.Close()
            End If

        Catch ex As Exception
            MsgBox("query: " & vbCrLf & ex.Message)
        Finally
            cmd.Connection.Close()
        End Try

    End Sub
    ''' <summary>
    ''' EDICION runs only while VIsPrecio or VIsSubTotal is 1. With both at 0, ending an edit
    ''' changes nothing else in the row.
    ''' </summary>
    Private Sub dgvFacturacion_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvFacturacion.CellEndEdit

        If VIsPrecio = 1 Or VIsSubTotal = 1 Then
            EDICION()
        End If
    End Sub

    ''' <summary>
    ''' Works on the row at ItemServicio. Cell 4 is the quantity, cell 7 the price and cell 13 the
    ''' subtotal. The quantity must not be DBNull, or nothing after the serie and invoice copy runs.
    ''' </summary>
    Sub EDICION()

        dgvFacturacion.Rows(ItemServicio).Cells(0).Value = Trim(cbserie.Text)
        dgvFacturacion.Rows(ItemServicio).Cells(1).Value = Trim(txtfactura.Text)


        If dgvFacturacion.Rows(ItemServicio).Cells(4).Value IsNot DBNull.Value Then
            If VIsPrecio = 1 Then
                If dgvFacturacion.Rows(ItemServicio).Cells(7).Value IsNot DBNull.Value Then
                    ' The subtotal is price times quantity, with the quantity read from cell 4 of
                    ' the same row. For example, 2.50 × 400 gives 1000. Each flag is cleared once used
                    ' so the next edit does not repeat the step.
                    dgvFacturacion.Rows(ItemServicio).Cells(13).Value = dgvFacturacion.Rows(ItemServicio).Cells(7).Value * dgvFacturacion.Rows(ItemServicio).Cells(4).Value
                    VIsPrecio = 0
                End If
            End If

            ' This is the inverse step: price equals subtotal divided by quantity, so 1000 / 400
            ' gives 2.50. The price step runs first. With both flags set, this step divides the
            ' fresh subtotal back to the same price.
            If VIsSubTotal = 1 Then
                If dgvFacturacion.Rows(ItemServicio).Cells(13).Value IsNot DBNull.Value Then
                    dgvFacturacion.Rows(ItemServicio).Cells(7).Value = dgvFacturacion.Rows(ItemServicio).Cells(13).Value / dgvFacturacion.Rows(ItemServicio).Cells(4).Value
                    VIsSubTotal = 0
                End If
            End If

            If dgvFacturacion.Rows(ItemServicio).Cells(7).Value IsNot DBNull.Value Then
                If dgvFacturacion.Rows(ItemServicio).Cells(13).Value IsNot DBNull.Value Then
                    ' Skipped when total costs is 0, which avoids dividing by zero.
                    If txtTotalCostos.Text <> 0 Then
                        Dim VMargenGanancia As Double
                        VMargenGanancia = Val(dgvFacturacion.Rows(ItemServicio).Cells(13).Value)
                        VCapMargen = 0
                        ' The margin is how far the line subtotal exceeds total costs, as a
                        ' percentage. Subtotal 1150 against costs 1000 gives 115 - 100 = 15.0000.
                        ' VCapMargen goes to 0, the opposite of the value Capturar_Margen sets
                        ' after loading a stored margin.
                        txtMGan.Text = Format(((CDbl(dgvFacturacion.Rows(ItemServicio).Cells(13).Value) / CDbl(txtTotalCostos.Text)) * 100 - 100), " #,##0.0000")

                    Else
                    End If
                Else
                    If dgvFacturacion.Rows(ItemServicio).Cells(7).Value IsNot DBNull.Value Then
                    Else
                        Exit Sub
                    End If
                End If


                ' Exactly one of cells 10, 11 and 12 gets price × quantity × 0.15, chosen by the
                ' tax type; the other two get 0. Example: 2.50 × 400 × 0.15 = 150. An unrecognized
                ' type sets all three to 0.
                If cbimpuesto.Text = "Grabado" Then
                    dgvFacturacion.Rows(ItemServicio).Cells(10).Value = dgvFacturacion.Rows(ItemServicio).Cells(7).Value * dgvFacturacion.Rows(ItemServicio).Cells(4).Value * 0.15
                Else
                    dgvFacturacion.Rows(ItemServicio).Cells(10).Value = 0
                End If

                'ivaex
                If cbimpuesto.Text = "Exento" Then
                    dgvFacturacion.Rows(ItemServicio).Cells(11).Value = (dgvFacturacion.Rows(ItemServicio).Cells(7).Value * dgvFacturacion.Rows(ItemServicio).Cells(4).Value) * 0.15
                Else
                    dgvFacturacion.Rows(ItemServicio).Cells(11).Value = 0
                End If

                'ivang
                If cbimpuesto.Text = "NGrabado" Then
                    dgvFacturacion.Rows(ItemServicio).Cells(12).Value = dgvFacturacion.Rows(ItemServicio).Cells(7).Value * dgvFacturacion.Rows(ItemServicio).Cells(4).Value * 0.15
                Else
                    dgvFacturacion.Rows(ItemServicio).Cells(12).Value = 0
                End If

                dgvFacturacion.Rows(ItemServicio).Cells(8).Value = 0

                'existe iva
                If txtiva.Text <> 0 Then
                    dgvFacturacion.Rows(ItemServicio).Cells(9).Value = 0
                End If
                'existe ivang
                If txtivang.Text <> 0 Then
                    dgvFacturacion.Rows(ItemServicio).Cells(9).Value = 1
                End If
                'existe ivaexe
                If txtivaex.Text <> 0 Then
                    dgvFacturacion.Rows(ItemServicio).Cells(9).Value = 2
                End If

                ' The row's price, subtotal and tax cells are final by now, so the totals are
                ' recomputed after them.
                Calular_Subtotal()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads the cost rows for the clicked service and records it in VCServicio. The cost-grid edit
    ''' handlers need that value to be non-empty. The clicked row is kept in Capturarrow, which
    ''' Act_MargenCProduccion later reads.
    ''' </summary>
    Private Sub dgvFacturacion_Click(sender As Object, e As EventArgs) Handles dgvFacturacion.Click

        If CnxSql.State = ConnectionState.Open Then
            CnxSql.Close()
        End If

        If dgvFacturacion.RowCount > 0 Then
            Dim VRowActual As DataGridViewRow
            Dim VServicio As String
            VRowActual = dgvFacturacion.CurrentRow

            If VRowActual.Cells(5).Value IsNot DBNull.Value Then
                VIsClicGrid = 1
                VServicio = Trim(VRowActual.Cells(5).Value)

                VCServicio = Trim(VRowActual.Cells(5).Value)
                ' The cost grid is bound to bs2 before cargar_DataList2 refills bs2 with the new
                ' table.
                With Me.dgvCProduccion
                    .AlternatingRowsDefaultCellStyle.BackColor = Color.White
                    .DefaultCellStyle.BackColor = Color.White
                    .DataSource = bs2
                End With
                ' Single quotes are doubled so invoice numbers and codes containing a quote still
                ' form valid literals.
                ConsultasItem = "select * from VTCProduccion where NoFactura ='" & Replace(txtfactura.Text, "'", "''") & "' and CodServicio ='" & Replace(VServicio, "'", "''") & "'"

                cargar_DataList2()
                Calular_Costos()
            Else
                ' A row without a service code clears VCServicio and queries code '0'. Cost-grid
                ' edits then only show a message, and costs are not re-summed.
                VCServicio = ""
                ConsultasItem = "select * from VTCProduccion where NoFactura ='" & Replace(txtfactura.Text, "'", "''") & "' and CodServicio ='0'"
                cargar_DataList2()
            End If
            Capturarrow = dgvFacturacion.CurrentRow
        End If


    End Sub
    ''' <summary>
    ''' Only rows with a quantity in cell 4 are handled. When SiExiste_CProduccion leaves
    ''' VSiExisteCP at 0, fifteen cost rows with an empty Costo are seeded for the invoice and
    ''' service. The grid is then reloaded and re-summed either way.
    ''' </summary>
    Sub GuardarCProduccion()
        If CnxSql.State = ConnectionState.Open Then
            CnxSql.Close()
        End If
        Dim ConsultaCProduccion As String = ""
        Dim VRowActual As DataGridViewRow
        VRowActual = dgvFacturacion.CurrentRow
        If VRowActual IsNot Nothing Then
            If VRowActual.Cells(4).Value IsNot DBNull.Value Then

                Dim VServicio As String
                VServicio = Trim(VRowActual.Cells(5).Value)
                Dim VFacturaSql As String = Replace(txtfactura.Text, "'", "''")
                Dim VServicioSql As String = Replace(VServicio, "'", "''")
                ' If the lookup fails, its error is swallowed and VSiExisteCP keeps its previous
                ' value, which decides whether the seed rows are inserted.
                SiExiste_CProduccion(VServicio)
                If VSiExisteCP = 0 Then
                    ConsultaCProduccion = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values  ('" & VFacturaSql & "','" & VServicioSql & "','" & "PAPEL1" & "','')"
                    ' Each insert opens its own connection. A failing insert shows a message and
                    ' the remaining inserts still run.
                    Guardar_CProduccion(ConsultaCProduccion)

                    ConsultaCProduccion = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values  ('" & VFacturaSql & "','" & VServicioSql & "','" & "PAPEL2" & "','')"
                    Guardar_CProduccion(ConsultaCProduccion)

                    ConsultaCProduccion = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values  ('" & VFacturaSql & "','" & VServicioSql & "','" & "PAPEL3" & "','')"
                    Guardar_CProduccion(ConsultaCProduccion)

                    ConsultaCProduccion = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values  ('" & VFacturaSql & "','" & VServicioSql & "','" & "PAPEL4" & "','')"
                    Guardar_CProduccion(ConsultaCProduccion)

                    ConsultaCProduccion = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values  ('" & VFacturaSql & "','" & VServicioSql & "','" & "SEPARACION" & "','')"
                    Guardar_CProduccion(ConsultaCProduccion)

                    ConsultaCProduccion = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values  ('" & VFacturaSql & "','" & VServicioSql & "','" & "TIRAJE" & "','')"
                    Guardar_CProduccion(ConsultaCProduccion)

                    ConsultaCProduccion = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values  ('" & VFacturaSql & "','" & VServicioSql & "','" & "COMPAGINADO" & "','')"
                    Guardar_CProduccion(ConsultaCProduccion)

                    ConsultaCProduccion = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values  ('" & VFacturaSql & "','" & VServicioSql & "','" & "BARNIZ" & "','')"
                    Guardar_CProduccion(ConsultaCProduccion)

                    ConsultaCProduccion = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values  ('" & VFacturaSql & "','" & VServicioSql & "','" & "CORTE" & "','')"
                    Guardar_CProduccion(ConsultaCProduccion)

                    ConsultaCProduccion = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values  ('" & VFacturaSql & "','" & VServicioSql & "','" & "NUMERADO" & "','')"
                    Guardar_CProduccion(ConsultaCProduccion)

                    ConsultaCProduccion = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values  ('" & VFacturaSql & "','" & VServicioSql & "','" & "DOBLADO" & "','')"
                    Guardar_CProduccion(ConsultaCProduccion)


                    ConsultaCProduccion = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values  ('" & VFacturaSql & "','" & VServicioSql & "','" & "TROQUEL" & "','')"
                    Guardar_CProduccion(ConsultaCProduccion)

                    ConsultaCProduccion = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values  ('" & VFacturaSql & "','" & VServicioSql & "','" & "TROQUELADO" & "','')"
                    Guardar_CProduccion(ConsultaCProduccion)


                    ConsultaCProduccion = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values  ('" & VFacturaSql & "','" & VServicioSql & "','" & "PEGADO" & "','')"
                    Guardar_CProduccion(ConsultaCProduccion)


                    ConsultaCProduccion = "insert into VTCProduccion(NoFactura,CodServicio,Trabajo,Costo) values  ('" & VFacturaSql & "','" & VServicioSql & "','" & "EMPAQUE" & "','')"
                    Guardar_CProduccion(ConsultaCProduccion)

                End If

                With Me.dgvCProduccion
                    .AlternatingRowsDefaultCellStyle.BackColor = Color.White
                    .DefaultCellStyle.BackColor = Color.White
                    .DataSource = bs2
                End With
                ConsultasItem = "select * from VTCProduccion where NoFactura ='" & VFacturaSql & "' and CodServicio ='" & VServicioSql & "'"

                cargar_DataList2()
                Calular_Costos()
            End If
        End If


    End Sub
    ''' <summary>
    ''' Fills a new table from ConsultasItem over Cnx, then binds it to the cost grid through bs2.
    ''' The SqlCommandBuilder gives SqlDataAdapter2 the commands that Update calls in the cell
    ''' handlers use to write edits back. That is why the adapter is kept in a form field.
    ''' </summary>
    Sub cargar_DataList2()
        If CnxSql.State = ConnectionState.Open Then
            CnxSql.Close()
        End If

        Try
            SqlDataAdapter2 = New SqlClient.SqlDataAdapter(ConsultasItem, Cnx)
            Dim cb = New SqlCommandBuilder(SqlDataAdapter2)
            Dim tabla = New Data.DataTable
            SqlDataAdapter2.Fill(tabla)

            rejilla.Asignar_Tabla(dgvCProduccion, bs2, tabla)

            ' The grid counts as empty unless RowCount exceeds 1. The empty branch also zeroes
            ' both cost totals.
            If (dgvCProduccion.RowCount - 1) > 0 Then

                With Me.dgvCProduccion
                    .Refresh()
                    .FirstDisplayedScrollingRowIndex = bs.Position


                    ' Only columns 3 and 4 stay visible. Hiding index 8 means the query result
                    ' must have at least nine columns.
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
                '----------------- Ocultando las Columnas -----------------
                Me.dgvCProduccion.Columns(0).Visible = False
                Me.dgvCProduccion.Columns(1).Visible = False
                Me.dgvCProduccion.Columns(2).Visible = False

                Me.dgvCProduccion.Columns(5).Visible = False
                Me.dgvCProduccion.Columns(6).Visible = False
                Me.dgvCProduccion.Columns(7).Visible = False
                Me.dgvCProduccion.Columns(8).Visible = False

                Me.dgvCProduccion.Columns(3).Width = 115
                Me.dgvCProduccion.Columns(4).Width = 80

                txtTotalCostos.Text = 0
                txtSubTotal.Text = 0
            End If
        Catch ex2 As SqlException
            MsgBox(ex2.Message.ToString)
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Writes the margin box to every cost row of the invoice and of the service in Capturarrow.
    ''' dgvFacturacion_Click must have set Capturarrow first. Val reads only the leading number, so
    ''' "-5" skips the update and "1,234.5" stores as typed but passes the check as 1.
    ''' </summary>
    Sub Act_MargenCProduccion()
        Dim cmd As New SqlCommand(cn)
        Dim cnx As New SqlConnection(cn)

        If txtfactura.Text <> "" And Val(txtMGan.Text) >= 0 Then
            Try
                cmd = New SqlCommand("UPDATE VTCProduccion SET Margen= @Margen WHERE NoFactura = @NoFactura and CodServicio=@CodServicio", cnx)
                cmd.Parameters.AddWithValue("@Margen", txtMGan.Text)
                cmd.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
                cmd.Parameters.AddWithValue("@CodServicio", Capturarrow.Cells(5).Value & "")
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
    ''' ExecuteScalar returns the first matching NoFactura, or Nothing when there is no match.
    ''' Errors are swallowed. The shared CnxSql is closed in every case.
    ''' </summary>
    Sub SiExiste_CProduccion(Codservicio As String)
        Dim vconsulta = "select NoFactura from VTCProduccion where NoFactura =@NoFactura and CodServicio =@CodServicio"

        Dim ObjCommand As SqlClient.SqlCommand
        Try
            ObjCommand = New SqlClient.SqlCommand(vconsulta, CnxSql)
            ObjCommand.CommandType = CommandType.Text
            ObjCommand.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
            ObjCommand.Parameters.AddWithValue("@CodServicio", Codservicio & "")
            CnxSql.Open()
            VSiExisteCP = ObjCommand.ExecuteScalar
        Catch ex As Exception

        Finally
            If CnxSql IsNot Nothing Then
                If Not CnxSql.State = ConnectionState.Closed Then
                    CnxSql.Close()
                End If
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the client's full name, joined from CCClientes, for the invoice number and serie on
    ''' the form, and stores it in VSiExistePR.
    ''' </summary>
    Sub SiExiste_Proforma()
        If CnxSql.State = ConnectionState.Open Then
            CnxSql.Close()
        End If
        Dim vconsulta = "select Nombres + ' ' + Apellidos as Cliente from VTFactura inner join dbo.CCClientes ON  VTFactura.CodCliente= CCClientes.CodCliente where NoFactura =@NoFactura and Serie = @Serie"

        Dim ObjCommand As SqlClient.SqlCommand

        Try
            ObjCommand = New SqlClient.SqlCommand(vconsulta, CnxSql)
            ObjCommand.CommandType = CommandType.Text
            ObjCommand.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
            ObjCommand.Parameters.AddWithValue("@Serie", cbserie.Text)
            CnxSql.Open()
            VSiExistePR = ObjCommand.ExecuteScalar
        Catch ex As Exception
        Finally
            If CnxSql IsNot Nothing Then
                If Not CnxSql.State = ConnectionState.Closed Then
                    CnxSql.Close()
                End If
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Needs a current row in dgvFacturacion, because its cell is read before the Try block. The
    ''' loaded margin ends up in txtMGan, where Calular_Costos reads it right after this call.
    ''' </summary>
    Sub Capturar_Margen()
        Dim vmgan As Decimal
        Dim Vrow As DataGridViewRow
        vmgan = 0

        Vrow = dgvFacturacion.CurrentRow
        If Vrow.Cells(5).Value IsNot DBNull.Value Then
            Dim VServicio As String
            VServicio = Vrow.Cells(5).Value

            Dim vconsulta = "select distinct Margen from VTCProduccion where NoFactura =@NoFactura and CodServicio =@CodServicio"
            Dim ObjCommand As SqlClient.SqlCommand
            Try
                ObjCommand = New SqlClient.SqlCommand(vconsulta, CnxSql)
                ObjCommand.CommandType = CommandType.Text
                ObjCommand.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
                ObjCommand.Parameters.AddWithValue("@CodServicio", VServicio & "")
                CnxSql.Open()
                ' With no matching row or a NULL Margen the margin becomes 0, marked as loaded like
                ' a stored margin. The query is run a second time to read the value.
                If String.IsNullOrEmpty(Convert.ToString(ObjCommand.ExecuteScalar())) Then
                    vmgan = 0
                    ' When the box already shows exactly "0", VCapMargen keeps its earlier value.
                    If txtMGan.Text <> "0" Then VCapMargen = 1
                Else
                    vmgan = ObjCommand.ExecuteScalar.ToString
                    VCapMargen = 1
                End If
                txtMGan.Text = vmgan
            Catch ex As Exception

            Finally
                If CnxSql IsNot Nothing Then
                    If Not CnxSql.State = ConnectionState.Closed Then
                        CnxSql.Close()
                    End If
                End If
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Runs any non-query SQL text on a new connection built from cn. Errors are shown in a message
    ''' box and not rethrown, so callers carry on.
    ''' </summary>
    Sub Guardar_CProduccion(vconsulta As String)
        Dim cmd As New SqlClient.SqlCommand(cn)
        Dim cnx As New SqlClient.SqlConnection(cn)

        Try
            cmd = New SqlClient.SqlCommand(vconsulta, cnx)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("query: " & vbCrLf & ex.Message)
        Finally
            cmd.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs only when both boxes are numeric. Subtotal 900 at 5 percent gives 45. The result is
    ''' assigned without formatting.
    ''' </summary>
    Private Sub txtPorcentajeC_TextChanged(sender As Object, e As EventArgs) Handles txtPorcentajeC.TextChanged
        If IsNumeric(txtPorcentajeC.Text) And IsNumeric(txtstotal.Text) Then
            txtcomision.Text = CDec(txtstotal.Text) * (CDec(txtPorcentajeC.Text) / 100)
        End If
    End Sub

    ''' <summary>
    ''' Writes the whole cost table back through SqlDataAdapter2, then re-sums. A service line must
    ''' be selected first.
    ''' </summary>
    Private Sub dgvCProduccion_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCProduccion.CellContentClick
        If VCServicio <> "" Then

            If bs2.DataSource Is Nothing Then
                Exit Sub
            Else
                SqlDataAdapter2.Update(DirectCast(bs2.DataSource, DataTable))
                Calular_Costos()

            End If
        Else
            MsgBox("Favor seleccione adecuadamente la descripcion principal", MsgBoxStyle.Information, "SAIS")
        End If


    End Sub

    ''' <summary>
    ''' Sums the cost column (cell 4) over every grid row. The stored margin is loaded before the
    ''' subtotal is computed, so it is applied. Example: costs 300 and 700 with margin 15 give total
    ''' costs 1000.00 and subtotal 1150.00.
    ''' </summary>
    Sub Calular_Costos()
        Dim vSumaCosto As Double
        Dim celda As Integer = 4
        vSumaCosto = 0
        For Each row As DataGridViewRow In dgvCProduccion.Rows
            If row.Cells(celda).Value Is DBNull.Value Then
                ' An empty cost is written back into the grid cell as 0, not only treated as 0 in
                ' the sum.
                row.Cells(celda).Value = 0
            End If

            vSumaCosto = vSumaCosto + Val(row.Cells(celda).Value)

        Next
        Capturar_Margen()

        txtTotalCostos.Text = Format(CDec(vSumaCosto.ToString()), " #,##0.00")

        If txtMGan.Text <> "" Then
            If CDbl(txtMGan.Text) = 0 Then
                txtSubTotal.Text = Format(CDec(vSumaCosto.ToString()), " #,##0.00")
            Else
                txtSubTotal.Text = Format(CDec(vSumaCosto.ToString()) + (CDec(vSumaCosto.ToString()) * (CDec(txtMGan.Text) / 100)), " #,##0.00")
            End If
        Else
            txtSubTotal.Text = Format(CDec(vSumaCosto.ToString()), " #,##0.00")
        End If

    End Sub

    ''' <summary>
    ''' Same write-back and re-sum as a content click, followed by asignar_Subtotal so it sees the
    ''' new totals.
    ''' </summary>
    Private Sub dgvCProduccion_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCProduccion.CellEndEdit
        If VCServicio <> "" Then

            If bs2.DataSource Is Nothing Then
                Exit Sub
            Else
                SqlDataAdapter2.Update(DirectCast(bs2.DataSource, DataTable))
                Calular_Costos()
                asignar_Subtotal()
            End If
        Else
            MsgBox("Favor seleccione adecuadamente la descripcion principal", MsgBoxStyle.Information, "SAIS")
        End If

    End Sub

    ''' <summary>
    ''' Clears the flag that a click on a service row sets to 1.
    ''' </summary>
    Private Sub txtMGan_GotFocus(sender As Object, e As EventArgs) Handles txtMGan.GotFocus
        VIsClicGrid = 0
    End Sub
End Class
