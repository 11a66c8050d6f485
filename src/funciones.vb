Imports System.Data.SqlClient

''' <summary>
''' Fills combo boxes and list views from a query.
''' </summary>
Module funciones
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
    ''' as the item's text and the others as its subitems. db and tabla name the DataSet table only.
    ''' </summary>
    Public Sub mostrar_ListView(ByVal lv As ListView, ByVal sql As String, ByVal db As String, ByVal tabla As String)
        Dim datos As New DataSet
        Dim adaptador As New SqlDataAdapter(sql, CnxSql)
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
