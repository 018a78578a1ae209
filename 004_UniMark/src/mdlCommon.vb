' Holds the session-wide globals and the shared helpers the forms call: binding combo boxes to
' tables or to lists of cboData items, building and styling DataGridView columns, relabelling
' report menus, checking user rights, logging events and converting legacy Vietnamese text in a
' DataTable to Unicode. The globals act as shared state: gFunctionID selects the report settings,
' rights and log function, gobjUser supplies the user, and gHoc_ky, gNam_hoc and gDon_vi_su_dung
' change the defaults the helpers pick. SetUpDataGridView attaches the handlers that keep tick
' boxes, combo columns, focus and new-row clicks consistent, and FormatGridView calls it before
' adding columns from the stored field list. Convert_font reads map files from the Encodings
' folder and, for line-based maps, fills EncodeVNI before MulticharToUnicode reads it.
' SelectDistinct and its three private helpers build a table of unique field combinations.
Imports Garvilin.BLL.Business
Imports Garvilin.Entity.entity
Imports C1.Win.C1FlexGrid
Imports System.IO
Imports System.Xml
Imports System.Net
Imports System.Net.Dns
Imports System.Net.IPHostEntry
Imports System.Collections
Imports System.Collections.Generic
Imports System.Environment
Imports Microsoft.Win32
Imports GarviLin.Client
Imports GarviLin.Catalogue
Imports GarviLin.UniLibrary.Entity
Imports GarviLin.UniLibrary

