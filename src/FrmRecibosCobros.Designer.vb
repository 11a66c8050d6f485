Partial Class FrmRecibosCobros
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRecibosCobros))
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpfecha = New System.Windows.Forms.DateTimePicker()
        Me.txtrecibo = New System.Windows.Forms.TextBox()
        Me.cbcliente = New System.Windows.Forms.ComboBox()
        Me.gbFactura = New System.Windows.Forms.GroupBox()
        Me.cbfacturas = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtmonto = New System.Windows.Forms.TextBox()
        Me.btnagregar = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtconcepto = New System.Windows.Forms.TextBox()
        Me.txtcaja = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtcajero = New System.Windows.Forms.TextBox()
        Me.ListViewcobros = New System.Windows.Forms.ListView()
        Me.Fecha = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Descripcion = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MPendiente = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Abono = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.RetDGI = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.RetALC = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Balance = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Estado = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TipoDoc = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.serie = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.RCTC = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnCobro = New System.Windows.Forms.Button()
        Me.txttotal = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtmontous = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtmontomn = New System.Windows.Forms.TextBox()
        Me.txtabonado = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtckus = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtnck = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btguardar = New System.Windows.Forms.Button()
        Me.btimprimir = New System.Windows.Forms.Button()
        Me.btsalir = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txttipor = New System.Windows.Forms.ComboBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTPendiente = New System.Windows.Forms.TextBox()
        Me.txtcliente = New System.Windows.Forms.TextBox()
        Me.BtnNS = New System.Windows.Forms.Button()
        Me.ListVFacturas = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.btncmodificar = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cbMoneda = New System.Windows.Forms.ComboBox()
        Me.cbestados = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtpagus = New System.Windows.Forms.TextBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtTC = New System.Windows.Forms.TextBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.txtvueltomn = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtvueltous = New System.Windows.Forms.TextBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.txtbanco = New System.Windows.Forms.ComboBox()
        Me.txtckmn = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.ckTC = New System.Windows.Forms.CheckBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtReciboTC = New System.Windows.Forms.TextBox()
        Me.lbEstado = New System.Windows.Forms.Label()
        Dim ColumnHeader1 As System.Windows.Forms.ColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Dim ColumnHeader3 As System.Windows.Forms.ColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.gbFactura.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'ColumnHeader1
        '
        ColumnHeader1.Text = "Registro"
        ColumnHeader1.Width = 71
        '
        'ColumnHeader3
        '
        ColumnHeader3.Text = "Registro"
        ColumnHeader3.Width = 80
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(1052, 87)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 17)
        Me.Label3.TabIndex = 110
        Me.Label3.Text = "Fecha:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(1060, 114)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 17)
        Me.Label1.TabIndex = 109
        Me.Label1.Text = "Recibo:"
        '
        'dtpfecha
        '
        Me.dtpfecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpfecha.Location = New System.Drawing.Point(1129, 87)
        Me.dtpfecha.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dtpfecha.Name = "dtpfecha"
        Me.dtpfecha.Size = New System.Drawing.Size(149, 22)
        Me.dtpfecha.TabIndex = 111
        '
        'txtrecibo
        '
        Me.txtrecibo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrecibo.Location = New System.Drawing.Point(1147, 114)
        Me.txtrecibo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtrecibo.Name = "txtrecibo"
        Me.txtrecibo.Size = New System.Drawing.Size(132, 34)
        Me.txtrecibo.TabIndex = 108
        Me.txtrecibo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbcliente
        '
        Me.cbcliente.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbcliente.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbcliente.FormattingEnabled = True
        Me.cbcliente.Location = New System.Drawing.Point(8, 28)
        Me.cbcliente.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbcliente.Name = "cbcliente"
        Me.cbcliente.Size = New System.Drawing.Size(468, 24)
        Me.cbcliente.TabIndex = 17
        '
        'gbFactura
        '
        Me.gbFactura.BackColor = System.Drawing.Color.Transparent
        Me.gbFactura.Controls.Add(Me.cbfacturas)
        Me.gbFactura.Controls.Add(Me.Label2)
        Me.gbFactura.Controls.Add(Me.txtmonto)
        Me.gbFactura.Controls.Add(Me.btnagregar)
        Me.gbFactura.Enabled = False
        Me.gbFactura.Location = New System.Drawing.Point(1308, 260)
        Me.gbFactura.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbFactura.Name = "gbFactura"
        Me.gbFactura.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbFactura.Size = New System.Drawing.Size(841, 94)
        Me.gbFactura.TabIndex = 113
        Me.gbFactura.TabStop = False
        Me.gbFactura.Text = "Detalle de Cobro"
        '
        'cbfacturas
        '
        Me.cbfacturas.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbfacturas.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbfacturas.FormattingEnabled = True
        Me.cbfacturas.Location = New System.Drawing.Point(21, 26)
        Me.cbfacturas.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbfacturas.Name = "cbfacturas"
        Me.cbfacturas.Size = New System.Drawing.Size(329, 24)
        Me.cbfacturas.TabIndex = 149
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(373, 26)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 17)
        Me.Label2.TabIndex = 148
        Me.Label2.Text = "MPendiente:"
        '
        'txtmonto
        '
        Me.txtmonto.Location = New System.Drawing.Point(471, 26)
        Me.txtmonto.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtmonto.Name = "txtmonto"
        Me.txtmonto.Size = New System.Drawing.Size(132, 22)
        Me.txtmonto.TabIndex = 147
        '
        'btnagregar
        '
        Me.btnagregar.Location = New System.Drawing.Point(489, 58)
        Me.btnagregar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnagregar.Name = "btnagregar"
        Me.btnagregar.Size = New System.Drawing.Size(116, 28)
        Me.btnagregar.TabIndex = 146
        Me.btnagregar.Text = "Agregar"
        Me.btnagregar.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.txtconcepto)
        Me.GroupBox3.Location = New System.Drawing.Point(279, 82)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox3.Size = New System.Drawing.Size(748, 68)
        Me.GroupBox3.TabIndex = 133
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Descripción"
        '
        'txtconcepto
        '
        Me.txtconcepto.Location = New System.Drawing.Point(19, 23)
        Me.txtconcepto.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtconcepto.Name = "txtconcepto"
        Me.txtconcepto.Size = New System.Drawing.Size(691, 22)
        Me.txtconcepto.TabIndex = 0
        '
        'txtcaja
        '
        Me.txtcaja.Enabled = False
        Me.txtcaja.Location = New System.Drawing.Point(92, 96)
        Me.txtcaja.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtcaja.Name = "txtcaja"
        Me.txtcaja.Size = New System.Drawing.Size(132, 22)
        Me.txtcaja.TabIndex = 134
        Me.txtcaja.Text = "1"
        Me.txtcaja.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(27, 90)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 17)
        Me.Label4.TabIndex = 135
        Me.Label4.Text = "Caja:"
        Me.Label4.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(251, 92)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 17)
        Me.Label5.TabIndex = 137
        Me.Label5.Text = "Cajero:"
        Me.Label5.Visible = False
        '
        'txtcajero
        '
        Me.txtcajero.Enabled = False
        Me.txtcajero.Location = New System.Drawing.Point(321, 91)
        Me.txtcajero.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtcajero.Name = "txtcajero"
        Me.txtcajero.Size = New System.Drawing.Size(183, 22)
        Me.txtcajero.TabIndex = 136
        Me.txtcajero.Text = "Empleado"
        Me.txtcajero.Visible = False
        '
        'ListViewcobros
        '
        Me.ListViewcobros.AllowDrop = True
        Me.ListViewcobros.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Fecha, ColumnHeader1, Me.Descripcion, Me.MPendiente, Me.Abono, Me.RetDGI, Me.RetALC, Me.Balance, Me.Estado, Me.TipoDoc, Me.serie, Me.RCTC})
        Me.ListViewcobros.FullRowSelect = True
        Me.ListViewcobros.GridLines = True
        Me.ListViewcobros.Location = New System.Drawing.Point(279, 159)
        Me.ListViewcobros.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ListViewcobros.MultiSelect = False
        Me.ListViewcobros.Name = "ListViewcobros"
        Me.ListViewcobros.Size = New System.Drawing.Size(1005, 203)
        Me.ListViewcobros.TabIndex = 141
        Me.ListViewcobros.UseCompatibleStateImageBehavior = False
        Me.ListViewcobros.View = System.Windows.Forms.View.Details
        '
        'Fecha
        '
        Me.Fecha.Text = "Fecha"
        '
        'Descripcion
        '
        Me.Descripcion.Text = "Descripción"
        Me.Descripcion.Width = 193
        '
        'MPendiente
        '
        Me.MPendiente.Text = "Saldo"
        Me.MPendiente.Width = 87
        '
        'Abono
        '
        Me.Abono.Text = "Cuota"
        Me.Abono.Width = 72
        '
        'RetDGI
        '
        Me.RetDGI.Text = "Ret DGI"
        '
        'RetALC
        '
        Me.RetALC.Text = "Ret ALC"
        '
        'Balance
        '
        Me.Balance.Text = "Balance"
        Me.Balance.Width = 73
        '
        'Estado
        '
        Me.Estado.Text = "Estado"
        Me.Estado.Width = 74
        '
        'TipoDoc
        '
        Me.TipoDoc.Text = "TipoDoc"
        Me.TipoDoc.Width = 0
        '
        'serie
        '
        Me.serie.Text = "serie"
        Me.serie.Width = 0
        '
        'RCTC
        '
        Me.RCTC.Text = "TC"
        Me.RCTC.Width = 80
        '
        'btnCobro
        '
        Me.btnCobro.Location = New System.Drawing.Point(516, 571)
        Me.btnCobro.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnCobro.Name = "btnCobro"
        Me.btnCobro.Size = New System.Drawing.Size(124, 60)
        Me.btnCobro.TabIndex = 144
        Me.btnCobro.Text = "Cobrar"
        Me.btnCobro.UseVisualStyleBackColor = True
        '
        'txttotal
        '
        Me.txttotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttotal.Location = New System.Drawing.Point(205, 20)
        Me.txttotal.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txttotal.Name = "txttotal"
        Me.txttotal.Size = New System.Drawing.Size(125, 29)
        Me.txttotal.TabIndex = 149
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.txtmontous)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtmontomn)
        Me.GroupBox2.Location = New System.Drawing.Point(279, 453)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(481, 89)
        Me.GroupBox2.TabIndex = 151
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Efectivos"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(247, 37)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 17)
        Me.Label8.TabIndex = 152
        Me.Label8.Text = "MontoUS:"
        '
        'txtmontous
        '
        Me.txtmontous.Location = New System.Drawing.Point(328, 37)
        Me.txtmontous.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtmontous.Name = "txtmontous"
        Me.txtmontous.Size = New System.Drawing.Size(140, 22)
        Me.txtmontous.TabIndex = 151
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(15, 36)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 17)
        Me.Label7.TabIndex = 150
        Me.Label7.Text = "MontoMN:"
        '
        'txtmontomn
        '
        Me.txtmontomn.Location = New System.Drawing.Point(92, 36)
        Me.txtmontomn.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtmontomn.Name = "txtmontomn"
        Me.txtmontomn.Size = New System.Drawing.Size(132, 22)
        Me.txtmontomn.TabIndex = 149
        '
        'txtabonado
        '
        Me.txtabonado.Enabled = False
        Me.txtabonado.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtabonado.Location = New System.Drawing.Point(312, 587)
        Me.txtabonado.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtabonado.Name = "txtabonado"
        Me.txtabonado.Size = New System.Drawing.Size(169, 37)
        Me.txtabonado.TabIndex = 162
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(300, 559)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(189, 31)
        Me.Label13.TabIndex = 161
        Me.Label13.Text = "TotalRecibido:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(309, 66)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(30, 17)
        Me.Label11.TabIndex = 160
        Me.Label11.Text = "U$:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(45, 66)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 17)
        Me.Label12.TabIndex = 158
        Me.Label12.Text = "C$:"
        '
        'txtckus
        '
        Me.txtckus.Location = New System.Drawing.Point(352, 64)
        Me.txtckus.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtckus.Name = "txtckus"
        Me.txtckus.Size = New System.Drawing.Size(132, 22)
        Me.txtckus.TabIndex = 157
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(315, 31)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(28, 17)
        Me.Label9.TabIndex = 156
        Me.Label9.Text = "N°:"
        '
        'txtnck
        '
        Me.txtnck.Location = New System.Drawing.Point(352, 28)
        Me.txtnck.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtnck.Name = "txtnck"
        Me.txtnck.Size = New System.Drawing.Size(132, 22)
        Me.txtnck.TabIndex = 155
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(45, 31)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 17)
        Me.Label10.TabIndex = 154
        Me.Label10.Text = "Entidad:"
        '
        'btguardar
        '
        Me.btguardar.BackgroundImage = CType(resources.GetObject("btguardar.BackgroundImage"), System.Drawing.Image)
        Me.btguardar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btguardar.Location = New System.Drawing.Point(7, 607)
        Me.btguardar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btguardar.Name = "btguardar"
        Me.btguardar.Size = New System.Drawing.Size(91, 84)
        Me.btguardar.TabIndex = 17
        Me.btguardar.UseVisualStyleBackColor = True
        '
        'btimprimir
        '
        Me.btimprimir.BackgroundImage = CType(resources.GetObject("btimprimir.BackgroundImage"), System.Drawing.Image)
        Me.btimprimir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btimprimir.Location = New System.Drawing.Point(96, 607)
        Me.btimprimir.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btimprimir.Name = "btimprimir"
        Me.btimprimir.Size = New System.Drawing.Size(91, 84)
        Me.btimprimir.TabIndex = 18
        Me.btimprimir.UseVisualStyleBackColor = True
        '
        'btsalir
        '
        Me.btsalir.BackgroundImage = CType(resources.GetObject("btsalir.BackgroundImage"), System.Drawing.Image)
        Me.btsalir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btsalir.Location = New System.Drawing.Point(185, 607)
        Me.btsalir.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btsalir.Name = "btsalir"
        Me.btsalir.Size = New System.Drawing.Size(91, 84)
        Me.btsalir.TabIndex = 19
        Me.btsalir.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(36, 44)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(45, 17)
        Me.Label14.TabIndex = 164
        Me.Label14.Text = "Tipo:"
        '
        'txttipor
        '
        Me.txttipor.FormattingEnabled = True
        Me.txttipor.Location = New System.Drawing.Point(92, 44)
        Me.txttipor.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txttipor.Name = "txttipor"
        Me.txttipor.Size = New System.Drawing.Size(241, 24)
        Me.txttipor.TabIndex = 165
        Me.txttipor.Text = "RECIBOS ORDENES"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.txtTPendiente)
        Me.GroupBox5.Controls.Add(Me.txtcliente)
        Me.GroupBox5.Controls.Add(Me.BtnNS)
        Me.GroupBox5.Controls.Add(Me.ListVFacturas)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.btsalir)
        Me.GroupBox5.Controls.Add(Me.btimprimir)
        Me.GroupBox5.Controls.Add(Me.btguardar)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Controls.Add(Me.btncmodificar)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(-7, -49)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox5.Size = New System.Drawing.Size(281, 764)
        Me.GroupBox5.TabIndex = 166
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Opciones"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 562)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(123, 17)
        Me.Label6.TabIndex = 184
        Me.Label6.Text = "TotalPendiente:"
        '
        'txtTPendiente
        '
        Me.txtTPendiente.Location = New System.Drawing.Point(161, 559)
        Me.txtTPendiente.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtTPendiente.Name = "txtTPendiente"
        Me.txtTPendiente.Size = New System.Drawing.Size(108, 23)
        Me.txtTPendiente.TabIndex = 185
        '
        'txtcliente
        '
        Me.txtcliente.Enabled = False
        Me.txtcliente.Location = New System.Drawing.Point(285, 55)
        Me.txtcliente.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtcliente.Name = "txtcliente"
        Me.txtcliente.Size = New System.Drawing.Size(80, 23)
        Me.txtcliente.TabIndex = 19
        '
        'BtnNS
        '
        Me.BtnNS.BackgroundImage = CType(resources.GetObject("BtnNS.BackgroundImage"), System.Drawing.Image)
        Me.BtnNS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnNS.Location = New System.Drawing.Point(229, 71)
        Me.BtnNS.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BtnNS.Name = "BtnNS"
        Me.BtnNS.Size = New System.Drawing.Size(41, 37)
        Me.BtnNS.TabIndex = 182
        Me.BtnNS.UseVisualStyleBackColor = True
        '
        'ListVFacturas
        '
        Me.ListVFacturas.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {ColumnHeader3, Me.ColumnHeader2})
        Me.ListVFacturas.FullRowSelect = True
        Me.ListVFacturas.GridLines = True
        Me.ListVFacturas.Location = New System.Drawing.Point(13, 73)
        Me.ListVFacturas.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ListVFacturas.MultiSelect = False
        Me.ListVFacturas.Name = "ListVFacturas"
        Me.ListVFacturas.Size = New System.Drawing.Size(259, 475)
        Me.ListVFacturas.TabIndex = 181
        Me.ListVFacturas.UseCompatibleStateImageBehavior = False
        Me.ListVFacturas.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Monto"
        Me.ColumnHeader2.Width = 110
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(200, 725)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(64, 17)
        Me.Label15.TabIndex = 41
        Me.Label15.Text = "Cancelar"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(335, 608)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(52, 17)
        Me.Label20.TabIndex = 40
        Me.Label20.Text = "Buscar"
        Me.Label20.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(111, 725)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(57, 17)
        Me.Label16.TabIndex = 37
        Me.Label16.Text = "Imprimir"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(21, 725)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(61, 17)
        Me.Label17.TabIndex = 36
        Me.Label17.Text = "Guardar"
        '
        'btncmodificar
        '
        Me.btncmodificar.BackgroundImage = CType(resources.GetObject("btncmodificar.BackgroundImage"), System.Drawing.Image)
        Me.btncmodificar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btncmodificar.Location = New System.Drawing.Point(297, 511)
        Me.btncmodificar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btncmodificar.Name = "btncmodificar"
        Me.btncmodificar.Size = New System.Drawing.Size(91, 84)
        Me.btncmodificar.TabIndex = 20
        Me.btncmodificar.UseVisualStyleBackColor = True
        Me.btncmodificar.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.cbMoneda)
        Me.GroupBox1.Controls.Add(Me.cbestados)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtcajero)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtcaja)
        Me.GroupBox1.Controls.Add(Me.txttipor)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Location = New System.Drawing.Point(943, 5)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(349, 79)
        Me.GroupBox1.TabIndex = 167
        Me.GroupBox1.TabStop = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(9, 11)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(70, 17)
        Me.Label26.TabIndex = 169
        Me.Label26.Text = "Moneda:"
        '
        'cbMoneda
        '
        Me.cbMoneda.FormattingEnabled = True
        Me.cbMoneda.Items.AddRange(New Object() {"C$", "U$"})
        Me.cbMoneda.Location = New System.Drawing.Point(87, 11)
        Me.cbMoneda.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbMoneda.Name = "cbMoneda"
        Me.cbMoneda.Size = New System.Drawing.Size(63, 24)
        Me.cbMoneda.TabIndex = 168
        Me.cbMoneda.Text = "C$"
        '
        'cbestados
        '
        Me.cbestados.FormattingEnabled = True
        Me.cbestados.Items.AddRange(New Object() {"ACTIVO", "ANULADO"})
        Me.cbestados.Location = New System.Drawing.Point(228, 11)
        Me.cbestados.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbestados.Name = "cbestados"
        Me.cbestados.Size = New System.Drawing.Size(103, 24)
        Me.cbestados.TabIndex = 167
        Me.cbestados.Text = "ACTIVO"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(159, 12)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(63, 17)
        Me.Label18.TabIndex = 166
        Me.Label18.Text = "Estado:"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.Label21)
        Me.GroupBox6.Controls.Add(Me.txttotal)
        Me.GroupBox6.Location = New System.Drawing.Point(279, 380)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox6.Size = New System.Drawing.Size(345, 65)
        Me.GroupBox6.TabIndex = 169
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Monto a Cancelar  C$"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(93, 20)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(96, 24)
        Me.Label21.TabIndex = 10
        Me.Label21.Text = "Monto C$:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(356, 17)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(96, 24)
        Me.Label19.TabIndex = 12
        Me.Label19.Text = "Monto U$:"
        '
        'txtpagus
        '
        Me.txtpagus.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpagus.Location = New System.Drawing.Point(468, 20)
        Me.txtpagus.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtpagus.Name = "txtpagus"
        Me.txtpagus.Size = New System.Drawing.Size(132, 29)
        Me.txtpagus.TabIndex = 11
        Me.txtpagus.Text = "0"
        Me.txtpagus.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox7.Controls.Add(Me.Label19)
        Me.GroupBox7.Controls.Add(Me.Label22)
        Me.GroupBox7.Controls.Add(Me.txtpagus)
        Me.GroupBox7.Controls.Add(Me.txtTC)
        Me.GroupBox7.Location = New System.Drawing.Point(645, 380)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox7.Size = New System.Drawing.Size(640, 65)
        Me.GroupBox7.TabIndex = 170
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Monto a Cancelar USD $"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(133, 20)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(45, 24)
        Me.Label22.TabIndex = 10
        Me.Label22.Text = "T/C:"
        '
        'txtTC
        '
        Me.txtTC.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTC.Location = New System.Drawing.Point(189, 20)
        Me.txtTC.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtTC.Name = "txtTC"
        Me.txtTC.Size = New System.Drawing.Size(108, 29)
        Me.txtTC.TabIndex = 149
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox8.Controls.Add(Me.txtvueltomn)
        Me.GroupBox8.Controls.Add(Me.Label24)
        Me.GroupBox8.Controls.Add(Me.Label25)
        Me.GroupBox8.Controls.Add(Me.txtvueltous)
        Me.GroupBox8.Location = New System.Drawing.Point(675, 553)
        Me.GroupBox8.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox8.Size = New System.Drawing.Size(611, 82)
        Me.GroupBox8.TabIndex = 171
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Vuelto"
        '
        'txtvueltomn
        '
        Me.txtvueltomn.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtvueltomn.Location = New System.Drawing.Point(159, 22)
        Me.txtvueltomn.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtvueltomn.Name = "txtvueltomn"
        Me.txtvueltomn.Size = New System.Drawing.Size(155, 37)
        Me.txtvueltomn.TabIndex = 4
        Me.txtvueltomn.Text = "0"
        Me.txtvueltomn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(12, 26)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(141, 31)
        Me.Label24.TabIndex = 5
        Me.Label24.Text = "Vuelto C$:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(311, 27)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(141, 31)
        Me.Label25.TabIndex = 5
        Me.Label25.Text = "Vuelto U$:"
        '
        'txtvueltous
        '
        Me.txtvueltous.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtvueltous.Location = New System.Drawing.Point(461, 21)
        Me.txtvueltous.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtvueltous.Name = "txtvueltous"
        Me.txtvueltous.Size = New System.Drawing.Size(140, 37)
        Me.txtvueltous.TabIndex = 4
        Me.txtvueltous.Text = "0"
        Me.txtvueltous.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox9.Controls.Add(Me.txtbanco)
        Me.GroupBox9.Controls.Add(Me.Label11)
        Me.GroupBox9.Controls.Add(Me.Label10)
        Me.GroupBox9.Controls.Add(Me.txtckmn)
        Me.GroupBox9.Controls.Add(Me.Label12)
        Me.GroupBox9.Controls.Add(Me.txtnck)
        Me.GroupBox9.Controls.Add(Me.txtckus)
        Me.GroupBox9.Controls.Add(Me.Label9)
        Me.GroupBox9.Location = New System.Drawing.Point(772, 453)
        Me.GroupBox9.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox9.Size = New System.Drawing.Size(513, 92)
        Me.GroupBox9.TabIndex = 173
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Cheque o Transferencias"
        '
        'txtbanco
        '
        Me.txtbanco.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtbanco.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.txtbanco.FormattingEnabled = True
        Me.txtbanco.Items.AddRange(New Object() {"BAC", "BDF", "BCN", "CITI", "BANPRO", "TARJETA", "FICOHSA", "PROCREDIT", "BANCENTRO", "TRANSFERENCIA"})
        Me.txtbanco.Location = New System.Drawing.Point(123, 28)
        Me.txtbanco.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtbanco.Name = "txtbanco"
        Me.txtbanco.Size = New System.Drawing.Size(152, 24)
        Me.txtbanco.TabIndex = 154
        '
        'txtckmn
        '
        Me.txtckmn.Location = New System.Drawing.Point(123, 63)
        Me.txtckmn.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtckmn.Name = "txtckmn"
        Me.txtckmn.Size = New System.Drawing.Size(152, 22)
        Me.txtckmn.TabIndex = 156
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ckTC)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.txtReciboTC)
        Me.GroupBox4.Controls.Add(Me.cbcliente)
        Me.GroupBox4.Location = New System.Drawing.Point(283, 5)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox4.Size = New System.Drawing.Size(652, 79)
        Me.GroupBox4.TabIndex = 184
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Cliente"
        '
        'ckTC
        '
        Me.ckTC.AutoSize = True
        Me.ckTC.Location = New System.Drawing.Point(488, 38)
        Me.ckTC.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ckTC.Name = "ckTC"
        Me.ckTC.Size = New System.Drawing.Size(18, 17)
        Me.ckTC.TabIndex = 154
        Me.ckTC.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(503, 12)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(38, 17)
        Me.Label23.TabIndex = 153
        Me.Label23.Text = "T/C:"
        '
        'txtReciboTC
        '
        Me.txtReciboTC.Location = New System.Drawing.Point(509, 32)
        Me.txtReciboTC.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtReciboTC.Name = "txtReciboTC"
        Me.txtReciboTC.Size = New System.Drawing.Size(132, 22)
        Me.txtReciboTC.TabIndex = 152
        '
        'lbEstado
        '
        Me.lbEstado.AutoSize = True
        Me.lbEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEstado.Location = New System.Drawing.Point(665, 298)
        Me.lbEstado.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbEstado.Name = "lbEstado"
        Me.lbEstado.Size = New System.Drawing.Size(203, 52)
        Me.lbEstado.TabIndex = 185
        Me.lbEstado.Text = "ESTADO"
        Me.lbEstado.Visible = False
        '
        'FrmRecibosCobros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1299, 645)
        Me.Controls.Add(Me.lbEstado)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.txtabonado)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ListViewcobros)
        Me.Controls.Add(Me.btnCobro)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtpfecha)
        Me.Controls.Add(Me.txtrecibo)
        Me.Controls.Add(Me.gbFactura)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.Name = "FrmRecibosCobros"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Recibos de Cobros"
        Me.gbFactura.ResumeLayout(False)
        Me.gbFactura.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
