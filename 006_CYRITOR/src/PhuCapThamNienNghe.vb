' Runs the per-employee screen for the occupational seniority allowance, which has two parts: a
' current record kept through PhuCapThamNien_BLL and a dated history list kept through
' PhuCapThamNienHienTai_BLL. Load_ThongTinPhuCapThamNienHienTai is the entry point. It stores the
' employee id in mID_can_bo and fills the title combos, the current allowance, the history grid
' and the position and over-frame amounts that the rate box needs to compute the allowance amount.
' Saving the current allowance must first pass CheckInputDataPhuCapThamNien, which checks title
' eligibility and years held; it then replaces the current record and adds a one-year history row
' unless a matching one exists. The delete, click and row-state handlers read the history grid's
' DataView back and copy the chosen row into the history editing controls and into
' mID_phu_cap_tham_nien_qua_trinh for the update button.
Imports ThienAn.BLL.Business
Imports ThienAn.Entity.Entity


Public Class PhuCapThamNienNghe

    ''' <summary>
    ''' Employee whose data every load, check and save uses. It is set by
    ''' Load_ThongTinPhuCapThamNienHienTai and overwritten by the grid handlers with the ID_can_bo
    ''' of the clicked history row. Those rows were loaded for this same employee, so normally the
    ''' value does not change.
    ''' </summary>
    Private mID_can_bo As Integer = 0
    ''' <summary>
    ''' Set to True only as the last step of Load_ThongTinPhuCapThamNienHienTai, so it stays False
    ''' if any step before it throws.
    ''' </summary>
    Private Loader As Boolean = False
    ''' <summary>
    ''' One instance serves two purposes: the category query in Load_danh_muc and the server date
    ''' used by the years-held check.
    ''' </summary>
    Dim clsDM As New DanhMuc_BLL
    ''' <summary>
    ''' The whole hrChucDanh table, with no filter. The save check looks up the
    ''' Huong_phu_cap_tham_nien flag of the selected title here. While it is Nothing or empty, that
    ''' eligibility check is skipped.
    ''' </summary>
    Dim dtChucDanh As DataTable
    ''' <summary>
    ''' Read from the system parameter of the same name at the end of
    ''' Load_ThongTinPhuCapThamNienHienTai. It stays 0 until that step runs.
    ''' </summary>
    Dim He_so_bat_dau_huong_tham_nien As Double = 0
    ''' <summary>
    ''' Minimum number of full years that the current title must be held before the allowance is
    ''' accepted.
    ''' </summary>
    Dim Sau_x_nam_huong_tham_nien As Integer = 0

    ''' <summary>
    ''' Fills the current-allowance part of the form. It sets the rate label, selects the title from
    ''' the employee's political record, loads the saved rate, amount and start date, and applies
    ''' access rights to the save, decision and delete buttons. Load_danh_muc must already have
    ''' filled cmbChucDanhHienTai, or the SelectedValue set below has nothing to match.
    ''' </summary>
    Private Sub Load_PhuCap_ThamNien()
        Try
            Dim objClsThamSo As New ThamSoHeThong_BLL(gID_ph)
            Dim Don_vi_su_dung As String = objClsThamSo.Doc_tham_so("Don_vi_su_dung")
            ' Only this one value of the Don_vi_su_dung parameter switches the label to a percent
            ' wording. The amount formula in the rate box's TextChanged handler divides by 100
            ' either way.
            If Don_vi_su_dung = "ZALNOVO" Then
                lblHe_so_pc_tham_nien.Text = "% PC thâm niên nghề:"
            Else
                lblHe_so_pc_tham_nien.Text = "Hệ số PC thâm niên nghề:"
            End If
            Dim clsHoSoChinhTri As New HoSoChinhTri_BLL
            Dim dtThongTin As DataTable = clsHoSoChinhTri.Load_HoSoChinhTri(mID_can_bo)
            If dtThongTin.Rows.Count > 0 Then
                ' An empty ID_chuc_danh becomes 0. The save check treats a SelectedValue that is
                ' not above 0 as "no title" and skips the eligibility lookup.
                cmbChucDanhHienTai.SelectedValue = IIf(dtThongTin.Rows(0).Item("ID_chuc_danh").ToString = "", 0, dtThongTin.Rows(0).Item("ID_chuc_danh"))
            End If

            Dim clsBLL As New PhuCapThamNien_BLL
            Dim drSelect As DataTable = clsBLL.Load_PhuCapThamNien(mID_can_bo)
            If drSelect.Rows.Count > 0 Then
                ' Setting this text raises the rate box's TextChanged, which recomputes the amount
                ' box. The stored amount is written on the next line, so it overwrites that
                ' computed value. Keep the two lines in this order.
                txtHe_so_phu_cap_tham_nien.Text = drSelect.Rows(0).Item("He_so_phu_cap_tham_nien")
                ' An empty stored amount shows as "0". Any other value goes through "###,###": for
                ' example, 215000 shows as "215,000", while a stored zero formats as an empty
                ' string.
                txtSo_tien_phu_cap_tham_nien.Text = IIf(drSelect.Rows(0).Item("So_tien_phu_cap_tham_nien").ToString = "", 0, Format(drSelect.Rows(0).Item("So_tien_phu_cap_tham_nien"), "###,###"))
                dtpNgay_huong_phu_cap_tham_nien.Value = drSelect.Rows(0).Item("Ngay_huong_phu_cap_tham_nien")
                dtpNgay_huong_phu_cap_tham_nien.Checked = True
            Else
                ' With no current record, the boxes are emptied and the date picker unticked, so
                ' the save check will demand all three values.
                txtHe_so_phu_cap_tham_nien.Text = ""
                txtSo_tien_phu_cap_tham_nien.Text = ""
                dtpNgay_huong_phu_cap_tham_nien.Checked = False
            End If
            lblThong_tin_nhan_su.Text = gThong_tin_nhan_su
            SetQuyenTruyCap(cmbSaveLuongPhuCapHienTai, cmdQuyetDinh, Nothing, cmdDelete)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the employee's history rows to the grid through a DataView sorted by from-date, oldest
    ''' first. The delete and click handlers cast DataSource back to this DataView and index it by
    ''' the grid row index, which relies on the grid showing the rows in the view's order.
    ''' </summary>
    Private Sub Load_PhuCap_ThamNienQuaTrinh()
        Try
            Dim clsPhuCapThamNien As New PhuCapThamNienHienTai_BLL
            Dim dvQuaTrinh As DataView = clsPhuCapThamNien.Load_PhuCapThamNienQuaTrinh(mID_can_bo).DefaultView
            dvQuaTrinh.Sort = "Tu_ngay_phu_cap_tham_nien_qua_trinh"
            grdViewPhuCapQuaTrinh.DataSource = dvQuaTrinh
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the two amounts that the rate box adds to the salary when it computes the allowance.
    ''' They must be loaded before the user types a rate for the amount to include them.
    ''' </summary>
    Private Sub Load_PhuCap_ChucVu_VuotKhung()
        Try
            txtSo_tien_phu_cap_chuc_vu.Text = ""
            txtSo_tien_vuot_khung.Text = ""
            Dim clsBLL As New PhuCap_BLL
            Dim dtPhuCap As DataTable = clsBLL.Load_PhuCap(mID_can_bo)
            ' The second RowFilter replaces the first, and only the first matching row is used
            ' each time. 'CV' fills the position allowance box and 'TN' fills the hidden
            ' over-frame box. When no row matches, a box stays empty, as both are emptied above,
            ' so no amount of an earlier employee is left in it.
            dtPhuCap.DefaultView.RowFilter = "Ma_phu_cap='CV'"
            If dtPhuCap.DefaultView.Count > 0 Then
                txtSo_tien_phu_cap_chuc_vu.Text = dtPhuCap.DefaultView(0).Item("So_tien_phu_cap")
            End If
            dtPhuCap.DefaultView.RowFilter = "Ma_phu_cap='TN'"
            If dtPhuCap.DefaultView.Count > 0 Then
                txtSo_tien_vuot_khung.Text = dtPhuCap.DefaultView(0).Item("So_tien_phu_cap")
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Both combos are filled through Danh_muc_co_dieu_kien with the same table, key and text
    ''' columns and the Huong_phu_cap_tham_nien / 1 pair. The unfiltered table is kept in dtChucDanh
    ''' so the save check can read the flag of whatever title is selected. This method has no Try of
    ''' its own, so its errors reach the caller's handler.
    ''' </summary>
    Private Sub Load_danh_muc()
        dtChucDanh = clsDM.LoadDanhMuc("Select * from hrChucDanh")
        Danh_muc_co_dieu_kien(cmbChucDanhHienTai, "hrChucDanh", "ID_chuc_danh", "Ten_chuc_danh", "Huong_phu_cap_tham_nien", 1)
        Danh_muc_co_dieu_kien(cmbChucDanhQuaTrinh, "hrChucDanh", "ID_chuc_danh", "Ten_chuc_danh", "Huong_phu_cap_tham_nien", 1)
    End Sub

    ''' <summary>
    ''' Checks every rule before it returns, so all failing controls are marked. Focus goes to the
    ''' first failing control in check order. errorMess holds the last title-specific message: if
    ''' the title is ineligible and the years are also short, the years message is the one shown.
    ''' With no title-specific failure, the generic "red mark" message is shown instead.
    ''' </summary>
    Private Function CheckInputDataPhuCapThamNien() As Boolean
        Dim objctrFocus As Control = Nothing
        If Not ErrorProvider1 Is Nothing Then
            ' Disposing the ErrorProvider clears the icons left by an earlier check.
            ' CheckInputData_PhuCapQuaTrinh uses the same provider.
            ErrorProvider1.Dispose()
        End If
        Dim errorMess As String = ""
        If txtHe_so_phu_cap_tham_nien.Text = "" Then
            SetErrPro(txtHe_so_phu_cap_tham_nien, ErrorProvider1, "Bạn hãy nhập hệ số phụ cấp thâm niên nghề !", ErrorIconAlignment.MiddleLeft)
            If objctrFocus Is Nothing Then objctrFocus = txtHe_so_phu_cap_tham_nien
        End If
        If txtSo_tien_phu_cap_tham_nien.Text = "" Then
            SetErrPro(txtSo_tien_phu_cap_tham_nien, ErrorProvider1, "Bạn hãy nhập số tiền phụ cấp thâm niên nghề !", ErrorIconAlignment.MiddleLeft)
            If objctrFocus Is Nothing Then objctrFocus = txtSo_tien_phu_cap_tham_nien
        End If
        If Not dtpNgay_huong_phu_cap_tham_nien.Checked Then
            SetErrPro(dtpNgay_huong_phu_cap_tham_nien, ErrorProvider1, "Bạn hãy nhập ngày hưởng phụ cấp thâm niên nghề !", ErrorIconAlignment.MiddleLeft)
            If objctrFocus Is Nothing Then objctrFocus = dtpNgay_huong_phu_cap_tham_nien
        End If
        If Not dtChucDanh Is Nothing AndAlso dtChucDanh.Rows.Count > 0 Then
            ' SelectedValue is an Object, so the > 0 comparison is late-bound. A title of Nothing
            ' or 0 skips the eligibility lookup entirely.
            If Not cmbChucDanhHienTai.SelectedValue Is Nothing AndAlso cmbChucDanhHienTai.SelectedValue > 0 Then
                ' The filter stays on dtChucDanh.DefaultView after the check. This method sets it
                ' again on each run before reading it.
                dtChucDanh.DefaultView.RowFilter = "ID_chuc_danh=" & cmbChucDanhHienTai.SelectedValue
                If dtChucDanh.DefaultView.Count > 0 Then
                    ' An empty flag counts as 0, so a title whose Huong_phu_cap_tham_nien is
                    ' DBNull is rejected the same way as one whose flag is false.
                    If Not CBool(IIf(dtChucDanh.DefaultView(0).Item("Huong_phu_cap_tham_nien").ToString = "", 0, dtChucDanh.DefaultView(0).Item("Huong_phu_cap_tham_nien"))) Then
                        SetErrPro(cmbChucDanhHienTai, ErrorProvider1, "Chức danh này không được hưởng phụ cấp thâm niên nghề !", ErrorIconAlignment.MiddleLeft)
                        errorMess = "Chức danh này không được hưởng phụ cấp thâm niên nghề !"
                        If objctrFocus Is Nothing Then objctrFocus = cmbChucDanhHienTai
                    End If
                End If
            End If
        End If
        Dim cls As New HoSoChinhTri_BLL
        ' The appointment date is read again from the database on every save, not taken from the
        ' screen. With no political record, the years-held check is skipped and the title can
        ' pass.
        Dim dtThongTin As DataTable = cls.Load_HoSoChinhTri(mID_can_bo)
        If dtThongTin.Rows.Count > 0 Then
            ' A Date set to Nothing is Date.MinValue. The "<> Nothing" and "= Nothing" tests below
            ' compare against that value.
            Dim dtNbChucDanh As Date = Nothing
            ' If the appointment date is empty, the title counts as held from the server date, so
            ' Diff is 0 and the length-of-service check fails whenever years are required.
            If dtThongTin.Rows(0).Item("Ngay_bo_nhiem_chuc_danh").ToString <> "" AndAlso dtThongTin.Rows(0).Item("Ngay_bo_nhiem_chuc_danh") <> Nothing Then
                dtNbChucDanh = dtThongTin.Rows(0).Item("Ngay_bo_nhiem_chuc_danh")
            End If
            Dim dtSer As Date = clsDM.GetDateServer
            If dtNbChucDanh = Nothing Then dtNbChucDanh = dtSer
            ' DateDiff by year counts calendar-year boundaries, not full years, so one is taken off
            ' while this year's anniversary of the appointment is still ahead: Diff is the full
            ' years held. The title passes when Diff is at least Sau_x_nam_huong_tham_nien.
            Dim Diff As Integer = DateDiff(DateInterval.Year, dtNbChucDanh, dtSer)
            ' Example: an appointment in month 9 checked in month 3, three calendar years later.
            ' DateDiff gives 3, and AddYears(3) falls after the server date, so Diff becomes 2.
            If dtNbChucDanh.AddYears(Diff) > dtSer Then Diff -= 1
            If Diff < Sau_x_nam_huong_tham_nien Then
                SetErrPro(cmbChucDanhHienTai, ErrorProvider1, "Bạn chưa đủ năm giữ chức danh để được hưởng phụ cấp thâm niên nghề, bạn mới giữ chức danh hiện tại được " & Diff & " năm !", ErrorIconAlignment.MiddleLeft)
                errorMess = "Bạn chưa đủ năm giữ chức danh để được hưởng phụ cấp thâm niên nghề, bạn mới giữ chức danh hiện tại được " & Diff & " năm !"
                If objctrFocus Is Nothing Then objctrFocus = cmbChucDanhHienTai
            End If
        End If
        ' When a check has failed, the method beeps, shows one message box, focuses the first
        ' failing control and returns False. When every check passes, it returns True.
        If Not objctrFocus Is Nothing Then
            Beep()
            If errorMess <> "" Then
                Thongbao(errorMess, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn phải nhập thông tin vào ô có dấu đỏ bên cạnh!", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            End If
            CheckInputDataPhuCapThamNien = False
            objctrFocus.Focus()
            Exit Function
        End If
        Return True
    End Function

    ''' <summary>
    ''' Validates the history editing controls used by both the add and update buttons. Each empty
    ''' field is marked, focus goes to the first one in check order, and the same generic message is
    ''' shown whatever failed. SelectedIndex &lt; 0 means no title is chosen in cmbChucDanhQuaTrinh.
    ''' </summary>
    Private Function CheckInputData_PhuCapQuaTrinh() As Boolean
        Dim objctrFocus As Control = Nothing
        If Not ErrorProvider1 Is Nothing Then
            ErrorProvider1.Dispose()
        End If
        If cmbChucDanhQuaTrinh.SelectedIndex < 0 Then
            SetErrPro(cmbChucDanhQuaTrinh, ErrorProvider1, "Bạn hãy nhập chức danh cán bộ !", ErrorIconAlignment.MiddleLeft)
            If objctrFocus Is Nothing Then objctrFocus = cmbChucDanhQuaTrinh
        End If
        If dtpTu_ngay_phu_cap_qua_trinh.Checked = False Then
            SetErrPro(dtpTu_ngay_phu_cap_qua_trinh, ErrorProvider1, "Bạn hãy nhập từ ngày hưởng phụ cấp thâm niên nghề !", ErrorIconAlignment.MiddleLeft)
            If objctrFocus Is Nothing Then objctrFocus = dtpTu_ngay_phu_cap_qua_trinh
        End If
        If dtpDen_ngay_phu_cap_qua_trinh.Checked = False Then
            SetErrPro(dtpDen_ngay_phu_cap_qua_trinh, ErrorProvider1, "Bạn hãy nhập đến ngày hưởng phụ cấp thâm niên nghề !", ErrorIconAlignment.MiddleLeft)
            If objctrFocus Is Nothing Then objctrFocus = dtpDen_ngay_phu_cap_qua_trinh
        End If
        If txtHe_so_phu_cap_qua_trinh.Text = "" Then
            SetErrPro(txtHe_so_phu_cap_qua_trinh, ErrorProvider1, "Bạn hãy nhập hệ số phụ cấp thâm niên nghề quá trình !", ErrorIconAlignment.MiddleLeft)
            If objctrFocus Is Nothing Then objctrFocus = txtHe_so_phu_cap_qua_trinh
        End If
        If txtSo_tien_phu_cap_tham_nien_qua_trinh.Text = "" Then
            SetErrPro(txtSo_tien_phu_cap_tham_nien_qua_trinh, ErrorProvider1, "Bạn hãy nhập số tiền phụ cấp thâm niên nghề quá trình !", ErrorIconAlignment.MiddleLeft)
            If objctrFocus Is Nothing Then objctrFocus = txtSo_tien_phu_cap_tham_nien_qua_trinh
        End If
        If Not objctrFocus Is Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            CheckInputData_PhuCapQuaTrinh = False
            objctrFocus.Focus()
            Exit Function
        End If
        Return True
    End Function

    ''' <summary>
    ''' Copies a current-allowance row into a PhuCapThamNien object. A field whose column is empty
    ''' or DBNull keeps the object's default value. A column missing from the row raises an error in
    ''' the indexer, which is passed on to the caller.
    ''' </summary>
    Private Function ConvertingPhuCapThamNien(ByVal drPhuCapThamNien As DataRow) As PhuCapThamNien
        Try
            Dim objPhuCapThamNien As New PhuCapThamNien
            If drPhuCapThamNien("ID_phu_cap_tham_nien").ToString <> "" Then
                objPhuCapThamNien.ID_phu_cap_tham_nien = CInt(drPhuCapThamNien("ID_phu_cap_tham_nien").ToString)
            End If
            If drPhuCapThamNien("ID_can_bo").ToString <> "" Then
                objPhuCapThamNien.ID_can_bo = CInt(drPhuCapThamNien("ID_can_bo").ToString)
            End If
            If drPhuCapThamNien("ID_chuc_danh").ToString <> "" Then
                objPhuCapThamNien.ID_chuc_danh = CInt(drPhuCapThamNien("ID_chuc_danh").ToString)
            End If
            If drPhuCapThamNien("He_so_phu_cap_tham_nien").ToString <> "" Then
                objPhuCapThamNien.He_so_phu_cap_tham_nien = CDbl(drPhuCapThamNien("He_so_phu_cap_tham_nien").ToString)
            End If
            If drPhuCapThamNien("Ngay_huong_phu_cap_tham_nien").ToString <> "" Then
                objPhuCapThamNien.Ngay_huong_phu_cap_tham_nien = CDate(drPhuCapThamNien("Ngay_huong_phu_cap_tham_nien").ToString)
            End If
            If drPhuCapThamNien("So_tien_phu_cap_tham_nien").ToString <> "" Then
                ' The amount goes through CInt, so a fractional stored value is rounded to a whole
                ' number.
                objPhuCapThamNien.So_tien_phu_cap_tham_nien = CInt(drPhuCapThamNien("So_tien_phu_cap_tham_nien").ToString)
            End If
            objPhuCapThamNien.CreateUserName = drPhuCapThamNien("CreateUserName").ToString
            objPhuCapThamNien.ModifyUserName = drPhuCapThamNien("ModifyUserName").ToString
            If drPhuCapThamNien("CreateDate").ToString <> "" Then
                objPhuCapThamNien.CreateDate = CDate(drPhuCapThamNien("CreateDate").ToString)
            End If
            If drPhuCapThamNien("ModifyDate").ToString <> "" Then
                objPhuCapThamNien.ModifyDate = CDate(drPhuCapThamNien("ModifyDate").ToString)
            End If
            Return objPhuCapThamNien
        Catch ex As Exception
            Throw (ex)
        End Try
    End Function

    ''' <summary>
    ''' Copies a history row into a PhuCapThamNienHienTai object for the grid handlers. Blank dates
    ''' leave the properties at Nothing (Date.MinValue), which CellClick tests to untick the
    ''' pickers.
    ''' </summary>
    Private Function ConvertingPhuCapThamNienQuaTrinh(ByVal drPhuCapThamNienQuaTrinh As DataRow) As PhuCapThamNienHienTai
        Try
            Dim objPhuCapThamNienQuaTrinh As New PhuCapThamNienHienTai
            If drPhuCapThamNienQuaTrinh("ID_phu_cap_tham_nien_qua_trinh").ToString <> "" Then
                objPhuCapThamNienQuaTrinh.ID_phu_cap_tham_nien_qua_trinh = CInt(drPhuCapThamNienQuaTrinh("ID_phu_cap_tham_nien_qua_trinh").ToString)
            End If
            If drPhuCapThamNienQuaTrinh("ID_can_bo").ToString <> "" Then
                objPhuCapThamNienQuaTrinh.ID_can_bo = CInt(drPhuCapThamNienQuaTrinh("ID_can_bo").ToString)
            End If
            If drPhuCapThamNienQuaTrinh("ID_chuc_danh").ToString <> "" Then
                objPhuCapThamNienQuaTrinh.ID_chuc_danh = CInt(drPhuCapThamNienQuaTrinh("ID_chuc_danh").ToString)
            End If
            If drPhuCapThamNienQuaTrinh("Tu_ngay_phu_cap_tham_nien_qua_trinh").ToString <> "" Then
                objPhuCapThamNienQuaTrinh.Tu_ngay_phu_cap_tham_nien_qua_trinh = CDate(drPhuCapThamNienQuaTrinh("Tu_ngay_phu_cap_tham_nien_qua_trinh").ToString)
            Else
                objPhuCapThamNienQuaTrinh.Den_ngay_phu_cap_tham_nien_qua_trinh = Nothing
            End If
            If drPhuCapThamNienQuaTrinh("Den_ngay_phu_cap_tham_nien_qua_trinh").ToString <> "" Then
                objPhuCapThamNienQuaTrinh.Den_ngay_phu_cap_tham_nien_qua_trinh = CDate(drPhuCapThamNienQuaTrinh("Den_ngay_phu_cap_tham_nien_qua_trinh").ToString)
            Else
                objPhuCapThamNienQuaTrinh.Den_ngay_phu_cap_tham_nien_qua_trinh = Nothing
            End If
            If drPhuCapThamNienQuaTrinh("He_so_phu_cap_tham_nien_qua_trinh").ToString <> "" Then
                objPhuCapThamNienQuaTrinh.He_so_phu_cap_tham_nien_qua_trinh = CDbl(drPhuCapThamNienQuaTrinh("He_so_phu_cap_tham_nien_qua_trinh").ToString)
            End If
            If drPhuCapThamNienQuaTrinh("So_tien_phu_cap_tham_nien_qua_trinh").ToString <> "" Then
                ' Unlike the current-allowance converter, the amount is read as Double here and is
                ' not rounded.
                objPhuCapThamNienQuaTrinh.So_tien_phu_cap_tham_nien_qua_trinh = CDbl(drPhuCapThamNienQuaTrinh("So_tien_phu_cap_tham_nien_qua_trinh").ToString)
            End If
            objPhuCapThamNienQuaTrinh.CreateUserName = drPhuCapThamNienQuaTrinh("CreateUserName").ToString
            objPhuCapThamNienQuaTrinh.ModifyUserName = drPhuCapThamNienQuaTrinh("ModifyUserName").ToString
            If drPhuCapThamNienQuaTrinh("CreateDate").ToString <> "" Then
                objPhuCapThamNienQuaTrinh.CreateDate = CDate(drPhuCapThamNienQuaTrinh("CreateDate").ToString)
            End If
            If drPhuCapThamNienQuaTrinh("ModifyDate").ToString <> "" Then
                objPhuCapThamNienQuaTrinh.ModifyDate = CDate(drPhuCapThamNienQuaTrinh("ModifyDate").ToString)
            End If
            Return objPhuCapThamNienQuaTrinh
        Catch ex As Exception
            Throw (ex)
        End Try
    End Function

    ''' <summary>
    ''' Public entry point, called with the employee to show. The order matters: the grid is set up
    ''' and the id stored before any load runs. The combos are filled before Load_PhuCap_ThamNien
    ''' sets a title on them. The selected history id is reset to 0, so the update button does
    ''' nothing until a row of this employee is picked.
    ''' </summary>
    Sub Load_ThongTinPhuCapThamNienHienTai(ByVal ID_can_bo As Integer)
        Try
            Call SetUpDataGridView(grdViewPhuCapQuaTrinh)
            mID_can_bo = ID_can_bo
            mID_phu_cap_tham_nien_qua_trinh = 0
            Load_danh_muc()
            Load_PhuCap_ThamNien()
            Load_PhuCap_ThamNienQuaTrinh()
            Load_PhuCap_ChucVu_VuotKhung()
            Dim cls As New ThamSoHeThong_BLL
            ' Both parameters are read only after the data loads and are converted implicitly to
            ' Double and Integer. A value that cannot be converted throws; the catch below reports
            ' it and leaves Loader False.
            He_so_bat_dau_huong_tham_nien = cls.Doc_tham_so("He_so_bat_dau_huong_tham_nien")
            Sau_x_nam_huong_tham_nien = cls.Doc_tham_so("Sau_x_nam_huong_tham_nien")
            Loader = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the decision form modally for the same employee. Nothing on this form is reloaded
    ''' after it closes.
    ''' </summary>
    Private Sub cmdQuyetDinh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuyetDinh.Click
        Try
            Dim frm As New frmQuyetDinhHuongPhuCapThamNienNghe
            frm.mID_can_bo = mID_can_bo
            frm.ShowDialog()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the current allowance, then records it in the history. The history row copies the
    ''' rate, title and amount and runs from the start date for exactly one year. It is added only
    ''' when CheckExist finds no row with the same employee, title and CInt of the rate.
    ''' </summary>
    Private Sub cmbSaveLuongPhuCapHienTai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSaveLuongPhuCapHienTai.Click
        Try
            ' A failed check has already shown its message and set focus, so the handler just
            ' returns.
            If Not CheckInputDataPhuCapThamNien() Then
                Exit Sub
            End If
            Dim objPhuCapThamNien As New PhuCapThamNien
            Dim clsPhuCapThamNien As New PhuCapThamNien_BLL
            objPhuCapThamNien.He_so_phu_cap_tham_nien = CDbl(txtHe_so_phu_cap_tham_nien.Text)
            objPhuCapThamNien.ID_can_bo = mID_can_bo
            objPhuCapThamNien.ID_chuc_danh = cmbChucDanhHienTai.SelectedValue
            objPhuCapThamNien.Ngay_huong_phu_cap_tham_nien = dtpNgay_huong_phu_cap_tham_nien.Value
            objPhuCapThamNien.So_tien_phu_cap_tham_nien = txtSo_tien_phu_cap_tham_nien.Text
            objPhuCapThamNien.CreateUserName = gobjUser.UserName
            ' Saving replaces the employee's current allowance: the existing record is deleted by
            ' employee and the new one inserted, in one statement, so a failed save shows its
            ' error and keeps the existing record.
            clsPhuCapThamNien.Replace_PhuCapThamNien(objPhuCapThamNien)
            'xu ly phu cap tham nien qua trinh
            Dim objPhuCapThamNienQuaTrinh As New PhuCapThamNienHienTai
            Dim clsPCQuaTrinhBLL As New PhuCapThamNienHienTai_BLL
            objPhuCapThamNienQuaTrinh.He_so_phu_cap_tham_nien_qua_trinh = objPhuCapThamNien.He_so_phu_cap_tham_nien
            objPhuCapThamNienQuaTrinh.ID_can_bo = mID_can_bo

            objPhuCapThamNienQuaTrinh.ID_chuc_danh = objPhuCapThamNien.ID_chuc_danh
            objPhuCapThamNienQuaTrinh.So_tien_phu_cap_tham_nien_qua_trinh = objPhuCapThamNien.So_tien_phu_cap_tham_nien
            objPhuCapThamNienQuaTrinh.Tu_ngay_phu_cap_tham_nien_qua_trinh = objPhuCapThamNien.Ngay_huong_phu_cap_tham_nien
            objPhuCapThamNienQuaTrinh.Den_ngay_phu_cap_tham_nien_qua_trinh = objPhuCapThamNienQuaTrinh.Tu_ngay_phu_cap_tham_nien_qua_trinh.AddYears(1)

            objPhuCapThamNienQuaTrinh.CreateUserName = gobjUser.UserName
            ' The rate is passed through CInt, which rounds. Rates of 5.4 and 5.2 both become 5,
            ' so after a 5.4 row exists for a title, saving 5.2 for the same title adds no history
            ' row.
            If clsPCQuaTrinhBLL.CheckExist_PhuCapThamNienQuaTrinh(objPhuCapThamNienQuaTrinh.ID_can_bo, objPhuCapThamNienQuaTrinh.ID_chuc_danh, CInt(objPhuCapThamNienQuaTrinh.He_so_phu_cap_tham_nien_qua_trinh)) = False Then
                clsPCQuaTrinhBLL.Insert_PhuCapThamNienQuaTrinh(objPhuCapThamNienQuaTrinh)
            End If
            ' Only the history grid is reloaded. The current-allowance boxes keep what the user
            ' entered.
            Load_PhuCap_ThamNienQuaTrinh()
            Thongbao("Bạn đã cập nhật thành công phụ cấp thâm niên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a history row from the editing controls. The same employee, title and rounded-rate key
    ''' as the save handler is used to refuse duplicates. On a duplicate, the handler shows a
    ''' message and returns without reloading.
    ''' </summary>
    Private Sub btnThemPhuCapQuaTrinh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThemPhuCapQuaTrinh.Click
        Try
            ' Selecting the button moves focus off the box being edited, so its Leave handling
            ' runs before the values are read.
            btnThemPhuCapQuaTrinh.Select()
            If Not CheckInputData_PhuCapQuaTrinh() Then
                Exit Sub
            End If
            Dim objPhuCapThamNienQuaTrinh As New PhuCapThamNienHienTai
            Dim clsPhuCapThamNienBLL As New PhuCapThamNienHienTai_BLL
            objPhuCapThamNienQuaTrinh.Den_ngay_phu_cap_tham_nien_qua_trinh = dtpDen_ngay_phu_cap_qua_trinh.Value
            objPhuCapThamNienQuaTrinh.He_so_phu_cap_tham_nien_qua_trinh = CDbl(txtHe_so_phu_cap_qua_trinh.Text)
            objPhuCapThamNienQuaTrinh.ID_can_bo = mID_can_bo
            objPhuCapThamNienQuaTrinh.ID_chuc_danh = cmbChucDanhQuaTrinh.SelectedValue
            objPhuCapThamNienQuaTrinh.So_tien_phu_cap_tham_nien_qua_trinh = CDbl(txtSo_tien_phu_cap_tham_nien_qua_trinh.Text)
            objPhuCapThamNienQuaTrinh.Tu_ngay_phu_cap_tham_nien_qua_trinh = dtpTu_ngay_phu_cap_qua_trinh.Value
            objPhuCapThamNienQuaTrinh.CreateUserName = gobjUser.UserName
            If clsPhuCapThamNienBLL.CheckExist_PhuCapThamNienQuaTrinh(objPhuCapThamNienQuaTrinh.ID_can_bo,
                                                         objPhuCapThamNienQuaTrinh.ID_chuc_danh,
                                                         CInt(objPhuCapThamNienQuaTrinh.He_so_phu_cap_tham_nien_qua_trinh)) = False Then
                clsPhuCapThamNienBLL.Insert_PhuCapThamNienQuaTrinh(objPhuCapThamNienQuaTrinh)
            Else
                Thongbao("Đã tồn tại phụ cấp thâm niên quá trình này!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Load_PhuCap_ThamNienQuaTrinh()
            Thongbao("Bạn đã thêm mới thành công phụ cấp thâm niên quá trình!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the history row under the grid's current row, with no confirmation, then reloads the
    ''' grid. The view index equals the grid row index because the grid is bound to this sorted
    ''' view.
    ''' </summary>
    Private Sub btnXoaPhuCapQuaTrinh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXoaPhuCapQuaTrinh.Click
        Try
            btnXoaPhuCapQuaTrinh.Select()
            Dim dvPhuCapQT As DataView = grdViewPhuCapQuaTrinh.DataSource
            If dvPhuCapQT Is Nothing Then
                Exit Sub
            End If
            If dvPhuCapQT.Count <= 0 Then
                Exit Sub
            End If
            Dim objPhuCapQuaTrinh As New PhuCapThamNienHienTai_BLL
            Dim mID_phu_cap_qua_trinh As Integer = dvPhuCapQT.Item(grdViewPhuCapQuaTrinh.CurrentRow.Index).Item("ID_phu_cap_tham_nien_qua_trinh")
            objPhuCapQuaTrinh.Delete_PhuCapThamNienQuaTrinh(mID_phu_cap_qua_trinh)
            Load_PhuCap_ThamNienQuaTrinh()
            Thongbao("Bạn đã cập nhật thành công phụ cấp thâm niên quá trình !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' This handler runs on every keystroke and again on Leave, so the amount box is overwritten
    ''' each time the rate changes. The amount is (salary + position allowance + the hidden
    ''' over-frame box) × rate / 100. For example, (4,000,000 + 300,000 + 0) × 5 / 100 gives 215,000,
    ''' shown as "215,000". A result of zero formats as an empty string under "###,###", and the save
    ''' check then rejects it as a missing amount. Nothing is recomputed when the employee has no
    ''' salary row or the rate is not numeric.
    ''' </summary>
    Private Sub txtHe_so_phu_cap_tham_nien_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHe_so_phu_cap_tham_nien.TextChanged, txtHe_so_phu_cap_tham_nien.Leave
        Try
            If txtHe_so_phu_cap_tham_nien.Text <> "" AndAlso IsNumeric(txtHe_so_phu_cap_tham_nien.Text) = True Then
                Dim clsLuong As New Luong_BLL
                ' The salary is read again from the database on every keystroke, and only the
                ' first salary row is used.
                Dim drLuong As DataTable = clsLuong.Load_Luong(mID_can_bo)
                If drLuong.Rows.Count > 0 Then
                    Dim Chuc_vu As Double = 0
                    Dim Vuot_khung As Double = 0
                    If txtSo_tien_phu_cap_chuc_vu.Text <> "" And IsNumeric(txtSo_tien_phu_cap_chuc_vu.Text) = True Then
                        Chuc_vu = txtSo_tien_phu_cap_chuc_vu.Text
                    End If
                    ' The over-frame box is hidden on the form, but its value is still part of the
                    ' base of the amount.
                    If txtSo_tien_vuot_khung.Text <> "" And IsNumeric(txtSo_tien_vuot_khung.Text) = True Then
                        Vuot_khung = txtSo_tien_vuot_khung.Text
                    End If
                    'Chi ap dung tinh phu cap tham nien bang %.
                    txtSo_tien_phu_cap_tham_nien.Text = Format((drLuong.Rows(0).Item("So_tien_luong") + Chuc_vu + Vuot_khung) * txtHe_so_phu_cap_tham_nien.Text / 100, "###,###")
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every current-allowance record of the employee. The boxes are not reloaded, so they
    ''' still show the deleted values until the form is loaded again. History rows are left as they
    ''' are.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            Dim clsThamNien As New PhuCapThamNien_BLL
            clsThamNien.Delete_PhuCapThamNien_TheoCanBo(mID_can_bo)
            Thongbao("Bạn đã thành công phụ cấp thâm niên hiện tại của cán bộ !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the clicked history row into the editing controls and stores its id in
    ''' mID_phu_cap_tham_nien_qua_trinh. The update button then writes the edited values back to
    ''' that row.
    ''' </summary>
    Private Sub grdViewPhuCapQuaTrinh_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewPhuCapQuaTrinh.CellClick
        Try
            If Not grdViewPhuCapQuaTrinh Is Nothing AndAlso Not grdViewPhuCapQuaTrinh.CurrentRow Is Nothing Then
                Dim dvPCTN As DataView = grdViewPhuCapQuaTrinh.DataSource
                Dim row As Integer = 0
                row = Me.grdViewPhuCapQuaTrinh.CurrentRow.Index
                If row >= 0 Then
                    Dim dvPhuCap As DataView = grdViewPhuCapQuaTrinh.DataSource
                    Dim objPhuCapThamNien As New PhuCapThamNienHienTai
                    objPhuCapThamNien = ConvertingPhuCapThamNienQuaTrinh(dvPhuCap(row).Row)
                    mID_phu_cap_tham_nien_qua_trinh = objPhuCapThamNien.ID_phu_cap_tham_nien_qua_trinh
                    mID_can_bo = objPhuCapThamNien.ID_can_bo
                    ' Blank dates come back from the conversion as Nothing. The pickers are then
                    ' unticked.
                    If objPhuCapThamNien.Tu_ngay_phu_cap_tham_nien_qua_trinh <> Nothing Then
                        dtpTu_ngay_phu_cap_qua_trinh.Checked = True
                        dtpTu_ngay_phu_cap_qua_trinh.Value = objPhuCapThamNien.Tu_ngay_phu_cap_tham_nien_qua_trinh
                    Else
                        dtpTu_ngay_phu_cap_qua_trinh.Checked = False
                    End If
                    If objPhuCapThamNien.Den_ngay_phu_cap_tham_nien_qua_trinh <> Nothing Then
                        dtpDen_ngay_phu_cap_qua_trinh.Checked = True
                        dtpDen_ngay_phu_cap_qua_trinh.Value = objPhuCapThamNien.Den_ngay_phu_cap_tham_nien_qua_trinh
                    Else
                        dtpDen_ngay_phu_cap_qua_trinh.Checked = False
                    End If
                    cmbChucDanhQuaTrinh.SelectedValue = objPhuCapThamNien.ID_chuc_danh
                    ' The rate and amount are assigned as plain numbers, with no "###,###" format,
                    ' so the CDbl calls in the add and update handlers can read them back.
                    txtHe_so_phu_cap_qua_trinh.Text = objPhuCapThamNien.He_so_phu_cap_tham_nien_qua_trinh
                    txtSo_tien_phu_cap_tham_nien_qua_trinh.Text = objPhuCapThamNien.So_tien_phu_cap_tham_nien_qua_trinh
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' This holds the history row chosen by CellClick or RowStateChanged, and it is 0 until a row
    ''' of the employee loaded is picked. With 0 nothing is updated, and neither the reload nor the
    ''' success message follows.
    ''' </summary>
    Dim mID_phu_cap_tham_nien_qua_trinh As Integer = 0
    ''' <summary>
    ''' Writes the editing controls back to the history row whose id is stored in
    ''' mID_phu_cap_tham_nien_qua_trinh. The dates are cut to their date part, and the employee is
    ''' the one stored in mID_can_bo.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Button1.Select()
            If Not CheckInputData_PhuCapQuaTrinh() Then
                Exit Sub
            End If
            If mID_phu_cap_tham_nien_qua_trinh > 0 Then
                Dim objPhuCapThamNienQuaTrinhKT As New PhuCapThamNienHienTai
                Dim clsPhuCapThamNienQuaTrinhKT As New PhuCapThamNienHienTai_BLL
                objPhuCapThamNienQuaTrinhKT.ID_phu_cap_tham_nien_qua_trinh = mID_phu_cap_tham_nien_qua_trinh

                objPhuCapThamNienQuaTrinhKT.ID_can_bo = mID_can_bo
                objPhuCapThamNienQuaTrinhKT.Tu_ngay_phu_cap_tham_nien_qua_trinh = dtpTu_ngay_phu_cap_qua_trinh.Value.Date
                objPhuCapThamNienQuaTrinhKT.Den_ngay_phu_cap_tham_nien_qua_trinh = dtpDen_ngay_phu_cap_qua_trinh.Value.Date
                objPhuCapThamNienQuaTrinhKT.ID_chuc_danh = cmbChucDanhQuaTrinh.SelectedValue
                objPhuCapThamNienQuaTrinhKT.He_so_phu_cap_tham_nien_qua_trinh = CDbl(txtHe_so_phu_cap_qua_trinh.Text.Trim)
                objPhuCapThamNienQuaTrinhKT.So_tien_phu_cap_tham_nien_qua_trinh = CDbl(txtSo_tien_phu_cap_tham_nien_qua_trinh.Text.Trim)
                clsPhuCapThamNienQuaTrinhKT.Update_PhuCapThamNienQuaTrinh(objPhuCapThamNienQuaTrinhKT)
                Load_PhuCap_ThamNienQuaTrinh()
                Thongbao("Bạn đã cập nhật thành công phụ cấp thâm niên quá trình!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same copy as CellClick but runs whenever a grid row changes state. It always ticks
    ''' both date pickers and sets their values before ticking, where CellClick ticks first and
    ''' leaves a picker unticked for a blank date.
    ''' </summary>
    Private Sub grdViewPhuCapQuaTrinh_RowStateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowStateChangedEventArgs) Handles grdViewPhuCapQuaTrinh.RowStateChanged
        Try
            If Not grdViewPhuCapQuaTrinh Is Nothing AndAlso Not grdViewPhuCapQuaTrinh.CurrentRow Is Nothing Then
                Dim dvPCTN As DataView = grdViewPhuCapQuaTrinh.DataSource
                Dim row As Integer = 0
                row = Me.grdViewPhuCapQuaTrinh.CurrentRow.Index
                If row >= 0 Then
                    Dim dvPhuCap As DataView = grdViewPhuCapQuaTrinh.DataSource
                    Dim objPhuCapThamNien As New PhuCapThamNienHienTai
                    objPhuCapThamNien = ConvertingPhuCapThamNienQuaTrinh(dvPhuCap(row).Row)
                    mID_phu_cap_tham_nien_qua_trinh = objPhuCapThamNien.ID_phu_cap_tham_nien_qua_trinh
                    mID_can_bo = objPhuCapThamNien.ID_can_bo
                    dtpTu_ngay_phu_cap_qua_trinh.Value = objPhuCapThamNien.Tu_ngay_phu_cap_tham_nien_qua_trinh
                    dtpTu_ngay_phu_cap_qua_trinh.Checked = True
                    dtpDen_ngay_phu_cap_qua_trinh.Value = objPhuCapThamNien.Den_ngay_phu_cap_tham_nien_qua_trinh
                    dtpDen_ngay_phu_cap_qua_trinh.Checked = True
                    cmbChucDanhQuaTrinh.SelectedValue = objPhuCapThamNien.ID_chuc_danh
                    txtHe_so_phu_cap_qua_trinh.Text = objPhuCapThamNien.He_so_phu_cap_tham_nien_qua_trinh
                    txtSo_tien_phu_cap_tham_nien_qua_trinh.Text = objPhuCapThamNien.So_tien_phu_cap_tham_nien_qua_trinh
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
