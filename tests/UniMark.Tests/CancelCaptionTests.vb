Imports UniMark

''' <summary>Huỷ kết quả điểm (3314): its list and the student search of its cancelling dialog, as the user reads them.</summary>
Public Class CancelCaptionTests
    ''' <summary>The headers of a grid's visible columns.</summary>
    Private Shared Function Tieu_de(ByVal g As DataGridView) As String
        ' Only visible columns are taken, in the order the user sees them (DisplayIndex), with
        ' their headers joined by "|".
        Return String.Join("|", g.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).Select(Function(c) c.HeaderText))
    End Function

    <Fact>
    Public Sub ListAndStudentSearchShowVietnameseHeaders()
        ' The user is logged in before the window opens.
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("HKC", 1, 3)
        ' The window is opened by its menu code as a plain Form, so its grid and toolbar are found
        ' by type.
        Dim f As Form = UniMarkApp.Mo(Of Form)("3314")
        Dim kq As New List(Of String)
        Ui.Run(Sub()
                   kq.Add(Tieu_de(f.Controls.OfType(Of DataGridView)().First()))
                   Using dc As New DialogCloser()
                       ' Each dialog is handled from its own message queue through BeginInvoke,
                       ' not inside the hook. The cancelling dialog's search button opens
                       ' frmSearchSinhVien. That dialog types HKC01, searches, records its headers
                       ' and picks the student. Only then does the cancelling dialog read txtMa_sv
                       ' and close. This order gives kq as: list headers, search headers, chosen
                       ' code.
                       dc.OnForm = Function(x)
                                       If TypeOf x Is frmHuyKetQuaDiem Then
                                           Dim h As frmHuyKetQuaDiem = x
                                           h.BeginInvoke(New MethodInvoker(Sub()
                                                                               h.cmdTimSV.PerformClick()
                                                                               kq.Add(h.txtMa_sv.Text)
                                                                               h.Close()
                                                                           End Sub))
                                       ElseIf TypeOf x Is frmSearchSinhVien Then
                                           Dim s As frmSearchSinhVien = x
                                           s.BeginInvoke(New MethodInvoker(Sub()
                                                                               s.txtTu_khoa.Text = "HKC01"
                                                                               s.cmdSearch.PerformClick()
                                                                               kq.Add(Tieu_de(s.grdViewSinhVien))
                                                                               s.cmdChon.PerformClick()
                                                                           End Sub))
                                       Else
                                           ' Any other form is left to the closer.
                                           Return False
                                       End If
                                       Return True
                                   End Function
                       ' The cancel button of the first toolbar starts the chain of dialogs.
                       f.Controls.OfType(Of ToolStrip)().First().Items("cmdHuy").PerformClick()
                   End Using
               End Sub)
        UniMarkApp.Dong(f)
        Assert.Equal({"Mã SV|Họ tên|Lớp|Ký hiệu|Tên môn|Lần học|Lần thi|Học kỳ|Năm học|Điểm HP|Điểm chữ|Người cập nhật",
                      "Mã SV|Họ tên|Ngày sinh|Giới tính|Lớp|Khoa|Khoá học", "HKC01"}, kq.ToArray())
    End Sub
End Class
