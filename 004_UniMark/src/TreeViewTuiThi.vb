Imports GarviLin.BLL.Business
''' <summary>
''' Tree of the exams of one term: programme, faculty, subject and round, exam room, bag. Picking a node
''' sets the properties below and raises TreeNodeSelected_.
''' </summary>
Public Class TreeViewTuiThi
    Private mID_he, mID_mon, mID_thi, mID_phong_thi, mLan_thi, mHoc_ky, mTui_so As Integer
    Private mNam_hoc As String = ""
    Private mTen_mon As String = ""
    Private mTen_khoa As String = ""
    Private mTen_he As String = ""
    Private mPhong_thi As String = ""
    Private mdt As DataTable
    Private Loader As Boolean = False
    Private mNode As New TreeNode

    Public Event TreeNodeSelected_()

    Private Sub TreeViewTuiThi_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Add_Hocky(cmbHoc_ky)
        Add_Namhoc(cmbNam_hoc)
        Loader = True
        cmbHoc_ky_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    Private Sub cmbHoc_ky_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        If Not Loader Then Exit Sub
        mHoc_ky = cmbHoc_ky.SelectedIndex + 1
        mNam_hoc = cmbNam_hoc.Text
        trvTui.Nodes.Clear()
        If mHoc_ky <= 0 Or mNam_hoc = "" Then Exit Sub
        Dim cls As New TochucThi_BLL
        mdt = cls.DanhSachTuiThiHocKy(mHoc_ky, mNam_hoc, gobjUser.ID_khoa)
        Dim nHe As TreeNode = Nothing, nKhoa As TreeNode = Nothing, nThi As TreeNode = Nothing, nPhong As TreeNode = Nothing
        For Each r As DataRow In mdt.Rows
            Dim kHe As String = r("ID_he").ToString
            Dim kKhoa As String = kHe & "#" & r("ID_khoa").ToString
            Dim kThi As String = kKhoa & "#" & r("ID_thi").ToString
            If nHe Is Nothing OrElse nHe.Tag <> kHe Then
                nHe = trvTui.Nodes.Add(kHe, My.Resources.He & r("Ten_he").ToString, 0, 0)
                nHe.Tag = kHe
                nHe.Expand()
                nKhoa = Nothing
            End If
            If nKhoa Is Nothing OrElse nKhoa.Tag <> kKhoa Then
                nKhoa = nHe.Nodes.Add(kKhoa, My.Resources.Khoa & r("Ten_khoa").ToString, 1, 1)
                nKhoa.Tag = kKhoa
                nThi = Nothing
            End If
            If nThi Is Nothing OrElse nThi.Tag <> kThi Then
                nThi = nKhoa.Nodes.Add(kThi, r("Ten_mon").ToString & " - " & My.Resources.Lan_thi & " " & r("Lan_thi").ToString, 2, 2)
                nThi.Tag = kThi
                nPhong = Nothing
            End If
            If IsDBNull(r("ID_phong_thi")) Then Continue For
            Dim kPhong As String = kThi & "#" & r("ID_phong_thi").ToString
            If nPhong Is Nothing OrElse nPhong.Tag <> kPhong Then
                nPhong = nThi.Nodes.Add(kPhong, r("Ten_phong").ToString, 3, 3)
                nPhong.Tag = kPhong
            End If
            If IsDBNull(r("Tui_so")) Then Continue For
            Dim n As TreeNode = nPhong.Nodes.Add(kPhong & "#" & r("Tui_so").ToString, My.Resources.Tui_thi & " " & r("Tui_so").ToString, 4, 4)
            n.Tag = kPhong & "#" & r("Tui_so").ToString
        Next
    End Sub

    Private Sub trvTui_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles trvTui.AfterSelect
        If e.Node Is Nothing Then Exit Sub
        mNode.BackColor = trvTui.BackColor
        mNode = e.Node
        mNode.BackColor = Color.DeepSkyBlue
        Dim tmp() As String = Split(e.Node.Tag, "#")
        mID_he = CInt(tmp(0))
        mID_thi = 0 : mID_phong_thi = 0 : mID_mon = 0 : mLan_thi = 0 : mTui_so = 0
        mTen_mon = "" : mPhong_thi = ""
        If tmp.Length >= 3 Then mID_thi = CInt(tmp(2))
        If tmp.Length >= 4 Then mID_phong_thi = CInt(tmp(3))
        If tmp.Length >= 5 Then mTui_so = CInt(tmp(4))
        For Each r As DataRow In mdt.Rows
            If r("ID_he").ToString = tmp(0) Then mTen_he = r("Ten_he").ToString
            If mID_thi > 0 AndAlso r("ID_thi") = mID_thi Then
                mID_mon = r("ID_mon")
                mLan_thi = r("Lan_thi")
                mTen_mon = r("Ten_mon").ToString
                mTen_khoa = r("Ten_khoa").ToString
                If Not IsDBNull(r("ID_phong_thi")) AndAlso r("ID_phong_thi") = mID_phong_thi Then mPhong_thi = r("Ten_phong").ToString
            End If
        Next
        RaiseEvent TreeNodeSelected_()
    End Sub

    Public Property Node() As TreeNode
        Get
            Return mNode
        End Get
        Set(ByVal value As TreeNode)
            mNode = value
        End Set
    End Property
    Public Property ID_he() As Integer
        Get
            Return mID_he
        End Get
        Set(ByVal value As Integer)
            mID_he = value
        End Set
    End Property
    Public ReadOnly Property ID_mon() As Integer
        Get
            Return mID_mon
        End Get
    End Property
    Public ReadOnly Property ID_thi() As Integer
        Get
            Return mID_thi
        End Get
    End Property
    Public ReadOnly Property ID_phong_thi() As Integer
        Get
            Return mID_phong_thi
        End Get
    End Property
    Public ReadOnly Property Lan_thi() As Integer
        Get
            Return mLan_thi
        End Get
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
    Public ReadOnly Property Ten_mon() As String
        Get
            Return mTen_mon
        End Get
    End Property
    Public ReadOnly Property Ten_khoa() As String
        Get
            Return mTen_khoa
        End Get
    End Property
    Public ReadOnly Property Ten_he() As String
        Get
            Return mTen_he
        End Get
    End Property
    Public ReadOnly Property Phong_thi() As String
        Get
            Return mPhong_thi
        End Get
    End Property
    ''' <summary>The chosen bag's number as text, "" when no bag is chosen (the forms test it against "").</summary>
    Public ReadOnly Property Tui_so() As String
        Get
            Return If(mTui_so > 0, mTui_so.ToString(), "")
        End Get
    End Property
End Class
