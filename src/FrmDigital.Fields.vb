' Keeps the form's state across calls (query text, integer flags and counters, and two
' binding-source and grid-style pairs) and handles construction and disposal. The constructor
' builds the designer controls, and Dispose releases the designer's component container before the
' base form's own cleanup.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports MySql.Data.MySqlClient

Partial Public Class FrmDigital
    Inherits System.Windows.Forms.Form

    Dim Consultas As String = ""
    Dim ConsultasItem As String = ""
    Dim VCodServicio As Integer = 0
    Dim VAsignarSubtotal As Integer = 0
    Dim VCapMargen As Integer = 0
    Dim VCServicio As String = ""
    Dim VFocusServicio As Integer = 0
    ''' <summary>
    ''' The integer 0 is converted implicitly, so this field starts as the string "0", not an empty
    ''' string.
    ''' </summary>
    Dim VLNoDoc As String = 0
    Dim IdRegULT As Integer = 0
    Dim VLRegistro As String = ""
    Private Item As Integer = 0
    Private ItemServicio As Integer = 0
    Dim VSiExisteCP As Integer = 0
    ''' <summary>
    ''' WithEvents lets methods with a Handles clause receive this binding source's events.
    ''' </summary>
    Private WithEvents bs As New BindingSource()
    Private ts As New DataGridTableStyle()
    Private WithEvents bs2 As New BindingSource()
    Private ts2 As New DataGridTableStyle()
    Dim ISCERRAR As Integer = 0
    Dim VSiExistePR As String = ""
    Dim VSiEstado As String = ""
    Dim VIsPrecio As Integer = 0
    Dim VIsSubTotal As Integer = 0
    Dim VIsEditarPS As Integer = 0
    Dim VIsClicGrid As Integer = 0
    ''' <summary>
    ''' Starts at 1, while the other flags here start at 0.
    ''' </summary>
    Dim VIsActualizarMG As Integer = 1
    Dim VLContarAlto As Integer = 0
    Dim VLTFuente As Integer = 0
    Dim VAFactura As String = ""
    Dim VSiexisteR As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on explicit disposal, and only if a container was created.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
