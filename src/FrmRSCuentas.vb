Imports System.Data.SqlClient

''' <summary>Registers a subaccount of an account in CTSubCuentas (FrmCCuentas opens it).</summary>
Public Class FrmRSCuentas

    Private Sub FrmRSCuentas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        funciones.cargar_combobox(cbcuenta, "select Nombre,CodCuenta from CTCuentas where Estado=0", "Nombre", "CodCuenta")
    End Sub

    Private Sub btncrear_Click(sender As Object, e As EventArgs) Handles btncrear.Click
        If txtcodigo.Text <> "" And txtnombre.Text <> "" And cbcuenta.Text <> "" Then
            Dim conn As New SqlConnection(cn)
            Dim cm As New SqlCommand("insert into CTSubCuentas(CodSubCuenta,Nombre,CodCuenta) values (@codigo,@nombre,@CodCuenta)", conn)
            Try
                cm.Parameters.AddWithValue("@codigo", txtcodigo.Text)
                cm.Parameters.AddWithValue("@nombre", txtnombre.Text)
                cm.Parameters.AddWithValue("@CodCuenta", cbcuenta.SelectedValue)
                cm.Connection.Open()
                cm.ExecuteNonQuery()
                MsgBox("SubCuenta agregada satisfactoriamente", MsgBoxStyle.OkOnly, "LANVELIA")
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
