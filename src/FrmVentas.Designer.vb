Partial Class FrmVentas
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Registro As System.Windows.Forms.ColumnHeader
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmVentas))
        Me.ListViewVentas = New System.Windows.Forms.ListView()
        Me.Serie = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Fecha = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Vendedor = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Cliente = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Total = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Comision = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.IVA = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.IVANG = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.IVAExento = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Estado = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Descuento = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txttotales = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtivaex = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtivang = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtiva = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ckbestados = New System.Windows.Forms.CheckBox()
        Me.ckbFactura = New System.Windows.Forms.CheckBox()
        Me.cbestados = New System.Windows.Forms.ComboBox()
        Me.cbfactura = New System.Windows.Forms.ComboBox()
        Me.ckbcliente = New System.Windows.Forms.CheckBox()
        Me.ckbvendedor = New System.Windows.Forms.CheckBox()
        Me.cbcliente = New System.Windows.Forms.ComboBox()
        Me.cbvendedor = New System.Windows.Forms.ComboBox()
        Me.btnmostrar = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DtpFfin = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DtpFinicio = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnIncobrable = New System.Windows.Forms.Button()
        Me.btnMRegistro = New System.Windows.Forms.Button()
        Me.btnRDet = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.btsalir = New System.Windows.Forms.Button()
        Me.cmdFdetalle = New System.Windows.Forms.Button()
        Me.btnifiltro = New System.Windows.Forms.Button()
        Me.btnicomisiones = New System.Windows.Forms.Button()
        Me.cbtiporesumen = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnNCreditos = New System.Windows.Forms.Button()
        Me.LMoneda = New System.Windows.Forms.Label()
        Me.CbMoneda = New System.Windows.Forms.ComboBox()
        Me.txtTC = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnproformas = New System.Windows.Forms.Button()
        Me.txtdescripcion = New System.Windows.Forms.TextBox()
        Me.ckbPrecio = New System.Windows.Forms.CheckBox()
        Me.CkbRM = New System.Windows.Forms.CheckBox()
        Me.CkbSRem = New System.Windows.Forms.CheckBox()
        Registro = New System.Windows.Forms.ColumnHeader()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Registro
        '
        Registro.Text = "Registro"
        Registro.Width = 67
        '
        'ListViewVentas
        '
        Me.ListViewVentas.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Serie, Registro, Me.Fecha, Me.Vendedor, Me.Cliente, Me.Total, Me.Comision, Me.IVA, Me.IVANG, Me.IVAExento, Me.Estado, Me.Descuento})
        Me.ListViewVentas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListViewVentas.FullRowSelect = True
        Me.ListViewVentas.GridLines = True
        Me.ListViewVentas.Location = New System.Drawing.Point(76, 40)
        Me.ListViewVentas.MultiSelect = False
        Me.ListViewVentas.Name = "ListViewVentas"
        Me.ListViewVentas.Size = New System.Drawing.Size(876, 418)
        Me.ListViewVentas.TabIndex = 58
        Me.ListViewVentas.UseCompatibleStateImageBehavior = False
        Me.ListViewVentas.View = System.Windows.Forms.View.Details
        '
        'Serie
        '
        Me.Serie.Text = "Serie"
        Me.Serie.Width = 0
        '
        'Fecha
        '
        Me.Fecha.Text = "Fecha"
        Me.Fecha.Width = 85
        '
        'Vendedor
        '
        Me.Vendedor.Text = "Vendedor"
        Me.Vendedor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Vendedor.Width = 151
        '
        'Cliente
        '
        Me.Cliente.Text = "Cliente"
        Me.Cliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Cliente.Width = 211
        '
        'Total
        '
        Me.Total.Text = "Total"
        Me.Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Total.Width = 69
        '
        'Comision
        '
        Me.Comision.Text = "Comisión"
        Me.Comision.Width = 55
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
        'Descuento
        '
        Me.Descuento.Text = "Descuento"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txttotales)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtivaex)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtivang)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtiva)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(346, 464)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(606, 51)
        Me.GroupBox1.TabIndex = 59
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Totales"
        '
        'txttotales
        '
        Me.txttotales.Location = New System.Drawing.Point(485, 20)
        Me.txttotales.Name = "txttotales"
        Me.txttotales.Size = New System.Drawing.Size(113, 20)
        Me.txttotales.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(438, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "TOTAL:"
        '
        'txtivaex
        '
        Me.txtivaex.Location = New System.Drawing.Point(332, 20)
        Me.txtivaex.Name = "txtivaex"
        Me.txtivaex.Size = New System.Drawing.Size(100, 20)
        Me.txtivaex.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(290, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "IVAEX:"
        '
        'txtivang
        '
        Me.txtivang.Location = New System.Drawing.Point(185, 20)
        Me.txtivang.Name = "txtivang"
        Me.txtivang.Size = New System.Drawing.Size(100, 20)
        Me.txtivang.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(141, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "IVANG:"
        '
        'txtiva
        '
        Me.txtiva.Location = New System.Drawing.Point(36, 20)
        Me.txtiva.Name = "txtiva"
        Me.txtiva.Size = New System.Drawing.Size(100, 20)
        Me.txtiva.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "IVA:"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.ckbPrecio)
        Me.GroupBox2.Controls.Add(Me.ckbestados)
        Me.GroupBox2.Controls.Add(Me.ckbFactura)
        Me.GroupBox2.Controls.Add(Me.cbestados)
        Me.GroupBox2.Controls.Add(Me.cbfactura)
        Me.GroupBox2.Controls.Add(Me.ckbcliente)
        Me.GroupBox2.Controls.Add(Me.ckbvendedor)
        Me.GroupBox2.Controls.Add(Me.cbcliente)
        Me.GroupBox2.Controls.Add(Me.cbvendedor)
        Me.GroupBox2.Controls.Add(Me.btnmostrar)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.DtpFfin)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.DtpFinicio)
        Me.GroupBox2.Location = New System.Drawing.Point(952, 34)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(151, 482)
        Me.GroupBox2.TabIndex = 60
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Filtros"
        '
        'ckbestados
        '
        Me.ckbestados.AutoSize = True
        Me.ckbestados.Location = New System.Drawing.Point(6, 214)
        Me.ckbestados.Name = "ckbestados"
        Me.ckbestados.Size = New System.Drawing.Size(15, 14)
        Me.ckbestados.TabIndex = 69
        Me.ckbestados.UseVisualStyleBackColor = True
        '
        'ckbFactura
        '
        Me.ckbFactura.AutoSize = True
        Me.ckbFactura.Location = New System.Drawing.Point(6, 241)
        Me.ckbFactura.Name = "ckbFactura"
        Me.ckbFactura.Size = New System.Drawing.Size(15, 14)
        Me.ckbFactura.TabIndex = 68
        Me.ckbFactura.UseVisualStyleBackColor = True
        '
        'cbestados
        '
        Me.cbestados.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbestados.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbestados.Enabled = False
        Me.cbestados.FormattingEnabled = True
        Me.cbestados.Items.AddRange(New Object() {"Contado", "Credito", "Cheque", "Cobrado", "Abono", "Anulado"})
        Me.cbestados.Location = New System.Drawing.Point(23, 211)
        Me.cbestados.Name = "cbestados"
        Me.cbestados.Size = New System.Drawing.Size(126, 21)
        Me.cbestados.TabIndex = 64
        Me.cbestados.Text = "Contado"
        '
        'cbfactura
        '
        Me.cbfactura.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbfactura.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbfactura.Enabled = False
        Me.cbfactura.FormattingEnabled = True
        Me.cbfactura.Items.AddRange(New Object() {"Facturación", "Proformas", "Recibos"})
        Me.cbfactura.Location = New System.Drawing.Point(21, 238)
        Me.cbfactura.Name = "cbfactura"
        Me.cbfactura.Size = New System.Drawing.Size(127, 21)
        Me.cbfactura.TabIndex = 67
        Me.cbfactura.Text = "Registro"
        '
        'ckbcliente
        '
        Me.ckbcliente.AutoSize = True
        Me.ckbcliente.Location = New System.Drawing.Point(6, 187)
        Me.ckbcliente.Name = "ckbcliente"
        Me.ckbcliente.Size = New System.Drawing.Size(15, 14)
        Me.ckbcliente.TabIndex = 66
        Me.ckbcliente.UseVisualStyleBackColor = True
        '
        'ckbvendedor
        '
        Me.ckbvendedor.AutoSize = True
        Me.ckbvendedor.Location = New System.Drawing.Point(6, 160)
        Me.ckbvendedor.Name = "ckbvendedor"
        Me.ckbvendedor.Size = New System.Drawing.Size(15, 14)
        Me.ckbvendedor.TabIndex = 65
        Me.ckbvendedor.UseVisualStyleBackColor = True
        '
        'cbcliente
        '
        Me.cbcliente.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbcliente.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbcliente.Enabled = False
        Me.cbcliente.FormattingEnabled = True
        Me.cbcliente.Items.AddRange(New Object() {"Facturación", "Proformas", "Recibos"})
        Me.cbcliente.Location = New System.Drawing.Point(22, 184)
        Me.cbcliente.Name = "cbcliente"
        Me.cbcliente.Size = New System.Drawing.Size(127, 21)
        Me.cbcliente.TabIndex = 64
        Me.cbcliente.Text = "Cliente"
        '
        'cbvendedor
        '
        Me.cbvendedor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbvendedor.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbvendedor.Enabled = False
        Me.cbvendedor.FormattingEnabled = True
        Me.cbvendedor.Items.AddRange(New Object() {"Facturación", "Proformas", "Recibos"})
        Me.cbvendedor.Location = New System.Drawing.Point(22, 157)
        Me.cbvendedor.Name = "cbvendedor"
        Me.cbvendedor.Size = New System.Drawing.Size(127, 21)
        Me.cbvendedor.TabIndex = 63
        Me.cbvendedor.Text = "Vendedor"
        '
        'btnmostrar
        '
        Me.btnmostrar.Location = New System.Drawing.Point(73, 278)
        Me.btnmostrar.Name = "btnmostrar"
        Me.btnmostrar.Size = New System.Drawing.Size(75, 23)
        Me.btnmostrar.TabIndex = 4
        Me.btnmostrar.Text = "Mostrar"
        Me.btnmostrar.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Fecha Fin:"
        '
        'DtpFfin
        '
        Me.DtpFfin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpFfin.Location = New System.Drawing.Point(9, 117)
        Me.DtpFfin.Name = "DtpFfin"
        Me.DtpFfin.Size = New System.Drawing.Size(139, 20)
        Me.DtpFfin.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Fecha Inicio:"
        '
        'DtpFinicio
        '
        Me.DtpFinicio.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpFinicio.Location = New System.Drawing.Point(9, 53)
        Me.DtpFinicio.Name = "DtpFinicio"
        Me.DtpFinicio.Size = New System.Drawing.Size(141, 20)
        Me.DtpFinicio.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.GroupBox3.Controls.Add(Me.btnIncobrable)
        Me.GroupBox3.Controls.Add(Me.btnMRegistro)
        Me.GroupBox3.Controls.Add(Me.btnRDet)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.btsalir)
        Me.GroupBox3.Controls.Add(Me.cmdFdetalle)
        Me.GroupBox3.Controls.Add(Me.btnifiltro)
        Me.GroupBox3.Controls.Add(Me.btnicomisiones)
        Me.GroupBox3.Location = New System.Drawing.Point(-4, -13)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(80, 567)
        Me.GroupBox3.TabIndex = 61
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Operaciones"
        '
        'btnIncobrable
        '
        Me.btnIncobrable.Location = New System.Drawing.Point(6, 386)
        Me.btnIncobrable.Name = "btnIncobrable"
        Me.btnIncobrable.Size = New System.Drawing.Size(68, 68)
        Me.btnIncobrable.TabIndex = 46
        Me.btnIncobrable.Text = "Incobrable"
        Me.btnIncobrable.UseVisualStyleBackColor = True
        '
        'btnMRegistro
        '
        Me.btnMRegistro.Location = New System.Drawing.Point(6, 312)
        Me.btnMRegistro.Name = "btnMRegistro"
        Me.btnMRegistro.Size = New System.Drawing.Size(68, 68)
        Me.btnMRegistro.TabIndex = 45
        Me.btnMRegistro.Text = "Modificar Registro"
        Me.btnMRegistro.UseVisualStyleBackColor = True
        '
        'btnRDet
        '
        Me.btnRDet.Location = New System.Drawing.Point(6, 238)
        Me.btnRDet.Name = "btnRDet"
        Me.btnRDet.Size = New System.Drawing.Size(68, 68)
        Me.btnRDet.TabIndex = 44
        Me.btnRDet.Text = "Resumen Detalle"
        Me.btnRDet.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(16, 531)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(49, 13)
        Me.Label19.TabIndex = 43
        Me.Label19.Text = "Cancelar"
        '
        'btsalir
        '
        Me.btsalir.BackgroundImage = CType(resources.GetObject("btsalir.BackgroundImage"), System.Drawing.Image)
        Me.btsalir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btsalir.Location = New System.Drawing.Point(6, 460)
        Me.btsalir.Name = "btsalir"
        Me.btsalir.Size = New System.Drawing.Size(68, 68)
        Me.btsalir.TabIndex = 42
        Me.btsalir.UseVisualStyleBackColor = True
        '
        'cmdFdetalle
        '
        Me.cmdFdetalle.Location = New System.Drawing.Point(6, 94)
        Me.cmdFdetalle.Name = "cmdFdetalle"
        Me.cmdFdetalle.Size = New System.Drawing.Size(68, 68)
        Me.cmdFdetalle.TabIndex = 2
        Me.cmdFdetalle.Text = "Registro Detalle"
        Me.cmdFdetalle.UseVisualStyleBackColor = True
        '
        'btnifiltro
        '
        Me.btnifiltro.Location = New System.Drawing.Point(6, 168)
        Me.btnifiltro.Name = "btnifiltro"
        Me.btnifiltro.Size = New System.Drawing.Size(68, 68)
        Me.btnifiltro.TabIndex = 1
        Me.btnifiltro.Text = "Imprimir Filtro"
        Me.btnifiltro.UseVisualStyleBackColor = True
        '
        'btnicomisiones
        '
        Me.btnicomisiones.Location = New System.Drawing.Point(6, 20)
        Me.btnicomisiones.Name = "btnicomisiones"
        Me.btnicomisiones.Size = New System.Drawing.Size(68, 68)
        Me.btnicomisiones.TabIndex = 0
        Me.btnicomisiones.Text = "Comisiones"
        Me.btnicomisiones.UseVisualStyleBackColor = True
        '
        'cbtiporesumen
        '
        Me.cbtiporesumen.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbtiporesumen.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbtiporesumen.FormattingEnabled = True
        Me.cbtiporesumen.Location = New System.Drawing.Point(170, 14)
        Me.cbtiporesumen.Name = "cbtiporesumen"
        Me.cbtiporesumen.Size = New System.Drawing.Size(135, 21)
        Me.cbtiporesumen.TabIndex = 62
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(82, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(86, 13)
        Me.Label7.TabIndex = 63
        Me.Label7.Text = "Resumen Por:"
        '
        'btnNCreditos
        '
        Me.btnNCreditos.BackgroundImage = CType(resources.GetObject("btnNCreditos.BackgroundImage"), System.Drawing.Image)
        Me.btnNCreditos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNCreditos.Location = New System.Drawing.Point(891, -60)
        Me.btnNCreditos.Name = "btnNCreditos"
        Me.btnNCreditos.Size = New System.Drawing.Size(74, 71)
        Me.btnNCreditos.TabIndex = 65
        Me.btnNCreditos.UseVisualStyleBackColor = True
        Me.btnNCreditos.Visible = False
        '
        'LMoneda
        '
        Me.LMoneda.AutoSize = True
        Me.LMoneda.BackColor = System.Drawing.Color.Transparent
        Me.LMoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LMoneda.Location = New System.Drawing.Point(958, 14)
        Me.LMoneda.Name = "LMoneda"
        Me.LMoneda.Size = New System.Drawing.Size(56, 13)
        Me.LMoneda.TabIndex = 67
        Me.LMoneda.Text = "Moneda:"
        Me.LMoneda.Visible = False
        '
        'CbMoneda
        '
        Me.CbMoneda.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CbMoneda.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbMoneda.FormattingEnabled = True
        Me.CbMoneda.Items.AddRange(New Object() {"USD $", "C$"})
        Me.CbMoneda.Location = New System.Drawing.Point(1020, 14)
        Me.CbMoneda.Name = "CbMoneda"
        Me.CbMoneda.Size = New System.Drawing.Size(68, 21)
        Me.CbMoneda.TabIndex = 66
        Me.CbMoneda.Text = "C$"
        Me.CbMoneda.Visible = False
        '
        'txtTC
        '
        Me.txtTC.Location = New System.Drawing.Point(886, 14)
        Me.txtTC.Name = "txtTC"
        Me.txtTC.Size = New System.Drawing.Size(66, 20)
        Me.txtTC.TabIndex = 68
        Me.txtTC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(838, 14)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(33, 13)
        Me.Label8.TabIndex = 69
        Me.Label8.Text = "T/C:"
        '
        'btnproformas
        '
        Me.btnproformas.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnproformas.Location = New System.Drawing.Point(437, 15)
        Me.btnproformas.Name = "btnproformas"
        Me.btnproformas.Size = New System.Drawing.Size(15, 20)
        Me.btnproformas.TabIndex = 185
        Me.btnproformas.Text = "Duplicar Proforma"
        Me.btnproformas.UseVisualStyleBackColor = True
        '
        'txtdescripcion
        '
        Me.txtdescripcion.Location = New System.Drawing.Point(464, 12)
        Me.txtdescripcion.Name = "txtdescripcion"
        Me.txtdescripcion.Size = New System.Drawing.Size(368, 20)
        Me.txtdescripcion.TabIndex = 186
        '
        'ckbPrecio
        '
        Me.ckbPrecio.AutoSize = True
        Me.ckbPrecio.Location = New System.Drawing.Point(6, 307)
        Me.ckbPrecio.Name = "ckbPrecio"
        Me.ckbPrecio.Size = New System.Drawing.Size(78, 17)
        Me.ckbPrecio.TabIndex = 187
        Me.ckbPrecio.Text = "Con Precio"
        Me.ckbPrecio.UseVisualStyleBackColor = True
        '
        'CkbRM
        '
        Me.CkbRM.AutoSize = True
        Me.CkbRM.Location = New System.Drawing.Point(329, 3)
        Me.CkbRM.Name = "CkbRM"
        Me.CkbRM.Size = New System.Drawing.Size(92, 17)
        Me.CkbRM.TabIndex = 188
        Me.CkbRM.Text = "Remisionados"
        Me.CkbRM.UseVisualStyleBackColor = True
        Me.CkbRM.Visible = False
        '
        'CkbSRem
        '
        Me.CkbSRem.AutoSize = True
        Me.CkbSRem.Location = New System.Drawing.Point(329, 21)
        Me.CkbSRem.Name = "CkbSRem"
        Me.CkbSRem.Size = New System.Drawing.Size(96, 17)
        Me.CkbSRem.TabIndex = 189
        Me.CkbSRem.Text = "Sin Remisionar"
        Me.CkbSRem.UseVisualStyleBackColor = True
        Me.CkbSRem.Visible = False
        '
        'FrmVentas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1102, 531)
        Me.ControlBox = False
        Me.Controls.Add(Me.CkbSRem)
        Me.Controls.Add(Me.CkbRM)
        Me.Controls.Add(Me.txtdescripcion)
        Me.Controls.Add(Me.btnproformas)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtTC)
        Me.Controls.Add(Me.LMoneda)
        Me.Controls.Add(Me.CbMoneda)
        Me.Controls.Add(Me.btnNCreditos)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cbtiporesumen)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ListViewVentas)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmVentas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Resumen de Ventas"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ListViewVentas As ListView
    Friend WithEvents Fecha As ColumnHeader
    Friend WithEvents Cliente As ColumnHeader
    Friend WithEvents Vendedor As ColumnHeader
    Friend WithEvents Total As ColumnHeader
    Friend WithEvents Comision As ColumnHeader
    Friend WithEvents IVANG As ColumnHeader
    Friend WithEvents IVAExento As ColumnHeader
    Friend WithEvents IVA As ColumnHeader
End Class
