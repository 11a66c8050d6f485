Imports MySql.Data.MySqlClient 'libreria que me permite conectarme vs mysql
Imports System.IO.Ports
Imports System
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Runtime.InteropServices
Partial Public Class FrmProformas
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Dim Consultas As String = ""
    Dim ConsultasItem As String = ""

    Dim VCodServicio As Integer = 0 'para realizar trabajos de termofijado

    Dim VAsignarSubtotal As Integer = 0  'estado para movimiento de margen de acuerdo al precio del servicio aumentado por el usuario y obtener el precio del servicio
    Dim VCapMargen As Integer = 0

    Dim VCServicio As String = ""

    Dim IdRegULT As Integer = 0  ' Reconocer id del ultimo registro al añadir un nuevo registro 

    Dim VLRegistro As String = ""  ' Cambiar el estado cuando edita un registro

    Dim IDIRegistroVT As Integer = 0  'Identificar codigo -ew de registro para verificar impresion. cambiar estado DB
    Dim VFrmEstadoVT As Integer = 0 ' DEFINE QUE FROM SE VA A UTILIZAR SI ES FACTURA, POS O OTRO COMO PROFORMA

    Dim Item As Integer = 0  'declarar variables para LLenado automático de los datos en el grid
    Dim ItemServicio As Integer = 0

    Dim VSiExisteCP As Integer = 0 'Determina si existe el item "costo de proforma" en la base de datos 

    ''' <summary>
    ''' WithEvents lets the binding source events be handled by methods with Handles clauses on bs
    ''' and bs2.
    ''' </summary>
    Dim WithEvents bs As New BindingSource()
    Dim ts As New DataGridTableStyle
    Dim WithEvents bs2 As New BindingSource()
    Dim ts2 As New DataGridTableStyle
    Dim VLContarAlto As Integer = 0  'Variable para definir el alto de la proforma de la primera página 
    Dim VLTFuente As Integer = 0  'Variable para definir el alto de la proforma dependiendo del tamaño de la fuente

    Dim ISCERRAR As Integer = 0  'Identificador para cerrar form

    Dim VSiExistePR As String = ""
    Dim VIsPrecio As Integer = 0 'identificador para reconocer si es precio la edición del PMS
    Dim VIsSubTotal As Integer = 0 'identificador para reconocer si es precio la edición del PMS
    Dim VIsEditarPS As Integer = 0 'identificador para reconocer si es editar , eliminar o añadir un registro 
    Dim VIsClicGrid As Integer = 0
    ''' <summary>
    ''' Starts at 1, unlike the other state flags here, which start at 0.
    ''' </summary>
    Dim VIsActualizarMG As Integer = 1

    Dim VAFactura As String = "" 'Distinguir si es factura manual o automática
    Dim VSiexisteR As Integer = 0 'Verificar si se retuvo

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form invalida a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components is only created when the designer adds components, so it can be Nothing here;
        ' disposing is False when called from the finalizer, and then managed objects must not be
        ' touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose runs in every case, so the form's own handle and controls are released
        ' even when there are no components.
        MyBase.Dispose(disposing)
    End Sub

End Class
