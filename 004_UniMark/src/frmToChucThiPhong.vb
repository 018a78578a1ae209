''' <summary>
''' Picks the rooms of an exam: the rooms offered are ticked (Chon) as needed for the candidates
''' not yet placed; the seats ticked are summed. Chọn keeps the choice: Tag 1, dtPhongHoc the rooms
''' and mSo_phong_to_chuc the number ticked.
''' </summary>
Public Class frmToChucThiPhong
    Inherits Form
    Public dtPhongHoc As DataTable
    ''' <summary>
    ''' Set only when Chọn is confirmed, to the number of ticked rooms. If the dialog is closed any
    ''' other way, it keeps its earlier value.
    ''' </summary>
    Public mSo_phong_to_chuc As Integer = 0
    ''' <summary>
    ''' When True, Chọn accepts any total of seats without asking, even one smaller than the number
    ''' of candidates still to place.
    ''' </summary>
    Public flg_to_chuc_nhieu_mon As Boolean = False
    ''' <summary>
    ''' Holds the candidates still to place, so it can be zero or negative when more have already
    ''' been placed than So_sv.
    ''' </summary>
    Private mSo_sv As Integer

    Friend WithEvents lblSo_sv As New Label
    Friend WithEvents grdViewPhong As New DataGridView
    Friend WithEvents cmdChon As New Button
    Friend WithEvents cmdClose As New Button

    Public Sub New()
        Me.Text = "Chọn phòng thi"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(480, 420)
        lblSo_sv.SetBounds(8, 8, 464, 20)
        grdViewPhong.Name = "grdViewPhong"
        grdViewPhong.SetBounds(8, 32, 464, 340)
        grdViewPhong.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        grdViewPhong.AutoGenerateColumns = False
        grdViewPhong.AllowUserToAddRows = False
        ' The tick is read back through ToString and lowercased in TongCho and cmdChon_Click. The
        ' test therefore holds whether the Chon column stores a Boolean or the strings "True" and
        ' "False".
        grdViewPhong.Columns.Add(New DataGridViewCheckBoxColumn With {.Name = "Chon", .DataPropertyName = "Chon", .HeaderText = My.Resources.Chon, .Width = 50, .TrueValue = "True", .FalseValue = "False"})
        grdViewPhong.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Ten_phong", .DataPropertyName = "Ten_phong", .HeaderText = My.Resources.Ten_phong, .ReadOnly = True, .Width = 200})
        grdViewPhong.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "So_cho_thi", .DataPropertyName = "So_cho_thi", .HeaderText = "Số chỗ thi", .ReadOnly = True})
        cmdChon.Name = "cmdChon" : cmdChon.Text = "Chọn" : cmdChon.SetBounds(300, 382, 80, 28)
        cmdClose.Name = "cmdClose" : cmdClose.Text = "Đóng" : cmdClose.SetBounds(390, 382, 80, 28)
        cmdChon.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        cmdClose.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.Controls.AddRange(New Control() {lblSo_sv, grdViewPhong, cmdChon, cmdClose})
        Me.CancelButton = cmdClose
        SetUpDataGridView(grdViewPhong)
    End Sub

    Public Overloads Sub ShowDialog(ByVal dtPhong As DataTable, ByVal So_sv As Integer, ByVal So_sv_da_xep As Integer)
        dtPhongHoc = dtPhong
        ' For example, So_sv 120 with 80 already placed gives 40 to place.
        mSo_sv = So_sv - So_sv_da_xep
        ' Reset on each opening, so the caller sees 1 only when Chọn completed in this run of the
        ' dialog.
        Me.Tag = 0
        ' Clears any earlier filter so every room is shown, which matters because TongCho counts
        ' every row of the table.
        If dtPhongHoc IsNot Nothing Then dtPhongHoc.DefaultView.RowFilter = ""
        grdViewPhong.DataSource = If(dtPhongHoc Is Nothing, Nothing, dtPhongHoc.DefaultView)
        ' Fills the label before the first tick, with any ticks already in the table included.
        TongCho()
        MyBase.ShowDialog()
    End Sub

    ''' <summary>The seats of the ticked rooms against the candidates still to place.</summary>
    Private Function TongCho() As Integer
        Dim n As Integer = 0
        If dtPhongHoc IsNot Nothing Then
            For Each r As DataRow In dtPhongHoc.Rows
                ' Deleted rows are skipped because their fields cannot be read. Every ticked row
                ' must hold a number in So_cho_thi for CInt to succeed.
                If r.RowState <> DataRowState.Deleted AndAlso r("Chon").ToString.ToLower = "true" Then n += CInt(r("So_cho_thi"))
            Next
        End If
        lblSo_sv.Text = "Số sinh viên cần xếp: " & mSo_sv.ToString & " - Số chỗ đã chọn: " & n.ToString
        Return n
    End Function

    Private Sub grdViewPhong_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grdViewPhong.CellValueChanged
        TongCho()
    End Sub

    Private Sub grdViewPhong_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles grdViewPhong.CurrentCellDirtyStateChanged
        ' Commits the checkbox as soon as it is clicked, so CellValueChanged fires and the total
        ' updates at once rather than when the cell loses focus.
        If grdViewPhong.IsCurrentCellDirty Then grdViewPhong.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    Private Sub cmdChon_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdChon.Click
        ' Pushes a pending edit into the table before the seats are summed.
        grdViewPhong.EndEdit()
        ' For example, 40 to place with ticked rooms seating 30 asks for confirmation. Any answer
        ' but Yes leaves the dialog open with Tag still 0.
        If TongCho() < mSo_sv And Not flg_to_chuc_nhieu_mon Then
            If Thongbao("Số chỗ của các phòng đã chọn ít hơn số sinh viên, bạn vẫn chọn?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) <> MsgBoxResult.Yes Then Exit Sub
        End If
        mSo_phong_to_chuc = 0
        ' Uses the same tick and deleted-row test as TongCho, so the count matches the rooms whose
        ' seats were summed.
        For Each r As DataRow In dtPhongHoc.Rows
            If r.RowState <> DataRowState.Deleted AndAlso r("Chon").ToString.ToLower = "true" Then mSo_phong_to_chuc += 1
        Next
        Me.Tag = 1
        Me.Close()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
