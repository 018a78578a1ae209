' A Windows form that lists the records returned by DonVi_BLL in grdViewDonvi and lets the user
' add, edit, delete and export them. Selecting a grid cell copies that row into the text boxes and
' remembers its ID in mID_don_vi. Add and Edit unlock the boxes and swap the button set, and Save
' reads the boxes back into a DonVi entity. Save then inserts or updates depending on which of the
' add/edit flags is set, and reloads the grid. Every handler catches exceptions and shows their
' message through Thongbao instead of letting them escape.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity
Imports GarviLin.Entity.Entity
Imports System.Drawing.Drawing2D
Imports System.Windows
Imports GarviLin.UniLibrary

Public Class frmDanhSachDonVi
    ''' <summary>
    ''' The add and edit flags choose the action in cmdSave_Click; at most one is set, and Save or
    ''' Cancel clears both.
    ''' </summary>
    Dim add As Boolean = False
    Dim edit As Boolean = False
    Dim loaded As Boolean = False
    ''' <summary>
    ''' ID of the grid row under the current cell, used by update and delete; it stays 0 until a row
    ''' has been selected.
    ''' </summary>
    Dim mID_don_vi As Int32 = 0

    Private Sub FormatDataGridView()
        SetUpDataGridView(Me.grdViewDonvi)
        Me.grdViewDonvi.AllowUserToOrderColumns = False
        Me.grdViewDonvi.AllowUserToAddRows = False
    End Sub
    ''' <summary>
    ''' Checks the required boxes and marks every failing one, but focuses only the first. For
    ''' example, with both code and name empty, both get an error icon, one message is shown, and
    ''' focus goes to txtMa_dv.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim ctrlErr As System.Windows.Forms.Control = Nothing
        ' Disposing the provider clears the icons left by the previous failed check before new
        ' ones are set.
        If (ErrorProvider1 IsNot Nothing) Then
            ErrorProvider1.Dispose()
        End If
        If Me.txtMa_dv.Text.Trim = "" Then
            SetErrPro(Me.txtMa_dv, ErrorProvider1, "Bạn hãy nhập mã đơn vị !", System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
            If ctrlErr Is Nothing Then ctrlErr = Me.txtMa_dv
        End If
        ' The name is not trimmed here, unlike the code, so a name made only of spaces passes.
        If Me.txtTen_dv.Text = "" Then
            SetErrPro(Me.txtTen_dv, ErrorProvider1, "Bạn hãy nhập Tên đơn vị !", System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
            If ctrlErr Is Nothing Then ctrlErr = Me.txtTen_dv
        End If

        If ctrlErr Is Nothing Then
            Return True
        Else
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            ValidForm = False
            ctrlErr.Focus()
        End If
    End Function
    ''' <summary>
    ''' True shows the browsing buttons and hides Save/Cancel; False does the reverse for the
    ''' editing state.
    ''' </summary>
    Private Sub VisibleCmd(ByVal status As Boolean)
        cmdAdd.Visible = status
        cmdEdit.Visible = status
        cmdDelete.Visible = status
        cmdClose.Visible = status
        cmdSave.Visible = Not status
        cmdCancel.Visible = Not status
    End Sub
    Private Sub EnableTextBox(ByVal status As Boolean)
        txtTen_dv.Enabled = status
        txtDia_chi.Enabled = status
        txtGhi_chu.Enabled = status
        txtMa_dv.Enabled = status
        txtMa_so_thue.Enabled = status
        txtSo_dien_thoai.Enabled = status
        txtSo_fax.Enabled = status
        txtEmail.Enabled = status
        txtTen_don_vi_cap_tren.Enabled = status
    End Sub
    Private Sub Clear_Control()
        txtMa_dv.Text = ""
        txtTen_dv.Text = ""
        txtTen_don_vi_cap_tren.Text = ""
        txtDia_chi.Text = ""
        txtEmail.Text = ""
        txtGhi_chu.Text = ""
        txtSo_dien_thoai.Text = ""
        txtSo_fax.Text = ""
        txtMa_so_thue.Text = ""
    End Sub
    Private Sub Load_DanhSach_DonVi()
        Dim cls As New DonVi_BLL
        ' The grid is bound to a DataView, which grdViewDonvi_CurrentCellChanged relies on when it
        ' casts DataSource back.
        Me.grdViewDonvi.DataSource = cls.Load_DonVi_List().DefaultView
    End Sub
    Private Sub frmDM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            SetUpDataGridView(Me.grdViewDonvi)
            VisibleCmd(True)
            loaded = True
            ' Access rights are applied both before and after the grid is filled.
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
            Load_DanhSach_DonVi()
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub frmDM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim oRectangle As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim oBrush As Brush
        ' The 90-degree angle makes the gradient run vertically over the whole form; the brush is
        ' disposed after each paint.
        oBrush = New LinearGradientBrush(oRectangle, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(oBrush, 0, 0, Me.Width, Me.Height)
        oBrush.Dispose()
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub cmdAdd_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        EnableTextBox(True)
        VisibleCmd(False)
        ' Boxes are cleared after being enabled so a new record starts empty; mID_don_vi keeps the
        ' last selected ID but is not used for inserts.
        Clear_Control()
        add = True
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Cancel does not restore the selected row's values; the boxes keep what was typed until
        ' the current cell changes again.
        EnableTextBox(False)
        VisibleCmd(True)
        add = False
        edit = False
    End Sub
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' Edit works on the values already copied from the current row, and the update later
        ' targets mID_don_vi.
        EnableTextBox(True)
        VisibleCmd(False)
        edit = True
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If Not ValidForm() Then
                Exit Sub
            End If
            ' Each box maps to one DonVi property; the abbreviated name is always saved as an
            ' empty string.
            Dim _cls As New DonVi_BLL
            Dim _Entity As New DonVi
            _Entity.Dia_chi_don_vi = Me.txtDia_chi.Text
            _Entity.Email_don_vi = Me.txtEmail.Text
            _Entity.Fax_don_vi = Me.txtSo_fax.Text
            _Entity.Ghi_chu_don_vi = Me.txtGhi_chu.Text
            _Entity.Ma_don_vi = Me.txtMa_dv.Text
            _Entity.Ma_so_thue_don_vi = Me.txtMa_so_thue.Text
            _Entity.So_dien_thoai_don_vi = Me.txtSo_dien_thoai.Text
            _Entity.Ten_don_vi = Me.txtTen_dv.Text
            _Entity.Ten_don_vi_cap_tren = Me.txtTen_don_vi_cap_tren.Text
            _Entity.Ten_don_vi_viet_tat = ""

            ' Replaces the untrimmed code set above. A code of only spaces is rejected by
            ' ValidForm.
            _Entity.Ma_don_vi = Me.txtMa_dv.Text.Trim
            If _Entity.Ma_don_vi <> "" Then
                If add Then
                    ' When the code already exists, the insert is skipped and the form stays in add mode.
                    If Not _cls.CheckExist_MaDonVi(_Entity.Ma_don_vi, 0) Then
                        _cls.Insert_DonVi(_Entity)
                    Else
                        Thongbao("Mã đơn vị đã tồn tại !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                ElseIf edit Then
                    _cls.Update_DonVi(_Entity, mID_don_vi)
                End If
                Thongbao("Bạn đã cập nhật thành công đơn vị !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

            ' On success the form returns to browse mode and the grid is reloaded so the new or
            ' changed row appears.
            EnableTextBox(False)
            VisibleCmd(True)
            edit = False
            add = False

            Load_DanhSach_DonVi()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub grdViewDonvi_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewDonvi.CurrentCellChanged
        Try
            If grdViewDonvi.CurrentRow Is Nothing Then Exit Sub
            ' The grid row index is used directly on the DataView, which matches because the grid
            ' displays the rows in that view's order.
            Dim _table As DataView = grdViewDonvi.DataSource
            Dim idx As Integer = grdViewDonvi.CurrentRow.Index
            If _table Is Nothing Then Exit Sub
            ' A null ID would fail this conversion; the exception is caught below and shown as a
            ' message.
            mID_don_vi = _table(idx)("ID_don_vi")

            ' ToString turns null fields into empty text, so missing values simply blank the box.
            txtDia_chi.Text = _table(idx)("Dia_chi_don_vi").ToString
            txtEmail.Text = _table(idx)("Email_don_vi").ToString
            txtGhi_chu.Text = _table(idx)("Ghi_chu_don_vi").ToString
            txtMa_dv.Text = _table(idx)("Ma_don_vi").ToString
            txtMa_so_thue.Text = _table(idx)("Ma_so_thue_don_vi").ToString
            txtSo_dien_thoai.Text = _table(idx)("So_dien_thoai_don_vi").ToString
            txtSo_fax.Text = _table(idx)("Fax_don_vi").ToString
            txtTen_don_vi_cap_tren.Text = _table(idx)("Ten_don_vi_cap_tren").ToString
            txtTen_dv.Text = _table(idx)("Ten_don_vi").ToString
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            ' Only an explicit No cancels; the confirmation is asked before any check that a row
            ' is selected.
            If Thongbao("Bạn có muốn xóa đơn vị không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then Exit Sub
            Dim _cls As New DonVi_BLL
            Dim _result As Integer
            _result = _cls.Delete_DonVi(mID_don_vi)
            ' A result of zero or less means no row was removed, so the grid is left as it is.
            If _result <= 0 Then
                Thongbao("Bạn không thể xóa đơn vị !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                ' The grid is reloaded before the success message so the deleted row is already
                ' gone when the message appears.
                Load_DanhSach_DonVi()
                Thongbao("Bạn đã xóa thành công đơn vị !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            ' Without a bound source there is nothing to export, so the user is told and the
            ' export is skipped.
            If grdViewDonvi.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim ExportToExcel As New ExportToExcel
            ' The export reads from the grid control itself, so it writes the rows as currently
            ' displayed.
            ExportToExcel.ExportFromDataGridViewToExcel(grdViewDonvi, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
