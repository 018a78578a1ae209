' Computes and shows each student's accumulated results for a whole course in a two-row-header
' C1FlexGrid, and prints or exports that data. On load the form reads a system parameter, fills
' the selector control, registers the "ThiLai_Style" cell style and picks default combo entries.
' cmdTongHop recomputes the results through a new DiemTongHop and then loads them, while
' cmdLocDiemTongHop only loads what was already computed; both bind the table's DefaultView to the
' grid, call FormatFlexGrid and reapply the chosen sort. The filter and sort handlers change that
' same DataView and rerun Set_Style, because highlighting is attached to grid cells and not to
' data rows. The print and Excel handlers read the bound view and clsDiemCore's subject list, so
' they depend on a load having been done first.
Imports GarviLin.BLL
Imports GarviLin.BLL.Business
Imports GarviLin.MarkCore.Business
Imports GarviLin.MarkCore.Entity
Imports GarviLin.Entity
Imports GarviLin.UniLibrary
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid
Imports C1.C1Report

Public Class frmTongHopHocTichLuyNganh2

#Region "Member variables and functions"
    '------------------------MODULAS--------------------------------
    Private dsID_lop As String = "0"
    Private dsID_dt As String = "0"
    Dim mdtDanhSachSinhVien As New DataTable

    ''' <summary>
    ''' Shared results engine for the whole form. Each summarize or load replaces it with a new
    ''' instance, and from then on FormatFlexGrid, the F5 timing message and every print handler
    ''' read their subject list, timings and classification from that latest instance.
    ''' </summary>
    Dim clsDiemCore As New DiemTongHop
    '------------------------CHUONG TRINH---------------------------
    Private Don_vi_su_dung As String = ""
    ''' <summary>
    ''' Reads the "Don_vi_su_dung" system parameter into the form field. Any failure is rethrown, so
    ''' the Load handler's catch shows the message and sets gError.
    ''' </summary>
    Public Sub Doc_tham_so_he_thong()
        Try
            Dim clsTSHT As New ThamSoHeThong_BLL
            Don_vi_su_dung = clsTSHT.Doc_tham_so("Don_vi_su_dung")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Lays out the grid after a new DataView is bound. It hides every data column and then shows
    ''' only the chosen ones with a header in both fixed rows. It adds one column per subject in
    ''' clsDiemCore.MonHoc, styles the cells and freezes the leading columns. It must run after
    ''' DataSource is set, because it reads fg.DataSource.Table and the current view.
    ''' </summary>
    Private Sub FormatFlexGrid(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)

        fg.Cols.Fixed = 1
        ' Two fixed rows: row 0 holds the column or subject title and row 1 holds the credit
        ' value. Every other header is written into both rows so the merge can join them into one
        ' tall cell.
        fg.Rows.Fixed = 2
        fg.Rows.DefaultSize = 20

        fg.Rows(0).Height = 40
        fg.Cols(0).Width = 30

     
        ' Format_fix_region sets DefaultSize to 25, which replaces the 20 assigned just above.
        Format_fix_region(fg)

        Dim Ma_mon As String

        Dim dt As DataTable = fg.DataSource.Table

        ' Merging and the "Số tín chỉ" labels in row 1 are set up only when the table has rows.
        ' With an empty result the second header row gets no shared label.
        If dt.Rows.Count > 0 Then
            Call Allow_merge(fg, dt.Columns.Count)

        End If

        Dim k As Integer
        ' Every bound column starts hidden, so any column the table carries that is not named
        ' below stays out of sight.
        For k = 0 To dt.Columns.Count - 1
            fg.Cols(dt.Columns(k).ColumnName.ToString).Visible = False
        Next

        fg(0, 0) = My.Resources.STT
        fg(1, 0) = My.Resources.STT
        fg.Cols(0).Width = 30
        fg.Cols(0).TextAlign = TextAlignEnum.CenterCenter
        fg.Cols(0).AllowMerging = True

        ' Writes a running number 1, 2, 3 … into column 0 starting at grid row 2, one for each row
        ' of the form grid's current view.
        Dim dv As DataView = CType(fgTongHopToanKhoa.DataSource, DataView)
        Dim i As Integer
        For i = 0 To dv.Count - 1
            fg(i + 2, 0) = i + 1
        Next

        fg.Cols("Ma_sv").Visible = True
        fg(0, "Ma_sv") = My.Resources.Ma_sv
        fg(1, "Ma_sv") = My.Resources.Ma_sv
        fg.Cols("Ma_sv").Width = 100
        fg.Cols("Ma_sv").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Ho_ten").Visible = True
        fg(0, "Ho_ten") = "Họ và tên"
        fg(1, "Ho_ten") = "Họ và tên"
        fg.Cols("Ho_ten").Width = 160


        fg.Cols("Ngay_sinh").Visible = True
        fg(0, "Ngay_sinh") = My.Resources.Ngay_sinh
        fg(1, "Ngay_sinh") = My.Resources.Ngay_sinh
        fg.Cols("Ngay_sinh").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Ngay_sinh").Width = 80


        fg.Cols("Tong_so_hoc_trinh").Visible = True
        fg(0, "Tong_so_hoc_trinh") = "Tổng số HT"
        fg(1, "Tong_so_hoc_trinh") = "Tổng số HT"
        fg.Cols("Tong_so_hoc_trinh").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Tong_so_hoc_trinh").Width = 80
        fg.Cols("Tong_so_hoc_trinh").Format = "###,###.0"

        fg.Cols("Tong_so_hoc_trinh_tich_luy").Visible = True
        fg(0, "Tong_so_hoc_trinh_tich_luy") = "Tổng số HT tích lũy"
        fg(1, "Tong_so_hoc_trinh_tich_luy") = "Tổng số HT tích lũy"
        fg.Cols("Tong_so_hoc_trinh_tich_luy").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Tong_so_hoc_trinh_tich_luy").Width = 80
        fg.Cols("Tong_so_hoc_trinh_tich_luy").Format = "###,###.0"
        fg.Cols("Tong_so_hoc_trinh_thi_lai").Visible = True
        fg(0, "Tong_so_hoc_trinh_thi_lai") = "Tổng số HT thi lại"
        fg(1, "Tong_so_hoc_trinh_thi_lai") = "Tổng số HT thi lại"
        fg.Cols("Tong_so_hoc_trinh_thi_lai").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Tong_so_hoc_trinh_thi_lai").Width = 80
        fg.Cols("Tong_so_hoc_trinh_thi_lai").Format = "###,###"

        fg.Cols("Tong_so_hoc_trinh_hoc_lai").Visible = True
        fg(0, "Tong_so_hoc_trinh_hoc_lai") = "Tổng số HT học lại"
        fg(1, "Tong_so_hoc_trinh_hoc_lai") = "Tổng số HT học lại"
        fg.Cols("Tong_so_hoc_trinh_hoc_lai").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Tong_so_hoc_trinh_hoc_lai").Width = 80
        fg.Cols("Tong_so_hoc_trinh_hoc_lai").Format = "###,###"


        fg.Cols("Noi_sinh").Visible = True
        fg(0, "Noi_sinh") = My.Resources.Noi_sinh
        fg(1, "Noi_sinh") = My.Resources.Noi_sinh
        fg.Cols("Noi_sinh").TextAlign = TextAlignEnum.LeftCenter
        fg.Cols("Noi_sinh").Width = 100
        fg.Cols("Noi_sinh").AllowMerging = True
        ' When the results engine reports this particular unit value, the birthplace column is
        ' hidden again right after being set up.
        If clsDiemCore.Don_vi_su_dung = "PELVILIO" Then fg.Cols("Noi_sinh").Visible = False

        fg.Cols("Ten_lop").Visible = True
        fg(0, "Ten_lop") = My.Resources.Ten_lop
        fg(1, "Ten_lop") = My.Resources.Ten_lop
        fg.Cols("Ten_lop").TextAlign = TextAlignEnum.LeftCenter
        fg.Cols("Ten_lop").Width = 100

 
        fg.Cols("TBCHT10_tich_luy").Visible = True
        fg(0, "TBCHT10_tich_luy") = "TBCHT10"
        fg(1, "TBCHT10_tich_luy") = "TBCHT10"
        fg.Cols("TBCHT10_tich_luy").Width = 50
        fg.Cols("TBCHT10_tich_luy").AllowMerging = True
        fg.Cols("TBCHT10_tich_luy").TextAlign = TextAlignEnum.CenterCenter

        fg.Cols("TBCHT4_tich_luy").Visible = True
        fg(0, "TBCHT4_tich_luy") = "TBCHT4"
        fg(1, "TBCHT4_tich_luy") = "TBCHT4"
        fg.Cols("TBCHT4_tich_luy").Width = 40
        fg.Cols("TBCHT4_tich_luy").AllowMerging = True
        fg.Cols("TBCHT4_tich_luy").TextAlign = TextAlignEnum.CenterCenter

        fg.Cols("Xep_loai4").Visible = True
        fg(0, "Xep_loai4") = My.Resources.Xep_loai4
        fg(1, "Xep_loai4") = My.Resources.Xep_loai4
        fg.Cols("Xep_loai4").Width = 85
        fg.Cols("Xep_loai4").AllowMerging = True
        fg.Cols("Xep_loai10").Visible = True
        fg(0, "Xep_loai10") = My.Resources.Xep_loai10
        fg(1, "Xep_loai10") = My.Resources.Xep_loai10
        fg.Cols("Xep_loai10").Width = 85
        fg.Cols("Xep_loai10").AllowMerging = True
        fg.Cols("Nam_dao_tao").Visible = True
        fg(0, "Nam_dao_tao") = "Năm xếp hạng"
        fg(1, "Nam_dao_tao") = "Năm xếp hạng"
        fg.Cols("Nam_dao_tao").Width = 85
        fg.Cols("Nam_dao_tao").AllowMerging = True
        fg.Cols("Xep_hang").Visible = True
        fg(0, "Xep_hang") = "Xếp hạng học lực"
        fg(1, "Xep_hang") = "Xếp hạng học lực"
        fg.Cols("Xep_hang").Width = 85
        fg.Cols("Xep_hang").AllowMerging = True
        fg.Cols("Xep_hang").TextAlign = TextAlignEnum.CenterCenter

        Dim ChuongTrinh As ChuongTrinhDaoTaoChiTiet
        ' Grid column names for subjects are built as "M", the subject ID, "_" and the credit
        ' count with any comma or dot replaced by "_". For example, ID_mon 15 with So_hoc_trinh
        ' 2.5 gives "M15_2_5". Subjects with no matching column are skipped.
        For i = 0 To clsDiemCore.MonHoc.Count - 1
            ChuongTrinh = clsDiemCore.MonHoc.ChuongTrinhDaoTaoChiTiet(i)
            Ma_mon = "M" & ChuongTrinh.ID_mon.ToString & "_" & ChuongTrinh.So_hoc_trinh.ToString.Replace(",", "_").Replace(".", "_")
            If fg.Cols.Contains(Ma_mon) Then
                fg.Cols(Ma_mon).Visible = True
                ' Row 0 shows the full subject name when chkMonhoc is ticked and the short code
                ' otherwise. The widths set in either branch are overwritten to 45 below.
                If chkMonhoc.Checked Then
                    fg(0, Ma_mon) = ChuongTrinh.Ten_mon
                    fg.Cols(Ma_mon).Width = 30
                    fg.Cols(Ma_mon).TextAlign = TextAlignEnum.CenterCenter
                Else
                    fg(0, Ma_mon) = ChuongTrinh.Ky_hieu
                    fg.Cols(Ma_mon).Width = 40
                    fg.Cols(Ma_mon).TextAlign = TextAlignEnum.CenterCenter
                End If
                ' Odd positions write the credit value as text and even positions as a Double.
                ' Adjacent subjects with equal credits therefore hold values of different types in
                ' row 1.
                If i Mod 2 > 0 Then
                    fg(1, Ma_mon) = ChuongTrinh.So_hoc_trinh.ToString
                Else
                    fg(1, Ma_mon) = CDbl(ChuongTrinh.So_hoc_trinh.ToString) + 0.0
                End If
                fg.Cols(Ma_mon).Width = 45
                fg.Cols(Ma_mon).TextAlign = TextAlignEnum.CenterCenter

            End If
            ChuongTrinh = Nothing
        Next



        fg.Cols("Ngay_tong_hop").Visible = True
        fg(0, "Ngay_tong_hop") = My.Resources.Ngay_tong_hop
        fg(1, "Ngay_tong_hop") = My.Resources.Ngay_tong_hop
        fg.Cols("Ngay_tong_hop").Width = 90
        fg.Cols("Ngay_tong_hop").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Ngay_tong_hop").AllowMerging = True
        fg.Cols("Nguoi_tong_hop").Visible = True
        fg(0, "Nguoi_tong_hop") = My.Resources.Nguoi_tong_hop
        fg(1, "Nguoi_tong_hop") = My.Resources.Nguoi_tong_hop
        fg.Cols("Nguoi_tong_hop").Width = 90
        fg.Cols("Nguoi_tong_hop").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols("Nguoi_tong_hop").AllowMerging = True
        '--------------CHI DE LAI 12 Cot--------------------------
        fg.Cols.Frozen = 0
        ' Only the last assignment, 11, stays in effect. Together with the one fixed column it
        ' keeps the first 12 grid columns in view while scrolling sideways, which matches
        ' Set_Style starting at column 12.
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


        '-----------------------------------
        Call Set_Style(fg)

    End Sub
    ''' <summary>
    ''' Turns on custom merging. Adjacent cells with identical text in a merge-enabled row or column
    ''' are drawn as one cell. Row 1 gets "Số tín chỉ" in grid columns 1 to Colum_count-1, so runs
    ''' of subject columns share one label. Columns whose header FormatFlexGrid later rewrites in
    ''' both rows merge vertically instead.
    ''' </summary>
    Private Sub Allow_merge(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Colum_count As Integer)
        Dim i As Integer

        fg.AllowMerging = (AllowMergingEnum.Custom)

        ' turn on merging for row 1
        fg.Rows(1).AllowMerging = True
        For i = 1 To Colum_count - 1

            fg(1, i) = "Số tín chỉ"
            fg.Cols(i).AllowMerging = True
        Next i
    End Sub
    ''' <summary>
    ''' Sets the look of the header (fixed) cells and the data (normal) cells: border colour, Times
    ''' New Roman fonts and centred text.
    ''' </summary>
    Private Sub Format_fix_region(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        fg.Rows.DefaultSize = 25

        fg.Styles.Fixed.BackColor = System.Drawing.Color.FromName("Control")
        fg.Styles.Fixed.Border.Color = System.Drawing.Color.SandyBrown
        fg.Styles.Fixed.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        fg.Styles.Fixed.TextAlign = TextAlignEnum.CenterCenter

        'Normal
        fg.Styles.Normal.BackColor = System.Drawing.Color.White
        fg.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Flat
        fg.Styles.Normal.Border.Color = System.Drawing.Color.SandyBrown
        fg.Styles.Normal.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Regular)
        fg.Styles.Normal.TextAlign = TextAlignEnum.CenterCenter

    End Sub

    ''' <summary>
    ''' Walks every data row and every column from index 12 onward, the first one past the frozen
    ''' block. A cell gets "ThiLai_Style" when its column name starts with "M" and its text is "F"
    ''' or "0"; every other cell has its style cleared. Because styles belong to grid positions,
    ''' this must run again after any sort or filter moves the rows.
    ''' </summary>
    Private Sub Set_Style(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim i As Integer, j As Integer
        For i = fg.Rows.Fixed To fg.Rows.Count - 1
            For j = 12 To fg.Cols.Count - 1
                If (Mid(fg.Cols(j).Name, 1, 1) = "M" And fg(i, j).ToString <> "") AndAlso ((fg(i, j).ToString = "F") Or (fg(i, j).ToString = "0")) Then
                    fg.SetCellStyle(i, j, fg.Styles("ThiLai_Style"))
                Else
                    fg.SetCellStyle(i, j, CType(Nothing, C1.Win.C1FlexGrid.CellStyle))
                End If
            Next
        Next

    End Sub
    ''' <summary>
    ''' Registers the named style that Set_Style looks up: grey background, red text and centred
    ''' alignment. The Load handler calls it before any data is shown so the name exists when
    ''' Set_Style first runs.
    ''' </summary>
    Public Shared Sub Flexgrid_setup(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)

        Dim font_detail As New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Dim csAlterStyle As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("ThiLai_Style")

        csAlterStyle.BackColor = System.Drawing.Color.LightGray
        csAlterStyle.Border.Color = Color.Gray

        csAlterStyle.ForeColor = Color.Red
        csAlterStyle.Font = font_detail
        csAlterStyle.TextAlign = TextAlignEnum.CenterCenter
    End Sub

    ''' <summary>
    ''' Appends one totals row to dt_main and returns the same table. "Tong_so" is summed over all
    ''' rows. Each column whose name contains "SL" gets its column sum. Each column containing "PT"
    ''' gets the previous column's sum as a percentage of Tong_so. For example, an SL sum of 12 with
    ''' Tong_so 48 gives 25. On any error it shows the message and returns Nothing.
    ''' </summary>
    Private Function Tinh_tong_cong_data(ByVal dt_main As DataTable) As DataTable
        Try
            Dim dt_new As DataRow = dt_main.NewRow()
            If dt_main.Columns.Contains("Ten_mon") Then
                dt_new("Ten_mon") = "Tổng số"
            ElseIf dt_main.Columns.Contains("Ten_lop") Then
                dt_new("Ten_lop") = "Tổng số"
            End If
            Dim Tong_so As Integer = 0
            Dim Tong_cot(1, dt_main.Columns.Count) As Integer
            For i = 0 To dt_main.Rows.Count - 1
                Tong_so += dt_main.Rows(i)("Tong_so")
                Dim Gia_tri_SL# = 0
                For k = 0 To dt_main.Columns.Count - 1
                    If dt_main.Columns(k).ColumnName.Contains("SL") Or dt_main.Columns(k).ColumnName.Contains("PT") Then
                        ' Empty cells count as 0. Sums are kept in an Integer array, so fractional
                        ' values are converted to whole numbers as they are added.
                        Tong_cot(0, k) += IIf(dt_main.Rows(i)(dt_main.Columns(k).ColumnName).ToString = "", 0, dt_main.Rows(i)(dt_main.Columns(k).ColumnName))
                    End If
                Next k
            Next i
            dt_new("Tong_so") = Tong_so
            For j = 0 To dt_main.Columns.Count - 1
                If dt_main.Columns(j).ColumnName.Contains("SL") Then
                    dt_new(dt_main.Columns(j).ColumnName) = Tong_cot(0, j)
                End If
                If dt_main.Columns(j).ColumnName.Contains("PT") Then
                    ' Relies on each "PT" column sitting directly after its "SL" column, since it
                    ' reads Tong_cot at j - 1. The tiny 0.000001 nudges exact halves before
                    ' rounding to two decimals. If Tong_so is 0, the division gives a non-finite
                    ' Double instead of throwing.
                    dt_new(dt_main.Columns(j).ColumnName) = Math.Round((Tong_cot(0, j - 1) / Tong_so) * 100 + 0.000001, 2)
                End If
            Next j
            dt_main.Rows.Add(dt_new)
            Return dt_main
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try

    End Function
