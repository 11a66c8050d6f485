' Form that inserts a unit-of-measure name and symbol into IVUM with a parameterized command,
' reports the result and closes; the exit button closes without saving.
Imports System.Data.SqlClient

Public Class FrmRUMedida

    Private Sub btncrear_Click(sender As Object, e As EventArgs) Handles btncrear.Click
        ' Both fields must be non-empty; otherwise no insert is attempted and the form stays open.
        If txtumedida.Text <> "" And txtsimboloum.Text <> "" Then


            Dim cm As New SqlCommand(cn)
            Dim conn As New SqlConnection(cn)

            Try

                cm = New SqlCommand("insert into IVUM(Nombre,SimboloUM) " _
                    & "values  (@nombre,@simboloum)", conn)
                ' Parameters keep the typed text out of the SQL string itself.
                cm.Parameters.AddWithValue("@nombre", txtumedida.Text)
                cm.Parameters.AddWithValue("@simboloum", txtsimboloum.Text)

                cm.Connection.Open()
                cm.ExecuteNonQuery()

                MsgBox("UnidadMedida agregado satisfactoriamente", , "SAIS")

            Catch ex As Exception
                MsgBox("query: " + vbNewLine + ex.Message)
            Finally
                'connection must be open to use. so close always after processing 
                cm.Connection.Close()
                ' The form closes after success or failure alike, so a failed insert has to be
                ' entered again.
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
