' Stands in for the ExportOptions of C1.Win.C1Preview.C1PreviewPane: the export formats offered.
Namespace C1.Win.C1Preview

    Public Class PreviewExportOptions
        Public Property Content As ExporterOptions()
    End Class

End Namespace
