Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
''' <summary>
''' The subject constraints of a curriculum: a subject, the subject it depends on and the kind
''' (prerequisite, earlier, parallel). Thêm adds the chosen pair, Xoá removes the listed one.
''' </summary>
Public Class frmChuongTrinhDaoTaoMonHocRangBuoc
    Inherits Form
    Private mclsCTDT As ChuongTrinhDaoTao_BLL
    ''' <summary>
    ''' Set by ShowDialog and used by Reload and both buttons to key every read and write.
    ''' </summary>
    Private mID_dt As Integer

    Friend WithEvents cmbID_mon As New ComboBox
    Friend WithEvents cmbID_mon_rb As New ComboBox
    Friend WithEvents cmbLoai_rang_buoc As New ComboBox
    Friend WithEvents grdViewRangBuoc As New DataGridView
    Friend WithEvents cmdAdd As New Button
    Friend WithEvents cmdDelete As New Button
    Friend WithEvents cmdClose As New Button

    Public Sub New()
        Me.Text = "Ràng buộc môn học"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(640, 460)
        Dim y As Integer = 8
        ' Each triple is label text, combo and control name; the three rows sit at y = 8, 36 and
        ' 64, and cmdAdd is placed on the third row.
        For Each c As Object() In New Object()() {New Object() {"Môn học", cmbID_mon, "cmbID_mon"}, New Object() {"Môn ràng buộc", cmbID_mon_rb, "cmbID_mon_rb"},
                                                  New Object() {"Loại ràng buộc", cmbLoai_rang_buoc, "cmbLoai_rang_buoc"}}
            Dim lbl As New Label With {.Text = c(0)}
            lbl.SetBounds(8, y + 3, 110, 20)
            Dim ctl As ComboBox = c(1)
            ctl.SetBounds(120, y, 330, 21)
            ctl.Name = c(2)
            ' DropDownList limits each combo to the loaded items, so no free text reaches
            ' SelectedValue.
            ctl.DropDownStyle = ComboBoxStyle.DropDownList
            Me.Controls.Add(lbl)
            Me.Controls.Add(ctl)
            y += 28
        Next
        cmdAdd.Name = "cmdAdd" : cmdAdd.Text = "Thêm" : cmdAdd.SetBounds(460, 64, 80, 26)
        grdViewRangBuoc.Name = "grdViewRangBuoc"
        grdViewRangBuoc.SetBounds(8, 96, 624, 318)
        grdViewRangBuoc.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        grdViewRangBuoc.AutoGenerateColumns = False
        grdViewRangBuoc.AllowUserToAddRows = False
        ' The grid is only for reading and picking: full-row selection marks the whole constraint
        ' that Xoá removes.
        grdViewRangBuoc.ReadOnly = True
        grdViewRangBuoc.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        grdViewRangBuoc.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Ten_mon", .DataPropertyName = "Ten_mon", .HeaderText = "Môn học", .Width = 220})
        grdViewRangBuoc.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Ten_mon_rb", .DataPropertyName = "Ten_mon_rb", .HeaderText = "Môn ràng buộc", .Width = 220})
        grdViewRangBuoc.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Ten_rang_buoc", .DataPropertyName = "Ten_rang_buoc", .HeaderText = "Loại", .Width = 130})
        cmdDelete.Name = "cmdDelete" : cmdDelete.Text = "Xoá" : cmdDelete.SetBounds(460, 424, 80, 28)
        cmdClose.Name = "cmdClose" : cmdClose.Text = "Đóng" : cmdClose.SetBounds(550, 424, 80, 28)
        cmdDelete.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        cmdClose.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.Controls.AddRange(New Control() {cmdAdd, grdViewRangBuoc, cmdDelete, cmdClose})
        Me.CancelButton = cmdClose
    End Sub

    Public Overloads Sub ShowDialog(ByVal clsCTDT As ChuongTrinhDaoTao_BLL, ByVal ID_dt As Integer)
        mclsCTDT = clsCTDT
        mID_dt = ID_dt
        ' Both subject combos list the subjects of this curriculum, so a constraint links two of
        ' its own subjects.
        FillCombo(cmbID_mon, mclsCTDT.Load_MonHocTrongCTDT(ID_dt.ToString), "ID_mon", "Ten_mon")
        FillCombo(cmbID_mon_rb, mclsCTDT.Load_MonHocTrongCTDT(ID_dt.ToString), "ID_mon", "Ten_mon")
        ' Constraint kinds come from the svLoaiRangBuoc catalogue, with value Loai_rang_buoc and
        ' text Ten_rang_buoc.
        FillCombo(cmbLoai_rang_buoc, New DanhMuc_BLL().DanhMuc_Load("svLoaiRangBuoc", "Loai_rang_buoc", "Ten_rang_buoc"), "Loai_rang_buoc", "Ten_rang_buoc")
        Reload()
        MyBase.ShowDialog()
    End Sub

    ''' <summary>
    ''' Re-queries the full list; it runs at each showing and after every successful add or delete,
    ''' so the grid shows what the store holds.
    ''' </summary>
    Private Sub Reload()
        grdViewRangBuoc.DataSource = mclsCTDT.DanhSachMonRangBuoc(mID_dt).DefaultView
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAdd.Click
        Try
            ' All three choices are required before anything is written.
            If cmbID_mon.SelectedValue Is Nothing Or cmbID_mon_rb.SelectedValue Is Nothing Or cmbLoai_rang_buoc.SelectedValue Is Nothing Then
                Thongbao("Bạn phải chọn môn học, môn ràng buộc và loại ràng buộc !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' A subject cannot depend on itself: the same ID in both combos is refused before the
            ' insert.
            If CInt(cmbID_mon.SelectedValue) = CInt(cmbID_mon_rb.SelectedValue) Then
                Thongbao("Môn ràng buộc phải khác môn học !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim obj As New ChuongTrinhDaoTaoMonHocRangBuoc
            obj.ID_dt = mID_dt
            ' SelectedValue is an Object, converted to the entity's property types on assignment.
            obj.ID_mon = cmbID_mon.SelectedValue
            obj.ID_mon_rb = cmbID_mon_rb.SelectedValue
            obj.Loai_rang_buoc = cmbLoai_rang_buoc.SelectedValue
            ' An exception from the insert goes to the message below and the grid is not reloaded.
            mclsCTDT.Insert_MonRangBuoc(obj)
            Reload()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDelete.Click
        Try
            ' No current row, e.g. an empty list, means there is nothing to delete.
            If grdViewRangBuoc.CurrentRow Is Nothing Then Exit Sub
            Dim dv As DataView = grdViewRangBuoc.DataSource
            ' The grid row index maps onto the DataView because AllowUserToAddRows is off and
            ' header sorting reorders the view itself.
            Dim r As DataRowView = dv(grdViewRangBuoc.CurrentRow.Index)
            ' The delete is keyed by curriculum, subject and constraining subject; the kind is not
            ' passed.
            mclsCTDT.XoaMonRangBuoc(mID_dt, r("ID_mon"), r("ID_mon_rb"))
            Reload()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
