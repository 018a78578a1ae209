' Main MDI window of the program. On load it checks the version and logs the user in, either from
' a command-line argument or through a login dialog. It then builds one tree and one drop-down
' menu per function group from the logged-in user's permissions. Every tree node and menu item
' carries a permission ID in its Tag. Double-clicks and menu clicks both pass that ID to
' Show_form, which maps it to a form class and hands the form to FormSelected to open as a
' maximized MDI child. Load_chuc_nang must run before any click can reach Show_form, since it
' creates the items and wires the menu handler.
Imports GarviLin.Entity
Imports GarviLin.Entity.Entity
Imports GarviLin.BLL.Business
''' <summary>
''' Reads the shared user object in mdlCommon and the globals gID_ph and gautologin, and writes
''' gFunctionID, none of which are declared in this class.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' Set True only after a successful login has filled the trees and menus and opened the
    ''' dashboard; stays False if the form closes without login.
    ''' </summary>
    Dim Loader As Boolean = False

#Region "Private method"
    ''' <summary>
    ''' Fills five trees and their matching menus from mdlCommon.gobjUser.Quyen, one loop per group
    ''' ID (2, 3, 6, 7, 8), keeping only permissions whose ID_ph equals gID_ph. Each match adds a
    ''' tree node and a menu item with the same text and the same permission ID in Tag, so both
    ''' click paths reach Show_form with the same value. Items appear in the order of the permission
    ''' list.
    ''' </summary>
    Private Sub Load_chuc_nang()
        ' sCount indexes the item just added, which holds only if each tree and menu starts empty;
        ' iCount is the image index, which climbs by one per item and then stays on the last image
        ' of the list.
        Dim sCount As Integer = 0
        Dim iCount As Integer = 0
        sCount = 0
        iCount = 0


        For i As Integer = 0 To mdlCommon.gobjUser.Quyen.Count - 1
            If mdlCommon.gobjUser.Quyen(i).ID_ph = gID_ph Then
                If mdlCommon.gobjUser.Quyen(i).ID_nhom_quyen = 2 Then

                    ' The (1, 1) image indices given to the constructor are replaced on the next
                    ' lines by iCount.
                    tvHoSoNhanSu.Nodes.Add(New TreeNode(mdlCommon.gobjUser.Quyen(i).Ten_quyen, 1, 1))
                    tvHoSoNhanSu.Nodes(sCount).Tag = mdlCommon.gobjUser.Quyen(i).ID_quyen
                    tvHoSoNhanSu.Nodes(sCount).ImageIndex = iCount
                    tvHoSoNhanSu.Nodes(sCount).SelectedImageIndex = iCount

                    mnuHoSoNhanSu.DropDownItems.Add(mdlCommon.gobjUser.Quyen(i).Ten_quyen, imgHosoNhanSu.Images(iCount), AddressOf mnuChuc_nang_Click)
                    mnuHoSoNhanSu.DropDownItems(sCount).Tag = mdlCommon.gobjUser.Quyen(i).ID_quyen
                    ' Clamp on the image index: with three images in imgHosoNhanSu, five items get
                    ' images 0, 1, 2, 2, 2.
                    If iCount < imgHosoNhanSu.Images.Count - 1 Then iCount = iCount + 1
                    sCount = sCount + 1

                End If
            End If
        Next

        ' Counters are reset because each group writes to its own tree and menu starting from
        ' index 0.
        sCount = 0
        iCount = 0
        For i As Integer = 0 To mdlCommon.gobjUser.Quyen.Count - 1
            If mdlCommon.gobjUser.Quyen(i).ID_ph = gID_ph Then
                If mdlCommon.gobjUser.Quyen(i).ID_nhom_quyen = 3 Then
                    tvLuongPhuCap.Nodes.Add(New TreeNode(mdlCommon.gobjUser.Quyen(i).Ten_quyen, 1, 1))
                    tvLuongPhuCap.Nodes(sCount).Tag = mdlCommon.gobjUser.Quyen(i).ID_quyen
                    tvLuongPhuCap.Nodes(sCount).ImageIndex = iCount
                    tvLuongPhuCap.Nodes(sCount).SelectedImageIndex = iCount

                    ' Menu images follow a different rule here. While iCount is below 2 the image
                    ' is picked by sCount, which moves in step with iCount in this branch. Once
                    ' iCount reaches 2, the else branch never advances it, so every later menu
                    ' item and tree node uses image 2. With at least three images in imgTienLuong,
                    ' four permissions give images 0, 1, 2, 2.
                    If iCount < 2 Then
                        mnuLuongPhuCap.DropDownItems.Add(mdlCommon.gobjUser.Quyen(i).Ten_quyen, imgTienLuong.Images(sCount), AddressOf mnuChuc_nang_Click)
                        mnuLuongPhuCap.DropDownItems(sCount).Tag = mdlCommon.gobjUser.Quyen(i).ID_quyen

                        If iCount < imgTienLuong.Images.Count - 1 Then iCount = iCount + 1
                        sCount = sCount + 1
                    Else
                        mnuLuongPhuCap.DropDownItems.Add(mdlCommon.gobjUser.Quyen(i).Ten_quyen, imgTienLuong.Images(iCount), AddressOf mnuChuc_nang_Click)
                        mnuLuongPhuCap.DropDownItems(sCount).Tag = mdlCommon.gobjUser.Quyen(i).ID_quyen
                        sCount = sCount + 1
                    End If
                End If
            End If
        Next

        sCount = 0
        iCount = 0
        ' Group 6 fills the search and report tree (tvTimKiemBaoCao) and menu.
        For i As Integer = 0 To mdlCommon.gobjUser.Quyen.Count - 1
            If mdlCommon.gobjUser.Quyen(i).ID_ph = gID_ph Then
                If mdlCommon.gobjUser.Quyen(i).ID_nhom_quyen = 6 Then
                    tvTimKiemBaoCao.Nodes.Add(New TreeNode(mdlCommon.gobjUser.Quyen(i).Ten_quyen, 1, 1))
                    tvTimKiemBaoCao.Nodes(sCount).Tag = mdlCommon.gobjUser.Quyen(i).ID_quyen
                    tvTimKiemBaoCao.Nodes(sCount).ImageIndex = iCount
                    tvTimKiemBaoCao.Nodes(sCount).SelectedImageIndex = iCount

                    ' The menu takes its image from imgTimKiemThongKe, while Panel_setting gives
                    ' this tree imgTienLuong, so the same iCount can show different pictures in
                    ' the tree and the menu.
                    mnuTimKiemThongKeBaoCao.DropDownItems.Add(mdlCommon.gobjUser.Quyen(i).Ten_quyen, imgTimKiemThongKe.Images(iCount), AddressOf mnuChuc_nang_Click)
                    mnuTimKiemThongKeBaoCao.DropDownItems(sCount).Tag = mdlCommon.gobjUser.Quyen(i).ID_quyen


                    If iCount < imgTimKiemThongKe.Images.Count - 1 Then iCount = iCount + 1
                    sCount = sCount + 1

                End If
            End If
        Next

        sCount = 0
        iCount = 0
        ' Group 7 fills tvHeThong and mnuHeThong, with images from imgSystem clamped the same way.
        For i As Integer = 0 To mdlCommon.gobjUser.Quyen.Count - 1
            If mdlCommon.gobjUser.Quyen(i).ID_ph = gID_ph Then
                If mdlCommon.gobjUser.Quyen(i).ID_nhom_quyen = 7 Then
                    tvHeThong.Nodes.Add(New TreeNode(mdlCommon.gobjUser.Quyen(i).Ten_quyen, 1, 1))
                    tvHeThong.Nodes(sCount).Tag = mdlCommon.gobjUser.Quyen(i).ID_quyen
                    tvHeThong.Nodes(sCount).ImageIndex = iCount
                    tvHeThong.Nodes(sCount).SelectedImageIndex = iCount
                    mnuHeThong.DropDownItems.Add(mdlCommon.gobjUser.Quyen(i).Ten_quyen, imgSystem.Images(iCount), AddressOf mnuChuc_nang_Click)
                    mnuHeThong.DropDownItems(sCount).Tag = mdlCommon.gobjUser.Quyen(i).ID_quyen

                    If iCount < imgSystem.Images.Count - 1 Then iCount = iCount + 1
                    sCount = sCount + 1

                End If
            End If
        Next
        sCount = 0
        iCount = 0

        ' Group 8 fills trvDanhMuc and mnuDanhMuc, with images from imgCategory.
        For i As Integer = 0 To mdlCommon.gobjUser.Quyen.Count - 1
            If mdlCommon.gobjUser.Quyen(i).ID_ph = gID_ph Then
                If mdlCommon.gobjUser.Quyen(i).ID_nhom_quyen = 8 Then
                    trvDanhMuc.Nodes.Add(New TreeNode(mdlCommon.gobjUser.Quyen(i).Ten_quyen, 1, 1))
                    trvDanhMuc.Nodes(sCount).Tag = mdlCommon.gobjUser.Quyen(i).ID_quyen
                    trvDanhMuc.Nodes(sCount).ImageIndex = iCount
                    trvDanhMuc.Nodes(sCount).SelectedImageIndex = iCount
                    mnuDanhMuc.DropDownItems.Add(mdlCommon.gobjUser.Quyen(i).Ten_quyen, imgCategory.Images(iCount), AddressOf mnuChuc_nang_Click)
                    mnuDanhMuc.DropDownItems(sCount).Tag = mdlCommon.gobjUser.Quyen(i).ID_quyen
                    If iCount < imgCategory.Images.Count - 1 Then iCount = iCount + 1
                    sCount = sCount + 1

                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Turns a permission ID into a form. gFunctionID is set before any form is constructed, even
    ''' when no case matches. The cases compare strings, CStr(4201) being "4201", so the ID text
    ''' must match exactly; for example, a Tag of 4304 opens frmQuanlyNgayCongThang. An ID without a
    ''' case leaves frm Nothing, and nothing opens.
    ''' </summary>
    Private Sub Show_form(ByVal FunctionID As String)
        Try
            ' A non-numeric ID makes CType throw before any form is created; the Catch below
            ' reports it.
            gFunctionID = CType(FunctionID, Integer)
            Dim frm As Form = Nothing
            Dim b As New ThamSoHeThong_BLL
            Select Case FunctionID
                Case CStr(4201)
                    frm = New frmDanhSachPhongBan
                Case CStr(4202)
                    frm = New frmNhapKhauDuLieu
                Case CStr(4203)
                    frm = New frmDanhSachNhanSu
                Case CStr(4204)
                    'Hồ sơ nhân sự
                    frm = New frmHoSoNhanSu
                Case CStr(4205)
                    'Hồ sơ nhân sự
                    frm = New frmQuanlyTuyendungHopdong
                Case CStr(4206)
                    'Hồ sơ nhân sự
                    frm = New frmQuanlyQuaTrinhBaoHiem
                Case CStr(4207)
                    'Hồ sơ nhân sự
                    frm = New frmQuanlyBonhiemChucvu
                Case CStr(4208)
                    'Hồ sơ nhân sự
                    frm = New frmQuanlyDaotaoChuyenMon
                Case CStr(4209)
                    'Hồ sơ nhân sự
                    frm = New frmQuanlyBoiDuong
                Case CStr(4210)
                    'Hồ sơ nhân sự
                    frm = New frmQuanlyCongtacNuocNgoai
                Case CStr(4211)
                    'Hồ sơ nhân sự
                    frm = New frmQuanlyKhenthuong
                Case CStr(4212)
                    'Hồ sơ nhân sự
                    frm = New frmQuanlyKyluat
                Case CStr(4213)
                    'Hồ sơ nhân sự
                    frm = New frmQuanlyNghiHuu
                Case CStr(4214)
                    'Hồ sơ nhân sự
                    frm = New frmQuanlyDangVien
                Case CStr(4215)
                    'Hồ sơ nhân sự
                    frm = New frmQuanlyQuyetDinh
                Case CStr(4216)
                    'Hồ sơ nhân sự
                    frm = New frmKetQuaDanhGia
                Case CStr(4217)
                    'Hồ sơ nhân sự
                    frm = New frmDanhSachKeKhaiTaiSan
                Case CStr(4218)
                    'Hồ sơ nhân sự
                    frm = New frmQuanLyThoiGianGianDoan
                Case CStr(4301)
                    'Lương và phụ cấp
                    frm = New frmQuanlyLuongVaPhuCap
                Case CStr(4302)
                    'Lương và phụ cấp
                    frm = New frmQuanlyXetLenLuong
                Case CStr(4303)
                    'Lương và phụ cấp
                    frm = New frmQuanlyXetPhuCapThamNienNghe
                Case CStr(4304)
                    'Lương và phụ cấp
                    frm = New frmQuanlyNgayCongThang
                Case CStr(4305)
                    'Lương và phụ cấp
                    frm = New frmQuanLyLuongThang
                Case CStr(4601)
                    'Tìm kiếm - báo cáo
                    frm = New frmTimKiemDonGian
                Case CStr(4602)
                    'Tìm kiếm - báo cáo
                    frm = New frmTimKiemNangCao
                Case CStr(4603)
                    'Tìm kiếm - báo cáo
                    frm = New frmThongKeSoLieu
                Case CStr(4604)
                    'Tìm kiếm - báo cáo
                    frm = New frmBaoCaoThongKe
                Case CStr(4701)
                    'Hệ thống 
                    frm = New GarviLin.hrUniLibrary.frmReportWordList
                Case CStr(4702)
                    'Hệ thống 
                    frm = New GarviLin.hrUniLibrary.frmFieldManager
                Case CStr(4703)
                    'Hệ thống 
                    frm = New frmVaiTroList
                Case CStr(4704)
                    'Hệ thống 
                    frm = New frmUsersList
                Case CStr(4705)
                    'Hệ thống 
                    frm = New frmTraCuuLog
                Case CStr(4706)
                    'Hệ thống 
                    frm = New frmThamSoHeThong
                Case CStr(4707)
                    'Hệ thống 
                    frm = New frmChangePassword
                Case CStr(4708)
                    'Hệ thống 
                    frm = New frmTieuDeBaoCao
                Case CStr(4709)
                    'Hệ thống 
                    frm = New frmBackUpDataBase()
                Case CStr(4801)
                    'DanhMuc
                    frm = New GarviLin.Catalogue.frmDMDanToc
                Case CStr(4802)
                    'DanhMuc
                    frm = New GarviLin.Catalogue.frmDMTonGiao
                Case CStr(4803)
                    'DanhMuc
                    frm = New GarviLin.Catalogue.frmDMQuocGia
                Case CStr(4804)
                    'DanhMuc
                    frm = New GarviLin.Catalogue.frmDMTinh
                Case CStr(4805)
                    'DanhMuc
                    frm = New GarviLin.Catalogue.frmDMHuyen
                Case CStr(4806)
                    'DanhMuc
                    frm = New GarviLin.Catalogue.frmDMHocHam
                Case CStr(4807)
                    'DanhMuc
                    frm = New GarviLin.Catalogue.frmDMHocVi
                Case CStr(4808)
                    'DanhMuc
                    frm = New GarviLin.Catalogue.frmDMTrinhDoDaoTao
                Case CStr(4809)
                    'DanhMuc
                    frm = New GarviLin.Catalogue.frmDMChucDanh
                Case CStr(4810)
                    'DanhMuc
                    frm = New GarviLin.Catalogue.frmDMChucVu
                Case CStr(4811)
                    'DanhMuc
                    frm = New GarviLin.Catalogue.frmDMChucVuDang
                Case CStr(4812)
                    'DanhMuc
                    frm = New GarviLin.Catalogue.frmDMThanhPhanBanThan
                Case CStr(4813)
                    'DanhMuc
                    frm = New GarviLin.Catalogue.frmDMThanhPhanGiaDinh
                Case CStr(4814)
                    'DanhMuc
                    frm = New GarviLin.Catalogue.frmDMTinhTrangHonNhan
                Case CStr(4815)
                    'DanhMuc
                    frm = New GarviLin.Catalogue.frmDMCapKhenThuongKyLuat
                Case CStr(4816)
                    'DanhMuc
                    frm = New GarviLin.Catalogue.frmDMHinhThucKhenThuong
                Case CStr(4817)
                    'DanhMuc
                    frm = New GarviLin.Catalogue.frmDMHinhThucKyLuat
                Case CStr(4818)
                    'DanhMuc
                    frm = New GarviLin.Catalogue.frmDMHinhThucBoNhiem
                Case CStr(4819)
                    'DanhMuc
                    frm = New GarviLin.Catalogue.frmDMHinhThucTuyenDung
                Case CStr(4820)
                    'DanhMuc
                    frm = New GarviLin.Catalogue.frmDMLoaiBoiDuong
                Case CStr(4821)
                    'DanhMuc
                    frm = New GarviLin.Catalogue.frmDMLoaiVanBang
                Case CStr(4822)
                    'DanhMuc
                    frm = New GarviLin.Catalogue.frmDMLoaiPhuCap
                Case CStr(4823)
                    'DanhMuc
                    frm = New GarviLin.Catalogue.frmDMQuanHeGiaDinh
                Case CStr(4824)
                    'DanhMuc
                    frm = New GarviLin.Catalogue.frmDMTrangThaiLamViec
                Case CStr(4825)
                    'DanhMuc
                    frm = New GarviLin.Catalogue.frmDMLoaiHopDong
                Case CStr(4826)
                    'DanhMuc
                    frm = New GarviLin.Catalogue.frmLoaiNgachLuong
                Case CStr(4827)
                    'DanhMuc
                    frm = New frmNgachLuong
                Case CStr(4828)
                    'DanhMuc
                    frm = New GarviLin.Catalogue.frmDMBaoHiemLoaiPhatSinh
                Case CStr(4829)
                    'DanhMuc
                    frm = New GarviLin.Catalogue.frmDMKetQuanDanhGia
            End Select

            ' A form is opened only when a case matched; unknown IDs return silently.
            If Not (frm Is Nothing) Then
                If Not (frm Is Nothing) Then Me.FormSelected(frm, FunctionID)
            End If
        Catch ex As Exception
            ' Conversion errors and exceptions from a form's constructor are shown in a message
            ' box rather than passed back to the click handler.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Keeps one instance per form Name. If a child with that Name is already open, CheckFormExist
    ''' focuses it and the new instance is disposed without being shown. Otherwise the form becomes
    ''' a maximized MDI child of this window.
    ''' </summary>
    Private Sub FormSelected(ByVal frm As Form, ByVal FunctionID As String)
        If CheckFormExist(frm) Then
            frm.Dispose()
            Exit Sub
        End If
        ' MdiParent is set before Show so the form opens inside this window instead of as a
        ' separate top-level window.
        frm.MdiParent = Me
        frm.StartPosition = FormStartPosition.CenterScreen
        frm.WindowState = FormWindowState.Maximized
        frm.Show()
    End Sub

    ''' <summary>
    ''' Matches by the Name property, not by type or reference. Selecting the match is what brings
    ''' the existing window forward. Returns False when no children are open.
    ''' </summary>
    Private Function CheckFormExist(ByVal frm As Form) As Boolean

        For Each fTemp As Form In MdiChildren
            If fTemp.Name = frm.Name Then
                fTemp.Select()
                Return True
            End If
        Next
        Return False
    End Function
#End Region


#Region "Form events method"
    ''' <summary>
    ''' Gives every function tree the same font, colour and 30-pixel rows, and assigns the image
    ''' list whose indices Load_chuc_nang wrote into the nodes. It runs after those nodes exist;
    ''' their indices are resolved against whichever list is assigned here.
    ''' </summary>
    Private Sub Panel_setting()
        Dim fFont As Font
        fFont = New Font("Arial", 10, FontStyle.Regular)
        Dim Fc As Color = Color.DarkGreen
        tvTuyenDung.ForeColor = Fc
        tvTuyenDung.ItemHeight = 30
        tvTuyenDung.Font = fFont
        tvTuyenDung.ImageList = imgChamCong
        tvHoSoNhanSu.ForeColor = Fc
        tvHoSoNhanSu.ItemHeight = 30
        tvHoSoNhanSu.Font = fFont
        tvHoSoNhanSu.ImageList = imgHosoNhanSu
        tvLuongPhuCap.ForeColor = Fc
        tvLuongPhuCap.ItemHeight = 30
        tvLuongPhuCap.Font = fFont
        tvLuongPhuCap.ImageList = imgTienLuong
        tvTimKiemBaoCao.ForeColor = Fc
        tvTimKiemBaoCao.ItemHeight = 30
        tvTimKiemBaoCao.Font = fFont
        ' tvTimKiemBaoCao uses imgTienLuong, while its menu items take their images from
        ' imgTimKiemThongKe.
        tvTimKiemBaoCao.ImageList = imgTienLuong
        tvHeThong.ForeColor = Fc
        tvHeThong.ItemHeight = 30
        tvHeThong.Font = fFont
        tvHeThong.ImageList = imgSystem
        trvDanhMuc.ForeColor = Fc
        trvDanhMuc.ItemHeight = 30
        trvDanhMuc.Font = fFont
        trvDanhMuc.ImageList = imgCategory
    End Sub
