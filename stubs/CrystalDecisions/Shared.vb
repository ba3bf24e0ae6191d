' Stands in for Crystal Reports for .NET, namespace CrystalDecisions.Shared: the types the program names.
Namespace CrystalDecisions.Shared

    Public Enum ExportFormatType
        CrystalReport = 1
        WordForWindows = 3
        Excel = 4
        PortableDocFormat = 5
        ExcelRecord = 8
    End Enum

    ''' <summary>Named only as the type of a ToolboxBitmap attribute.</summary>
    Public Class ExportOptions
    End Class

    ''' <summary>The parameter type of ICachedReport.GetCustomizedCacheKey.</summary>
    Public Class RequestContext
    End Class

End Namespace
