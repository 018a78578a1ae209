' Stands in for Janus.Windows.UI.Dock.UIPanel: a dockable panel with a caption above its
' InnerContainer.
Namespace Janus.Windows.UI.Dock

    Public Class UIPanel
        Inherits UIPanelBase

        Private ReadOnly mCaption As New Label
        Private mInnerContainer As UIPanelInnerContainer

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
        Public Property AutoHide As Boolean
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
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            mCaption.Font = Font
        End Sub
    End Class

End Namespace
