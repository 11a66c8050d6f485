Imports System.Data.SqlClient

''' <summary>Registers an account of a group in CTCuentas (FrmCCuentas opens it).</summary>
Public Class FrmRCCuentas

    Private Sub FrmRCCuentas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        funciones.cargar_combobox(cbgrupo, "select Nombre,CodGrupo from CTGruposCtas where Estado=0", "Nombre", "CodGrupo")
    End Sub

    Private Sub btncrear_Click(sender As Object, e As EventArgs) Handles btncrear.Click
        If txtcodigo.Text <> "" And txtnombre.Text <> "" And cbgrupo.Text <> "" Then
            Dim conn As New SqlConnection(cn)
            Dim cm As New SqlCommand("insert into CTCuentas(CodCuenta,Nombre,CodGrupo) values (@codigo,@nombre,@CodGrupo)", conn)
            Try
                cm.Parameters.AddWithValue("@codigo", txtcodigo.Text)
                cm.Parameters.AddWithValue("@nombre", txtnombre.Text)
                cm.Parameters.AddWithValue("@CodGrupo", cbgrupo.SelectedValue)
                cm.Connection.Open()
                cm.ExecuteNonQuery()
                MsgBox("Cuenta agregada satisfactoriamente", MsgBoxStyle.OkOnly, "LANVELIA")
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
