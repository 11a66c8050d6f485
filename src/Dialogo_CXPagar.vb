' Builds a payments report for one supplier. On load the supplier combo is filled from suppliers
' whose Estado is 0. Choosing a supplier copies its code into txtcodproveedor. The accept button
' then queries EPagosProveedores by that code and shows the CREPagosProv report in CRVCXP.
Imports System.Data.SqlClient
Public Class Dialogo_CXPagar

    Private Sub Dialogo_CXPagar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call cargar_combobox(Me.cbproveedor, "select Proveedor,CodProveedor from IVProveedores where Estado=0", "Proveedor", "CodProveedor")
    End Sub

    Private Sub btnaceptar_Click(sender As Object, e As EventArgs) Handles btnaceptar.Click
        Dim SQL As String
        ' The code comes from the textbox, not the combo, so any value present there, including
        ' one typed by hand, is used.
        Dim codproveeedor = Trim(Me.txtcodproveedor.Text)
        SQL = "Select * from EPagosProveedores where CodProveedor = @CodProveedor"

        Dim SqlDa As New SqlDataAdapter(SQL, Cnx)
        SqlDa.SelectCommand.Parameters.AddWithValue("@CodProveedor", codproveeedor)
        Dim SqlDs As New DataSet()

        SqlDa.Fill(SqlDs, "EPagosProveedores")

        Dim fc As New CREPagosProv

        fc.SetDataSource(SqlDs)
        Mostrar_Reporte(Me.CRVCXP, fc)
        Me.CRVCXP.Zoom(85)
    End Sub

    Private Sub cbproveedor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbproveedor.SelectedIndexChanged
        ' Index 1 is the second column of the loading query, which is CodProveedor.
        Dim strcodigo As String = cbproveedor.SelectedItem(1)
        txtcodproveedor.Text = strcodigo
    End Sub

    Private Sub btncancelar_Click(sender As Object, e As EventArgs) Handles btncancelar.Click
        Me.Close()
    End Sub
End Class
