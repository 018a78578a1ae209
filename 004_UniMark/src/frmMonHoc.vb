Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
''' <summary>
''' The dialog of one subject: code, names, programme, department and credits. frmMonHocList shows
''' it until the values are accepted (Thoat False) or the dialog is left (Thoat True).
''' </summary>
Public Class frmMonHoc
    Inherits Form
    ''' <summary>
    ''' Defaults to True so closing by the title bar counts as leaving; only cmdSave_Click sets it
    ''' False.
    ''' </summary>
    Public Thoat As Boolean = True
    ''' <summary>
    ''' Carried from setValueToUI to getValueFromUI so an edited subject keeps its identifier.
    ''' </summary>
    Private mID_mon As Integer

    Friend WithEvents txtKy_hieu As New TextBox
    Friend WithEvents txtTen_mon As New TextBox
    Friend WithEvents txtTen_tieng_anh As New TextBox
    Friend WithEvents cmbID_he As New ComboBox
    Friend WithEvents cmbID_bm As New ComboBox
    Friend WithEvents txtSo_hoc_trinh As New TextBox
    Friend WithEvents cmdSave As New Button
    Friend WithEvents cmdClose As New Button

    Public Sub New()
        Me.Text = "Môn học"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(460, 240)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Dim y As Integer = 12
        ' Each pair is caption and input; six rows of 28 pixels take y from 12 to 180, and the
        ' buttons sit at 186.
        For Each c As Control() In New Control()() {New Control() {New Label With {.Text = "Ký hiệu"}, txtKy_hieu}, New Control() {New Label With {.Text = "Tên môn"}, txtTen_mon},
                                                     New Control() {New Label With {.Text = "Tên tiếng Anh"}, txtTen_tieng_anh}, New Control() {New Label With {.Text = "Hệ"}, cmbID_he},
                                                     New Control() {New Label With {.Text = "Bộ môn"}, cmbID_bm}, New Control() {New Label With {.Text = "Số tín chỉ"}, txtSo_hoc_trinh}}
            c(0).SetBounds(12, y + 3, 110, 20)
            c(1).SetBounds(125, y, 320, 21)
            Me.Controls.AddRange(c)
            y += 28
        Next
        txtKy_hieu.Name = "txtKy_hieu" : txtTen_mon.Name = "txtTen_mon" : txtTen_tieng_anh.Name = "txtTen_tieng_anh"
        cmbID_he.Name = "cmbID_he" : cmbID_bm.Name = "cmbID_bm" : txtSo_hoc_trinh.Name = "txtSo_hoc_trinh"
        cmbID_he.DropDownStyle = ComboBoxStyle.DropDownList
        cmbID_bm.DropDownStyle = ComboBoxStyle.DropDownList
        cmdSave.Name = "cmdSave" : cmdSave.Text = "Ghi" : cmdSave.SetBounds(274, y + 6, 80, 26)
        cmdClose.Name = "cmdClose" : cmdClose.Text = "Đóng" : cmdClose.SetBounds(365, y + 6, 80, 26)
        Me.Controls.AddRange(New Control() {cmdSave, cmdClose})
        Me.AcceptButton = cmdSave
        Me.CancelButton = cmdClose
        ' The lookups are filled in the constructor, so setValueToUI can select values before the
        ' dialog is shown.
        FillCombo(cmbID_he, New DanhMuc_BLL().DanhMuc_Load("svHe", "ID_he", "Ten_he"), "ID_he", "Ten_he")
        Dim dtBm As DataTable = New BoMon_BLL().DanhMucBoMon()
        ' A blank department with ID 0 is placed first so "no department" can be chosen and a
        ' subject whose ID_bm is 0 selects it.
        Dim r As DataRow = dtBm.NewRow
        r("ID_bm") = 0 : r("Bo_mon") = ""
        dtBm.Rows.InsertAt(r, 0)
        FillCombo(cmbID_bm, dtBm, "ID_bm", "Bo_mon")
    End Sub

    ''' <summary>
    ''' Each time the dialog is shown Thoat returns to True, so a dialog reused after an accept
    ''' again starts as "left".
    ''' </summary>
    Private Sub frmMonHoc_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then Thoat = True
    End Sub

    Public Sub setValueToUI(ByVal obj As MonHoc)
        mID_mon = obj.ID_mon
        txtKy_hieu.Text = obj.Ky_hieu
        txtTen_mon.Text = obj.Ten_mon
        txtTen_tieng_anh.Text = obj.Ten_tieng_anh
        ' An ID_he of 0 or less leaves the programme combo on its current item.
        If obj.ID_he > 0 Then cmbID_he.SelectedValue = obj.ID_he
        cmbID_bm.SelectedValue = obj.ID_bm
        txtSo_hoc_trinh.Text = obj.So_hoc_trinh.ToString
    End Sub

    Public Function getValueFromUI() As MonHoc
        Dim obj As New MonHoc
        obj.ID_mon = mID_mon
        obj.Ky_hieu = txtKy_hieu.Text.Trim
        obj.Ten_mon = txtTen_mon.Text.Trim
        obj.Ten_tieng_anh = txtTen_tieng_anh.Text.Trim
        ' A combo with no selection leaves that id at the MonHoc default, and a non-numeric credit
        ' text leaves So_hoc_trinh at its default.
        If cmbID_he.SelectedValue IsNot Nothing Then obj.ID_he = CInt(cmbID_he.SelectedValue)
        If cmbID_bm.SelectedValue IsNot Nothing Then obj.ID_bm = CInt(cmbID_bm.SelectedValue)
        If IsNumeric(txtSo_hoc_trinh.Text) Then obj.So_hoc_trinh = CDbl(txtSo_hoc_trinh.Text)
        Return obj
    End Function

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click
        ' Only the code and the name are required; both are trimmed before testing, so blanks
        ' alone fail.
        If txtKy_hieu.Text.Trim = "" Or txtTen_mon.Text.Trim = "" Then
            Thongbao("Bạn phải nhập ký hiệu và tên môn học !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        ' Set before Close so the caller reads the dialog as accepted.
        Thoat = False
        Me.Close()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Thoat = True
        Me.Close()
    End Sub
End Class
