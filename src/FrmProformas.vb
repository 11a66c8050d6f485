<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmProformas
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' As a WithEvents field, any method in this class with a Handles clause for this grid is
    ''' attached when the field is assigned, and detached when it is reassigned or set to Nothing.
    ''' The same holds for every Friend WithEvents control declared after it.
    ''' </summary>
    Friend WithEvents dgvFacturacion As System.Windows.Forms.DataGridView
    Friend WithEvents gbmontos As System.Windows.Forms.GroupBox
    Friend WithEvents txtivang As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txttotal As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtiva As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtstotal As System.Windows.Forms.TextBox
    Friend WithEvents cbdiasF As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents txtcodC As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LMontos As System.Windows.Forms.Label
    Friend WithEvents txtDescuento As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtMonto As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtPDesc As System.Windows.Forms.TextBox
    ''' <summary>
    ''' ListVServicios shows only ColumnHeader2, the one ColumnHeader field declared here, so any
    ''' additional columns would need their own header fields.
    ''' </summary>
    Friend WithEvents ListVServicios As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtPorcentajeC As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents dgvCProduccion As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtSubTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtMGan As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtTotalCostos As System.Windows.Forms.TextBox
    Friend WithEvents cbproducto As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents txtRuc As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents btnCFact As Button
    Friend WithEvents btnCOV As Button
    Friend WithEvents Label35 As Label
    Friend WithEvents btnCOT As Button
    Friend WithEvents Label34 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents btnBuscar As Button
    Friend WithEvents BtnCRem As Button
    Friend WithEvents Label43 As Label
    Friend WithEvents cbestado As ComboBox
    Friend WithEvents Label36 As Label
    Friend WithEvents cbestado2 As ComboBox

    ''' <summary>
    ''' Because this field has the same name as the SqlClient type, the bare name SqlDataAdapter
    ''' inside this class means the field. Creating a new adapter therefore needs the qualified name
    ''' SqlClient.SqlDataAdapter. Both adapter fields start as Nothing until assigned.
    ''' </summary>
    Private SqlDataAdapter As SqlClient.SqlDataAdapter

    ''' <summary>
    ''' This second adapter is a separate field, so it can hold its own commands and fill its own
    ''' table without replacing the first adapter's.
    ''' </summary>
    Private SqlDataAdapter2 As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' The money fields are Decimal, so sums of prices, taxes and commission keep exact base-10
    ''' cents. With Double, 0.1 + 0.2 would not compare equal to 0.3.
    ''' </summary>
    Dim VSubTotal As Decimal
    ''' <summary>
    ''' These Dim fields are declared at class level, so they are Private to the form. Each Decimal
    ''' starts at 0, so reading a total before it is computed gives zero rather than an error.
    ''' </summary>
    Dim VIVA As Decimal
    Dim VIVANGrabado As Decimal
    Dim VIVAExento As Decimal
    Dim IdFactAuto As Decimal
    ''' <summary>
    ''' Unlike the amount fields around it, this is an Integer. It holds whole numbers only and
    ''' starts at 0 until code sets it.
    ''' </summary>
    Dim isDialogo_Productos As Integer
    Dim VComision As Decimal
    Dim VCostoP As Decimal
    ''' <summary>
    ''' This field is Nothing until a row is assigned, so reading its Cells before then throws
    ''' NullReferenceException.
    ''' </summary>
    Private Capturarrow As DataGridViewRow
    ''' <summary>
    ''' Like Capturarrow, this row reference is Nothing until assigned and must be checked before
    ''' use.
    ''' </summary>
    Private row As DataGridViewRow

End Class
