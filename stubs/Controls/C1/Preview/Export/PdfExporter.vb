' Stands in for the exporter of C1.C1Preview.Export.PdfExportProvider: whether an options dialog
' is shown first and whether the saved file is opened afterwards.
Namespace C1.C1Preview.Export

    Public Class PdfExporter
        Public Property ShowOptions As Boolean
        Public Property Preview As Boolean
    End Class

End Namespace
