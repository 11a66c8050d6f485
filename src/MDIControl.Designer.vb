<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDIControl
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmpresaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LicenciasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FacturacionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NFacturaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NProformaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NProformaSCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrdenesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VentasFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PendientesFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComisionesFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VencidasFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemisionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VentasRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PendientesRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComisionesRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VencidasRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CajaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransCajaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChequeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContabilidadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BComprobacionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LibroDiarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MayorCtasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EResultadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CCuentasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TCambiosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CXPagarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComprasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CatalogosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProveedoresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UMedidaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClasificacionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NominaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListNominaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MantenimientoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UsuariosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmpleadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClientesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripFFLicenciaLabel As System.Windows.Forms.ToolStripStatusLabel

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmpresaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LicenciasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacturacionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NFacturaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NProformaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NProformaSCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrdenesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VentasFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PendientesFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComisionesFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VencidasFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemisionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VentasRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PendientesRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComisionesRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VencidasRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CajaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransCajaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChequeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContabilidadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BComprobacionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LibroDiarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MayorCtasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EResultadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CCuentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TCambiosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CXPagarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComprasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CatalogosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProveedoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UMedidaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClasificacionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NominaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListNominaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MantenimientoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UsuariosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmpleadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripFFLicenciaLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.FacturacionToolStripMenuItem, Me.RemisionesToolStripMenuItem, Me.CajaToolStripMenuItem, Me.ContabilidadToolStripMenuItem, Me.CatalogosToolStripMenuItem, Me.NominaToolStripMenuItem, Me.MantenimientoToolStripMenuItem})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(1024, 24)
        Me.MenuStrip.TabIndex = 1
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EmpresaToolStripMenuItem, Me.LicenciasToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'EmpresaToolStripMenuItem
        '
        Me.EmpresaToolStripMenuItem.Name = "EmpresaToolStripMenuItem"
        Me.EmpresaToolStripMenuItem.Text = "Datos de la Empresa"
        '
        'LicenciasToolStripMenuItem
        '
        Me.LicenciasToolStripMenuItem.Name = "LicenciasToolStripMenuItem"
        Me.LicenciasToolStripMenuItem.Text = "Licencias"
        '
        'FacturacionToolStripMenuItem
        '
        Me.FacturacionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NFacturaToolStripMenuItem, Me.NProformaToolStripMenuItem, Me.NProformaSCToolStripMenuItem, Me.OrdenesToolStripMenuItem, Me.VentasFToolStripMenuItem, Me.PendientesFToolStripMenuItem, Me.ComisionesFToolStripMenuItem, Me.VencidasFToolStripMenuItem})
        Me.FacturacionToolStripMenuItem.Name = "FacturacionToolStripMenuItem"
        Me.FacturacionToolStripMenuItem.Text = "Facturación"
        '
        'NFacturaToolStripMenuItem
        '
        Me.NFacturaToolStripMenuItem.Name = "NFacturaToolStripMenuItem"
        Me.NFacturaToolStripMenuItem.Text = "Nueva Factura"
        '
        'NProformaToolStripMenuItem
        '
        Me.NProformaToolStripMenuItem.Name = "NProformaToolStripMenuItem"
        Me.NProformaToolStripMenuItem.Text = "Nueva Proforma"
        '
        'NProformaSCToolStripMenuItem
        '
        Me.NProformaSCToolStripMenuItem.Name = "NProformaSCToolStripMenuItem"
        Me.NProformaSCToolStripMenuItem.Text = "Nueva Proforma sin Costos"
        '
        'OrdenesToolStripMenuItem
        '
        Me.OrdenesToolStripMenuItem.Name = "OrdenesToolStripMenuItem"
        Me.OrdenesToolStripMenuItem.Text = "Órdenes"
        '
        'VentasFToolStripMenuItem
        '
        Me.VentasFToolStripMenuItem.Name = "VentasFToolStripMenuItem"
        Me.VentasFToolStripMenuItem.Text = "Resumen de Ventas"
        '
        'PendientesFToolStripMenuItem
        '
        Me.PendientesFToolStripMenuItem.Name = "PendientesFToolStripMenuItem"
        Me.PendientesFToolStripMenuItem.Text = "Estados Pendientes"
        '
        'ComisionesFToolStripMenuItem
        '
        Me.ComisionesFToolStripMenuItem.Name = "ComisionesFToolStripMenuItem"
        Me.ComisionesFToolStripMenuItem.Text = "Comisiones"
        '
        'VencidasFToolStripMenuItem
        '
        Me.VencidasFToolStripMenuItem.Name = "VencidasFToolStripMenuItem"
        Me.VencidasFToolStripMenuItem.Text = "Facturas Vencidas"
        '
        'RemisionesToolStripMenuItem
        '
        Me.RemisionesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VentasRToolStripMenuItem, Me.PendientesRToolStripMenuItem, Me.ComisionesRToolStripMenuItem, Me.VencidasRToolStripMenuItem})
        Me.RemisionesToolStripMenuItem.Name = "RemisionesToolStripMenuItem"
        Me.RemisionesToolStripMenuItem.Text = "Remisiones"
        '
        'VentasRToolStripMenuItem
        '
        Me.VentasRToolStripMenuItem.Name = "VentasRToolStripMenuItem"
        Me.VentasRToolStripMenuItem.Text = "Resumen de Remisiones"
        '
        'PendientesRToolStripMenuItem
        '
        Me.PendientesRToolStripMenuItem.Name = "PendientesRToolStripMenuItem"
        Me.PendientesRToolStripMenuItem.Text = "Estados Pendientes"
        '
        'ComisionesRToolStripMenuItem
        '
        Me.ComisionesRToolStripMenuItem.Name = "ComisionesRToolStripMenuItem"
        Me.ComisionesRToolStripMenuItem.Text = "Comisiones"
        '
        'VencidasRToolStripMenuItem
        '
        Me.VencidasRToolStripMenuItem.Name = "VencidasRToolStripMenuItem"
        Me.VencidasRToolStripMenuItem.Text = "Remisiones Vencidas"
        '
        'CajaToolStripMenuItem
        '
        Me.CajaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TransCajaToolStripMenuItem, Me.ChequeToolStripMenuItem})
        Me.CajaToolStripMenuItem.Name = "CajaToolStripMenuItem"
        Me.CajaToolStripMenuItem.Text = "Caja"
        '
        'TransCajaToolStripMenuItem
        '
        Me.TransCajaToolStripMenuItem.Name = "TransCajaToolStripMenuItem"
        Me.TransCajaToolStripMenuItem.Text = "Transacción de Caja"
        '
        'ChequeToolStripMenuItem
        '
        Me.ChequeToolStripMenuItem.Name = "ChequeToolStripMenuItem"
        Me.ChequeToolStripMenuItem.Text = "Impresión de Cheque"
        '
        'ContabilidadToolStripMenuItem
        '
        Me.ContabilidadToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BComprobacionToolStripMenuItem, Me.LibroDiarioToolStripMenuItem, Me.MayorCtasToolStripMenuItem, Me.EResultadoToolStripMenuItem, Me.CCuentasToolStripMenuItem, Me.TCambiosToolStripMenuItem, Me.CXPagarToolStripMenuItem, Me.ComprasToolStripMenuItem})
        Me.ContabilidadToolStripMenuItem.Name = "ContabilidadToolStripMenuItem"
        Me.ContabilidadToolStripMenuItem.Text = "Contabilidad"
        '
        'BComprobacionToolStripMenuItem
        '
        Me.BComprobacionToolStripMenuItem.Name = "BComprobacionToolStripMenuItem"
        Me.BComprobacionToolStripMenuItem.Text = "Balanza de Comprobación"
        '
        'LibroDiarioToolStripMenuItem
        '
        Me.LibroDiarioToolStripMenuItem.Name = "LibroDiarioToolStripMenuItem"
        Me.LibroDiarioToolStripMenuItem.Text = "Libro Diario"
        '
        'MayorCtasToolStripMenuItem
        '
        Me.MayorCtasToolStripMenuItem.Name = "MayorCtasToolStripMenuItem"
        Me.MayorCtasToolStripMenuItem.Text = "Mayor de Cuentas"
        '
        'EResultadoToolStripMenuItem
        '
        Me.EResultadoToolStripMenuItem.Name = "EResultadoToolStripMenuItem"
        Me.EResultadoToolStripMenuItem.Text = "Estado de Resultados"
        '
        'CCuentasToolStripMenuItem
        '
        Me.CCuentasToolStripMenuItem.Name = "CCuentasToolStripMenuItem"
        Me.CCuentasToolStripMenuItem.Text = "Catálogo de Cuentas"
        '
        'TCambiosToolStripMenuItem
        '
        Me.TCambiosToolStripMenuItem.Name = "TCambiosToolStripMenuItem"
        Me.TCambiosToolStripMenuItem.Text = "Tasas de Cambio"
        '
        'CXPagarToolStripMenuItem
        '
        Me.CXPagarToolStripMenuItem.Name = "CXPagarToolStripMenuItem"
        Me.CXPagarToolStripMenuItem.Text = "Cuentas por Pagar"
        '
        'ComprasToolStripMenuItem
        '
        Me.ComprasToolStripMenuItem.Name = "ComprasToolStripMenuItem"
        Me.ComprasToolStripMenuItem.Text = "Facturas de Compras"
        '
        'CatalogosToolStripMenuItem
        '
        Me.CatalogosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProveedoresToolStripMenuItem, Me.UMedidaToolStripMenuItem, Me.ClasificacionToolStripMenuItem})
        Me.CatalogosToolStripMenuItem.Name = "CatalogosToolStripMenuItem"
        Me.CatalogosToolStripMenuItem.Text = "Catálogos"
        '
        'ProveedoresToolStripMenuItem
        '
        Me.ProveedoresToolStripMenuItem.Name = "ProveedoresToolStripMenuItem"
        Me.ProveedoresToolStripMenuItem.Text = "Proveedores"
        '
        'UMedidaToolStripMenuItem
        '
        Me.UMedidaToolStripMenuItem.Name = "UMedidaToolStripMenuItem"
        Me.UMedidaToolStripMenuItem.Text = "Unidades de Medida"
        '
        'ClasificacionToolStripMenuItem
        '
        Me.ClasificacionToolStripMenuItem.Name = "ClasificacionToolStripMenuItem"
        Me.ClasificacionToolStripMenuItem.Text = "Clasificaciones"
        '
        'NominaToolStripMenuItem
        '
        Me.NominaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListNominaToolStripMenuItem})
        Me.NominaToolStripMenuItem.Name = "NominaToolStripMenuItem"
        Me.NominaToolStripMenuItem.Text = "Nómina"
        '
        'ListNominaToolStripMenuItem
        '
        Me.ListNominaToolStripMenuItem.Name = "ListNominaToolStripMenuItem"
        Me.ListNominaToolStripMenuItem.Text = "Lista de Nóminas"
        '
        'MantenimientoToolStripMenuItem
        '
        Me.MantenimientoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UsuariosToolStripMenuItem, Me.EmpleadosToolStripMenuItem, Me.ClientesToolStripMenuItem})
        Me.MantenimientoToolStripMenuItem.Name = "MantenimientoToolStripMenuItem"
        Me.MantenimientoToolStripMenuItem.Text = "Mantenimiento"
        '
        'UsuariosToolStripMenuItem
        '
        Me.UsuariosToolStripMenuItem.Name = "UsuariosToolStripMenuItem"
        Me.UsuariosToolStripMenuItem.Text = "Usuarios"
        '
        'EmpleadosToolStripMenuItem
        '
        Me.EmpleadosToolStripMenuItem.Name = "EmpleadosToolStripMenuItem"
        Me.EmpleadosToolStripMenuItem.Text = "Empleados"
        '
        'ClientesToolStripMenuItem
        '
        Me.ClientesToolStripMenuItem.Name = "ClientesToolStripMenuItem"
        Me.ClientesToolStripMenuItem.Text = "Clientes"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel, Me.ToolStripFFLicenciaLabel})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 578)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(1024, 22)
        Me.StatusStrip.TabIndex = 0
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(39, 17)
        Me.ToolStripStatusLabel.Text = "Estado"
        '
        'ToolStripFFLicenciaLabel
        '
        Me.ToolStripFFLicenciaLabel.Name = "ToolStripFFLicenciaLabel"
        Me.ToolStripFFLicenciaLabel.Size = New System.Drawing.Size(50, 17)
        Me.ToolStripFFLicenciaLabel.Text = "Licencia"
        '
        'MDIControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 600)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "MDIControl"
        Me.Text = "Sistema de Facturación"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
