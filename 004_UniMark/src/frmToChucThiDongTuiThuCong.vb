Imports GarviLin.BLL.Business
''' <summary>
''' Seals the papers of an exam room into bags by hand: pick the room in the tree, type each
''' candidate's sealing code (So_phach) and bag (Tui_so), then save.
''' </summary>
Public Class frmToChucThiDongTuiThuCong
    Inherits Form
    ''' <summary>
    ''' The exam and room IDs hold the values of the last tree selection.
    ''' </summary>
    Private mID_thi, mID_phong_thi As Integer
    Private mclsTCThi As New TochucThi_BLL

    Friend WithEvents trvPhongThi As New TreeViewPhongThi
    Friend WithEvents grdViewDanhSach As New DataGridView
    Friend WithEvents ToolStrip1 As New ToolStrip
    Friend WithEvents cmdSave As New ToolStripButton("Ghi")
    Friend WithEvents cmdClose As New ToolStripButton("Đóng")

    Public Sub New()
        Me.Name = "frmToChucThiDongTuiThuCong"
        Me.Text = "Đóng túi thi thủ công"
        Me.ClientSize = New Size(900, 560)
        ToolStrip1.Items.AddRange(New ToolStripItem() {cmdSave, cmdClose})
        cmdSave.Name = "cmdSave" : cmdClose.Name = "cmdClose"
        trvPhongThi.Name = "trvPhongThi"
        trvPhongThi.Dock = DockStyle.Left
        trvPhongThi.Width = 280
        grdViewDanhSach.Name = "grdViewDanhSach"
        grdViewDanhSach.Dock = DockStyle.Fill
        grdViewDanhSach.AutoGenerateColumns = False
        ' Candidates cannot be added in the grid. Only So_phach and Tui_so are editable, because
        ' every other column is ReadOnly.
        grdViewDanhSach.AllowUserToAddRows = False
        grdViewDanhSach.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "So_bao_danh", .DataPropertyName = "So_bao_danh", .HeaderText = My.Resources.So_bao_danh, .ReadOnly = True})
        grdViewDanhSach.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Ma_sv", .DataPropertyName = "Ma_sv", .HeaderText = My.Resources.Ma_sv, .ReadOnly = True})
        grdViewDanhSach.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Ho_ten", .DataPropertyName = "Ho_ten", .HeaderText = My.Resources.Ho_ten, .ReadOnly = True, .Width = 180})
        grdViewDanhSach.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Ten_lop", .DataPropertyName = "Ten_lop", .HeaderText = My.Resources.Ten_lop, .ReadOnly = True})
        grdViewDanhSach.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "So_phach", .DataPropertyName = "So_phach", .HeaderText = My.Resources.So_phach})
        grdViewDanhSach.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Tui_so", .DataPropertyName = "Tui_so", .HeaderText = My.Resources.Tui_thi})
        ' Docking runs from the last added control, so the ToolStrip takes the top, the tree the
        ' left, and the grid fills the rest.
        Me.Controls.AddRange(New Control() {grdViewDanhSach, trvPhongThi, ToolStrip1})
    End Sub

    Private Sub frmToChucThiDongTuiThuCong_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        SetQuyenTruyCap(cmdSave)
    End Sub

    ''' <summary>
    ''' Handles the tree's parameterless selection event by reading the chosen node's IDs from the
    ''' tree's properties.
    ''' </summary>
    Private Sub trvPhongThi_Select() Handles trvPhongThi.TreeNodeSelected_
        Try
            mID_thi = trvPhongThi.ID_thi
            mID_phong_thi = trvPhongThi.ID_phong_thi
            ' A selection whose ID_thi is not positive clears the grid. Any selection rebinds the
            ' grid, which discards unsaved edits.
            If mID_thi > 0 Then
                grdViewDanhSach.DataSource = mclsTCThi.DanhSachSinhVienDongTuiThi(mID_thi, mID_phong_thi).DefaultView
            Else
                grdViewDanhSach.DataSource = Nothing
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click
        Try
            grdViewDanhSach.EndEdit()
            ' The implicit cast yields Nothing when no room has been loaded, and Ghi then stops.
            Dim dv As DataView = grdViewDanhSach.DataSource
            If dv Is Nothing Then Exit Sub
            ' The row under the cursor keeps its edit open until it is left; it is closed here so
            ' that its changes count as well.
            Me.BindingContext(dv).EndCurrentEdit()
            Dim n As Integer = 0
            ' Only rows visible through the view are walked, and only rows in the Modified state
            ' are sent. Untouched rows cost no call.
            For i As Integer = 0 To dv.Count - 1
                If dv(i).Row.RowState = DataRowState.Modified Then
                    Dim Tui_so As Integer = 0
                    ' Blank or non-numeric bag text becomes 0. For example "3" sends 3, while ""
                    ' or "a" sends 0.
                    If IsNumeric(dv(i)("Tui_so").ToString) Then Tui_so = CInt(dv(i)("Tui_so"))
                    ' ID_ds_thi is not a grid column but must exist in the loaded table. A DBNull
                    ' So_phach is sent as an empty string.
                    mclsTCThi.Update_TochucThiChiTiet_TuiThi(dv(i)("ID_ds_thi"), dv(i)("So_phach").ToString, Tui_so)
                    n += 1
                End If
            Next
            ' Marking every row Unchanged keeps a second Ghi from resending the same rows. If an
            ' update throws inside the loop, this line is skipped, so rows already sent stay
            ' Modified and go out again on the next Ghi.
            dv.Table.AcceptChanges()
            ' The log text names the tree's current subject and room and counts the rows sent.
            SaveLog(LoaiSuKien.Sua, "Đóng túi thi thủ công môn " & trvPhongThi.Ten_mon & " phòng " & trvPhongThi.Phong_thi & ": " & n.ToString & " bài")
            Thongbao("Đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
