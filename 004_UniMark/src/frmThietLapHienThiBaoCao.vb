Imports GarviLin.BLL.Business
''' <summary>
''' The report menu settings of a function (htBaoCaoThietLap): for each item of its report
''' buttons (group 1 or 2, position STT) a new label and whether it is hidden. Ghi replaces the
''' function's settings with the grid's rows.
''' </summary>
Public Class frmThietLapHienThiBaoCao
    Inherits Form
    ''' <summary>
    ''' One BLL instance serves both the load in the combo handler and the save in cmdSave_Click.
    ''' </summary>
    Private mBLL As New BaoCaoTieuDe_BLL

    Friend WithEvents cmbID_chuc_nang As New ComboBox
    ''' <summary>
    ''' The grid is bound to the DefaultView of the loaded table, and Ghi reads the table back
    ''' through that DataView.
    ''' </summary>
    Friend WithEvents grdViewThietLap As New DataGridView
    Friend WithEvents ToolStrip1 As New ToolStrip
    Friend WithEvents cmdSave As New ToolStripButton("Ghi")
    Friend WithEvents cmdClose As New ToolStripButton("Đóng")

    Public Sub New()
        Me.Name = "frmThietLapHienThiBaoCao"
        Me.Text = "Thiết lập hiển thị báo cáo"
        Me.ClientSize = New Size(700, 450)
        cmdSave.Name = "cmdSave" : cmdClose.Name = "cmdClose"
        ToolStrip1.Items.AddRange(New ToolStripItem() {cmdSave, cmdClose})
        Dim pnl As New Panel With {.Dock = DockStyle.Top, .Height = 32}
        Dim l As New Label With {.Text = "Chức năng"}
        l.SetBounds(8, 9, 80, 20)
        cmbID_chuc_nang.Name = "cmbID_chuc_nang" : cmbID_chuc_nang.SetBounds(90, 6, 400, 21) : cmbID_chuc_nang.DropDownStyle = ComboBoxStyle.DropDownList
        pnl.Controls.AddRange(New Control() {l, cmbID_chuc_nang})
        grdViewThietLap.Name = "grdViewThietLap"
        grdViewThietLap.Dock = DockStyle.Fill
        ' Each column binds only by its DataPropertyName. Other columns of the loaded table stay
        ' hidden but remain in the table that Ghi hands to the BLL.
        grdViewThietLap.AutoGenerateColumns = False
        grdViewThietLap.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Nhom", .DataPropertyName = "Nhom", .HeaderText = "Nhóm", .Width = 60})
        grdViewThietLap.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "STT", .DataPropertyName = "STT", .HeaderText = "STT", .Width = 60})
        grdViewThietLap.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Nhan_cu", .DataPropertyName = "Nhan_cu", .HeaderText = "Nhãn cũ", .Width = 200})
        grdViewThietLap.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Nhan_moi", .DataPropertyName = "Nhan_moi", .HeaderText = "Nhãn mới", .Width = 200})
        ' A ticked box writes 1 into the bound Hide value and a cleared box writes 0, not True or
        ' False.
        grdViewThietLap.Columns.Add(New DataGridViewCheckBoxColumn With {.Name = "Hide", .DataPropertyName = "Hide", .HeaderText = "Ẩn", .Width = 50, .TrueValue = 1, .FalseValue = 0})
        ' Docking runs from the last added control to the first. The ToolStrip takes the top, the
        ' panel goes under it, and the grid fills what is left.
        Me.Controls.AddRange(New Control() {grdViewThietLap, pnl, ToolStrip1})
    End Sub

    Private Sub frmThietLapHienThiBaoCao_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        SetQuyenTruyCap(cmdSave)
        ' Lists the htQuyen rows by ID_quyen and Ten_quyen. The selection handler turns
        ' SelectedValue into the ID it sends to the BLL.
        FillCombo(cmbID_chuc_nang, New DanhMuc_BLL().DanhMuc_Load("htQuyen", "ID_quyen", "Ten_quyen"), "ID_quyen", "Ten_quyen")
    End Sub

    Private Sub cmbID_chuc_nang_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbID_chuc_nang.SelectedIndexChanged
        ' When nothing is selected, or SelectedValue is not a number, the grid is cleared instead
        ' of cast. Ghi then finds no DataSource and does nothing.
        If cmbID_chuc_nang.SelectedValue Is Nothing OrElse Not IsNumeric(cmbID_chuc_nang.SelectedValue) Then
            grdViewThietLap.DataSource = Nothing
            Exit Sub
        End If
        ' Choosing another function reloads from the BLL, so unsaved edits in the grid are
        ' discarded.
        grdViewThietLap.DataSource = mBLL.Load_BaoCaoThietLap_ChucNang(CInt(cmbID_chuc_nang.SelectedValue)).DefaultView
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click
        Try
            If grdViewThietLap.DataSource Is Nothing Then Exit Sub
            ' Commits the cell still being edited into its row, so that value is part of the table
            ' sent below.
            grdViewThietLap.EndEdit()
            ' Sends the whole underlying table with the selected function's ID, not only the rows
            ' that changed.
            mBLL.Update_BaoCaoThietLap_ChucNang(CInt(cmbID_chuc_nang.SelectedValue), CType(grdViewThietLap.DataSource, DataView).Table)
            ' Calls the selection handler directly, which ignores its arguments, so the grid shows
            ' what was stored after the save.
            cmbID_chuc_nang_SelectedIndexChanged(Nothing, Nothing)
            Thongbao("Đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
