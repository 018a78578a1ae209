' Stands in for C1.Win.C1Preview.C1PreviewThumbnailView: the page thumbnails beside the preview
' (kept empty here).
Namespace C1.Win.C1Preview

    Public Class C1PreviewThumbnailView
        Inherits Panel

        Public Property UseImageAsThumbnail As Boolean
    End Class

End Namespace
