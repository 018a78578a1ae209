Imports GarviLin.BLL.Business
Imports GarviLin.hrUniLibrary


''' <summary>
''' Checkable tree of units and their departments. mdtDonViDaChon holds the checked department IDs
''' and is what ID_phong_ban_list reports.
''' </summary>
Public Class DonViPhongBanPhanQuyen
    Inherits System.Windows.Forms.UserControl
    Dim mNode As New TreeNode
    Dim mID_phong_ban_list As String = "0"
    Private mID_phong_ban_user_list As String
    Private mTen_phong_ban_list As String = ""
#Region "Control events"
    Public Event TreeNodeDonViPhongBanSelected_()
#End Region
    Private mdtDonViDaChon As DataTable
    Private mDon_vi_su_dung As String = ""
    ''' <summary>
    ''' Units with no departments get no node. For one configured value of Don_vi_su_dung the unit
    ''' list comes from the current user's access list, not the parameter.
    ''' </summary>
    Public Sub Load_DonViPhongBan(ByVal ID_phong_ban_access_list As String, ByVal ID_phong_ban_user_list As String)
        Dim bll As New ThamSoHeThong_BLL
        mDon_vi_su_dung = bll.Doc_tham_so("Don_vi_su_dung")

        Dim lobjDonViPhongBanPhanQuyen As New DonVi_BLL()
        Dim lobjPhongBanPhanQuyen As New PhongBan_BLL()
        Dim dtDonVi, dtdtPhongBan As DataTable
        Dim sAfterName As String = ""
        Dim sNo_of_space As String = ""

        If mDon_vi_su_dung = "GARDERO" Then
            'ID_phong_ban_list duoc them vao sau vi can them cac Don vi bi loai
            dtDonVi = lobjDonViPhongBanPhanQuyen.Load_DonVi_List(gobjUser.ID_phong_ban_access_list)
        Else
            dtDonVi = lobjDonViPhongBanPhanQuyen.Load_DonVi_List(ID_phong_ban_access_list)
        End If
        'Load Phong_ban theo don vi
        mID_phong_ban_user_list = ID_phong_ban_user_list & ","
        mdtDonViDaChon = lobjPhongBanPhanQuyen.Load_PhongBan_List(ID_phong_ban_user_list)
        trvDonViPhongBan.Nodes.Clear()
        For i As Integer = 0 To dtDonVi.Rows.Count - 1
            dtdtPhongBan = lobjPhongBanPhanQuyen.Load_PhongBan_DonVi_List_ID_dv(dtDonVi.Rows(i)("ID_don_vi"))
            If dtdtPhongBan.Rows.Count > 0 Then
                Dim donViNode As TreeNode = trvDonViPhongBan.Nodes.Add(dtDonVi.Rows(i)("Ten_don_vi").ToString)
                donViNode.ImageIndex = 0
                donViNode.SelectedImageIndex = 0
                donViNode.Expand()
                ' sAfterName receives the comma-terminated ID list and sNo_of_space the matching
                ' name list; both are reset inside each call.
                AddTreeNodePhongBan(sAfterName, sNo_of_space, donViNode, dtdtPhongBan, "Ten_phong_ban", "ID_phong_ban", "ID_phong_ban_cha", 0, 0)
                If sAfterName <> "" Then
                    ' Strip the trailing comma, e.g. "3,4,7," becomes "3,4,7".
                    donViNode.Tag = Mid(sAfterName, 1, sAfterName.Length - 1)
                    donViNode.ToolTipText = Mid(sNo_of_space, 1, sNo_of_space.Length - 1)
                End If
            End If
        Next
        If sAfterName <> "" Then
            mID_phong_ban_list = Mid(sAfterName, 1, sAfterName.Length - 1)
        End If
        If trvDonViPhongBan.Nodes.Count > 0 Then
            mTen_phong_ban_list = trvDonViPhongBan.Nodes(0).Text
            trvDonViPhongBan.SelectedNode = trvDonViPhongBan.Nodes(0)
        End If
        trvDonViPhongBan.ExpandAll()
    End Sub


    Private Sub trvDonViPhongBan_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvDonViPhongBan.AfterCheck
        If e.Node Is Nothing Then Return

        Dim arr As String()

        ' Only clicks and keys cascade. Checked changes made by CheckChild and CheckParent arrive
        ' as TreeViewAction.Unknown, so they skip this block and do not recurse.
        If e.Action = TreeViewAction.ByKeyboard Or e.Action = TreeViewAction.ByMouse Then
            CheckNode(e.Node, e.Node.Checked)

            If e.Node.Checked = False Then
                UnCheckNode_deleted(e.Node.Tag)
            Else
                CheckNode_Added(Split(e.Node.Tag, ",")(0))
                If e.Node.Parent IsNot Nothing AndAlso e.Node.Parent.Parent IsNot Nothing Then
                    arr = Split(e.Node.Parent.Tag, ",")
                    ' First entry of the parent's Tag, its own ID, e.g. "5,8,9" gives "5".
                    CheckNode_Added(arr(0))
                End If
            End If
        End If

        RaiseEvent TreeNodeDonViPhongBanSelected_()
    End Sub
