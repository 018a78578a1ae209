' Lists records that carry a code, name, parent name, address, tax code, phone, fax, email and
' note, and lets the user add, edit, delete and export them to Excel. The form switches between
' two modes. In browse mode, making a grid row current copies its fields into the text boxes and
' records its ID. In entry mode, started by Add or Edit, the boxes are enabled and only Save and
' Cancel show. The add and edit flags decide whether Save inserts or updates, and they keep the
' grid handler from overwriting the boxes. Each successful change reloads the list from DonVi_BLL,
' which rebinds the grid.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Imports GarviLin.UniLibrary

Public Class frmDanhSachDonVi

    Private Sub FormatDataGridView()
        ' Applies the shared grid setup first, then turns off column reordering and adding rows
        ' from the grid.
        SetUpDataGridView(grdViewDonvi)
        grdViewDonvi.AllowUserToOrderColumns = False
        grdViewDonvi.AllowUserToAddRows = False
    End Sub

    ''' <summary>
    ''' Entry-mode flags. Add and Edit set them, and Cancel and a successful Save clear them. While
    ''' either one is true, the grid's current-row handler does nothing.
    ''' </summary>
    Dim add As Boolean = False
    Dim edit As Boolean = False
    Dim loaded As Boolean = False

#Region "Check form valid"

    ''' <summary>
    ''' Checks every field before returning, so all empty boxes get an error mark. Only the first
    ''' failing box gets focus, and the code box is checked before the name. The name check does not
    ''' trim, so a name of only spaces passes.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim control As Control = Nothing

        If ErrorProvider1 IsNot Nothing Then
            ErrorProvider1.Dispose()
        End If
        If txtMa_dv.Text.Trim = "" Then
            SetErrPro(txtMa_dv, ErrorProvider1, "Bạn hãy nhập mã đơn vị !", ErrorIconAlignment.MiddleLeft)
            If control Is Nothing Then control = txtMa_dv
        End If
        If txtTen_dv.Text = "" Then
            SetErrPro(txtTen_dv, ErrorProvider1, "Bạn hãy nhập Tên đơn vị !", ErrorIconAlignment.MiddleLeft)
            If control Is Nothing Then control = txtTen_dv
        End If
        If control IsNot Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            ValidForm = False
            control.Focus()
            Exit Function
        End If

        Return True
    End Function

#End Region

