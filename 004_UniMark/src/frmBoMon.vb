Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
''' <summary>
''' The dialog of one department: code, name and faculty. frmBoMonList shows it until the values
''' are accepted (Thoat False) or the dialog is left (Thoat True).
''' </summary>
Public Class frmBoMon
    Inherits Form
    ''' <summary>
    ''' True means the dialog was left without accepting; only a valid save sets it False.
    ''' </summary>
    Public Thoat As Boolean = True
    Private mID_bm As Integer

    Friend WithEvents txtMa_bo_mon As New TextBox
    Friend WithEvents txtBo_mon As New TextBox
    Friend WithEvents cmbID_khoa As New ComboBox
    Friend WithEvents cmdSave As New Button
    Friend WithEvents cmdClose As New Button

    Public Sub New()
        Me.Text = "Bộ môn"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(420, 150)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Dim y As Integer = 12
        ' Each label and its input share a row; rows sit 28 px apart from y = 12, so after the
        ' three rows y is 96 and the buttons go at 102.
        For Each c As Control() In New Control()() {New Control() {New Label With {.Text = "Mã bộ môn"}, txtMa_bo_mon}, New Control() {New Label With {.Text = "Tên bộ môn"}, txtBo_mon}, New Control() {New Label With {.Text = "Khoa"}, cmbID_khoa}}
            c(0).SetBounds(12, y + 3, 100, 20)
            c(1).SetBounds(115, y, 290, 21)
            Me.Controls.AddRange(c)
            y += 28
        Next
        cmbID_khoa.DropDownStyle = ComboBoxStyle.DropDownList
        txtMa_bo_mon.Name = "txtMa_bo_mon" : txtBo_mon.Name = "txtBo_mon" : cmbID_khoa.Name = "cmbID_khoa"
        cmdSave.Name = "cmdSave" : cmdSave.Text = "Ghi" : cmdSave.SetBounds(234, y + 6, 80, 26)
        cmdClose.Name = "cmdClose" : cmdClose.Text = "Đóng" : cmdClose.SetBounds(325, y + 6, 80, 26)
        Me.Controls.AddRange(New Control() {cmdSave, cmdClose})
        ' Enter runs the save check and Esc closes as cancelled.
        Me.AcceptButton = cmdSave
        Me.CancelButton = cmdClose
        ' The faculty list is loaded once per dialog instance, with ID_khoa as the value.
        FillCombo(cmbID_khoa, New Khoa_BLL().DanhMucKhoa(), "ID_khoa", "Ten_khoa")
    End Sub

    Private Sub frmBoMon_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        ' Reset on every showing, so a reused instance that was accepted before starts as
        ' cancelled again; closing with the title-bar X also leaves it True.
        If Me.Visible Then Thoat = True
    End Sub

    Public Sub setValueToUI(ByVal obj As BoMon)
        mID_bm = obj.ID_bm
        txtMa_bo_mon.Text = obj.Ma_bo_mon
        txtBo_mon.Text = obj.Bo_mon
        ' A faculty ID of 0 or less leaves the combo on whatever it already shows.
        If obj.ID_khoa > 0 Then cmbID_khoa.SelectedValue = obj.ID_khoa
    End Sub

    Public Function getValueFromUI() As BoMon
        Dim obj As New BoMon
        obj.ID_bm = mID_bm
        obj.Ma_bo_mon = txtMa_bo_mon.Text.Trim
        obj.Bo_mon = txtBo_mon.Text.Trim
        ' With nothing selected, the object's ID_khoa is not set here.
        If cmbID_khoa.SelectedValue IsNot Nothing Then obj.ID_khoa = CInt(cmbID_khoa.SelectedValue)
        Return obj
    End Function

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click
        ' A blank or whitespace-only code or name keeps the dialog open with a message.
        If txtMa_bo_mon.Text.Trim = "" Or txtBo_mon.Text.Trim = "" Then
            Thongbao("Bạn phải nhập mã và tên bộ môn !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        ' Set before Close so the caller reads False once the dialog returns.
        Thoat = False
        Me.Close()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Thoat = True
        Me.Close()
    End Sub
End Class
