Imports GarviLin.UniLibrary

Namespace GarviLin.Catalogue
    ''' <summary>
    ''' The catalogue window that every frmDM* form is: the rows of one table in a grid, and below
    ''' it one box per field with Thêm mới / Ghi / Xoá / Đóng. Each frmDM* names its table, key
    ''' column and fields (AddField) in its constructor. A "code" field must be filled and unique,
    ''' a "name" or "lookup" field must be filled, a "number" field must be a number. After any
    ''' change made in a dialog Tag is 1, so the caller knows to reload its list (an MDI window's Tag
    ''' keeps the function ID that the main window puts there).
    ''' SetFilter keeps a window to the rows of one kind (e.g. one grading scale) of a shared table.
    ''' </summary>
    Partial Public Class frmDanhMuc
        Inherits Form

        ''' <summary>
        ''' Table and key column that every BangDanhMuc_BLL made by NewBLL works on. Key values are
        ''' read with CInt, so the key must be an integer.
        ''' </summary>
        Private mTable As String
        Private mKey As String
        ''' <summary>
        ''' Key of the row shown in the boxes. 0 means no row, and then Ghi inserts instead of
        ''' updating.
        ''' </summary>
        Private mID As Integer = 0
        ''' <summary>
        ''' True while Load_DanhMuc rebinds the grid, so that SelectionChanged does not run Show_Row
        ''' on a half-built grid.
        ''' </summary>
        Private mLoading As Boolean = False
        ''' <summary>
        ''' Empty unless SetFilter is called; copied into each BLL by NewBLL.
        ''' </summary>
        Private mFilterField As String = ""
        Private mFilterValue As Object = Nothing
        ''' <summary>
        ''' These lists run in parallel. Index i in each one belongs to the i-th AddField call, and
        ''' the loops below rely on that.
        ''' </summary>
        Private ReadOnly mFields As New List(Of String)
        Private ReadOnly mCaptions As New List(Of String)
        Private ReadOnly mKinds As New List(Of String)
        Private ReadOnly mLookups As New List(Of String)
        ''' <summary>
        ''' Holds the ComboBox for a lookup field and the TextBox for any other kind.
        ''' </summary>
        Private ReadOnly mInputs As New List(Of Control)

        Friend WithEvents grdViewDanhMuc As DataGridView
        Friend WithEvents pnlEdit As Panel
        Friend WithEvents cmdAdd As Button
        Friend WithEvents cmdSave As Button
        Friend WithEvents cmdDelete As Button
        Friend WithEvents cmdClose As Button

        ''' <summary>
        ''' The grid and the panel are built here because AddField, called next by the derived
        ''' constructor, places its boxes and buttons on pnlEdit.
        ''' </summary>
        Public Sub New(ByVal TableName As String, ByVal KeyField As String, ByVal Caption As String)
            mTable = TableName
            mKey = KeyField
            Text = Caption
            Name = Me.GetType().Name
            ClientSize = New Size(820, 560)
            StartPosition = FormStartPosition.CenterScreen
            grdViewDanhMuc = New DataGridView With {.Name = "grdViewDanhMuc", .Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, _
                .AllowUserToDeleteRows = False, .MultiSelect = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, _
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill, .RowHeadersWidth = 24}
            pnlEdit = New Panel With {.Name = "pnlEdit", .Dock = DockStyle.Bottom, .Height = 80}
            cmdAdd = New Button With {.Name = "cmdAdd", .Text = "Thêm mới", .Size = New Size(90, 28)}
            cmdSave = New Button With {.Name = "cmdSave", .Text = "Ghi", .Size = New Size(90, 28)}
            cmdDelete = New Button With {.Name = "cmdDelete", .Text = "Xoá", .Size = New Size(90, 28)}
            cmdClose = New Button With {.Name = "cmdClose", .Text = "Đóng", .Size = New Size(90, 28)}
            pnlEdit.Controls.AddRange(New Control() {cmdAdd, cmdSave, cmdDelete, cmdClose})
            ' The grid is added before the panel. Docking then places the bottom panel first and
            ' lets the grid fill the space that is left, so it does not slide under the panel.
            Controls.Add(grdViewDanhMuc)
            Controls.Add(pnlEdit)
        End Sub

        ''' <summary>
        ''' One field of the table: Kind is "code", "name", "number", "lookup" or "" (free text);
        ''' Lookup, for "lookup" only, is "Table,Key,Name" of the catalogue the value comes from.
        ''' </summary>
        Protected Sub AddField(ByVal Field As String, ByVal Caption As String, Optional ByVal Kind As String = "", Optional ByVal Lookup As String = "")
            ' n is the new field's index. Fields go in two columns 400 px apart and 30 px per row,
            ' so the third field (n = 2) lands at x = 12, y = 40.
            Dim n As Integer = mFields.Count
            mFields.Add(Field)
            mCaptions.Add(Caption)
            mKinds.Add(Kind)
            mLookups.Add(Lookup)
            Dim x As Integer = 12 + (n Mod 2) * 400
            Dim y As Integer = 10 + (n \ 2) * 30
            Dim lbl As New Label With {.Name = "lbl" & Field, .Text = Caption, .Location = New Point(x, y + 3), .Size = New Size(130, 20)}
            Dim ctl As Control
            ' DropDownList allows only values from the lookup table, so a lookup box holds a key
            ' or nothing.
            If Kind = "lookup" Then
                ctl = New ComboBox With {.Name = "cmb" & Field, .DropDownStyle = ComboBoxStyle.DropDownList}
            Else
                ctl = New TextBox With {.Name = "txt" & Field}
            End If
            ctl.Location = New Point(x + 135, y)
            ctl.Size = New Size(250, 22)
            pnlEdit.Controls.Add(lbl)
            pnlEdit.Controls.Add(ctl)
            mInputs.Add(ctl)
            ' (n + 2) \ 2 is the number of rows of fields so far. Each call moves the buttons
            ' below the last row, so the final call decides where they end up.
            Dim yButtons As Integer = 10 + ((n + 2) \ 2) * 30
            Dim cmds() As Button = {cmdAdd, cmdSave, cmdDelete, cmdClose}
            For k As Integer = 0 To cmds.Length - 1
                cmds(k).Location = New Point(12 + k * 100, yButtons)
            Next
            pnlEdit.Height = yButtons + 40
        End Sub

        ''' <summary>The window holds only the table's rows with Value in Field; new rows get it.</summary>
        Protected Sub SetFilter(ByVal Field As String, ByVal Value As Object)
            mFilterField = Field
            mFilterValue = Value
        End Sub

        ''' <summary>
        ''' A new BLL is built for each operation and carries the filter, so loads, checks and
        ''' writes all apply it.
        ''' </summary>
        Private Function NewBLL() As BangDanhMuc_BLL
            Return New BangDanhMuc_BLL(mTable, mKey) With {.FilterField = mFilterField, .FilterValue = mFilterValue}
        End Function

        Private Sub frmDanhMuc_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
            Try
                For i As Integer = 0 To mFields.Count - 1
                    ' The lookup combos are bound before the first Load_DanhMuc, because Show_Row
                    ' sets SelectedValue and that needs a DataSource. Lookup is split into table,
                    ' key column and display column.
                    If mKinds(i) = "lookup" Then
                        Dim l() As String = mLookups(i).Split(","c)
                        Dim cmb As ComboBox = CType(mInputs(i), ComboBox)
                        ' If the Lookup string has fewer than three comma parts, the split array
                        ' is too short and the Catch below shows the error.
                        cmb.DataSource = (New GarviLin.BLL.Business.DanhMuc_BLL).DanhMuc_Load(l(0), l(1), l(2))
                        cmb.DisplayMember = l(2)
                        cmb.ValueMember = l(1)
                    End If
                Next
                ' Passing 0 selects the first row.
                Load_DanhMuc(0)
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        End Sub

        ''' <summary>Fills the grid; a lookup field shows the looked-up name in place of its ID.</summary>
        Private Sub Load_DanhMuc(ByVal SelectID As Integer)
            ' Each lookup field adds a subquery that names the looked-up row. For frmDMHuyen this
            ' gives ", (SELECT l.Ten_tinh FROM hrTinh l WHERE l.ID_tinh = t.ID_tinh) AS
            ' ID_tinh_ten", with t as the outer table.
            Dim extra As String = ""
            For i As Integer = 0 To mFields.Count - 1
                If mKinds(i) = "lookup" Then
                    Dim l() As String = mLookups(i).Split(","c)
                    extra &= ", (SELECT l." & l(2) & " FROM " & l(0) & " l WHERE l." & l(1) & " = t." & mFields(i) & ") AS " & mFields(i) & "_ten"
                End If
            Next
            mLoading = True
            Dim dt As DataTable = NewBLL().Load_List(extra)
            grdViewDanhMuc.DataSource = dt.DefaultView
            ' All columns are hidden first, so the key and the raw lookup IDs stay hidden. Then
            ' only the declared fields are shown, in AddField order and under their captions.
            For Each col As DataGridViewColumn In grdViewDanhMuc.Columns
                col.Visible = False
            Next
            For i As Integer = 0 To mFields.Count - 1
                Dim colName As String = If(mKinds(i) = "lookup", mFields(i) & "_ten", mFields(i))
                ' A field whose column is not in the result is skipped instead of failing.
                Dim col As DataGridViewColumn = FindColumn(colName)
                If col IsNot Nothing Then
                    col.Visible = True
                    col.HeaderText = mCaptions(i)
                    col.DisplayIndex = i
                End If
            Next
            mLoading = False
            ' mID is cleared so that a result with no rows leaves the window ready to add.
            mID = 0
            ' The current cell must be in a visible column, because a hidden one cannot be made
            ' current. This line reads mKinds(0), so at least one AddField is needed.
            Dim first As DataGridViewColumn = FindColumn(If(mKinds(0) = "lookup", mFields(0) & "_ten", mFields(0)))
            For Each r As DataGridViewRow In grdViewDanhMuc.Rows
                ' With SelectID 0 the first row is taken; otherwise the row whose key equals
                ' SelectID. If no row matches, the current cell stays where the binding put it.
                If first IsNot Nothing AndAlso (SelectID = 0 OrElse CInt(CType(r.DataBoundItem, DataRowView)(mKey)) = SelectID) Then
                    grdViewDanhMuc.CurrentCell = r.Cells(first.Index)
                    Exit For
                End If
            Next
            ' Called directly because selection events were ignored while mLoading was set.
            Show_Row()
        End Sub

        Private Function FindColumn(ByVal Name As String) As DataGridViewColumn
            For Each col As DataGridViewColumn In grdViewDanhMuc.Columns
                ' Columns are matched on DataPropertyName without regard to case. The result is
                ' Nothing if there is no match.
                If String.Equals(col.DataPropertyName, Name, StringComparison.OrdinalIgnoreCase) Then Return col
            Next
            Return Nothing
        End Function

        Private Sub grdViewDanhMuc_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles grdViewDanhMuc.SelectionChanged
            If Not mLoading Then Show_Row()
        End Sub

        ''' <summary>The boxes show the current row; with no row they are empty and Ghi adds.</summary>
        Private Sub Show_Row()
            Dim drv As DataRowView = Nothing
            ' TryCast gives Nothing when there is no current row or it is not bound to a
            ' DataRowView; Clear_Inputs then also sets mID to 0.
            If grdViewDanhMuc.CurrentRow IsNot Nothing Then drv = TryCast(grdViewDanhMuc.CurrentRow.DataBoundItem, DataRowView)
            If drv Is Nothing Then
                Clear_Inputs()
                Return
            End If
            mID = CInt(drv(mKey))
            For i As Integer = 0 To mFields.Count - 1
                If mKinds(i) = "lookup" Then
                    ' A null lookup value is passed on as it is, while for text boxes
                    ' DBNull.ToString() gives an empty string.
                    CType(mInputs(i), ComboBox).SelectedValue = drv(mFields(i))
                Else
                    mInputs(i).Text = drv(mFields(i)).ToString()
                End If
            Next
        End Sub

        Private Sub Clear_Inputs()
            mID = 0
            For i As Integer = 0 To mFields.Count - 1
                If mKinds(i) = "lookup" Then
                    ' SelectedIndex -1 leaves the combo empty, so its SelectedValue is Nothing and
                    ' Ghi asks for it.
                    CType(mInputs(i), ComboBox).SelectedIndex = -1
                Else
                    mInputs(i).Text = ""
                End If
            Next
        End Sub

        ''' <summary>
        ''' Only the boxes are cleared and mID set to 0; the grid row stays selected until the next
        ''' reload.
        ''' </summary>
        Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAdd.Click
            Clear_Inputs()
            If mInputs.Count > 0 Then mInputs(0).Focus()
        End Sub

        ''' <summary>Checks the boxes, then adds a row (after Thêm mới) or saves the current one.</summary>
        Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click
            Try
                Dim clsDM As BangDanhMuc_BLL = NewBLL()
                Dim values As New List(Of Object)
                ' The values are collected in mFields order, which is the order Insert and Update
                ' pair them with field names. The first box that fails stops the save with nothing
                ' written.
                For i As Integer = 0 To mFields.Count - 1
                    Dim v As Object
                    If mKinds(i) = "lookup" Then
                        v = CType(mInputs(i), ComboBox).SelectedValue
                    Else
                        v = mInputs(i).Text.Trim()
                        ' A blank or all-space box becomes Nothing, so an optional field is sent
                        ' without a value and a required one fails the next check.
                        If CStr(v) = "" Then v = Nothing
                    End If
                    If v Is Nothing AndAlso (mKinds(i) = "code" Or mKinds(i) = "name" Or mKinds(i) = "lookup") Then
                        Thongbao("Bạn phải nhập " & mCaptions(i).ToLower() & " !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        mInputs(i).Focus()
                        Exit Sub
                    End If
                    ' A number is stored as the parsed Double, not as its text. An empty optional
                    ' number box is not parsed.
                    If v IsNot Nothing AndAlso mKinds(i) = "number" Then
                        Dim d As Double
                        If Not Double.TryParse(CStr(v), d) Then
                            Thongbao(mCaptions(i) & " phải là số !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            mInputs(i).Focus()
                            Exit Sub
                        End If
                        v = d
                    End If
                    ' Uniqueness is tested only after the box is known to be filled. The current
                    ' mID is passed along with the value.
                    If v IsNot Nothing AndAlso mKinds(i) = "code" AndAlso clsDM.CheckExist(mFields(i), CStr(v), mID) Then
                        Thongbao(mCaptions(i) & " '" & CStr(v) & "' đã có, bạn phải nhập lại !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        mInputs(i).Focus()
                        Exit Sub
                    End If
                    values.Add(v)
                Next
                ' When inserting, the new key from Insert replaces 0, so the reload can select the
                ' row just added.
                Dim id As Integer = mID
                If id = 0 Then
                    id = clsDM.Insert(mFields, values)
                Else
                    clsDM.Update(id, mFields, values)
                End If
                ' Tag is set only after a successful write and only when the window is modal.
                If Me.Modal Then Me.Tag = 1
                Load_DanhMuc(id)
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        End Sub

        Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDelete.Click
            Try
                ' With no selected row, or after Thêm mới, there is nothing to delete and no
                ' question is asked.
                If mID = 0 Then Exit Sub
                If Thongbao("Bạn có chắc chắn muốn xoá dòng đang chọn không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) <> MsgBoxResult.Yes Then Exit Sub
                NewBLL().Delete(mID)
                If Me.Modal Then Me.Tag = 1
                ' After the delete the grid reloads and selects its first row, or clears the boxes
                ' if the table is now empty.
                Load_DanhMuc(0)
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        End Sub

        Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
            Me.Close()
        End Sub
    End Class
End Namespace