#Region "Visible/Disable Control"

    ''' <summary>
    ''' True gives browse mode with Add, Edit, Delete and Close; False gives entry mode with only
    ''' Save and Cancel. One set is always hidden.
    ''' </summary>
    Private Sub VisibleCmd(ByVal status As Boolean)
        cmdAdd.Visible = status
        cmdEdit.Visible = status
        cmdDelete.Visible = status
        cmdClose.Visible = status
        cmdSave.Visible = Not status
        cmdCancel.Visible = Not status
    End Sub

    ''' <summary>
    ''' The email and parent-name boxes are not toggled here, although Clear_Control empties them.
    ''' </summary>
    Private Sub EnableTextBox(ByVal status As Boolean)
        txtTen_dv.Enabled = status
        txtDia_chi.Enabled = status
        txtGhi_chu.Enabled = status
        txtMa_dv.Enabled = status
        txtMa_so_thue.Enabled = status
        txtSo_dien_thoai.Enabled = status
        txtSo_fax.Enabled = status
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

#End Region

    ''' <summary>
    ''' Holds the ID of the row last made current in the grid outside add or edit mode and stays
    ''' 0 until then. Update and delete act on it.
    ''' </summary>
    Private mID_don_vi As Integer = 0
    ''' <summary>
    ''' Binds the grid to the table's DefaultView. The current-row handler casts DataSource back to
    ''' a DataView and reads it at the grid's row index.
    ''' </summary>
    Private Sub Load_DanhSach_DonVi()
        Dim objDonViBLL As New DonVi_BLL
        grdViewDonvi.DataSource = objDonViBLL.Load_DonVi_List.DefaultView
    End Sub

    Private Sub frmDM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' The grid is set up before binding, and the form opens in browse mode.
            SetUpDataGridView(grdViewDonvi)
            VisibleCmd(True)
            loaded = True

            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
            Load_DanhSach_DonVi()
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)

        Catch ex As Exception
            ' A failure while loading is shown as a message, and the form stays open with whatever
            ' was set up before the failure.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub frmDM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' An angle of 90 degrees runs the gradient top to bottom, from gBgColor1 to gBgColor2. A
        ' new brush is made and disposed on every paint.
        Dim br As Brush = New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Width, Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(br, 0, 0, Width, Height)
        br.Dispose()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clearing happens before add is set. The boxes start empty for a new record, and the
    ''' current-row handler stays idle while the user types.
    ''' </summary>
    Private Sub cmdAdd_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        EnableTextBox(True)
        VisibleCmd(False)
        Clear_Control()
        add = True
    End Sub

    ''' <summary>
    ''' Cancel does not restore the boxes. They keep the typed values until another row becomes
    ''' current.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        EnableTextBox(False)
        VisibleCmd(True)
        add = False
        edit = False
    End Sub

    ''' <summary>
    ''' Edit keeps the values the grid handler last loaded. Since the handler exits while edit is
    ''' true, mID_don_vi stays on that row until Save.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        EnableTextBox(True)
        VisibleCmd(False)
        edit = True
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' An invalid form leaves entry mode on, so the user can correct the marked boxes.
            If Not ValidForm() Then Exit Sub
            Dim objDonVi As New DonVi_BLL
            Dim entityDonVi As New DonVi

            entityDonVi.Dia_chi_don_vi = txtDia_chi.Text
            entityDonVi.Email_don_vi = txtEmail.Text
            entityDonVi.Fax_don_vi = txtSo_fax.Text
            entityDonVi.Ghi_chu_don_vi = txtGhi_chu.Text
            entityDonVi.Ma_don_vi = txtMa_dv.Text
            entityDonVi.Ma_so_thue_don_vi = txtMa_so_thue.Text
            entityDonVi.So_dien_thoai_don_vi = txtSo_dien_thoai.Text
            entityDonVi.Ten_don_vi = txtTen_dv.Text
            entityDonVi.Ten_don_vi_cap_tren = txtTen_don_vi_cap_tren.Text
            entityDonVi.Ten_don_vi_viet_tat = ""
            ' ValidForm already rejects a code of only spaces, so the trimmed code is not empty
            ' here.
            entityDonVi.Ma_don_vi = txtMa_dv.Text.Trim

            If entityDonVi.Ma_don_vi <> "" Then
                If add Then
                    ' When the code already exists the insert is skipped and the user is told.
                    If Not objDonVi.CheckExist_MaDonVi(entityDonVi.Ma_don_vi, 0) Then
                        objDonVi.Insert_DonVi(entityDonVi)
                    Else
                        Thongbao("Mã đơn vị đã tồn tại !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        txtMa_dv.Focus()
                        ' Exiting here keeps add mode and the typed values, so only the code needs
                        ' changing before saving again.
                        Exit Sub
                    End If
                ElseIf edit Then
                    ' Edit writes to the row that was current when editing began, not to a row
                    ' found by code.
                    objDonVi.Update_DonVi(entityDonVi, mID_don_vi)
                End If
                Thongbao("Bạn đã cập nhật thành công đơn vị !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
            ' The flags are cleared before the reload. When the rebinding changes the current
            ' cell, the handler refills the boxes and mID_don_vi from the new current row.
            EnableTextBox(False)
            VisibleCmd(True)
            edit = False
            add = False

            Load_DanhSach_DonVi()
        Catch ex As Exception
            ' An exception before the mode reset leaves the form in entry mode with its typed
            ' values, so Save can be tried again.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    Private Sub grdViewDonvi_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdViewDonvi.CurrentCellChanged
        Try

            If grdViewDonvi.CurrentRow Is Nothing Then Exit Sub
            ' Returning here during add or edit keeps the user's typing and the row ID being
            ' edited from being overwritten by grid navigation.
            If add OrElse edit Then Exit Sub

            Dim dataView As DataView = DirectCast(grdViewDonvi.DataSource, DataView)
            Dim index As Integer = grdViewDonvi.CurrentRow.Index
            If dataView Is Nothing Then Exit Sub

            ' The ID feeds Update_DonVi and Delete_DonVi. Each other column is read with ToString,
            ' so a database null shows as an empty box.
            mID_don_vi = CInt(dataView.Item(index)("ID_don_vi"))
            txtDia_chi.Text = dataView.Item(index)("Dia_chi_don_vi").ToString
            txtEmail.Text = dataView.Item(index)("Email_don_vi").ToString
            txtGhi_chu.Text = dataView.Item(index)("Ghi_chu_don_vi").ToString
            txtMa_dv.Text = dataView.Item(index)("Ma_don_vi").ToString
            txtMa_so_thue.Text = dataView.Item(index)("Ma_so_thue_don_vi").ToString
            txtSo_dien_thoai.Text = dataView.Item(index)("So_dien_thoai_don_vi").ToString
            txtSo_fax.Text = dataView.Item(index)("Fax_don_vi").ToString
            txtTen_don_vi_cap_tren.Text = dataView.Item(index)("Ten_don_vi_cap_tren").ToString
            txtTen_dv.Text = dataView.Item(index)("Ten_don_vi").ToString

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    Private Sub cmdClose_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDelete.Click
        Try
            ' Answering No returns before any call to the business layer.
            If Thongbao("Bạn có muốn xóa đơn vị không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then Exit Sub
            Dim objDonVi As New DonVi_BLL
            Dim result As Integer = objDonVi.Delete_DonVi(mID_don_vi)

            ' A count of zero or less is taken as failure. For example, a result of 0 shows the
            ' cannot-delete message and leaves the grid as it was.
            If result <= 0 Then
                Thongbao("Bạn không thể xóa đơn vị !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                ' The reload comes before the success message, so the grid no longer shows the
                ' deleted row when the message appears.
                Load_DanhSach_DonVi()
                Thongbao("Bạn đã xóa thành công đơn vị !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            ' With no bound source there is nothing to export, so the user is told and the export
            ' is skipped.
            If grdViewDonvi.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            Dim objExportToExcel As New ExportToExcel
            objExportToExcel.ExportFromDataGridViewToExcel(grdViewDonvi, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