#End Region
    ''' <summary>
    ''' Runs the full summarize path without user input. It sets the user's program lists, calls the
    ''' Load handler directly, selects the system, faculty and course, then calls cmdTongHop_Click.
    ''' Success is judged only by gError, which the handlers set on a caught failure. Any message
    ''' they raise is still shown.
    ''' </summary>
    Public Function AutoTest(ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal Khoa_hoc As Integer, ByVal ID_dt_list As String) As Boolean
        Try
            gError = False
            gobjUser.dsID_dt = ID_dt_list
            gobjUser.dsID_dt_sql = ID_dt_list
            Me.frmTongHopHocTichLuyNganh2_Load(Nothing, Nothing)
            Me.HeKhoaKhoaNganh21.cmbID_he.SelectedValue = ID_he
            Me.HeKhoaKhoaNganh21.cmbID_khoa.SelectedValue = ID_khoa
            Me.HeKhoaKhoaNganh21.cmbKhoa_hoc.SelectedValue = Khoa_hoc
            Me.cmdTongHop_Click(Nothing, Nothing)
            Return Not gError

        Catch ex As Exception
            Return False
        End Try
    End Function

#Region "Event Handlers - 1 handlers"
    ''' <summary>
    ''' Startup sequence. The system parameter is read and the selector is filled first, then the
    ''' highlight style is created before any grid formatting can ask for it. Index 0 is picked in
    ''' both combos, and the report display setup runs last.
    ''' </summary>
    Private Sub frmTongHopHocTichLuyNganh2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Call Doc_tham_so_he_thong()
            Me.HeKhoaKhoaNganh21.Load_HeKhoaKhoa()
            Flexgrid_setup(fgTongHopToanKhoa)

            cmbThang_diem.SelectedIndex = 0 'hệ 10
            cmbKhoGiay.SelectedIndex = 0 'giấy A4
            '-----------------
            Call ThietLapHienThiBaoCao(cmdPrint, Nothing)
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub frmTongHopHocTichLuyNganh2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ''FORM PAINT
        Dim myBrush As System.Drawing.Brush
        Dim form1Rectangle As New Rectangle(0, 0, Me.Width, Me.Height)
        ' Fills the whole form with a gradient that runs top to bottom (90 degrees) between the
        ' two global background colours.
        myBrush = New System.Drawing.Drawing2D.LinearGradientBrush(form1Rectangle, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(myBrush, 0, 0, Me.Width, Me.Height)
        myBrush.Dispose()
    End Sub

    Private Sub frmTongHopHocTichLuy_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyCode = Keys.F5 Then
            ' Shows the time spent by the last load or summarize, split into database and
            ' processing time. The figures come from whichever DiemTongHop instance clsDiemCore
            ' currently holds.
            Thongbao("Tổng thời gian xử lý là: " & clsDiemCore.TotalSeconds.ToString & " giây - Trong đó Truy vấn dữ liệu: " & clsDiemCore.TotalSeconds_Database.ToString & " giây; Xử lý nghiệp vụ: " & clsDiemCore.TotalSeconds_Process.ToString & " giây")
        End If
    End Sub

    ''' <summary>
    ''' Shared by the year and rank combos. It rebuilds the whole RowFilter from both, starting from
    ''' "1=1" so each condition can be appended with AND. Year index 2 gives "Nam_dao_tao=3".
    ''' Setting this filter replaces any filter applied from txtMa_ho_ten, and the name filter
    ''' likewise replaces this one.
    ''' </summary>
    Private Sub cmbNam_thu_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNam_thu.SelectedIndexChanged, cmbXep_hang.SelectedIndexChanged
        Try
            Dim dv As DataView = CType(fgTongHopToanKhoa.DataSource, DataView)
            If dv Is Nothing Then Return
            Dim Row_Filter As String = "1=1"
            If cmbNam_thu.SelectedIndex >= 0 Then Row_Filter &= " AND Nam_dao_tao=" & (cmbNam_thu.SelectedIndex + 1).ToString
            If cmbXep_hang.Text <> "" Then Row_Filter &= " AND Xep_hang='" & cmbXep_hang.Text.ToString & "'"

            dv.RowFilter = Row_Filter
            Call Set_Style(fgTongHopToanKhoa)

            labSo_ban_ghi.Text = dv.Count
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads already-computed results without recomputing them. If no grade scale is selected,
    ''' scale index 0 is used. A new DiemTongHop is created first so later prints and timings refer
    ''' to this load.
    ''' </summary>
    Private Sub cmdLocDiemTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLocDiemTongHop.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim ID_he As Integer = Me.HeKhoaKhoaNganh21.ID_he
            clsDiemCore = New DiemTongHop(Me.HeKhoaKhoaNganh21.ID_he, gobjUser.UserName)
            Dim dt As DataTable = clsDiemCore.Load_DiemTongHopToanKhoaNganh2(Me.HeKhoaKhoaNganh21.objLop, IIf(cmbThang_diem.SelectedIndex < 0, 0, cmbThang_diem.SelectedIndex), Me.chkGhi_chu.Checked, False, False)
            fgTongHopToanKhoa.DataSource = dt.DefaultView
            labSo_ban_ghi.Text = dt.DefaultView.Count
            FormatFlexGrid(fgTongHopToanKhoa)
            ' Called directly so the chosen sort is reapplied to the new view, which also runs
            ' Set_Style.
            Me.cmbOrder_SelectedIndexChanged(Nothing, Nothing)
 
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            gError = True
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes the results for the selected classes and then loads them. The system, faculty and
    ''' course checks leave the handler directly after restoring the cursor. The missing-scale check
    ''' leaves the Try instead, so the cursor is restored at the end.
    ''' </summary>
    Private Sub cmdTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTongHop.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not (HeKhoaKhoaNganh21.ID_he > 0 And HeKhoaKhoaNganh21.ID_khoa > 0 And HeKhoaKhoaNganh21.Khoa_hoc > 0) Then
                Thongbao("Bạn phải chọn học hệ đào tạo, khoa và khóa học trước khi tổng hợp")
                HeKhoaKhoaNganh21.cmbID_he.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If cmbThang_diem.SelectedIndex < 0 Then
                Thongbao("Bạn phải chọn thang điểm")
                cmbThang_diem.Focus()
                Exit Try
            End If
            Dim ID_dv As String = gobjUser.ID_dv
            Dim ID_he As Integer = HeKhoaKhoaNganh21.ID_he
            Dim dt As New DataTable
            clsDiemCore = New DiemTongHop(Me.HeKhoaKhoaNganh21.ID_he, gobjUser.UserName)
            ' The computation must finish before the load, since Load_DiemTongHopToanKhoaNganh2
            ' reads what it produces. The same instance then supplies the subject list that
            ' FormatFlexGrid uses.
            clsDiemCore.TongHopDiemToanKhoaNganh2(HeKhoaKhoaNganh21.objLop)
            dt = clsDiemCore.Load_DiemTongHopToanKhoaNganh2(HeKhoaKhoaNganh21.objLop, cmbThang_diem.SelectedIndex, chkGhi_chu.Checked, False, False)
            fgTongHopToanKhoa.DataSource = dt.DefaultView
            FormatFlexGrid(fgTongHopToanKhoa)
            Me.cmbOrder_SelectedIndexChanged(Nothing, Nothing)
            labSo_ban_ghi.Text = dt.DefaultView.Count

        Catch ex As Exception
            gError = True
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message)
        End Try

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the score sheet for the student on the selected grid row. Grid rows are offset by the
    ''' two header rows, so grid row 5 maps to view index 3. Because the view is indexed after
    ''' sorting and filtering, it matches the row the user sees. Header-row selections and empty
    ''' views do nothing.
    ''' </summary>
    Private Sub cmdViewBangDiem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewBangDiem.Click
        Dim dv As DataView = CType(fgTongHopToanKhoa.DataSource, DataView)
        If dv Is Nothing OrElse dv.Count = 0 Then Exit Sub
        If fgTongHopToanKhoa.Row < 2 Then Exit Sub
        Dim X As New frmBangDiemView

        X.ShowDialog(HeKhoaKhoaNganh21.ID_he, dv(fgTongHopToanKhoa.Row - 2)("ID_sv"), dv(fgTongHopToanKhoa.Row - 2)("ID_dt"), 0, "", 2)
    End Sub
    ''' <summary>
    ''' Index 0 sorts by Hoten_Order, 1 by Ma_sv, and 2 by class and then Ma_sv. Any other index
    ''' keeps the current sort. Highlighting is recomputed afterwards because sorting moves rows
    ''' under fixed cell styles.
    ''' </summary>
    Private Sub cmbOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrder.SelectedIndexChanged
        Try
            Dim dv As DataView = CType(fgTongHopToanKhoa.DataSource, DataView)
            If dv Is Nothing Then Exit Sub
            If cmbOrder.SelectedIndex = 0 Then
                dv.Sort = "Hoten_Order"
            ElseIf cmbOrder.SelectedIndex = 1 Then
                dv.Sort = "Ma_sv"
            ElseIf cmbOrder.SelectedIndex = 2 Then
                dv.Sort = "Ten_lop, Ma_sv"
            End If
            Call Set_Style(fgTongHopToanKhoa)
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub txtMa_ho_ten_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMa_ho_ten.TextChanged
        Try
            'Lọc thông tin theo chuỗi nhập vào textbox
            Dim dv As DataView = CType(fgTongHopToanKhoa.DataSource, DataView)
            If dv Is Nothing Then Exit Sub
            Dim r_filter As String = ""
            If txtMa_ho_ten.Text <> "" Then
                ' Doubling single quotes keeps a name such as O'Hara from breaking the filter
                ' string. The filter matches an exact student code or any name containing the
                ' text. Empty input clears the filter.
                Dim Gia_tri_loc As String = txtMa_ho_ten.Text.Replace("'", "''")
                r_filter = "Ma_sv='" & Gia_tri_loc & "' Or Ho_ten Like '%" & Gia_tri_loc & "%'"
            End If
            ' Áp dụng Filter (chức năng lọc) vào bảng dữ liệu
            dv.RowFilter = r_filter
            Call Set_Style(fgTongHopToanKhoa)
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds and previews the first part of the two-part report. The name-width value comes from
    ''' the subject count. For paper index 0 with 25 subjects, 23875 / 25 = 955 and 10495 / 955 ≈
    ''' 10.99, which rounds to 11. The other paper option uses 47750 and 20990, which also gives 11,
    ''' and switches to the A3 report name.
    ''' </summary>
    Private Sub cmdPrintA4To1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintA4To1.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim Ten_bao_cao_A4_to_1 As String = "TongHopKetQuaDiemTheoToanKhoaA42ToSo1"
            Dim dv_tonghop As DataView = CType(fgTongHopToanKhoa.DataSource, DataView)
            ' Builds a result classification from the current view, so any active filter or sort
            ' carries into the report.
            Dim dt_PhanLoaiKetQua As String = clsDiemCore.get_TongHopPhanLoaiKetQuaKiem_Thang4(dv_tonghop)
            Dim dtDanhSachMonPrint As DataTable = clsDiemCore.DanhSachMonHoc
            Dim Dinh_dang_do_rong_ten_mon As Integer
            If cmbKhoGiay.SelectedIndex = 0 Then
                Dim Do_rong_mon1 As Double = Math.Round(23875 / clsDiemCore.DanhSachMonHoc.Rows.Count, 0)
                Dinh_dang_do_rong_ten_mon = Math.Round(10495 / Do_rong_mon1, 0)
            Else
                Dinh_dang_do_rong_ten_mon = Math.Round(20990 / Math.Round(47750 / clsDiemCore.DanhSachMonHoc.Rows.Count, 0), 0)
                Ten_bao_cao_A4_to_1 = "TongHopKetQuaDiemTheoToanKhoaA32ToSo1"
            End If
            Dim Nhay_dong_hang As Integer = 0
            Dim tieu_de As String = "KẾT QUẢ HỌC TẬP TÍCH LŨY TOÀN KHOÁ "

            Dim ten_lop As String = Me.HeKhoaKhoaNganh21.Tieu_de
            Dim ghi_chu_tong_tc As String = "Số học trình"
            mdlBaoCaoTongHop.TaoBaoCaoTongHopDiem_Toan_Khoa_A4_To1(C1Report1, Ten_bao_cao_A4_to_1, dv_tonghop, dtDanhSachMonPrint, Dinh_dang_do_rong_ten_mon, Nhay_dong_hang, chkMonhoc.Checked, dt_PhanLoaiKetQua, tieu_de, ten_lop, ghi_chu_tong_tc)

            Dim X As New frmReportView
            X.mReportName = Ten_bao_cao_A4_to_1
            X.mdtData = dv_tonghop
            X.ShowDialog(C1Report1, False)
        Catch ex As Exception
            Call Thongbao(ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds and previews the second part of the two-part report. With 25 subjects on paper index
    ''' 0, CInt(23875 / 25) = 955 and 10495 / 955 rounds to 11. So_cot_A4_to_2 receives that 11, and
    ''' Dinh_dang_do_rong_ten_mon is reused to hold the remaining 25 - 11 = 14.
    ''' </summary>
    Private Sub cmdPrintA4To2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintA4To2.Click
        Me.Cursor = Cursors.WaitCursor
        Try

            Dim Ten_bao_cao_A4_to_2 As String = "TongHopKetQuaDiemTheoToanKhoaA42ToSo2"

            Dim dv_tonghop As DataView = CType(fgTongHopToanKhoa.DataSource, DataView)
            Dim tieu_de As String = "KẾT QUẢ HỌC TẬP TÍCH LŨY TOÀN KHOÁ"
            Dim ten_truong As String = Me.HeKhoaKhoaNganh21.Tieu_de
            Dim dtDanhSachMonPrint As DataTable = clsDiemCore.DanhSachMonHoc
            Dim Dinh_dang_do_rong_ten_mon, Nhay_dong_hang, So_cot_A4_to_2 As Integer
            If cmbKhoGiay.SelectedIndex = 0 Then
                Nhay_dong_hang = CInt(23875 / clsDiemCore.DanhSachMonHoc.Rows.Count)
                Dinh_dang_do_rong_ten_mon = 10495 / Nhay_dong_hang
            Else
                Nhay_dong_hang = CInt(47750 / clsDiemCore.DanhSachMonHoc.Rows.Count)
                Dinh_dang_do_rong_ten_mon = 20990 / Nhay_dong_hang
                Ten_bao_cao_A4_to_2 = "TongHopKetQuaDiemTheoToanKhoaA32ToSo2"
            End If
            So_cot_A4_to_2 = Dinh_dang_do_rong_ten_mon
            Dinh_dang_do_rong_ten_mon = clsDiemCore.DanhSachMonHoc.Rows.Count - Dinh_dang_do_rong_ten_mon

            mdlBaoCaoTongHop.TaoBaoCaoTongHopDiem_Toan_Khoa_A4_To2(C1Report1, Ten_bao_cao_A4_to_2, dv_tonghop, dtDanhSachMonPrint, Dinh_dang_do_rong_ten_mon, So_cot_A4_to_2, chkMonhoc.Checked, "", tieu_de, ten_truong, "", 1)

            Dim X As New frmReportView
            X.mReportName = Ten_bao_cao_A4_to_2
            X.mdtData = dv_tonghop
            X.ShowDialog(C1Report1, False)
        Catch ex As Exception
            Call Thongbao(ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Builds and previews the single-sheet report from the current view, the latest subject list
    ''' and the result classification.
    ''' </summary>
    Private Sub cmdPrintA3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintA3.Click
        Me.Cursor = Cursors.WaitCursor
        Try

            Dim Ten_bao_cao As String = "TongHopKetQuaDiemTheoToanKhoaTichLuyA3"

            Dim tieu_de As String = "KẾT QUẢ HỌC TẬP TÍCH LŨY TOÀN KHOÁ"
            Dim ten_truong As String = Me.HeKhoaKhoaNganh21.Tieu_de
            Dim dtDanhSachMon As DataTable = clsDiemCore.DanhSachMonHoc
            Dim dv_tonghop As DataView = CType(fgTongHopToanKhoa.DataSource, DataView)
            Dim dt_PhanLoaiKetQua As String = clsDiemCore.get_TongHopPhanLoaiKetQuaKiem_Thang4(dv_tonghop)
            mdlBaoCaoTongHop.TaoBaoCaoTongHopDiem_Toan_Khoa_A3(C1Report1, Ten_bao_cao, dv_tonghop, dtDanhSachMon, False, dt_PhanLoaiKetQua, tieu_de, ten_truong, "", 1)

            Dim X As New frmReportView
            X.mReportName = Ten_bao_cao
            X.mdtData = dv_tonghop
            X.ShowDialog(C1Report1, False)
        Catch ex As Exception
            Call Thongbao(ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Prints a list of accumulated results from a copy of the whole underlying table. The copy
    ''' lets extra columns be added without touching the grid's table, and the grid's view filter is
    ''' not applied. TBCHT and Xep_loai are filled from TBCHT4 and Xep_loai_tich_luy for the
    ''' report's use, and rows are sorted by class and then student code.
    ''' </summary>
    Private Sub cmdPrint_tichluy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            Dim dt As DataTable = CType(fgTongHopToanKhoa.DataSource.Table, DataTable).Copy
            If dt.Rows.Count > 0 Then
                Dim tieu_de As String = "DANH SÁCH KẾT QUẢ HỌC TẬP TÍCH LŨY TOÀN KHÓA"
                Dim ten_truong As String = HeKhoaKhoaNganh21.Tieu_de
                If Not dt.Columns.Contains("TBCHT") Then dt.Columns.Add("TBCHT")
                If Not dt.Columns.Contains("Xep_loai") Then dt.Columns.Add("Xep_loai")
                For Each r As DataRow In dt.Rows
                    r("TBCHT") = r("TBCHT4")
                    r("Xep_loai") = r("Xep_loai_tich_luy")
                Next
                Dim X As New frmReportView
                '---------Tao bao cao 
                dt.DefaultView.Sort = "Ten_lop, Ma_sv"
                X.ShowDialog("TongHopKetQuaTongHopTheoHocKy", dt.DefaultView, tieu_de, ten_truong, "", "", False)
            Else
                Thongbao("Không có dữ liệu, Bạn hãy tổng hợp trước khi in")
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Exports the grid to Excel with title rows above it. The two heading rows come from the first
    ''' BaoCaoTieuDe entry and are added only when one exists. The report title on row 3 is always
    ''' added.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Me.Cursor = Cursors.WaitCursor
        Dim excel As New ExportToExcel
        Try
            ''=====================TAO TIEU DE
            Dim objTieude As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
            Dim mCollection As New ArrayList
            If objTieude.Count > 0 Then ''EXPORT TIEU DE

                mCollection.Add(New Xls_title("A1", "F1", objTieude.BaoCaoTieuDe(0).Tieu_de_ten_bo, New System.Drawing.Font("Times New Roman", 13, FontStyle.Bold), System.Drawing.Color.Black))
                mCollection.Add(New Xls_title("A2", "F2", objTieude.BaoCaoTieuDe(0).Tieu_de_Ten_truong, New System.Drawing.Font("Times New Roman", 13, FontStyle.Bold), System.Drawing.Color.Black))
            End If
            mCollection.Add(New Xls_title("A3", "BA3", "KẾT QUẢ HỌC TẬP TÍCH LŨY TOÀN KHÓA NGÀNH 2 ", New System.Drawing.Font("Times New Roman", 14, FontStyle.Bold), System.Drawing.Color.Black))
            excel.ExportFromC1flexgridToExcel(Me.fgTongHopToanKhoa, mCollection, 5, 1, False, "Times New Roman", 12, "", "")

        Catch ex As Exception
            Thongbao(ex.Message)
        End Try

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
#End Region

End Class
