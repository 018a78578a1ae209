Imports GarviLin.BLL.Business
''' <summary>
''' A suspension or dismissal decision (cmbLoai_qd) for the students listed: number, date and
''' content. cmdAdd adds a student by code when the list is typed here. Ghi records the decision for
''' every student listed; Tag is then 1.
''' </summary>
Public Class frmQuyetDinhThoiHoc
    Inherits Form
    ''' <summary>
    ''' This class filter is passed to TimKiem_SinhVien when a student is added by code. The list
    ''' form sets it before showing the dialog.
    ''' </summary>
    Public mID_lops As String = ""
    ''' <summary>
    ''' These are the students who receive the decision, one Insert_QuyetDinhThoiHoc per row.
    ''' ShowDialog sets it from the caller's view, or cmdAdd builds it.
    ''' </summary>
    Private mdt As DataTable

    Friend WithEvents cmbLoai_qd As New ComboBox
    Friend WithEvents txtSo_qd As New TextBox
    Friend WithEvents dtpNgay_qd As New DateTimePicker
    Friend WithEvents txtNoi_dung As New TextBox
    Friend WithEvents txtMa_sv As New TextBox
    Friend WithEvents cmdAdd As New Button
    Friend WithEvents grdViewSinhVien As New DataGridView
    Friend WithEvents cmdSave As New Button
    Friend WithEvents cmdClose As New Button

    Public Sub New()
        Me.Text = "Quyết định ngừng học, thôi học"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(640, 470)
        ' Tag stays 0 unless Ghi succeeds and sets it to 1. The caller reads it after the dialog
        ' closes to decide whether to reload.
        Me.Tag = 0
        Dim y As Integer = 8
        ' Each triple holds a caption, a control and that control's name. Four rows from y 8 in
        ' steps of 28 leave y at 120, so the grid starts at 126.
        For Each c As Object() In New Object()() {New Object() {"Loại quyết định", cmbLoai_qd, "cmbLoai_qd"}, New Object() {"Số quyết định", txtSo_qd, "txtSo_qd"},
                                                  New Object() {"Ngày quyết định", dtpNgay_qd, "dtpNgay_qd"}, New Object() {"Nội dung", txtNoi_dung, "txtNoi_dung"}}
            Dim l As New Label With {.Text = c(0)}
            l.SetBounds(8, y + 3, 110, 20)
            CType(c(1), Control).SetBounds(120, y, 300, 21)
            CType(c(1), Control).Name = c(2)
            Me.Controls.AddRange(New Control() {l, c(1)})
            y += 28
        Next
        cmbLoai_qd.DropDownStyle = ComboBoxStyle.DropDownList
        dtpNgay_qd.Format = DateTimePickerFormat.Short
        ' The code box and cmdAdd sit at the right of the fourth row, Nội dung, whose top is y 92.
        txtMa_sv.Name = "txtMa_sv" : txtMa_sv.SetBounds(430, 92, 110, 21)
        cmdAdd.Name = "cmdAdd" : cmdAdd.Text = "Thêm SV" : cmdAdd.SetBounds(548, 90, 84, 25)
        grdViewSinhVien.Name = "grdViewSinhVien"
        grdViewSinhVien.SetBounds(8, y + 6, 624, 300)
        grdViewSinhVien.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        grdViewSinhVien.AutoGenerateColumns = False
        ' The list can only be changed through ShowDialog's view and cmdAdd.
        grdViewSinhVien.AllowUserToAddRows = False
        grdViewSinhVien.ReadOnly = True
        grdViewSinhVien.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Ma_sv", .DataPropertyName = "Ma_sv", .HeaderText = My.Resources.Ma_sv})
        grdViewSinhVien.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Ho_ten", .DataPropertyName = "Ho_ten", .HeaderText = My.Resources.Ho_ten, .Width = 200})
        grdViewSinhVien.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Ten_lop", .DataPropertyName = "Ten_lop", .HeaderText = My.Resources.Ten_lop})
        cmdSave.Name = "cmdSave" : cmdSave.Text = "Ghi" : cmdSave.SetBounds(460, 432, 80, 28)
        cmdClose.Name = "cmdClose" : cmdClose.Text = "Đóng" : cmdClose.SetBounds(550, 432, 80, 28)
        cmdSave.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        cmdClose.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.Controls.AddRange(New Control() {txtMa_sv, cmdAdd, grdViewSinhVien, cmdSave, cmdClose})
        Me.CancelButton = cmdClose
    End Sub

    ''' <summary>Shows the dialog for the students of dv (at least ID_sv, Ma_sv, Ho_ten, Ten_lop).</summary>
    Public Overloads Sub ShowDialog(ByVal dv As DataView)
        ' ToTable copies the view's visible rows into a new table. Students added here therefore
        ' never alter the caller's view.
        mdt = dv.ToTable()
        grdViewSinhVien.DataSource = mdt.DefaultView
        MyBase.ShowDialog()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAdd.Click
        ' The typed code is searched with an empty name, mID_lops and -1. The rows are then
        ' narrowed by Select to an exact match on the trimmed code.
        Dim dt As DataTable = New HoSo_BLL().TimKiem_SinhVien(txtMa_sv.Text, "", mID_lops, -1)
        ' Doubling single quotes keeps the filter expression valid; a code O'1 becomes Ma_sv =
        ' 'O''1'.
        Dim r() As DataRow = dt.Select("Ma_sv = '" & txtMa_sv.Text.Trim.Replace("'", "''") & "'")
        If r.Length = 0 Then
            Thongbao("Không tìm thấy sinh viên này !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        ' The list form passes a view of a table with no columns. In that case mdt is replaced by
        ' an empty copy of the search result's schema, and the grid is rebound to it.
        If mdt Is Nothing OrElse Not mdt.Columns.Contains("ID_sv") Then
            mdt = dt.Clone()
            grdViewSinhVien.DataSource = mdt.DefaultView
        End If
        ' A student already listed, matched by ID_sv, is not added twice, and no message is given.
        If mdt.Select("ID_sv = " & r(0)("ID_sv").ToString).Length = 0 Then
            Dim n As DataRow = mdt.NewRow
            ' Only the columns the two tables share are copied; the other columns stay DBNull.
            For Each c As DataColumn In mdt.Columns
                If dt.Columns.Contains(c.ColumnName) Then n(c.ColumnName) = r(0)(c.ColumnName)
            Next
            mdt.Rows.Add(n)
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click
        Try
            ' Or and OrElse share one precedence level and run left to right. When mdt is Nothing,
            ' the true result so far stops OrElse before mdt.Rows is read.
            If cmbLoai_qd.SelectedValue Is Nothing Or txtSo_qd.Text.Trim = "" Or mdt Is Nothing OrElse mdt.Rows.Count = 0 Then
                Thongbao("Bạn phải chọn loại, nhập số quyết định và có sinh viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim cls As New DanhSachXetLenLop_BLL
            For Each r As DataRow In mdt.Rows
                ' Every listed student gets the same type, number, date and content. If an insert
                ' throws, the students before it are already written and Tag stays 0.
                cls.Insert_QuyetDinhThoiHoc(r("ID_sv"), CInt(cmbLoai_qd.SelectedValue), txtSo_qd.Text.Trim, dtpNgay_qd.Value.Date, txtNoi_dung.Text.Trim, gobjUser.UserName)
            Next
            ' One log entry covers the whole batch, with its student count, for example "... 5
            ' sinh viên".
            SaveLog(LoaiSuKien.Them, "Quyết định " & cmbLoai_qd.Text & " số " & txtSo_qd.Text & ": " & mdt.Rows.Count.ToString & " sinh viên")
            ' Tag is set before the message and Close, so the caller sees 1 once the dialog
            ' returns.
            Me.Tag = 1
            Thongbao("Đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Me.Close()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
