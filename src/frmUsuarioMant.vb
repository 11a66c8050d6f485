' Deletes a user, first its rows in STNivelSeguridad and then its row in Usuarios, both keyed by
' the trimmed IdUsuario from txtCod1. Each statement goes through Trasladar_AFactura, which opens
' a fresh connection, runs the command and rethrows any error. The click handler then shows that
' error and keeps the form open, or on success confirms and closes it.
Imports System.Data.SqlClient

Public Class FrmUsuarioMant
    Dim VAFactura As String = ""

    Private Sub btnProcesar_Click(sender As Object, e As EventArgs) Handles btnProcesar.Click
        Try
            VAFactura = "Delete from STNivelSeguridad where IdUsuario=@IdUsuario "
            ' The security-level rows are removed first; if that delete throws, the Usuarios
            ' delete never runs.
            Trasladar_AFactura(VAFactura, New SqlParameter() {New SqlParameter("@IdUsuario", Trim(txtCod1.Text))})

            VAFactura = "Delete from Usuarios where IdUsuario=@IdUsuario "
            Trasladar_AFactura(VAFactura, New SqlParameter() {New SqlParameter("@IdUsuario", Trim(txtCod1.Text))})
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "LANVELIA")
            Exit Sub
        End Try
        MsgBox("Usuario Actualizado", MsgBoxStyle.Information, "LANVELIA")
        Close()
    End Sub

    Sub Trasladar_AFactura(ByVal vconsulta As String)
        Trasladar_AFactura(vconsulta, New SqlParameter() {})
    End Sub

    Private Sub Trasladar_AFactura(ByVal vconsulta As String, ByVal parametros() As SqlParameter)
        Dim Command As New SqlCommand(conexion.cn)
        Dim Conn As New SqlConnection(conexion.cn)
        Try
            'ESTO SE LE AGREGO EN EL METODO  EL LLAMADO A FACTURAR
            Command = New SqlCommand(vconsulta, Conn)
            Command.Parameters.AddRange(parametros)
            Command.Connection.Open()
            Command.ExecuteNonQuery()

        Catch ex As Exception
            Throw
        Finally
            ' This runs whether or not execution succeeded, so every call closes the connection it
            ' opened.
            Command.Connection.Close()
        End Try
    End Sub
End Class
