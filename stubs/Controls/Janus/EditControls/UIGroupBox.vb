' Stands in for Janus.Windows.EditControls.UIGroupBox: a captioned frame around other controls.
Namespace Janus.Windows.EditControls

    Public Class UIGroupBox
        Inherits GroupBox
    End Class

End Namespace
