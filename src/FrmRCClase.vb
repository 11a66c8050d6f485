Imports System.Data.SqlClient

''' <summary>Registers an account class in CTClases (FrmCCuentas opens it).</summary>
Public Class FrmRCClase

    Private Sub btncrear_Click(sender As Object, e As EventArgs) Handles btncrear.Click
        If txtcodigo.Text <> "" And txtnombre.Text <> "" And cbtipo.Text <> "" Then
            Dim conn As New SqlConnection(cn)
            Dim cm As New SqlCommand("insert into CTClases(CodClase,Nombre,Tipo) values (@codigo,@nombre,@Tipo)", conn)
            Try
                cm.Parameters.AddWithValue("@codigo", txtcodigo.Text)
                cm.Parameters.AddWithValue("@nombre", txtnombre.Text)
                cm.Parameters.AddWithValue("@Tipo", cbtipo.Text)
                cm.Connection.Open()
                cm.ExecuteNonQuery()
                MsgBox("Clase agregada satisfactoriamente", MsgBoxStyle.OkOnly, "LANVELIA")
            Catch ex As Exception
                MsgBox("query: " & vbNewLine & ex.Message)
            Finally
                cm.Connection.Close()
                Me.Close()
            End Try
        Else
            MsgBox("Favor revisar campos requeridos")
        End If
    End Sub

    Private Sub btsalir_Click(sender As Object, e As EventArgs) Handles btsalir.Click
        Me.Close()
    End Sub
End Class
