' Fills a tree view with one top-level node per row of the statistics-form list and keeps each
' row's ID text in its node's Tag. A field holds the chosen ID, which the public property exposes.
' Load_BieuMauThongKe selects the first node and stores its ID; each later selection updates the
' ID and highlights the new node.
Imports GarviLin.hrUniLibrary
Public Class BieuMauThongKe
    Dim mNode As New TreeNode
    Private mID_thong_ke_bieu_mau As Integer
#Region "Control events"
    Public Event TreeNodeTruongHienThiSelected_()
#End Region

    Public Sub Load_BieuMauThongKe()
        Dim bll As New ThongKeBieuMau_BLL
        Dim dtList As DataTable
        Dim sqlWhere As String = ""
        Dim sOrderBy As String = ""
        dtList = bll.Load_ThongKeBieuMau_List()

        trvBieuMau.Nodes.Clear()
        ' Nodes(i) lines up with row i because the tree was just cleared and only top-level nodes
        ' are added.
        For i As Integer = 0 To dtList.Rows.Count - 1
            trvBieuMau.Nodes.Add(dtList.Rows(i)("Ten_thong_ke_bieu_mau").ToString())
            trvBieuMau.Nodes(i).ImageIndex = 0
            trvBieuMau.Nodes(i).SelectedImageIndex = 0
            trvBieuMau.Nodes(i).Tag = dtList.Rows(i)("ID_thong_ke_bieu_mau").ToString()
            trvBieuMau.Nodes(i).Expand()
        Next
        If trvBieuMau.Nodes.Count > 0 Then
            trvBieuMau.SelectedNode = trvBieuMau.Nodes(0)
            ' Tag holds text, which is converted implicitly to the Integer field.
            mID_thong_ke_bieu_mau = trvBieuMau.Nodes(0).Tag
        End If
        trvBieuMau.ExpandAll()
    End Sub

    Private Sub cmdTruongSTT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTruongSTT.Click
    End Sub

    Private Sub trvFields_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvBieuMau.AfterSelect
        If e.Node Is Nothing Then Return

        ' Resets the previously highlighted node; mNode starts as a detached node, so the first
        ' reset changes nothing visible.
        mNode.BackColor = trvBieuMau.BackColor
        mNode = e.Node
        mNode.BackColor = System.Drawing.Color.DeepSkyBlue
        ' Replaces the color set just above on the same node with a semi-transparent blue (alpha
        ' 100).
        e.Node.BackColor = System.Drawing.Color.FromArgb(100, 0, 102, 204)
        mID_thong_ke_bieu_mau = e.Node.Tag
    End Sub

    Public Property ID_thong_ke_bieu_mau() As Integer
        Get
            Return mID_thong_ke_bieu_mau
        End Get
        Set(ByVal value As Integer)
            mID_thong_ke_bieu_mau = value
        End Set
    End Property
End Class
