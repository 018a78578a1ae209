Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
''' <summary>
''' Admits students to a second major: the ticked students of the classes picked in the tree go
''' into the chosen curriculum, under the decision typed.
''' </summary>
Public Class frmXetHocNganh2
    Inherits Form
    ''' <summary>
    ''' Curriculum rows loaded on Load. They fill the combo, and the save step reads Khoa_hoc back
    ''' from them by ID_dt.
    ''' </summary>
    Private mdtCTDT As DataTable

    Friend WithEvents trvLop As New TreeViewLop
    Friend WithEvents cmbID_dt2 As New ComboBox
    Friend WithEvents txtSo_qd As New TextBox
    Friend WithEvents dtpNgay_qd As New DateTimePicker
    Friend WithEvents grdViewSinhVien As New DataGridView
    Friend WithEvents cmdSave As New Button
    Friend WithEvents cmdClose As New Button

    Public Sub New()
        Me.Text = "Xét học ngành 2"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(900, 520)
        trvLop.Name = "trvLop" : trvLop.Dock = DockStyle.Left : trvLop.Width = 260
        Dim pnl As New Panel With {.Dock = DockStyle.Top, .Height = 64}
        Dim l1 As New Label With {.Text = "Ngành 2"}
        l1.SetBounds(6, 9, 70, 20)
        cmbID_dt2.Name = "cmbID_dt2" : cmbID_dt2.SetBounds(80, 6, 520, 21) : cmbID_dt2.DropDownStyle = ComboBoxStyle.DropDownList
        Dim l2 As New Label With {.Text = "Số QĐ"}
        l2.SetBounds(6, 37, 70, 20)
        txtSo_qd.Name = "txtSo_qd" : txtSo_qd.SetBounds(80, 34, 150, 21)
        dtpNgay_qd.Name = "dtpNgay_qd" : dtpNgay_qd.SetBounds(240, 34, 120, 21) : dtpNgay_qd.Format = DateTimePickerFormat.Short
        cmdSave.Name = "cmdSave" : cmdSave.Text = "Ghi" : cmdSave.SetBounds(440, 32, 75, 25)
        cmdClose.Name = "cmdClose" : cmdClose.Text = "Đóng" : cmdClose.SetBounds(525, 32, 75, 25)
        pnl.Controls.AddRange(New Control() {l1, cmbID_dt2, l2, txtSo_qd, dtpNgay_qd, cmdSave, cmdClose})
        grdViewSinhVien.Name = "grdViewSinhVien"
        grdViewSinhVien.Dock = DockStyle.Fill
        grdViewSinhVien.AutoGenerateColumns = False
        grdViewSinhVien.AllowUserToAddRows = False
        ' The box writes 1 or 0 to the bound Chon column, and the save loop reads that value with
        ' CBool. With AutoGenerateColumns off, only these four columns appear, whatever else the
        ' student table holds.
        grdViewSinhVien.Columns.Add(New DataGridViewCheckBoxColumn With {.Name = "Chon", .DataPropertyName = "Chon", .HeaderText = My.Resources.Chon, .Width = 50, .TrueValue = 1, .FalseValue = 0})
        For Each c As String() In New String()() {New String() {"Ma_sv", My.Resources.Ma_sv}, New String() {"Ho_ten", My.Resources.Ho_ten}, New String() {"Ten_lop", My.Resources.Ten_lop}}
            grdViewSinhVien.Columns.Add(New DataGridViewTextBoxColumn With {.Name = c(0), .DataPropertyName = c(0), .HeaderText = c(1), .ReadOnly = True})
        Next
        ' WinForms docks controls in reverse order of this list, so the tree and top panel take
        ' their edges first and the Fill grid gets the space that remains.
        Me.Controls.AddRange(New Control() {grdViewSinhVien, pnl, trvLop})
        ' Pressing Escape clicks cmdClose, which closes the form.
        Me.CancelButton = cmdClose
    End Sub

    Private Sub frmXetHocNganh2_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        mdtCTDT = New DanhSachNganh2_BLL().Load_ChuongTrinhNganh2_List()
        ' Expression column built from four columns of each curriculum row. It is recomputed by
        ' the DataTable, so it needs no filling here.
        mdtCTDT.Columns.Add("Ten_ctdt", GetType(String), "Ten_he + ' - ' + Ten_khoa + ' - ' + Ten_khoa_hoc + ' - ' + Chuyen_nganh")
        FillCombo(cmbID_dt2, mdtCTDT, "ID_dt", "Ten_ctdt")
        trvLop.Load_TreeView()
    End Sub

    Private Sub Reload() Handles trvLop.TreeNodeSelected_
        ' With no class list picked, the grid keeps whatever students it showed before.
        If trvLop.ID_lop_list Is Nothing Then Exit Sub
        ' The grid is bound to the table's DefaultView, which is why the save step casts
        ' DataSource to DataView.
        grdViewSinhVien.DataSource = New DanhSachSinhVien_BLL().Load_DanhSachSinhVien_List(trvLop.ID_lop_list, False).DefaultView
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click
        Try
            ' Commits a checkbox tick still being edited, so the loop below sees it.
            grdViewSinhVien.EndEdit()
            If cmbID_dt2.SelectedValue Is Nothing Or grdViewSinhVien.DataSource Is Nothing Then
                Thongbao("Bạn phải chọn ngành 2 và sinh viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' Takes the first curriculum row whose ID_dt matches the combo value. Its Khoa_hoc
            ' goes into every inserted record.
            Dim ct As DataRow = mdtCTDT.Select("ID_dt = " & cmbID_dt2.SelectedValue.ToString)(0)
            Dim cls As New DanhSachNganh2_BLL
            Dim dv As DataView = grdViewSinhVien.DataSource
            Dim n As Integer = 0
            For i As Integer = 0 To dv.Count - 1
                ' Rows whose Chon is 0 are skipped.
                If Not CBool(dv(i)("Chon")) Then Continue For
                Dim obj As New DanhSachNganh2
                obj.ID_sv = dv(i)("ID_sv")
                obj.ID_dt2 = cmbID_dt2.SelectedValue
                obj.Khoa_hoc2 = ct("Khoa_hoc")
                obj.So_qd = txtSo_qd.Text.Trim
                obj.Ngay_qd = dtpNgay_qd.Value.Date
                ' A global term of zero or less falls back to term 1. For example, gHoc_ky 0 gives
                ' 1 and gHoc_ky 2 gives 2.
                obj.Hoc_ky = If(gHoc_ky > 0, gHoc_ky, 1)
                obj.Nam_hoc = gNam_hoc
                ' Each student is inserted by its own call. If one throws, earlier inserts stay,
                ' and the Catch shows the error without the count.
                cls.Insert_svDanhSachNganh2(obj)
                n += 1
            Next
            ' When nothing was ticked, n is 0 and the message still reports adding 0 students.
            Thongbao("Đã thêm " & n.ToString & " sinh viên vào ngành 2 !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
