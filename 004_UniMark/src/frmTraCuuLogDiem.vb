' Looks up logged score changes for a chosen filter and shows exam scores and component scores in
' two grids, each with a row count. On load, the form prepares both grids, fills cmbHoc_ky and
' cmbNam_hoc, loads the HeKhoaKhoaLop1 selector and sets the event type to index 0. When the
' selector raises its selection event and ID_he, ID_khoa and Khoa_hoc are all positive, Add_MonHoc
' refills cmbID_mon. The search button checks the same three values before TraCuuDiemLog queries
' DiemLog_BLL and binds the results.
Imports GarviLin.BLL.Business

Public Class frmTraCuuLogDiem
    Dim Loaded As Boolean = False

#Region " Combobox: HK - NH  "
    Private Sub LoadComboBoxHocKyNamHoc()
        Try
            Add_Hocky(cmbHoc_ky)
            Add_Namhoc(cmbNam_hoc)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub Add_MonHoc()
        Try
            ' The list is keyed by the selector's ID_dt_list, not by the ID_lop_list that
            ' TraCuuDiemLog filters on.
            Dim str_ID_Lop = HeKhoaKhoaLop1.ID_dt_list
            Dim ctdt As New ChuongTrinhDaoTao_BLL
            Dim dt As DataTable = ctdt.Load_MonHocTrongCTDT(str_ID_Lop, 0, 0)

            ' ID_mon becomes the SelectedValue that TraCuuDiemLog reads, and Ten_mon is the text
            ' that the autocomplete set in Load matches.
            FillCombo(cmbID_mon, dt.DefaultView, "ID_mon", "Ten_mon")

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Returns True only when both tables exist, have equal row counts and hold equal ID_mon at
    ''' each row index. The same values in a different order count as different, and two empty
    ''' tables compare equal.
    ''' </summary>
    Private Function CompareData(ByVal dt As DataTable, ByVal dt1 As DataTable) As Boolean
        If dt Is Nothing Or dt1 Is Nothing Then Return False
        If dt.Rows.Count <> dt1.Rows.Count Then
            Return False
        Else
            For i As Integer = 0 To dt.Rows.Count - 1
                If dt.Rows(i).Item("ID_mon") <> dt1.Rows(i).Item("ID_mon") Then
                    Return False
                End If
            Next
            Return True
        End If
    End Function

    Private Sub TraCuuDiemLog()
        Try
            Dim obj As New DiemLog_BLL

            Dim Lop As String = HeKhoaKhoaLop1.ID_lop_list
            ' The index picks the query pair. Both views must be assigned before their counts are
            ' read below.
            Dim LoaiSuKien As Integer = cmbLoaiSuKien.SelectedIndex
            Dim ID_mon As Integer = cmbID_mon.SelectedValue
            Dim Ma_sv As String = txtMa_sv.Text

            Dim dvThi As DataView = Nothing
            Dim dvThanhPhan As DataView = Nothing

            '0-Thêm; 1-Sửa; 2-Xóa
            If LoaiSuKien = 0 Then
                dvThi = obj.TraCuuDiemThiThem(ID_mon, Lop, Ma_sv).DefaultView
                dvThanhPhan = obj.TraCuuDiemThanhPhanThem(ID_mon, Lop, Ma_sv).DefaultView
            ElseIf LoaiSuKien = 1 Then
                dvThi = obj.TraCuuDiemThiSua(ID_mon, Lop, Ma_sv).DefaultView
                dvThanhPhan = obj.TraCuuDiemThanhPhanSua(ID_mon, Lop, Ma_sv).DefaultView
            ElseIf LoaiSuKien = 2 Then
                dvThi = obj.TraCuuDiemThiXoa(ID_mon, Lop, Ma_sv).DefaultView
                dvThanhPhan = obj.TraCuuDiemThanhPhanXoa(ID_mon, Lop, Ma_sv).DefaultView
            End If

            Me.grdViewDiemThi.DataSource = dvThi
            Me.grdViewDiemThanhPhan.DataSource = dvThanhPhan

            ' Each label shows its own grid's count, for example 12 exam rows and 30 component
            ' rows give 12 and 30.
            Me.labSo_ban_ghi.Text = dvThi.Count
            Me.labSo_ban_ghi1.Text = dvThanhPhan.Count


        Catch ex As Exception
            ' Rethrows so that cmdTongHop_Click restores the cursor, shows the message and skips
            ' its completion notice.
            Throw
        End Try
    End Sub

    Private Sub frmDanhSachKhongDuDieuKienThi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetUpDataGridView(grdViewDiemThi)
            SetUpDataGridView(grdViewDiemThanhPhan)
            LoadComboBoxHocKyNamHoc()
            HeKhoaKhoaLop1.Load_HeKhoaKhoa()
            ' Index 0 makes searches use the Them queries until the user picks another event type.
            Me.cmbLoaiSuKien.SelectedIndex = 0

            Me.cmbID_mon.AutoCompleteMode = AutoCompleteMode.Suggest
            Me.cmbID_mon.AutoCompleteSource = AutoCompleteSource.ListItems

            Me.Loaded = True

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmDanhSachKhongDuDieuKienThi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub

    Private Sub frmDanhSachKhongDuDieuKienThi_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rec As New Rectangle(0, 0, Me.Width, Me.Height)
        ' At 90 degrees the gradient runs top to bottom from gBgColor1 to gBgColor2 over the whole
        ' form, and Using disposes the brush after each paint.
        Using grBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(rec, gBgColor1, gBgColor2, 90S)
            e.Graphics.FillRectangle(grBrush, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub

    Private Sub HeKhoaKhoaChuyenNganhLop_Selected() Handles HeKhoaKhoaLop1.HeKhoaKhoaChuyenNganhLop_Selected_
        Try
            ' This is the same three-value check the search button uses, and And evaluates all
            ' three properties.
            If HeKhoaKhoaLop1.ID_he > 0 And HeKhoaKhoaLop1.ID_khoa > 0 And HeKhoaKhoaLop1.Khoa_hoc > 0 Then
                Add_MonHoc()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdTongHop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Try
            If HeKhoaKhoaLop1.ID_he > 0 And HeKhoaKhoaLop1.ID_khoa > 0 And HeKhoaKhoaLop1.Khoa_hoc > 0 Then
                Me.Cursor = Cursors.WaitCursor
                TraCuuDiemLog()
                ' TraCuuDiemLog passes its errors to the handler below, so this completion message
                ' follows only a successful search.
                Me.Cursor = Cursors.Default
                Thongbao("Đã tra cứu xong điểm Log thi và thành phần", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                ' Each zero value takes focus in turn, so the last one wins. With ID_he = 0 and
                ' Khoa_hoc = 0, focus ends on cmbKhoa_hoc.
                If HeKhoaKhoaLop1.ID_he = 0 Then HeKhoaKhoaLop1.cmbID_he.Focus()
                If HeKhoaKhoaLop1.ID_khoa = 0 Then HeKhoaKhoaLop1.cmbID_khoa.Focus()
                If HeKhoaKhoaLop1.Khoa_hoc = 0 Then HeKhoaKhoaLop1.cmbKhoa_hoc.Focus()
                Thongbao("Bạn phải chọn Hệ, Khoa và Khóa học !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ' The cursor is reset here because the reset in the Try block is skipped when the
            ' search throws.
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
