''' <summary>
''' Licence registration (FrmRLicencias, from MDIControl's menu).
''' </summary>
<TestFixture>
Public Class LicenciasTests
    <SetUp>
    Public Sub Entrar()
        LogIn()
        ' A-1 is the active licence (Estado 1) and B-2 an inactive one; both belong to user lic,
        ' each with its own password.
        Exec("insert into SSLicencias(Serie, Usuario, Contrasena, Estado) values ('A-1', 'lic', 'x', 1), ('B-2', 'lic', 'y', 0)")
    End Sub

    <TearDown>
    Public Sub Cerrar()
        CloseForms()
    End Sub

    <Test>
    Public Sub SerieNuevaReemplazaLaActiva()
        Forms.MDIControl.LicenciasToolStripMenuItem.PerformClick()
        Dim form = Forms.FrmRLicencias
        Assert.AreEqual("A-1", form.lbLicActual.Text)
        form.txtserial.Text = "B-2"
        form.txtusuario.Text = "lic"
        form.txtcontrasena.Text = "y"
        CollectionAssert.AreEqual({"Licencia Agregada Satisfactoriamente"}, Answer(Sub() form.btngenerar.PerformClick()))
        ' Registering B-2 with its user and matching password marks the previously active serial
        ' with 9 and activates B-2.
        Assert.AreEqual(9, Scalar("select Estado from SSLicencias where Serie = 'A-1'"))
        Assert.AreEqual(1, Scalar("select Estado from SSLicencias where Serie = 'B-2'"))
        ' The licence form is open again after registering, now showing B-2 as the current
        ' licence.
        Dim reabierta = Application.OpenForms.OfType(Of FrmRLicencias).Single()
        Assert.AreEqual("B-2", reabierta.lbLicActual.Text)
    End Sub

    <Test>
    Public Sub DatosErradosNoCambianNada()
        Forms.MDIControl.LicenciasToolStripMenuItem.PerformClick()
        Dim form = Forms.FrmRLicencias
        form.txtserial.Text = "B-2"
        form.txtusuario.Text = "lic"
        form.txtcontrasena.Text = "mala"
        CollectionAssert.AreEqual({"Favor Revisar datos"}, Answer(Sub() form.btngenerar.PerformClick()))
        ' A wrong password for B-2 leaves A-1 active and B-2 inactive.
        Assert.AreEqual(1, Scalar("select Estado from SSLicencias where Serie = 'A-1'"))
    End Sub
End Class