#End Region

    Private Sub frmMain_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

    End Sub

    ''' <summary>
    ''' Steps run in this order: version check, automatic login from the command line, the login
    ''' dialog as a fallback, and only then the trees and menus and the dashboard.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' GetCommandLineArgs puts the program path at index 0, so args(1) is the first real
        ' argument, which is kept as the auto-login value.
        Dim args As String() = System.Environment.GetCommandLineArgs()
        Dim isLogin As Boolean = False
        Dim phienban As String = ""
        If args.Length > 1 Then
            gautologin = args(1)
        End If
        ' A version result of "1" ends the whole process with End before any login. Any other
        ' value is shown in the version label.
        phienban = UCheckVersion()
        If phienban = "1" Then
            End
        Else
            lblPhienban.Text = "Phiên bản: " & phienban
        End If

        ' An empty auto-login value skips AutoLogin; a failed AutoLogin falls through to the login
        ' dialog.
        If Not gautologin = "" Then
            If AutoLogin(gautologin) Then
                isLogin = True
            End If

        End If
        If Not isLogin Then
            Dim frmLogin1 As New frmLogin()
            frmLogin1.ShowDialog()
            ' The login dialog signals success by setting its Tag to 1. Closing it any other way
            ' leaves isLogin False, and the main form then closes.
            If frmLogin1.Tag = 1 Then
                isLogin = True
            End If
        End If

        ' The trees and menus are built before the dashboard opens. The dashboard goes through
        ' FormSelected with an empty ID, so it is opened as an ordinary MDI child under the same
        ' one-instance rule.
        If isLogin Then
            Me.Load_chuc_nang()
            Me.Panel_setting()
            Loader = True
            Me.FormSelected(New frmBangDieuKhien, "")
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' One handler serves several trees and reads sender late-bound. tvTuyenDung is not in this
    ''' list.
    ''' </summary>
    Private Sub trvChuc_nang_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvHoSoNhanSu.DoubleClick, _
        tvHeThong.DoubleClick, tvTimKiemBaoCao.DoubleClick, _
        tvXetDuyet.DoubleClick, tvDeThi.DoubleClick, _
        tvLuongPhuCap.DoubleClick, trvDanhMuc.DoubleClick
        ' sender is read late-bound, so any control with a SelectedNode works here. A double-click
        ' with no selected node does nothing. The Tag passed on is the permission ID set in
        ' Load_chuc_nang.
        If Not sender.SelectedNode Is Nothing Then
            Me.Show_form(sender.SelectedNode.Tag)


        End If
    End Sub


    ''' <summary>
    ''' Not bound with Handles; Load_chuc_nang attaches it to each generated menu item with
    ''' AddressOf, and the clicked item's Tag holds the permission ID.
    ''' </summary>
    Private Sub mnuChuc_nang_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        If Not sender Is Nothing Then
            Me.Show_form(sender.Tag)
        End If
    End Sub

    Private Sub mnuDocHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDocHelp.Click

    End Sub

    ''' <summary>
    ''' Opened modally and outside the MDI area, so it bypasses FormSelected and its one-instance
    ''' check.
    ''' </summary>
    Private Sub mnuFeedback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFeedback.Click
        Dim frm As New frmFeedback
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Also modal and outside FormSelected, so it blocks the main window until closed.
    ''' </summary>
    Private Sub mnuInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInfo.Click
        Dim frmk As New frmCYRITORInfo
        frmk.ShowDialog()
    End Sub
End Class
