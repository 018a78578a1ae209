' Windows form that computes or loads term mark summaries for the classes picked in
' HeKhoaKhoaLop1, shows them in the C1FlexGrid fgTongHopKy, and prints or exports them.
' cmdTongHop_Click runs the summary through a fresh DiemTongHop and then loads the result, while
' cmdLocDiemTongHop_Click only loads it. Both bind the returned table's DefaultView, apply the
' sort from cmbOrder, and pass the grid to one of three layout routines, chosen by the mark scale
' and the component-mark checkbox. clsDiemCore is shared state: the layout routines read its
' subject list, regulation and unit code, and the A4, A3 and check-sheet report handlers reuse the
' instance left by the last load. The Load handler registers the ThiLai_Style style through
' Flexgrid_setup before any layout calls Set_Style to highlight failing marks.
Imports C1.Win.C1FlexGrid
Imports System.Windows.Forms.SendKeys
Imports System.Data.SqlClient
Imports GarviLin.BLL
Imports GarviLin.BLL.Business
Imports GarviLin.Entity
Imports GarviLin.MarkCore
Imports GarviLin.MarkCore.BaoCao
Imports GarviLin.MarkCore.Entity
Imports GarviLin.MarkCore.Business
Imports GarviLin.UniLibrary

Public Class frmTongHopHocKy
    ''' <summary>
    ''' Class ID list for the selection. It starts as "0" and cmdTongHop_Click overwrites it from
    ''' HeKhoaKhoaLop1.ID_lop_list_new on every run.
    ''' </summary>
    Dim dsID_lop As String = "0"
    ''' <summary>
    ''' Program ID list, kept the same way as dsID_lop. cmdTongHop_Click refreshes it from
    ''' ID_dt_list_new.
    ''' </summary>
    Dim dsID_dt As String = "0"
    Dim mdtDanhSachSinhVien As New DataTable
    ''' <summary>
    ''' Unit code read by Doc_tham_so_he_thong. Used for the BRADANIX columns and the BELDERIO
    ''' report choice.
    ''' </summary>
    Dim Don_vi_su_dung As String = ""
    ''' <summary>
    ''' Each load or summary run replaces this with a new DiemTongHop built for the chosen system
    ''' and user. Until then, the layout and report code reads this default instance.
    ''' </summary>
    Dim clsDiemCore As New DiemTongHop

