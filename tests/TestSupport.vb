Imports System.Reflection

''' <summary>
''' What the tests share: the database started from the schema, rows a test needs, a user who
''' logs in through Login, and the message and input boxes answered as a user would.
''' </summary>
Public Module TestSupport
    Public ReadOnly RepoRoot As String = IO.Path.GetFullPath(IO.Path.Combine(TestContext.CurrentContext.TestDirectory, "..", "..", "..", ".."))

    ''' <summary>The program's default form instances (MDIControl, FrmVentas, ...), as its own code uses them.</summary>
    Friend ReadOnly Property Forms As WindowsApplication1.My.MyProject.MyForms
        Get
            Return WindowsApplication1.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Drops the database and creates it again from db/schema.sql.</summary>
    Public Sub ResetDatabase()
        SqlConnection.ClearAllPools()
        Dim p = Process.Start(New ProcessStartInfo("bash", "stubs/sqlserver/start.sh --reset") With {.WorkingDirectory = RepoRoot, .UseShellExecute = False, .RedirectStandardOutput = True})
        Dim said = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Assert.AreEqual(0, p.ExitCode, said)
        conexion.Cone(conexion.servidor, conexion.aisdb, conexion.aisuser, conexion.aispass)
    End Sub

    Private Function Command(ByVal sql As String, ByVal values() As Object) As SqlCommand
        Dim cmd As New SqlCommand(sql, New SqlConnection(conexion.cn))
        For i As Integer = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
        Next
        cmd.Connection.Open()
        Return cmd
    End Function

    ''' <summary>Runs a statement with @p0, @p1, ... bound to values.</summary>
    Public Function Exec(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        Using cmd = Command(sql, values)
            Try
                Return cmd.ExecuteNonQuery()
            Finally
                cmd.Connection.Close()
            End Try
        End Using
    End Function

    ''' <summary>The first column of the first row, or Nothing.</summary>
    Public Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Using cmd = Command(sql, values)
            Try
                Dim value = cmd.ExecuteScalar()
                Return If(value Is DBNull.Value, Nothing, value)
            Finally
                cmd.Connection.Close()
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Starts from the schema, adds a user whose licence runs until next year and logs in
    ''' through Login as a user would; MDIControl is then open.
    ''' </summary>
    Public Sub LogIn()
        ResetDatabase()
        LogIn(1, "admin")
    End Sub

    ''' <summary>Adds user idUsuario, whose licence runs until next year, and logs in as that user.</summary>
    Public Sub LogIn(ByVal idUsuario As Integer, ByVal usuario As String)
        Exec("insert into Usuarios(IdUsuario, Usuario, Password, FechaFin, Estado) values (@p0, @p1, 'clave', @p2, 0)", idUsuario, usuario, Today.AddYears(1))
        Dim login As Login = Forms.Login
        login.Show()
        login.txtuser.Text = usuario
        login.txtpassword.Text = "clave"
        login.OK.PerformClick()
        Assert.IsTrue(Forms.MDIControl.Visible, "MDIControl open after login")
    End Sub

    ''' <summary>Closes the forms the test left open.</summary>
    Public Sub CloseForms()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs action and answers, in order, each message box or input box it opens: "Yes", "No",
    ''' "OK" or "Cancel" for a message box, the text to type for an input box (Nothing cancels).
    ''' Boxes beyond the answers given are closed with their first choice. Returns the texts shown.
    ''' </summary>
    Public Function Answer(ByVal action As Action, ByVal ParamArray answers() As String) As List(Of String)
        Dim shown As New List(Of String)
        Dim done As New HashSet(Of Form)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If Not f.Visible OrElse done.Contains(f) Then Continue For
                    Dim reply As String = If(shown.Count < answers.Length, answers(shown.Count), Nothing)
                    Dim text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    If text IsNot Nothing Then
                        done.Add(f)
                        shown.Add(CStr(text.GetValue(f)))
                        f.DialogResult = If(reply Is Nothing, DialogResult.OK, CType([Enum].Parse(GetType(DialogResult), reply), DialogResult))
                    ElseIf f.GetType() Is GetType(Form) AndAlso f.Modal Then
                        done.Add(f)
                        Dim box = f.Controls.OfType(Of TextBox).First()
                        shown.Add(f.Controls.OfType(Of Label).First().Text)
                        If reply Is Nothing Then
                            f.DialogResult = DialogResult.Cancel
                        Else
                            box.Text = reply
                            f.DialogResult = DialogResult.OK
                        End If
                    End If
                Next
            End Sub
        timer.Start()
        Try
            action()
            Application.DoEvents()
        Finally
            timer.Stop()
        End Try
        Return shown
    End Function

    ''' <summary>Raises a control's event as a user's action does (OnClick, OnDoubleClick, OnCellClick, ...).</summary>
    Public Sub Raise(ByVal control As Control, ByVal metodo As String, Optional ByVal e As EventArgs = Nothing)
        e = If(e, EventArgs.Empty)
        control.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(control, {e})
    End Sub
End Module
