' Stands in for Janus.Windows.UI.Dock.UIPanelManager: docks its panels and panel groups on the
' ContainerControl as the panel info written between BeginPanelInfo and EndPanelInfo says
' (side and size); floating positions are kept by no panel here.
Imports System.ComponentModel

Namespace Janus.Windows.UI.Dock

    Public Class UIPanelManager
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly mDockInfo As New Dictionary(Of Guid, Tuple(Of PanelDockStyle, Size, Boolean))

        Public Sub New()
            Panels = New UIPanelCollection(Nothing)
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property ContainerControl As ContainerControl
        Public ReadOnly Property PanelPadding As New PanelPadding
        Public Property VisualStyle As PanelVisualStyle
        Public Property TabbedMdi As Boolean
        Public ReadOnly Property TabbedMdiSettings As New TabbedMdiSettings
        Public ReadOnly Property Panels As UIPanelCollection

        Public Sub BeginPanelInfo()
            mDockInfo.Clear()
        End Sub

        ''' <summary>A panel or group docked on one side of the container.</summary>
        Public Sub AddDockPanelInfo(ByVal id As Guid, ByVal dockStyle As PanelDockStyle, ByVal size As Size, ByVal visible As Boolean)
            mDockInfo(id) = Tuple.Create(dockStyle, size, visible)
        End Sub

        ''' <summary>A group docked on one side of the container.</summary>
        Public Sub AddDockPanelInfo(ByVal id As Guid, ByVal groupStyle As PanelGroupStyle, ByVal dockStyle As PanelDockStyle, ByVal staticGroup As Boolean, ByVal size As Size, ByVal visible As Boolean)
            mDockInfo(id) = Tuple.Create(dockStyle, size, visible)
        End Sub

        ''' <summary>A panel inside a group: the group itself places it.</summary>
        Public Sub AddDockPanelInfo(ByVal id As Guid, ByVal parentId As Guid, ByVal index As Integer, ByVal visible As Boolean)
        End Sub

        Public Sub AddFloatingPanelInfo(ByVal id As Guid, ByVal location As Point, ByVal size As Size, ByVal visible As Boolean)
        End Sub

        Public Sub AddFloatingPanelInfo(ByVal id As Guid, ByVal groupStyle As PanelGroupStyle, ByVal staticGroup As Boolean, ByVal location As Point, ByVal size As Size, ByVal visible As Boolean)
        End Sub

        ''' <summary>Docks each of the manager's panels as its info says, on the container if it has no parent yet.</summary>
        Public Sub EndPanelInfo()
            For Each panel As UIPanelBase In Panels
                Dim info As Tuple(Of PanelDockStyle, Size, Boolean) = Nothing
                If Not mDockInfo.TryGetValue(panel.Id, info) Then Continue For
                Select Case info.Item1
                    Case PanelDockStyle.Left : panel.Dock = DockStyle.Left
                    Case PanelDockStyle.Right : panel.Dock = DockStyle.Right
                    Case PanelDockStyle.Top : panel.Dock = DockStyle.Top
                    Case PanelDockStyle.Bottom : panel.Dock = DockStyle.Bottom
                    Case Else : panel.Dock = DockStyle.Fill
                End Select
                panel.Size = info.Item2
                If Not info.Item3 Then panel.Closed = True
                If panel.Parent Is Nothing AndAlso ContainerControl IsNot Nothing Then
                    ContainerControl.Controls.Add(panel)
                    mAdded.Add(panel)
                End If
            Next
            If ContainerControl IsNot Nothing Then
                KeepPanelsBehind(Nothing, Nothing)
                AddHandler ContainerControl.ControlAdded, AddressOf KeepPanelsBehind
            End If
        End Sub

        Private ReadOnly mAdded As New List(Of Control)

        ''' <summary>
        ''' The panels this manager placed take the container's edges before the container's own docked
        ''' controls, as docked panels do: they stay behind those, the menus and bars docked at the top or bottom
        ''' and an MDI client behind them.
        ''' </summary>
        Private Sub KeepPanelsBehind(ByVal sender As Object, ByVal e As ControlEventArgs)
            For Each panel As Control In mAdded
                panel.SendToBack()
            Next
            For Each c As Control In ContainerControl.Controls.Cast(Of Control)().ToList()
                If Not mAdded.Contains(c) AndAlso (c.Dock = DockStyle.Top OrElse c.Dock = DockStyle.Bottom) Then c.SendToBack()
            Next
            For Each c As Control In ContainerControl.Controls
                If TypeOf c Is MdiClient Then c.SendToBack() : Exit For
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
