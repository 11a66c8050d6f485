Imports System.Data.SqlClient

''' <summary>
''' Fills combo boxes and list views from a query, and the header fields the document forms share.
''' </summary>
Module funciones
    ''' <summary>
    ''' Shows reporte in visor and closes the report it showed before, so that printing again does not
    ''' pile up report jobs.
    ''' </summary>
    Public Sub Mostrar_Reporte(ByVal visor As CrystalDecisions.Windows.Forms.CrystalReportViewer, ByVal reporte As CrystalDecisions.CrystalReports.Engine.ReportDocument)
        Dim anterior = TryCast(visor.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
        visor.ReportSource = reporte
        If anterior IsNot Nothing AndAlso anterior IsNot reporte Then
            anterior.Close()
            anterior.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' What a failed copy of a document tells the user: a number already taken (key violation 2627)
    ''' as an existing invoice, any other error as it is.
    ''' </summary>
    Public Function Mensaje_Traslado(ByVal ex As Exception) As String
        Dim errorSql = TryCast(ex, SqlException)
        Return "Mensaje: " & If(errorSql IsNot Nothing AndAlso errorSql.Number = 2627, "La Factura digitada ya existe", ex.Message)
    End Function

    ''' <summary>
    ''' Binds the header of document serie/numero (its seller's name as Vendedor) to the order forms' fields,
    ''' in this order: notes, commission, seller, client code, description. With no such document the
    ''' fields are only unbound.
    ''' </summary>
    Public Sub Cargar_Cabecera(ByVal serie As String, ByVal numero As String, ByVal ParamArray campos() As Control)
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
        Dim Adp As New SqlDataAdapter("select *,Nombres + ' ' + Apellidos as Vendedor from dbo.VTFactura INNER JOIN dbo.NMEmpleados ON dbo.VTFactura.CodVendedor = dbo.NMEmpleados.CodEmpleado where Serie=@Serie and NoFactura=@NoFactura", Cnx)
        Adp.SelectCommand.Parameters.AddWithValue("@Serie", serie)
        Adp.SelectCommand.Parameters.AddWithValue("@NoFactura", numero)
        Dim ds As New DataSet
        Adp.Fill(ds, "VTFactura")
        Dim columnas() As String = {"Observaciones", "Comision", "Vendedor", "CodCliente", "Descripcion"}
        For i As Integer = 0 To campos.Length - 1
            campos(i).DataBindings.Clear()
            If ds.Tables("VTFactura").Rows.Count > 0 Then campos(i).DataBindings.Add("text", ds, "VTFactura." & columnas(i))
        Next
    End Sub

    ''' <summary>
    ''' Payment type, tax code, rate and discount of a saved header row, copied into a proforma editor's
    ''' fields (not bound, as FrmFacturacion2 copies tax code and rate), so that its totals and a save keep them.
    ''' </summary>
    Public Sub Cargar_Montos(ByVal fila As DataRow, ByVal fpago As Control, ByVal impuesto As Control, ByVal tc As Control, ByVal descuento As Control)
        fpago.Text = fila("Tipo").ToString
        If fila("Exenta").ToString = "0" Then impuesto.Text = "Grabado"
        If fila("Exenta").ToString = "1" Then impuesto.Text = "NGrabado"
        tc.Text = fila("TC").ToString
        descuento.Text = Format(Val(fila("Descuento").ToString), " #,##0.00")
    End Sub

    ''' <summary>
    ''' Binds the query's rows to the combo: each item is a row, so callers read SelectedItem(n)
    ''' by column position.
    ''' </summary>
    Public Sub cargar_combobox(ByVal cb As ComboBox, ByVal sql As String, ByVal display As String, ByVal valor As String)
        Dim tabla As New DataTable
        Dim adaptador As New SqlDataAdapter(sql, cn)
        adaptador.Fill(tabla)
        cb.DisplayMember = display
        cb.ValueMember = valor
        cb.DataSource = tabla
    End Sub

    ''' <summary>
    ''' Shows the query in the list view: one column per field, one item per row, the first field
    ''' as the item's text and the others as its subitems. db and tabla name the DataSet table only;
    ''' parametros are the query's parameters.
    ''' </summary>
    Public Sub mostrar_ListView(ByVal lv As ListView, ByVal sql As String, ByVal db As String, ByVal tabla As String, ByVal ParamArray parametros() As SqlParameter)
        Dim datos As New DataSet
        Dim adaptador As New SqlDataAdapter(sql, CnxSql)
        adaptador.SelectCommand.Parameters.AddRange(parametros)
        adaptador.Fill(datos, tabla)
        lv.Clear()
        For Each columna As DataColumn In datos.Tables(tabla).Columns
            lv.Columns.Add(columna.ColumnName)
        Next
        For Each fila As DataRow In datos.Tables(tabla).Rows
            Dim item As New ListViewItem(fila(0).ToString)
            For i As Integer = 1 To fila.ItemArray.Length - 1
                item.SubItems.Add(fila(i).ToString)
            Next
            lv.Items.Add(item)
        Next
    End Sub
End Module
