''' <summary>
''' Shows field groups and their fields as a checkable tree and keeps mdtDaChon, a table of the
''' chosen fields with an order number (STT) for each, in step with the ticks. Load_Truong_HienThi
''' builds the tree, loads the saved choice and ticks the matching nodes. The saved choice is the
''' default set when gTruong_he_thong is set; otherwise it is the current user's set, falling back
''' to the default set when the user's set is empty. Each tick made by the user cascades through the
''' tree, adds or removes rows in mdtDaChon, rewrites the stored set through HienThiTruong_BLL and
''' raises TreeNodeTruongHienThiSelected_. Load_Truong_HienThi must run before any tick, because
''' every handler reads mdtDaChon.
''' </summary>
Public Class TruongHienThi
    Dim mFieldGroup As Integer = 102
    Dim mFieldGroup_List As String = ""
    ''' <summary>
    ''' Chosen fields with columns FieldID, STT, FieldName, FieldGroup and FieldSize, kept in STT
    ''' order; it stays Nothing until Load_Truong_HienThi or cmdTruongSTT_Click fills it.
    ''' </summary>
    Dim mdtDaChon As DataTable
    ''' <summary>
    ''' Raised after the stored selection is rewritten from a tick, or after the order dialog
    ''' closes.
    ''' </summary>
    Public Event TreeNodeTruongHienThiSelected_()

#Region "Phần thiết kế riêng"
    ''' <summary>
    ''' FieldGroup picks which saved selection is loaded and later stored, and FieldGroup_List picks
    ''' which groups appear in the tree; both are kept for the click handlers and the order dialog.
    ''' </summary>
    Public Sub Load_Truong_HienThi(ByVal FieldGroup As Integer, ByVal FieldGroup_List As String)
        mFieldGroup = FieldGroup
        mFieldGroup_List = FieldGroup_List

        Try
            Dim dtTruong As New DataTable
            Dim bl As New GarviLin.BLL.Business.HienThiTruong_BLL

            dtTruong = bl.Load_NhomTruongHienThi(gID_ph, mFieldGroup_List)
            dtTruong.AcceptChanges()
            Me.Fields_list(trvFields, dtTruong)

            If gTruong_he_thong = True Then
                mdtDaChon = bl.Load_TruongHienThiMacDinh(mFieldGroup)
            Else
                mdtDaChon = bl.Load_TruongHienThiNguoiDung(mFieldGroup, gobjUser.UserID)
                If mdtDaChon.Rows.Count = 0 Then mdtDaChon = bl.Load_TruongHienThiMacDinh(mFieldGroup)
            End If

            Me.Display_list(mdtDaChon, trvFields)

            ' The tree is read-only when the system default set is being edited by a user who is
            ' not a supervisor.
            If gTruong_he_thong = True And gobjUser.Supervisor = False Then
                trvFields.Enabled = False
            Else
                trvFields.Enabled = True
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

    Private Sub cmdTruongSTT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTruongSTT.Click
        ' The dialog gets the same group values, and afterwards the selection is read again from
        ' storage so the table and the ticks match what is stored.
        Dim f As New frmHienThiTruong(mFieldGroup, mFieldGroup_List)
        f.ShowDialog()
        f.Dispose()

        Dim bl As New GarviLin.BLL.Business.HienThiTruong_BLL
        If gTruong_he_thong = True Then
            mdtDaChon = bl.Load_TruongHienThiMacDinh(mFieldGroup)
        Else
            mdtDaChon = bl.Load_TruongHienThiNguoiDung(mFieldGroup, gobjUser.UserID)
            If mdtDaChon.Rows.Count = 0 Then mdtDaChon = bl.Load_TruongHienThiMacDinh(mFieldGroup)
        End If

        ' Display_list only sets ticks and never clears them, so every node is unticked first.
        UnCheck_All(trvFields.Nodes)
        Me.Display_list(mdtDaChon, trvFields)
        If gTruong_he_thong = True And gobjUser.Supervisor = False Then
            trvFields.Enabled = False
        Else
            trvFields.Enabled = True
        End If

        RaiseEvent TreeNodeTruongHienThiSelected_()
    End Sub
    Private Sub trvFields_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvFields.AfterCheck
        ' Setting Checked in code (Display_list, UnCheck_All, the cascade helpers) raises
        ' AfterCheck with action Unknown, so only real mouse or keyboard ticks reach the saving
        ' logic; this also stops the cascade from re-entering this handler.
        If e.Action = TreeViewAction.ByKeyboard Or e.Action = TreeViewAction.ByMouse Then
            CheckNode(e.Node, e.Node.Checked)

            ' A field node's tag splits into group, FieldID and FieldSize, while a group node's
            ' tag gives one part, so only a field node edits the table here; a group's fields are
            ' handled by CheckNode's cascade.
            Dim arr As String() = Split(e.Node.Tag, "$#")
            If arr.Length > 1 Then
                If e.Node.Checked = False Then
                    UnCheckNode_deleted(arr(1))
                Else
                    CheckNode_Added(arr(1), e.Node.Text, CLng(arr(0)), arr(2))
                End If
            End If

            ' With an empty table the method returns before storage is touched, and no event is
            ' raised.
            If mdtDaChon.Rows.Count = 0 Then Exit Sub
            Dim bl As New GarviLin.BLL.Business.HienThiTruong_BLL
            If gTruong_he_thong = True Then
                ' The stored set is replaced as a whole: it is deleted, then each row is inserted
                ' again with its current STT.
                bl.Delete_FielDefaul(mFieldGroup)
            Else
                bl.Delete_FielUser(mFieldGroup, gobjUser.UserID)
            End If

            Dim row As DataRow
            For i As Integer = 0 To mdtDaChon.Rows.Count - 1
                row = mdtDaChon.Rows(i)
                If gTruong_he_thong = True Then
                    bl.Insert_FieldDefault(mFieldGroup, row("FieldID"), row("STT"))
                Else
                    bl.Insert_FieldUser(gobjUser.UserID, row("FieldID"), mFieldGroup, row("STT"))
                End If
                row = Nothing
            Next

            RaiseEvent TreeNodeTruongHienThiSelected_()
        End If
    End Sub
