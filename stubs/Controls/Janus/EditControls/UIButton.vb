' Stands in for Janus.Windows.EditControls.UIButton: a push button with an image beside its text.
Namespace Janus.Windows.EditControls

    Public Class UIButton
        Inherits Button

        Public Sub New()
            TextImageRelation = TextImageRelation.ImageBeforeText
        End Sub
    End Class

End Namespace
