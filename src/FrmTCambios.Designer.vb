<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTCambios
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTCambios))
        Me.cbAFiscal = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.DtpFFin = New System.Windows.Forms.Label()
        Me.DtpFInicio = New System.Windows.Forms.Label()
        Me.CBPeriodo = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btncrear = New System.Windows.Forms.Button()
        Me.dgvFacturacion = New System.Windows.Forms.DataGridView()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvFacturacion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cbAFiscal
        '
        Me.cbAFiscal.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbAFiscal.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbAFiscal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbAFiscal.FormattingEnabled = True
        Me.cbAFiscal.Location = New System.Drawing.Point(16, 63)
        Me.cbAFiscal.Name = "cbAFiscal"
        Me.cbAFiscal.Size = New System.Drawing.Size(121, 21)
        Me.cbAFiscal.TabIndex = 185
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(13, 41)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 13)
        Me.Label8.TabIndex = 184
        Me.Label8.Text = "Año Fiscal:"
        '
        'DtpFFin
        '
        Me.DtpFFin.AutoSize = True
        Me.DtpFFin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtpFFin.Location = New System.Drawing.Point(64, 178)
        Me.DtpFFin.Name = "DtpFFin"
        Me.DtpFFin.Size = New System.Drawing.Size(39, 13)
        Me.DtpFFin.TabIndex = 183
        Me.DtpFFin.Text = "Label3"
        '
        'DtpFInicio
        '
        Me.DtpFInicio.AutoSize = True
        Me.DtpFInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtpFInicio.Location = New System.Drawing.Point(64, 146)
        Me.DtpFInicio.Name = "DtpFInicio"
        Me.DtpFInicio.Size = New System.Drawing.Size(39, 13)
        Me.DtpFInicio.TabIndex = 182
        Me.DtpFInicio.Text = "Label3"
        '
        'CBPeriodo
        '
        Me.CBPeriodo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CBPeriodo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CBPeriodo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBPeriodo.FormattingEnabled = True
        Me.CBPeriodo.Location = New System.Drawing.Point(16, 109)
        Me.CBPeriodo.Name = "CBPeriodo"
        Me.CBPeriodo.Size = New System.Drawing.Size(121, 21)
        Me.CBPeriodo.TabIndex = 181
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 87)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 180
        Me.Label2.Text = "Periodo:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 133)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 13)
        Me.Label1.TabIndex = 179
        Me.Label1.Text = "Fecha Inicio:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 163)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 13)
        Me.Label5.TabIndex = 178
        Me.Label5.Text = "Fecha Fin:"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.GroupBox1.Controls.Add(Me.btncrear)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.cbAFiscal)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.DtpFFin)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.DtpFInicio)
        Me.GroupBox1.Controls.Add(Me.CBPeriodo)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(-6, -12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(149, 561)
        Me.GroupBox1.TabIndex = 186
        Me.GroupBox1.TabStop = False
        '
        'btncrear
        '
        Me.btncrear.BackgroundImage = CType(resources.GetObject("btncrear.BackgroundImage"), System.Drawing.Image)
        Me.btncrear.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btncrear.Location = New System.Drawing.Point(62, 204)
        Me.btncrear.Name = "btncrear"
        Me.btncrear.Size = New System.Drawing.Size(75, 53)
        Me.btncrear.TabIndex = 186
        Me.btncrear.UseVisualStyleBackColor = True
        '
        'dgvFacturacion
        '
        Me.dgvFacturacion.AllowUserToOrderColumns = True
        Me.dgvFacturacion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFacturacion.Location = New System.Drawing.Point(149, 12)
        Me.dgvFacturacion.Name = "dgvFacturacion"
        Me.dgvFacturacion.Size = New System.Drawing.Size(270, 501)
        Me.dgvFacturacion.TabIndex = 187
        '
        'FrmTCambios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(423, 525)
        Me.Controls.Add(Me.dgvFacturacion)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "FrmTCambios"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tasa de Cambios"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvFacturacion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cbAFiscal As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents DtpFFin As Label
    Friend WithEvents DtpFInicio As Label
    Friend WithEvents CBPeriodo As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents dgvFacturacion As DataGridView
    Friend WithEvents btncrear As Button
End Class
