Partial Class FrmFacturacion
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFacturacion))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ColumnHeader34 As System.Windows.Forms.ColumnHeader
        Dim ColumnHeader24 As System.Windows.Forms.ColumnHeader
        Me.ListFPendientes = New System.Windows.Forms.ListView()
        Me.lbTC = New System.Windows.Forms.Label()
        Me.txtTC = New System.Windows.Forms.TextBox()
        Me.btnNServicio = New System.Windows.Forms.Button()
        Me.gbProducto = New System.Windows.Forms.GroupBox()
        Me.btnagregar = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtcantidad = New System.Windows.Forms.TextBox()
        Me.lbprecios = New System.Windows.Forms.Label()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtprecio3 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtprecio2 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtprecio1 = New System.Windows.Forms.TextBox()
        Me.dgvFacturacion = New System.Windows.Forms.DataGridView()
        Me.txtPorcentajeC = New System.Windows.Forms.TextBox()
        Me.txtPDesc = New System.Windows.Forms.TextBox()
        Me.txtMonto = New System.Windows.Forms.TextBox()
        Me.txtDescuento = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LMontos = New System.Windows.Forms.Label()
        Me.txttotal = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtiva = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.BtnCRem = New System.Windows.Forms.Button()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.btnOrden = New System.Windows.Forms.Button()
        Me.btnCFact = New System.Windows.Forms.Button()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cbestado = New System.Windows.Forms.ComboBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtivang = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtobservacion = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cbdiasF = New System.Windows.Forms.ComboBox()
        Me.dtpvencimiento = New System.Windows.Forms.DateTimePicker()
        Me.txtcomision = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtstotal = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txtOrden = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.cbTipoRegistro = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cbfpago = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cbimpuesto = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.gbmontos = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.cbVista = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtfactura = New System.Windows.Forms.TextBox()
        Me.dtpfecha = New System.Windows.Forms.DateTimePicker()
        Me.txtCodServ = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.txtcodC = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtTPendiente = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtSubTotal = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtMGan = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtTotalCostos = New System.Windows.Forms.TextBox()
        Me.dgvCProduccion = New System.Windows.Forms.DataGridView()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.btguardar = New System.Windows.Forms.Button()
        Me.btimprimir = New System.Windows.Forms.Button()
        Me.btsalir = New System.Windows.Forms.Button()
        Me.btncmodificar = New System.Windows.Forms.Button()
        Me.txtporcentaje = New System.Windows.Forms.TextBox()
        Me.txtivaex = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtcliente = New System.Windows.Forms.TextBox()
        Me.btnncliente = New System.Windows.Forms.Button()
        Me.cbproducto = New System.Windows.Forms.ComboBox()
        Me.cbcliente = New System.Windows.Forms.ComboBox()
        Me.txtvendedor = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cbvendedor = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtRuc = New System.Windows.Forms.TextBox()
        Me.cbserie = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Productos = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cantidad = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Precio = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Monto = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Costo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.iva = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ivangrabado = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ivaexento = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.comision = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListViewDfactura = New System.Windows.Forms.ListView()
        ColumnHeader34 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        ColumnHeader24 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.gbProducto.SuspendLayout()
        CType(Me.dgvFacturacion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.gbmontos.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvCProduccion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ColumnHeader34
        '
        ColumnHeader34.Text = "Costo"
        ColumnHeader34.Width = 65
        '
        'ColumnHeader24
        '
        ColumnHeader24.Text = "Cod"
        ColumnHeader24.Width = 84
        '
        'ListFPendientes
        '
        Me.ListFPendientes.FullRowSelect = True
        Me.ListFPendientes.GridLines = True
        Me.ListFPendientes.Location = New System.Drawing.Point(9, 14)
        Me.ListFPendientes.MultiSelect = False
        Me.ListFPendientes.Name = "ListFPendientes"
        Me.ListFPendientes.Size = New System.Drawing.Size(175, 468)
        Me.ListFPendientes.TabIndex = 181
        Me.ListFPendientes.UseCompatibleStateImageBehavior = False
        Me.ListFPendientes.View = System.Windows.Forms.View.Details
        '
        'lbTC
        '
        Me.lbTC.AutoSize = True
        Me.lbTC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTC.Location = New System.Drawing.Point(12, 28)
        Me.lbTC.Name = "lbTC"
        Me.lbTC.Size = New System.Drawing.Size(33, 13)
        Me.lbTC.TabIndex = 174
        Me.lbTC.Text = "T/C:"
        '
        'txtTC
        '
        Me.txtTC.Location = New System.Drawing.Point(23, 44)
        Me.txtTC.Name = "txtTC"
        Me.txtTC.Size = New System.Drawing.Size(86, 20)
        Me.txtTC.TabIndex = 13
        '
        'btnNServicio
        '
        Me.btnNServicio.BackgroundImage = CType(resources.GetObject("btnNServicio.BackgroundImage"), System.Drawing.Image)
        Me.btnNServicio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNServicio.Location = New System.Drawing.Point(305, 32)
        Me.btnNServicio.Name = "btnNServicio"
        Me.btnNServicio.Size = New System.Drawing.Size(31, 30)
        Me.btnNServicio.TabIndex = 8
        Me.btnNServicio.UseVisualStyleBackColor = True
        '
        'gbProducto
        '
        Me.gbProducto.BackColor = System.Drawing.Color.Transparent
        Me.gbProducto.Controls.Add(Me.btnNServicio)
        Me.gbProducto.Controls.Add(Me.btnagregar)
        Me.gbProducto.Controls.Add(Me.Label27)
        Me.gbProducto.Controls.Add(Me.txtcantidad)
        Me.gbProducto.Location = New System.Drawing.Point(1108, 225)
        Me.gbProducto.Name = "gbProducto"
        Me.gbProducto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.gbProducto.Size = New System.Drawing.Size(481, 122)
        Me.gbProducto.TabIndex = 184
        Me.gbProducto.TabStop = False
        Me.gbProducto.Text = "Servicio"
        '
        'btnagregar
        '
        Me.btnagregar.Location = New System.Drawing.Point(390, 76)
        Me.btnagregar.Name = "btnagregar"
        Me.btnagregar.Size = New System.Drawing.Size(75, 23)
        Me.btnagregar.TabIndex = 14
        Me.btnagregar.Text = "Agregar"
        Me.btnagregar.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(371, 22)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(61, 13)
        Me.Label27.TabIndex = 34
        Me.Label27.Text = "Cantidad:"
        '
        'txtcantidad
        '
        Me.txtcantidad.Location = New System.Drawing.Point(374, 38)
        Me.txtcantidad.Name = "txtcantidad"
        Me.txtcantidad.Size = New System.Drawing.Size(82, 20)
        Me.txtcantidad.TabIndex = 9
        '
        'lbprecios
        '
        Me.lbprecios.AutoSize = True
        Me.lbprecios.Location = New System.Drawing.Point(47, -8)
        Me.lbprecios.Name = "lbprecios"
        Me.lbprecios.Size = New System.Drawing.Size(10, 13)
        Me.lbprecios.TabIndex = 12
        Me.lbprecios.Text = "."
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(115, 74)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton3.TabIndex = 54
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(114, 52)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton2.TabIndex = 53
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(114, 26)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton1.TabIndex = 52
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(-4, 74)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(23, 13)
        Me.Label25.TabIndex = 51
        Me.Label25.Text = "P3:"
        '
        'txtprecio3
        '
        Me.txtprecio3.Location = New System.Drawing.Point(21, 76)
        Me.txtprecio3.Name = "txtprecio3"
        Me.txtprecio3.Size = New System.Drawing.Size(82, 20)
        Me.txtprecio3.TabIndex = 12
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(-5, 49)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(23, 13)
        Me.Label24.TabIndex = 49
        Me.Label24.Text = "P2:"
        '
        'txtprecio2
        '
        Me.txtprecio2.Location = New System.Drawing.Point(21, 50)
        Me.txtprecio2.Name = "txtprecio2"
        Me.txtprecio2.Size = New System.Drawing.Size(82, 20)
        Me.txtprecio2.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(-4, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 13)
        Me.Label6.TabIndex = 47
        Me.Label6.Text = "P1:"
        '
        'txtprecio1
        '
        Me.txtprecio1.Location = New System.Drawing.Point(21, 24)
        Me.txtprecio1.Name = "txtprecio1"
        Me.txtprecio1.Size = New System.Drawing.Size(82, 20)
        Me.txtprecio1.TabIndex = 10
        '
        'dgvFacturacion
        '
        Me.dgvFacturacion.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.ColumnHeader
        Me.dgvFacturacion.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFacturacion.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvFacturacion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvFacturacion.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvFacturacion.Location = New System.Drawing.Point(192, 142)
        Me.dgvFacturacion.Name = "dgvFacturacion"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFacturacion.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvFacturacion.RowHeadersVisible = False
        Me.dgvFacturacion.Size = New System.Drawing.Size(840, 275)
        Me.dgvFacturacion.TabIndex = 194
        '
        'txtPorcentajeC
        '
        Me.txtPorcentajeC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPorcentajeC.Location = New System.Drawing.Point(285, 40)
        Me.txtPorcentajeC.Name = "txtPorcentajeC"
        Me.txtPorcentajeC.Size = New System.Drawing.Size(72, 20)
        Me.txtPorcentajeC.TabIndex = 180
        Me.txtPorcentajeC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPDesc
        '
        Me.txtPDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPDesc.Location = New System.Drawing.Point(155, 43)
        Me.txtPDesc.Name = "txtPDesc"
        Me.txtPDesc.Size = New System.Drawing.Size(37, 26)
        Me.txtPDesc.TabIndex = 89
        Me.txtPDesc.Text = "0"
        Me.txtPDesc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMonto
        '
        Me.txtMonto.Enabled = False
        Me.txtMonto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonto.Location = New System.Drawing.Point(192, 16)
        Me.txtMonto.Name = "txtMonto"
        Me.txtMonto.Size = New System.Drawing.Size(126, 26)
        Me.txtMonto.TabIndex = 87
        Me.txtMonto.Text = "0"
        Me.txtMonto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDescuento
        '
        Me.txtDescuento.Enabled = False
        Me.txtDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescuento.Location = New System.Drawing.Point(192, 43)
        Me.txtDescuento.Name = "txtDescuento"
        Me.txtDescuento.Size = New System.Drawing.Size(126, 26)
        Me.txtDescuento.TabIndex = 85
        Me.txtDescuento.Text = "0"
        Me.txtDescuento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(357, 41)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(39, 20)
        Me.Label31.TabIndex = 181
        Me.Label31.Text = "% ="
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(217, 40)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(61, 13)
        Me.Label30.TabIndex = 179
        Me.Label30.Text = "Comisión:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(39, 70)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(92, 16)
        Me.Label8.TabIndex = 88
        Me.Label8.Text = "SUBTOTAL:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(39, 43)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(106, 16)
        Me.Label7.TabIndex = 86
        Me.Label7.Text = "DESCUENTO:"
        '
        'LMontos
        '
        Me.LMontos.AutoSize = True
        Me.LMontos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LMontos.Location = New System.Drawing.Point(217, 128)
        Me.LMontos.Name = "LMontos"
        Me.LMontos.Size = New System.Drawing.Size(153, 13)
        Me.LMontos.TabIndex = 178
        Me.LMontos.Text = "MONTOS EN CORDOBAS"
        '
        'txttotal
        '
        Me.txttotal.Enabled = False
        Me.txttotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttotal.Location = New System.Drawing.Point(192, 124)
        Me.txttotal.Name = "txttotal"
        Me.txttotal.Size = New System.Drawing.Size(126, 26)
        Me.txttotal.TabIndex = 81
        Me.txttotal.Text = "0"
        Me.txttotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(39, 124)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(61, 16)
        Me.Label13.TabIndex = 82
        Me.Label13.Text = "TOTAL:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(238, 61)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(37, 13)
        Me.Label21.TabIndex = 75
        Me.Label21.Text = "RUC:"
        '
        'txtiva
        '
        Me.txtiva.Enabled = False
        Me.txtiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtiva.Location = New System.Drawing.Point(192, 97)
        Me.txtiva.Name = "txtiva"
        Me.txtiva.Size = New System.Drawing.Size(126, 26)
        Me.txtiva.TabIndex = 79
        Me.txtiva.Text = "0"
        Me.txtiva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(40, 97)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(36, 16)
        Me.Label11.TabIndex = 80
        Me.Label11.Text = "IVA:"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.BtnCRem)
        Me.GroupBox7.Controls.Add(Me.Label43)
        Me.GroupBox7.Controls.Add(Me.Label38)
        Me.GroupBox7.Controls.Add(Me.Label36)
        Me.GroupBox7.Controls.Add(Me.Label37)
        Me.GroupBox7.Controls.Add(Me.btnOrden)
        Me.GroupBox7.Controls.Add(Me.btnCFact)
        Me.GroupBox7.Controls.Add(Me.Label22)
        Me.GroupBox7.Controls.Add(Me.cbestado)
        Me.GroupBox7.Controls.Add(Me.Label31)
        Me.GroupBox7.Controls.Add(Me.txtPorcentajeC)
        Me.GroupBox7.Controls.Add(Me.ListView1)
        Me.GroupBox7.Controls.Add(Me.Label30)
        Me.GroupBox7.Controls.Add(Me.LMontos)
        Me.GroupBox7.Controls.Add(Me.Label15)
        Me.GroupBox7.Controls.Add(Me.txtivang)
        Me.GroupBox7.Controls.Add(Me.Label17)
        Me.GroupBox7.Controls.Add(Me.txtobservacion)
        Me.GroupBox7.Controls.Add(Me.Label18)
        Me.GroupBox7.Controls.Add(Me.cbdiasF)
        Me.GroupBox7.Controls.Add(Me.dtpvencimiento)
        Me.GroupBox7.Controls.Add(Me.txtcomision)
        Me.GroupBox7.Location = New System.Drawing.Point(193, 423)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(499, 160)
        Me.GroupBox7.TabIndex = 198
        Me.GroupBox7.TabStop = False
        '
        'BtnCRem
        '
        Me.BtnCRem.BackgroundImage = CType(resources.GetObject("BtnCRem.BackgroundImage"), System.Drawing.Image)
        Me.BtnCRem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnCRem.Location = New System.Drawing.Point(146, 92)
        Me.BtnCRem.Name = "BtnCRem"
        Me.BtnCRem.Size = New System.Drawing.Size(57, 55)
        Me.BtnCRem.TabIndex = 209
        Me.BtnCRem.UseVisualStyleBackColor = True
        Me.BtnCRem.Visible = False
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(140, 147)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(72, 13)
        Me.Label43.TabIndex = 208
        Me.Label43.Text = "C/Remisión"
        Me.Label43.Visible = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(6, 147)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(64, 13)
        Me.Label38.TabIndex = 191
        Me.Label38.Text = "C/Factura"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(70, 147)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(70, 13)
        Me.Label36.TabIndex = 190
        Me.Label36.Text = "C/OTrabaj."
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(153, 556)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(64, 13)
        Me.Label37.TabIndex = 189
        Me.Label37.Text = "C/Factura"
        '
        'btnOrden
        '
        Me.btnOrden.BackgroundImage = CType(resources.GetObject("btnOrden.BackgroundImage"), System.Drawing.Image)
        Me.btnOrden.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOrden.Location = New System.Drawing.Point(76, 91)
        Me.btnOrden.Name = "btnOrden"
        Me.btnOrden.Size = New System.Drawing.Size(58, 56)
        Me.btnOrden.TabIndex = 185
        Me.btnOrden.UseVisualStyleBackColor = True
        '
        'btnCFact
        '
        Me.btnCFact.BackgroundImage = CType(resources.GetObject("btnCFact.BackgroundImage"), System.Drawing.Image)
        Me.btnCFact.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCFact.Location = New System.Drawing.Point(9, 91)
        Me.btnCFact.Name = "btnCFact"
        Me.btnCFact.Size = New System.Drawing.Size(58, 56)
        Me.btnCFact.TabIndex = 184
        Me.btnCFact.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(334, 103)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(50, 13)
        Me.Label22.TabIndex = 183
        Me.Label22.Text = "Estado:"
        '
        'cbestado
        '
        Me.cbestado.FormattingEnabled = True
        Me.cbestado.Items.AddRange(New Object() {"Activado", "Eliminado"})
        Me.cbestado.Location = New System.Drawing.Point(393, 101)
        Me.cbestado.Name = "cbestado"
        Me.cbestado.Size = New System.Drawing.Size(98, 21)
        Me.cbestado.TabIndex = 182
        Me.cbestado.Text = "Activado"
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, ColumnHeader34})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(-184, 7)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(174, 45)
        Me.ListView1.TabIndex = 181
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.Visible = False
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Trabajo"
        Me.ColumnHeader2.Width = 81
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(76, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(61, 13)
        Me.Label15.TabIndex = 72
        Me.Label15.Text = "Atención:"
        '
        'txtivang
        '
        Me.txtivang.Enabled = False
        Me.txtivang.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtivang.Location = New System.Drawing.Point(323, 171)
        Me.txtivang.Name = "txtivang"
        Me.txtivang.Size = New System.Drawing.Size(126, 26)
        Me.txtivang.TabIndex = 83
        Me.txtivang.Text = "0"
        Me.txtivang.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtivang.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(209, 164)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(58, 16)
        Me.Label17.TabIndex = 84
        Me.Label17.Text = "IVANG:"
        Me.Label17.Visible = False
        '
        'txtobservacion
        '
        Me.txtobservacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtobservacion.Location = New System.Drawing.Point(157, 15)
        Me.txtobservacion.Name = "txtobservacion"
        Me.txtobservacion.Size = New System.Drawing.Size(339, 20)
        Me.txtobservacion.TabIndex = 16
        Me.txtobservacion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(149, 68)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(87, 13)
        Me.Label18.TabIndex = 80
        Me.Label18.Text = "FVencimiento:"
        '
        'cbdiasF
        '
        Me.cbdiasF.FormattingEnabled = True
        Me.cbdiasF.Items.AddRange(New Object() {"8", "15", "30", "45", "60"})
        Me.cbdiasF.Location = New System.Drawing.Point(441, 73)
        Me.cbdiasF.Name = "cbdiasF"
        Me.cbdiasF.Size = New System.Drawing.Size(52, 21)
        Me.cbdiasF.TabIndex = 177
        '
        'dtpvencimiento
        '
        Me.dtpvencimiento.Location = New System.Drawing.Point(241, 69)
        Me.dtpvencimiento.Name = "dtpvencimiento"
        Me.dtpvencimiento.Size = New System.Drawing.Size(194, 20)
        Me.dtpvencimiento.TabIndex = 17
        '
        'txtcomision
        '
        Me.txtcomision.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcomision.Location = New System.Drawing.Point(402, 39)
        Me.txtcomision.Name = "txtcomision"
        Me.txtcomision.Size = New System.Drawing.Size(93, 20)
        Me.txtcomision.TabIndex = 64
        Me.txtcomision.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(39, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(67, 16)
        Me.Label10.TabIndex = 78
        Me.Label10.Text = "MONTO:"
        '
        'txtstotal
        '
        Me.txtstotal.Enabled = False
        Me.txtstotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtstotal.Location = New System.Drawing.Point(192, 70)
        Me.txtstotal.Name = "txtstotal"
        Me.txtstotal.Size = New System.Drawing.Size(126, 26)
        Me.txtstotal.TabIndex = 77
        Me.txtstotal.Text = "0"
        Me.txtstotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtOrden)
        Me.GroupBox6.Controls.Add(Me.Label39)
        Me.GroupBox6.Controls.Add(Me.cbTipoRegistro)
        Me.GroupBox6.Controls.Add(Me.Label9)
        Me.GroupBox6.Controls.Add(Me.cbfpago)
        Me.GroupBox6.Controls.Add(Me.Label16)
        Me.GroupBox6.Controls.Add(Me.cbimpuesto)
        Me.GroupBox6.Controls.Add(Me.Label23)
        Me.GroupBox6.Location = New System.Drawing.Point(194, -1)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(828, 37)
        Me.GroupBox6.TabIndex = 197
        Me.GroupBox6.TabStop = False
        '
        'txtOrden
        '
        Me.txtOrden.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrden.Location = New System.Drawing.Point(288, 10)
        Me.txtOrden.Name = "txtOrden"
        Me.txtOrden.Size = New System.Drawing.Size(72, 20)
        Me.txtOrden.TabIndex = 182
        Me.txtOrden.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(237, 10)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(45, 13)
        Me.Label39.TabIndex = 181
        Me.Label39.Text = "Orden:"
        '
        'cbTipoRegistro
        '
        Me.cbTipoRegistro.FormattingEnabled = True
        Me.cbTipoRegistro.Items.AddRange(New Object() {"Facturacion"})
        Me.cbTipoRegistro.Location = New System.Drawing.Point(66, 10)
        Me.cbTipoRegistro.Name = "cbTipoRegistro"
        Me.cbTipoRegistro.Size = New System.Drawing.Size(137, 21)
        Me.cbTipoRegistro.TabIndex = 0
        Me.cbTipoRegistro.Text = "Facturacion"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(423, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(78, 13)
        Me.Label9.TabIndex = 61
        Me.Label9.Text = "Forma Pago:"
        '
        'cbfpago
        '
        Me.cbfpago.FormattingEnabled = True
        Me.cbfpago.Items.AddRange(New Object() {"Credito", "Contado"})
        Me.cbfpago.Location = New System.Drawing.Point(505, 10)
        Me.cbfpago.Name = "cbfpago"
        Me.cbfpago.Size = New System.Drawing.Size(98, 21)
        Me.cbfpago.TabIndex = 1
        Me.cbfpago.Text = "Credito"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(609, 9)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(62, 13)
        Me.Label16.TabIndex = 74
        Me.Label16.Text = "Impuesto:"
        '
        'cbimpuesto
        '
        Me.cbimpuesto.FormattingEnabled = True
        Me.cbimpuesto.Items.AddRange(New Object() {"Grabado", "NGrabado"})
        Me.cbimpuesto.Location = New System.Drawing.Point(676, 9)
        Me.cbimpuesto.Name = "cbimpuesto"
        Me.cbimpuesto.Size = New System.Drawing.Size(133, 21)
        Me.cbimpuesto.TabIndex = 2
        Me.cbimpuesto.Text = "NGrabado"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(2, 10)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(58, 13)
        Me.Label23.TabIndex = 161
        Me.Label23.Text = "Registro:"
        '
        'gbmontos
        '
        Me.gbmontos.Controls.Add(Me.txtPDesc)
        Me.gbmontos.Controls.Add(Me.txtMonto)
        Me.gbmontos.Controls.Add(Me.txtDescuento)
        Me.gbmontos.Controls.Add(Me.Label8)
        Me.gbmontos.Controls.Add(Me.Label7)
        Me.gbmontos.Controls.Add(Me.txttotal)
        Me.gbmontos.Controls.Add(Me.Label13)
        Me.gbmontos.Controls.Add(Me.txtiva)
        Me.gbmontos.Controls.Add(Me.Label11)
        Me.gbmontos.Controls.Add(Me.Label10)
        Me.gbmontos.Controls.Add(Me.txtstotal)
        Me.gbmontos.Location = New System.Drawing.Point(698, 423)
        Me.gbmontos.Name = "gbmontos"
        Me.gbmontos.Size = New System.Drawing.Size(330, 160)
        Me.gbmontos.TabIndex = 195
        Me.gbmontos.TabStop = False
        Me.gbmontos.Text = "Montos C$"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label34)
        Me.GroupBox5.Controls.Add(Me.cbVista)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.txtfactura)
        Me.GroupBox5.Controls.Add(Me.dtpfecha)
        Me.GroupBox5.Controls.Add(Me.lbTC)
        Me.GroupBox5.Controls.Add(Me.txtCodServ)
        Me.GroupBox5.Controls.Add(Me.txtTC)
        Me.GroupBox5.Location = New System.Drawing.Point(703, 31)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(319, 107)
        Me.GroupBox5.TabIndex = 196
        Me.GroupBox5.TabStop = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(128, 76)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(50, 13)
        Me.Label34.TabIndex = 176
        Me.Label34.Text = "Fuente:"
        '
        'cbVista
        '
        Me.cbVista.FormattingEnabled = True
        Me.cbVista.Items.AddRange(New Object() {"Vista 12 Cambria", "Vista 11 Cambria", "Vista 10 Cambria"})
        Me.cbVista.Location = New System.Drawing.Point(184, 74)
        Me.cbVista.Name = "cbVista"
        Me.cbVista.Size = New System.Drawing.Size(121, 21)
        Me.cbVista.TabIndex = 175
        Me.cbVista.Text = "Vista 12 Cambria"
        Me.cbVista.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(144, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Fecha:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(146, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "N° Doc:"
        '
        'txtfactura
        '
        Me.txtfactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfactura.Location = New System.Drawing.Point(203, 36)
        Me.txtfactura.Name = "txtfactura"
        Me.txtfactura.Size = New System.Drawing.Size(100, 29)
        Me.txtfactura.TabIndex = 20
        '
        'dtpfecha
        '
        Me.dtpfecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpfecha.Location = New System.Drawing.Point(190, 10)
        Me.dtpfecha.Name = "dtpfecha"
        Me.dtpfecha.Size = New System.Drawing.Size(113, 20)
        Me.dtpfecha.TabIndex = 18
        '
        'txtCodServ
        '
        Me.txtCodServ.Location = New System.Drawing.Point(15, 74)
        Me.txtCodServ.Name = "txtCodServ"
        Me.txtCodServ.Size = New System.Drawing.Size(86, 20)
        Me.txtCodServ.TabIndex = 13
        Me.txtCodServ.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lbprecios)
        Me.GroupBox4.Controls.Add(Me.RadioButton3)
        Me.GroupBox4.Controls.Add(Me.RadioButton2)
        Me.GroupBox4.Controls.Add(Me.RadioButton1)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Controls.Add(Me.txtprecio3)
        Me.GroupBox4.Controls.Add(Me.Label24)
        Me.GroupBox4.Controls.Add(Me.txtprecio2)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.txtprecio1)
        Me.GroupBox4.Location = New System.Drawing.Point(1324, 231)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox4.Size = New System.Drawing.Size(148, 122)
        Me.GroupBox4.TabIndex = 186
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Precios "
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescripcion.Location = New System.Drawing.Point(90, 81)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(408, 20)
        Me.txtDescripcion.TabIndex = 73
        '
        'txtcodC
        '
        Me.txtcodC.Enabled = False
        Me.txtcodC.Location = New System.Drawing.Point(90, 128)
        Me.txtcodC.Name = "txtcodC"
        Me.txtcodC.Size = New System.Drawing.Size(61, 20)
        Me.txtcodC.TabIndex = 49
        Me.txtcodC.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(2, 79)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(78, 13)
        Me.Label19.TabIndex = 74
        Me.Label19.Text = "Descripción:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(29, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 13)
        Me.Label5.TabIndex = 48
        Me.Label5.Text = "Servicio:"
        Me.Label5.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(2, 122)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 13)
        Me.Label4.TabIndex = 46
        Me.Label4.Text = "Clasificación "
        Me.Label4.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.GroupBox2.Controls.Add(Me.Label35)
        Me.GroupBox2.Controls.Add(Me.txtTPendiente)
        Me.GroupBox2.Controls.Add(Me.GroupBox1)
        Me.GroupBox2.Controls.Add(Me.dgvCProduccion)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.btguardar)
        Me.GroupBox2.Controls.Add(Me.btimprimir)
        Me.GroupBox2.Controls.Add(Me.btsalir)
        Me.GroupBox2.Controls.Add(Me.btncmodificar)
        Me.GroupBox2.Controls.Add(Me.ListFPendientes)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(-3, -6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(193, 640)
        Me.GroupBox2.TabIndex = 193
        Me.GroupBox2.TabStop = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(5, 491)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(87, 13)
        Me.Label35.TabIndex = 186
        Me.Label35.Text = "Pendiente C$:"
        '
        'txtTPendiente
        '
        Me.txtTPendiente.Location = New System.Drawing.Point(98, 490)
        Me.txtTPendiente.Name = "txtTPendiente"
        Me.txtTPendiente.Size = New System.Drawing.Size(82, 20)
        Me.txtTPendiente.TabIndex = 187
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.txtSubTotal)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Controls.Add(Me.txtMGan)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.txtTotalCostos)
        Me.GroupBox1.Location = New System.Drawing.Point(214, 457)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 108)
        Me.GroupBox1.TabIndex = 185
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Totales:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(-4, 68)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(62, 13)
        Me.Label26.TabIndex = 79
        Me.Label26.Text = "SubTotal:"
        '
        'txtSubTotal
        '
        Me.txtSubTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubTotal.Location = New System.Drawing.Point(90, 68)
        Me.txtSubTotal.Name = "txtSubTotal"
        Me.txtSubTotal.Size = New System.Drawing.Size(93, 22)
        Me.txtSubTotal.TabIndex = 78
        Me.txtSubTotal.Text = "0"
        Me.txtSubTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(-5, 42)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(78, 13)
        Me.Label32.TabIndex = 77
        Me.Label32.Text = "% Ganancia:"
        '
        'txtMGan
        '
        Me.txtMGan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMGan.Location = New System.Drawing.Point(91, 42)
        Me.txtMGan.Name = "txtMGan"
        Me.txtMGan.Size = New System.Drawing.Size(93, 22)
        Me.txtMGan.TabIndex = 76
        Me.txtMGan.Text = "0"
        Me.txtMGan.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(-6, 19)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(94, 13)
        Me.Label33.TabIndex = 75
        Me.Label33.Text = "CtoProducción:"
        '
        'txtTotalCostos
        '
        Me.txtTotalCostos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalCostos.Location = New System.Drawing.Point(90, 19)
        Me.txtTotalCostos.Name = "txtTotalCostos"
        Me.txtTotalCostos.Size = New System.Drawing.Size(93, 22)
        Me.txtTotalCostos.TabIndex = 74
        Me.txtTotalCostos.Text = "0"
        Me.txtTotalCostos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dgvCProduccion
        '
        Me.dgvCProduccion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCProduccion.Location = New System.Drawing.Point(215, 514)
        Me.dgvCProduccion.Name = "dgvCProduccion"
        Me.dgvCProduccion.RowHeadersVisible = False
        Me.dgvCProduccion.Size = New System.Drawing.Size(200, 15)
        Me.dgvCProduccion.TabIndex = 184
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(241, 486)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(40, 13)
        Me.Label20.TabIndex = 40
        Me.Label20.Text = "Buscar"
        Me.Label20.Visible = False
        '
        'btguardar
        '
        Me.btguardar.BackgroundImage = CType(resources.GetObject("btguardar.BackgroundImage"), System.Drawing.Image)
        Me.btguardar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btguardar.Location = New System.Drawing.Point(5, 519)
        Me.btguardar.Name = "btguardar"
        Me.btguardar.Size = New System.Drawing.Size(61, 57)
        Me.btguardar.TabIndex = 18
        Me.btguardar.UseVisualStyleBackColor = True
        '
        'btimprimir
        '
        Me.btimprimir.BackgroundImage = CType(resources.GetObject("btimprimir.BackgroundImage"), System.Drawing.Image)
        Me.btimprimir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btimprimir.Location = New System.Drawing.Point(65, 519)
        Me.btimprimir.Name = "btimprimir"
        Me.btimprimir.Size = New System.Drawing.Size(61, 57)
        Me.btimprimir.TabIndex = 19
        Me.btimprimir.UseVisualStyleBackColor = True
        '
        'btsalir
        '
        Me.btsalir.BackgroundImage = CType(resources.GetObject("btsalir.BackgroundImage"), System.Drawing.Image)
        Me.btsalir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btsalir.Location = New System.Drawing.Point(125, 519)
        Me.btsalir.Name = "btsalir"
        Me.btsalir.Size = New System.Drawing.Size(63, 57)
        Me.btsalir.TabIndex = 21
        Me.btsalir.UseVisualStyleBackColor = True
        '
        'btncmodificar
        '
        Me.btncmodificar.BackgroundImage = CType(resources.GetObject("btncmodificar.BackgroundImage"), System.Drawing.Image)
        Me.btncmodificar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btncmodificar.Location = New System.Drawing.Point(213, 407)
        Me.btncmodificar.Name = "btncmodificar"
        Me.btncmodificar.Size = New System.Drawing.Size(68, 68)
        Me.btncmodificar.TabIndex = 20
        Me.btncmodificar.UseVisualStyleBackColor = True
        Me.btncmodificar.Visible = False
        '
        'txtporcentaje
        '
        Me.txtporcentaje.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtporcentaje.Location = New System.Drawing.Point(1146, 582)
        Me.txtporcentaje.Name = "txtporcentaje"
        Me.txtporcentaje.Size = New System.Drawing.Size(44, 20)
        Me.txtporcentaje.TabIndex = 187
        Me.txtporcentaje.Text = "0"
        Me.txtporcentaje.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtivaex
        '
        Me.txtivaex.Enabled = False
        Me.txtivaex.Location = New System.Drawing.Point(831, 652)
        Me.txtivaex.Name = "txtivaex"
        Me.txtivaex.Size = New System.Drawing.Size(10, 20)
        Me.txtivaex.TabIndex = 192
        Me.txtivaex.Text = "0"
        Me.txtivaex.Visible = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(3, 37)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(50, 13)
        Me.Label29.TabIndex = 47
        Me.Label29.Text = "Cliente:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(2, 10)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(65, 13)
        Me.Label28.TabIndex = 46
        Me.Label28.Text = "Vendedor:"
        '
        'txtcliente
        '
        Me.txtcliente.Enabled = False
        Me.txtcliente.Location = New System.Drawing.Point(92, 37)
        Me.txtcliente.Name = "txtcliente"
        Me.txtcliente.Size = New System.Drawing.Size(61, 20)
        Me.txtcliente.TabIndex = 23
        '
        'btnncliente
        '
        Me.btnncliente.BackgroundImage = CType(resources.GetObject("btnncliente.BackgroundImage"), System.Drawing.Image)
        Me.btnncliente.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnncliente.Location = New System.Drawing.Point(474, 33)
        Me.btnncliente.Name = "btnncliente"
        Me.btnncliente.Size = New System.Drawing.Size(27, 24)
        Me.btnncliente.TabIndex = 6
        Me.btnncliente.UseVisualStyleBackColor = True
        '
        'cbproducto
        '
        Me.cbproducto.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbproducto.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbproducto.FormattingEnabled = True
        Me.cbproducto.ItemHeight = 13
        Me.cbproducto.Location = New System.Drawing.Point(157, 128)
        Me.cbproducto.Name = "cbproducto"
        Me.cbproducto.Size = New System.Drawing.Size(231, 21)
        Me.cbproducto.TabIndex = 7
        Me.cbproducto.Visible = False
        '
        'cbcliente
        '
        Me.cbcliente.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbcliente.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbcliente.FormattingEnabled = True
        Me.cbcliente.ItemHeight = 13
        Me.cbcliente.Location = New System.Drawing.Point(159, 35)
        Me.cbcliente.Name = "cbcliente"
        Me.cbcliente.Size = New System.Drawing.Size(315, 21)
        Me.cbcliente.TabIndex = 5
        '
        'txtvendedor
        '
        Me.txtvendedor.Enabled = False
        Me.txtvendedor.Location = New System.Drawing.Point(92, 11)
        Me.txtvendedor.Name = "txtvendedor"
        Me.txtvendedor.Size = New System.Drawing.Size(61, 20)
        Me.txtvendedor.TabIndex = 20
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(1191, 588)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(33, 16)
        Me.Label14.TabIndex = 191
        Me.Label14.Text = "% ="
        '
        'cbvendedor
        '
        Me.cbvendedor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbvendedor.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbvendedor.FormattingEnabled = True
        Me.cbvendedor.ItemHeight = 13
        Me.cbvendedor.Location = New System.Drawing.Point(159, 11)
        Me.cbvendedor.Name = "cbvendedor"
        Me.cbvendedor.Size = New System.Drawing.Size(271, 21)
        Me.cbvendedor.TabIndex = 4
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.txtRuc)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.txtDescripcion)
        Me.GroupBox3.Controls.Add(Me.txtcodC)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Controls.Add(Me.txtcliente)
        Me.GroupBox3.Controls.Add(Me.btnncliente)
        Me.GroupBox3.Controls.Add(Me.cbproducto)
        Me.GroupBox3.Controls.Add(Me.cbcliente)
        Me.GroupBox3.Controls.Add(Me.txtvendedor)
        Me.GroupBox3.Controls.Add(Me.cbvendedor)
        Me.GroupBox3.Location = New System.Drawing.Point(193, 31)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(504, 107)
        Me.GroupBox3.TabIndex = 183
        Me.GroupBox3.TabStop = False
        '
        'txtRuc
        '
        Me.txtRuc.Location = New System.Drawing.Point(281, 57)
        Me.txtRuc.Name = "txtRuc"
        Me.txtRuc.Size = New System.Drawing.Size(191, 20)
        Me.txtRuc.TabIndex = 76
        '
        'cbserie
        '
        Me.cbserie.FormattingEnabled = True
        Me.cbserie.Location = New System.Drawing.Point(1102, 107)
        Me.cbserie.Name = "cbserie"
        Me.cbserie.Size = New System.Drawing.Size(68, 21)
        Me.cbserie.TabIndex = 188
        Me.cbserie.Text = "NA"
        Me.cbserie.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(1095, 582)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(61, 13)
        Me.Label12.TabIndex = 190
        Me.Label12.Text = "Comisión:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(1045, 109)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 185
        Me.Label2.Text = "Serie:"
        Me.Label2.Visible = False
        '
        'Productos
        '
        Me.Productos.Text = "Producto"
        Me.Productos.Width = 307
        '
        'cantidad
        '
        Me.cantidad.Text = "Cantidad"
        Me.cantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.cantidad.Width = 86
        '
        'Precio
        '
        Me.Precio.Text = "Precio"
        Me.Precio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Precio.Width = 88
        '
        'Monto
        '
        Me.Monto.Text = "Monto"
        Me.Monto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Monto.Width = 84
        '
        'Costo
        '
        Me.Costo.Text = ""
        Me.Costo.Width = 0
        '
        'iva
        '
        Me.iva.Text = ""
        Me.iva.Width = 0
        '
        'ivangrabado
        '
        Me.ivangrabado.Text = ""
        Me.ivangrabado.Width = 0
        '
        'ivaexento
        '
        Me.ivaexento.Text = ""
        Me.ivaexento.Width = 0
        '
        'comision
        '
        Me.comision.Text = "Comision"
        Me.comision.Width = 0
        '
        'ListViewDfactura
        '
        Me.ListViewDfactura.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {ColumnHeader24, Me.Productos, Me.cantidad, Me.Precio, Me.Monto, Me.Costo, Me.iva, Me.ivangrabado, Me.ivaexento, Me.comision})
        Me.ListViewDfactura.FullRowSelect = True
        Me.ListViewDfactura.GridLines = True
        Me.ListViewDfactura.Location = New System.Drawing.Point(1110, 353)
        Me.ListViewDfactura.MultiSelect = False
        Me.ListViewDfactura.Name = "ListViewDfactura"
        Me.ListViewDfactura.Size = New System.Drawing.Size(653, 166)
        Me.ListViewDfactura.TabIndex = 189
        Me.ListViewDfactura.UseCompatibleStateImageBehavior = False
        Me.ListViewDfactura.View = System.Windows.Forms.View.Details
        '
        'FrmFacturacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1033, 587)
        Me.ControlBox = False
        Me.Controls.Add(Me.gbProducto)
        Me.Controls.Add(Me.dgvFacturacion)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.gbmontos)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.txtporcentaje)
        Me.Controls.Add(Me.txtivaex)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.cbserie)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ListViewDfactura)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "FrmFacturacion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Nuevo Registro"
        Me.gbProducto.ResumeLayout(False)
        Me.gbProducto.PerformLayout()
        CType(Me.dgvFacturacion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.gbmontos.ResumeLayout(False)
        Me.gbmontos.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvCProduccion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
