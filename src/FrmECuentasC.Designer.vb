<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmECuentasC
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CRVResumenDC = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.SuspendLayout()
        '
        'CRVResumenDC
        '
        Me.CRVResumenDC.ActiveViewIndex = -1
        Me.CRVResumenDC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CRVResumenDC.DisplayGroupTree = False
        Me.CRVResumenDC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CRVResumenDC.Location = New System.Drawing.Point(0, 0)
        Me.CRVResumenDC.Name = "CRVResumenDC"
        Me.CRVResumenDC.SelectionFormula = ""
        Me.CRVResumenDC.Size = New System.Drawing.Size(986, 530)
        Me.CRVResumenDC.TabIndex = 0
        Me.CRVResumenDC.ViewTimeSelectionFormula = ""
        '
        'FrmECuentasC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(986, 530)
        Me.Controls.Add(Me.CRVResumenDC)
        Me.Name = "FrmECuentasC"
        Me.Text = "Estados de Cuentas"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CRVResumenDC As CrystalDecisions.Windows.Forms.CrystalReportViewer
End Class
