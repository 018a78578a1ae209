' This code belongs to the salary raise review form. It works out an employee's next salary grade,
' coefficient, amount and next review date. It maps result rows into XetLenLuong and LuongDaXet
' objects. It also builds DataView row filters for the current, upcoming and already-reviewed
' grids from the form's text boxes and combo boxes, and checks that a review year, month and batch
' are chosen. Get_ThongTin_BacLuong_moi calls Get_luong_co_ban for the base salary. Choosing a
' department node stores the unit list and reruns the search through the search button's handler.
Imports System.Data.SqlClient

Imports GarviLin.UniLibrary
Imports GarviLin.BLL
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity

Partial Public Class frmQuanlyXetLenLuong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the base salary from the first active row of the "hrLuongCoBan" catalog, or 0 when
    ''' no row is active. The value is formatted with "###,###" into a string, and the Integer
    ''' return type converts it back. If an exception occurs, the message is shown and the function
    ''' ends without a Return, so the caller gets the Integer default 0.
    ''' </summary>
    Private Function Get_luong_co_ban() As Integer
        Try
            Dim dt As DataTable = clsDM.DanhMuc_Load("hrLuongCoBan")
            dt.DefaultView.RowFilter = "Active=1"
            If dt.DefaultView.Count > 0 Then
                Return Format(dt.DefaultView(0).Item("Luong_co_ban"), "###,###")
            Else : Return 0
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
    ''' <summary>
    ''' Fills the new grade, coefficient, percentage, amount and next review date on the object it
    ''' is given, and returns that same instance. If the exception handler runs, the result is
    ''' Nothing. If the salary scale ID is not found in the list, the object comes back unchanged.
    ''' </summary>
    Private Function Get_ThongTin_BacLuong_moi(ByVal objXetLenLuong As XetLenLuong) As XetLenLuong
        Try
            'Lấy thông tin bậc lương
            Dim objNgachLuong As New NgachLuong_BLL

            Dim luong_co_ban As Integer = 0
            Dim dt As DataTable = objNgachLuong.Load_NgachLuong_BacLuong_List()

            ' The copy lets two filters be held at once: dt is filtered on the scale alone to read
            ' its grade count, and dtBacLuong is filtered on scale plus grade to read that grade's
            ' row.
            Dim dtBacLuong As DataTable = dt.Copy
            dt.DefaultView.RowFilter = "ID_ngach_luong=" & objXetLenLuong.ID_ngach_luong
            If dt.DefaultView.Count > 0 Then
                ' A raise happens only while old grade + 1 is at most So_bac_luong. Example: with 8
                ' grades, old grade 3 becomes 4. Otherwise the else branch keeps the old grade.
                If objXetLenLuong.Bac_luong_cu + 1 <= dt.DefaultView(0).Item("So_bac_luong") Then
                    objXetLenLuong.Bac_luong_moi = objXetLenLuong.Bac_luong_cu + 1
                    dtBacLuong.DefaultView.RowFilter = "ID_ngach_luong=" & objXetLenLuong.ID_ngach_luong & " and Bac_luong=" & objXetLenLuong.Bac_luong_moi
                    If dtBacLuong.DefaultView.Count > 0 Then
                        ' The coefficient is rounded to two decimals, so 2.345 is stored as 2.34
                        ' (Math.Round rounds halves to even). If no row exists for the new grade,
                        ' He_so_luong_moi keeps the value it had on entry.
                        objXetLenLuong.He_so_luong_moi = Math.Round(dtBacLuong.DefaultView(0).Item("He_so_luong"), 2)
                    End If

                    ' The pay percentage carries over unchanged from the old grade.
                    objXetLenLuong.Phan_tram_huong_luong_moi = objXetLenLuong.Phan_tram_huong_luong_cu
                    luong_co_ban = Get_luong_co_ban()
                    ' The percentage is divided by 100 with VB's floating-point "/", so 85 becomes
                    ' 0.85. For example, base 1000000 × coefficient 2.34 × 0.85 gives 1989000.
                    objXetLenLuong.So_tien_luong_moi = luong_co_ban * objXetLenLuong.He_so_luong_moi * (objXetLenLuong.Phan_tram_huong_luong_moi / 100)
                    ' The next review date is the new pay start date plus the grade's
                    ' So_nam_nang_bac years. With a start of 1 July and 3 years, the next review
                    ' is 1 July three years later. If the grade row is missing, this field is left
                    ' untouched.
                    If dtBacLuong.DefaultView.Count > 0 Then objXetLenLuong.Ngay_xet_len_luong_moi = objXetLenLuong.Ngay_huong_luong_moi.AddYears(dtBacLuong.DefaultView(0).Item("So_nam_nang_bac"))
                Else ''Đã hết bậc lương
                    ' When the grade cannot rise, grade, coefficient and percentage stay at the
                    ' old values. The amount is still recalculated from the current base salary.
                    objXetLenLuong.Bac_luong_moi = objXetLenLuong.Bac_luong_cu
                    objXetLenLuong.He_so_luong_moi = objXetLenLuong.He_so_luong_cu
                    objXetLenLuong.Phan_tram_huong_luong_moi = objXetLenLuong.Phan_tram_huong_luong_cu
                    luong_co_ban = Get_luong_co_ban()
                    objXetLenLuong.So_tien_luong_moi = luong_co_ban * objXetLenLuong.He_so_luong_moi * (objXetLenLuong.Phan_tram_huong_luong_moi / 100)
                    ' At the last grade, the next review date is fixed at one year after the new
                    ' pay start date.
                    objXetLenLuong.Ngay_xet_len_luong_moi = objXetLenLuong.Ngay_huong_luong_moi.AddYears(1)
                End If
            End If
            Return objXetLenLuong
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
    ''' <summary>
    ''' Builds a XetLenLuong from a grid or table row. A DBNull or empty cell gives "" from
    ''' ToString, so that property is skipped and keeps its default. Non-empty values are converted
    ''' from text with CType, so dates and decimals are parsed under the current culture. A failed
    ''' conversion goes to the caller through the rethrow.
    ''' </summary>
    Private Function Converting(ByVal drXetLenLuong As DataRow) As XetLenLuong
        Try
            Dim objXetLenLuong As New XetLenLuong
            If Not drXetLenLuong.Item("ID_can_bo").ToString = "" Then objXetLenLuong.ID_can_bo = CType(drXetLenLuong.Item("ID_can_bo").ToString, Integer)
            If Not drXetLenLuong.Item("ID_ngach_luong").ToString = "" Then objXetLenLuong.ID_ngach_luong = CType(drXetLenLuong.Item("ID_ngach_luong").ToString, Integer)
            If Not drXetLenLuong.Item("Bac_luong_cu").ToString = "" Then objXetLenLuong.Bac_luong_cu = CType(drXetLenLuong.Item("Bac_luong_cu").ToString, Integer)
            If Not drXetLenLuong.Item("He_so_luong_cu").ToString = "" Then objXetLenLuong.He_so_luong_cu = CType(drXetLenLuong.Item("He_so_luong_cu").ToString, Double)
            If Not drXetLenLuong.Item("Phan_tram_huong_luong_cu").ToString = "" Then objXetLenLuong.Phan_tram_huong_luong_cu = CType(drXetLenLuong.Item("Phan_tram_huong_luong_cu").ToString, Integer)
            If Not drXetLenLuong.Item("So_tien_luong_cu").ToString = "" Then objXetLenLuong.So_tien_luong_cu = CType(drXetLenLuong.Item("So_tien_luong_cu").ToString, Integer)
            If Not drXetLenLuong.Item("Ngay_huong_luong_cu").ToString = "" Then objXetLenLuong.Ngay_huong_luong_cu = CType(drXetLenLuong.Item("Ngay_huong_luong_cu").ToString, Date)
            If Not drXetLenLuong.Item("Bac_luong_moi").ToString = "" Then objXetLenLuong.Bac_luong_moi = CType(drXetLenLuong.Item("Bac_luong_moi").ToString, Integer)
            If Not drXetLenLuong.Item("He_so_luong_moi").ToString = "" Then objXetLenLuong.He_so_luong_moi = CType(drXetLenLuong.Item("He_so_luong_moi").ToString, Double)
            If Not drXetLenLuong.Item("Phan_tram_huong_luong_moi").ToString = "" Then objXetLenLuong.Phan_tram_huong_luong_moi = CType(drXetLenLuong.Item("Phan_tram_huong_luong_moi").ToString, Integer)
            If Not drXetLenLuong.Item("So_tien_luong_moi").ToString = "" Then objXetLenLuong.So_tien_luong_moi = CType(drXetLenLuong.Item("So_tien_luong_moi").ToString, Integer)
            If Not drXetLenLuong.Item("Ngay_huong_luong_moi").ToString = "" Then objXetLenLuong.Ngay_huong_luong_moi = CType(drXetLenLuong.Item("Ngay_huong_luong_moi").ToString, Date)
            If Not drXetLenLuong.Item("Nam_xet").ToString = "" Then objXetLenLuong.Nam_xet = CType(drXetLenLuong.Item("Nam_xet").ToString, Integer)
            If Not drXetLenLuong.Item("Thang_xet").ToString = "" Then objXetLenLuong.Thang_xet = CType(drXetLenLuong.Item("Thang_xet").ToString, Integer)
            If Not drXetLenLuong.Item("Dot_xet").ToString = "" Then objXetLenLuong.Dot_xet = CType(drXetLenLuong.Item("Dot_xet").ToString, Integer)
            If Not drXetLenLuong.Item("Ngay_xet_len_luong_moi").ToString = "" Then objXetLenLuong.Ngay_xet_len_luong_moi = CType(drXetLenLuong.Item("Ngay_xet_len_luong_moi").ToString, Date)
            Return objXetLenLuong
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Private Sub DonViPhongBan_Select() Handles DonViToChuc.TreeNodeDonViPhongBanSelected_
        Try
            ' The unit ID list is stored before the search runs, because the search handler reads
            ' mID_phong_ban_list.
            mID_phong_ban_list = DonViToChuc.ID_phong_ban_list
            ' The search button handler is reused with Nothing for both sender and event
            ' arguments.
            cmdSearch_Click(Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the row filters of the current-salary grid and the upcoming-raise grid from the
    ''' filter controls. Each filter starts with "1=1" so that every clause can be appended as " And
    ''' ...". If either grid has no DataView bound, that grid is skipped.
    ''' </summary>
    Private Sub Seach()
        Try
            'Lọc cán bộ chờ xét
            Dim dv As DataView = grdQuanlyLuongHienTai.DataSource
            If Not dv Is Nothing Then
                Dim s As String = "1=1"
                If txtHo_ten.Text <> "" Then
                    ' Single quotes are doubled so the text stays inside the quoted like pattern.
                    ' For example, O'Ha becomes 'O''Ha'. The text is matched against either the
                    ' name or the employee code.
                    s &= " And (Ho_ten like '%" & Replace(txtHo_ten.Text, "'", "''") & "%' OR Ma_can_bo like '%" & Replace(txtHo_ten.Text, "'", "''") & "%')"
                End If
                If cmbTrang_thai_lam_viec.SelectedValue IsNot Nothing Then
                    ' A selected value of 0 or below adds no clause, so every work status is
                    ' shown.
                    If (cmbTrang_thai_lam_viec.SelectedValue > 0) Then
                        s += " And ID_trang_thai_lam_viec=" & cmbTrang_thai_lam_viec.SelectedValue
                    End If
                End If
                If cmbLoai_hop_dong.SelectedValue IsNot Nothing Then
                    If cmbLoai_hop_dong.SelectedValue > 0 Then
                        s += " And ID_loai_hop_dong=" & cmbLoai_hop_dong.SelectedValue
                    End If
                End If
                ' The selected index itself is used as the Vuot_khung value, so index 1 filters on
                ' Vuot_khung = 1. Index 0 adds no clause.
                If cboVuot_khung.SelectedIndex > 0 Then
                    s &= " And Vuot_khung = " & cboVuot_khung.SelectedIndex.ToString
                End If
                dv.RowFilter = s
                ' Statistics are recomputed on the view after the new filter is applied, so they
                ' count only the visible rows.
                ThongKeNamNu.ThongKe(dv)
                grdQuanlyLuongHienTai.DataSource = dv
            End If

            Dim dvSapLen As DataView = grdQuanlyLuongSapLen.DataSource
            If Not dvSapLen Is Nothing Then
                ' The table's row count ignores the current RowFilter, so the block runs whenever
                ' upcoming rows are loaded.
                If dvSapLen.Table.Rows.Count > 0 Then
                    Dim s1 As String = "1=1"
                    If txtHo_ten.Text <> "" Then
                        ' Unlike the current grid, the upcoming grid matches the name text against
                        ' Ho_ten only.
                        s1 &= " And Ho_ten like '%" & Replace(txtHo_ten.Text, "'", "''") & "%'"
                    End If
                    If cmbTrang_thai_lam_viec.SelectedValue IsNot Nothing Then
                        If (cmbTrang_thai_lam_viec.SelectedValue > 0) Then
                            s1 += " And ID_trang_thai_lam_viec=" & cmbTrang_thai_lam_viec.SelectedValue
                        End If
                    End If
                    If cmbLoai_hop_dong.SelectedValue IsNot Nothing Then
                        If cmbLoai_hop_dong.SelectedValue > 0 Then
                            s1 += " And ID_loai_hop_dong=" & cmbLoai_hop_dong.SelectedValue
                        End If
                    End If
                    If cmbNamXet.Text <> "" Then
                        ' Year, month and batch are appended as unquoted numbers taken straight
                        ' from the combo text. Selecting 2024, 7 and 1 adds " And Nam_xet=2024 And
                        ' Thang_xet=7 And Dot_xet=1".
                        s1 &= " And Nam_xet=" & cmbNamXet.Text
                    End If
                    If cmbThangXet.Text <> "" Then
                        s1 &= " And Thang_xet=" & cmbThangXet.Text
                    End If
                    If cmbDotXet.Text <> "" Then
                        s1 &= " And Dot_xet=" & cmbDotXet.Text
                    End If
                    dvSapLen.RowFilter = s1
                    grdQuanlyLuongSapLen.DataSource = dvSapLen
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Filters the reviewed-salary grid by review year, month and batch, in the same "1=1" style.
    ''' The statistics are then refreshed on the filtered view. Any empty combo adds no clause.
    ''' </summary>
    Private Sub SeachDaXet()
        Try
            'Lọc cán bộ đã xét
            Dim dvDaXet As DataView = grdLuongDaXet.DataSource
            If Not dvDaXet Is Nothing Then
                Dim sDaXet As String = "1=1"
                If cmbNam.Text <> "" Then
                    sDaXet &= " And Nam_xet=" & cmbNam.Text
                End If
                If cmbThang.Text <> "" Then
                    sDaXet &= " And Thang_xet=" & cmbThang.Text
                End If
                If cmbDot.Text <> "" Then
                    sDaXet &= " And Dot_xet=" & cmbDot.Text
                End If
                dvDaXet.RowFilter = sDaXet
                ThongKeNamNuDaXet.ThongKe(dvDaXet)
                grdLuongDaXet.DataSource = dvDaXet
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the review year, month and batch combos all have text. Each empty box
    ''' gets an error mark through SetErrPro. After one message, focus goes to the first failing box
    ''' in the order year, month, batch.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim ctrlFocus As Control = Nothing
        ' The existing ErrorProvider1 is disposed before the checks run, and it is then passed to
        ' SetErrPro for each failing box.
        If Not ErrorProvider1 Is Nothing Then ErrorProvider1.Dispose()

        If cmbNamXet.Text = "" Then
            Call SetErrPro(cmbNamXet, ErrorProvider1, "Bạn phải chọn năm xét!", ErrorIconAlignment.MiddleLeft)
            If ctrlFocus Is Nothing Then ctrlFocus = cmbNamXet
        End If
        If cmbThangXet.Text = "" Then
            Call SetErrPro(cmbThangXet, ErrorProvider1, "Bạn phải chọn tháng xét!", ErrorIconAlignment.MiddleLeft)
            If ctrlFocus Is Nothing Then ctrlFocus = cmbThangXet
        End If
        If cmbDotXet.Text = "" Then
            Call SetErrPro(cmbDotXet, ErrorProvider1, "Bạn phải chọn đợt xét!", ErrorIconAlignment.MiddleLeft)
            If ctrlFocus Is Nothing Then ctrlFocus = cmbDotXet
        End If
        ' ctrlFocus is set only by the first failure, so its presence means at least one check
        ' failed.
        If Not ctrlFocus Is Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            ctrlFocus.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Builds a LuongDaXet from a reviewed-salary row, following the same empty-skip and CType
    ''' rules as Converting. It adds the decision number, decision date, signer, reason, note and
    ''' audit fields. Several columns use different names on the object: So_quyet_dinh_len_luong
    ''' fills So_quyet_dinh, and Ngay_quyet_dinh_len_luong fills Ngay_quyet_dinh.
    ''' </summary>
    Private Function Converting_LuongDaXet(ByVal drLuongDaXet As DataRow) As LuongDaXet
        Try
            Dim objLuongDaXet As New LuongDaXet
            If Not drLuongDaXet.Item("ID_can_bo").ToString = "" Then objLuongDaXet.ID_can_bo = CType(drLuongDaXet.Item("ID_can_bo").ToString, Integer)
            If Not drLuongDaXet.Item("ID_ngach_luong").ToString = "" Then objLuongDaXet.ID_ngach_luong = CType(drLuongDaXet.Item("ID_ngach_luong").ToString, Integer)
            If Not drLuongDaXet.Item("Bac_luong_cu").ToString = "" Then objLuongDaXet.Bac_luong_cu = CType(drLuongDaXet.Item("Bac_luong_cu").ToString, Integer)
            If Not drLuongDaXet.Item("He_so_luong_cu").ToString = "" Then objLuongDaXet.He_so_luong_cu = CType(drLuongDaXet.Item("He_so_luong_cu").ToString, Double)
            If Not drLuongDaXet.Item("Phan_tram_huong_luong_cu").ToString = "" Then objLuongDaXet.Phan_tram_huong_luong_cu = CType(drLuongDaXet.Item("Phan_tram_huong_luong_cu").ToString, Integer)
            If Not drLuongDaXet.Item("So_tien_luong_cu").ToString = "" Then objLuongDaXet.So_tien_luong_cu = CType(drLuongDaXet.Item("So_tien_luong_cu").ToString, Integer)
            If Not drLuongDaXet.Item("Ngay_huong_luong_cu").ToString = "" Then objLuongDaXet.Ngay_huong_luong_cu = CType(drLuongDaXet.Item("Ngay_huong_luong_cu").ToString, Date)
            If Not drLuongDaXet.Item("Bac_luong_moi").ToString = "" Then objLuongDaXet.Bac_luong_moi = CType(drLuongDaXet.Item("Bac_luong_moi").ToString, Integer)
            If Not drLuongDaXet.Item("He_so_luong_moi").ToString = "" Then objLuongDaXet.He_so_luong_moi = CType(drLuongDaXet.Item("He_so_luong_moi").ToString, Double)
            If Not drLuongDaXet.Item("Phan_tram_huong_luong_moi").ToString = "" Then objLuongDaXet.Phan_tram_huong_luong_moi = CType(drLuongDaXet.Item("Phan_tram_huong_luong_moi").ToString, Integer)
            If Not drLuongDaXet.Item("So_tien_luong_moi").ToString = "" Then objLuongDaXet.So_tien_luong_moi = CType(drLuongDaXet.Item("So_tien_luong_moi").ToString, Integer)
            If Not drLuongDaXet.Item("Ngay_huong_luong_moi").ToString = "" Then objLuongDaXet.Ngay_huong_luong_moi = CType(drLuongDaXet.Item("Ngay_huong_luong_moi").ToString, Date)
            ' Text fields are assigned straight from ToString, so a DBNull cell becomes an empty
            ' string rather than being skipped.
            objLuongDaXet.So_quyet_dinh = drLuongDaXet.Item("So_quyet_dinh_len_luong").ToString
            If Not drLuongDaXet.Item("Ngay_quyet_dinh_len_luong").ToString = "" Then objLuongDaXet.Ngay_quyet_dinh = CType(drLuongDaXet.Item("Ngay_quyet_dinh_len_luong").ToString, Date)
            objLuongDaXet.Ly_do_len_luong = drLuongDaXet.Item("Ly_do_len_luong").ToString
            If Not drLuongDaXet.Item("Nam_xet").ToString = "" Then objLuongDaXet.Nam_xet = CType(drLuongDaXet.Item("Nam_xet").ToString, Integer)
            If Not drLuongDaXet.Item("Thang_xet").ToString = "" Then objLuongDaXet.Thang_xet = CType(drLuongDaXet.Item("Thang_xet").ToString, Integer)
            If Not drLuongDaXet.Item("Dot_xet").ToString = "" Then objLuongDaXet.Dot_xet = CType(drLuongDaXet.Item("Dot_xet").ToString, Integer)
            objLuongDaXet.Nguoi_ky_quyet_dinh = drLuongDaXet.Item("Nguoi_ky_quyet_dinh_len_luong").ToString
            ' The creating and modifying user names are copied from the row as text.
            objLuongDaXet.CreateUserName = drLuongDaXet.Item("CreateUserName").ToString
            objLuongDaXet.ModifyUserName = drLuongDaXet.Item("ModifyUserName").ToString
            If Not drLuongDaXet.Item("CreateDate").ToString = "" Then objLuongDaXet.CreateDate = CType(drLuongDaXet.Item("CreateDate").ToString, Date)
            If Not drLuongDaXet.Item("ModifyDate").ToString = "" Then objLuongDaXet.ModifyDate = CType(drLuongDaXet.Item("ModifyDate").ToString, Date)
            objLuongDaXet.Ghi_chu_len_luong = drLuongDaXet.Item("Ghi_chu_len_luong").ToString
            If Not drLuongDaXet.Item("Ngay_xet_len_luong_moi").ToString = "" Then objLuongDaXet.Ngay_xet_len_luong_moi = CType(drLuongDaXet.Item("Ngay_xet_len_luong_moi").ToString, Date)
            Return objLuongDaXet
        Catch ex As Exception
            Throw ex
        End Try
    End Function

End Class
