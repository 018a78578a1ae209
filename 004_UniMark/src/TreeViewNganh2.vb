''' <summary>
''' Builds a four-level tree of system, faculty, intake and specialization from a table loaded
''' through a business-layer class, and keeps the identifiers of the last selected leaf.
''' Load_TreeView fills the tree through TreeView_Nganh2 and only then sets Loader, which
''' AfterSelect checks, so selections are ignored until a load finishes. On selection the node's Tag
''' is split on "#". Only five-part leaf tags overwrite the stored IDs, but TreeNodeSelected_ is
''' raised for every handled node. KhoiTaoDuLieu can preset three of the IDs before any selection.
''' </summary>
Public Class TreeViewNganh2
    Private mdtNganh2 As DataTable

    Private mID_he As Integer = 0
    Private mID_khoa As Integer = 0
    Private mKhoa_hoc As Integer = 0
    Private mID_chuyen_nganh As Integer = 0
    Private mID_dt As Integer = "0"

    ''' <summary>
    ''' Holds the highlighted node; it starts as a detached node so the first colour reset in
    ''' AfterSelect has a target.
    ''' </summary>
    Private mNode As New TreeNode
    Private Loader As Boolean = False

    Public Event TreeNodeSelected_()

    Private Sub trvNganh2_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles trvNganh2.AfterSelect
        ' Covers selections raised while nodes are still being added during a load.
        If e.Node Is Nothing Or Loader = False Then Exit Sub
        Dim tmptag() As String = Split(e.Node.Tag, "#")
        ' Restores the previous node's colour before tracking the new one.
        mNode.BackColor = trvNganh2.BackColor
        mNode = e.Node
        mNode.BackColor = Drawing.Color.DeepSkyBlue
        e.Node.BackColor = Drawing.Color.FromArgb(100, 0, 102, 204)
        ' Only leaf tags have five parts, e.g. "1#2#45#7#15". Faculty and intake nodes leave the
        ' previous IDs in place.
        If tmptag.Length = 5 Then
            mID_he = tmptag(0)
            mID_khoa = tmptag(1)
            mKhoa_hoc = tmptag(2)
            mID_chuyen_nganh = tmptag(3)
            mID_dt = tmptag(4)
        End If
        RaiseEvent TreeNodeSelected_()
    End Sub

    Public Sub KhoiTaoDuLieu(ID_he As Integer, ID_chuyen_nganh As Integer, ID_dt As Integer)
        mID_he = ID_he
        mID_chuyen_nganh = ID_chuyen_nganh
        mID_dt = ID_dt
    End Sub

    Public Sub Load_TreeView()
        If trvNganh2 Is Nothing Then Exit Sub
        Dim ClsData As New GarviLin.BLL.Business.DanhSachNganh2_BLL
        mdtNganh2 = ClsData.Load_ChuongTrinhNganh2_List
        Call TreeView_Nganh2(trvNganh2, mdtNganh2)
        Loader = True
    End Sub

    ''' <summary>
    ''' Rows must arrive sorted by ID_he, ID_khoa, then Khoa_hoc. A parent node is created only when
    ''' its value differs from the previous row, so unsorted rows produce duplicate parents. The n1,
    ''' n2, n3 and N counters index the last child added at each level.
    ''' </summary>
    Private Sub TreeView_Nganh2(trvNganh2 As TreeView, dtLop As DataTable, Optional SelectAll As Boolean = False)
        trvNganh2.Nodes.Clear()
        Dim dr As DataRow
        Dim ID_he As Integer = 0
        Dim ID_khoa As Integer = 0
        Dim Khoa_hoc As Integer = 0
        Dim ID_chuyen_nganh As Integer = 0

        Dim ID_He_n1 As Integer = -1
        Dim ID_Khoa_n2 As Integer = -1
        Dim Khoa_hoc_n3 As Integer = -1

        Dim N As Integer = -1
        Dim FlagChuyenNganh As Boolean = False
        Dim Nodemonhoc As TreeNode = Nothing

        For Each dr In dtLop.Rows
            ' A new system resets the faculty counter and the remembered faculty, so the faculty
            ' check below compares against 0.
            If Not ID_he = dr("ID_he") Then
                ID_He_n1 = ID_He_n1 + 1
                trvNganh2.Nodes.Add("Hệ: " & dr("Ten_he"))
                trvNganh2.Nodes(ID_He_n1).Tag = dr("ID_he")
                trvNganh2.Nodes(ID_He_n1).ImageIndex = 0
                trvNganh2.Nodes(ID_He_n1).SelectedImageIndex = 0
                trvNganh2.Nodes(ID_He_n1).Expand()
                ID_Khoa_n2 = -1
                ID_khoa = 0
            End If
            If Not ID_khoa = dr("ID_khoa") Then
                ID_Khoa_n2 = ID_Khoa_n2 + 1
                trvNganh2.Nodes(ID_He_n1).Nodes.Add("Khoa: " & dr("Ten_khoa"))
                trvNganh2.Nodes(ID_He_n1).Nodes(ID_Khoa_n2).Tag = dr("ID_he") & "#" & dr("ID_khoa")
                trvNganh2.Nodes(ID_He_n1).Nodes(ID_Khoa_n2).ImageIndex = 1
                trvNganh2.Nodes(ID_He_n1).Nodes(ID_Khoa_n2).SelectedImageIndex = 1
                trvNganh2.Nodes(ID_He_n1).Nodes(ID_Khoa_n2).Expand()
                Khoa_hoc_n3 = -1
                Khoa_hoc = 0
            End If
            If Not Khoa_hoc = dr("Khoa_hoc") Then
                Khoa_hoc_n3 = Khoa_hoc_n3 + 1
                trvNganh2.Nodes(ID_He_n1).Nodes(ID_Khoa_n2).Nodes.Add("Khoá: " & dr("Khoa_hoc"))
                trvNganh2.Nodes(ID_He_n1).Nodes(ID_Khoa_n2).Nodes(Khoa_hoc_n3).Tag = dr("ID_he") & "#" & dr("ID_khoa") & "#" & dr("Khoa_hoc")
                trvNganh2.Nodes(ID_He_n1).Nodes(ID_Khoa_n2).Nodes(Khoa_hoc_n3).ImageIndex = 2
                trvNganh2.Nodes(ID_He_n1).Nodes(ID_Khoa_n2).Nodes(Khoa_hoc_n3).SelectedImageIndex = 2
                N = -1
                ID_chuyen_nganh = 0
            End If
            ' Every row adds exactly one leaf under the current intake node.
            N = N + 1
            trvNganh2.Nodes(ID_He_n1).Nodes(ID_Khoa_n2).Nodes(Khoa_hoc_n3).Nodes.Add("C.Ngành: " & dr("Chuyen_nganh"))
            trvNganh2.Nodes(ID_He_n1).Nodes(ID_Khoa_n2).Nodes(Khoa_hoc_n3).Nodes(N).Tag = dr("ID_he") & "#" & dr("ID_khoa") & "#" & dr("Khoa_hoc") & "#" & dr("ID_chuyen_nganh") & "#" & dr("ID_dt")
            trvNganh2.Nodes(ID_He_n1).Nodes(ID_Khoa_n2).Nodes(Khoa_hoc_n3).Nodes(N).ImageIndex = 3
            trvNganh2.Nodes(ID_He_n1).Nodes(ID_Khoa_n2).Nodes(Khoa_hoc_n3).Nodes(N).SelectedImageIndex = 3
            ' Remembered for comparison with the next row.
            ID_he = dr("ID_he")
            ID_khoa = dr("ID_khoa")
            Khoa_hoc = dr("khoa_hoc")
            ID_chuyen_nganh = dr("ID_chuyen_nganh")
        Next
    End Sub

    Public ReadOnly Property ID_he As Integer
        Get
            Return mID_he
        End Get
    End Property

    Public ReadOnly Property ID_khoa As Integer
        Get
            Return mID_khoa
        End Get
    End Property

    Public ReadOnly Property Khoa_hoc As Integer
        Get
            Return mKhoa_hoc
        End Get
    End Property

    Public ReadOnly Property ID_chuyen_nganh As Integer
        Get
            Return mID_chuyen_nganh
        End Get
    End Property

    Public ReadOnly Property ID_dt As Integer
        Get
            Return mID_dt
        End Get
    End Property

    Public ReadOnly Property Tieu_de As String
        Get
            Dim txt As String = ""
            ' Requires a selected node. It splits on the default path separator, so "Hệ: A\Khoa:
            ' B" becomes "Hệ: A, Khoa: B".
            Dim tmp() As String = Split(trvNganh2.SelectedNode.FullPath, "\")
            For i As Integer = 0 To tmp.Length - 1
                txt = txt & tmp(i) & ", "
            Next
            ' Drops the trailing ", " added after the last part.
            If txt <> "" Then txt = Mid(txt, 1, Len(txt) - 2)
            Return txt
        End Get
    End Property
End Class
