''' <summary>
''' Login: who gets in, who is refused, and what the main window shows of the session.
''' </summary>
<TestFixture>
Public Class LoginTests
    <TearDown>
    Public Sub Cerrar()
        CloseForms()
    End Sub

    <Test>
    Public Sub UsuarioConLicenciaEntra()
        LogIn()
        Assert.AreEqual("admin", Forms.MDIControl.ToolStripStatusLabel.Text)
        ' The status bar shows the licence end date, here one year from today.
        Assert.AreEqual(CStr(Today.AddYears(1)), Forms.MDIControl.ToolStripFFLicenciaLabel.Text)
        Assert.AreEqual("1", IDUser)
        Assert.IsTrue(Forms.MDIControl.Bounds.Contains(Screen.PrimaryScreen.WorkingArea), "the main window covers the screen")
    End Sub

    ''' <summary>
    ''' Both cases get the same refusal: a wrong password with a licence valid for a year, and the
    ''' right password with a licence that ended a year ago.
    ''' </summary>
    <TestCase("admin", "otra", 1)>
    <TestCase("admin", "clave", -1)>
    Public Sub ClaveErradaOLicenciaCaducaSeRechaza(usuario As String, clave As String, años As Integer)
        ' No login runs in this fixture, so the database is reset and only user 1, with the case's
        ' licence end, is stored.
        ResetDatabase()
        Exec("insert into Usuarios(IdUsuario, Usuario, Password, FechaFin, Estado) values (1, 'admin', 'clave', @p0, 0)", Today.AddYears(años))
        Dim login As New Login()
        login.Show()
        login.txtuser.Text = usuario
        login.txtpassword.Text = clave
        Dim shown = Answer(Sub() login.OK.PerformClick())
        CollectionAssert.AreEqual({"Los datos proporcionados del usuario son incorrectos o Licencia Caduco"}, shown)
        ' The login window stays open and the main window is not shown.
        Assert.IsTrue(login.Visible)
        Assert.IsFalse(Forms.MDIControl.Visible)
    End Sub
End Class
