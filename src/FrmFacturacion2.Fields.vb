' Holds the form's state (query strings, integer flags and counters, and two
' BindingSource/table-style pairs) and builds and releases its designer components through the
' constructor and the Dispose override.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Data.OleDb

Partial Public Class FrmFacturacion2
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Dim Consultas As String = ""
    Dim ConsultasItem As String = ""
    Dim VCodServicio As Integer = 0
    Dim VAsignarSubtotal As Integer = 0
    Dim VCapMargen As Integer = 0
    Dim VCServicio As String = ""
    Dim Item As Integer = 0
    Dim ItemServicio As Integer = 0
    Dim VSiExisteCP As Integer = 0
    ''' <summary>
    ''' WithEvents lets Handles clauses in this class bind to the BindingSource's events.
    ''' </summary>
    Dim WithEvents bs As New BindingSource()
    Private ts As New System.Windows.Forms.DataGridTableStyle()
    Dim WithEvents bs2 As New BindingSource()
    Private ts2 As New System.Windows.Forms.DataGridTableStyle()
    Dim ISCERRAR As Integer = 0
    Dim VSiExistePR As String = ""
    Dim VIsPrecio As Integer = 0
    Dim VIsSubTotal As Integer = 0
    Dim VIsEditarPS As Integer = 0
    Dim VIsClicGrid As Integer = 0
    ''' <summary>
    ''' Unlike the other flag fields, this one starts at 1.
    ''' </summary>
    Dim VIsActualizarMG As Integer = 1
    Dim VLContarAlto As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form invalida a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is disposed only on explicit disposal, and only when it exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose runs whether or not the container existed.
        MyBase.Dispose(disposing)
    End Sub
End Class
