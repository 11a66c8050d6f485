Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Wraps CRResumenDetalle.rpt. Every getter returns a fixed literal, and the setters make no change
''' when assigned.
''' </summary>
Public Class CRResumenDetalle
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "CRResumenDetalle.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return true
        End Get
        Set
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Root namespace plus file name of the embedded layout. The report is loaded by this name, so
    ''' any rename must be mirrored here.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "WindowsApplication1.CRResumenDetalle.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property
End Class
