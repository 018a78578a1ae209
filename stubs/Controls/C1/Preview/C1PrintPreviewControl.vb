' Stands in for C1.Win.C1Preview.C1PrintPreviewControl: a tool bar (print, save as PDF, page
' navigation, zoom) over a C1PreviewPane that shows the document's pages.
Imports System.ComponentModel

Namespace C1.Win.C1Preview

    Public Class C1PrintPreviewControl
        Inherits Panel
        Implements ISupportInitialize

        Private ReadOnly mStrip As New ToolStrip

        Public Sub New()
            PreviewPane.Dock = DockStyle.Fill
            Controls.Add(PreviewPane)
            mStrip.Dock = DockStyle.Top
            mStrip.GripStyle = ToolStripGripStyle.Hidden
            With ToolBars
                mStrip.Items.AddRange(New ToolStripItem() {.File.Print, .File.Save, New ToolStripSeparator,
                    .Navigation.GoFirst, .Navigation.GoPrev, .Navigation.LblPage, .Navigation.LblOfPages, .Navigation.GoNext, .Navigation.GoLast,
                    New ToolStripSeparator, .Zoom.ZoomOut, .Zoom.ZoomIn})
                AddHandler .File.Print.Click, Sub() PreviewPane.Print()
                AddHandler .File.Save.Click, AddressOf SaveClick
                AddHandler .Navigation.GoFirst.Click, Sub() ShowPage(1)
                AddHandler .Navigation.GoPrev.Click, Sub() ShowPage(PreviewPane.CurrentPage - 1)
                AddHandler .Navigation.GoNext.Click, Sub() ShowPage(PreviewPane.CurrentPage + 1)
                AddHandler .Navigation.GoLast.Click, Sub() ShowPage(PreviewPane.Pages.Count)
                AddHandler .Zoom.ZoomIn.Click, Sub() PreviewPane.ZoomFactor *= 1.25
                AddHandler .Zoom.ZoomOut.Click, Sub() PreviewPane.ZoomFactor /= 1.25
            End With
            Controls.Add(mStrip)
            AddHandler PreviewPane.PagesChanged, Sub() ShowPageNo(1)
        End Sub

        Public ReadOnly Property PreviewPane As New C1PreviewPane
        Public ReadOnly Property ToolBars As New PreviewToolBars
        ''' <summary>
        ''' These three panels are never added to Controls and hold nothing, so no outline,
        ''' thumbnails or text search appear, unlike the real control, which shows them beside the
        ''' pane.
        ''' </summary>
        Public ReadOnly Property PreviewOutlineView As New Panel
        Public ReadOnly Property PreviewThumbnailView As New C1PreviewThumbnailView
        Public ReadOnly Property PreviewTextSearchPanel As New Panel

        ''' <summary>The document shown (a C1Report or the report's Document).</summary>
        Public Property Document As Object
            Get
                Return PreviewPane.Document
            End Get
            Set(ByVal value As Object)
                PreviewPane.Document = value
            End Set
        End Property

        Private Sub ShowPage(ByVal n As Integer)
            PreviewPane.GoToPage(n)
            ShowPageNo(Math.Max(1, Math.Min(n, PreviewPane.Pages.Count)))
        End Sub

        Private Sub ShowPageNo(ByVal n As Integer)
            ToolBars.Navigation.LblOfPages.Text = If(PreviewPane.Pages.Count = 0, "", n & " / " & PreviewPane.Pages.Count)
        End Sub

        Private Sub SaveClick(ByVal sender As Object, ByVal e As EventArgs)
            Using dlg As New SaveFileDialog With {.Filter = "PDF|*.pdf"}
                If dlg.ShowDialog() = DialogResult.OK Then PreviewPane.FileSave(dlg.FileName, New Global.C1.C1Preview.Export.PdfExportProvider())
            End Using
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
