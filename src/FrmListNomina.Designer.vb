<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmListNomina
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ListViewE = New System.Windows.Forms.ListView()
        Me.FechaI = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.FechaF = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Dim ColumnHeader1 As System.Windows.Forms.ColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SuspendLayout()
        '
        'ColumnHeader1
        '
        ColumnHeader1.Text = "Cod"
        ColumnHeader1.Width = 49
        '
        'ListViewE
        '
        Me.ListViewE.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {ColumnHeader1, Me.FechaI, Me.FechaF})
        Me.ListViewE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListViewE.FullRowSelect = True
        Me.ListViewE.GridLines = True
        Me.ListViewE.Location = New System.Drawing.Point(5, 7)
        Me.ListViewE.MultiSelect = False
        Me.ListViewE.Name = "ListViewE"
        Me.ListViewE.Size = New System.Drawing.Size(238, 277)
        Me.ListViewE.TabIndex = 81
        Me.ListViewE.UseCompatibleStateImageBehavior = False
        Me.ListViewE.View = System.Windows.Forms.View.Details
        '
        'FechaI
        '
        Me.FechaI.Text = "FechaInicio"
        Me.FechaI.Width = 92
        '
        'FechaF
        '
        Me.FechaF.Text = "FechaFin"
        Me.FechaF.Width = 92
        '
        'FrmListNomina
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(250, 289)
        Me.Controls.Add(Me.ListViewE)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FrmListNomina"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lista Nomina"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListViewE As System.Windows.Forms.ListView
    Friend WithEvents FechaI As System.Windows.Forms.ColumnHeader
    Friend WithEvents FechaF As System.Windows.Forms.ColumnHeader
End Class
