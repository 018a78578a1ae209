Imports GarviLin.Entity.Entity
Imports GarviLin.BLL.Business

''' <summary>
''' Dossier tab of the further training courses (hrDaoTaoBoiDuong) of one staff member: the list,
''' and a panel to add a course or change the one picked in the list.
''' </summary>
Public Class QuaTrinhBoiDuongNghiepVu
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Shows gThong_tin_nhan_su, which is copied in on every load.
    ''' </summary>
    Friend WithEvents lblThong_tin_nhan_su As New Label With {.Dock = DockStyle.Top, .Height = 24, .ForeColor = Color.Blue}
    Friend WithEvents grdViewBoiDuong As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    ''' <summary>
    ''' The edit panel. Each load disables it, and it is enabled again only by picking a row or
    ''' pressing Add, so Save works on whichever of those came last.
    ''' </summary>
    Friend WithEvents GroupBox1 As New GroupBox With {.Dock = DockStyle.Bottom, .Height = 150, .Text = "Khóa bồi dưỡng"}
    Friend WithEvents txtTen_don_vi_boi_duong As New TextBox With {.Location = New Point(130, 20), .Width = 300}
    ''' <summary>
    ''' DropDownList allows only listed types, so SelectedIndex &lt; 0 means no type is picked,
    ''' which Save rejects.
    ''' </summary>
    Friend WithEvents cmbLoai_boi_duong As New ComboBox With {.Location = New Point(130, 48), .Width = 300, .DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents txtTu_thang_nam_boi_duong As New TextBox With {.Location = New Point(130, 76), .Width = 90}
    Friend WithEvents txtDen_thang_nam_boi_duong As New TextBox With {.Location = New Point(340, 76), .Width = 90}
    Friend WithEvents txtNguon_kinh_phi_boi_duong As New TextBox With {.Location = New Point(560, 20), .Width = 200}
    Friend WithEvents txtGhi_chu_boi_duong As New TextBox With {.Location = New Point(560, 48), .Width = 200}
    Friend WithEvents cmdAdd As New Button With {.Text = "Thêm", .Location = New Point(560, 110), .Height = 30}
    Friend WithEvents cmdSave As New Button With {.Text = "Ghi", .Location = New Point(650, 110), .Height = 30}
    Friend WithEvents ErrorProvider1 As New ErrorProvider

    ''' <summary>
    ''' Stays 0 until the first load, and Save does nothing while it is 0.
    ''' </summary>
    Dim mID_can_bo As Integer = 0
    ''' <summary>
    ''' Type and start month of the row last picked. Save compares them with the panel to choose
    ''' update or insert. Add resets them to 0 and "". Save refuses an empty start month, so that
    ''' pair never matches and the save inserts.
    ''' </summary>
    Dim mID_loai_boi_duong_cu As Integer = 0, mTu_thang_nam_cu As String = ""

    Public Sub New()
        ' Each pair is a caption and its "x,y" place in the panel. For example, "Đến" at 240,79
        ' sits just left of txtDen_thang_nam_boi_duong at 340,76.
        For Each l As String() In New String()() {New String() {"Đơn vị bồi dưỡng", "10,23"}, New String() {"Loại bồi dưỡng", "10,51"}, _
            New String() {"Từ tháng/năm", "10,79"}, New String() {"Đến", "240,79"}, New String() {"Kinh phí", "450,23"}, New String() {"Ghi chú", "450,51"}}
            Dim p() As String = l(1).Split(","c)
            GroupBox1.Controls.Add(New Label With {.Text = l(0), .AutoSize = True, .Location = New Point(CInt(p(0)), CInt(p(1)))})
        Next
        GroupBox1.Controls.AddRange(New Control() {txtTen_don_vi_boi_duong, cmbLoai_boi_duong, txtTu_thang_nam_boi_duong, txtDen_thang_nam_boi_duong, _
            txtNguon_kinh_phi_boi_duong, txtGhi_chu_boi_duong, cmdAdd, cmdSave})
        ' Docking is laid out in reverse collection order. The label docks to the top first and
        ' the panel to the bottom, then the grid, added first, fills what is left.
        Me.Controls.AddRange(New Control() {grdViewBoiDuong, GroupBox1, lblThong_tin_nhan_su})
    End Sub

    Public Sub Load_QuaTrinhBoiDuongNghiepVu(ByVal ID_can_bo As Integer)
        Try
            mID_can_bo = ID_can_bo
            ' Filled only on the first load. Later reloads keep the list and its selection
            ' binding.
            If cmbLoai_boi_duong.DataSource Is Nothing Then Danh_muc(cmbLoai_boi_duong, "hrLoaiBoiDuong", "ID_loai_boi_duong", "Loai_boi_duong")
            SetUpDataGridView(grdViewBoiDuong)
            grdViewBoiDuong.AutoGenerateColumns = True
            ' A fresh list for this staff member replaces the old source, and its columns are
            ' generated from the table returned.
            grdViewBoiDuong.DataSource = New DaoTaoBoiDuong_BLL().Load_DaoTaoBoiDuong_List(ID_can_bo).DefaultView
            Dim tieu_de As New Dictionary(Of String, String) From {{"Den_thang_nam_boi_duong", "Đến tháng/năm"}, {"Ghi_chu_boi_duong", "Ghi chú"}, {"Nguon_kinh_phi_boi_duong", "Kinh phí"}, _
                {"Ten_don_vi_boi_duong", "Đơn vị bồi dưỡng"}, {"Tu_thang_nam_boi_duong", "Từ tháng/năm"}, {"Ten_loai_boi_duong", "Loại bồi dưỡng"}}
            For Each c As DataGridViewColumn In grdViewBoiDuong.Columns
                ' Only columns ending in "_boi_duong" and not starting with "ID_" stay visible.
                ' For example, Ten_loai_boi_duong shows, while ID_loai_boi_duong and ID_can_bo are
                ' hidden.
                c.Visible = c.Name.EndsWith("_boi_duong") AndAlso Not c.Name.StartsWith("ID_")
                ' Columns missing from the dictionary keep their field name as header.
                If tieu_de.ContainsKey(c.Name) Then c.HeaderText = tieu_de(c.Name)
            Next
            lblThong_tin_nhan_su.Text = gThong_tin_nhan_su
            Enable_control(GroupBox1, False)
            SetQuyenTruyCap(cmdSave, cmdAdd, Nothing, Nothing)
        Catch ex As Exception
            ' Failures are only shown in a message, so the grid keeps whatever it held before.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub grdViewBoiDuong_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grdViewBoiDuong.CellClick
        ' A click on the header row gives RowIndex -1.
        If e.RowIndex < 0 Then Exit Sub
        Dim dr As DataRowView = CType(grdViewBoiDuong.Rows(e.RowIndex).DataBoundItem, DataRowView)
        txtTen_don_vi_boi_duong.Text = dr("Ten_don_vi_boi_duong").ToString
        ' Mono's combo given a value no item holds, from an item other than its first, shows its first: cleared first, it stays empty.
        cmbLoai_boi_duong.SelectedIndex = -1
        cmbLoai_boi_duong.SelectedValue = dr("ID_loai_boi_duong")
        txtTu_thang_nam_boi_duong.Text = dr("Tu_thang_nam_boi_duong").ToString
        txtDen_thang_nam_boi_duong.Text = dr("Den_thang_nam_boi_duong").ToString
        txtNguon_kinh_phi_boi_duong.Text = dr("Nguon_kinh_phi_boi_duong").ToString
        txtGhi_chu_boi_duong.Text = dr("Ghi_chu_boi_duong").ToString
        ' The "0" prefix turns an empty or null value into "0", so CInt gives 0. A value of 5
        ' becomes "05", which is still 5.
        mID_loai_boi_duong_cu = CInt("0" & dr("ID_loai_boi_duong").ToString)
        ' Taken before any edit, so Save can tell whether the key of the picked row changed.
        mTu_thang_nam_cu = dr("Tu_thang_nam_boi_duong").ToString
        Enable_control(GroupBox1, True)
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Clear_value_control(GroupBox1)
        ' Forgets the picked row, so the next Save inserts.
        mID_loai_boi_duong_cu = 0
        mTu_thang_nam_cu = ""
        Enable_control(GroupBox1, True)
        txtTen_don_vi_boi_duong.Focus()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' A new provider on each save drops the red marks left by the previous attempt.
            If ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()
            ErrorProvider1 = New ErrorProvider
            If mID_can_bo = 0 Then Exit Sub
            ' Only the type and the start month are required; the other fields may stay empty.
            If cmbLoai_boi_duong.SelectedIndex < 0 OrElse txtTu_thang_nam_boi_duong.Text.Trim = "" Then
                If cmbLoai_boi_duong.SelectedIndex < 0 Then SetErrPro(cmbLoai_boi_duong, ErrorProvider1, "Bạn phải chọn loại bồi dưỡng !")
                If txtTu_thang_nam_boi_duong.Text.Trim = "" Then SetErrPro(txtTu_thang_nam_boi_duong, ErrorProvider1, "Bạn phải nhập thời gian bồi dưỡng !")
                Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim obj As New DaoTaoBoiDuong
            obj.ID_can_bo = mID_can_bo
            obj.Ten_don_vi_boi_duong = txtTen_don_vi_boi_duong.Text.Trim
            ' SelectedValue is the ID_loai_boi_duong of the chosen item.
            obj.ID_loai_boi_duong = CInt(cmbLoai_boi_duong.SelectedValue)
            obj.Tu_thang_nam_boi_duong = txtTu_thang_nam_boi_duong.Text.Trim
            obj.Den_thang_nam_boi_duong = txtDen_thang_nam_boi_duong.Text.Trim
            obj.Nguon_kinh_phi_boi_duong = txtNguon_kinh_phi_boi_duong.Text.Trim
            obj.Ghi_chu_boi_duong = txtGhi_chu_boi_duong.Text.Trim
            obj.CreateUserName = gobjUser.UserName
            Dim bll As New DaoTaoBoiDuong_BLL
            ' A row is updated only when its type and start month are unchanged. For example, a
            ' picked row with type 3 and "01/2010" edited to "02/2010" is inserted as a new row,
            ' and the picked one stays.
            If mID_loai_boi_duong_cu = obj.ID_loai_boi_duong AndAlso mTu_thang_nam_cu = obj.Tu_thang_nam_boi_duong Then
                obj.ModifyUserName = gobjUser.UserName
                bll.Update_DaoTaoBoiDuong(obj)
            Else
                bll.Insert_DaoTaoBoiDuong(obj)
            End If
            ' The reload shows the saved row and locks the panel again.
            Load_QuaTrinhBoiDuongNghiepVu(mID_can_bo)
            Thongbao("Bạn đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
