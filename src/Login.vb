Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient

Public Class Login
    Private userpass As String
    ''' <summary>
    ''' Looks up the stored password and license end date for the typed user, shows both in
    ''' MDIControl's status bar, and opens MDIControl only when both checks pass; otherwise a
    ''' message box is shown and the form stays open.
    ''' </summary>
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        'Validar el Usuario y contraseña en la Base de Datos 
        labelinfo.Text = "Conentando a la Base de Datos..."
        labelinfo.Refresh()


        obtener_password()

        obtener_FechaLicencia()

        MDIControl.ToolStripStatusLabel.Text = txtuser.Text

        MDIControl.ToolStripFFLicenciaLabel.Text = FechaFinLicencia

        ' Both sides are trimmed before comparing, and the end date is compared with Now, so a
        ' license whose end moment has already passed fails the login.
        If Trim(userpass) = Trim(txtpassword.Text) And Trim(FechaFinLicencia) >= Now Then

            'Delegar el nombre del Usuario que Conecto
            usuario_conectado = txtuser.Text
            obtener_IdUsuario()
            MDIControl.Show()
            Me.Close()


        Else
            MsgBox("Los datos proporcionados del usuario son incorrectos o Licencia Caduco", MsgBoxStyle.Information)
        End If
        ' The lookups close CnxSql in their Finally blocks, so this only closes it if a later step
        ' left it open.
        If CnxSql IsNot Nothing Then
            If Not CnxSql.State = ConnectionState.Closed Then
                CnxSql.Close()

            End If
        End If
        textomd5 = Nothing
    End Sub
    ''' <summary>
    ''' Sets Estado to 9 on every row of Usuarios through its own connection built from cn; because
    ''' obtener_FechaLicencia reads only rows with Estado=0, those users then get no license date.
    ''' </summary>
    Sub Estado_Usuarios()
        ' This command is replaced inside the Try, and only the one built there runs.
        Dim comandinsert_state As New SqlCommand(cn)
        Dim Cnxinsert_state As New SqlConnection(cn)

        Try
            comandinsert_state = New SqlCommand("UPDATE Usuarios SET Estado= 9", Cnxinsert_state)
            comandinsert_state.Connection.Open()
            comandinsert_state.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("query: " & vbNewLine & ex.Message)
        Finally
            comandinsert_state.Connection.Close()

        End Try
    End Sub
    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub Login_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Cone receives servidor, aisdb, aisuser and aispass when the form loads, before OK_Click
        ' uses CnxSql.
        Cone(servidor, aisdb, aisuser, aispass)
    End Sub

    Private Sub obtener_password()
        Dim query As String
        query = "select password from usuarios where usuario = @usuario"

        Dim comandmysql As SqlCommand = Nothing
        ' Any exception is swallowed, and the Finally block closes CnxSql so the next lookup can
        ' open it again.
        Try
            comandmysql = New SqlCommand(query, CnxSql)
            comandmysql.CommandType = CommandType.Text
            comandmysql.Parameters.AddWithValue("@usuario", txtuser.Text)
            CnxSql.Open()
            userpass = comandmysql.ExecuteScalar


        Catch ex As Exception

        Finally
            If CnxSql IsNot Nothing Then
                If Not CnxSql.State = ConnectionState.Closed Then
                    CnxSql.Close()
                End If
            End If
        End Try

    End Sub

Sub obtener_FechaLicencia()
        Dim query As String
        ' Only rows with Estado=0 return a date.
        query = "select FechaFin from usuarios where usuario = @usuario and Estado=0"

        Dim comandmysql As SqlCommand = Nothing
        Try
            comandmysql = New SqlCommand(query, CnxSql)
            comandmysql.CommandType = CommandType.Text
            comandmysql.Parameters.AddWithValue("@usuario", txtuser.Text)
            CnxSql.Open()
            FechaFinLicencia = comandmysql.ExecuteScalar


        Catch ex As Exception

        Finally
            If CnxSql IsNot Nothing Then
                If Not CnxSql.State = ConnectionState.Closed Then
                    CnxSql.Close()

                End If
            End If
        End Try

    End Sub


    ''' <summary>
    ''' IDUser: the IdUsuario of the user who logged in, for the STNivelSeguridad checks; VGVendedor: the
    ''' same number, since users are numbered as the employees they are (frmUsuarioMant's IDEmpleado).
    ''' </summary>
    Private Sub obtener_IdUsuario()
        ' Unlike the two lookups above, there is no Try here, so an error in this query leaves
        ' OK_Click.
        Dim comandmysql As New SqlCommand("select IdUsuario from usuarios where usuario = @usuario", CnxSql)
        comandmysql.Parameters.AddWithValue("@usuario", txtuser.Text)
        CnxSql.Open()
        IDUser = comandmysql.ExecuteScalar
        VGVendedor = IDUser
        CnxSql.Close()
    End Sub

    Private Sub lpassword_Click(sender As Object, e As EventArgs) Handles lpassword.Click

    End Sub
End Class
