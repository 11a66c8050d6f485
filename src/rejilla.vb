Imports System.Reflection

''' <summary>
''' Mono 6.8's DataGridView (not .NET's) mishandles the new line of a grid bound to a DataTable: entering it
''' adds two rows to the table, leaves a blank one behind and a row outside the data, and then adds no
''' further line. Preparar_FilaNueva puts the grid right after each entry and each row left, so lines are
''' typed as on .NET; on .NET it does nothing. Asignar_Tabla gives a grid's BindingSource a new table.
''' </summary>
Module rejilla
    Public Sub Preparar_FilaNueva(ByVal grid As DataGridView)
        If Type.GetType("Mono.Runtime") Is Nothing Then Return
        AddHandler grid.UserAddedRow, Sub(s, e) grid.BeginInvoke(New MethodInvoker(Sub() Arreglar(grid)))
        AddHandler grid.RowLeave, Sub(s, e) grid.BeginInvoke(New MethodInvoker(Sub() Arreglar(grid)))
    End Sub

    ''' <summary>
    ''' Hands the table to the grid's BindingSource with the new line off while the table changes (Mono's
    ''' grid, bound to an empty list, would add a blank line to the new table), and binds the grid again
    ''' when it has made no columns (Mono's makes them only when its own DataSource is set).
    ''' </summary>
    Public Sub Asignar_Tabla(ByVal grid As DataGridView, ByVal bs As BindingSource, ByVal tabla As DataTable)
        grid.AllowUserToAddRows = False
        bs.DataSource = tabla
        If grid.ColumnCount = 0 Then grid.DataSource = Nothing : grid.DataSource = bs
        grid.AllowUserToAddRows = True
    End Sub

    ''' <summary>Keeps the line being typed, drops the blank lines and the rows outside the data.</summary>
    Private Sub Arreglar(ByVal grid As DataGridView)
        If grid.IsDisposed OrElse grid.DataSource Is Nothing Then Return
        grid.BindingContext(grid.DataSource, grid.DataMember).EndCurrentEdit()
        For Each fila As DataGridViewRow In grid.Rows.Cast(Of DataGridViewRow)().ToList()
            Dim dato = TryCast(fila.DataBoundItem, DataRowView)
            If dato Is Nothing AndAlso Not fila.IsNewRow Then
                grid.Rows.Remove(fila)
            ElseIf dato IsNot Nothing AndAlso fila IsNot grid.CurrentRow AndAlso dato.Row.RowState = DataRowState.Added _
                   AndAlso dato.Row.ItemArray.All(Function(v) v Is DBNull.Value) Then
                dato.Row.Delete()
            End If
        Next
        GetType(DataGridView).GetField("new_row_editing", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(grid, False)
    End Sub
End Module
