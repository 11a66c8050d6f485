' Declares the order form's shared state (query text, counters, integer flags, two binding sources
' with table styles), plus its constructor and disposal.
Partial Public Class FrmOrdenes
     Inherits System.Windows.Forms.Form

     'Requerido por el Diseñador de Windows Forms

     Dim Consultas As String = ""
     Dim ConsultasItem As String = ""
     Dim VCodServicio As Integer = 0
     Dim VAsignarSubtotal As Integer = 0
     Dim VCapMargen As Integer = 0
     Dim VCServicio As String = ""
     Dim VFocusServicio As Integer = 0
     ''' <summary>
     ''' Assigning the number 0 to a String field makes it start as the text "0", not an empty
     ''' string.
     ''' </summary>
     Dim VLNoDoc As String = 0
     Dim IdRegULT As Integer = 0
     Dim VLRegistro As String = ""
     Dim Item As Integer = 0
     Dim ItemServicio As Integer = 0
     Dim VSiExisteCP As Integer = 0
     ''' <summary>
     ''' WithEvents lets this class handle the binding source's events through Handles clauses.
     ''' </summary>
     Private WithEvents bs As New BindingSource
     Dim ts As New DataGridTableStyle
     Private WithEvents bs2 As New BindingSource
     Dim ts2 As New DataGridTableStyle
     Dim ISCERRAR As Integer = 0
     Dim VSiExistePR As String = ""
     Dim VSiEstado As String = ""
     Dim VIsPrecio As Integer = 0
     Dim VIsSubTotal As Integer = 0
     Dim VIsEditarPS As Integer = 0
     Dim VIsClicGrid As Integer = 0
     ''' <summary>
     ''' This flag starts at 1, while the other integer flags here start at 0.
     ''' </summary>
     Dim VIsActualizarMG As Integer = 1
     Dim VLContarAlto As Integer = 0
     Dim VLTFuente As Integer = 0
     Dim VAFactura As String = ""
     Dim VSiexisteR As Integer = 0

     Public Sub New()
          InitializeComponent()
     End Sub

     <System.Diagnostics.DebuggerNonUserCode()> _
     Protected Overrides Sub Dispose(ByVal disposing As Boolean)
          ' The components container is released only on explicit disposal and only when it was
          ' created.
          If disposing AndAlso components IsNot Nothing Then
               components.Dispose()
          End If
          MyBase.Dispose(disposing)
     End Sub

End Class
