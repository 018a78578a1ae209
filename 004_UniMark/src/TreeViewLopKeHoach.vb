' Builds a five-level tree from the term and school year chosen in two combo boxes. Levels are he,
' khoa, Khoa_hoc, class and subject. Changing either combo, or calling ReLoad, fetches a DataTable
' from MonTinChi_BLL using the current user's filters. TreeView_Lop then rebuilds the tree and
' stores a LopKeHoach in every node's Tag. Selecting a node copies its Tag into this control's
' properties, works out the class id list for that level, and raises TreeNodeSelected_ so the host
' can read the properties. Loader keeps the combo handler idle until Load has filled both combos.
Imports GarviLin.Entity
Imports GarviLin.Entity.Entity
Imports GarviLin.BLL
Imports GarviLin.BLL.Business
Public Class TreeViewLopKeHoach

#Region " Khai bao bien "
    ' Thuoc tinh
    Private mID_he, mHoc_ky, mID_mon, mID_lop As Integer
    Private mNam_hoc As String = ""
    Private mTen_mon As String = ""
    ''' <summary>
    ''' Comma-separated class ids for the selection, built in trvLop_AfterSelect; mdsTen_lop holds
    ''' the matching names in the same order.
    ''' </summary>
    Private mdsID_lop As String = ""
    Private mdsTen_lop As String = ""
    Private mTen_lop As String = ""
    Private mPhong_hoc As String = ""
    Private mTen_khoa As String = ""
    Private mSo_tc As String = ""
    ''' <summary>
    ''' Set only at the end of Load, so SelectedIndexChanged raised while the combos are being
    ''' filled does not query or build the tree.
    ''' </summary>
    Private Loader As Boolean = False
    Public ShowAll As Boolean = False

    ' Bien cuc bo
    Private mNode As New TreeNode()
    Dim clsMonTC As New MonTinChi_BLL
#End Region

