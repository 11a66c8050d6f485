' Declares the controls and per-instance state of a Windows Forms form and imports the MySQL
' client namespace for this class's code. The constructor calls InitializeComponent, which builds
' the controls, so the controls are ready once construction finishes. Handlers attach to the
' WithEvents control fields through Handles clauses. Dispose releases the component container
' first and then the base form.
Imports MySql.Data.MySqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmVentas
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, assigning a new control to one of these fields moves any Handles-clause
    ''' handlers to that instance. Friend lets other code in the same assembly reach the controls.
    ''' </summary>
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtivaex As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtivang As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtiva As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txttotales As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DtpFinicio As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DtpFfin As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnmostrar As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnicomisiones As System.Windows.Forms.Button
    Friend WithEvents btnifiltro As System.Windows.Forms.Button
    Friend WithEvents Estado As System.Windows.Forms.ColumnHeader
    Friend WithEvents Serie As System.Windows.Forms.ColumnHeader
    Friend WithEvents cbtiporesumen As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cbvendedor As System.Windows.Forms.ComboBox
    Friend WithEvents cbcliente As System.Windows.Forms.ComboBox
    Friend WithEvents ckbcliente As System.Windows.Forms.CheckBox
    Friend WithEvents ckbvendedor As System.Windows.Forms.CheckBox
    Friend WithEvents ckbFactura As System.Windows.Forms.CheckBox
    Friend WithEvents cbfactura As System.Windows.Forms.ComboBox
    Friend WithEvents cbestados As System.Windows.Forms.ComboBox
    Friend WithEvents ckbestados As System.Windows.Forms.CheckBox
    Friend WithEvents cmdFdetalle As System.Windows.Forms.Button
    Friend WithEvents btnNCreditos As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents btsalir As System.Windows.Forms.Button
    Friend WithEvents LMoneda As System.Windows.Forms.Label
    Friend WithEvents CbMoneda As System.Windows.Forms.ComboBox
    Friend WithEvents Descuento As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnRDet As System.Windows.Forms.Button
    Friend WithEvents btnMRegistro As System.Windows.Forms.Button
    Friend WithEvents txtTC As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnproformas As System.Windows.Forms.Button
    Friend WithEvents btnIncobrable As System.Windows.Forms.Button
    Friend WithEvents txtdescripcion As System.Windows.Forms.TextBox
    Friend WithEvents ckbPrecio As System.Windows.Forms.CheckBox
    Friend WithEvents CkbRM As System.Windows.Forms.CheckBox
    Friend WithEvents CkbSRem As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' These Decimal fields start at zero. Decimal keeps base-10 values exact, so 0.1 + 0.2 gives
    ''' exactly 0.3, unlike Double.
    ''' </summary>
    Dim VTotales As Decimal
    Dim VIVA As Decimal
    Dim VIVANGrabado As Decimal
    Dim VIVAExento As Decimal
    Dim Consultas2 As String = ""
    ''' <summary>
    ''' Filtro2 has exactly three slots, indexes 0 to 2, and index 3 would throw
    ''' IndexOutOfRangeException. Each slot starts as a String rather than Nothing.
    ''' </summary>
    Dim Filtro2 As String() = {"", "", ""}
    Dim VTransaccionSM As String = ""
    ''' <summary>
    ''' VNoFactura has no initializer, so it starts at the Integer default of 0.
    ''' </summary>
    Dim VNoFactura As Integer
    Dim VMovimiento As String = ""
    Dim VIDIRegistroVT As Integer = 0
    Dim NFactura As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components can be Nothing, and the check avoids a NullReferenceException. When disposing
        ' is False, the call came from the finalizer, and managed objects are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs on every path, so the form's own resources are released even when components
        ' is Nothing.
        MyBase.Dispose(disposing)
    End Sub
End Class
