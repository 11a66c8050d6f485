<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmrProforma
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
        Me.CRV1 = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNProforma = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTDescrip = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtTCliente = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbEpson = New System.Windows.Forms.RadioButton()
        Me.ckbSPrecios = New System.Windows.Forms.CheckBox()
        Me.ckbPrecio = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnSTotal = New System.Windows.Forms.Button()
        Me.btnPDF = New System.Windows.Forms.Button()
        Me.btnPDFST = New System.Windows.Forms.Button()
        Me.btnModificar = New System.Windows.Forms.Button()
        Me.btsalir = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CRV1
        '
        Me.CRV1.ActiveViewIndex = -1
        Me.CRV1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.CRV1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CRV1.DisplayGroupTree = False
        Me.CRV1.Location = New System.Drawing.Point(12, 72)
        Me.CRV1.Name = "CRV1"
        Me.CRV1.SelectionFormula = ""
        Me.CRV1.Size = New System.Drawing.Size(960, 478)
        Me.CRV1.TabIndex = 16
        Me.CRV1.ViewTimeSelectionFormula = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "N°:"
        '
        'txtNProforma
        '
        Me.txtNProforma.Location = New System.Drawing.Point(42, 12)
        Me.txtNProforma.Name = "txtNProforma"
        Me.txtNProforma.Size = New System.Drawing.Size(70, 20)
        Me.txtNProforma.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(745, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Aa"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Descripción:"
        '
        'txtTDescrip
        '
        Me.txtTDescrip.Location = New System.Drawing.Point(84, 41)
        Me.txtTDescrip.Name = "txtTDescrip"
        Me.txtTDescrip.Size = New System.Drawing.Size(28, 20)
        Me.txtTDescrip.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(122, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Cliente:"
        '
        'TxtTCliente
        '
        Me.TxtTCliente.Location = New System.Drawing.Point(170, 41)
        Me.TxtTCliente.Name = "TxtTCliente"
        Me.TxtTCliente.Size = New System.Drawing.Size(28, 20)
        Me.TxtTCliente.TabIndex = 5
        Me.TxtTCliente.Text = "10"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbEpson)
        Me.GroupBox1.Controls.Add(Me.ckbSPrecios)
        Me.GroupBox1.Controls.Add(Me.ckbPrecio)
        Me.GroupBox1.Location = New System.Drawing.Point(210, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(250, 62)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Impresión"
        '
        'rbEpson
        '
        Me.rbEpson.AutoSize = True
        Me.rbEpson.Location = New System.Drawing.Point(8, 18)
        Me.rbEpson.Name = "rbEpson"
        Me.rbEpson.Size = New System.Drawing.Size(55, 17)
        Me.rbEpson.TabIndex = 0
        Me.rbEpson.Text = "Epson"
        Me.rbEpson.UseVisualStyleBackColor = True
        '
        'ckbSPrecios
        '
        Me.ckbSPrecios.AutoSize = True
        Me.ckbSPrecios.Location = New System.Drawing.Point(8, 39)
        Me.ckbSPrecios.Name = "ckbSPrecios"
        Me.ckbSPrecios.Size = New System.Drawing.Size(83, 17)
        Me.ckbSPrecios.TabIndex = 1
        Me.ckbSPrecios.Text = "Sin precios"
        Me.ckbSPrecios.UseVisualStyleBackColor = True
        '
        'ckbPrecio
        '
        Me.ckbPrecio.AutoSize = True
        Me.ckbPrecio.Location = New System.Drawing.Point(120, 39)
        Me.ckbPrecio.Name = "ckbPrecio"
        Me.ckbPrecio.Size = New System.Drawing.Size(83, 17)
        Me.ckbPrecio.TabIndex = 2
        Me.ckbPrecio.Text = "Con precios"
        Me.ckbPrecio.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(470, 10)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 24)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Reimprimir"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnSTotal
        '
        Me.btnSTotal.Location = New System.Drawing.Point(470, 40)
        Me.btnSTotal.Name = "btnSTotal"
        Me.btnSTotal.Size = New System.Drawing.Size(80, 24)
        Me.btnSTotal.TabIndex = 8
        Me.btnSTotal.Text = "Sub Total"
        Me.btnSTotal.UseVisualStyleBackColor = True
        '
        'btnPDF
        '
        Me.btnPDF.Location = New System.Drawing.Point(556, 10)
        Me.btnPDF.Name = "btnPDF"
        Me.btnPDF.Size = New System.Drawing.Size(90, 24)
        Me.btnPDF.TabIndex = 9
        Me.btnPDF.Text = "PDF"
        Me.btnPDF.UseVisualStyleBackColor = True
        '
        'btnPDFST
        '
        Me.btnPDFST.Location = New System.Drawing.Point(556, 40)
        Me.btnPDFST.Name = "btnPDFST"
        Me.btnPDFST.Size = New System.Drawing.Size(90, 24)
        Me.btnPDFST.TabIndex = 10
        Me.btnPDFST.Text = "PDF sin sello"
        Me.btnPDFST.UseVisualStyleBackColor = True
        '
        'btnModificar
        '
        Me.btnModificar.Location = New System.Drawing.Point(652, 10)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(80, 24)
        Me.btnModificar.TabIndex = 11
        Me.btnModificar.Text = "Modificar"
        Me.btnModificar.UseVisualStyleBackColor = True
        '
        'btsalir
        '
        Me.btsalir.Location = New System.Drawing.Point(652, 40)
        Me.btsalir.Name = "btsalir"
        Me.btsalir.Size = New System.Drawing.Size(80, 24)
        Me.btsalir.TabIndex = 12
        Me.btsalir.Text = "Salir"
        Me.btsalir.UseVisualStyleBackColor = True
        '
        'FrmrProforma
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.Controls.Add(Me.btsalir)
        Me.Controls.Add(Me.btnModificar)
        Me.Controls.Add(Me.btnPDFST)
        Me.Controls.Add(Me.btnPDF)
        Me.Controls.Add(Me.btnSTotal)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TxtTCliente)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtTDescrip)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtNProforma)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CRV1)
        Me.Name = "FrmrProforma"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Impresión Proforma"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbEpson As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnSTotal As System.Windows.Forms.Button
    Friend WithEvents btnModificar As System.Windows.Forms.Button
    Friend WithEvents btsalir As System.Windows.Forms.Button
End Class
