Imports GarviLin.BLL.Business
''' <summary>
''' Sets the elective subjects of a curriculum and their groups: each subject's Tu_chon tick and
''' Nhom_tu_chon number are saved on Ghi.
''' </summary>
Public Class frmChuongTrinhDaoTaoMonChon
    Inherits Form
    ''' <summary>
    ''' Public fields the caller fills before ShowDialog; they only feed the heading line.
    ''' </summary>
    Public mTen_he As String = ""
    Public mTen_khoa As String = ""
    Public mKhoa_hoc As String = ""
    Public mChuyen_nganh As String = ""
    ''' <summary>
    ''' This dialog owns its business object; ShowDialog takes only the curriculum ID.
    ''' </summary>
    Private mclsCTDT As New ChuongTrinhDaoTao_BLL

    Friend WithEvents lblTieu_de As New Label
    Friend WithEvents grdViewMonHoc As New DataGridView
    Friend WithEvents cmdSave As New Button
    Friend WithEvents cmdClose As New Button

    Public Sub New()
        Me.Text = "Nhóm môn tự chọn"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(640, 480)
        lblTieu_de.SetBounds(8, 8, 624, 20)
        grdViewMonHoc.Name = "grdViewMonHoc"
        grdViewMonHoc.SetBounds(8, 32, 624, 400)
        grdViewMonHoc.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        grdViewMonHoc.AutoGenerateColumns = False
        grdViewMonHoc.AllowUserToAddRows = False
        SetUpDataGridView(grdViewMonHoc)
        grdViewMonHoc.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Ky_hieu", .DataPropertyName = "Ky_hieu", .HeaderText = My.Resources.Ky_hieu, .ReadOnly = True})
        grdViewMonHoc.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Ten_mon", .DataPropertyName = "Ten_mon", .HeaderText = My.Resources.Ten_mon, .ReadOnly = True, .Width = 250})
        grdViewMonHoc.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Ky_thu", .DataPropertyName = "Ky_thu", .HeaderText = My.Resources.Ky_thu, .ReadOnly = True, .Width = 60})
        ' Ticks are stored as 1 and 0 in Tu_chon, the form the update receives.
        grdViewMonHoc.Columns.Add(New DataGridViewCheckBoxColumn With {.Name = "Tu_chon", .DataPropertyName = "Tu_chon", .HeaderText = My.Resources.Tu_chon, .Width = 60, .TrueValue = 1, .FalseValue = 0})
        ' Group numbers are typed as text in the grid and sent to the update as they stand in the
        ' row.
        grdViewMonHoc.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Nhom_tu_chon", .DataPropertyName = "Nhom_tu_chon", .HeaderText = My.Resources.Nhom_tu_chon, .Width = 90})
        cmdSave.Name = "cmdSave" : cmdSave.Text = "Ghi" : cmdSave.SetBounds(460, 442, 80, 28)
        cmdClose.Name = "cmdClose" : cmdClose.Text = "Đóng" : cmdClose.SetBounds(550, 442, 80, 28)
        cmdSave.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        cmdClose.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.Controls.AddRange(New Control() {lblTieu_de, grdViewMonHoc, cmdSave, cmdClose})
        Me.CancelButton = cmdClose
    End Sub

    ''' <summary>
    ''' Each call reloads the list for ID_dt, dropping unsaved edits from an earlier showing.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal ID_dt As Integer)
        ' Built from the four public fields at each showing.
        lblTieu_de.Text = "Hệ: " & mTen_he & " - Khoa: " & mTen_khoa & " - Khoá: " & mKhoa_hoc & " - Chuyên ngành: " & mChuyen_nganh
        ' Bound to the DefaultView of the curriculum's subject list; cmdSave_Click reads it back
        ' through the same view.
        grdViewMonHoc.DataSource = mclsCTDT.DanhSachChuongTrinhDaoTaoChiTiet(ID_dt).DefaultView
        MyBase.ShowDialog()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click
        Try
            ' Commits the cell being edited so its value reaches the row.
            grdViewMonHoc.EndEdit()
            ' Mono's list manager keeps the current row in edit (its change proposed, the row Unchanged).
            BindingContext(grdViewMonHoc.DataSource).EndCurrentEdit()
            Dim dv As DataView = grdViewMonHoc.DataSource
            For i As Integer = 0 To dv.Count - 1
                ' Only rows changed since the last load or save are sent, one update each; this is
                ' why the current edit must be ended first.
                If dv(i).Row.RowState = DataRowState.Modified Then
                    mclsCTDT.Update_ChuongTrinhDaoTaoChiTiet_TuChon(dv(i)("ID_dt_mon"), dv(i)("Tu_chon"), dv(i)("Nhom_tu_chon"))
                End If
            Next
            ' Marks all rows Unchanged after the updates, so pressing Ghi again sends nothing
            ' twice; if an update throws, this is skipped and rows still Modified are resent next
            ' time, including ones already saved.
            dv.Table.AcceptChanges()
            Thongbao("Đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        ' Closing does not save pending grid edits.
        Me.Close()
    End Sub
End Class
