Imports GarviLin.BLL.Business
''' <summary>
''' The re-marking requests of an exam: for each student asking, the first and second marks and a
''' note (Diem1, Diem2, Ghi_chu). Ghi keeps them; Tag is then "1".
''' </summary>
Public Class frmToChucThiPhucKhao
    Inherits Form
    ''' <summary>
    ''' The caller's own table, bound directly to the grid. Edits and AcceptChanges therefore change
    ''' the caller's rows.
    ''' </summary>
    Private mdt As DataTable

    Friend WithEvents lblTieu_de As New Label
    Friend WithEvents grdViewPhucKhao As New DataGridView
    Friend WithEvents cmdSave As New Button
    Friend WithEvents cmdClose As New Button

    Public Sub New(ByVal dtPhucKhao As DataTable, ByVal Ten_mon As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Dot_thi As Integer, ByVal Lan_thi As Integer)
        mdt = dtPhucKhao
        Me.Text = "Phúc khảo"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(760, 440)
        ' Stays "" unless Ghi succeeds. It is a string here, where the room form uses an integer.
        Me.Tag = ""
        lblTieu_de.Text = "Học phần: " & Ten_mon & " - Học kỳ " & Hoc_ky.ToString & " năm học " & Nam_hoc & " - Đợt " & Dot_thi.ToString & " - Lần thi " & Lan_thi.ToString
        lblTieu_de.SetBounds(8, 8, 744, 20)
        grdViewPhucKhao.Name = "grdViewPhucKhao"
        grdViewPhucKhao.SetBounds(8, 32, 744, 360)
        grdViewPhucKhao.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        grdViewPhucKhao.AutoGenerateColumns = False
        grdViewPhucKhao.AllowUserToAddRows = False
        ' Each pair gives the column name, also used as its data field, and the header. These four
        ' identifying columns are read-only.
        For Each c As String() In New String()() {New String() {"So_bao_danh", My.Resources.So_bao_danh}, New String() {"Ma_sv", My.Resources.Ma_sv}, New String() {"Ho_ten", My.Resources.Ho_ten}, New String() {"Ten_lop", My.Resources.Ten_lop}}
            grdViewPhucKhao.Columns.Add(New DataGridViewTextBoxColumn With {.Name = c(0), .DataPropertyName = c(0), .HeaderText = c(1), .ReadOnly = True})
        Next
        ' Only the two marks and the note are editable.
        grdViewPhucKhao.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Diem1", .DataPropertyName = "Diem1", .HeaderText = "Điểm lần 1"})
        grdViewPhucKhao.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Diem2", .DataPropertyName = "Diem2", .HeaderText = "Điểm phúc khảo"})
        grdViewPhucKhao.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Ghi_chu", .DataPropertyName = "Ghi_chu", .HeaderText = My.Resources.Ghi_chu, .Width = 160})
        ' Bound to the table's DefaultView as it stands. Any filter the caller left on it hides
        ' those rows from the grid, but not from the save loop, which walks mdt.Rows.
        grdViewPhucKhao.DataSource = mdt.DefaultView
        cmdSave.Name = "cmdSave" : cmdSave.Text = "Ghi" : cmdSave.SetBounds(580, 402, 80, 28)
        cmdClose.Name = "cmdClose" : cmdClose.Text = "Đóng" : cmdClose.SetBounds(670, 402, 80, 28)
        cmdSave.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        cmdClose.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.Controls.AddRange(New Control() {lblTieu_de, grdViewPhucKhao, cmdSave, cmdClose})
        Me.CancelButton = cmdClose
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click
        Try
            ' Commits the cell being typed so its value is in the row before saving.
            grdViewPhucKhao.EndEdit()
            Dim cls As New TochucThi_BLL
            For Each r As DataRow In mdt.Rows
                If r.RowState = DataRowState.Deleted Then Continue For
                ' Every remaining row is sent, changed or not. A mark such as "7.5" goes as the
                ' Double 7.5, and an empty or non-numeric mark goes as Nothing. A null note goes
                ' as "".
                cls.Update_ToChucThiPhucKhao(r("ID_thi"), r("ID_sv"), If(IsNumeric(r("Diem1").ToString), CObj(CDbl(r("Diem1"))), Nothing),
                                             If(IsNumeric(r("Diem2").ToString), CObj(CDbl(r("Diem2"))), Nothing), r("Ghi_chu").ToString)
            Next
            ' Reached only after every row was sent. If any call throws, the catch shows the
            ' message, the table keeps its pending changes, Tag stays "" and the form stays open,
            ' so Ghi can be tried again.
            mdt.AcceptChanges()
            ' Set before the message and Close, so the caller reads "1" once the form has closed.
            Me.Tag = "1"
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
