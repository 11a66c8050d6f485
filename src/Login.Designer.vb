<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Login
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents luser As System.Windows.Forms.Label
    Friend WithEvents lpassword As System.Windows.Forms.Label
    Friend WithEvents txtuser As System.Windows.Forms.TextBox
    Friend WithEvents txtpassword As System.Windows.Forms.TextBox
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents Cancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Login))
        Me.luser = New System.Windows.Forms.Label()
        Me.lpassword = New System.Windows.Forms.Label()
        Me.txtuser = New System.Windows.Forms.TextBox()
        Me.txtpassword = New System.Windows.Forms.TextBox()
        Me.OK = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.labelinfo = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'luser
        '
        Me.luser.BackColor = System.Drawing.Color.Transparent
        Me.luser.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luser.ForeColor = System.Drawing.Color.Black
        Me.luser.Location = New System.Drawing.Point(259, 278)
        Me.luser.Name = "luser"
        Me.luser.Size = New System.Drawing.Size(65, 23)
        Me.luser.TabIndex = 0
        Me.luser.Text = "&Usuario"
        Me.luser.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lpassword
        '
        Me.lpassword.BackColor = System.Drawing.Color.Transparent
        Me.lpassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lpassword.ForeColor = System.Drawing.Color.Black
        Me.lpassword.Location = New System.Drawing.Point(237, 306)
        Me.lpassword.Name = "lpassword"
        Me.lpassword.Size = New System.Drawing.Size(78, 23)
        Me.lpassword.TabIndex = 2
        Me.lpassword.Text = "&Contraseña"
        Me.lpassword.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtuser
        '
        Me.txtuser.Location = New System.Drawing.Point(317, 281)
        Me.txtuser.Name = "txtuser"
        Me.txtuser.Size = New System.Drawing.Size(207, 20)
        Me.txtuser.TabIndex = 1
        '
        'txtpassword
        '
        Me.txtpassword.Location = New System.Drawing.Point(317, 306)
        Me.txtpassword.Name = "txtpassword"
        Me.txtpassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtpassword.Size = New System.Drawing.Size(207, 20)
        Me.txtpassword.TabIndex = 3
        '
        'OK
        '
        Me.OK.Location = New System.Drawing.Point(233, 358)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(94, 23)
        Me.OK.TabIndex = 4
        Me.OK.Text = "&OK"
        '
        'Cancel
        '
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.Location = New System.Drawing.Point(449, 358)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(94, 23)
        Me.Cancel.TabIndex = 5
        Me.Cancel.Text = "&Cancel"
        '
        'labelinfo
        '
        Me.labelinfo.AutoSize = True
        Me.labelinfo.Location = New System.Drawing.Point(34, 457)
        Me.labelinfo.Name = "labelinfo"
        Me.labelinfo.Size = New System.Drawing.Size(40, 13)
        Me.labelinfo.TabIndex = 6
        Me.labelinfo.Text = "Estado"
        '
        'Login
        '
        Me.AcceptButton = Me.OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CancelButton = Me.Cancel
        Me.ClientSize = New System.Drawing.Size(650, 479)
        Me.ControlBox = False
        Me.Controls.Add(Me.labelinfo)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.txtpassword)
        Me.Controls.Add(Me.txtuser)
        Me.Controls.Add(Me.lpassword)
        Me.Controls.Add(Me.luser)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Login"
        Me.Opacity = 0.3R
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Login User"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents labelinfo As Label
End Class