#Region "Khởi tạo form"
    ''' <summary>
    ''' Only builds the designer controls. Combos, defaults and the grid style are set later by the
    ''' Load handler.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Reads the unit code from the system-parameter table through ThamSoHeThong_BLL. Any failure
    ''' is rethrown, and the calling handler shows it in its own message box.
    ''' </summary>
    Public Sub Doc_tham_so_he_thong()
        Try
            Dim tsht As New ThamSoHeThong_BLL
            Don_vi_su_dung = tsht.Doc_tham_so("Don_vi_su_dung")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Fills the term and academic-year combos. An error is shown in a message box rather than
    ''' raised, so the Load handler carries on.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Add_Hocky(cmbHoc_ky)
            Add_Namhoc(cmbNam_hoc)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Lays out the plain summary view. There are two fixed header rows, each holding the same
    ''' caption for an info column, so the vertical merge set by Allow_merge shows one tall cell.
    ''' Info columns come first, then one column per subject, then the date and user of the summary.
    ''' Every bound column is hidden first, and only the ones named here are made visible again.
    ''' </summary>
    Private Sub FormatFlexGrid(ByVal fg As C1FlexGrid)
        With fg
            .Cols.Fixed = 1
            .Rows.Fixed = 2
            .Rows.DefaultSize = 20

            'Dong header
            .Rows(0).Height = 60
            .Cols(0).Width = 30

            Format_fix_region(fg)

            ' DataSource is the bound DataView, so .Table reaches its DataTable. The copy is used
            ' only for column names and the row count.
            Dim dt As DataTable = fg.DataSource.Table.Copy

            ' Header merging is switched on only when the loaded table has at least one row.
            If dt.Rows.Count > 0 Then Allow_merge(fg, dt.Columns.Count)

            'Anh hien thid nu dong header cot
            For i As Integer = 0 To dt.Columns.Count - 1
                ' Bound grid columns carry the table's column names, so this hides every data
                ' column before the chosen ones are shown again.
                fg.Cols(dt.Columns(i).ColumnName.ToString).Visible = False
            Next

            '-----Qui định các cột mặc định cho ds SV-----

            'STT
            .Cols(0).Visible = True
            ' Both fixed rows get the same caption so the vertical merge joins them into one
            ' header cell.
            fg(0, 0) = My.Resources.STT
            fg(1, 0) = My.Resources.STT
            fg.Cols(0).Width = 30
            fg.Cols(0).Style.TextAlign = TextAlignEnum.CenterCenter
            fg.Cols(0).AllowMerging = True

            ' Row numbers are counted from fgTongHopKy's view, which is the grid every caller
            ' passes. Data rows start at index 2, after the two fixed rows, so view row 0 is
            ' numbered 1 in grid row 2.
            Dim dv As DataView = fgTongHopKy.DataSource
            For i As Integer = 0 To dv.Count - 1
                fg.Item(i + 2, 0) = i + 1
            Next

            'Ma SV
            fg.Cols("Ma_sv").Visible = True
            fg(0, "Ma_sv") = My.Resources.Ma_sv
            fg(1, "Ma_sv") = My.Resources.Ma_sv
            fg.Cols("Ma_sv").Width = 80
            fg.Cols("Ma_sv").Style.TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("Ma_sv").AllowMerging = True

            'Ho ten SV
            fg.Cols("Ho_ten").Visible = True
            fg(0, "Ho_ten") = My.Resources.Ho_ten
            fg(1, "Ho_ten") = My.Resources.Ho_ten
            fg.Cols("Ho_ten").Width = 160
            fg.Cols("Ho_ten").Style.TextAlign = TextAlignEnum.LeftCenter
            fg.Cols("Ho_ten").AllowMerging = True

            'Ngay sinh
            fg.Cols("Ngay_sinh").Visible = True
            fg(0, "Ngay_sinh") = My.Resources.Ngay_sinh
            fg(1, "Ngay_sinh") = My.Resources.Ngay_sinh
            fg.Cols("Ngay_sinh").Style.TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("Ngay_sinh").Width = 80
            fg.Cols("Ngay_sinh").AllowMerging = True
            'Noi sinh
            fg.Cols("Noi_sinh").Visible = True
            fg(0, "Noi_sinh") = My.Resources.Noi_sinh
            fg(1, "Noi_sinh") = My.Resources.Noi_sinh
            fg.Cols("Noi_sinh").Style.TextAlign = TextAlignEnum.LeftCenter
            fg.Cols("Noi_sinh").Width = 100
            fg.Cols("Noi_sinh").AllowMerging = True
            ' This unit code comes from clsDiemCore. The BRADANIX test below uses the form's own
            ' field, read by Doc_tham_so_he_thong.
            If clsDiemCore.Don_vi_su_dung = "PELVILIO" Then fg.Cols("Noi_sinh").Visible = False

            'Ten Lop
            fg.Cols("Ten_lop").Visible = True
            fg(0, "Ten_lop") = My.Resources.Ten_lop
            fg(1, "Ten_lop") = My.Resources.Ten_lop
            fg.Cols("Ten_lop").Style.TextAlign = TextAlignEnum.LeftCenter
            fg.Cols("Ten_lop").Width = 100
            fg.Cols("Ten_lop").AllowMerging = True
            ''
            If clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or (clsDiemCore.Don_vi_su_dung = "MIVITEC" And clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe92 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81) Then
                fg.Cols("TBCHT4").Visible = True
            Else
                fg.Cols("TBCHT4").Visible = False
            End If

            ' Captions are written whether or not the column ended up visible.
            fg(0, "TBCHT4") = My.Resources.TBCHT4
            fg(1, "TBCHT4") = My.Resources.TBCHT4
            fg.Cols("TBCHT4").Width = 40
            fg.Cols("TBCHT4").Style.TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("TBCHT4").AllowMerging = True

            fg.Cols("TBCHT4").AllowMerging = True

            '''''''''''''''''''''''''
            If clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or (clsDiemCore.Don_vi_su_dung = "MIVITEC" And clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe92 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81) Then
                ' Same visibility test as TBCHT4, so the 4-point average and its grade appear or
                ' hide together.
                fg.Cols("Xep_loai4").Visible = True
            Else
                fg.Cols("Xep_loai4").Visible = False
            End If
            fg(0, "Xep_loai4") = My.Resources.Xep_loai4
            fg(1, "Xep_loai4") = My.Resources.Xep_loai4
            fg.Cols("Xep_loai4").Width = 80
            fg.Cols("Xep_loai4").Style.TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("Xep_loai4").AllowMerging = True

            'TBCHT10
            fg.Cols("TBCHT10").Visible = True
            fg(0, "TBCHT10") = My.Resources.TBCHT10
            fg(1, "TBCHT10") = My.Resources.TBCHT10
            fg.Cols("TBCHT10").Width = 45
            fg.Cols("TBCHT10").Style.TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("TBCHT10").AllowMerging = True

            'Xep_loai10
            fg.Cols("Xep_loai10").Visible = True
            fg(0, "Xep_loai10") = My.Resources.Xep_loai10
            fg(1, "Xep_loai10") = My.Resources.Xep_loai10
            fg.Cols("Xep_loai10").Width = 80
            fg.Cols("Xep_loai10").Style.TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("Xep_loai10").AllowMerging = True


            'So_mon_no
            fg.Cols("So_mon_no").Visible = True
            fg(0, "So_mon_no") = My.Resources.So_mon_no
            fg(1, "So_mon_no") = My.Resources.So_mon_no
            fg.Cols("So_mon_no").Width = 30
            fg.Cols("So_mon_no").Style.TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("So_mon_no").AllowMerging = True

            'so_tin_chi_no
            fg.Cols("So_tin_chi_no").Visible = True
            ' Both branches write the same resource caption to rows 0 and 1.
            If clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81 Then
                fg(0, "So_tin_chi_no") = My.Resources.So_tin_chi_no
                fg(1, "So_tin_chi_no") = My.Resources.So_tin_chi_no
            Else
                fg(0, "So_tin_chi_no") = My.Resources.So_tin_chi_no
                fg(1, "So_tin_chi_no") = My.Resources.So_tin_chi_no
            End If
            fg.Cols("So_tin_chi_no").Width = 30
            ' The format ###,###0 shows whole numbers with thousands grouping, e.g. 1234 as 1,234.
            fg.Cols("So_tin_chi_no").Format = "###,###0"
            fg.Cols("So_tin_chi_no").Style.TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("So_tin_chi_no").AllowMerging = True

            ' These captions are literal text, not resources. For any other unit the column stays
            ' hidden because of the hide-all loop above.
            If Don_vi_su_dung = "BRADANIX" Then
                ' Tổng số tín chỉ đăng ký
                fg.Cols("Tong_so_tin_chi_dang_ky").Visible = True
                fg(0, "Tong_so_tin_chi_dang_ky") = "Số TC đăng ký"
                fg(1, "Tong_so_tin_chi_dang_ky") = "Số TC đăng ký"
                fg.Cols("Tong_so_tin_chi_dang_ky").Width = 40
                fg.Cols("Tong_so_tin_chi_dang_ky").Style.TextAlign = TextAlignEnum.CenterCenter
                fg.Cols("Tong_so_tin_chi_dang_ky").AllowMerging = True
            End If

            '-----Qui định các cột điểm cho ds SV-----
            '+ Cot ma mon
            Dim ma_mon_ds As String

            ' Walks clsDiemCore's subject list in order. The index i also drives Encode for the
            ' credit caption.
            For i As Integer = 0 To clsDiemCore.MonHoc.Count - 1
                With clsDiemCore.MonHoc.ChuongTrinhDaoTaoChiTiet(i)
                    ' Subject column key: M, the subject ID, an underscore, then the credit value
                    ' with comma or dot replaced by underscore. ID 125 with 2.5 credits gives
                    ' M125_2_5 under either decimal separator.
                    ma_mon_ds = "M" & .ID_mon.ToString & "_" & .So_hoc_trinh.ToString.Replace(",", "_").Replace(".", "_")

                    ' A subject is shown only when both the copied table and the grid have its
                    ' column; otherwise it stays hidden from the loop above.
                    If dt.Columns.Contains(ma_mon_ds) Then
                        If fg.Cols.IndexOf(ma_mon_ds) <> -1 Then
                            fg.Cols(ma_mon_ds).Visible = True

                            ' chkMonhoc chooses between the full subject name and its short code
                            ' for header row 0.
                            If chkMonhoc.Checked Then
                                fg(0, ma_mon_ds) = .Ten_mon
                            Else
                                fg(0, ma_mon_ds) = .Ky_hieu
                            End If

                            ' Row 1 shows the credits, and Encode appends a carriage return on odd
                            ' indexes. Two neighbouring subjects with 3 credits each therefore
                            ' read "3" and "3"+CR and are not merged into one header cell.
                            fg.Item(1, ma_mon_ds) = .So_hoc_trinh.ToString & Encode(i)
                            fg.Cols(ma_mon_ds).Width = 60
                            fg.Cols(ma_mon_ds).Style.TextAlign = TextAlignEnum.CenterCenter
                        End If
                    End If

                End With
            Next

            '------------------------------------------

            fg.Cols("Ngay_tong_hop").Visible = True
            fg(0, "Ngay_tong_hop") = My.Resources.Ngay_tong_hop
            fg(1, "Ngay_tong_hop") = My.Resources.Ngay_tong_hop
            fg.Cols("Ngay_tong_hop").Width = 90
            fg.Cols("Ngay_tong_hop").Style.TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("Ngay_tong_hop").AllowMerging = True

            fg.Cols("Nguoi_tong_hop").Visible = True
            fg(0, "Nguoi_tong_hop") = My.Resources.Nguoi_tong_hop
            fg(1, "Nguoi_tong_hop") = My.Resources.Nguoi_tong_hop
            fg.Cols("Nguoi_tong_hop").Width = 90
            fg.Cols("Nguoi_tong_hop").Style.TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("Nguoi_tong_hop").AllowMerging = True

            ' Each pass overwrites Cols.Frozen, so only the final value, 10, stays in force.
            For i As Integer = 0 To 10
                fg.Cols.Frozen = i
            Next

            ' Highlighting runs last, once headers are written, over the data rows below the fixed
            ' rows.
            Set_Style(fg)
        End With
    End Sub
    ''' <summary>
    ''' Lays out the three-scale view used when cmbThangDiem's index is 3. It has three fixed rows,
    ''' and each subject gets three adjacent columns: the 10-point mark, the 4-point mark (suffix
    ''' _4) and the letter mark (suffix _C). Row 0 holds the subject, row 1 the credits and row 2
    ''' the scale label. Info columns repeat their caption in all three rows so they merge
    ''' vertically.
    ''' </summary>
    Private Sub FormatFlexGridThangDiem(ByVal fg As C1FlexGrid)
        With fg
            .Cols.Fixed = 1
            .Rows.Fixed = 3
            .Rows.DefaultSize = 20
            ' Horizontal merging in rows 0 and 1 lets one subject's name and credit text span its
            ' three scale columns.
            .Rows(0).AllowMerging = True
            .Rows(1).AllowMerging = True
            'Dong header
            .Rows(0).Height = 20
            .Rows(1).Height = 20
            ' Row 2 is taller than the other two header rows; it carries the per-column scale
            ' labels.
            .Rows(2).Height = 40
            .Cols(0).Width = 30
            Format_fix_region(fg)

            Dim dt As DataTable = fg.DataSource.Table.Copy

            If dt.Rows.Count > 0 Then Allow_merge(fg, dt.Columns.Count)

            'Anh hien thid nu dong header cot
            For i As Integer = 0 To dt.Columns.Count - 1
                fg.Cols(dt.Columns(i).ColumnName.ToString).Visible = False
            Next

            '-----Qui định các cột mặc định cho ds SV-----

            'STT
            .Cols(0).Visible = True
            fg(0, 0) = My.Resources.STT
            fg(1, 0) = My.Resources.STT
            fg(2, 0) = My.Resources.STT
            fg.Cols(0).Width = 30
            fg.Cols(0).Style.TextAlign = TextAlignEnum.CenterCenter
            fg.Cols(0).AllowMerging = True

            Dim dv As DataView = fgTongHopKy.DataSource
            For i As Integer = 0 To dv.Count - 1
                ' With three fixed rows, view row 0 is numbered 1 in grid row 3.
                fg.Item(i + 3, 0) = i + 1
            Next

            'Ma SV
            fg.Cols("Ma_sv").Visible = True
            fg(0, "Ma_sv") = My.Resources.Ma_sv
            fg(1, "Ma_sv") = My.Resources.Ma_sv
            fg(2, "Ma_sv") = My.Resources.Ma_sv
            fg.Cols("Ma_sv").Width = 80
            fg.Cols("Ma_sv").Style.TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("Ma_sv").AllowMerging = True

            'Ho ten SV
            fg.Cols("Ho_ten").Visible = True
            fg(0, "Ho_ten") = My.Resources.Ho_ten
            fg(1, "Ho_ten") = My.Resources.Ho_ten
            fg(2, "Ho_ten") = My.Resources.Ho_ten
            fg.Cols("Ho_ten").Width = 160
            fg.Cols("Ho_ten").Style.TextAlign = TextAlignEnum.LeftCenter
            fg.Cols("Ho_ten").AllowMerging = True

            'Ngay sinh
            fg.Cols("Ngay_sinh").Visible = True
            fg(0, "Ngay_sinh") = My.Resources.Ngay_sinh
            fg(1, "Ngay_sinh") = My.Resources.Ngay_sinh
            fg(2, "Ngay_sinh") = My.Resources.Ngay_sinh
            fg.Cols("Ngay_sinh").Style.TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("Ngay_sinh").Width = 80
            fg.Cols("Ngay_sinh").AllowMerging = True

            'Noi sinh
            fg.Cols("Noi_sinh").Visible = True
            fg(0, "Noi_sinh") = My.Resources.Noi_sinh
            fg(1, "Noi_sinh") = My.Resources.Noi_sinh
            fg(2, "Noi_sinh") = My.Resources.Noi_sinh
            fg.Cols("Noi_sinh").Style.TextAlign = TextAlignEnum.LeftCenter
            fg.Cols("Noi_sinh").Width = 100
            fg.Cols("Noi_sinh").AllowMerging = True
            If clsDiemCore.Don_vi_su_dung = "PELVILIO" Then fg.Cols("Noi_sinh").Visible = False
            'Ten Lop
            fg.Cols("Ten_lop").Visible = True
            fg(0, "Ten_lop") = My.Resources.Ten_lop
            fg(1, "Ten_lop") = My.Resources.Ten_lop
            ' Row 2 of this column takes a literal caption, while rows 0 and 1 use the resource.
            fg(2, "Ten_lop") = "Tên lớp"
            fg.Cols("Ten_lop").Style.TextAlign = TextAlignEnum.LeftCenter
            fg.Cols("Ten_lop").Width = 100
            fg.Cols("Ten_lop").AllowMerging = True
            ''
            If clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or (clsDiemCore.Don_vi_su_dung = "MIVITEC" And clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe92 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81) Then
                fg.Cols("TBCHT4").Visible = True
            Else
                fg.Cols("TBCHT4").Visible = False
            End If

            fg(0, "TBCHT4") = My.Resources.TBCHT4
            fg(1, "TBCHT4") = My.Resources.TBCHT4
            fg(2, "TBCHT4") = My.Resources.TBCHT4
            fg.Cols("TBCHT4").Width = 40
            fg.Cols("TBCHT4").Style.TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("TBCHT4").AllowMerging = True

            fg.Cols("TBCHT4").AllowMerging = True

            '''''''''''''''''''''''''
            If clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or (clsDiemCore.Don_vi_su_dung = "MIVITEC" And clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe92 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81) Then
                fg.Cols("Xep_loai4").Visible = True
            Else
                fg.Cols("Xep_loai4").Visible = False
            End If
            fg(0, "Xep_loai4") = My.Resources.Xep_loai4
            fg(1, "Xep_loai4") = My.Resources.Xep_loai4
            fg(2, "Xep_loai4") = My.Resources.Xep_loai4
            fg.Cols("Xep_loai4").Width = 80
            fg.Cols("Xep_loai4").Style.TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("Xep_loai4").AllowMerging = True

            'TBCHT10
            fg.Cols("TBCHT10").Visible = True
            fg(0, "TBCHT10") = My.Resources.TBCHT10
            fg(1, "TBCHT10") = My.Resources.TBCHT10
            fg(2, "TBCHT10") = My.Resources.TBCHT10
            fg.Cols("TBCHT10").Width = 45
            fg.Cols("TBCHT10").Style.TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("TBCHT10").AllowMerging = True

            'Xep_loai10
            fg.Cols("Xep_loai10").Visible = True
            fg(0, "Xep_loai10") = My.Resources.Xep_loai10
            fg(1, "Xep_loai10") = My.Resources.Xep_loai10
            fg(2, "Xep_loai10") = My.Resources.Xep_loai10
            fg.Cols("Xep_loai10").Width = 80
            fg.Cols("Xep_loai10").Style.TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("Xep_loai10").AllowMerging = True


            'So_mon_no
            fg.Cols("So_mon_no").Visible = True
            fg(0, "So_mon_no") = My.Resources.So_mon_no
            fg(1, "So_mon_no") = My.Resources.So_mon_no
            fg(2, "So_mon_no") = My.Resources.So_mon_no
            fg.Cols("So_mon_no").Width = 30
            fg.Cols("So_mon_no").Style.TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("So_mon_no").AllowMerging = True

            'so_tin_chi_no
            fg.Cols("So_tin_chi_no").Visible = True
            If clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81 Then
                fg(0, "So_tin_chi_no") = My.Resources.So_tin_chi_no
                fg(1, "So_tin_chi_no") = My.Resources.So_tin_chi_no
                fg(2, "So_tin_chi_no") = My.Resources.So_tin_chi_no
            Else
                fg(0, "So_tin_chi_no") = My.Resources.So_tin_chi_no
                fg(1, "So_tin_chi_no") = My.Resources.So_tin_chi_no
                fg(2, "So_tin_chi_no") = My.Resources.So_tin_chi_no
            End If
            fg.Cols("So_tin_chi_no").Width = 30
            fg.Cols("So_tin_chi_no").Format = "###,###0"
            fg.Cols("So_tin_chi_no").Style.TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("So_tin_chi_no").AllowMerging = True

            ' Only rows 0 and 1 get a caption for this column in this layout; row 2 is not
            ' written.
            If Don_vi_su_dung = "BRADANIX" Then
                ' Tổng số tín chỉ đăng ký
                fg.Cols("Tong_so_tin_chi_dang_ky").Visible = True
                fg(0, "Tong_so_tin_chi_dang_ky") = "Số TC đăng ký"
                fg(1, "Tong_so_tin_chi_dang_ky") = "Số TC đăng ký"
                fg.Cols("Tong_so_tin_chi_dang_ky").Width = 40
                fg.Cols("Tong_so_tin_chi_dang_ky").Style.TextAlign = TextAlignEnum.CenterCenter
                fg.Cols("Tong_so_tin_chi_dang_ky").AllowMerging = True
            End If

            '-----Qui định các cột điểm cho ds SV-----
            '+ Cot ma mon
            Dim ma_mon_ds As String

            ' Subject keys are built exactly as in FormatFlexGrid, so the base name and its _4 and
            ' _C companions match the loaded table's columns.
            For i As Integer = 0 To clsDiemCore.MonHoc.Count - 1
                With clsDiemCore.MonHoc.ChuongTrinhDaoTaoChiTiet(i)
                    ma_mon_ds = "M" & .ID_mon.ToString & "_" & .So_hoc_trinh.ToString.Replace(",", "_").Replace(".", "_")

                    If dt.Columns.Contains(ma_mon_ds) Then
                        If fg.Cols.IndexOf(ma_mon_ds) <> -1 Then
                            fg.Cols(ma_mon_ds).Visible = True
                            ' The _4 and _C columns are shown together with the base column,
                            ' forming this subject's three-column block.
                            fg.Cols(ma_mon_ds & "_4").Visible = True
                            fg.Cols(ma_mon_ds & "_C").Visible = True

                            If chkMonhoc.Checked Then
                                fg(0, ma_mon_ds) = .Ten_mon
                                fg(0, ma_mon_ds & "_4") = .Ten_mon
                                fg(0, ma_mon_ds & "_C") = .Ten_mon
                            Else
                                fg(0, ma_mon_ds) = .Ky_hieu
                                fg(0, ma_mon_ds & "_4") = .Ky_hieu
                                fg(0, ma_mon_ds & "_C") = .Ky_hieu
                            End If
                            ' The same text in all three columns, Encode's carriage return
                            ' included, is what lets row 1 merge them. The odd/even suffix still
                            ' keeps neighbouring subjects apart.
                            fg.Item(1, ma_mon_ds) = .So_hoc_trinh.ToString & Encode(i)
                            fg.Item(1, ma_mon_ds & "_4") = .So_hoc_trinh.ToString & Encode(i)
                            fg.Item(1, ma_mon_ds & "_C") = .So_hoc_trinh.ToString & Encode(i)
                            ' Row 2 differs per column, so it never merges and labels each scale
                            ' on its own.
                            fg(2, ma_mon_ds) = "Thang 10"
                            fg(2, ma_mon_ds & "_4") = "Thang 4"
                            fg(2, ma_mon_ds & "_C") = "Điểm chữ"

                            fg.Cols(ma_mon_ds).Width = 48
                            fg.Cols(ma_mon_ds & "_4").Width = 48
                            fg.Cols(ma_mon_ds & "_C").Width = 45

                            fg.Cols(ma_mon_ds).Style.TextAlign = TextAlignEnum.CenterCenter
                            fg.Cols(ma_mon_ds & "_4").Style.TextAlign = TextAlignEnum.CenterCenter
                            fg.Cols(ma_mon_ds & "_C").Style.TextAlign = TextAlignEnum.CenterCenter
                        End If
                    End If

                End With
            Next

            '------------------------------------------

            fg.Cols("Ngay_tong_hop").Visible = True
            fg(0, "Ngay_tong_hop") = My.Resources.Ngay_tong_hop
            fg(1, "Ngay_tong_hop") = My.Resources.Ngay_tong_hop
            fg(2, "Ngay_tong_hop") = My.Resources.Ngay_tong_hop
            fg.Cols("Ngay_tong_hop").Width = 90
            fg.Cols("Ngay_tong_hop").Style.TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("Ngay_tong_hop").AllowMerging = True

            fg.Cols("Nguoi_tong_hop").Visible = True
            fg(0, "Nguoi_tong_hop") = My.Resources.Nguoi_tong_hop
            fg(1, "Nguoi_tong_hop") = My.Resources.Nguoi_tong_hop
            fg(2, "Nguoi_tong_hop") = My.Resources.Nguoi_tong_hop
            fg.Cols("Nguoi_tong_hop").Width = 90
            fg.Cols("Nguoi_tong_hop").Style.TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("Nguoi_tong_hop").AllowMerging = True

            ' Only the last assignment counts, leaving Cols.Frozen at 11.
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
    ''' Lays out the component-mark view, used when chkHien_thi_diem_TP is checked and the scale
    ''' index is not 3. Its three fixed rows hold the subject name in row 0, a column label in row 1
    ''' and the credits in row 2. A subject can contribute its average column, a _TBCBP column, a
    ''' _Thi exam column, a _Thi_TH practice exam column and one column per checked mark component.
    ''' Each of these is shown only if the loaded table has it.
    ''' </summary>
    Private Sub FormatFlexGrid_MainSub(ByVal fg As C1FlexGrid)
        With fg
            .Cols.Fixed = 1
            .Rows.Fixed = 3
            .Rows.DefaultSize = 20
            'Dong header
            .Rows(0).Height = 40
            .Rows(1).Height = 35
            .Cols(0).Width = 20
            Format_fix_region(fg)

            Dim Name_mon As String
            ' Unlike the other two layouts, this reads the bound table itself rather than a copy,
            ' and it calls Allow_merge even when the table has no rows.
            Dim dt As DataTable = fg.DataSource.Table

            Allow_merge(fg, dt.Columns.Count)

            'Anh hien thid nu dong header cot
            For i As Integer = 0 To dt.Columns.Count - 1
                fg.Cols(dt.Columns(i).ColumnName.ToString).Visible = False
            Next

            '-----Qui định các cột mặc định cho ds SV-----

            'STT
            .Cols(0).Visible = True
            fg(0, 0) = My.Resources.STT
            fg(1, 0) = My.Resources.STT
            fg(2, 0) = My.Resources.STT
            fg.Cols(0).Width = 30
            fg.Cols(0).Style.TextAlign = TextAlignEnum.CenterCenter
            fg.Cols(0).AllowMerging = True

            Dim dv As DataView = fgTongHopKy.DataSource
            For i As Integer = 0 To dv.Count - 1
                ' The numbering offset follows Rows.Fixed, which is 3 here, so view row 0 lands in
                ' grid row 3.
                fg.Item(i + fg.Rows.Fixed, 0) = i + 1
            Next

            'Ma SV
            fg.Cols("Ma_sv").Visible = True
            fg(0, "Ma_sv") = My.Resources.Ma_sv
            fg(1, "Ma_sv") = My.Resources.Ma_sv
            fg(2, "Ma_sv") = My.Resources.Ma_sv
            fg.Cols("Ma_sv").Width = 80
            fg.Cols("Ma_sv").Style.TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("Ma_sv").AllowMerging = True

            'Ho ten SV
            fg.Cols("Ho_ten").Visible = True
            fg(0, "Ho_ten") = My.Resources.Ho_ten
            fg(1, "Ho_ten") = My.Resources.Ho_ten
            fg(2, "Ho_ten") = My.Resources.Ho_ten
            fg.Cols("Ho_ten").Width = 160
            fg.Cols("Ho_ten").Style.TextAlign = TextAlignEnum.LeftCenter
            fg.Cols("Ho_ten").AllowMerging = True

            'Ngay sinh
            fg.Cols("Ngay_sinh").Visible = True
            fg(0, "Ngay_sinh") = My.Resources.Ngay_sinh
            fg(1, "Ngay_sinh") = My.Resources.Ngay_sinh
            fg(2, "Ngay_sinh") = My.Resources.Ngay_sinh
            fg.Cols("Ngay_sinh").Style.TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("Ngay_sinh").Width = 80
            fg.Cols("Ngay_sinh").AllowMerging = True

            'Noi sinh
            fg.Cols("Noi_sinh").Visible = True
            fg(0, "Noi_sinh") = My.Resources.Noi_sinh
            fg(1, "Noi_sinh") = My.Resources.Noi_sinh
            fg(2, "Noi_sinh") = My.Resources.Noi_sinh
            fg.Cols("Noi_sinh").Style.TextAlign = TextAlignEnum.LeftCenter
            fg.Cols("Noi_sinh").Width = 100
            fg.Cols("Noi_sinh").AllowMerging = True
            If clsDiemCore.Don_vi_su_dung = "PELVILIO" Then fg.Cols("Noi_sinh").Visible = False

            'Ten Lop
            fg.Cols("Ten_lop").Visible = True
            fg(0, "Ten_lop") = My.Resources.Ten_lop
            fg(1, "Ten_lop") = My.Resources.Ten_lop
            fg(2, "Ten_lop") = "Tên lớp"
            fg.Cols("Ten_lop").Style.TextAlign = TextAlignEnum.LeftCenter
            fg.Cols("Ten_lop").Width = 100
            fg.Cols("Ten_lop").AllowMerging = True
            ''
            If clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or (clsDiemCore.Don_vi_su_dung = "MIVITEC" And clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe92 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81) Then
                fg.Cols("TBCHT4").Visible = True
            Else
                fg.Cols("TBCHT4").Visible = False
            End If

            fg(0, "TBCHT4") = My.Resources.TBCHT4
            fg(1, "TBCHT4") = My.Resources.TBCHT4
            fg(2, "TBCHT4") = My.Resources.TBCHT4
            fg.Cols("TBCHT4").Width = 40
            fg.Cols("TBCHT4").Style.TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("TBCHT4").AllowMerging = True

            fg.Cols("TBCHT4").AllowMerging = True

            '''''''''''''''''''''''''
            If clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or (clsDiemCore.Don_vi_su_dung = "MIVITEC" And clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe92 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81) Then
                fg.Cols("Xep_loai4").Visible = True
            Else
                fg.Cols("Xep_loai4").Visible = False
            End If
            fg(0, "Xep_loai4") = My.Resources.Xep_loai4
            fg(1, "Xep_loai4") = My.Resources.Xep_loai4
            fg(2, "Xep_loai4") = My.Resources.Xep_loai4
            fg.Cols("Xep_loai4").Width = 80
            fg.Cols("Xep_loai4").Style.TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("Xep_loai4").AllowMerging = True

            'TBCHT10
            fg.Cols("TBCHT10").Visible = True
            fg(0, "TBCHT10") = My.Resources.TBCHT10
            fg(1, "TBCHT10") = My.Resources.TBCHT10
            fg(2, "TBCHT10") = My.Resources.TBCHT10
            fg.Cols("TBCHT10").Width = 45
            fg.Cols("TBCHT10").Style.TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("TBCHT10").AllowMerging = True

            'Xep_loai10
            fg.Cols("Xep_loai10").Visible = True
            fg(0, "Xep_loai10") = My.Resources.Xep_loai10
            fg(1, "Xep_loai10") = My.Resources.Xep_loai10
            fg(2, "Xep_loai10") = My.Resources.Xep_loai10
            fg.Cols("Xep_loai10").Width = 80
            fg.Cols("Xep_loai10").Style.TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("Xep_loai10").AllowMerging = True


            'So_mon_no
            fg.Cols("So_mon_no").Visible = True
            fg(0, "So_mon_no") = My.Resources.So_mon_no
            fg(1, "So_mon_no") = My.Resources.So_mon_no
            fg(2, "So_mon_no") = My.Resources.So_mon_no
            fg.Cols("So_mon_no").Width = 30
            fg.Cols("So_mon_no").Style.TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("So_mon_no").AllowMerging = True

            'so_tin_chi_no
            fg.Cols("So_tin_chi_no").Visible = True
            If clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81 Then
                fg(0, "So_tin_chi_no") = My.Resources.So_tin_chi_no
                fg(1, "So_tin_chi_no") = My.Resources.So_tin_chi_no
                fg(2, "So_tin_chi_no") = My.Resources.So_tin_chi_no
            Else
                fg(0, "So_tin_chi_no") = My.Resources.So_tin_chi_no
                fg(1, "So_tin_chi_no") = My.Resources.So_tin_chi_no
                fg(2, "So_tin_chi_no") = My.Resources.So_tin_chi_no
            End If
            fg.Cols("So_tin_chi_no").Width = 30
            fg.Cols("So_tin_chi_no").Format = "###,###0"
            fg.Cols("So_tin_chi_no").Style.TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("So_tin_chi_no").AllowMerging = True

            If Don_vi_su_dung = "BRADANIX" Then
                ' Tổng số tín chỉ đăng ký
                fg.Cols("Tong_so_tin_chi_dang_ky").Visible = True
                fg(0, "Tong_so_tin_chi_dang_ky") = "Số TC đăng ký"
                fg(1, "Tong_so_tin_chi_dang_ky") = "Số TC đăng ký"
                fg.Cols("Tong_so_tin_chi_dang_ky").Width = 40
                fg.Cols("Tong_so_tin_chi_dang_ky").Style.TextAlign = TextAlignEnum.CenterCenter
                fg.Cols("Tong_so_tin_chi_dang_ky").AllowMerging = True
            End If

            '-----Qui định các cột điểm cho ds SV-----
            '+ Cot ma mon
            Dim ma_mon_ds As String

            For i As Integer = 0 To clsDiemCore.MonHoc.Count - 1
                With clsDiemCore.MonHoc.ChuongTrinhDaoTaoChiTiet(i)
                    ma_mon_ds = "M" & .ID_mon.ToString & "_" & .So_hoc_trinh.ToString.Replace(",", "_").Replace(".", "_")

                    ' Name_mon is the text every column of this subject puts in row 0, so all of
                    ' them merge under one heading.
                    If chkMonhoc.Checked Then
                        Name_mon = .Ten_mon
                    Else
                        Name_mon = .Ky_hieu
                    End If
                    ' Visibility here depends only on the table's columns; this layout does no
                    ' separate lookup in the grid's column list.
                    If dt.Columns.Contains(ma_mon_ds) Then
                        fg.Cols(ma_mon_ds).Visible = True
                        fg(0, ma_mon_ds) = Name_mon
                        ' Row 1 tells the columns of a subject block apart: TBC HP for the base
                        ' column, then TBCBP, Thi, Thi TH or the component symbol.
                        fg(1, ma_mon_ds) = "TBC HP"
                        fg.Item(2, ma_mon_ds) = .So_hoc_trinh.ToString & Encode(i)
                        fg.Cols(ma_mon_ds).Width = 45
                        fg.Cols(ma_mon_ds).Style.TextAlign = TextAlignEnum.CenterCenter

                        'Them cot TBCHP trong bang diem tong hop het khoa
                        Dim TBCHP As String = ma_mon_ds & "_TBCBP"
                        If dt.Columns.Contains(TBCHP) Then
                            fg.Cols(TBCHP).Visible = True
                            fg(0, TBCHP) = Name_mon
                            fg(1, TBCHP) = "TBCBP"
                            fg.Item(2, TBCHP) = .So_hoc_trinh.ToString & Encode(i)
                            fg.Cols(TBCHP).Width = 40
                            fg.Cols(TBCHP).Style.TextAlign = TextAlignEnum.CenterCenter
                        End If

                        Dim So_diem_thi As String = ma_mon_ds & "_Thi"
                        If dt.Columns.Contains(So_diem_thi) Then
                            fg.Cols(So_diem_thi).Visible = True
                            fg(0, So_diem_thi) = Name_mon
                            fg(1, So_diem_thi) = "Thi"
                            fg.Item(2, So_diem_thi) = .So_hoc_trinh.ToString & Encode(i)
                            fg.Cols(So_diem_thi).Width = 40
                            fg.Cols(So_diem_thi).Style.TextAlign = TextAlignEnum.CenterCenter
                        End If

                        ' The practice exam column is considered only for subjects flagged
                        ' Mon_ly_thuyet_thuc_hanh.
                        If .Mon_ly_thuyet_thuc_hanh = True Then
                            Dim So_diem_thi_th As String = ma_mon_ds & "_Thi_TH"
                            If dt.Columns.Contains(So_diem_thi_th) Then
                                fg.Cols(So_diem_thi_th).Visible = True
                                fg(0, So_diem_thi_th) = Name_mon
                                fg(1, So_diem_thi_th) = "Thi TH"
                                fg.Item(2, So_diem_thi_th) = .So_hoc_trinh.ToString & Encode(i)
                                fg.Cols(So_diem_thi_th).Width = 40
                                fg.Cols(So_diem_thi_th).Style.TextAlign = TextAlignEnum.CenterCenter
                            End If
                        End If

                        'Hien thi Cong thuc tinh
                        For b As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                            ' Only components marked Checked in clsDiemCore get a column. Its key
                            ' is the subject key, an underscore and the component ID, e.g.
                            ' M125_3_7 for component 7.
                            If clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(b).Checked Then
                                Dim Ma_cot_diem As String = ma_mon_ds & "_" & clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(b).ID_thanh_phan.ToString
                                If dt.Columns.Contains(Ma_cot_diem) Then
                                    fg.Cols(Ma_cot_diem).Visible = True
                                    fg(0, Ma_cot_diem) = Name_mon
                                    fg(1, Ma_cot_diem) = clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(b).Ky_hieu
                                    fg.Item(2, Ma_cot_diem) = .So_hoc_trinh.ToString & Encode(i)
                                    fg.Cols(Ma_cot_diem).Width = 40
                                    fg.Cols(Ma_cot_diem).Style.TextAlign = TextAlignEnum.CenterCenter
                                End If
                            End If
                        Next
                    End If

                End With
            Next

            '------------------------------------------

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

            ' Highlights are applied once all header text is in place.
            Set_Style(fg)
        End With
    End Sub
    ''' <summary>
    ''' Returns a carriage return for odd i and an empty string for even i. For i = 0, 1, 2 the
    ''' suffixes are empty, CR, empty, so adjacent subjects alternate between two spellings of the
    ''' same credit number.
    ''' </summary>
    Private Function Encode(ByVal i As Integer) As String
        If i Mod 2 <> 0 Then
            Return vbCr
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Allows merging in fixed cells only, so data cells never merge. With component marks shown,
    ''' all three header rows merge across and every column from 0 merges down. Otherwise only row 1
    ''' merges across, and columns from index 1 merge down. Column_count is the bound table's column
    ''' count, used as a range of grid column indexes.
    ''' </summary>
    Private Sub Allow_merge(ByVal fg As C1FlexGrid, ByVal Column_count As Integer)
        Dim i As Integer
        fg.AllowMerging = AllowMergingEnum.FixedOnly
        If chkHien_thi_diem_TP.Checked Then
            fg.Rows(0).AllowMerging = True
            fg.Rows(1).AllowMerging = True
            fg.Rows(2).AllowMerging = True
            For i = 0 To Column_count - 1
                fg.Cols(i).AllowMerging = True
            Next
        Else
            fg.Rows(1).AllowMerging = True
            For i = 1 To Column_count - 1
                fg.Cols(i).AllowMerging = True
            Next
        End If
    End Sub
    ''' <summary>
    ''' Sets the look shared by all three layouts. Fixed cells are bold 10-point Times New Roman on
    ''' the system control colour, normal cells are regular 11-point on white, and all cells have
    ''' sandy-brown borders and centred text.
    ''' </summary>
    Private Sub Format_fix_region(ByVal fg As C1FlexGrid)
        With fg
            ' Each layout calls this after setting DefaultSize to 20, so 25 is the row height that
            ' remains.
            .Rows.DefaultSize = 25

            .Styles.Fixed.BackColor = System.Drawing.Color.FromName("Control")
            .Styles.Fixed.Border.Color = System.Drawing.Color.SandyBrown
            .Styles.Fixed.Font = New System.Drawing.Font("Times New Roman", 10, FontStyle.Bold)
            .Styles.Fixed.TextAlign = TextAlignEnum.CenterCenter

            .Styles.Normal.BackColor = System.Drawing.Color.White
            .Styles.Normal.Border.Style = BorderStyleEnum.Flat
            .Styles.Normal.Border.Color = System.Drawing.Color.SandyBrown
            .Styles.Normal.Font = New System.Drawing.Font("Times New Roman", 11, FontStyle.Regular)
            .Styles.Normal.TextAlign = TextAlignEnum.CenterCenter

        End With
    End Sub
    ''' <summary>
    ''' Thiết lập font cho bảng
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_Style(ByVal fg As C1FlexGrid)
        ' Clears and reapplies the failing-mark highlight on every data row from column 12 onward,
        ' so a re-sort or a new layout keeps no stale highlight. A cell is tested only if its
        ' column name starts with M and its text is not empty. Scale index 0 marks a number below
        ' QuyChe.Diem_hoc_phan_dat, e.g. 3.5 against a pass mark of 4. Index 1 marks exactly 0.0,
        ' index 2 marks F, and index 3 marks nothing.
        For i As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
            For j As Integer = 12 To fg.Cols.Count - 1
                ' Passing Nothing removes any custom style the cell held before the test below.
                fg.SetCellStyle(i, j, CType(Nothing, C1.Win.C1FlexGrid.CellStyle))
                If Mid(fg.Cols(j).Name, 1, 1) = "M" And fg(i, j).ToString <> "" Then
                    If cmbThangDiem.SelectedIndex = 0 Then
                        ' AndAlso keeps non-numeric text, such as a letter grade, from reaching
                        ' the Double conversion.
                        If IsNumeric(fg(i, j).ToString) AndAlso CType(fg(i, j).ToString, Double) < clsDiemCore.QuyChe.Diem_hoc_phan_dat Then
                            fg.SetCellStyle(i, j, fg.Styles("ThiLai_Style"))
                        End If
                    ElseIf cmbThangDiem.SelectedIndex = 1 Then
                        If fg(i, j).ToString = "0.0" Then
                            fg.SetCellStyle(i, j, fg.Styles("ThiLai_Style"))
                        End If
                    ElseIf cmbThangDiem.SelectedIndex = 2 Then
                        If fg(i, j).ToString = "F" Then
                            fg.SetCellStyle(i, j, fg.Styles("ThiLai_Style"))
                        End If

                    End If
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Khai báo font chữ cho bảng
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub Flexgrid_setup(ByVal fg As C1FlexGrid)
        ' Registers the ThiLai_Style style that Set_Style looks up by name: red text on light
        ' grey, grey border, centred, 11-point Times New Roman. The Load handler calls it on
        ' fgTongHopKy before any layout runs.
        Dim f As New System.Drawing.Font("Times New Roman", 11, FontStyle.Regular, GraphicsUnit.Point)
        Dim cs As CellStyle = fg.Styles.Add("ThiLai_Style")
        cs.BackColor = Color.LightGray
        cs.Border.Color = Color.Gray
        cs.ForeColor = Color.Red
        cs.Font = f
        cs.TextAlign = TextAlignEnum.CenterCenter
    End Sub
#End Region

    ''' <summary>
    ''' Returns False at the first missing choice, in this order: selector, term, year, attempt. It
    ''' shows a message and focuses the matching control.
    ''' </summary>
    Private Function CheckValidate() As Boolean


        ' Because these tests are joined with And, this stops only when system, faculty and cohort
        ' are all unset; choosing any one of them passes this check.
        If HeKhoaKhoaLop1.ID_he <= 0 And HeKhoaKhoaLop1.ID_khoa <= 0 And HeKhoaKhoaLop1.Khoa_hoc = 0 Then
            Thongbao("Bạn phải chọn học hệ đào tạo, khoa và khóa học trước khi tổng hợp", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            HeKhoaKhoaLop1.cmbID_he.Focus()
            Return False
        End If

        If cmbHoc_ky.SelectedIndex < 0 Then
            Thongbao("Bạn phải chọn học kỳ trước khi tổng hợp hoặc in", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            cmbHoc_ky.Focus()
            Return False
        End If

        ' The year is tested by its text, so typed text also counts as a choice.
        If cmbNam_hoc.Text = "" Then
            Thongbao("Bạn phải chọn năm học trước khi tổng hợp hoặc in", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            cmbNam_hoc.Focus()
            Return False
        End If

        If cmbLan_thi.SelectedIndex < 0 Then
            Thongbao("Bạn phải chọn lần thi trước khi tổng hợp hoặc in", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            cmbLan_thi.Focus()
            Return False
        End If

        Return True

    End Function
    ''' <summary>
    ''' Appends a totals row to dt_main and returns the same table. Tong_so is summed over all rows,
    ''' and every column whose name contains SL or PT is summed into row 0 of mang_so. Each SL
    ''' column receives its sum. Each PT column is recomputed from the column just before it, so
    ''' every PT column must directly follow its SL column.
    ''' </summary>
    Private Function Tinh_tong_cong_data(ByVal dt_main As DataTable) As DataTable
        Try
            Dim row_tong_so As DataRow
            row_tong_so = dt_main.NewRow()
            ' The "Tổng số" label goes in Ten_mon when that column exists, otherwise in Ten_lop.
            If dt_main.Columns.Contains("Ten_mon") Then
                row_tong_so("Ten_mon") = "Tổng số"
            ElseIf dt_main.Columns.Contains("Ten_lop") Then
                row_tong_so("Ten_lop") = "Tổng số"
            End If

            Dim So_ban_ghi As Integer = 0
            ' Bounds (1, n) give two rows of n+1 slots each; only row 0 is used.
            Dim mang_so(1, dt_main.Columns.Count) As Integer

            For i As Integer = 0 To dt_main.Rows.Count - 1
                So_ban_ghi += dt_main.Rows(i)("Tong_so")
                Dim So_giam As Integer = 0
                Dim Tong_so_giam As Double = 0
                For k As Integer = 0 To dt_main.Columns.Count - 1
                    If dt_main.Columns(k).ColumnName.Contains("SL") Or dt_main.Columns(k).ColumnName.Contains("PT") Then
                        ' Empty cells count as 0. IIf evaluates both branches before choosing one.
                        mang_so(0, k) += IIf(dt_main.Rows(i)(dt_main.Columns(k).ColumnName).ToString = "", 0, dt_main.Rows(i)(dt_main.Columns(k).ColumnName))
                    End If

                Next
            Next
            row_tong_so("Tong_so") = So_ban_ghi
            For i As Integer = 0 To dt_main.Columns.Count - 1
                If dt_main.Columns(i).ColumnName.Contains("SL") Then
                    row_tong_so(dt_main.Columns(i).ColumnName) = mang_so(0, i)
                End If
                If dt_main.Columns(i).ColumnName.Contains("PT") Then
                    ' Example: an SL total of 3 out of 8 records gives 37.5. The added 0.000001
                    ' lifts a value sitting on a midpoint above it, so Math.Round's default
                    ' round-half-to-even rounds it up instead.
                    row_tong_so(dt_main.Columns(i).ColumnName) = Math.Round(((mang_so(0, i - 1) / So_ban_ghi) * 100) + 0.000001, 2)
                End If
            Next
            dt_main.Rows.Add(row_tong_so)

            Return dt_main
        Catch ex As Exception
            ' On error the message is shown and the function returns Nothing.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
    ''' <summary>
    ''' Runs a full summary without user input. It sets the class lists on gobjUser, runs the Load
    ''' handler, fills the selectors and calls cmdTongHop_Click. gError is cleared first and set by
    ''' the handlers on failure, so the result is True only if neither the load nor the summary
    ''' failed, and False on any exception raised here.
    ''' </summary>
    Public Function AutoTest(ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal Khoa_hoc As Integer, ByVal ID_lop_list As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Lan_thi As Integer) As Boolean
        Try
            gError = False
            gobjUser.dsID_lop = ID_lop_list
            gobjUser.dsID_lop_sql = ID_lop_list

            ' Load runs first so the combos are filled before values are set; its defaults, such
            ' as cmbLan_thi index 0, are then overridden below.
            Call frmTongHopHocKy_Load(Nothing, Nothing)
            HeKhoaKhoaLop1.cmbID_he.SelectedValue = ID_he
            HeKhoaKhoaLop1.cmbID_khoa.SelectedValue = ID_khoa
            HeKhoaKhoaLop1.cmbKhoa_hoc.SelectedValue = Khoa_hoc
            cmbHoc_ky.SelectedValue = Hoc_ky
            cmbLan_thi.SelectedIndex = Lan_thi
            cmbNam_hoc.Text = Nam_hoc
            Call cmdTongHop_Click(Nothing, Nothing)
            Return Not gError
        Catch ex As Exception
            Return False
        End Try

    End Function
    Private Sub frmTongHopHocKy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Steps run in this order: read the unit code, fill the combos, register ThiLai_Style,
        ' then load the selector and set the combo indexes.
        Try
            Call Doc_tham_so_he_thong()
            Call LoadComboBox()
            Flexgrid_setup(fgTongHopKy)
            HeKhoaKhoaLop1.Load_HeKhoaKhoa()
            ' Defaults are the first exam attempt and scale index 0, which Set_Style and the
            ' reports treat as the 10-point scale.
            cmbLan_thi.SelectedIndex = 0
            cmbThangDiem.SelectedIndex = 0

            'Sắp xếp theo Ten + Ho
            cmbOrder.SelectedIndex = 0
            ThietLapHienThiBaoCao(cmdPrint, Nothing)
        Catch ex As Exception
            ' gError records the failure for AutoTest.
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try


    End Sub
    ''' <summary>
    ''' Fills the whole form with a vertical (90 degree) gradient from gBgColor1 to gBgColor2,
    ''' disposing the brush after each paint.
    ''' </summary>
    Private Sub frmTongHopHocKy_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim oRectangle As Rectangle
        oRectangle = New Rectangle(0, 0, Width, Height)
        Dim oBrush As Brush
        oBrush = New System.Drawing.Drawing2D.LinearGradientBrush(oRectangle, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(oBrush, 0, 0, Width, Height)
        oBrush.Dispose()
    End Sub
    Private Sub frmTongHopHocKy_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Delete is passed to HandleCombo_Delkey for this form, and Escape closes the form. F5
        ' shows the timing totals of the last DiemTongHop run, split into database time and
        ' processing time.
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
        If e.KeyCode = Keys.Escape Then Me.Close()
        If e.KeyCode = Keys.F5 Then
            Thongbao("Tổng thời gian xử lý là: " & clsDiemCore.TotalSeconds.ToString & " giây - Trong đó Truy vấn dữ liệu: " & clsDiemCore.TotalSeconds_Database.ToString & " giây; Xử lý nghiệp vụ: " & clsDiemCore.TotalSeconds_Process.ToString & " giây", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub
#Region "Bắt sự kiện"
    ''' <summary>
    ''' Copies the selector's current ID lists into dsID_dt and dsID_lop. Any error is shown, not
    ''' raised.
    ''' </summary>
    Private Sub HeKhoaKhoaLop1_HeKhoaKhoaChuyenNganhLop_Selected_()
        Try
            dsID_dt = HeKhoaKhoaLop1.ID_dt_list
            dsID_lop = HeKhoaKhoaLop1.ID_lop_list
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#Region "Xử lý thao tác tìm kiếm, tổng kết và in"

    ''' <summary>
    ''' Loads marks that were already summarised, without recomputing them. After validation, a new
    ''' DiemTongHop replaces clsDiemCore and the chosen loader returns the table. The view is bound,
    ''' counted, sorted through cmbOrder's handler and laid out. Scale index 3 takes the three-scale
    ''' layout; otherwise the component checkbox picks the component layout or the plain one.
    ''' </summary>
    Private Sub cmdLocDiemTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLocDiemTongHop.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim Hoc_ky As Integer
            Dim ID_he As Integer
            Dim Hocky_name As String

            If CheckValidate() Then
                ID_he = HeKhoaKhoaLop1.ID_he
                Hoc_ky = cmbHoc_ky.SelectedValue
                Hocky_name = cmbNam_hoc.Text
                clsDiemCore = New DiemTongHop(HeKhoaKhoaLop1.ID_he, gobjUser.UserName)

                Dim dt As DataTable

                ' Attempt index 0 uses the XetHocBong loader. Every other index uses the general
                ' loader, with True in the position where cmdTongHop_Click passes
                ' Hien_thi_an_chu_O.
                If cmbLan_thi.SelectedIndex = 0 Then
                    dt = clsDiemCore.Load_DiemTongHopHocKy_XetHocBong(Hoc_ky, Hocky_name, HeKhoaKhoaLop1.objLop, cmbThangDiem.SelectedIndex, chkGhi_chu.Checked, chkHien_thi_hp_khong_tinh_TBC.Checked, chkHien_thi_diem_TP.Checked, False)
                Else
                    dt = clsDiemCore.Load_DiemTongHopHocKy(Hoc_ky, Hocky_name, HeKhoaKhoaLop1.objLop, cmbThangDiem.SelectedIndex, chkGhi_chu.Checked, chkHien_thi_hp_khong_tinh_TBC.Checked, chkHien_thi_diem_TP.Checked, False, True, chkHien_thi_cac_lan_diem.Checked)
                End If

                fgTongHopKy.DataSource = dt.DefaultView

                ' Counted on the new view before any name filter is applied to it.
                labSo_ban_ghi.Text = dt.DefaultView.Count

                ' Sorting comes before the layout, so the Set_Style call at the end of the layout
                ' sees the rows in their final order.
                Call cmbOrder_SelectedIndexChanged(Nothing, Nothing)
                ' Scale index 3 overrides the component checkbox; the three-scale layout shows no
                ' component columns.
                If cmbThangDiem.SelectedIndex = 3 Then
                    FormatFlexGridThangDiem(fgTongHopKy)
                Else
                    If chkHien_thi_diem_TP.Checked Then
                        FormatFlexGrid_MainSub(fgTongHopKy)
                    Else
                        FormatFlexGrid(fgTongHopKy)
                    End If
                End If
            End If
            ' Also reached when validation fails, so the cursor is reset on that path too.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Runs the summary and then loads it; it differs from cmdLocDiemTongHop_Click only in the
    ''' computation step first. The unit code is read again so the BRADANIX column test uses the
    ''' current value. Attempt index 0 runs and loads the XetHocBong summary. Other attempts run
    ''' TongHopDiemHocKy, passing whether retaken course units are included, and load through the
    ''' general loader.
    ''' </summary>
    Private Sub cmdTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTongHop.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim Hoc_ky As Integer
            Dim ID_he As Integer
            Dim Hocky_name As String

            If CheckValidate() Then
                Call Doc_tham_so_he_thong()
                ID_he = HeKhoaKhoaLop1.ID_he
                Hoc_ky = cmbHoc_ky.SelectedValue
                Hocky_name = cmbNam_hoc.Text
                Dim so_cach_lam_tron As Integer = 0
                Dim Hien_thi_an_chu_O As Boolean = True
                If cmbThangDiem.SelectedIndex = 2 Then
                    so_cach_lam_tron = 0
                ElseIf cmbThangDiem.SelectedIndex = 1 Then
                    so_cach_lam_tron = 1
                Else
                    so_cach_lam_tron = 2
                End If

                ' When retaken units are included, Hien_thi_an_chu_O goes to the loader as False;
                ' otherwise it stays True.
                If chkTinh_HP_hoc_lai.Checked = True Then Hien_thi_an_chu_O = False

                ' The form's class and program lists are refreshed from the selector's _new lists
                ' on each run.
                dsID_lop = HeKhoaKhoaLop1.ID_lop_list_new
                dsID_dt = HeKhoaKhoaLop1.ID_dt_list_new

                Dim pdt As DataTable
                clsDiemCore = New DiemTongHop(HeKhoaKhoaLop1.ID_he, gobjUser.UserName)

                If cmbLan_thi.SelectedIndex = 0 Then
                    'Gọi store tổng hợp điểm, rồi load kết quả
                    clsDiemCore.TongHopDiemHocKy_XetHocBong(Hoc_ky, Hocky_name, HeKhoaKhoaLop1.objLop)
                    pdt = clsDiemCore.Load_DiemTongHopHocKy_XetHocBong(Hoc_ky, Hocky_name, HeKhoaKhoaLop1.objLop, cmbThangDiem.SelectedIndex, chkGhi_chu.Checked, chkHien_thi_hp_khong_tinh_TBC.Checked, chkHien_thi_diem_TP.Checked, False)
                Else
                    clsDiemCore.TongHopDiemHocKy(Hoc_ky, Hocky_name, HeKhoaKhoaLop1.objLop, chkTinh_HP_hoc_lai.Checked)
                    pdt = clsDiemCore.Load_DiemTongHopHocKy(Hoc_ky, Hocky_name, HeKhoaKhoaLop1.objLop, cmbThangDiem.SelectedIndex, chkGhi_chu.Checked, chkHien_thi_hp_khong_tinh_TBC.Checked, chkHien_thi_diem_TP.Checked, False, Hien_thi_an_chu_O, chkHien_thi_cac_lan_diem.Checked)
                End If
                fgTongHopKy.DataSource = pdt.DefaultView

                labSo_ban_ghi.Text = pdt.DefaultView.Count
                Call cmbOrder_SelectedIndexChanged(Nothing, Nothing)

                If cmbThangDiem.SelectedIndex = 3 Then
                    FormatFlexGridThangDiem(fgTongHopKy)
                Else
                    If chkHien_thi_diem_TP.Checked Then
                        FormatFlexGrid_MainSub(fgTongHopKy)
                    Else
                        FormatFlexGrid(fgTongHopKy)
                    End If
                End If
            End If
        Catch ex As Exception
            ' gError tells AutoTest that the run failed. The cursor is reset here and again after
            ' the block.
            gError = True
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Requires a system to be chosen. It calls the per-class statistics form's ShowDialog overload
    ''' with the system, the term as combo index plus one, the year text and the attempt index.
    ''' </summary>
    Private Sub cmdThongKeXepLoai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThongKeXepLoai.Click
        Try
            If HeKhoaKhoaLop1.ID_he > 0 Then
                Dim frmThongKeXepLoai As New frmThongKeXepLoaiHocTapTheoLop
                frmThongKeXepLoai.ShowDialog(HeKhoaKhoaLop1.ID_he, cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, cmbLan_thi.SelectedIndex, False)
                frmThongKeXepLoai.MdiParent = frmMain
                frmThongKeXepLoai.StartPosition = FormStartPosition.CenterScreen
                frmThongKeXepLoai.WindowState = FormWindowState.Maximized
            Else
                Thongbao("Bạn phải chọn hệ đào tạo !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Sorts the bound view: index 0 by Hoten_Order, 1 by student code, 2 by class then student
    ''' code. Set_Style then reapplies the highlights, because the rows have moved under the styled
    ''' cells. Nothing happens while no data is bound.
    ''' </summary>
    Private Sub cmbOrder_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOrder.SelectedIndexChanged
        Try
            Dim dv As DataView = fgTongHopKy.DataSource
            If Not dv Is Nothing Then
                If cmbOrder.SelectedIndex = 0 Then
                    dv.Sort = "Hoten_Order"
                ElseIf cmbOrder.SelectedIndex = 1 Then
                    dv.Sort = "Ma_sv"
                ElseIf cmbOrder.SelectedIndex = 2 Then
                    dv.Sort = "Ten_lop, Ma_sv"
                End If
                Set_Style(fgTongHopKy)
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Filters the view to rows whose student code equals the text exactly or whose name contains
    ''' it; empty text clears the filter. Single quotes are doubled for DataView expression syntax,
    ''' so ab'c becomes ab''c. With nothing bound, dv is Nothing and the resulting error is shown.
    ''' </summary>
    Private Sub txtMa_ho_ten_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMa_ho_ten.TextChanged
        Try
            Dim dv As DataView = fgTongHopKy.DataSource
            Dim strFilter As String = ""

            If txtMa_ho_ten.Text <> "" Then
                Dim strText As String = txtMa_ho_ten.Text.Replace("'", "''")
                strFilter = "Ma_sv='" & strText & "' Or Ho_ten Like '%" & strText & "%'"
            End If
            dv.RowFilter = strFilter

        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Prints the A4 landscape summary of the bound view. The classification string comes from the
    ''' 10-point routine for scale index 0 and from the 4-point routine for any other index. With
    ''' component marks shown, the report name depends on the unit code, compared in upper case, and
    ''' the process-marks builder is used. Otherwise the plain A4 report is built from clsDiemCore's
    ''' subject table.
    ''' </summary>
    Private Sub cmdInBangDiemChiTiet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInBangDiemChiTiet.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim mdtMonhoc As DataTable
            Dim Quanthe_value As String
            Dim tieu_de As String
            Dim nganh As String
            Dim rpt As frmReportView

            If Not fgTongHopKy.DataSource Is Nothing Then
                'Lay tieu de Bang diem
                tieu_de = "KẾT QUẢ HỌC TẬP HỌC KỲ " & CType(cmbHoc_ky.SelectedIndex + 1, String) & " NĂM HỌC " & cmbNam_hoc.Text
                nganh = HeKhoaKhoaLop1.Tieu_de

                mdtMonhoc = clsDiemCore.DanhSachMonHoc
                'lay chuoi tong hop
                Dim dv As DataView = CType(fgTongHopKy.DataSource, DataView)
                If cmbThangDiem.SelectedIndex = 0 Then
                    Quanthe_value = clsDiemCore.get_TongHopPhanLoaiKetQuaKiem_Thang10(dv)
                Else
                    Quanthe_value = clsDiemCore.get_TongHopPhanLoaiKetQuaKiem_Thang4(dv)
                End If
                ' Re-read the unit code just before choosing the BELDERIO report variant.
                Call Doc_tham_so_he_thong()

                If chkHien_thi_diem_TP.Checked = True Then
                    Dim pstrReportName As String = ""
                    If Don_vi_su_dung.ToUpper = "BELDERIO" Then
                        pstrReportName = "TongHopKetQuaDiemTheoHocKyA4Ngang_HienThiDiem_QuaTrinh_NoiVu"
                    Else
                        pstrReportName = "TongHopKetQuaDiemTheoHocKyA4Ngang_HienThiDiem_QuaTrinh"
                    End If
                    Call TaoBaoCaoTongHopDiem_Hoc_Ky_HienThiDiem_QuaTrinh(C1Report1, pstrReportName, dv, chkMonhoc.Checked, Quanthe_value, tieu_de, nganh, "", cmbThangDiem.SelectedIndex, clsDiemCore, dv.Table)
                    rpt = New frmReportView
                    rpt.mReportName = pstrReportName
                    rpt.mdtData = dv
                    rpt.ShowDialog(C1Report1, False)
                Else
                    Call TaoBaoCaoTongHopDiem_Hoc_Ky(C1Report1, "TongHopKetQuaDiemTheoHocKyA4Ngang", dv, mdtMonhoc, chkMonhoc.Checked, Quanthe_value, tieu_de, nganh, " ", " ", cmbThangDiem.SelectedIndex)
                    rpt = New frmReportView
                    rpt.mReportName = "TongHopKetQuaDiemTheoHocKyA4Ngang"
                    rpt.mdtData = dv

                    rpt.ShowDialog(C1Report1, False)
                End If
            Else
                Thongbao("Không có dữ liệu, Bạn phải tổng hợp dữ liệu điểm trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Prints the short summary from a copy of the bound table. It adds TBCHT and Xep_loai when
    ''' missing and fills them from the 10-point columns for scale index 0, or from the 4-point
    ''' columns otherwise. The report is then shown sorted by class and student code, and the grid's
    ''' own table is left unchanged.
    ''' </summary>
    Private Sub cmdInBangDiemTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        Try
            If CheckValidate() Then
                ' The copy holds every row of the table, regardless of the view's name filter.
                Dim dt As DataTable = fgTongHopKy.DataSource.Table.Copy
                If dt.Rows.Count > 0 Then
                    Dim tieu_de As String
                    Dim nganh As String
                    tieu_de = "KẾT QUẢ HỌC TẬP HỌC KỲ " & CType(cmbHoc_ky.SelectedIndex + 1, String) & " NĂM HỌC " & cmbNam_hoc.Text
                    nganh = HeKhoaKhoaLop1.Tieu_de
                    ' A missing column is added with the default String type; an existing column
                    ' keeps its type.
                    If Not dt.Columns.Contains("TBCHT") Then dt.Columns.Add("TBCHT")
                    If Not dt.Columns.Contains("Xep_loai") Then dt.Columns.Add("Xep_loai")
                    For Each row As DataRow In dt.Rows
                        If cmbThangDiem.SelectedIndex = 0 Then
                            row("TBCHT") = row("TBCHT10")
                            row("Xep_loai") = row("Xep_loai10")
                        Else
                            row("TBCHT") = row("TBCHT4")
                            row("Xep_loai") = row("Xep_loai4")
                        End If
                    Next
                    Dim rpt As New frmReportView
                    ' The sort is set on the copy's view, which is what the report receives.
                    dt.DefaultView.Sort = "Ten_lop, Ma_sv"
                    rpt.mReportName = "TongHopKetQuaTongHopTheoHocKy"
                    rpt.ShowDialog("TongHopKetQuaTongHopTheoHocKy", dt.DefaultView, tieu_de, nganh, "", "", False)
                Else
                    Thongbao("Bạn hãy chọn khoa để in tổng hợp", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Prints the A3 landscape report; its title uses the term combo's text rather than its index.
    ''' Component marks use the A3 process-marks report. Otherwise, scale index 3 gives the
    ''' multi-scale report and any other index gives the standard A3 report, both built from the
    ''' subject table.
    ''' </summary>
    Private Sub cmdPrintA3ngang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintA3ngang.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim tieu_de As String
            Dim nganh As String

            Dim Don_vi_tinh As String
            tieu_de = "KẾT QUẢ HỌC TẬP HỌC KỲ: " & cmbHoc_ky.Text & " - NĂM HỌC: " & cmbNam_hoc.Text
            nganh = HeKhoaKhoaLop1.Tieu_de
            Don_vi_tinh = "Số học trình"
            Dim dt_monhoc As DataTable

            dt_monhoc = clsDiemCore.DanhSachMonHoc
            Dim dv As DataView = CType(fgTongHopKy.DataSource, DataView)
            Dim quan_the As String = ""
            If cmbThangDiem.SelectedIndex = 0 Then
                quan_the = clsDiemCore.get_TongHopPhanLoaiKetQuaKiem_Thang10(dv)
            Else
                quan_the = clsDiemCore.get_TongHopPhanLoaiKetQuaKiem_Thang4(dv)
            End If


            If chkHien_thi_diem_TP.Checked = True Then
                TaoBaoCaoTongHopDiem_Hoc_Ky_HienThiDiem_QuaTrinh_A3_Ngang(C1Report1, "TongHopKetQuaDiemTheoHocKyA3_Ngang_HienThiDiem_QuaTrinh", dv, chkMonhoc.Checked, quan_the, tieu_de, nganh, "", cmbThangDiem.SelectedIndex, clsDiemCore, dv.Table)
                Dim rpt As New frmReportView
                rpt.mReportName = "TongHopKetQuaDiemTheoHocKyA3_Ngang_HienThiDiem_QuaTrinh"
                rpt.mdtData = dv
                rpt.ShowDialog(C1Report1, False)
            Else
                Dim rpt As New frmReportView
                If cmbThangDiem.SelectedIndex = 3 Then
                    TaoBaoCaoTongHopDiem_Toan_Khoa_A3_3ThangDiem(C1Report1, "TongHopKetQuaDiemTheoToanKhoaA3_CacDauDiem", dv, dt_monhoc, chkMonhoc.Checked, quan_the, tieu_de, nganh, "", 0, "")
                    rpt.mReportName = "TongHopKetQuaDiemTheoToanKhoaA3_CacDauDiem"
                Else
                    TaoBaoCaoTongHopDiem_Toan_Khoa_A3(C1Report1, "TongHopKetQuaDiemTheoToanKhoaA3", dv, dt_monhoc, chkMonhoc.Checked, quan_the, tieu_de, nganh, "", 0)
                    rpt.mReportName = "TongHopKetQuaDiemTheoToanKhoaA3"
                End If
                rpt.mdtData = dv
                rpt.ShowDialog(C1Report1, False)

            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Prints the first sheet of the A3 check report, always with the 10-point classification
    ''' string, whatever scale is chosen.
    ''' </summary>
    Private Sub cmdBangDiemKiemTraTo1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBangDiemKiemTraTo1.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim tieu_de As String
            Dim nganh As String
            Dim Don_vi_tinh As String
            tieu_de = "KẾT QUẢ HỌC TẬP HỌC KỲ "
            nganh = HeKhoaKhoaLop1.Tieu_de
            Don_vi_tinh = "Số học trình"
            'Danh sach mon hoc
            Dim dt_monhoc As DataTable
            dt_monhoc = clsDiemCore.DanhSachMonHoc
            Dim so_mon_no As Integer = 0


            Dim dv As DataView = CType(fgTongHopKy.DataSource, DataView)
            Dim dt As DataTable
            dt = dv.Table.Copy

            ' For every column named M<ID>_<credits> after a subject, checks whether that
            ' subject's column holds at least one non-empty mark in any row.
            For i As Integer = 0 To dv.Table.Columns.Count - 1
                For b As Integer = 0 To clsDiemCore.MonHoc.Count - 1
                    If dv.Table.Columns(i).ColumnName = "M" & CType(CType(clsDiemCore.MonHoc.ChuongTrinhDaoTaoChiTiet(b), MonHoc).ID_mon, String) & "_" & CType(clsDiemCore.MonHoc.ChuongTrinhDaoTaoChiTiet(b), ChuongTrinhDaoTaoChiTiet).So_hoc_trinh.ToString.Replace(",", "_").Replace(".", "_") Then

                        With dt.DefaultView
                            ' The filter is set on the copy's default view, so the grid's view
                            ' keeps its own sort and filter. A subject column with at least one
                            ' row left adds one to the count.
                            .RowFilter = dv.Table.Columns(i).ColumnName & "<>''"
                            If dt.DefaultView.Count > 0 Then
                                so_mon_no = so_mon_no + 1
                            End If
                        End With

                    End If
                Next
            Next

            Dim So_mon_toi_da_hien_thi_trong_1_trang As Integer
            Dim Index_start As Integer
            Dim quan_the As String

            ' When more than 8 subjects have marks, this sheet starts at subject 0 and shows about
            ' half the subject table. The split is Rows.Count / 2 + 0.01 rounded: 13 subjects give
            ' 6.51, so 7, where a plain 6.5 would round to even, 6. The test uses the count of
            ' subjects with marks, while the split uses the full subject table. With 8 or fewer,
            ' both values stay 0.
            If so_mon_no > 8 Then
                So_mon_toi_da_hien_thi_trong_1_trang = CType(Math.Round((dt_monhoc.Rows.Count / 2 + 0.01), 0), Integer)
                Index_start = 0
            End If

            quan_the = clsDiemCore.get_TongHopPhanLoaiKetQuaKiem_Thang10(dv)
            If chkHien_thi_diem_TP.Checked = True Then
                Call TaoBaoCaoTongHopDiem_Hoc_Ky_HienThiDiem_QuaTrinh_A3_Ngang_DayDu_To1(C1Report1, "TongHopKetQuaDiemTheoHocKyA3_Ngang_HienThiDiem_QuaTrinh", dv, chkMonhoc.Checked, quan_the, tieu_de, nganh, "", cmbThangDiem.SelectedIndex, clsDiemCore, So_mon_toi_da_hien_thi_trong_1_trang, Index_start, dv.Table)
                Dim rpt As New frmReportView
                rpt.mReportName = "TongHopKetQuaDiemTheoHocKyA3_Ngang_HienThiDiem_QuaTrinh"
                rpt.mdtData = dv
                rpt.ShowDialog(C1Report1, False)
            Else
                Call TaoBaoCaoTongHopDiem_Toan_Khoa_A3(C1Report1, "TongHopKetQuaDiemTheoToanKhoaA3", dv, dt_monhoc, chkMonhoc.Checked, quan_the, tieu_de, nganh, "", 0)
                Dim rpt As New frmReportView
                rpt.mReportName = "TongHopKetQuaDiemTheoToanKhoaA3"
                rpt.mdtData = dv
                rpt.ShowDialog(C1Report1, False)

            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Second sheet of the A3 check report. It counts subjects with marks the same way as the
    ''' first-sheet handler and uses the 10-point classification string.
    ''' </summary>
    Private Sub cmdBangDiemKiemTraTo2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBangDiemKiemTraTo2.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim tieu_de As String
            Dim nganh As String
            Dim Don_vi_tinh As String
            tieu_de = "KẾT QUẢ HỌC TẬP HỌC KỲ "
            nganh = HeKhoaKhoaLop1.Tieu_de
            Don_vi_tinh = "Số học trình"
            'Danh sach mon hoc
            Dim dt_monhoc As DataTable
            dt_monhoc = clsDiemCore.DanhSachMonHoc
            Dim so_mon_no As Integer = 0

            Dim dv As DataView = CType(fgTongHopKy.DataSource, DataView)
            Dim dt As DataTable
            dt = dv.Table.Copy

            For i As Integer = 0 To dv.Table.Columns.Count - 1
                For b As Integer = 0 To clsDiemCore.MonHoc.Count - 1
                    ' The subject column key is built inline from the subject's ID and credits,
                    ' matching the key the layouts use.
                    If dv.Table.Columns(i).ColumnName = "M" & CType(CType(clsDiemCore.MonHoc.ChuongTrinhDaoTaoChiTiet(b), MonHoc).ID_mon, String) & "_" & CType(clsDiemCore.MonHoc.ChuongTrinhDaoTaoChiTiet(b), ChuongTrinhDaoTaoChiTiet).So_hoc_trinh.ToString.Replace(",", "_").Replace(".", "_") Then

                        With dt.DefaultView
                            .RowFilter = dv.Table.Columns(i).ColumnName & "<>''"
                            If dt.DefaultView.Count > 0 Then
                                so_mon_no = so_mon_no + 1
                            End If
                        End With

                    End If
                Next
            Next

            Dim So_mon_toi_da_hien_thi_trong_1_trang As Integer
            Dim Index_start As Integer
            Dim quan_the As String

            ' With more than 8 subjects with marks, this sheet starts where the first sheet
            ' stopped and runs to the last subject. With 13 subjects it starts at index 7 and its
            ' limit is 13.
            If so_mon_no > 8 Then
                So_mon_toi_da_hien_thi_trong_1_trang = CType(Math.Round((dt_monhoc.Rows.Count / 2 + 0.01), 0), Integer)
                Index_start = So_mon_toi_da_hien_thi_trong_1_trang
                So_mon_toi_da_hien_thi_trong_1_trang = dt_monhoc.Rows.Count
            End If

            quan_the = clsDiemCore.get_TongHopPhanLoaiKetQuaKiem_Thang10(dv)
            If chkHien_thi_diem_TP.Checked = True Then
                Call TaoBaoCaoTongHopDiem_Hoc_Ky_HienThiDiem_QuaTrinh_A3_Ngang_DayDu_To2(C1Report1, "TongHopKetQuaDiemTheoHocKyA3_Ngang_HienThiDiem_QuaTrinh", dv, chkMonhoc.Checked, quan_the, tieu_de, nganh, "", cmbThangDiem.SelectedIndex, clsDiemCore, So_mon_toi_da_hien_thi_trong_1_trang, Index_start, dv.Table)
                Dim rpt As New frmReportView
                rpt.mReportName = "TongHopKetQuaDiemTheoHocKyA3_Ngang_HienThiDiem_QuaTrinh"
                rpt.mdtData = dv.Table
                rpt.ShowDialog(C1Report1, False)
            Else
                Call TaoBaoCaoTongHopDiem_Toan_Khoa_A3(C1Report1, "TongHopKetQuaDiemTheoToanKhoaA3", dv, dt_monhoc, chkMonhoc.Checked, quan_the, tieu_de, nganh, "", 0)
                Dim rpt As New frmReportView
                rpt.mReportName = "TongHopKetQuaDiemTheoToanKhoaA3"
                rpt.mdtData = dv
                rpt.ShowDialog(C1Report1, False)

            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the mark sheet of the student on the grid's current row. The grid row minus Rows.Fixed
    ''' gives the view index, because the grid lists the view's rows in order below the fixed header
    ''' rows. ID_sv and ID_dt are read from that view row.
    ''' </summary>
    Private Sub cmdViewBangDiem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewBangDiem.Click
        Try
            If Not fgTongHopKy.DataSource Is Nothing Then
                Dim dv As DataView = fgTongHopKy.DataSource
                If dv.Count <> 0 Then
                    Dim frmXem As New frmBangDiemView
                    frmXem.ShowDialog(HeKhoaKhoaLop1.ID_he, CInt(dv.Item(fgTongHopKy.Row - fgTongHopKy.Rows.Fixed)("ID_sv")), CInt(dv.Item(fgTongHopKy.Row - fgTongHopKy.Rows.Fixed)("ID_dt")), CInt(cmbHoc_ky.SelectedValue), cmbNam_hoc.Text, 0)
                End If
            Else
                Thongbao("Bạn hãy chọn sinh viên để xem bảng điểm !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Exports the grid to Excel under a title block. If any report-header settings exist for
    ''' gobjUser's ID_dv and UserID, the first entry supplies the lines in A1:F1 and A2:F2. The term
    ''' and year title always spans A3:BA3.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim objXls As New ExportToExcel
            Dim Bao_cao_tieu_de As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)

            Dim Data_title As New ArrayList

            If Bao_cao_tieu_de.Count > 0 Then
                Data_title.Add(New Xls_title("A1", "F1", Bao_cao_tieu_de.BaoCaoTieuDe(0).Tieu_de_ten_bo, New System.Drawing.Font("Times New Roman", 13, FontStyle.Bold), Color.Black))
                Data_title.Add(New Xls_title("A2", "F2", Bao_cao_tieu_de.BaoCaoTieuDe(0).Tieu_de_Ten_truong, New System.Drawing.Font("Times New Roman", 13, FontStyle.Bold), Color.Black))
            End If
            Data_title.Add(New Xls_title("A3", "BA3", "KẾT QUẢ HỌC TẬP HỌC KỲ " & cmbHoc_ky.Text & " NĂM HỌC " & cmbNam_hoc.Text, New System.Drawing.Font("Times New Roman", 14, FontStyle.Bold), Color.Black))
            objXls.ExportFromC1flexgridToExcel(fgTongHopKy, Data_title, 5, 1, False, "Times New Roman", 12, "", "")
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

#End Region

End Class
