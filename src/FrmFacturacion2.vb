' Declares the controls and form-level state of a Windows Forms form: text boxes, combo boxes,
' buttons, a DataGridView, a ListView with column headers, and private fields for SQL data
' adapters, decimal amounts and grid rows. As a Partial Class, FrmFacturacion2 shares all these
' members with its other parts.
Imports System.ComponentModel
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmFacturacion2
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in the class attach event handlers to these controls; each
    ''' field stays Nothing until it is assigned.
    ''' </summary>
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label26 As Label
    Friend WithEvents txtSubTotal As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents txtMGan As TextBox
    Friend WithEvents Label33 As Label
    Friend WithEvents txtTotalCostos As TextBox
    Friend WithEvents dgvCProduccion As DataGridView
    Friend WithEvents Label20 As Label
    Friend WithEvents btguardar As Button
    Friend WithEvents btimprimir As Button
    Friend WithEvents btsalir As Button
    Friend WithEvents btncmodificar As Button
    Friend WithEvents txtporcentaje As TextBox
    Friend WithEvents txtivaex As TextBox
    Friend WithEvents Label29 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents txtcliente As TextBox
    Friend WithEvents btnncliente As Button
    Friend WithEvents cbproducto As ComboBox
    Friend WithEvents cbcliente As ComboBox
    Friend WithEvents txtvendedor As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents cbvendedor As ComboBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents txtRuc As TextBox
    Friend WithEvents cbserie As ComboBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label2 As Label
    ''' <summary>
    ''' ColumnHeader objects define the columns a ListView shows in Details view.
    ''' </summary>
    Friend WithEvents Productos As ColumnHeader
    Friend WithEvents cantidad As ColumnHeader
    Friend WithEvents Precio As ColumnHeader
    Friend WithEvents Monto As ColumnHeader
    Friend WithEvents Costo As ColumnHeader
    Friend WithEvents iva As ColumnHeader
    Friend WithEvents ivangrabado As ColumnHeader
    Friend WithEvents ivaexento As ColumnHeader
    Friend WithEvents comision As ColumnHeader
    Friend WithEvents ListViewDfactura As ListView
    Friend WithEvents cbVista As ComboBox

    ''' <summary>
    ''' Dim at class level makes these fields Private to the form; object fields start as Nothing
    ''' and numeric fields start at zero.
    ''' </summary>
    Dim SqlDataAdapter As SqlDataAdapter
    Dim SqlDataAdapter2 As SqlDataAdapter
    Dim VSubTotal As Decimal
    Dim VIVA As Decimal
    Dim VIVANGrabado As Decimal
    Dim VIVAExento As Decimal
    Dim IdFactAuto As Decimal
    Dim isDialogo_Productos As Integer
    Dim VComision As Decimal
    Dim VCostoP As Decimal
    ''' <summary>
    ''' These row references start as Nothing, so reading their cells before assigning a row raises
    ''' NullReferenceException.
    ''' </summary>
    Dim Capturarrow As DataGridViewRow
    Dim row As DataGridViewRow
End Class
