Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFacturacion
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these controls are WithEvents, Handles clauses in the other part of the class attach
    ''' through the field. Assigning a different control to one of them moves its handlers to the
    ''' new control and detaches them from the old one.
    ''' </summary>
    Friend WithEvents ListFPendientes As System.Windows.Forms.ListView
    Friend WithEvents lbTC As System.Windows.Forms.Label
    ''' <summary>
    ''' A TextBox holds only text, so numeric fields like this one must be parsed before any
    ''' arithmetic. Decimal.Parse throws FormatException on empty text, while Decimal.TryParse
    ''' returns False and leaves its output at 0.
    ''' </summary>
    Friend WithEvents txtTC As System.Windows.Forms.TextBox
    Friend WithEvents btnNServicio As System.Windows.Forms.Button
    ''' <summary>
    ''' Setting Enabled to False on a GroupBox also disables every control inside it, so one
    ''' property can lock a whole block of inputs at once.
    ''' </summary>
    Friend WithEvents gbProducto As System.Windows.Forms.GroupBox
    Friend WithEvents btnagregar As System.Windows.Forms.Button
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtcantidad As System.Windows.Forms.TextBox
    Friend WithEvents lbprecios As System.Windows.Forms.Label
    ''' <summary>
    ''' RadioButtons in the same parent container exclude each other by default. Checking one
    ''' unchecks the others, and CheckedChanged fires on both the newly checked button and the one
    ''' that was cleared.
    ''' </summary>
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtprecio3 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtprecio2 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtprecio1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' When AllowUserToAddRows is True, a DataGridView shows a trailing blank row for new entry. A
    ''' loop over Rows meets it as one extra row whose cells hold Nothing.
    ''' </summary>
    Friend WithEvents dgvFacturacion As System.Windows.Forms.DataGridView
    Friend WithEvents txtPorcentajeC As System.Windows.Forms.TextBox
    Friend WithEvents txtPDesc As System.Windows.Forms.TextBox
    Friend WithEvents txtMonto As System.Windows.Forms.TextBox
    Friend WithEvents txtDescuento As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LMontos As System.Windows.Forms.Label
    Friend WithEvents txttotal As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtiva As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' In a ListView, SubItems(0) is the item's own Text. The value shown in column n, counting
    ''' from 0, is therefore at SubItems(n).
    ''' </summary>
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtivang As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtobservacion As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cbdiasF As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' DateTimePicker.Value carries a time of day as well as the date. Two pickers set to the same
    ''' calendar day can still compare unequal by Value, and Value.Date drops the time part.
    ''' </summary>
    Friend WithEvents dtpvencimiento As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtcomision As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtstotal As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A ComboBox reports SelectedIndex -1 and SelectedItem Nothing when nothing is chosen. Any
    ''' code reading these selectors has to handle that empty case.
    ''' </summary>
    Friend WithEvents cbTipoRegistro As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cbfpago As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cbimpuesto As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents gbmontos As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtfactura As System.Windows.Forms.TextBox
    Friend WithEvents dtpfecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents txtcodC As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtSubTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtMGan As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtTotalCostos As System.Windows.Forms.TextBox
    Friend WithEvents dgvCProduccion As System.Windows.Forms.DataGridView
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents btguardar As System.Windows.Forms.Button
    Friend WithEvents btimprimir As System.Windows.Forms.Button
    Friend WithEvents btsalir As System.Windows.Forms.Button
    Friend WithEvents btncmodificar As System.Windows.Forms.Button
    Friend WithEvents txtporcentaje As System.Windows.Forms.TextBox
    Friend WithEvents txtivaex As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtcliente As System.Windows.Forms.TextBox
    Friend WithEvents btnncliente As System.Windows.Forms.Button
    Friend WithEvents cbproducto As System.Windows.Forms.ComboBox
    Friend WithEvents cbcliente As System.Windows.Forms.ComboBox
    Friend WithEvents txtvendedor As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cbvendedor As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtRuc As System.Windows.Forms.TextBox
    Friend WithEvents cbserie As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ColumnHeader belongs to a single ListView's Columns collection. When users reorder
    ''' columns, its DisplayIndex changes, but its Index, which SubItems positions follow, stays the
    ''' same.
    ''' </summary>
    Friend WithEvents Productos As System.Windows.Forms.ColumnHeader
    Friend WithEvents cantidad As System.Windows.Forms.ColumnHeader
    Friend WithEvents Precio As System.Windows.Forms.ColumnHeader
    Friend WithEvents Monto As System.Windows.Forms.ColumnHeader
    Friend WithEvents Costo As System.Windows.Forms.ColumnHeader
    Friend WithEvents iva As System.Windows.Forms.ColumnHeader
    Friend WithEvents ivangrabado As System.Windows.Forms.ColumnHeader
    Friend WithEvents ivaexento As System.Windows.Forms.ColumnHeader
    Friend WithEvents comision As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' Items.Clear on a ListView removes the rows but keeps its Columns, so column headers survive
    ''' a reload of the list.
    ''' </summary>
    Friend WithEvents ListViewDfactura As System.Windows.Forms.ListView
    Friend WithEvents cbVista As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cbestado As System.Windows.Forms.ComboBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents btnCFact As System.Windows.Forms.Button
    Friend WithEvents txtCodServ As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtTPendiente As System.Windows.Forms.TextBox
    Friend WithEvents btnOrden As System.Windows.Forms.Button
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents BtnCRem As System.Windows.Forms.Button
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtOrden As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label


    ''' <summary>
    ''' The field is Nothing until it is assigned. If its connection is closed, Fill opens it and
    ''' closes it again afterward; a connection that was already open is left open.
    ''' </summary>
    Dim SqlDataAdapter As SqlDataAdapter


    ''' <summary>
    ''' The field starts as Nothing, like the first adapter. Two adapters let two result sets keep
    ''' separate select commands and table mappings.
    ''' </summary>
    Dim SqlDataAdapter2 As SqlDataAdapter


    ''' <summary>
    ''' Money values are Decimal so sums stay exact in base ten. For example, 0.1 + 0.2 gives
    ''' exactly 0.3, where Double would give 0.30000000000000004.
    ''' </summary>
    Dim VSubTotal As Decimal
    ''' <summary>
    ''' Decimal division keeps up to 28 or 29 significant digits, so 100D / 3D gives
    ''' 33.3333333333333333333333333333 and a derived amount needs rounding before display.
    ''' Math.Round(2.345D, 2) returns 2.34 because ties go to the even digit, while
    ''' MidpointRounding.AwayFromZero gives 2.35.
    ''' </summary>
    Dim VIVA As Decimal
    Dim VIVANGrabado As Decimal
    Dim VIVAExento As Decimal
    ''' <summary>
    ''' A Decimal holds whole numbers exactly up to 79,228,162,514,264,337,593,543,950,335, and
    ''' going past that throws OverflowException rather than wrapping. Class-level Dim fields are
    ''' Private and start at 0 for each new instance of the form.
    ''' </summary>
    Dim IdFactAuto As Decimal
    ''' <summary>
    ''' An Integer field starts at 0 and ranges from -2,147,483,648 to 2,147,483,647. With VB's
    ''' default overflow checking, exceeding that range throws OverflowException.
    ''' </summary>
    Dim isDialogo_Productos As Integer
    Dim VComision As Decimal
    Dim VCostoP As Decimal
    ''' <summary>
    ''' A DataGridViewRow kept here points at one row object. Once the grid is refilled or that row
    ''' is removed, the object is no longer part of the grid and its Index reads -1, so it holds
    ''' only until the next reload.
    ''' </summary>
    Dim Capturarrow As DataGridViewRow




    ''' <summary>
    ''' row and row2 follow the same rule: they are valid only while the row they hold is still in
    ''' its grid.
    ''' </summary>
    Dim row As DataGridViewRow
    ''' <summary>
    ''' Both row fields start as Nothing, so reading Cells before either is assigned raises
    ''' NullReferenceException.
    ''' </summary>
    Dim row2 As DataGridViewRow



End Class
