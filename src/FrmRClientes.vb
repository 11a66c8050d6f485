Imports System.Data.SqlClient

Public Class FrmRClientes

    Private Sub FrmRClientes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' FrmEstadoC 0 is a new client (the invoice, proforma and order forms open it so): it takes
        ' the next code.
        If FrmEstadoC = 0 Then
            ' MAX + 1 gives the next free code, for example 42 when the highest code is 41. On an
            ' empty table MAX is NULL, so the scalar comes back as DBNull and the code starts at
            ' 1.
            Dim cmd As New SqlCommand("SELECT MAX(CodCliente) + 1 FROM CCClientes", New SqlConnection(cn))
            Try
                cmd.Connection.Open()
                Dim cod = cmd.ExecuteScalar()
                txtcodcliente.Text = If(cod Is DBNull.Value, 1, cod)
            Catch ex As Exception
                MsgBox("query: " & vbCrLf & ex.Message)
            Finally
                cmd.Connection.Close()
            End Try
            ' New clients default to the Facturacion type.
            cbtipo.Text = "Facturacion"
        End If
    End Sub

    Private Sub btguardar_Click(sender As Object, e As EventArgs) Handles btguardar.Click
        ' Only the name and the code are required; the other fields are sent as typed, even when
        ' empty.
        If txtnombres.Text <> "" And txtcodcliente.Text <> "" Then
            ' Every new client is stored with Estado 0.
            Dim cmd As New SqlCommand("insert into CCClientes(CodCliente,Nombres,Apellidos,CodCuenta,NRuc,Estado,Tipo) " &
                                      "values (@CodCliente,@Nombres,@Apellidos,@CodCuenta,@NRuc,0,@Tipo)", New SqlConnection(cn))
            ' The code must be numeric, because CInt converts it before the Try block.
            cmd.Parameters.AddWithValue("@CodCliente", CInt(txtcodcliente.Text))
            cmd.Parameters.AddWithValue("@Nombres", txtnombres.Text)
            cmd.Parameters.AddWithValue("@Apellidos", txtapellidos.Text)
            cmd.Parameters.AddWithValue("@CodCuenta", txtcodcuenta.Text)
            cmd.Parameters.AddWithValue("@NRuc", txtruc.Text)
            cmd.Parameters.AddWithValue("@Tipo", cbtipo.Text)
            Try
                cmd.Connection.Open()
                cmd.ExecuteNonQuery()
                MsgBox("Cliente agregado satisfactoriamente", MsgBoxStyle.OkOnly, "LANVELIA")
                ' The form closes only after a successful insert; on failure it stays open with
                ' the entered data.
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
