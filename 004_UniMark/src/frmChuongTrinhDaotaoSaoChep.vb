Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
''' <summary>
''' Copies a curriculum, with its subjects and constraints, to another programme, faculty,
''' cohort and major chosen in the *1 combos. On success Tag is "1".
''' </summary>
Public Class frmChuongTrinhDaotaoSaoChep
    Inherits Form
    ''' <summary>
    ''' Set by the ShowDialog overload; cmdSave_Click needs it for the lookup, the insert and the
    ''' copy.
    ''' </summary>
    Private mclsCTDT As ChuongTrinhDaoTao_BLL
    ''' <summary>
    ''' Identifier of the source curriculum, passed to Tim_idx and to SaoChep_ChuongTrinhDaoTao.
    ''' </summary>
    Private mID_dt As Integer

    Friend WithEvents lblNguon As New Label
    Friend WithEvents cmbID_he1 As New ComboBox
    Friend WithEvents cmbID_khoa1 As New ComboBox
    Friend WithEvents cmbKhoa_hoc1 As New ComboBox
    Friend WithEvents cmbID_chuyen_nganh1 As New ComboBox
    Friend WithEvents txtSo1 As New TextBox
    Friend WithEvents cmdSave As New Button
    Friend WithEvents cmdClose As New Button

    Public Sub New()
        Me.Text = "Sao chép chương trình đào tạo"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(440, 230)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        ' Full-width line above the fields; the text describing the source is set in ShowDialog.
        lblNguon.SetBounds(12, 8, 416, 20)
        Me.Controls.Add(lblNguon)
        ' Fields start at 34 to clear the source label; after five rows of 28 pixels y is 174 and
        ' the buttons sit at 180.
        Dim y As Integer = 34
        For Each c As Object() In New Object()() {New Object() {"Hệ", cmbID_he1, "cmbID_he1"}, New Object() {"Khoa", cmbID_khoa1, "cmbID_khoa1"},
                                                  New Object() {"Khoá học", cmbKhoa_hoc1, "cmbKhoa_hoc1"}, New Object() {"Chuyên ngành", cmbID_chuyen_nganh1, "cmbID_chuyen_nganh1"},
                                                  New Object() {"Số hiệu", txtSo1, "txtSo1"}}
            Dim lbl As New Label With {.Text = c(0)}
            lbl.SetBounds(12, y + 3, 110, 20)
            Dim ctl As Control = c(1)
            ctl.SetBounds(125, y, 300, 21)
            ctl.Name = c(2)
            If TypeOf ctl Is ComboBox Then CType(ctl, ComboBox).DropDownStyle = ComboBoxStyle.DropDownList
            Me.Controls.Add(lbl)
            Me.Controls.Add(ctl)
            y += 28
        Next
        cmdSave.Name = "cmdSave" : cmdSave.Text = "Sao chép" : cmdSave.SetBounds(254, y + 6, 80, 26)
        cmdClose.Name = "cmdClose" : cmdClose.Text = "Đóng" : cmdClose.SetBounds(345, y + 6, 80, 26)
        Me.Controls.AddRange(New Control() {cmdSave, cmdClose})
        Me.CancelButton = cmdClose
    End Sub

    ''' <summary>
    ''' The caller passes the source's four keys, its identifier and its number; the keys preselect
    ''' the target combos, so by default the target equals the source.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal clsCTDT As ChuongTrinhDaoTao_BLL, ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal Khoa_hoc As Integer, ByVal ID_chuyen_nganh As Integer, ByVal ID_dt As Integer, ByVal So As Integer)
        mclsCTDT = clsCTDT
        mID_dt = ID_dt
        Dim bo As New DanhMuc_BLL
        FillCombo(cmbID_he1, bo.DanhMuc_Load("svHe", "ID_he", "Ten_he"), "ID_he", "Ten_he")
        FillCombo(cmbID_khoa1, bo.DanhMuc_Load("svKhoa", "ID_khoa", "Ten_khoa"), "ID_khoa", "Ten_khoa")
        FillCombo(cmbID_chuyen_nganh1, bo.DanhMuc_Load("svChuyenNganh", "ID_chuyen_nganh", "Chuyen_nganh"), "ID_chuyen_nganh", "Chuyen_nganh")
        Dim dtKhoa_hoc As New DataTable
        dtKhoa_hoc.Columns.Add("Khoa_hoc", GetType(Integer))
        dtKhoa_hoc.Columns.Add("Khoa_hoc1", GetType(String))
        For i As Integer = Today.Year + 1 To Today.Year - 10 Step -1
            dtKhoa_hoc.Rows.Add(i, i.ToString)
        Next
        FillCombo(cmbKhoa_hoc1, dtKhoa_hoc, "Khoa_hoc", "Khoa_hoc1")
        ' Selections are made only after every combo has its data source, since SelectedValue
        ' needs the bound list.
        cmbID_he1.SelectedValue = ID_he
        cmbID_khoa1.SelectedValue = ID_khoa
        cmbKhoa_hoc1.SelectedValue = Khoa_hoc
        cmbID_chuyen_nganh1.SelectedValue = ID_chuyen_nganh
        ' The suggested number is the source's plus one, e.g. source 2 gives 3, so an unchanged
        ' target does not collide with the source in the duplicate check.
        txtSo1.Text = (So + 1).ToString
        ' Built after the selections so the combo texts show the source's names; the cohort comes
        ' from the parameter because its display text is the same year.
        lblNguon.Text = "Sao chép từ: " & cmbID_he1.Text & " - " & cmbID_khoa1.Text & " - " & Khoa_hoc.ToString & " - " & cmbID_chuyen_nganh1.Text & " (" & So.ToString & ")"
        ' Cleared before showing so only a completed copy leaves Tag "1".
        Me.Tag = ""
        MyBase.ShowDialog()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click
        Try
            ' The number's check is folded in with the selections, so both kinds of gap give one
            ' message.
            If cmbID_he1.SelectedValue Is Nothing Or cmbID_khoa1.SelectedValue Is Nothing Or cmbKhoa_hoc1.SelectedValue Is Nothing Or cmbID_chuyen_nganh1.SelectedValue Is Nothing Or Not IsNumeric(txtSo1.Text) Then
                Thongbao("Bạn phải chọn hệ, khoa, khoá học, chuyên ngành và số hiệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' Finds the source in the BLL's loaded list; a negative index means it is not there.
            Dim idx As Integer = mclsCTDT.Tim_idx(mID_dt)
            Dim obj As New ChuongTrinhDaoTao
            ' Terms, credits and Dinh_muc credits are carried from the source only when it was
            ' found; otherwise they keep the defaults of a new ChuongTrinhDaoTao.
            If idx >= 0 Then
                obj.So_ky_hoc = mclsCTDT.ChuongTrinhDaoTao(idx).So_ky_hoc
                obj.So_tin_chi = mclsCTDT.ChuongTrinhDaoTao(idx).So_tin_chi
                obj.So_tin_chi_dinh_muc = mclsCTDT.ChuongTrinhDaoTao(idx).So_tin_chi_dinh_muc
            End If
            ' The target keys come from the combos, not from the source, so the copy can move to
            ' another programme, faculty, cohort or major.
            obj.ID_he = cmbID_he1.SelectedValue
            obj.ID_khoa = cmbID_khoa1.SelectedValue
            obj.Khoa_hoc = cmbKhoa_hoc1.SelectedValue
            obj.ID_chuyen_nganh = cmbID_chuyen_nganh1.SelectedValue
            obj.So = CInt(txtSo1.Text)
            ' The same five-key duplicate check as adding, run before anything is written.
            If mclsCTDT.CheckExist_ChuongTrinhDaoTao(obj.ID_he, obj.ID_khoa, obj.Khoa_hoc, obj.ID_chuyen_nganh, obj.So) Then
                Thongbao("Chương trình đào tạo này đã có !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' The insert must come first because the copy of subjects and constraints needs the
            ' new curriculum's identifier as its target.
            Dim ID_dt_moi As Integer = mclsCTDT.Insert_ChuongTrinhDaoTao(obj)
            mclsCTDT.SaoChep_ChuongTrinhDaoTao(mID_dt, ID_dt_moi)
            ' The log entry joins the source label text with the target's display names.
            SaveLog(LoaiSuKien.Them, lblNguon.Text & " sang " & cmbID_he1.Text & " " & cmbID_khoa1.Text & " " & cmbKhoa_hoc1.Text & " " & cmbID_chuyen_nganh1.Text)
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
