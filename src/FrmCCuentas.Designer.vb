<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCCuentas
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCCuentas))
        Me.CRVCCuentas = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btsalir = New System.Windows.Forms.Button()
        Me.cmdNSCuentas = New System.Windows.Forms.Button()
        Me.cmdNCuentas = New System.Windows.Forms.Button()
        Me.cmdNGrupo = New System.Windows.Forms.Button()
        Me.btnClase = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CRVCCuentas
        '
        Me.CRVCCuentas.ActiveViewIndex = -1
        Me.CRVCCuentas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CRVCCuentas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CRVCCuentas.DisplayGroupTree = False
        Me.CRVCCuentas.Location = New System.Drawing.Point(106, 12)
        Me.CRVCCuentas.Name = "CRVCCuentas"
        Me.CRVCCuentas.SelectionFormula = ""
        Me.CRVCCuentas.ShowGroupTreeButton = False
        Me.CRVCCuentas.Size = New System.Drawing.Size(857, 572)
        Me.CRVCCuentas.TabIndex = 75
        Me.CRVCCuentas.ViewTimeSelectionFormula = ""
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.GroupBox1.Controls.Add(Me.btsalir)
        Me.GroupBox1.Controls.Add(Me.cmdNSCuentas)
        Me.GroupBox1.Controls.Add(Me.cmdNCuentas)
        Me.GroupBox1.Controls.Add(Me.cmdNGrupo)
        Me.GroupBox1.Controls.Add(Me.btnClase)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(-5, -11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(105, 623)
        Me.GroupBox1.TabIndex = 157
        Me.GroupBox1.TabStop = False
        '
        'btsalir
        '
        Me.btsalir.BackgroundImage = CType(resources.GetObject("btsalir.BackgroundImage"), System.Drawing.Image)
        Me.btsalir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btsalir.Location = New System.Drawing.Point(17, 418)
        Me.btsalir.Name = "btsalir"
        Me.btsalir.Size = New System.Drawing.Size(68, 68)
        Me.btsalir.TabIndex = 62
        Me.btsalir.UseVisualStyleBackColor = True
        '
        'cmdNSCuentas
        '
        Me.cmdNSCuentas.Location = New System.Drawing.Point(17, 296)
        Me.cmdNSCuentas.Name = "cmdNSCuentas"
        Me.cmdNSCuentas.Size = New System.Drawing.Size(68, 68)
        Me.cmdNSCuentas.TabIndex = 9
        Me.cmdNSCuentas.Text = "Sub       Cuentas"
        Me.cmdNSCuentas.UseVisualStyleBackColor = True
        '
        'cmdNCuentas
        '
        Me.cmdNCuentas.Location = New System.Drawing.Point(17, 208)
        Me.cmdNCuentas.Name = "cmdNCuentas"
        Me.cmdNCuentas.Size = New System.Drawing.Size(68, 68)
        Me.cmdNCuentas.TabIndex = 8
        Me.cmdNCuentas.Text = "Cuentas"
        Me.cmdNCuentas.UseVisualStyleBackColor = True
        '
        'cmdNGrupo
        '
        Me.cmdNGrupo.Location = New System.Drawing.Point(17, 120)
        Me.cmdNGrupo.Name = "cmdNGrupo"
        Me.cmdNGrupo.Size = New System.Drawing.Size(68, 68)
        Me.cmdNGrupo.TabIndex = 7
        Me.cmdNGrupo.Text = "Grupos"
        Me.cmdNGrupo.UseVisualStyleBackColor = True
        '
        'btnClase
        '
        Me.btnClase.Location = New System.Drawing.Point(17, 36)
        Me.btnClase.Name = "btnClase"
        Me.btnClase.Size = New System.Drawing.Size(68, 68)
        Me.btnClase.TabIndex = 6
        Me.btnClase.Text = "Clase"
        Me.btnClase.UseVisualStyleBackColor = True
        '
        'FrmCCuentas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(975, 596)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CRVCCuentas)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCCuentas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Catalogo de Cuentas"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents CRVCCuentas As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnClase As System.Windows.Forms.Button
    Friend WithEvents cmdNSCuentas As System.Windows.Forms.Button
    Friend WithEvents cmdNCuentas As System.Windows.Forms.Button
    Friend WithEvents cmdNGrupo As System.Windows.Forms.Button
    Friend WithEvents btsalir As System.Windows.Forms.Button
End Class