#Region "Xử lý treeVeiw lồng nhau"
    'Them node vao trvDanhSachPhong
    Private Sub AddTreeNodePhongBan(ByRef dsID_phong_ban As String, ByRef dsTen_phong_ban As String, ByVal theTreeview As TreeNode, ByVal dtDatasource As DataTable, _
                                    ByVal DisplayField As String, ByVal ValueField As String, _
                                          ByVal ParentField As String, ByVal ParentValue As Integer, ByRef level As Integer, Optional ByVal CurrentNode As TreeNode = Nothing)
        ' Recursive: adds rows whose parent is ParentValue, then their children under each new
        ' node. ParentValue 0 selects roots, whose parent is NULL or not positive.
        Dim select_cmd As String = ""
        Try
            If dtDatasource Is Nothing Then
                Exit Sub
            End If
            If dtDatasource.Rows.Count <= 0 Then
                Exit Sub
            End If

            Dim arrRows() As System.Data.DataRow
            Dim sID_phong_ban As String = ""
            Dim sTen_phong_ban As String = ""
            If ParentValue > 0 Then
                select_cmd = ParentField & "=" & ParentValue
            Else
                select_cmd = ParentField & " is NULL OR " & ParentField & " <=0"
            End If

            arrRows = dtDatasource.Select(select_cmd)
            dsID_phong_ban = ""
            dsTen_phong_ban = ""
            If arrRows.Length > 0 Then
                For Each row As DataRow In arrRows
                    If ("," & dsID_phong_ban).Contains("," & ParentValue.ToString & ",") = False Then
                        If ParentValue > 0 Then
                            dsID_phong_ban = dsID_phong_ban & ParentValue.ToString & ","
                        End If
                    End If
                    'Tao 1 node moi
                    Dim myNode As New TreeNode(row(DisplayField).ToString)
                    ' Tag starts as the own ID; descendant IDs are appended below, so only a
                    ' leaf's Tag is a single ID.
                    myNode.Tag = row(ValueField).ToString
                    myNode.ToolTipText = row(DisplayField).ToString
                    myNode.ImageIndex = 1
                    myNode.SelectedImageIndex = 2

                    If CurrentNode Is Nothing Then
                        theTreeview.Nodes.Add(myNode)
                    Else
                        CurrentNode.Nodes.Add(myNode)
                    End If

                    dsID_phong_ban = dsID_phong_ban & row(ValueField).ToString & ","
                    dsTen_phong_ban = dsTen_phong_ban & row(DisplayField).ToString & ","
                    'Xu ly lap cho cac phong ban con sau khi da duoc them vao theTreeView

                    AddTreeNodePhongBan(sID_phong_ban, sTen_phong_ban, theTreeview, dtDatasource, DisplayField, ValueField, ParentField, CInt(row(ValueField)), level + 1, myNode)
                    ' The child list comes back comma-terminated; it is trimmed, then added to
                    ' this level's list and to the node's Tag and tooltip unless already present.
                    If sID_phong_ban <> "" Then
                        sID_phong_ban = Mid(sID_phong_ban, 1, sID_phong_ban.Length - 1)
                        If dsID_phong_ban.Contains("," & sID_phong_ban.ToString & ",") = False Then
                            dsID_phong_ban = dsID_phong_ban & sID_phong_ban & ","
                            sTen_phong_ban = Mid(sTen_phong_ban, 1, sTen_phong_ban.Length - 1)
                            dsTen_phong_ban = dsTen_phong_ban & sTen_phong_ban & ","
                            myNode.Tag += "," & sID_phong_ban
                            myNode.ToolTipText += "," & sTen_phong_ban
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            ' Errors are shown and swallowed; the tree keeps the nodes added so far.
            MsgBox(ex.Message)
        End Try
    End Sub

    'Khi xử lí cập nhật cấp vào bảng danh sách nhân viên. nếu cấp nào có mức cha mà được check thì tự động bất mức con được check
    Public Sub CheckNode(ByVal node As TreeNode, ByVal blnCheck As Boolean)
        ' Checking marks all descendants and all ancestors. Unchecking clears descendants, and
        ' clears ancestors only when the parent has no checked descendant left.
        If node Is Nothing Then
            Exit Sub
            ' True is check all 
        ElseIf blnCheck Then
            CheckChild(node, True)
            CheckParent(node, True)
        Else
            CheckChild(node, False)
            If Not HasChildCheck(node.Parent) Then
                CheckParent(node, False)
            End If
        End If
    End Sub

    'Khi xử lí cập nhật cấp vào bảng danh sách nhân viên. nếu cấp mức con được check thì tự động check mức cha được check
