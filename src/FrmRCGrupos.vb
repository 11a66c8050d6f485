Imports System.Data.SqlClient

''' <summary>Registers a group of accounts of a class in CTGruposCtas (FrmCCuentas opens it).</summary>
Public Class FrmRCGrupos

    Private Sub FrmRCGrupos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        funciones.cargar_combobox(cbclase, "select Nombre,CodClase from CTClases", "Nombre", "CodClase")
    End Sub

    Private Sub btncrear_Click(sender As Object, e As EventArgs) Handles btncrear.Click
        If txtcodigo.Text <> "" And txtnombre.Text <> "" And cbclase.Text <> "" Then
            Dim conn As New SqlConnection(cn)
            Dim cm As New SqlCommand("insert into CTGruposCtas(CodGrupo,Nombre,CodClase) values (@codigo,@nombre,@CodClase)", conn)
            Try
                cm.Parameters.AddWithValue("@codigo", txtcodigo.Text)
                cm.Parameters.AddWithValue("@nombre", txtnombre.Text)
                cm.Parameters.AddWithValue("@CodClase", cbclase.SelectedValue)
                cm.Connection.Open()
                cm.ExecuteNonQuery()
                MsgBox("Grupo agregado satisfactoriamente", MsgBoxStyle.OkOnly, "LANVELIA")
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