#Region "Định nghĩa sự kiện cho từng column và thủ tục gán giá trị mặc định cho khai phục "
    ''' <summary>
    ''' Định nghĩa phần sự kiện cho từng column của treeview 
    ''' </summary>
    ''' <param name="lsv"></param>
    ''' <param name="Ind"></param>
    ''' <remarks></remarks>
    Private Sub Lsv_Selected(ByVal lsv As Windows.Forms.ListView, ByRef Ind As Integer)
        ' Clamps the index and writes it back through ByRef, e.g. Ind 7 with 5 items becomes 4;
        ' the list needs at least one item, because index 0 is then selected.
        If Ind < 0 Then
            Ind = 0
        ElseIf Ind > lsv.Items.Count - 1 Then
            Ind = lsv.Items.Count - 1
        End If

        lsv.Items(Ind).Selected = True
        lsv.Select()
    End Sub

    ''' <summary>
    ''' Định nghĩa Caption và chiều dài của listview
    ''' </summary>
    ''' <param name="lsv"></param>
    ''' <remarks></remarks>
    Public Sub LsvFields(ByVal lsv As Windows.Forms.ListView)
        ' Clear removes both items and columns; FieldID and FieldSize get width 0, so they stay
        ' hidden but still carry values.
        lsv.Clear()

        lsv.Columns.Add("FieldID", 0, Windows.Forms.HorizontalAlignment.Right)
        lsv.Columns.Add("STT", 40, Windows.Forms.HorizontalAlignment.Center).TextAlign = HorizontalAlignment.Center
        lsv.Columns.Add("Tên trường được chọn", 183, Windows.Forms.HorizontalAlignment.Left)
        lsv.Columns.Add("FieldSize", 0, Windows.Forms.HorizontalAlignment.Center)

    End Sub

    ''' <summary>
    ''' Tạo nút lệnh cho treeview tương ứng với các trường được chứa trong cấu trúc nhóm
    ''' </summary>
    ''' <param name="trvFields">Tên treeview</param>
    ''' <param name="dt">Datatable chứa thông tin nhóm và fieldname</param>
    ''' <remarks></remarks>
    Public Sub Fields_list(ByVal trvFields As TreeView, ByVal dt As DataTable)
        Try
            ' Rows must arrive ordered by FieldGroup, since each change of value opens a new root
            ' node; e.g. groups 5, 5, 7 give root 0 with two fields and root 1 with one field.
            trvFields.Nodes.Clear()
            If dt Is Nothing Then Exit Sub
            If dt.Rows.Count <= 0 Then Exit Sub
            Dim dr As DataRow
            Dim NhomTruong As Integer = 0
            Dim VitriNhom As Integer = -1
            Dim VitriTruong As Integer = 0
            Dim usn As New TreeNode

            For Each dr In dt.Rows
                If NhomTruong = dr("FieldGroup") Then
GG:
                    trvFields.Nodes(VitriNhom).Nodes.Add(dr("FieldName"))
                    ' The "group$#FieldID$#FieldSize" tag is what Checked_Node, the AfterCheck
                    ' handler and CheckChild parse.
                    trvFields.Nodes(VitriNhom).Nodes(VitriTruong).Tag = dr("FieldGroup") & "$#" & dr("FieldID") & "$#" & dr("FieldSize")
                    trvFields.Nodes(VitriNhom).Nodes(VitriTruong).ImageIndex = 1
                    trvFields.Nodes(VitriNhom).Nodes(VitriTruong).SelectedImageIndex = 1
                    VitriTruong = VitriTruong + 1
                Else
                    VitriNhom = VitriNhom + 1
                    trvFields.Nodes.Add(dr("GroupName"))
                    trvFields.Nodes(VitriNhom).Tag = dr("FieldGroup").ToString
                    VitriTruong = 0
                    ' Jumps back into the first branch so that the row which opened the group also
                    ' becomes its first child node.
                    GoTo GG
                End If
                NhomTruong = dr("FieldGroup")
            Next
            ' The table is disposed here, so callers must not reuse it; the empty Catch leaves any
            ' tree built so far without a message.
            dt.Dispose()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Ticks and expands the node of each row in dt; when no tree is passed, nothing happens.
    ''' </summary>
    Public Sub Display_list(ByVal dt As DataTable, Optional ByVal trv As TreeView = Nothing)
        Dim index As Integer = 0
        If dt.Rows.Count <= 0 Then Exit Sub

        While index < dt.Rows.Count
            With dt.Rows(index)
                If Not trv Is Nothing Then
                    Checked_Node(trv.Nodes, .Item("FieldGroup"), .Item("FieldID"))
                End If
            End With
            index = index + 1
        End While
    End Sub

