Imports System.Data.SqlClient
Public Class Dialogo_FVencidas

    ''' <summary>
    ''' Loads active clients (Estado=0) of the type chosen by VMenuVentas into the combo, showing
    ''' Cliente and holding CodCliente, and sets the title to match.
    ''' </summary>
    Private Sub FVencidas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If VMenuVentas = 0 Then
            ' A null Apellidos becomes an empty string, so clients without a surname still get a
            ' name instead of null.
            funciones.cargar_combobox(cbclientes, "select (Nombres + ' ' + CASE WHEN CCClientes.Apellidos IS NULL THEN '' ELSE CCClientes.Apellidos END) as Cliente,CodCliente from CCClientes where Estado=0 and Tipo='Facturacion'", "Cliente", "CodCliente")
            Text = "Facturas Vencidas Clientes Facturación"
        Else
            funciones.cargar_combobox(cbclientes, "select (Nombres + ' ' + CASE WHEN CCClientes.Apellidos IS NULL THEN '' ELSE CCClientes.Apellidos END) as Cliente,CodCliente from CCClientes where Estado=0 and Tipo='Remision'", "Cliente", "CodCliente")
            Text = "Facturas Vencidas Clientes Remisión"
        End If
        

    End Sub

    Private Sub btnaceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaceptar.Click
        ' With no client selected, no report is built.
        If cbclientes.SelectedItem Is Nothing Then Exit Sub
        ' Item(1) is the CodCliente column, the second field of the load query.
        Dim codcliente = Trim(cbclientes.SelectedItem.Item(1))
        Dim sql As String = ""
        ' Same rule as the load: 0 means Facturacion with series NA; otherwise Remision with
        ' series RMS or RM.
        If VMenuVentas = 0 Then
            sql = "Select * from FVencidas where CodCliente ='" & CInt(codcliente) & "' and Tipo='Facturacion' and Serie='NA'"
        Else
            sql = "Select * from FVencidas where CodCliente ='" & CInt(codcliente) & "' and Tipo='Remision' and (Serie='RMS' or Serie='RM')"

        End If

        Dim da1 As New SqlDataAdapter(sql, Cnx)
        Dim ds As New DataSet
        ' The report reads its data from the FVencidas table in this DataSet.
        da1.Fill(ds, "FVencidas")
        Dim Rp As New CRFVencidas
        Rp.SetDataSource(ds)
        Mostrar_Reporte(CRVFVencidas, Rp)
    End Sub

    ''' <summary>
    ''' CnxSql is closed only if open; the form closes either way.
    ''' </summary>
    Private Sub btncancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancelar.Click
        If CnxSql.State = ConnectionState.Open Then
            CnxSql.Close()
            Me.Close()
        Else
            Me.Close()
        End If


    End Sub

    ''' <summary>
    ''' Validating the form also closes the connection and the form.
    ''' </summary>
    Private Sub Clientes_Vendedores_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Validated
        If CnxSql.State = ConnectionState.Open Then
            CnxSql.Close()
        End If
        Me.Close()
    End Sub

    Private Sub cbclientes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbclientes.SelectedIndexChanged

    End Sub
End Class
