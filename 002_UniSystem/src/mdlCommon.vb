Imports GarviLin.Entity.Entity
Imports GarviLin.BLL.Business
Imports GarviLin.Client

''' <summary>
''' Shared helpers and global state for the forms of the UniSystem module. They style data grids and
''' let check-box columns that hold 0/1 values show and toggle as ticks, fill combo boxes from
''' tables, views or generated number and year lists, disable buttons from the user's rights, write
''' event log records, and handle keys and name splitting. AutoLogin sets gobjUser, and callers set
''' gFunctionID; SetQuyenTruyCap and SaveLog read both, so both must be set before those calls.
''' gDon_vi_su_dung refreshes gTen_truong each time it is called, including from inside Add_LanThi.
''' </summary>
Module mdlCommon
    ''' <summary>
    ''' Sent to Users_BLL by AutoLogin and saved as ID_phan_he in every SaveLog record.
    ''' </summary>
    Public Const gID_ph As Byte = 9
    Public Const gTen_ph As String = "UniSystem"

    ''' <summary>
    ''' Written only as a side effect of gDon_vi_su_dung, so it stays empty until that function has
    ''' run once.
    ''' </summary>
    Public gTen_truong As String = ""
    ''' <summary>
    ''' Key that SetQuyenTruyCap looks up in the user's rights and that SaveLog stores as text, so
    ''' it should be set for the current screen before either call.
    ''' </summary>
    Public gFunctionID As Integer = 0

    ''' <summary>
    ''' A blank Users until AutoLogin replaces it with the first matching user.
    ''' </summary>
    Public gobjUser As New Users
    ''' <summary>
    ''' Alpha 100 of 255 makes both colours partly transparent.
    ''' </summary>
    Public gBgColor1 As Color = Color.FromArgb(100, 0, 102, 204)
    Public gBgColor2 As Color = Color.FromArgb(100, 153, 204, 255)
    Public clsClient As New EvreNiaClient
    Public gLanguage As String = ""
    ''' <summary>
    ''' Passed as the third argument of the Users_BLL constructor in AutoLogin.
    ''' </summary>
    Public gLang_tran As Boolean = False
    Public gautologin As String = ""
    ''' <summary>
    ''' Columns are not generated, so the caller must define the grid's columns. FindForm returns
    ''' Nothing for a grid that is not yet on a form, so call this after the grid is placed. The
    ''' toolbar loop checks only ToolStrips that are direct children of the form, and each call adds
    ''' one more anonymous click handler to every such toolbar.
    ''' </summary>
    Public Sub SetUpDataGridView(ByVal myDataGridView As System.Windows.Forms.DataGridView)
        With myDataGridView
            .AutoGenerateColumns = False
            .ColumnHeadersDefaultCellStyle.BackColor = Color.PowderBlue
            .RowHeadersDefaultCellStyle.BackColor = Color.PowderBlue
            .ColumnHeadersDefaultCellStyle.ForeColor = color.Brown
            .ColumnHeadersDefaultCellStyle.Font = New Font("Times New Roman", 10, FontStyle.Regular)
            .EditMode = DataGridViewEditMode.EditOnEnter
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = DataGridViewCellBorderStyle.Single
            .Font = New Font("Times New Roman", 10, FontStyle.Regular)
            .GridColor = color.SandyBrown
            .SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
            .MultiSelect = False
        End With
        ' Mono: a toolbar click commits neither the current cell's edit nor the row its list manager keeps in edit; commit both first.
        For Each bar As ToolStrip In myDataGridView.FindForm().Controls.OfType(Of ToolStrip)()
            AddHandler bar.ItemClicked, Sub() EndGridEdit(myDataGridView)
        Next
        ' Mono draws and toggles a tick box from its value only when that is a Boolean: a 0/1 tick (0 AS Chon) is given
        ' to it as the Boolean it stands for while it is edited and painted. Joined once per grid.
        RemoveHandler myDataGridView.CellBeginEdit, AddressOf TickBeginEdit
        AddHandler myDataGridView.CellBeginEdit, AddressOf TickBeginEdit
        RemoveHandler myDataGridView.CellEndEdit, AddressOf TickEndEdit
        AddHandler myDataGridView.CellEndEdit, AddressOf TickEndEdit
        RemoveHandler myDataGridView.CellPainting, AddressOf TickPainting
        AddHandler myDataGridView.CellPainting, AddressOf TickPainting
    End Sub
    ''' <summary>Commits the grid's current cell edit and the row its list manager keeps in edit.</summary>
    Public Sub EndGridEdit(ByVal grd As DataGridView)
        ' The cell edit is committed first so that its value is already in the row when the row
        ' edit is ended below.
        grd.EndEdit()
        ' The manager is looked up with the same DataSource and DataMember pair the grid binds to.
        ' An unbound grid has no manager to commit.
        If grd.DataSource IsNot Nothing Then grd.BindingContext(grd.DataSource, grd.DataMember).EndCurrentEdit()
    End Sub
    ''' <summary>
    ''' Returns the cell only when its stored value is a non-Boolean that needs converting. It
    ''' returns Nothing for header or out-of-range indexes, non-check-box cells, three-state cells,
    ''' Nothing, real Booleans, and cells already marked as converted. As a side effect it gives the
    ''' cell its Boolean editing value and sets the mark.
    ''' </summary>
    Private Function TickCell(ByVal grd As DataGridView, ByVal col As Integer, ByVal row As Integer) As DataGridViewCheckBoxCell
        If col < 0 OrElse row < 0 OrElse row >= grd.RowCount Then Return Nothing
        Dim c As DataGridViewCheckBoxCell = TryCast(grd.Rows(row).Cells(col), DataGridViewCheckBoxCell)
        ' The EditingCellValueChanged flag works as a guard. Once it is set, later calls return
        ' Nothing until TickEndEdit or TickPainting clears it, so a conversion is never done twice
        ' in a row.
        If c Is Nothing OrElse c.ThreeState OrElse c.Value Is Nothing OrElse TypeOf c.Value Is Boolean OrElse c.EditingCellValueChanged Then Return Nothing
        ' Worked values: 1 or "True" gives True; 0, "0", DBNull or a non-numeric string such as
        ' "x" (Val gives 0) gives False; -1 gives True.
        c.EditingCellFormattedValue = Not IsDBNull(c.Value) AndAlso (c.Value.ToString = "True" OrElse Val(c.Value.ToString) <> 0)
        c.EditingCellValueChanged = True
        Return c
    End Function
    Private Sub TickBeginEdit(ByVal s As Object, ByVal e As DataGridViewCellCancelEventArgs)
        ' The returned cell is not needed here. The call only makes sure that editing starts from
        ' the converted Boolean.
        TickCell(s, e.ColumnIndex, e.RowIndex)
    End Sub
    Private Sub TickEndEdit(ByVal s As Object, ByVal e As DataGridViewCellEventArgs)
        ' Uses the same bounds checks as TickCell, so header cells and rows past RowCount are
        ' ignored.
        If e.ColumnIndex < 0 OrElse e.RowIndex < 0 OrElse e.RowIndex >= CType(s, DataGridView).RowCount Then Exit Sub
        Dim c As DataGridViewCheckBoxCell = TryCast(CType(s, DataGridView).Rows(e.RowIndex).Cells(e.ColumnIndex), DataGridViewCheckBoxCell)
        ' Clears the mark on any check-box cell, so the next paint or edit converts again from the
        ' stored value.
        If c IsNot Nothing Then c.EditingCellValueChanged = False
    End Sub
    ''' <summary>
    ''' Draws a converted cell that is not being edited with its Boolean, then clears the mark so
    ''' that the next paint reads the stored value again. A cell in edit mode keeps its mark and is
    ''' painted by the default painting; TickEndEdit clears the mark later.
    ''' </summary>
    Private Sub TickPainting(ByVal s As Object, ByVal e As DataGridViewCellPaintingEventArgs)
        Dim c As DataGridViewCheckBoxCell = TickCell(s, e.ColumnIndex, e.RowIndex)
        If c Is Nothing OrElse c.IsInEditMode Then Exit Sub
        e.Paint(e.ClipBounds, e.PaintParts)
        c.EditingCellValueChanged = False
        ' Handled stops the grid's own painting, which would otherwise draw over the tick just
        ' painted.
        e.Handled = True
    End Sub
    ''' <summary>
    ''' Loads the table sorted by the display field through DanhMuc_BLL and binds it with the
    ''' DataTable overload that takes explicit members. Load errors from that overload are shown in
    ''' a message, not thrown. The combo ends up with no selection and suggests items from its own
    ''' list as the user types.
    ''' </summary>
    Public Sub Danh_muc(ByVal [combobox] As ComboBox, ByVal TableName As String, ByVal FieldID As String, ByVal FiledName As String)
        Dim DanhMucbll As New DanhMuc_BLL
        Dim dt As DataTable
        dt = DanhMucbll.DanhMuc_Load_Sort(TableName, FiledName)
        FillCombo([combobox], dt, FieldID, FiledName)
        [combobox].SelectedIndex = -1
        [combobox].AutoCompleteMode = AutoCompleteMode.Suggest
        [combobox].AutoCompleteSource = AutoCompleteSource.ListItems
    End Sub

    ''' <summary>
    ''' Column 0 becomes the value and column 1 the display text. Any further columns are ignored,
    ''' and a single column serves as both. Errors, such as a Nothing table or one with no columns,
    ''' are shown through Thongbao and not passed to the caller.
    ''' </summary>
    Public Sub FillCombo(ByRef ComboboxName As ComboBox, ByVal dt As DataTable)

        Try

            ' WinForms will not let Items be cleared while DataSource is set, so the binding is
            ' removed first.
            ComboboxName.DataSource = Nothing
            ComboboxName.Items.Clear()
            If dt.Columns.Count > 1 Then
                ComboboxName.ValueMember = dt.Columns(0).ColumnName.ToString
                ComboboxName.DisplayMember = dt.Columns(1).ColumnName.ToString
            Else
                ComboboxName.ValueMember = dt.Columns(0).ColumnName.ToString
                ComboboxName.DisplayMember = dt.Columns(0).ColumnName.ToString
            End If
            ComboboxName.DataSource = dt
            ' Binding selects the first row by default. Setting -1 leaves the combo empty until
            ' the user chooses.
            ComboboxName.SelectedIndex = -1
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same binding steps with members named by the caller. Unlike the DataTable variants, a
    ''' failure is rethrown to the caller.
    ''' </summary>
    Public Sub FillCombo(ByVal ComboboxName As ComboBox, ByVal dv As DataView, ByVal ValueMemberField As String, ByVal DisplayMemberField As String)
        Try
            ComboboxName.DataSource = Nothing
            ComboboxName.Items.Clear()
            ComboboxName.ValueMember = ValueMemberField
            ComboboxName.DisplayMember = DisplayMemberField
            ComboboxName.DataSource = dv
            ComboboxName.SelectedIndex = -1
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Picks members from the view's underlying table by the same column rule as the DataTable
    ''' overload. Rows are listed as the view filters and sorts them. Failures are rethrown.
    ''' </summary>
    Public Sub FillCombo(ByVal ComboboxName As ComboBox, ByVal dv As DataView)
        Try
            ComboboxName.DataSource = Nothing
            ComboboxName.Items.Clear()
            If dv.Table.Columns.Count > 1 Then
                ComboboxName.ValueMember = dv.Table.Columns(0).ColumnName.ToString
                ComboboxName.DisplayMember = dv.Table.Columns(1).ColumnName.ToString
            Else
                ComboboxName.ValueMember = dv.Table.Columns(0).ColumnName.ToString
                ComboboxName.DisplayMember = dv.Table.Columns(0).ColumnName.ToString
            End If
            ComboboxName.DataSource = dv
            ComboboxName.SelectedIndex = -1
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Explicit-member version for a table. A failure such as an unknown member name is shown in a
    ''' message, not thrown.
    ''' </summary>
    Public Sub FillCombo(ByVal ComboboxName As ComboBox, ByVal dt As DataTable, ByVal ValueMemberField As String, ByVal DisplayMemberField As String)
        Try
            ComboboxName.DataSource = Nothing
            ComboboxName.Items.Clear()
            ComboboxName.ValueMember = ValueMemberField
            ComboboxName.DisplayMember = DisplayMemberField
            ComboboxName.DataSource = dt
            ComboboxName.SelectedIndex = -1
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    'đưa data vào combobox học kỳ 
    Public Sub Add_Hocky(ByVal ComboBoxName As ComboBox)
        ' Lists values 1 and 2 shown as "01" and "02". Months 9 to 12 and month 1 preselect 1, and
        ' months 2 to 8 preselect 2; for example, March selects 2.
        Dim arrList As New ArrayList
        Try
            ComboBoxName.DataSource = Nothing
            ComboBoxName.Items.Clear()
            For i = 1 To 2
                arrList.Add(New cboData(i, "0" & CStr(i)))
            Next
            With ComboBoxName
                .DataSource = arrList
                ' These strings are the property names of cboData, so they must match that
                ' structure.
                .DisplayMember = "GetText"
                .ValueMember = "GetValue"
                If Today.Month >= 9 Or Today.Month <= 1 Then
                    .SelectedValue = 1
                Else
                    .SelectedValue = 2
                End If
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Lists values 1 to 5 shown as "01" to "05" and always preselects 1.
    ''' </summary>
    Public Sub Add_Lanhoc(ByVal ComboBoxName As ComboBox)
        Dim arrList As New ArrayList
        Try
            ComboBoxName.DataSource = Nothing
            ComboBoxName.Items.Clear()
            For i = 1 To 5
                arrList.Add(New cboData(i, "0" & CStr(i)))
            Next
            With ComboBoxName
                .DataSource = arrList
                .DisplayMember = "GetText"
                .ValueMember = "GetValue"
                .SelectedValue = 1
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Lists So_diem_thi + 1 entries with the first one selected. For example, 2 gives "01", "02"
    ''' and "03". A count below 0 gives an empty list, so nothing matches the selected value 1.
    ''' </summary>
    Public Sub Add_LanThi(ByVal ComboBoxName As ComboBox, ByVal So_diem_thi As Integer)
        Dim arrList As New ArrayList
        ' This check runs outside the Try, reads the system parameters on every call and
        ' overwrites gTen_truong. When the unit code matches, the list is always fixed at two
        ' entries, whatever the argument.
        If gDon_vi_su_dung() = "HVYDHCTVN" Then
            So_diem_thi = 1
        End If
        Try
            ComboBoxName.DataSource = Nothing
            ComboBoxName.Items.Clear()
            For i = 1 To So_diem_thi + 1
                arrList.Add(New cboData(i, "0" & CStr(i)))
            Next
            With ComboBoxName
                .DataSource = arrList
                .DisplayMember = "GetText"
                .ValueMember = "GetValue"
                .SelectedValue = 1
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Turns a pair of year labels and a term number into a running index counted from the
    ''' Nien_khoa start: index = (first four characters of Nam_hoc − first four of Nien_khoa) × 2 +
    ''' Hoc_ky. For example, a Nam_hoc two years after the Nien_khoa start, with Hoc_ky 2, gives 2 ×
    ''' 2 + 2 = 6. An empty string gives -1, and a non-numeric prefix makes CInt throw, which is
    ''' rethrown.
    ''' </summary>
    Public Function Ky2to10(ByVal Hoc_ky As Byte, ByVal Nam_hoc As String, ByVal Nien_khoa As String) As Integer
        Dim idx As Integer = 1
        Try
            If Nien_khoa <> "" And Nam_hoc <> "" Then
                idx = (CInt(Left(Nam_hoc, 4)) - CInt(Left(Nien_khoa, 4))) * 2 + Hoc_ky
                Return idx
            Else
                Return -1
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    '---------------------danh combobox nam hoc ----------------------------
    Public Sub Add_Namhoc(ByVal ComboBoxName As ComboBox)
        Dim i As Integer
        Dim nam As Integer = Today.Year
        Dim arrList As New ArrayList
        Try
            ' Items are cleared only when a binding exists, because that is when Clear must follow
            ' removing the DataSource.
            If Not ComboBoxName.DataSource Is Nothing Then
                ComboBoxName.DataSource = Nothing
                ComboBoxName.Items.Clear()
            End If
            For i = nam - 5 To nam + 5
                arrList.Add(New cboData(i, CStr(i) & "-" & CStr(i + 1)))
            Next
            With ComboBoxName
                .DataSource = arrList
                .DisplayMember = "GetText"
                .ValueMember = "GetValue"
                If Today.Month >= 9 Then
                    .SelectedValue = nam
                Else
                    .SelectedValue = nam - 1
                End If
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Builds sixteen plain-year entries, from ten years back to five ahead, and always preselects
    ''' the current year.
    ''' </summary>
    Public Sub Add_Nam(ByVal ComboBoxName As ComboBox)
        Dim i As Integer
        Dim nam As Integer = Today.Year
        Dim arrList As New ArrayList
        Try
            ComboBoxName.DataSource = Nothing
            ComboBoxName.Items.Clear()
            For i = nam - 10 To nam + 5
                arrList.Add(New cboData(i, i.ToString()))
            Next
            With ComboBoxName
                .DataSource = arrList
                .DisplayMember = "GetText"
                .ValueMember = "GetValue"
                .SelectedValue = nam
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Builds twenty-one plain-year entries, ten either side of the current year, and preselects by
    ''' the same September rule as Add_Namhoc.
    ''' </summary>
    Public Sub Add_Nam_NienKhoa(ByVal ComboBoxName As ComboBox)
        Dim i As Integer
        Dim nam As Integer = Today.Year
        Dim arrList As New ArrayList
        Try
            ComboBoxName.DataSource = Nothing
            ComboBoxName.Items.Clear()
            For i = nam - 10 To nam + 10
                arrList.Add(New cboData(i, i.ToString()))
            Next
            With ComboBoxName
                .DataSource = arrList
                .DisplayMember = "GetText"
                .ValueMember = "GetValue"
                If Today.Month >= 9 Then
                    .SelectedValue = nam
                Else
                    .SelectedValue = nam - 1
                End If
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    'Don vi su dung
    Public Function gDon_vi_su_dung() As String
        Dim clsTS_HT As New ThamSoHeThong_BLL
        gTen_truong = clsTS_HT.Doc_tham_so("Ten_truong ").ToString
        Return clsTS_HT.Doc_tham_so("Don_vi_su_dung").ToString
    End Function

    ''' <summary>
    ''' Returns True only when the database connects and Users_BLL finds at least one user for this
    ''' name, module ID and language flag; the first user found becomes gobjUser. If the connection
    ''' fails, the function reaches its end without a Return and yields False, the Boolean default.
    ''' </summary>
    Public Function AutoLogin(ByVal UserName As String) As Boolean
        Dim conn As New Connect_data
        If conn.ConnectDatabase() Then
            Dim bLogin As Boolean = False
            Dim clsUsers As New Users_BLL
            clsUsers = New Users_BLL(gID_ph, UserName, gLang_tran)
            If clsUsers.Count > 0 Then
                gobjUser = clsUsers.Users(0)
                Return True
            Else
                Return False
            End If
        End If
    End Function
    ''' <summary>
    ''' Buttons are late-bound Objects, so anything with an Enabled property works, and Nothing
    ''' arguments are skipped. A missing rights entry for gFunctionID changes nothing. Each right
    ''' that equals 0 disables its own button and also Save, so Save stays enabled only if add, edit
    ''' and delete are all non-zero. Nothing here re-enables a button.
    ''' </summary>
    Public Sub SetQuyenTruyCap(Optional ByVal cmdSave As Object = Nothing, Optional ByVal cmdAdd As Object = Nothing, Optional ByVal cmdEdit As Object = Nothing, Optional ByVal cmdDelete As Object = Nothing)
        Dim i As Integer
        i = gobjUser.Quyen.Tim_idx(gFunctionID)
        If i < 0 Then
            Return
        Else
            If gobjUser.Quyen.Quyen(i).Them = 0 Then
                If Not cmdAdd Is Nothing Then
                    cmdAdd.Enabled = False
                End If
                If Not cmdSave Is Nothing Then
                    cmdSave.Enabled = False
                End If
            End If
            If gobjUser.Quyen.Quyen(i).Sua = 0 Then
                If Not cmdEdit Is Nothing Then
                    cmdEdit.Enabled = False
                End If
                If Not cmdSave Is Nothing Then
                    cmdSave.Enabled = False
                End If
            End If
            If gobjUser.Quyen.Quyen(i).Xoa = 0 Then
                If Not cmdDelete Is Nothing Then
                    cmdDelete.Enabled = False
                End If
                If Not cmdSave Is Nothing Then
                    cmdSave.Enabled = False
                End If
            End If

        End If
    End Sub
    ''' <summary>
    ''' Builds one log record from the module ID, event, current user name, local time, first
    ''' resolved host address, text and gFunctionID, then inserts it through the business layer. A
    ''' failure to resolve the host propagates to the caller before anything is saved.
    ''' </summary>
    Public Sub SaveLog(ByVal Su_kien As LoaiSuKien, ByVal Noi_dung As String)
        Dim objSuKienNguoiDung As New SuKienNguoiDung
        Dim clsSuKienNguoiDung_BLL As New SuKienNguoiDung_BLL
        Dim strIPAddress As String
        Dim ipaddress As System.Net.IPHostEntry
        ipaddress = System.Net.Dns.GetHostByName(System.Net.Dns.GetHostName())
        strIPAddress = ipaddress.AddressList.GetValue(0).ToString()
        objSuKienNguoiDung.ID_phan_he = gID_ph
        objSuKienNguoiDung.Su_kien = Su_kien
        objSuKienNguoiDung.UserName = gobjUser.UserName
        objSuKienNguoiDung.Thoi_diem = Now
        objSuKienNguoiDung.May_tram = strIPAddress
        objSuKienNguoiDung.Noi_dung = Noi_dung
        objSuKienNguoiDung.Chuc_nang = CStr(gFunctionID)
        clsSuKienNguoiDung_BLL.Insert_SuKienNguoiDung(objSuKienNguoiDung)
    End Sub
    ''' <summary>
    ''' Sets the icon position and turns off blinking before setting the message. Passing an empty
    ''' message clears the icon for that control.
    ''' </summary>
    Public Sub SetErrPro(ByVal Obj As Object, ByVal ErrPro As ErrorProvider, Optional ByVal strMessage As String = "", Optional ByVal Align As ErrorIconAlignment = ErrorIconAlignment.MiddleLeft)
        ErrPro.SetIconAlignment(Obj, Align)
        ErrPro.BlinkStyle = ErrorBlinkStyle.NeverBlink
        ErrPro.SetError(Obj, strMessage)
    End Sub
    ''' <summary>
    ''' Simulates Tab on the focused single-line text box, combo box, check box, radio button or
    ''' date picker, which moves focus to the next control. It searches panels, group boxes and only
    ''' the selected page of a tab control; other containers are not searched. Errors, such as a tab
    ''' control with no selected page, are shown in a message.
    ''' </summary>
    Public Sub HandleNextTAB(ByVal Obj As Object)
        Try
            Dim ctrThis As Object
            For Each ctrThis In Obj.Controls
                If TypeOf ctrThis Is TextBox Then
                    If ctrThis.Focused Then
                        If Not ctrThis.Multiline Then
                            SendKeys.Send("{TAB}")
                        End If
                    End If
                ElseIf TypeOf ctrThis Is ComboBox Then
                    If ctrThis.Focused Then
                        SendKeys.Send("{TAB}")
                    End If
                ElseIf TypeOf ctrThis Is CheckBox Then
                    If ctrThis.Focused Then
                        SendKeys.Send("{TAB}")
                    End If
                ElseIf TypeOf ctrThis Is RadioButton Then
                    If ctrThis.Focused Then
                        SendKeys.Send("{TAB}")
                    End If
                ElseIf TypeOf ctrThis Is DateTimePicker Then
                    If ctrThis.Focused Then
                        SendKeys.Send("{TAB}")
                    End If
                ElseIf (TypeOf ctrThis Is Panel) Then
                    HandleNextTAB(ctrThis)
                ElseIf (TypeOf ctrThis Is TabControl) Then
                    HandleNextTAB(ctrThis.TabPages(ctrThis.SelectedIndex))
                ElseIf (TypeOf ctrThis Is GroupBox) Then
                    HandleNextTAB(ctrThis)
                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same recursive search as HandleNextTAB. Only a focused combo box in DropDownList
    ''' style is cleared; combo boxes where the user can type are left alone.
    ''' </summary>
    Public Sub HandleCombo_Delkey(ByVal Obj As Object)
        Try
            Dim ctrThis As Object
            For Each ctrThis In Obj.Controls
                If TypeOf ctrThis Is ComboBox Then
                    If ctrThis.Focused Then
                        If ctrThis.DropDownStyle = ComboBoxStyle.DropDownList Then
                            ctrThis.SelectedIndex = -1
                            ctrThis.SelectedIndex = -1
                        End If
                    End If
                ElseIf (TypeOf ctrThis Is Panel) Then
                    HandleCombo_Delkey(ctrThis)
                ElseIf (TypeOf ctrThis Is TabControl) Then
                    HandleCombo_Delkey(ctrThis.TabPages(ctrThis.SelectedIndex))
                ElseIf (TypeOf ctrThis Is GroupBox) Then
                    HandleCombo_Delkey(ctrThis)
                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when the key should be rejected, which the caller would put into e.Handled.
    ''' Backspace and digits always pass. Str lists extra allowed characters. For example, with Str
    ''' "." the keys "5" and "." give False and "a" gives True; with Str empty only digits pass.
    ''' </summary>
    Public Function HandleNumberKey(ByVal eKeyChar As Char, Optional ByVal Str As String = "") As Boolean
        Try
            HandleNumberKey = False
            If Asc(eKeyChar) = Keys.Back Then
                HandleNumberKey = False
                Exit Function
            End If
            If Str = "" Then
                If Asc(eKeyChar) < Asc("0") Or Asc(eKeyChar) > Asc("9") Then
                    HandleNumberKey = True
                End If
            Else
                If InStr(Str, eKeyChar) > 0 Then
                    HandleNumberKey = False
                    Exit Function
                Else
                    If Asc(eKeyChar) < Asc("0") Or Asc(eKeyChar) > Asc("9") Then
                        HandleNumberKey = True
                    End If
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
    ''' <summary>
    ''' Only direct children of the group box are cleared, matched by exact type name. Controls
    ''' inside nested containers and subclasses with other type names are left as they are.
    ''' Unchecking a date picker has a visible effect only when it shows its check box.
    ''' </summary>
    Public Sub Clear_value_control(ByVal GroupBox1 As GroupBox)
        For i As Integer = 0 To GroupBox1.Controls.Count - 1
            If GroupBox1.Controls(i).GetType.Name.ToString = "TextBox" Then
                CType(GroupBox1.Controls(i), TextBox).Text = ""
            End If
            If GroupBox1.Controls(i).GetType.Name.ToString = "CheckBox" Then
                CType(GroupBox1.Controls(i), CheckBox).Checked = False
            End If
            If GroupBox1.Controls(i).GetType.Name.ToString = "ComboBox" Then
                ' Twice, as HandleCombo_Delkey does: Mono's bound combo cleared from an item other than its first shows its first.
                CType(GroupBox1.Controls(i), ComboBox).SelectedIndex = -1
                CType(GroupBox1.Controls(i), ComboBox).SelectedIndex = -1
            End If
            If GroupBox1.Controls(i).GetType.Name.ToString = "RadioButton" Then
                CType(GroupBox1.Controls(i), RadioButton).Checked = False
            End If
            If GroupBox1.Controls(i).GetType.Name.ToString = "DateTimePicker" Then
                CType(GroupBox1.Controls(i), DateTimePicker).Checked = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Scans back from the end of the trimmed text to the last space and returns everything up to
    ''' and including that space. For example, "Aa Bb Cc" stops at n = 6 and gives "Aa Bb ". Text
    ''' with no space, or empty text, gives "".
    ''' </summary>
    Public Function Ho_dem(ByVal Ho_ten As String) As String
        Dim temp As String
        Dim n As Integer
        Dim sLeft As String
        Dim sChar As String

        temp = Trim(Ho_ten)
        n = Len(temp)
        sLeft = Left(temp, n)
        sChar = Right(sLeft, 1)
        While sChar <> " "
            If n > 0 Then
                n = n - 1
                sLeft = Left(temp, n)
                sChar = Right(sLeft, 1)
            Else
                Exit While
            End If
        End While
        If n > 0 Then
            Return Left(temp, n)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Uses the same backward scan as Ho_dem but returns what follows the last space. For example,
    ''' "Aa Bb Cc" gives "Cc", and text with no space is returned whole, so Ho_dem followed by Ten
    ''' always rebuilds the trimmed input.
    ''' </summary>
    Public Function Ten(ByVal Ho_ten As String) As String
        Dim temp As String
        Dim n As Integer
        Dim sLeft As String
        Dim sChar As String

        temp = Trim(Ho_ten)
        n = Len(temp)
        sLeft = Left(temp, n)
        sChar = Right(sLeft, 1)
        While sChar <> " "
            If n > 0 Then
                n = n - 1
                sLeft = Left(temp, n)
                sChar = Right(sLeft, 1)
            Else
                Exit While
            End If
        End While
        If n > 0 Then
            Return Right(temp, Len(temp) - n)
        Else
            Return temp
        End If
    End Function

    ''' <summary>
    ''' lastValues holds Nothing until the first row is kept, so the first row always counts as
    ''' different. Equals treats two DBNull values as equal, so rows with empty fields also merge.
    ''' </summary>
    Private Function fieldValuesAreEqual(ByVal lastValues() As Object, ByVal currentRow As DataRow, ByVal fieldNames() As String) As Boolean
        Dim areEqual As Boolean = True

        For i As Integer = 0 To fieldNames.Length - 1
            If lastValues(i) Is Nothing OrElse Not lastValues(i).Equals(currentRow(fieldNames(i))) Then
                areEqual = False
                Exit For
            End If
        Next

        Return areEqual
    End Function

    ''' <summary>
    ''' Copies only the listed fields into a row of the result table. The caller adds it to that
    ''' table.
    ''' </summary>
    Private Function createRowClone(ByVal sourceRow As DataRow, ByVal newRow As DataRow, ByVal fieldNames() As String) As DataRow
        For Each field As String In fieldNames
            newRow(field) = sourceRow(field)
        Next

        Return newRow
    End Function

    ''' <summary>
    ''' Fills the caller's array in place, so SelectDistinct sees the new values through the same
    ''' reference.
    ''' </summary>
    Private Sub setLastValues(ByVal lastValues() As Object, ByVal sourceRow As DataRow, ByVal fieldNames() As String)
        For i As Integer = 0 To fieldNames.Length - 1
            lastValues(i) = sourceRow(fieldNames(i))
        Next
    End Sub
    ''' <summary>
    ''' Sorts the source by all the named fields so that equal rows are adjacent, then keeps a row
    ''' only when it differs from the last kept one. For example, (A,1),(B,2),(A,1) sorts to
    ''' (A,1),(A,1),(B,2) and gives (A,1),(B,2). The result has only the named columns, with their
    ''' source types. An empty field list throws, and an unknown field name fails when its type is
    ''' read.
    ''' </summary>
    Public Function SelectDistinct(ByVal SourceTable As DataTable, ByVal ParamArray FieldNames() As String) As DataTable
        If FieldNames Is Nothing OrElse FieldNames.Length = 0 Then Throw New ArgumentNullException("FieldNames")

        Dim lastValues() As Object
        Dim newTable As DataTable

        ' One slot per field, all Nothing at first, which is how the first row is recognised as
        ' new.
        ReDim lastValues(FieldNames.Length - 1)
        newTable = New DataTable

        For Each fieldName As String In FieldNames
            newTable.Columns.Add(fieldName, SourceTable.Columns(fieldName).DataType)
        Next

        For Each row As DataRow In SourceTable.Select("", String.Join(", ", FieldNames))
            If Not fieldValuesAreEqual(lastValues, row, FieldNames) Then
                newTable.Rows.Add(createRowClone(row, newTable.NewRow, FieldNames))
                setLastValues(lastValues, row, FieldNames)
            End If
        Next

        Return newTable
    End Function
    ''' <summary>
    ''' Item type for the generated combo lists. DisplayMember and ValueMember refer to GetText and
    ''' GetValue by name, so renaming either property breaks the binding in the Add_ methods.
    ''' </summary>
    Public Structure cboData
        Private Value_member As Object
        Private Display_member As Object
        Public Sub New(ByVal vValue As Object, ByVal vText As Object)
            Me.Value_member = vValue
            Me.Display_member = vText
        End Sub
        Public ReadOnly Property GetValue() As Object
            Get
                Return Value_member
            End Get
        End Property
        Public ReadOnly Property GetText() As Object
            Get
                Return Display_member
            End Get
        End Property
    End Structure
End Module
