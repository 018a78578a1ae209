' Builds the whole-course score summary screen. It loads or recomputes per-student results for the
' chosen training system, faculty and course through clsDiemCore, binds the resulting DataTable's
' DefaultView to fgTongHopToanKhoa, and filters, sorts, colours and prints it. The summarize and
' load buttons build a RowFilter from the display combos, then call cmbOrder_SelectedIndexChanged,
' which sorts, rebinds and re-runs Set_Style. Set_Style depends on the ThiLai_Style that
' Flexgrid_setup adds during Load. clsDiemCore must already be set by a summarize or load before
' the print and F5 timing paths can use it.
Option Strict Off

Imports GarviLin.MarkCore.DiemSo

Partial Public Class frmTongHopHocToanKhoa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns a carriage return for any odd i, including negative odd values because -3 Mod 2 is
    ''' -1, and an empty string for even i.
    ''' </summary>
    Private Function Encode(ByVal i As Integer) As String
        If i Mod 2 <> 0 Then
            Return vbCr
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Writes the same header text into row 1 of columns 1 to Columns_count - 1 and enables merging
    ''' on that row and those columns. Adjacent identical fixed cells can then be drawn as one span.
    ''' With Columns_count = 5, columns 1–4 get the text and column 0 keeps its own.
    ''' </summary>
    Private Sub Allow_merge(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Columns_count As Integer)
        fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly

        fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly  ' Gộp ô

        fg.Rows(1).AllowMerging = True

        For col As Integer = 1 To Columns_count - 1
            fg(1, col) = "Số học trình/tín chỉ"
            fg.Cols(col).AllowMerging = True
        Next
    End Sub

    ''' <summary>
    ''' Applies a 25-pixel default row height and the bold centred look of fixed cells, then the
    ''' regular white bordered look of data cells.
    ''' </summary>
    Private Sub Format_fix_region(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)

        fg.Rows.DefaultSize = 25

        '-----Format Fix style
        fg.Styles.Fixed.BackColor = Color.FromName("Control")
        fg.Styles.Fixed.Border.Color = Color.SandyBrown
        fg.Styles.Fixed.Font = New Font("Times New Roman", 10, FontStyle.Bold)
        fg.Styles.Fixed.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

        '-----Format Normal style
        fg.Styles.Normal.BackColor = Color.White
        fg.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Flat
        fg.Styles.Normal.Border.Color = Color.SandyBrown
        fg.Styles.Normal.Font = New Font("Times New Roman", 11, FontStyle.Regular)
        fg.Styles.Normal.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
    End Sub

    ''' <summary>
    ''' Marks failing marks with ThiLai_Style, and only when cmbThang_diem's index is below 3. Scans
    ''' every data row from column 12 on, and only columns whose name starts with "M". A cell gets
    ''' the style if it holds "F" or a number below clsDiemCore.QuyChe.Diem_hoc_phan_dat; if that
    ''' threshold were 5, a cell of 4.5 would be styled and 5 would not. Empty cells are skipped.
    ''' </summary>
    Private Sub Set_Style(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)

        If Me.cmbThang_diem.SelectedIndex < 3 Then
            For Row_iem As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
                For Col_iem As Integer = 12 To fg.Cols.Count - 1
                    If Mid(fg.Cols(Col_iem).Name, 1, 1) = "M" And fg(Row_iem, Col_iem).ToString <> "" Then
                        If fg(Row_iem, Col_iem).ToString = "F" Then
                            fg.SetCellStyle(Row_iem, Col_iem, fg.Styles("ThiLai_Style"))
                        End If

                        If IsNumeric(fg(Row_iem, Col_iem).ToString) AndAlso CType(fg(Row_iem, Col_iem).ToString, Double) < clsDiemCore.QuyChe.Diem_hoc_phan_dat Then
                            fg.SetCellStyle(Row_iem, Col_iem, fg.Styles("ThiLai_Style"))
                        End If
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Registers the named ThiLai_Style: grey background, red text, centred. Set_Style looks it up
    ''' by name, so this must run first on the grid, as the Load handler does.
    ''' </summary>
    Public Shared Sub Flexgrid_setup(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)

        Dim fntStyle As New Font("Times New Roman", 11, FontStyle.Regular, GraphicsUnit.Point)
        Dim Style As C1.Win.C1FlexGrid.CellStyle

        '*** Format ThiLai_Style
        Style = fg.Styles.Add("ThiLai_Style")
        Style.BackColor = Color.LightGray
        Style.Border.Color = Color.Gray
        Style.ForeColor = Color.Red
        Style.Font = fntStyle
        Style.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

    End Sub

    ''' <summary>
    ''' Appends a "Tổng số" total row to dt_main and returns the same table. The label goes in
    ''' Ten_mon if present, otherwise in Ten_lop. On any exception it shows the message and returns
    ''' Nothing.
    ''' </summary>
    Private Function Tinh_tong_cong_data(ByVal dt_main As DataTable) As DataTable
        Try
            Dim dr_tong_cong As DataRow = dt_main.NewRow()

            If dt_main.Columns.Contains("Ten_mon") Then
                dr_tong_cong("Ten_mon") = "Tổng số"
            ElseIf dt_main.Columns.Contains("Ten_lop") Then
                dr_tong_cong("Ten_lop") = "Tổng số"
            End If

            Dim Tong_so As Integer = 0
            ' Only the first index of the first dimension is used; it keeps one running sum per
            ' column position.
            Dim tong_mang(1, dt_main.Columns.Count) As Integer
            For Row_iem As Integer = 0 To dt_main.Rows.Count - 1
                Tong_so += dt_main.Rows(Row_iem)("Tong_so")
                Dim XepLoai_iem As Integer = 0
                Dim phan_tram_iem As Double = 0

                For Col_iem As Integer = 0 To dt_main.Columns.Count - 1
                    If dt_main.Columns(Col_iem).ColumnName.Contains("SL") Or dt_main.Columns(Col_iem).ColumnName.Contains("PT") Then
                        ' Treats an empty cell as 0, so missing counts do not break the sum.
                        tong_mang(0, Col_iem) += IIf(dt_main.Rows(Row_iem)(dt_main.Columns(Col_iem).ColumnName).ToString = "", 0, dt_main.Rows(Row_iem)(dt_main.Columns(Col_iem).ColumnName))
                    End If
                Next
            Next

            dr_tong_cong("Tong_so") = Tong_so
            For Col_iem As Integer = 0 To dt_main.Columns.Count - 1
                If dt_main.Columns(Col_iem).ColumnName.Contains("SL") Then
                    dr_tong_cong(dt_main.Columns(Col_iem).ColumnName) = tong_mang(0, Col_iem)
                End If
                If dt_main.Columns(Col_iem).ColumnName.Contains("PT") Then
                    ' The percentage divides the sum of the column just before this PT column by
                    ' the grand Tong_so, so each PT column is expected to sit right after its SL
                    ' column. The +0.000001 pushes exact midpoints up before rounding: SL 1 of
                    ' Tong_so 800 gives 0.125, which becomes 0.125001 and rounds to 0.13 instead
                    ' of the banker's 0.12.
                    dr_tong_cong(dt_main.Columns(Col_iem).ColumnName) = Math.Round((tong_mang(0, Col_iem - 1) / Tong_so * 100) + 0.000001, 2)
                End If
            Next
            dt_main.Rows.Add(dr_tong_cong)
            Return dt_main
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

        Return Nothing
    End Function

    ''' <summary>
    ''' Drives the form without a user: it sets the class list on gobjUser, runs the Load handler,
    ''' selects the three combos and triggers summarizing. It returns True when no handler set
    ''' gError. gError is cleared first so that only failures from this run count.
    ''' </summary>
    Public Function AutoTest(ID_he As Integer, ID_khoa As Integer, Khoa_hoc As Integer, ID_lop_list As String) As Boolean
        Try
            gError = False
            gobjUser.dsID_lop = ID_lop_list
            gobjUser.dsID_lop_sql = ID_lop_list
            Me.frmTongHopToanKhoa_Load(Nothing, Nothing)
            Me.HeKhoaKhoaLop1.cmbID_he.SelectedValue = ID_he
            Me.HeKhoaKhoaLop1.cmbID_khoa.SelectedValue = ID_khoa
            Me.HeKhoaKhoaLop1.cmbKhoa_hoc.SelectedValue = Khoa_hoc
            Call Me.cmdTongHop_Click(Nothing, Nothing)
            Return Not gError
        Catch ex As Exception
            Return False
        End Try
    End Function

#Region "Main form"
    ''' <summary>
    ''' Load order matters: Flexgrid_setup must add ThiLai_Style before any later Set_Style call.
    ''' The year combo is left with no selection (-1), which the filter code reads as "no year
    ''' condition".
    ''' </summary>
    Private Sub frmTongHopToanKhoa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Doc_tham_so_he_thong()

        Me.HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        Flexgrid_setup(Me.fgTongHopToanKhoa)

        'LoadToCombo
        Add_Namhoc(Me.cmbNam_hoc_TN)
        Me.cmbNam_hoc_TN.SelectedIndex = -1
        Me.cmbNam_hoc_TN.SelectedIndex = -1

        Me.cmbOrder.SelectedIndex = 0
        Me.cmbThang_diem.SelectedIndex = 0
        Me.cmbHienThiSinhVien.SelectedIndex = 0
        ' Picks six A3 sheets (index 5) for this one Don_vi_su_dung value and four (index 3)
        ' otherwise. The change event then shows the matching print buttons.
        If Don_vi_su_dung = "ZALRELIO" Then
            Me.cmbSo_to.SelectedIndex = 5
        Else
            Me.cmbSo_to.SelectedIndex = 3
        End If
        ThietLapHienThiBaoCao(Me.cmdPrint, Nothing)
    End Sub

    Private Sub frmTongHopToanKhoa_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Paints a vertical gradient (90 degrees) from gBgColor1 to gBgColor2 over the whole form,
        ' and disposes the brush right after the fill.
        Dim rectF As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim lgBrush As Brush = New Drawing2D.LinearGradientBrush(rectF, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(lgBrush, 0, 0, Me.Width, Me.Height)
        lgBrush.Dispose()
    End Sub

    Private Sub frmTongHopHocToanKhoa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If

        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        ' F5 reports the timings clsDiemCore recorded for the last summarize or load, split into
        ' data query and processing time.
        If e.KeyCode = Keys.F5 Then
            Thongbao("Tổng thời gian xử lý là: " & clsDiemCore.TotalSeconds.ToString & " giây - Trong đó Truy vấn dữ liệu: " & clsDiemCore.TotalSeconds_Database.ToString & " giây; Xử lý nghiệp vụ: " & clsDiemCore.TotalSeconds_Process.ToString & " giây", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

    Private Sub cmbSo_to_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSo_to.SelectedIndexChanged
        Try
            ' SelectedIndex + 1 is the number of A3 sheets. Buttons for sheets 2 to N are shown
            ' and the rest hidden; sheet 1's button is never touched. With no selection the value
            ' is 0, no case matches, and visibility stays as it was.
            Select Case cmbSo_to.SelectedIndex + 1
                Case 1
                    'Hiển thị A3 tờ số 1
                    Me.cmdPrintA3To2.Visible = False
                    Me.cmdPrintA3To3.Visible = False
                    Me.cmdPrintA3To4.Visible = False
                    Me.cmdPrintA3To5.Visible = False
                    Me.cmdPrintA3To6.Visible = False

                Case 2
                    'Hiển thị A3 tờ số 1,2
                    Me.cmdPrintA3To2.Visible = True
                    Me.cmdPrintA3To3.Visible = False
                    Me.cmdPrintA3To4.Visible = False
                    Me.cmdPrintA3To5.Visible = False
                    Me.cmdPrintA3To6.Visible = False
                Case 3
                    'Hiển thị A3 tờ số 1,2,3
                    Me.cmdPrintA3To2.Visible = True
                    Me.cmdPrintA3To3.Visible = True
                    Me.cmdPrintA3To4.Visible = False
                    Me.cmdPrintA3To5.Visible = False
                    Me.cmdPrintA3To6.Visible = False
                Case 4
                    'Hiển thị A3 tờ số 1,2,3,4
                    Me.cmdPrintA3To2.Visible = True
                    Me.cmdPrintA3To3.Visible = True
                    Me.cmdPrintA3To4.Visible = True
                    Me.cmdPrintA3To5.Visible = False
                    Me.cmdPrintA3To6.Visible = False
                Case 5
                    'Hiển thị A3 tờ số 1,2,3,4,5
                    Me.cmdPrintA3To2.Visible = True
                    Me.cmdPrintA3To3.Visible = True
                    Me.cmdPrintA3To4.Visible = True
                    Me.cmdPrintA3To5.Visible = True
                    Me.cmdPrintA3To6.Visible = False
                Case 6
                    'Hiển thị A3 tờ số 1,2,3,4,5,6
                    Me.cmdPrintA3To2.Visible = True
                    Me.cmdPrintA3To3.Visible = True
                    Me.cmdPrintA3To4.Visible = True
                    Me.cmdPrintA3To5.Visible = True
                    Me.cmdPrintA3To6.Visible = True
            End Select
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


#End Region

    ''' <summary>
    ''' Loads already-summarized data without recomputing it, because TongHopDiemToanKhoa is not
    ''' called here. It passes 0 as the scale index whatever cmbThang_diem shows. Only the training
    ''' system is required.
    ''' </summary>
    Private Sub cmdLocDiemTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLocDiemTongHop.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If Me.HeKhoaKhoaLop1.ID_he <= 0 Then
                Thongbao("Bạn phải chọn học Hệ đào tạo trước khi tổng hợp", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Me.HeKhoaKhoaLop1.cmbID_he.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            Dim ID_dv As String = gobjUser.ID_dv
            Dim ID_he As Integer = Me.HeKhoaKhoaLop1.ID_he
            Dim ID_lop_list As String = Me.HeKhoaKhoaLop1.ID_lop_list
            Dim dt_main As New DataTable()

            clsDiemCore = New GarviLin.MarkCore.Business.DiemTongHop(Me.HeKhoaKhoaLop1.ID_he, gobjUser.UserName)
            dt_main = clsDiemCore.Load_DiemTongHopToanKhoa(Me.HeKhoaKhoaLop1.objLop, 0, Me.chkGhi_chu.Checked, Me.chkHien_thi_hp_khong_tinh_TBC.Checked, False, chkHien_thi_cac_lan_diem.Checked)


            ' Index 1 keeps students considered for graduation, optionally narrowed by batch
            ' (cmbDot index + 1) and year text. Choosing the first batch gives
            ' "Da_xet_tot_nghiep>0 AND Dot_tn=1". Index 3 matches either the thesis or the exam
            ' batch and year. Index 0 adds no filter.
            If Me.cmbHienThiSinhVien.SelectedIndex = 1 Then
                'Chỉ hiển thị danh sách tốt nghiệp
                dt_main.DefaultView.RowFilter = "Da_xet_tot_nghiep>0"

                If Me.cmbDot.SelectedIndex >= 0 Then
                    With dt_main.DefaultView
                        .RowFilter = .RowFilter & " AND Dot_tn=" & (Me.cmbDot.SelectedIndex + 1).ToString
                    End With
                End If

                If Me.cmbNam_hoc_TN.SelectedIndex >= 0 Then
                    With dt_main.DefaultView
                        .RowFilter = .RowFilter & " AND Nam_hoc_TN='" & Me.cmbNam_hoc_TN.Text & "'"
                    End With
                End If
            ElseIf Me.cmbHienThiSinhVien.SelectedIndex = 2 Then
                'Chỉ hiển thị sinh viên chưa xét tốt nghiệp
                dt_main.DefaultView.RowFilter = "Da_xet_tot_nghiep=0"
            ElseIf Me.cmbHienThiSinhVien.SelectedIndex = 3 Then
                'Chỉ hiển thị sinh viên thi tốt nghiệp và làm đồ án
                dt_main.DefaultView.RowFilter = "(Da_xet_thiTN>0 OR Da_xet_DoAn>0)"

                If Me.cmbDot.SelectedIndex >= 0 Then
                    With dt_main.DefaultView
                        .RowFilter = .RowFilter & " AND (Dot_DoAn=" & (Me.cmbDot.SelectedIndex + 1).ToString & " OR Dot_ThiTN=" & (Me.cmbDot.SelectedIndex + 1).ToString & ")"
                    End With
                End If

                If Me.cmbNam_hoc_TN.SelectedIndex >= 0 Then
                    With dt_main.DefaultView
                        .RowFilter = .RowFilter & " AND (Nam_hoc_DoAn='" & Me.cmbNam_hoc_TN.Text & "' OR Nam_hoc_ThiTN='" & Me.cmbNam_hoc_TN.Text & "')"
                    End With
                End If
            End If

            ' Binding the view and then calling the sort handler sorts the rows and applies the
            ' fail colouring once. Scale index 3 uses its own grid layout; every other index uses
            ' FormatFlexGrid.
            Me.fgTongHopToanKhoa.DataSource = dt_main.DefaultView
            Call Me.cmbOrder_SelectedIndexChanged(Nothing, Nothing)
            If Me.cmbThang_diem.SelectedIndex = 3 Then
                FormatFlexGridThangDiem(Me.fgTongHopToanKhoa)
            Else
                FormatFlexGrid(Me.fgTongHopToanKhoa)
            End If

        Catch ex As Exception
            gError = True
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Recomputes the whole-course summary before loading it, using the selected scale index, then
    ''' applies the same filter, sort and format steps as cmdLocDiemTongHop.
    ''' </summary>
    Private Sub cmdTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTongHop.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Because the conditions are joined with And, the check stops the run only when all
            ' three selectors are unset; any one chosen lets it continue.
            If Me.HeKhoaKhoaLop1.ID_he <= 0 And Me.HeKhoaKhoaLop1.ID_khoa <= 0 And Me.HeKhoaKhoaLop1.Khoa_hoc = 0 Then
                Thongbao("Bạn phải chọn học hệ đào tạo, khoa và khóa học trước khi tổng hợp", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Me.HeKhoaKhoaLop1.cmbID_he.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            Dim ID_dv As String = gobjUser.ID_dv
            Dim ID_he As Integer = Me.HeKhoaKhoaLop1.ID_he
            Dim dt_main As New DataTable()

            clsDiemCore = New GarviLin.MarkCore.Business.DiemTongHop(Me.HeKhoaKhoaLop1.ID_he, gobjUser.UserName)
            clsDiemCore.TongHopDiemToanKhoa(Me.HeKhoaKhoaLop1.objLop)
            dt_main = clsDiemCore.Load_DiemTongHopToanKhoa(Me.HeKhoaKhoaLop1.objLop, Me.cmbThang_diem.SelectedIndex, Me.chkGhi_chu.Checked, Me.chkHien_thi_hp_khong_tinh_TBC.Checked, False, chkHien_thi_cac_lan_diem.Checked)


            If Me.cmbHienThiSinhVien.SelectedIndex = 1 Then
                'Chỉ hiển thị danh sách tốt nghiệp
                dt_main.DefaultView.RowFilter = "Da_xet_tot_nghiep>0"

                If Me.cmbDot.SelectedIndex >= 0 Then
                    With dt_main.DefaultView
                        .RowFilter = .RowFilter & " AND Dot_tn=" & (Me.cmbDot.SelectedIndex + 1).ToString
                    End With
                End If

                If Me.cmbNam_hoc_TN.SelectedIndex >= 0 Then
                    With dt_main.DefaultView
                        .RowFilter = .RowFilter & " AND Nam_hoc_TN='" & Me.cmbNam_hoc_TN.Text & "'"
                    End With
                End If
            ElseIf Me.cmbHienThiSinhVien.SelectedIndex = 2 Then
                'Chỉ hiển thị sinh viên chưa xét tốt nghiệp
                dt_main.DefaultView.RowFilter = "Da_xet_tot_nghiep=0"
            ElseIf Me.cmbHienThiSinhVien.SelectedIndex = 3 Then
                'Chỉ hiển thị sinh viên thi tốt nghiệp và làm đồ án
                dt_main.DefaultView.RowFilter = "(Da_xet_thiTN>0 OR Da_xet_DoAn>0)"

                If Me.cmbDot.SelectedIndex >= 0 Then
                    With dt_main.DefaultView
                        .RowFilter = .RowFilter & " AND (Dot_DoAn=" & (Me.cmbDot.SelectedIndex + 1).ToString & " OR Dot_ThiTN=" & (Me.cmbDot.SelectedIndex + 1).ToString & ")"
                    End With
                End If

                If Me.cmbNam_hoc_TN.SelectedIndex >= 0 Then
                    With dt_main.DefaultView
                        .RowFilter = .RowFilter & " AND (Nam_hoc_DoAn='" & Me.cmbNam_hoc_TN.Text & "' OR Nam_hoc_ThiTN='" & Me.cmbNam_hoc_TN.Text & "')"
                    End With
                End If
            End If

            Me.fgTongHopToanKhoa.DataSource = dt_main.DefaultView
            Call Me.cmbOrder_SelectedIndexChanged(Nothing, Nothing)
            If Me.cmbThang_diem.SelectedIndex = 3 Then
                FormatFlexGridThangDiem(Me.fgTongHopToanKhoa)
            Else
                FormatFlexGrid(Me.fgTongHopToanKhoa)
            End If

        Catch ex As Exception
            gError = True
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdThongKeXepLoai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThongKeXepLoai.Click
        Try
            ' Opens the classification statistics dialog for the selected training system; with
            ' none selected it only shows a notice.
            If Me.HeKhoaKhoaLop1.ID_he > 0 Then
                Dim ReportViewFrm As New frmThongKeXepLoaiHocTapTheoLop
                ReportViewFrm.ShowDialog(Me.HeKhoaKhoaLop1.ID_he, 0, "", 4, False)

                ReportViewFrm.MdiParent = My.Forms.frmMain
                ReportViewFrm.StartPosition = FormStartPosition.CenterScreen
                ReportViewFrm.WindowState = FormWindowState.Maximized
            Else
                Thongbao("Bạn phải chọn hệ đào tạo !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Sorting is applied to the DataView, so the underlying table order is unchanged. Index 2
    ''' sorts by class, then by student code. Rebinding and re-running Set_Style are needed because
    ''' cell styles are tied to grid positions, which change when rows are reordered. If the grid
    ''' has no view, dv is Nothing and nothing is sorted.
    ''' </summary>
    Private Sub cmbOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrder.SelectedIndexChanged
        Dim dv As DataView
        Try
            dv = CType(Me.fgTongHopToanKhoa.DataSource, DataView)
            If Not dv Is Nothing Then
                If Me.cmbOrder.SelectedIndex = 0 Then   'Order by Hoten_Order
                    dv.Sort = "Hoten_Order"
                ElseIf Me.cmbOrder.SelectedIndex = 1 Then
                    dv.Sort = "Ma_sv"
                ElseIf Me.cmbOrder.SelectedIndex = 2 Then
                    dv.Sort = "Ten_lop, Ma_sv"
                End If
            End If
            Me.fgTongHopToanKhoa.DataSource = dv
            Me.Set_Style(Me.fgTongHopToanKhoa)
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Assigning RowFilter replaces the whole filter, so the graduation, batch and year conditions
    ''' set while summarizing stop applying once text is typed. Clearing the box sets an empty
    ''' filter and shows every row. If nothing is bound yet, the resulting exception is caught and
    ''' reported.
    ''' </summary>
    Private Sub txtMa_ho_ten_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMa_ho_ten.TextChanged
        '' ho ten sinh vien
        Dim dv As DataView
        Dim str_filter As String

        Try
            dv = CType(fgTongHopToanKhoa.DataSource, DataView)
            str_filter = ""

            If Me.txtMa_ho_ten.Text <> "" Then
                ' Doubling single quotes keeps the filter literal valid, so "a'b" becomes 'a''b'.
                ' The text must match Ma_sv exactly but may appear anywhere in Ho_ten.
                Dim Tu_khoa As String = Me.txtMa_ho_ten.Text.Replace("'", "''")
                str_filter = "Ma_sv='" & Tu_khoa & "' Or Ho_ten Like '%" & Tu_khoa & "%'"
            End If
            dv.RowFilter = str_filter
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End Try
    End Sub

#Region "Menu Trợ giúp"

#End Region

#Region "Bảng tổng hợp theo dõi điểm khoá học của từng năm học "
    ''' <summary>
    ''' Prints the first A4 sheet from the grid's current view, keeping its filter and sort,
    ''' together with clsDiemCore's course list. It needs a prior summarize or load; otherwise the
    ''' exception is caught and shown.
    ''' </summary>
    Private Sub cmdPrintA4To1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintA4To1.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim Tieu_de As String = "KẾT QUẢ HỌC TẬP TOÀN KHOÁ "
            Dim Tieu_de_cap_duoi As String = Me.HeKhoaKhoaLop1.Tieu_de

            Dim Tieu_de_cot_dau_tien As String = "Số học trình"

            Dim dtMonHoc As DataTable = clsDiemCore.DanhSachMonHoc

            ''Thiết lập các biến phục vụ đồ họa
            Dim Chieu_cao_Macdinh_cua_mot_hoc_phan As Double = (23875 / clsDiemCore.DanhSachMonHoc.Rows.Count)

            ' The per-course height divides a fixed total by the course count, and this integer
            ' result is how many courses fit on a page. With 50 courses the height is 477.5, so
            ' 10495 / 477.5 ≈ 21.98 rounds to 22.
            Dim So_do_cao_toi_da_mot_trang As Integer = 10495 / Chieu_cao_Macdinh_cua_mot_hoc_phan
            Dim So_la_in_tren_mot_trang_A3 As Integer = 0

            Dim dv As DataView = CType(Me.fgTongHopToanKhoa.DataSource, DataView)

            ''Xây dựng dữ liệu phụ (dùng để in thêm)
            Dim strTongHopPhanLoai As String = clsDiemCore.get_TongHopPhanLoaiKetQuaKiem_Thang10(dv)

            ' The report is built into C1Report1 under a name, and the viewer below is opened with
            ' that same name and view.
            TaoBaoCaoTongHopDiem_Toan_Khoa_A4_To1(C1Report1, "TongHopKetQuaDiemTheoToanKhoaA42ToSo1", dv, dtMonHoc, So_do_cao_toi_da_mot_trang, So_la_in_tren_mot_trang_A3, Me.chkHien_thi_ten_mon.Checked, strTongHopPhanLoai, Tieu_de, Tieu_de_cap_duoi, "")

            Dim m_frmReport As New frmReportView
            m_frmReport.mReportName = "TongHopKetQuaDiemTheoToanKhoaA42ToSo1"
            m_frmReport.mdtData = dv
            m_frmReport.ShowDialog(Me.C1Report1, False)
        Catch ex As Exception
            gError = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
#End Region
End Class
