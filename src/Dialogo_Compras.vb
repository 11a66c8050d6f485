' Shows a purchase-invoice report for one supplier and invoice number. On load cbProveedor is
' filled with suppliers whose Estado is 0. Each time cbNFactura gains focus, it is refilled with
' the selected supplier's invoice numbers, so a supplier must be chosen first. Accept queries
' FacturasComprasM with both values and shows the CRFacturaComprasM report in CRVFComp at 85%
' zoom.
Imports System.Data.SqlClient
Public Class Dialogo_Compras

    Private Sub btnaceptar_Click(sender As Object, e As EventArgs) Handles btnaceptar.Click
        Dim Sql As String
        ' An empty invoice box ends the click without running a query or changing the report.
        If cbNFactura.Text = "" Then
        Else
            Sql = "Select * from FacturasComprasM where NoFacturaCompra = @NoFacturaCompra and CodProveedor = @CodProveedor"

            Dim SqlDa As New SqlDataAdapter(Sql, Cnx)
            SqlDa.SelectCommand.Parameters.AddWithValue("@NoFacturaCompra", Trim(cbNFactura.Text))
            ' SelectedItem(1) is the CodProveedor column, the same value used to list invoices in
            ' cbNFactura.
            SqlDa.SelectCommand.Parameters.AddWithValue("@CodProveedor", Trim(cbProveedor.SelectedItem(1)))
            Dim SqlDs As New DataSet()

            SqlDa.Fill(SqlDs, "FacturasComprasM")

            Dim fc As New CRFacturaComprasM

            fc.SetDataSource(SqlDs)
            Mostrar_Reporte(Me.CRVFComp, fc)
            Me.CRVFComp.Zoom(85)
        End If
    End Sub

    Private Sub btncancelar_Click(sender As Object, e As EventArgs) Handles btncancelar.Click
        Me.Close()
    End Sub

    Private Sub Dialogo_Compras_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call cargar_combobox(Me.cbProveedor, "select Proveedor,CodProveedor from IVProveedores where Estado=0", "Proveedor", "CodProveedor")
    End Sub

    Private Sub cbNFactura_GotFocus(sender As Object, e As EventArgs) Handles cbNFactura.GotFocus
        ' Refilling on every focus keeps the invoice list in step with the supplier currently
        ' selected.
        Call cargar_combobox(Me.cbNFactura, "select NoFacturaCompra,CodProveedor from IVFacturaCompras where CodProveedor='" + Trim(cbProveedor.SelectedItem(1)) + "'", "NoFacturaCompra", "CodProveedor")
    End Sub

    Private Sub CRVFComp_Load(sender As Object, e As EventArgs) Handles CRVFComp.Load

    End Sub

    Private Sub cbProveedor_CausesValidationChanged(sender As Object, e As EventArgs) Handles cbProveedor.CausesValidationChanged
    End Sub

    Private Sub cbProveedor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbProveedor.SelectedIndexChanged
    End Sub
End Class
