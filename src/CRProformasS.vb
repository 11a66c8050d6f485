Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Wraps CRProformasS.rpt for the report engine. The three properties return fixed values, and
''' their setters discard input.
''' </summary>
Public Class CRProformasS
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "CRProformasS.rpt"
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
    ''' The embedded report is looked up by this namespace-qualified name, which must match the .rpt
    ''' resource exactly.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "WindowsApplication1.CRProformasS.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property
End Class
