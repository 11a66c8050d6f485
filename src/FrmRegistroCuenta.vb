Imports System.Data.SqlClient

''' <summary>
''' What FrmRCClase, FrmRCGrupos, FrmRCCuentas and FrmRSCuentas (FrmCCuentas opens them) share: one level
''' of the chart of accounts is registered with a code, a name and, chosen in cbsuperior, the level above.
''' </summary>
Public Class FrmRegistroCuenta
    ''' <summary>The insert of the level, with @codigo, @nombre and @superior.</summary>
    Protected Insercion As String
    ''' <summary>What the user is told once the row is in.</summary>
    Protected Mensaje As String

    Private Sub btncrear_Click(sender As Object, e As EventArgs) Handles btncrear.Click
        If txtcodigo.Text <> "" And txtnombre.Text <> "" And cbsuperior.Text <> "" Then
            Dim conn As New SqlConnection(cn)
            Dim cm As New SqlCommand(Insercion, conn)
            Try
                cm.Parameters.AddWithValue("@codigo", txtcodigo.Text)
                cm.Parameters.AddWithValue("@nombre", txtnombre.Text)
                cm.Parameters.AddWithValue("@superior", cbsuperior.SelectedValue)
                cm.Connection.Open()
                cm.ExecuteNonQuery()
                MsgBox(Mensaje, MsgBoxStyle.OkOnly, "LANVELIA")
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
