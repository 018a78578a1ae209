' Stands in for Janus.Windows.UI.Dock.UIPanel: a dockable panel with a caption above its
' InnerContainer. An auto-hidden panel (AutoHide) leaves only a strip with its Text on its side and
' opens over the container when that strip is clicked.
Namespace Janus.Windows.UI.Dock

    Public Class UIPanel
        Inherits UIPanelBase

        Private ReadOnly mCaption As New Label
        Private mInnerContainer As UIPanelInnerContainer
        Private mAutoHide As Boolean
        Private mStrip As AutoHideStrip

        Public Sub New()
            mCaption.Dock = DockStyle.Top
            mCaption.Height = 24
            mCaption.TextAlign = ContentAlignment.MiddleLeft
            mCaption.Padding = New Padding(4, 0, 0, 0)
            mCaption.BackColor = SystemColors.ActiveCaption
            mCaption.ForeColor = SystemColors.ActiveCaptionText
            Controls.Add(mCaption)
        End Sub

        Public Property Image As Image

        ''' <summary>
        ''' Set on a panel docked on the left or right of its container: a narrow strip holding the panel's
        ''' Text takes that edge, and the panel itself, undocked and hidden once its form has loaded, opens
        ''' beside the strip over the container's other controls when the strip is clicked. It hides again on
        ''' a second click on the strip, once the focus leaves it, or on a click on the container itself.
        ''' </summary>
        Public Property AutoHide As Boolean
            Get
                Return mAutoHide
            End Get
            Set(ByVal value As Boolean)
                mAutoHide = value
                If Not value OrElse mStrip IsNot Nothing OrElse Parent Is Nothing OrElse (Dock <> DockStyle.Left AndAlso Dock <> DockStyle.Right) Then Return
                mStrip = New AutoHideStrip With {.Text = Text, .Dock = Dock, .Width = 24}
                AddHandler mStrip.Click, AddressOf StripClick
                AddHandler Parent.MouseDown, Sub() Visible = False
                Parent.Controls.Add(mStrip)
                Dock = DockStyle.None
                ' Hidden once its form has loaded, so that its controls are created as the form's are (a tree's
                ' node selected on loading raises AfterSelect only once the tree is created).
                Dim f As Form = FindForm()
                If f Is Nothing Then Visible = False Else AddHandler f.Load, Sub() Visible = False
            End Set
        End Property

        ''' <summary>Opens the panel beside its strip, over the container, with the focus in it; hides it if open.</summary>
        Private Sub StripClick(ByVal sender As Object, ByVal e As EventArgs)
            If Visible Then Visible = False : Return
            Dim s As Rectangle = mStrip.Bounds
            Bounds = New Rectangle(If(mStrip.Dock = DockStyle.Left, s.Right, s.Left - Width), s.Top, Width, s.Height)
            Visible = True
            BringToFront()
            SelectNextControl(Nothing, True, True, True, False)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            MyBase.OnLeave(e)
            If mStrip IsNot Nothing Then Visible = False
        End Sub

        Public Property CloseButtonVisible As InheritableBoolean
        Public Property AutoHideButtonVisible As InheritableBoolean
        Public Property AllowPanelDrag As InheritableBoolean
        Public Property AllowPanelDrop As InheritableBoolean
        Public Property AllowResize As InheritableBoolean

        Public Property InnerContainer As UIPanelInnerContainer
            Get
                Return mInnerContainer
            End Get
            Set(ByVal value As UIPanelInnerContainer)
                If mInnerContainer IsNot Nothing Then Controls.Remove(mInnerContainer)
                mInnerContainer = value
                If value IsNot Nothing Then
                    Controls.Add(value)
                    value.Dock = DockStyle.Fill
                    value.BringToFront()
                End If
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            mCaption.Text = Text
            If mStrip IsNot Nothing Then mStrip.Text = Text
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            mCaption.Font = Font
        End Sub

        ''' <summary>The strip an auto-hidden panel leaves on its edge: the panel's Text, written down along it; a click on it takes no focus.</summary>
        Private Class AutoHideStrip
            Inherits Control

            Public Sub New()
                SetStyle(ControlStyles.Selectable, False)
                SetStyle(ControlStyles.ResizeRedraw, True)
            End Sub

            Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
                MyBase.OnTextChanged(e)
                Invalidate()
            End Sub

            Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
                MyBase.OnPaint(e)
                e.Graphics.TranslateTransform(Width, 0)
                e.Graphics.RotateTransform(90)
                e.Graphics.DrawString(Text, Font, SystemBrushes.ControlText, 6, 4)
            End Sub
        End Class
    End Class

End Namespace
