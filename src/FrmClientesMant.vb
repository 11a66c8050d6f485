' Merges one customer into another: the code in txtCod1 is replaced by the code in txtCod2 in
' invoices, collection receipts and kardex rows, and then the customer with the txtCod1 code is
' deleted. Each statement goes through the three-argument Trasladar_AFactura, which opens its own
' connection, so the statements run one after another. A failure stops the sequence, and
' statements that already ran stay applied.
Imports System.Data.SqlClient
Public Class FrmClientesMant

    Private Sub btnProcesar_Click(sender As Object, e As EventArgs) Handles btnProcesar.Click
        Try
            VAFactura = "Update VTFactura set CodCLiente=@CodNuevo " & _
                            "where codCliente=@CodAnterior "
            Trasladar_AFactura(VAFactura, Trim(txtCod2.Text), Trim(txtCod1.Text))
            VAFactura = "Update CJReciboCobro set CodEntidad=@CodNuevo " & _
                             "where codEntidad=@CodAnterior "
            Trasladar_AFactura(VAFactura, Trim(txtCod2.Text), Trim(txtCod1.Text))
            VAFactura = "Update IVMKardex set CodEntidad=@CodNuevo " & _
                             "where CodEntidad=@CodAnterior "
            Trasladar_AFactura(VAFactura, Trim(txtCod2.Text), Trim(txtCod1.Text))
            VAFactura = "Delete from CCClientes " & _
                             "where CodCliente=@CodAnterior "
            ' The delete runs last, after every reference to the old code has been moved to the
            ' new one.
            Trasladar_AFactura(VAFactura, Trim(txtCod2.Text), Trim(txtCod1.Text))
            MsgBox("Cliente Actualizado", MsgBoxStyle.Information, "SAIS")
            ' The form closes only when all four statements succeed.
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "SAIS")
        End Try

    End Sub
    Public Sub Trasladar_AFactura(vconsulta As String)
        Dim cmd As New System.Data.SqlClient.SqlCommand(conexion.cn)
        Dim cn As New System.Data.SqlClient.SqlConnection(conexion.cn)
        Try
            cmd = New System.Data.SqlClient.SqlCommand(vconsulta, cn)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        Finally
            cmd.Connection.Close()
        End Try
    End Sub
    Private Sub Trasladar_AFactura(vconsulta As String, vCodNuevo As String, vCodAnterior As String)
        Dim cn As New System.Data.SqlClient.SqlConnection(conexion.cn)
        Dim cmd As New System.Data.SqlClient.SqlCommand(vconsulta, cn)
        cmd.Parameters.AddWithValue("@CodNuevo", vCodNuevo)
        cmd.Parameters.AddWithValue("@CodAnterior", vCodAnterior)
        Try
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' The rethrow sends the error to btnProcesar_Click, which shows the message and keeps
            ' the form open.
            Throw
        Finally
            cmd.Connection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Holds the SQL text for the current step and is overwritten before each call.
    ''' </summary>
    Dim VAFactura As String = ""

End Class
