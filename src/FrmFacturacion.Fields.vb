' Holds the form-level state that the methods in the other parts of this partial class share:
' query text, counters, flags and the two grid binding pairs. The constructor builds the designer
' controls, and Dispose releases them.
Imports MySql.Data.MySqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports System.Data.OleDb
Imports System.Security.Cryptography

Partial Public Class FrmFacturacion
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim Consultas As String = ""
    Dim ConsultasItem As String = ""
    Dim VCodServicio As Integer = 0
    Dim VAsignarSubtotal As Integer = 0
    Dim VCapMargen As Integer = 0
    Dim VCServicio As String = ""
    Dim VFocusServicio As Integer = 0
    Dim IdRegULT As Integer = 0
    Dim VLRegistro As String = ""
    Dim Item As Integer = 0
    Dim ItemServicio As Integer = 0
    Dim VSiExisteCP As Integer = 0
    ''' <summary>
    ''' Declared WithEvents so event handlers elsewhere in the class can attach with Handles.
    ''' </summary>
    Private WithEvents bs As BindingSource = New BindingSource
    Private ts As DataGridTableStyle = New DataGridTableStyle()
    Private WithEvents bs2 As BindingSource = New BindingSource
    Private ts2 As DataGridTableStyle = New DataGridTableStyle()
    Dim ISCERRAR As Integer = 0
    Dim VSiExistePR As String = ""
    Dim VSiEstado As String = ""
    Dim VLIsExiste As Integer = 0
    Dim VIsPrecio As Integer = 0, VIsSubTotal As Integer = 0, VIsEditarPS As Integer = 0
    ''' <summary>
    ''' VIsActualizarMG starts at 1, unlike the other flags here, which start at 0.
    ''' </summary>
    Dim VIsClicGrid As Integer = 0, VIsActualizarMG As Integer = 1, VLContarAlto As Integer = 0, VLTFuente As Integer = 0, VAFactura As String = ""
    Dim VSiexisteR As Integer = 0

    ''' <summary>
    ''' InitializeComponent must run before any control on the form is touched.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose, because a finalizer call must not
        ' touch managed objects.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form's cleanup runs in both cases.
        MyBase.Dispose(disposing)
    End Sub
End Class
