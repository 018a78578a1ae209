Imports GarviLin.BLL.Business
''' <summary>
''' Tree of the credit classes of one term: programme, faculty, subject, credit class. Picking a
''' node sets the properties below and raises TreeNodeSelected_.
''' </summary>
Public Class TreeViewLopTinChi
    Private mID_he, mID_mon, mID_mon_tc, mID_mon_tc_thi, mID_lop_tc, mHoc_ky As Integer
    Private mNam_hoc As String = ""
    Private mTen_mon As String = ""
    Private mTen_lop_tc As String = ""
    Private mTen_khoa As String = ""
    Private mdsID_lop_tc As String = ""
    Private mdsTen_lop_tc As String = ""
    Private mSo_tin_chi As String = ""
    Private mPhong_hoc As String = ""
    Private mdt As DataTable
    Private Loader As Boolean = False
    Private mNode As New TreeNode

    Public Event TreeNodeSelected_()

    Public Sub KhoiTaoDuLieu(ByVal ID_he As Integer, ByVal ID_mon_tc As Integer, ByVal ID_lop_tc As Integer, ByVal ID_mon As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String)
        mID_he = ID_he
        mID_mon_tc = ID_mon_tc
        mID_lop_tc = ID_lop_tc
        mID_mon = ID_mon
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
    End Sub

    Private Sub TreeViewLopTinChi_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Add_Hocky(cmbHoc_ky)
        Add_Namhoc(cmbNam_hoc)
        Loader = True
        cmbHoc_ky_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    Private Sub cmbHoc_ky_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        If Not Loader Then Exit Sub
        mHoc_ky = cmbHoc_ky.SelectedIndex + 1
        mNam_hoc = cmbNam_hoc.Text
        trvLopTC.Nodes.Clear()
        If mHoc_ky <= 0 Or mNam_hoc = "" Then Exit Sub
        Dim cls As New DanhSachLopTinChi_BLL
        mdt = cls.DanhSachLopTinChiHocKy(mHoc_ky, mNam_hoc, gobjUser.ID_khoa)
        Dim nHe As TreeNode = Nothing, nKhoa As TreeNode = Nothing, nMon As TreeNode = Nothing
        For Each r As DataRow In mdt.Rows
            Dim kHe As String = r("ID_he").ToString
            Dim kKhoa As String = kHe & "#" & r("ID_khoa").ToString
            Dim kMon As String = kKhoa & "#" & r("ID_mon_tc").ToString
            If nHe Is Nothing OrElse nHe.Tag <> kHe Then
                nHe = trvLopTC.Nodes.Add(kHe, My.Resources.He & r("Ten_he").ToString, 0, 0)
                nHe.Tag = kHe
                nHe.Expand()
                nKhoa = Nothing
            End If
            If nKhoa Is Nothing OrElse nKhoa.Tag <> kKhoa Then
                nKhoa = nHe.Nodes.Add(kKhoa, My.Resources.Khoa & r("Ten_khoa").ToString, 1, 1)
                nKhoa.Tag = kKhoa
                nMon = Nothing
            End If
            If nMon Is Nothing OrElse nMon.Tag <> kMon Then
                nMon = nKhoa.Nodes.Add(kMon, r("Ten_mon").ToString & " (" & r("So_tin_chi").ToString & ")", 2, 2)
                nMon.Tag = kMon
            End If
            If Not IsDBNull(r("ID_lop_tc")) Then
                Dim n As TreeNode = nMon.Nodes.Add(kMon & "#" & r("ID_lop_tc").ToString, r("Ten_lop_tc").ToString, 3, 3)
                n.Tag = kMon & "#" & r("ID_lop_tc").ToString
            End If
        Next
    End Sub

    Private Sub trvLopTC_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles trvLopTC.AfterSelect
        If e.Node Is Nothing Then Exit Sub
        mNode.BackColor = trvLopTC.BackColor
        mNode = e.Node
        mNode.BackColor = Color.DeepSkyBlue
        Dim tmp() As String = Split(e.Node.Tag, "#")
        mID_he = CInt(tmp(0))
        mID_mon_tc = 0 : mID_mon_tc_thi = 0 : mID_lop_tc = 0 : mID_mon = 0
        mTen_mon = "" : mTen_lop_tc = "" : mPhong_hoc = "" : mSo_tin_chi = ""
        mdsID_lop_tc = "" : mdsTen_lop_tc = ""
        If tmp.Length >= 3 Then
            mID_mon_tc = CInt(tmp(2))
            mID_mon_tc_thi = mID_mon_tc
            If tmp.Length = 4 Then mID_lop_tc = CInt(tmp(3))
            For Each r As DataRow In mdt.Rows
                If r("ID_mon_tc") = mID_mon_tc Then
                    mID_mon = r("ID_mon")
                    mTen_mon = r("Ten_mon").ToString
                    mTen_khoa = r("Ten_khoa").ToString
                    mSo_tin_chi = r("So_tin_chi").ToString
                    If Not IsDBNull(r("ID_lop_tc")) Then
                        mdsID_lop_tc &= IIf(mdsID_lop_tc = "", "", ",") & r("ID_lop_tc").ToString
                        mdsTen_lop_tc &= IIf(mdsTen_lop_tc = "", "", ",") & r("Ten_lop_tc").ToString
                        If r("ID_lop_tc") = mID_lop_tc Then
                            mTen_lop_tc = r("Ten_lop_tc").ToString
                            mPhong_hoc = r("Phong_hoc").ToString
                        End If
                    End If
                End If
            Next
        End If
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
    Public Property ID_mon_tc() As Integer
        Get
            Return mID_mon_tc
        End Get
        Set(ByVal value As Integer)
            mID_mon_tc = value
        End Set
    End Property
    Public Property ID_mon_tc_thi() As Integer
        Get
            Return mID_mon_tc_thi
        End Get
        Set(ByVal value As Integer)
            mID_mon_tc_thi = value
        End Set
    End Property
    Public Property ID_lop_tc() As Integer
        Get
            Return mID_lop_tc
        End Get
        Set(ByVal value As Integer)
            mID_lop_tc = value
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
    Public Property Ten_lop_tc() As String
        Get
            Return mTen_lop_tc
        End Get
        Set(ByVal value As String)
            mTen_lop_tc = value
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
    Public Property dsID_lop_tc() As String
        Get
            Return mdsID_lop_tc
        End Get
        Set(ByVal value As String)
            mdsID_lop_tc = value
        End Set
    End Property
    Public Property dsTen_lop_tc() As String
        Get
            Return mdsTen_lop_tc
        End Get
        Set(ByVal value As String)
            mdsTen_lop_tc = value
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
    Public ReadOnly Property So_tin_chi() As String
        Get
            Return mSo_tin_chi
        End Get
    End Property
    Public ReadOnly Property Phong_hoc() As String
        Get
            Return mPhong_hoc
        End Get
    End Property
End Class
