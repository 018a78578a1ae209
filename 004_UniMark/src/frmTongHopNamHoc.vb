' Builds a screen that computes, loads, shows and prints each student's results for an academic
' year. The user picks training system, faculty, cohort, classes, year and exam round.
' cmdTongHop_Click recomputes the summary and then loads it, while cmdLocDiemTongHop_Click only
' loads it; both go through a DiemTongHop object kept in clsDiemCore. The loaded DataTable is
' bound to fgTongHopKy through its DefaultView, which cmbOrder sorts and txtMa_ho_ten filters. A
' format routine hides every column, reveals and labels the needed ones and numbers the rows, and
' Set_Style highlights failing marks. Printing, Excel export and the single-student view read that
' bound view and clsDiemCore, so they depend on an earlier load.
Imports System.Data.OleDb
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Business
Imports System.Data.SqlClient
Imports GarviLin.Entity.BaoCao
Imports GarviLin.UniLibrary
Imports GarviLin.MarkCore
Imports GarviLin.MarkCore.Business
Imports GarviLin.MarkCore.Entity

Public Class frmTongHopNamHoc
    Private dsID_lop As String = "0"
    Private dsID_dt As String = ""
    Private mdtDanhSachSinhVien As New DataTable
    Private mdtDSSVThoiHoc As New DataTable
    Private mdtDSSVHocTiep As New DataTable
    ''' <summary>
    ''' Unit code read from the system parameters by Doc_tham_so_he_thong. It selects the extra Lan1
    ''' columns in FormatFlexGridThangDiem, the full birthplace column in FormatFlexGrid_MainSub and
    ''' the four-scale A3 report. FormatFlexGrid reads the unit code from clsDiemCore instead of
    ''' this field.
    ''' </summary>
    Private Don_vi_su_dung As String = ""
    ''' <summary>
    ''' Replaced by a new DiemTongHop on every load or recompute. The format routines, Set_Style,
    ''' the F5 timing message and the print handlers read its subject list, regulation, mark
    ''' components and timings, so they always reflect the most recent load.
    ''' </summary>
    Private clsDiemCore As New GarviLin.MarkCore.Business.DiemTongHop


    ''' <summary>
    ''' Errors are rethrown so the Load handler catches them, sets gError and shows the message.
    ''' </summary>
    Public Sub Doc_tham_so_he_thong()
        Try
            Dim clsParameterDAL As New GarviLin.BLL.Business.ThamSoHeThong_BLL

            Don_vi_su_dung = clsParameterDAL.Doc_tham_so("Don_vi_su_dung")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' A failure here is only shown, not rethrown, so loading continues with an empty year list,
    ''' and CheckValidate then stops on the empty year.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            mdlCommon.Add_Namhoc(cmbNam_hoc)

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Two-row header layout, used for every scale index except 3. Each identity and average column
    ''' gets the same label in both fixed rows, so column merging joins them into one tall header
    ''' cell. Subject columns keep the name or code in row 0 and the credits in row 1.
    ''' </summary>
    Private Sub FormatFlexGrid(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        With fg
            .Cols.Fixed = 1
            .Rows.Fixed = 2
            .Rows.DefaultSize = 20
            .Rows(0).Height = 60
            .Cols(0).Width = 20
            ' The callers set DefaultSize to 20 before this call, so the 25 set inside
            ' Format_fix_region is the default row height that remains.
            Format_fix_region(fg)

            ' DataSource is the DataView assigned by the load handlers. Its Table exposes every
            ' bound column, including the ones this layout keeps hidden.
            Dim dt_main As DataTable = fg.DataSource.Table
            ' Header merging is switched on only when the result has rows; an empty result keeps
            ' unmerged headers.
            If dt_main.Rows.Count > 0 Then Allow_merge(fg, dt_main.Columns.Count)
            'Ẩn tất cả các côt
            For i As Integer = 0 To dt_main.Columns.Count - 1
                ' Every bound column starts hidden and the blocks below reveal only the ones
                ' wanted. A column newly returned by the data layer therefore stays invisible
                ' until a block here shows it.
                .Cols(dt_main.Columns(i).ColumnName.ToString).Visible = False
            Next

            'Tùy chỉnh
            'STT

            .Cols(0).Visible = True
            .Item(0, 0) = My.Resources.STT
            .Item(1, 0) = My.Resources.STT


            .Cols(0).Width = 30
            .Cols(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            .Cols(0).AllowMerging = True

            ' Writes 1..n into the fixed column, starting below the two header rows, so view
            ' position 0 goes to grid row 2. The count comes from the view, so it follows the
            ' current filter.
            Dim dv_KQHT As DataView = fgTongHopKy.DataSource
            For i As Integer = 0 To dv_KQHT.Count - 1
                fg.Item(i + 2, 0) = i + 1
            Next
            'Mã SV
            .Cols("Ma_sv").Visible = True
            .Item(0, "Ma_sv") = My.Resources.Ma_sv
            .Item(1, "Ma_sv") = My.Resources.Ma_sv

            .Cols("Ma_sv").Width = 100
            .Cols("Ma_sv").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

            'Họ tên

            .Cols("Ho_ten").Visible = True
            .Item(0, "Ho_ten") = "Họ và tên"
            .Item(1, "Ho_ten") = "Họ và tên"

            .Cols("Ho_ten").Width = 160


            'Ngày sinh
            .Cols("Ngay_sinh").Visible = True
            .Item(0, "Ngay_sinh") = My.Resources.Ngay_sinh
            .Item(1, "Ngay_sinh") = My.Resources.Ngay_sinh
            .Cols("Ngay_sinh").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            .Cols("Ngay_sinh").Width = 80
            'Nơi sinh
            .Cols("Noi_sinh").Visible = True
            .Item(0, "Noi_sinh") = My.Resources.Noi_sinh
            .Item(1, "Noi_sinh") = My.Resources.Noi_sinh
            .Cols("Noi_sinh").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
            .Cols("Noi_sinh").Width = 100
            .Cols("Noi_sinh").AllowMerging = True
            ' For this unit code the birthplace column is hidden again right after being shown.
            If clsDiemCore.Don_vi_su_dung = "PELVILIO" Then
                .Cols("Noi_sinh").Visible = False
            End If
            'Tên lớp
            .Cols("Ten_lop").Visible = True
            .Item(0, "Ten_lop") = My.Resources.Ten_lop
            .Item(1, "Ten_lop") = My.Resources.Ten_lop

            .Cols("Ten_lop").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
            .Cols("Ten_lop").Width = 100

            'TBC
            If clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or clsDiemCore.Don_vi_su_dung = "MIVITEC" And (clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe92 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81) Then
                .Cols("TBCHT4").Visible = True
            Else
                .Cols("TBCHT4").Visible = False
            End If

            .Item(0, "TBCHT4") = My.Resources.TBCHT4
            .Item(1, "TBCHT4") = My.Resources.TBCHT4
            .Cols("TBCHT4").Width = 40
            .Cols("TBCHT4").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            .Cols("TBCHT4").AllowMerging = True

            'Xếp loại
            If clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or clsDiemCore.Don_vi_su_dung = "MIVITEC" And (clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe92 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81) Then
                .Cols("Xep_loai4").Visible = True
            Else
                .Cols("Xep_loai4").Visible = False
            End If

            .Item(0, "Xep_loai4") = My.Resources.Xep_loai4
            .Item(1, "Xep_loai4") = My.Resources.Xep_loai4

            .Cols("Xep_loai4").Width = 80
            .Cols("Xep_loai4").AllowMerging = True

            'TBC
            .Cols("TBCHT10").Visible = True
            .Item(0, "TBCHT10") = My.Resources.TBCHT10
            .Item(1, "TBCHT10") = My.Resources.TBCHT10
            .Cols("TBCHT10").Width = 45
            .Cols("TBCHT10").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            .Cols("TBCHT10").AllowMerging = True

            'Xếp loại
            .Cols("Xep_loai10").Visible = True
            .Item(0, "Xep_loai10") = My.Resources.Xep_loai10
            .Item(1, "Xep_loai10") = My.Resources.Xep_loai10
            .Cols("Xep_loai10").Width = 80
            .Cols("Xep_loai10").AllowMerging = True

            'Số môn nợ
            .Cols("So_mon_no").Visible = True
            .Item(0, "So_mon_no") = My.Resources.So_mon_no
            .Item(1, "So_mon_no") = My.Resources.So_mon_no
            .Cols("So_mon_no").Width = 30
            .Cols("So_mon_no").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            .Cols("So_mon_no").AllowMerging = True

            'Số học phần nợ
            .Cols("So_tin_chi_no").Visible = True
            If clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81 Then
                .Item(0, "So_tin_chi_no") = My.Resources.So_tin_chi_no
                .Item(1, "So_tin_chi_no") = My.Resources.So_tin_chi_no
            Else
                .Item(0, "So_tin_chi_no") = My.Resources.So_tin_chi_no
                .Item(1, "So_tin_chi_no") = My.Resources.So_tin_chi_no
            End If

            .Cols("So_tin_chi_no").Width = 30
            .Cols("So_tin_chi_no").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            .Cols("So_tin_chi_no").AllowMerging = True
            .Cols("So_tin_chi_no").Format = "###,###0"


            'Tên các môn học
            Dim sKy_hieu As String
            ' Subject columns are named M<ID_mon>_<credits>, with commas and dots turned into
            ' underscores. For example, ID_mon 15 with 2.5 credits gives M15_2_5 whichever decimal
            ' separator the culture uses. A subject is skipped when either the table or the grid
            ' lacks that column.
            For i As Integer = 0 To clsDiemCore.MonHoc.Count - 1
                With clsDiemCore.MonHoc.ChuongTrinhDaoTaoChiTiet(i)
                    sKy_hieu = "M" & .ID_mon & "_" & .So_hoc_trinh.ToString.Replace(",", "_").Replace(".", "_")
                    If dt_main.Columns.Contains(sKy_hieu) Then
                        If fg.Cols.IndexOf(sKy_hieu) <> -1 Then
                            'Bắt đầu margin tên môn học

                            fg.Cols(sKy_hieu).Visible = True
                            ' chkMonhoc chooses the full subject name over the short code for the
                            ' header text.
                            If chkMonhoc.Checked Then
                                fg.Item(0, sKy_hieu) = .Ten_mon
                            Else
                                fg.Item(0, sKy_hieu) = .Ky_hieu
                            End If
                            ' Encode appends nothing or a carriage return depending on the
                            ' subject's position. Two neighbouring subjects with equal credits
                            ' then have different header text and are not merged into one cell.
                            fg.Item(1, sKy_hieu) = .So_hoc_trinh.ToString & Encode(i)
                            fg.Cols(sKy_hieu).Width = 60
                            fg.Cols(sKy_hieu).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                        End If
                    End If
                End With
            Next

            'Ngày tổng hợp
            .Cols("Ngay_tong_hop").Visible = True
            .Item(0, "Ngay_tong_hop") = My.Resources.Ngay_tong_hop
            .Item(1, "Ngay_tong_hop") = My.Resources.Ngay_tong_hop

            .Cols("Ngay_tong_hop").Width = 90
            .Cols("Ngay_tong_hop").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            .Cols("Ngay_tong_hop").AllowMerging = True

            'Người tổng hợp
            .Cols("Nguoi_tong_hop").Visible = True
            .Item(0, "Nguoi_tong_hop") = My.Resources.Nguoi_tong_hop
            .Item(1, "Nguoi_tong_hop") = My.Resources.Nguoi_tong_hop

            .Cols("Nguoi_tong_hop").Width = 90
            .Cols("Nguoi_tong_hop").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            .Cols("Nguoi_tong_hop").AllowMerging = True

            ' Only the last assignment, 11, takes effect. With one fixed column, grid columns 0 to
            ' 11 therefore stay in place while scrolling, and Set_Style starts its scan at column
            ' 12, just past this block.
            .Cols.Frozen = 0
            .Cols.Frozen = 1
            .Cols.Frozen = 2
            .Cols.Frozen = 3
            .Cols.Frozen = 4
            .Cols.Frozen = 5
            .Cols.Frozen = 6
            .Cols.Frozen = 7
            .Cols.Frozen = 8
            .Cols.Frozen = 9
            .Cols.Frozen = 10
            .Cols.Frozen = 11

            ' Runs after the columns are revealed, so the subject columns of the new data get
            ' their failing-mark highlight.
            Set_Style(fg)
        End With
    End Sub

    ''' <summary>
    ''' Three-row header layout for scale index 3. Each subject gets a ten-point column, a _4 column
    ''' and a _C column, plus a Lan1 column for one unit code. Rows 0 and 1 merge across columns, so
    ''' the repeated subject name and credit text join into one cell over the subject's group, while
    ''' row 2 labels each column of the group.
    ''' </summary>
    Private Sub FormatFlexGridThangDiem(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        With fg
            .Cols.Fixed = 1
            .Rows.Fixed = 3
            .Rows.DefaultSize = 20
            .Rows(0).AllowMerging = True
            .Rows(1).AllowMerging = True
            .Rows(0).Height = 20
            .Rows(1).Height = 20
            .Rows(2).Height = 40
            .Cols(0).Width = 30
            Format_fix_region(fg)

            ' The copy is used only to check which columns exist; the grid stays bound to the
            ' original view.
            Dim dt_main As DataTable = fg.DataSource.Table.Copy
            If dt_main.Rows.Count > 0 Then Allow_merge(fg, dt_main.Columns.Count)
            'Ẩn tất cả các côt
            For i As Integer = 0 To dt_main.Columns.Count - 1
                .Cols(dt_main.Columns(i).ColumnName.ToString).Visible = False
            Next
            'Tùy chỉnh
            'STT

            .Cols(0).Visible = True
            .Item(0, 0) = My.Resources.STT
            .Item(1, 0) = My.Resources.STT
            .Item(2, 0) = "TT"
            .Cols(0).Width = 30
            .Cols(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            .Cols(0).AllowMerging = True


            Dim dv_KQHT As DataView = fgTongHopKy.DataSource
            For i As Integer = 0 To dv_KQHT.Count - 1
                ' Numbering starts at grid row 3 here because three header rows are fixed.
                fg.Item(i + 3, 0) = i + 1
            Next
            'Mã SV
            .Cols("Ma_sv").Visible = True
            .Item(0, "Ma_sv") = My.Resources.Ma_sv
            .Item(1, "Ma_sv") = My.Resources.Ma_sv
            .Item(2, "Ma_sv") = My.Resources.Ma_sv

            .Cols("Ma_sv").Width = 80
            .Cols("Ma_sv").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            .Cols("Ma_sv").AllowMerging = True

            'Họ tên

            .Cols("Ho_ten").Visible = True
            .Item(0, "Ho_ten") = My.Resources.Ho_ten
            .Item(1, "Ho_ten") = My.Resources.Ho_ten
            .Item(2, "Ho_ten") = My.Resources.Ho_ten
            .Cols("Ho_ten").Width = 160
            .Cols("Ho_ten").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
            .Cols("Ho_ten").AllowMerging = True

            'Ngày sinh
            .Cols("Ngay_sinh").Visible = True
            .Item(0, "Ngay_sinh") = My.Resources.Ngay_sinh
            .Item(1, "Ngay_sinh") = My.Resources.Ngay_sinh
            .Item(2, "Ngay_sinh") = My.Resources.Ngay_sinh
            .Cols("Ngay_sinh").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            .Cols("Ngay_sinh").Width = 80
            .Cols("Ngay_sinh").AllowMerging = True
            'Nơi sinh
            .Cols("Noi_sinh").Visible = True
            .Item(0, "Noi_sinh") = My.Resources.Noi_sinh
            .Item(1, "Noi_sinh") = My.Resources.Noi_sinh
            .Item(2, "Noi_sinh") = My.Resources.Noi_sinh
            .Cols("Noi_sinh").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
            .Cols("Noi_sinh").Width = 100
            .Cols("Noi_sinh").AllowMerging = True
            ' This uses clsDiemCore's unit code, while the subject block below tests the form's
            ' own Don_vi_su_dung field.
            If clsDiemCore.Don_vi_su_dung = "PELVILIO" Then
                .Cols("Noi_sinh").Visible = False
            End If
            'Tên lớp
            .Cols("Ten_lop").Visible = True
            .Item(0, "Ten_lop") = My.Resources.Ten_lop
            .Item(1, "Ten_lop") = My.Resources.Ten_lop
            .Item(2, "Ten_lop") = My.Resources.Ten_lop
            .Cols("Ten_lop").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
            .Cols("Ten_lop").Width = 100
            .Cols("Ten_lop").AllowMerging = True

            'TBC
            If clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or clsDiemCore.Don_vi_su_dung = "MIVITEC" And (clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe92 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81) Then
                .Cols("TBCHT4").Visible = True
            Else
                .Cols("TBCHT4").Visible = False
            End If
            .Item(0, "TBCHT4") = My.Resources.TBCHT4
            .Item(1, "TBCHT4") = My.Resources.TBCHT4
            .Item(2, "TBCHT4") = My.Resources.TBCHT4
            .Cols("TBCHT4").Width = 40
            .Cols("TBCHT4").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            .Cols("TBCHT4").AllowMerging = True

            .Cols("TBCHT4").AllowMerging = True

            'Xếp loại
            If clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or clsDiemCore.Don_vi_su_dung = "MIVITEC" And (clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe92 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81) Then
                .Cols("Xep_loai4").Visible = True
            Else
                .Cols("Xep_loai4").Visible = False
            End If

            .Item(0, "Xep_loai4") = My.Resources.Xep_loai4
            .Item(1, "Xep_loai4") = My.Resources.Xep_loai4
            .Item(2, "Xep_loai4") = My.Resources.Xep_loai4

            .Cols("Xep_loai4").Width = 80
            .Cols("Xep_loai4").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            .Cols("Xep_loai4").AllowMerging = True

            'TBC
            .Cols("TBCHT10").Visible = True
            .Item(0, "TBCHT10") = My.Resources.TBCHT10
            .Item(1, "TBCHT10") = My.Resources.TBCHT10
            .Item(2, "TBCHT10") = My.Resources.TBCHT10
            .Cols("TBCHT10").Width = 45
            .Cols("TBCHT10").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            .Cols("TBCHT10").AllowMerging = True

            'Xếp loại
            .Cols("Xep_loai10").Visible = True
            .Item(0, "Xep_loai10") = My.Resources.Xep_loai10
            .Item(1, "Xep_loai10") = My.Resources.Xep_loai10
            .Item(2, "Xep_loai10") = "Xếp loại TBCHP"
            .Cols("Xep_loai10").Width = 80
            .Cols("Xep_loai10").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            .Cols("Xep_loai10").AllowMerging = True

            'Số môn nợ
            .Cols("So_mon_no").Visible = True
            .Item(0, "So_mon_no") = My.Resources.So_mon_no
            .Item(1, "So_mon_no") = My.Resources.So_mon_no
            .Item(2, "So_mon_no") = My.Resources.So_mon_no
            .Cols("So_mon_no").Width = 30
            .Cols("So_mon_no").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            .Cols("So_mon_no").AllowMerging = True

            'Số học phần nợ
            .Cols("So_tin_chi_no").Visible = True
            If clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81 Then
                .Item(0, "So_tin_chi_no") = My.Resources.So_tin_chi_no
                .Item(1, "So_tin_chi_no") = My.Resources.So_tin_chi_no
                .Item(2, "So_tin_chi_no") = My.Resources.So_tin_chi_no
            Else
                .Item(0, "So_tin_chi_no") = My.Resources.So_tin_chi_no
                .Item(1, "So_tin_chi_no") = My.Resources.So_tin_chi_no
                .Item(2, "So_tin_chi_no") = My.Resources.So_tin_chi_no
            End If

            .Cols("So_tin_chi_no").Width = 30
            .Cols("So_tin_chi_no").Format = "###,###0"
            .Cols("So_tin_chi_no").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            .Cols("So_tin_chi_no").AllowMerging = True


            'Tên các môn học
            Dim sKy_hieu As String
            For i As Integer = 0 To clsDiemCore.MonHoc.Count - 1
                With clsDiemCore.MonHoc.ChuongTrinhDaoTaoChiTiet(i)
                    sKy_hieu = "M" & .ID_mon & "_" & .So_hoc_trinh.ToString.Replace(",", "_").Replace(".", "_")
                    If dt_main.Columns.Contains(sKy_hieu) Then
                        If fg.Cols.IndexOf(sKy_hieu) <> -1 Then
                            'Bắt đầu margin tên môn học
                            If Don_vi_su_dung = "ZALRELIO" Then
                                ' For this unit code the group also gets a Lan1 column, which
                                ' receives the same name, credit text, width and alignment as the
                                ' others.
                                fg.Cols(sKy_hieu & "Lan1").Visible = True
                            End If
                            fg.Cols(sKy_hieu).Visible = True
                            fg.Cols(sKy_hieu & "_4").Visible = True
                            fg.Cols(sKy_hieu & "_C").Visible = True
                            If chkMonhoc.Checked Then
                                If Don_vi_su_dung = "ZALRELIO" Then
                                    fg.Item(0, sKy_hieu & "Lan1") = .Ten_mon
                                End If
                                fg.Item(0, sKy_hieu) = .Ten_mon
                                fg.Item(0, sKy_hieu & "_4") = .Ten_mon
                                fg.Item(0, sKy_hieu & "_C") = .Ten_mon
                            Else
                                If Don_vi_su_dung = "ZALRELIO" Then
                                    fg.Item(0, sKy_hieu & "Lan1") = .Ky_hieu
                                End If
                                fg.Item(0, sKy_hieu) = .Ky_hieu
                                fg.Item(0, sKy_hieu & "_4") = .Ky_hieu
                                fg.Item(0, sKy_hieu & "_C") = .Ky_hieu
                            End If
                            If Don_vi_su_dung = "ZALRELIO" Then
                                ' Every column of a group carries the same credit text, so merged
                                ' row 1 shows one credit cell per subject. The Encode suffix keeps
                                ' two neighbouring groups with equal credits from merging into
                                ' each other.
                                fg.Item(1, sKy_hieu & "Lan1") = .So_hoc_trinh.ToString & Encode(i)
                            End If

                            fg.Item(1, sKy_hieu) = .So_hoc_trinh.ToString & Encode(i)
                            fg.Item(1, sKy_hieu & "_4") = .So_hoc_trinh.ToString & Encode(i)
                            fg.Item(1, sKy_hieu & "_C") = .So_hoc_trinh.ToString & Encode(i)
                            ' Row 2 is the only row that differs between a subject's columns. It
                            ' names each column of the group, using one set of labels for this
                            ' unit code and the three scale names otherwise.
                            If Don_vi_su_dung = "ZALRELIO" Then
                                fg.Item(2, sKy_hieu & "Lan1") = "Lần 1"
                                fg.Item(2, sKy_hieu) = "Lần 2"
                                fg.Item(2, sKy_hieu & "_C") = "Chữ"
                                fg.Item(2, sKy_hieu & "_4") = "TC"
                            Else
                                fg.Item(2, sKy_hieu) = "Thang 10"
                                fg.Item(2, sKy_hieu & "_4") = "Thang 4"
                                fg.Item(2, sKy_hieu & "_C") = "Điểm chữ"
                            End If
                            If Don_vi_su_dung = "ZALRELIO" Then
                                fg.Cols(sKy_hieu & "Lan1").Width = 48
                            End If
                            fg.Cols(sKy_hieu).Width = 48
                            fg.Cols(sKy_hieu & "_4").Width = 48
                            fg.Cols(sKy_hieu & "_C").Width = 45

                            If Don_vi_su_dung = "ZALRELIO" Then
                                fg.Cols(sKy_hieu & "Lan1").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                            End If
                            fg.Cols(sKy_hieu).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                            fg.Cols(sKy_hieu & "_4").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                            fg.Cols(sKy_hieu & "_C").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                        End If
                    End If
                End With
            Next

            'Ngày tổng hợp
            .Cols("Ngay_tong_hop").Visible = True
            .Item(0, "Ngay_tong_hop") = My.Resources.Ngay_tong_hop
            .Item(1, "Ngay_tong_hop") = My.Resources.Ngay_tong_hop
            .Item(2, "Ngay_tong_hop") = My.Resources.Ngay_tong_hop
            .Cols("Ngay_tong_hop").Width = 90
            .Cols("Ngay_tong_hop").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            .Cols("Ngay_tong_hop").AllowMerging = True

            'Người tổng hợp
            .Cols("Nguoi_tong_hop").Visible = True
            .Item(0, "Nguoi_tong_hop") = My.Resources.Nguoi_tong_hop
            .Item(1, "Nguoi_tong_hop") = My.Resources.Nguoi_tong_hop
            .Item(2, "Nguoi_tong_hop") = My.Resources.Nguoi_tong_hop
            .Cols("Nguoi_tong_hop").Width = 90
            .Cols("Nguoi_tong_hop").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
            .Cols("Nguoi_tong_hop").AllowMerging = True

            .Cols.Frozen = 0
            .Cols.Frozen = 1
            .Cols.Frozen = 2
            .Cols.Frozen = 3
            .Cols.Frozen = 4
            .Cols.Frozen = 5
            .Cols.Frozen = 6
            .Cols.Frozen = 7
            .Cols.Frozen = 8
            .Cols.Frozen = 9
            .Cols.Frozen = 10
            .Cols.Frozen = 11

            Set_Style(fg)
        End With
    End Sub


    ''' <summary>
    ''' Alternative three-row layout whose subject columns are named M&lt;ID_mon&gt;, without
    ''' credits. Row 0 holds the subject name, row 1 the column's role and row 2 the credits. With
    ''' chkThanh_phan checked it also reveals component-mark columns whose names start with T.
    ''' Errors are rethrown to the caller.
    ''' </summary>
    Private Sub FormatFlexGrid_MainSub(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Try

            With fg
                .Cols.Fixed = 1
                .Rows.Fixed = 3
                .Rows.DefaultSize = 20
                .Rows(0).Height = 40
                .Rows(1).Height = 40
                .Cols(0).Width = 20
                Format_fix_region(fg)

                Dim dt_main As DataTable = fg.DataSource.Table
                If dt_main.Rows.Count > 0 Then Allow_merge(fg, dt_main.Columns.Count)
                'Ẩn tất cả các côt
                For i As Integer = 0 To dt_main.Columns.Count - 1
                    .Cols(dt_main.Columns(i).ColumnName.ToString).Visible = False
                Next

                'Tùy chỉnh

                'Mã SV
                .Cols("Ma_sv").Visible = True
                .Item(0, "Ma_sv") = My.Resources.Ma_sv
                .Item(1, "Ma_sv") = My.Resources.Ma_sv
                .Cols("Ma_sv").Width = 80
                .Cols("Ma_sv").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

                'Họ tên

                .Cols("Ho_ten").Visible = True
                .Item(0, "Ho_ten") = "Họ và tên"
                .Item(1, "Ho_ten") = "Họ và tên"
                .Cols("Ho_ten").Width = 160


                'Ngày sinh
                .Cols("Ngay_sinh").Visible = True
                .Item(0, "Ngay_sinh") = My.Resources.Ngay_sinh
                .Item(1, "Ngay_sinh") = My.Resources.Ngay_sinh
                .Cols("Ngay_sinh").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                .Cols("Ngay_sinh").Width = 80
                'Nơi sinh
                If Don_vi_su_dung = "GARLETRA" Then
                    ' For this unit code the full birthplace column is shown instead of the short
                    ' Noi_sinh column.
                    .Cols("Noi_sinh_day_du").Visible = True
                    .Item(0, "Noi_sinh_day_du") = "Nơi sinh"
                    .Item(1, "Noi_sinh_day_du") = "Nơi sinh"
                    .Cols("Noi_sinh_day_du").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    .Cols("Noi_sinh_day_du").Width = 180
                Else
                    .Cols("Noi_sinh").Visible = True
                    .Item(0, "Noi_sinh") = My.Resources.Noi_sinh
                    .Item(1, "Noi_sinh") = My.Resources.Noi_sinh
                    .Cols("Noi_sinh").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                    .Cols("Noi_sinh").Width = 100
                End If


                'Tên lớp
                .Cols("Ten_lop").Visible = True
                .Item(0, "Ten_lop") = My.Resources.Ten_lop
                .Item(1, "Ten_lop") = My.Resources.Ten_lop
                .Cols("Ten_lop").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                .Cols("Ten_lop").Width = 100

                'TBC
                .Cols("TBCHT10").Visible = True
                .Item(0, "TBCHT10") = My.Resources.TBCHT10
                .Item(1, "TBCHT10") = My.Resources.TBCHT10
                .Cols("TBCHT10").Width = 45
                .Cols("TBCHT10").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                .Cols("TBCHT10").AllowMerging = True

                'TBC
                .Cols("TBCHT4").Visible = True
                .Item(0, "TBCHT4") = My.Resources.TBCHT4
                .Item(1, "TBCHT4") = My.Resources.TBCHT4
                .Cols("TBCHT4").Width = 40
                .Cols("TBCHT4").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                .Cols("TBCHT4").AllowMerging = True

                'Xếp loại
                If cmbThangDiem.SelectedIndex = 0 Then
                    ' Scale index 0 shows the ten-point ranking column; any other index shows the
                    ' four-point one under the same header text.
                    .Cols("Xep_loai10").Visible = True
                    .Item(0, "Xep_loai10") = "Xếp loại"
                    .Item(1, "Xep_loai10") = "Xếp loại"
                    .Cols("Xep_loai10").Width = 80
                    .Cols("Xep_loai10").AllowMerging = True
                Else
                    .Cols("Xep_loai4").Visible = True
                    .Item(0, "Xep_loai4") = "Xếp loại"
                    .Item(1, "Xep_loai4") = "Xếp loại"
                    .Cols("Xep_loai4").Width = 80
                    .Cols("Xep_loai4").AllowMerging = True
                End If


                'Số môn nợ
                .Cols("So_mon_no").Visible = True
                .Item(0, "So_mon_no") = My.Resources.So_mon_no
                .Item(1, "So_mon_no") = My.Resources.So_mon_no
                .Cols("So_mon_no").Width = 30
                .Cols("So_mon_no").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                .Cols("So_mon_no").AllowMerging = True

                'Số học phần nợ
                .Cols("So_tin_chi_no").Visible = True
                .Item(0, "So_tin_chi_no") = My.Resources.So_tin_chi_no
                .Item(1, "So_tin_chi_no") = My.Resources.So_tin_chi_no
                .Cols("So_tin_chi_no").Width = 30
                .Cols("So_tin_chi_no").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                .Cols("So_tin_chi_no").AllowMerging = True

                'Số học trình điểm dưới 5
                .Cols("So_hoc_trinh_diem_duoi5").Visible = True

                .Cols("So_hoc_trinh_diem_duoi5").Caption = "Tổng số ĐVHT có điểm <5"
                .Cols("So_hoc_trinh_diem_duoi5").Width = 30
                .Cols("So_hoc_trinh_diem_duoi5").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                .Cols("So_hoc_trinh_diem_duoi5").AllowMerging = True


                ' Component columns are looked up in the bound table, because only columns present
                ' there have grid columns to format.
                Dim dtDiem As DataTable = fgTongHopKy.DataSource.table

                'Tên các môn học
                Dim objMonHoc As ChuongTrinhDaoTaoChiTiet
                For i As Integer = 0 To clsDiemCore.MonHoc.Count - 1
                    objMonHoc = clsDiemCore.MonHoc.ChuongTrinhDaoTaoChiTiet(i)
                    ' A subject with no M<ID_mon> grid column is skipped along with all its
                    ' component columns.
                    If fg.Cols.IndexOf("M" & objMonHoc.ID_mon) <> -1 Then
                        .Cols("M" & objMonHoc.ID_mon).Visible = True
                        .Item(0, "M" & objMonHoc.ID_mon) = objMonHoc.Ten_mon
                        .Item(1, "M" & objMonHoc.ID_mon) = "TBC HP"
                        .Item(2, "M" & objMonHoc.ID_mon) = objMonHoc.So_hoc_trinh.ToString & Encode(i)

                        .Cols("M" & objMonHoc.ID_mon).Width = 45
                        .Cols("M" & objMonHoc.ID_mon).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

                        'Bắt đầu margin tên môn học

                        .Cols("M" & objMonHoc.ID_mon).StyleNew.Font = New Font("Arial", 10, FontStyle.Bold)

                        ' Component columns are named T<ID_mon> plus a suffix: _TBCBP, Thi,
                        ' Thuc_hanh (only for subjects with Mon_ly_thuyet_thuc_hanh) and
                        ' _<ID_thanh_phan> for each component in clsDiemCore.ThanhPhanDiem. For
                        ' example, subject 15 with component 3 gives T15_3. Each one keeps the
                        ' subject name in row 0, so that row merges across the subject's columns.
                        ' The DataColumn objects serve only to build these names.
                        If chkThanh_phan.Checked Then
                            Dim dc As New DataColumn("T" & objMonHoc.ID_mon & "_TBCBP")
                            If dtDiem.Columns.Contains(dc.ColumnName) Then
                                .Cols(dc.ColumnName).Visible = True
                                .Item(0, dc.ColumnName) = objMonHoc.Ten_mon
                                .Item(1, dc.ColumnName) = "TBCBP"
                                .Item(2, dc.ColumnName) = objMonHoc.So_hoc_trinh.ToString & Encode(i)
                                .Cols(dc.ColumnName).Width = 40
                                .Cols(dc.ColumnName).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                            End If
                            Dim dcThi As New DataColumn("T" & objMonHoc.ID_mon & "Thi")
                            If dtDiem.Columns.Contains(dcThi.ColumnName) Then
                                .Cols(dcThi.ColumnName).Visible = True
                                .Item(0, dcThi.ColumnName) = objMonHoc.Ten_mon
                                .Item(1, dcThi.ColumnName) = "Thi"
                                .Item(2, dcThi.ColumnName) = objMonHoc.So_hoc_trinh.ToString & Encode(i)
                                .Cols(dcThi.ColumnName).Width = 40
                                .Cols(dcThi.ColumnName).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                            End If
                            Dim dcTH As DataColumn
                            If objMonHoc.Mon_ly_thuyet_thuc_hanh Then
                                dcTH = New DataColumn("T" & objMonHoc.ID_mon & "Thuc_hanh")
                                If dtDiem.Columns.Contains(dcTH.ColumnName) Then
                                    .Cols(dcTH.ColumnName).Visible = True
                                    .Item(0, dcTH.ColumnName) = objMonHoc.Ten_mon
                                    .Item(1, dcTH.ColumnName) = "Thực hành"
                                    .Item(2, dcTH.ColumnName) = objMonHoc.So_hoc_trinh.ToString & Encode(i)
                                    .Cols(dcTH.ColumnName).Width = 40
                                    .Cols(dcTH.ColumnName).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                                End If
                            End If

                            Dim dcWork As DataColumn
                            For spd As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                                dcWork = New DataColumn("T" & objMonHoc.ID_mon & "_" & clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(spd).ID_thanh_phan)
                                If dtDiem.Columns.Contains(dcWork.ColumnName) Then
                                    .Cols(dcWork.ColumnName).Visible = True
                                    .Item(0, dcWork.ColumnName) = objMonHoc.Ten_mon
                                    .Item(1, dcWork.ColumnName) = clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(spd).Ky_hieu
                                    .Item(2, dcWork.ColumnName) = objMonHoc.So_hoc_trinh.ToString & Encode(i)
                                    .Cols(dcWork.ColumnName).Width = 40
                                    .Cols(dcWork.ColumnName).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                                End If
                            Next

                        End If
                    End If

                Next

                .Cols.Frozen = 0
                .Cols.Frozen = 1
                .Cols.Frozen = 2
                .Cols.Frozen = 3
                .Cols.Frozen = 4
                .Cols.Frozen = 5
                .Cols.Frozen = 6
                .Cols.Frozen = 7
                .Cols.Frozen = 8
                .Cols.Frozen = 9
                .Cols.Frozen = 10
                .Cols.Frozen = 11

                Set_Style(fg)
            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Returns a carriage return for odd positions and an empty string for even ones. Example:
    ''' adjacent subjects of 3 credits at positions 0 and 1 get header texts "3" and "3" followed by
    ''' a carriage return. They look the same but compare unequal, so merging keeps them as separate
    ''' cells.
    ''' </summary>
    Private Function Encode(ByVal i As Integer) As String
        If (i Mod 2) <> 0 Then Return Chr(13) Else Return ""
    End Function

    ''' <summary>
    ''' Called only when the table has rows. With chkThanh_phan checked and three fixed rows, the caption goes into row 2
    ''' and rows 0 and 2 may merge. Otherwise it goes into row 1, and only row 1 merges across
    ''' columns.
    ''' </summary>
    Private Sub Allow_merge(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Column_count As Integer)
        ' FixedOnly limits merging to header cells, so data cells never merge even when
        ' neighbouring marks are equal.
        fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly
        If chkThanh_phan.Checked AndAlso fg.Rows.Fixed > 2 Then
            fg.Rows(0).AllowMerging = True
            fg.Rows(2).AllowMerging = True
            For i As Integer = 0 To Column_count - 1
                ' This caption is written into the header row of every column. The format routines
                ' overwrite it wherever they write that row for a column. Column 0 is skipped so
                ' its numbering header keeps its own text.
                If i > 0 Then fg.Item(2, i) = "Số học trình/tín chỉ"
                fg.Cols(i).AllowMerging = True
            Next
        Else
            fg.Rows(1).AllowMerging = True
            For i As Integer = 1 To Column_count - 1
                fg.Item(1, i) = "Số học trình/tín chỉ"
                fg.Cols(i).AllowMerging = True
            Next
        End If
    End Sub

    ''' <summary>
    ''' Sets the shared styles: header cells bold 10pt on the control colour, body cells 11pt on
    ''' white, both centred with sandy-brown borders.
    ''' </summary>
    Private Sub Format_fix_region(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        With fg
            .Rows.DefaultSize = 25
            .Styles.Fixed.BackColor = Color.FromName("Control")
            .Styles.Fixed.Border.Color = Color.SandyBrown
            .Styles.Fixed.Font = New Font("Times New Roman", 10, FontStyle.Bold)
            .Styles.Fixed.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

            .Styles.Normal.BackColor = Color.White
            .Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Flat
            .Styles.Normal.Border.Color = Color.SandyBrown
            .Styles.Normal.Font = New Font("Times New Roman", 11, FontStyle.Regular)
            .Styles.Normal.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        End With
    End Sub

    ''' <summary>
    ''' Called again after each load, sort and filter so the highlight matches the rows now
    ''' displayed. It clears every data cell from column 12 on. It then applies ThiLai_Style to
    ''' non-empty cells in columns whose names start with M when the mark fails: on scale 0 a number
    ''' below QuyChe.Diem_hoc_phan_dat, on scale 1 the text 0.0, on scale 2 the letter F. Other
    ''' scale indexes only clear. Example: with a pass mark of 5 on scale 0, 4.5 is highlighted and
    ''' 5 is not.
    ''' </summary>
    Private Sub Set_Style(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        With fg
            For i As Integer = .Rows.Fixed To .Rows.Count - 1
                For j As Integer = 12 To .Cols.Count - 1
                    .SetCellStyle(i, j, CType(Nothing, C1.Win.C1FlexGrid.CellStyle))
                    If Mid(.Cols(j).Name, 1, 1) = "M" And .Item(i, j).ToString <> "" Then
                        If cmbThangDiem.SelectedIndex = 0 Then
                            If IsNumeric(.Item(i, j).ToString) AndAlso CDbl(.Item(i, j).ToString) < clsDiemCore.QuyChe.Diem_hoc_phan_dat Then
                                .SetCellStyle(i, j, fg.Styles("ThiLai_Style"))
                            End If
                        ElseIf cmbThangDiem.SelectedIndex = 1 Then
                            If .Item(i, j).ToString = "0.0" Then
                                .SetCellStyle(i, j, fg.Styles("ThiLai_Style"))
                            End If
                        ElseIf cmbThangDiem.SelectedIndex = 2 Then
                            If .Item(i, j).ToString = "F" Then
                                .SetCellStyle(i, j, fg.Styles("ThiLai_Style"))
                            End If
                        End If
                    End If

                Next
            Next
        End With
    End Sub

    ''' <summary>
    ''' Adds the ThiLai_Style cell style (red text on light grey) that Set_Style looks up by name.
    ''' The Load handler calls this before any data is bound, so the style exists when highlighting
    ''' first runs.
    ''' </summary>
    Public Shared Sub Flexgrid_setup(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim fontDefault As New Font("Times New Roman", 11, FontStyle.Regular, GraphicsUnit.Point)
        Dim csf As C1.Win.C1FlexGrid.CellStyle
        csf = fg.Styles.Add("ThiLai_Style")
        csf.BackColor = Color.LightGray
        csf.Border.Color = Color.Gray
        csf.ForeColor = Color.Red
        csf.Font = fontDefault
        csf.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
    End Sub

    ''' <summary>
    ''' The first test joins its conditions with And, so it fails only when training system, faculty
    ''' and cohort are all unset; choosing any one of them passes. It then requires a year and a
    ''' selected exam round, moving focus to the control that is missing.
    ''' </summary>
    Private Function CheckValidate() As Boolean
        If HeKhoaKhoaLop1.ID_he <= 0 And HeKhoaKhoaLop1.ID_khoa <= 0 And HeKhoaKhoaLop1.Khoa_hoc = 0 Then
            mdlMsg.Thongbao("Bạn phải chọn học hệ đào tạo, khoa và khóa học trước khi tổng hợp", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            HeKhoaKhoaLop1.cmbID_he.Focus()
            Return False
        End If

        If cmbNam_hoc.Text = "" Then
            mdlMsg.Thongbao("Bạn phải chọn năm học trước khi tổng hợp hoặc in", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            cmbNam_hoc.Focus()
            Return False
        End If


        If cmbLan_thi.SelectedIndex < 0 Then
            mdlMsg.Thongbao("Bạn phải chọn lần thi trước khi tổng hợp hoặc in", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            cmbLan_thi.Focus()
            Return False
        End If


        Return True
    End Function

    ''' <summary>
    ''' Appends a total row and labels it in Ten_mon or Ten_lop, whichever exists. Tong_so is
    ''' summed. Each column whose name contains SL gets its column sum. Each column containing PT
    ''' gets the sum of the column just before it, as a percentage of the Tong_so total, so a PT
    ''' column relies on following its SL column. On an error it shows the message and returns
    ''' Nothing.
    ''' </summary>
    Private Function Tinh_tong_cong_data(ByVal dt_main As DataTable) As DataTable
        Try
            Dim newRow As DataRow = dt_main.NewRow
            If dt_main.Columns.Contains("Ten_mon") Then
                newRow("Ten_mon") = "Tổng số"
            ElseIf dt_main.Columns.Contains("Ten_lop") Then
                newRow("Ten_lop") = "Tổng số"
            End If

            Dim iTongSo As Integer = 0
            ' Only row 0 of this array is used; it holds a running total for each column index.
            Dim arrData(1, dt_main.Columns.Count) As Integer
            For i As Integer = 0 To dt_main.Rows.Count - 1
                'Tính tổng
                iTongSo += dt_main.Rows(i)("Tong_so")
                Dim iTiLe As Integer = 0
                Dim dTiLe As Double = 0
                For j As Integer = 0 To dt_main.Columns.Count - 1
                    If dt_main.Columns(j).ColumnName.Contains("SL") Or dt_main.Columns(j).ColumnName.Contains("PT") Then
                        ' Empty cells count as 0, and each value is converted to Integer when
                        ' added to the running total.
                        arrData(0, j) += IIf(dt_main.Rows(i)(dt_main.Columns(j).ColumnName).ToString = "", 0, dt_main.Rows(i)(dt_main.Columns(j).ColumnName))
                    End If
                Next
            Next

            newRow("Tong_so") = iTongSo
            For i As Integer = 0 To dt_main.Columns.Count - 1
                If dt_main.Columns(i).ColumnName.Contains("SL") Then
                    newRow(dt_main.Columns(i).ColumnName) = arrData(0, i)
                End If
                If dt_main.Columns(i).ColumnName.Contains("PT") Then
                    ' The tiny added amount makes exact halves round upward rather than to even.
                    ' Math.Round(12.125, 2) gives 12.12 by default, but 12.125001 gives 12.13.
                    ' Example: an SL total of 7 out of a Tong_so of 40 gives 7 / 40 * 100 = 17.5.
                    newRow(dt_main.Columns(i).ColumnName) = Math.Round(arrData(0, i - 1) / iTongSo * 100 + 0.000001, 2)
                End If
            Next

            dt_main.Rows.Add(newRow)
            Return dt_main
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Runs the form without user input. It stores the class list on the global user, calls the
    ''' Load handler directly, selects system, faculty, cohort, exam round and year, then calls the
    ''' recompute handler. The handlers record failures in gError instead of throwing, so the result
    ''' is read back from gError.
    ''' </summary>
    Public Function AutoTest(ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal Khoa_hoc As Integer, ByVal ID_lop_list As String, ByVal Hoc_ky As Integer, _
                             ByVal Nam_hoc As String, ByVal Lan_thi As Integer) As Boolean
        Try
            'Tạo môi trường
            gError = False
            gobjUser.dsID_lop = ID_lop_list
            gobjUser.dsID_lop_sql = ID_lop_list

            'Mở form
            Me.frmTongHopNamHoc_Load(Nothing, Nothing)

            'Chọn điều kiện
            HeKhoaKhoaLop1.cmbID_he.SelectedValue = ID_he
            HeKhoaKhoaLop1.cmbID_khoa.SelectedValue = ID_khoa
            HeKhoaKhoaLop1.cmbKhoa_hoc.SelectedValue = Khoa_hoc
            ' Lan_thi is used directly as the combo index, so 0 selects the scholarship variant in
            ' cmdTongHop_Click.
            cmbLan_thi.SelectedIndex = Lan_thi
            cmbNam_hoc.Text = Nam_hoc

            'Thực hiện
            cmdTongHop_Click(Nothing, Nothing)

            Return Not gError

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Order matters here: ThiLai_Style must be added before any Set_Style call. Setting
    ''' cmbOrder.SelectedIndex fires cmbOrder_SelectedIndexChanged while the grid has no view yet,
    ''' and that handler skips in this case. Any error sets gError so AutoTest can see it.
    ''' </summary>
    Private Sub frmTongHopNamHoc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'Nạp tham số hệ thống
            Doc_tham_so_he_thong()

            'Đưa dữ liệu vào các ComboBox
            LoadComboBox()

            'Tùy chỉnh flexgrid
            Flexgrid_setup(fgTongHopKy)

            'Nạp dữ liệu combobox hệ Khoa
            HeKhoaKhoaLop1.Load_HeKhoaKhoa()

            cmbLan_thi.SelectedIndex = 0
            cmbThangDiem.SelectedIndex = 0
            cmbOrder.SelectedIndex = 0
            ThietLapHienThiBaoCao(cmdPrint, Nothing)

        Catch ex As Exception
            gError = True
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' On every repaint, fills the whole form with a vertical gradient between the global colours
    ''' gBgColor1 and gBgColor2, then disposes the brush.
    ''' </summary>
    Private Sub frmTongHopNamHoc_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim brush As Brush
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        brush.Dispose()
    End Sub

    Private Sub frmTongHopNamHoc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If

        If e.KeyCode = Keys.Escape Then Me.Close()

        ' F5 shows the timings recorded by the last DiemTongHop run: total seconds, then the
        ' database and processing parts.
        If e.KeyCode = Keys.F5 Then
            Dim timingParts As String() = {"Tổng thời gian xử lý là: ", clsDiemCore.TotalSeconds.ToString, " giây - Trong đó Truy vấn dữ liệu: ", _
                                   clsDiemCore.TotalSeconds_Database.ToString, " giây; Xử lý nghiệp vụ: ", clsDiemCore.TotalSeconds_Process.ToString, " giây"}
            mdlMsg.Thongbao(String.Concat(timingParts), MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

    ''' <summary>
    ''' Loads an already computed summary without recomputing it; cmdTongHop_Click runs the
    ''' computation first and then does the same steps. Exam round index 0 uses the scholarship
    ''' loader, which passes False in place of chkHien_thi_cac_lan_diem; other indexes use the
    ''' regular loader with that box.
    ''' </summary>
    Private Sub cmdLocDiemTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLocDiemTongHop.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If CheckValidate() Then
                Dim hehoc As Integer = Me.HeKhoaKhoaLop1.ID_he
                Dim Nam_hoc As String = Me.cmbNam_hoc.Text
                clsDiemCore = New GarviLin.MarkCore.Business.DiemTongHop(HeKhoaKhoaLop1.ID_he, gobjUser.UserName)
                Dim dtDiem As New DataTable
                If cmbLan_thi.SelectedIndex = 0 Then
                    dtDiem = clsDiemCore.Load_DiemTongHopNamHoc_XetHocBong(Nam_hoc, HeKhoaKhoaLop1.objLop, cmbThangDiem.SelectedIndex, chkGhi_chu.Checked, chkHien_thi_hp_khong_tinh_TBC.Checked, False, False)
                Else
                    dtDiem = clsDiemCore.Load_DiemTongHopNamHoc(Nam_hoc, HeKhoaKhoaLop1.objLop, cmbThangDiem.SelectedIndex, chkGhi_chu.Checked, chkHien_thi_hp_khong_tinh_TBC.Checked, chkHien_thi_cac_lan_diem.Checked, False, True)
                End If

                ' Binding the DefaultView lets sorting and filtering act on the view, while the
                ' format routines reach the full table through it.
                Me.fgTongHopKy.DataSource = dtDiem.DefaultView
                Me.labSo_ban_ghi.Text = dtDiem.DefaultView.Count

                ' Sorts the new view by the chosen order before formatting. The format routine
                ' then numbers the rows and reapplies the highlight.
                cmbOrder_SelectedIndexChanged(Nothing, Nothing)

                ' Scale index 3 uses the grouped multi-scale columns; every other index uses the
                ' two-row layout.
                If Me.cmbThangDiem.SelectedIndex = 3 Then
                    FormatFlexGridThangDiem(Me.fgTongHopKy)
                Else
                    FormatFlexGrid(Me.fgTongHopKy)
                End If

            End If


        Catch ex As Exception
            gError = True
            Me.Cursor = Cursors.Default
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Recomputes the year summary for the selected classes, then loads it. The compute call and
    ''' the load call always come from the same variant: the scholarship one for round index 0, the
    ''' regular one otherwise.
    ''' </summary>
    Private Sub cmdTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTongHop.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If CheckValidate() Then
                Dim hehoc As Integer = Me.HeKhoaKhoaLop1.ID_he
                Dim Nam_hoc As String = Me.cmbNam_hoc.Text
                ' Tạo đối tượng điểm tính toán
                clsDiemCore = New GarviLin.MarkCore.Business.DiemTongHop(HeKhoaKhoaLop1.ID_he, gobjUser.UserName)
                Dim dtDiem As New DataTable
                If cmbLan_thi.SelectedIndex = 0 Then
                    clsDiemCore.TongHopDiemNamHoc_XetHocBong(Nam_hoc, HeKhoaKhoaLop1.objLop)
                    dtDiem = clsDiemCore.Load_DiemTongHopNamHoc_XetHocBong(Nam_hoc, HeKhoaKhoaLop1.objLop, cmbThangDiem.SelectedIndex, chkGhi_chu.Checked, chkHien_thi_hp_khong_tinh_TBC.Checked, False, False)
                Else
                    clsDiemCore.TongHopDiemNamHoc(Nam_hoc, HeKhoaKhoaLop1.objLop)
                    dtDiem = clsDiemCore.Load_DiemTongHopNamHoc(Nam_hoc, HeKhoaKhoaLop1.objLop, cmbThangDiem.SelectedIndex, chkGhi_chu.Checked, chkHien_thi_hp_khong_tinh_TBC.Checked, chkHien_thi_cac_lan_diem.Checked, False, True)
                End If

                Me.fgTongHopKy.DataSource = dtDiem.DefaultView
                Me.labSo_ban_ghi.Text = dtDiem.DefaultView.Count

                cmbOrder_SelectedIndexChanged(Nothing, Nothing)

                If Me.cmbThangDiem.SelectedIndex = 3 Then
                    FormatFlexGridThangDiem(Me.fgTongHopKy)
                Else
                    FormatFlexGrid(Me.fgTongHopKy)
                End If

            End If


        Catch ex As Exception
            gError = True
            Me.Cursor = Cursors.Default
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Sort keys: index 0 uses Hoten_Order, index 1 Ma_sv, index 2 Ten_lop then Ma_sv. Before any
    ''' load the grid has no view and nothing happens.
    ''' </summary>
    Private Sub cmbOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrder.SelectedIndexChanged
        Try
            Dim dv_KQHT As DataView = fgTongHopKy.DataSource
            If Not dv_KQHT Is Nothing Then
                If cmbOrder.SelectedIndex = 0 Then
                    dv_KQHT.Sort = "Hoten_Order"
                ElseIf cmbOrder.SelectedIndex = 1 Then
                    dv_KQHT.Sort = "Ma_sv"
                ElseIf cmbOrder.SelectedIndex = 2 Then
                    dv_KQHT.Sort = "Ten_lop, Ma_sv"
                End If
                ' The highlight is redone after sorting so it lines up with the reordered rows.
                Set_Style(fgTongHopKy)
            End If
        Catch ex As Exception
            gError = True
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Filters the bound view to an exact student code or to names containing the typed text. An
    ''' empty box clears the filter.
    ''' </summary>
    Private Sub txtMa_ho_ten_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMa_ho_ten.TextChanged
        Try
            Dim dv_KQHT As DataView = fgTongHopKy.DataSource
            Dim sRowFiter As String = ""
            If txtMa_ho_ten.Text <> "" Then
                ' Doubling single quotes keeps input such as a'b inside the filter's quoted
                ' literal.
                Dim sTuKhoa As String = txtMa_ho_ten.Text.Replace("'", "''")
                sRowFiter = "Ma_sv='" & sTuKhoa & "' Or Ho_ten Like '%" & sTuKhoa & "%'"
            End If
            dv_KQHT.RowFilter = sRowFiter
            Set_Style(fgTongHopKy)


        Catch ex As Exception
            gError = True
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    ''' <summary>
    ''' Prints the bound view, so the active sort and filter carry into the A4 landscape report. The
    ''' summary line uses the ten-point classifier for scale index 0 and the four-point one
    ''' otherwise.
    ''' </summary>
    Private Sub cmdInBangDiemChiTiet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInBangDiemChiTiet.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not Me.fgTongHopKy.DataSource Is Nothing Then
                Dim tieu_de As String = "KẾT QUẢ HỌC TẬP NĂM HỌC " & Me.cmbNam_hoc.Text
                Dim tieu_de_lop_khoa As String = HeKhoaKhoaLop1.Tieu_de
                Dim dtDSMonHoc As DataTable = clsDiemCore.DanhSachMonHoc
                Dim dv_KQHT As DataView = fgTongHopKy.DataSource
                Dim tongket As String
                If cmbThangDiem.SelectedIndex = 0 Then
                    tongket = clsDiemCore.get_TongHopPhanLoaiKetQuaKiem_Thang10(dv_KQHT)
                Else
                    tongket = clsDiemCore.get_TongHopPhanLoaiKetQuaKiem_Thang4(dv_KQHT)
                End If
                mdlBaoCaoTongHop.TaoBaoCaoTongHopDiem_Hoc_Ky(Me.C1Report1, "TongHopKetQuaDiemTheoNamHocA4Ngang", dv_KQHT, dtDSMonHoc, chkMonhoc.Checked, tongket, tieu_de, tieu_de_lop_khoa, " ", " ", cmbThangDiem.SelectedIndex)
                Dim frmReport As New frmReportView
                frmReport.mReportName = "TongHopKetQuaDiemTheoNamHocA4Ngang"
                frmReport.mdtData = dv_KQHT
                frmReport.ShowDialog(Me.C1Report1, False)
            Else
                mdlMsg.Thongbao("Không có dữ liệu, Bạn phải tổng hợp dữ liệu điểm trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            gError = True
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Works on a copy of the whole table, so the grid's filter does not apply and the bound data
    ''' stays unchanged. TBCHT and Xep_loai are added if missing and filled from the ten-point
    ''' columns for scale index 0, or from the four-point columns otherwise.
    ''' </summary>
    Private Sub cmdInBangDiemTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor

        Try
            If CheckValidate() Then
                Dim dt_main As DataTable = fgTongHopKy.DataSource.Table.Copy

                If dt_main.Rows.Count > 0 Then
                    Dim tieu_de As String = "KẾT QUẢ HỌC TẬP NĂM HỌC " & Me.cmbNam_hoc.Text
                    Dim tieu_de_lop_khoa As String = HeKhoaKhoaLop1.Tieu_de

                    If Not dt_main.Columns.Contains("TBCHT") Then dt_main.Columns.Add("TBCHT")
                    If Not dt_main.Columns.Contains("Xep_loai") Then dt_main.Columns.Add("Xep_loai")
                    For Each dr As DataRow In dt_main.Rows
                        If cmbThangDiem.SelectedIndex = 0 Then
                            dr("TBCHT") = dr("TBCHT10")
                            dr("Xep_loai") = dr("Xep_loai10")
                        Else
                            dr("TBCHT") = dr("TBCHT4")
                            dr("Xep_loai") = dr("Xep_loai4")
                        End If

                    Next

                    Dim frmReport As New frmReportView
                    ' The copy's own view is sorted by class and then student code, whatever order
                    ' cmbOrder has set on the grid.
                    dt_main.DefaultView.Sort = "Ten_lop, Ma_sv"
                    frmReport.ShowDialog("TongHopKetQuaTongHopTheoHocKy", dt_main.DefaultView, tieu_de, tieu_de_lop_khoa, "", "", False)
                Else
                    mdlMsg.Thongbao("Bạn hãy chọn khoa để in tổng hợp", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If

        Catch ex As Exception
            gError = True
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Adds two title lines from the first report-header record when one exists, then the year
    ''' title across A3:BA3. It then exports the grid, as displayed, beneath those titles.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim objExpExcel As New ExportToExcel
            Dim objBaoCaoTieuDe As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
            Dim ArrayListTieuDe As New ArrayList
            If objBaoCaoTieuDe.Count > 0 Then
                ArrayListTieuDe.Add(New Xls_title("A1", "F1", objBaoCaoTieuDe.get_BaoCaoTieuDe(0).Tieu_de_ten_bo, New Font("Times New Roman", 13, FontStyle.Bold), Color.Black))
                ArrayListTieuDe.Add(New Xls_title("A2", "F2", objBaoCaoTieuDe.get_BaoCaoTieuDe(0).Tieu_de_Ten_truong, New Font("Times New Roman", 13, FontStyle.Bold), Color.Black))
            End If
            ArrayListTieuDe.Add(New Xls_title("A3", "BA3", "KẾT QUẢ HỌC TẬP NĂM HỌC " & Me.cmbNam_hoc.Text, New Font("Times New Roman", 14, FontStyle.Bold), Color.Black))
            objExpExcel.ExportFromC1flexgridToExcel(Me.fgTongHopKy, ArrayListTieuDe, 5, 1, False, "Times New Roman", 12, "", "")
        Catch ex As Exception
            gError = True
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub


    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdDanhsachHocTiep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDSSV_HocTiep.Click
        Me.Cursor = Cursors.WaitCursor
        Try

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdDSSV_NgungHoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDSSV_NgungHoc.Click
        Me.Cursor = Cursors.WaitCursor
        Try

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdDSSV_ThoiHoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDSSV_ThoiHoc.Click
        Me.Cursor = Cursors.WaitCursor
        Try

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The summary line is always built with the ten-point classifier. Scale index 3 prints the
    ''' per-scale report, in its four-scale form for one unit code; other indexes print the plain A3
    ''' report.
    ''' </summary>
    Private Sub cmdPrintA3ngang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintA3ngang.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim tieu_de As String = "KẾT QUẢ HỌC TẬP NĂM HỌC " & Me.cmbNam_hoc.Text
            Dim tieu_de_lop_khoa As String = HeKhoaKhoaLop1.Tieu_de
            Dim text As String = "Số học trình"
            Dim dtDSMonHoc As DataTable = clsDiemCore.DanhSachMonHoc
            Dim dv_KQHT As DataView = fgTongHopKy.DataSource
            Dim tongket As String

            tongket = clsDiemCore.get_TongHopPhanLoaiKetQuaKiem_Thang10(dv_KQHT)

            Dim frmReport As New frmReportView
            If cmbThangDiem.SelectedIndex = 3 Then
                If Don_vi_su_dung = "ZALRELIO" Then
                    mdlBaoCaoTongHop.TaoBaoCaoTongHopDiem_Toan_Khoa_A3_4ThangDiem(Me.C1Report1, "TongHopKetQuaDiemTheoToanKhoaA3_CacDauDiem", dv_KQHT, dtDSMonHoc, chkMonhoc.Checked, tongket, tieu_de, tieu_de_lop_khoa, "", 0)
                Else
                    mdlBaoCaoTongHop.TaoBaoCaoTongHopDiem_Toan_Khoa_A3_3ThangDiem(Me.C1Report1, "TongHopKetQuaDiemTheoToanKhoaA3_CacDauDiem", dv_KQHT, dtDSMonHoc, chkMonhoc.Checked, tongket, tieu_de, tieu_de_lop_khoa, "", 0, "")
                End If
                frmReport.mReportName = "TongHopKetQuaDiemTheoToanKhoaA3_CacDauDiem"
            Else
                mdlBaoCaoTongHop.TaoBaoCaoTongHopDiem_Toan_Khoa_A3(Me.C1Report1, "TongHopKetQuaDiemTheoToanKhoaA3", dv_KQHT, dtDSMonHoc, chkMonhoc.Checked, tongket, tieu_de, tieu_de_lop_khoa, "", 0)
                frmReport.mReportName = "TongHopKetQuaDiemTheoToanKhoaA3"
            End If

            frmReport.mdtData = dv_KQHT
            frmReport.ShowDialog(Me.C1Report1, False)
        Catch ex As Exception
            gError = True
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the detailed mark sheet for the student on the selected grid row, for the chosen year.
    ''' </summary>
    Private Sub cmdViewBangDiem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewBangDiem.Click
        Try
            Dim dv_KQHT As DataView = fgTongHopKy.DataSource
            If dv_KQHT.Count = 0 Then Exit Sub
            Dim frm As New frmBangDiemView
            ' The selected grid row is turned into a view position by subtracting the fixed header
            ' rows. With two fixed rows, grid row 5 becomes view row 3, which lines up because the
            ' grid is bound to this same view.
            frm.ShowDialog(HeKhoaKhoaLop1.ID_he, dv_KQHT(fgTongHopKy.Row - fgTongHopKy.Rows.Fixed)("ID_sv"), dv_KQHT(fgTongHopKy.Row - fgTongHopKy.Rows.Fixed)("ID_dt"), 0, Me.cmbNam_hoc.Text, 1)

        Catch ex As Exception
            gError = True
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Needs only a training system to be chosen; faculty, cohort and year are not checked here.
    ''' </summary>
    Private Sub cmdThongKeXepLoai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThongKeXepLoai.Click
        Try
            If HeKhoaKhoaLop1.ID_he > 0 Then
                Me.Cursor = Cursors.WaitCursor

                Dim frm As New frmThongKeXepLoaiHocTapTheoLop
                ' The exam-round index is passed plus 2, so index 0 becomes 2 and index 1 becomes
                ' 3.
                frm.ShowDialog(HeKhoaKhoaLop1.ID_he, 0, Me.cmbNam_hoc.Text, cmbLan_thi.SelectedIndex + 2, False)
                frm.MdiParent = frmMain
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.WindowState = FormWindowState.Maximized

                Me.Cursor = Cursors.Default
            Else
                mdlMsg.Thongbao("Bạn phải chọn hệ đào tạo !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            gError = True
            Me.Cursor = Cursors.Default
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
