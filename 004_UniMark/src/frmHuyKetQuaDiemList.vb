Imports GarviLin.BLL.Business
''' <summary>The attempts whose results were cancelled (svDiemHocPhan.Huy); Huỷ kết quả opens the cancelling screen, then the list is read again.</summary>
Public Class frmHuyKetQuaDiemList
    Inherits Form
    Friend WithEvents grdViewDiem As New DataGridView
    Friend WithEvents ToolStrip1 As New ToolStrip
    Friend WithEvents cmdHuy As New ToolStripButton("Huỷ kết quả")
    Friend WithEvents cmdClose As New ToolStripButton("Đóng")

    Public Sub New()
        Me.Name = "frmHuyKetQuaDiemList"
        Me.Text = "Huỷ kết quả điểm"
        Me.ClientSize = New Size(800, 480)
        cmdHuy.Name = "cmdHuy" : cmdClose.Name = "cmdClose"
        ToolStrip1.Items.AddRange(New ToolStripItem() {cmdHuy, cmdClose})
        grdViewDiem.Name = "grdViewDiem"
        grdViewDiem.Dock = DockStyle.Fill
        grdViewDiem.ReadOnly = True
        grdViewDiem.AllowUserToAddRows = False
        Me.Controls.AddRange(New Control() {grdViewDiem, ToolStrip1})
    End Sub

    Private Sub frmHuyKetQuaDiemList_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        SetQuyenTruyCap(Nothing, cmdHuy)
        Reload()
    End Sub

    Private Sub Reload()
        ' Only attempts with Huy = 1 are listed; the LEFT JOIN on svLop keeps students with no
        ' class, whose class is empty, and rows are ordered by student code, subject, study
        ' attempt, then exam attempt.
        grdViewDiem.DataSource = New DanhMuc_BLL().LoadDanhMuc("SELECT s.Ma_sv, s.Ho_ten, l.Ten_lop, m.Ky_hieu, m.Ten_mon, h.Lan_hoc, h.Lan_thi, h.Hoc_ky, h.Nam_hoc, h.TBCHP, h.Diem_chu, d.UserName" &
            " FROM svDiemHocPhan h INNER JOIN svDiem d ON d.ID_diem = h.ID_diem INNER JOIN svSinhVien s ON s.ID_sv = d.ID_sv LEFT JOIN svLop l ON l.ID_lop = s.ID_lop INNER JOIN svMonHoc m ON m.ID_mon = d.ID_mon" &
            " WHERE h.Huy = 1 ORDER BY s.Ma_sv, m.Ten_mon, h.Lan_hoc, h.Lan_thi").DefaultView
    End Sub

    ''' <summary>The list's columns (made again at each binding) captioned in Vietnamese.</summary>
    Private Sub grdViewDiem_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles grdViewDiem.DataBindingComplete
        For Each c As DataGridViewColumn In grdViewDiem.Columns
            ' Captions are chosen by column index from the twelve names, so their order must match
            ' the SELECT column order; a thirteenth column would index past the list and throw.
            c.HeaderText = Split("Mã SV|Họ tên|Lớp|Ký hiệu|Tên môn|Lần học|Lần thi|Học kỳ|Năm học|Điểm HP|Điểm chữ|Người cập nhật", "|")(c.Index)
        Next
    End Sub

    Private Sub cmdHuy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdHuy.Click
        ' Modal, and the list is reread after it closes whatever was done there, so new
        ' cancellations appear.
        Dim frm As New frmHuyKetQuaDiem
        frm.ShowDialog()
        Reload()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
