' Turns the rows of the loaded table dtSrc into employee contract, appointment, current salary and
' current allowance records through the business-layer classes. The four import methods share one
' path: they clone dtSrc's schema into dtNotImport with a Ly_do reason column and skip row index
' 0. They map each column that is present onto an entity and resolve codes to IDs with
' getID_can_bo and Tim_Id_danh_muc. They then insert when Add is True and update otherwise. Some
' refused rows are copied into dtNotImport with a reason, and that table is shown read-only in
' grdView with a summary message. dtSrc must be filled before any method is called, and each call
' replaces dtNotImport.
Imports System.Data.OleDb


Imports GarviLin.hrUniLibrary
Imports Janus.Windows.GridEX
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Imports GarviLin.Catalogue.Catalogue

Partial Public Class frmNhapKhauDuLieu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Imports contract rows. When Add is True a row is inserted only if it passes the checks
    ''' below. Otherwise it is updated, and a row without a matched employee is listed in
    ''' dtNotImport.
    ''' </summary>
    Private Sub Import_HopDong(ByVal Add As Boolean)
        Try
            ' With no source table the method returns before dtNotImport or the grid is touched,
            ' so the grid keeps whatever it showed before.
            If dtSrc Is Nothing Then Exit Sub
            Dim objBusiness As New BienCheHopDong_BLL

            ' Clone copies the columns but no rows. If dtSrc already has a Ly_do column, it is
            ' reused rather than added a second time.
            dtNotImport = dtSrc.Clone
            If dtNotImport.Columns.Contains("Ly_do") = False Then
                dtNotImport.Columns.Add("Ly_do")
            End If
            ' icount counts every row visited, including the first. The check below therefore
            ' skips only the row at index 0.
            Dim icount As Integer = 0
            Dim ID_can_bo As Integer = 0
            For Each r As DataRow In dtSrc.Rows
                If icount >= 1 Then
                    Dim objBieucheHopdong As New BienCheHopDong
                    If dtSrc.Columns.Contains("Ma_can_bo") Then
                        ' The looked-up ID is later required to be greater than 0, so a code that
                        ' is not found blocks the insert or update of this row.
                        ID_can_bo = getID_can_bo(r("Ma_can_bo").ToString)
                        objBieucheHopdong.ID_can_bo = ID_can_bo
                    End If
                    If dtSrc.Columns.Contains("Co_quan_quyet_dinh_hop_dong") Then
                        objBieucheHopdong.Co_quan_quyet_dinh_hop_dong = r("Co_quan_quyet_dinh_hop_dong").ToString
                    End If


                    If dtSrc.Columns.Contains("Ghi_chu_hop_dong") Then
                        objBieucheHopdong.Ghi_chu_hop_dong = r("Ghi_chu_hop_dong").ToString
                    End If
                    ' If this column is absent, Hieu_luc_hop_dong is left at whatever value the
                    ' new object starts with.
                    If dtSrc.Columns.Contains("Hieu_luc_hop_dong") Then
                        ' Matched after Trim and ToUpper, so surrounding spaces are ignored.
                        ' Any value other than these four, including an
                        ' empty cell, gives False.
                        If r("Hieu_luc_hop_dong").ToString.Trim.ToUpper = "CÓ" Or r("Hieu_luc_hop_dong").ToString.Trim.ToUpper = "CÒN HIỆU LỰC" Or r("Hieu_luc_hop_dong").ToString.Trim.ToUpper = "CÓ HIỆU LỰC" Or r("Hieu_luc_hop_dong").ToString.Trim.ToUpper = "1" Then
                            objBieucheHopdong.Hieu_luc_hop_dong = True
                        Else : objBieucheHopdong.Hieu_luc_hop_dong = False
                        End If
                    End If


                    If dtSrc.Columns.Contains("ID_loai_hop_dong") Then
                        ' Tim_Id_danh_muc is called with the catalogue name and the trimmed cell
                        ' text. In insert mode the result must be greater than 0.
                        objBieucheHopdong.ID_loai_hop_dong = Tim_Id_danh_muc("hrLoaiHopDong", r("ID_loai_hop_dong").ToString.Trim)
                    End If

                    ' The date is taken only when the column exists and IsDate accepts the cell.
                    ' An empty cell fails IsDate, so it falls to the Else branch.
                    If dtSrc.Columns.Contains("Ngay_bat_dau_hop_dong") AndAlso IsDate(r("Ngay_bat_dau_hop_dong")) Then
                        If r("Ngay_bat_dau_hop_dong").ToString <> "" Then
                            objBieucheHopdong.Ngay_bat_dau_hop_dong = CType(r("Ngay_bat_dau_hop_dong"), Date)
                        End If
                    Else
                        ' A missing column or a value that is not a date stores 1900-01-01.
                        ' Because day and month are both 1, this date reads the same in either
                        ' day/month order.
                        objBieucheHopdong.Ngay_bat_dau_hop_dong = "1/1/1900"
                    End If
                    If dtSrc.Columns.Contains("Ngay_ket_thuc_hop_dong") AndAlso IsDate(r("Ngay_ket_thuc_hop_dong")) Then
                        If r("Ngay_ket_thuc_hop_dong").ToString <> "" Then
                            objBieucheHopdong.Ngay_ket_thuc_hop_dong = CType(r("Ngay_ket_thuc_hop_dong"), Date)
                        End If
                    Else
                        objBieucheHopdong.Ngay_ket_thuc_hop_dong = "1/1/1900"
                    End If
                    If dtSrc.Columns.Contains("Ngay_quyet_dinh_hop_dong") AndAlso IsDate(r("Ngay_quyet_dinh_hop_dong")) Then
                        If r("Ngay_quyet_dinh_hop_dong").ToString <> "" Then
                            objBieucheHopdong.Ngay_quyet_dinh_hop_dong = CType(r("Ngay_quyet_dinh_hop_dong"), Date)
                        End If
                    Else
                        objBieucheHopdong.Ngay_quyet_dinh_hop_dong = "1/1/1900"
                    End If
                    If dtSrc.Columns.Contains("So_quyet_dinh_hop_dong") Then
                        objBieucheHopdong.So_quyet_dinh_hop_dong = r("So_quyet_dinh_hop_dong").ToString
                    End If
                    If dtSrc.Columns.Contains("Thoi_han_hop_dong") Then
                        ' An empty cell gives 0, and otherwise the cell is converted to Integer.
                        ' For example "12" gives 12, while text such as "abc" raises an error that
                        ' the Catch below reports. That error ends the whole import at this row.
                        objBieucheHopdong.Thoi_han_hop_dong = CType(IIf(r("Thoi_han_hop_dong").ToString = "", 0, r("Thoi_han_hop_dong")), Integer)
                    End If

                    If Add = True Then
                        ' Because the two ID tests are joined by And and then by AndAlso,
                        ' CheckExist runs only when both IDs are above 0. Rows refused here are
                        ' not added to dtNotImport, so the grid lists nothing in insert mode.
                        If objBieucheHopdong.ID_can_bo > 0 And objBieucheHopdong.ID_loai_hop_dong > 0 AndAlso objBusiness.CheckExist_hrBienCheHopDong(objBieucheHopdong.ID_loai_hop_dong, _
                            objBieucheHopdong.ID_can_bo, objBieucheHopdong.Ngay_bat_dau_hop_dong, _
                            objBieucheHopdong.So_quyet_dinh_hop_dong) = False Then
                            objBusiness.Insert_BienCheHopDong(objBieucheHopdong)
                        End If
                    Else
                        ' An update needs only a matched employee. An unmatched contract type is
                        ' not checked in this branch.
                        If objBieucheHopdong.ID_can_bo > 0 Then
                            objBusiness.Update_BienCheHopDong_Theo_So_QuyetDinh_LoaiHopDong(objBieucheHopdong)
                        Else
                            Dim dr As DataRow = dtNotImport.NewRow
                            ' The source values fill the cloned columns in order. Ly_do, the extra
                            ' last column, is then set with the reason.
                            dr.ItemArray = r.ItemArray
                            dr("Ly_do") = "Không có mã cán bộ"
                            dtNotImport.Rows.Add(dr)
                        End If
                    End If

                End If
                icount = icount + 1
            Next
            ' The view is made read-only before binding, so the grid cannot add, edit or delete
            ' rows of the refused list.
            dtNotImport.DefaultView.AllowDelete = False
            dtNotImport.DefaultView.AllowEdit = False
            dtNotImport.DefaultView.AllowNew = False
            grdView.DataSource = dtNotImport.DefaultView
            ' Add only chooses the wording of the message. The same grid binding is used in both
            ' modes.
            If Add = True Then
                Thongbao("Bạn đã chuyển dữ liệu thành công. Những cán bộ trên danh sách còn lại là không đẩy được vào hệ thống !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else : Thongbao("Bạn đã cập nhật dữ liệu thành công. Những cán bộ trên danh sách còn lại là không được cập nhật vào hệ thống !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

            End If

        Catch ex As Exception
            ' An exception skips the grid binding above, so the grid is not rebound to the partial
            ' dtNotImport. Rows handled before the failing one have already been passed to the
            ' business calls.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try


    End Sub
    ''' <summary>
    ''' Imports appointment rows into BoNhiemChucVu_BLL. Insert mode skips rows that fail its checks
    ''' without listing them. Update mode lists any row lacking an employee, a position or a
    ''' decision number.
    ''' </summary>
    Private Sub Import_BoNhiem_ChucVu(ByVal Add As Boolean)
        Try
            If dtSrc Is Nothing Then Exit Sub
            Dim objBusiness As New BoNhiemChucVu_BLL

            dtNotImport = dtSrc.Clone
            If dtNotImport.Columns.Contains("Ly_do") = False Then
                dtNotImport.Columns.Add("Ly_do")
            End If
            Dim icount As Integer = 0
            Dim ID_can_bo As Integer = 0
            For Each r As DataRow In dtSrc.Rows
                If icount >= 1 Then
                    Dim ObjbonhiemChucVu As New BoNhiemChucVu
                    If dtSrc.Columns.Contains("Ma_can_bo") Then
                        ID_can_bo = getID_can_bo(r("Ma_can_bo").ToString)
                        ' ID_can_bo is set and read through the HoSoChinh type here and in the
                        ' checks below.
                        CType(ObjbonhiemChucVu, HoSoChinh).ID_can_bo = ID_can_bo
                    End If
                    If dtSrc.Columns.Contains("Tu_ngay_bo_nhiem") AndAlso IsDate(r("Tu_ngay_bo_nhiem")) Then
                        If r("Tu_ngay_bo_nhiem").ToString <> "" Then
                            ObjbonhiemChucVu.Tu_ngay_bo_nhiem = CType(r("Tu_ngay_bo_nhiem"), Date)
                        End If
                    Else
                        ' Unlike the contract import, a missing or non-date cell stores Nothing
                        ' here rather than the 1900 date.
                        ObjbonhiemChucVu.Tu_ngay_bo_nhiem = Nothing
                    End If
                    If dtSrc.Columns.Contains("Den_ngay_bo_nhiem") AndAlso IsDate(r("Den_ngay_bo_nhiem")) Then
                        If r("Den_ngay_bo_nhiem").ToString <> "" Then

                            ObjbonhiemChucVu.Den_ngay_bo_nhiem = CType(r("Den_ngay_bo_nhiem"), Date)
                        End If
                    Else
                        ObjbonhiemChucVu.Den_ngay_bo_nhiem = Nothing
                    End If

                    If dtSrc.Columns.Contains("ID_chuc_vu") Then
                        ObjbonhiemChucVu.ID_chuc_vu = Tim_Id_danh_muc("hrChucVu", r("ID_chuc_vu").ToString.Trim)
                    End If
                    If dtSrc.Columns.Contains("He_so_phu_cap_chuc_vu") Then
                        ' Whenever this column exists the coefficient is set to 1, whatever the
                        ' cell holds.
                        ObjbonhiemChucVu.He_so_phu_cap_chuc_vu = 1
                    End If
                    If dtSrc.Columns.Contains("ID_hinh_thuc_bo_nhiem") Then
                        ObjbonhiemChucVu.ID_hinh_thuc_bo_nhiem = Tim_Id_danh_muc("hrHinhThucBoNhiem", r("ID_hinh_thuc_bo_nhiem").ToString.Trim)

                    End If
                    ' This runs even when the column is absent. An appointment form that is not
                    ' found, or not given, therefore becomes ID 1.
                    If ObjbonhiemChucVu.ID_hinh_thuc_bo_nhiem <= 0 Then
                        ObjbonhiemChucVu.ID_hinh_thuc_bo_nhiem = 1
                    End If
                    If dtSrc.Columns.Contains("Kiem_nhiem") Then
                        ' Any non-empty text counts as True. For example "0" or "Không" both give
                        ' True, and only an empty cell gives False.
                        ObjbonhiemChucVu.Kiem_nhiem = CType(IIf(r("Kiem_nhiem").ToString <> "", 1, 0), Boolean)
                    End If
                    If dtSrc.Columns.Contains("So_quyet_dinh_bo_nhiem") Then
                        ' An empty cell becomes "000". When the column exists, the decision number
                        ' therefore always passes the non-empty test used in update mode.
                        ObjbonhiemChucVu.So_quyet_dinh_bo_nhiem = CType(IIf(r("So_quyet_dinh_bo_nhiem").ToString = "", "000", r("So_quyet_dinh_bo_nhiem").ToString), String)
                    End If
                    If dtSrc.Columns.Contains("Ngay_quyet_dinh_bo_nhiem") Then


                        ' There is no Else here, so a decision date that is invalid or empty
                        ' leaves the property at its initial value.
                        If IsDate(r("Ngay_quyet_dinh_bo_nhiem")) Then
                            If r("Ngay_quyet_dinh_bo_nhiem").ToString <> "" Then
                                ObjbonhiemChucVu.Ngay_quyet_dinh_bo_nhiem = CType(r("Ngay_quyet_dinh_bo_nhiem"), Date)
                            End If
                        End If

                    End If
                    If dtSrc.Columns.Contains("Nguoi_quyet_dinh_bo_nhiem") Then
                        ObjbonhiemChucVu.Nguoi_quyet_dinh_bo_nhiem = r("Nguoi_quyet_dinh_bo_nhiem").ToString
                    End If
                    If dtSrc.Columns.Contains("Co_quan_quyet_dinh_bo_nhiem") Then
                        ObjbonhiemChucVu.Co_quan_quyet_dinh_bo_nhiem = r("Co_quan_quyet_dinh_bo_nhiem").ToString
                    End If
                    If dtSrc.Columns.Contains("Ghi_chu_chuc_vu") Then
                        ObjbonhiemChucVu.Ghi_chu_chuc_vu = r("Ghi_chu_chuc_vu").ToString
                    End If

                    If dtSrc.Columns.Contains("ID_phong_ban_chuc_vu") Then
                        ' The department is resolved from the hrPhongBan catalogue by the trimmed
                        ' cell text, the same way as the position above.
                        ObjbonhiemChucVu.ID_phong_ban_chuc_vu = Tim_Id_danh_muc("hrPhongBan", r("ID_phong_ban_chuc_vu").ToString.Trim)
                    End If
                    If dtSrc.Columns.Contains("Trang_thai_hieu_luc") Then
                        ' Same accepted values as the contract import, and here too the text is
                        ' trimmed before comparing.
                        If r("Trang_thai_hieu_luc").ToString.Trim.ToUpper = "CÓ" Or r("Trang_thai_hieu_luc").ToString.Trim.ToUpper = "CÒN HIỆU LỰC" Or r("Trang_thai_hieu_luc").ToString.Trim.ToUpper = "CÓ HIỆU LỰC" Or r("Trang_thai_hieu_luc").ToString.Trim.ToUpper = "1" Then
                            ObjbonhiemChucVu.Trang_thai_hieu_luc = True
                        Else : ObjbonhiemChucVu.Trang_thai_hieu_luc = False
                        End If
                    End If
                    If Add = True Then
                        ' A matched employee and a matched position are required, and a decision
                        ' number the employee already has is not inserted again. Other rows are
                        ' neither inserted nor listed.
                        If CType(ObjbonhiemChucVu, HoSoChinh).ID_can_bo > 0 And ObjbonhiemChucVu.ID_chuc_vu > 0 AndAlso objBusiness.CheckExist_hrBoNhiemChucVu(ObjbonhiemChucVu.So_quyet_dinh_bo_nhiem, CType(ObjbonhiemChucVu, HoSoChinh).ID_can_bo) = False Then
                            objBusiness.Insert_BoNhiemChucVu(ObjbonhiemChucVu)
                        End If
                    Else
                        ' An update requires the employee, the position and a non-empty decision
                        ' number. A row failing any of these is listed with a combined reason.
                        If CType(ObjbonhiemChucVu, HoSoChinh).ID_can_bo > 0 And ObjbonhiemChucVu.ID_chuc_vu > 0 And ObjbonhiemChucVu.So_quyet_dinh_bo_nhiem <> "" Then
                            objBusiness.Update_BoNhiemChucVu_Theo_SoQuyetDinh(ObjbonhiemChucVu)
                        Else
                            Dim dr As DataRow = dtNotImport.NewRow
                            dr.ItemArray = r.ItemArray
                            dr("Ly_do") = "Không có mã cán bộ, hoặc không có chức vụ, hoặc số quyết định bổ nhiệm"
                            dtNotImport.Rows.Add(dr)
                        End If
                    End If

                End If
                icount = icount + 1
            Next
            ' As in the contract import, the refused list is bound read-only and the message
            ' wording depends on Add.
            dtNotImport.DefaultView.AllowDelete = False
            dtNotImport.DefaultView.AllowEdit = False
            dtNotImport.DefaultView.AllowNew = False
            grdView.DataSource = dtNotImport.DefaultView
            If Add = True Then
                Thongbao("Bạn đã chuyển dữ liệu thành công. Những cán bộ trên danh sách còn lại là không đẩy được vào hệ thống !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else : Thongbao("Bạn đã cập nhật dữ liệu thành công. Những cán bộ trên danh sách còn lại là không được cập nhật vào hệ thống !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

            End If

        Catch ex As Exception
            ' On an error the message is shown and the grid is left bound to its earlier source.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Imports current salary rows. A row whose employee code is not found is always listed. Rows
    ''' with a known employee are inserted, or in update mode updated, only when a salary scale is
    ''' resolved.
    ''' </summary>
    Private Sub Import_Luong_HienTai(ByVal Add As Boolean)
        Try
            If dtSrc Is Nothing Then Exit Sub
            Dim objBusiness As New Luong_BLL

            dtNotImport = dtSrc.Clone
            If dtNotImport.Columns.Contains("Ly_do") = False Then
                dtNotImport.Columns.Add("Ly_do")
            End If
            Dim icount As Integer = 0

            ' The value is assigned only when Ma_can_bo exists. If that column is missing it stays
            ' 0, and every row is listed as lacking an employee code.
            Dim ID_can_bo As Integer = 0
            For Each r As DataRow In dtSrc.Rows
                If icount >= 1 Then
                    Dim objluong As New Luong
                    If dtSrc.Columns.Contains("Ma_can_bo") Then
                        ID_can_bo = getID_can_bo(r("Ma_can_bo").ToString)
                        objluong.ID_can_bo = ID_can_bo
                    End If
                    ' Rows whose employee code is not found are listed in dtNotImport in both
                    ' modes.
                    If ID_can_bo > 0 Then
                        If dtSrc.Columns.Contains("Ngay_huong_luong") AndAlso IsDate(r("Ngay_huong_luong")) Then
                            If r("Ngay_huong_luong").ToString <> "" Then
                                objluong.Ngay_huong_luong = CType(r("Ngay_huong_luong"), Date)
                            End If
                        Else
                            ' A missing column or a value that is not a date stores Nothing for
                            ' the salary start date. The next-review date below follows the same
                            ' rule.
                            objluong.Ngay_huong_luong = Nothing
                        End If
                        If dtSrc.Columns.Contains("Ngay_xet_luong_lan_sau") AndAlso IsDate(r("Ngay_xet_luong_lan_sau")) Then
                            If r("Ngay_xet_luong_lan_sau").ToString <> "" Then
                                objluong.Ngay_xet_luong_lan_sau = CType(r("Ngay_xet_luong_lan_sau"), Date)
                            End If
                        Else
                            objluong.Ngay_xet_luong_lan_sau = Nothing
                        End If

                        If dtSrc.Columns.Contains("ID_ngach_luong") Then
                            objluong.ID_ngach_luong = Tim_Id_danh_muc("hrNgachLuong", r("ID_ngach_luong").ToString.Trim)
                        End If


                        If dtSrc.Columns.Contains("Bac_luong") Then
                            ' Blank cells give 0, and other text is converted to Integer or Double
                            ' in the lines that follow. For example "3" gives grade 3. Text that
                            ' cannot be converted raises an error, which stops the import through
                            ' the Catch.
                            objluong.Bac_luong = CType(IIf(r("Bac_luong").ToString.Trim = "", 0, r("Bac_luong").ToString), Integer)
                        End If
                        If dtSrc.Columns.Contains("He_so_luong") Then
                            objluong.He_so_luong = CType(IIf(r("He_so_luong").ToString.Trim = "", 0, r("He_so_luong").ToString), Double)
                        End If
                        If dtSrc.Columns.Contains("Phan_tram_huong_luong") Then
                            objluong.Phan_tram_huong_luong = CType(IIf(r("Phan_tram_huong_luong").ToString.Trim = "", 0, r("Phan_tram_huong_luong").ToString), Double)
                        End If
                        If dtSrc.Columns.Contains("So_tien_luong") Then
                            objluong.So_tien_luong = CType(IIf(r("So_tien_luong").ToString.Trim = "", 0, r("So_tien_luong").ToString), Integer)
                        End If
                        If dtSrc.Columns.Contains("Phan_tram_vuot_khung") Then
                            objluong.Phan_tram_vuot_khung = CType(IIf(r("Phan_tram_vuot_khung").ToString.Trim = "", 0, r("Phan_tram_vuot_khung").ToString), Integer)
                        End If
                        If dtSrc.Columns.Contains("Phu_cap_uu_dai") Then
                            ' The cell is converted to Boolean. For example "0" gives False, "1"
                            ' gives True, and text such as "Có" raises an error.
                            objluong.Phu_cap_uu_dai = CType(IIf(r("Phu_cap_uu_dai").ToString.Trim = "", 0, r("Phu_cap_uu_dai").ToString), Boolean)
                        End If
                        If dtSrc.Columns.Contains("He_so_chenh_lech_luong") Then
                            objluong.He_so_chenh_lech_luong = CType(IIf(r("He_so_chenh_lech_luong").ToString.Trim = "", 0, r("He_so_chenh_lech_luong").ToString), Double)
                        End If

                        If Add = True Then
                            ' A salary is inserted only when CheckExist_hrLuong, called with the
                            ' employee ID alone, reports none, and the scale ID is above 0. Rows
                            ' skipped here are not listed.
                            If objBusiness.CheckExist_hrLuong(objluong.ID_can_bo) = False And objluong.ID_can_bo > 0 And objluong.ID_ngach_luong > 0 Then
                                objBusiness.Insert_Luong(objluong)
                            End If
                        Else
                            If objluong.ID_can_bo > 0 And objluong.ID_ngach_luong > 0 Then
                                ' An update needs a matched employee and scale. The employee ID is
                                ' passed both inside the object and as a separate argument.
                                objBusiness.Update_Luong(objluong, objluong.ID_can_bo)
                            Else
                                Dim dr As DataRow = dtNotImport.NewRow
                                dr.ItemArray = r.ItemArray
                                dr("Ly_do") = "Không có mã cán bộ, hoặc ngạch lương"
                                dtNotImport.Rows.Add(dr)
                            End If
                        End If
                    Else
                        ' This branch is reached in both modes whenever the employee lookup gave 0
                        ' or less.
                        Dim dr As DataRow = dtNotImport.NewRow
                        dr.ItemArray = r.ItemArray
                        dr("Ly_do") = "Không có mã cán bộ"
                        dtNotImport.Rows.Add(dr)
                    End If


                End If
                icount = icount + 1
            Next
            ' The refused list is bound read-only and the message follows the mode, as in the
            ' other imports.
            dtNotImport.DefaultView.AllowDelete = False
            dtNotImport.DefaultView.AllowEdit = False
            dtNotImport.DefaultView.AllowNew = False
            grdView.DataSource = dtNotImport.DefaultView
            If Add = True Then
                Thongbao("Bạn đã chuyển dữ liệu thành công. Những cán bộ trên danh sách còn lại là không đẩy được vào hệ thống !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else : Thongbao("Bạn đã cập nhật dữ liệu thành công. Những cán bộ trên danh sách còn lại là không được cập nhật vào hệ thống !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

            End If

        Catch ex As Exception
            ' On an error the grid binding is skipped and the message text of the exception is
            ' shown.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Imports current allowance rows through PhuCap_BLL. Rows without a matched employee are
    ''' listed in both modes, and in update mode a row without a matched allowance type is also
    ''' listed.
    ''' </summary>
    Private Sub Import_PhuCap_HienTai(ByVal Add As Boolean)
        Try
            If dtSrc Is Nothing Then Exit Sub
            Dim objBusiness_Luong As New Luong_BLL
            dtNotImport = dtSrc.Clone
            If dtNotImport.Columns.Contains("Ly_do") = False Then
                dtNotImport.Columns.Add("Ly_do")
            End If
            Dim icount As Integer = 0
            Dim ID_can_bo As Integer = 0
            For Each r As DataRow In dtSrc.Rows

                If icount >= 1 Then

                    Dim objluong As New Luong
                    If dtSrc.Columns.Contains("Ma_can_bo") Then
                        ID_can_bo = getID_can_bo(r("Ma_can_bo").ToString)
                        objluong.ID_can_bo = ID_can_bo
                    End If
                    ' As with salary, a row whose employee code is not found is listed in both
                    ' modes.
                    If ID_can_bo > 0 Then


                        ' A new business object and entity are created for each row, so no
                        ' allowance values carry over between rows.
                        Dim objphucap_bll As New PhuCap_BLL
                        Dim objphucap As New PhuCap

                        If dtSrc.Columns.Contains("Ma_can_bo") Then
                            ID_can_bo = getID_can_bo(r("Ma_can_bo").ToString)
                            objphucap.ID_can_bo = ID_can_bo
                        End If
                        If dtSrc.Columns.Contains("Ngay_huong_phu_cap") AndAlso IsDate(r("Ngay_huong_phu_cap")) Then
                            If r("Ngay_huong_phu_cap").ToString <> "" Then
                                objphucap.Ngay_huong_phu_cap = CType(r("Ngay_huong_phu_cap"), Date)
                            End If
                        Else
                            ' A missing column or a value that is not a date stores Nothing for
                            ' the allowance start date.
                            objphucap.Ngay_huong_phu_cap = Nothing
                        End If

                        If dtSrc.Columns.Contains("ID_loai_phu_cap") Then
                            ' The allowance type comes from the hrLoaiPhuCap catalogue. A result
                            ' of 0 or less blocks both the insert and the update.
                            objphucap.ID_loai_phu_cap = Tim_Id_danh_muc("hrLoaiPhuCap", r("ID_loai_phu_cap").ToString.Trim)

                        End If

                        If dtSrc.Columns.Contains("He_so_phu_cap") Then
                            ' A blank cell gives 0. For example "0.5" is converted to the Double
                            ' 0.5 and "80" to the Integer 80, following the number format that the
                            ' VB conversion accepts.
                            objphucap.He_so_phu_cap = CType(IIf(r("He_so_phu_cap").ToString.Trim = "", 0, r("He_so_phu_cap").ToString), Double)
                        End If

                        If dtSrc.Columns.Contains("Phan_tram_huong_phu_cap") Then
                            objphucap.Phan_tram_huong_phu_cap = CType(IIf(r("Phan_tram_huong_phu_cap").ToString.Trim = "", 0, r("Phan_tram_huong_phu_cap").ToString), Integer)
                        End If
                        If dtSrc.Columns.Contains("So_tien_phu_cap") Then
                            objphucap.So_tien_phu_cap = CType(IIf(r("So_tien_phu_cap").ToString.Trim = "", 0, r("So_tien_phu_cap").ToString), Integer)
                        End If




                        If Add = True Then
                            ' In insert mode an employee gets an allowance of a given type only if
                            ' CheckExist_hrPhuCap finds none for that type and employee. Rows
                            ' refused here are not listed.
                            If objphucap_bll.CheckExist_hrPhuCap(objphucap.ID_loai_phu_cap, objphucap.ID_can_bo) = False And objphucap.ID_can_bo > 0 And objphucap.ID_loai_phu_cap > 0 Then
                                objphucap_bll.Insert_PhuCap(objphucap)
                            End If
                        Else
                            If objphucap.ID_can_bo > 0 And objphucap.ID_loai_phu_cap > 0 Then
                                ' An update requires both the employee and the allowance type.
                                ' Otherwise the row is listed with a reason naming both.
                                objphucap_bll.Update_PhuCap(objphucap)
                            Else
                                Dim dr As DataRow = dtNotImport.NewRow
                                dr.ItemArray = r.ItemArray
                                dr("Ly_do") = "Không có mã cán bộ, hoặc không có phụ cấp"
                                dtNotImport.Rows.Add(dr)
                            End If

                        End If

                    Else
                        ' This branch is reached in both modes when the employee code gives no ID
                        ' above 0.
                        Dim dr As DataRow = dtNotImport.NewRow
                        dr.ItemArray = r.ItemArray
                        dr("Ly_do") = "Không có mã cán bộ"
                        dtNotImport.Rows.Add(dr)
                    End If


                End If
                icount = icount + 1
            Next
            ' The refused list is bound read-only, and the message wording depends on Add.
            dtNotImport.DefaultView.AllowDelete = False
            dtNotImport.DefaultView.AllowEdit = False
            dtNotImport.DefaultView.AllowNew = False
            grdView.DataSource = dtNotImport.DefaultView
            If Add = True Then
                Thongbao("Bạn đã chuyển dữ liệu thành công. Những cán bộ trên danh sách còn lại là không đẩy được vào hệ thống !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else : Thongbao("Bạn đã cập nhật dữ liệu thành công. Những cán bộ trên danh sách còn lại là không được cập nhật vào hệ thống !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

            End If

        Catch ex As Exception
            ' An exception ends the loop at the failing row, shows its message, and leaves grdView
            ' on its previous source.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub


End Class
