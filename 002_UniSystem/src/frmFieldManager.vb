' Lets the user pick a field group in a combo and edit two lists of field definitions for it, each
' shown in its own grid on its own tab page: the display-field list (loaded through
' Reports.Load_TruongHienThi_List and written through HienThiTruong_BLL) and the search-field list
' (Reports.Load_TruongTimKiem_List and TimKiemTruong_BLL). Form load fills the group combo.
' Choosing a group rebuilds the columns of the grid on the active tab and binds it to a DataView
' of that group's rows. The check-all boxes, filter text boxes and category checkbox change that
' DataView in place, while Save, Add and Delete walk it and call the BLL row by row. Add and
' Delete then re-run the group handler to reload, and TabControl1.SelectedIndex decides which list
' every button acts on.
Imports GarviLin.BLL
Imports UniSystem.Entities
Public Class frmFieldManager

    ''' <summary>
    ''' Binds the display grid to the DefaultView of the table returned for the group. Every other
    ''' handler casts DataSource back to DataView, so the binding must stay a DataView. On an
    ''' exception the previous binding is left as it was and only the message is shown.
    ''' </summary>
    Private Sub Load_TruongHienThi_List(ByVal FieldGroup As Integer)
        Try
            Dim objReport As New Reports
            grdViewTruongHienThi.DataSource = objReport.Load_TruongHienThi_List(FieldGroup).DefaultView
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Search-grid counterpart of Load_TruongHienThi_List, with the same DataView binding and the
    ''' same error handling.
    ''' </summary>
    Private Sub Load_TruongTimKiem_List(ByVal FieldGroup As Integer)
        Try
            Dim objReport As New Reports
            grdViewTruongTimKiem.DataSource = objReport.Load_TruongTimKiem_List(FieldGroup).DefaultView

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Lookup table for the search grid's FieldType combo, holding codes 1, 2, 3 and 5 with labels.
    ''' The extra row pairs code 0 with an empty label, so a row whose stored FieldType is 0 still
    ''' matches a combo item and shows as blank.
    ''' </summary>
    Private Function KieuDuLieuTimKiem() As DataTable

        Dim dt As New DataTable
        dt.Columns.Add("FieldType", GetType(Integer))
        dt.Columns.Add("FieldType1")
        Dim dr As DataRow = dt.NewRow
        dr("FieldType") = 1
        dr("FieldType1") = "Text"
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr("FieldType") = 2
        dr("FieldType1") = "Ngày tháng"
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr("FieldType") = 3
        dr("FieldType1") = "Số"
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr("FieldType") = 5
        dr("FieldType1") = "Danh mục"
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr("FieldType") = 0
        dr("FieldType1") = ""
        dt.Rows.Add(dr)
        ' Marks the rows Unchanged; the table is only read as a combo source and is never saved.
        dt.AcceptChanges()

        Return dt

    End Function
    ''' <summary>
    ''' Same codes as KieuDuLieuTimKiem, but code 5 carries a different label here. The same stored
    ''' value 5 therefore reads differently in the two grids.
    ''' </summary>
    Private Function KieuDuLieuHienThi() As DataTable

        Dim dt As New DataTable
        dt.Columns.Add("FieldType", GetType(Integer))
        dt.Columns.Add("FieldType1")
        Dim dr As DataRow = dt.NewRow
        dr("FieldType") = 1
        dr("FieldType1") = "Text"
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr("FieldType") = 2
        dr("FieldType1") = "Ngày tháng"
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr("FieldType") = 3
        dr("FieldType1") = "Số"
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr("FieldType") = 5
        dr("FieldType1") = "Bit"
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr("FieldType") = 0
        dr("FieldType1") = ""
        dt.Rows.Add(dr)
        dt.AcceptChanges()

        Return dt

    End Function
    ''' <summary>
    ''' Lookup table for the Align combo: values 1, 2 and 4 with labels, plus 0 with an empty label
    ''' so a zero Align shows blank instead of matching no item.
    ''' </summary>
    Private Function CanLeDuLieu() As DataTable

        Dim dt As New DataTable
        dt.Columns.Add("Align", GetType(Integer))
        dt.Columns.Add("Align1")
        Dim dr As DataRow = dt.NewRow
        dr("Align") = 1
        dr("Align1") = "Trái"
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr("Align") = 2
        dr("Align1") = "Giữa"
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr("Align") = 4
        dr("Align1") = "Phải"
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr("Align") = 0
        dr("Align1") = ""
        dt.Rows.Add(dr)
        dt.AcceptChanges()

        Return dt

    End Function
    ''' <summary>
    ''' Rebuilds the display grid's columns from scratch. Each column binds by DataPropertyName, so
    ''' the loaded table needs Chon, STT, FieldID, FieldName, FieldSize, FieldType and Align for
    ''' every cell to show. The save handler also reads FieldGroup and DTable from the same rows,
    ''' although no column shows them.
    ''' </summary>
    Private Sub FormatGridviewTruongHienThi(ByVal grdView As DataGridView)

        grdView.ReadOnly = False

        ' A ticked cell writes 1 and an unticked one writes 0 into Chon. The delete handler later
        ' converts that value to Boolean.
        Dim chk As New DataGridViewCheckBoxColumn
        With chk
            .HeaderText = "Chọn"
            .DataPropertyName = "Chon"
            .Visible = True
            .ReadOnly = False
            .TrueValue = 1
            .FalseValue = 0
            .Width = 45
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
        End With

        Dim col0 As New DataGridViewTextBoxColumn
        With col0
            .HeaderText = "STT"
            .DataPropertyName = "STT"
            .Width = 50
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
        End With

        Dim col1 As New DataGridViewTextBoxColumn
        With col1
            .HeaderText = "Mã trường"
            .DataPropertyName = "FieldID"
            .Width = 150
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
        End With

        Dim col2 As New DataGridViewTextBoxColumn
        With col2
            .HeaderText = "Tên trường"
            .DataPropertyName = "FieldName"
            .Width = 200
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
        End With

        Dim col3 As New DataGridViewTextBoxColumn
        With col3
            .HeaderText = "Độ rộng"
            .DataPropertyName = "FieldSize"
            .Visible = True
            .Width = 50
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
        End With
        ' Gets a fresh lookup table on every rebuild. The row's integer FieldType is matched
        ' against ValueMember, and the label from DisplayMember is what the user sees.
        Dim cboFieldType As New DataGridViewComboBoxColumn
        With cboFieldType
            .Name = "FieldType"
            .DataPropertyName = "FieldType"
            .HeaderText = "Kiểu trường"
            .Width = 100
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .DefaultCellStyle.NullValue = ""
            .MaxDropDownItems = 5
            .FlatStyle = FlatStyle.Flat
            .DropDownWidth = 100
            .DataSource = KieuDuLieuHienThi.DefaultView
            .ValueMember = "FieldType"
            .DisplayMember = "FieldType1"
        End With
        ' Works the same way as the FieldType combo, matching the row's Align value against the
        ' table from CanLeDuLieu.
        Dim cboAlign As New DataGridViewComboBoxColumn
        With cboAlign
            .Name = "Align"
            .DataPropertyName = "Align"
            .HeaderText = "Căn lề"
            .ReadOnly = False
            .Width = 120
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .DefaultCellStyle.NullValue = ""
            .MaxDropDownItems = 20
            .FlatStyle = FlatStyle.Flat
            .DropDownWidth = 150
            .DataSource = CanLeDuLieu.DefaultView
            .ValueMember = "Align"
            .DisplayMember = "Align1"
        End With

        ' Clearing first keeps repeated group selections from stacking duplicate columns. The Add
        ' order below sets the left-to-right column order.
        grdView.Columns.Clear()
        With grdView.Columns
            .Add(chk)
            .Add(col0)
            .Add(col1)
            .Add(col2)
            .Add(col3)
            .Add(cboFieldType)
            .Add(cboAlign)
        End With
    End Sub

    ''' <summary>
    ''' Search-grid layout. It has no FieldSize or Align columns but adds text columns for DTable,
    ''' DFieldID and DFieldName. Its save path also reads ID and WTable from each row, and they have
    ''' no column either.
    ''' </summary>
    Private Sub FormatGridviewTruongTimKiem(ByVal grdView As DataGridView)

        grdView.ReadOnly = False

        Dim chk As New DataGridViewCheckBoxColumn
        With chk
            .HeaderText = "Chọn"
            .DataPropertyName = "Chon"
            .Visible = True
            .ReadOnly = False
            .TrueValue = 1
            .FalseValue = 0
            .Width = 45
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
        End With

        Dim col0 As New DataGridViewTextBoxColumn
        With col0
            .HeaderText = "STT"
            .DataPropertyName = "STT"
            .Width = 50
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
        End With

        Dim col1 As New DataGridViewTextBoxColumn
        With col1
            .HeaderText = "Mã trường"
            .DataPropertyName = "FieldID"
            .Width = 150
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
        End With

        Dim col2 As New DataGridViewTextBoxColumn
        With col2
            .HeaderText = "Tên trường"
            .DataPropertyName = "FieldName"
            .Width = 200
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
        End With

        Dim cboFieldType As New DataGridViewComboBoxColumn
        With cboFieldType
            .Name = "FieldType"
            .DataPropertyName = "FieldType"
            .HeaderText = "Kiểu trường"
            .Width = 100
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .DefaultCellStyle.NullValue = ""
            .MaxDropDownItems = 5
            .FlatStyle = FlatStyle.Flat
            .DropDownWidth = 100
            .DataSource = KieuDuLieuTimKiem.DefaultView
            .ValueMember = "FieldType"
            .DisplayMember = "FieldType1"
        End With

        Dim col3 As New DataGridViewTextBoxColumn
        With col3
            .HeaderText = "Bảng danh mục"
            .DataPropertyName = "DTable"
            .Width = 150
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
        End With

        Dim col4 As New DataGridViewTextBoxColumn
        With col4
            .HeaderText = "ID trường DM"
            .DataPropertyName = "DFieldID"
            .Width = 150
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
        End With

        Dim col5 As New DataGridViewTextBoxColumn
        With col5
            .HeaderText = "Tên trường DM"
            .DataPropertyName = "DFieldName"
            .Width = 150
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
        End With

        grdView.Columns.Clear()
        With grdView.Columns
            .Add(chk)
            .Add(col0)
            .Add(col1)
            .Add(col2)
            .Add(cboFieldType)
            .Add(col3)
            .Add(col4)
            .Add(col5)
        End With
    End Sub

    ''' <summary>
    ''' Loads the group list, prepares both grids through mdlCommon, and fills the group combo with
    ''' FieldGroup as value and GroupName as text. cmdAddField later casts the combo's DataSource to
    ''' DataView and reads ViewName and TableName from it, so the group list must carry those
    ''' columns too.
    ''' </summary>
    Private Sub frmFieldManager_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Dim objReport As New Reports
            Dim dv As DataView = objReport.Load_ReportGroup_List().DefaultView
            mdlCommon.SetUpDataGridView(grdViewTruongHienThi)
            mdlCommon.SetUpDataGridView(grdViewTruongTimKiem)
            mdlCommon.FillCombo(cmbID_nhom_truong, dv, "FieldGroup", "GroupName")
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    ''' <summary>
    ''' Paints the whole form with a gradient from gBgColor1 to gBgColor2 at a 90-degree angle, so
    ''' the colour changes top to bottom. The brush is created per Paint and disposed right after
    ''' filling.
    ''' </summary>
    Private Sub frmFieldManager_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim lgBrush As Drawing.Brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(lgBrush, 0, 0, Me.Width, Me.Height)
        lgBrush.Dispose()
    End Sub


    ''' <summary>
    ''' Pressing Delete passes the whole form to HandleCombo_Delkey. A form's KeyDown sees keys
    ''' typed into child controls only when KeyPreview is on.
    ''' </summary>
    Private Sub frmFieldManager_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

    ''' <summary>
    ''' Central reload path, also called directly with Nothing arguments after Add and Delete. Only
    ''' the grid on the active tab is rebuilt and reloaded; the other grid keeps whatever it last
    ''' showed. SelectedValue is an Object and is converted implicitly to the Integer group
    ''' parameter.
    ''' </summary>
    Private Sub cmbID_nhom_truong_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_nhom_truong.SelectedIndexChanged
        Try
            If TabControl1.SelectedIndex = 0 Then
                FormatGridviewTruongHienThi(grdViewTruongHienThi)
                Load_TruongHienThi_List(cmbID_nhom_truong.SelectedValue)
            Else
                FormatGridviewTruongTimKiem(grdViewTruongTimKiem)
                Load_TruongTimKiem_List(cmbID_nhom_truong.SelectedValue)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Sets Chon on each row the view currently exposes. Rows hidden by the active RowFilter keep
    ''' their old value, so filtering first and then ticking selects only the matching fields.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            Dim dv As DataView = CType(grdViewTruongHienThi.DataSource, DataView)
            Dim iRows As Integer
            For iRows = 0 To dv.Count - 1
                dv.Item(iRows).Item("Chon") = chkAll.Checked
            Next
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same as chkAll_CheckedChanged, but for the search grid's view.
    ''' </summary>
    Private Sub chkAll1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll1.CheckedChanged
        Try
            Dim dv As DataView = CType(grdViewTruongTimKiem.DataSource, DataView)
            Dim iRows As Integer
            For iRows = 0 To dv.Count - 1
                dv.Item(iRows).Item("Chon") = chkAll1.Checked
            Next
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' In DataView expressions only % and * are wildcards, so 'ID_%' keeps rows whose FieldID
    ''' starts with the literal text ID_. For example, "ID_Khoa" stays and "Ten" is hidden. Setting
    ''' RowFilter here replaces any filter typed in txtTen_truong_tim_kiem, and typing there
    ''' replaces this one; the two are never combined.
    ''' </summary>
    Private Sub chkTruongDanhMuc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTruongDanhMuc.CheckedChanged
        Try
            Dim dv As DataView = CType(grdViewTruongTimKiem.DataSource, DataView)
            If chkTruongDanhMuc.Checked = True Then
                dv.RowFilter = "FieldID LIKE 'ID_%'"
            Else
                dv.RowFilter = ""
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the active tab's list row by row through its view, so only rows visible under the
    ''' current RowFilter are written. A row with an empty FieldName is deleted by its key, and any
    ''' other row is rebuilt as an entity and updated by that key. If one call throws, the rows
    ''' already processed stay written and the loop stops. The grid is not reloaded after saving.
    ''' </summary>
    Private Sub cmdSaveField_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveField.Click
        Try
            If TabControl1.SelectedIndex = 0 Then
                Dim objHienThiTruong As New HienThiTruong_BLL
                Dim dv As DataView = CType(grdViewTruongHienThi.DataSource, DataView)
                Dim clsHienThiTruong As HienThiTruong
                Dim iRows As Integer
                For iRows = 0 To dv.Count - 1
                    ' The display side keys both delete and update by FieldID, while the search
                    ' side below uses the ID column.
                    If dv(iRows).Item("FieldName").ToString = "" Then
                        objHienThiTruong.Delete_HienThiTruong(dv(iRows).Item("FieldID").ToString)
                    Else
                        clsHienThiTruong = New HienThiTruong
                        clsHienThiTruong.FieldID = dv(iRows).Item("FieldID").ToString
                        clsHienThiTruong.FieldGroup = dv(iRows).Item("FieldGroup").ToString
                        clsHienThiTruong.FieldName = dv(iRows).Item("FieldName").ToString
                        ' FieldSize, DTable, STT and Align are assigned as raw cell objects
                        ' through implicit conversion, unlike the other members, which go through
                        ' ToString.
                        clsHienThiTruong.FieldSize = dv(iRows).Item("FieldSize")
                        clsHienThiTruong.FieldType = dv(iRows).Item("FieldType").ToString
                        clsHienThiTruong.DTable = dv(iRows).Item("DTable")
                        clsHienThiTruong.STT = dv(iRows).Item("STT")
                        clsHienThiTruong.Align = dv(iRows).Item("Align")
                        objHienThiTruong.Update_HienThiTruong(clsHienThiTruong, dv(iRows).Item("FieldID").ToString)
                    End If
                Next
            Else
                ' Search-side save. Every member is taken through ToString, and WTable is carried
                ' over from the loaded row even though no grid column shows it.
                Dim objTimKiemTruong As New TimKiemTruong_BLL
                Dim dv As DataView = CType(grdViewTruongTimKiem.DataSource, DataView)
                Dim clsTimKiemTruong As TimKiemTruong
                Dim iRows As Integer
                For iRows = 0 To dv.Count - 1
                    If dv(iRows).Item("FieldName").ToString = "" Then
                        objTimKiemTruong.Delete_TimKiemTruong(dv(iRows).Item("ID").ToString)
                    Else
                        clsTimKiemTruong = New TimKiemTruong
                        clsTimKiemTruong.WTable = dv(iRows).Item("WTable").ToString
                        clsTimKiemTruong.FieldID = dv(iRows).Item("FieldID").ToString
                        clsTimKiemTruong.FieldGroup = dv(iRows).Item("FieldGroup").ToString
                        clsTimKiemTruong.FieldName = dv(iRows).Item("FieldName").ToString
                        clsTimKiemTruong.FieldType = dv(iRows).Item("FieldType").ToString
                        clsTimKiemTruong.DTable = dv(iRows).Item("DTable").ToString
                        clsTimKiemTruong.DFieldID = dv(iRows).Item("DFieldID").ToString
                        clsTimKiemTruong.DFieldName = dv(iRows).Item("DFieldName").ToString
                        clsTimKiemTruong.STT = dv(iRows).Item("STT").ToString
                        objTimKiemTruong.Update_TimKiemTruong(clsTimKiemTruong, dv(iRows).Item("ID").ToString)
                    End If
                Next
            End If
            Thongbao("Đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Adds fields for the selected group on the active tab. It passes the group's ViewName (and,
    ''' on the search side, TableName), the group value, and m_tong. m_tong is the number of rows
    ''' the active grid's view currently exposes, or 0 if the grid was never bound. Because it
    ''' counts through the view, an active RowFilter lowers it.
    ''' </summary>
    Private Sub cmdAddField_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddField.Click
        Try
            Dim objHienThiTruong As New HienThiTruong_BLL
            Dim objTimKiemTruong As New TimKiemTruong_BLL
            Dim Ma, Ten As String
            Ten = ""
            Ma = ""
            Dim dv As DataView = cmbID_nhom_truong.DataSource
            Dim m_tong As Integer = 0
            ' Indexes the combo's DataView by SelectedIndex, which relies on combo order matching
            ' view order. With nothing selected the index is -1, which throws and ends in the
            ' message box.
            Ten = dv.Item(cmbID_nhom_truong.SelectedIndex).Item("ViewName")
            Ma = dv.Item(cmbID_nhom_truong.SelectedIndex).Item("TableName")
            If TabControl1.SelectedIndex = 0 Then
                If Not grdViewTruongHienThi.DataSource Is Nothing Then
                    m_tong = CType(grdViewTruongHienThi.DataSource, DataView).Count
                End If
                objHienThiTruong.ThemTuDong_TimKiemTruong(Ten, cmbID_nhom_truong.SelectedValue, m_tong)
            Else
                If Not grdViewTruongTimKiem.DataSource Is Nothing Then
                    m_tong = CType(grdViewTruongTimKiem.DataSource, DataView).Count
                End If
                objTimKiemTruong.ThemTuDong_TruongTimKiem(Ma, Ten, cmbID_nhom_truong.SelectedValue, m_tong)
            End If
            ' Reloads the active grid so any fields just added appear.
            cmbID_nhom_truong_SelectedIndexChanged(Nothing, Nothing)
            Thongbao("Đã thêm trường mới thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' After a Yes confirmation, deletes each row in the active view whose Chon is true, using
    ''' FieldID on the display side and ID on the search side. Rows hidden by a filter are not
    ''' deleted even if ticked. The grid is then reloaded.
    ''' </summary>
    Private Sub cmdDeleteField_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteField.Click
        Try
            If TabControl1.SelectedIndex = 0 Then
                If Thongbao("Chắc chắn bạn muốn xóa các trường đã chọn không?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                    Dim objHienThiTruong As New HienThiTruong_BLL
                    Dim dv As DataView = CType(grdViewTruongHienThi.DataSource, DataView)
                    Dim iRows As Integer
                    For iRows = 0 To dv.Count - 1
                        ' Chon can hold 1/0 from the grid checkbox or True/False from the
                        ' check-all box. CType to Boolean turns any nonzero number into True, so
                        ' both forms select the row.
                        If CType(dv(iRows).Item("Chon"), Boolean) = True Then
                            objHienThiTruong.Delete_HienThiTruong(dv(iRows).Item("FieldID").ToString)
                        End If
                    Next
                    cmbID_nhom_truong_SelectedIndexChanged(Nothing, Nothing)
                    Thongbao("Đã xóa trường thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                If Thongbao("Chắc chắn bạn muốn xóa các trường đã chọn không?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                    Dim objTimKiemTruong As New TimKiemTruong_BLL
                    Dim dv As DataView = CType(grdViewTruongTimKiem.DataSource, DataView)
                    Dim iRows As Integer
                    For iRows = 0 To dv.Count - 1
                        ' Same Chon test as the display branch; only the key column differs.
                        If CType(dv(iRows).Item("Chon"), Boolean) = True Then
                            objTimKiemTruong.Delete_TimKiemTruong(dv(iRows).Item("ID").ToString)
                        End If
                    Next
                    cmbID_nhom_truong_SelectedIndexChanged(Nothing, Nothing)
                    Thongbao("Đã xóa trường thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Filters the display grid on a substring of either FieldID or FieldName. Single quotes are
    ''' doubled so the text stays inside the literal; typing ma gives "FieldID Like'%ma%' Or
    ''' FieldName Like '%ma%'". Clearing the box sets an empty filter, which shows all rows again.
    ''' </summary>
    Private Sub txtTen_truong_hien_thi_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTen_truong_hien_thi.TextChanged
        Try
            Dim dv As DataView = DirectCast(grdViewTruongHienThi.DataSource, DataView)
            Dim sRowFilter As String = ""
            If txtTen_truong_hien_thi.Text <> "" Then
                sRowFilter = "FieldID Like'%" + txtTen_truong_hien_thi.Text.Replace("'", "''") + "%' Or FieldName Like '%" + txtTen_truong_hien_thi.Text.Replace("'", "''") + "%'"
            End If
            dv.RowFilter = sRowFilter
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same filter for the search grid. Assigning RowFilter here overrides the category filter set
    ''' by chkTruongDanhMuc, even while that box stays ticked.
    ''' </summary>
    Private Sub txtTen_truong_tim_kiem_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTen_truong_tim_kiem.TextChanged
        Try
            Dim dv As DataView = DirectCast(grdViewTruongTimKiem.DataSource, DataView)
            Dim sRowFilter As String = ""
            If txtTen_truong_tim_kiem.Text <> "" Then
                sRowFilter = "FieldID Like'%" + txtTen_truong_tim_kiem.Text.Replace("'", "''") + "%' Or FieldName Like '%" + txtTen_truong_tim_kiem.Text.Replace("'", "''") + "%'"
            End If
            dv.RowFilter = sRowFilter
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
