Imports GarviLin.BLL.Business
''' <summary>
''' Bonus points of a term: pick the classes in the tree and the term, type each student's bonus and
''' reason, then save (an emptied bonus is removed).
''' </summary>
Public Class frmDiemThuongHocTap
    Inherits Form
    ''' <summary>
    ''' One BLL instance serves both loading and saving for the life of the form.
    ''' </summary>
    Private mBLL As New DiemThuongHocTap_BLL

    Friend WithEvents trvLop As New TreeViewLop
    Friend WithEvents cmbHoc_ky As New ComboBox
    Friend WithEvents cmbNam_hoc As New ComboBox
    Friend WithEvents grdViewDiem As New DataGridView
    Friend WithEvents ToolStrip1 As New ToolStrip
    Friend WithEvents cmdSave As New ToolStripButton("Ghi")
    Friend WithEvents cmdClose As New ToolStripButton("Đóng")

    Public Sub New()
        Me.Name = "frmDiemThuongHocTap"
        Me.Text = "Điểm thưởng học tập"
        Me.ClientSize = New Size(900, 520)
        cmdSave.Name = "cmdSave" : cmdClose.Name = "cmdClose"
        ToolStrip1.Items.AddRange(New ToolStripItem() {cmdSave, cmdClose})
        ' The tree's selection event drives loading; the term and year combos sit on the panel
        ' above the grid.
        trvLop.Name = "trvLop" : trvLop.Dock = DockStyle.Left : trvLop.Width = 260
        Dim pnl As New Panel With {.Dock = DockStyle.Top, .Height = 32}
        cmbHoc_ky.Name = "cmbHoc_ky" : cmbHoc_ky.SetBounds(6, 6, 70, 21) : cmbHoc_ky.DropDownStyle = ComboBoxStyle.DropDownList
        cmbNam_hoc.Name = "cmbNam_hoc" : cmbNam_hoc.SetBounds(84, 6, 120, 21) : cmbNam_hoc.DropDownStyle = ComboBoxStyle.DropDownList
        pnl.Controls.AddRange(New Control() {cmbHoc_ky, cmbNam_hoc})
        grdViewDiem.Name = "grdViewDiem"
        grdViewDiem.Dock = DockStyle.Fill
        ' AutoGenerateColumns is off so only these five columns appear; ID_sv stays in the bound
        ' rows and is read at save time.
        grdViewDiem.AutoGenerateColumns = False
        grdViewDiem.AllowUserToAddRows = False
        grdViewDiem.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Ma_sv", .DataPropertyName = "Ma_sv", .HeaderText = My.Resources.Ma_sv, .ReadOnly = True})
        grdViewDiem.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Ho_ten", .DataPropertyName = "Ho_ten", .HeaderText = My.Resources.Ho_ten, .ReadOnly = True, .Width = 180})
        grdViewDiem.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Ten_lop", .DataPropertyName = "Ten_lop", .HeaderText = My.Resources.Ten_lop, .ReadOnly = True})
        ' Only Diem and Ly_do are editable; the first three columns are read-only.
        grdViewDiem.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Diem", .DataPropertyName = "Diem", .HeaderText = "Điểm thưởng"})
        grdViewDiem.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Ly_do", .DataPropertyName = "Ly_do", .HeaderText = "Lý do", .Width = 200})
        ' The grid is added first so that it fills the space left after the toolstrip, tree and
        ' panel dock.
        Me.Controls.AddRange(New Control() {grdViewDiem, pnl, trvLop, ToolStrip1})
    End Sub

    Private Sub frmDiemThuongHocTap_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Filling the combos can raise their SelectedIndexChanged; LoadDiem's guard covers the
        ' case where no classes are picked yet.
        Add_Hocky(cmbHoc_ky)
        Add_Namhoc(cmbNam_hoc)
        SetQuyenTruyCap(cmdSave)
        trvLop.Load_TreeView()
    End Sub

    Private Sub LoadDiem() Handles trvLop.TreeNodeSelected_
        Try
            ' Both a class list and a term are needed; without either the grid keeps whatever it
            ' showed before.
            If trvLop.ID_lop_list Is Nothing OrElse cmbHoc_ky.SelectedValue Is Nothing Then Exit Sub
            ' Binding to the DefaultView lets the save read each row's RowState through the same
            ' DataView.
            grdViewDiem.DataSource = mBLL.Load_DiemThuongHocTap(trvLop.ID_lop_list, CInt(cmbHoc_ky.SelectedValue), cmbNam_hoc.Text).DefaultView
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' One handler for both combos: changing the term or the year reloads and replaces the grid, so
    ''' unsaved edits are dropped.
    ''' </summary>
    Private Sub cmbHoc_ky_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        LoadDiem()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click
        Try
            ' EndEdit commits the cell being edited into its DataRow, so that row is marked
            ' Modified before the scan.
            grdViewDiem.EndEdit()
            Dim dv As DataView = grdViewDiem.DataSource
            If dv Is Nothing Then Exit Sub
            For i As Integer = 0 To dv.Count - 1
                ' Only modified rows are sent; the grid cannot add rows, so no Added rows appear.
                If dv(i).Row.RowState = DataRowState.Modified Then
                    ' Diem is passed as read, so a cleared cell goes as DBNull; Ly_do.ToString
                    ' turns DBNull into "".
                    mBLL.Update_DiemThuongHocTap(dv(i)("ID_sv"), CInt(cmbHoc_ky.SelectedValue), cmbNam_hoc.Text, dv(i)("Diem"), dv(i)("Ly_do").ToString)
                End If
            Next
            ' Resets every row to Unchanged so the next save does not resend them; if an update
            ' throws first, this is skipped and all edited rows are sent again on the next save.
            dv.Table.AcceptChanges()
            Thongbao("Đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