#Region "Các hàm xử lý checkNode"
    'Get tất cả các child phía dưới node --> (Tức là get tất cả các mức con phía dưới node) 
    ' Nếu true là check all, false là unchkeck tất cả con của node
    Private Sub CheckChild(ByVal Node As TreeNode, ByVal blnCheck As Boolean)
        Dim MyNode As TreeNode
        Dim Child As TreeNode
        If Node Is Nothing Then
            Exit Sub
        Else
            MyNode = Node
            Child = MyNode.FirstNode
            If blnCheck Then
                ' Cho true thì nó check tất cả các child con ở dưới
                Do While ((Child Is Node.LastNode) Or (Not Child Is Node.LastNode)) And Child IsNot Nothing
                    CheckNode_Added(Split(Child.Tag, ",")(0))
                    Child.Checked = True ' dúng ra nó phải là check=true
                    'Đệ quy vòng thứ 2 được chon
                    CheckChild(Child, blnCheck)
                    Child = Child.NextNode ' Sẽ lặp nó lại nhưng láy node thứ next của nó, thì nó call đệ quy lặp lại 
                Loop
            Else
                Do While ((Child Is Node.LastNode) Or (Not Child Is Node.LastNode)) And Child IsNot Nothing
                    UnCheckNode_deleted(Child.Tag)
                    Child.Checked = False ' Đúng ra nó phải là check=false
                    CheckChild(Child, blnCheck)
                    Child = Child.NextNode
                Loop
            End If
        End If
    End Sub

    'Get Tất cả các Parent phía trên node --> (tức là get tất cả các mức cha phía trên node)
    Private Sub CheckParent(ByVal Node As TreeNode, ByVal blnCheck As Boolean)
        Dim MyNode As TreeNode
        Dim Parent As TreeNode
        If Node Is Nothing Then
            Exit Sub
        Else
            MyNode = Node
            Parent = MyNode.Parent
            If blnCheck Then
                'Duyệt từng parent trực thuộc
                If Parent IsNot Nothing Then
                    Parent.Checked = True ' dúng ra nó phải là check=true
                    CheckParent(Parent, True)
                End If
            Else
                If Parent IsNot Nothing Then
                    Parent.Checked = False
                    ' Climbing stops at the first ancestor whose parent still has a checked
                    ' descendant.
                    If Not HasChildCheck(Parent.Parent) Then
                        CheckParent(Parent, False)
                    End If
                End If
            End If
        End If
    End Sub

    'Hasfunction: trả về true nếu có bất kì chid nào được chọn theo node 
    Private Function HasChildCheck(ByVal Node As TreeNode) As Boolean
        Dim objNode As TreeNode
        If Node Is Nothing Then
            Exit Function
        Else
            objNode = Node.FirstNode()
            Do While objNode IsNot Nothing
                If objNode.Checked = True Then
                    Return (True)
                ElseIf HasChildCheck(objNode) Then
                    Return (True)
                End If
                objNode = objNode.NextNode
            Loop
            HasChildCheck = False
        End If
        Exit Function
    End Function
#End Region
#End Region
    Private Sub UnCheckNode_deleted(ByVal ID_phong_ban As String)
        ' Requires Load_DonViPhongBan to have run; the table is Nothing before that.
        If mdtDonViDaChon.Rows.Count <= 0 Then
            Exit Sub
        End If
        ' Matches the first ID of the string, so a Tag holding several IDs matches its own ID;
        ' removes at most the first match.
        For index As Integer = 0 To mdtDonViDaChon.Rows.Count - 1
            If mdtDonViDaChon.Rows(index)("ID_phong_ban").ToString() = Split(ID_phong_ban, ",")(0) Then
                mdtDonViDaChon.Rows(index).Delete()
                Exit For
            End If
        Next
        ' Delete only marks loaded rows as Deleted; AcceptChanges removes them, since reading a
        ' deleted row in ID_phong_ban_list would throw.
        mdtDonViDaChon.AcceptChanges()
    End Sub
    Private Sub CheckNode_Added(ByVal ID_phong_ban As Integer)
        ' Appends only when no row holds the ID yet, so each ID is listed once.
        If mdtDonViDaChon.Select("ID_phong_ban=" & ID_phong_ban).Length > 0 Then
            Exit Sub
        End If
        Dim objectNewRow As DataRow = mdtDonViDaChon.NewRow()
        With objectNewRow
            .Item("ID_phong_ban") = ID_phong_ban
        End With
        mdtDonViDaChon.Rows.Add(objectNewRow)
        mdtDonViDaChon.AcceptChanges()
    End Sub
    Public ReadOnly Property ID_phong_ban_list() As String
        Get
            ' Rebuilt from the table on every read, in row order, e.g. rows 3 and 7 give "3,7"; an
            ' empty table gives "".
            mID_phong_ban_list = ""
            For index As Integer = 0 To mdtDonViDaChon.Rows.Count - 1
                mID_phong_ban_list &= mdtDonViDaChon.Rows(index)("ID_phong_ban").ToString & ","
            Next
            If mID_phong_ban_list <> "" Then
                mID_phong_ban_list = Mid(mID_phong_ban_list, 1, mID_phong_ban_list.Length - 1)
            End If
            Return (mID_phong_ban_list)
        End Get
    End Property
End Class
