' Computes a month's payroll table for the departments in mID_phong_ban_list and the month and
' year picked in cmbThang and cmbNam. It loads the not-yet-processed salary rows, the full
' allowance list, the seniority allowance list and the active base salary once. For each staff row
' it filters those lists by ID_can_bo to derive allowance coefficients and amounts, then prorated
' salary, four percentage deductions and net pay. Per row the order matters, because the
' preferential and seniority steps read Phu_cap_chuc_vu_thang and He_so_vuot_khung_thang written
' earlier for that same row.
Imports GarviLin.UniLibrary
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Business
Imports C1.Win.C1FlexGrid
Imports GarviLin.BLL

Partial Public Class frmQuanLyLuongThang
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' cmbThang.Text and cmbNam.Text go through CInt, so empty or non-numeric text throws before
    ''' anything loads. An empty source table is returned unchanged, because the column setup and
    ''' the loop both do nothing without rows.
    ''' </summary>
    Public Function Tinh_luong_thang_moi() As DataTable
        Dim rows As Integer
        Dim tblLuongThangNhan As New DataTable
        Dim LuongThang_BLL As New LuongThang_BLL
        ' This table is both the input and the result. Source columns such as He_so_luong,
        ' He_so_chenh_lech_luong, Phan_tram_vuot_khung, Phan_tram_huong_luong,
        ' So_ngay_cong_thuc_te and So_ngay_cong_thang are read from it, and the computed columns
        ' are written back into its rows.
        tblLuongThangNhan = LuongThang_BLL.Load_LuongVaPhuCap_ChuaXet_TheoThang_List(mID_phong_ban_list, CInt(cmbThang.Text), CInt(cmbNam.Text))

        Dim dvPhuCap As New DataView
        Dim PhuCap_BLL As New PhuCap_BLL
        ' The whole allowance list is loaded once and narrowed per staff row by changing
        ' RowFilter, so the loop makes no database call of its own.
        dvPhuCap = PhuCap_BLL.Load_PhuCap_List.DefaultView

        Dim dvPhuCapThamNien As New DataView
        Dim PhuCapThamNien_BLL As New PhuCapThamNien_BLL
        ' Like the allowance list, this view is filtered per row by ID_can_bo, and only its first
        ' match is used.
        dvPhuCapThamNien = PhuCapThamNien_BLL.Load_PhuCapThamNien_List.DefaultView

        Dim tblLuongCoSo As New DataTable
        Dim DanhMuc_BLL As New DanhMuc_BLL
        ' Only the first returned row is read, so if several rows have Active = 1, the rest are
        ' ignored.
        tblLuongCoSo = DanhMuc_BLL.LoadDanhMuc("Select Luong_co_ban from hrLuongCoBan where Active = 1")

        ' With no active row the base stays 0, so every amount and deduction below comes out 0
        ' while the coefficients are still computed.
        Dim Luong_co_so As Integer = 0
        If tblLuongCoSo.Rows.Count > 0 Then
            ' CType to Integer rounds any fraction to the nearest even integer and throws on
            ' DBNull.
            Luong_co_so = CType(tblLuongCoSo.Rows(0).Item("Luong_co_ban"), Integer)
        End If

        If tblLuongThangNhan.Rows.Count > 0 Then
            ' Each Contains check keeps a column the query already returned, with that column's
            ' own type. Only missing output columns are added, and they start as DBNull in every
            ' row.
            If tblLuongThangNhan.Columns.Contains("ID_luong_thang") = False Then tblLuongThangNhan.Columns.Add("ID_luong_thang", GetType(Integer))
            If tblLuongThangNhan.Columns.Contains("ID_can_bo") = False Then tblLuongThangNhan.Columns.Add("ID_can_bo", GetType(Integer))
            If tblLuongThangNhan.Columns.Contains("ID_phong_ban_luong_thang") = False Then tblLuongThangNhan.Columns.Add("ID_phong_ban_luong_thang", GetType(Integer))
            If tblLuongThangNhan.Columns.Contains("ID_ngay_cong_thang") = False Then tblLuongThangNhan.Columns.Add("ID_ngay_cong_thang", GetType(Integer))
            If tblLuongThangNhan.Columns.Contains("Thang_tinh_luong") = False Then tblLuongThangNhan.Columns.Add("Thang_tinh_luong", GetType(Integer))
            If tblLuongThangNhan.Columns.Contains("Nam_tinh_luong") = False Then tblLuongThangNhan.Columns.Add("Nam_tinh_luong", GetType(Integer))
            ''Ngạch lương
            If tblLuongThangNhan.Columns.Contains("Hang_vien_chuc_thang") = False Then tblLuongThangNhan.Columns.Add("Hang_vien_chuc_thang", GetType(String))
            If tblLuongThangNhan.Columns.Contains("Ma_ngach_luong_thang") = False Then tblLuongThangNhan.Columns.Add("Ma_ngach_luong_thang", GetType(String))
            If tblLuongThangNhan.Columns.Contains("ID_ngach_luong_thang") = False Then tblLuongThangNhan.Columns.Add("ID_ngach_luong_thang", GetType(Integer))
            If tblLuongThangNhan.Columns.Contains("Bac_luong_thang") = False Then tblLuongThangNhan.Columns.Add("Bac_luong_thang", GetType(Integer))
            If tblLuongThangNhan.Columns.Contains("He_so_luong_thang") = False Then tblLuongThangNhan.Columns.Add("He_so_luong_thang", GetType(Double))
            If tblLuongThangNhan.Columns.Contains("Thoi_gian_huong_luong_thang") = False Then tblLuongThangNhan.Columns.Add("Thoi_gian_huong_luong_thang", GetType(Date))
            If tblLuongThangNhan.Columns.Contains("He_so_chenh_lech_luong_thang") = False Then tblLuongThangNhan.Columns.Add("He_so_chenh_lech_luong_thang", GetType(Double))
            If tblLuongThangNhan.Columns.Contains("Phan_tram_huong_luong_thang") = False Then tblLuongThangNhan.Columns.Add("Phan_tram_huong_luong_thang", GetType(Integer))
            If tblLuongThangNhan.Columns.Contains("Phan_tram_vuot_khung_thang") = False Then tblLuongThangNhan.Columns.Add("Phan_tram_vuot_khung_thang", GetType(Integer))
            If tblLuongThangNhan.Columns.Contains("He_so_vuot_khung_thang") = False Then tblLuongThangNhan.Columns.Add("He_so_vuot_khung_thang", GetType(Double))
            If tblLuongThangNhan.Columns.Contains("Phu_cap_chuc_vu_thang") = False Then tblLuongThangNhan.Columns.Add("Phu_cap_chuc_vu_thang", GetType(Double))
            If tblLuongThangNhan.Columns.Contains("Thanh_tien_phu_cap_chuc_vu_thang") = False Then tblLuongThangNhan.Columns.Add("Thanh_tien_phu_cap_chuc_vu_thang", GetType(Integer))
            If tblLuongThangNhan.Columns.Contains("Phu_cap_trach_nhiem_thang") = False Then tblLuongThangNhan.Columns.Add("Phu_cap_trach_nhiem_thang", GetType(Double))
            If tblLuongThangNhan.Columns.Contains("Thanh_tien_phu_cap_trach_nhiem_thang") = False Then tblLuongThangNhan.Columns.Add("Thanh_tien_phu_cap_trach_nhiem_thang", GetType(Integer))
            If tblLuongThangNhan.Columns.Contains("Phan_tram_phu_cap_tham_nien_thang") = False Then tblLuongThangNhan.Columns.Add("Phan_tram_phu_cap_tham_nien_thang", GetType(Integer))
            If tblLuongThangNhan.Columns.Contains("Thoi_gian_huong_tham_nien_thang") = False Then tblLuongThangNhan.Columns.Add("Thoi_gian_huong_tham_nien_thang", GetType(Date))
            If tblLuongThangNhan.Columns.Contains("He_so_tham_nien_nha_giao_thang") = False Then tblLuongThangNhan.Columns.Add("He_so_tham_nien_nha_giao_thang", GetType(Double))
            If tblLuongThangNhan.Columns.Contains("Thanh_tien_phu_cap_tham_nien_thang") = False Then tblLuongThangNhan.Columns.Add("Thanh_tien_phu_cap_tham_nien_thang", GetType(Integer))
            If tblLuongThangNhan.Columns.Contains("Pham_tram_phu_cap_uu_dai_thang") = False Then tblLuongThangNhan.Columns.Add("Pham_tram_phu_cap_uu_dai_thang", GetType(Integer))
            If tblLuongThangNhan.Columns.Contains("He_so_phu_cap_uu_dai_thang") = False Then tblLuongThangNhan.Columns.Add("He_so_phu_cap_uu_dai_thang", GetType(Double))
            If tblLuongThangNhan.Columns.Contains("Thanh_tien_phu_cap_uu_dai_thang") = False Then tblLuongThangNhan.Columns.Add("Thanh_tien_phu_cap_uu_dai_thang", GetType(Integer))
            If tblLuongThangNhan.Columns.Contains("Tong_he_so_phu_cap_khac_thang") = False Then tblLuongThangNhan.Columns.Add("Tong_he_so_phu_cap_khac_thang", GetType(Double))
            If tblLuongThangNhan.Columns.Contains("Ten_phu_cap_khac_thang") = False Then tblLuongThangNhan.Columns.Add("Ten_phu_cap_khac_thang", GetType(String))
            If tblLuongThangNhan.Columns.Contains("Tong_he_so_thang") = False Then tblLuongThangNhan.Columns.Add("Tong_he_so_thang", GetType(Double))
            If tblLuongThangNhan.Columns.Contains("Tong_luong_thang") = False Then tblLuongThangNhan.Columns.Add("Tong_luong_thang", GetType(Integer))
            If tblLuongThangNhan.Columns.Contains("Bhxh_thang") = False Then tblLuongThangNhan.Columns.Add("Bhxh_thang", GetType(Integer))
            If tblLuongThangNhan.Columns.Contains("Bhyt_thang") = False Then tblLuongThangNhan.Columns.Add("Bhyt_thang", GetType(Integer))
            If tblLuongThangNhan.Columns.Contains("Bhtn_thang") = False Then tblLuongThangNhan.Columns.Add("Bhtn_thang", GetType(Integer))
            If tblLuongThangNhan.Columns.Contains("Phi_cong_doan_thang") = False Then tblLuongThangNhan.Columns.Add("Phi_cong_doan_thang", GetType(Integer))
            If tblLuongThangNhan.Columns.Contains("Tong_khoan_khau_tru_thang") = False Then tblLuongThangNhan.Columns.Add("Tong_khoan_khau_tru_thang", GetType(Integer))
            If tblLuongThangNhan.Columns.Contains("Tong_luong_thuc_linh_thang") = False Then tblLuongThangNhan.Columns.Add("Tong_luong_thuc_linh_thang", GetType(Integer))
            If tblLuongThangNhan.Columns.Contains("Luong_co_so_thang") = False Then tblLuongThangNhan.Columns.Add("Luong_co_so_thang", GetType(Integer))
            If tblLuongThangNhan.Columns.Contains("Ghi_chu_luong_thang") = False Then tblLuongThangNhan.Columns.Add("Ghi_chu_luong_thang", GetType(Integer))
        End If
        ' Locals declared inside a VB loop body keep their value from the last pass, so each total
        ' below is reset to 0 before it is used.
        For rows = 0 To tblLuongThangNhan.Rows.Count - 1
            Dim TotalPhuCapChucVu As Double
            Dim TotalPhuCapTrachNhiem As Double
            Dim TotalPhuCapUuDai As Double
            Dim Total_he_so_phu_cap_uu_dai_thang As Double
            Dim Phan_tram_phu_cap_uu_dai_thang As Integer
            Dim TotalPhuCapThamNien As Double
            Dim TotalPhuCapKhac As Double
            Dim Ten_phu_cap_khac As String
            Dim TongHeSoThang As Double
            Dim TongLuongThang As Double

            dvPhuCap.RowFilter = "1 = 1"

            ' Stored per row so the saved record keeps the base that was used for its amounts.
            tblLuongThangNhan.Rows(rows).Item("Luong_co_so_thang") = Luong_co_so
            ' The IIf test turns DBNull into 0, because DBNull.ToString gives "". IIf evaluates
            ' both branches, so both must be safe to read.
            If IIf(tblLuongThangNhan.Rows(rows).Item("Phan_tram_vuot_khung").ToString = "", 0, tblLuongThangNhan.Rows(rows).Item("Phan_tram_vuot_khung")) > 0 Then
                ' Example: Phan_tram_vuot_khung 5 and He_so_luong 4.98 give 0.249, plus 0.0001 is
                ' 0.2491, which rounds to 0.249. The added 0.0001 pushes an exact half at the last
                ' kept digit upward instead of to the even digit that Math.Round picks by default.
                ' When the percentage is 0 or empty, the column keeps its DBNull or source value.
                tblLuongThangNhan.Rows(rows).Item("He_so_vuot_khung_thang") = Math.Round((tblLuongThangNhan.Rows(rows).Item("Phan_tram_vuot_khung") * tblLuongThangNhan.Rows(rows).Item("He_so_luong") / 100) + 0.0001, 3)
            End If
            ' ID_can_bo is compared as a quoted string, and the flags as the text 'True', inside
            ' the DataView filter expression.
            dvPhuCap.RowFilter = "ID_can_bo = '" & tblLuongThangNhan.Rows(rows).Item("ID_can_bo").ToString & "' And Chuc_vu = 'True'"
            TotalPhuCapChucVu = 0
            If dvPhuCap.Count > 0 Then
                For i As Integer = 0 To dvPhuCap.Count - 1
                    ' Each entry is rounded to 2 places before it is added. Example: He_so_phu_cap
                    ' 0.5 at Phan_tram_huong_phu_cap 80 gives 0.4001, which rounds to 0.4.
                    TotalPhuCapChucVu += Math.Round(((dvPhuCap.Item(i).Item("He_so_phu_cap") * dvPhuCap.Item(i).Item("Phan_tram_huong_phu_cap")) / 100) + 0.0001, 2)
                Next
                tblLuongThangNhan.Rows(rows).Item("Phu_cap_chuc_vu_thang") = TotalPhuCapChucVu
                ' With a base of 2,000,000, a coefficient of 0.4 gives 800,000. With no matching
                ' entries both columns stay empty, and the sums below read them as 0.
                tblLuongThangNhan.Rows(rows).Item("Thanh_tien_phu_cap_chuc_vu_thang") = Math.Round(TotalPhuCapChucVu * Luong_co_so, 0)
            End If
            dvPhuCap.RowFilter = "ID_can_bo = '" & tblLuongThangNhan.Rows(rows).Item("ID_can_bo").ToString & "' And Trach_nhiem = 'True'"
            TotalPhuCapTrachNhiem = 0
            If dvPhuCap.Count > 0 Then
                For i As Integer = 0 To dvPhuCap.Count - 1
                    ' Same per-entry rounding as for Chuc_vu entries, over the rows flagged
                    ' Trach_nhiem.
                    TotalPhuCapTrachNhiem += Math.Round(((dvPhuCap.Item(i).Item("He_so_phu_cap") * dvPhuCap.Item(i).Item("Phan_tram_huong_phu_cap")) / 100) + 0.0001, 2)
                Next
                tblLuongThangNhan.Rows(rows).Item("Phu_cap_trach_nhiem_thang") = TotalPhuCapTrachNhiem
                tblLuongThangNhan.Rows(rows).Item("Thanh_tien_phu_cap_trach_nhiem_thang") = Math.Round(TotalPhuCapTrachNhiem * Luong_co_so, 0)
            End If
            dvPhuCap.RowFilter = "ID_can_bo = '" & tblLuongThangNhan.Rows(rows).Item("ID_can_bo").ToString & "' And Uu_dai = 'True'"
            Phan_tram_phu_cap_uu_dai_thang = 0
            TotalPhuCapUuDai = 0
            If dvPhuCap.Count > 0 Then
                For i As Integer = 0 To dvPhuCap.Count - 1
                    ' Here He_so_phu_cap is a fraction: 0.3 becomes 30 in the Integer percentage,
                    ' with implicit rounding, and 0.3 is added to the coefficient multiplier.
                    Phan_tram_phu_cap_uu_dai_thang += dvPhuCap.Item(i).Item("He_so_phu_cap") * 100
                    TotalPhuCapUuDai += dvPhuCap.Item(i).Item("He_so_phu_cap")
                Next

                Total_he_so_phu_cap_uu_dai_thang = 0

                ' This reads Phu_cap_chuc_vu_thang and He_so_vuot_khung_thang already set for this
                ' row, so it must stay after those steps. Example: 3.0 + 0 + 0.4 + 0 = 3.4.
                Total_he_so_phu_cap_uu_dai_thang = Math.Round((IIf(tblLuongThangNhan.Rows(rows).Item("He_so_luong").ToString = "", 0, tblLuongThangNhan.Rows(rows).Item("He_so_luong")) + IIf(tblLuongThangNhan.Rows(rows).Item("He_so_chenh_lech_luong").ToString = "", 0, tblLuongThangNhan.Rows(rows).Item("He_so_chenh_lech_luong")) + IIf(tblLuongThangNhan.Rows(rows).Item("Phu_cap_chuc_vu_thang").ToString = "", 0, tblLuongThangNhan.Rows(rows).Item("Phu_cap_chuc_vu_thang")) + IIf(tblLuongThangNhan.Rows(rows).Item("He_so_vuot_khung_thang").ToString = "", 0, tblLuongThangNhan.Rows(rows).Item("He_so_vuot_khung_thang"))), 3)

                tblLuongThangNhan.Rows(rows).Item("Pham_tram_phu_cap_uu_dai_thang") = Phan_tram_phu_cap_uu_dai_thang
                ' Example: 0.3 × 3.4 = 1.02, plus 0.0001, rounds to 1.02. This coefficient then
                ' times the base gives the amount on the next line.
                tblLuongThangNhan.Rows(rows).Item("He_so_phu_cap_uu_dai_thang") = Math.Round(TotalPhuCapUuDai * Total_he_so_phu_cap_uu_dai_thang + 0.0001, 3)
                tblLuongThangNhan.Rows(rows).Item("Thanh_tien_phu_cap_uu_dai_thang") = Math.Round(tblLuongThangNhan.Rows(rows).Item("He_so_phu_cap_uu_dai_thang") * Luong_co_so, 0)
            End If
            dvPhuCapThamNien.RowFilter = "ID_can_bo = '" & tblLuongThangNhan.Rows(rows).Item("ID_can_bo").ToString & "'"
            Dim Phan_tram_phu_cap_tham_nien_thang As Double = 0
            TotalPhuCapThamNien = 0
            If dvPhuCapThamNien.Count > 0 Then
                ' This variable holds the same four-coefficient sum as the preferential step, not
                ' a percentage. The percentage comes from He_so_phu_cap_tham_nien.
                Phan_tram_phu_cap_tham_nien_thang = Math.Round((IIf(tblLuongThangNhan.Rows(rows).Item("He_so_luong").ToString = "", 0, tblLuongThangNhan.Rows(rows).Item("He_so_luong")) + IIf(tblLuongThangNhan.Rows(rows).Item("He_so_chenh_lech_luong").ToString = "", 0, tblLuongThangNhan.Rows(rows).Item("He_so_chenh_lech_luong")) + IIf(tblLuongThangNhan.Rows(rows).Item("Phu_cap_chuc_vu_thang").ToString = "", 0, tblLuongThangNhan.Rows(rows).Item("Phu_cap_chuc_vu_thang")) + IIf(tblLuongThangNhan.Rows(rows).Item("He_so_vuot_khung_thang").ToString = "", 0, tblLuongThangNhan.Rows(rows).Item("He_so_vuot_khung_thang"))), 3)
                ' Only the first matching seniority row is used. Example: 15 × 3.4 / 100 = 0.51,
                ' plus 0.0001, rounds to 0.51.
                TotalPhuCapThamNien = Math.Round(((dvPhuCapThamNien.Item(0).Item("He_so_phu_cap_tham_nien") * Phan_tram_phu_cap_tham_nien_thang) / 100) + 0.0001, 3)
                tblLuongThangNhan.Rows(rows).Item("Phan_tram_phu_cap_tham_nien_thang") = dvPhuCapThamNien.Item(0).Item("He_so_phu_cap_tham_nien")
                tblLuongThangNhan.Rows(rows).Item("He_so_tham_nien_nha_giao_thang") = TotalPhuCapThamNien
                tblLuongThangNhan.Rows(rows).Item("Thanh_tien_phu_cap_tham_nien_thang") = Math.Round(tblLuongThangNhan.Rows(rows).Item("He_so_tham_nien_nha_giao_thang") * Luong_co_so, 0)
                ' CDate throws if Ngay_huong_phu_cap_tham_nien is DBNull. .Date keeps the day and
                ' drops the time.
                tblLuongThangNhan.Rows(rows).Item("Thoi_gian_huong_tham_nien_thang") = CDate(dvPhuCapThamNien.Item(0).Item("Ngay_huong_phu_cap_tham_nien")).Date

            End If
            ' Entries with all three flags False count as other allowances, so an entry with any
            ' flag set is counted in exactly one of the earlier groups.
            dvPhuCap.RowFilter = "ID_can_bo = '" & tblLuongThangNhan.Rows(rows).Item("ID_can_bo").ToString & "' And Trach_nhiem = 'False'  And Chuc_vu = 'False'  And Uu_dai = 'False'"
            TotalPhuCapKhac = 0
            If dvPhuCap.Count > 0 Then
                Ten_phu_cap_khac = ""
                For i As Integer = 0 To dvPhuCap.Count - 1
                    ' Unlike the groups above, entries here get no 0.0001 nudge and are rounded to
                    ' 3 places.
                    TotalPhuCapKhac += Math.Round(((dvPhuCap.Item(i).Item("He_so_phu_cap") * dvPhuCap.Item(i).Item("Phan_tram_huong_phu_cap")) / 100), 3)
                    If Ten_phu_cap_khac = "" Then
                        ' Names are joined as "A, B, C" in view order. When the view has no
                        ' entries, both columns are left untouched.
                        Ten_phu_cap_khac &= dvPhuCap.Item(i).Item("Ten_phu_cap").ToString
                    Else
                        Ten_phu_cap_khac &= ", " & dvPhuCap.Item(i).Item("Ten_phu_cap").ToString
                    End If
                Next

                tblLuongThangNhan.Rows(rows).Item("Tong_he_so_phu_cap_khac_thang") = TotalPhuCapKhac
                tblLuongThangNhan.Rows(rows).Item("Ten_phu_cap_khac_thang") = Ten_phu_cap_khac
            End If

            TongHeSoThang = 0
            ' Sums all eight coefficient columns, counting empty ones as 0. This total is only
            ' stored and does not feed the amounts below.
            TongHeSoThang = Math.Round((IIf(tblLuongThangNhan.Rows(rows).Item("He_so_luong").ToString = "", 0, tblLuongThangNhan.Rows(rows).Item("He_so_luong")) + IIf(tblLuongThangNhan.Rows(rows).Item("Phu_cap_chuc_vu_thang").ToString = "", 0, tblLuongThangNhan.Rows(rows).Item("Phu_cap_chuc_vu_thang")) + IIf(tblLuongThangNhan.Rows(rows).Item("Phu_cap_trach_nhiem_thang").ToString = "", 0, tblLuongThangNhan.Rows(rows).Item("Phu_cap_trach_nhiem_thang")) + IIf(tblLuongThangNhan.Rows(rows).Item("He_so_chenh_lech_luong").ToString = "", 0, tblLuongThangNhan.Rows(rows).Item("He_so_chenh_lech_luong")) + IIf(tblLuongThangNhan.Rows(rows).Item("He_so_vuot_khung_thang").ToString = "", 0, tblLuongThangNhan.Rows(rows).Item("He_so_vuot_khung_thang")) + IIf(tblLuongThangNhan.Rows(rows).Item("He_so_tham_nien_nha_giao_thang").ToString = "", 0, tblLuongThangNhan.Rows(rows).Item("He_so_tham_nien_nha_giao_thang")) + IIf(tblLuongThangNhan.Rows(rows).Item("He_so_phu_cap_uu_dai_thang").ToString = "", 0, tblLuongThangNhan.Rows(rows).Item("He_so_phu_cap_uu_dai_thang")) + IIf(tblLuongThangNhan.Rows(rows).Item("Tong_he_so_phu_cap_khac_thang").ToString = "", 0, tblLuongThangNhan.Rows(rows).Item("Tong_he_so_phu_cap_khac_thang"))), 3)
            tblLuongThangNhan.Rows(rows).Item("Tong_he_so_thang") = TongHeSoThang

            TongLuongThang = 0
            ' Only the salary-type coefficients are prorated by days worked. The allowance amounts
            ' above are paid in full regardless of days.
            TongLuongThang = Math.Round((IIf(tblLuongThangNhan.Rows(rows).Item("He_so_luong").ToString = "", 0, tblLuongThangNhan.Rows(rows).Item("He_so_luong")) + IIf(tblLuongThangNhan.Rows(rows).Item("He_so_chenh_lech_luong").ToString = "", 0, tblLuongThangNhan.Rows(rows).Item("He_so_chenh_lech_luong")) + IIf(tblLuongThangNhan.Rows(rows).Item("He_so_vuot_khung_thang").ToString = "", 0, tblLuongThangNhan.Rows(rows).Item("He_so_vuot_khung_thang"))), 2)
            ' Example: 3.0 × 2,000,000 × 11 / 22 × 100 / 100 = 3,000,000. An empty
            ' So_ngay_cong_thang becomes divisor 1, and an empty Phan_tram_huong_luong makes the
            ' whole salary 0.
            tblLuongThangNhan.Rows(rows).Item("Tong_luong_thang") = Math.Round(((TongLuongThang * Luong_co_so) * IIf(tblLuongThangNhan.Rows(rows).Item("So_ngay_cong_thuc_te").ToString = "", 0, tblLuongThangNhan.Rows(rows).Item("So_ngay_cong_thuc_te")) / IIf(tblLuongThangNhan.Rows(rows).Item("So_ngay_cong_thang").ToString = "", 1, tblLuongThangNhan.Rows(rows).Item("So_ngay_cong_thang"))) * (IIf(tblLuongThangNhan.Rows(rows).Item("Phan_tram_huong_luong").ToString = "", 0, tblLuongThangNhan.Rows(rows).Item("Phan_tram_huong_luong")) / 100), 0)
            Dim TongLuongKhongThuong As Double = 0
            ' The deduction base includes the seniority coefficient but leaves out the
            ' responsibility, preferential and other allowances.
            TongLuongKhongThuong = Math.Round((IIf(tblLuongThangNhan.Rows(rows).Item("He_so_luong").ToString = "", 0, tblLuongThangNhan.Rows(rows).Item("He_so_luong")) + IIf(tblLuongThangNhan.Rows(rows).Item("Phu_cap_chuc_vu_thang").ToString = "", 0, tblLuongThangNhan.Rows(rows).Item("Phu_cap_chuc_vu_thang")) + IIf(tblLuongThangNhan.Rows(rows).Item("He_so_chenh_lech_luong").ToString = "", 0, tblLuongThangNhan.Rows(rows).Item("He_so_chenh_lech_luong")) + IIf(tblLuongThangNhan.Rows(rows).Item("He_so_vuot_khung_thang").ToString = "", 0, tblLuongThangNhan.Rows(rows).Item("He_so_vuot_khung_thang")) + IIf(tblLuongThangNhan.Rows(rows).Item("He_so_tham_nien_nha_giao_thang").ToString = "", 0, tblLuongThangNhan.Rows(rows).Item("He_so_tham_nien_nha_giao_thang"))), 3)
            ' Deductions use the full coefficient times the base and are not prorated by days
            ' worked. Example: 3.4 × 2,000,000 = 6,800,000, and 8% of that is 544,000.
            tblLuongThangNhan.Rows(rows).Item("Bhxh_thang") = Math.Round((TongLuongKhongThuong * Luong_co_so) * 0.08, 0)
            ' Same base: 1.5% of 6,800,000 gives 102,000.
            tblLuongThangNhan.Rows(rows).Item("Bhyt_thang") = Math.Round((TongLuongKhongThuong * Luong_co_so) * 0.015, 0)
            tblLuongThangNhan.Rows(rows).Item("Bhtn_thang") = Math.Round((TongLuongKhongThuong * Luong_co_so) * 0.01, 0)
            tblLuongThangNhan.Rows(rows).Item("Phi_cong_doan_thang") = Math.Round((TongLuongKhongThuong * Luong_co_so) * 0.01, 0)
            ' The four terms are recomputed with the same rounding, so the total equals the sum of
            ' the four stored columns. In the example that is 544,000 + 102,000 + 68,000 + 68,000
            ' = 782,000.
            tblLuongThangNhan.Rows(rows).Item("Tong_khoan_khau_tru_thang") = Math.Round((TongLuongKhongThuong * Luong_co_so) * 0.08, 0) + Math.Round((TongLuongKhongThuong * Luong_co_so) * 0.015, 0) + Math.Round((TongLuongKhongThuong * Luong_co_so) * 0.01, 0) + Math.Round((TongLuongKhongThuong * Luong_co_so) * 0.01, 0)

            ' Net pay adds the prorated salary and the four allowance amounts, then subtracts
            ' deductions. Tong_he_so_phu_cap_khac_thang is never turned into an amount, so other
            ' allowances do not reach this figure.
            tblLuongThangNhan.Rows(rows).Item("Tong_luong_thuc_linh_thang") = IIf(tblLuongThangNhan.Rows(rows).Item("Tong_luong_thang").ToString = "", 0, tblLuongThangNhan.Rows(rows).Item("Tong_luong_thang")) + IIf(tblLuongThangNhan.Rows(rows).Item("Thanh_tien_phu_cap_chuc_vu_thang").ToString = "", 0, tblLuongThangNhan.Rows(rows).Item("Thanh_tien_phu_cap_chuc_vu_thang")) + IIf(tblLuongThangNhan.Rows(rows).Item("Thanh_tien_phu_cap_trach_nhiem_thang").ToString = "", 0, tblLuongThangNhan.Rows(rows).Item("Thanh_tien_phu_cap_trach_nhiem_thang")) + IIf(tblLuongThangNhan.Rows(rows).Item("Thanh_tien_phu_cap_uu_dai_thang").ToString = "", 0, tblLuongThangNhan.Rows(rows).Item("Thanh_tien_phu_cap_uu_dai_thang")) + IIf(tblLuongThangNhan.Rows(rows).Item("Thanh_tien_phu_cap_tham_nien_thang").ToString = "", 0, tblLuongThangNhan.Rows(rows).Item("Thanh_tien_phu_cap_tham_nien_thang")) - IIf(tblLuongThangNhan.Rows(rows).Item("Tong_khoan_khau_tru_thang").ToString = "", 0, tblLuongThangNhan.Rows(rows).Item("Tong_khoan_khau_tru_thang"))

        Next
        ' After this every row reports RowState Unchanged, so code that saves by row state will
        ' see no pending edits from this calculation.
        tblLuongThangNhan.AcceptChanges()
        Return tblLuongThangNhan
    End Function
End Class
