' Gives a report host a cacheable factory for the CRECuentasFCUS2 report. The host checks
' IsCacheable, ShareDBLogonInfo and CacheTimeOut, whose getters return constants and whose setters
' do nothing, then calls CreateReport, which builds a fresh CRECuentasFCUS2 on each call.
Option Explicit On
Option Strict On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Imports System
Imports System.ComponentModel

<System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions),"report.bmp")>  _
Public Class CachedCRECuentasFCUS2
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
        Dim rpt As CRECuentasFCUS2 = New CRECuentasFCUS2
        ' The new report inherits this component's site, so both share one container.
        rpt.Site = Me.Site
        Return rpt
    End Function
    
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String  _
            Implements ICachedReport.GetCustomizedCacheKey
        ' No custom key is built, and the request parameter is never read.
        Dim key As String = Nothing
        
        Return key
    End Function
End Class
