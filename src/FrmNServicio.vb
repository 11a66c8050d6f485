Imports System.Data.SqlClient

''' <summary>
''' Form that adds a service to CBServicios: on load it proposes the next code, and on save it
''' inserts the code and name.
''' </summary>
Public Class FrmNServicio

    Private Sub FrmNServicio_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Codes are digits (the service lists sort by CodProducto + 0): the next one follows the highest.
        Dim cmd As New SqlCommand("SELECT MAX(CodProducto + 0) + 1 FROM CBServicios", New SqlConnection(cn))
        Try
            cmd.Connection.Open()
            Dim cod = cmd.ExecuteScalar()
            ' On an empty table MAX returns NULL, which arrives as DBNull, so the first code is 1.
            ' If the highest code is 9, the box shows 10.
            txtcodigo.Text = If(cod Is DBNull.Value, 1, cod)
        Catch ex As Exception
            MsgBox("query: " & vbCrLf & ex.Message)
        Finally
            cmd.Connection.Close()
        End Try
    End Sub

    Private Sub btguardar_Click(sender As Object, e As EventArgs) Handles btguardar.Click
        ' Both boxes must have text. The code can be edited before saving.
        If txtnombre.Text <> "" And txtcodigo.Text <> "" Then
            ' Each click opens its own connection from cn, and Finally closes it whether or not
            ' the insert fails.
            Dim cmd As New SqlCommand("insert into CBServicios(CodProducto,Nombre) values (@CodProducto,@Nombre)", New SqlConnection(cn))
            cmd.Parameters.AddWithValue("@CodProducto", txtcodigo.Text)
            cmd.Parameters.AddWithValue("@Nombre", txtnombre.Text)
            Try
                cmd.Connection.Open()
                cmd.ExecuteNonQuery()
                MsgBox("Servicio agregado satisfactoriamente", MsgBoxStyle.OkOnly, "LANVELIA")
                ' The form closes only after the insert succeeds. On a failure the message shows
                ' and the form stays open.
                Me.Close()
            Catch ex As Exception
                MsgBox("query: " & vbCrLf & ex.Message)
            Finally
                cmd.Connection.Close()
            End Try
        Else
            MsgBox("Favor revisar campos requeridos")
        End If
    End Sub

    Private Sub btsalir_Click(sender As Object, e As EventArgs) Handles btsalir.Click
        Me.Close()
    End Sub
End Class
