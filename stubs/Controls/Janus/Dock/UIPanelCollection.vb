' Stands in for the Panels collection of Janus.Windows.UI.Dock.UIPanelManager and UIPanelGroup:
' tells its owner of every panel added.
Imports System.Collections.ObjectModel

Namespace Janus.Windows.UI.Dock

    Public Class UIPanelCollection
        Inherits Collection(Of UIPanelBase)

        Private ReadOnly mAdded As Action(Of UIPanelBase)

        Public Sub New(ByVal added As Action(Of UIPanelBase))
            mAdded = added
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As UIPanelBase)
            MyBase.InsertItem(index, item)
            If mAdded IsNot Nothing Then mAdded(item)
        End Sub
    End Class

End Namespace
