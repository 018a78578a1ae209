' Builds the grid of staff at or past retirement age for the user's department access list. It
' loads the staff list and each staff member's insurance month total, adds computed columns, and
' fills each row with age, the date the retirement age is reached, the expected retirement date
' and the insurance years-and-months text, matching insurance rows through a filtered view. It
' then drops rows whose retirement-age date plus 30 days lies after today, sorts by expected
' retirement date and binds the view, and shows any error in a message box.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity
Imports System.Data
Public Class BangDieuKhien2_3


#Region "Dashboard's program"

#Region "Load danh sách sắp về hưu - Dashboard3"
    Sub Load_dulieu_SapVeHuu()
        Try
            SetUpDataGridView(grdViewDanhSachCanBo)

            Dim objXNH_BLL As New XetNghiHuu_BLL
            Dim dtDanhSachCanBo As New DataTable
            Dim objTDBHXH As New DataTable

            dtDanhSachCanBo = objXNH_BLL.LietKe_DanhSachCanBo_XetNghiHuu_Load_List(gobjUser.ID_phong_ban_access_list)

            objTDBHXH = objXNH_BLL.TongHopThoiGianDongBaoHiem_Load_List(gobjUser.ID_phong_ban_access_list)

            Dim dvTongHopThoiGianDongBaoHiem As DataView = objTDBHXH.DefaultView

            ' Each computed column is added only when the loaded table lacks it, so a query that
            ' already returns the column keeps its own.
            If dtDanhSachCanBo.Columns.Contains("Tuoi_xet_nghi_huu") = False Then
                dtDanhSachCanBo.Columns.Add("Tuoi_xet_nghi_huu", GetType(Integer))
            End If

            If dtDanhSachCanBo.Columns.Contains("So_nam_dong_BHXH") = False Then
                dtDanhSachCanBo.Columns.Add("So_nam_dong_BHXH", GetType(String))
            End If

            If dtDanhSachCanBo.Columns.Contains("Tong_so_thang_dong_BHXH") = False Then
                dtDanhSachCanBo.Columns.Add("Tong_so_thang_dong_BHXH", GetType(Integer))
            End If

            If dtDanhSachCanBo.Columns.Contains("Ngay_den_tuoi_nghi_huu") = False Then
                dtDanhSachCanBo.Columns.Add("Ngay_den_tuoi_nghi_huu", GetType(Date))
            End If

            If dtDanhSachCanBo.Columns.Contains("Ngay_nghi_huu_du_kien") = False Then
                dtDanhSachCanBo.Columns.Add("Ngay_nghi_huu_du_kien", GetType(Date))
            End If

            Dim tuoinamnam As Integer = 60
            Dim tuoinamnu As Integer = 55

            Dim songaybaohiem As Integer = 0
            Dim songamdongbaohiem As Integer = 0
            Dim songamdongbaohiemxx As Integer = 0
            Dim sonambaohiemdisplay As String = ""

            For i As Integer = 0 To dtDanhSachCanBo.Rows.Count - 1
                If dtDanhSachCanBo.Rows(i).Item("Ngay_sinh") IsNot Nothing AndAlso IsDate(dtDanhSachCanBo.Rows(i).Item("Ngay_sinh").ToString) Then
                    Dim ngaysinh As Date = dtDanhSachCanBo.Rows(i).Item("Ngay_sinh")
                    ' Age is the plain difference in years and ignores whether the birthday has
                    ' passed: someone born in December 1965 reads 60 throughout 2025.
                    Dim tuoihu As Integer = Date.Now.Year - ngaysinh.Year
                    Dim ngaynghihuudukien As Date

                    ' An ID_gioi_tinh of 0 uses 60 years, and any other value uses 55.
                    If dtDanhSachCanBo.Rows(i).Item("ID_gioi_tinh") = 0 Then
                        'Nam
                        ngaynghihuudukien = ngaysinh.AddYears(tuoinamnam)
                    Else
                        'Nu
                        ngaynghihuudukien = ngaysinh.AddYears(tuoinamnu)
                    End If

                    dtDanhSachCanBo.Rows(i).Item("Tuoi_xet_nghi_huu") = tuoihu
                    dtDanhSachCanBo.Rows(i).Item("Ngay_den_tuoi_nghi_huu") = ngaynghihuudukien

                    ' Expected retirement is the first day of the following month, so December
                    ' rolls into the next year: 15 December 2025 gives 1 January 2026, and 15
                    ' March gives 1 April.
                    If ngaynghihuudukien.Month = 12 Then
                        dtDanhSachCanBo.Rows(i).Item("Ngay_nghi_huu_du_kien") = New Date(ngaynghihuudukien.Year + 1, 1, 1)
                    Else
                        dtDanhSachCanBo.Rows(i).Item("Ngay_nghi_huu_du_kien") = New Date(ngaynghihuudukien.Year, ngaynghihuudukien.Month + 1, 1)
                    End If
                End If

                ' One view is reused with its filter reset for each row, which finds that staff
                ' member's insurance total without a separate lookup.
                dvTongHopThoiGianDongBaoHiem.RowFilter = "ID_can_bo = " & dtDanhSachCanBo.Rows(i).Item("ID_can_bo")

                If dvTongHopThoiGianDongBaoHiem.Count > 0 Then
                    ' An empty total counts as 0 months.
                    songaybaohiem = IIf(dvTongHopThoiGianDongBaoHiem.Item(0).Item("Tong_so_thang_dong_bao_hiem").ToString = "", 0, dvTongHopThoiGianDongBaoHiem.Item(0).Item("Tong_so_thang_dong_bao_hiem"))
                    dtDanhSachCanBo.Rows(i).Item("Tong_so_thang_dong_BHXH") = songaybaohiem

                    ' Integer division splits the months into years and a remainder: 137 gives 11
                    ' and 5, shown as "11 năm 5 tháng", while 120 shows "10 năm".
                    songamdongbaohiem = songaybaohiem \ 12
                    songamdongbaohiemxx = songaybaohiem - (songamdongbaohiem * 12)

                    If songamdongbaohiemxx = 0 Then
                        sonambaohiemdisplay = songamdongbaohiem.ToString & " năm"
                    Else
                        sonambaohiemdisplay = songamdongbaohiem.ToString & " năm " & songamdongbaohiemxx & " tháng"
                    End If

                    dtDanhSachCanBo.Rows(i).Item("So_nam_dong_BHXH") = sonambaohiemdisplay
                Else
                    ' Without an insurance row the total is 0 and the years text stays unset.
                    dtDanhSachCanBo.Rows(i).Item("Tong_so_thang_dong_BHXH") = 0
                End If
            Next

            dtDanhSachCanBo.AcceptChanges()

            ' The loop walks backward so deletions skip no rows. Rows without a computed
            ' retirement-age date, such as those lacking a valid birth date, are never removed.
            For i As Integer = dtDanhSachCanBo.Rows.Count - 1 To 0 Step -1
                If dtDanhSachCanBo.Rows(i).Item("Ngay_den_tuoi_nghi_huu") IsNot Nothing AndAlso IsDate(dtDanhSachCanBo.Rows(i).Item("Ngay_den_tuoi_nghi_huu").ToString) Then
                    ' E.g. an age reached on 1 January gives 31 January: on 15 January the row is
                    ' removed, and from 31 January on it stays.
                    Dim ngaynghihuu As Date = CDate(dtDanhSachCanBo.Rows(i).Item("Ngay_den_tuoi_nghi_huu").ToString).AddDays(30)
                    If ngaynghihuu > Date.Now.Date Then
                        dtDanhSachCanBo.Rows(i).Delete()
                    End If
                End If
            Next

            dtDanhSachCanBo.AcceptChanges()

            dtDanhSachCanBo.DefaultView.Sort = "Ngay_nghi_huu_du_kien"
            grdViewDanhSachCanBo.DataSource = dtDanhSachCanBo.DefaultView

            GroupBox1.Focus()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

#End Region
End Class