#Region " Thuoc tinh va bien co "
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#End Region

    ''' <summary>
    ''' Raised after every property has been refreshed from the selected node, so handlers can read
    ''' them directly.
    ''' </summary>
    Public Event TreeNodeSelected_()
    ''' <summary>
    ''' Re-queries with whatever the combos currently show; before Load sets Loader this does
    ''' nothing.
    ''' </summary>
    Public Sub ReLoad()
        cmbKy_dang_ky_SelectedIndexChanged(Nothing, Nothing)
    End Sub
    Private Sub TreeViewLopKeHoach_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Add_Hocky(cmbHoc_ky)
        Add_Namhoc(cmbNam_hoc)
        Loader = True
        cmbKy_dang_ky_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    Private Sub trvLop_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvLop.AfterSelect
        If e.Node Is Nothing Then

        Else
            ' The previous node's colour must be restored before mNode is replaced, or the old
            ' highlight would stay on screen.
            mNode.BackColor = trvLop.BackColor
            mNode = e.Node
            mNode.BackColor = Color.DeepSkyBlue
            e.Node.BackColor = Color.FromArgb(100, 0, 102, 204)

            ' Every node's Tag is a LopKeHoach set in TreeView_Lop; upper levels leave the lower
            ' ids and names at their defaults.
            Dim lkh As LopKeHoach = e.Node.Tag

            Me.ID_he = lkh.ID_he
            Me.ID_lop = lkh.ID_lop
            Me.ID_mon = lkh.ID_mon
            Me.ID_mon = lkh.ID_mon
            Me.Ten_lop = lkh.Ten_lop
            Me.Ten_mon = lkh.Ten_mon
            Me.mSo_tc = lkh.So_tin_chi.ToString
            Me.mPhong_hoc = lkh.Ten_phong
            Me.mTen_khoa = lkh.Ten_khoa

            ' Level 2 is a Khoa_hoc node, so its class nodes are collected; for children with ids
            ' 5 and 7 the list becomes "0,5,7", while a node without children gives an empty list.
            If e.Node.Level = 2 Then
                mdsID_lop = "0"
                mdsTen_lop = "0"
                If e.Node.Nodes.Count > 0 Then
                    For Each child As TreeNode In e.Node.Nodes
                        Me.mdsID_lop = Me.mdsID_lop & "," & CType(child.Tag, LopKeHoach).ID_lop.ToString
                        Me.mdsTen_lop = Me.mdsTen_lop & "," & CType(child.Tag, LopKeHoach).Ten_lop.ToString
                    Next
                Else
                    mdsID_lop = ""
                    mdsTen_lop = ""
                End If
            ElseIf e.Node.Level = 3 Then
                ' A class node stands for just its own id and name.
                Me.mdsID_lop = Me.ID_lop.ToString
                Me.mdsTen_lop = Me.Ten_lop
            Else
                ' He, khoa and subject levels carry no class list.
                mdsID_lop = ""
                mdsTen_lop = ""
            End If

            dsID_lop = mdsID_lop

            RaiseEvent TreeNodeSelected_()
        End If
    End Sub

    Private Sub cmbKy_dang_ky_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        If Loader = True Then
            Me.Cursor = Cursors.WaitCursor
            ' SelectedIndex is zero-based, so the first item means term 1, and no selection (-1)
            ' gives 0, which clears the tree below.
            mHoc_ky = cmbHoc_ky.SelectedIndex + 1
            mNam_hoc = cmbNam_hoc.Text

            Dim dt As New DataTable

            ' Both a term and a year are needed; otherwise the tree is emptied rather than left
            ' showing stale data.
            If mHoc_ky > 0 And mNam_hoc <> "" Then

                ' Faculty, department and class list come from the global user, so KhoiTaoDuLieu's
                ' change to gobjUser.dsID_lop affects this query.
                dt = clsMonTC.DanhSachMonLopKeHoach(mHoc_ky, mNam_hoc, gobjUser.ID_khoa, gobjUser.ID_Bomon, gobjUser.dsID_lop)

                TreeView_Lop(trvLop, dt)
            Else
                trvLop.Nodes.Clear()
            End If

            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Returns True as soon as any of the user's roles has ID_vai_tro 1, and False when the user
    ''' has no roles.
    ''' </summary>
    Private Function Kiem_tra_AdminUser() As Boolean
        For i As Integer = 0 To gobjUser.VaiTro.Count - 1
            If gobjUser.VaiTro.VaiTro(i).ID_vai_tro = 1 Then
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Only stores values and sets the global class filter; it does not rebuild the tree. ReLoad or
    ''' a combo change overwrites mHoc_ky and mNam_hoc with the combo values.
    ''' </summary>
    Public Sub KhoiTaoDuLieu(ByVal ID_he As Integer, ByVal ID_lop As Integer, ByVal ID_mon As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String)
        mID_he = ID_he
        mID_lop = ID_lop
        mID_mon = ID_mon
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc

        ' Both the list and its SQL form become this single class id for every later query that
        ' reads gobjUser.
        mdlCommon.gobjUser.dsID_lop = ID_lop
        mdlCommon.gobjUser.dsID_lop_sql = ID_lop

    End Sub

    ''' <summary>
    ''' Builds the tree in one pass over rows sorted so that equal keys are adjacent. A new node
    ''' opens at a level whenever that level's key differs from the previous row. The k1 to k5
    ''' counters index the node currently open at each depth.
    ''' </summary>
    Private Sub TreeView_Lop(ByVal trvLop As TreeView, ByVal dtLop As DataTable, Optional ByVal ExpanAll As Boolean = False)
        trvLop.Nodes.Clear()

        ' Lop
        Dim dr As DataRow
        Dim dvLop As DataView

        Dim IDhe As Integer = -1
        Dim IDkhoa As Integer = -1
        Dim Khoahoc As Integer = -1
        Dim IDlop As Integer = -1
        Dim Lop_kehoach As LopKeHoach

        Dim Ten_node = ""
        Dim k1 As Integer = -1
        Dim k2 As Integer = -1
        Dim k3 As Integer = -1
        Dim k4 As Integer = -1
        Dim k5 As Integer = -1
        Dim Da_mo = False

        Dim nodeCHa As TreeNode = Nothing

        dvLop = dtLop.DefaultView

        ' The grouping below depends on this order; without it, rows of one group would be split
        ' into duplicate sibling nodes.
        dvLop.Sort = "ID_he, ID_khoa, Khoa_hoc, Ten_lop, Ten_mon"

        For Each dr In dvLop.ToTable().Rows
            ' The -1 starting keys make the first row open a node at every level.
            If dr("ID_he") <> IDhe Then
                k1 += 1
                Lop_kehoach = New LopKeHoach
                Lop_kehoach.ID_he = dr("ID_he")

                trvLop.Nodes.Add(My.Resources.He + dr("Ten_he").ToString)
                trvLop.Nodes(k1).Tag = Lop_kehoach
                trvLop.Nodes(k1).ImageIndex = 0
                trvLop.Nodes(k1).SelectedImageIndex = 0
                trvLop.Nodes(k1).Expand()
                k2 = -1
                ' Resetting the lower key to 0 forces a new khoa node under the new he even when
                ' ID_khoa matches the previous row; Khoahoc and IDlop are reset the same way
                ' below.
                IDkhoa = 0
            End If

            If dr("ID_khoa") <> IDkhoa Then
                k2 += 1
                Lop_kehoach = New LopKeHoach
                Lop_kehoach.ID_he = dr("ID_he")
                Lop_kehoach.ID_khoa = dr("ID_khoa")
                Lop_kehoach.Ten_khoa = dr("Ten_khoa").ToString
                trvLop.Nodes(k1).Nodes.Add(My.Resources.Khoa + dr("Ten_khoa").ToString)
                trvLop.Nodes(k1).Nodes(k2).Tag = Lop_kehoach
                trvLop.Nodes(k1).Nodes(k2).ImageIndex = 1
                trvLop.Nodes(k1).Nodes(k2).SelectedImageIndex = 1
                k3 = -1
                Khoahoc = 0
            End If

            ' Example: rows (he 1, khoa 2, Khoa_hoc 10, class A, subject X) then (1, 2, 10, A, Y)
            ' give one path of nodes, and Y becomes the second subject under class A.
            If dr("Khoa_hoc") <> Khoahoc Then
                k3 += 1
                Lop_kehoach = New LopKeHoach
                Lop_kehoach.ID_he = dr("ID_he")
                Lop_kehoach.ID_khoa = dr("ID_khoa")
                Lop_kehoach.Khoa_hoc = dr("Khoa_hoc")
                Lop_kehoach.Ten_khoa = dr("Ten_khoa").ToString
                trvLop.Nodes(k1).Nodes(k2).Nodes.Add(My.Resources.Khoa_hoc + dr("Khoa_hoc").ToString)
                trvLop.Nodes(k1).Nodes(k2).Nodes(k3).Tag = Lop_kehoach
                trvLop.Nodes(k1).Nodes(k2).Nodes(k3).ImageIndex = 2
                trvLop.Nodes(k1).Nodes(k2).Nodes(k3).SelectedImageIndex = 2
                k4 = -1
                IDlop = 0
            End If

            If dr("ID_lop") <> IDlop Then
                k4 += 1
                Lop_kehoach = New LopKeHoach
                Lop_kehoach.ID_he = dr("ID_he")
                Lop_kehoach.ID_khoa = dr("ID_khoa")
                Lop_kehoach.Khoa_hoc = dr("Khoa_hoc")
                Lop_kehoach.ID_lop = dr("ID_lop")
                Lop_kehoach.Ten_khoa = dr("Ten_khoa").ToString
                Lop_kehoach.Ten_lop = dr("Ten_lop").ToString
                trvLop.Nodes(k1).Nodes(k2).Nodes(k3).Nodes.Add(My.Resources.Ten_lop + dr("Ten_lop").ToString)
                trvLop.Nodes(k1).Nodes(k2).Nodes(k3).Nodes(k4).Tag = Lop_kehoach
                trvLop.Nodes(k1).Nodes(k2).Nodes(k3).Nodes(k4).ImageIndex = 3
                trvLop.Nodes(k1).Nodes(k2).Nodes(k3).Nodes(k4).SelectedImageIndex = 3
                ' Subject indices restart at 0 under each new class node.
                k5 = 0
            End If

            ' Every row adds one subject leaf, and only leaves carry room, subject and credit
            ' data.
            Lop_kehoach = New LopKeHoach
            Lop_kehoach.ID_he = dr("ID_he")
            Lop_kehoach.ID_khoa = dr("ID_khoa")
            Lop_kehoach.Khoa_hoc = dr("Khoa_hoc")
            Lop_kehoach.ID_lop = dr("ID_lop")
            Lop_kehoach.ID_mon = dr("ID_mon")
            Lop_kehoach.Ten_khoa = dr("Ten_khoa").ToString
            Lop_kehoach.Ten_lop = dr("Ten_lop").ToString
            Lop_kehoach.Ten_mon = dr("Ten_mon").ToString
            Lop_kehoach.Ten_phong = dr("Ten_phong").ToString
            Lop_kehoach.So_tin_chi = dr("So_tin_chi")

            trvLop.Nodes(k1).Nodes(k2).Nodes(k3).Nodes(k4).Nodes.Add(dr("Ten_mon").ToString)
            trvLop.Nodes(k1).Nodes(k2).Nodes(k3).Nodes(k4).Nodes(k5).Tag = Lop_kehoach
            trvLop.Nodes(k1).Nodes(k2).Nodes(k3).Nodes(k4).Nodes(k5).ImageIndex = 4
            trvLop.Nodes(k1).Nodes(k2).Nodes(k3).Nodes(k4).Nodes(k5).SelectedImageIndex = 4
            k5 += 1

            ' Stored after the node is built so the next row compares against this one.
            IDhe = dr("ID_he")
            IDkhoa = dr("ID_khoa")
            Khoahoc = dr("khoa_hoc")
            IDlop = dr("ID_lop")
        Next
    End Sub

    Public Property ID_he() As Integer
        Get
            Return Me.mID_he
        End Get
        Set(ByVal value As Integer)
            mID_he = value
        End Set
    End Property

    Public ReadOnly Property Hoc_ky() As Integer
        Get
            Return Me.mHoc_ky
        End Get
    End Property

    Public ReadOnly Property Nam_hoc() As String
        Get
            Return Me.mNam_hoc
        End Get
    End Property

    Public Property ID_mon() As Integer
        Get
            Return Me.mID_mon
        End Get
        Set(ByVal value As Integer)
            mID_mon = value
        End Set
    End Property

    Public Property Ten_mon() As String
        Get
            Return Me.mTen_mon
        End Get
        Set(ByVal value As String)
            mTen_mon = value
        End Set
    End Property

    Public Property ID_lop() As Integer
        Get
            Return Me.mID_lop
        End Get
        Set(ByVal value As Integer)
            mID_lop = value
        End Set
    End Property

    Public Property Ten_lop() As String
        Get
            Return Me.mTen_lop
        End Get
        Set(ByVal value As String)
            mTen_lop = value
        End Set
    End Property

    ''' <summary>
    ''' Read by the host after TreeNodeSelected_; empty unless a Khoa_hoc node with classes or a
    ''' class node is selected.
    ''' </summary>
    Public Property dsID_lop() As String
        Get
            Return Me.mdsID_lop
        End Get
        Set(ByVal value As String)
            mdsID_lop = value
        End Set
    End Property

    Public Property dsTen_lop() As String
        Get
            Return Me.mdsTen_lop
        End Get
        Set(ByVal value As String)
            mdsTen_lop = value
        End Set
    End Property
    Public ReadOnly Property Phong_hoc() As String
        Get
            Return mPhong_hoc
        End Get
    End Property
    ''' <summary>
    ''' Text form of the selected subject's credits, taken from So_tin_chi.ToString when the node
    ''' was selected.
    ''' </summary>
    Public ReadOnly Property So_tin_chi() As String
        Get
            Return mSo_tc
        End Get
    End Property
    Public Property Ten_khoa() As String
        Get
            Return Me.mTen_khoa
        End Get
        Set(ByVal value As String)
            mTen_khoa = value
        End Set
    End Property

End Class
