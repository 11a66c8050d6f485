' Shows the active license (Estado 1) and activates a pending one (Estado 0). On load,
' Cargar_Licencia binds Serie, FechaInicio and FechaFin of the first active row to labels. The
' generate button checks that a pending row matches the typed serial, user and password. On a
' match it runs Guardar_EstadoOL, which moves active rows to 9, and then Guardar_EstadoNL, which
' activates the matched row. It then reopens the form. Reads use conexion.Cnx and updates use
' conexion.cn.
Imports System.Data.SqlClient

Public Class FrmRLicencias
    Private Sub FrmRLicencias_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cargar_Licencia()
    End Sub
    Public Sub Cargar_Licencia()
        Dim adaptador As SqlDataAdapter
        Dim dataset As DataSet
        Dim datatable As DataTable

        Dim query As String

        query = "Select * from SSLicencias Where Estado=1"

        ' The same query fills both targets: the DataSet table backs the label bindings, and the
        ' DataTable only supplies the row count.
        adaptador = New SqlDataAdapter(query, conexion.Cnx)
        dataset = New DataSet()
        datatable = New DataTable

        adaptador.Fill(dataset, "SSLicencias")
        adaptador.Fill(datatable)



        ' A table-qualified binding path shows that table's current row, the first one after Fill;
        ' with no rows the labels stay unbound.
        If datatable.Rows.Count > 0 Then
            lbLicActual.DataBindings.Add("text", dataset, "SSLicencias.Serie")
            lbLicFInicio.DataBindings.Add("text", dataset, "SSLicencias.FechaInicio")
            lbLicFFin.DataBindings.Add("text", dataset, "SSLicencias.FechaFin")


        Else

        End If

    End Sub
    Private Sub btngenerar_Click(sender As Object, e As EventArgs) Handles btngenerar.Click
        ' Only serial and user must be non-empty; an empty password still goes into the query.
        If txtserial.Text <> "" And txtusuario.Text <> "" Then
            Dim adaptador As SqlDataAdapter
            Dim dataset As DataSet
            Dim datatable As DataTable

            Dim query As String

            query = "Select * from SSLicencias Where Estado=0 and Serie= @serie and Usuario=@usuario and Contrasena=@contrasena"

            adaptador = New SqlDataAdapter(query, conexion.Cnx)
            adaptador.SelectCommand.Parameters.AddWithValue("@serie", txtserial.Text)
            ' Only the user name is trimmed, here and in Guardar_EstadoNL, so the update matches
            ' the same row this check found.
            adaptador.SelectCommand.Parameters.AddWithValue("@usuario", Trim(txtusuario.Text))
            adaptador.SelectCommand.Parameters.AddWithValue("@contrasena", txtcontrasena.Text)
            dataset = New DataSet()
            datatable = New DataTable

            adaptador.Fill(dataset, "SSLicencias")
            adaptador.Fill(datatable)

            If datatable.Rows.Count > 0 Then
                MsgBox("Licencia Agregada Satisfactoriamente", MsgBoxStyle.Information, "LANVELIA")
                ' Order matters: reversed, the newly activated row would itself be moved to 9.
                Guardar_EstadoOL()
                Guardar_EstadoNL()
                Me.Close()

                ' A fresh instance reruns Cargar_Licencia against the updated table.
                Dim F As New FrmRLicencias
                F.Show()

            Else
                MsgBox("Favor Revisar datos", MsgBoxStyle.Information, "LANVELIA")

            End If

        Else
            MsgBox("Favor Revisar datos", MsgBoxStyle.Information, "LANVELIA")

        End If
    End Sub
    Public Sub Guardar_EstadoOL()

        Dim cmd As New SqlCommand(conexion.cn)
        Dim conexionSql As New SqlConnection(conexion.cn)
        Try
            ' Affects every Estado 1 row, not just one.
            cmd = New SqlCommand("UPDATE SSLicencias SET Estado= 9 where Estado=1", conexionSql)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' Errors are shown, not rethrown, so btngenerar_Click goes on to Guardar_EstadoNL even
            ' if this update failed.
            MsgBox("query: " & vbCrLf & ex.Message)

        Finally
            cmd.Connection.Close()
        End Try


    End Sub
    Public Sub Guardar_EstadoNL()

        Dim cmd As New SqlCommand(conexion.cn)
        Dim conexionSql As New SqlConnection(conexion.cn)
        Try
            ' Uses the same filters as the check in btngenerar_Click, so only the verified pending
            ' row becomes 1.
            cmd = New SqlCommand("UPDATE SSLicencias SET Estado= 1 Where Estado=0 and Serie= @serie and Usuario=@usuario and Contrasena=@contrasena", conexionSql)
            cmd.Parameters.AddWithValue("@serie", txtserial.Text)
            cmd.Parameters.AddWithValue("@usuario", Trim(txtusuario.Text))
            cmd.Parameters.AddWithValue("@contrasena", txtcontrasena.Text)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("query: " & vbCrLf & ex.Message)

        Finally
            cmd.Connection.Close()
        End Try

    End Sub


    Private Sub btsalir_Click(sender As Object, e As EventArgs) Handles btsalir.Click
        Me.Close()
    End Sub
End Class
