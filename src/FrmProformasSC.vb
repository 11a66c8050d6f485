Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmProformasSC
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets any code in the same assembly reach the grid, and lets event
    ''' procedures in this class attach to it through Handles clauses; assigning a new grid to the
    ''' field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents dgvFacturacion As DataGridView
    Friend WithEvents gbmontos As GroupBox
    Friend WithEvents txtivang As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents txttotal As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents txtiva As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents txtstotal As TextBox
    ''' <summary>
    ''' Like the other control fields, this stays Nothing until the designer's initialization code
    ''' assigns it, so it must not be used before that runs.
    ''' </summary>
    Friend WithEvents cbdiasF As ComboBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents txtcodC As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents LMontos As Label
    Friend WithEvents txtDescuento As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txtMonto As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents txtPDesc As TextBox
    Friend WithEvents ListVServicios As ListView
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents Label30 As Label
    Friend WithEvents txtPorcentajeC As TextBox
    Friend WithEvents Label31 As Label
    Friend WithEvents dgvCProduccion As DataGridView
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label26 As Label
    Friend WithEvents txtSubTotal As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents txtMGan As TextBox
    Friend WithEvents Label33 As Label
    Friend WithEvents txtTotalCostos As TextBox
    Friend WithEvents cbproducto As ComboBox
    Friend WithEvents Label19 As Label
    Friend WithEvents txtDescripcion As TextBox
    Friend WithEvents btnCFact As Button

    ''' <summary>
    ''' Dim at class level makes the adapter private to the form; the field shares its type's name,
    ''' but As and New clauses still resolve to the SqlDataAdapter type.
    ''' </summary>
    Dim SqlDataAdapter As SqlDataAdapter
    Dim SqlDataAdapter2 As SqlDataAdapter

    ''' <summary>
    ''' Decimal keeps money exact in base 10: 0.1 + 0.2 gives exactly 0.3, where Double gives
    ''' 0.30000000000000004, so subtotals and tax do not drift.
    ''' </summary>
    Dim VSubTotal, VIVA, VIVANGrabado, VIVAExento As Decimal
    Dim IdFactAuto As Decimal
    ''' <summary>
    ''' As an Integer field it starts at 0 until code in the class sets it.
    ''' </summary>
    Dim isDialogo_Productos As Integer
    ''' <summary>
    ''' Class-level Decimal fields start at zero, so reading either one before assignment yields 0
    ''' rather than an error.
    ''' </summary>
    Dim VComision, VCostoP As Decimal

    ''' <summary>
    ''' The row reference is Nothing until assigned, so reading it beforehand throws
    ''' NullReferenceException.
    ''' </summary>
    Dim Capturarrow As DataGridViewRow
End Class
