Imports GarviLin.BLL.Business
''' <summary>
''' Tree of the classes the user may see: programme, faculty, cohort, major, class. Picking a node
''' gathers the classes and curricula under it and raises TreeNodeSelected_.
''' </summary>
Public Class TreeViewLop
    ''' <summary>
    ''' The table of classes; Load_TreeView fetches it only while it is Nothing, and the dtLop
    ''' setter can supply it instead.
    ''' </summary>
    Private mdtLop As DataTable
    Private mID_he As Integer = 0
    Private mID_khoa As Integer = 0
    Private mKhoa_hoc As Integer = 0
    Private mID_chuyen_nganh As Integer = 0
    Private mNien_khoa As String = ""
    ''' <summary>
    ''' Nothing until a node is picked or KhoiTaoDuLieu sets it; after a pick it always begins with
    ''' "0".
    ''' </summary>
    Private mID_lop_list As String = Nothing
    Private mID_dt_list As String = Nothing
    Private mTen_lop As String = ""
    ''' <summary>
    ''' The highlighted node; it starts as a detached node, so the first pick has a node whose
    ''' colour it can reset.
    ''' </summary>
    Private mNode As New TreeNode

    Public Event TreeNodeSelected_()

    ''' <summary>
    ''' Presets the selection without a click, as an automatic run does before Load.
    ''' </summary>
    Public Sub KhoiTaoDuLieu(ByVal ID_he As Integer, ByVal ID_lop_list As String, ByVal ID_dt_list As String, ByVal ID_chuyen_nganh As Integer, ByVal Nien_khoa As String)
        ' Sets the selection fields without touching the tree or raising the event; mID_khoa,
        ' mKhoa_hoc and mTen_lop keep their current values.
        mID_he = ID_he
        mID_lop_list = ID_lop_list
        mID_dt_list = ID_dt_list
        mID_chuyen_nganh = ID_chuyen_nganh
        mNien_khoa = Nien_khoa
    End Sub

    Public Sub Load_TreeView()
        ' Setting dtLop beforehand skips the fetch; once a table is held, later calls rebuild the
        ' tree from it without reading again.
        If mdtLop Is Nothing Then
            Dim clsLop As New Lop_BLL(gobjUser.dsID_lop_sql)
            mdtLop = clsLop.Danh_sach_lop_dang_hoc()
        End If
        TreeView_Lop(trvLop, mdtLop)
    End Sub

    Private Sub TreeView_Lop(ByVal trv As TreeView, ByVal dt As DataTable)
        trv.Nodes.Clear()
        Dim dv As DataView = New DataView(dt)
        ' Sorting makes each level's rows adjacent, which the loop relies on: it adds a node only
        ' when a key differs from the previous row's, so unsorted rows would produce repeated
        ' nodes.
        dv.Sort = "ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh, Ten_lop"
        Dim nHe As TreeNode = Nothing, nKhoa As TreeNode = Nothing, nKhoaHoc As TreeNode = Nothing, nCN As TreeNode = Nothing
        For Each r As DataRowView In dv
            ' The keys nest by level, for example "1", "1#5", "1#5#2020" and "1#5#2020#7", and a
            ' class then gets "1#5#2020#7#42"; each node's Tag holds its key for AfterSelect.
            Dim kHe As String = r("ID_he").ToString
            Dim kKhoa As String = kHe & "#" & r("ID_khoa").ToString
            Dim kKhoaHoc As String = kKhoa & "#" & r("Khoa_hoc").ToString
            Dim kCN As String = kKhoaHoc & "#" & r("ID_chuyen_nganh").ToString
            ' A new node at a level clears the node remembered for the level below, so the next
            ' row opens a fresh child under it.
            If nHe Is Nothing OrElse nHe.Tag <> kHe Then
                nHe = trv.Nodes.Add(kHe, My.Resources.He & r("Ten_he").ToString, 0, 0)
                nHe.Tag = kHe
                ' Only programme nodes are expanded.
                nHe.Expand()
                nKhoa = Nothing
            End If
            If nKhoa Is Nothing OrElse nKhoa.Tag <> kKhoa Then
                nKhoa = nHe.Nodes.Add(kKhoa, My.Resources.Khoa & r("Ten_khoa").ToString, 1, 1)
                nKhoa.Tag = kKhoa
                nKhoaHoc = Nothing
            End If
            If nKhoaHoc Is Nothing OrElse nKhoaHoc.Tag <> kKhoaHoc Then
                nKhoaHoc = nKhoa.Nodes.Add(kKhoaHoc, My.Resources.Khoa_hoc & r("Khoa_hoc").ToString, 2, 2)
                nKhoaHoc.Tag = kKhoaHoc
                nCN = Nothing
            End If
            If nCN Is Nothing OrElse nCN.Tag <> kCN Then
                nCN = nKhoaHoc.Nodes.Add(kCN, My.Resources.Chuyen_nganh_viet_tat & r("Chuyen_nganh").ToString, 3, 3)
                nCN.Tag = kCN
            End If
            ' Each row adds one class node, so a class that appears in two rows appears twice.
            Dim nLop As TreeNode = nCN.Nodes.Add(kCN & "#" & r("ID_lop").ToString, My.Resources.Lop & r("Ten_lop").ToString, 4, 4)
            nLop.Tag = kCN & "#" & r("ID_lop").ToString
        Next
    End Sub

    Private Sub trvLop_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles trvLop.AfterSelect
        If e.Node Is Nothing Then Exit Sub
        mNode.BackColor = trvLop.BackColor
        mNode = e.Node
        mNode.BackColor = Color.DeepSkyBlue
        ' Tag parts by level: programme, faculty, cohort, major, class; unset levels are 0.
        Dim tmp() As String = Split(e.Node.Tag, "#")
        ' The five levels start at 0, so a programme node tagged "1" gives 1,0,0,0,0, and the
        ' zeros make the lower-level tests below match anything.
        Dim v(4) As Integer
        For i As Integer = 0 To tmp.Length - 1
            v(i) = CInt(tmp(i))
        Next
        mID_he = v(0) : mID_khoa = v(1) : mKhoa_hoc = v(2) : mID_chuyen_nganh = v(3)
        ' The class name is set only for a class node (five tag parts), and is taken by cutting
        ' the Lop prefix off the node text.
        mTen_lop = IIf(tmp.Length = 5, Mid(e.Node.Text, Len(My.Resources.Lop) + 1), "")
        ' The lists are seeded with "0" so they are never empty; for example, picking a faculty
        ' whose classes 42 and 43 both use curriculum 9 gives "0,42,43" and "0,9".
        mID_lop_list = "0"
        mID_dt_list = "0"
        For Each r As DataRow In mdtLop.Rows
            ' A level whose value is 0 accepts every row; the plain And evaluates every comparison
            ' for each row.
            If r("ID_he") = v(0) And (v(1) = 0 Or r("ID_khoa") = v(1)) And (v(2) = 0 Or r("Khoa_hoc") = v(2)) _
               And (v(3) = 0 Or r("ID_chuyen_nganh") = v(3)) And (v(4) = 0 Or r("ID_lop") = v(4)) Then
                ' Wrapping in commas stops partial matches: 4 is added to "0,42" because ",4," is
                ' not found in "0,42,".
                If InStr(mID_lop_list & ",", "," & r("ID_lop").ToString & ",") = 0 Then mID_lop_list &= "," & r("ID_lop").ToString
                If InStr(mID_dt_list & ",", "," & r("ID_dt").ToString & ",") = 0 Then mID_dt_list &= "," & r("ID_dt").ToString
                ' When several rows match, the value from the last one wins.
                mNien_khoa = r("Nien_khoa").ToString
            End If
        Next
        RaiseEvent TreeNodeSelected_()
    End Sub

    Public Property dtLop() As DataTable
        Get
            Return mdtLop
        End Get
        Set(ByVal value As DataTable)
            ' Replacing the table does not rebuild the tree; that happens on the next
            ' Load_TreeView.
            mdtLop = value
        End Set
    End Property

    Public ReadOnly Property ID_he() As Integer
        Get
            Return mID_he
        End Get
    End Property

    Public ReadOnly Property ID_khoa() As Integer
        Get
            Return mID_khoa
        End Get
    End Property

    Public ReadOnly Property ID_chuyen_nganh() As Integer
        Get
            Return mID_chuyen_nganh
        End Get
    End Property

    Public ReadOnly Property Nien_khoa() As String
        Get
            Return mNien_khoa
        End Get
    End Property

    Public ReadOnly Property ID_lop_list() As String
        Get
            Return mID_lop_list
        End Get
    End Property

    Public ReadOnly Property ID_dt_list() As String
        Get
            Return mID_dt_list
        End Get
    End Property

    Public ReadOnly Property Ten_Lop() As String
        Get
            Return mTen_lop
        End Get
    End Property

    ''' <summary>
    ''' The picked node's path, e.g. "Hệ: A, Khoa: B, Khoá: 2020".
    ''' </summary>
    Public ReadOnly Property Tieu_de() As String
        Get
            ' Returns "" while no node is selected; otherwise it turns the tree's "\" path
            ' separators into ", ".
            If trvLop.SelectedNode Is Nothing Then Return ""
            Return Replace(trvLop.SelectedNode.FullPath, "\", ", ")
        End Get
    End Property

    Public ReadOnly Property Tieu_de_Lop() As String
        Get
            ' Returns "" unless the last pick was a class node.
            If mTen_lop = "" Then Return ""
            Return My.Resources.Lop & mTen_lop
        End Get
    End Property

    Public ReadOnly Property Tieu_de_KhoaHoc() As String
        Get
            ' Returns "" when the pick was above the cohort level, because mKhoa_hoc is then 0.
            If mKhoa_hoc = 0 Then Return ""
            Return My.Resources.Khoa_hoc & mKhoa_hoc.ToString
        End Get
    End Property
End Class
