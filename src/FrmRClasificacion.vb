' Inserts one classification row (name, description, symbol) into IVClasificacion when the create
' button is clicked, as long as the classification text box is not empty. The exit button closes
' the form without saving.
Imports System.Data.SqlClient
Public Class FrmRClasificacion
    Private Sub btncrear_Click(sender As Object, e As EventArgs) Handles btncrear.Click
        ' Only the classification name is checked, so description and symbol are inserted even
        ' when they are empty strings.
        If txtclasificacion.Text <> "" Then
            ' This first command is replaced by the parameterized insert below before it is ever
            ' used.
            Dim cmd As New SqlCommand(cn)
            Dim cnn As New SqlConnection(cn)
            Try
                cmd = New SqlCommand("insert into IVClasificacion(Nombre,Descripcion,Simbolo) values" &
                            "  (@Nombre,@Descripcion,@Simbolo)", cnn)
                cmd.Parameters.AddWithValue("@Nombre", txtclasificacion.Text)
                cmd.Parameters.AddWithValue("@Descripcion", txtdescripcion.Text)
                cmd.Parameters.AddWithValue("@Simbolo", txtsimbolo.Text)
                cmd.Connection.Open()
                cmd.ExecuteNonQuery()
                MsgBox("Clasificación agregado satisfactoriamente", MsgBoxStyle.OkOnly, "LANVELIA")
                ' Only a saved classification closes the window; after a failure the entries stay.
                Close()
            Catch ex As Exception
                MsgBox("query: " & vbCrLf & ex.Message)
            Finally
                ' cmd.Connection is cnn, so the connection is closed whether the insert succeeded
                ' or threw.
                cmd.Connection.Close()
            End Try
        Else
            MsgBox("Favor revisar campos requeridos")
        End If
    End Sub

    Private Sub FrmRClasificacion_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btsalir_Click(sender As Object, e As EventArgs) Handles btsalir.Click
        Me.Close()
    End Sub
End Class
