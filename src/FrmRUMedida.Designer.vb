<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmRUMedida
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRUMedida))
        Me.btncrear = New System.Windows.Forms.Button()
        Me.txtsimboloum = New System.Windows.Forms.TextBox()
        Me.txtumedida = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btsalir = New System.Windows.Forms.Button()
        Me.GroupBox7.SuspendLayout()
        Me.SuspendLayout()
        '
        'btncrear
        '
        Me.btncrear.BackgroundImage = CType(resources.GetObject("btncrear.BackgroundImage"), System.Drawing.Image)
        Me.btncrear.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btncrear.Location = New System.Drawing.Point(12, 0)
        Me.btncrear.Name = "btncrear"
        Me.btncrear.Size = New System.Drawing.Size(75, 42)
        Me.btncrear.TabIndex = 91
        Me.btncrear.UseVisualStyleBackColor = True
        '
        'txtsimboloum
        '
        Me.txtsimboloum.Location = New System.Drawing.Point(265, 26)
        Me.txtsimboloum.Name = "txtsimboloum"
        Me.txtsimboloum.Size = New System.Drawing.Size(84, 21)
        Me.txtsimboloum.TabIndex = 89
        '
        'txtumedida
        '
        Me.txtumedida.Location = New System.Drawing.Point(6, 26)
        Me.txtumedida.Name = "txtumedida"
        Me.txtumedida.Size = New System.Drawing.Size(210, 21)
        Me.txtumedida.TabIndex = 50
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(113, 2)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(14, 18)
        Me.Label7.TabIndex = 48
        Me.Label7.Text = "*"
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox7.Controls.Add(Me.txtsimboloum)
        Me.GroupBox7.Controls.Add(Me.Label4)
        Me.GroupBox7.Controls.Add(Me.txtumedida)
        Me.GroupBox7.Controls.Add(Me.Label7)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(29, 57)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(383, 64)
        Me.GroupBox7.TabIndex = 89
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Unidad Medida"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(262, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 15)
        Me.Label4.TabIndex = 88
        Me.Label4.Text = "Simbolo UM"
        '
        'btsalir
        '
        Me.btsalir.BackgroundImage = CType(resources.GetObject("btsalir.BackgroundImage"), System.Drawing.Image)
        Me.btsalir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btsalir.Location = New System.Drawing.Point(93, 0)
        Me.btsalir.Name = "btsalir"
        Me.btsalir.Size = New System.Drawing.Size(75, 42)
        Me.btsalir.TabIndex = 90
        Me.btsalir.UseVisualStyleBackColor = True
        '
        'FrmRUMedida
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(453, 150)
        Me.Controls.Add(Me.btncrear)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.btsalir)
        Me.Name = "FrmRUMedida"
        Me.Text = "FrmRUMedida"
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btncrear As Button
    Friend WithEvents txtsimboloum As TextBox
    Friend WithEvents txtumedida As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents Label4 As Label
    Friend WithEvents btsalir As Button
End Class
