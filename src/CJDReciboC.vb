' Wraps an embedded Crystal Reports layout in a ReportClass subclass and adds a component that
' builds instances of it on request. CJDReciboC gives the engine the resource names of the .rpt to
' load and exposes the layout's first five sections by index. CachedCJDReciboC implements
' ICachedReport: a report host reads its caching settings, then calls CreateReport for a new
' CJDReciboC bound to the component's site.
Option Explicit On
Option Strict On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Imports System
Imports System.ComponentModel

Public Class CJDReciboC
    Inherits ReportClass
    
    ''' <summary>
    ''' The engine finds the layout by this name; the setter discards any value, so the name is
    ''' fixed.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "CJDReciboC.rpt"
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
    ''' This has to match the name under which the .rpt is embedded in the assembly.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "WindowsApplication1.CJDReciboC.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' Both attributes keep the designer from showing or serializing this property, because it is
    ''' read from ReportDefinition on each access and is not stored.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Section1 to Section5 map to Sections indexes 0 to 4, following the order of sections
            ' in the .rpt.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property
End Class

<System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions),"report.bmp")>  _
Public Class CachedCJDReciboC
    Inherits Component
    Implements ICachedReport
    
    Public Overridable Property IsCacheable() As Boolean  _
            Implements ICachedReport.IsCacheable
        Get
            Return true
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' Reports false, so database logon information is not declared shared between cached
    ''' instances; assignments are ignored, as with the other setters here.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean  _
            Implements ICachedReport.ShareDBLogonInfo
        Get
            Return false
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    Public Overridable Property CacheTimeOut() As TimeSpan  _
            Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    Public Overridable Function CreateReport() As ReportDocument  _
            Implements ICachedReport.CreateReport
        ' A new report object is built on every call, so each caller owns the one it receives.
        Dim rpt As CJDReciboC = New CJDReciboC
        ' Copying the site gives the report the same container and designer services as this
        ' component.
        rpt.Site = Me.Site
        Return rpt
    End Function
    
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String  _
            Implements ICachedReport.GetCustomizedCacheKey
        ' Nothing means no custom cache key for any request; the request argument is not read.
        Dim key As String = Nothing
        
        Return key
    End Function
End Class
