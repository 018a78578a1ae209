' Stands in for C1.Win.C1Preview.C1PreviewPane: shows the pages of its Document (a C1Report or
' the report's document) one under another, prints them and saves them as PDF.
Imports System.ComponentModel
Imports System.Drawing.Printing

Namespace C1.Win.C1Preview

    Public Class C1PreviewPane
        Inherits Panel
        Implements ISupportInitialize

        Private mDocument As Object
        Private mPageSettings As PageSettings
        Private ReadOnly mPages As New List(Of Bitmap)
        Private ReadOnly mBoxes As New List(Of PictureBox)
        Private mZoom As Double = 1.0

        ''' <summary>Raised when the pages have been made again, for the toolbar's page count.</summary>
        Public Event PagesChanged As EventHandler

        Public Sub New()
            AutoScroll = True
            BackColor = SystemColors.AppWorkspace
        End Sub

        Public ReadOnly Property ExportOptions As New PreviewExportOptions
        Public Property IntegrateExternalTools As Boolean

        ''' <summary>A C1Report or a PrintDocument; setting it makes the pages again.</summary>
        Public Property Document As Object
            Get
                Return mDocument
            End Get
            Set(ByVal value As Object)
                mDocument = value
                Reflow()
            End Set
        End Property

        Public ReadOnly Property PageSettings As PageSettings
            Get
                If mPageSettings Is Nothing Then mPageSettings = New PageSettings()
                Return mPageSettings
            End Get
        End Property

        Public ReadOnly Property Pages As List(Of Bitmap)
            Get
                Return mPages
            End Get
        End Property

        Private ReadOnly Property PrintDocument As PrintDocument
            Get
                If TypeOf mDocument Is Global.C1.C1Report.C1Report Then Return DirectCast(mDocument, Global.C1.C1Report.C1Report).Document
                Return TryCast(mDocument, PrintDocument)
            End Get
        End Property

        ''' <summary>Makes the pages from the document's current data and shows them.</summary>
        Public Sub Reflow()
            For Each b As PictureBox In mBoxes
                Controls.Remove(b)
                b.Dispose()
            Next
            mBoxes.Clear()
            For Each p As Bitmap In mPages
                p.Dispose()
            Next
            mPages.Clear()
            ' Only a report's document is rendered, so a plain PrintDocument shows no pages here
            ' even though Print still prints it, unlike the real pane, which also previews a
            ' PrintDocument.
            Dim doc As Global.C1.C1Report.ReportDocument = TryCast(PrintDocument, Global.C1.C1Report.ReportDocument)
            If doc IsNot Nothing Then mPages.AddRange(doc.RenderPages())
            For Each p As Bitmap In mPages
                Dim box As New PictureBox With {.Image = p, .SizeMode = PictureBoxSizeMode.StretchImage, .BackColor = Color.White}
                mBoxes.Add(box)
                Controls.Add(box)
            Next
            LayoutPages()
            RaiseEvent PagesChanged(Me, EventArgs.Empty)
        End Sub

        Public Property ZoomFactor As Double
            Get
                Return mZoom
            End Get
            Set(ByVal value As Double)
                mZoom = Math.Max(0.25, Math.Min(4, value))
                LayoutPages()
            End Set
        End Property

        Private Sub LayoutPages()
            Dim y As Integer = 10 + AutoScrollPosition.Y
            For Each box As PictureBox In mBoxes
                box.Size = New Size(CInt(box.Image.Width * mZoom), CInt(box.Image.Height * mZoom))
                box.Location = New Point(Math.Max(10, (ClientSize.Width - box.Width) \ 2) + AutoScrollPosition.X, y)
                y += box.Height + 10
            Next
        End Sub

        ''' <summary>Scrolls so that page n (from 1) is at the top.</summary>
        Public Sub GoToPage(ByVal n As Integer)
            If n < 1 OrElse n > mBoxes.Count Then Return
            AutoScrollPosition = New Point(-AutoScrollPosition.X, mBoxes(n - 1).Top - AutoScrollPosition.Y - 10)
        End Sub

        Public ReadOnly Property CurrentPage As Integer
            Get
                For i As Integer = mBoxes.Count - 1 To 0 Step -1
                    If mBoxes(i).Top <= ClientSize.Height \ 3 Then Return i + 1
                Next
                Return If(mBoxes.Count > 0, 1, 0)
            End Get
        End Property

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            LayoutPages()
        End Sub

        ''' <summary>Prints the document with the pane's page settings.</summary>
        Public Sub Print()
            Dim doc As PrintDocument = PrintDocument
            If doc Is Nothing Then Return
            If mPageSettings IsNot Nothing Then doc.PrinterSettings = mPageSettings.PrinterSettings
            doc.Print()
        End Sub

        ''' <summary>Saves the pages to a file through an export provider.</summary>
        Public Sub FileSave(ByVal fileName As String, ByVal provider As Global.C1.C1Preview.Export.PdfExportProvider)
            provider.Save(mPages, fileName)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
