' Crystal Reports stand-in (not the real renderer): the CrystalDecisions.Shared types the program names.

Namespace CrystalDecisions.[Shared]

    ''' <summary>What a report object is; see ReportObjects for how a name decides it.</summary>
    Public Enum ReportObjectKind
        FieldObject
        TextObject
    End Enum

    ''' <summary>Named only by the report classes' ToolboxBitmap attribute.</summary>
    Public Class ExportOptions
    End Class

    ''' <summary>The request a cached report is made for; handed to ICachedReport.GetCustomizedCacheKey.</summary>
    Public Class RequestContext
    End Class

End Namespace
