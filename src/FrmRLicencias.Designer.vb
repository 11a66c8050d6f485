<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmRLicencias
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRLicencias))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtserial = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtcontrasena = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtusuario = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btngenerar = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lbLicFFin = New System.Windows.Forms.Label()
        Me.lbLicFInicio = New System.Windows.Forms.Label()
        Me.lbLicActual = New System.Windows.Forms.Label()
        Me.btsalir = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtserial)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtcontrasena)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtusuario)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(111, 85)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(390, 151)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Nuevo Registro"
        '
        'txtserial
        '
        Me.txtserial.Location = New System.Drawing.Point(93, 103)
        Me.txtserial.Name = "txtserial"
        Me.txtserial.Size = New System.Drawing.Size(275, 20)
        Me.txtserial.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(19, 103)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Serial:"
        '
        'txtcontrasena
        '
        Me.txtcontrasena.Location = New System.Drawing.Point(93, 66)
        Me.txtcontrasena.Name = "txtcontrasena"
        Me.txtcontrasena.Size = New System.Drawing.Size(114, 20)
        Me.txtcontrasena.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(19, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Contraseña:"
        '
        'txtusuario
        '
        Me.txtusuario.Location = New System.Drawing.Point(93, 30)
        Me.txtusuario.Name = "txtusuario"
        Me.txtusuario.Size = New System.Drawing.Size(114, 20)
        Me.txtusuario.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(19, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Usuario:"
        '
        'btngenerar
        '
        Me.btngenerar.Location = New System.Drawing.Point(26, 34)
        Me.btngenerar.Name = "btngenerar"
        Me.btngenerar.Size = New System.Drawing.Size(75, 42)
        Me.btngenerar.TabIndex = 12
        Me.btngenerar.Text = "Generar"
        Me.btngenerar.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.lbLicFFin)
        Me.GroupBox2.Controls.Add(Me.lbLicFInicio)
        Me.GroupBox2.Controls.Add(Me.lbLicActual)
        Me.GroupBox2.Location = New System.Drawing.Point(111, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(390, 58)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Licencia Actual"
        '
        'lbLicFFin
        '
        Me.lbLicFFin.AutoSize = True
        Me.lbLicFFin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLicFFin.Location = New System.Drawing.Point(310, 22)
        Me.lbLicFFin.Name = "lbLicFFin"
        Me.lbLicFFin.Size = New System.Drawing.Size(55, 16)
        Me.lbLicFFin.TabIndex = 2
        Me.lbLicFFin.Text = "Label4"
        '
        'lbLicFInicio
        '
        Me.lbLicFInicio.AutoSize = True
        Me.lbLicFInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLicFInicio.Location = New System.Drawing.Point(226, 22)
        Me.lbLicFInicio.Name = "lbLicFInicio"
        Me.lbLicFInicio.Size = New System.Drawing.Size(55, 16)
        Me.lbLicFInicio.TabIndex = 1
        Me.lbLicFInicio.Text = "Label4"
        '
        'lbLicActual
        '
        Me.lbLicActual.AutoSize = True
        Me.lbLicActual.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLicActual.Location = New System.Drawing.Point(6, 22)
        Me.lbLicActual.Name = "lbLicActual"
        Me.lbLicActual.Size = New System.Drawing.Size(63, 20)
        Me.lbLicActual.TabIndex = 0
        Me.lbLicActual.Text = "Label4"
        '
        'btsalir
        '
        Me.btsalir.BackgroundImage = CType(resources.GetObject("btsalir.BackgroundImage"), System.Drawing.Image)
        Me.btsalir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btsalir.Location = New System.Drawing.Point(26, 96)
        Me.btsalir.Name = "btsalir"
        Me.btsalir.Size = New System.Drawing.Size(75, 42)
        Me.btsalir.TabIndex = 62
        Me.btsalir.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.GroupBox3.Controls.Add(Me.btngenerar)
        Me.GroupBox3.Controls.Add(Me.btsalir)
        Me.GroupBox3.Location = New System.Drawing.Point(-14, -10)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(119, 321)
        Me.GroupBox3.TabIndex = 12
        Me.GroupBox3.TabStop = False
        '
        'FrmRLicencias
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(515, 247)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.MaximizeBox = False
        Me.Name = "FrmRLicencias"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmRLicencias"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents txtserial As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtcontrasena As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtusuario As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents lbLicActual As Label
    Friend WithEvents lbLicFInicio As Label
    Friend WithEvents lbLicFFin As Label
    Friend WithEvents btngenerar As Button
    Friend WithEvents btsalir As Button
    Friend WithEvents GroupBox3 As GroupBox
End Class