''' <summary>
''' Every Public member is reachable from any form without qualification, so the g-prefixed fields
''' work as one shared session state; assigning gFunctionID, gHoc_ky, gNam_hoc or gobjUser changes
''' what later calls of the helpers below read.
''' </summary>
Module mdlCommon
    ''' <summary>
    ''' Passed to AddFieldShow in FormatGridView as the subsystem number; SaveLog writes its own
    ''' literal 3 instead of reading this constant, so changing one does not change the other.
    ''' </summary>
    Public Const gID_ph As Byte = 3
    Public Const gTen_ph As String = "UniMark"
    Public Const gFieldGroup_List As String = "201,210,302,303,304,305,306,307,308,309,310,311,312,313,314,315,316,317,318,319,320,321,322" 'nhom truong trong sinh vien
    Public gTen_truong As String = ""
    ''' <summary>
    ''' Compared against fixed values in ThietLapHienThiBaoCao and Add_LanThi to switch their
    ''' behaviour.
    ''' </summary>
    Public gDon_vi_su_dung As String = ""
    Public gID_he As Integer
    Public gID_khoa As Integer
    Public gTruong_he_thong As Boolean = True
    Public gNganh_xet_tot_nghiep As Integer = 1 'Ngành xét tốt nghiệp mặc định sẽ bằng 1
    Public gKhoa_hoc As Integer
    Public gID_chuyen_nganh As Integer
    Public gID_nganh As Integer
    ''' <summary>
    ''' Add_Hocky preselects this term when it is above 0 and otherwise derives one from today's
    ''' month.
    ''' </summary>
    Public gHoc_ky As Integer

    ''' <summary>
    ''' Add_Namhoc reads its first four characters as the start year to preselect; an empty string
    ''' makes it fall back to today's date.
    ''' </summary>
    Public gNam_hoc As String = ""

    ''' <summary>
    ''' Replaced as a whole by AutoLogin; its UserID, UserName and Quyen are read by FormatGridView,
    ''' SaveLog and SetQuyenTruyCap.
    ''' </summary>
    Public gobjUser As New GarviLin.Entity.Entity.Users() 'thong tin nguoi dung truy cap trong phien hoat dong
    ''' <summary>
    ''' Keys the report settings lookup, the rights lookup in SetQuyenTruyCap and the Chuc_nang of
    ''' each log entry, so it needs to be set before those are called.
    ''' </summary>
    Public gFunctionID As Integer = 0
    Public gID_lop As Integer = 0
    Public clsClient As EvreNiaClient = New EvreNiaClient()
    ''' <summary>
    ''' An alpha of 100 out of 255 makes both colours partly transparent over what lies behind them.
    ''' </summary>
    Public gBgColor1 As Color = Color.FromArgb(100, 0, 102, 204)
    Public gBgColor2 As Color = Color.FromArgb(100, 153, 204, 255)
    Public gLanguage As String = ""
    Public gLang_tran As Boolean = False
    ''' <summary>
    ''' Filled line by line by PopulateListBoxFromFile and read by MulticharToUnicode; it stays
    ''' Nothing until a map file with at least one line has been read.
    ''' </summary>
    Public EncodeVNI() As String
    Public gautologin As String = ""
    Public gAutoTest As Boolean = False
    Public gError As Boolean = False

    ''' <summary>
    ''' Combo item pairing a value with its shown text; the Add_ helpers bind lists of it with
    ''' ValueMember "GetValue" and DisplayMember "GetText", so those property names are part of the
    ''' binding and renaming them breaks every such combo.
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

    ''' <summary>
    ''' Renames or hides the report items of one or two drop-down buttons from the settings stored
    ''' for the current gFunctionID.
    ''' </summary>
    Public Sub ThietLapHienThiBaoCao(ByVal NhomBaoCao1 As ToolStripDropDownButton, Optional ByVal NhomBaoCao2 As ToolStripDropDownButton = Nothing)
        Try
            Dim objBLL As New BaoCaoTieuDe_BLL
            ' A Nothing table leaves both menus untouched.
            Dim dtTMP = objBLL.Load_BaoCaoThietLap_ChucNang(gFunctionID)
            Dim SttThucDon As Integer = 0
            If Not dtTMP Is Nothing Then
                Dim dvData As DataView = dtTMP.DefaultView

                'Thiet lap hien thi Form
                dvData.RowFilter = "Nhom=1"
                ' Rows with Nhom 1 drive the first button; STT is a one-based menu position, so
                ' STT 3 addresses DropDownItems(2), and a blank, non-numeric, zero or too large
                ' STT skips the row.
                For i As Integer = 0 To dvData.Count - 1
                    If Not (dvData(i).Item("STT").ToString() = "") AndAlso _
                    IsNumeric(dvData(i).Item("STT").ToString()) Then
                        SttThucDon = CInt(dvData(i).Item("STT").ToString())
                        If SttThucDon > 0 And SttThucDon <= NhomBaoCao1.DropDownItems.Count Then
                            ' For the one unit value tested here STT only gates the row: every
                            ' hidden item whose current text equals Nhan_cu is renamed to
                            ' Nhan_moi, whatever its position, and Hide is not applied.
                            If gDon_vi_su_dung = "DALLETO" Then
                                For idx As Integer = 0 To NhomBaoCao1.DropDownItems.Count - 1
                                    If NhomBaoCao1.DropDownItems(idx).Visible = False Then
                                        If Not (dvData(i).Item("Nhan_moi").ToString() = "") Then
                                            If NhomBaoCao1.DropDownItems(idx).Text = dvData(i).Item("Nhan_cu").ToString() Then
                                                NhomBaoCao1.DropDownItems(idx).Text = dvData(i).Item("Nhan_moi").ToString()
                                            End If
                                        End If
                                    End If
                                Next

                            Else
                                ' Otherwise the item at position STT is renamed when Nhan_moi is
                                ' not blank and hidden when Hide is true; a DBNull Hide makes
                                ' CBool throw, which ends the method in the Catch.
                                If Not (dvData(i).Item("Nhan_moi").ToString() = "") Then
                                    NhomBaoCao1.DropDownItems(SttThucDon - 1).Text = dvData(i).Item("Nhan_moi").ToString()
                                End If
                                If CBool(dvData(i).Item("Hide")) = True Then
                                    NhomBaoCao1.DropDownItems(SttThucDon - 1).Visible = False
                                End If
                            End If
                        End If
                    End If
                Next
                ' The second button is handled the same way from Nhom 2 rows; the new filter
                ' replaces the first one on the same view.
                If Not NhomBaoCao2 Is Nothing Then
                    dvData.RowFilter = "Nhom=2"
                    For i As Integer = 0 To dvData.Count - 1
                        If Not (dvData(i).Item("STT").ToString() = "") AndAlso _
                        IsNumeric(dvData(i).Item("STT").ToString()) Then
                            SttThucDon = CInt(dvData(i).Item("STT").ToString())
                            If SttThucDon > 0 And SttThucDon <= NhomBaoCao2.DropDownItems.Count Then
                                If gDon_vi_su_dung = "DALLETO" Then
                                    For idx As Integer = 0 To NhomBaoCao2.DropDownItems.Count - 1
                                        If NhomBaoCao2.DropDownItems(idx).Visible = False Then
                                            If Not (dvData(i).Item("Nhan_moi").ToString() = "") Then
                                                If NhomBaoCao2.DropDownItems(idx).Text = dvData(i).Item("Nhan_cu").ToString() Then
                                                    NhomBaoCao2.DropDownItems(idx).Text = dvData(i).Item("Nhan_moi").ToString()
                                                End If
                                            End If
                                        End If
                                    Next
                                Else
                                    If Not (dvData(i).Item("Nhan_moi").ToString() = "") Then
                                        NhomBaoCao2.DropDownItems(SttThucDon - 1).Text = dvData(i).Item("Nhan_moi").ToString()
                                    End If
                                    If CBool(dvData(i).Item("Hide")) = True Then
                                        NhomBaoCao2.DropDownItems(SttThucDon - 1).Visible = False
                                    End If
                                End If
                            End If
                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            ' A failure is shown to the user, and changes already applied to earlier items stay in
            ' place.
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Styles a grid and wires the shared handlers below; FormatGridView calls it before it builds
    ''' the columns.
    ''' </summary>
    Public Sub SetUpDataGridView(ByVal myDataGridView As DataGridView)
        With myDataGridView
            ' Columns are not generated from the data source; FormatGridView or the caller adds
            ' them, with DataPropertyName linking each to a field.
            .AutoGenerateColumns = False
            .ColumnHeadersDefaultCellStyle.BackColor = Color.PowderBlue
            .RowHeadersDefaultCellStyle.BackColor = Color.PowderBlue
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.Brown
            .ColumnHeadersDefaultCellStyle.Font = New Font("Times New Roman", 10, FontStyle.Regular)
            ' With EditOnEnter a cell starts editing as soon as it becomes current;
            ' EditWhenFocused cancels that start while the grid lacks focus and for tick boxes.
            .EditMode = DataGridViewEditMode.EditOnEnter
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = DataGridViewCellBorderStyle.Single
            .Font = New Font("Times New Roman", 10, FontStyle.Regular)
            .GridColor = Color.SandyBrown
            .SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
            .MultiSelect = False
            ' A grid set up again (a new list, new fields) keeps one handler of each.
            RemoveHandler .CellBeginEdit, AddressOf EditWhenFocused
            AddHandler .CellBeginEdit, AddressOf EditWhenFocused
            RemoveHandler .CellContentClick, AddressOf CommitTick
            AddHandler .CellContentClick, AddressOf CommitTick
            RemoveHandler .CellFormatting, AddressOf ShowComboName
            AddHandler .CellFormatting, AddressOf ShowComboName
            RemoveHandler .CellPainting, AddressOf DrawTick
            AddHandler .CellPainting, AddressOf DrawTick
            ' FocusOnClick is attached before AddNewRow, and handlers of one event run in the
            ' order they were added, so the grid gets focus before a new row is added.
            RemoveHandler .MouseDown, AddressOf FocusOnClick
            AddHandler .MouseDown, AddressOf FocusOnClick
            RemoveHandler .MouseDown, AddressOf AddNewRow
            AddHandler .MouseDown, AddressOf AddNewRow
        End With
    End Sub

    ' A click gives the grid the keyboard, as on Windows (Mono gives it none after a message box has closed).
    Private Sub FocusOnClick(ByVal s As Object, ByVal e As MouseEventArgs)
        ' ContainsFocus is also true when an editing control inside the grid holds focus, so a
        ' click during an edit does not pull focus back to the grid itself.
        If Not CType(s, DataGridView).ContainsFocus Then CType(s, DataGridView).Focus()
    End Sub

    ' A tick box never enters an edit (Mono's box would write its own stale state back when the edit ends).
    Private Sub EditWhenFocused(ByVal s As Object, ByVal e As DataGridViewCellCancelEventArgs)
        ' Cancel is True when either the grid has no focus or the current cell is a tick box; a
        ' text cell in a focused grid edits normally.
        e.Cancel = Not CType(s, DataGridView).ContainsFocus OrElse TypeOf CType(s, DataGridView).CurrentCell Is DataGridViewCheckBoxCell
    End Sub

    ' A click on a tick box (or Space) turns the row's stored tick over, in the type the list gives it (Boolean, "True"/"False" or 1/0).
    Private Sub CommitTick(ByVal s As Object, ByVal e As DataGridViewCellEventArgs)
        ' Only a writable tick box that is the current cell is toggled; a click on any other cell
        ' does nothing here.
        Dim c As DataGridViewCheckBoxCell = TryCast(CType(s, DataGridView).CurrentCell, DataGridViewCheckBoxCell)
        If c Is Nothing OrElse c.ReadOnly Then Exit Sub
        Dim v As Boolean = Not Ticked(c.Value)
        ' The new value keeps the old one's type: an Integer 0 gives Ticked False, v True and so
        ' 1, and a DBNull, being neither Boolean nor String, also becomes 1.
        c.Value = If(TypeOf c.Value Is Boolean, CObj(v), If(TypeOf c.Value Is String, CObj(v.ToString()), CObj(If(v, 1, 0))))
    End Sub

    ''' <summary>
    ''' Nothing and DBNull count as unticked; anything else goes through CBool, so a value CBool
    ''' cannot convert throws.
    ''' </summary>
    Private Function Ticked(ByVal v As Object) As Boolean
        Return v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso CBool(v)
    End Function

    ' Mono's tick box draws only a Boolean value: each box is drawn from its row's stored tick, whatever its type.
    Private Sub DrawTick(ByVal s As Object, ByVal e As DataGridViewCellPaintingEventArgs)
        ' Header cells (index -1) and columns that are not tick columns keep the grid's own
        ' painting.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse Not TypeOf CType(s, DataGridView).Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn Then Exit Sub
        ' Background, borders and selection are painted as usual; only the content foreground,
        ' where the box would go, is left out.
        e.Paint(e.ClipBounds, e.PaintParts And Not DataGridViewPaintParts.ContentForeground)
        ' The 13-pixel box is centred with integer division: in a cell 45 wide and 22 high at (X,
        ' Y) it lands at (X + 16, Y + 4).
        CheckBoxRenderer.DrawCheckBox(e.Graphics, New Point(e.CellBounds.X + (e.CellBounds.Width - 13) \ 2, e.CellBounds.Y + (e.CellBounds.Height - 13) \ 2), If(Ticked(e.Value), VisualStyles.CheckBoxState.CheckedNormal, VisualStyles.CheckBoxState.UncheckedNormal))
        ' Handled stops the grid painting the cell again over the drawn box.
        e.Handled = True
    End Sub

    ' Mono's grid adds the row of a click in its new row badly (in place of the last row, twice, or, after one added row, never): the row is added to the grid's table first.
    ' Mono's grid shows the list's rows by position: a header click's sort is dropped first (the cell in edit is ended before, else its text went to the row now at its place), so the added row is the last, the clicked one, not sorted to the top.
    Private Sub AddNewRow(ByVal s As Object, ByVal e As MouseEventArgs)
        Dim g As DataGridView = CType(s, DataGridView)
        ' Acts only on a click that hits the new-row placeholder of a bound grid; other clicks
        ' pass through.
        If g.NewRowIndex >= 0 AndAlso g.DataSource IsNot Nothing AndAlso g.HitTest(e.X, e.Y).RowIndex = g.NewRowIndex Then
            ' The bound list is cast to DataView, so DataSource and DataMember need to resolve to
            ' a DataTable or DataView; any other list type makes the cast fail.
            With CType(CType(g.BindingContext(g.DataSource, g.DataMember), CurrencyManager).List, DataView)
                ' Rows.Add with no values appends a row holding the column defaults, which the
                ' grid then shows through the bound view.
                g.EndEdit() : .Sort = "" : .Table.Rows.Add()
            End With
        End If
    End Sub

    ' A combo column bound to a table shows the name of its value (Mono's combo cell shows the value).
    Private Sub ShowComboName(ByVal s As Object, ByVal e As DataGridViewCellFormattingEventArgs)
        ' Only combo columns whose DataSource is a DataTable are handled; a Nothing or DBNull
        ' value is left for the grid to format.
        Dim c As DataGridViewComboBoxColumn = TryCast(CType(s, DataGridView).Columns(e.ColumnIndex), DataGridViewComboBoxColumn)
        If c Is Nothing OrElse Not TypeOf c.DataSource Is DataTable OrElse e.Value Is Nothing OrElse IsDBNull(e.Value) Then Exit Sub
        ' The value is matched as a quoted string with single quotes doubled, so O'Neil gives the
        ' filter ValueMember = 'O''Neil'; with several matches the last row's text wins, and with
        ' none the raw value stays.
        For Each r As DataRow In CType(c.DataSource, DataTable).Select(c.ValueMember & " = '" & e.Value.ToString().Replace("'", "''") & "'")
            e.Value = r(c.DisplayMember) : e.FormattingApplied = True
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds grdView's columns from the field list stored for FieldGroup, which has to parse as
    ''' an integer, and for the current user.
    ''' </summary>
    Public Sub FormatGridView(ByVal clsSearch As TimKiemNangCao_BLL, ByVal FieldGroup As String, _
                              ByVal grdView As DataGridView)
        clsSearch.AddFieldShow(CInt(FieldGroup), gobjUser.UserID, gID_ph, gTruong_he_thong, gobjUser.UserID)
        SetUpDataGridView(grdView)
        ' Whether a "Chon" column exists is read before Clear, so a grid that had a tick column
        ' gets a fresh one first and a grid without it gets none.
        Dim blnChon As Boolean = grdView.Columns.Contains("Chon")
        grdView.Columns.Clear()
        If (blnChon) Then
            Dim clnChon As New DataGridViewCheckBoxColumn()
            With clnChon
                .Name = "Chon"
                .DataPropertyName = "Chon"
                .HeaderText = "Chọn"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Width = 45
                .ReadOnly = True
            End With
            grdView.Columns.Add(clnChon)
        End If
        ' Columns follow FieldShow's order after the optional Chon column; FieldID serves as both
        ' the column name and the bound field.
        For i As Integer = 0 To clsSearch.FieldShow.Count - 1
            Dim clnSearch As DataGridViewColumn
            With clsSearch.FieldShow.FieldShow(i)
                If .FieldType = 5 Then 'neu kieu truong du lieu la kieu bool
                    clnSearch = New DataGridViewCheckBoxColumn()
                Else
                    If .FieldType = 2 Then 'neu kieu la kieu datetime
                        clnSearch = New DataGridViewTextBoxColumn()
                        ' NullValue "" makes DBNull cells show blank, and date cells are shown as
                        ' day/month/year.
                        clnSearch.DefaultCellStyle.NullValue = ""
                        clnSearch.DefaultCellStyle.Format = "dd/MM/yyyy"
                    Else
                        clnSearch = New DataGridViewTextBoxColumn()
                        clnSearch.DefaultCellStyle.NullValue = ""
                    End If
                End If

                clnSearch.Name = .FieldID
                clnSearch.DataPropertyName = .FieldID
                clnSearch.HeaderText = .FieldName
                ' FieldSize counts units of 40 pixels, so a size of 3 gives a column 120 wide.
                clnSearch.Width = .FieldSize * 40
                ' Align is assigned straight to a DataGridViewContentAlignment, so its numbers
                ' have to be values of that enumeration.
                clnSearch.DefaultCellStyle.Alignment = .Align
                grdView.Columns.Add(clnSearch)
            End With
        Next
    End Sub

    'mo ta: ham dung de load du lieu vao cac combobox
    'tham so vao
    '   + ComboboxName: ten cua combobox
    '   + StoredName: ten cua storename duoc dung de lay du lieu
    'truong hop su dung
    '   + truyen vao ten cua storename
    Public Sub FillCombo(ByVal ComboboxName As ComboBox, ByVal dt As DataTable)
        Try
            ' DataSource is cleared first because Items cannot be changed while the combo is
            ' bound.
            ComboboxName.DataSource = Nothing
            ComboboxName.Items.Clear()
            If dt.Columns.Count > 1 Then
                ComboboxName.ValueMember = dt.Columns(0).ColumnName.ToString()
                ComboboxName.DisplayMember = dt.Columns(1).ColumnName.ToString()
            Else
                ComboboxName.ValueMember = dt.Columns(0).ColumnName.ToString()
                ComboboxName.DisplayMember = dt.Columns(0).ColumnName.ToString()
            End If
            ' Members are set before DataSource so the binding uses the right fields from the
            ' start; SelectedIndex -1 then leaves nothing selected.
            ComboboxName.DataSource = dt
            ComboboxName.SelectedIndex = -1
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Works like the DataTable overload, reading columns from the view's table, except that
    ''' failures are rethrown to the caller rather than shown.
    ''' </summary>
    Public Sub FillCombo(ByVal ComboboxName As ComboBox, ByVal dv As DataView)
        Try
            ComboboxName.DataSource = Nothing
            ComboboxName.Items.Clear()
            If dv.Table.Columns.Count > 1 Then
                ComboboxName.ValueMember = dv.Table.Columns(0).ColumnName.ToString()
                ComboboxName.DisplayMember = dv.Table.Columns(1).ColumnName.ToString()
            Else
                ComboboxName.ValueMember = dv.Table.Columns(0).ColumnName.ToString()
                ComboboxName.DisplayMember = dv.Table.Columns(0).ColumnName.ToString()
            End If
            ComboboxName.DataSource = dv
            ComboboxName.SelectedIndex = -1
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' For any bindable source with explicit field names; a field name the source lacks surfaces as
    ''' an exception whose message is shown.
    ''' </summary>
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
    Public Sub FillCombo(ByVal ComboboxName As ComboBox, ByVal dv As View, ByVal ValueMemberField As String, _
                         ByVal DisplayMemberField As String)
        Try
            ComboboxName.DataSource = Nothing
            ComboboxName.Items.Clear()
            ComboboxName.ValueMember = ValueMemberField
            ComboboxName.DisplayMember = DisplayMemberField
            ComboboxName.DataSource = dv
            ComboboxName.SelectedIndex = -1
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Binds two items, values 1 and 2 shown as "01" and "02", and selects 1.
    ''' </summary>
    Public Sub Add_KiemTra(ByVal ComboBoxName As ComboBox)
        Dim Arr As New ArrayList
        Dim clsItemCombobox As cboData
        Dim i As Integer
        Try
            ComboBoxName.DataSource = Nothing
            ComboBoxName.Items.Clear()
            For i = 1 To 2
                clsItemCombobox = New cboData(i, "0" & CStr(i))
                Arr.Add(clsItemCombobox)
            Next
            With ComboBoxName
                .DataSource = Arr
                .DisplayMember = "GetText"
                .ValueMember = "GetValue"
                .SelectedValue = 1
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Fills a DataSet from any SQL text over the given connection; on failure the message is shown
    ''' with the SQL as its title and Nothing is returned, so callers have to test for Nothing.
    ''' </summary>
    Public Function LoadODBCData(ByVal strSQL As String, ByVal Cnn As Odbc.OdbcConnection) As DataSet
        Try
            Dim dta As New Odbc.OdbcDataAdapter(strSQL, Cnn)
            Dim ds As New DataSet
            dta.Fill(ds)
            Return ds
        Catch ex As Exception
            MsgBox(ex.Message, , strSQL)
            LoadODBCData = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Binds five attempts, shown 01 to 05, with 1 selected.
    ''' </summary>
    Public Sub Add_Lanhoc(ByVal ComboBoxName As ComboBox)
        Dim Arr As New ArrayList
        Dim clsItemCombobox As cboData
        Dim i As Integer
        Try
            ComboBoxName.DataSource = Nothing
            ComboBoxName.Items.Clear()
            For i = 1 To 5
                clsItemCombobox = New cboData(i, "0" & CStr(i))
                Arr.Add(clsItemCombobox)
            Next
            With ComboBoxName
                .DataSource = Arr
                .DisplayMember = "GetText"
                .ValueMember = "GetValue"
                .SelectedValue = 1
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Binds terms 1 to 3 shown as 01 to 03; a positive gHoc_ky wins, otherwise the month chooses.
    ''' </summary>
    Public Sub Add_Hocky(ByVal ComboBoxName As ComboBox)
        Dim Arr As New ArrayList
        Dim clsItemCombobox As cboData
        Dim i As Integer
        Dim So_hoc_ky As Integer = 3 '2 hoc ky tron va 1 hoc ky he
        Try
            ComboBoxName.DataSource = Nothing
            ComboBoxName.Items.Clear()
            For i = 1 To So_hoc_ky
                clsItemCombobox = New cboData(i, "0" & CStr(i))
                Arr.Add(clsItemCombobox)
            Next
            With ComboBoxName
                .DataSource = Arr
                .DisplayMember = "GetText"
                .ValueMember = "GetValue"
                If gHoc_ky > 0 Then
                    .SelectedValue = gHoc_ky
                Else
                    If Today.Month >= 1 And Today.Month <= 8 Then
                        .SelectedValue = 1
                    Else
                        .SelectedValue = 2
                    End If
                    ' Both month tests run in turn, so the last assignment stands: months 9 to 12
                    ' and 1 select term 1, months 2 to 8 select term 2.
                    If Today.Month >= 9 Or Today.Month <= 1 Then
                        .SelectedValue = 1
                    Else
                        .SelectedValue = 2
                    End If
                End If
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Binds 21 academic years from ten before to ten after the current year, each valued by its
    ''' start year Y and shown as "Y-(Y+1)".
    ''' </summary>
    Public Sub Add_Namhoc(ByVal ComboBoxName As ComboBox)
        Dim Arr As New ArrayList
        Dim clsItemCombobox As cboData
        Dim i As Integer
        Dim curYear As Integer = Today.Year
        Try
            ' Unlike the other Add_ helpers this clears the combo only when it is already bound.
            If Not ComboBoxName.DataSource Is Nothing Then
                ComboBoxName.DataSource = Nothing
                ComboBoxName.Items.Clear()
            End If
            For i = curYear - 10 To (curYear + 10)
                clsItemCombobox = New cboData(i, CStr(i) & "-" & CStr(i + 1))
                Arr.Add(clsItemCombobox)
            Next
            With ComboBoxName
                .DataSource = Arr
                .DisplayMember = "GetText"
                .ValueMember = "GetValue"
                If gNam_hoc <> "" Then
                    ' Val reads the leading number of gNam_hoc's first four characters, so a text
                    ' starting with a four-digit year selects the item with that start year.
                    .SelectedValue = CInt(Val(Left(gNam_hoc, 4)))
                Else
                    ' Without gNam_hoc, September onwards selects the year starting now, earlier
                    ' months the one that started the year before.
                    If (Today.Month >= 9) Then
                        .SelectedValue = curYear
                    Else
                        .SelectedValue = (curYear - 1)
                    End If
                End If
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Binds So_diem_thi + 1 exam rounds with round 1 selected; for example 2 gives 01, 02 and 03.
    ''' </summary>
    Public Sub Add_LanThi(ByVal ComboBoxName As ComboBox, ByVal So_diem_thi As Integer)
        Dim Arr As New ArrayList
        Dim clsItemCombobox As cboData
        Dim i As Integer
        ' For one fixed unit value the count is forced to 1, giving exactly two items.
        If gDon_vi_su_dung = "ZALRELIO" Then So_diem_thi = 1
        Try
            ComboBoxName.DataSource = Nothing
            ComboBoxName.Items.Clear()
            For i = 1 To (So_diem_thi + 1)
                clsItemCombobox = New cboData(i, "0" & CStr(i))
                Arr.Add(clsItemCombobox)
            Next
            With ComboBoxName
                .DataSource = Arr
                .DisplayMember = "GetText"
                .ValueMember = "GetValue"
                .SelectedValue = 1
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Turns a term of an academic year into a running term number since the course began: two
    ''' terms per elapsed year plus Hoc_ky.
    ''' </summary>
    Public Function Ky2to10(ByVal Hoc_ky As Byte, ByVal Nam_hoc As String, ByVal Nien_khoa As String) As Integer
        Try
            If Nien_khoa <> "" And Nam_hoc <> "" Then
                ' Only the first four characters of each text are read as years; Nam_hoc starting
                ' two years after Nien_khoa with Hoc_ky 1 gives 2 * 2 + 1 = 5, and non-numeric
                ' leading characters make CInt throw to the caller.
                Return (CInt(Left(Nam_hoc, 4)) - CInt(Left(Nien_khoa, 4))) * 2 + Hoc_ky
            End If
            ' -1 marks that either text was empty.
            Return -1
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Binds 16 plain years, from ten before to five after the current one.
    ''' </summary>
    Public Sub Add_Nam(ByVal ComboBoxName As ComboBox)
        Dim Arr As New ArrayList
        Dim clsItemCombobox As cboData
        Dim i As Integer
        Dim curYear As Integer = Today.Year
        Try
            ComboBoxName.DataSource = Nothing
            ComboBoxName.Items.Clear()
            For i = curYear - 10 To (curYear + 5)
                clsItemCombobox = New cboData(i, i.ToString)
                Arr.Add(clsItemCombobox)
            Next
            With ComboBoxName
                .DataSource = Arr
                .DisplayMember = "GetText"
                .ValueMember = "GetValue"
                If Today.Month >= 9 Then 'mac dinh tiep nhan vao thang 10
                    ' From September the following year is preselected, otherwise the current one.
                    .SelectedValue = (curYear + 1)
                Else
                    .SelectedValue = curYear
                End If
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Moves focus on from the focused input control anywhere under Obj by sending a Tab keystroke
    ''' to the active window.
    ''' </summary>
    Public Sub HandleNextTAB(ByVal Obj As Object)
        Try
            Dim clsControl As Object
            Dim temp As Object
            ' Controls are read late-bound through Object, so Obj can be any form or container
            ' with a Controls collection.
            For Each clsControl In Obj.Controls
                If TypeOf (clsControl) Is TextBox _
                And clsControl.Focused Then
                    ' A focused multiline text box gets no Tab, so focus stays in it.
                    If Not clsControl.Multiline Then
                        SendKeys.Send("{TAB}")
                    End If
                ElseIf (TypeOf (clsControl) Is ComboBox _
                And clsControl.Focused) Then
                    SendKeys.Send("{TAB}")
                ElseIf (TypeOf (clsControl) Is CheckBox _
                And clsControl.Focused) Then
                    SendKeys.Send("{TAB}")
                ElseIf (TypeOf (clsControl) Is RadioButton _
                And clsControl.Focused) Then
                    SendKeys.Send("{TAB}")
                ElseIf (TypeOf (clsControl) Is DateTimePicker _
                And clsControl.Focused) Then
                    SendKeys.Send("{TAB}")
                ElseIf (TypeOf (clsControl) Is Panel) Then
                    HandleNextTAB(clsControl)
                ElseIf (TypeOf (clsControl) Is TabControl) Then
                    ' Panels and group boxes are searched whole, but for a TabControl only the
                    ' selected page is searched.
                    temp = clsControl.TabPages(clsControl.SelectedIndex)
                    HandleNextTAB(temp)
                ElseIf (TypeOf (clsControl) Is GroupBox) Then
                    HandleNextTAB(clsControl)
                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Clears the selection of the focused drop-down-list combo anywhere under Obj, walking the
    ''' same containers as HandleNextTAB plus the HeKhoaKhoaLop and HeKhoaKhoaNganh2 controls.
    ''' </summary>
    Public Sub HandleCombo_Delkey(ByVal Obj As Object)
        Try
            Dim clsControl As Object
            Dim temp As Object
            For Each clsControl In Obj.Controls
                If (TypeOf (clsControl) Is ComboBox _
                And clsControl.Focused) Then
                    ' Only DropDownList combos are changed; an editable combo keeps its text.
                    If clsControl.DropDownStyle = ComboBoxStyle.DropDownList Then
                        clsControl.SelectedIndex = -1
                        clsControl.SelectedIndex = -1
                    End If
                ElseIf (TypeOf (clsControl) Is Panel) Then
                    HandleCombo_Delkey(clsControl)
                ElseIf (TypeOf (clsControl) Is TabControl) Then
                    temp = clsControl.TabPages(clsControl.SelectedIndex)
                    HandleCombo_Delkey(temp)
                ElseIf (TypeOf (clsControl) Is GroupBox) Then
                    HandleCombo_Delkey(clsControl)
                ElseIf (TypeOf (clsControl) Is HeKhoaKhoaLop) Then
                    HandleCombo_Delkey(clsControl)
                ElseIf (TypeOf (clsControl) Is HeKhoaKhoaNganh2) Then
                    HandleCombo_Delkey(clsControl)
                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True for a key that is not accepted: anything outside 0 to 9 except Backspace and
    ''' the characters in Str; with Str "." the key "." gives False, "a" gives True and "5" gives
    ''' False.
    ''' </summary>
    Public Function HandleNumberKey(ByVal eKeyChar As Char, Optional ByVal Str As String = "") As Boolean
        Try
            HandleNumberKey = False
            ' Backspace is accepted before Str is even checked.
            If Asc(eKeyChar) = Keys.Back Then
                Return False
            End If
            If Str <> "" Then
                If InStr(Str, eKeyChar) > 0 Then
                    Return False
                End If
            End If
            If Asc(eKeyChar) < Asc("0") Or Asc(eKeyChar) > Asc("9") Then
                HandleNumberKey = True
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' The text as a literal inside a quoted DataView LIKE pattern: a single quote is doubled and
    ''' [, % and * are put in brackets, e.g. "Excel [" gives "Excel [[]".
    ''' </summary>
    Public Function EscapeLike(ByVal value As String) As String
        ' The quote is doubled first, then "[" is bracketed before "%" and "*" are, so the
        ' brackets added around those two are not escaped again.
        Return value.Replace("'", "''").Replace("[", "[[]").Replace("%", "[%]").Replace("*", "[*]")
    End Function
    ''' <summary>
    ''' Shows, or with the default empty message clears, the error icon beside Obj; the blink style
    ''' is set on the shared provider on each call.
    ''' </summary>
    Public Sub SetErrPro(ByVal Obj As Object, ByVal ErrPro As ErrorProvider, _
                         Optional ByVal strMessage As String = "", _
                         Optional ByVal Align As ErrorIconAlignment = ErrorIconAlignment.MiddleLeft)
        ErrPro.SetIconAlignment(Obj, Align)
        ErrPro.BlinkStyle = ErrorBlinkStyle.NeverBlink
        ErrPro.SetError(Obj, strMessage)
    End Sub
    ''' <summary>
    ''' Disables those passed buttons that the current user's rights for gFunctionID do not allow;
    ''' an argument left as Nothing is skipped.
    ''' </summary>
    Public Sub SetQuyenTruyCap(Optional ByVal cmdSave As Object = Nothing, Optional ByVal cmdAdd As Object = Nothing, _
                               Optional ByVal cmdEdit As Object = Nothing, Optional ByVal cmdDelete As Object = Nothing)
        Dim index As Integer = gobjUser.Quyen.Tim_idx(gFunctionID)
        ' No rights entry for the function leaves every button as it was.
        If index >= 0 Then
            ' cmdSave is disabled when any one of Them, Sua or Xoa is 0.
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
    ''' <summary>
    ''' Writes one user event record for the current user and function, stamped with the current
    ''' time and this machine's address.
    ''' </summary>
    Public Sub SaveLog(ByVal Su_kien As mdlEnumNConst.LoaiSuKien, ByVal Noi_dung As String)
        Dim objEntity As New GarviLin.Entity.Entity.SuKienNguoiDung()
        Dim objBLL As New SuKienNguoiDung_BLL
        'get IP
        Dim myIPAddresses As IPHostEntry = Dns.GetHostByName(Dns.GetHostName())
        ' The first address of the local host lookup is stored as the workstation; a host with
        ' several addresses records only that one.
        Dim strIP As String = myIPAddresses.AddressList.GetValue(0).ToString()
        With objEntity
            .ID_phan_he = 3
            .Su_kien = Su_kien
            .UserName = gobjUser.UserName
            .Thoi_diem = Now
            .May_tram = strIP
            .Noi_dung = Noi_dung
            .Chuc_nang = gFunctionID
        End With
        objBLL.Insert_SuKienNguoiDung(objEntity)
    End Sub

    ''' <summary>
    ''' Gives the lower-cased folder of the executable with "\Encodings\" appended, the place the
    ''' font map files are read from.
    ''' </summary>
    Private Function GetLocalDirectory() As String
        GetLocalDirectory = Path.GetDirectoryName(Application.ExecutablePath).ToLower
        If Right(GetLocalDirectory, 1) <> "\" Then GetLocalDirectory = GetLocalDirectory & "\Encodings\"
    End Function
    ''' <summary>
    ''' Reads a whole text file through the COM FileSystemObject in the system's default encoding
    ''' and closes the stream.
    ''' </summary>
    Private Function ReadTextFile(ByRef FileName) As String
        'Truyen vao duong dan file va tra ve 1 bien kieu string chua noi dung file
        Dim FSO As Scripting.FileSystemObject = CreateObject("Scripting.FileSystemObject")
        Dim TS As Scripting.TextStream
        TS = FSO.OpenTextFile(FileName, Scripting.IOMode.ForReading, False, Scripting.Tristate.TristateUseDefault)
        ReadTextFile = TS.ReadAll
        TS.Close()
        FSO = Nothing
    End Function
    ''' <summary>
    ''' Loads each line of a map file into EncodeVNI; a missing or empty file leaves EncodeVNI as it
    ''' was.
    ''' </summary>
    Private Sub PopulateListBoxFromFile(ByVal FileName As String)
        'Load file bang ma moi va tra ve ket qua vao mang EncodeVNI
        Dim Dong
        If Dir(FileName) = "" Then Exit Sub
        Dim FF = FreeFile()
        FileOpen(FF, FileName, OpenMode.Input)
        Dim I = 0
        Do While Not EOF(FF)
            Dong = LineInput(FF)
            ' ReDim Preserve starting again from index 0 sizes the array to exactly the line
            ' count, so a shorter file also drops older entries.
            ReDim Preserve EncodeVNI(I)
            EncodeVNI(I) = Dong
            I = I + 1
        Loop
        FileClose(FF)
    End Sub
    ''' <summary>
    ''' Maps a text one character at a time through two parallel strings: a character at one-based
    ''' position K in Vowel1 becomes Vowel2's zero-based character K + 1; characters not in Vowel1
    ''' are copied.
    ''' </summary>
    Private Function StringToString(ByVal Vowel1 As String, ByVal Vowel2 As String, ByVal Str As String) _
    As String
        'Ham nay dung de chuyen doi 1 string bang cach thay the tung phan tu trong mang Codes
        'bang phan tu tuong ung trong mang UVowels
        Dim I As Object, C, Result As String
        StringToString = ""
        If IsDBNull(Str) Then Return ""
        C = Str
        For I = 0 To C.Length - 1
            Result = C.Substring(I, 1)
            ' Carriage returns and line feeds are copied without lookup.
            If Result = Chr(13) Then
                StringToString = StringToString & Chr(13)
            ElseIf Result = Chr(10) Then
                StringToString = StringToString & Chr(10)
            Else
                Dim K = InStr(Vowel1, Result)
                If K <= 0 Then
                    StringToString = StringToString & Result
                Else
                    ' For K = 1 this takes Vowel2.Substring(2, 1), so Vowel2 needs at least K + 2
                    ' characters or Substring throws.
                    StringToString = StringToString & Vowel2.Substring(K + 1, 1)
                End If
            End If
        Next I
    End Function
    'Cac ha cho bang ma moi
    Private Function MulticharToUnicode(ByVal UVowels As String, ByVal Str As String) As String
        'Ham chuyen doi 1 string vietnamese bang multichar chu sang Unicode
        Dim I, Temp, TempStr, Temp2
        Dim Result, TempChar As String
        Result = ""
        TempStr = Str
        For I = 0 To EncodeVNI.Length - 1
            Temp = EncodeVNI(I)
            ' A map line gives its code in the first three characters, trailing spaces removed,
            ' and its number in the last three; lines are applied in file order, so text replaced
            ' by an earlier line is no longer there for a later, overlapping code.
            TempChar = RTrim(Left$(Temp, 3))
            Temp2 = "|" & Right(Temp, 3)
            TempStr = Replace(TempStr, TempChar, (Temp2), 1)
        Next I
        I = 1
        Do While I <= Len(TempStr)
            TempChar = Mid$(TempStr, I, 1)
            If TempChar = Chr(13) Then
                Result = Result + Chr(13)
                I = I + 1
            ElseIf TempChar = Chr(10) Then
                Result = Result + Chr(10)
                I = I + 1
            ElseIf TempChar <> "|" Then
                Result = Result + TempChar
                I = I + 1
            Else
                ' Val of the three characters after "|": a nonzero number n adds
                ' UVowels.Substring(n + 1, 1) and skips the four-character marker, e.g. "|012"
                ' adds UVowels.Substring(13, 1), while a "|" without a number is kept as is.
                Temp = Val(Mid(TempStr, I + 1, 3))
                If Temp = 0 Then
                    Result = Result + TempChar
                    I = I + 1
                Else
                    Result = Result + UVowels.Substring(Temp + 1, 1)
                    I = I + 4
                End If
            End If
        Loop
        Return (Result)
    End Function
    ''' <summary>
    ''' Rewrites every cell of dt in place: kt 1 sends string cells through StringToString, any
    ''' other kt sends each non-null cell through MulticharToUnicode.
    ''' </summary>
    Private Sub ConvertVNToUnicode(ByVal Vowels As String, ByVal UVowels As String, ByVal kt As Integer, ByRef dt As DataTable)
        'Chuyen doi dataview truyen vao ve dang unicode ( kt =1 neu code la 1 char,
        'kt = 2 doi voi code kieu Multichar)
        Dim rowIdx As Integer
        Dim colIdx As Integer
        ' A Nothing table shows a message instead of throwing.
        If dt Is Nothing Then
            Thongbao("Không có dữ liệu để chuyển đổi", MsgBoxStyle.Critical)
        Else
            If dt.Rows.Count > 0 Then
                For rowIdx = 0 To dt.Rows.Count - 1
                    For colIdx = 0 To dt.Columns.Count - 1
                        If kt = 1 Then
                            If Not IsDBNull(dt.Rows(rowIdx)(colIdx)) And dt.Rows(rowIdx)(colIdx).GetType().ToString = "System.String" Then
                                dt.Rows(rowIdx)(colIdx) = StringToString(Vowels, UVowels, dt.Rows(rowIdx)(colIdx))
                            End If
                        Else
                            If Not IsDBNull(dt.Rows(rowIdx)(colIdx)) Then
                                dt.Rows(rowIdx)(colIdx) = MulticharToUnicode( _
                                    UVowels, dt.Rows(rowIdx)(colIdx))
                            End If
                        End If
                    Next
                Next
                ' AcceptChanges marks the rewritten rows unchanged, so a later data-adapter update
                ' does not send them as edits.
                dt.AcceptChanges()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Converts dt from a legacy Vietnamese encoding to Unicode using the map files in the
    ''' Encodings folder; past the blank-name and missing-file checks it returns True.
    ''' </summary>
    Public Function Convert_font(ByVal FontName As String, ByRef dt As DataTable) As Boolean
        'Ham nay dung chuyen doi font cho du lieu nguon dau vao
        'Tham so vao
        '   + Fontname: ten font chuyen doi. Ten font phai nam trong danh sach [TCVN|VNI|VISCII|VPS|VIQR]
        '   + dt: source table chua du lieu can chuyen doi
        'Ket qua tra ve : Boolean
        '   + true  : neu chuyen doi thanh cong
        '   + False : neu chuyen doi khong thanh cong

        If FontName.Trim = "" Then
            Thongbao("Không thể chuyển đổi được font chữ vì không biết tên font")
            Return False
        End If

        'Xac dinh duong dan : ten cua file cua font moi
        Dim Path_UnicodeVowels As String = GetLocalDirectory() & "UnicodeVowels.xml"
        Dim Path_VowelMap As String = ""    'Ten file cua bang map Font
        Dim UVowels As String = ""
        Dim Vowels As String = ""
        Dim ds As New DataSet
        If File.Exists(Path_UnicodeVowels) Then
            ds.ReadXml(Path_UnicodeVowels)
            If ds.Tables.Count > 0 Then
                ' The Unicode vowel string is the first field of the first row of the XML file's
                ' first table; a table with no rows throws here.
                Dim Row As DataRow = ds.Tables(0).Rows(0)
                UVowels = Row(0).ToString
            End If
        Else
            'Thong bao loi khong co file chua font chu Unicode
            Thongbao("Không thể chuyển đổi dữ liệu được vì không có file font unicode")
            Return False
        End If

        ' VPS, VISCII and TCVN are single-character maps read whole as one string; VNI and VIQR
        ' are line maps loaded into EncodeVNI. The match is case-sensitive, and any other name,
        ' such as "UniCode" or "VietRes" from getFont, leaves dt unchanged and still returns True.
        Select Case FontName
            Case "VPS"
                Path_VowelMap = GetLocalDirectory() & "VPSVowels.txt"
                Vowels = ReadTextFile(Path_VowelMap)
                ConvertVNToUnicode(Vowels, UVowels, 1, dt)
            Case "VISCII"
                Path_VowelMap = GetLocalDirectory() & "VISCIIVowels.txt"
                Vowels = ReadTextFile(Path_VowelMap)
                ConvertVNToUnicode(Vowels, UVowels, 1, dt)
            Case "TCVN"
                Path_VowelMap = GetLocalDirectory() & "TCVNVowels.txt"
                Vowels = ReadTextFile(Path_VowelMap)
                ConvertVNToUnicode(Vowels, UVowels, 1, dt)
            Case "VNI"
                Path_VowelMap = GetLocalDirectory() & "VNIVowelMap.txt"
                PopulateListBoxFromFile(Path_VowelMap)
                ConvertVNToUnicode(Vowels, UVowels, 2, dt)    'Chuyen doi van ban
            Case "VIQR"
                Path_VowelMap = GetLocalDirectory() & "VIQRVowelMap.txt"
                PopulateListBoxFromFile(Path_VowelMap)
                ConvertVNToUnicode(Vowels, UVowels, 2, dt)    'Chuyen doi van ban
        End Select
        dt.AcceptChanges()
        Return True
    End Function

    ''' <summary>
    ''' Replaces Value1 with Value2 inside one field of every row, writing the result back as a
    ''' string, then accepts the changes; a blank field name or an empty table does nothing.
    ''' </summary>
    Public Sub Replace_FieldValue(ByVal FieldName As String, ByVal Value1 As String, ByVal Value2 As String, _
                                  ByRef dt As DataTable)
        If FieldName.Trim() = "" Then Exit Sub
        If dt.Rows.Count > 0 Then
            For I As Integer = 0 To dt.Rows.Count - 1
                Dim r As DataRow = dt.Rows(I)
                r(FieldName) = Replace(r(FieldName).ToString(), Value1, Value2)
            Next
            dt.AcceptChanges()
        End If

    End Sub

    ''' <summary>
    ''' Appends four encoding names and selects the first; calling it on a list already filled
    ''' repeats the names.
    ''' </summary>
    Public Sub getFont(ByVal cmbName As Object)
        cmbName.Items.Add("TCVN")
        cmbName.Items.Add("VNI")
        cmbName.Items.Add("VietRes")
        cmbName.Items.Add("UniCode")
        cmbName.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Posts the log entry through PushNotification; errors reach the caller, so a normal return is
    ''' always True.
    ''' </summary>
    Public Function SendLogNguoidung(ByVal log As LogNguoiDung) As Boolean
        Try
            Dim Notification As PushNotification = New PushNotification()
            Notification.postDataSendLogNguoidung(log)
            Return True
        Catch ex As Exception
            Throw ex

        End Try

    End Function

    ''' <summary>
    ''' Opens the database connection and, on success, makes the first user found by UserName the
    ''' session's gobjUser; it returns False when the connection fails or no user is found, leaving
    ''' gobjUser unchanged.
    ''' </summary>
    Public Function AutoLogin(ByVal UserName As String) As Boolean
        Dim control As Boolean = New Connect_data().ConnectDatabase()
        If control Then
            Dim objUser_BLL As New Users_BLL()
            objUser_BLL = New Users_BLL(enumFindUser.ByUser, UserName, gLang_tran)

            If objUser_BLL.Count > 0 Then

                gobjUser = objUser_BLL.Users(0)

                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns a new table with one row per distinct combination of FieldNames' values, holding
    ''' only those columns with their types; e.g. rows (A,1), (B,2), (A,1) sort to (A,1), (A,1),
    ''' (B,2), of which (A,1) and (B,2) are kept. An empty source gives an empty table with the
    ''' columns.
    ''' </summary>
    Public Function SelectDistinct(ByVal SourceTable As DataTable, ByVal ParamArray FieldNames As String()) As DataTable
        ' Check if there are any column names given.
        If FieldNames Is Nothing OrElse FieldNames.Length = 0 Then
            Throw New ArgumentNullException("FieldNames")
        End If

        ' Build a local variable to store all last value loaded.
        Dim lastValues As Object() = New Object(FieldNames.Length - 1) {}

        ' Clone the table structure.
        ' Loop through all columns in the list and add them to our new table.
        Dim newTable As New DataTable()
        For Each field As String In FieldNames
            ' A name not found in SourceTable gives Nothing here, and the DataType access throws.
            newTable.Columns.Add(field, SourceTable.Columns(field).DataType)
        Next

        ' Select the row sorting by the specified columns.
        Dim sortedRows As DataRow() = SourceTable.[Select]("", String.Join(", ", FieldNames))
        For Each row As DataRow In sortedRows
            ' Begin with checking if the row is already added or not by
            ' calling fieldValuesAreEqual method.
            If Not fieldValuesAreEqual(lastValues, row, FieldNames) Then
                ' Add a new row to our detination table.
                newTable.Rows.Add(createRowClone(row, newTable.NewRow(), FieldNames))

                ' Assign this row to the last values loaded.
                setLastValues(lastValues, row, FieldNames)
            End If
        Next

        Return newTable
    End Function

    ' Checks if values of storing variables are equal to those fields
    ' in the current row of loop.
    Private Function fieldValuesAreEqual(ByVal lastValues As Object(), ByVal currentRow As DataRow, ByVal fieldNames As String()) As Boolean
        Dim areEqual As Boolean = True

        For i As Integer = 0 To fieldNames.Length - 1
            If lastValues(i) Is Nothing OrElse Not lastValues(i).Equals(currentRow(fieldNames(i))) Then
                areEqual = False
                Exit For
            End If
        Next

        Return areEqual
    End Function

    ' Create a clone row of source table.
    Private Function createRowClone(ByVal sourceRow As DataRow, ByVal newRow As DataRow, ByVal fieldNames As String()) As DataRow
        For Each field As String In fieldNames
            newRow(field) = sourceRow(field)
        Next

        Return newRow
    End Function

    ' Preserves the last values to avoid another loop.
    Private Sub setLastValues(ByVal lastValues As Object(), ByVal sourceRow As DataRow, ByVal fieldNames As String())
        For i As Integer = 0 To fieldNames.Length - 1
            lastValues(i) = sourceRow(fieldNames(i))
        Next
    End Sub

End Module
