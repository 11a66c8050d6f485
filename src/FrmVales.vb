' Loads the "Vales" rows of the current payroll code into a grid through a BindingSource, lets the
' user edit amounts, and writes each row back to DNomina. Saving looks up whether the employee
' already has a 'Vales' line for that payroll and then inserts or updates it; it also deletes the
' payroll's lines whose amount is null or zero. Both the save and print buttons save first, and
' print then re-runs the query into a Crystal report. Loading and saving both rely on the same
' column order: 0 payroll code, 1 employee code, 2 date, 4 amount.
Imports System.Data.SqlClient

Public Class FrmVales
    Dim SqlDataAdapter As SqlDataAdapter
    Dim ts As New DataGridTableStyle
    ''' <summary>
    ''' The grid is bound to this source, and its Position sets where the grid scrolls after a
    ''' reload.
    ''' </summary>
    Private WithEvents bs As New BindingSource
    Private WithEvents bs2 As New BindingSource
    ''' <summary>
    ''' Load sets this before it calls cargar_DataList, which reads it as its select text.
    ''' </summary>
    Dim consultas As String = ""

    Private Sub FrmVales_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        consultas = "SELECT * from BuscarVales where CodNomina=@CodNomina"

        With dgvFacturacion
            .AlternatingRowsDefaultCellStyle.BackColor = Color.FloralWhite
            .DefaultCellStyle.BackColor = Color.Beige
            .DataSource = bs
        End With
        cargar_DataList()

    End Sub
    ''' <summary>
    ''' Replaces the grid contents with a fresh table for VGCodNomina, then hides the code and date
    ''' columns and sizes the visible ones.
    ''' </summary>
    Sub cargar_DataList()
        If CnxSql.State = ConnectionState.Open Then
            CnxSql.Close()
        End If
        Try
            ' Fill opens and closes the connection itself when it is closed, so no explicit Open
            ' is needed.
            SqlDataAdapter = New SqlDataAdapter(consultas, Cnx)
            SqlDataAdapter.SelectCommand.Parameters.AddWithValue("@CodNomina", CStr(VGCodNomina))
            Dim cmd As New SqlCommandBuilder(SqlDataAdapter)
            Dim dt As New DataTable

            SqlDataAdapter.Fill(dt)
            bs.DataSource = dt
            ' Mono's grid makes its columns only when its own DataSource is set, not when bs gets a table.
            dgvFacturacion.DataSource = Nothing : dgvFacturacion.DataSource = bs

            ' RowCount includes the blank new-row line, so 1 means no data rows and takes the Else
            ' path. That path sets up the same columns but does not scroll.
            If dgvFacturacion.RowCount - 1 > 0 Then
                With dgvFacturacion
                    .Refresh()
                    .FirstDisplayedScrollingRowIndex = bs.Position
                    .Columns(0).Visible = False
                    .Columns(2).Visible = False

                    .Columns(1).Width = 80
                    .Columns(3).Width = 250
                    .Columns(4).Width = 80

                End With
            Else
                With dgvFacturacion
                    .Columns(0).Visible = False
                    .Columns(2).Visible = False

                    .Columns(1).Width = 80
                    .Columns(3).Width = 250
                    .Columns(4).Width = 80

                End With
            End If
        Catch ex As SqlException
            MsgBox(ex.Message.ToString)

        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub



    Private Sub btnGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        Guardar_Detalle()
        Me.Close()
        If FrmListNomina IsNot Nothing Then
            FrmListNomina.Focus()
        End If
    End Sub

#Region "Portal"
    ''' <summary>
    ''' Each row with a non-Nothing amount cell produces one write, and rows whose amount cell is
    ''' Nothing are left untouched.
    ''' </summary>
    Sub Guardar_Detalle()
        If CnxSql.State = ConnectionState.Open Then
            CnxSql.Close()
        End If
        Dim a As String = ""
        Dim CodigoDNomina As Integer = 0
        For Each Row As DataGridViewRow In Me.dgvFacturacion.Rows
            If Row.Cells(4).Value IsNot Nothing Then
                If Row.Cells(4).Value Is DBNull.Value Then
                    a = "Update DNomina set Monto= '' where CodNomina=@CodNomina and CodEmpleado=@CodEmpleado and Concepto='Vales'"
                    Dim cms As New SqlCommand(cn)
                    Dim con As New SqlConnection(cn)
                    Try
                        cms = New SqlCommand(a, con)
                        ' Appending "" turns a Nothing cell into an empty string rather than
                        ' passing Nothing to the parameter.
                        cms.Parameters.AddWithValue("@CodNomina", Row.Cells(0).Value & "")
                        cms.Parameters.AddWithValue("@CodEmpleado", Row.Cells(1).Value & "")
                        cms.Connection.Open()
                        cms.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox("query: " & vbNewLine &
                    ex.Message)
                    Finally
                        cms.Connection.Close()
                    End Try
                Else


                    Dim cms2 As New SqlCommand(cn)
                    Dim con2 As New SqlConnection(cn)
                    Try
                        ' MAX over no matching rows returns DBNull, whose ToString is empty, so
                        ' CodigoDNomina becomes 0 and the insert branch is chosen. For example, an
                        ' existing line for payroll 12 returns 12, which leads to an update.
                        cms2 = New SqlCommand("SELECT MAX(CodNomina) FROM DNomina where CodNomina = @CodNomina and Concepto='Vales' and CodEmpleado=@CodEmpleado", con2)
                        cms2.Parameters.AddWithValue("@CodNomina", CStr(VGCodNomina))
                        cms2.Parameters.AddWithValue("@CodEmpleado", Row.Cells(1).Value & "")
                        cms2.Connection.Open()
                        If String.IsNullOrEmpty(cms2.ExecuteScalar.ToString) Then
                            CodigoDNomina = 0
                        Else
                            ' This runs the scalar query a second time and implicitly converts its
                            ' string result to Integer.
                            CodigoDNomina = cms2.ExecuteScalar.ToString
                        End If
                    Catch ex As Exception
                        MsgBox("query: " & vbNewLine &
                    ex.Message)
                    Finally
                        cms2.Connection.Close()

                    End Try

                    If CodigoDNomina = 0 Then
                        ' Style 103 makes SQL Server parse @Fecha as dd/mm/yyyy, so the text in
                        ' cell 2 must be in that form.
                        a = "insert into DNomina(CodNomina,CodEmpleado,Fecha,Concepto,Monto,Tipo) values  (@CodNomina,@CodEmpleado,CONVERT(DATETIME,@Fecha, 103),'Vales',@Monto,'Adelantos')"

                    Else
                        a = "Update DNomina set Monto= @Monto where CodNomina=@CodNomina and CodEmpleado=@CodEmpleado and Concepto='Vales'"

                    End If

                    Dim cms As New SqlCommand(cn)
                    Dim con As New SqlConnection(cn)
                    Try
                        cms = New SqlCommand(a, con)
                        cms.Parameters.AddWithValue("@CodNomina", Row.Cells(0).Value & "")
                        cms.Parameters.AddWithValue("@CodEmpleado", Row.Cells(1).Value & "")
                        cms.Parameters.AddWithValue("@Fecha", Row.Cells(2).Value & "")
                        cms.Parameters.AddWithValue("@Monto", Row.Cells(4).Value & "")
                        cms.Connection.Open()
                        cms.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox("query: " & vbNewLine &
                    ex.Message)
                    Finally
                        cms.Connection.Close()
                    End Try


                End If
            End If

            ' This runs after every row, removing any of this payroll's lines that now hold a null
            ' or zero amount.
            Elimnar_DNomina()

        Next
    End Sub
    Sub Elimnar_DNomina()
        Dim cms2 As New SqlCommand(cn)
        Dim con2 As New SqlConnection(cn)


        Try
            ' The delete covers every concept for the payroll, not only 'Vales'.
            cms2 = New SqlCommand("Delete DNomina where CodNomina=  @CodNomina and (Monto is null or Monto=0)", con2)
            cms2.Parameters.AddWithValue("@CodNomina", CStr(VGCodNomina))
            cms2.Connection.Open()
            cms2.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("query: " & vbNewLine &
                           ex.Message)
        Finally
            cms2.Connection.Close()

        End Try

    End Sub

#End Region

    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        ' Saving happens before the report query, so the printout reflects the edited amounts.
        Guardar_Detalle()
        Imprimir()
        Me.Close()

    End Sub

    Sub Imprimir()
        Dim consulta As String
        consulta = "Select * from BuscarVales where CodNomina= @CodNomina"
        Dim da As New SqlClient.SqlDataAdapter(consulta, Cnx)
        da.SelectCommand.Parameters.AddWithValue("@CodNomina", CStr(VGCodNomina))
        Dim ds As New DataSet
        ' The filled table is named BuscarVales before the DataSet is handed to the report.
        da.Fill(ds, "BuscarVales")

        Dim Rptd As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Rptd = New CRLVales
        Rptd.SetDataSource(ds)


        ' Passes the report to the viewer CRV1 on FRVRep. The form is then zoomed to 90 percent
        ' and shown modelessly, so Me.Close in the caller does not wait for it.
        Mostrar_Reporte(FRVRep.CRV1, Rptd)
        FRVRep.CRV1.Zoom(90)
        FRVRep.Show()
    End Sub
End Class