#End Region

#Region "Thủ tục hổ trợ cho đồng bộ treeview và listview"
    Private Sub Checked_Node(ByVal Nodes As TreeNodeCollection, ByVal GroupID As Long, ByVal FieldID As String)
        For Each nd As TreeNode In Nodes
            ' A group node matches on its exact tag and a field node matches when its tag contains
            ' "group$#FieldID$#"; the whole tree is walked for every row.
            If nd.Tag = CStr(GroupID) Or InStr(CStr(nd.Tag), CStr(GroupID) + "$#" + FieldID + "$#") > 0 Then
                nd.Checked = True
                nd.Expand()
            End If
            Call Checked_Node(nd.Nodes, GroupID, FieldID)
        Next
    End Sub

    Private Sub UnCheck_All(ByVal Nodes As TreeNodeCollection)
        For Each nd As TreeNode In Nodes
            nd.Checked = False
            UnCheck_All(nd.Nodes)
        Next
    End Sub

    ''' <summary>
    ''' Ticking cascades down to every descendant and up to every ancestor; unticking cascades down
    ''' and clears the parent only when none of the parent's other children is still ticked.
    ''' </summary>
    Public Sub CheckNode(ByVal node As System.Windows.Forms.TreeNode, ByVal blnCheck As Boolean)
        If Not node Is Nothing Then
            If blnCheck Then
                CheckChild(node, True)
                CheckParent(node, True)
            Else
                CheckChild(node, False)
                ' The node is already unticked here, so HasChildCheck on the parent looks only at
                ' its siblings and their descendants.
                If HasChildCheck(node.Parent) = False Then CheckParent(node, False)
            End If
        End If
    End Sub
    Private Sub CheckChild(ByVal Node As System.Windows.Forms.TreeNode, ByVal blnCheck As Boolean)
        If Not Node Is Nothing Then
            Dim nod As TreeNode = Node.FirstNode
            If blnCheck Then
                ' The first part of the condition is always true, so the loop simply visits each
                ' child in order through NextNode until Nothing.
                While ((nod Is Node.LastNode) Or (nod IsNot Node.LastNode)) And nod IsNot Nothing
                    Dim arr As String() = Split(nod.Tag, "$#")
                    ' Only field nodes, whose tag has three parts, are added to the table; group
                    ' nodes just pass the tick on to their children.
                    If arr.Length > 2 Then CheckNode_Added(arr(1), nod.Text, CLng(arr(0)), arr(2))
                    nod.Checked = blnCheck
                    CheckChild(nod, blnCheck)
                    nod = nod.NextNode
                End While
            Else
                While ((nod Is Node.LastNode) Or (nod IsNot Node.LastNode)) And nod IsNot Nothing

                    Dim arr As String() = Split(nod.Tag, "$#")
                    If arr.Length > 1 Then UnCheckNode_deleted(arr(1))
                    nod.Checked = blnCheck
                    CheckChild(nod, blnCheck)
                    nod = nod.NextNode
                End While
            End If
        End If
    End Sub
    Private Sub CheckParent(ByVal Node As System.Windows.Forms.TreeNode, ByVal blnCheck As Boolean)
        If Not Node Is Nothing Then
            Dim nod As TreeNode = Node.Parent
            If blnCheck Then
                If Not nod Is Nothing Then
                    nod.Checked = blnCheck
                    CheckParent(nod, blnCheck)
                End If
            Else
                If Not nod Is Nothing Then
                    nod.Checked = blnCheck
                    ' Unticking keeps climbing only while the next ancestor has no ticked
                    ' descendant.
                    If HasChildCheck(nod.Parent) = False Then
                        CheckParent(nod, blnCheck)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Searches depth-first for any ticked descendant; for a Nothing node the function returns its
    ''' default, False.
    ''' </summary>
    Private Function HasChildCheck(ByVal Node As System.Windows.Forms.TreeNode) As Boolean
        If Not Node Is Nothing Then
            Dim nod As TreeNode = Node.FirstNode
            While nod IsNot Nothing
                If nod.Checked = True Then
                    HasChildCheck = True
                    Exit Function
                Else
                    If HasChildCheck(nod) Then
                        HasChildCheck = True
                        Exit Function
                    End If
                End If
                nod = nod.NextNode
            End While
            HasChildCheck = False
        Else

        End If
    End Function

