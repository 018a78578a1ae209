' Stands in for Janus.Windows.UI.Dock.UIPanelGroup: holds several UIPanels and shows one at a time.
' As an Outlook navigator (or as tabs) it lists a header button for each panel that is not
' closed; a click on a header shows that panel.
Namespace Janus.Windows.UI.Dock

    ''' <summary>
    ''' Keeps its panels filled into the client area above a strip of header buttons docked at the
    ''' bottom; each added panel gets a button that selects it and follows the panel's text, enabled
    ''' state and Closed, and the first open panel added while none is selected becomes selected.
    ''' Selecting shows only that panel and highlights its button. Closing the selected panel moves
    ''' selection to the first panel still open, or to none. LayoutHeaders sizes the strip: 32-pixel
    ''' full-width rows in Outlook style, otherwise 24-pixel rows that wrap.
    ''' </summary>
    Public Class UIPanelGroup
        Inherits UIPanelBase

        Private ReadOnly mHeaders As New FlowLayoutPanel
        Private ReadOnly mButtons As New Dictionary(Of UIPanelBase, Button)
        Private mSelected As UIPanelBase
        Private mGroupStyle As PanelGroupStyle = PanelGroupStyle.Tab

        Public Sub New()
            mHeaders.Dock = DockStyle.Bottom
            mHeaders.FlowDirection = FlowDirection.TopDown
            mHeaders.WrapContents = False
            mHeaders.Padding = New Padding(0)
            Controls.Add(mHeaders)
            Panels = New UIPanelCollection(AddressOf PanelAdded)
        End Sub

        Public ReadOnly Property Panels As UIPanelCollection
        Public Property StaticGroup As Boolean
        Public Property AllowOutlookButtonsResize As Boolean
        Public Property ShowOutlookNavigatorConfigureMenu As Boolean

        Public Property GroupStyle As PanelGroupStyle
            Get
                Return mGroupStyle
            End Get
            Set(ByVal value As PanelGroupStyle)
                mGroupStyle = value
                LayoutHeaders()
            End Set
        End Property

        Public Property SelectedPanel As UIPanelBase
            Get
                Return mSelected
            End Get
            Set(ByVal value As UIPanelBase)
                mSelected = value
                For Each p As UIPanelBase In Panels
                    p.Visible = (p Is value)
                Next
                If value IsNot Nothing Then value.BringToFront()
                For Each kv As KeyValuePair(Of UIPanelBase, Button) In mButtons
                    kv.Value.BackColor = If(kv.Key Is value, SystemColors.GradientActiveCaption, SystemColors.Control)
                Next
            End Set
        End Property

        Private Sub PanelAdded(ByVal panel As UIPanelBase)
            Controls.Add(panel)
            panel.Dock = DockStyle.Fill
            panel.Visible = False
            Dim btn As New Button
            btn.FlatStyle = FlatStyle.Flat
            btn.TextAlign = ContentAlignment.MiddleLeft
            btn.TextImageRelation = TextImageRelation.ImageBeforeText
            btn.ImageAlign = ContentAlignment.MiddleLeft
            btn.Margin = New Padding(0)
            btn.Text = panel.Text
            btn.Tag = panel
            AddHandler btn.Click, Sub() SelectedPanel = panel
            AddHandler panel.TextChanged, Sub() btn.Text = panel.Text
            AddHandler panel.EnabledChanged, Sub() btn.Enabled = panel.Enabled
            AddHandler panel.ClosedChanged, Sub() PanelClosedChanged(panel)
            mButtons(panel) = btn
            mHeaders.Controls.Add(btn)
            mHeaders.SendToBack()
            If mSelected Is Nothing AndAlso Not panel.Closed Then SelectedPanel = panel
            LayoutHeaders()
        End Sub

        Private Sub PanelClosedChanged(ByVal panel As UIPanelBase)
            If panel.Closed AndAlso panel Is mSelected Then
                SelectedPanel = Panels.FirstOrDefault(Function(p) Not p.Closed)
            ElseIf Not panel.Closed AndAlso mSelected Is Nothing Then
                SelectedPanel = panel
            End If
            LayoutHeaders()
        End Sub

        ''' <summary>
        ''' Outlook navigator: one full-width header per open panel stacked under the panel shown.
        ''' Tab: smaller headers that wrap side by side.
        ''' </summary>
        Private Sub LayoutHeaders()
            Dim outlook As Boolean = (mGroupStyle = PanelGroupStyle.OutlookNavigator)
            mHeaders.FlowDirection = If(outlook, FlowDirection.TopDown, FlowDirection.LeftToRight)
            mHeaders.WrapContents = Not outlook
            Dim total As Integer = 0
            Dim rowWidth As Integer = 0
            For Each p As UIPanelBase In Panels
                Dim btn As Button = mButtons(p)
                btn.Visible = Not p.Closed
                Dim img As Image = If(TypeOf p Is UIPanel, DirectCast(p, UIPanel).Image, Nothing)
                btn.Image = If(img IsNot Nothing AndAlso img.Height <= 32, img, Nothing)
                If p.Closed Then Continue For
                If outlook Then
                    btn.Size = New Size(Math.Max(ClientSize.Width, 20), 32)
                    total += btn.Height
                Else
                    btn.AutoSize = True
                    btn.Height = 24
                    Dim w As Integer = btn.PreferredSize.Width
                    If rowWidth = 0 OrElse rowWidth + w > ClientSize.Width Then
                        total += 24
                        rowWidth = 0
                    End If
                    rowWidth += w
                End If
            Next
            mHeaders.Height = total
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            LayoutHeaders()
        End Sub

        Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
            MyBase.OnSizeChanged(e)
            If mHeaders IsNot Nothing AndAlso mButtons IsNot Nothing Then LayoutHeaders()
        End Sub
    End Class

End Namespace
