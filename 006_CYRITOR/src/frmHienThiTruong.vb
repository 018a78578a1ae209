' Lets the user choose which fields are shown for one field group, and in what order, either as
' the system-wide default list or as the current user's own list. On load, the candidate fields
' become a two-level tree of group nodes over field nodes, and the current selection is read into
' mdtDaChon; that table's row order and Stt values are the display order, and a user with no saved
' list starts from the default. Checking or unchecking tree nodes adds or removes rows in that
' table, the up and down buttons swap neighbouring rows, and the list view is redrawn from the
' table each time. Saving deletes the stored list for the group and inserts every table row again.
' The shared flag gTruong_he_thong, switched by the radio buttons, decides which list is loaded
' and saved.
Imports ThienAn.BLL.Business
Imports ThienAn.hrUniLibrary
Imports ThienAn.UniLibrary.mdlCommon
Imports System.Windows.Forms

Public Class frmHienThiTruong
    ''' <summary>
    ''' Index of the list row last clicked; the up and down buttons move the table row at this
    ''' index.
    ''' </summary>
    Private Indx As Integer
    ''' <summary>
    ''' Working selection with columns Stt, FieldID, FieldName, FieldGroup and FieldSize; "Stt" and
    ''' "STT" name the same column because DataRow column lookup ignores case when only one column
    ''' matches.
    ''' </summary>
    Private mdtDaChon As DataTable
    ''' <summary>
    ''' Group whose selection is loaded and saved; mFieldGroup_List is only passed to the call that
    ''' loads the candidate fields for the tree.
    ''' </summary>
    Private mFieldGroup As Integer = 0
    Private mFieldGroup_List As String = ""

    ''' <summary>
    ''' Stays False until Load has finished, so the CheckedChanged raised when Load sets a radio
    ''' button does not reload the selection a second time.
    ''' </summary>
    Private Loader As Boolean = False

    Public Sub New(ByVal FieldGroup As Integer, ByVal FieldGroup_List As String)
        ' This call is required by the Windows Form Designer.
        mFieldGroup = FieldGroup
        mFieldGroup_List = FieldGroup_List
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub frmHienThiTruong_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            LsvFields(lsvDanh_sach)
            Dim dt As New DataTable
            Dim obj As New GarviLin.BLL.Business.HienThiTruong_BLL
            ' Fields_list disposes this table once the tree is built.
            dt = obj.Load_NhomTruongHienThi(gID_ph, mFieldGroup_List)
            dt.AcceptChanges()
            Fields_list(trvFields, dt)

            ' A user with no saved rows for this group falls back to the default list, so the list
            ' view is never empty just because nothing was saved yet.
            If gTruong_he_thong Then
                mdtDaChon = obj.Load_TruongHienThiMacDinh(mFieldGroup)
            Else
                mdtDaChon = obj.Load_TruongHienThiNguoiDung(mFieldGroup, gobjUser.UserID)
                If mdtDaChon.Rows.Count = 0 Then
                    mdtDaChon = obj.Load_TruongHienThiMacDinh(mFieldGroup)
                End If
            End If
            ' Passing the tree also ticks the group and field nodes of every selected row.
            Display_list(lsvDanh_sach, mdtDaChon, trvFields)

            ' Default lists can be edited only by supervisors; a user's own list can always be
            ' edited.
            If gTruong_he_thong And gobjUser.Supervisor = False Then
                cmdSave.Enabled = False
                trvFields.Enabled = False
                lsvDanh_sach.Enabled = False
                cmdUp.Enabled = False
                cmdDown.Enabled = False
            Else
                cmdSave.Enabled = True
                trvFields.Enabled = True
                lsvDanh_sach.Enabled = True
                cmdUp.Enabled = True
                cmdDown.Enabled = True
            End If
            If gTruong_he_thong Then
                radTruong_he_thong.Checked = True
            Else
                radTruong_nguoi_dung.Checked = True
            End If
            Loader = True
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmHienThiTruong_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        Dim gBrush As Brush = New _
        System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), _
        gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(gBrush, 0, 0, Me.Width, Me.Height)
        gBrush.Dispose()
    End Sub

    Private Sub trvFields_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvFields.AfterCheck
        ' Checked changes made in code (cascades, UnCheck_All, Checked_Node) raise AfterCheck with
        ' an Unknown action, so this filter keeps them from being handled again.
        If e.Action = TreeViewAction.ByKeyboard Or e.Action = TreeViewAction.ByMouse Then
            CheckNode(e.Node, e.Node.Checked)
            ' Field node tags are "group$#field$#size" and split into three parts, while group
            ' node tags split into one, so only field nodes pass the next test; rows for a group
            ' node's children were already added or removed by CheckChild.
            Dim Arr() As String = Split(e.Node.Tag, "$#")
            If Arr.Length > 1 Then
                If e.Node.Checked = False Then
                    UnCheckNode_deleted(Arr(1))
                Else
                    CheckNode_Added(Arr(1), e.Node.Text, CLng(Arr(0)), Arr(2))
                End If
            End If
            ' The list is redrawn without the tree, so tree ticks are left as the user set them.
            Display_list(lsvDanh_sach, mdtDaChon)
            ' Up and down stay disabled until a list row is clicked again, because Indx may no
            ' longer point at the intended row.
            SetButton(False)

        End If
    End Sub

    Private Sub LsvDanh_sach_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvDanh_sach.Click
        Try
            Indx = lsvDanh_sach.FocusedItem.Index
            SetButton(True)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub radTruong_he_thong_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radTruong_he_thong.CheckedChanged, radTruong_nguoi_dung.CheckedChanged
        Try
            ' Each radio button raises this event when it changes, so one click runs the handler
            ' for both the button that was cleared and the one that was set.
            If Not Loader Then Exit Sub
            If radTruong_he_thong.Checked = True Then
                gTruong_he_thong = True
            Else
                cmdFieldDefault.Visible = False
                gTruong_he_thong = False
            End If

            If gTruong_he_thong And gobjUser.Supervisor = False Then
                cmdSave.Enabled = False
                trvFields.Enabled = False
                lsvDanh_sach.Enabled = False
                cmdUp.Enabled = False
                cmdDown.Enabled = False
            Else
                cmdSave.Enabled = True
                trvFields.Enabled = True
                lsvDanh_sach.Enabled = True
                cmdUp.Enabled = True
                cmdDown.Enabled = True
            End If

            Dim obj As New GarviLin.BLL.Business.HienThiTruong_BLL
            If gTruong_he_thong Then
                mdtDaChon = obj.Load_TruongHienThiMacDinh(mFieldGroup)
            Else
                mdtDaChon = obj.Load_TruongHienThiNguoiDung(mFieldGroup, gobjUser.UserID)
                If mdtDaChon.Rows.Count = 0 Then
                    mdtDaChon = obj.Load_TruongHienThiMacDinh(mFieldGroup)
                End If
            End If
            ' Clears every tick before Display_list ticks only the nodes of the newly loaded list.
            UnCheck_All(trvFields.Nodes)
            Display_list(lsvDanh_sach, mdtDaChon, trvFields)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If lsvDanh_sach.Items.Count <= 0 Then
                mdlMsg.Thongbao("Bạn phải chọn ít nhất một trường hiển thị", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' Delete runs before any insert, so the stored list for the group is replaced rather
            ' than added to.
            If mdtDaChon.Rows.Count = 0 Then : Exit Sub : End If
            Dim obj As New GarviLin.BLL.Business.HienThiTruong_BLL
            If gTruong_he_thong Then
                obj.Delete_FielDefaul(mFieldGroup)
            Else
                obj.Delete_FielUser(mFieldGroup, gobjUser.UserID)
            End If

            Dim drD As DataRow
            For Each drD In mdtDaChon.Rows
                If gTruong_he_thong Then
                    ' Each row's Stt is saved as its order, which the table keeps equal to its
                    ' position.
                    obj.Insert_FieldDefault(mFieldGroup, drD("FieldID"), drD("STT"))
                Else
                    obj.Insert_FieldUser(gobjUser.UserID, drD("FieldID"), mFieldGroup, drD("STT"))
                End If
            Next
            Me.Close()
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdFieldDefault_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFieldDefault.Click
        Try
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUp.Click
        MoveUp(Indx)
        ' At Indx 0 MoveUp does nothing and Indx becomes -1; Lsv_Selected then clamps it back to 0
        ' through its ByRef parameter.
        Indx -= 1
        Display_list(lsvDanh_sach, mdtDaChon)
        Lsv_Selected(lsvDanh_sach, Indx)
    End Sub

    Private Sub cmdDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDown.Click
        MoveDown(Indx)
        ' On the last row, for example Indx 4 of 5, MoveDown does nothing, Indx becomes 5, and
        ' Lsv_Selected clamps it to 4.
        Indx += 1
        Display_list(lsvDanh_sach, mdtDaChon)
        Lsv_Selected(lsvDanh_sach, Indx)
    End Sub

    ''' <summary>
    ''' Ind is ByRef, so the clamped value is written back into Indx.
    ''' </summary>
    Private Sub Lsv_Selected(ByVal lsv As ListView, ByRef Ind As Integer)
        If Ind < 0 Then
            Ind = 0
        ElseIf Ind > lsv.Items.Count - 1 Then
            Ind = lsv.Items.Count - 1
        End If
        If lsv.Items.Count > 0 Then lsv.Items(Ind).Selected = True
        lsv.Select()

    End Sub

    Private Sub SetButton(ByVal Trangthai As Boolean)
        cmdUp.Enabled = Trangthai
        cmdDown.Enabled = Trangthai
    End Sub

    ''' <summary>
    ''' Walks the whole tree depth first, including grandchildren.
    ''' </summary>
    Private Sub UnCheck_All(ByVal Nodes As TreeNodeCollection)
        For Each node As TreeNode In Nodes
            node.Checked = False
            UnCheck_All(node.Nodes)
        Next
    End Sub

#Region " Lấy danh sách trường "

    Public Sub LsvFields(ByVal lsv As ListView)
        lsv.Clear()
        ' FieldID and FieldSize have width 0, so they are hidden; item text holds FieldID, and
        ' sub-items 1 to 3 hold STT, name and size.
        lsv.Columns.Add("FieldID", 0, HorizontalAlignment.Right)
        lsv.Columns.Add("STT", 40, HorizontalAlignment.Center).TextAlign = HorizontalAlignment.Center
        lsv.Columns.Add("Tên trường được chọn", 183, HorizontalAlignment.Left)
        lsv.Columns.Add("FieldSize", 0, HorizontalAlignment.Center)
    End Sub

    Public Sub Fields_list(ByVal trvFields As TreeView, ByVal dt As DataTable)
        Try

            trvFields.Nodes.Clear()
            If dt Is Nothing Then Exit Sub

            ' An empty or missing table leaves the tree cleared.
            If dt.Rows.Count <= 0 Then : Exit Sub : End If

            Dim dr As DataRow

            'Nhom truong tu

            Dim Field_old As Integer = 0
            Dim group_id As Integer = -1
            Dim field_index As Integer = 0

            Dim trNode As New TreeNode
            For Each dr In dt.Rows

                ' A new group node opens whenever FieldGroup differs from the previous row's, so
                ' rows must arrive with each group's rows adjacent; otherwise one group shows up
                ' as several nodes.
                If Field_old <> dr("FieldGroup") Then

                    group_id += 1
                    trvFields.Nodes.Add(dr("GroupName"))
                    trvFields.Nodes(group_id).Tag = dr("FieldGroup").ToString

                    field_index = 0
                End If

                trvFields.Nodes(group_id).Nodes.Add(dr("FieldName"))
                ' This tag format is what AfterCheck, CheckChild and Checked_Node split or search.
                trvFields.Nodes(group_id).Nodes(field_index).Tag = dr("FieldGroup") & "$#" & dr("FieldID") & "$#" & dr("FieldSize")
                trvFields.Nodes(group_id).Nodes(field_index).ImageIndex = 1
                trvFields.Nodes(group_id).Nodes(field_index).SelectedImageIndex = 1
                field_index += 1
                Field_old = CInt(dr("FieldGroup"))
            Next
            dt.Dispose()

        Catch
        End Try
    End Sub

    Public Sub Display_list(ByVal lsv As ListView, ByVal dt As DataTable, Optional ByVal trv As TreeView = Nothing)
        Dim i As Integer = 0
        lsv.Items.Clear()
        If dt.Rows.Count <= 0 Then : Exit Sub : End If
        For Each dr As DataRow In dt.Rows
            lsv.Items.Add(dr("FieldID").ToString)
            ' The STT column shows the list position i + 1, not the table's Stt value.
            lsv.Items(i).SubItems.Add(i + 1)
            lsv.Items(i).SubItems.Add(dr("FieldName").ToString)
            lsv.Items(i).SubItems.Add(dr("FieldSize").ToString)
            If trv IsNot Nothing Then
                Checked_Node(trv.Nodes, CLng(dr("FieldGroup")), dr("FieldID"))
            End If
            i += 1
        Next
    End Sub

    Private Sub Checked_Node(ByVal Nodes As TreeNodeCollection, ByVal GroupID As Long, ByVal FieldID As String)
        Dim node As TreeNode
        For Each node In Nodes
            ' The trailing "$#" stops partial matches: for group 3 and field 1, "3$#1$#" matches
            ' tag "3$#1$#10" but not "3$#12$#10". The whole-string comparison matches only group
            ' nodes, whose tag is the bare group ID.
            If node.Tag = CStr(GroupID) Or InStr(node.Tag, CStr(GroupID) & "$#" & FieldID & "$#") > 0 Then
                node.Checked = True
                node.Expand()
            End If
            Checked_Node(node.Nodes, GroupID, FieldID)
        Next
    End Sub

    ''' <summary>
    ''' Checking cascades to every descendant and every ancestor; unchecking cascades down and
    ''' clears the parent only when none of its other descendants is still checked.
    ''' </summary>
    Public Sub CheckNode(ByVal node As TreeNode, ByVal blnCheck As Boolean)

        If node Is Nothing Then
            Exit Sub
        End If

        If blnCheck Then
            Call CheckChild(node, blnCheck)
            Call CheckParent(node, blnCheck)
        Else
            Call CheckChild(node, blnCheck)
            ' For a top-level node, Parent is Nothing, HasChildCheck returns False, and
            ' CheckParent finds no parent and stops.
            If (Not Me.HasChildCheck(node.Parent)) Then
                Call CheckParent(node, blnCheck)
            End If
        End If

    End Sub

    Private Sub CheckChild(ByVal Node As TreeNode, ByVal blnCheck As Boolean)
        If Node Is Nothing Then
            Return
        End If

        Dim ndChild As TreeNode
        ndChild = Node.FirstNode
        If blnCheck Then
            ' The first clause is true for any node, so the loop simply walks siblings until
            ' NextNode returns Nothing.
            While (ndChild Is Node.LastNode Or (Not ndChild Is Node.LastNode)) And Not ndChild Is Nothing
                Dim Arr() As String = Split(ndChild.Tag, "$#")
                ' Only field nodes, whose tags have three parts, add rows to the selection.
                If Arr.Length > 2 Then
                    CheckNode_Added(Arr(1), ndChild.Text, CLng(Arr(0)), Arr(2))
                End If
                ndChild.Checked = True
                Call CheckChild(ndChild, blnCheck)
                ndChild = ndChild.NextNode
            End While
        Else
            While (ndChild Is Node.LastNode Or (Not ndChild Is Node.LastNode)) And Not ndChild Is Nothing
                Dim Arr() As String = Split(ndChild.Tag, "$#")
                If Arr.Length > 1 Then
                    UnCheckNode_deleted(Arr(1))
                End If
                ndChild.Checked = False
                Call CheckChild(ndChild, blnCheck)
                ndChild = ndChild.NextNode
            End While

        End If

    End Sub

    Private Sub CheckParent(ByVal Node As TreeNode, ByVal blnCheck As Boolean)
        If Node Is Nothing Then
            Return
        End If


        Dim ndParent As TreeNode
        ndParent = Node.Parent
        If blnCheck Then


            If Not ndParent Is Nothing Then
                ndParent.Checked = True
                Call CheckParent(ndParent, blnCheck)
            End If


        Else
            If Not ndParent Is Nothing Then
                ndParent.Checked = False
                ' Climbs further only while the next ancestor has no checked descendant left.
                If (Not Me.HasChildCheck(ndParent.Parent)) Then
                    Call CheckParent(ndParent, blnCheck)
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Depth-first search for any checked descendant; for Nothing it falls through and returns the
    ''' Boolean default False.
    ''' </summary>
    Private Function HasChildCheck(ByVal Node As TreeNode) As Boolean
        If Not Node Is Nothing Then
            Dim ndChild As TreeNode
            ndChild = Node.FirstNode
            Do Until ndChild Is Nothing
                If ndChild.Checked Then
                    Return True
                End If
                If Me.HasChildCheck(ndChild) Then
                    Return True
                End If
                ndChild = ndChild.NextNode
            Loop
            Return False

        End If
    End Function


    ''' <summary>
    ''' Removes the first row with this FieldID and renumbers the rows after it. For example, with
    ''' Stt 1,2,3,4, deleting the row with Stt 2 gives the later rows Stt 2 and 3.
    ''' </summary>
    Private Sub UnCheckNode_deleted(ByVal FieldID As String)
        If mdtDaChon.Rows.Count <= 0 Then : Exit Sub : End If
        Dim i, Stt As Integer
        Dim ok As Boolean = False
        For i = 0 To mdtDaChon.Rows.Count - 1
            If mdtDaChon.Rows(i)("FieldID").ToString = FieldID Then
                ok = True
                Exit For
            End If
        Next
        If ok = False Then : Exit Sub : End If
        Stt = CInt(mdtDaChon.Rows(i)("Stt"))
        ' If the row was Unchanged, Delete only marks it, so it stays at index i and the loop
        ' below skips it by RowState; AcceptChanges then removes it.
        mdtDaChon.Rows(i).Delete()

        ' When the deleted row was last, no other row needs a new number.
        If i <> mdtDaChon.Rows.Count - 1 Then
            For j As Integer = i To mdtDaChon.Rows.Count - 1
                Dim dr As DataRow = mdtDaChon.Rows(j)
                If dr.RowState <> DataRowState.Deleted Then
                    dr("Stt") = Stt
                    Stt += 1
                End If
                dr = Nothing
            Next
        End If
        mdtDaChon.AcceptChanges()
    End Sub

    Private Sub CheckNode_Added(ByVal FieldID As String, Optional ByVal FieldName As String = "", Optional ByVal FieldGroup As Long = 0, Optional ByVal FieldSize As Double = 1)
        Dim stt As Integer = 1
        If mdtDaChon.Rows.Count > 0 Then
            ' New rows go to the end with the last row's Stt plus one, or 1 when the table is
            ' empty.
            stt = mdtDaChon.Rows(mdtDaChon.Rows.Count - 1)("Stt") + 1
        End If

        Dim dr As DataRow = mdtDaChon.NewRow
        With dr
            .Item("Stt") = stt
            .Item("FieldID") = FieldID
            .Item("FieldName") = FieldName
            .Item("FieldGroup") = FieldGroup
            .Item("FieldSize") = FieldSize
        End With
        mdtDaChon.Rows.Add(dr)
        mdtDaChon.AcceptChanges()
    End Sub

    Private Sub MoveUp(ByVal Indx As Integer)
        Try
            ' Row 0 cannot move up, and indexes beyond the table are ignored.
            If Indx <= 0 Or Indx >= mdtDaChon.Rows.Count Then : Exit Sub : End If
            Dim itemp() As Object
            itemp = mdtDaChon.Rows(Indx).ItemArray
            ' The rows' whole values are swapped, and then STT is corrected. With rows 2 (STT 3,
            ' field A) and 3 (STT 4, field B) and Indx 3, row 3 takes A's values and STT 3 becomes
            ' 4, while row 2 takes B's values and STT 4 becomes 3.
            mdtDaChon.Rows(Indx).ItemArray = mdtDaChon.Rows(Indx - 1).ItemArray
            With mdtDaChon.Rows(Indx)
                .Item("STT") += 1
            End With
            mdtDaChon.Rows(Indx - 1).ItemArray = itemp
            With mdtDaChon.Rows(Indx - 1)
                .Item("STT") -= 1

            End With
            mdtDaChon.AcceptChanges()


        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub MoveDown(ByVal Indx As Integer)
        Try
            ' The last row cannot move down; like MoveUp, this swaps values and then shifts each
            ' STT by one so STT keeps matching position.
            If Indx < 0 Or Indx >= mdtDaChon.Rows.Count - 1 Then : Exit Sub : End If
            Dim itemp() As Object
            itemp = mdtDaChon.Rows(Indx).ItemArray
            mdtDaChon.Rows(Indx).ItemArray = mdtDaChon.Rows(Indx + 1).ItemArray
            With mdtDaChon.Rows(Indx)
                .Item("STT") -= 1

            End With
            mdtDaChon.Rows(Indx + 1).ItemArray = itemp
            With mdtDaChon.Rows(Indx + 1)
                .Item("STT") += 1

            End With
            mdtDaChon.AcceptChanges()
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region

End Class
