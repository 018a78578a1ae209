Imports System.Reflection

''' <summary>The CV printed from the staff dossier, as its preview shows it.</summary>
Public Class CvPrintTests
    ''' <summary>The lines of the report shown (its Document lists them on its pages).</summary>
    Friend Shared Function Lines(ByVal rpt As C1.C1Report.C1Report) As List(Of String)
        Dim m As MethodInfo = GetType(C1.C1Report.C1Report).GetMethod("RenderLines", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return CType(m.Invoke(rpt, Nothing), List(Of C1.C1Report.ReportLine)).Select(Function(l) l.Text).ToList()
    End Function

    ''' <summary>The lines of the CV of person ID printed from his dossier in template Mau (the parameter In_mau_ho_so_2c_Bo_noi_vu), with no message on the way.</summary>
    Private Shared Function InCv(ByVal ID As Integer, ByVal Mau As String) As List(Of String)
        Db.Exec("UPDATE htThamSoHeThong SET Gia_tri = @V WHERE ID_tham_so = 'In_mau_ho_so_2c_Bo_noi_vu'", Db.P("@V", Mau))
        Dim shown As List(Of String) = Nothing
        Dim msgs As List(Of String) = DossierTests.Run(Sub(d)
                                                           d.OnForm = Function(f As Form)
                                                                          If TypeOf f IsNot frmReportView Then Return False
                                                                          shown = Lines(CType(f, frmReportView).C1Report1)
                                                                          f.Close()
                                                                          Return True
                                                                      End Function
                                                           Dim frm As New frmHoSoNhanSu(Nothing, ID)
                                                           frm.Show()
                                                           frm.cmdPrint.PerformClick()
                                                           frm.Close()
                                                       End Sub)
        Assert.Empty(msgs)
        Return shown
    End Function

    ''' <summary>In each template (the parameter In_mau_ho_so_2c_Bo_noi_vu picks it): the person's data (his home town and identity card number too), then the lists (his salary history's grade, step and coefficients with decimals too, and a period imported without a start date).</summary>
    <Fact>
    Public Sub CvPreviewShowsThePersonAndHisWorkHistory()
        Dim id As Integer = HrTestData.CanBo("CV6R01", "Trần Thị Lý Lịch", New Date(1982, 3, 15), 1)
        Db.Exec("INSERT INTO hrHoSoChinhTri (ID_can_bo) VALUES (@ID)", Db.P("@ID", id))
        Db.Exec("UPDATE hrHoSoChinh SET So_CMND = '001082000123', Dia_chi_que_quan = 'Xã Thử, Nam Định' WHERE ID_can_bo = @ID", Db.P("@ID", id))
        Db.Exec("INSERT INTO hrCongTacTrongNuoc (ID_can_bo, Tu_ngay_cong_tac, Don_vi_cong_tac, Chuc_vu_cong_tac) VALUES (@ID, '2006-09-01', 'Trường Đại học Thử', 'Giảng viên')", _
                Db.P("@ID", id))
        ' A salary history whose coefficients have decimals (2,34 and 2,67 under the users' settings); step 2 at 2,67
        ' twice, as after a change of percentage, so the CV groups those two rows; step 3 imported without a start date.
        Db.Exec("INSERT INTO hrNgachLuong (ID_ngach_luong, Ma_ngach_luong, Ten_ngach_luong, So_nam_nang_bac, So_bac_luong) VALUES (9391, 'V.07.01.03', 'Giảng viên', 3, 9)")
        Db.Exec("INSERT INTO hrLuongQuaTrinh (ID_can_bo, ID_ngach_luong_qua_trinh, Bac_luong_qua_trinh, He_so_luong_qua_trinh, Tu_ngay_luong_qua_trinh, Den_ngay_luong_qua_trinh) VALUES " & _
                "(@ID, 9391, 1, 2.34, '2010-01-01', '2012-12-31'), (@ID, 9391, 2, 2.67, '2013-01-01', '2015-12-31'), (@ID, 9391, 2, 2.67, '2016-01-01', NULL), (@ID, 9391, 3, 3.01, NULL, NULL)", Db.P("@ID", id))
        ' The template, then how it prints the name and the birth date.
        For Each mau As String() In {New String() {"0", "TRẦN THỊ LÝ LỊCH", "15 tháng 03 năm 1982"}, New String() {"1", "Trần Thị Lý Lịch", "15/03/1982"}}
            Dim shown As List(Of String) = InCv(id, mau(0))
            Assert.Contains("Họ và tên khai sinh: " & mau(1), shown)
            Assert.Contains("Sinh ngày: " & mau(2) & "   Giới tính: Nữ", shown)
            Assert.Contains(shown, Function(l) l.Contains("Trường Đại học Thử | Giảng viên"))
            Assert.Contains(shown, Function(l) l.Contains("Số CMND: 001082000123"))
            Assert.Contains("Quê quán: Xã Thử, Nam Định", shown)
            Assert.Contains("Ngạch/bậc:  | Giảng viên/1 | Giảng viên/2 | Giảng viên/2 | Giảng viên/3", shown)
            Assert.Contains("Hệ số lương:  | 2,34 | 2,67 | 2,67 | 3,01", shown)
        Next
    End Sub

    ''' <summary>In each template the post and its allowance are those of the active appointment, though an inactive one comes first in the list.</summary>
    <Fact>
    Public Sub CvShowsTheActivePost()
        Dim id As Integer = HrTestData.CanBo("CV6R03", "Lê Văn Chức Vụ", New Date(1975, 5, 5), 1)
        Db.Exec("INSERT INTO hrHoSoChinhTri (ID_can_bo) VALUES (@ID)", Db.P("@ID", id))
        Db.Exec("INSERT INTO hrChucVu (ID_chuc_vu, Ten_chuc_vu) VALUES (9361, 'Phó trưởng khoa'), (9362, 'Trưởng khoa') ON CONFLICT DO NOTHING")
        Db.Exec("INSERT INTO hrBoNhiemChucVu (ID_can_bo, ID_chuc_vu, Tu_ngay_bo_nhiem, He_so_phu_cap_chuc_vu, Trang_thai_hieu_luc) VALUES " & _
                "(@ID, 9361, '2015-01-01', 0.3, 0), (@ID, 9362, '2020-01-01', 0.5, 1)", Db.P("@ID", id))
        For Each mau As String In {"0", "1"}
            Dim shown As List(Of String) = InCv(id, mau)
            Assert.Contains(shown, Function(l) l.Contains("Chức vụ: Trưởng khoa") AndAlso l.Contains("Phụ cấp chức vụ: 0,5"))
        Next
        Db.Exec("UPDATE htThamSoHeThong SET Gia_tri = '0' WHERE ID_tham_so = 'In_mau_ho_so_2c_Bo_noi_vu'")
    End Sub

    ''' <summary>Of a salary history of thirteen entries the CV shows the latest twelve, in each template.</summary>
    <Fact>
    Public Sub CvShowsTheLatestTwelveSalaryEntries()
        Dim id As Integer = HrTestData.CanBo("CV6R02", "Trần Văn Mười Ba", New Date(1970, 1, 1), 0)
        Db.Exec("INSERT INTO hrHoSoChinhTri (ID_can_bo) VALUES (@ID)", Db.P("@ID", id))
        Db.Exec("INSERT INTO hrNgachLuong (ID_ngach_luong, Ma_ngach_luong, Ten_ngach_luong, So_nam_nang_bac, So_bac_luong) VALUES (9392, 'V.07.01.92', 'Chuyên viên', 3, 13) ON CONFLICT DO NOTHING")
        For i As Integer = 1 To 13
            Db.Exec("INSERT INTO hrLuongQuaTrinh (ID_can_bo, ID_ngach_luong_qua_trinh, Bac_luong_qua_trinh, He_so_luong_qua_trinh, Tu_ngay_luong_qua_trinh) VALUES (@ID, 9392, @B, @HS, @Tu)", _
                    Db.P("@ID", id), Db.P("@B", i), Db.P("@HS", 1.99D + i / 100D), Db.P("@Tu", New Date(1999 + i, 1, 1)))
        Next
        For Each mau As String In {"0", "1"}
            Dim shown As List(Of String) = InCv(id, mau)
            Assert.Contains("Tháng/năm:  | " & String.Join(" | ", Enumerable.Range(2001, 12).Select(Function(y) "01/" & y)), shown)
            Assert.Contains("Hệ số lương:  | " & String.Join(" | ", Enumerable.Range(1, 12).Select(Function(b) "2," & b.ToString("00"))), shown)
        Next
        Db.Exec("UPDATE htThamSoHeThong SET Gia_tri = '0' WHERE ID_tham_so = 'In_mau_ho_so_2c_Bo_noi_vu'")
    End Sub
End Class
