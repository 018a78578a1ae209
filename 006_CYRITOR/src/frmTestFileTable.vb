''' <summary>
''' Clicking Button1 copies a fixed local spreadsheet to a hard-coded network share path.
''' </summary>
Public Class frmTestFileTable

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FileCopy("d:\Book1.xls", "\\fileserver.example\share2012\SHARE2012\DocumentTable\Book1.xls")
    End Sub


End Class
