Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Imports GarviLin.Client
Imports GarviLin.Machine

Module mdlCommon
    Public Const gID_ph As Byte = 4
    Public gTruong_he_thong As Boolean = True
    Public gobjUser As New Users() 'thong tin nguoi dung truy cap trong phien hoat dong
    Public gFunctionID As Integer = 0
    Public clsClient As EvreNiaClient = New EvreNiaClient()
    Public gBgColor1 As Color = Color.FromArgb(100, 0, 102, 204)
    Public gBgColor2 As Color = Color.FromArgb(100, 153, 204, 255)
    Public gLang_tran As Boolean = False
    Public gautologin As String = ""
    ''' <summary>
    ''' "Mã cán bộ: ... - Họ và tên: ..." of the staff member open in the dossier; each tab shows it
    ''' in its header label.
    ''' </summary>
    Public gThong_tin_nhan_su As String = ""
    ''' <summary>The departments ticked in the unit/department tree, as a comma list of IDs and of names.</summary>
    Public gID_phong_ban_list As String = ""
    Public gTen_phong_ban_list As String = ""

    ''' <summary>
    ''' Item type for the fixed lists below. Controls bind to it by the property names "GetText" and
    ''' "GetValue".
    ''' </summary>
    Public Structure cboData
        Private Display_member As Object
        Private Value_member As Object
        Sub New(ByVal vValue As Object, ByVal vText As Object)
            Value_member = vValue
            Display_member = vText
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

    Public Sub SetUpDataGridView(ByVal myDataGridView As DataGridView)
        With myDataGridView
            .AutoGenerateColumns = False
            .ColumnHeadersDefaultCellStyle.BackColor = Color.PowderBlue
            .RowHeadersDefaultCellStyle.BackColor = Color.PowderBlue
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.Brown
            .ColumnHeadersDefaultCellStyle.Font = New Font("Times New Roman", 10, FontStyle.Regular)
            .EditMode = DataGridViewEditMode.EditOnEnter
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = DataGridViewCellBorderStyle.Single
            .Font = New Font("Times New Roman", 10, FontStyle.Regular)
            .GridColor = Color.SandyBrown
            .SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
            .MultiSelect = False
            ' Mono: a grid begins an edit on entry even when it has no focus, and ending that edit
            ' (a new filter or list) takes the keyboard; a tick stays in its cell until the cell is
            ' left. Edit only in the grid the user is in, and commit a tick as it is clicked, also
            ' when the click began no edit (X gives a grid the focus only after its first click).
            RemoveHandler .CellBeginEdit, AddressOf EditWhenFocused
            AddHandler .CellBeginEdit, AddressOf EditWhenFocused
            RemoveHandler .CellContentClick, AddressOf CommitTick
            AddHandler .CellContentClick, AddressOf CommitTick
            ' Mono scrolls a grid a whole column at a time, and the end of its scroll bar can stop
            ' short of the last columns: there, it shows the last columns.
            For Each hs As HScrollBar In .Controls.OfType(Of HScrollBar)()
                RemoveHandler hs.Scroll, AddressOf ScrollToLastColumn
                AddHandler hs.Scroll, AddressOf ScrollToLastColumn
            Next
        End With
    End Sub

    Private Sub ScrollToLastColumn(ByVal sender As Object, ByVal e As ScrollEventArgs)
        Dim hs As HScrollBar = CType(sender, HScrollBar)
        Dim m As Reflection.MethodInfo = GetType(DataGridView).GetMethod("OnHScrollBarScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If m Is Nothing OrElse e.NewValue <= hs.Maximum - hs.LargeChange Then Exit Sub
        For i As Integer = 1 To CType(hs.Parent, DataGridView).ColumnCount
            m.Invoke(hs.Parent, New Object() {hs, New ScrollEventArgs(e.Type, hs.Maximum)})
        Next
    End Sub

    Private Sub EditWhenFocused(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs)
        If Not CType(sender, DataGridView).ContainsFocus Then e.Cancel = True
    End Sub

    Private Sub CommitTick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Dim grd As DataGridView = CType(sender, DataGridView)
        Dim cell As DataGridViewCheckBoxCell = TryCast(grd.CurrentCell, DataGridViewCheckBoxCell)
        If cell Is Nothing Then Exit Sub
        If grd.IsCurrentCellInEditMode Then
            grd.CommitEdit(DataGridViewDataErrorContexts.Commit)
        ElseIf cell.EditingCellValueChanged Then
            cell.Value = cell.EditingCellFormattedValue
        End If
    End Sub

    ''' <summary>
    ''' Columns of the grid from the fields the user chose to show for FieldGroup (see TruongHienThi).
    ''' </summary>
    Public Sub FormatGridView(ByVal clsSearch As TimKiemNangCao_BLL, ByVal FieldGroup As String, _
                              ByVal grdView As DataGridView)
        clsSearch.AddFieldShow(CInt(FieldGroup), gobjUser.UserID, gID_ph, gTruong_he_thong, gobjUser.UserID)
        SetUpDataGridView(grdView)
        ' Mono paints a bound grid as its first new column is added, still from the column it was
        ' scrolled to (past that one at the last columns): the grid goes back to its first column.
        Dim m As Reflection.MethodInfo = GetType(DataGridView).GetMethod("OnHScrollBarScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each hs As HScrollBar In grdView.Controls.OfType(Of HScrollBar)()
            hs.Value = 0
            If m IsNot Nothing Then m.Invoke(grdView, New Object() {hs, New ScrollEventArgs(ScrollEventType.ThumbPosition, 0)})
        Next
        grdView.Columns.Clear()
        For i As Integer = 0 To clsSearch.FieldShow.Count - 1
            Dim clnSearch As DataGridViewColumn
            With clsSearch.FieldShow.FieldShow(i)
                If .FieldType = 5 Then 'neu kieu truong du lieu la kieu bool
                    clnSearch = New DataGridViewCheckBoxColumn()
                Else
                    clnSearch = New DataGridViewTextBoxColumn()
                    clnSearch.DefaultCellStyle.NullValue = ""
                    If .FieldType = 2 Then clnSearch.DefaultCellStyle.Format = "dd/MM/yyyy"
                End If
                clnSearch.Name = .FieldID
                clnSearch.DataPropertyName = .FieldID
                clnSearch.HeaderText = .FieldName
                clnSearch.Width = .FieldSize * 40
                clnSearch.DefaultCellStyle.Alignment = .Align
                grdView.Columns.Add(clnSearch)
            End With
        Next
    End Sub

    Public Sub FillCombo(ByVal ComboboxName As ComboBox, ByVal dt As DataTable)
        Try
            ComboboxName.DataSource = Nothing
            ComboboxName.Items.Clear()
            If dt.Columns.Count > 1 Then
                ComboboxName.ValueMember = dt.Columns(0).ColumnName.ToString()
                ComboboxName.DisplayMember = dt.Columns(1).ColumnName.ToString()
            Else
                ComboboxName.ValueMember = dt.Columns(0).ColumnName.ToString()
                ComboboxName.DisplayMember = dt.Columns(0).ColumnName.ToString()
            End If
            ComboboxName.DataSource = dt
            ComboboxName.SelectedIndex = -1
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    Public Sub FillCombo(ByVal ComboboxName As ComboBox, ByVal dt As Object, ByVal ValueMemberField As String, _
                         ByVal DisplayMemberField As String)
        Try
            ComboboxName.DataSource = Nothing
            ComboboxName.Items.Clear()
            ComboboxName.ValueMember = ValueMemberField
            ComboboxName.DisplayMember = DisplayMemberField
            ComboboxName.DataSource = dt
            ComboboxName.SelectedIndex = -1
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    Public Sub Add_Nam(ByVal ComboBoxName As ComboBox)
        Dim Arr As New ArrayList
        Dim curYear As Integer = Today.Year
        ComboBoxName.DataSource = Nothing
        ComboBoxName.Items.Clear()
        For i As Integer = curYear - 10 To (curYear + 5)
            Arr.Add(New cboData(i, i.ToString))
        Next
        With ComboBoxName
            .DataSource = Arr
            .DisplayMember = "GetText"
            .ValueMember = "GetValue"
            .SelectedValue = curYear
        End With
    End Sub

    Public Sub SetErrPro(ByVal Obj As Object, ByVal ErrPro As ErrorProvider, _
                         Optional ByVal strMessage As String = "", _
                         Optional ByVal Align As ErrorIconAlignment = ErrorIconAlignment.MiddleLeft)
        ErrPro.SetIconAlignment(Obj, Align)
        ErrPro.BlinkStyle = ErrorBlinkStyle.NeverBlink
        ErrPro.SetError(Obj, strMessage)
    End Sub

    ''' <summary>
    ''' Turns off the buttons the user's right on gFunctionID does not allow (Them/Sua/Xoa = 0).
    ''' </summary>
    Public Sub SetQuyenTruyCap(Optional ByVal cmdSave As Object = Nothing, Optional ByVal cmdAdd As Object = Nothing, _
                               Optional ByVal cmdEdit As Object = Nothing, Optional ByVal cmdDelete As Object = Nothing)
        Dim index As Integer = gobjUser.Quyen.Tim_idx(gFunctionID)
        If index >= 0 Then
            If gobjUser.Quyen.Quyen(index).Them = 0 Then
                If Not cmdAdd Is Nothing Then cmdAdd.Enabled = False
                If Not cmdSave Is Nothing Then cmdSave.Enabled = False
            End If
            If gobjUser.Quyen.Quyen(index).Sua = 0 Then
                If Not cmdEdit Is Nothing Then cmdEdit.Enabled = False
                If Not cmdSave Is Nothing Then cmdSave.Enabled = False
            End If
            If gobjUser.Quyen.Quyen(index).Xoa = 0 Then
                If Not cmdDelete Is Nothing Then cmdDelete.Enabled = False
                If Not cmdSave Is Nothing Then cmdSave.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>Input controls of the group box become editable (True) or read-only (False).</summary>
    Public Sub Enable_control(ByVal GroupBox1 As GroupBox, ByVal bEnable As Boolean)
        For Each ctr As Control In GroupBox1.Controls
            If TypeOf ctr Is TextBox Then
                CType(ctr, TextBox).ReadOnly = Not bEnable
            ElseIf TypeOf ctr Is ComboBox OrElse TypeOf ctr Is CheckBox OrElse TypeOf ctr Is RadioButton _
                OrElse TypeOf ctr Is DateTimePicker OrElse TypeOf ctr Is NumericUpDown Then
                ctr.Enabled = bEnable
            End If
        Next
    End Sub

    Public Sub Clear_value_control(ByVal GroupBox1 As GroupBox)
        For i As Integer = 0 To GroupBox1.Controls.Count - 1
            If GroupBox1.Controls(i).GetType.Name.ToString = "TextBox" Then
                CType(GroupBox1.Controls(i), TextBox).Text = ""
            End If
            If GroupBox1.Controls(i).GetType.Name.ToString = "CheckBox" Then
                CType(GroupBox1.Controls(i), CheckBox).Checked = False
            End If
            If GroupBox1.Controls(i).GetType.Name.ToString = "ComboBox" Then
                ' Twice, as 002's copy: Mono's bound combo cleared from an item other than its first shows its first.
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
    ''' Records who last changed a row of a staff member's table: the row TableName.FieldID = ID
    ''' gets ModifyUserName and ModifyDate.
    ''' </summary>
    Public Sub User_Chacking(ByVal TableName As String, ByVal ID_can_bo As Integer, ByVal FieldID As String, _
                             ByVal ID As Integer, ByVal Loai As Integer, ByVal UserName As String)
        UDB.Execute("UPDATE " & TableName & " SET ModifyUserName = @UserName, ModifyDate = now() WHERE " & FieldID & " = @ID AND ID_can_bo = @ID_can_bo", _
                    New SqlClient.SqlParameter("@UserName", UserName), New SqlClient.SqlParameter("@ID", ID), _
                    New SqlClient.SqlParameter("@ID_can_bo", ID_can_bo))
    End Sub

    Public Sub HandleNextTAB(ByVal Obj As Object)
        Try
            For Each clsControl As Object In Obj.Controls
                If (TypeOf clsControl Is TextBox AndAlso clsControl.Focused) Then
                    If Not clsControl.Multiline Then SendKeys.Send("{TAB}")
                ElseIf (TypeOf clsControl Is ComboBox OrElse TypeOf clsControl Is CheckBox OrElse _
                        TypeOf clsControl Is RadioButton OrElse TypeOf clsControl Is DateTimePicker) AndAlso clsControl.Focused Then
                    SendKeys.Send("{TAB}")
                ElseIf TypeOf clsControl Is Panel OrElse TypeOf clsControl Is GroupBox Then
                    HandleNextTAB(clsControl)
                ElseIf TypeOf clsControl Is TabControl Then
                    HandleNextTAB(clsControl.TabPages(clsControl.SelectedIndex))
                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    Public Sub HandleCombo_Delkey(ByVal Obj As Object)
        Try
            For Each ctrThis As Object In Obj.Controls
                If TypeOf ctrThis Is ComboBox Then
                    If ctrThis.Focused AndAlso ctrThis.DropDownStyle = ComboBoxStyle.DropDownList Then
                        ctrThis.SelectedIndex = -1
                    End If
                ElseIf TypeOf ctrThis Is Panel OrElse TypeOf ctrThis Is GroupBox Then
                    HandleCombo_Delkey(ctrThis)
                ElseIf TypeOf ctrThis Is TabControl Then
                    HandleCombo_Delkey(ctrThis.TabPages(ctrThis.SelectedIndex))
                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Login without a password for the user name the launcher passes on the command line; the user
    ''' gets his rights in this subsystem.
    ''' </summary>
    Public Function AutoLogin(ByVal UserName As String) As Boolean
        If New Connect_data().ConnectDatabase() Then
            Dim objUser_BLL As New Users_BLL(gID_ph, UserName, gLang_tran)
            If objUser_BLL.Count > 0 Then
                gobjUser = objUser_BLL.Users(0)
                gobjUser.ID_phong_ban_access_list = objUser_BLL.Load_ID_phong_ban_access_list(UserName)
                ' The system windows of UniSystem that the menus open read the user from their own module.
                UniSystem.mdlCommon.gobjUser = gobjUser
                Return True
            End If
        End If
        Return False
    End Function
End Module
