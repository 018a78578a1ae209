' Shows the published-book records of one staff ID in a grid, and lets the user add, edit, delete
' and export them. Load_ThongTin_SachXuatBan fetches the list through SachXuatBan_BLL, binds it
' and sets mID_can_bo, so it must run before any save. Selecting a grid row copies that row
' through Converting into the text boxes and into mID_sach_xuat_ban, but only while the add and
' edit flags are both False. Add and Edit set those flags and swap the buttons through VisibleCmd.
' Save validates, inserts or updates, clears the flags and reloads the list, while Delete removes
' every row whose Chon column is checked.
Imports GarviLin.Entity.Entity
Public Class frmSachDaXuatBan
    ''' <summary>
    ''' While either flag is True, the grid handler leaves the boxes alone, and cmdSave_Click uses
    ''' the flags to choose between insert and update.
    ''' </summary>
    Dim add As Boolean = False
    Dim edit As Boolean = False
    Dim loaded As Boolean = False
    ''' <summary>
    ''' Staff ID of the loaded list, which is stamped onto new records; it stays 0 until the first
    ''' load.
    ''' </summary>
    Dim mID_can_bo As Integer = 0
    ''' <summary>
    ''' ID of the selected grid row; 0 means there is nothing to edit.
    ''' </summary>
    Dim mID_sach_xuat_ban As Integer = 0
    Public Sub Load_ThongTin_SachXuatBan(ByVal ID_can_bo As Integer)
        Try
            Dim c As New GarviLin.BLL.Business.SachXuatBan_BLL
            Dim dt As DataTable = c.Load_SachXuatBan_List(ID_can_bo)
            SetUpDataGridView(grdViewSachDaXuatBan)
            ' Resetting before binding means an empty list for a new staff ID leaves this at 0, so
            ' Edit is refused; a non-empty list sets it again from the current row while binding.
            If ID_can_bo <> mID_can_bo Then mID_sach_xuat_ban = 0
            grdViewSachDaXuatBan.DataSource = dt.DefaultView
            lblTong_so.Text = dt.DefaultView.Count
            Me.lblThong_tin_nhan_su.Text = gThong_tin_nhan_su
            mID_can_bo = ID_can_bo
            Call VisibleCmd(True)
            Call Enable_control(GroupBox1, False)
            ' Runs after the DataSource assignment, whose DataSourceChanged event has already
            ' filled the boxes from the current row, so they are filled again from it.
            Call Clear_value_control(GroupBox1)
            Call grdViewCongTrinhKhoaHoc_CurrentCellChanged(grdViewSachDaXuatBan, EventArgs.Empty)
            loaded = True
            SetQuyenTruyCap(Me.cmdSave, Me.cmdAdd, Me.cmdEdit, Me.cmdDelete)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Function ValidForm() As Boolean
        Dim ctl As Control = Nothing
        If ErrorProvider1 IsNot Nothing Then
            ErrorProvider1.Dispose()
        End If
        ' Checks run in form order and ctl keeps only the first failing box, so focus lands on the
        ' topmost error: if both the name and the year are wrong, the name gets focus.
        If txtSach_da_cong_bo.Text = "" Then
            Call SetErrPro(txtSach_da_cong_bo, ErrorProvider1, "Bạn hãy nhập tên sách !", ErrorIconAlignment.MiddleLeft)
            If ctl Is Nothing Then ctl = txtSach_da_cong_bo
        End If
        If txtNha_xuat_ban.Text = "" Then
            Call SetErrPro(txtNha_xuat_ban, ErrorProvider1, "Bạn hãy nhập tên nhà xuất bản !", ErrorIconAlignment.MiddleLeft)
            If ctl Is Nothing Then ctl = txtNha_xuat_ban
        End If
        'Năm xuất bản
        If Me.txtNam_xuat_ban.Text <> "" Then
            If IsNumeric(Me.txtNam_xuat_ban.Text.Trim) = False Then
                Call SetErrPro(txtNam_xuat_ban, ErrorProvider1, "Bạn phải nhập năm xuất bản là một số !", ErrorIconAlignment.MiddleLeft)
                If ctl Is Nothing Then ctl = txtNam_xuat_ban
            End If
        End If
        'Số trang
        If Me.txtSo_trang.Text <> "" Then
            If IsNumeric(Me.txtSo_trang.Text.Trim) = False Then
                Call SetErrPro(txtSo_trang, ErrorProvider1, "Bạn phải nhập số trang là một số !", ErrorIconAlignment.MiddleLeft)
                If ctl Is Nothing Then ctl = txtSo_trang
            End If
        End If

        If ctl Is Nothing Then
            ValidForm = True
        Else
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            ValidForm = False
            ctl.Focus()
        End If
    End Function
    ''' <summary>
    ''' True is browse mode, showing Add, Edit and Delete; False is entry mode, showing Save and
    ''' Cancel. The two sets are never visible together.
    ''' </summary>
    Private Sub VisibleCmd(ByVal status As Boolean)
        Me.cmdAdd.Visible = status
        Me.cmdEdit.Visible = status
        Me.cmdDelete.Visible = status
        Me.cmdSave.Visible = Not status
        Me.cmdCancel.Visible = Not status
    End Sub
    Private Function Converting(ByVal drSachXuatBan As DataRow) As SachXuatBan
        Converting = Nothing
        Try
            Converting = New SachXuatBan
            ' A DBNull field gives "" from ToString, so the property keeps its default instead of
            ' failing the conversion.
            If drSachXuatBan.Item("ID_sach_xuat_ban").ToString <> "" Then Converting.ID_sach_xuat_ban = CType(drSachXuatBan.Item("ID_sach_xuat_ban").ToString, Integer)
            If drSachXuatBan.Item("ID_can_bo").ToString <> "" Then Converting.ID_can_bo = CType(drSachXuatBan.Item("ID_can_bo").ToString, Integer)
            Converting.Ten_sach = drSachXuatBan.Item("Ten_sach").ToString
            Converting.Nha_xuat_ban = drSachXuatBan.Item("Nha_xuat_ban").ToString
            If drSachXuatBan.Item("Nam_xuat_ban").ToString <> "" Then Converting.Nam_xuat_ban = CType(drSachXuatBan.Item("Nam_xuat_ban").ToString, Integer)
            If drSachXuatBan.Item("So_trang").ToString <> "" Then Converting.So_trang = CType(drSachXuatBan.Item("So_trang").ToString, Integer)
            Converting.Ghi_chu_sach_xuat_ban = drSachXuatBan.Item("Ghi_chu_sach_xuat_ban").ToString
        Catch ex As Exception
            ' Rethrown so that the calling handler's catch shows the message.
            Throw ex
        End Try
    End Function
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            ' Sets Chon on every row in the bound view; cmdDelete_Click later reads these values.
            Dim dv As DataView = grdViewSachDaXuatBan.DataSource
            If dv Is Nothing Then Exit Sub
            For i As Integer = dv.Count - 1 To 0 Step -1
                dv.Item(i)("Chon") = chkAll.Checked
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub grdViewCongTrinhKhoaHoc_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewSachDaXuatBan.CurrentCellChanged, grdViewSachDaXuatBan.DataSourceChanged, grdViewSachDaXuatBan.CellClick
        Try
            ' Skipped in add or edit mode, so clicking the grid cannot overwrite what the user is
            ' typing.
            If add = False And edit = False Then
                If grdViewSachDaXuatBan IsNot Nothing AndAlso grdViewSachDaXuatBan.CurrentRow IsNot Nothing Then
                    Dim dv As DataView = grdViewSachDaXuatBan.DataSource
                    Dim pos As Integer = 0
                    ' The grid row index is used directly as the DataView index, which relies on
                    ' the grid showing the view in the view's own order.
                    pos = grdViewSachDaXuatBan.CurrentRow.Index
                    If pos >= 0 Then
                        Dim dc As New SachXuatBan
                        dc = Converting(dv.Item(pos).Row)
                        txtSach_da_cong_bo.Text = dc.Ten_sach
                        txtNha_xuat_ban.Text = dc.Nha_xuat_ban
                        txtNam_xuat_ban.Text = dc.Nam_xuat_ban
                        txtSo_trang.Text = dc.So_trang
                        txtGhi_chu_sach_xuat_ban.Text = dc.Ghi_chu_sach_xuat_ban

                        ' Recorded for cmdEdit_Click's check and for the update in cmdSave_Click.
                        mID_sach_xuat_ban = dv.Item(pos)("ID_sach_xuat_ban")
                    End If
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdAdd_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Call VisibleCmd(False)
        Call Enable_control(GroupBox1, True)
        ' The boxes are emptied for a new entry; mID_sach_xuat_ban keeps its value, but the insert
        ' path does not use it.
        Call Clear_value_control(GroupBox1)
        add = True
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Call VisibleCmd(True)
        ' The boxes keep their current text; they are refilled from the grid at the next row
        ' change or click.
        Call Enable_control(GroupBox1, False)
        add = False
        edit = False
    End Sub
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' This is above 0 only after a row has been selected, and drops back to 0 when the staff
        ' ID changes or the selected row is deleted.
        If mID_sach_xuat_ban > 0 Then
            Call VisibleCmd(False)
            Call Enable_control(GroupBox1, True)
            edit = True
        Else
            Thongbao("Bạn chưa có thông tin nào để sửa", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
    End Sub
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click
        Try
            ' On failure the form stays in entry mode with the boxes still editable.
            If ValidForm() = False Then Exit Sub
            Dim c As New GarviLin.BLL.Business.SachXuatBan_BLL
            Dim obj As New SachXuatBan
            obj.Ten_sach = txtSach_da_cong_bo.Text
            obj.Nha_xuat_ban = txtNha_xuat_ban.Text
            If Me.txtNam_xuat_ban.Text.Trim <> "" Then obj.Nam_xuat_ban = CInt(Me.txtNam_xuat_ban.Text)
            ' The text is assigned straight to So_trang through VB's implicit string-to-number
            ' conversion; ValidForm has already checked that it is numeric.
            If Me.txtSo_trang.Text <> "" Then obj.So_trang = Me.txtSo_trang.Text
            obj.Ghi_chu_sach_xuat_ban = txtGhi_chu_sach_xuat_ban.Text
            obj.ID_can_bo = mID_can_bo
            ' One flag is True here, because Save is visible only after Add or Edit. An insert
            ' carries the staff ID in obj, while an update targets the selected row's ID.
            If add = True Then
                c.Insert_SachXuatBan(obj)
            ElseIf edit = True Then
                c.Update_SachXuatBan(obj, mID_sach_xuat_ban)
            End If
            Thongbao("Bạn đã cập nhật thành công thông tin sách xuất bản !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Call VisibleCmd(True)
            Call Enable_control(GroupBox1, False)
            edit = False
            add = False
            ' Rebinds the grid from the business layer, so the new or changed row appears and the
            ' selection state is rebuilt.
            Load_ThongTin_SachXuatBan(mID_can_bo)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            ' Focus moves to chkAll before the Chon values are read.
            chkAll.Focus()
            Dim dv As DataView = grdViewSachDaXuatBan.DataSource
            If dv Is Nothing Then Exit Sub
            If Thongbao("Bạn có muốn xóa sách này không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then Exit Sub
            Dim c As New GarviLin.BLL.Business.SachXuatBan_BLL
            Dim i_Xoa As Integer = 0
            ' Walks backwards because Delete removes the row from the view and shifts later
            ' indexes down. For example, with rows 0 and 2 checked, row 2 goes first and row 0
            ' keeps its index.
            For i As Integer = dv.Count - 1 To 0 Step -1
                If CBool(dv.Item(i)("Chon")) = True Then
                    i_Xoa += 1
                    ' The record is removed through the business layer before the view. If that
                    ' call throws, rows already handled stay deleted, and the catch ends the loop.
                    c.Delete_SachXuatBan(dv.Item(i)("ID_sach_xuat_ban"))
                    If CInt(dv.Item(i)("ID_sach_xuat_ban")) = mID_sach_xuat_ban Then mID_sach_xuat_ban = 0
                    dv.Item(i).Delete()
                End If
            Next
            ' The label shows the rows left after deletion.
            lblTong_so.Text = dv.Count
            If i_Xoa > 0 Then
                Thongbao("Bạn đã xóa thành công !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn chưa chọn bản ghi nào để xóa !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            ' This only checks that a source is bound, so an empty list still goes to the export.
            If grdViewSachDaXuatBan.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim objExportExcel As New GarviLin.UniLibrary.ExportToExcel
            objExportExcel.ExportFromDataGridViewToExcel(grdViewSachDaXuatBan, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
