' Stands in for C1.C1Preview.Export.PdfExportProvider: writes a preview's pages to a PDF file,
' each page as a picture of the page.
Imports System.Diagnostics
Imports System.IO
Imports System.Text

Namespace C1.C1Preview.Export

    Public Class PdfExportProvider
        Public ReadOnly Property NewExporter As New PdfExporter

        ''' <summary>Writes one A4 page per picture (JPEG images in a minimal PDF).</summary>
        Friend Sub Save(ByVal pages As List(Of Bitmap), ByVal fileName As String)
            Using fs As New FileStream(fileName, FileMode.Create)
                Dim offsets As New List(Of Long)
                Dim write As Action(Of String) = Sub(s)
                                                     Dim b As Byte() = Encoding.ASCII.GetBytes(s)
                                                     fs.Write(b, 0, b.Length)
                                                 End Sub
                write("%PDF-1.4" & vbLf)
                Dim n As Integer = pages.Count
                ' Objects: 1 catalog, 2 page tree, then per page: page, contents, image.
                offsets.Add(fs.Position)
                write("1 0 obj << /Type /Catalog /Pages 2 0 R >> endobj" & vbLf)
                offsets.Add(fs.Position)
                Dim kids As New StringBuilder
                For i As Integer = 0 To n - 1
                    kids.Append((3 + i * 3).ToString() & " 0 R ")
                Next
                write("2 0 obj << /Type /Pages /Count " & n & " /Kids [" & kids.ToString() & "] >> endobj" & vbLf)
                For i As Integer = 0 To n - 1
                    Dim pageObj As Integer = 3 + i * 3
                    Dim jpeg As Byte()
                    Using ms As New MemoryStream()
                        pages(i).Save(ms, Imaging.ImageFormat.Jpeg)
                        jpeg = ms.ToArray()
                    End Using
                    offsets.Add(fs.Position)
                    ' Every page gets a fixed A4 media box with the bitmap stretched over it,
                    ' whatever the bitmap's own size, and holds only that picture, unlike the real
                    ' provider, which keeps the document's page size and its text as text.
                    write(pageObj & " 0 obj << /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /XObject << /Im0 " & (pageObj + 2) & " 0 R >> >> /Contents " & (pageObj + 1) & " 0 R >> endobj" & vbLf)
                    Dim content As String = "q 595 0 0 842 0 0 cm /Im0 Do Q"
                    offsets.Add(fs.Position)
                    write((pageObj + 1) & " 0 obj << /Length " & content.Length & " >> stream" & vbLf & content & vbLf & "endstream endobj" & vbLf)
                    offsets.Add(fs.Position)
                    write((pageObj + 2) & " 0 obj << /Type /XObject /Subtype /Image /Width " & pages(i).Width & " /Height " & pages(i).Height &
                          " /ColorSpace /DeviceRGB /BitsPerComponent 8 /Filter /DCTDecode /Length " & jpeg.Length & " >> stream" & vbLf)
                    fs.Write(jpeg, 0, jpeg.Length)
                    write(vbLf & "endstream endobj" & vbLf)
                Next
                Dim xref As Long = fs.Position
                write("xref" & vbLf & "0 " & (offsets.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
                For Each o As Long In offsets
                    write(o.ToString("0000000000") & " 00000 n " & vbLf)
                Next
                write("trailer << /Size " & (offsets.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
            End Using
            If NewExporter.Preview Then Process.Start(fileName)
        End Sub
    End Class

End Namespace
