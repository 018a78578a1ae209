Imports System.IO
Imports System.Reflection
Imports ClosedXML.Excel

''' <summary>Teachers' and students' portal accounts, teaching assignments, the teachers' import.</summary>
Public Class AccountTests
    Friend Shared Function NewTeacher(ByVal Ma_cb As String, ByVal Ho_ten As String) As Integer
        ' RETURNING hands back the new ID_cb, converted to the teacher's ID; the email is built
        ' from the lower-cased code.
        Return CInt(Db.Scalar("INSERT INTO tkbGiaoVien (Ma_cb, Ho_ten, ID_khoa, Email) VALUES (@m, @h, 1, @e) RETURNING ID_cb", Db.P("@m", Ma_cb), Db.P("@h", Ho_ten), Db.P("@e", Ma_cb.ToLower & "@127.0.0.1")))
    End Function

    Friend Shared Function NewClassWithStudent(ByVal Ten_lop As String, ByVal Ma_sv As String) As Integer
        ' Creates the class and keeps its ID so the student can be put into it and the ID
        ' returned.
        Dim lop As Integer = CInt(Db.Scalar("INSERT INTO svLop (Ten_lop, ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh, Nien_khoa) VALUES (@t, 1, 1, 2024, 1, '2024-2028') RETURNING ID_lop", Db.P("@t", Ten_lop)))
        Db.Exec("INSERT INTO svSinhVien (Ma_sv, Ho_ten, Ngay_sinh, Email, ID_lop) VALUES (@m, 'Hoàng Minh Đức', '2005-03-07', @e, @l)", Db.P("@m", Ma_sv), Db.P("@e", Ma_sv.ToLower & "@127.0.0.1"), Db.P("@l", lop))
        Return lop
    End Function

    ''' <summary>Selects class ID_lop in a TreeViewLop, as a click on it does.</summary>
    Friend Shared Sub SelectClass(ByVal trv As TreeViewLop, ByVal ID_lop As Integer)
        ' Find with searchAllChildren True searches the whole tree for the key "lop" & ID_lop, and
        ' (0) throws when no node has it; setting SelectedNode selects it as a click does.
        trv.tvLop.SelectedNode = trv.tvLop.Nodes.Find("lop" & ID_lop, True)(0)
    End Sub

    <Fact>
    Public Sub TeacherAccountsSubjectsAndClasses()
        StandIns.Admin()
        Dim cb As Integer = NewTeacher("GV001", "Nguyễn Văn Bình")
        Dim cb2 As Integer = NewTeacher("GV002", "Trần Thị Hoa")
        ' One subject, assigned to the first teacher below.
        Dim mon As Integer = CInt(Db.Scalar("INSERT INTO svMonHoc (Ky_hieu, Ten_mon) VALUES ('LT01', 'Lập trình') RETURNING ID_mon"))
        Dim lops As New List(Of Integer)
        For Each t As String In {"CNTT-K24B", "CNTT-K24C"}
            lops.Add(CInt(Db.Scalar("INSERT INTO svLop (Ten_lop, ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh) VALUES (@t, 1, 1, 2024, 1) RETURNING ID_lop", Db.P("@t", t))))
        Next
        Dim msgs As List(Of String) = Ui.Run(Function()
            ' MsgBoxResult.Yes is the answer given to the questions shown during the run.
            Using d As New DialogCloser(MsgBoxResult.Yes)
                d.OnForm = Function(f)
                               If TypeOf f Is frmBoMonChonMonHoc Then
                                   Dim m = CType(f, frmBoMonChonMonHoc)
                                   ' Ticks the subject in the chooser; the Chọn click is posted
                                   ' with BeginInvoke so it runs from the dialog's own message
                                   ' loop once that is shown.
                                   StandIns.ClickCell(m.grdMonHoc, "ID_mon", mon, "Chon")
                                   m.BeginInvoke(Sub() StandIns.Click(m.cmdChon))
                                   Return True
                               ElseIf TypeOf f Is frmGiaoVienGanMonLop Then
                                   ' Two classes ticked, the second still the current cell when Lưu is clicked.
                                   Dim g = CType(f, frmGiaoVienGanMonLop)
                                   ' Each new class is ticked in turn, leaving the last one
                                   ' current.
                                   lops.ForEach(Sub(l) StandIns.ClickCell(g.grdLopAccess, "ID_lop", l, "Chon"))
                                   g.BeginInvoke(Sub() StandIns.Click(g.cmdSave))
                                   Return True
                               End If
                               Return False
                           End Function
                Dim frm As New frmUserGiaoVienList
                frm.Show()
                ' Login names and passwords are created for the listed teachers, then saved with
                ' cmdLuu.
                StandIns.Click(frm.cmdCreateTenDangNhap)
                StandIns.Click(frm.cmdCreateMatKhau)
                StandIns.Click(frm.cmdLuu)
                ' Selects the first teacher before the subject and class assignments.
                StandIns.ClickCell(frm.grdViewGiangVien, "ID_cb", cb, "Ho_ten")
                StandIns.Click(frm.cmdAddMon)
                StandIns.ClickCell(frm.grdViewMon, "ID_mon", mon, "Ten_mon")
                ' Opens the class assignment for the selected teacher and subject.
                StandIns.Click(frm.cmdAddLop)
                frm.Close()
                Return d.Messages
            End Using
        End Function)
        ' The count of 2 expects the list to hold just the two teachers added here.
        Assert.Contains("Đã cập nhật lại tên đăng nhập và mật khẩu cho 2 giảng viên thành công !", msgs)
        Dim dt As DataTable = Db.Table("SELECT Ten_dang_nhap, Mat_khau FROM tkbGiaoVien WHERE ID_cb IN (@cb, @cb2) ORDER BY ID_cb", Db.P("@cb", cb), Db.P("@cb2", cb2))
        ' Each login is the last word of the full name without diacritics, followed by the
        ' initials of the other words in order.
        Assert.Equal({"BinhNV", "HoaTT"}, dt.Rows.Cast(Of DataRow).Select(Function(r) r("Ten_dang_nhap").ToString))
        ' Passwords are checked only for their length of 10 characters.
        Assert.All(dt.Rows.Cast(Of DataRow), Sub(r) Assert.Equal(10, r("Mat_khau").ToString.Length))
        Assert.Equal(1, CInt(Db.Scalar("SELECT COUNT(*) FROM tkbGiaoVienMonDay WHERE ID_cb = @cb AND ID_mon = @m", Db.P("@cb", cb), Db.P("@m", mon))))
        ' One assignment row per ticked class.
        Assert.Equal(2, CInt(Db.Scalar("SELECT COUNT(*) FROM tkbGiaoVienMonLop WHERE ID_cb = @cb AND ID_mon = @m", Db.P("@cb", cb), Db.P("@m", mon))))
    End Sub

    <Fact>
    Public Sub TeachersImportedFromExcelIntoAFaculty()
        StandIns.Admin()
        ' A fixed file name in the temp folder, overwritten on each run.
        Dim file As String = Path.Combine(Path.GetTempPath(), "gv_import.xlsx")
        Using wb As New XLWorkbook()
            Dim ws = wb.Worksheets.Add("DanhSach")
            Dim fields() As String = {"Ma_cb", "Ho_ten", "Ngay_sinh", "Gioi_tinh", "So_dien_thoai", "Email", "Ten_dang_nhap", "Mat_khau"}
            ' Three rows: field names, a caption row and one teacher.
            Dim rows()() As String = {fields, New String() {"Mã cán bộ", "Họ và tên", "", "", "", "", "", ""}, New String() {"GV100", "Phạm Thị Dung", "1980-05-01", "Nữ", "0901", "dung@127.0.0.1", "dungpt", "Pass123"}}
            For r As Integer = 0 To 2
                For c As Integer = 0 To 7
                    ' Written from row 3 and column 1, so the field names sit on row 3 and the
                    ' teacher on row 5.
                    ws.Cell(r + 3, c + 1).Value = rows(r)(c)
                Next
            Next
            wb.SaveAs(file)
        End Using
        Dim msgs As List(Of String) = Ui.Run(Function()
            Using d As New DialogCloser()
                d.OnForm = Function(f)
                               Dim x = TryCast(f, frmDanhSachGiangVienImportExcel)
                               If x Is Nothing Then Return False
                               ' The file the user picks in the open dialog.
                               GetType(frmDanhSachGiangVienImportExcel).GetField("xlsFileName", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(x, file)
                               ' Fills the sheet combo from the file's sheet names, as picking a
                               ' file does, and then selects the only sheet.
                               mdlCommon.FillCombo(x.cmbChonFile, New GarviLin.UniLibrary.ExportToExcel().GetSheetNameTable(file).DefaultView, "SheetName", "SheetName1")
                               x.cmbChonFile.SelectedIndex = 0
                               ' Save is posted to run from the import dialog's own message loop.
                               x.BeginInvoke(Sub() StandIns.Click(x.cmdSave))
                               Return True
                           End Function
                Dim frm As New frmMoodleUserGiangVien
                frm.Show()
                ' The faculty the teachers are imported into; the stored ID_khoa of 2 is checked
                ' below.
                frm.cmbKhoa.SelectedValue = 2
                StandIns.Click(frm.cmdImportExcel)
                frm.Close()
                Return d.Messages
            End Using
        End Function)
        ' One new teacher and none updated, since the code GV100 did not exist before.
        Assert.Contains("Đã thêm mới 1 giảng viên và cập nhật 0 giảng viên thành công !", msgs)
        Dim dt As DataTable = Db.Table("SELECT Ho_ten, ID_khoa, ID_gioi_tinh, Ten_dang_nhap, Mat_khau FROM tkbGiaoVien WHERE Ma_cb = 'GV100'")
        ' The gender text is stored as ID_gioi_tinh 1, and the login and password are kept as
        ' written in the sheet.
        Assert.Equal("Phạm Thị Dung|2|1|dungpt|Pass123", String.Join("|", dt.Rows(0).ItemArray))
    End Sub

    <Fact>
    Public Sub StudentAndParentPortalPasswordsFromCodeAndBirthDate()
        StandIns.Admin()
        Dim lop As Integer = NewClassWithStudent("KT-K24A", "SV001")
        Dim msgs As List(Of String) = Ui.Run(Function()
            Using d As New DialogCloser()
                Dim frm As New frmUserSinhVien
                frm.Show()
                ' The class must be selected for its students to be listed.
                SelectClass(frm.trvLop, lop)
                frm.chkMa_sv.Checked = True
                frm.chkNgay_sinh.Checked = True
                frm.chkAll.Checked = True
                ' With both code and birth date ticked, the student passwords are built from both.
                StandIns.Click(frm.cmdCreateSV)
                ' Unticked before the parents' passwords are built, so those use the birth date
                ' alone.
                frm.chkMa_sv.Checked = False
                StandIns.Click(frm.cmdCreatePhuhuynh)
                ' Save stores the generated passwords and the active state.
                StandIns.Click(frm.cmdSave)
                frm.Close()
                Return d.Messages
            End Using
        End Function)
        Assert.Contains("Cập nhật thành công mật khẩu và trạng thái kích hoạt mật khẩu sinh viên !", msgs)
        Dim dt As DataTable = Db.Table("SELECT Mat_khau, Mat_khau_phu_huynh, Active FROM svSinhVien WHERE Ma_sv = 'SV001'")
        ' The student password is the code followed by the birth date as day, month and four-digit
        ' year; the parent's is the date digits alone; Active is set.
        Assert.Equal("SV00107032005|07032005|True", String.Join("|", dt.Rows(0).ItemArray))
    End Sub
End Class
