' Records a cash-box transaction. Choosing a direction in cbtransaccion refills the cbtipo
' choices. btnaceptar then inserts the chosen type, both amounts and the exchange rate into
' CJDCaja, and closes the form.
Imports System.Data.SqlClient

Public Class FrmTransCaja

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    Private Sub FrmSalidaCaja_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnaceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnaceptar.Click

        ' Only one of the two amount boxes must have text; the other is sent as its text, which
        ' may be empty.
        If txtmontorecmn.Text <> "" Or txtmontorecus.Text <> "" Then
            Dim cms As New SqlCommand(conexion.cn)
            Dim cnx As New SqlConnection(conexion.cn)
            Try

                ' Replaces the command built above. Values are passed as text parameters, so the
                ' database converts them.
                cms = New SqlCommand("insert into CJDCaja(Transaccion,MontoMN,MontoUS,TC) values  (@Transaccion,@MontoMN,@MontoUS,@TC)", cnx)
                cms.Parameters.AddWithValue("@Transaccion", cbtipo.Text)
                cms.Parameters.AddWithValue("@MontoMN", txtmontorecmn.Text)
                cms.Parameters.AddWithValue("@MontoUS", txtmontorecus.Text)
                cms.Parameters.AddWithValue("@TC", txttasacambio.Text)
                cms.Connection.Open()
                cms.ExecuteNonQuery()
                MsgBox("Transacción agregada satisfactoriamente", MsgBoxStyle.OkOnly, "LANVELIA")
            Catch ex As Exception
                MsgBox("query: " + vbCrLf + ex.Message)
            Finally
                ' Runs whether or not the insert succeeded, so the form also closes after an error
                ' message.
                cms.Connection.Close()
                Me.Close()

            End Try
        Else
            MsgBox("Favor revisar campos requeridos")
        End If


    End Sub

    Private Sub cbtransaccion_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbtransaccion.SelectedIndexChanged
        ' Clearing first stops earlier options from piling up. "Entrada" offers only Compras; any
        ' other text offers three choices.
        cbtipo.Items.Clear()
        If cbtransaccion.Text = "Entrada" Then
            cbtipo.Items.Add("Compras")
        Else
            cbtipo.Items.Add("Depositos")
            cbtipo.Items.Add("Pagos")
            cbtipo.Items.Add("Otros")
        End If
    End Sub
End Class
