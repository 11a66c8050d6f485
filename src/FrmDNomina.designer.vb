Partial Class FrmDNomina
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim ColumnHeader14 As System.Windows.Forms.ColumnHeader
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDNomina))
        Me.btsalir = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtHETHoras = New System.Windows.Forms.TextBox()
        Me.txtHEHoras = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtHETMonto = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnAHE = New System.Windows.Forms.Button()
        Me.txtHEDevengado = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.dtpHEFecha = New System.Windows.Forms.DateTimePicker()
        Me.ListViewHE = New System.Windows.Forms.ListView()
        Me.HFecha = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.HTrabajadas = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.HDevengado = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.HCE = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.HCodNomina = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.cbEmpleado = New System.Windows.Forms.ComboBox()
        Me.txtcodempleado = New System.Windows.Forms.TextBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.txtVTMonto = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnAV = New System.Windows.Forms.Button()
        Me.txtVMonto = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.dtpVFecha = New System.Windows.Forms.DateTimePicker()
        Me.ListViewV = New System.Windows.Forms.ListView()
        Me.VFecha = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.VMonto = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.VCE = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.VCodNomina = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.btncrear = New System.Windows.Forms.Button()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.txtHEDevengado2 = New System.Windows.Forms.TextBox()
        Me.txt2INSS = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtsubsidioT = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtHNALaboradas2 = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtHETNLMonto = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtHNALaboradas = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtHNLaboradas = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtGPP = New System.Windows.Forms.TextBox()
        Me.ckbAguinaldo = New System.Windows.Forms.CheckBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtHLaboradas = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtsubsidio = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtcomision = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtsdevengado = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtdlaborado = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtsalariob = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtNota = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.txtTDevengado = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.txtOI = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtOtros = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.ListViewOI = New System.Windows.Forms.ListView()
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.btnOI = New System.Windows.Forms.Button()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.dtpOIFecha = New System.Windows.Forms.DateTimePicker()
        Me.txtOIMonto = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.txtFTMonto = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnAF = New System.Windows.Forms.Button()
        Me.txtFMonto = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.dtpFFecha = New System.Windows.Forms.DateTimePicker()
        Me.ListViewF = New System.Windows.Forms.ListView()
        Me.FFecha = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.FMonto = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.FCE = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.FCodNomina = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.txtASC = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtPTMonto = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.ListViewP = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.btnP = New System.Windows.Forms.Button()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.dtpPFecha = New System.Windows.Forms.DateTimePicker()
        Me.txtPMonto = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.cbTipoAb = New System.Windows.Forms.ComboBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txtAbC = New System.Windows.Forms.TextBox()
        Me.txtAbTMonto = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.ListViewAb = New System.Windows.Forms.ListView()
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.btnAb = New System.Windows.Forms.Button()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.dtpAbFecha = New System.Windows.Forms.DateTimePicker()
        Me.txtAbMonto = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtATMonto = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ListViewA = New System.Windows.Forms.ListView()
        Me.Fech = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.Monto = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.PACE = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.PACodNomina = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.btnA = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.dtpAFecha = New System.Windows.Forms.DateTimePicker()
        Me.txtAMonto = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.txtINSS2 = New System.Windows.Forms.TextBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtSAnterior = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtIR30 = New System.Windows.Forms.TextBox()
        Me.txtIR25 = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtIR20 = New System.Windows.Forms.TextBox()
        Me.txtIR15 = New System.Windows.Forms.TextBox()
        Me.txtIR10 = New System.Windows.Forms.TextBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.CKINSS = New System.Windows.Forms.CheckBox()
        Me.txtINSS = New System.Windows.Forms.TextBox()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtinatec = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtInssP = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtGAguinaldo = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtVAP = New System.Windows.Forms.TextBox()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtSubCuenta = New System.Windows.Forms.TextBox()
        Me.txtcodscuenta = New System.Windows.Forms.TextBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cbcuenta = New System.Windows.Forms.ComboBox()
        Me.txtcodcuenta = New System.Windows.Forms.TextBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cbgrupo = New System.Windows.Forms.ComboBox()
        Me.txtcodgrupo = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtPeriodo = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtNCobrar = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtcodnomina = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.dtpPFFin = New System.Windows.Forms.DateTimePicker()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.dtpPFInicio = New System.Windows.Forms.DateTimePicker()
        Me.btimprimir = New System.Windows.Forms.Button()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.ListViewE = New System.Windows.Forms.ListView()
        Me.Empleado = New System.Windows.Forms.ColumnHeader()
        ColumnHeader14 = New System.Windows.Forms.ColumnHeader()
        Me.TabPage2.SuspendLayout
        Me.GroupBox2.SuspendLayout
        Me.GroupBox13.SuspendLayout
        Me.TabPage4.SuspendLayout
        Me.GroupBox7.SuspendLayout
        Me.GroupBox10.SuspendLayout
        Me.TabPage1.SuspendLayout
        Me.TabControl1.SuspendLayout
        Me.TabPage11.SuspendLayout
        Me.GroupBox19.SuspendLayout
        Me.TabPage3.SuspendLayout
        Me.GroupBox8.SuspendLayout
        Me.TabPage9.SuspendLayout
        Me.GroupBox17.SuspendLayout
        Me.TabPage10.SuspendLayout
        Me.GroupBox18.SuspendLayout
        Me.TabPage5.SuspendLayout
        Me.GroupBox1.SuspendLayout
        Me.TabPage6.SuspendLayout
        Me.GroupBox15.SuspendLayout
        Me.GroupBox14.SuspendLayout
        Me.TabPage7.SuspendLayout
        Me.GroupBox5.SuspendLayout
        Me.GroupBox4.SuspendLayout
        Me.GroupBox3.SuspendLayout
        Me.TabPage8.SuspendLayout
        Me.GroupBox12.SuspendLayout
        Me.GroupBox11.SuspendLayout
        Me.GroupBox9.SuspendLayout
        Me.GroupBox6.SuspendLayout
        Me.GroupBox16.SuspendLayout
        Me.SuspendLayout
        '
        'ColumnHeader14
        '
        ColumnHeader14.Text = "Cod"
        ColumnHeader14.Width = 49
        '
        'btsalir
        '
        Me.btsalir.BackgroundImage = CType(resources.GetObject("btsalir.BackgroundImage"),System.Drawing.Image)
        Me.btsalir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btsalir.Location = New System.Drawing.Point(172, 348)
        Me.btsalir.Name = "btsalir"
        Me.btsalir.Size = New System.Drawing.Size(75, 56)
        Me.btsalir.TabIndex = 62
        Me.btsalir.UseVisualStyleBackColor = true
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(583, 249)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Horas Extra"
        Me.TabPage2.UseVisualStyleBackColor = true
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtHETHoras)
        Me.GroupBox2.Controls.Add(Me.txtHEHoras)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.txtHETMonto)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.btnAHE)
        Me.GroupBox2.Controls.Add(Me.txtHEDevengado)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.dtpHEFecha)
        Me.GroupBox2.Controls.Add(Me.ListViewHE)
        Me.GroupBox2.Location = New System.Drawing.Point(11, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(518, 228)
        Me.GroupBox2.TabIndex = 55
        Me.GroupBox2.TabStop = false
        '
        'txtHETHoras
        '
        Me.txtHETHoras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtHETHoras.Location = New System.Drawing.Point(249, 169)
        Me.txtHETHoras.Name = "txtHETHoras"
        Me.txtHETHoras.Size = New System.Drawing.Size(83, 20)
        Me.txtHETHoras.TabIndex = 57
        Me.txtHETHoras.Text = "0"
        Me.txtHETHoras.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHEHoras
        '
        Me.txtHEHoras.Location = New System.Drawing.Point(84, 58)
        Me.txtHEHoras.Name = "txtHEHoras"
        Me.txtHEHoras.Size = New System.Drawing.Size(83, 20)
        Me.txtHEHoras.TabIndex = 58
        '
        'Label25
        '
        Me.Label25.AutoSize = true
        Me.Label25.Location = New System.Drawing.Point(18, 55)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(38, 13)
        Me.Label25.TabIndex = 57
        Me.Label25.Text = "Horas:"
        '
        'txtHETMonto
        '
        Me.txtHETMonto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtHETMonto.Location = New System.Drawing.Point(338, 169)
        Me.txtHETMonto.Name = "txtHETMonto"
        Me.txtHETMonto.Size = New System.Drawing.Size(83, 20)
        Me.txtHETMonto.TabIndex = 56
        Me.txtHETMonto.Text = "0"
        Me.txtHETMonto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = true
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label10.Location = New System.Drawing.Point(142, 172)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 13)
        Me.Label10.TabIndex = 55
        Me.Label10.Text = "Totales:"
        '
        'btnAHE
        '
        Me.btnAHE.Location = New System.Drawing.Point(91, 123)
        Me.btnAHE.Name = "btnAHE"
        Me.btnAHE.Size = New System.Drawing.Size(76, 24)
        Me.btnAHE.TabIndex = 60
        Me.btnAHE.Text = "Agregar"
        Me.btnAHE.UseVisualStyleBackColor = true
        '
        'txtHEDevengado
        '
        Me.txtHEDevengado.Location = New System.Drawing.Point(86, 89)
        Me.txtHEDevengado.Name = "txtHEDevengado"
        Me.txtHEDevengado.Size = New System.Drawing.Size(83, 20)
        Me.txtHEDevengado.TabIndex = 59
        '
        'Label11
        '
        Me.Label11.AutoSize = true
        Me.Label11.Location = New System.Drawing.Point(19, 86)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 13)
        Me.Label11.TabIndex = 52
        Me.Label11.Text = "Pago/Hr:"
        '
        'Label16
        '
        Me.Label16.AutoSize = true
        Me.Label16.Location = New System.Drawing.Point(18, 26)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(40, 13)
        Me.Label16.TabIndex = 51
        Me.Label16.Text = "Fecha:"
        '
        'dtpHEFecha
        '
        Me.dtpHEFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpHEFecha.Location = New System.Drawing.Point(84, 28)
        Me.dtpHEFecha.Name = "dtpHEFecha"
        Me.dtpHEFecha.Size = New System.Drawing.Size(85, 20)
        Me.dtpHEFecha.TabIndex = 50
        '
        'ListViewHE
        '
        Me.ListViewHE.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.HFecha, Me.HTrabajadas, Me.HDevengado, Me.HCE, Me.HCodNomina})
        Me.ListViewHE.FullRowSelect = true
        Me.ListViewHE.GridLines = true
        Me.ListViewHE.Location = New System.Drawing.Point(199, 23)
        Me.ListViewHE.MultiSelect = false
        Me.ListViewHE.Name = "ListViewHE"
        Me.ListViewHE.Size = New System.Drawing.Size(219, 140)
        Me.ListViewHE.TabIndex = 49
        Me.ListViewHE.UseCompatibleStateImageBehavior = false
        Me.ListViewHE.View = System.Windows.Forms.View.Details
        '
        'HFecha
        '
        Me.HFecha.Text = "Fecha"
        Me.HFecha.Width = 64
        '
        'HTrabajadas
        '
        Me.HTrabajadas.Text = "Horas"
        Me.HTrabajadas.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.HTrabajadas.Width = 61
        '
        'HDevengado
        '
        Me.HDevengado.Text = "Devengado"
        Me.HDevengado.Width = 87
        '
        'HCE
        '
        Me.HCE.Text = "CE"
        Me.HCE.Width = 0
        '
        'HCodNomina
        '
        Me.HCodNomina.Text = "CodNomina"
        Me.HCodNomina.Width = 0
        '
        'GroupBox13
        '
        Me.GroupBox13.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox13.Controls.Add(Me.cbEmpleado)
        Me.GroupBox13.Controls.Add(Me.txtcodempleado)
        Me.GroupBox13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupBox13.Location = New System.Drawing.Point(245, 12)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(536, 44)
        Me.GroupBox13.TabIndex = 61
        Me.GroupBox13.TabStop = false
        Me.GroupBox13.Text = "Empleado"
        '
        'cbEmpleado
        '
        Me.cbEmpleado.Enabled = false
        Me.cbEmpleado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cbEmpleado.FormattingEnabled = true
        Me.cbEmpleado.Location = New System.Drawing.Point(121, 15)
        Me.cbEmpleado.Name = "cbEmpleado"
        Me.cbEmpleado.Size = New System.Drawing.Size(401, 24)
        Me.cbEmpleado.TabIndex = 1
        '
        'txtcodempleado
        '
        Me.txtcodempleado.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtcodempleado.Location = New System.Drawing.Point(15, 12)
        Me.txtcodempleado.Name = "txtcodempleado"
        Me.txtcodempleado.Size = New System.Drawing.Size(100, 29)
        Me.txtcodempleado.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox7)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(583, 249)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Vacaciones"
        Me.TabPage4.UseVisualStyleBackColor = true
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.txtVTMonto)
        Me.GroupBox7.Controls.Add(Me.Label1)
        Me.GroupBox7.Controls.Add(Me.btnAV)
        Me.GroupBox7.Controls.Add(Me.txtVMonto)
        Me.GroupBox7.Controls.Add(Me.Label12)
        Me.GroupBox7.Controls.Add(Me.Label22)
        Me.GroupBox7.Controls.Add(Me.dtpVFecha)
        Me.GroupBox7.Controls.Add(Me.ListViewV)
        Me.GroupBox7.Location = New System.Drawing.Point(11, 8)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(501, 202)
        Me.GroupBox7.TabIndex = 58
        Me.GroupBox7.TabStop = false
        '
        'txtVTMonto
        '
        Me.txtVTMonto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtVTMonto.Location = New System.Drawing.Point(350, 159)
        Me.txtVTMonto.Name = "txtVTMonto"
        Me.txtVTMonto.Size = New System.Drawing.Size(83, 20)
        Me.txtVTMonto.TabIndex = 48
        Me.txtVTMonto.Text = "0"
        Me.txtVTMonto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.Location = New System.Drawing.Point(347, 141)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 13)
        Me.Label1.TabIndex = 47
        Me.Label1.Text = "Total Monto:"
        '
        'btnAV
        '
        Me.btnAV.Location = New System.Drawing.Point(65, 82)
        Me.btnAV.Name = "btnAV"
        Me.btnAV.Size = New System.Drawing.Size(76, 24)
        Me.btnAV.TabIndex = 46
        Me.btnAV.Text = "Agregar"
        Me.btnAV.UseVisualStyleBackColor = true
        '
        'txtVMonto
        '
        Me.txtVMonto.Location = New System.Drawing.Point(57, 55)
        Me.txtVMonto.Name = "txtVMonto"
        Me.txtVMonto.Size = New System.Drawing.Size(83, 20)
        Me.txtVMonto.TabIndex = 41
        '
        'Label12
        '
        Me.Label12.AutoSize = true
        Me.Label12.Location = New System.Drawing.Point(11, 55)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 13)
        Me.Label12.TabIndex = 40
        Me.Label12.Text = "Monto:"
        '
        'Label22
        '
        Me.Label22.AutoSize = true
        Me.Label22.Location = New System.Drawing.Point(13, 20)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(40, 13)
        Me.Label22.TabIndex = 37
        Me.Label22.Text = "Fecha:"
        '
        'dtpVFecha
        '
        Me.dtpVFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpVFecha.Location = New System.Drawing.Point(55, 19)
        Me.dtpVFecha.Name = "dtpVFecha"
        Me.dtpVFecha.Size = New System.Drawing.Size(85, 20)
        Me.dtpVFecha.TabIndex = 36
        '
        'ListViewV
        '
        Me.ListViewV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.VFecha, Me.VMonto, Me.VCE, Me.VCodNomina})
        Me.ListViewV.FullRowSelect = true
        Me.ListViewV.GridLines = true
        Me.ListViewV.Location = New System.Drawing.Point(171, 16)
        Me.ListViewV.MultiSelect = false
        Me.ListViewV.Name = "ListViewV"
        Me.ListViewV.Size = New System.Drawing.Size(170, 170)
        Me.ListViewV.TabIndex = 31
        Me.ListViewV.UseCompatibleStateImageBehavior = false
        Me.ListViewV.View = System.Windows.Forms.View.Details
        '
        'VFecha
        '
        Me.VFecha.Text = "Fecha"
        Me.VFecha.Width = 64
        '
        'VMonto
        '
        Me.VMonto.Text = "Monto"
        Me.VMonto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.VMonto.Width = 94
        '
        'VCE
        '
        Me.VCE.Text = "CE"
        Me.VCE.Width = 0
        '
        'VCodNomina
        '
        Me.VCodNomina.Text = "CodNomina"
        Me.VCodNomina.Width = 0
        '
        'btncrear
        '
        Me.btncrear.BackgroundImage = CType(resources.GetObject("btncrear.BackgroundImage"),System.Drawing.Image)
        Me.btncrear.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btncrear.Location = New System.Drawing.Point(24, 348)
        Me.btncrear.Name = "btncrear"
        Me.btncrear.Size = New System.Drawing.Size(75, 56)
        Me.btncrear.TabIndex = 63
        Me.btncrear.UseVisualStyleBackColor = true
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.txtHEDevengado2)
        Me.GroupBox10.Controls.Add(Me.txt2INSS)
        Me.GroupBox10.Controls.Add(Me.Label54)
        Me.GroupBox10.Controls.Add(Me.Label53)
        Me.GroupBox10.Controls.Add(Me.txtsubsidioT)
        Me.GroupBox10.Controls.Add(Me.Label52)
        Me.GroupBox10.Controls.Add(Me.txtHNALaboradas2)
        Me.GroupBox10.Controls.Add(Me.Label51)
        Me.GroupBox10.Controls.Add(Me.txtHETNLMonto)
        Me.GroupBox10.Controls.Add(Me.Label49)
        Me.GroupBox10.Controls.Add(Me.txtHNALaboradas)
        Me.GroupBox10.Controls.Add(Me.Label48)
        Me.GroupBox10.Controls.Add(Me.txtHNLaboradas)
        Me.GroupBox10.Controls.Add(Me.Label47)
        Me.GroupBox10.Controls.Add(Me.txtGPP)
        Me.GroupBox10.Controls.Add(Me.ckbAguinaldo)
        Me.GroupBox10.Controls.Add(Me.Label46)
        Me.GroupBox10.Controls.Add(Me.txtHLaboradas)
        Me.GroupBox10.Controls.Add(Me.Label45)
        Me.GroupBox10.Controls.Add(Me.txtsubsidio)
        Me.GroupBox10.Controls.Add(Me.Label37)
        Me.GroupBox10.Controls.Add(Me.txtcomision)
        Me.GroupBox10.Controls.Add(Me.Label29)
        Me.GroupBox10.Controls.Add(Me.Label26)
        Me.GroupBox10.Controls.Add(Me.txtsdevengado)
        Me.GroupBox10.Controls.Add(Me.Label2)
        Me.GroupBox10.Controls.Add(Me.txtdlaborado)
        Me.GroupBox10.Controls.Add(Me.Label5)
        Me.GroupBox10.Controls.Add(Me.txtsalariob)
        Me.GroupBox10.Controls.Add(Me.Label8)
        Me.GroupBox10.Location = New System.Drawing.Point(15, 6)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(528, 214)
        Me.GroupBox10.TabIndex = 53
        Me.GroupBox10.TabStop = false
        '
        'txtHEDevengado2
        '
        Me.txtHEDevengado2.Location = New System.Drawing.Point(280, 217)
        Me.txtHEDevengado2.Name = "txtHEDevengado2"
        Me.txtHEDevengado2.Size = New System.Drawing.Size(97, 20)
        Me.txtHEDevengado2.TabIndex = 83
        Me.txtHEDevengado2.Text = "0"
        Me.txtHEDevengado2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt2INSS
        '
        Me.txt2INSS.Location = New System.Drawing.Point(393, 215)
        Me.txt2INSS.Name = "txt2INSS"
        Me.txt2INSS.Size = New System.Drawing.Size(97, 20)
        Me.txt2INSS.TabIndex = 82
        Me.txt2INSS.Text = "0"
        Me.txt2INSS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label54
        '
        Me.Label54.AutoSize = true
        Me.Label54.Location = New System.Drawing.Point(291, 88)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(58, 13)
        Me.Label54.TabIndex = 63
        Me.Label54.Text = "Transporte"
        '
        'Label53
        '
        Me.Label53.AutoSize = true
        Me.Label53.Location = New System.Drawing.Point(290, 58)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(57, 13)
        Me.Label53.TabIndex = 62
        Me.Label53.Text = "Alimenticio"
        '
        'txtsubsidioT
        '
        Me.txtsubsidioT.Location = New System.Drawing.Point(373, 78)
        Me.txtsubsidioT.Name = "txtsubsidioT"
        Me.txtsubsidioT.Size = New System.Drawing.Size(117, 20)
        Me.txtsubsidioT.TabIndex = 61
        Me.txtsubsidioT.Text = "0"
        Me.txtsubsidioT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label52
        '
        Me.Label52.AutoSize = true
        Me.Label52.Location = New System.Drawing.Point(290, 75)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(35, 13)
        Me.Label52.TabIndex = 60
        Me.Label52.Text = "Bono:"
        '
        'txtHNALaboradas2
        '
        Me.txtHNALaboradas2.Location = New System.Drawing.Point(428, 105)
        Me.txtHNALaboradas2.Name = "txtHNALaboradas2"
        Me.txtHNALaboradas2.Size = New System.Drawing.Size(61, 20)
        Me.txtHNALaboradas2.TabIndex = 59
        Me.txtHNALaboradas2.Text = "0"
        Me.txtHNALaboradas2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label51
        '
        Me.Label51.AutoSize = true
        Me.Label51.Location = New System.Drawing.Point(293, 140)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(84, 13)
        Me.Label51.TabIndex = 58
        Me.Label51.Text = "H.N.L Deducido"
        '
        'txtHETNLMonto
        '
        Me.txtHETNLMonto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtHETNLMonto.Location = New System.Drawing.Point(406, 140)
        Me.txtHETNLMonto.Name = "txtHETNLMonto"
        Me.txtHETNLMonto.Size = New System.Drawing.Size(83, 20)
        Me.txtHETNLMonto.TabIndex = 57
        Me.txtHETNLMonto.Text = "0"
        Me.txtHETNLMonto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label49
        '
        Me.Label49.AutoSize = true
        Me.Label49.Location = New System.Drawing.Point(333, 118)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(65, 13)
        Me.Label49.TabIndex = 47
        Me.Label49.Text = "Acumuladas"
        '
        'txtHNALaboradas
        '
        Me.txtHNALaboradas.Location = New System.Drawing.Point(523, 185)
        Me.txtHNALaboradas.Name = "txtHNALaboradas"
        Me.txtHNALaboradas.Size = New System.Drawing.Size(61, 20)
        Me.txtHNALaboradas.TabIndex = 46
        Me.txtHNALaboradas.Text = "0"
        Me.txtHNALaboradas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label48
        '
        Me.Label48.AutoSize = true
        Me.Label48.Location = New System.Drawing.Point(293, 105)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(108, 13)
        Me.Label48.TabIndex = 45
        Me.Label48.Text = "Horas No Laboradas:"
        '
        'txtHNLaboradas
        '
        Me.txtHNLaboradas.Location = New System.Drawing.Point(161, 109)
        Me.txtHNLaboradas.Name = "txtHNLaboradas"
        Me.txtHNLaboradas.Size = New System.Drawing.Size(61, 20)
        Me.txtHNLaboradas.TabIndex = 44
        Me.txtHNLaboradas.Text = "0"
        Me.txtHNLaboradas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label47
        '
        Me.Label47.AutoSize = true
        Me.Label47.Location = New System.Drawing.Point(22, 109)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(108, 13)
        Me.Label47.TabIndex = 43
        Me.Label47.Text = "Horas No Laboradas:"
        '
        'txtGPP
        '
        Me.txtGPP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtGPP.Location = New System.Drawing.Point(104, 171)
        Me.txtGPP.Name = "txtGPP"
        Me.txtGPP.Size = New System.Drawing.Size(117, 22)
        Me.txtGPP.TabIndex = 42
        '
        'ckbAguinaldo
        '
        Me.ckbAguinaldo.AutoSize = true
        Me.ckbAguinaldo.Location = New System.Drawing.Point(227, 176)
        Me.ckbAguinaldo.Name = "ckbAguinaldo"
        Me.ckbAguinaldo.Size = New System.Drawing.Size(15, 14)
        Me.ckbAguinaldo.TabIndex = 41
        Me.ckbAguinaldo.UseVisualStyleBackColor = true
        '
        'Label46
        '
        Me.Label46.AutoSize = true
        Me.Label46.Location = New System.Drawing.Point(22, 171)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(57, 13)
        Me.Label46.TabIndex = 38
        Me.Label46.Text = "Aguinaldo:"
        '
        'txtHLaboradas
        '
        Me.txtHLaboradas.Location = New System.Drawing.Point(160, 85)
        Me.txtHLaboradas.Name = "txtHLaboradas"
        Me.txtHLaboradas.Size = New System.Drawing.Size(61, 20)
        Me.txtHLaboradas.TabIndex = 37
        Me.txtHLaboradas.Text = "0"
        Me.txtHLaboradas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label45
        '
        Me.Label45.AutoSize = true
        Me.Label45.Location = New System.Drawing.Point(21, 85)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(91, 13)
        Me.Label45.TabIndex = 36
        Me.Label45.Text = "Horas Laboradas:"
        '
        'txtsubsidio
        '
        Me.txtsubsidio.Location = New System.Drawing.Point(373, 49)
        Me.txtsubsidio.Name = "txtsubsidio"
        Me.txtsubsidio.Size = New System.Drawing.Size(117, 20)
        Me.txtsubsidio.TabIndex = 33
        Me.txtsubsidio.Text = "0"
        Me.txtsubsidio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label37
        '
        Me.Label37.AutoSize = true
        Me.Label37.Location = New System.Drawing.Point(290, 47)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(32, 13)
        Me.Label37.TabIndex = 32
        Me.Label37.Text = "Bono"
        '
        'txtcomision
        '
        Me.txtcomision.Location = New System.Drawing.Point(372, 22)
        Me.txtcomision.Name = "txtcomision"
        Me.txtcomision.Size = New System.Drawing.Size(117, 20)
        Me.txtcomision.TabIndex = 31
        Me.txtcomision.Text = "0"
        Me.txtcomision.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label29
        '
        Me.Label29.AutoSize = true
        Me.Label29.Location = New System.Drawing.Point(289, 22)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(52, 13)
        Me.Label29.TabIndex = 30
        Me.Label29.Text = "Comisión:"
        '
        'Label26
        '
        Me.Label26.AutoSize = true
        Me.Label26.Location = New System.Drawing.Point(21, 149)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(61, 13)
        Me.Label26.TabIndex = 29
        Me.Label26.Text = "devengado"
        '
        'txtsdevengado
        '
        Me.txtsdevengado.Location = New System.Drawing.Point(104, 136)
        Me.txtsdevengado.Name = "txtsdevengado"
        Me.txtsdevengado.Size = New System.Drawing.Size(117, 20)
        Me.txtsdevengado.TabIndex = 28
        Me.txtsdevengado.Text = "0"
        Me.txtsdevengado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Location = New System.Drawing.Point(21, 136)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 13)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Salario Basico:"
        '
        'txtdlaborado
        '
        Me.txtdlaborado.Location = New System.Drawing.Point(160, 55)
        Me.txtdlaborado.Name = "txtdlaborado"
        Me.txtdlaborado.Size = New System.Drawing.Size(61, 20)
        Me.txtdlaborado.TabIndex = 25
        Me.txtdlaborado.Text = "15"
        Me.txtdlaborado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.Location = New System.Drawing.Point(21, 55)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 13)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Dias Laborados:"
        '
        'txtsalariob
        '
        Me.txtsalariob.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtsalariob.Location = New System.Drawing.Point(104, 25)
        Me.txtsalariob.Name = "txtsalariob"
        Me.txtsalariob.Size = New System.Drawing.Size(117, 22)
        Me.txtsalariob.TabIndex = 23
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.Location = New System.Drawing.Point(21, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 13)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Salario Basico:"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtNota)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.btnEliminar)
        Me.TabPage1.Controls.Add(Me.GroupBox10)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(583, 249)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Ingresos"
        Me.TabPage1.UseVisualStyleBackColor = true
        '
        'txtNota
        '
        Me.txtNota.Location = New System.Drawing.Point(151, 224)
        Me.txtNota.Name = "txtNota"
        Me.txtNota.Size = New System.Drawing.Size(392, 20)
        Me.txtNota.TabIndex = 56
        Me.txtNota.Visible = false
        '
        'Label9
        '
        Me.Label9.AutoSize = true
        Me.Label9.Location = New System.Drawing.Point(112, 226)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 13)
        Me.Label9.TabIndex = 55
        Me.Label9.Text = "Nota:"
        Me.Label9.Visible = false
        '
        'btnEliminar
        '
        Me.btnEliminar.Location = New System.Drawing.Point(15, 223)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(75, 20)
        Me.btnEliminar.TabIndex = 54
        Me.btnEliminar.Text = "Eliminar"
        Me.btnEliminar.UseVisualStyleBackColor = true
        '
        'txtTDevengado
        '
        Me.txtTDevengado.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtTDevengado.Location = New System.Drawing.Point(21, 230)
        Me.txtTDevengado.Name = "txtTDevengado"
        Me.txtTDevengado.Size = New System.Drawing.Size(100, 29)
        Me.txtTDevengado.TabIndex = 55
        Me.txtTDevengado.Text = "0"
        Me.txtTDevengado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage11)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Location = New System.Drawing.Point(234, 64)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(591, 275)
        Me.TabControl1.TabIndex = 60
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.GroupBox19)
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Size = New System.Drawing.Size(583, 249)
        Me.TabPage11.TabIndex = 11
        Me.TabPage11.Text = "Otros I."
        Me.TabPage11.UseVisualStyleBackColor = true
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.txtOI)
        Me.GroupBox19.Controls.Add(Me.Label55)
        Me.GroupBox19.Controls.Add(Me.txtOtros)
        Me.GroupBox19.Controls.Add(Me.Label56)
        Me.GroupBox19.Controls.Add(Me.ListViewOI)
        Me.GroupBox19.Controls.Add(Me.btnOI)
        Me.GroupBox19.Controls.Add(Me.Label57)
        Me.GroupBox19.Controls.Add(Me.dtpOIFecha)
        Me.GroupBox19.Controls.Add(Me.txtOIMonto)
        Me.GroupBox19.Controls.Add(Me.Label58)
        Me.GroupBox19.Location = New System.Drawing.Point(32, 8)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(518, 233)
        Me.GroupBox19.TabIndex = 66
        Me.GroupBox19.TabStop = false
        '
        'txtOI
        '
        Me.txtOI.Location = New System.Drawing.Point(84, 16)
        Me.txtOI.MaxLength = 50
        Me.txtOI.Name = "txtOI"
        Me.txtOI.Size = New System.Drawing.Size(402, 20)
        Me.txtOI.TabIndex = 52
        '
        'Label55
        '
        Me.Label55.AutoSize = true
        Me.Label55.Location = New System.Drawing.Point(18, 16)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(56, 13)
        Me.Label55.TabIndex = 51
        Me.Label55.Text = "Concepto:"
        '
        'txtOtros
        '
        Me.txtOtros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtOtros.Location = New System.Drawing.Point(402, 201)
        Me.txtOtros.Name = "txtOtros"
        Me.txtOtros.Size = New System.Drawing.Size(83, 20)
        Me.txtOtros.TabIndex = 50
        Me.txtOtros.Text = "0"
        Me.txtOtros.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label56
        '
        Me.Label56.AutoSize = true
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label56.Location = New System.Drawing.Point(317, 204)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(79, 13)
        Me.Label56.TabIndex = 49
        Me.Label56.Text = "Total Monto:"
        '
        'ListViewOI
        '
        Me.ListViewOI.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12})
        Me.ListViewOI.FullRowSelect = true
        Me.ListViewOI.GridLines = true
        Me.ListViewOI.Location = New System.Drawing.Point(165, 42)
        Me.ListViewOI.MultiSelect = false
        Me.ListViewOI.Name = "ListViewOI"
        Me.ListViewOI.Size = New System.Drawing.Size(321, 154)
        Me.ListViewOI.TabIndex = 48
        Me.ListViewOI.UseCompatibleStateImageBehavior = false
        Me.ListViewOI.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Fecha"
        Me.ColumnHeader9.Width = 67
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Monto"
        Me.ColumnHeader10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader10.Width = 89
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Concepto"
        Me.ColumnHeader11.Width = 152
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "CodNomina"
        Me.ColumnHeader12.Width = 0
        '
        'btnOI
        '
        Me.btnOI.Location = New System.Drawing.Point(74, 159)
        Me.btnOI.Name = "btnOI"
        Me.btnOI.Size = New System.Drawing.Size(75, 23)
        Me.btnOI.TabIndex = 47
        Me.btnOI.Text = "Agregar"
        Me.btnOI.UseVisualStyleBackColor = true
        '
        'Label57
        '
        Me.Label57.AutoSize = true
        Me.Label57.Location = New System.Drawing.Point(18, 57)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(40, 13)
        Me.Label57.TabIndex = 39
        Me.Label57.Text = "Fecha:"
        '
        'dtpOIFecha
        '
        Me.dtpOIFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpOIFecha.Location = New System.Drawing.Point(64, 57)
        Me.dtpOIFecha.Name = "dtpOIFecha"
        Me.dtpOIFecha.Size = New System.Drawing.Size(85, 20)
        Me.dtpOIFecha.TabIndex = 38
        '
        'txtOIMonto
        '
        Me.txtOIMonto.Location = New System.Drawing.Point(62, 108)
        Me.txtOIMonto.Name = "txtOIMonto"
        Me.txtOIMonto.Size = New System.Drawing.Size(87, 20)
        Me.txtOIMonto.TabIndex = 23
        '
        'Label58
        '
        Me.Label58.AutoSize = true
        Me.Label58.Location = New System.Drawing.Point(16, 108)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(40, 13)
        Me.Label58.TabIndex = 22
        Me.Label58.Text = "Monto:"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox8)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(583, 249)
        Me.TabPage3.TabIndex = 4
        Me.TabPage3.Text = "Feriados"
        Me.TabPage3.UseVisualStyleBackColor = true
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.txtFTMonto)
        Me.GroupBox8.Controls.Add(Me.Label15)
        Me.GroupBox8.Controls.Add(Me.btnAF)
        Me.GroupBox8.Controls.Add(Me.txtFMonto)
        Me.GroupBox8.Controls.Add(Me.Label23)
        Me.GroupBox8.Controls.Add(Me.Label30)
        Me.GroupBox8.Controls.Add(Me.dtpFFecha)
        Me.GroupBox8.Controls.Add(Me.ListViewF)
        Me.GroupBox8.Location = New System.Drawing.Point(16, 12)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(475, 202)
        Me.GroupBox8.TabIndex = 59
        Me.GroupBox8.TabStop = false
        '
        'txtFTMonto
        '
        Me.txtFTMonto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtFTMonto.Location = New System.Drawing.Point(347, 165)
        Me.txtFTMonto.Name = "txtFTMonto"
        Me.txtFTMonto.Size = New System.Drawing.Size(83, 20)
        Me.txtFTMonto.TabIndex = 48
        Me.txtFTMonto.Text = "0"
        Me.txtFTMonto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = true
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label15.Location = New System.Drawing.Point(344, 149)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(79, 13)
        Me.Label15.TabIndex = 47
        Me.Label15.Text = "Total Monto:"
        '
        'btnAF
        '
        Me.btnAF.Location = New System.Drawing.Point(65, 89)
        Me.btnAF.Name = "btnAF"
        Me.btnAF.Size = New System.Drawing.Size(76, 24)
        Me.btnAF.TabIndex = 46
        Me.btnAF.Text = "Agregar"
        Me.btnAF.UseVisualStyleBackColor = true
        '
        'txtFMonto
        '
        Me.txtFMonto.Location = New System.Drawing.Point(57, 62)
        Me.txtFMonto.Name = "txtFMonto"
        Me.txtFMonto.Size = New System.Drawing.Size(83, 20)
        Me.txtFMonto.TabIndex = 41
        '
        'Label23
        '
        Me.Label23.AutoSize = true
        Me.Label23.Location = New System.Drawing.Point(11, 62)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(40, 13)
        Me.Label23.TabIndex = 40
        Me.Label23.Text = "Monto:"
        '
        'Label30
        '
        Me.Label30.AutoSize = true
        Me.Label30.Location = New System.Drawing.Point(13, 27)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(40, 13)
        Me.Label30.TabIndex = 37
        Me.Label30.Text = "Fecha:"
        '
        'dtpFFecha
        '
        Me.dtpFFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFFecha.Location = New System.Drawing.Point(55, 26)
        Me.dtpFFecha.Name = "dtpFFecha"
        Me.dtpFFecha.Size = New System.Drawing.Size(85, 20)
        Me.dtpFFecha.TabIndex = 36
        '
        'ListViewF
        '
        Me.ListViewF.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.FFecha, Me.FMonto, Me.FCE, Me.FCodNomina})
        Me.ListViewF.FullRowSelect = true
        Me.ListViewF.GridLines = true
        Me.ListViewF.Location = New System.Drawing.Point(171, 23)
        Me.ListViewF.MultiSelect = false
        Me.ListViewF.Name = "ListViewF"
        Me.ListViewF.Size = New System.Drawing.Size(170, 162)
        Me.ListViewF.TabIndex = 31
        Me.ListViewF.UseCompatibleStateImageBehavior = false
        Me.ListViewF.View = System.Windows.Forms.View.Details
        '
        'FFecha
        '
        Me.FFecha.Text = "Fecha"
        Me.FFecha.Width = 64
        '
        'FMonto
        '
        Me.FMonto.Text = "Monto"
        Me.FMonto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.FMonto.Width = 94
        '
        'FCE
        '
        Me.FCE.Text = "CE"
        Me.FCE.Width = 0
        '
        'FCodNomina
        '
        Me.FCodNomina.Text = "CodNomina"
        Me.FCodNomina.Width = 0
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.GroupBox17)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(583, 249)
        Me.TabPage9.TabIndex = 9
        Me.TabPage9.Text = "A. Salarios"
        Me.TabPage9.UseVisualStyleBackColor = true
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.txtASC)
        Me.GroupBox17.Controls.Add(Me.Label50)
        Me.GroupBox17.Controls.Add(Me.txtPTMonto)
        Me.GroupBox17.Controls.Add(Me.Label38)
        Me.GroupBox17.Controls.Add(Me.ListViewP)
        Me.GroupBox17.Controls.Add(Me.btnP)
        Me.GroupBox17.Controls.Add(Me.Label39)
        Me.GroupBox17.Controls.Add(Me.dtpPFecha)
        Me.GroupBox17.Controls.Add(Me.txtPMonto)
        Me.GroupBox17.Controls.Add(Me.Label40)
        Me.GroupBox17.Location = New System.Drawing.Point(11, 3)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(518, 233)
        Me.GroupBox17.TabIndex = 65
        Me.GroupBox17.TabStop = false
        '
        'txtASC
        '
        Me.txtASC.Location = New System.Drawing.Point(84, 16)
        Me.txtASC.MaxLength = 50
        Me.txtASC.Name = "txtASC"
        Me.txtASC.Size = New System.Drawing.Size(402, 20)
        Me.txtASC.TabIndex = 52
        Me.txtASC.Text = "Adelantos Salarios"
        '
        'Label50
        '
        Me.Label50.AutoSize = true
        Me.Label50.Location = New System.Drawing.Point(18, 16)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(56, 13)
        Me.Label50.TabIndex = 51
        Me.Label50.Text = "Concepto:"
        '
        'txtPTMonto
        '
        Me.txtPTMonto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtPTMonto.Location = New System.Drawing.Point(402, 201)
        Me.txtPTMonto.Name = "txtPTMonto"
        Me.txtPTMonto.Size = New System.Drawing.Size(83, 20)
        Me.txtPTMonto.TabIndex = 50
        Me.txtPTMonto.Text = "0"
        Me.txtPTMonto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label38
        '
        Me.Label38.AutoSize = true
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label38.Location = New System.Drawing.Point(317, 204)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(79, 13)
        Me.Label38.TabIndex = 49
        Me.Label38.Text = "Total Monto:"
        '
        'ListViewP
        '
        Me.ListViewP.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.ListViewP.FullRowSelect = true
        Me.ListViewP.GridLines = true
        Me.ListViewP.Location = New System.Drawing.Point(165, 42)
        Me.ListViewP.MultiSelect = false
        Me.ListViewP.Name = "ListViewP"
        Me.ListViewP.Size = New System.Drawing.Size(321, 154)
        Me.ListViewP.TabIndex = 48
        Me.ListViewP.UseCompatibleStateImageBehavior = false
        Me.ListViewP.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Fecha"
        Me.ColumnHeader1.Width = 67
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Monto"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 89
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Concepto"
        Me.ColumnHeader3.Width = 152
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "CodNomina"
        Me.ColumnHeader4.Width = 0
        '
        'btnP
        '
        Me.btnP.Location = New System.Drawing.Point(74, 159)
        Me.btnP.Name = "btnP"
        Me.btnP.Size = New System.Drawing.Size(75, 23)
        Me.btnP.TabIndex = 47
        Me.btnP.Text = "Agregar"
        Me.btnP.UseVisualStyleBackColor = true
        '
        'Label39
        '
        Me.Label39.AutoSize = true
        Me.Label39.Location = New System.Drawing.Point(18, 57)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(40, 13)
        Me.Label39.TabIndex = 39
        Me.Label39.Text = "Fecha:"
        '
        'dtpPFecha
        '
        Me.dtpPFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpPFecha.Location = New System.Drawing.Point(64, 57)
        Me.dtpPFecha.Name = "dtpPFecha"
        Me.dtpPFecha.Size = New System.Drawing.Size(85, 20)
        Me.dtpPFecha.TabIndex = 38
        '
        'txtPMonto
        '
        Me.txtPMonto.Location = New System.Drawing.Point(62, 108)
        Me.txtPMonto.Name = "txtPMonto"
        Me.txtPMonto.Size = New System.Drawing.Size(87, 20)
        Me.txtPMonto.TabIndex = 23
        '
        'Label40
        '
        Me.Label40.AutoSize = true
        Me.Label40.Location = New System.Drawing.Point(16, 108)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(40, 13)
        Me.Label40.TabIndex = 22
        Me.Label40.Text = "Monto:"
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.GroupBox18)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(583, 249)
        Me.TabPage10.TabIndex = 10
        Me.TabPage10.Text = "Abonos"
        Me.TabPage10.UseVisualStyleBackColor = true
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.cbTipoAb)
        Me.GroupBox18.Controls.Add(Me.Label59)
        Me.GroupBox18.Controls.Add(Me.txtAbC)
        Me.GroupBox18.Controls.Add(Me.txtAbTMonto)
        Me.GroupBox18.Controls.Add(Me.Label41)
        Me.GroupBox18.Controls.Add(Me.ListViewAb)
        Me.GroupBox18.Controls.Add(Me.btnAb)
        Me.GroupBox18.Controls.Add(Me.Label42)
        Me.GroupBox18.Controls.Add(Me.dtpAbFecha)
        Me.GroupBox18.Controls.Add(Me.txtAbMonto)
        Me.GroupBox18.Controls.Add(Me.Label43)
        Me.GroupBox18.Location = New System.Drawing.Point(7, 3)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(552, 237)
        Me.GroupBox18.TabIndex = 65
        Me.GroupBox18.TabStop = false
        '
        'cbTipoAb
        '
        Me.cbTipoAb.FormattingEnabled = true
        Me.cbTipoAb.Items.AddRange(New Object() {"Abonos Salarios", "Abono CRESER", "Deducciones"})
        Me.cbTipoAb.Location = New System.Drawing.Point(424, 13)
        Me.cbTipoAb.Name = "cbTipoAb"
        Me.cbTipoAb.Size = New System.Drawing.Size(122, 21)
        Me.cbTipoAb.TabIndex = 56
        Me.cbTipoAb.Text = "Abonos Salarios"
        '
        'Label59
        '
        Me.Label59.AutoSize = true
        Me.Label59.Location = New System.Drawing.Point(4, 12)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(56, 13)
        Me.Label59.TabIndex = 55
        Me.Label59.Text = "Concepto:"
        '
        'txtAbC
        '
        Me.txtAbC.Location = New System.Drawing.Point(64, 13)
        Me.txtAbC.Name = "txtAbC"
        Me.txtAbC.Size = New System.Drawing.Size(354, 20)
        Me.txtAbC.TabIndex = 54
        '
        'txtAbTMonto
        '
        Me.txtAbTMonto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtAbTMonto.Location = New System.Drawing.Point(377, 209)
        Me.txtAbTMonto.Name = "txtAbTMonto"
        Me.txtAbTMonto.Size = New System.Drawing.Size(83, 20)
        Me.txtAbTMonto.TabIndex = 50
        Me.txtAbTMonto.Text = "0"
        Me.txtAbTMonto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label41
        '
        Me.Label41.AutoSize = true
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label41.Location = New System.Drawing.Point(276, 212)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(79, 13)
        Me.Label41.TabIndex = 49
        Me.Label41.Text = "Total Monto:"
        '
        'ListViewAb
        '
        Me.ListViewAb.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader8, Me.ColumnHeader7, Me.ColumnHeader13})
        Me.ListViewAb.FullRowSelect = true
        Me.ListViewAb.GridLines = true
        Me.ListViewAb.Location = New System.Drawing.Point(145, 39)
        Me.ListViewAb.MultiSelect = false
        Me.ListViewAb.Name = "ListViewAb"
        Me.ListViewAb.Size = New System.Drawing.Size(401, 165)
        Me.ListViewAb.TabIndex = 48
        Me.ListViewAb.UseCompatibleStateImageBehavior = false
        Me.ListViewAb.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Fecha"
        Me.ColumnHeader5.Width = 69
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Monto"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader6.Width = 85
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.DisplayIndex = 3
        Me.ColumnHeader8.Text = "CodNomina"
        Me.ColumnHeader8.Width = 0
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.DisplayIndex = 2
        Me.ColumnHeader7.Text = "Concepto"
        Me.ColumnHeader7.Width = 152
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Tipo"
        Me.ColumnHeader13.Width = 87
        '
        'btnAb
        '
        Me.btnAb.Location = New System.Drawing.Point(50, 167)
        Me.btnAb.Name = "btnAb"
        Me.btnAb.Size = New System.Drawing.Size(75, 23)
        Me.btnAb.TabIndex = 47
        Me.btnAb.Text = "Agregar"
        Me.btnAb.UseVisualStyleBackColor = true
        '
        'Label42
        '
        Me.Label42.AutoSize = true
        Me.Label42.Location = New System.Drawing.Point(4, 68)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(40, 13)
        Me.Label42.TabIndex = 39
        Me.Label42.Text = "Fecha:"
        '
        'dtpAbFecha
        '
        Me.dtpAbFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpAbFecha.Location = New System.Drawing.Point(50, 68)
        Me.dtpAbFecha.Name = "dtpAbFecha"
        Me.dtpAbFecha.Size = New System.Drawing.Size(85, 20)
        Me.dtpAbFecha.TabIndex = 38
        '
        'txtAbMonto
        '
        Me.txtAbMonto.Location = New System.Drawing.Point(48, 94)
        Me.txtAbMonto.Name = "txtAbMonto"
        Me.txtAbMonto.Size = New System.Drawing.Size(87, 20)
        Me.txtAbMonto.TabIndex = 23
        '
        'Label43
        '
        Me.Label43.AutoSize = true
        Me.Label43.Location = New System.Drawing.Point(4, 94)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(40, 13)
        Me.Label43.TabIndex = 22
        Me.Label43.Text = "Monto:"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox1)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(583, 249)
        Me.TabPage5.TabIndex = 5
        Me.TabPage5.Text = "Vales"
        Me.TabPage5.UseVisualStyleBackColor = true
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtATMonto)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.ListViewA)
        Me.GroupBox1.Controls.Add(Me.btnA)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.dtpAFecha)
        Me.GroupBox1.Controls.Add(Me.txtAMonto)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(478, 197)
        Me.GroupBox1.TabIndex = 64
        Me.GroupBox1.TabStop = false
        '
        'txtATMonto
        '
        Me.txtATMonto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtATMonto.Location = New System.Drawing.Point(346, 149)
        Me.txtATMonto.Name = "txtATMonto"
        Me.txtATMonto.Size = New System.Drawing.Size(83, 20)
        Me.txtATMonto.TabIndex = 50
        Me.txtATMonto.Text = "0"
        Me.txtATMonto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = true
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label18.Location = New System.Drawing.Point(343, 133)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(79, 13)
        Me.Label18.TabIndex = 49
        Me.Label18.Text = "Total Monto:"
        '
        'ListViewA
        '
        Me.ListViewA.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Fech, Me.Monto, Me.PACE, Me.PACodNomina})
        Me.ListViewA.FullRowSelect = true
        Me.ListViewA.GridLines = true
        Me.ListViewA.Location = New System.Drawing.Point(170, 26)
        Me.ListViewA.MultiSelect = false
        Me.ListViewA.Name = "ListViewA"
        Me.ListViewA.Size = New System.Drawing.Size(170, 143)
        Me.ListViewA.TabIndex = 48
        Me.ListViewA.UseCompatibleStateImageBehavior = false
        Me.ListViewA.View = System.Windows.Forms.View.Details
        '
        'Fech
        '
        Me.Fech.Text = "Fecha"
        Me.Fech.Width = 70
        '
        'Monto
        '
        Me.Monto.Text = "Monto"
        Me.Monto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Monto.Width = 95
        '
        'PACE
        '
        Me.PACE.Width = 0
        '
        'PACodNomina
        '
        Me.PACodNomina.Text = "CodNomina"
        Me.PACodNomina.Width = 0
        '
        'btnA
        '
        Me.btnA.Location = New System.Drawing.Point(64, 108)
        Me.btnA.Name = "btnA"
        Me.btnA.Size = New System.Drawing.Size(75, 23)
        Me.btnA.TabIndex = 47
        Me.btnA.Text = "Agregar"
        Me.btnA.UseVisualStyleBackColor = true
        '
        'Label19
        '
        Me.Label19.AutoSize = true
        Me.Label19.Location = New System.Drawing.Point(8, 26)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(40, 13)
        Me.Label19.TabIndex = 39
        Me.Label19.Text = "Fecha:"
        '
        'dtpAFecha
        '
        Me.dtpAFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpAFecha.Location = New System.Drawing.Point(54, 26)
        Me.dtpAFecha.Name = "dtpAFecha"
        Me.dtpAFecha.Size = New System.Drawing.Size(85, 20)
        Me.dtpAFecha.TabIndex = 38
        '
        'txtAMonto
        '
        Me.txtAMonto.Location = New System.Drawing.Point(52, 57)
        Me.txtAMonto.Name = "txtAMonto"
        Me.txtAMonto.Size = New System.Drawing.Size(87, 20)
        Me.txtAMonto.TabIndex = 23
        '
        'Label21
        '
        Me.Label21.AutoSize = true
        Me.Label21.Location = New System.Drawing.Point(6, 57)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(40, 13)
        Me.Label21.TabIndex = 22
        Me.Label21.Text = "Monto:"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.txtINSS2)
        Me.TabPage6.Controls.Add(Me.GroupBox15)
        Me.TabPage6.Controls.Add(Me.GroupBox14)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(583, 249)
        Me.TabPage6.TabIndex = 6
        Me.TabPage6.Text = "Retenciones"
        Me.TabPage6.UseVisualStyleBackColor = true
        '
        'txtINSS2
        '
        Me.txtINSS2.Location = New System.Drawing.Point(428, 25)
        Me.txtINSS2.Name = "txtINSS2"
        Me.txtINSS2.Size = New System.Drawing.Size(97, 20)
        Me.txtINSS2.TabIndex = 85
        Me.txtINSS2.Text = "0"
        Me.txtINSS2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtINSS2.Visible = false
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label36)
        Me.GroupBox15.Controls.Add(Me.txtSAnterior)
        Me.GroupBox15.Controls.Add(Me.Label35)
        Me.GroupBox15.Controls.Add(Me.Label34)
        Me.GroupBox15.Controls.Add(Me.Label33)
        Me.GroupBox15.Controls.Add(Me.txtIR30)
        Me.GroupBox15.Controls.Add(Me.txtIR25)
        Me.GroupBox15.Controls.Add(Me.Label32)
        Me.GroupBox15.Controls.Add(Me.Label20)
        Me.GroupBox15.Controls.Add(Me.txtIR20)
        Me.GroupBox15.Controls.Add(Me.txtIR15)
        Me.GroupBox15.Controls.Add(Me.txtIR10)
        Me.GroupBox15.Location = New System.Drawing.Point(53, 66)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(400, 151)
        Me.GroupBox15.TabIndex = 84
        Me.GroupBox15.TabStop = false
        Me.GroupBox15.Text = "IR 10%"
        '
        'Label36
        '
        Me.Label36.AutoSize = true
        Me.Label36.Location = New System.Drawing.Point(3, 45)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(75, 13)
        Me.Label36.TabIndex = 93
        Me.Label36.Text = "SalarioAnterior"
        Me.Label36.Visible = false
        '
        'txtSAnterior
        '
        Me.txtSAnterior.Location = New System.Drawing.Point(6, 61)
        Me.txtSAnterior.Name = "txtSAnterior"
        Me.txtSAnterior.Size = New System.Drawing.Size(97, 20)
        Me.txtSAnterior.TabIndex = 92
        Me.txtSAnterior.Text = "0"
        Me.txtSAnterior.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSAnterior.Visible = false
        '
        'Label35
        '
        Me.Label35.AutoSize = true
        Me.Label35.Location = New System.Drawing.Point(145, 123)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(141, 13)
        Me.Label35.TabIndex = 91
        Me.Label35.Text = "30%: S/ Exceso C$ 500,000"
        '
        'Label34
        '
        Me.Label34.AutoSize = true
        Me.Label34.Location = New System.Drawing.Point(145, 98)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(141, 13)
        Me.Label34.TabIndex = 90
        Me.Label34.Text = "25%: S/ Exceso C$ 300,000"
        '
        'Label33
        '
        Me.Label33.AutoSize = true
        Me.Label33.Location = New System.Drawing.Point(145, 73)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(141, 13)
        Me.Label33.TabIndex = 89
        Me.Label33.Text = "20%: S/ Exceso C$ 200,000"
        '
        'txtIR30
        '
        Me.txtIR30.Location = New System.Drawing.Point(292, 124)
        Me.txtIR30.Name = "txtIR30"
        Me.txtIR30.Size = New System.Drawing.Size(97, 20)
        Me.txtIR30.TabIndex = 86
        Me.txtIR30.Text = "0"
        Me.txtIR30.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIR25
        '
        Me.txtIR25.Location = New System.Drawing.Point(292, 99)
        Me.txtIR25.Name = "txtIR25"
        Me.txtIR25.Size = New System.Drawing.Size(97, 20)
        Me.txtIR25.TabIndex = 88
        Me.txtIR25.Text = "0"
        Me.txtIR25.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.AutoSize = true
        Me.Label32.Location = New System.Drawing.Point(144, 46)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(141, 13)
        Me.Label32.TabIndex = 87
        Me.Label32.Text = "15%: S/ Exceso C$ 100,000"
        '
        'Label20
        '
        Me.Label20.AutoSize = true
        Me.Label20.Location = New System.Drawing.Point(144, 18)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(135, 13)
        Me.Label20.TabIndex = 86
        Me.Label20.Text = "10%: S/ Exceso C$ 75,000"
        '
        'txtIR20
        '
        Me.txtIR20.Location = New System.Drawing.Point(292, 73)
        Me.txtIR20.Name = "txtIR20"
        Me.txtIR20.Size = New System.Drawing.Size(97, 20)
        Me.txtIR20.TabIndex = 85
        Me.txtIR20.Text = "0"
        Me.txtIR20.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIR15
        '
        Me.txtIR15.Location = New System.Drawing.Point(291, 46)
        Me.txtIR15.Name = "txtIR15"
        Me.txtIR15.Size = New System.Drawing.Size(97, 20)
        Me.txtIR15.TabIndex = 84
        Me.txtIR15.Text = "0"
        Me.txtIR15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIR10
        '
        Me.txtIR10.Location = New System.Drawing.Point(291, 19)
        Me.txtIR10.Name = "txtIR10"
        Me.txtIR10.Size = New System.Drawing.Size(97, 20)
        Me.txtIR10.TabIndex = 83
        Me.txtIR10.Text = "0"
        Me.txtIR10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.CKINSS)
        Me.GroupBox14.Controls.Add(Me.txtINSS)
        Me.GroupBox14.Location = New System.Drawing.Point(53, 14)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(338, 46)
        Me.GroupBox14.TabIndex = 83
        Me.GroupBox14.TabStop = false
        Me.GroupBox14.Text = "INSS"
        '
        'CKINSS
        '
        Me.CKINSS.AutoSize = true
        Me.CKINSS.Location = New System.Drawing.Point(185, 17)
        Me.CKINSS.Name = "CKINSS"
        Me.CKINSS.Size = New System.Drawing.Size(79, 17)
        Me.CKINSS.TabIndex = 85
        Me.CKINSS.Text = "Paga INSS"
        Me.CKINSS.UseVisualStyleBackColor = true
        Me.CKINSS.Visible = false
        '
        'txtINSS
        '
        Me.txtINSS.Location = New System.Drawing.Point(41, 17)
        Me.txtINSS.Name = "txtINSS"
        Me.txtINSS.Size = New System.Drawing.Size(97, 20)
        Me.txtINSS.TabIndex = 81
        Me.txtINSS.Text = "0"
        Me.txtINSS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.GroupBox5)
        Me.TabPage7.Controls.Add(Me.GroupBox4)
        Me.TabPage7.Controls.Add(Me.GroupBox3)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(583, 249)
        Me.TabPage7.TabIndex = 7
        Me.TabPage7.Text = "Pagos"
        Me.TabPage7.UseVisualStyleBackColor = true
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtinatec)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.txtInssP)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Location = New System.Drawing.Point(234, 49)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(239, 81)
        Me.GroupBox5.TabIndex = 69
        Me.GroupBox5.TabStop = false
        Me.GroupBox5.Text = "Aportes a Pagar"
        '
        'txtinatec
        '
        Me.txtinatec.Location = New System.Drawing.Point(112, 51)
        Me.txtinatec.Name = "txtinatec"
        Me.txtinatec.Size = New System.Drawing.Size(97, 20)
        Me.txtinatec.TabIndex = 29
        Me.txtinatec.Text = "0"
        Me.txtinatec.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Location = New System.Drawing.Point(24, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 13)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "2% INATEC:"
        '
        'txtInssP
        '
        Me.txtInssP.Location = New System.Drawing.Point(112, 19)
        Me.txtInssP.Name = "txtInssP"
        Me.txtInssP.Size = New System.Drawing.Size(97, 20)
        Me.txtInssP.TabIndex = 27
        Me.txtInssP.Text = "0"
        Me.txtInssP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = true
        Me.Label17.Location = New System.Drawing.Point(19, 19)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(58, 13)
        Me.Label17.TabIndex = 26
        Me.Label17.Text = "16% INSS:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtGAguinaldo)
        Me.GroupBox4.Location = New System.Drawing.Point(23, 94)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(178, 46)
        Me.GroupBox4.TabIndex = 68
        Me.GroupBox4.TabStop = false
        Me.GroupBox4.Text = "Gratificación Aguinaldo Pagar"
        '
        'txtGAguinaldo
        '
        Me.txtGAguinaldo.Location = New System.Drawing.Point(28, 19)
        Me.txtGAguinaldo.Name = "txtGAguinaldo"
        Me.txtGAguinaldo.Size = New System.Drawing.Size(117, 20)
        Me.txtGAguinaldo.TabIndex = 25
        Me.txtGAguinaldo.Text = "0"
        Me.txtGAguinaldo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtVAP)
        Me.GroupBox3.Location = New System.Drawing.Point(23, 30)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(178, 46)
        Me.GroupBox3.TabIndex = 67
        Me.GroupBox3.TabStop = false
        Me.GroupBox3.Text = "Vacaciones Acumuladas a Pagar"
        '
        'txtVAP
        '
        Me.txtVAP.Location = New System.Drawing.Point(27, 19)
        Me.txtVAP.Name = "txtVAP"
        Me.txtVAP.Size = New System.Drawing.Size(117, 20)
        Me.txtVAP.TabIndex = 24
        Me.txtVAP.Text = "0"
        Me.txtVAP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.GroupBox12)
        Me.TabPage8.Controls.Add(Me.GroupBox11)
        Me.TabPage8.Controls.Add(Me.GroupBox9)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(583, 249)
        Me.TabPage8.TabIndex = 8
        Me.TabPage8.Text = "Contable"
        Me.TabPage8.UseVisualStyleBackColor = true
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label14)
        Me.GroupBox12.Controls.Add(Me.txtSubCuenta)
        Me.GroupBox12.Controls.Add(Me.txtcodscuenta)
        Me.GroupBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupBox12.Location = New System.Drawing.Point(91, 159)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(324, 52)
        Me.GroupBox12.TabIndex = 81
        Me.GroupBox12.TabStop = false
        Me.GroupBox12.Text = "SubCuenta"
        '
        'Label14
        '
        Me.Label14.AutoSize = true
        Me.Label14.Location = New System.Drawing.Point(63, 2)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(11, 13)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "*"
        '
        'txtSubCuenta
        '
        Me.txtSubCuenta.Location = New System.Drawing.Point(55, 18)
        Me.txtSubCuenta.Name = "txtSubCuenta"
        Me.txtSubCuenta.Size = New System.Drawing.Size(224, 20)
        Me.txtSubCuenta.TabIndex = 10
        '
        'txtcodscuenta
        '
        Me.txtcodscuenta.Location = New System.Drawing.Point(6, 18)
        Me.txtcodscuenta.Name = "txtcodscuenta"
        Me.txtcodscuenta.Size = New System.Drawing.Size(43, 20)
        Me.txtcodscuenta.TabIndex = 0
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label13)
        Me.GroupBox11.Controls.Add(Me.cbcuenta)
        Me.GroupBox11.Controls.Add(Me.txtcodcuenta)
        Me.GroupBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupBox11.Location = New System.Drawing.Point(91, 86)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(324, 52)
        Me.GroupBox11.TabIndex = 80
        Me.GroupBox11.TabStop = false
        Me.GroupBox11.Text = "Cuenta"
        '
        'Label13
        '
        Me.Label13.AutoSize = true
        Me.Label13.Location = New System.Drawing.Point(43, 2)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(11, 13)
        Me.Label13.TabIndex = 11
        Me.Label13.Text = "*"
        '
        'cbcuenta
        '
        Me.cbcuenta.FormattingEnabled = true
        Me.cbcuenta.Location = New System.Drawing.Point(55, 18)
        Me.cbcuenta.Name = "cbcuenta"
        Me.cbcuenta.Size = New System.Drawing.Size(224, 21)
        Me.cbcuenta.TabIndex = 10
        '
        'txtcodcuenta
        '
        Me.txtcodcuenta.Location = New System.Drawing.Point(6, 18)
        Me.txtcodcuenta.Name = "txtcodcuenta"
        Me.txtcodcuenta.Size = New System.Drawing.Size(43, 20)
        Me.txtcodcuenta.TabIndex = 0
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label7)
        Me.GroupBox9.Controls.Add(Me.cbgrupo)
        Me.GroupBox9.Controls.Add(Me.txtcodgrupo)
        Me.GroupBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(91, 16)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(324, 52)
        Me.GroupBox9.TabIndex = 79
        Me.GroupBox9.TabStop = false
        Me.GroupBox9.Text = "Grupo"
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.Location = New System.Drawing.Point(41, 2)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(11, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "*"
        '
        'cbgrupo
        '
        Me.cbgrupo.FormattingEnabled = true
        Me.cbgrupo.Location = New System.Drawing.Point(55, 18)
        Me.cbgrupo.Name = "cbgrupo"
        Me.cbgrupo.Size = New System.Drawing.Size(224, 21)
        Me.cbgrupo.TabIndex = 10
        '
        'txtcodgrupo
        '
        Me.txtcodgrupo.Location = New System.Drawing.Point(6, 18)
        Me.txtcodgrupo.Name = "txtcodgrupo"
        Me.txtcodgrupo.Size = New System.Drawing.Size(43, 20)
        Me.txtcodgrupo.TabIndex = 0
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.Label6)
        Me.GroupBox6.Controls.Add(Me.txtPeriodo)
        Me.GroupBox6.Controls.Add(Me.Label31)
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Controls.Add(Me.txtNCobrar)
        Me.GroupBox6.Controls.Add(Me.txtTDevengado)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.txtcodnomina)
        Me.GroupBox6.Controls.Add(Me.Label28)
        Me.GroupBox6.Controls.Add(Me.dtpPFFin)
        Me.GroupBox6.Controls.Add(Me.Label27)
        Me.GroupBox6.Controls.Add(Me.dtpPFInicio)
        Me.GroupBox6.Location = New System.Drawing.Point(811, 8)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(130, 327)
        Me.GroupBox6.TabIndex = 69
        Me.GroupBox6.TabStop = false
        Me.GroupBox6.Text = "Periodo"
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label6.Location = New System.Drawing.Point(109, 35)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(12, 13)
        Me.Label6.TabIndex = 54
        Me.Label6.Text = "*"
        '
        'txtPeriodo
        '
        Me.txtPeriodo.Location = New System.Drawing.Point(17, 76)
        Me.txtPeriodo.Name = "txtPeriodo"
        Me.txtPeriodo.Size = New System.Drawing.Size(97, 20)
        Me.txtPeriodo.TabIndex = 82
        Me.txtPeriodo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label31
        '
        Me.Label31.AutoSize = true
        Me.Label31.Location = New System.Drawing.Point(3, 214)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(116, 13)
        Me.Label31.TabIndex = 75
        Me.Label31.Text = "TOTAL DEVENGADO:"
        '
        'Label24
        '
        Me.Label24.AutoSize = true
        Me.Label24.Location = New System.Drawing.Point(6, 264)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(98, 13)
        Me.Label24.TabIndex = 74
        Me.Label24.Text = "NETO A COBRAR:"
        '
        'txtNCobrar
        '
        Me.txtNCobrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtNCobrar.Location = New System.Drawing.Point(20, 285)
        Me.txtNCobrar.Name = "txtNCobrar"
        Me.txtNCobrar.Size = New System.Drawing.Size(100, 29)
        Me.txtNCobrar.TabIndex = 73
        Me.txtNCobrar.Text = "0"
        Me.txtNCobrar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(6, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 72
        Me.Label3.Text = "Nomina:"
        '
        'txtcodnomina
        '
        Me.txtcodnomina.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtcodnomina.Location = New System.Drawing.Point(9, 35)
        Me.txtcodnomina.Name = "txtcodnomina"
        Me.txtcodnomina.Size = New System.Drawing.Size(100, 29)
        Me.txtcodnomina.TabIndex = 71
        Me.txtcodnomina.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = true
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Location = New System.Drawing.Point(6, 156)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(24, 13)
        Me.Label28.TabIndex = 70
        Me.Label28.Text = "Fin:"
        '
        'dtpPFFin
        '
        Me.dtpPFFin.Enabled = false
        Me.dtpPFFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpPFFin.Location = New System.Drawing.Point(9, 172)
        Me.dtpPFFin.Name = "dtpPFFin"
        Me.dtpPFFin.Size = New System.Drawing.Size(112, 20)
        Me.dtpPFFin.TabIndex = 69
        '
        'Label27
        '
        Me.Label27.AutoSize = true
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Location = New System.Drawing.Point(6, 106)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(35, 13)
        Me.Label27.TabIndex = 68
        Me.Label27.Text = "Inicio:"
        '
        'dtpPFInicio
        '
        Me.dtpPFInicio.Enabled = false
        Me.dtpPFInicio.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpPFInicio.Location = New System.Drawing.Point(9, 122)
        Me.dtpPFInicio.Name = "dtpPFInicio"
        Me.dtpPFInicio.Size = New System.Drawing.Size(112, 20)
        Me.dtpPFInicio.TabIndex = 67
        '
        'btimprimir
        '
        Me.btimprimir.BackgroundImage = CType(resources.GetObject("btimprimir.BackgroundImage"),System.Drawing.Image)
        Me.btimprimir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btimprimir.Location = New System.Drawing.Point(98, 348)
        Me.btimprimir.Name = "btimprimir"
        Me.btimprimir.Size = New System.Drawing.Size(75, 56)
        Me.btimprimir.TabIndex = 79
        Me.btimprimir.UseVisualStyleBackColor = true
        '
        'GroupBox16
        '
        Me.GroupBox16.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.GroupBox16.Controls.Add(Me.ListViewE)
        Me.GroupBox16.Controls.Add(Me.btncrear)
        Me.GroupBox16.Controls.Add(Me.btimprimir)
        Me.GroupBox16.Controls.Add(Me.btsalir)
        Me.GroupBox16.Location = New System.Drawing.Point(-19, -56)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(253, 519)
        Me.GroupBox16.TabIndex = 80
        Me.GroupBox16.TabStop = false
        '
        'ListViewE
        '
        Me.ListViewE.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {ColumnHeader14, Me.Empleado})
        Me.ListViewE.FullRowSelect = true
        Me.ListViewE.GridLines = true
        Me.ListViewE.Location = New System.Drawing.Point(22, 64)
        Me.ListViewE.MultiSelect = false
        Me.ListViewE.Name = "ListViewE"
        Me.ListViewE.Size = New System.Drawing.Size(223, 277)
        Me.ListViewE.TabIndex = 80
        Me.ListViewE.UseCompatibleStateImageBehavior = false
        Me.ListViewE.View = System.Windows.Forms.View.Details
        '
        'Empleado
        '
        Me.Empleado.Text = "Empleados"
        Me.Empleado.Width = 166
        '
        'FrmDNomina
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(952, 352)
        Me.Controls.Add(Me.GroupBox16)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox13)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = false
        Me.Name = "FrmDNomina"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Detalle Nomina"
        Me.TabPage2.ResumeLayout(false)
        Me.GroupBox2.ResumeLayout(false)
        Me.GroupBox2.PerformLayout
        Me.GroupBox13.ResumeLayout(false)
        Me.GroupBox13.PerformLayout
        Me.TabPage4.ResumeLayout(false)
        Me.GroupBox7.ResumeLayout(false)
        Me.GroupBox7.PerformLayout
        Me.GroupBox10.ResumeLayout(false)
        Me.GroupBox10.PerformLayout
        Me.TabPage1.ResumeLayout(false)
        Me.TabPage1.PerformLayout
        Me.TabControl1.ResumeLayout(false)
        Me.TabPage11.ResumeLayout(false)
        Me.GroupBox19.ResumeLayout(false)
        Me.GroupBox19.PerformLayout
        Me.TabPage3.ResumeLayout(false)
        Me.GroupBox8.ResumeLayout(false)
        Me.GroupBox8.PerformLayout
        Me.TabPage9.ResumeLayout(false)
        Me.GroupBox17.ResumeLayout(false)
        Me.GroupBox17.PerformLayout
        Me.TabPage10.ResumeLayout(false)
        Me.GroupBox18.ResumeLayout(false)
        Me.GroupBox18.PerformLayout
        Me.TabPage5.ResumeLayout(false)
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.TabPage6.ResumeLayout(false)
        Me.TabPage6.PerformLayout
        Me.GroupBox15.ResumeLayout(false)
        Me.GroupBox15.PerformLayout
        Me.GroupBox14.ResumeLayout(false)
        Me.GroupBox14.PerformLayout
        Me.TabPage7.ResumeLayout(false)
        Me.GroupBox5.ResumeLayout(false)
        Me.GroupBox5.PerformLayout
        Me.GroupBox4.ResumeLayout(false)
        Me.GroupBox4.PerformLayout
        Me.GroupBox3.ResumeLayout(false)
        Me.GroupBox3.PerformLayout
        Me.TabPage8.ResumeLayout(false)
        Me.GroupBox12.ResumeLayout(false)
        Me.GroupBox12.PerformLayout
        Me.GroupBox11.ResumeLayout(false)
        Me.GroupBox11.PerformLayout
        Me.GroupBox9.ResumeLayout(false)
        Me.GroupBox9.PerformLayout
        Me.GroupBox6.ResumeLayout(false)
        Me.GroupBox6.PerformLayout
        Me.GroupBox16.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub

End Class
