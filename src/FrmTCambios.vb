' Shows the daily exchange rates (FechaDia, TC) stored in CTTCambio for one accounting period,
' lets the user replace the grid contents with tab-separated rows pasted from the clipboard, and
' writes the rates back one UPDATE per row. Load fills the fiscal-year combo. Focusing the period
' combo fills the periods for the chosen year. Picking a period sets idPeriodo and consultas, then
' calls cargar_DataList, which fills dt. The paste and save handlers both work on that same dt,
' shown through bs. Pasting therefore only works after a period has been loaded, because dt takes
' its columns from that first fill.
Imports System.Data.SqlClient


Public Class FrmTCambios

    Dim SqlDataAdapter As SqlDataAdapter
    Private WithEvents bs As New BindingSource()
    Private ts As New DataGridTableStyle
    Dim consultas As String = ""
    Dim dt As New DataTable
    Dim idPeriodo As String = ""
    Private Sub FrmTCambios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With dgvFacturacion
            .AlternatingRowsDefaultCellStyle.BackColor = Color.FloralWhite
            .DefaultCellStyle.BackColor = Color.Beige
            .DataSource = bs
        End With

        ' The shared conexion.CnxSql is closed if it was left open; the grid queries in this form
        ' use conexion.Cnx and conexion.cn instead.
        If (conexion.CnxSql.State = ConnectionState.Open) Then
            conexion.CnxSql.Close()
        End If

        '------------------ CArgar la Descripcion ---------------------------------------------
        funciones.cargar_combobox(cbAFiscal, "select Idañofiscal,Nombre from CTAñoFiscal where estado=1 order by idañofiscal desc", "Nombre", "Idañofiscal")
    End Sub
    Public Sub cargar_DataList()

        If (conexion.CnxSql.State = ConnectionState.Open) Then
            conexion.CnxSql.Close()
        End If
        Try
            ' The same table stays bound to bs, so it is cleared rather than replaced; columns
            ' from the first fill are kept. Mono's DataGridView does not follow changes of the list it
            ' shows: it is unbound while the table changes and bound again after.
            dgvFacturacion.DataSource = Nothing
            dt.Clear()
            SqlDataAdapter = New SqlDataAdapter(consultas, conexion.Cnx)
            SqlDataAdapter.SelectCommand.Parameters.AddWithValue("@IdPeriodoContable", idPeriodo)
            'esta linea permite hacer las actualizaciones en la consulta 
            Dim commandBuilder As New SqlCommandBuilder(SqlDataAdapter)

            SqlDataAdapter.Fill(dt)
            bs.DataSource = dt
            dgvFacturacion.DataSource = bs

            ' The grid needs at least two counted rows before the refresh and the scroll to
            ' bs.Position run; both branches set the same column widths.
            If dgvFacturacion.RowCount - 1 > 0 Then
                With dgvFacturacion
                    .Refresh()
                    .FirstDisplayedScrollingRowIndex = bs.Position
                    .Columns(0).Width = 90
                    .Columns(1).Width = 90
                End With
            Else
                With dgvFacturacion
                    .Columns(0).Width = 90
                    .Columns(1).Width = 90
                End With
            End If
        Catch ex As SqlException

            MsgBox(ex.Message.ToString)

        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try

    End Sub
    Private Sub CBPeriodo_GotFocus(sender As Object, e As EventArgs) Handles CBPeriodo.GotFocus
        ' Periods are requeried on every focus, filtered by column 0 (Idañofiscal) of the selected
        ' fiscal-year item.
        funciones.cargar_combobox(CBPeriodo, "select IdPeriodoContable,Nombre,FechaInicio,FechaFin from Combo_Periodos where IdAñoFiscal = '" & cbAFiscal.SelectedItem(0) & "'", "Nombre", "IdPeriodoContable")
    End Sub
    Private Sub CBPeriodo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBPeriodo.SelectedIndexChanged
        ' Indexes 2 and 3 follow the select order in the period query, so they are FechaInicio and
        ' FechaFin; index 0 is IdPeriodoContable.
        DtpFInicio.Text = CBPeriodo.SelectedItem(2)
        DtpFFin.Text = CBPeriodo.SelectedItem(3)
        idPeriodo = Trim(CBPeriodo.SelectedItem(0))
        consultas = "Select FechaDia,TC from CTTCambio where IdPeriodoContable=@IdPeriodoContable"
        cargar_DataList()
    End Sub

    Private Sub btncrear_Click(sender As Object, e As EventArgs) Handles btncrear.Click
        If (conexion.CnxSql.State = ConnectionState.Open) Then
            conexion.CnxSql.Close()
        End If


        ' Columns exist only once the grid has been bound to a filled table, so an unloaded form
        ' goes to the empty-table message.
        If dgvFacturacion.Columns.Count > 0 Then


            For Each reg As DataGridViewRow In dgvFacturacion.Rows


                ' Rows whose TC cell is blank or whitespace are skipped, which includes an empty
                ' new-row line.
                If (Trim(Convert.ToString(reg.Cells(1).Value)) <> "") Then
                    Dim Elquery = ""

                    '-------------- Crear Query
                    Elquery = "UPDATE CTTCambio Set TC= @TC where  (FechaDia = CONVERT(DATETIME,@FechaDia, 103))"
                    ' Each row gets its own connection, opened for the update and closed in
                    ' Finally. A failing row shows its error and the loop goes on, so the success
                    ' message and Close still follow.
                    Dim cmd As New SqlCommand(conexion.cn)
                    Dim connection As New SqlConnection(conexion.cn)
                    Try

                        cmd = New SqlCommand(Elquery, connection)
                        cmd.Parameters.AddWithValue("@TC", Trim(reg.Cells(1).Value))
                        ' The date text is converted with SQL Server style 103 (dd/mm/yyyy). Every
                        ' CTTCambio row with that FechaDia is updated, whatever its period.
                        cmd.Parameters.AddWithValue("@FechaDia", Trim(reg.Cells(0).Value))
                        cmd.Connection.Open()
                        cmd.ExecuteNonQuery()

                    Catch ex As Exception
                        MsgBox("query: " & vbNewLine & ex.Message)
                    Finally
                        cmd.Connection.Close()
                    End Try
                End If

            Next

            MsgBox("Tasa de Cambio Actualizadas Satisfactoriamente", vbInformation, "LANVELIA")

            Close()



        Else
            MsgBox("la Tabla se encuentra vacía", vbInformation, "LANVELIA")

        End If


    End Sub

    Private Sub dgvFacturacion_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvFacturacion.CellContentClick

    End Sub

    Private Sub dgvFacturacion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgvFacturacion.KeyPress
        Dim cmd As String = ChrW(17) & "V"
        ' paste from clipboard 
        If (e.KeyChar = ChrW(22)) Then
            Dim dato As IDataObject = Clipboard.GetDataObject()
            Dim row As Int32 = 0
            Dim column As Int32 = 0
            ' The clipboard must offer the CSV format, as spreadsheet copies do, but the contents
            ' are read from the plain text.
            If Not dato.GetDataPresent("CSV") Then
                MsgBox("Favor Seleccione adecuadamente el Origen")
            Else
                dgvFacturacion.DataSource = Nothing
                ' The table is cleared, not replaced, so it keeps the FechaDia and TC columns from
                ' the last fill.
                dt.Clear()
                Try
                    '' get the text from clipboard
                    Dim conte As String = Clipboard.GetText()

                    '' split it into lines
                    Dim lines As String() = conte.Split(New Char() {ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)

                    Dim oneLine As String

                    For Each oneLine In lines

                        Dim dr As DataRow = dt.NewRow()
                        ' Tab-separated fields go into columns by position. For example, a line
                        ' with two fields fills columns 0 and 1, while a third field raises an
                        ' index error that the Catch shows. Rows added before that error stay in
                        ' the table.
                        Dim td As String() = oneLine.Split(ControlChars.Tab)
                        Dim col As String
                        For Each col In td
                            dr(column) = col
                            column += 1
                        Next
                        row += 1
                        column = 0

                        '' go to next line
                        dt.Rows.Add(dr)
                    Next
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
                dgvFacturacion.DataSource = bs
            End If
        End If
    End Sub
End Class
