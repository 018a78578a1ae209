Imports UniMark

''' <summary>
''' Graduation review, diploma numbers and verification, theses and their committees, internship,
''' certificates: each through its form, created and shown as frmMain.Show_form does it.
''' </summary>
Public Class GraduationTests
    ''' <summary>Opens a form as Show_form does: the function id first, the major after New.</summary>
    Private Shared Function Mo(Of T As {Form, New})(ByVal ID As Integer, Optional ByVal Nganh As Integer = 0) As T
        ' The function id is set before New, so the form sees it while it is being built.
        mdlCommon.gFunctionID = ID
        ' No choice remembered from an earlier window: the class is picked in the form.
        mdlCommon.gID_he = 0 : mdlCommon.gID_khoa = 0 : mdlCommon.gKhoa_hoc = 0 : mdlCommon.gID_chuyen_nganh = 0 : mdlCommon.gID_lop = 0
        Dim f As New T
        ' The major is set only after construction and only when positive. Otherwise the value
        ' left by an earlier caller stays.
        If Nganh > 0 Then mdlCommon.gNganh_xet_tot_nghiep = Nganh
        f.Show()
        ' Activate and DoEvents let the messages queued by Show run before the caller touches the
        ' form's controls.
        f.Activate()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Picks the class's system, faculty and cohort in a form's class picker, as a user does.</summary>
    Private Shared Sub Chon_lop(ByVal p As HeKhoaKhoaLop, ByVal d As MarkData)
        ' System, then faculty, then cohort: the order in which a user picks them.
        p.cmbID_he.SelectedValue = d.ID_he
        p.cmbID_khoa.SelectedValue = d.ID_khoa
        p.cmbKhoa_hoc.SelectedValue = d.Khoa_hoc
    End Sub

    ''' <summary>The launcher's user, signed in as the program does when started with a user name.</summary>
    Private Shared Sub DangNhap()
        Ui.Run(Sub()
                   ' The sign-in happens only when no user or a user other than admin is signed
                   ' in. A False from AutoLogin fails the test at once.
                   If mdlCommon.gobjUser Is Nothing OrElse mdlCommon.gobjUser.UserName <> "admin" Then Assert.True(mdlCommon.AutoLogin("admin"))
               End Sub)
    End Sub

    ''' <summary>Makes row i the grid's current row, as a click on one of its texts does.</summary>
    Private Shared Sub Dong(ByVal g As DataGridView, ByVal i As Integer)
        For Each c As DataGridViewColumn In g.Columns
            ' The first visible text-box column receives the current cell, then the loop stops.
            ' With no such column the current row is left unchanged.
            If c.Visible AndAlso TypeOf c Is DataGridViewTextBoxColumn Then g.CurrentCell = g.Rows(i).Cells(c.Index) : Exit Sub
        Next
    End Sub

    ''' <summary>Clicks a button as a user does: its tab page is brought to the front first.</summary>
    Private Shared Sub Bam(ByVal b As Button)
        ' The button's tab pages are brought forward before the click.
        Hien(b)
        b.PerformClick()
    End Sub

    ''' <summary>Brings the tab pages holding a control to the front.</summary>
    Private Shared Sub Hien(ByVal x As Control)
        Dim c As Control = x.Parent
        Do While c IsNot Nothing
            ' Climbing every parent selects each enclosing tab page in turn, so nested tabs all
            ' come forward. A TabPage's parent is cast to TabControl.
            If TypeOf c Is TabPage Then CType(c.Parent, TabControl).SelectedTab = CType(c, TabPage)
            c = c.Parent
        Loop
    End Sub

    ''' <summary>Ticks row i of a list (the Chon column), committed as a click in the grid commits it.</summary>
    Private Shared Sub Chon(ByVal dv As DataView, ByVal i As Integer)
        ' EndEdit commits the tick to the row, so the form's code reading the DataView sees Chon =
        ' True.
        dv(i)("Chon") = True
        dv(i).EndEdit()
    End Sub

    Private Shared Sub Nam_hoc(ByVal cmb As ComboBox, ByVal Nam As String)
        ' FindStringExact returns -1 for a year not in the list, and that index clears the
        ' selection.
        cmb.SelectedIndex = cmb.FindStringExact(Nam)
    End Sub

    Private Shared Sub ThamSo(ByVal Quy_che As Integer, ByVal Ma As String, ByVal Gia_tri As String)
        ' Deleting first leaves exactly one value for the parameter under this regulation,
        ' whatever earlier runs stored.
        Db.Exec("DELETE FROM svThamSoQuyChe WHERE Quy_che=@Q AND Ma_tham_so=@M", Db.P("@Q", Quy_che), Db.P("@M", Ma))
        Db.Exec("INSERT INTO svThamSoQuyChe (Quy_che, Ma_tham_so, Gia_tri) VALUES (@Q, @M, @G)", Db.P("@Q", Quy_che), Db.P("@M", Ma), Db.P("@G", Gia_tri))
    End Sub

    ''' <summary>Two students of a two-subject class: the first with 9 everywhere (4.0), the second with 6 (2.0), under a regulation of its own.</summary>
    Private Shared Function Lop_tot_nghiep(ByVal Ten As String, ByVal Quy_che As Integer) As MarkData
        DangNhap()
        Dim d As New MarkData(Ten, 2, 3, 3)
        ' The regulation is attached to the class's system, so the parameters set by ThamSo apply
        ' to this class.
        Db.Exec("UPDATE svHe SET Quy_che=@Q WHERE ID_he=@H", Db.P("@Q", Quy_che), Db.P("@H", d.ID_he))
        For Each m As Integer In d.ID_mon
            ' 9 in every subject for the first student (4.0 on the 4 scale), 6 for the second
            ' (2.0).
            d.Nhap_diem(m, d.ID_sv(0), 9, 9, 9)
            d.Nhap_diem(m, d.ID_sv(1), 6, 6, 6)
        Next
        Return d
    End Function

    Private Shared Sub Xet_tot_nghiep(ByVal f As frmXetTotNghiep, ByVal d As MarkData)
        ' The year is picked from the combo by the class's own Nam_hoc, not typed.
        Nam_hoc(f.cmbNam_hoc, d.Nam_hoc)
        f.cmbLan_thu.SelectedIndex = 0
        f.cmdXet_tot_nghiep.PerformClick()
    End Sub

    <Fact>
    Public Sub GraduationReviewTakesTheAverageFromTheRegulation()
        ' Regulation 91 belongs to this test alone, so its parameters cannot disturb other tests.
        Dim d As MarkData = Lop_tot_nghiep("XTN", 91)
        ' Minimum of 2.5 on the 4 scale: 4.0 graduates, 2.0 does not.
        ThamSo(91, "TBC_tot_nghiep", "2.5")
        Dim kq = Ui.Run(Function()
                            Using dc As New DialogCloser()
                                ' Function 357 and major 1 open the graduation review as the main
                                ' window would.
                                Dim f As frmXetTotNghiep = Mo(Of frmXetTotNghiep)(357, 1)
                               Chon_lop(f.HeKhoaKhoaLop1, d)
                       Chon_lop(f.HeKhoaKhoaLop1, d)
                                Chon_lop(f.HeKhoaKhoaLop1, d)
                                ' Picks the year and the first review round, then runs the review.
                                Xet_tot_nghiep(f, d)
                                ' Both grids are counted before the form closes.
                                Dim n As Integer = CType(f.grdViewTotNghiep.DataSource, DataView).Count
                                Dim n2 As Integer = CType(f.grdViewChuaTotNghiep.DataSource, DataView).Count
                                f.Close()
                                Return New Object() {dc.Messages, n, n2}
                            End Using
                        End Function)
        ' The form's success message must be among the dialogs it raised.
        Assert.Contains("Đã xét tốt nghiệp thành công !", CType(kq(0), List(Of String)))
        Assert.Equal(1, CInt(kq(1)))
        Assert.Equal(1, CInt(kq(2)))
        Dim r As DataRow = Db.Table("SELECT * FROM svDanhSachTotNghiep WHERE ID_sv=@S", Db.P("@S", d.ID_sv(0))).Rows(0)
        ' All marks of 9 give 4.0 on the 4 scale.
        Assert.Equal(4.0, CDbl(r("TBCHT4")), 2)
        Assert.Equal(d.Nam_hoc, r("Nam_hoc").ToString())
        ' The second student's reason quotes the regulation's minimum, 2.5, which his 2.0 misses.
        Assert.Contains("2.5", Db.Scalar("SELECT Ly_do FROM svDanhSachChuaTotNghiep WHERE ID_sv=@S", Db.P("@S", d.ID_sv(1))).ToString())
        ' A lower minimum in the regulation graduates the second student too.
        ThamSo(91, "TBC_tot_nghiep", "1.8")
        ' Same class, same round, reviewed again under the lowered minimum of 1.8.
        Ui.Run(Sub()
                   Using dc As New DialogCloser()
                       Dim f As frmXetTotNghiep = Mo(Of frmXetTotNghiep)(357, 1)
                       Chon_lop(f.HeKhoaKhoaLop1, d)
                       Xet_tot_nghiep(f, d)
                       f.Close()
                   End Using
               End Sub)
        ' 2.0 ≥ 1.8, so both students are now graduates.
        Assert.Equal(2L, CLng(Db.Scalar("SELECT COUNT(*) FROM svDanhSachTotNghiep WHERE ID_sv IN (@A, @B)", Db.P("@A", d.ID_sv(0)), Db.P("@B", d.ID_sv(1)))))
        ' The second review also removes the second student's earlier non-graduate row.
        Assert.Equal(0L, CLng(Db.Scalar("SELECT COUNT(*) FROM svDanhSachChuaTotNghiep WHERE ID_sv=@B", Db.P("@B", d.ID_sv(1)))))
    End Sub

    <Fact>
    Public Sub DiplomasAreNumberedInOrderAndVerified()
        Dim d As MarkData = Lop_tot_nghiep("VBG", 92)
        ' 1.8 lets both students graduate, so the numbering has two rows to work with.
        ThamSo(92, "TBC_tot_nghiep", "1.8")
        Dim m = Ui.Run(Function()
                           Using dc As New DialogCloser()
                               Dim f As frmXetTotNghiep = Mo(Of frmXetTotNghiep)(357, 1)
                               Chon_lop(f.HeKhoaKhoaLop1, d)
                       Chon_lop(f.HeKhoaKhoaLop1, d)
                               Xet_tot_nghiep(f, d)
                               ' The second graduate is locked: his number stays as it is.
                               Dim dv As DataView = CType(f.grdViewTotNghiep.DataSource, DataView)
                               ' The second graduate is ticked and locked before numbering.
                               Chon(dv, 1)
                               f.cmdLock.PerformClick()
                               ' The diplomas are numbered on the issuing tab, ticked in its grid.
                               f.TabControl1.SelectedTab = f.TabCapPhatVanBang
                               dv = CType(f.grdViewTotNghiepCapPhat.DataSource, DataView)
                               For i As Integer = 0 To dv.Count - 1
                                   Chon(dv, i)
                               Next
                               ' Worked example: start 12, prefix "A", suffix "/TN", 4 digits give
                               ' "A" & "0012" & "/TN" = "A0012/TN" for the first graduate.
                               f.txtTu_so.Text = "12" : f.txtDau_so_bang.Text = "A" : f.txtDuoi_so_bang.Text = "/TN" : f.txtSo_ky_tu.Text = "4"
                               f.txtSo_quyet_dinh.Text = "QĐ-15"
                               ' Bam brings the button's tab forward before clicking.
                               Bam(f.btnLap_so_vb)
                               ' Verification of the first graduate's diploma, from the issuing grid.
                               Dong(f.grdViewTotNghiepCapPhat, 0)
                               ' The handler fills the verification dialog and returns False for
                               ' any other form.
                               dc.OnForm = Function(x As Form)
                                               Dim t As frmThamTraVanBang = TryCast(x, frmThamTraVanBang)
                                               If t Is Nothing Then Return False
                                               t.txtSoQD.Text = "TT-7" : t.txtNoi_dung.Text = "Xác minh văn bằng" : t.txtKetQua.Text = "Đúng"
                                               ' The Add click is queued, so it runs after the
                                               ' handler has returned.
                                               t.BeginInvoke(New MethodInvoker(AddressOf t.cmdAdd.PerformClick))
                                               Return True
                                           End Function
                               ' Opens the verification dialog for the current row; the handler
                               ' above completes it.
                               f.cmdThamTraVanBang.PerformClick()
                               f.Close()
                               Return dc.Messages
                           End Using
                       End Function)
        Assert.Contains("Đã cập nhật số văn bằng thành công !", m)
        Assert.Contains("Đã cập nhật thành công !", m)
        Dim dt As DataTable = Db.Table("SELECT t.*, s.Ma_sv FROM svDanhSachTotNghiep t JOIN svSinhVien s ON s.ID_sv=t.ID_sv WHERE t.ID_sv IN (@A, @B) ORDER BY s.Ma_sv",
                                       Db.P("@A", d.ID_sv(0)), Db.P("@B", d.ID_sv(1)))
        ' The first graduate by student code received A0012/TN.
        Assert.Equal("A0012/TN", dt.Rows(0)("So_hieu_bang").ToString())
        Assert.Equal("QĐ-15", dt.Rows(0)("So_quyet_dinh").ToString())
        ' The locked second graduate keeps an empty number even though his row was ticked.
        Assert.Equal("", dt.Rows(1)("So_hieu_bang").ToString())
        Assert.True(CBool(dt.Rows(1)("Locked")))
        ' The verification fields of the first graduate's row hold what was typed in the dialog.
        Assert.Equal("TT-7", dt.Rows(0)("So_QD_tham_tra").ToString())
        Assert.Equal("Đúng", dt.Rows(0)("Ket_qua_tham_tra").ToString())
        ' The review date was left unticked: none is stored.
        Assert.Equal("", dt.Rows(0)("Ngay_tham_tra").ToString())
    End Sub

    <Fact>
    Public Sub DiplomaRangeEndsAtTheLastGraduatesNumber()
        Dim d As MarkData = Lop_tot_nghiep("VBD", 92)
        ThamSo(92, "TBC_tot_nghiep", "1.8")
        Dim kq() As String = Ui.Run(Function()
                                        Using dc As New DialogCloser()
                                            Dim f As frmXetTotNghiep = Mo(Of frmXetTotNghiep)(357, 1)
                                            Chon_lop(f.HeKhoaKhoaLop1, d)
                                            Xet_tot_nghiep(f, d)
                                            f.TabControl1.SelectedTab = f.TabCapPhatVanBang
                                            Dim n As Integer = CType(f.grdViewTotNghiepCapPhat.DataSource, DataView).Count
                                            ' Setting the start number refills txtDen_so, which is
                                            ' read back next.
                                            f.txtTu_so.Text = "12"
                                            Dim den As String = f.txtDen_so.Text
                                            f.Close()
                                            Return {n.ToString, den, String.Join("; ", dc.Messages)}
                                        End Using
                                    End Function)
        ' Both graduates, numbered from 12: the last number is 13.
        Assert.True(kq(0) = "2", kq(2))
        ' Worked example: 2 graduates from 12 end at 12 + 2 − 1 = 13.
        Assert.Equal("13", kq(1))
    End Sub
    <Fact>
    Public Sub ThesisReviewAndDefenceCommittee()
        ' Regulation 93: the first student averages 4.0 on the 4 scale, the second 2.0.
        Dim d As MarkData = Lop_tot_nghiep("KLV", 93)
        ' The committees' list opens inside the main window.
        Dim main As frmMain = UniMarkApp.Main
        Dim m = Ui.Run(Function()
                           Using dc As New DialogCloser()
                               ' 354: thesis for an average of 3 and more (scale 4), the graduation exam from 1,5 (typed with the users' decimal comma).
                               Dim f As frmXetLuanVan = Mo(Of frmXetLuanVan)(354)
                               Chon_lop(f.HeKhoaKhoaLop1, d)
                               Nam_hoc(f.cmbNam_hoc, d.Nam_hoc) : Nam_hoc(f.cmbNam_hoc_xet, d.Nam_hoc)
                               f.cmbHoc_ky_xet.SelectedIndex = 0 : f.cmbLan_thu.SelectedIndex = 0
                               ' Worked example: 4.0 ≥ 3 sends the first student to a thesis; 2.0
                               ' is below 3 but at least 1.5, so the second goes to the exam.
                               f.txtTBCHT4_do_an_khoa_luan.Text = "3" : f.txtTBCHT4_thi_tot_nghiep.Text = "1,5"
                               f.cmdXetTuDong.PerformClick()
                               f.Close()
                               ' 359, and its committees' list: a committee added there.
                               Dim g As frmXetLuanVanDeTaiCaoHoc = Mo(Of frmXetLuanVanDeTaiCaoHoc)(359)
                               g.cmdQuanLyHoiDong.PerformClick()
                               ' The committees' list is taken as the last one open among the
                               ' application's forms.
                               Dim l As frmXetLuanVanHoiDongList = Application.OpenForms.OfType(Of frmXetLuanVanHoiDongList)().Last()
                               Nam_hoc(l.cmbNam_hoc, d.Nam_hoc)
                               dc.OnForm = Function(x As Form)
                                               Dim a As frmXetLuanVanHoiDongAdd = TryCast(x, frmXetLuanVanHoiDongAdd)
                                               If a Is Nothing Then Return False
                                               ' The dialog is filled and saved in a queued action,
                                               ' once it is showing.
                                               a.BeginInvoke(New MethodInvoker(Sub()
                                                                                   Nam_hoc(a.cmbNam_hoc, d.Nam_hoc)
                                                                                   a.txtTen_hoi_dong.Text = "Hội đồng KLV" : a.Ho_ten_thanh_vien1.Text = "Nguyễn Chủ Tịch" : a.Vai_tro_thanh_vien1.Text = "Chủ tịch"
                                                                                   a.dtmNgay_bao_ve.Checked = True
                                                                                   a.cmdSave.PerformClick()
                                                                               End Sub))
                                               Return True
                                           End Function
                               l.cmdAdd.PerformClick()
                               ' The first committee name in the reloaded list is added to the
                               ' messages, so the assertion below can look for "Hội đồng KLV".
                               dc.Messages.Add(CType(l.grdViewHoiDong.DataSource, DataView)(0)("Ten_hoi_dong").ToString())
                               l.Close()
                               ' The thesis student goes to the committee.
                               Chon_lop(g.HeKhoaKhoaLop1, d)
                               Nam_hoc(g.cmbNam_hoc, d.Nam_hoc)
                               g.cmbLan_thu.SelectedIndex = 0
                               g.cmdSearch.PerformClick()
                               Hien(g.btnAdd_sinh_vien)
                               Dim hd As DataView = CType(g.grdViewHoiDong.DataSource, DataView)
                               ' The filter leaves only the committee just added, so row 0 is that
                               ' committee.
                               hd.RowFilter = "Ten_hoi_dong='Hội đồng KLV'"
                               ' Makes that committee the current row, which the student
                               ' assignment uses.
                               Dong(g.grdViewHoiDong, 0)
                               Dim sv As DataView = CType(g.grdViewSinhVienChuaPhanHoiDong.DataSource, DataView)
                               ' Every student not yet assigned to a committee is ticked.
                               For i As Integer = 0 To sv.Count - 1
                                   Chon(sv, i)
                               Next
                               Bam(g.btnAdd_sinh_vien)
                               g.Close()
                               Return dc.Messages
                           End Using
                       End Function)
        Assert.Contains("Đã xét đồ án/khóa luận và thi tốt nghiệp thành công !", m)
        Assert.Contains("Đã cập nhật hội đồng bảo vệ thành công !", m)
        Assert.Contains("Hội đồng KLV", m)
        Assert.Contains("Đã phân hội đồng thành công !", m)
        ' The second student was not sent to a thesis.
        Assert.Equal(0L, CLng(Db.Scalar("SELECT COUNT(*) FROM svDanhSachLuanVan WHERE ID_sv=@S", Db.P("@S", d.ID_sv(1)))))
        ' He is in the exam list as eligible.
        Assert.Equal(1L, CLng(Db.Scalar("SELECT COUNT(*) FROM svDanhSachThiTotNghiep WHERE ID_sv=@S AND Du_dieu_kien=1", Db.P("@S", d.ID_sv(1)))))
        ' The first student's thesis row is linked to the committee added above.
        Assert.Equal("Hội đồng KLV", Db.Scalar("SELECT h.Ten_hoi_dong FROM svDanhSachLuanVan x JOIN svHoiDongBaoVeLuanVanTotNghiep h ON h.ID_hoi_dong=x.ID_hoi_dong WHERE x.ID_sv=@S",
                                                 Db.P("@S", d.ID_sv(0))).ToString())
    End Sub

    <Fact>
    Public Sub InternshipPlacesTheEligibleStudents()
        DangNhap()
        ' The second subject is the programme's internship (a knowledge group named so); the first student passed the first subject, the second failed it.
        Dim d As New MarkData("TTA", 2, 3, 2)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 8, 8, 8)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(1), 2, 2, 2)
        ' A knowledge group with this name is created and returned by id.
        Dim kt As Integer = CInt(Db.Scalar("INSERT INTO svChuongTrinhDaoTaoKienThuc (Ma_kien_thuc, Ten_kien_thuc) VALUES ('TTA', 'Thực tập tốt nghiệp') RETURNING ID_kien_thuc"))
        ' Only the second subject of the programme is put in that group.
        Db.Exec("UPDATE svChuongTrinhDaoTaoChiTiet SET Kien_thuc=@K WHERE ID_dt=@D AND ID_mon=@M", Db.P("@K", kt), Db.P("@D", d.ID_dt), Db.P("@M", d.ID_mon(1)))
        Dim ID_noi As Integer = CInt(Db.Scalar("INSERT INTO svNoiThucTap (Noi_thuc_tap) VALUES ('Công ty TTA') RETURNING ID_noi_thuc_tap"))
        Dim kq = Ui.Run(Function()
                            Using dc As New DialogCloser()
                                ' 358: both ticked against 3 accumulated credits; only the first is fit.
                                Dim x As frmXetDienKienThucTap = Mo(Of frmXetDienKienThucTap)(358)
                                TranscriptTests.Chon_lop(x.HeKhoaKhoaLop1, d)
                                ' The internship subject is picked before the search, which lists
                                ' the candidates for it.
                                x.cmbMonThucTap.SelectedValue = d.ID_mon(1)
                                x.btnSeach.PerformClick()
                                Dim ds As DataView = CType(x.grdViewDanhSach.DataSource, DataView)
                                ' Both candidates are ticked, so only the credit minimum separates
                                ' them.
                                Chon(ds, 0) : Chon(ds, 1)
                                ' 3 accumulated credits are required; the second student failed
                                ' the first subject and is expected not to be fit.
                                x.txtSo_tin_chi_tich_luy.Text = "3"
                                x.btnThem.PerformClick()
                                ' The list of the fit, printed.
                                Dim ban_in As String = ""
                                ' The handler records the report name and the student codes it
                                ' prints, then closes the report view.
                                dc.OnForm = Function(v As Form)
                                                Dim rv As frmReportView = TryCast(v, frmReportView)
                                                If rv Is Nothing Then Return False
                                                Dim rs As Object = rv.C1Report1.DataSource.Recordset
                                                ' The report's recordset may be a DataTable or a
                                                ' DataView, and either is read as a view.
                                                Dim dong As DataView = If(TypeOf rs Is DataTable, CType(rs, DataTable).DefaultView, TryCast(rs, DataView))
                                                ban_in = rv.mReportName & ": " & String.Join(",", dong.Cast(Of DataRowView).Select(Function(h) h("Ma_sv").ToString()))
                                                rv.Close()
                                                Return True
                                            End Function
                                x.cmdPrint.PerformClick()
                                ' The handler is cleared so the next forms are not treated as
                                ' reports.
                                dc.OnForm = Nothing
                                x.Close()
                                ' Function 355 opens the internship assignment form.
                                Dim f As frmPhanCongThucTap = Mo(Of frmPhanCongThucTap)(355)
                                Chon_lop(f.HeKhoaKhoaLop1, d)
                                ' The specialisation is picked as well, which the assignment lists
                                ' are filtered by.
                                f.HeKhoaKhoaLop1.cmbID_chuyen_nganh.SelectedValue = d.ID_chuyen_nganh
                                ' The place first: choosing it reloads the lists.
                                f.cmbNoiThucTap.SelectedValue = ID_noi
                                ' Both dates are ticked so the internship has a start and an end.
                                f.dtpTu_ngay_thuc_tap.Checked = True : f.dtpDen_ngay_thuc_tap.Checked = True
                                Hien(f.btnThem)
                                Dim dv As DataView = CType(f.grdViewDanhSach.DataSource, DataView)
                                ' The number of students the form lists for assignment, asserted
                                ' to be 1.
                                Dim n As Integer = dv.Count
                                Dong(f.grdViewDanhSach, 0)
                                ' The first listed student is made current and ticked before Add.
                                Chon(dv, 0)
                                Bam(f.btnThem)
                                ' The assigned list is counted after the Add click.
                                Dim n2 As Integer = CType(f.grdViewNoiThucTap.DataSource, DataView).Count
                                f.Close()
                                Return New Object() {n, n2, dc.Messages, ban_in}
                            End Using
                        End Function)
        Assert.Equal(1, CInt(kq(0)))
        ' No dialog at all was raised during the run.
        Assert.Empty(CType(kq(2), List(Of String)))
        ' Only TTA01, the fit student, is in the printed list.
        Assert.Equal("DanhSachPhanCongThucTapTotNghiep: TTA01", CStr(kq(3)))
        Assert.Equal(1, CInt(kq(1)))
        Dim r As DataRow = Db.Table("SELECT * FROM svDanhSachThucTap WHERE ID_sv=@S", Db.P("@S", d.ID_sv(0))).Rows(0)
        Assert.Equal(ID_noi, CInt(r("ID_noi_thuc_tap")))
        ' The first student is in the first internship round, at the chosen place.
        Assert.Equal(1, CInt(r("Dot_thuc_tap")))
    End Sub

    <Fact>
    Public Sub CertificateGoesToThoseWhoPassItsSubjects()
        ' Regulation 0 is written to the class's system here.
        Dim d As MarkData = Lop_tot_nghiep("CCA", 0)
        Dim ID_cc As Integer = CInt(Db.Scalar("INSERT INTO svLoaiChungChi (Ky_hieu, Loai_chung_chi) VALUES ('CCA', 'Chứng chỉ CCA') RETURNING ID_chung_chi"))
        ' Only the first subject makes up this certificate.
        Db.Exec("INSERT INTO svLoaiChungChiDanhSachMon (ID_chung_chi, ID_mon, ID_dt) VALUES (@C, @M, @DT)", Db.P("@C", ID_cc), Db.P("@M", d.ID_mon(0)), Db.P("@DT", d.ID_dt))
        Dim kq = Ui.Run(Function()
                            Using dc As New DialogCloser()
                                Dim f As frmXetMonChungChi = Mo(Of frmXetMonChungChi)(356, 1)
                                Chon_lop(f.HeKhoaKhoaLop1, d)
                                f.cmbID_chung_chi.SelectedValue = ID_cc
                                ' Each subject must reach 7: the second student (6) does not.
                                f.chkTung_hoc_phan.Checked = True : f.txtDiem_HP_dat.Text = "7"
                                f.chkTBC_hoc_phan.Checked = False
                                f.cmdTongHop.PerformClick()
                                Dim dv As DataView = CType(f.grdViewDanhSachChuaCap.DataSource, DataView)
                                ' Count of eligible students, asserted to be 1.
                                Dim n As Integer = dv.Count
                                For i As Integer = 0 To dv.Count - 1
                                    Chon(dv, i)
                                Next
                                ' Ticked eligible students are issued the certificate; the issued
                                ' list is counted next.
                                Bam(f.btnThem1)
                                Dim n2 As Integer = CType(f.grdViewDanhSachDaCap.DataSource, DataView).Count
                                ' Cấp chứng chỉ: the class's certificates, printed.
                                f.cmdCap_cc.PerformClick()
                                Dim p As frmInChungChiSinhVien = Application.OpenForms.OfType(Of frmInChungChiSinhVien)().Last()
                                ' The class is chosen in the print form's tree.
                                MarkEntryTests.Chon_lop(p.trvLop, d)
                                Dim ban_in As String = ""
                                dc.OnForm = Function(x As Form)
                                                Dim rv As frmReportView = TryCast(x, frmReportView)
                                                If rv Is Nothing Then Return False
                                                ' Here the recordset is cast to a DataTable
                                                ' directly.
                                                Dim rs As DataTable = CType(rv.C1Report1.DataSource.Recordset, DataTable)
                                                ban_in = rv.mReportName & ": " & String.Join(",", rs.Rows.Cast(Of DataRow).Select(Function(x1) x1("Ma_sv").ToString()))
                                                rv.Close()
                                                Return True
                                            End Function
                                p.cmdPrint.PerformClick()
                                p.Close()
                                f.Close()
                                Return New Object() {n, n2, dc.Messages, ban_in}
                            End Using
                        End Function)
        Assert.Equal(1, CInt(kq(0)))
        Assert.Contains("Đã thêm chứng chỉ thành công !", CType(kq(2), List(Of String)))
        Assert.Equal(1, CInt(kq(1)))
        Dim r As DataRow = Db.Table("SELECT * FROM svChungChiSinhVien WHERE ID_chung_chi=@C", Db.P("@C", ID_cc)).Rows(0)
        Assert.Equal(d.ID_sv(0), CInt(r("ID_sv")))
        Assert.Equal(d.ID_dt, CInt(r("ID_dt")))
        ' The certificate stores each subject with its mark, such as "CCAM1: 9".
        Assert.Contains("CCAM1: 9", r("Noi_dung_hoc_phan").ToString())
        Assert.Equal("ChungChiSinhVien: CCA01", CStr(kq(3)))
    End Sub

    <Fact>
    Public Sub GraduationNeedsThePassMarkOfTheRegulationAndNoOtherDebt()
        Dim d As MarkData = Lop_tot_nghiep("QTN", 94)
        ' 1.5 on the 4 scale: both averages, 4.0 and 2.0, reach it, so the average is not what
        ' blocks graduation.
        ThamSo(94, "TBC_tot_nghiep", "1.5")
        ' The regulation's pass mark above the second student's 6, and another debt of the first.
        ThamSo(94, "Diem_hoc_phan_dat", "6.5")
        ' The first student gets another debt of type 1, so he is blocked despite passing.
        Db.Exec("INSERT INTO svDanhSachNoTotNghiepKhac (ID_sv, ID_loai_no_khac, Noi_dung) VALUES (@S, 1, 'Học phí')", Db.P("@S", d.ID_sv(0)))
        ' The business class runs the review directly, with no form.
        Dim c As New GarviLin.MarkCore.Business.DiemHocVu(d.ID_he, "admin")
        ' The class's list is passed twice, with the year from MarkData.
        c.XetTotNghiepRaTruong(d.Lop(), d.Lop(), 1, "admin", 1, d.Nam_hoc)
        ' Neither student graduates: one has the other debt, the other two failed subjects.
        Assert.Equal(0L, CLng(Db.Scalar("SELECT COUNT(*) FROM svDanhSachTotNghiep WHERE ID_sv IN (@A, @B)", Db.P("@A", d.ID_sv(0)), Db.P("@B", d.ID_sv(1)))))
        ' The first student's reason names the other debt.
        Assert.Contains("Còn nợ khác", Db.Scalar("SELECT Ly_do FROM svDanhSachChuaTotNghiep WHERE ID_sv=@S", Db.P("@S", d.ID_sv(0))).ToString())
        ' The second student's reason counts both subjects failed under the 6.5 pass mark.
        Assert.Contains("Nợ 2 học phần", Db.Scalar("SELECT Ly_do FROM svDanhSachChuaTotNghiep WHERE ID_sv=@S", Db.P("@S", d.ID_sv(1))).ToString())
    End Sub
End Class
