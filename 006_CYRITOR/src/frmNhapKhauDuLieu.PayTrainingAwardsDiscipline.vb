' Imports rows of the source table dtSrc into staff pay history, training, award and discipline
' records. Each Import_ method takes Add: True inserts new records, usually after an existence
' check, and False updates existing ones. Each method skips row 0, resolves the staff code with
' getID_can_bo and catalogue cells with Tim_Id_danh_muc, fills an entity and passes it to its BLL
' class. Rows rejected for a missing staff id or lookup are copied, with a reason, into the shared
' dtNotImport table, which is rebuilt from dtSrc's columns on each run and then bound read-only to
' grdView before a Thongbao summary. In the award and discipline imports, a failed required value
' stops the whole run instead.
Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.BLL.Business
Imports GarviLin.hrUniLibrary.AppLB
Imports C1.Win.C1FlexGrid
Partial Public Class frmNhapKhauDuLieu
    Inherits System.Windows.Forms.Form

#Region "declare variables"
#End Region

#Region "class methods"
    ' Hàm import cho bảng lương quá trình.
    Private Sub Import_Luong_QuaTrinh(ByVal Add As Boolean)
        ' Add chooses between Insert_LuongQuaTrinh after an existence check (True) and
        ' Update_LuongQuaTrinh_TheoNgachBac (False). In both modes, rows that cannot be saved are
        ' collected in dtNotImport.
        Try
            ' With no source table loaded the method returns without a message, and dtNotImport
            ' and the grid keep whatever a previous import left there.
            If dtSrc Is Nothing Then Return
            Dim blllqt As New LuongQuaTrinh_BLL()
            Dim objlqtt As LuongQuaTrinh
            ' Clone copies only the columns of dtSrc, not its rows, so the rejection list starts
            ' empty with the same layout and a copied ItemArray lines up column by column. Ly_do
            ' is appended last to hold the reason; if dtSrc already has a Ly_do column, that
            ' column is reused and its copied value is overwritten by the reason.
            dtNotImport = dtSrc.Clone
            If Not dtNotImport.Columns.Contains("Ly_do") Then dtNotImport.Columns.Add("Ly_do")
            ' n counts rows seen so far, and the n >= 1 test skips row 0, so a source with three
            ' rows yields at most two records.
            Dim n As Integer = 0
            Dim ID_can_bo As Integer = 0

            For Each dr As DataRow In dtSrc.Rows
                If n >= 1 Then
                    objlqtt = New LuongQuaTrinh()

                    If dtSrc.Columns.Contains("Ma_can_bo") Then
                        ' The staff code text is turned into an id. The variable lives outside the
                        ' loop, but it is reassigned on every row when the column exists.
                        ID_can_bo = getID_can_bo(dr("Ma_can_bo").ToString)
                        objlqtt.ID_can_bo = ID_can_bo
                    End If
                    ' A staff code that does not resolve gives 0, and the row goes to the rejection
                    ' list in both modes. Without a Ma_can_bo column the id stays 0 for every row, so nothing
                    ' is imported.
                    If ID_can_bo > 0 Then

                        ' An empty cell becomes 0, and other text is passed on untrimmed for the
                        ' property to convert. This column is read without a Contains check, so a
                        ' sheet lacking it throws, and the catch below ends the import.
                        objlqtt.Bac_luong_qua_trinh = IIf(dr("Bac_luong_qua_trinh").ToString = "", 0, dr("Bac_luong_qua_trinh").ToString)
                        objlqtt.CreateUserName = gobjUser.UserName
                        If dtSrc.Columns.Contains("Tu_ngay_luong_qua_trinh") Then
                            ' IsDate is False for DBNull and for text that does not parse as a
                            ' date, so such a cell leaves the start date unset instead of failing
                            ' the row.
                            If IsDate(dr("Tu_ngay_luong_qua_trinh")) Then
                                If dr("Tu_ngay_luong_qua_trinh").ToString <> "" Then
                                    objlqtt.Tu_ngay_luong_qua_trinh = dr("Tu_ngay_luong_qua_trinh")
                                End If
                            End If
                        End If
                        ' Same rule for the end date: only a value that parses as a date is
                        ' copied.
                        If dtSrc.Columns.Contains("Den_ngay_luong_qua_trinh") Then
                            If IsDate(dr("Den_ngay_luong_qua_trinh")) Then
                                If dr("Den_ngay_luong_qua_trinh").ToString <> "" Then
                                    objlqtt.Den_ngay_luong_qua_trinh = dr("Den_ngay_luong_qua_trinh")
                                End If
                            End If
                        End If
                        ' The coefficient comes from the He_so_luong column. Trim makes a cell of
                        ' spaces count as empty here, unlike the untrimmed step value above.
                        objlqtt.He_so_luong_qua_trinh = IIf(dr("He_so_luong").ToString.Trim = "", 0, dr("He_so_luong").ToString)
                        ' The trimmed text is looked up in the hrNgachLuong catalogue. The result
                        ' must be above 0 for the row to be inserted or updated below.
                        objlqtt.ID_ngach_luong_qua_trinh = Tim_Id_danh_muc("hrNgachLuong", dr("ID_ngach_luong_qua_trinh").ToString.Trim)
                        objlqtt.ModifyUserName = gobjUser.UserName
                        ' The remaining numeric cells follow the same empty-to-0 rule. The note
                        ' maps an empty cell to an empty string, so it is always assigned.
                        objlqtt.Phan_tram_huong_luong_qua_trinh = IIf(dr("Phan_tram_huong_luong_qua_trinh").ToString.Trim = "", 0, dr("Phan_tram_huong_luong_qua_trinh").ToString)
                        objlqtt.So_tien_luong_qua_trinh = IIf(dr("So_tien_luong_qua_trinh").ToString.Trim = "", 0, dr("So_tien_luong_qua_trinh").ToString)
                        objlqtt.Ghi_chu_luong_qua_trinh = IIf(dr("Ghi_chu_luong_qua_trinh").ToString.Trim = "", "", dr("Ghi_chu_luong_qua_trinh").ToString)
                        objlqtt.Phan_tram_vuot_khung_qua_trinh = IIf(dr("Phan_tram_vuot_khung_qua_trinh").ToString.Trim = "", 0, dr("Phan_tram_vuot_khung_qua_trinh").ToString)
                        ' In add mode a row is inserted only when CheckExist_hrLuongQuaTrinh finds
                        ' no match on the six values passed. A duplicate, or a row whose
                        ' hrNgachLuong lookup failed, is dropped without a Ly_do entry and does
                        ' not appear in the list shown afterwards. The percentage goes through
                        ' CInt, which rounds halves to even, so 84.5 is checked as 84.
                        If Add Then
                            'Neu Ton tai du lieu roi thi khong luu vao
                            If blllqt.CheckExist_hrLuongQuaTrinh(objlqtt.ID_ngach_luong_qua_trinh, objlqtt.Bac_luong_qua_trinh, objlqtt.ID_can_bo, CInt(objlqtt.Phan_tram_huong_luong_qua_trinh), objlqtt.He_so_luong_qua_trinh, objlqtt.Phan_tram_vuot_khung_qua_trinh) = False And objlqtt.ID_can_bo > 0 And objlqtt.ID_ngach_luong_qua_trinh > 0 Then
                                blllqt.Insert_LuongQuaTrinh(objlqtt)
                            End If
                        Else
                            ' ID_can_bo is already positive in this branch, so this test rejects
                            ' only rows whose hrNgachLuong lookup gave 0 or less.
                            If objlqtt.ID_can_bo > 0 And objlqtt.ID_ngach_luong_qua_trinh > 0 Then
                                blllqt.Update_LuongQuaTrinh_TheoNgachBac(objlqtt)
                            Else
                                Dim dr1 As DataRow = dtNotImport.NewRow()
                                dr1.ItemArray = dr.ItemArray
                                dr1("Ly_do") = "Không có mã cán bộ, hoặc không có ngạch lương"
                                dtNotImport.Rows.Add(dr1)
                            End If
                        End If
                    Else
                        ' Reached in both modes when the staff code did not resolve. The row is
                        ' copied unchanged, and its reason is added.
                        Dim dr1 As DataRow = dtNotImport.NewRow()
                        dr1.ItemArray = dr.ItemArray
                        dr1("Ly_do") = "Không có mã cán bộ"
                        dtNotImport.Rows.Add(dr1)
                    End If

                End If
                n = n + 1
            Next

            ' The flags are set on the DefaultView that is bound below, so the user cannot delete,
            ' edit or add rows of the rejection list in grdView.
            dtNotImport.DefaultView.AllowDelete = False
            dtNotImport.DefaultView.AllowEdit = False
            dtNotImport.DefaultView.AllowNew = False

            grdView.DataSource = dtNotImport.DefaultView
            ' The summary shows after every completed run, even if all rows were rejected. The
            ' grid lists only the rows rejected with a reason.
            If Add Then
                Thongbao("Bạn đã chuyển dữ liệu thành công. Những cán bộ trên danh sách còn lại là không đẩy được vào hệ thống !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn đã cập nhật dữ liệu thành công. Những cán bộ trên danh sách còn lại là không được cập nhật vào hệ thống !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ' Any exception, including a missing column, ends the loop. Records saved for earlier
            ' rows are not undone here, and grdView is not rebound, so it may still show a
            ' previous result.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ' Hàm import cho tình trạng đào tạo.
    Private Sub Import_DaoTao_ChuyenMon(ByVal Add As Boolean)
        ' Same flow as the pay import, but every field here is copied only when its column exists,
        ' so a sheet may leave out any of these columns without throwing.
        Try
            If dtSrc Is Nothing Then Return
            Dim bllcm As DaoTaoChuyenMon_BLL = New DaoTaoChuyenMon_BLL()
            Dim objNN As DaoTaoChuyenMon

            dtNotImport = dtSrc.Clone
            If Not dtNotImport.Columns.Contains("Ly_do") Then dtNotImport.Columns.Add("Ly_do")

            Dim n As Integer = 0
            Dim ID_can_bo As Integer = 0
            For Each dr As DataRow In dtSrc.Rows
                If n >= 1 Then

                    objNN = New DaoTaoChuyenMon()
                    If dtSrc.Columns.Contains("Ma_can_bo") Then
                        ID_can_bo = getID_can_bo(dr("Ma_can_bo").ToString)
                        objNN.ID_can_bo = ID_can_bo
                    End If
                    ' The month-year values are kept as the cell text, with no date check, unlike
                    ' the pay dates.
                    If dtSrc.Columns.Contains("Tu_thang_nam_dao_tao") Then objNN.Tu_thang_nam_dao_tao = dr("Tu_thang_nam_dao_tao").ToString
                    If dtSrc.Columns.Contains("Den_thang_nam_dao_tao") Then objNN.Den_thang_nam_dao_tao = dr("Den_thang_nam_dao_tao").ToString
                    If dtSrc.Columns.Contains("Ten_truong_dao_tao") Then objNN.Ten_truong_dao_tao = dr("Ten_truong_dao_tao").ToString
                    ' Country and level names are resolved through the hrQuocGia and
                    ' hrTrinhDoDaoTao catalogues. Only the level id takes part in the add-mode
                    ' test below.
                    If dtSrc.Columns.Contains("ID_quoc_gia_dao_tao") Then objNN.ID_quoc_gia_dao_tao = Tim_Id_danh_muc("hrQuocGia", dr("ID_quoc_gia_dao_tao").ToString.Trim)
                    If dtSrc.Columns.Contains("Chuyen_nganh_dao_tao") Then objNN.Chuyen_nganh_dao_tao = dr("Chuyen_nganh_dao_tao").ToString
                    If dtSrc.Columns.Contains("Hinh_thuc_dao_tao") Then objNN.Hinh_thuc_dao_tao = dr("Hinh_thuc_dao_tao").ToString
                    If dtSrc.Columns.Contains("ID_trinh_do_dao_tao") Then objNN.ID_trinh_do_dao_tao = Tim_Id_danh_muc("hrTrinhDoDaoTao", dr("ID_trinh_do_dao_tao").ToString.Trim)
                    If dtSrc.Columns.Contains("Ghi_chu_dao_tao") Then objNN.Ghi_chu_dao_tao = dr("Ghi_chu_dao_tao").ToString

                    If Add Then
                        ' A row is inserted only when the staff code and training level resolved
                        ' and no equal record exists.
                        If bllcm.CheckExist_DaoTaoChuyenMon(objNN) = False And objNN.ID_trinh_do_dao_tao > 0 And objNN.ID_can_bo > 0 Then
                            bllcm.Insert_DaoTaoChuyenMon(objNN)
                        Else
                            Dim k As Boolean = False
                            Dim dr1 As DataRow = dtNotImport.NewRow()
                            dr1.ItemArray = dr.ItemArray
                            ' One combined reason covers the three tests, since the If does not
                            ' tell which one failed. A duplicate is listed here, unlike in the pay
                            ' import.
                            dr1("Ly_do") = "Không có mã cán bộ, hoặc không có trình độ đào tạo, hoặc đã tồn tại"
                            dtNotImport.Rows.Add(dr1)
                        End If
                    Else
                        ' Update mode needs only the staff id, so a row whose level lookup failed
                        ' is still passed to Update_DaoTaoChuyenMon_Theo_TrinhDo.
                        If objNN.ID_can_bo > 0 Then
                            bllcm.Update_DaoTaoChuyenMon_Theo_TrinhDo(objNN)
                        Else
                            Dim dr1 As DataRow = dtNotImport.NewRow()
                            dr1.ItemArray = dr.ItemArray
                            dr1("Ly_do") = "Không có mã cán bộ"
                            dtNotImport.Rows.Add(dr1)
                        End If
                    End If
                End If
                n = n + 1
            Next
            dtNotImport.DefaultView.AllowDelete = False
            dtNotImport.DefaultView.AllowEdit = False
            dtNotImport.DefaultView.AllowNew = False

            grdView.DataSource = dtNotImport.DefaultView

            If Add Then
                Thongbao("Bạn đã chuyển dữ liệu thành công. Những cán bộ trên danh sách còn lại là không đẩy được vào hệ thống !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn đã cập nhật dữ liệu thành công. Những cán bộ trên danh sách còn lại là không được cập nhật vào hệ thống !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ' Hàm import cho tình trạng đào tạo.
    Private Sub Import_DaoTao_BoiDuong(ByVal Add As Boolean)
        ' Follows the training import, with hrLoaiBoiDuong and hrLoaiVanBang as the catalogues.
        ' Neither lookup result is required for a row to be saved.
        Try
            If dtSrc Is Nothing Then Return
            Dim blldt As DaoTaoBoiDuong_BLL = New DaoTaoBoiDuong_BLL()
            Dim objNN As DaoTaoBoiDuong

            dtNotImport = dtSrc.Clone
            If Not dtNotImport.Columns.Contains("Ly_do") Then dtNotImport.Columns.Add("Ly_do")

            Dim n As Integer = 0
            Dim ID_can_bo As Integer = 0
            For Each dr As DataRow In dtSrc.Rows
                If n >= 1 Then

                    objNN = New DaoTaoBoiDuong()
                    If dtSrc.Columns.Contains("Ma_can_bo") Then
                        ID_can_bo = getID_can_bo(dr("Ma_can_bo").ToString)
                        objNN.ID_can_bo = ID_can_bo
                    End If
                    If dtSrc.Columns.Contains("Tu_thang_nam_boi_duong") Then objNN.Tu_thang_nam_boi_duong = dr("Tu_thang_nam_boi_duong").ToString
                    If dtSrc.Columns.Contains("Den_thang_nam_boi_duong") Then objNN.Den_thang_nam_boi_duong = dr("Den_thang_nam_boi_duong").ToString
                    If dtSrc.Columns.Contains("Ten_don_vi_boi_duong") Then objNN.Ten_don_vi_boi_duong = dr("Ten_don_vi_boi_duong").ToString
                    If dtSrc.Columns.Contains("ID_loai_boi_duong") Then objNN.ID_loai_boi_duong = Tim_Id_danh_muc("hrLoaiBoiDuong", dr("ID_loai_boi_duong").ToString.Trim)
                    If dtSrc.Columns.Contains("ID_loai_van_bang_boi_duong") Then objNN.ID_loai_van_bang_boi_duong = Tim_Id_danh_muc("hrLoaiVanBang", dr("ID_loai_van_bang_boi_duong").ToString.Trim)
                    If dtSrc.Columns.Contains("Nguon_kinh_phi_boi_duong") Then objNN.Nguon_kinh_phi_boi_duong = dr("Nguon_kinh_phi_boi_duong").ToString
                    If dtSrc.Columns.Contains("Ghi_chu_boi_duong") Then objNN.Ghi_chu_boi_duong = dr("Ghi_chu_boi_duong").ToString

                    If Add Then
                        ' Add mode inserts every data row whose staff code resolved and whose
                        ' course (kind and start, as the update matches it) is not stored yet.
                        If objNN.ID_can_bo > 0 AndAlso blldt.CheckExist_DaoTaoBoiDuong(objNN) = False Then
                            blldt.Insert_DaoTaoBoiDuong(objNN)
                        Else
                            ' AndAlso skips the existence query when the staff id is 0 or less, so
                            ' this reason stands for either a missing staff id or an existing
                            ' record.
                            Dim dr1 As DataRow = dtNotImport.NewRow()
                            dr1.ItemArray = dr.ItemArray
                            dr1("Ly_do") = "Không có mã cán bộ, hoặc đã tồn tại"
                            dtNotImport.Rows.Add(dr1)
                        End If
                    Else
                        ' Only the staff id is required, and Update_DaoTaoBoiDuong receives the
                        ' object even when both catalogue lookups gave nothing.
                        If objNN.ID_can_bo > 0 Then
                            blldt.Update_DaoTaoBoiDuong(objNN)
                        Else
                            Dim dr1 As DataRow = dtNotImport.NewRow()
                            dr1.ItemArray = dr.ItemArray
                            dr1("Ly_do") = "Không có mã cán bộ"
                            dtNotImport.Rows.Add(dr1)
                        End If
                    End If
                End If
                n = n + 1
            Next
            dtNotImport.DefaultView.AllowDelete = False
            dtNotImport.DefaultView.AllowEdit = False
            dtNotImport.DefaultView.AllowNew = False

            grdView.DataSource = dtNotImport.DefaultView

            If Add Then
                Thongbao("Bạn đã chuyển dữ liệu thành công. Những cán bộ trên danh sách còn lại là không đẩy được vào hệ thống !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn đã cập nhật dữ liệu thành công. Những cán bộ trên danh sách còn lại là không được cập nhật vào hệ thống !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' A failed level or form lookup ends the whole run with a message instead of rejecting the
    ''' row. In add mode, an award that already exists is skipped without a Ly_do entry.
    ''' </summary>
    Private Sub Import_KhenThuong(ByVal Add As Boolean)
        Try
            If dtSrc Is Nothing Then Return
            Dim bllQt As KhenThuong_BLL = New KhenThuong_BLL()
            Dim objQT As KhenThuong

            dtNotImport = dtSrc.Clone
            If Not dtNotImport.Columns.Contains("Ly_do") Then dtNotImport.Columns.Add("Ly_do")

            Dim n As Integer = 0
            Dim ID_can_bo As Integer = 0
            For Each dr As DataRow In dtSrc.Rows
                If n >= 1 Then

                    objQT = New KhenThuong()
                    If dtSrc.Columns.Contains("Ma_can_bo") Then
                        ID_can_bo = getID_can_bo(dr("Ma_can_bo").ToString)
                        objQT.ID_can_bo = ID_can_bo
                    End If
                    ' A blank decision number is stored as a single space, so the <> "" test in
                    ' add mode passes for it, and the existence check runs with that space. This
                    ' cell is read without a Contains check, so a sheet lacking the column throws
                    ' into the catch.
                    If dr("So_QD_khen_thuong").ToString.Trim = "" Then
                        objQT.So_QD_khen_thuong = " "
                    Else
                        objQT.So_QD_khen_thuong = dr("So_QD_khen_thuong").ToString.Trim
                    End If
                    ' AndAlso keeps IsDate from reading a column that does not exist. With no
                    ' column or an unparseable value, the date is set to Nothing.
                    If dtSrc.Columns.Contains("Ngay_QD_khen_thuong") AndAlso IsDate(dr("Ngay_QD_khen_thuong")) Then
                        If dr("Ngay_QD_khen_thuong").ToString <> "" Then
                            objQT.Ngay_QD_khen_thuong = dr("Ngay_QD_khen_thuong")
                        Else
                            objQT.Ngay_QD_khen_thuong = Nothing
                        End If
                    Else
                        objQT.Ngay_QD_khen_thuong = Nothing
                    End If
                    If dtSrc.Columns.Contains("Nguoi_ky_QD_khen_thuong") Then objQT.Nguoi_ky_QD_khen_thuong = dr("Nguoi_ky_QD_khen_thuong").ToString.Trim
                    ' Level and form go through hrCapKhenThuongKyLuat and hrHinhThucKhenThuong.
                    ' The level catalogue is the same one the discipline import uses.
                    If dtSrc.Columns.Contains("ID_cap_khen_thuong") Then objQT.ID_cap_khen_thuong = Tim_Id_danh_muc("hrCapKhenThuongKyLuat", dr("ID_cap_khen_thuong").ToString.Trim)
                    If dtSrc.Columns.Contains("ID_hinh_thuc_khen_thuong") Then objQT.ID_hinh_thuc_khen_thuong = Tim_Id_danh_muc("hrHinhThucKhenThuong", dr("ID_hinh_thuc_khen_thuong").ToString.Trim)
                    If dtSrc.Columns.Contains("Ly_do_khen_thuong") Then objQT.Ly_do_khen_thuong = dr("Ly_do_khen_thuong").ToString.Trim
                    If dtSrc.Columns.Contains("Ghi_chu_khen_thuong") Then objQT.Ghi_chu_khen_thuong = dr("Ghi_chu_khen_thuong").ToString.Trim
                    objQT.ModifyUserName = gobjUser.UserName

                    ' An unresolved level ends the method at once: later rows are not read,
                    ' earlier inserts stay, dtNotImport is not bound to grdView and no summary is
                    ' shown. The message joins the raw cell text with no space, and reading that
                    ' cell throws when the column is absent, which the catch then reports.
                    If objQT.ID_cap_khen_thuong <= 0 Then
                        Thongbao("Chưa có cấp khen thưởng" + dr("ID_cap_khen_thuong").ToString.Trim + " !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Return
                    End If
                    ' Same early stop for an unresolved award form.
                    If objQT.ID_hinh_thuc_khen_thuong <= 0 Then
                        Thongbao("Chưa có hình thức khen thưởng" + dr("ID_hinh_thuc_khen_thuong").ToString.Trim + " !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Return
                    End If
                    ' A missing staff id is listed. Otherwise the award is inserted only if
                    ' CheckExist_hrKhenThuong finds no record with this decision number for this
                    ' staff id, and a duplicate falls through both branches, neither saved nor
                    ' listed.
                    If Add Then
                        If objQT.ID_can_bo <= 0 Then
                            Dim dr1 As DataRow = dtNotImport.NewRow()
                            dr1.ItemArray = dr.ItemArray
                            dr1("Ly_do") = "Không có mã cán bộ"
                            dtNotImport.Rows.Add(dr1)
                        ElseIf bllQt.CheckExist_hrKhenThuong(objQT.So_QD_khen_thuong, objQT.ID_can_bo) = False And objQT.So_QD_khen_thuong.ToString <> "" Then
                            bllQt.Insert_KhenThuong(objQT)
                        End If
                    Else
                        ' Update mode passes every row with a staff id to
                        ' Update_KhenThuong_Import, with no existence check first.
                        If objQT.ID_can_bo > 0 Then
                            bllQt.Update_KhenThuong_Import(objQT)
                        Else
                            Dim dr1 As DataRow = dtNotImport.NewRow()
                            dr1.ItemArray = dr.ItemArray
                            dr1("Ly_do") = "Không có mã cán bộ"
                            dtNotImport.Rows.Add(dr1)
                        End If
                    End If

                End If
                n = n + 1
            Next
            dtNotImport.DefaultView.AllowDelete = False
            dtNotImport.DefaultView.AllowEdit = False
            dtNotImport.DefaultView.AllowNew = False

            grdView.DataSource = dtNotImport.DefaultView

            If Add Then
                Thongbao("Bạn đã chuyển dữ liệu thành công. Những cán bộ trên danh sách còn lại là không đẩy được vào hệ thống !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn đã cập nhật dữ liệu thành công. Những cán bộ trên danh sách còn lại là không được cập nhật vào hệ thống !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' As with awards, an unresolved level or a blank decision number stops the whole run. A
    ''' missing discipline form only rejects that row.
    ''' </summary>
    Private Sub Import_KyLuat(ByVal Add As Boolean)
        Try
            If dtSrc Is Nothing Then Return
            Dim bllQt As KyLuat_BLL = New KyLuat_BLL()
            Dim objQT As KyLuat

            dtNotImport = dtSrc.Clone
            If Not dtNotImport.Columns.Contains("Ly_do") Then dtNotImport.Columns.Add("Ly_do")

            Dim n As Integer = 0
            Dim ID_can_bo As Integer = 0
            For Each dr As DataRow In dtSrc.Rows
                If n >= 1 Then

                    objQT = New KyLuat()
                    If dtSrc.Columns.Contains("Ma_can_bo") Then
                        ID_can_bo = getID_can_bo(dr("Ma_can_bo").ToString)
                        objQT.ID_can_bo = ID_can_bo
                    End If
                    ' The decision number is trimmed, so a cell of spaces becomes empty and
                    ' triggers the early stop below.
                    If dtSrc.Columns.Contains("So_QD_ky_luat") Then objQT.So_QD_ky_luat = dr("So_QD_ky_luat").ToString.Trim
                    If dtSrc.Columns.Contains("Ngay_QD_ky_luat") Then
                        If IsDate(dr("Ngay_QD_ky_luat")) Then
                            If dr("Ngay_QD_ky_luat").ToString <> "" Then
                                ' The decision date is set only for a value that parses as a date;
                                ' otherwise the new object keeps its own starting value.
                                objQT.Ngay_QD_ky_luat = dr("Ngay_QD_ky_luat")
                            End If
                        End If
                    End If
                    If dtSrc.Columns.Contains("Nguoi_ky_QD_ky_luat") Then objQT.Nguoi_ky_QD_ky_luat = dr("Nguoi_ky_QD_ky_luat").ToString.Trim
                    ' Level uses the hrCapKhenThuongKyLuat catalogue shared with awards, and form
                    ' uses hrHinhThucKyLuat.
                    If dtSrc.Columns.Contains("ID_cap_ky_luat") Then objQT.ID_cap_ky_luat = Tim_Id_danh_muc("hrCapKhenThuongKyLuat", dr("ID_cap_ky_luat").ToString.Trim)
                    If dtSrc.Columns.Contains("ID_hinh_thuc_ky_luat") Then objQT.ID_hinh_thuc_ky_luat = Tim_Id_danh_muc("hrHinhThucKyLuat", dr("ID_hinh_thuc_ky_luat").ToString.Trim)
                    If dtSrc.Columns.Contains("Ly_do_ky_luat") Then objQT.Ly_do_ky_luat = dr("Ly_do_ky_luat").ToString.Trim
                    If dtSrc.Columns.Contains("Ghi_chu_ky_luat") Then objQT.Ghi_chu_ky_luat = dr("Ghi_chu_ky_luat").ToString.Trim
                    objQT.ModifyUserName = gobjUser.UserName
                    ' This Return skips binding dtNotImport and the summary, and rows inserted
                    ' before this one stay saved.
                    If objQT.ID_cap_ky_luat <= 0 Then
                        Thongbao("Chưa có cấp kỷ luật !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Return
                    End If
                    If objQT.So_QD_ky_luat.ToString.Trim = "" Then
                        Thongbao("Chưa có số quyết định kỷ luật !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Return
                    End If
                    If Add Then
                        ' Level and decision number are already known to be set here, so this test
                        ' rejects a row only for a missing form, although the listed reason names
                        ' all three.
                        If (objQT.ID_hinh_thuc_ky_luat > 0 And objQT.ID_cap_ky_luat > 0) Then
                            If objQT.ID_can_bo <= 0 Then
                                Dim dr1 As DataRow = dtNotImport.NewRow()
                                dr1.ItemArray = dr.ItemArray
                                dr1("Ly_do") = "Không có mã cán bộ"
                                dtNotImport.Rows.Add(dr1)
                            ElseIf bllQt.CheckExist_hrKyLuat(objQT.So_QD_ky_luat, objQT.ID_can_bo) = False And objQT.So_QD_ky_luat.ToString.Trim <> "" Then
                                bllQt.Insert_KyLuat(objQT)
                            End If
                        Else
                            Dim dr1 As DataRow = dtNotImport.NewRow()
                            dr1.ItemArray = dr.ItemArray
                            dr1("Ly_do") = "Không có hình thức kỷ luật, hoặc cấp kỷ luật, hoặc số quyết định"
                            dtNotImport.Rows.Add(dr1)
                        End If
                    Else
                        ' Update mode applies the same form test before requiring the staff id,
                        ' and it calls Update_KyLuat_Import without an existence check.
                        If (objQT.ID_hinh_thuc_ky_luat > 0 And objQT.ID_cap_ky_luat > 0) Then
                            If objQT.ID_can_bo > 0 Then
                                bllQt.Update_KyLuat_Import(objQT)
                            Else
                                Dim dr1 As DataRow = dtNotImport.NewRow()
                                dr1.ItemArray = dr.ItemArray
                                dr1("Ly_do") = "Không có mã cán bộ"
                                dtNotImport.Rows.Add(dr1)
                            End If
                        Else
                            Dim dr1 As DataRow = dtNotImport.NewRow()
                            dr1.ItemArray = dr.ItemArray
                            dr1("Ly_do") = "Không có hình thức kỷ luật, hoặc cấp kỷ luật, hoặc số quyết định"
                            dtNotImport.Rows.Add(dr1)
                        End If

                    End If
                End If
                n = n + 1
            Next
            dtNotImport.DefaultView.AllowDelete = False
            dtNotImport.DefaultView.AllowEdit = False
            dtNotImport.DefaultView.AllowNew = False

            ' Reached only when no row hit one of the early Returns above, so the grid shows the
            ' rejection list only for a run that read every row.
            grdView.DataSource = dtNotImport.DefaultView

            If Add Then
                Thongbao("Bạn đã chuyển dữ liệu thành công. Những cán bộ trên danh sách còn lại là không đẩy được vào hệ thống !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn đã cập nhật dữ liệu thành công. Những cán bộ trên danh sách còn lại là không được cập nhật vào hệ thống !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region

End Class
