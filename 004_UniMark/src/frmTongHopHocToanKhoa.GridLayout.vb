' Lays out a C1FlexGrid that shows a whole-course mark summary, one row per student.
' FormatFlexGrid sets up two fixed header rows and one fixed numbering column, hides every bound
' column, and then shows and captions only the columns chosen here: student details, one column
' per curriculum subject, and the final average, classification, debt and audit columns. Which
' columns appear depends on the form's check boxes, the unit-in-use values and the grading
' regulation. The method also updates the subject and student count labels, freezes the leading
' columns, and calls Set_Style once every column is configured.
Imports GarviLin.Entity
Imports GarviLin.Common
Imports GarviLin.Client
Imports GarviLin.Catalogue
Imports GarviLin.MarkCore.Business
Imports GarviLin.MarkCore.Entity
Partial Public Class frmTongHopHocToanKhoa
    Inherits System.Windows.Forms.Form

#Region "Phương Thức"
    ''' <summary>
    ''' Expects fg to be bound to data whose column names match the literal keys used below; looking
    ''' up a missing key through Cols.Item fails.
    ''' </summary>
    Private Sub FormatFlexGrid(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        fg.Cols.Fixed = 1
        ' Two fixed rows form a two-level header: row 0 holds the caption and row 1 the second
        ' header line, so student data starts at grid row 2.
        fg.Rows.Fixed = 2
        fg.Rows.DefaultSize = 20
        ' Row 0 is made taller when full subject names are shown, because they are longer than the
        ' subject codes used otherwise.
        If chkHien_thi_ten_mon.Checked = True Then
            fg.Rows(0).Height = 100
        Else
            fg.Rows(0).Height = 40
        End If
        fg.Cols(0).Width = 20
        Format_fix_region(fg)

        ' The row count and the merge setup come from fgTongHopToanKhoa's view, not from fg's own
        ' source, so the two are expected to hold the same data.
        Dim cView As DataView = fgTongHopToanKhoa.DataSource
        If Not cView Is Nothing AndAlso cView.Count > 0 Then
            Call Allow_merge(fg, cView.Table.Columns.Count)
        End If
        Dim i, k As Integer
        Dim j As Integer
        ' Late-bound: fg.DataSource must expose a Table property, as a DataView does.
        Dim dtData As DataTable = fg.DataSource.Table
        ' Every bound column is hidden first, so any column not explicitly shown below stays
        ' hidden.
        For i = 0 To dtData.Columns.Count - 1
            fg.Cols.Item(dtData.Columns.Item(i).ColumnName.ToString).Visible = False
        Next
        ' Both header rows get the same text, which lets a cell merge join them into one tall
        ' header cell.
        fg(0, 0) = My.Resources.STT
        fg(1, 0) = My.Resources.STT
        fg.Cols.Item(0).Width = 30
        fg.Cols.Item(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Cols.Item(0).AllowMerging = True
        ' Numbers the student rows from 1, offset by the two fixed header rows. For example, the
        ' third student sits at grid row 4 and is numbered 3.
        For j = 0 To cView.Count - 1
            fg(j + 2, 0) = j + 1
        Next
        'Tên chính trường
        fg.Cols.Item("Ma_sv").Visible = True
        fg(0, "Ma_sv") = My.Resources.Ma_sv
        fg(1, "Ma_sv") = My.Resources.Ma_sv
        fg.Cols.Item("Ma_sv").Width = 100
        fg.Cols.Item("Ma_sv").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        'Họ tên
        fg.Cols.Item("Ho_ten").Visible = True
        fg(0, "Ho_ten") = "Họ và tên"
        fg(1, "Ho_ten") = "Họ và tên"
        fg.Cols.Item("Ho_ten").Width = 160
        ' Ngày sinh
        fg.Cols.Item("Ngay_sinh").Visible = True
        fg(0, "Ngay_sinh") = My.Resources.Ngay_sinh
        fg(1, "Ngay_sinh") = My.Resources.Ngay_sinh
        fg.Cols.Item("Ngay_sinh").Width = 80
        fg.Cols.Item("Ngay_sinh").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Cols.Item("Ngay_sinh").Format = "dd/MM/yyyy"
        ' Tên lớp
        fg.Cols.Item("Ten_lop").Visible = True
        fg(0, "Ten_lop") = My.Resources.Ten_lop
        fg(1, "Ten_lop") = My.Resources.Ten_lop
        fg.Cols.Item("Ten_lop").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
        fg.Cols.Item("Ten_lop").Width = 100

        'Nơi sinh
        fg.Cols.Item("Noi_sinh").Visible = True
        fg(0, "Noi_sinh") = My.Resources.Noi_sinh
        fg(1, "Noi_sinh") = My.Resources.Noi_sinh
        fg.Cols.Item("Noi_sinh").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
        fg.Cols.Item("Noi_sinh").Width = 100
        ' Place of birth is hidden again for this unit value after being shown above; the later
        ' unit checks read other variables.
        If clsDiemCore.Don_vi_su_dung = "PELVILIO" Then
            fg.Cols.Item("Noi_sinh").Visible = False
        End If
        ' Gender, nationality and ethnicity columns are shown only for this unit value; otherwise
        ' they stay hidden by the earlier loop.
        If Don_vi_su_dung = "LANRIZO" Then
            'Giới tính
            fg.Cols.Item("Gioi_tinh").Visible = True
            fg(0, "Gioi_tinh") = My.Resources.Gioi_tinh
            fg(1, "Gioi_tinh") = My.Resources.Gioi_tinh
            fg.Cols.Item("Gioi_tinh").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols.Item("Gioi_tinh").Width = 50

            'Quốc tịch
            fg.Cols.Item("Quoc_tich").Visible = True
            fg(0, "Quoc_tich") = "Quốc tịch"
            fg(1, "Quoc_tich") = "Quốc tịch"
            fg.Cols.Item("Quoc_tich").Width = 70

            'Dân tộc
            fg.Cols.Item("Dan_toc").Visible = True
            fg(0, "Dan_toc") = "Dân tộc"
            fg(1, "Dan_toc") = "Dân tộc"
            fg.Cols.Item("Dan_toc").Width = 70
        End If
        'Điểm học kỳ
        Dim sotin_chi As Double = 0
        Dim sohocphan As Integer = 0
        Dim mamonhoc As String
        'Lặp lại các cột thể hiện nội dung tră bảng theo dạng
        For k = 0 To clsDiemCore.MonHoc.Count - 1
            Dim MonHoc_item As ChuongTrinhDaoTaoChiTiet = clsDiemCore.MonHoc.ChuongTrinhDaoTaoChiTiet(k)
            If chkMonKhongTinhTBCHT.Checked And clsDiemCore.MonHoc.ChuongTrinhDaoTaoChiTiet(k).Khong_tinh_TBCHT = False Then
                ' Builds the column key from the subject id and credit value, with both comma and
                ' dot turned into underscores so the key does not depend on the decimal separator.
                ' For example, ID_mon 15 with So_hoc_trinh 2.5 gives "M15_2_5".
                mamonhoc = "M" & MonHoc_item.ID_mon.ToString & "_" & MonHoc_item.So_hoc_trinh.ToString.Replace(",", "_").Replace(".", "_")
                If dtData.Columns.Contains(mamonhoc) Then
                    If fg.Cols.IndexOf(mamonhoc) <> -1 Then
                        fg.Cols.Item(mamonhoc).Visible = True
                        If chkHien_thi_ten_mon.Checked Then
                            fg(0, mamonhoc) = MonHoc_item.Ten_mon
                        Else
                            fg(0, mamonhoc) = MonHoc_item.Ky_hieu
                        End If
                        ' Row 1 combines the credit value with Encode(k), where k is the subject's
                        ' position in the curriculum list.
                        fg(1, mamonhoc) = MonHoc_item.So_hoc_trinh.ToString & Encode(k)
                        fg.Cols.Item(mamonhoc).Width = 60
                        fg.Cols.Item(mamonhoc).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                        ' Counts only the subject columns actually made visible; this count is
                        ' shown in lblSo_hoc_phan.
                        sohocphan += 1
                    End If
                End If
            ElseIf Not chkMonKhongTinhTBCHT.Checked Then
                mamonhoc = "M" & MonHoc_item.ID_mon.ToString & "_" & MonHoc_item.So_hoc_trinh.ToString.Replace(",", "_").Replace(".", "_")
                If dtData.Columns.Contains(mamonhoc) Then
                    If fg.Cols.IndexOf(mamonhoc) <> -1 Then
                        fg.Cols.Item(mamonhoc).Visible = True
                        If chkHien_thi_ten_mon.Checked Then
                            fg(0, mamonhoc) = MonHoc_item.Ten_mon
                        Else
                            fg(0, mamonhoc) = MonHoc_item.Ky_hieu
                        End If
                        fg(1, mamonhoc) = MonHoc_item.So_hoc_trinh.ToString & Encode(k)
                        fg.Cols.Item(mamonhoc).Width = 60
                        fg.Cols.Item(mamonhoc).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                        sohocphan += 1
                    End If
                End If
            End If
            MonHoc_item = Nothing
        Next
        ' Both labels receive numbers through implicit conversion to String.
        lblSo_hoc_phan.Text = sohocphan
        lblSo_sv.Text = cView.Count
        ' The bonus-point reason, bonus points and whole-course average-with-bonus columns are
        ' shown only for this unit value.
        If gDon_vi_su_dung = "RALVILIO" Then
            'Nội dung điểm thưởng
            fg.Cols.Item("Ly_do_thuong").Visible = True
            fg(0, "Ly_do_thuong") = "Nội dung điểm thưởng"
            fg(1, "Ly_do_thuong") = "Nội dung điểm thưởng"
            fg.Cols.Item("Ly_do_thuong").Width = 80
            fg.Cols.Item("Ly_do_thuong").AllowMerging = True
            fg.Cols.Item("Ly_do_thuong").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

            'Điểm thưởng
            fg.Cols.Item("Diem_thuong_toan_khoa").Visible = True
            fg(0, "Diem_thuong_toan_khoa") = "Điểm thưởng"
            fg(1, "Diem_thuong_toan_khoa") = "Điểm thưởng"
            fg.Cols.Item("Diem_thuong_toan_khoa").Width = 50
            fg.Cols.Item("Diem_thuong_toan_khoa").AllowMerging = True
            fg.Cols.Item("Diem_thuong_toan_khoa").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

            'TBHT điểm thưởng
            fg.Cols.Item("TBCHT10_toan_khoa").Visible = True
            fg(0, "TBCHT10_toan_khoa") = "TBC HTTK"
            fg(1, "TBCHT10_toan_khoa") = "TBC HTTK"
            fg.Cols.Item("TBCHT10_toan_khoa").Width = 50
            fg.Cols.Item("TBCHT10_toan_khoa").AllowMerging = True
            fg.Cols.Item("TBCHT10_toan_khoa").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

        End If

        'Điểm trung bình hệ 4
        If clsDiemCore.QuyChe.Quy_che_theo_tin_chi Then
            fg.Cols.Item("TBCHT4").Visible = True
        Else
            fg.Cols.Item("TBCHT4").Visible = False
        End If
        fg(0, "TBCHT4") = My.Resources.TBCHT4
        fg(1, "TBCHT4") = My.Resources.TBCHT4
        fg.Cols.Item("TBCHT4").Width = 40
        fg.Cols.Item("TBCHT4").AllowMerging = True
        fg.Cols.Item("TBCHT4").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        'Điểm trung bình thang 10
        fg.Cols.Item("TBCHT10").Visible = True
        fg(0, "TBCHT10") = My.Resources.TBCHT10
        fg(1, "TBCHT10") = My.Resources.TBCHT10
        fg.Cols.Item("TBCHT10").Width = 45
        fg.Cols.Item("TBCHT10").AllowMerging = True
        fg.Cols.Item("TBCHT10").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

        'Xếp loại TB thang 10
        fg.Cols.Item("Xep_loai10").Visible = True
        fg(0, "Xep_loai10") = My.Resources.Xep_loai10
        fg(1, "Xep_loai10") = My.Resources.Xep_loai10
        ' In C1FlexGrid, Caption is the text of the first fixed row, so this literal replaces the
        ' resource text just written to row 0. Row 1 keeps the resource text.
        fg.Cols.Item("Xep_loai10").Caption = "Xếp loại thang 10"
        fg.Cols.Item("Xep_loai10").Width = 80
        fg.Cols.Item("Xep_loai10").AllowMerging = True

        'Xếp loại thang 4
        If clsDiemCore.QuyChe.Quy_che_theo_tin_chi Then
            fg.Cols.Item("Xep_loai4").Visible = True
        Else
            fg.Cols.Item("Xep_loai4").Visible = False
        End If
        fg(0, "Xep_loai4") = My.Resources.Xep_loai4
        fg(1, "Xep_loai4") = My.Resources.Xep_loai4
        fg.Cols.Item("Xep_loai4").Caption = "Xếp loại thang 4"
        fg.Cols.Item("Xep_loai4").Width = 80
        fg.Cols.Item("Xep_loai4").AllowMerging = True

        'Số môn nợ
        fg.Cols.Item("So_mon_no").Visible = True
        fg(0, "So_mon_no") = My.Resources.So_mon_no
        fg(1, "So_mon_no") = My.Resources.So_mon_no
        fg.Cols.Item("So_mon_no").Width = 30
        fg.Cols.Item("So_mon_no").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Cols.Item("So_mon_no").AllowMerging = True

        'Số tín chỉ 
        fg.Cols.Item("So_tin_chi_no").Visible = True
        If clsDiemCore.QuyChe.Quy_che_theo_tin_chi Then
            fg(0, "So_tin_chi_no") = My.Resources.So_tin_chi_no
            fg(1, "So_tin_chi_no") = My.Resources.So_tin_chi_no
        Else
            fg(0, "So_tin_chi_no") = My.Resources.So_tin_chi_no
            fg(1, "So_tin_chi_no") = My.Resources.So_tin_chi_no
        End If
        fg.Cols.Item("So_tin_chi_no").Width = 30
        ' Formats the owed-credit count with digit grouping.
        fg.Cols.Item("So_tin_chi_no").Format = "###,###0"
        fg.Cols.Item("So_tin_chi_no").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Cols.Item("So_tin_chi_no").AllowMerging = True

        'Ngày tổng hợp
        fg.Cols.Item("Ngay_tong_hop").Visible = True
        fg(0, "Ngay_tong_hop") = My.Resources.Ngay_tong_hop
        fg(1, "Ngay_tong_hop") = My.Resources.Ngay_tong_hop
        fg.Cols.Item("Ngay_tong_hop").Width = 90
        fg.Cols.Item("Ngay_tong_hop").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Cols.Item("Ngay_tong_hop").AllowMerging = True

        'Người tổng hợp
        fg.Cols.Item("Nguoi_tong_hop").Visible = True
        fg(0, "Nguoi_tong_hop") = My.Resources.Nguoi_tong_hop
        fg(1, "Nguoi_tong_hop") = My.Resources.Nguoi_tong_hop
        fg.Cols.Item("Nguoi_tong_hop").Width = 90
        fg.Cols.Item("Nguoi_tong_hop").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Cols.Item("Nguoi_tong_hop").AllowMerging = True

        'Freez
        fg.Cols.Frozen = 0
        fg.Cols.Frozen = 1
        fg.Cols.Frozen = 2
        fg.Cols.Frozen = 3
        fg.Cols.Frozen = 4
        fg.Cols.Frozen = 5
        fg.Cols.Frozen = 6
        fg.Cols.Frozen = 7
        fg.Cols.Frozen = 8
        fg.Cols.Frozen = 9
        fg.Cols.Frozen = 10
        fg.Cols.Frozen = 11

        ' Runs last, after all visibility, header text and widths have been set.
        Set_Style(fg)
    End Sub

#End Region

End Class
