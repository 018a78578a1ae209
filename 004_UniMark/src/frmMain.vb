Imports GarviLin.BLL.Business
Imports GarviLin.Catalogue
Imports System.Threading
Imports System.Globalization
Imports GarviLin.UniLibrary
Imports HttpDownload
''' <summary>
''' Main MDI window. It builds the side panels and menus from the user's rights, maps function ids
''' to screens, and logs each screen it opens.
''' </summary>
Public Class frmMain

#Region "Fields"

    Private Loader As Boolean = False
    ''' <summary>
    ''' Empty until the system parameters are read after login. "1" selects the plan-based grade
    ''' entry screens for 334 and 336, and any other value selects the credit-class screens.
    ''' </summary>
    Private Nhap_diem_lop_ke_hoach As String = ""
#End Region

#Region "Ham xu ly"
    Private Sub Doc_tham_so_he_thong()
        Dim objThamSoHeThong_BLL As New ThamSoHeThong_BLL
        Dim mDataView As DataView

        mDataView = objThamSoHeThong_BLL.Load_ThamSoHeThong(gID_ph).DefaultView

        gDon_vi_su_dung = objThamSoHeThong_BLL.Doc_tham_so(mDataView, "Don_vi_su_dung")
        gTen_truong = objThamSoHeThong_BLL.Doc_tham_so(mDataView, "Ten_truong")


        Nhap_diem_lop_ke_hoach = objThamSoHeThong_BLL.Doc_tham_so(mDataView, "Nhap_diem_lop_ke_hoach")
    End Sub

    ''' <summary>
    ''' Reads LangDefault from EvreniaSetup.ini beside the executable: 1 gives ja-JP, 2 gives fr, 3
    ''' gives de, and any other number leaves the culture unchanged. An empty or non-numeric value
    ''' makes CInt throw.
    ''' </summary>
    Private Sub ThietLapNgonNgu()
        Dim paths As String = System.IO.Path.GetDirectoryName(Application.ExecutablePath).ToLower + "\EvreniaSetup.ini"
        Dim ini As New IniFile(paths)
        Dim mLangDefault As Integer


        mLangDefault = CInt(ini.ReadValue("EVRENIA_LANG", "LangDefault"))

        If mLangDefault = 1 Then
            ' Only the current thread's UI culture changes, so only forms created afterwards use
            ' it. This window has already applied its resources.
            Thread.CurrentThread.CurrentUICulture = New CultureInfo("ja-JP")
            gLanguage = "ja-JP"
            gLang_tran = True
        ElseIf mLangDefault = 2 Then
            Thread.CurrentThread.CurrentUICulture = New CultureInfo("fr")
            gLanguage = "fr"
            gLang_tran = False
        ElseIf mLangDefault = 3 Then
            Thread.CurrentThread.CurrentUICulture = New CultureInfo("de")
            gLanguage = "de"
            gLang_tran = False
        End If


    End Sub

    ''' <summary>
    ''' Matches on Form.Name, not on function id. Ids that create the same form class (361/362,
    ''' 356/389, 357/386) therefore share one window, and opening the second only focuses the first.
    ''' </summary>
    Private Function CheckFormExist(ByVal frm As Form) As Boolean
        Dim child As Form
        For Each child In Me.MdiChildren
            If child.Name = frm.Name Then
                child.Select()
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Callers must set frm.Tag first, because MdiChildActivate reads it once the form is shown.
    ''' </summary>
    Private Sub FormSelected(ByVal frm As Form, ByVal FunctionID As String)
        ' For unit "CDHH1" the caption comes from the function catalogue. An empty name keeps the
        ' caption the form already has.
        If gDon_vi_su_dung = "CDHH1" Then
            Dim objDanhMuc_BLL As New DanhMuc_BLL
            Dim mTenChucNang As String
            mTenChucNang = objDanhMuc_BLL.Load_TenChucNang(FunctionID)
            If mTenChucNang <> "" Then

                frm.Text = mTenChucNang
            End If
        End If

        ' When a window with this Name is open, the new instance is dropped unshown and no log
        ' entry is sent.
        If CheckFormExist(frm) Then
            frm.Dispose()
            Exit Sub
        End If
        frm.MdiParent = Me
        frm.StartPosition = FormStartPosition.CenterScreen
        frm.WindowState = FormWindowState.Maximized
        frm.Show()

        ' Ghi log người dùng
        Dim log As GarviLin.UniLibrary.Entity.LogNguoiDung
        ' The log is sent only for newly shown windows. It records frm.Text, so the logged name is
        ' the caption after any "CDHH1" rename.
        Dim myPush As PushNotification
        log = New GarviLin.UniLibrary.Entity.LogNguoiDung
        myPush = New PushNotification

        log.Ma_truong = gDon_vi_su_dung
        log.Ten_truong = gTen_truong
        log.Phan_he = "UniMark"
        log.Ma_chuc_nang = FunctionID
        log.Ten_chuc_nang = frm.Text
        log.Ten_nguoi_dung = gobjUser.UserName
        log.Ho_ten_nguoi_dung = gobjUser.FullName
        log.Ten_don_vi = gobjUser.Phong_ban
        myPush.postDataSendLogNguoidung(log)

    End Sub
    ''' <summary>
    ''' FunctionID is an ID_quyen value. A non-numeric id makes CInt throw, which is caught below
    ''' and shown as a message.
    ''' </summary>
    Private Sub Show_form(ByVal FunctionID As String)
        Try
            gFunctionID = CInt(FunctionID)
            ' The Catalogue module's copies of the user and function id are set before any form is
            ' created. Keep this order if a form reads them while it is built.
            GarviLin.Catalogue.mdlCommon.gobjUser = gobjUser
            GarviLin.Catalogue.mdlCommon.gFunctionID = gFunctionID
            Dim mForm As Form = Nothing
            ' An id with no Case leaves mForm as Nothing, so nothing opens and no error is shown.
            Select Case FunctionID
                Case "311" 'Danh mục môn học, thành phần môn học
                    mForm = New frmMonHocList
                Case "312" 'Chương trình và kế hoạch đào tạo
                    mForm = New frmChuongTrinhDaoTaoList
                Case "321" 'Danh sách SV không đủ điều kiện dự thi
                    mForm = New frmDanhSachKhongDuDieuKienThi
                Case "322" 'Tổ chức thi
                    mForm = New frmToChucThiList
                Case "323" 'Bốc thăm
                    mForm = New frmToChucThiDongTuiThuCong
                Case "324" 'Tổ chức thi - Fill túi thi tự động
                    mForm = New frmToChucThiDongTuiTuDong
                Case "325" 'Tổ chức thi - Fill túi thi theo quy tắc
                    mForm = New frmToChucThiDongTuiTheoQuyTac
                Case "326" 'Lập danh sách thi - cải thiện
                    mForm = New frmLapDanhSachThiCaiThienDiem
                Case "331" 'Nhập điểm Quản lý lớp
                    mForm = New frmDanhSachLop
                Case "332" 'Nhập điểm - Danh sách SV theo lớp tín chỉ
                    mForm = New frmDanhSachSinhVienLopTinChi
                Case "333" 'Nhập điểm thành phần theo lớp
                    mForm = New frmNhapDiemThanhPhanLop
                Case "334" ' Nhập điểm thành phần lớp theo nhóm ngành 2
                    If Nhap_diem_lop_ke_hoach = "1" Then ' Nhập điểm lớp theo kế hoạch
                        mForm = New frmNhapDiemThanhPhanLopKeHoach
                    Else
                        mForm = New frmNhapDiemThanhPhanLopTinChi ' Nhập điểm lớp theo lớp tín chỉ
                    End If
                Case "335" 'Nhập điểm thi lớp
                    mForm = New frmNhapDiemThiLop
                Case "336" 'Nhập điểm thi lớp theo nhóm ngành 2
                    If Nhap_diem_lop_ke_hoach = "1" Then ' Nhập điểm thi lớp theo kế hoạch
                        mForm = New frmNhapDiemThiLopKeHoach
                    Else
                        mForm = New frmNhapDiemThiLopTinChi ' Nhập điểm thi lớp theo lớp tín chỉ
                    End If

                Case "337" 'Nhập điểm thi phòng
                    mForm = New frmNhapDiemThiPhong
                Case "338" 'Nhập theo túi thi
                    mForm = New frmNhapDiemTuiThi
                Case "339" 'Nhập điểm bằng excel
                    mForm = New frmNhapDiemExcel
                Case "3310" 'Tra cứu log điểm
                    mForm = New frmTraCuuLogDiem
                Case "3312" 'Điểm thưởng
                    mForm = New frmDiemThuongHocTap
                Case "3313" 'Điểm thưởng Toàn khoá
                    mForm = New frmDiemThuongToanKhoa
                Case "3314" ' Huỷ kết quả điểm
                    mForm = New frmHuyKetQuaDiemList
                Case "3315" 'Nhập điểm bằng cách chọn từng sinh viên
                    mForm = New frmNhapDiemTungSinhVien
                Case "341" 'Tìm kiếm đơn giản
                    mForm = New frmTimKiemDonGian
                Case "342" 'Tìm kiếm nâng cao
                    mForm = New frmTimKiemNangCao
                Case "343" 'Tổng hợp sv thi lại
                    mForm = New frmTongHopSinhVienThiLai

                Case "344" 'Tổng hợp học kỳ
                    mForm = New frmTongHopHocKy
                Case "345" 'Tổng hợp năm học
                    mForm = New frmTongHopNamHoc
                Case "346" 'Tổng hợp toàn khóa 
                    mForm = New frmTongHopHocToanKhoa
                Case "347" 'Tổng hợp tích lũy
                    mForm = New frmTongHopHocTichLuy
                Case "348" 'Tổng hợp điểm chi tiết SV
                    mForm = New frmBangDiemChiTietSinhVien
                Case "349" 'Thông tin điểm chi tiết SV
                    mForm = New frmThongTinDiemChiTietSinhVien
                Case "3410" 'Thống kê SV thiếu điểm thành phần và điểm thi
                    mForm = New frmThongKeSinhVienThieuDiemThanhPhanVaDiemThi
                Case "3411" 'Thống kê SV đã học vượt nhóm tự chọn
                    mForm = New frmThongKeSinhVienHocVuotNhomTuChon
                Case "3412" 'Thống kê kết quả nhập điểm
                    mForm = New frmThongKeNhapDiem
                Case "3413" 'Thống kê xếp loại học tập theo lớp tín chỉ
                    mForm = New frmThongKeXepLoaiHocTapTheoLop
                Case "3414" 'Thống kê kết quả thi theo môn 
                    mForm = New frmThongKeXepLoaiDiemTheoHocPhan
                Case "351" 'Xét tiếp tục học
                    mForm = New frmXetHocTiepThoiHocNgungHoc
                Case "352" 'Xét cảnh báo tín chỉ
                    mForm = New frmXetCanhBaoTinChi
                Case "353" 'In quyết định thôi học
                    mForm = New frmQuyetDinhThoiHocList
                Case "354" 'In giấy chứng nhận điều kiện làm lv
                    mForm = New frmXetLuanVan
                Case "355" 'In giấy phân công ngày tốt thực tập
                    mForm = New frmPhanCongThucTap
                Case "356" 'Xét điều kiện thi chứng chỉ
                    mForm = New frmXetMonChungChi
                    ' This is set after New, so the form's constructor still sees the previous
                    ' value. Only code that runs later, such as Load, sees 1. Cases 386 and 389
                    ' set 2 in the same way.
                    gNganh_xet_tot_nghiep = 1
                Case "357" 'Xét tốt nghiệp
                    mForm = New frmXetTotNghiep
                    gNganh_xet_tot_nghiep = 1
                Case "358" 'Xét điều kiện thực tập
                    mForm = New frmXetDienKienThucTap
                Case "359" 'Xét điều kiện làm luận văn đề tài cao học
                    mForm = New frmXetLuanVanDeTaiCaoHoc
                Case "360" 'Danh sách nợ để xét tốt nghiệp
                    ' Unit "DHTDTTBN" gets a different screen for the same function id.
                    If gDon_vi_su_dung = "DHTDTTBN" Then
                        mForm = New frmXetDieuKienTotNghiepKhac
                    Else
                        'Danh sách nợ thi tốt nghiệp
                        mForm = New frmDanhSachNoTotNghiepKhac
                    End If
                Case "381" 'Nhập điểm - Danh sách theo nhóm ngành 2
                    mForm = New frmDanhSachSinhVienNganh2
                Case "382" 'Nhập điểm thành phần
                    mForm = New frmNhapDiemThanhPhanNganh2
                Case "383" 'Nhập điểm thi thuần
                    mForm = New frmNhapDiemThiNganh2
                Case "384" 'Tổng hợp toàn khoá theo nhóm ngành 2
                    mForm = New frmTongHopHocToanKhoaNganh2
                Case "385" 'Tổng hợp tích lũy theo nhóm ngành 2
                    mForm = New frmTongHopHocTichLuyNganh2
                Case "386" 'Xét tốt nghiệp
                    mForm = New frmXetTotNghiep
                    gNganh_xet_tot_nghiep = 2
                Case "387" 'Khoá thành phần theo nhóm ngành 2
                    mForm = New frmKhoaDiemThanhPhanNganh2
                Case "388" 'Khoá thi đợt thuần theo nhóm ngành 2
                    mForm = New frmKhoaDiemThiNganh2
                Case "389" 'Xét chứng chỉ theo nhóm ngành 2
                    mForm = New frmXetMonChungChi
                    gNganh_xet_tot_nghiep = 2
                Case "3810" 'Xét ngừng học thôi học
                    mForm = New frmXetNgungHocThoiHocNganh2
                Case "361" 'Tham số quy chế
                    mForm = New frmThamSoQuyChe
                Case "362" 'Tham số quy chế
                    mForm = New frmThamSoQuyChe
                Case "364" 'Khoá dữ liệu điểm thi lớp
                    mForm = New frmKhoaDulieuDiemThiLopHC
                Case "365" 'Khoá dữ liệu điểm thi theo phòng
                    mForm = New frmKhoaDulieuDiemThiTheoPhong
                Case "366" 'Khoá điểm học phần 
                    mForm = New frmKhoaDiemHocPhanDotThi
                Case "367" 'Đổi mật khẩu
                    mForm = New frmChangePassword
                Case "368" 'Thiết lập tiêu đề báo cáo
                    mForm = New frmTieuDeBaoCao
                Case "369" 'Khoá DL điểm thành phần lớp
                    mForm = New frmKhoaDulieuDiemThanhPhanLopTinChi
                Case "370" 'Khoá dữ liệu điểm thi lớp
                    mForm = New frmKhoaDulieuDiemThiLopTinChi
                Case "3701" 'Tham số hệ thống
                    mForm = New frmThamSoHeThong
                Case "3702" 'Thiết lập hiển thị báo cáo
                    mForm = New frmThietLapHienThiBaoCao

                Case "371" 'Danh mục hệ đào tạo
                    mForm = New GarviLin.Catalogue.frmDMHeDaoTao
                Case "372" 'Danh mục khoa
                    mForm = New GarviLin.Catalogue.frmDMKhoa
                Case "373" 'Danh mục nghành đào tạo
                    mForm = New GarviLin.Catalogue.frmDMNganhDaoTao
                    ' FormSelected replaces this caption for "CDHH1" whenever the catalogue
                    ' returns a name for 373, so it remains only when that lookup is empty.
                    If gDon_vi_su_dung = "CDHH1" Then
                        mForm.Text = "Danh mục Nhóm ngành, nghề đào tạo"
                    End If
                Case "374" 'Danh mục chuyên ngành
                    mForm = New GarviLin.Catalogue.frmDMChuyenNganh
                Case "376" 'Thành phần môn thi .
                    mForm = New GarviLin.Catalogue.frmDMThanhPhanMon
                Case "377" 'Danh mục xếp loại học tập thang điểm 10
                    mForm = New GarviLin.Catalogue.frmDMXepLoaiHocTapThang10
                Case "378" 'Danh mục xếp hạng học lực
                    mForm = New GarviLin.Catalogue.frmDMXepHangHocLuc
                Case "379" 'Danh mục xếp hạng cao đẳng, trung cấp
                    mForm = New GarviLin.Catalogue.frmDMXepHangNamDaoTao
                Case "380" 'Khoá điểm dữ liệu thành phần lớp tín chỉ 
                    mForm = New frmKhoaDuLieuDiemThanhPhanLop
                Case "3710" 'Xếp loại học tập và tốt nghiệp
                    mForm = New GarviLin.Catalogue.frmDMXepLoaiHocTap
                Case "3711" 'Xếp hạng tốt nghiệp đại học
                    mForm = New GarviLin.Catalogue.frmDMXepHangTotNghiep

                Case "3712" 'Loại Chứng chỉ
                    mForm = New GarviLin.Catalogue.frmDMLoaiChungChi
                Case "3791" 'Xếp loại Chứng chỉ
                    mForm = New GarviLin.Catalogue.frmDMXepLoaiChungChi
                Case "3792" 'Chương trình DT kiến thức
                    mForm = New GarviLin.Catalogue.frmDMChuongTrinhDTKienThuc
                Case "3793" 'Giáo viên
                    mForm = New frmGiaoVienList
                Case "3794" 'Danh mục bộ môn
                    mForm = New frmBoMonList
                Case "3795" ''Cơ sở đào tạo
                    mForm = New GarviLin.Catalogue.frmDMCoSoDaoTao
                Case "3796" 'Toà nhà
                    mForm = New GarviLin.Catalogue.frmDMToaNha
                Case "3797" 'Tầng
                    mForm = New GarviLin.Catalogue.frmDMTang
                Case "3798" 'Phòng học
                    mForm = New frmPhongHocList
                Case "3799" 'Thang điểm quy đổi
                    mForm = New GarviLin.Catalogue.frmDMDiemQuyDoi
                Case "37991" 'Thành phần môn - Hệ
                    mForm = New GarviLin.Catalogue.frmDMThanhPhanMonTheoHe
                Case "37992" 'Xếp hạng tốt nghiệp đại học theo thang điểm 10
                    mForm = New GarviLin.Catalogue.frmDMXepHangTotNghiepThangDiem10
                Case "37993" 'Danh mục nơi thực tập
                    mForm = New GarviLin.Catalogue.frmDMNoiThucTap
                Case "37994" 'Loại phòng
                    mForm = New GarviLin.Catalogue.frmDMLoaiPhong

                Case Else

            End Select
            If Not mForm Is Nothing Then
                If Not mForm Is Nothing Then
                    ' The Tag lets MdiChildActivate restore gFunctionID when the user switches
                    ' between open windows.
                    mForm.Tag = gFunctionID
                    FormSelected(mForm, FunctionID)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Adds one tree node and one menu item per right in group Nhom. The same count indexes both,
    ''' so the tree and the drop-down must be empty before the call. The image list needs at least
    ''' one image.
    ''' </summary>
    Private Sub Load_chuc_nang(ByVal tvName As System.Windows.Forms.TreeView, ByVal mnuName As System.Windows.Forms.ToolStripMenuItem, ByVal Nhom As Byte, ByVal img As System.Windows.Forms.ImageList, ByVal uiPanel As Janus.Windows.UI.Dock.UIPanel)
        Dim count As Integer = 0
        Dim i As Integer = 0


        ' With no rights in the group, the menu and panel are disabled rather than hidden.
        If gobjUser.Quyen.Count(Nhom) = 0 Then
            mnuName.Enabled = False
            uiPanel.Enabled = False
        End If

        For j As Integer = 0 To gobjUser.Quyen.Count - 1
            If gobjUser.Quyen(j).ID_nhom_quyen = Nhom Then
                tvName.Nodes.Add(New System.Windows.Forms.TreeNode(gobjUser.Quyen(j).Ten_quyen, 1, 1))
                tvName.Nodes(count).Tag = gobjUser.Quyen(j).ID_quyen
                tvName.Nodes(count).ImageIndex = i
                tvName.Nodes(count).SelectedImageIndex = i
                '-----------------------------
                mnuName.DropDownItems.Add(gobjUser.Quyen(j).Ten_quyen, img.Images(i), AddressOf mnuChuc_nang_Click)
                ' DropDownItems(count) is the item just added only because the menu started empty.
                mnuName.DropDownItems(count).Tag = gobjUser.Quyen(j).ID_quyen
                count = count + 1

                ' The image index stops at the last image. With imgProgram's 3 images, five rights
                ' get images 0, 1, 2, 2, 2.
                If (i < img.Images.Count - 1) Then
                    i = i + 1
                End If
            End If
        Next j
        ' Runs once per group and restyles all eight trees each time. Its ItemHeight of 30
        ' replaces the designer's 40.
        Panel_setting()
    End Sub

   
    ''' <summary>
    ''' Panels are filled in this order. Group 8 sits between 5 and 6 so its menu and panel keep
    ''' their designer position.
    ''' </summary>
    Private Sub Load_nhom_chuc_nang()
        Dim objThamSoHeThong_BLL As New ThamSoHeThong_BLL

        Dim Quan_ly_diem_nganh_thu2 As String
    

        ' This overload takes only the parameter name, unlike the DataView lookup in
        ' Doc_tham_so_he_thong.
        Quan_ly_diem_nganh_thu2 = objThamSoHeThong_BLL.Doc_tham_so("Quan_ly_diem_nganh_thu2")

        ' Nhóm 1: Xếp chương trình đào tạo
        Dim Nhom As Integer = 0

        Load_chuc_nang(Me.tvChuongTrinhDaoTao, Me.mnuChuongTrinhDaoTao, 1, Me.imgProgram, Me.uiChuongTrinhDaoTao)

        ' Nhóm 2: Tổ chức thi 
        Load_chuc_nang(Me.tvToChucThi, Me.mnuToChucThi, 2, Me.imgExam, Me.uiToChucThi)

        ' Nhóm 3: Nhập điểm
        Load_chuc_nang(Me.tvDiem, Me.mnuDiem, 3, Me.imgMark, Me.uiDiem)

        ' Nhóm 4: Tra cứu và tìm kiếm
        Load_chuc_nang(Me.tvTongHop, Me.mnuTongHop, 4, Me.imgSearch, Me.uiTongHop)

        ' Nhóm 5: Xét duyệt
        Load_chuc_nang(Me.tvXetDuyet, Me.mnuXetDuyet, 5, Me.imgReview, Me.uiXetDuyet)

        ' Nhóm 8: Quản lý điểm theo nhóm ngành 2
        If Quan_ly_diem_nganh_thu2 = "1" And (gobjUser.Quyen.Count(8) > 0) Then
            ' Group 8 is loaded and shown only when the parameter is "1" and the user has rights
            ' in it. Otherwise the menu and panel stay as the designer left them.
            Call Load_chuc_nang(Me.tvNganh2, Me.mnuNganh2, 8, Me.imgStudy2, Me.uiNganh2)
            Me.mnuNganh2.Visible = True
            Me.uiNganh2.Closed = False
           
        End If

        ' Nhóm 6: Hệ thống
        Load_chuc_nang(Me.tvHeThong, Me.mnuHeThong, 6, Me.imgSystem, Me.uiHeThong)

        ' Nhóm 7: Danh mục
        Load_chuc_nang(Me.tvDanhMuc, Me.mnuDanhMuc, 7, Me.imgCategory, Me.uiDanhMuc)

    End Sub
    Private Sub Panel_setting()
        Dim Font As New Font("Arial", 10, FontStyle.Regular)
        Dim Color As Color = System.Drawing.Color.DarkGreen
        '-------------------------
        Me.tvChuongTrinhDaoTao.ForeColor = Color
        Me.tvChuongTrinhDaoTao.ItemHeight = 30
        Me.tvChuongTrinhDaoTao.Font = Font
        Me.tvChuongTrinhDaoTao.ImageList = Me.imgProgram
        '--------------------------------------------
        Me.tvToChucThi.ForeColor = Color
        Me.tvToChucThi.ItemHeight = 30
        Me.tvToChucThi.Font = Font
        Me.tvToChucThi.ImageList = Me.imgExam
        '--------------------------------------------
        Me.tvDiem.ForeColor = Color
        Me.tvDiem.ItemHeight = 30
        Me.tvDiem.Font = Font
        Me.tvDiem.ImageList = Me.imgMark
        '-------------------------------------------
        Me.tvTongHop.ForeColor = Color
        Me.tvTongHop.ItemHeight = 30
        Me.tvTongHop.Font = Font
        Me.tvTongHop.ImageList = Me.imgSearch
        '-----------------------------------------------------
        Me.tvXetDuyet.ForeColor = Color
        Me.tvXetDuyet.ItemHeight = 30
        Me.tvXetDuyet.Font = Font
        Me.tvXetDuyet.ImageList = Me.imgReview
        '-----------------------------------------------
        Me.tvNganh2.ForeColor = Color
        Me.tvNganh2.ItemHeight = 30
        Me.tvNganh2.Font = Font
        Me.tvNganh2.ImageList = Me.imgStudy2
        ' ---------------------------------------------
        Me.tvHeThong.ForeColor = Color
        Me.tvHeThong.ItemHeight = 30
        Me.tvHeThong.Font = Font
        Me.tvHeThong.ImageList = Me.imgSystem
        '--------------------------------------------
        Me.tvDanhMuc.ForeColor = Color
        Me.tvDanhMuc.ItemHeight = 30
        Me.tvDanhMuc.Font = Font
        Me.tvDanhMuc.ImageList = Me.imgCategory

    End Sub

#End Region

#Region "Event"
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' args(0) is the executable path, so the first real argument is args(1).
        Dim args() As String = System.Environment.GetCommandLineArgs()
        Dim blnLogin As Boolean = False
        Dim strPhienban As String = ""


        If args.Length > 1 Then
            gautologin = args(1)
        End If

        ' A result of "1" ends the process at once with End, before any login. Any other result is
        ' shown as the version text.
        strPhienban = mdlCheckVersion.UCheckVersion()

        If strPhienban = "1" Then
            End
        Else
            lblPhienban.Text = "Phiên bản: " & strPhienban
        End If

        If gautologin <> "" Then

            ' The language is set from the ini file only on the auto-login path.
            If mdlCommon.AutoLogin(gautologin) Then
                ThietLapNgonNgu()
                blnLogin = True
            End If
        End If

        If Not blnLogin Then
            Dim mfrmLogin As New frmLogin
            mfrmLogin.ShowDialog()
            ' frmLogin reports success by setting Tag to 1. Any other Tag, including none, counts
            ' as a failed login and closes the main window.
            If mfrmLogin.Tag = 1 Then
                blnLogin = True
            End If
        End If

        If blnLogin Then
            ' Menus are built before the parameters are read, so gDon_vi_su_dung and
            ' Nhap_diem_lop_ke_hoach are set before the user can open any screen.
            Call Load_nhom_chuc_nang()
            Loader = True
            Doc_tham_so_he_thong()

            ' The password check runs after the menus are built and blocks with a modal
            ' change-password dialog.
            If Not GarviLin.UniLibrary.EvreNiaSecurity.ValidatePasswordSafe(gobjUser.PassWord) Then
                Thongbao("Mật khẩu của bạn không an toàn, hãy thay đổi mật khẩu khác !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Dim mForm As New frmChangePassword
                mForm.ShowDialog()
            End If
        Else
            Me.Close()
        End If


    End Sub
    ''' <summary>
    ''' KeyPreview is set in the designer, so F1 reaches this handler even while a child window has
    ''' focus.
    ''' </summary>
    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Hien thi help lien quan den chuc nang
        If e.KeyCode = Keys.F1 Then
            mnuDocHelp_Click(Nothing, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Children without a Tag leave gFunctionID unchanged, so F1 help uses the last tagged screen.
    ''' </summary>
    Private Sub frmMain_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MdiChildActivate

        ' Luu giu FunctionID cua form hien hanh
        If Not Me.ActiveMdiChild Is Nothing AndAlso Not Me.ActiveMdiChild.Tag Is Nothing Then
            gFunctionID = CInt(Me.ActiveMdiChild.Tag)
        End If
    End Sub

    Private Sub trvChuc_nang_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        tvNganh2.DoubleClick, _
        tvXetDuyet.DoubleClick, tvHeThong.DoubleClick, tvDanhMuc.DoubleClick, tvDiem.DoubleClick, tvTongHop.DoubleClick, tvChuongTrinhDaoTao.DoubleClick, tvToChucThi.DoubleClick
        If Not sender.SelectedNode Is Nothing Then
            ' The node Tag holds ID_quyen and is passed as a string. Nodes added outside
            ' Load_chuc_nang would need the same Tag.
            Show_form(sender.SelectedNode.Tag)
        End If
    End Sub
    ''' <summary>
    ''' This handler is attached through AddressOf in Load_chuc_nang, not through Handles.
    ''' </summary>
    Private Sub mnuChuc_nang_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender Is Nothing Then Exit Sub
        Show_form(sender.Tag)
    End Sub

    Private Sub mnuDocHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDocHelp.Click
        Dim objDanhMuc_BLL As New DanhMuc_BLL
        Dim dt As DataTable
        Dim strHelpID As String = ""
        Dim strURL As String = ""
        dt = objDanhMuc_BLL.LoadDanhMuc("SELECT * FROM htQuyen WHERE ID_quyen=" & gFunctionID.ToString)
        ' When there is no row or no ID_help column, the help index page opens instead of a topic.
        If dt.Rows.Count > 0 AndAlso dt.Columns.Contains("ID_help") Then
            strHelpID = dt.Rows(0).Item("ID_help").ToString
        End If
        If strHelpID <> "" Then
            strURL = "http://docs.example/help/UniMark/index.html?" & strHelpID & ".html"
        Else
            strURL = "http://docs.example/help/UniMark/index.html"
        End If
        ' Process.Start hands the URL to the default browser.
        Process.Start(strURL)
    End Sub

    Private Sub mnuFeedback_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFeedback.Click
        Dim strSecurityCode As String = "<SECURITY_CODE>"
        Dim strURL As String = "http://support.example/support/GuiYeuCau.html?UniCode=" + gDon_vi_su_dung + "&code_security=" + strSecurityCode
        Process.Start(strURL)
    End Sub

    Private Sub mnuInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuInfo.Click
        Dim mForm As frmEvreNiaInfo = New frmEvreNiaInfo
        mForm.ShowDialog()
    End Sub
#End Region

End Class
