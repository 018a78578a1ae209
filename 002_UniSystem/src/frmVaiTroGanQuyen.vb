Imports GarviLin.BLL.Business
''' <summary>
''' The rights of role ID_Vai_tro: every right of every subsystem, ticked (Chon) where the role has
''' it, with its add/edit/delete permissions; Save makes the ticked rows the role's rights.
''' </summary>
Public Class frmVaiTroGanQuyen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Must be set before the form is shown; Load reads it to fetch the role's rights, and Save
    ''' reads it to write them.
    ''' </summary>
    Public ID_Vai_tro As Integer

    Friend WithEvents cmbPhan_he As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents grdQuyen As New DataGridView
    Friend WithEvents cmdSave As New Button With {.Text = "Lưu"}
    Friend WithEvents cmdClose As New Button With {.Text = "Đóng"}
    ''' <summary>
    ''' Lets the combo's change handler run only once Load has finished; changes raised while the
    ''' combo is filled, before the grid has its view, are ignored.
    ''' </summary>
    Private Loaded As Boolean = False

    Public Sub New()
        Text = "Gán quyền cho vai trò"
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(720, 480)
        Controls.Add(New Label With {.Text = "Phân hệ", .Location = New Point(12, 15), .AutoSize = True})
        cmbPhan_he.SetBounds(80, 11, 250, 24)
        grdQuyen.SetBounds(12, 45, 696, 380)
        ' Anchored on all four sides, so the grid grows with the form while the buttons stay at
        ' the bottom right.
        grdQuyen.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        cmdSave.SetBounds(508, 438, 95, 30)
        cmdClose.SetBounds(613, 438, 95, 30)
        cmdSave.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        cmdClose.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Controls.AddRange(New Control() {cmbPhan_he, grdQuyen, cmdSave, cmdClose})
        SetUpDataGridView(grdQuyen)
        grdQuyen.AllowUserToAddRows = False
        grdQuyen.Columns.Add(CheckColumn("Chon", "Chọn"))
        grdQuyen.Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = "Ten_phan_he", .HeaderText = "Phân hệ", .Width = 140, .ReadOnly = True})
        grdQuyen.Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = "Ten_quyen", .HeaderText = "Chức năng", .Width = 280, .ReadOnly = True})
        grdQuyen.Columns.Add(CheckColumn("Them", "Thêm"))
        grdQuyen.Columns.Add(CheckColumn("Sua", "Sửa"))
        grdQuyen.Columns.Add(CheckColumn("Xoa", "Xóa"))
    End Sub

    ''' <summary>
    ''' Builds a check column that stores 1 and 0 and is named after its field, so its cells can be
    ''' reached by that field name.
    ''' </summary>
    Private Shared Function CheckColumn(ByVal Field As String, ByVal Caption As String) As DataGridViewCheckBoxColumn
        Return New DataGridViewCheckBoxColumn With {.DataPropertyName = Field, .Name = Field, .HeaderText = Caption, .TrueValue = 1, .FalseValue = 0, .Width = 50}
    End Function

    Private Sub frmVaiTroGanQuyen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cls As New VaiTro_BLL
        ' The subsystem list comes from the current user's ID and the argument 1, not from the
        ' role being edited.
        FillCombo(cmbPhan_he, cls.Load_PhanHe_List(gobjUser.UserID, 1))
        ' Every right is loaded once; picking a subsystem only filters this view and never reloads
        ' it.
        grdQuyen.DataSource = cls.Load_VaiTroQuyen_List(ID_Vai_tro).DefaultView
        SetQuyenTruyCap(cmdSave)
        ' Set last, after the grid has its view, so the filter handler can rely on the DataSource
        ' being a DataView.
        Loaded = True
    End Sub

    Private Sub cmbPhan_he_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPhan_he.SelectedIndexChanged
        If Not Loaded Then Exit Sub
        Dim dv As DataView = grdQuyen.DataSource
        ' For example, a selected value of 3 gives the filter "ID_ph=3", and no selection (-1)
        ' gives "", which shows every row; the filter hides rows but leaves them in the table.
        dv.RowFilter = If(cmbPhan_he.SelectedIndex >= 0, "ID_ph=" & CInt(cmbPhan_he.SelectedValue), "")
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Commits a tick still being edited so the table holds it.
            grdQuyen.EndEdit()
            Dim dv As DataView = grdQuyen.DataSource
            ' dv.Table is the whole table, so rows hidden by the current subsystem filter are sent
            ' as well.
            Dim n As Integer = New VaiTro_BLL().Update_VaiTroQuyen(ID_Vai_tro, dv.Table)
            SaveLog(LoaiSuKien.Sua, "Gán " & n & " quyền cho vai trò " & ID_Vai_tro)
            ' The message shows the count that Update_VaiTroQuyen returned.
            Thongbao("Đã gán " & n & " quyền cho vai trò !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
