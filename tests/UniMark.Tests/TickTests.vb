Imports UniMark

''' <summary>Lists ticked row by row with a mouse click on the tick box, then their action.</summary>
Public Class TickTests
    <Fact>
    Public Sub BarredStudentTickedByAClickIsApproved()
        Dim d As New MarkData("TKKT", 2, 3)
        For Each sv As Integer In d.ID_sv
            d.Nhap_diem(d.ID_mon(0), sv, 7, 7, 7)
            Db.Exec("INSERT INTO svDanhSachKhongThi (ID_sv, ID_mon, Hoc_ky, Nam_hoc, Ly_do, Lan_hoc, Ky_hieu_khong_thi, Duyet) VALUES (@S, @M, 1, @N, 'Nghỉ quá số tiết', 1, 'K', 0)",
                Db.P("@S", sv), Db.P("@M", d.ID_mon(0)), Db.P("@N", d.Nam_hoc))
        Next
        Dim f As frmDanhSachKhongDuDieuKienThi = UniMarkApp.Mo(Of frmDanhSachKhongDuDieuKienThi)("321")
        Dim msgs = Ui.Run(Function()
                              Using dc As New DialogCloser()
                                  f.cmbHoc_ky.SelectedValue = 1
                                  f.cmbNam_hoc.SelectedValue = 2024
                                  TranscriptTests.Chon_lop(f.HeKhoaKhoaLop1, d)
                                  f.cmdTongHop.PerformClick()
                                  Bam(f.grdViewKhongDuThi, 1, "Chon")
                                  dc.Messages.Add("v=" & String.Join(",", CType(f.grdViewKhongDuThi.DataSource, DataView).Cast(Of DataRowView).Select(Function(r) r("Chon").ToString() & "/" & r("Chon").GetType().Name)))
                                  f.cmdDuyet.PerformClick()
                                  Return dc.Messages
                              End Using
                          End Function)
        UniMarkApp.Dong(f)
        Assert.True(msgs.Contains("Đã Duyệt 1 sinh viên không đủ điều kiện dự thi !"), String.Join("; ", msgs))
        Assert.Equal(1, UniMarkApp.Dem("SELECT COUNT(*) FROM svDanhSachKhongThi WHERE ID_sv = @S AND Duyet=1", Db.P("@S", d.ID_sv(1))))
    End Sub
End Class
