' Builds report data for the graduation review form and opens reports for transcript confirmations
' and graduation lists. The print handlers read rows from the form's grids, load or reshape score
' data, and pass a DataView plus title strings to frmReportView.ShowDialog under a report name.
' Bang_diem and Bang_diem_TN each take a transcript table and return a new table shaped for one
' report layout. The two list printers add statistic columns to the grid's own table and remove
' them after the modal dialog closes, so those columns exist only while the report is shown.
Imports GarviLin.MarkCore.BLL
Imports GarviLin.MarkCore.Business
Partial Public Class frmXetTotNghiep
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For each student ticked in the Chon column, loads that student's graduation transcript and
    ''' opens the GiayXacNhanBangDiem10 report, one modal dialog after another. The Id_he comes from
    ''' HeKhoaKhoaLop1 when gNganh_xet_tot_nghiep is 1 and from HeKhoaKhoaNganh21 otherwise. The
    ''' same flag also picks the transcript loader inside the loop. chkPrint.Checked is passed
    ''' through to the report viewer.
    ''' </summary>
    Private Sub cmbPrintGiayXacNhanBangDiem10_Click(sender As Object, e As EventArgs) Handles cmbPrintGiayXacNhanBangDiem10.Click
        ' The grid's DataSource is taken to be a DataView; any other type makes this assignment
        ' fail at run time.
        Dim dtView As DataView = grdViewTotNghiepCapPhat.DataSource
        Dim Id_he As Integer
        If gNganh_xet_tot_nghiep = 1 Then
            Id_he = HeKhoaKhoaLop1.ID_he
        Else
            Id_he = HeKhoaKhoaNganh21.ID_he
        End If
        If dtView.Count > 0 Then
            ' Focus moves to the year combo before any Chon value is read.
            cmbNam_hoc.Focus()
            For i As Integer = 0 To dtView.Count - 1
                Dim blnCheck As Boolean = False
                ' A DBNull Chon gives "" from ToString, so it is skipped here before CBool, which
                ' would throw on DBNull.
                If dtView(i)("Chon").ToString() <> "" AndAlso CBool(dtView(i)("Chon")) = True Then
                    blnCheck = True
                End If
                If blnCheck Then

                    ' ID_sv and ID_dt go through their string form into CInt, so an empty value
                    ' throws; this handler has no Try, so the exception leaves the event.
                    Dim DiemSV As New DiemSinhVien(Id_he, CInt(dtView(i)("ID_sv").ToString()), CInt(dtView(i)("ID_dt").ToString()))
                    Dim dtView1 As DataView
                    If gNganh_xet_tot_nghiep = 1 Then
                        dtView1 = DiemSV.Load_BangDiemSinhVienTotNghiep()
                    Else
                        dtView1 = DiemSV.Load_BangDiemSinhVienTotNghiepNganh2()
                    End If
                    Dim frmRp As New frmReportView
                    Dim Ten_nganh = ""
                    Dim Ma_sv As String = dtView(i)("Ma_sv")
                    ' Mid is 1-based. For a Ma_sv such as "AB7012" the third character is "7" and
                    ' the heading gets the address-based wording. Any other character, or a code
                    ' shorter than three characters (Mid then returns ""), gives the plain
                    ' wording.
                    If Mid(Ma_sv, 3, 1) = "7" Then
                        Ten_nganh = "CỬ NHÂN KHOA HỌC HỆ CHÍNH QUY - ĐÀO TẠO THEO ĐỊA CHỈ"
                    Else
                        Ten_nganh = "CỬ NHÂN KHOA HỌC HỆ CHÍNH QUY"
                    End If
                    frmRp.ShowDialog("GiayXacNhanBangDiem10", dtView1, Ten_nganh, "", "", "", chkPrint.Checked)

                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Lays a transcript out as two side-by-side halves. The first ceil(n/2) subjects fill the left
    ''' columns, and the remaining subjects fill the suffixed right columns (STT1, Ten_mon1, TBCMH3,
    ''' TBCMH4, Diem_chu1) of the same rows. The result therefore has ceil(n/2) rows. On any
    ''' exception it shows the message and the function returns Nothing.
    ''' </summary>
    Public Function Bang_diem(ByVal dtBangDiem_main As DataTable) As DataTable
        Try
            Dim dtRpSource As New DataTable
            dtRpSource.Columns.Add("ID_mon", GetType(Integer))
            dtRpSource.Columns.Add("Ky_hieu", GetType(String))
            dtRpSource.Columns.Add("Ten_mon", GetType(String))
            dtRpSource.Columns.Add("So_tin_chi", GetType(Integer))
            dtRpSource.Columns.Add("STT")
            dtRpSource.Columns.Add("TBCMH1", GetType(String))
            dtRpSource.Columns.Add("TBCMH2", GetType(String))
            dtRpSource.Columns.Add("Diem_chu", GetType(String))
            dtRpSource.Columns.Add("Nam_hoc", GetType(String))


            dtRpSource.Columns.Add("STT1")
            dtRpSource.Columns.Add("Ten_mon1")
            dtRpSource.Columns.Add("So_tin_chi1")
            dtRpSource.Columns.Add("Diem_thi1")
            dtRpSource.Columns.Add("TBCMH3")
            dtRpSource.Columns.Add("TBCMH4")
            dtRpSource.Columns.Add("Diem_chu1", GetType(String))

            dtRpSource.Columns.Add("TBCHT_TK")
            dtRpSource.Columns.Add("TBCHT_Tot_nghiep")
            dtRpSource.Columns.Add("TBCHT_ThiTN")
            dtRpSource.Columns.Add("TBCHT_Nam1")
            dtRpSource.Columns.Add("TBCHT_Nam2")
            dtRpSource.Columns.Add("TBCHT_Nam3")
            dtRpSource.Columns.Add("TBCHT_Nam4")
            dtRpSource.Columns.Add("TBCHT_TN")
            dtRpSource.Columns.Add("Xep_loai_tot_nghiep")

            dtRpSource.Columns.Add("Ma_sv")
            dtRpSource.Columns.Add("Ho_ten")
            dtRpSource.Columns.Add("Ngay_sinh", GetType(DateTime))
            dtRpSource.Columns.Add("Gioi_tinh")
            dtRpSource.Columns.Add("Ten_tinh")
            dtRpSource.Columns.Add("Ten_lop")
            dtRpSource.Columns.Add("Khoa_hoc")
            dtRpSource.Columns.Add("Ten_he")
            dtRpSource.Columns.Add("Ten_nganh")
            dtRpSource.Columns.Add("Nien_khoa")
            dtRpSource.Columns.Add("Chuyen_nganh")

            ' Rows are read from a copy, so nothing is written back to the caller's table.
            dtBangDiem_main = dtBangDiem_main.Copy()

            Dim dtView = dtBangDiem_main.DefaultView
            Dim Count As Integer = dtView.Count

            'Chạy nữa danh sách 1
            Dim Bien As Integer
            ' Bien is the size of the left half, n rounded up. 7 subjects give 4 and 8 give 4. 0
            ' gives 0, so the loop does not run and an empty table is returned.
            If Count Mod 2 = 1 Then
                Bien = (Count \ 2) + 1
            Else
                Bien = Count \ 2
            End If

            For i As Integer = 0 To Bien - 1
                Dim nRow = dtRpSource.NewRow
                nRow("STT") = i + 1
                nRow("ID_mon") = dtView(i)("ID_mon")
                nRow("Ky_hieu") = dtView(i)("Ky_hieu")
                nRow("Ten_mon") = dtView(i)("Ten_mon")
                nRow("So_tin_chi") = dtView(i)("So_hoc_trinh")
                nRow("TBCMH1") = dtView(i)("TBCHP_lan1")
                nRow("TBCMH2") = dtView(i)("TBCHP")
                nRow("Diem_chu") = dtView(i)("Diem_chu")
                ' "/" is floating division, so the bound is n/2 - 1 without rounding. With n = 7
                ' it is 2.5: rows 0-2 take right-hand subjects 4-6 and row 3 has an empty right
                ' side. With n = 8 it is 3, so rows 0-3 take subjects 4-7. With n = 1 it is -0.5,
                ' so no right side is filled.
                If i <= ((dtView.Count / 2) + 1) - 2 Then
                    nRow("STT1") = i + Bien + 1
                    nRow("Ten_mon1") = dtView(i + Bien)("Ten_mon")
                    nRow("So_tin_chi1") = dtView(i + Bien)("So_hoc_trinh")
                    nRow("TBCMH3") = dtView(i + Bien)("TBCHP_lan1")
                    nRow("TBCMH4") = dtView(i + Bien)("TBCHP")
                    nRow("Diem_chu1") = dtView(i + Bien)("Diem_chu")
                End If
                ' Summary and student fields are copied from the left-hand subject's row onto
                ' every output row, so each row carries the same header data whenever the source
                ' repeats it per subject.
                nRow("TBCHT_TK") = dtView(i)("TBCHT")
                nRow("TBCHT_Tot_nghiep") = dtView(i)("TBCHT_tot_nghiep")
                nRow("Xep_loai_tot_nghiep") = dtView(i)("Xep_loai_tot_nghiep")
                nRow("Ma_sv") = dtView(i)("Ma_sv")
                nRow("Ho_ten") = dtView(i)("Ho_ten")
                nRow("Ngay_sinh") = dtView(i)("Ngay_sinh")
                nRow("Gioi_tinh") = dtView(i)("Gioi_tinh")
                nRow("Ten_tinh") = dtView(i)("Ten_tinh")
                nRow("Ten_lop") = dtView(i)("Ten_lop")
                nRow("Khoa_hoc") = dtView(i)("Khoa_hoc")
                nRow("Ten_he") = dtView(i)("Ten_he")
                nRow("Ten_nganh") = dtView(i)("Ten_nganh")
                nRow("Nien_khoa") = dtView(i)("Nien_khoa")
                nRow("Chuyen_nganh") = dtView(i)("Chuyen_nganh")

                nRow("Nam_hoc") = dtView(i)("Nam_hoc")
                dtRpSource.Rows.Add(nRow)
            Next

            Return dtRpSource
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function

    ''' <summary>
    ''' Builds a single-column transcript with one output row per subject, in the copy's view order,
    ''' numbered from 1. Like Bang_diem, it shows the error message and returns Nothing on any
    ''' exception.
    ''' </summary>
    Public Function Bang_diem_TN(ByVal dtBangDiem_main As DataTable) As DataTable
        Try
            Dim dtRpSource As New DataTable
            dtRpSource.Columns.Add("STT")
            dtRpSource.Columns.Add("Ten_mon")
            dtRpSource.Columns.Add("So_tin_chi")
            dtRpSource.Columns.Add("TBCMH")
            dtRpSource.Columns.Add("Diem_chu", GetType(String))
            dtBangDiem_main = dtBangDiem_main.Copy()
            Dim dtView = dtBangDiem_main.DefaultView

            For i As Integer = 0 To dtView.Count - 1
                Dim nRow = dtRpSource.NewRow
                nRow("STT") = i + 1
                nRow("Ten_mon") = dtView(i)("Ten_mon")
                nRow("So_tin_chi") = dtView(i)("So_hoc_trinh")
                ' TBCHP_Max is used when it has a value. A DBNull or empty value falls back to
                ' TBCHP_lan1.
                If dtView(i)("TBCHP_Max").ToString() = "" Then
                    nRow("TBCMH") = dtView(i)("TBCHP_lan1")
                Else
                    nRow("TBCMH") = dtView(i)("TBCHP_Max")
                End If

                nRow("Diem_chu") = dtView(i)("Diem_chu")
                dtRpSource.Rows.Add(nRow)
            Next

            Return dtRpSource
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
    ''' <summary>
    ''' Prints the DanhSachTotNghiep25 graduation list from the graduation grid's table. It adds a
    ''' count and a percentage for each classification, placed on the table's last row. An empty
    ''' table returns before any report is built.
    ''' </summary>
    Private Sub cmdPrintDSDiemTN_Mau2543_CALSALIN()
        Try
            ' DataSource is late-bound here; .Table is the grid's own table, so the columns added
            ' below are visible on it until they are removed.
            Dim dtPrint As DataTable = grdViewTotNghiep.DataSource.Table
            If dtPrint.Rows.Count = 0 Then Exit Sub
            ' The round number is the combo's zero-based index plus one, so index 0 prints round
            ' 1.
            Dim Tieu_de As String = "DANH SÁCH SINH VIÊN ĐỦ ĐIỀU KIỆN TỐT NGHIỆP ĐỢT " & (cmbLan_thu.SelectedIndex + 1).ToString & " NĂM HỌC " & cmbNam_hoc.Text
            Dim Tieu_de1 As String = HeKhoaKhoaLop1.Tieu_de.ToUpper
            Dim Ky_thi As String = "Kỳ thi ngày ..... tháng ...... năm ......."
            Dim Ngay_QD, Thang_QD, Nam_QD, Qua_QD As String
            Ngay_QD = "" : Thang_QD = "" : Nam_QD = "" : Qua_QD = ""
            ' The decision number and date come from the first row only. With no date, the day,
            ' month and year stay blank while the rest of the sentence is still built.
            If dtPrint.Rows(0)("Ngay_quyet_dinh").ToString() <> "" Then
                Ngay_QD = CDate(dtPrint.Rows(0)("Ngay_quyet_dinh")).Day
                Thang_QD = CDate(dtPrint.Rows(0)("Ngay_quyet_dinh")).Month
                Nam_QD = CDate(dtPrint.Rows(0)("Ngay_quyet_dinh")).Year
            End If

            Qua_QD = "(" & "Kèm theo Quyết định số: " & dtPrint.Rows(0)("So_quyet_dinh").ToString & " ngày " & Ngay_QD & " tháng " & Thang_QD & " năm " & Nam_QD & " của Hiệu trưởng " & Ten_truong & ") "
            Dim frmRp As New frmReportView
            Dim Xs As Integer = 0, Gioi As Integer = 0, Kha As Integer = 0, TBK As Integer = 0, TB As Integer = 0
            Dim PTXs As Double = 0, PTGioi As Double = 0, PTKha As Double = 0, PTTBK As Double = 0, PTTB As Double = 0
            If dtPrint.Rows.Count > 0 Then
                ' ToTable takes a snapshot of the rows visible through the default view, and the
                ' counts and the percentage base come from that snapshot. The RowFilter changes
                ' below act on the snapshot's own view and leave dtPrint's view alone.
                Dim dtTemp As DataTable = dtPrint.DefaultView.ToTable()

                ' Each class matches either its code in Ma_xep_loai or its label in
                ' Xep_loai_tot_nghiep; the Khá filter accepts two codes. A row that matches
                ' several filters is counted in each of them.
                dtTemp.DefaultView.RowFilter = "Ma_xep_loai='XS' OR Xep_loai_tot_nghiep='Xuất sắc'"
                If dtTemp.DefaultView.Count > 0 Then
                    Xs = dtTemp.DefaultView.Count
                    ' The percentage is taken over all snapshot rows: 6 matches among 40 rows give
                    ' 15. A class with no match keeps 0 for both values.
                    PTXs = (CDbl(dtTemp.DefaultView.Count) / dtTemp.Rows.Count) * 100
                End If

                dtTemp.DefaultView.RowFilter = "Ma_xep_loai='GI' OR Xep_loai_tot_nghiep='Giỏi'"
                If dtTemp.DefaultView.Count > 0 Then
                    Gioi = dtTemp.DefaultView.Count
                    PTGioi = (CDbl(dtTemp.DefaultView.Count) / dtTemp.Rows.Count) * 100
                End If


                dtTemp.DefaultView.RowFilter = "Ma_xep_loai='K' OR Ma_xep_loai='KH' OR Xep_loai_tot_nghiep='Khá'"
                If dtTemp.DefaultView.Count > 0 Then
                    Kha = dtTemp.DefaultView.Count
                    PTKha = (CDbl(dtTemp.DefaultView.Count) / dtTemp.Rows.Count) * 100
                End If


                dtTemp.DefaultView.RowFilter = "Ma_xep_loai='TBK' OR Xep_loai_tot_nghiep='TB khá'"
                If dtTemp.DefaultView.Count > 0 Then
                    TBK = dtTemp.DefaultView.Count
                    PTTBK = (CDbl(dtTemp.DefaultView.Count) / dtTemp.Rows.Count) * 100
                End If

                dtTemp.DefaultView.RowFilter = "Ma_xep_loai='TB' OR Xep_loai_tot_nghiep='Trung bình'"
                If dtTemp.DefaultView.Count > 0 Then
                    TB = dtTemp.DefaultView.Count
                    PTTB = (CDbl(dtTemp.DefaultView.Count) / dtTemp.Rows.Count) * 100
                End If
            End If

            ' These columns are added without a type, so they are string columns; the counts and
            ' rounded percentages are stored as text.
            dtPrint.Columns.Add("Xs")
            dtPrint.Columns.Add("PTXs")

            dtPrint.Columns.Add("Gioi")
            dtPrint.Columns.Add("PTGioi")
            dtPrint.Columns.Add("Kha")
            dtPrint.Columns.Add("PTKha")
            dtPrint.Columns.Add("TBK")
            dtPrint.Columns.Add("PTTBK")
            dtPrint.Columns.Add("TB")
            dtPrint.Columns.Add("PTTB")


            ' Only the last row gets the statistics, and every other row leaves these columns as
            ' DBNull. Math.Round to 2 digits turns 33.3333 into 33.33.
            dtPrint.Rows(dtPrint.Rows.Count - 1)("Xs") = Xs
            dtPrint.Rows(dtPrint.Rows.Count - 1)("PTXs") = Math.Round(PTXs, 2)
            dtPrint.Rows(dtPrint.Rows.Count - 1)("Gioi") = Gioi
            dtPrint.Rows(dtPrint.Rows.Count - 1)("PTGioi") = Math.Round(PTGioi, 2)
            dtPrint.Rows(dtPrint.Rows.Count - 1)("Kha") = Kha
            dtPrint.Rows(dtPrint.Rows.Count - 1)("PTKha") = Math.Round(PTKha, 2)
            dtPrint.Rows(dtPrint.Rows.Count - 1)("TBK") = TBK
            dtPrint.Rows(dtPrint.Rows.Count - 1)("PTTBK") = Math.Round(PTTBK, 2)
            dtPrint.Rows(dtPrint.Rows.Count - 1)("TB") = TB
            dtPrint.Rows(dtPrint.Rows.Count - 1)("PTTB") = Math.Round(PTTB, 2)

            Dim DataView As DataView = dtPrint.DefaultView
            ' Rows are ordered by Ma_sv, then Ten, then Ho. The sort stays on the table's
            ' DefaultView after the dialog closes.
            DataView.Sort = "Ma_sv ASC, Ten ASC, Ho ASC"

            frmRp.ShowDialog("DanhSachTotNghiep25", DataView, Tieu_de, Tieu_de1, Ky_thi, Qua_QD, False)
            ' ShowDialog is modal, so the columns are removed only after the report closes.
            ' Removing them restores the table's schema, so the next print can add them again,
            ' since Columns.Add throws on an existing name.
            dtPrint.Columns.Remove("Xs")
            dtPrint.Columns.Remove("PTXs")

            dtPrint.Columns.Remove("Gioi")
            dtPrint.Columns.Remove("PTGioi")
            dtPrint.Columns.Remove("Kha")
            dtPrint.Columns.Remove("PTKha")
            dtPrint.Columns.Remove("TBK")
            dtPrint.Columns.Remove("PTTBK")
            dtPrint.Columns.Remove("TB")
            dtPrint.Columns.Remove("PTTB")
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same steps as cmdPrintDSDiemTN_Mau2543_CALSALIN but opens the DanhSachTotNghiep40
    ''' report. A change to the statistics, filters or added columns in one of these methods has to
    ''' be repeated in the other for the two lists to agree.
    ''' </summary>
    Private Sub cmdPrintDSDiemTN_Mau_40_CalsaLin()
        Try
            Dim dtPrint As DataTable = grdViewTotNghiep.DataSource.Table
            If dtPrint.Rows.Count = 0 Then Exit Sub
            Dim Tieu_de As String = "DANH SÁCH SINH VIÊN ĐỦ ĐIỀU KIỆN TỐT NGHIỆP ĐỢT " & (cmbLan_thu.SelectedIndex + 1).ToString & " NĂM HỌC " & cmbNam_hoc.Text
            Dim Tieu_de1 As String = HeKhoaKhoaLop1.Tieu_de.ToUpper
            Dim Ky_thi As String = "Kỳ thi ngày ..... tháng ...... năm ......."
            Dim Ngay_QD, Thang_QD, Nam_QD, Qua_QD As String
            Ngay_QD = "" : Thang_QD = "" : Nam_QD = "" : Qua_QD = ""
            If dtPrint.Rows(0)("Ngay_quyet_dinh").ToString() <> "" Then
                Ngay_QD = CDate(dtPrint.Rows(0)("Ngay_quyet_dinh")).Day
                Thang_QD = CDate(dtPrint.Rows(0)("Ngay_quyet_dinh")).Month
                Nam_QD = CDate(dtPrint.Rows(0)("Ngay_quyet_dinh")).Year
            End If

            Qua_QD = "(" & "Kèm theo Quyết định số: " & dtPrint.Rows(0)("So_quyet_dinh").ToString & " ngày " & Ngay_QD & " tháng " & Thang_QD & " năm " & Nam_QD & " của Hiệu trưởng " & Ten_truong & ") "
            Dim frmRp As New frmReportView
            Dim Xs As Integer = 0, Gioi As Integer = 0, Kha As Integer = 0, TBK As Integer = 0, TB As Integer = 0
            Dim PTXs As Double = 0, PTGioi As Double = 0, PTKha As Double = 0, PTTBK As Double = 0, PTTB As Double = 0
            If dtPrint.Rows.Count > 0 Then
                ' The counts below are taken over this snapshot of the view, not over dtPrint.Rows
                ' directly.
                Dim dtTemp As DataTable = dtPrint.DefaultView.ToTable()

                dtTemp.DefaultView.RowFilter = "Ma_xep_loai='XS' OR Xep_loai_tot_nghiep='Xuất sắc'"
                If dtTemp.DefaultView.Count > 0 Then
                    Xs = dtTemp.DefaultView.Count
                    PTXs = (CDbl(dtTemp.DefaultView.Count) / dtTemp.Rows.Count) * 100
                End If

                dtTemp.DefaultView.RowFilter = "Ma_xep_loai='GI' OR Xep_loai_tot_nghiep='Giỏi'"
                If dtTemp.DefaultView.Count > 0 Then
                    Gioi = dtTemp.DefaultView.Count
                    PTGioi = (CDbl(dtTemp.DefaultView.Count) / dtTemp.Rows.Count) * 100
                End If

                dtTemp.DefaultView.RowFilter = "Ma_xep_loai='K' OR Ma_xep_loai='KH' OR Xep_loai_tot_nghiep='Khá'"
                If dtTemp.DefaultView.Count > 0 Then
                    Kha = dtTemp.DefaultView.Count
                    PTKha = (CDbl(dtTemp.DefaultView.Count) / dtTemp.Rows.Count) * 100
                End If

                dtTemp.DefaultView.RowFilter = "Ma_xep_loai='TBK' OR Xep_loai_tot_nghiep='TB khá'"
                If dtTemp.DefaultView.Count > 0 Then
                    TBK = dtTemp.DefaultView.Count
                    PTTBK = (CDbl(dtTemp.DefaultView.Count) / dtTemp.Rows.Count) * 100
                End If

                dtTemp.DefaultView.RowFilter = "Ma_xep_loai='TB' OR Xep_loai_tot_nghiep='Trung bình'"
                If dtTemp.DefaultView.Count > 0 Then
                    TB = dtTemp.DefaultView.Count
                    PTTB = (CDbl(dtTemp.DefaultView.Count) / dtTemp.Rows.Count) * 100
                End If
            End If
            dtPrint.Columns.Add("Xs")
            dtPrint.Columns.Add("PTXs")

            dtPrint.Columns.Add("Gioi")
            dtPrint.Columns.Add("PTGioi")
            dtPrint.Columns.Add("Kha")
            dtPrint.Columns.Add("PTKha")
            dtPrint.Columns.Add("TBK")
            dtPrint.Columns.Add("PTTBK")
            dtPrint.Columns.Add("TB")
            dtPrint.Columns.Add("PTTB")


            ' As in the Mau2543 printer, the statistics go only on the last row of dtPrint, and
            ' the other rows hold DBNull in these columns.
            dtPrint.Rows(dtPrint.Rows.Count - 1)("Xs") = Xs
            dtPrint.Rows(dtPrint.Rows.Count - 1)("PTXs") = Math.Round(PTXs, 2)
            dtPrint.Rows(dtPrint.Rows.Count - 1)("Gioi") = Gioi
            dtPrint.Rows(dtPrint.Rows.Count - 1)("PTGioi") = Math.Round(PTGioi, 2)
            dtPrint.Rows(dtPrint.Rows.Count - 1)("Kha") = Kha
            dtPrint.Rows(dtPrint.Rows.Count - 1)("PTKha") = Math.Round(PTKha, 2)
            dtPrint.Rows(dtPrint.Rows.Count - 1)("TBK") = TBK
            dtPrint.Rows(dtPrint.Rows.Count - 1)("PTTBK") = Math.Round(PTTBK, 2)
            dtPrint.Rows(dtPrint.Rows.Count - 1)("TB") = TB
            dtPrint.Rows(dtPrint.Rows.Count - 1)("PTTB") = Math.Round(PTTB, 2)

            Dim DataView As DataView = dtPrint.DefaultView
            DataView.Sort = "Ma_sv ASC, Ten ASC, Ho ASC"
            ' The same title, subtitle, exam line and decision line are passed, with False as the
            ' last argument, unlike the transcript handler, which passes chkPrint.Checked.
            frmRp.ShowDialog("DanhSachTotNghiep40", DataView, Tieu_de, Tieu_de1, Ky_thi, Qua_QD, False)
            dtPrint.Columns.Remove("Xs")
            dtPrint.Columns.Remove("PTXs")

            dtPrint.Columns.Remove("Gioi")
            dtPrint.Columns.Remove("PTGioi")
            dtPrint.Columns.Remove("Kha")
            dtPrint.Columns.Remove("PTKha")
            dtPrint.Columns.Remove("TBK")
            dtPrint.Columns.Remove("PTTBK")
            dtPrint.Columns.Remove("TB")
            dtPrint.Columns.Remove("PTTB")
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
