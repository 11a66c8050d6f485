''' <summary>
''' Changes a provider (IVProveedores): FrmLProveedores opens it filled, with FrmEstadoP = 1, for the
''' provider IdProvAuto.
''' </summary>
Public Class FrmRProveedores

    Private Sub btncrear_Click(sender As Object, e As EventArgs) Handles btncrear.Click
        ' Only the provider name is required; the other fields are written as typed, even when
        ' empty.
        If txtproveedor.Text <> "" Then
            Dim cmd As New SqlClient.SqlCommand
            cmd.Connection = New SqlClient.SqlConnection(cn)
            ' Every column is overwritten on the row whose code is IdProvAuto. The row count is
            ' not checked, so the success message appears even if no row matched.
            cmd.CommandText = "UPDATE IVProveedores SET Proveedor=@Proveedor,Contacto=@Contacto,Direccion=@Direccion,Pais=@Pais,Ciudad=@Ciudad,Telefono=@Telefono,Fax=@Fax,Email=@Email,Web=@Web,Estado=@Estado WHERE CodProveedor=@CodProveedor"
            cmd.Parameters.AddWithValue("@CodProveedor", IdProvAuto)
            cmd.Parameters.AddWithValue("@Proveedor", txtproveedor.Text)
            cmd.Parameters.AddWithValue("@Contacto", txtcontacto.Text)
            cmd.Parameters.AddWithValue("@Direccion", txtdireccion.Text)
            cmd.Parameters.AddWithValue("@Pais", txtpais.Text)
            cmd.Parameters.AddWithValue("@Ciudad", txtciudad.Text)
            cmd.Parameters.AddWithValue("@Telefono", txttelefono.Text)
            cmd.Parameters.AddWithValue("@Fax", txtfax.Text)
            cmd.Parameters.AddWithValue("@Email", txtemail.Text)
            cmd.Parameters.AddWithValue("@Web", txtweb.Text)
            ' Estado is 0 when Activo is checked and 1 otherwise.
            cmd.Parameters.AddWithValue("@Estado", If(rbactivo.Checked, 0, 1))
            Try
                cmd.Connection.Open()
                cmd.ExecuteNonQuery()
                MsgBox("Proveedor guardado satisfactoriamente", MsgBoxStyle.OkOnly, "LANVELIA")
            Catch ex As Exception
                MsgBox("query: " & vbNewLine & ex.Message)
            Finally
                cmd.Connection.Close()
            End Try
            ' FrmEstadoP is reset and the form closes even after a failed update, once its error
            ' message is shown.
            FrmEstadoP = 0
            Me.Close()
        Else
            MsgBox("Favor revisar campos requeridos")
        End If
    End Sub

    Private Sub btsalir_Click(sender As Object, e As EventArgs) Handles btsalir.Click
        ' Leaving without saving also resets FrmEstadoP to 0, as the save path does.
        FrmEstadoP = 0
        Me.Close()
    End Sub
End Class
