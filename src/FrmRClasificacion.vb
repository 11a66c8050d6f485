Imports System.Data.SqlClient
Public Class FrmRClasificacion
    Private Sub btncrear_Click(sender As Object, e As EventArgs) Handles btncrear.Click
        ' Only the name is checked; an empty description or symbol is still inserted as empty
        ' text, not NULL.
        If txtclasificacion.Text <> "" Then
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
            Catch ex As Exception
                MsgBox("query: " & vbCrLf & ex.Message)
            Finally
                ' Runs after success and after failure alike, so the window closes even when the
                ' insert fails and the entered values are lost.
                cmd.Connection.Close()
                Close()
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