#End Region

#Region "thủ tục đồng bộ và xóa, sắp xếp thứ tự cột luôn giứ thứ tự"
    Private Sub UnCheckNode_deleted(ByVal FieldID As String)
        ' Removes the row for FieldID and renumbers the rows after it, so STT stays gapless; e.g.
        ' STT 1,2,3,4 with STT 2 removed becomes 1,2,3. This relies on the rows being kept in STT
        ' order.
        If mdtDaChon.Rows.Count <= 0 Then Exit Sub

        Dim k, i As Integer
        Dim found As Boolean = False
        Dim j As Integer
        j = 0
        While j < mdtDaChon.Rows.Count
            If mdtDaChon.Rows(j).Item("FieldID").ToString = FieldID Then
                found = True
                Exit While
            End If
            j = j + 1
        End While
        If found = False Then Exit Sub
        i = mdtDaChon.Rows(j).Item("Stt")
        ' Each earlier add or edit ends with AcceptChanges, so this row is Unchanged; Delete
        ' therefore only marks it, it stays in Rows, and the loop below skips it until
        ' AcceptChanges removes it.
        mdtDaChon.Rows(j).Delete()
        ' When the removed row was the last one, there is nothing after it to renumber.
        If j = mdtDaChon.Rows.Count - 1 Then
        Else
            For k = j To mdtDaChon.Rows.Count - 1
                With mdtDaChon.Rows(k)
                    If .RowState <> DataRowState.Deleted Then
                        .Item("Stt") = i
                        i = i + 1
                    End If
                End With
            Next
        End If
        mdtDaChon.AcceptChanges()

    End Sub
    Private Sub CheckNode_Added(ByVal FieldID As String, Optional ByVal FieldName As String = "", Optional ByVal FieldGroup As Long = 0, Optional ByVal FieldSize As Double = 1)
        Dim Stt As Integer = 1

        ' The filter only checks whether FieldID is already present, so a field is never added
        ' twice; the filter is cleared again at the end because DefaultView is shared with other
        ' readers.
        mdtDaChon.DefaultView.RowFilter = "FieldID='" & FieldID.ToString & "'"
        If mdtDaChon.DefaultView.Count = 0 Then
            If mdtDaChon.Rows.Count > 0 Then
                ' The new field goes to the end with the last row's STT plus one, e.g. 4 gives 5;
                ' an empty table starts at 1.
                Stt = mdtDaChon.Rows(mdtDaChon.Rows.Count - 1)("Stt") + 1
            End If
            Dim nrowTruong As DataRow
            nrowTruong = mdtDaChon.NewRow
            With nrowTruong
                .Item("Stt") = Stt
                .Item("FieldID") = FieldID
                .Item("FieldName") = FieldName
                .Item("FieldGroup") = FieldGroup
                .Item("FieldSize") = FieldSize
            End With

            mdtDaChon.Rows.Add(nrowTruong)
            mdtDaChon.AcceptChanges()
        End If

        mdtDaChon.DefaultView.RowFilter = ""
    End Sub
    Private Sub MoveUp(ByVal Indx As Integer)
        Try
            If Indx <= 0 Or Indx >= mdtDaChon.Rows.Count Then Exit Sub
            ' Swaps the row contents with the row above and then fixes STT so that it stays
            ' positional; e.g. A (STT 2) above B (STT 3) becomes B with STT 2 above A with STT 3.
            Dim itemp As Object() = mdtDaChon.Rows(Indx).ItemArray
            mdtDaChon.Rows(Indx).ItemArray = mdtDaChon.Rows(Indx - 1).ItemArray
            mdtDaChon.Rows(Indx).Item("STT") += 1
            mdtDaChon.Rows(Indx - 1).ItemArray = itemp
            mdtDaChon.Rows(Indx - 1).Item("STT") -= 1
            mdtDaChon.AcceptChanges()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    Private Sub MoveDown(ByVal Indx As Integer)
        Try

            ' The last row and negative indexes are ignored, since there is no row below them to
            ' swap with.
            If Indx < 0 Or Indx >= mdtDaChon.Rows.Count - 1 Then Exit Sub
            Dim itemp As Object() = mdtDaChon.Rows(Indx).ItemArray
            mdtDaChon.Rows(Indx).ItemArray = mdtDaChon.Rows(Indx + 1).ItemArray
            mdtDaChon.Rows(Indx).Item("STT") -= 1
            mdtDaChon.Rows(Indx + 1).ItemArray = itemp
            mdtDaChon.Rows(Indx + 1).Item("STT") += 1
            mdtDaChon.AcceptChanges()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region
End Class
