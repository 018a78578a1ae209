Imports UniMark

''' <summary>Windows opened from the menus whose buttons, boxes and columns a user reaches and reads.</summary>
Public Class LayoutTests
    <Fact>
    Public Sub ButtonsBoxesAndColumnsAreWhereAUserReadsThem()
        Dim kq As New List(Of String)
        Dim g As frmXetTotNghiep = UniMarkApp.Mo(Of frmXetTotNghiep)("357")
        Ui.Run(Sub()
                   g.TabControl1.SelectedTab = g.TabCapPhatVanBang
                   ' The selected tab is measured. A button whose right edge passes the page's
                   ' client width, such as 812 on an 800-pixel page, is partly hidden and
                   ' reported.
                   If g.btnLap_so_vb.Right > g.TabCapPhatVanBang.ClientSize.Width Then kq.Add("Lập số văn bằng")
               End Sub)
        UniMarkApp.Dong(g)
        Dim t As frmThongKeXepLoaiHocTapTheoLop = UniMarkApp.Mo(Of frmThongKeXepLoaiHocTapTheoLop)("3413")
        ' The same right-edge check is made against the statistics window's own client area.
        Ui.Run(Sub() If t.cmbHienThi.Right > t.ClientSize.Width Then kq.Add("Hiển thị"))
        UniMarkApp.Dong(t)
        ' One column of each review list is headed "Khóa".
        Dim lv As frmXetLuanVan = UniMarkApp.Mo(Of frmXetLuanVan)("354")
        Ui.Run(Sub()
                   For Each grd As DataGridView In {lv.grdViewLuanVan, lv.grdViewThiTotNghiep}
                       Dim n As Integer = grd.Columns.Cast(Of DataGridViewColumn).Count(Function(c) c.Visible AndAlso c.HeaderText = "Khóa")
                       ' A list with no Khóa column, or with two, is reported with its count.
                       If n <> 1 Then kq.Add(grd.Name & ": " & n & " Khóa")
                   Next
               End Sub)
        UniMarkApp.Dong(lv)
        ' The cancelling dialog's two buttons are tall enough to write their captions in.
        Dim h As Form = UniMarkApp.Mo(Of Form)("3314")
        Ui.Run(Sub()
                   Using dc = UniMarkApp.Khi(Of frmHuyKetQuaDiem)(Sub(x)
                                                                     For Each b As Button In {x.btnHuyDiem, x.btnAdd}
                                                                         Dim cao As Integer = TextRenderer.MeasureText(b.Text, b.Font).Height
                                                                         ' A caption 15 pixels high needs a button of at
                                                                         ' least 21. A 20-pixel button is reported as "20 <
                                                                         ' 15 + 6".
                                                                         If b.Height < cao + 6 Then kq.Add(b.Text & ": " & b.Height & " < " & cao & " + 6")
                                                                     Next
                                                                     x.Close()
                                                                 End Sub)
                       ' The dialog is opened through the first tool strip's cmdHuy item, and the
                       ' callback closes it after measuring so the click can return.
                       h.Controls.OfType(Of ToolStrip)().First().Items("cmdHuy").PerformClick()
                   End Using
               End Sub)
        UniMarkApp.Dong(h)
        ' Every problem is gathered first and the single assertion lists them all, so one run
        ' shows each misplaced control.
        Assert.True(kq.Count = 0, String.Join("; ", kq))
    End Sub
End Class
