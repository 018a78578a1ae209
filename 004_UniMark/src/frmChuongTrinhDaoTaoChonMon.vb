Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
''' <summary>
''' Chooses the subjects of a curriculum: the programme's subjects not yet in it, each ticked with
''' its term and credits. Saving adds the ticked ones; Tag is then "1".
''' </summary>
Public Class frmChuongTrinhDaoTaoChonMon
    Inherits Form
    Private mclsCTDT As ChuongTrinhDaoTao_BLL
    Private mID_dt As Integer

    Friend WithEvents grdViewMonHoc As New DataGridView
    Friend WithEvents cmdSave As New Button
    Friend WithEvents cmdClose As New Button

    Public Sub New()
        Me.Text = "Chọn môn học cho chương trình đào tạo"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(640, 460)
        grdViewMonHoc.Name = "grdViewMonHoc"
        grdViewMonHoc.SetBounds(8, 8, 624, 404)
        grdViewMonHoc.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        grdViewMonHoc.AutoGenerateColumns = False
        grdViewMonHoc.AllowUserToAddRows = False
        ' Ticks are stored as 1 and 0 in the bound Chon column, which CBool turns into True and
        ' False on save.
        grdViewMonHoc.Columns.Add(New DataGridViewCheckBoxColumn With {.Name = "Chon", .DataPropertyName = "Chon", .HeaderText = My.Resources.Chon, .Width = 50, .TrueValue = 1, .FalseValue = 0})
        grdViewMonHoc.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Ky_hieu", .DataPropertyName = "Ky_hieu", .HeaderText = My.Resources.Ky_hieu, .ReadOnly = True})
        grdViewMonHoc.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Ten_mon", .DataPropertyName = "Ten_mon", .HeaderText = My.Resources.Ten_mon, .ReadOnly = True, .Width = 250})
        ' Term and credits are editable; the values typed here are what the save inserts.
        grdViewMonHoc.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Ky_thu", .DataPropertyName = "Ky_thu", .HeaderText = My.Resources.Ky_thu, .Width = 70})
        grdViewMonHoc.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "So_hoc_trinh", .DataPropertyName = "So_hoc_trinh", .HeaderText = My.Resources.So_tin_chi, .Width = 80})
        cmdSave.Name = "cmdSave" : cmdSave.Text = "Ghi" : cmdSave.SetBounds(460, 422, 80, 28)
        cmdClose.Name = "cmdClose" : cmdClose.Text = "Đóng" : cmdClose.SetBounds(550, 422, 80, 28)
        cmdSave.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        cmdClose.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.Controls.AddRange(New Control() {grdViewMonHoc, cmdSave, cmdClose})
        Me.CancelButton = cmdClose
        SetUpDataGridView(grdViewMonHoc)
    End Sub

    Public Overloads Sub ShowDialog(ByVal clsCTDT As ChuongTrinhDaoTao_BLL, ByVal ID_he As Integer, ByVal ID_dt As Integer, ByVal dtMonHoc As DataTable)
        mclsCTDT = clsCTDT
        mID_dt = ID_dt
        ' Cleared before showing, so the caller sees "1" only when this showing saved something.
        Me.Tag = ""
        ' The grid is bound to the DefaultView of the list returned for ID_dt and ID_he; the save
        ' reads rows back through that same view.
        grdViewMonHoc.DataSource = mclsCTDT.DanhSachMonHocChuaChon(ID_dt, ID_he).DefaultView
        MyBase.ShowDialog()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click
        Try
            ' Commits the cell being edited, so a box ticked just before pressing Ghi is counted.
            grdViewMonHoc.EndEdit()
            ' The cast holds because ShowDialog set DataSource to a DataView.
            Dim dv As DataView = grdViewMonHoc.DataSource
            Dim n As Integer = 0
            For i As Integer = 0 To dv.Count - 1
                If CBool(dv(i)("Chon")) Then
                    Dim obj As New ChuongTrinhDaoTaoChiTiet
                    obj.ID_dt = mID_dt
                    obj.ID_mon = dv(i)("ID_mon")
                    obj.Ky_thu = dv(i)("Ky_thu")
                    obj.So_hoc_trinh = dv(i)("So_hoc_trinh")
                    ' STT_mon is the row's position in the whole view, not among ticked rows:
                    ' ticking rows 0 and 3 gives 1 and 4.
                    obj.STT_mon = i + 1
                    obj.UserName = gobjUser.UserName
                    ' Rows are inserted one by one; if an insert throws, the loop stops, earlier
                    ' rows stay inserted, Tag stays "" and the dialog stays open.
                    mclsCTDT.Insert_ChuongTrinhDaoTaoChiTiet(obj)
                    n += 1
                End If
            Next
            ' Tested only after the loop, since n counts inserts actually made.
            If n = 0 Then
                Thongbao("Bạn phải chọn môn học !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' "1" tells the caller that subjects were added.
            Me.Tag = "1"
            Me.Close()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
