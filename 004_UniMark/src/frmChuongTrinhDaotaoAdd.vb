Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
''' <summary>
''' Adds a curriculum for a programme, faculty, cohort and major. On success Tag is "1" and
''' ID_he, ID_dt_new give the new curriculum, whose subjects the caller then chooses.
''' </summary>
Public Class frmChuongTrinhDaotaoAdd
    Inherits Form
    ''' <summary>
    ''' Set only by the ShowDialog overload below; cmdSave_Click uses it for the duplicate check and
    ''' the insert, so the form must be opened through that overload, otherwise the save fails
    ''' inside the Try and only a message is shown.
    ''' </summary>
    Private mclsCTDT As ChuongTrinhDaoTao_BLL
    ''' <summary>
    ''' Copied from the chosen programme only after a successful insert; until then it keeps its
    ''' previous value.
    ''' </summary>
    Public ID_he As Integer
    ''' <summary>
    ''' Receives the identifier returned by Insert_ChuongTrinhDaoTao; it is meaningful only when Tag
    ''' is "1".
    ''' </summary>
    Public ID_dt_new As Integer

    Friend WithEvents cmbID_he As New ComboBox
    Friend WithEvents cmbID_khoa As New ComboBox
    Friend WithEvents cmbKhoa_hoc As New ComboBox
    Friend WithEvents cmbID_chuyen_nganh As New ComboBox
    Friend WithEvents txtSo As New TextBox
    Friend WithEvents txtSo_ky_hoc As New TextBox
    Friend WithEvents txtSo_tin_chi As New TextBox
    Friend WithEvents cmdSave As New Button
    Friend WithEvents cmdClose As New Button

    Public Sub New()
        Me.Text = "Thêm chương trình đào tạo"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(440, 270)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Dim y As Integer = 12
        ' Each triple is caption, control and control name; rows are stacked 28 pixels apart from
        ' y = 12, so after the seven rows y is 208 and the buttons sit at 214.
        For Each c As Object() In New Object()() {New Object() {"Hệ", cmbID_he, "cmbID_he"}, New Object() {"Khoa", cmbID_khoa, "cmbID_khoa"},
                                                  New Object() {"Khoá học", cmbKhoa_hoc, "cmbKhoa_hoc"}, New Object() {"Chuyên ngành", cmbID_chuyen_nganh, "cmbID_chuyen_nganh"},
                                                  New Object() {"Số hiệu", txtSo, "txtSo"}, New Object() {"Số kỳ học", txtSo_ky_hoc, "txtSo_ky_hoc"},
                                                  New Object() {"Số tín chỉ", txtSo_tin_chi, "txtSo_tin_chi"}}
            Dim lbl As New Label With {.Text = c(0)}
            lbl.SetBounds(12, y + 3, 110, 20)
            Dim ctl As Control = c(1)
            ctl.SetBounds(125, y, 300, 21)
            ctl.Name = c(2)
            ' DropDownList lets a value come only from the bound list, so SelectedValue is either
            ' a listed id or Nothing, which the save checks.
            If TypeOf ctl Is ComboBox Then CType(ctl, ComboBox).DropDownStyle = ComboBoxStyle.DropDownList
            Me.Controls.Add(lbl)
            Me.Controls.Add(ctl)
            y += 28
        Next
        ' Defaults of number 1, 8 terms and 0 credits already pass the numeric check in
        ' cmdSave_Click.
        txtSo.Text = "1"
        txtSo_ky_hoc.Text = "8"
        txtSo_tin_chi.Text = "0"
        cmdSave.Name = "cmdSave" : cmdSave.Text = "Ghi" : cmdSave.SetBounds(254, y + 6, 80, 26)
        cmdClose.Name = "cmdClose" : cmdClose.Text = "Đóng" : cmdClose.SetBounds(345, y + 6, 80, 26)
        Me.Controls.AddRange(New Control() {cmdSave, cmdClose})
        ' Esc closes through cmdClose without saving, leaving Tag as the "" set in ShowDialog.
        Me.CancelButton = cmdClose
    End Sub

    Public Overloads Sub ShowDialog(ByVal clsCTDT As ChuongTrinhDaoTao_BLL)
        mclsCTDT = clsCTDT
        Dim bo As New DanhMuc_BLL
        ' Each lookup is loaded from its catalogue table as an id column for the value and a name
        ' column for the display text.
        FillCombo(cmbID_he, bo.DanhMuc_Load("svHe", "ID_he", "Ten_he"), "ID_he", "Ten_he")
        FillCombo(cmbID_khoa, bo.DanhMuc_Load("svKhoa", "ID_khoa", "Ten_khoa"), "ID_khoa", "Ten_khoa")
        FillCombo(cmbID_chuyen_nganh, bo.DanhMuc_Load("svChuyenNganh", "ID_chuyen_nganh", "Chuyen_nganh"), "ID_chuyen_nganh", "Chuyen_nganh")
        ' The cohort list is built in memory rather than read: integer years as values and their
        ' text as display.
        Dim dtKhoa_hoc As New DataTable
        dtKhoa_hoc.Columns.Add("Khoa_hoc", GetType(Integer))
        dtKhoa_hoc.Columns.Add("Khoa_hoc1", GetType(String))
        ' Counts down from next year to ten years back, giving 12 cohorts with the newest first.
        For i As Integer = Today.Year + 1 To Today.Year - 10 Step -1
            dtKhoa_hoc.Rows.Add(i, i.ToString)
        Next
        FillCombo(cmbKhoa_hoc, dtKhoa_hoc, "Khoa_hoc", "Khoa_hoc1")
        ' Cleared before showing so any close other than a successful save leaves Tag "" for the
        ' caller.
        Me.Tag = ""
        ' Modal: the overload returns only after the form closes, when Tag, ID_he and ID_dt_new
        ' can be read.
        MyBase.ShowDialog()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click
        Try
            ' VB Or evaluates all four tests; that is harmless here because each is a plain
            ' property read.
            If cmbID_he.SelectedValue Is Nothing Or cmbID_khoa.SelectedValue Is Nothing Or cmbKhoa_hoc.SelectedValue Is Nothing Or cmbID_chuyen_nganh.SelectedValue Is Nothing Then
                Thongbao("Bạn phải chọn hệ, khoa, khoá học và chuyên ngành !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' IsNumeric accepts fractions, and CInt then rounds half to even, so "8.5" terms is
            ' stored as 8; a number too large for Integer throws and ends in the Catch message.
            If Not IsNumeric(txtSo.Text) Or Not IsNumeric(txtSo_ky_hoc.Text) Or Not IsNumeric(txtSo_tin_chi.Text) Then
                Thongbao("Số hiệu, số kỳ học và số tín chỉ phải là số !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim obj As New ChuongTrinhDaoTao
            obj.ID_he = cmbID_he.SelectedValue
            obj.ID_khoa = cmbID_khoa.SelectedValue
            obj.Khoa_hoc = cmbKhoa_hoc.SelectedValue
            obj.ID_chuyen_nganh = cmbID_chuyen_nganh.SelectedValue
            obj.So = CInt(txtSo.Text)
            obj.So_ky_hoc = CInt(txtSo_ky_hoc.Text)
            ' Credits use CDbl, so a fractional count such as 2.5 is kept.
            obj.So_tin_chi = CDbl(txtSo_tin_chi.Text)
            ' Duplicates are judged on all five keys, so the same programme, faculty, cohort and
            ' major may be added again under a different number.
            If mclsCTDT.CheckExist_ChuongTrinhDaoTao(obj.ID_he, obj.ID_khoa, obj.Khoa_hoc, obj.ID_chuyen_nganh, obj.So) Then
                Thongbao("Chương trình đào tạo này đã có !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' Insert returns the new curriculum's identifier, which the caller needs in order to
            ' choose its subjects.
            ID_dt_new = mclsCTDT.Insert_ChuongTrinhDaoTao(obj)
            ID_he = obj.ID_he
            ' The log uses the combos' display texts, so it records names rather than ids.
            SaveLog(LoaiSuKien.Them, "Thêm chương trình đào tạo " & cmbID_he.Text & " " & cmbID_khoa.Text & " " & cmbKhoa_hoc.Text & " " & cmbID_chuyen_nganh.Text)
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
