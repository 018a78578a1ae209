' Stands in for the document that C1.C1Report.C1Report renders: A4 pages listing the report's
' lines (see C1Report.RenderLines). It prints as a PrintDocument and draws its pages as pictures
' for the preview.
Imports System.Drawing.Printing

Namespace C1.C1Report

    Public Class ReportDocument
        Inherits PrintDocument

        Private ReadOnly mReport As C1Report
        Private mLines As List(Of ReportLine)
        Private mNextLine As Integer

        Friend Sub New(ByVal report As C1Report)
            mReport = report
        End Sub

        Private Shared ReadOnly PageSize As New Size(827, 1169)
        Private Const Margin As Integer = 60
        Private Const FontName As String = "Times New Roman"

        ''' <summary>Draws one page from line mNextLine on; returns whether lines are left.</summary>
        Private Function DrawPage(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal pageNo As Integer) As Boolean
            ' Each line is drawn in 10-point Times New Roman, bold or plain, ignoring every
            ' field's Font, Left, Top and Width, unlike C1Report, which places each field where
            ' its definition puts it.
            Using normal As New Font(FontName, 10), bold As New Font(FontName, 10, FontStyle.Bold)
                Dim y As Single = bounds.Top
                While mNextLine < mLines.Count
                    Dim line As ReportLine = mLines(mNextLine)
                    Dim f As Font = If(line.Bold, bold, normal)
                    Dim h As Single = g.MeasureString(If(line.Text = "", " ", line.Text), f, bounds.Width).Height
                    If y + h > bounds.Bottom - 20 AndAlso y > bounds.Top Then Exit While
                    g.DrawString(line.Text, f, Brushes.Black, New RectangleF(bounds.Left, y, bounds.Width, h))
                    y += h
                    mNextLine += 1
                End While
                g.DrawString(pageNo.ToString(), normal, Brushes.Black, bounds.Left + bounds.Width \ 2, bounds.Bottom - 16)
            End Using
            Return mNextLine < mLines.Count
        End Function

        ''' <summary>The report's pages drawn as pictures (A4 at 100 dots an inch).</summary>
        Public Function RenderPages() As List(Of Bitmap)
            mLines = mReport.RenderLines()
            mNextLine = 0
            Dim pages As New List(Of Bitmap)
            Do
                Dim bmp As New Bitmap(PageSize.Width, PageSize.Height)
                Dim more As Boolean
                Using g As Graphics = Graphics.FromImage(bmp)
                    g.Clear(Color.White)
                    more = DrawPage(g, New Rectangle(Margin, Margin, PageSize.Width - 2 * Margin, PageSize.Height - 2 * Margin), pages.Count + 1)
                End Using
                pages.Add(bmp)
                If Not more Then Exit Do
            Loop
            Return pages
        End Function

        Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
            MyBase.OnBeginPrint(e)
            mLines = mReport.RenderLines()
            mNextLine = 0
            mPageNo = 0
        End Sub

        Private mPageNo As Integer

        Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            mPageNo += 1
            e.HasMorePages = DrawPage(e.Graphics, e.MarginBounds, mPageNo)
        End Sub
    End Class

End Namespace
