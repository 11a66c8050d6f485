Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Report class for the embedded CRResumenVentas.rpt. All three overrides return constants and
''' silently ignore assigned values.
''' </summary>
Public Class CRResumenVentas
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "CRResumenVentas.rpt"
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
    ''' The embedded .rpt is located by this namespace-qualified name. It must match the resource
    ''' exactly, or the report cannot load.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "WindowsApplication1.CRResumenVentas.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property
End Class
