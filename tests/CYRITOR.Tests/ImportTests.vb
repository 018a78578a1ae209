Imports ClosedXML.Excel
Imports CYRITOR

''' <summary>Data imported from a workbook through the import window (menu 4202), each kind as its combo lists it.</summary>
Public Class ImportTests
    ''' <summary>Writes the sheet (field names, a caption row, then the data rows) and imports it as kind Loai, opening it through the window's file dialog.</summary>
    Private Shared Function Import(ByVal Loai As Integer, ByVal ParamArray rows As Object()()) As List(Of String)
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "nhap6d_" & Loai & ".xlsx")
        Using wb As New XLWorkbook()
            Dim ws = wb.Worksheets.Add("Nhap")
            For r As Integer = 0 To rows.Length - 1
                For c As Integer = 0 To rows(r).Length - 1
                    ws.Cell(r + 1, c + 1).Value = rows(r)(c)
                Next
            Next
            wb.SaveAs(file)
        End Using
        Return DossierTests.Run(Sub(d)
                                    d.OnForm = Function(f)
                                                   If f.GetType().Name <> "DialogForm" Then Return False
                                                   Dim box = f.Controls.Cast(Of Control).SelectMany(Function(c) c.Controls.Cast(Of Control)).Concat(f.Controls.Cast(Of Control)) _
                                                       .OfType(Of ComboBox).First(Function(x) x.DropDownStyle = ComboBoxStyle.DropDown)
                                                   box.Text = file
                                                   CType(f.AcceptButton, Button).PerformClick()
                                                   Return True
                                               End Function
                                    Dim frm As New frmNhapKhauDuLieu
                                    frm.Show()
                                    frm.cmdOpen.PerformClick()
                                    frm.cmbLoaiDuLieu.SelectedIndex = Loai
                                    frm.cmdUpdate.PerformClick()
                                    frm.Close()
                                End Sub)
    End Function

    ''' <summary>A sheet of main data changes the columns it holds; the birth date, department and status it lacks stay.</summary>
    <Fact>
    Public Sub MainDataSheetChangesOnlyItsColumns()
        Dim id As Integer = HrTestData.CanBo("IM6D1", "Ngô Văn Nhập", New Date(1958, 2, 2), 0)
        Db.Exec("UPDATE hrHoSoChinh SET ID_trang_thai_lam_viec = 2 WHERE ID_can_bo = @ID", Db.P("@ID", id))
        Dim msgs = Import(0, {"Ma_can_bo", "Ho_ten", "Email"}, {"Mã cán bộ", "Họ tên", "Thư"}, {"IM6D1", "Ngô Văn Nhập Mới", "nhap@example.org"})
        Assert.Contains("Bạn đã cập nhật dữ liệu thành công", msgs.Last())
        Dim dr As DataRow = Db.Table("SELECT Ho_ten, Email, Ngay_sinh, ID_phong_ban, ID_trang_thai_lam_viec FROM hrHoSoChinh WHERE ID_can_bo = @ID", Db.P("@ID", id)).Rows(0)
        Assert.Equal("Ngô Văn Nhập Mới|nhap@example.org", dr("Ho_ten").ToString & "|" & dr("Email").ToString)
        Assert.Equal(New Date(1958, 2, 2), CDate(dr("Ngay_sinh")))
        Assert.Equal(HrTestData.ID_phong_ban, CInt(dr("ID_phong_ban")))
        Assert.Equal(2, CInt(dr("ID_trang_thai_lam_viec")))
    End Sub

    ''' <summary>A sheet of political data keeps the rank and the language level each in its own field; a blank injury percentage (no injury) is no error.</summary>
    <Fact>
    Public Sub PoliticalSheetKeepsRankAndLanguageApart()
        Dim id As Integer = HrTestData.CanBo("IM6D3", "Phan Văn Hạng", New Date(1975, 4, 4), 0)
        Db.Exec("INSERT INTO hrHoSoChinhTri (ID_can_bo) VALUES (@ID)", Db.P("@ID", id))
        Dim msgs = Import(1, {"Ma_can_bo", "Trinh_do_giao_duc_pho_thong", "Hang_vien_chuc", "Trinh_do_ngoai_ngu", "Phan_tram_thuong_tat"}, {"Mã", "Phổ thông", "Hạng", "Ngoại ngữ", "Thương tật %"},
                          {"IM6D3", "Lớp 12", "Hạng III", "B1", ""})
        Assert.Contains("Bạn đã cập nhật dữ liệu thành công", msgs.Last())
        Dim dr As DataRow = Db.Table("SELECT Trinh_do_giao_duc_pho_thong, Hang_vien_chuc, Trinh_do_ngoai_ngu FROM hrHoSoChinhTri WHERE ID_can_bo = @ID", Db.P("@ID", id)).Rows(0)
        Assert.Equal("Lớp 12|Hạng III và tương đương|B1", dr(0).ToString & "|" & dr(1).ToString & "|" & dr(2).ToString)
    End Sub

    ''' <summary>A sheet of recruitment data that also holds the family sheet's current address column updates the record with the industry entry date of its own column.</summary>
    <Fact>
    Public Sub RecruitmentSheetKeepsTheEntryDateOfItsOwnColumn()
        Dim id As Integer = HrTestData.CanBo("IM6D7", "Trịnh Văn Tuyển", New Date(1982, 5, 5), 0)
        Db.Exec("INSERT INTO hrTuyenDung (ID_can_bo) VALUES (@ID)", Db.P("@ID", id))
        Dim msgs = Import(3, {"Ma_can_bo", "Ngay_vao_nganh", "Noi_o_hien_nay_gia_dinh", "Nghe_nghiep_tuyen_dung"}, {"Mã", "Ngày vào ngành", "Nơi ở hiện nay", "Nghề nghiệp"},
                          {"IM6D7", New Date(2005, 9, 1), "Số 5 phố Huế, Hà Nội", "Giảng viên"})
        Assert.Contains("Bạn đã cập nhật dữ liệu thành công", msgs.Last())
        Dim dr As DataRow = Db.Table("SELECT Ngay_vao_nganh, Nghe_nghiep_tuyen_dung FROM hrTuyenDung WHERE ID_can_bo = @ID", Db.P("@ID", id)).Rows(0)
        Assert.Equal(New Date(2005, 9, 1), CDate(dr("Ngay_vao_nganh")))
        Assert.Equal("Giảng viên", dr("Nghe_nghiep_tuyen_dung").ToString)
    End Sub

    ''' <summary>A department named in the sheet is the one of that very name, not a longer name that holds it.</summary>
    <Fact>
    Public Sub MainDataSheetFindsTheDepartmentByItsWholeName()
        Db.Exec("INSERT INTO hrPhongBan (ID_phong_ban, Ma_phong_ban, Ten_phong_ban) VALUES (9621, 'IM6DA', 'Khoa Hóa học Ứng dụng'), (9622, 'IM6DB', 'Khoa Hóa học')")
        Dim id As Integer = HrTestData.CanBo("IM6D4", "Hồ Văn Khoa", New Date(1970, 7, 7), 0)
        Dim msgs = Import(0, {"Ma_can_bo", "Ho_ten", "ID_phong_ban"}, {"Mã", "Họ tên", "Phòng ban"}, {"IM6D4", "Hồ Văn Khoa", "Khoa Hóa học"})
        Assert.Contains("Bạn đã cập nhật dữ liệu thành công", msgs.Last())
        Assert.Equal(9622, CInt(Db.Scalar("SELECT ID_phong_ban FROM hrHoSoChinh WHERE ID_can_bo = @ID", Db.P("@ID", id))))
    End Sub

    ''' <summary>A sheet of insurance periods with an empty amount cell still updates the period it names.</summary>
    <Fact>
    Public Sub InsuranceSheetWithAnEmptyAmountUpdatesThePeriod()
        Dim id As Integer = HrTestData.CanBo("IM6D5", "Đào Văn Bảo", New Date(1980, 8, 8), 0)
        Db.Exec("INSERT INTO hrBaoHiemQuanTrinh (ID_can_bo, ID_loai_phat_sinh, Tu_ngay_bao_hiem, So_thang_dong_bao_hiem) VALUES (@ID, 1, '2024-01-01', 5)", Db.P("@ID", id))
        Dim msgs = Import(9, {"Ma_can_bo", "ID_loai_phat_sinh", "Tu_ngay_bao_hiem", "So_tien_dong_bao_hiem", "So_thang_dong_bao_hiem"}, {"Mã", "Loại", "Từ ngày", "Số tiền", "Số tháng"},
                          {"IM6D5", "Tăng mới", New Date(2024, 1, 1), "", 12})
        Assert.Contains("Bạn đã cập nhật dữ liệu thành công", msgs.Last())
        Assert.Equal(12, CInt(Db.Scalar("SELECT So_thang_dong_bao_hiem FROM hrBaoHiemQuanTrinh WHERE ID_can_bo = @ID", Db.P("@ID", id))))
    End Sub

    ''' <summary>A sheet of allowance periods updates the person's own period of that allowance and coefficient.</summary>
    <Fact>
    Public Sub AllowanceSheetUpdatesThePersonsOwnPeriod()
        Dim id As Integer = HrTestData.CanBo("IM6D6", "Vũ Văn Phụ", New Date(1981, 6, 6), 0)
        Db.Exec("INSERT INTO hrPhuCapQuaTrinh (ID_can_bo, ID_loai_phu_cap, He_so_phu_cap_qua_trinh, Phan_tram_huong_phu_cap_qua_trinh, Thanh_tien_phu_cap_qua_trinh) VALUES (@ID, 1, 0.2, 100, 100000)", Db.P("@ID", id))
        Dim msgs = Import(7, {"Ma_can_bo", "ID_loai_phu_cap", "He_so_phu_cap_qua_trinh", "Phan_tram_huong_phu_cap_qua_trinh", "Thanh_tien_phu_cap_qua_trinh"}, {"Mã", "Loại", "Hệ số", "Phần trăm", "Thành tiền"},
                          {"IM6D6", "Phụ cấp chức vụ", 0.2, 100, 300000})
        Assert.Contains("Bạn đã cập nhật dữ liệu thành công", msgs.Last())
        Assert.Equal(300000D, CDec(Db.Scalar("SELECT Thanh_tien_phu_cap_qua_trinh FROM hrPhuCapQuaTrinh WHERE ID_can_bo = @ID", Db.P("@ID", id))))
    End Sub

    ''' <summary>A sheet of research projects (a kind the staff's tabs keep) adds each to its person; a code not found is listed.</summary>
    <Fact>
    Public Sub ResearchSheetAddsEachProjectToItsPerson()
        Dim id As Integer = HrTestData.CanBo("IM6D2", "Lý Thị Đề Tài", New Date(1979, 9, 9), 1)
        Dim msgs = Import(20, {"Ma_can_bo", "Ten_de_tai", "Cap_thuc_hien_de_tai", "Tu_ngay_thuc_hien"}, {"Mã", "Tên đề tài", "Cấp", "Từ ngày"},
                          {"IM6D2", "Vật liệu mới", "Bộ", New Date(2021, 3, 1)}, {"IM6DX", "Không ai", "Trường", New Date(2022, 1, 1)})
        Assert.Contains("Bạn đã chuyển dữ liệu thành công", msgs.Last())
        Dim dt As DataTable = Db.Table("SELECT Ten_de_tai, Cap_thuc_hien_de_tai, Tu_ngay_thuc_hien FROM hrDeTaiNghienCuuKhoaHoc WHERE ID_can_bo = @ID", Db.P("@ID", id))
        Assert.Equal("Vật liệu mới|Bộ", dt.Rows(0)("Ten_de_tai").ToString & "|" & dt.Rows(0)("Cap_thuc_hien_de_tai").ToString)
        Assert.Equal(New Date(2021, 3, 1), CDate(dt.Rows(0)("Tu_ngay_thuc_hien")))
        Assert.Equal(0L, CLng(Db.Scalar("SELECT COUNT(*) FROM hrDeTaiNghienCuuKhoaHoc WHERE Ten_de_tai = 'Không ai'")))
    End Sub
End Class
