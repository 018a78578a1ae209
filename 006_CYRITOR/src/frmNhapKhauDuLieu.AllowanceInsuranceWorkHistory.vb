' Imports the rows of the shared table dtSrc into four staff history tables: allowance periods,
' insurance periods, and domestic and foreign work assignments. Each import either inserts (Add
' True) or updates (Add False) through the matching business-layer object. Every method skips the
' first row of dtSrc and resolves the staff code in Ma_can_bo with getID_can_bo. It then copies
' the other cells onto a fresh entity and turns catalog text into IDs with Tim_Id_danh_muc. Each
' method rebuilds dtNotImport from dtSrc's schema, copies rows it cannot write there with a reason
' in Ly_do, binds that table read-only to grdView, and reports through Thongbao. When dtSrc is
' Nothing the method returns without touching the grid, and an exception on any row ends the loop
' with only its message shown.
Partial Public Class frmNhapKhauDuLieu
    Inherits System.Windows.Forms.Form

#Region "Update vao DB"
    ''' <summary>
    ''' In Add mode a row is inserted only when its allowance type resolves and
    ''' CheckExist_hrPhuCapQuaTrinh finds no matching period. Otherwise
    ''' Update_PhuCapQuaTrinh_TuPhuCap runs when both the staff ID and the type ID are above 0.
    ''' Every other processed row is copied into dtNotImport with a reason.
    ''' </summary>
    Private Sub Import_PhuCap_QuaTrinh(ByVal Add As Boolean)
        Try
            If dtSrc Is Nothing Then Exit Sub
            ' Clone copies only the column layout of dtSrc, so the failure table starts empty on
            ' each call and a row copied from dtSrc fits it column by column.
            dtNotImport = dtSrc.Clone
            ' The reason column is appended last. When it is added here, a copied ItemArray is one
            ' value short and Ly_do stays empty until it is set below.
            If Not dtNotImport.Columns.Contains("Ly_do") Then dtNotImport.Columns.Add("Ly_do")
            Dim i As Integer = 0
            ' This is declared outside the loop and only reassigned when the Ma_can_bo column
            ' exists. Without that column it stays 0 and every row is listed as failed.
            Dim ID_can_bo As Integer = 0
            For Each dr As DataRow In dtSrc.Rows
                ' i counts every row, so only index 0 is skipped. With five rows in dtSrc, rows 1
                ' to 4 are processed and row 0 is neither written nor listed.
                If Not (i < 1) Then
                    ' A fresh entity per row keeps values from the previous row out of properties
                    ' whose column is absent or whose cell is empty.
                    Dim obj As New GarviLin.Entity.Entity.PhuCapQuaTrinh
                    If dtSrc.Columns.Contains("Ma_can_bo") Then
                        ' The result is only tested for being above 0, so any value of 0 or less
                        ' counts as an unknown staff code.
                        ID_can_bo = getID_can_bo(dr("Ma_can_bo").ToString)
                        obj.ID_can_bo = ID_can_bo
                    End If
                    'Tim ID
                    If ID_can_bo > 0 Then
                        Dim objBLL As New GarviLin.BLL.Business.PhuCapQuaTrinh_BLL

                        ' IsDate is true for a DateTime cell or for text that parses as a date. An
                        ' absent column, an empty cell or unparseable text takes the Else branch.
                        If dtSrc.Columns.Contains("Den_ngay_phu_cap_qua_trinh") AndAlso IsDate(dr("Den_ngay_phu_cap_qua_trinh")) Then
                            If dr("Den_ngay_phu_cap_qua_trinh").ToString <> "" Then
                                obj.Den_ngay_phu_cap_qua_trinh = CDate(dr("Den_ngay_phu_cap_qua_trinh"))
                            End If

                        Else
                            ' A missing end date is stored as Date.MinValue here, while the other
                            ' three imports use 1/1/1900.
                            obj.Den_ngay_phu_cap_qua_trinh = Date.MinValue
                        End If

                        If dtSrc.Columns.Contains("He_so_phu_cap_qua_trinh") Then
                            ' IIf returns Object, and the text is converted to the property's type
                            ' on assignment. So "1.5" is read as a number, while non-numeric text
                            ' throws and the Catch ends the whole run. Only an exactly empty cell
                            ' gives 0, because this value is not trimmed, unlike the percentage
                            ' and amount cells.
                            obj.He_so_phu_cap_qua_trinh = IIf(dr("He_so_phu_cap_qua_trinh").ToString = "", 0, dr("He_so_phu_cap_qua_trinh").ToString)
                        End If

                        If dtSrc.Columns.Contains("ID_loai_phu_cap") Then
                            ' Looks up the trimmed type text in the hrLoaiPhuCap catalog. Both
                            ' branches below treat a result not above 0 as an unknown allowance
                            ' type.
                            obj.ID_loai_phu_cap = Tim_Id_danh_muc("hrLoaiPhuCap", dr("ID_loai_phu_cap").ToString.Trim)
                        End If

                        ' Only the modifying user is recorded on this entity, and the same value
                        ' serves the insert and the update call.
                        obj.ModifyUserName = gobjUser.UserName

                        If dtSrc.Columns.Contains("Phan_tram_huong_phu_cap_qua_trinh") Then
                            obj.Phan_tram_huong_phu_cap_qua_trinh = IIf(dr("Phan_tram_huong_phu_cap_qua_trinh").ToString.Trim = "", 0, dr("Phan_tram_huong_phu_cap_qua_trinh").ToString)
                        End If

                        If dtSrc.Columns.Contains("Thanh_tien_phu_cap_qua_trinh") Then
                            ' A whitespace-only cell counts as empty and becomes 0. Other text
                            ' goes through the same implicit conversion as the coefficient.
                            obj.Thanh_tien_phu_cap_qua_trinh = IIf(dr("Thanh_tien_phu_cap_qua_trinh").ToString.Trim = "", 0, dr("Thanh_tien_phu_cap_qua_trinh").ToString)
                        End If

                        If dtSrc.Columns.Contains("Ghi_chu_phu_cap_qua_trinh") Then
                            obj.Ghi_chu_phu_cap_qua_trinh = IIf(dr("Ghi_chu_phu_cap_qua_trinh").ToString = "", "", dr("Ghi_chu_phu_cap_qua_trinh").ToString)
                        End If
                        If dtSrc.Columns.Contains("Tu_ngay_phu_cap_qua_trinh") AndAlso IsDate(dr("Tu_ngay_phu_cap_qua_trinh")) Then
                            If dr("Tu_ngay_phu_cap_qua_trinh").ToString <> "" Then
                                ' CDate converts either a DateTime cell or date text in the
                                ' current culture's format.
                                obj.Tu_ngay_phu_cap_qua_trinh = CDate(dr("Tu_ngay_phu_cap_qua_trinh"))
                            Else
                                obj.Tu_ngay_phu_cap_qua_trinh = Nothing
                            End If
                        Else
                            obj.Tu_ngay_phu_cap_qua_trinh = Nothing
                        End If
                        ' Both branches list rows whose allowance type is not found.
                        If Add Then
                            ' A period already stored (same allowance, coefficient and
                            ' percentage) is not added again but listed, as in the insurance import.
                            If obj.ID_loai_phu_cap > 0 AndAlso Not objBLL.CheckExist_hrPhuCapQuaTrinh(obj.ID_can_bo, obj.ID_loai_phu_cap, obj.He_so_phu_cap_qua_trinh, obj.Phan_tram_huong_phu_cap_qua_trinh) Then
                                ' Each insert is a separate call, so rows already written stay in
                                ' the database if a later row throws.
                                objBLL.Insert_PhuCapQuaTrinh(obj)
                            Else
                                Dim newRow As DataRow = dtNotImport.NewRow
                                ' The row is copied exactly as read, so the grid shows the user
                                ' which input failed and why.
                                newRow.ItemArray = dr.ItemArray
                                newRow("Ly_do") = "Đã có dữ liệu, hoặc không có phụ cấp"
                                dtNotImport.Rows.Add(newRow)
                            End If
                        Else
                            ' And evaluates both sides. An unresolved staff ID or allowance type
                            ' sends the row to the failure list instead of the update.
                            If obj.ID_can_bo > 0 And obj.ID_loai_phu_cap > 0 Then
                                objBLL.Update_PhuCapQuaTrinh_TuPhuCap(obj)
                            Else
                                Dim newRow As DataRow = dtNotImport.NewRow
                                newRow.ItemArray = dr.ItemArray
                                newRow("Ly_do") = "Không có mã cán bộ, hoặc không có phụ cấp"
                                dtNotImport.Rows.Add(newRow)
                            End If
                        End If
                    Else
                        Dim newRow As DataRow = dtNotImport.NewRow
                        newRow.ItemArray = dr.ItemArray
                        newRow("Ly_do") = "Không có mã cán bộ"
                        dtNotImport.Rows.Add(newRow)
                    End If

                End If
                ' Incremented for every row, processed or not, so the skip test above only ever
                ' excludes the first one.
                i = i + 1

            Next
            ' The default view is made read-only so the grid shows the failure list without
            ' letting the user change, add or remove rows.
            dtNotImport.DefaultView.AllowDelete = False
            dtNotImport.DefaultView.AllowEdit = False
            dtNotImport.DefaultView.AllowNew = False
            ' The grid is bound only after the loop finishes. When a row throws, control jumps to
            ' the Catch and grdView keeps whatever it showed before.
            grdView.DataSource = dtNotImport.DefaultView
            ' This success text appears whenever the loop finishes, even if every row ended up in
            ' the failure list.
            If Add Then
                Thongbao("Bạn đã chuyển dữ liệu thành công. Những cán bộ trên danh sách còn lại là không đẩy được vào hệ thống !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn đã cập nhật dữ liệu thành công. Những cán bộ trên danh sách còn lại là không được cập nhật vào hệ thống !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ' Any exception, from parsing a cell or from the business layer, is shown only as its
            ' message. Rows written before it are not rolled back here.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' In Add mode a row is inserted when CheckExist_BaoHiemQuanTrinh_LoaiPhatSinh reports no match
    ''' and both the staff ID and the occurrence-type ID are above 0. In update mode
    ''' Update_BaoHiemQuanTrinh_Import runs under the same ID condition. Any other processed row is
    ''' listed.
    ''' </summary>
    Private Sub Import_BaoHiem_QuaTrinh(ByVal Add As Boolean)
        Try
            If dtSrc Is Nothing Then Exit Sub
            dtNotImport = dtSrc.Clone
            If Not dtNotImport.Columns.Contains("Ly_do") Then dtNotImport.Columns.Add("Ly_do")
            Dim i As Integer = 0
            ' As in the allowance import, this stays 0 for every row when Ma_can_bo is absent, so
            ' all rows are listed.
            Dim ID_can_bo As Integer = 0
            For Each dr As DataRow In dtSrc.Rows
                If Not (i < 1) Then
                    Dim obj As New GarviLin.Entity.Entity.BaoHiemQuanTrinh
                    If dtSrc.Columns.Contains("Ma_can_bo") Then
                        ID_can_bo = getID_can_bo(dr("Ma_can_bo").ToString)
                        obj.ID_can_bo = ID_can_bo
                    End If
                    'Tim ID
                    If ID_can_bo > 0 Then
                        Dim objBLL As New GarviLin.BLL.Business.BaoHiemQuanTrinh_BLL

                        ' This cell is read without a Contains check, so a missing column makes
                        ' the indexer throw and the Catch ends the import at the first processed
                        ' row. An empty cell skips the catalog lookup, and the type ID keeps the
                        ' entity's initial value.
                        If dr("ID_loai_phat_sinh").ToString <> "" Then
                            obj.ID_loai_phat_sinh = Tim_Id_danh_muc("hrBaoHiemLoaiPhatSinh", dr("ID_loai_phat_sinh").ToString.Trim)
                        End If

                        If dtSrc.Columns.Contains("Den_ngay_bao_hiem") AndAlso IsDate(dr("Den_ngay_bao_hiem")) Then
                            If dr("Den_ngay_bao_hiem").ToString <> "" Then
                                obj.Den_ngay_bao_hiem = CDate(dr("Den_ngay_bao_hiem"))
                            End If

                        Else
                            ' CDate parses with the current culture, but "1/1/1900" is 1 January
                            ' 1900 in both day-first and month-first orders, so this placeholder
                            ' does not depend on the machine.
                            obj.Den_ngay_bao_hiem = CDate("1/1/1900")
                        End If

                        If dtSrc.Columns.Contains("Tu_ngay_bao_hiem") AndAlso IsDate(dr("Tu_ngay_bao_hiem")) Then
                            If dr("Tu_ngay_bao_hiem").ToString <> "" Then
                                obj.Tu_ngay_bao_hiem = CDate(dr("Tu_ngay_bao_hiem"))
                            End If
                        Else
                            ' A missing or unparseable start date gets the same 1900 placeholder
                            ' as the end date.
                            obj.Tu_ngay_bao_hiem = CDate("1/1/1900")
                        End If

                        If dtSrc.Columns.Contains("Dien_giai_bao_hiem") Then
                            ' Copied as is, so an empty cell stores empty text rather than leaving
                            ' the property at its default.
                            obj.Dien_giai_bao_hiem = dr("Dien_giai_bao_hiem").ToString
                        End If

                        If dtSrc.Columns.Contains("So_tien_dong_bao_hiem") AndAlso dr("So_tien_dong_bao_hiem").ToString <> "" Then
                            ' An empty cell keeps the default. Fractions are rounded to the nearest
                            ' even value, so "2.5" gives 2 and "3.5" gives 4.
                            obj.So_tien_dong_bao_hiem = CInt(dr("So_tien_dong_bao_hiem").ToString)
                        End If

                        If dtSrc.Columns.Contains("Dong_tai_don_vi") Then
                            ' Any non-empty text gives 1, so "0", "x" and "No" all count as paid
                            ' at the unit. Only an empty cell gives 0.
                            obj.Dong_tai_don_vi = IIf(dr("Dong_tai_don_vi").ToString <> "", 1, 0)
                        End If

                        If dtSrc.Columns.Contains("Ty_le_dong_BHXH") AndAlso dr("Ty_le_dong_BHXH").ToString <> "" Then
                            ' CDbl reads the text with the current culture's decimal separator, so
                            ' "8.5" and "8,5" may parse differently from one machine to another.
                            ' Text that does not parse throws and ends the import.
                            obj.Ty_le_dong_BHXH = CDbl(dr("Ty_le_dong_BHXH").ToString)
                        End If

                        If dtSrc.Columns.Contains("Ty_le_dong_BHYT") AndAlso dr("Ty_le_dong_BHYT").ToString <> "" Then
                            obj.Ty_le_dong_BHYT = CDbl(dr("Ty_le_dong_BHYT").ToString)
                        End If

                        ' Both user names are filled, so the same entity can go to either the
                        ' insert or the update call below.
                        obj.CreateUserName = gobjUser.UserName
                        obj.ModifyUserName = gobjUser.UserName

                        If dtSrc.Columns.Contains("So_thang_dong_bao_hiem") AndAlso dr("So_thang_dong_bao_hiem").ToString <> "" Then
                            ' CInt rounds the same way as the amount above, so "12.5" gives 12. A
                            ' non-numeric value throws.
                            obj.So_thang_dong_bao_hiem = CInt(dr("So_thang_dong_bao_hiem").ToString)
                        End If
                        If Add Then
                            ' And evaluates every operand, so CheckExist runs even when the IDs
                            ' are 0. A row matching an existing record is listed as not
                            ' imported.
                            If Not objBLL.CheckExist_BaoHiemQuanTrinh_LoaiPhatSinh(obj) And obj.ID_can_bo > 0 And obj.ID_loai_phat_sinh > 0 Then
                                objBLL.Insert_BaoHiemQuanTrinh(obj)
                            Else
                                Dim newRow As DataRow = dtNotImport.NewRow
                                newRow.ItemArray = dr.ItemArray
                                newRow("Ly_do") = "Đã có dữ liệu, hoặc không có loại phát sinh"
                                dtNotImport.Rows.Add(newRow)
                            End If
                        Else
                            ' An update needs both IDs. A row whose occurrence type did not
                            ' resolve is listed rather than updated.
                            If obj.ID_can_bo > 0 And obj.ID_loai_phat_sinh > 0 Then
                                objBLL.Update_BaoHiemQuanTrinh_Import(obj)
                            Else
                                Dim newRow As DataRow = dtNotImport.NewRow
                                newRow.ItemArray = dr.ItemArray
                                newRow("Ly_do") = "Không có mã cán bộ, hoặc không có phụ cấp"
                                dtNotImport.Rows.Add(newRow)
                            End If
                        End If

                    Else
                        Dim newRow As DataRow = dtNotImport.NewRow
                        newRow.ItemArray = dr.ItemArray
                        newRow("Ly_do") = "Không có mã cán bộ"
                        dtNotImport.Rows.Add(newRow)
                    End If

                End If
                i = i + 1

            Next
            dtNotImport.DefaultView.AllowDelete = False
            dtNotImport.DefaultView.AllowEdit = False
            dtNotImport.DefaultView.AllowNew = False
            ' The grid shows only the rows that were not written, bound after the loop has
            ' finished.
            grdView.DataSource = dtNotImport.DefaultView
            If Add Then
                Thongbao("Bạn đã chuyển dữ liệu thành công. Những cán bộ trên danh sách còn lại là không đẩy được vào hệ thống !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn đã cập nhật dữ liệu thành công. Những cán bộ trên danh sách còn lại là không được cập nhật vào hệ thống !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ' As in the allowance import, the message replaces the summary, and earlier inserts or
            ' updates remain.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Same flow for the domestic work-assignment table. A row whose staff code is not found is
    ''' listed by the outer check.
    ''' </summary>
    Private Sub Import_QuaTrinh_CongTac_TrongNuoc(ByVal Add As Boolean)
        ' In Add mode, rows for which CheckExist_CongTacTrongNuoc reports no match are inserted.
        ' In update mode, Update_CongTacTrongNuoc_Import runs for every row with a resolved staff
        ' ID. This table has no catalog lookup.
        Try
            If dtSrc Is Nothing Then Exit Sub
            dtNotImport = dtSrc.Clone
            If Not dtNotImport.Columns.Contains("Ly_do") Then dtNotImport.Columns.Add("Ly_do")
            Dim i As Integer = 0
            Dim ID_can_bo As Integer = 0
            For Each dr As DataRow In dtSrc.Rows
                If Not (i < 1) Then
                    Dim obj As New GarviLin.Entity.Entity.CongTacTrongNuoc
                    If dtSrc.Columns.Contains("Ma_can_bo") Then
                        ID_can_bo = getID_can_bo(dr("Ma_can_bo").ToString)
                        obj.ID_can_bo = ID_can_bo
                    End If
                    'Tim ID
                    If ID_can_bo > 0 Then
                        Dim objBLL As New GarviLin.BLL.Business.CongTacTrongNuoc_BLL

                        ' A missing or unparseable start or end date is stored as 1/1/1900, the
                        ' same placeholder the insurance import uses.
                        If dtSrc.Columns.Contains("Tu_ngay_cong_tac") AndAlso IsDate(dr("Tu_ngay_cong_tac")) Then
                            If dr("Tu_ngay_cong_tac").ToString <> "" Then
                                obj.Tu_ngay_cong_tac = CDate(dr("Tu_ngay_cong_tac"))
                            End If

                        Else
                            obj.Tu_ngay_cong_tac = CDate("1/1/1900")
                        End If

                        If dtSrc.Columns.Contains("Den_ngay_cong_tac") AndAlso IsDate(dr("Den_ngay_cong_tac")) Then
                            If dr("Den_ngay_cong_tac").ToString <> "" Then
                                obj.Den_ngay_cong_tac = CDate(dr("Den_ngay_cong_tac"))
                            End If
                        Else
                            obj.Den_ngay_cong_tac = CDate("1/1/1900")
                        End If

                        ' This cell and the four text cells after it are read without a Contains
                        ' check, so a missing column throws and ends the import. An empty cell
                        ' leaves the property at its initial value.
                        If dr("Don_vi_cong_tac").ToString <> "" Then
                            obj.Don_vi_cong_tac = dr("Don_vi_cong_tac").ToString
                        End If

                        If dr("Chuc_danh_cong_tac").ToString <> "" Then
                            obj.Chuc_danh_cong_tac = dr("Chuc_danh_cong_tac").ToString
                        End If

                        If dr("Chuc_vu_cong_tac").ToString <> "" Then
                            obj.Chuc_vu_cong_tac = dr("Chuc_vu_cong_tac").ToString
                        End If

                        If dr("Noi_dung_cong_tac").ToString <> "" Then
                            obj.Noi_dung_cong_tac = dr("Noi_dung_cong_tac").ToString
                        End If

                        If dr("Ghi_chu_cong_tac").ToString <> "" Then
                            obj.Ghi_chu_cong_tac = dr("Ghi_chu_cong_tac").ToString
                        End If

                        ' Both user names are filled so the same entity works for insert and
                        ' update.
                        obj.CreateUserName = gobjUser.UserName
                        obj.ModifyUserName = gobjUser.UserName
                        If Add Then
                            ' CheckExist_CongTacTrongNuoc receives the whole entity, so what
                            ' counts as an existing assignment is decided by the business layer,
                            ' not by this form.
                            If Not objBLL.CheckExist_CongTacTrongNuoc(obj) And obj.ID_can_bo > 0 Then
                                objBLL.Insert_CongTacTrongNuoc(obj)
                            End If
                        Else
                            ' An update needs only the staff ID, because no catalog value is
                            ' resolved for this table.
                            If obj.ID_can_bo > 0 Then
                                objBLL.Update_CongTacTrongNuoc_Import(obj)
                            Else
                                Dim newRow As DataRow = dtNotImport.NewRow
                                newRow.ItemArray = dr.ItemArray
                                newRow("Ly_do") = "Không có mã cán bộ, hoặc không có phụ cấp"
                                dtNotImport.Rows.Add(newRow)
                            End If
                        End If

                    Else
                        Dim newRow As DataRow = dtNotImport.NewRow
                        newRow.ItemArray = dr.ItemArray
                        newRow("Ly_do") = "Không có mã cán bộ"
                        dtNotImport.Rows.Add(newRow)
                    End If

                End If
                i = i + 1

            Next
            dtNotImport.DefaultView.AllowDelete = False
            dtNotImport.DefaultView.AllowEdit = False
            dtNotImport.DefaultView.AllowNew = False
            ' The failure list is bound read-only after the loop, as in the other imports.
            grdView.DataSource = dtNotImport.DefaultView
            If Add Then
                Thongbao("Bạn đã chuyển dữ liệu thành công. Những cán bộ trên danh sách còn lại là không đẩy được vào hệ thống !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn đã cập nhật dữ liệu thành công. Những cán bộ trên danh sách còn lại là không được cập nhật vào hệ thống !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ' An exception leaves the earlier grid in place and shows only its message.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Same flow for the foreign work-assignment table. A row whose staff code is not found is
    ''' listed by the outer check.
    ''' </summary>
    Private Sub Import_QuaTrinh_CongTac_NuocNgoai(ByVal Add As Boolean)
        ' In Add mode, rows for which CheckExist_CongTacNuocNgoai reports no match are inserted.
        ' In update mode, Update_CongTacNuocNgoai_Import runs for every row with a resolved staff
        ' ID.
        Try
            If dtSrc Is Nothing Then Exit Sub
            dtNotImport = dtSrc.Clone
            If Not dtNotImport.Columns.Contains("Ly_do") Then dtNotImport.Columns.Add("Ly_do")
            Dim i As Integer = 0
            Dim ID_can_bo As Integer = 0
            For Each dr As DataRow In dtSrc.Rows
                If Not (i < 1) Then
                    Dim obj As New GarviLin.Entity.Entity.CongTacNuocNgoai
                    If dtSrc.Columns.Contains("Ma_can_bo") Then
                        ID_can_bo = getID_can_bo(dr("Ma_can_bo").ToString)
                        obj.ID_can_bo = ID_can_bo
                    End If
                    'Tim ID
                    If ID_can_bo > 0 Then
                        Dim objBLL As New GarviLin.BLL.Business.CongTacNuocNgoai_BLL
                        ' Missing or unparseable dates become the 1/1/1900 placeholder, which
                        ' reads the same under any date order.
                        If dtSrc.Columns.Contains("Tu_ngay_cong_tac_NN") AndAlso IsDate(dr("Tu_ngay_cong_tac_NN")) Then
                            If dr("Tu_ngay_cong_tac_NN").ToString <> "" Then
                                obj.Tu_ngay_cong_tac_NN = CDate(dr("Tu_ngay_cong_tac_NN"))
                            End If

                        Else
                            obj.Tu_ngay_cong_tac_NN = CDate("1/1/1900")
                        End If

                        If dtSrc.Columns.Contains("Den_ngay_cong_tac_NN") AndAlso IsDate(dr("Den_ngay_cong_tac_NN")) Then
                            If dr("Den_ngay_cong_tac_NN").ToString <> "" Then
                                obj.Den_ngay_cong_tac_NN = CDate(dr("Den_ngay_cong_tac_NN"))
                            End If
                        Else
                            obj.Den_ngay_cong_tac_NN = CDate("1/1/1900")
                        End If

                        ' This cell is read without a Contains check, so a missing column throws.
                        ' An empty cell skips the hrQuocGia lookup, and the country ID keeps the
                        ' entity's initial value.
                        If dr("ID_quoc_gia_cong_tac_NN").ToString <> "" Then
                            ' The cell value is turned into text before Trim, so numeric cells
                            ' are read as well.
                            obj.ID_quoc_gia_cong_tac_NN = Tim_Id_danh_muc("hrQuocGia", dr("ID_quoc_gia_cong_tac_NN").ToString.Trim)
                        End If


                        ' These four text cells are also read without Contains checks, and empty
                        ' cells are not copied.
                        If dr("Ly_do_cong_tac_NN").ToString <> "" Then
                            obj.Ly_do_cong_tac_NN = dr("Ly_do_cong_tac_NN").ToString
                        End If

                        If dr("Co_quan_quyet_dinh_cong_tac_NN").ToString <> "" Then
                            obj.Co_quan_quyet_dinh_cong_tac_NN = dr("Co_quan_quyet_dinh_cong_tac_NN").ToString
                        End If

                        If dr("Nguon_kinh_phi_cong_tac_NN").ToString <> "" Then
                            obj.Nguon_kinh_phi_cong_tac_NN = dr("Nguon_kinh_phi_cong_tac_NN").ToString
                        End If

                        If dr("Ghi_chu_cong_tac_NN").ToString <> "" Then
                            obj.Ghi_chu_cong_tac_NN = dr("Ghi_chu_cong_tac_NN").ToString
                        End If

                        obj.CreateUserName = gobjUser.UserName
                        obj.ModifyUserName = gobjUser.UserName
                        If Add Then
                            ' The country lookup result is not tested here, unlike the catalog IDs
                            ' in the allowance and insurance imports. The insert depends only on
                            ' the staff ID and the existence check.
                            If Not objBLL.CheckExist_CongTacNuocNgoai(obj) And obj.ID_can_bo > 0 Then
                                objBLL.Insert_CongTacNuocNgoai(obj)
                            End If
                        Else
                            If obj.ID_can_bo > 0 Then
                                ' The update passes the entity as built, including a country ID
                                ' whose lookup may not have found a match.
                                objBLL.Update_CongTacNuocNgoai_Import(obj)
                            Else
                                Dim newRow As DataRow = dtNotImport.NewRow
                                newRow.ItemArray = dr.ItemArray
                                newRow("Ly_do") = "Không có mã cán bộ, hoặc không có phụ cấp"
                                dtNotImport.Rows.Add(newRow)
                            End If
                        End If

                    Else
                        Dim newRow As DataRow = dtNotImport.NewRow
                        newRow.ItemArray = dr.ItemArray
                        newRow("Ly_do") = "Không có mã cán bộ"
                        dtNotImport.Rows.Add(newRow)
                    End If

                End If
                i = i + 1

            Next
            dtNotImport.DefaultView.AllowDelete = False
            dtNotImport.DefaultView.AllowEdit = False
            dtNotImport.DefaultView.AllowNew = False
            ' The failure list is shown read-only, bound only after every row has been handled.
            grdView.DataSource = dtNotImport.DefaultView
            If Add Then
                Thongbao("Bạn đã chuyển dữ liệu thành công. Những cán bộ trên danh sách còn lại là không đẩy được vào hệ thống !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn đã cập nhật dữ liệu thành công. Những cán bộ trên danh sách còn lại là không được cập nhật vào hệ thống !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ' A failing row ends the loop, and only its message reaches the user.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub



#End Region
End Class
