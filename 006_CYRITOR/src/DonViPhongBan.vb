' Builds a tree of units and the departments the current user may reach, and publishes the ID list
' and names of whichever node is selected. Load_DonViPhongBan fetches units, fetches each unit's
' departments and hands them to the recursive AddTreeNodePhongBan, which nests the nodes by parent
' ID and collects comma-separated IDs and names through ByRef strings. Each node's Tag ends up
' holding its own ID followed by all descendant IDs, so selecting a node selects its whole
' subtree. AfterSelect copies that Tag and a name into the fields and globals, then raises
' TreeNodeDonViPhongBanSelected_.
Imports GarviLin.BLL
Imports System.Data.SqlClient
Imports System.Convert

Public Class DonViPhongBan
    Inherits System.Windows.Forms.UserControl
    Private mNode As New TreeNode
    Private mID_phong_ban_list As String = "0"
    Private mTen_phong_ban_list As String = ""
    Public Event TreeNodeDonViPhongBanSelected_()

    Public Sub Load_DonViPhongBan()
        Dim bo_ As New GarviLin.BLL.Business.DonVi_BLL
        Dim bp_bo_ As New GarviLin.BLL.Business.PhongBan_BLL
        Dim dt As DataTable = bo_.Load_DonVi_List(gobjUser.ID_phong_ban_access_list)
        Dim vIDs As String = ""
        Dim vNames As String = ""
        Dim dtPhong_ban_List As DataTable

        trvDonViPhongBan.Nodes.Clear()

        For i As Integer = 0 To dt.Rows.Count - 1

            ' The ADMIN check ignores case and loads every department of the unit; other users get
            ' only departments in their access list.
            If gobjUser.UserName.ToUpper = "ADMIN" Then
                dtPhong_ban_List = bp_bo_.Load_PhongBan_DonVi_List_ID_dv(dt.Rows(i)("ID_don_vi"))
            Else
                dtPhong_ban_List = bp_bo_.Load_PhongBan_DonVi_List(dt.Rows(i)("ID_don_vi"), gobjUser.ID_phong_ban_access_list)
            End If
            'Them don vi va phong ban ma user quan ly

            If dtPhong_ban_List.Rows.Count > 0 Then
                Dim unitNode As TreeNode = trvDonViPhongBan.Nodes.Add(dt.Rows(i)("Ten_don_vi").ToString)
                unitNode.ImageIndex = 0
                unitNode.SelectedImageIndex = 0
                unitNode.Expand()

                ' Passing ParentValue 0 makes the helper start from root departments, and the unit
                ' node becomes their parent.
                AddTreeNodePhongBan(vIDs, vNames, unitNode, _
                                    dtPhong_ban_List, "Ten_phong_ban", "ID_phong_ban", "ID_phong_ban_cha", 0, 0)

                ' Strips the trailing comma, e.g. "5,7,9," becomes Tag "5,7,9".
                If vIDs <> "" Then
                    unitNode.Tag = Mid(vIDs, 1, vIDs.Length - 1)
                    unitNode.ToolTipText = Mid(vNames, 1, vNames.Length - 1)
                End If
            End If
        Next

        If vIDs <> "" Then
            mID_phong_ban_list = Mid(vIDs, 1, vIDs.Length - 1)
        End If

        If trvDonViPhongBan.Nodes.Count > 0 Then
            mTen_phong_ban_list = trvDonViPhongBan.Nodes.Item(0).Text
            ' Setting SelectedNode raises AfterSelect when the selection changes, which overwrites
            ' both fields from the first node and raises the event.
            trvDonViPhongBan.SelectedNode = trvDonViPhongBan.Nodes(0)
        End If

        trvDonViPhongBan.ExpandAll()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAdd.Click
        Dim frm As New frmDanhSachPhongBan
        frm.ShowDialog()

    End Sub

    Private Sub trvDonViPhongBan_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvDonViPhongBan.AfterSelect
        If e.Node Is Nothing Then Exit Sub

        ' mNode starts as a detached node, so the first selection restores colour on nothing;
        ' later ones un-highlight the previous node.
        mNode.BackColor = trvDonViPhongBan.BackColor
        mNode = e.Node
        mNode.BackColor = Color.DeepSkyBlue
        e.Node.BackColor = Color.FromArgb(100, 0, 102, 204)

        mID_phong_ban_list = e.Node.Tag
        ' A unit node's Text is used because its ToolTipText lists every department name; a
        ' department node's ToolTipText holds its own name plus its descendants' names.
        If e.Node.Level = 0 Then
            mTen_phong_ban_list = e.Node.Text
        Else
            mTen_phong_ban_list = e.Node.ToolTipText
        End If
        gID_phong_ban_list = mID_phong_ban_list
        gTen_phong_ban_list = mTen_phong_ban_list
        RaiseEvent TreeNodeDonViPhongBanSelected_()
    End Sub




    ''' <summary>
    ''' Appends one level of child rows under CurrentNode, or under theTreeview when CurrentNode is
    ''' Nothing, then recurses into each child; any exception is shown in a message box rather than
    ''' thrown.
    ''' </summary>
    Private Sub AddTreeNodePhongBan(ByRef dsID_phong_ban As String, _
                                        ByRef dsTen_phong_ban As String, _
                                        ByVal theTreeview As TreeNode, _
                                        ByVal dtDatasource As DataTable, _
                                        ByVal DisplayField As String, _
                                        ByVal ValueField As String, _
                                        ByVal ParentField As String, _
                                        ByVal ParentValue As Integer, _
                                        ByRef level As Integer, _
                                        Optional ByVal CurrentNode As TreeNode = Nothing)
        Dim theCommand As String = ""
        Try
            Dim drChildRows() As DataRow
            If (Not dtDatasource Is Nothing) AndAlso (dtDatasource.Rows.Count > 0) Then
                Dim sID_phong_ban As String = ""
                Dim sTen_phong_ban As String = ""

                ' Roots are rows whose parent is NULL or not positive; deeper levels match the
                ' parent ID exactly.
                If ParentValue > 0 Then
                    theCommand = ParentField & "=" & ParentValue
                Else
                    theCommand = ParentField & " is NULL OR " & ParentField & " <=0"
                End If
                drChildRows = dtDatasource.Select(theCommand)
                ' The ByRef accumulators are cleared here, so each call reports only its own
                ' subtree.
                dsID_phong_ban = ""
                dsTen_phong_ban = ""
                If drChildRows.Length > 0 Then

                    For Each dr As DataRow In drChildRows
                        Dim tmp As TreeNode = New TreeNode(dr(DisplayField).ToString())
                        tmp.Tag = dr(ValueField).ToString()
                        tmp.ToolTipText = dr(DisplayField).ToString()
                        tmp.ImageIndex = 1
                        tmp.SelectedImageIndex = 2
                        If CurrentNode Is Nothing Then
                            theTreeview.Nodes.Add(tmp)
                        Else
                            CurrentNode.Nodes.Add(tmp)
                        End If

                        dsID_phong_ban &= dr(ValueField).ToString & ","
                        dsTen_phong_ban &= dr(DisplayField).ToString & ","
                        ' The recursive call fills sID_phong_ban and sTen_phong_ban with this
                        ' child's descendants only.
                        AddTreeNodePhongBan(sID_phong_ban, sTen_phong_ban, theTreeview, dtDatasource, _
                                            DisplayField, ValueField, ParentField, dr(ValueField), level + 1, tmp)
                        ' Example: child 7 with grandchild 9 gives sID "9,", trimmed to "9", so
                        ' the caller's list gains "7,9," and node 7's Tag becomes "7,9".
                        If sID_phong_ban <> "" Then
                            sID_phong_ban = Mid(sID_phong_ban, 1, sID_phong_ban.Length - 1)
                            dsID_phong_ban &= sID_phong_ban & ","
                            sTen_phong_ban = Mid(sTen_phong_ban, 1, sTen_phong_ban.Length - 1)
                            dsTen_phong_ban &= sTen_phong_ban & ","
                            tmp.Tag += "," & sID_phong_ban
                            tmp.ToolTipText &= "," & sTen_phong_ban
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public ReadOnly Property ID_phong_ban_list() As String
        Get
            Return mID_phong_ban_list
        End Get
    End Property
    Public ReadOnly Property Ten_phong_ban_list() As String
        Get
            Return mTen_phong_ban_list
        End Get
    End Property
End Class
