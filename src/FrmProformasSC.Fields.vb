' Holds the form-level state fields of FrmProformasSC, plus its constructor and disposal; the
' constructor builds the controls and Dispose releases the designer component container before
' base cleanup.
Imports CrystalDecisions.CrystalReports.Engine
Imports MySql.Data.MySqlClient

Partial Public Class FrmProformasSC
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim Consultas As String = ""
    'BUSQUEDA DE ARTICULOS
    Dim ConsultasItem As String = ""
    Dim VCodServicio As Integer = 0
    Dim VAsignarSubtotal As Integer = 0
    Dim VCapMargen As Integer = 0
    Dim VCServicio As String = ""
    Dim VAFactura As String = ""
    Dim Item As Integer = 0
    Dim ItemServicio As Integer = 0
    Dim VSiExisteCP As Integer = 0

    ''' <summary>
    ''' Declared WithEvents so handlers in this class can attach to this binding source's events
    ''' with Handles clauses; bs2 is declared the same way.
    ''' </summary>
    Dim WithEvents bs As New BindingSource
    ''' <summary>
    ''' Table style for a DataGrid column layout; ts2 is a second, separate one.
    ''' </summary>
    Dim ts As New DataGridTableStyle
    Dim WithEvents bs2 As New BindingSource
    Dim ts2 As New DataGridTableStyle


    Dim ISCERRAR As Integer = 0

    Dim VSiExistePR As String = ""

    Dim VIsPrecio As Integer = 0
    Dim VIsSubTotal As Integer = 0
    Dim VIsEditarPS As Integer = 0
    Dim VIsClicGrid As Integer = 0
    ''' <summary>
    ''' Unlike the other integer flag fields, this one starts at 1 rather than 0.
    ''' </summary>
    Dim VIsActualizarMG As Integer = 1


    Dim VLIsExiste As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit dispose (disposing True) when the
        ' container exists; finalizer calls skip this step.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
