<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEstadoPendientes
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
        Dim ColumnHeader17 As System.Windows.Forms.ColumnHeader
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEstadoPendientes))
        Me.cbcliente = New System.Windows.Forms.ComboBox()
        Me.txtbalance = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnmostrar = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DtpFfin = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BtnNRC = New System.Windows.Forms.Button()
        Me.btsalir = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DtpFinicio = New System.Windows.Forms.DateTimePicker()
        Me.Cliente = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Vendedor = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Total = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Fecha = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Serie = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Comision = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListViewFacturas = New System.Windows.Forms.ListView()
        Me.IVA = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.IVANG = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.IVAExento = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Estado = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cbDPagar = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ColumnHeader17
        '
        ColumnHeader17.Text = "Registro"
        ColumnHeader17.Width = 67
        '
        'cbcliente
        '
        Me.cbcliente.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbcliente.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbcliente.FormattingEnabled = True
        Me.cbcliente.Location = New System.Drawing.Point(263, 20)
        Me.cbcliente.Name = "cbcliente"
        Me.cbcliente.Size = New System.Drawing.Size(224, 21)
        Me.cbcliente.TabIndex = 68
        '
        'txtbalance
        '
        Me.txtbalance.Location = New System.Drawing.Point(468, 25)
        Me.txtbalance.Name = "txtbalance"
        Me.txtbalance.Size = New System.Drawing.Size(113, 20)
        Me.txtbalance.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(386, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Total Balance:"
        '
        'btnmostrar
        '
        Me.btnmostrar.Location = New System.Drawing.Point(79, 214)
        Me.btnmostrar.Name = "btnmostrar"
        Me.btnmostrar.Size = New System.Drawing.Size(75, 23)
        Me.btnmostrar.TabIndex = 4
        Me.btnmostrar.Text = "Mostrar"
        Me.btnmostrar.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(196, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 13)
        Me.Label7.TabIndex = 69
        Me.Label7.Text = "Cliente:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(19, 132)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Fecha Fin:"
        '
        'DtpFfin
        '
        Me.DtpFfin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpFfin.Location = New System.Drawing.Point(25, 157)
        Me.DtpFfin.Name = "DtpFfin"
        Me.DtpFfin.Size = New System.Drawing.Size(129, 20)
        Me.DtpFfin.TabIndex = 2
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.GroupBox2.Controls.Add(Me.BtnNRC)
        Me.GroupBox2.Controls.Add(Me.btsalir)
        Me.GroupBox2.Controls.Add(Me.btnmostrar)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.DtpFfin)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.DtpFinicio)
        Me.GroupBox2.Location = New System.Drawing.Point(-7, -14)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(179, 622)
        Me.GroupBox2.TabIndex = 66
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Filtros"
        '
        'BtnNRC
        '
        Me.BtnNRC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnNRC.Location = New System.Drawing.Point(19, 286)
        Me.BtnNRC.Name = "BtnNRC"
        Me.BtnNRC.Size = New System.Drawing.Size(68, 68)
        Me.BtnNRC.TabIndex = 21
        Me.BtnNRC.Text = "NUEVO"
        Me.BtnNRC.UseVisualStyleBackColor = True
        '
        'btsalir
        '
        Me.btsalir.BackgroundImage = CType(resources.GetObject("btsalir.BackgroundImage"), System.Drawing.Image)
        Me.btsalir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btsalir.Location = New System.Drawing.Point(19, 376)
        Me.btsalir.Name = "btsalir"
        Me.btsalir.Size = New System.Drawing.Size(68, 68)
        Me.btsalir.TabIndex = 20
        Me.btsalir.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(19, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Fecha Inicio:"
        '
        'DtpFinicio
        '
        Me.DtpFinicio.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpFinicio.Location = New System.Drawing.Point(27, 93)
        Me.DtpFinicio.Name = "DtpFinicio"
        Me.DtpFinicio.Size = New System.Drawing.Size(129, 20)
        Me.DtpFinicio.TabIndex = 0
        '
        'Cliente
        '
        Me.Cliente.Text = "Cliente"
        Me.Cliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Cliente.Width = 211
        '
        'Vendedor
        '
        Me.Vendedor.Text = "Vendedor"
        Me.Vendedor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Vendedor.Width = 151
        '
        'Total
        '
        Me.Total.Text = "Total"
        Me.Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Total.Width = 81
        '
        'Fecha
        '
        Me.Fecha.Text = "Fecha"
        Me.Fecha.Width = 85
        '
        'Serie
        '
        Me.Serie.Text = "Serie"
        Me.Serie.Width = 0
        '
        'Comision
        '
        Me.Comision.Text = "Comisión"
        Me.Comision.Width = 55
        '
        'ListViewFacturas
        '
        Me.ListViewFacturas.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Serie, ColumnHeader17, Me.Fecha, Me.Vendedor, Me.Cliente, Me.Total, Me.Comision, Me.IVA, Me.IVANG, Me.IVAExento, Me.Estado})
        Me.ListViewFacturas.FullRowSelect = True
        Me.ListViewFacturas.GridLines = True
        Me.ListViewFacturas.Location = New System.Drawing.Point(199, 61)
        Me.ListViewFacturas.MultiSelect = False
        Me.ListViewFacturas.Name = "ListViewFacturas"
        Me.ListViewFacturas.Size = New System.Drawing.Size(599, 418)
        Me.ListViewFacturas.TabIndex = 64
        Me.ListViewFacturas.UseCompatibleStateImageBehavior = False
        Me.ListViewFacturas.View = System.Windows.Forms.View.Details
        '
        'IVA
        '
        Me.IVA.Text = "IVA"
        '
        'IVANG
        '
        Me.IVANG.Text = "IVANG"
        Me.IVANG.Width = 55
        '
        'IVAExento
        '
        Me.IVAExento.Text = "IVAExento"
        Me.IVAExento.Width = 55
        '
        'Estado
        '
        Me.Estado.Text = "Estado"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtbalance)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(199, 485)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(587, 51)
        Me.GroupBox1.TabIndex = 65
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Totales"
        '
        'cbDPagar
        '
        Me.cbDPagar.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbDPagar.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbDPagar.FormattingEnabled = True
        Me.cbDPagar.Location = New System.Drawing.Point(667, 23)
        Me.cbDPagar.Name = "cbDPagar"
        Me.cbDPagar.Size = New System.Drawing.Size(131, 21)
        Me.cbDPagar.TabIndex = 70
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(579, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 13)
        Me.Label1.TabIndex = 71
        Me.Label1.Text = "Doc a Pagar:"
        '
        'FrmEstadoPendientes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(821, 554)
        Me.ControlBox = False
        Me.Controls.Add(Me.cbDPagar)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbcliente)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ListViewFacturas)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmEstadoPendientes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Estados Pendientes"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cbcliente As System.Windows.Forms.ComboBox
    Friend WithEvents txtbalance As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnmostrar As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DtpFfin As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DtpFinicio As System.Windows.Forms.DateTimePicker
    Friend WithEvents Cliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents Vendedor As System.Windows.Forms.ColumnHeader
    Friend WithEvents Total As System.Windows.Forms.ColumnHeader
    Friend WithEvents Fecha As System.Windows.Forms.ColumnHeader
    Friend WithEvents Serie As System.Windows.Forms.ColumnHeader
    Friend WithEvents Comision As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListViewFacturas As System.Windows.Forms.ListView
    Friend WithEvents IVA As System.Windows.Forms.ColumnHeader
    Friend WithEvents IVANG As System.Windows.Forms.ColumnHeader
    Friend WithEvents IVAExento As System.Windows.Forms.ColumnHeader
    Friend WithEvents Estado As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btsalir As System.Windows.Forms.Button
    Friend WithEvents cbDPagar As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents BtnNRC As Button
End Class
