Imports GarviLin.BLL.Business
''' <summary>
''' The classes the user may see as a tree: system, faculty, cohort, class. Selecting a node raises
''' TreeNodeSelected_ with ID_lop_list (the classes under it, "12,15"), ID_dt_list, the node's
''' system, cohort, years and specialisation, and a caption (Tieu_de).
''' </summary>
Public Class TreeViewLop
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Raised only after AfterSelect has filled every public field below, so handlers read those
    ''' fields, not the node.
    ''' </summary>
    Public Event TreeNodeSelected_()
    Friend WithEvents tvLop As New TreeView With {.Dock = DockStyle.Fill, .HideSelection = False}
    Private mdtLop As DataTable

    Public ID_lop_list As String
    Public ID_dt_list As String = ""
    Public ID_he As Integer
    Public Khoa_hoc As Integer
    Public Nien_khoa As String = ""
    Public ID_chuyen_nganh As Integer
    Public Tieu_de As String = ""
    Public Ten_Lop As String = ""

    Public Sub New()
        Controls.Add(tvLop)
    End Sub

    ''' <summary>The classes shown; when Nothing, Load_TreeView reads those the user may see.</summary>
    Public Property dtLop() As DataTable
        Get
            Return mdtLop
        End Get
        Set(ByVal value As DataTable)
            mdtLop = value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds the whole tree. A table assigned to dtLop after this call shows only once this is
    ''' called again.
    ''' </summary>
    Public Sub Load_TreeView()
        If mdtLop Is Nothing Then mdtLop = New Lop_BLL(gobjUser.dsID_lop_sql).Load_Lop_List()
        tvLop.BeginUpdate()
        tvLop.Nodes.Clear()
        ' An empty filter selects every row. Systems and faculties come in name order, the newest
        ' cohort first under each, then classes by name.
        For Each dr As DataRow In mdtLop.Select("", "Ten_he, Ten_khoa, Khoa_hoc DESC, Ten_lop")
            ' Child reuses a node with the same key, so rows of one system, faculty and cohort
            ' hang under shared nodes. A faculty is keyed only within its system, so it appears
            ' once per system.
            Dim he As TreeNode = Child(tvLop.Nodes, "he" & dr("ID_he").ToString, dr("Ten_he").ToString)
            Dim khoa As TreeNode = Child(he.Nodes, "khoa" & dr("ID_khoa").ToString, dr("Ten_khoa").ToString)
            Dim khoahoc As TreeNode = Child(khoa.Nodes, "kh" & dr("Khoa_hoc").ToString, "Khóa " & dr("Khoa_hoc").ToString)
            ' Only class leaves carry their DataRow as Tag, which is how Collect tells them apart
            ' from grouping nodes.
            Child(khoahoc.Nodes, "lop" & dr("ID_lop").ToString, dr("Ten_lop").ToString).Tag = dr
        Next
        tvLop.EndUpdate()
    End Sub

    Private Shared Function Child(ByVal Nodes As TreeNodeCollection, ByVal Key As String, ByVal Text As String) As TreeNode
        If Nodes.ContainsKey(Key) Then Return Nodes(Key)
        Return Nodes.Add(Key, Text)
    End Function

    ''' <summary>The class rows under a node.</summary>
    Private Shared Sub Collect(ByVal node As TreeNode, ByVal rows As List(Of DataRow))
        If TypeOf node.Tag Is DataRow Then rows.Add(CType(node.Tag, DataRow))
        For Each n As TreeNode In node.Nodes
            Collect(n, rows)
        Next
    End Sub

    Private Sub tvLop_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvLop.AfterSelect
        Dim rows As New List(Of DataRow)
        Collect(e.Node, rows)
        ' Two classes 12 and 15 under the node give "12,15". A node with no classes under it gives
        ' empty lists, zeros and an empty name.
        ID_lop_list = String.Join(",", rows.Select(Function(r) r("ID_lop").ToString))
        ID_dt_list = String.Join(",", rows.Select(Function(r) r("ID_dt").ToString).Distinct)
        ID_he = If(rows.Count > 0, CInt(rows(0)("ID_he")), 0)
        ' Level 0 is a system and level 1 a faculty, whose classes may span cohorts, so the cohort
        ' is 0 there.
        Khoa_hoc = If(e.Node.Level >= 2 AndAlso rows.Count > 0, CInt(rows(0)("Khoa_hoc")), 0)
        Nien_khoa = If(rows.Count > 0, rows(0)("Nien_khoa").ToString, "")
        Dim cn = rows.Select(Function(r) CInt(r("ID_chuyen_nganh"))).Distinct.ToList
        ' Classes with specialisations 3, 3 and 5 give two distinct values and so 0. A
        ' specialisation is passed on only when all the classes share one.
        ID_chuyen_nganh = If(cn.Count = 1, cn(0), 0)
        Ten_Lop = If(rows.Count = 1, rows(0)("Ten_lop").ToString, "")
        ' A class node gives e.g. "Chính quy - CNTT - Khóa 15 - Lớp A", with the default "\" path
        ' separator turned into dashes.
        Tieu_de = e.Node.FullPath.Replace("\", " - ")
        RaiseEvent TreeNodeSelected_()
    End Sub
End Class
