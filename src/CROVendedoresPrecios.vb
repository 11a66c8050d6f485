Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Connects the embedded CROVendedoresPrecios.rpt to ReportClass. Each overridden property is a
''' constant, and setting it does nothing.
''' </summary>
Public Class CROVendedoresPrecios
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "CROVendedoresPrecios.rpt"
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
    ''' The layout is loaded by this full name, so renaming the .rpt or the project namespace
    ''' requires changing this string too.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "WindowsApplication1.CROVendedoresPrecios.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property
End Class
