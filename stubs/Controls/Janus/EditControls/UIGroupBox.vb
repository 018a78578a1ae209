' Stands in for Janus.Windows.EditControls.UIGroupBox: a captioned frame around other controls.
Imports System.ComponentModel

Namespace Janus.Windows.EditControls

    Public Class UIGroupBox
        Inherits GroupBox
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
