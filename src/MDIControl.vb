''' <summary>
''' The main window: its menus open the program's forms inside it; its status strip shows the
''' user and the licence end date.
''' </summary>
Public Class MDIControl
    ''' <summary>Shows the form as a window of MDIControl.</summary>
    Private Sub Abrir(ByVal f As Form)
        ' Setting MdiParent makes the form a child window held inside this one; on a form already
        ' open it is set again to the same parent.
        f.MdiParent = Me
        ' Show then Focus: for a form already open, Show leaves it as it is and Focus brings it to
        ' the front, so choosing a menu item twice shows one window, not two.
        f.Show()
        f.Focus()
    End Sub

    ''' <summary>
    ''' Shows a form that Facturación and Remisiones both open in the mode the menu chose (VMenuVentas: 0
    ''' Facturación, 1 Remisiones); open in the other mode, it is closed first, so that it opens afresh and
    ''' its Load runs in this one.
    ''' </summary>
    Private Sub Abrir(ByVal f As Func(Of Form), ByVal modo As Integer)
        ' The form comes through a function so that each f() reads the default instance again:
        ' after Close disposes it, the next f() gets a new instance. Example: FrmVentas opened
        ' from a Facturación item has Tag 0; its Remisiones item (modo 1) finds it visible with
        ' Tag 0, not 1, so it is closed and a new FrmVentas opens. A form not yet shown is not
        ' visible, so its empty Tag never closes it.
        If f().Visible AndAlso Not modo.Equals(f().Tag) Then f().Close()
        ' The mode is set before Show because a new instance's Load runs during its first Show.
        VMenuVentas = modo
        Abrir(f())
        ' Tag records the mode only after the form is shown, for the next call's comparison; a
        ' form chosen again in its own mode is not closed, only brought forward.
        f().Tag = modo
    End Sub

    ''' <summary>Reads the company name for report headers (NEmpresa) from the STEmpresa row FrmREmpresa edits.</summary>
    Private Sub MDIControl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' cn is the string that conexion.Cone builds, so Cone must have run before this window
        ' loads.
        Dim cmd As New SqlClient.SqlCommand("select Nombre from STEmpresa", New SqlClient.SqlConnection(cn))
        cmd.Connection.Open()
        ' With no row, ExecuteScalar gives Nothing, and Convert.ToString turns it (or a null
        ' Nombre) into an empty string, so NEmpresa is never Nothing.
        NEmpresa = Convert.ToString(cmd.ExecuteScalar())
        cmd.Connection.Close()
        ' The designer's Maximized needs a window manager (Mono under Xvfb has none): the window covers the
        ' screen's working area either way.
        Bounds = Screen.FromControl(Me).WorkingArea
    End Sub

    ''' <summary>
    ''' Items with no mode pass the form's default instance straight to the first Abrir, read once
    ''' per click.
    ''' </summary>
    Private Sub EmpresaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EmpresaToolStripMenuItem.Click
        Abrir(FrmREmpresa)
    End Sub

    Private Sub LicenciasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LicenciasToolStripMenuItem.Click
        Abrir(FrmRLicencias)
    End Sub

    Private Sub NFacturaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NFacturaToolStripMenuItem.Click
        Abrir(FrmFacturacion2)
    End Sub

    Private Sub NProformaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NProformaToolStripMenuItem.Click
        Abrir(FrmProformas)
    End Sub

    Private Sub NProformaSCToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NProformaSCToolStripMenuItem.Click
        Abrir(FrmProformasSC)
    End Sub

    Private Sub OrdenesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OrdenesToolStripMenuItem.Click
        Abrir(FrmOrdenes)
    End Sub

    Private Sub VentasFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VentasFToolStripMenuItem.Click
        ' Items ending in F pass mode 0 and those ending in R pass mode 1, to the same four forms.
        Abrir(Function() FrmVentas, 0)
    End Sub

    Private Sub PendientesFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PendientesFToolStripMenuItem.Click
        Abrir(Function() FrmEstadoPendientes, 0)
    End Sub

    Private Sub ComisionesFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ComisionesFToolStripMenuItem.Click
        Abrir(Function() Dialogo_Comisiones, 0)
    End Sub

    Private Sub VencidasFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VencidasFToolStripMenuItem.Click
        Abrir(Function() Dialogo_FVencidas, 0)
    End Sub

    Private Sub VentasRToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VentasRToolStripMenuItem.Click
        Abrir(Function() FrmVentas, 1)
    End Sub

    Private Sub PendientesRToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PendientesRToolStripMenuItem.Click
        Abrir(Function() FrmEstadoPendientes, 1)
    End Sub

    Private Sub ComisionesRToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ComisionesRToolStripMenuItem.Click
        Abrir(Function() Dialogo_Comisiones, 1)
    End Sub

    Private Sub VencidasRToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VencidasRToolStripMenuItem.Click
        Abrir(Function() Dialogo_FVencidas, 1)
    End Sub

    Private Sub TransCajaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TransCajaToolStripMenuItem.Click
        Abrir(FrmTransCaja)
    End Sub

    ''' <summary>
    ''' Asks for the cheque's register number (VIDRegistro) and year (VCBPeriodo) and prints it through
    ''' FrmICheques' own btnicheque; Cancel or an empty answer prints nothing.
    ''' </summary>
    Private Sub ChequeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChequeToolStripMenuItem.Click
        ' InputBox returns an empty string on Cancel as on an empty answer, so both stop here
        ' before any module field changes.
        Dim registro As String = InputBox("Digite el Numero de Registro del Cheque", "Impresión de Cheque")
        If registro = "" Then Exit Sub
        ' The year box starts filled with the current year, so pressing Enter accepts it.
        Dim periodo As String = InputBox("Digite el Año del Cheque", "Impresión de Cheque", Today.Year)
        If periodo = "" Then Exit Sub
        ' Both answers are kept as typed, unchecked, in the module fields that the cheque form is
        ' handed.
        VIDRegistro = registro
        VCBPeriodo = periodo
        Abrir(FrmICheques)
        ' The print handler is called directly, with the button as sender, after Abrir has loaded
        ' and shown the form, so it runs on the instance that is on screen.
        FrmICheques.btnicheque_Click(FrmICheques.btnicheque, EventArgs.Empty)
    End Sub

    Private Sub BComprobacionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BComprobacionToolStripMenuItem.Click
        Abrir(Dialogo_BComprobacion)
    End Sub

    Private Sub LibroDiarioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LibroDiarioToolStripMenuItem.Click
        Abrir(Dialogo_LibroDiario)
    End Sub

    Private Sub MayorCtasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MayorCtasToolStripMenuItem.Click
        Abrir(Dialogo_MayorCtas)
    End Sub

    Private Sub EResultadoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EResultadoToolStripMenuItem.Click
        Abrir(FrmEResultado)
    End Sub

    Private Sub CCuentasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CCuentasToolStripMenuItem.Click
        Abrir(FrmCCuentas)
    End Sub

    Private Sub TCambiosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TCambiosToolStripMenuItem.Click
        Abrir(FrmTCambios)
    End Sub

    Private Sub CXPagarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CXPagarToolStripMenuItem.Click
        Abrir(Dialogo_CXPagar)
    End Sub

    Private Sub ComprasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ComprasToolStripMenuItem.Click
        Abrir(Dialogo_Compras)
    End Sub

    Private Sub ProveedoresToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProveedoresToolStripMenuItem.Click
        Abrir(FrmLProveedores)
    End Sub

    Private Sub UMedidaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UMedidaToolStripMenuItem.Click
        Abrir(FrmRUMedida)
    End Sub

    Private Sub ClasificacionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClasificacionToolStripMenuItem.Click
        Abrir(FrmRClasificacion)
    End Sub

    Private Sub ListNominaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListNominaToolStripMenuItem.Click
        Abrir(FrmListNomina)
    End Sub

    Private Sub UsuariosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UsuariosToolStripMenuItem.Click
        Abrir(FrmUsuarioMant)
    End Sub

    Private Sub EmpleadosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EmpleadosToolStripMenuItem.Click
        Abrir(FrmEmpMant)
    End Sub

    Private Sub ClientesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClientesToolStripMenuItem.Click
        Abrir(FrmClientesMant)
    End Sub
End Class
