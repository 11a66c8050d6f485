' Declares the controls and form-level working values of a Windows Forms form, along with its
' constructor and disposal. Every WithEvents control field stays Nothing until the constructor
' calls InitializeComponent, so no code may touch these fields before that call. The Decimal,
' Integer and String fields live for the whole form instance, and any method of the class can read
' or change them between events. Dispose releases the designer's component container and then
' hands off to the base Form.
Imports System.Data.Sql
Imports MySql.Data.MySqlClient
Imports CrystalDecisions.Shared
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmRecibosCobros
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses, and
    ''' assigning a new object to a field moves those handlers to the new object. Friend access
    ''' makes the fields visible to other code in the same assembly.
    ''' </summary>
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpfecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtrecibo As System.Windows.Forms.TextBox
    Friend WithEvents cbcliente As System.Windows.Forms.ComboBox
    Friend WithEvents gbFactura As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtconcepto As System.Windows.Forms.TextBox
    Friend WithEvents txtcaja As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtcajero As System.Windows.Forms.TextBox
    Friend WithEvents ListViewcobros As System.Windows.Forms.ListView
    ''' <summary>
    ''' ColumnHeader fields describe list view columns, and each is held separately so code can
    ''' reach a specific column by its field.
    ''' </summary>
    Friend WithEvents MPendiente As System.Windows.Forms.ColumnHeader
    Friend WithEvents Abono As System.Windows.Forms.ColumnHeader
    Friend WithEvents Balance As System.Windows.Forms.ColumnHeader
    Friend WithEvents Estado As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnCobro As System.Windows.Forms.Button
    Friend WithEvents Fecha As System.Windows.Forms.ColumnHeader
    Friend WithEvents Descripcion As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtmonto As System.Windows.Forms.TextBox
    Friend WithEvents btnagregar As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txttotal As System.Windows.Forms.TextBox
    Friend WithEvents cbfacturas As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtmontomn As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtckus As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtnck As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtmontous As System.Windows.Forms.TextBox
    Friend WithEvents txtabonado As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TipoDoc As System.Windows.Forms.ColumnHeader
    Friend WithEvents btguardar As System.Windows.Forms.Button
    Friend WithEvents btimprimir As System.Windows.Forms.Button
    Friend WithEvents btsalir As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents serie As System.Windows.Forms.ColumnHeader
    Friend WithEvents txttipor As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnNS As System.Windows.Forms.Button
    Friend WithEvents ListVFacturas As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents btncmodificar As System.Windows.Forms.Button
    Friend WithEvents txtcliente As TextBox
    Friend WithEvents RetDGI As ColumnHeader
    Friend WithEvents RetALC As ColumnHeader
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents Label19 As Label
    Friend WithEvents txtpagus As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents Label22 As Label
    Friend WithEvents txtTC As TextBox
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents txtvueltomn As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents txtvueltous As TextBox
    Friend WithEvents GroupBox9 As GroupBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtTPendiente As TextBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents lbEstado As Label
    Friend WithEvents cbestados As ComboBox
    Friend WithEvents Label18 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents txtReciboTC As TextBox
    Friend WithEvents ckTC As CheckBox
    Friend WithEvents txtbanco As ComboBox
    Friend WithEvents txtckmn As TextBox
    Friend WithEvents RCTC As ColumnHeader
    Friend WithEvents Label26 As Label
    Friend WithEvents cbMoneda As ComboBox

    ''' <summary>
    ''' Class-level Dim fields are Private and start at 0. Using Decimal keeps sums and products
    ''' exact in base ten, so adding values such as 0.1 and 0.2 gives exactly 0.3.
    ''' </summary>
    Dim VSubTotal As Decimal
    Dim VIVA As Decimal
    Dim VIVANGrabado As Decimal
    Dim VIVAExento As Decimal
    Dim IdFactAuto As Decimal
    Dim Montoc As Decimal
    ''' <summary>
    ''' The explicit 0 matches the default an Integer field already gets, so this counter starts at
    ''' zero for each new form instance.
    ''' </summary>
    Dim COtros As Integer = 0
    ''' <summary>
    ''' These prefixes have different spacing, so appended text comes out differently. Appending
    ''' "15" gives "CANCELACION A # 15" from the first but "ABONO #15" from the second. Any change
    ''' to either string changes every text later built from it.
    ''' </summary>
    Dim VConceptoC As String = "CANCELACION A # "
    Dim VConceptoA As String = "ABONO #"

    ''' <summary>
    ''' The constructor has to call InitializeComponent before returning, because that call creates
    ''' and sets up the controls the other methods rely on.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call, and only then is it right to release
        ' managed objects. The components container can be Nothing when the form holds nothing
        ' that needs it, so the check prevents a null reference.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both branches, so the Form always releases its window handle and
        ' child controls, even when there was no components container to dispose.
        MyBase.Dispose(disposing)
    End Sub
End Class
