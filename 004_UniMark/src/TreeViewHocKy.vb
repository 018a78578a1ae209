''' <summary>
''' Base of the trees of one term (TreeViewLopTinChi, TreeViewPhongThi, TreeViewTuiThi): the term and
''' year lists over a tree of programme, faculty and the levels the derived control names in Cot_khoa.
''' Each node's key and Tag is the path of its key values joined by "#". Picking a node sets the
''' properties and raises TreeNodeSelected_.
''' </summary>
Public MustInherit Class TreeViewHocKy
    Protected mID_he, mID_mon, mHoc_ky As Integer
    Protected mNam_hoc As String = ""
    Protected mTen_mon As String = ""
    Protected mTen_khoa As String = ""
    Protected mdt As DataTable
    Private Loader As Boolean = False
    Protected mNode As New TreeNode
    ''' <summary>The key column of each level, from the programme down.</summary>
    Protected Cot_khoa() As String

    Public Event TreeNodeSelected_()

    ''' <summary>The rows of the tree for mHoc_ky and mNam_hoc, ordered by the key columns.</summary>
    Protected MustOverride Function Doc_du_lieu() As DataTable
    ''' <summary>Reads the picked node's values (tmp: its key values) into the properties.</summary>
    Protected MustOverride Sub Chon_node(ByVal tmp() As String)

    Protected Overridable Function Ten_node(ByVal level As Integer, ByVal r As DataRow) As String
        If level = 0 Then Return My.Resources.He & r("Ten_he").ToString
        Return My.Resources.Khoa & r("Ten_khoa").ToString
    End Function

    Private Sub TreeViewHocKy_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Add_Hocky(cmbHoc_ky)
        Add_Namhoc(cmbNam_hoc)
        Loader = True
        cmbHoc_ky_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    Private Sub cmbHoc_ky_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        If Not Loader Then Exit Sub
        mHoc_ky = cmbHoc_ky.SelectedIndex + 1
        mNam_hoc = cmbNam_hoc.Text
        trvHocKy.Nodes.Clear()
        If mHoc_ky <= 0 Or mNam_hoc = "" Then Exit Sub
        mdt = Doc_du_lieu()
        Dim nodes(Cot_khoa.Length - 1) As TreeNode
        For Each r As DataRow In mdt.Rows
            Dim key As String = ""
            For i As Integer = 0 To Cot_khoa.Length - 1
                ' A row with no room, bag or class stops at the level above.
                If IsDBNull(r(Cot_khoa(i))) Then Exit For
                key &= IIf(i = 0, "", "#") & r(Cot_khoa(i)).ToString
                If nodes(i) Is Nothing OrElse nodes(i).Tag <> key Then
                    nodes(i) = If(i = 0, trvHocKy.Nodes, nodes(i - 1).Nodes).Add(key, Ten_node(i, r), i, i)
                    nodes(i).Tag = key
                    If i = 0 Then nodes(i).Expand()
                End If
            Next
        Next
    End Sub

    Private Sub trvHocKy_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles trvHocKy.AfterSelect
        If e.Node Is Nothing Then Exit Sub
        mNode.BackColor = trvHocKy.BackColor
        mNode = e.Node
        mNode.BackColor = Color.DeepSkyBlue
        Dim tmp() As String = Split(e.Node.Tag, "#")
        mID_he = CInt(tmp(0))
        Chon_node(tmp)
        RaiseEvent TreeNodeSelected_()
    End Sub

    Public Property ID_he() As Integer
        Get
            Return mID_he
        End Get
        Set(ByVal value As Integer)
            mID_he = value
        End Set
    End Property
    Public Property ID_mon() As Integer
        Get
            Return mID_mon
        End Get
        Set(ByVal value As Integer)
            mID_mon = value
        End Set
    End Property
    Public Property Ten_mon() As String
        Get
            Return mTen_mon
        End Get
        Set(ByVal value As String)
            mTen_mon = value
        End Set
    End Property
    Public Property Ten_khoa() As String
        Get
            Return mTen_khoa
        End Get
        Set(ByVal value As String)
            mTen_khoa = value
        End Set
    End Property
    Public ReadOnly Property Hoc_ky() As Integer
        Get
            Return mHoc_ky
        End Get
    End Property
    Public ReadOnly Property Nam_hoc() As String
        Get
            Return mNam_hoc
        End Get
    End Property
End Class
