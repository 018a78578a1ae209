Imports GarviLin.BLL.Business
''' <summary>
''' Tree of the exams of one term: programme, faculty, subject and round, exam room. Picking a node
''' sets the properties below and raises TreeNodeSelected_.
''' </summary>
Public Class TreeViewPhongThi
    Inherits TreeViewHocKy
    Private mID_thi, mID_phong_thi, mLan_thi As Integer
    Private mTen_he As String = ""
    Private mPhong_thi As String = ""

    Public Sub New()
        ' Key columns for levels 0 to 3; Chon_node reads tmp(2) as the exam ID and tmp(3) as the
        ' room ID.
        Cot_khoa = {"ID_he", "ID_khoa", "ID_thi", "ID_phong_thi"}
    End Sub

    Protected Overrides Function Doc_du_lieu() As DataTable
        Return New TochucThi_BLL().DanhSachPhongThiHocKy(mHoc_ky, mNam_hoc, gobjUser.ID_khoa)
    End Function

    Protected Overrides Function Ten_node(ByVal level As Integer, ByVal r As DataRow) As String
        ' Subject nodes carry the exam round, e.g. round 2 reads as the subject name, " - ", the
        ' Lan_thi resource text and "2".
        If level = 2 Then Return r("Ten_mon").ToString & " - " & My.Resources.Lan_thi & " " & r("Lan_thi").ToString
        If level = 3 Then Return r("Ten_phong").ToString
        Return MyBase.Ten_node(level, r)
    End Function

    Protected Overrides Sub Chon_node(ByVal tmp() As String)
        ' Reset so a shallower pick does not keep the previous exam, room or round.
        mID_thi = 0 : mID_phong_thi = 0 : mID_mon = 0 : mLan_thi = 0
        mTen_mon = "" : mPhong_thi = ""
        If tmp.Length >= 3 Then mID_thi = CInt(tmp(2))
        If tmp.Length >= 4 Then mID_phong_thi = CInt(tmp(3))
        For Each r As DataRow In mdt.Rows
            ' tmp holds strings, so the programme ID is compared as text; this test runs for every
            ' pick, programme nodes included.
            If r("ID_he").ToString = tmp(0) Then mTen_he = r("Ten_he").ToString
            ' The mID_thi > 0 test keeps programme and faculty picks from copying subject data.
            If mID_thi > 0 AndAlso r("ID_thi") = mID_thi Then
                mID_mon = r("ID_mon")
                mLan_thi = r("Lan_thi")
                mTen_mon = r("Ten_mon").ToString
                mTen_khoa = r("Ten_khoa").ToString
                ' AndAlso skips the room comparison for rows whose room ID is null; with no room
                ' picked mID_phong_thi is 0 and Phong_thi stays "".
                If Not IsDBNull(r("ID_phong_thi")) AndAlso r("ID_phong_thi") = mID_phong_thi Then mPhong_thi = r("Ten_phong").ToString
            End If
        Next
    End Sub

    ''' <summary>
    ''' Exposes the inherited mNode and lets callers replace it.
    ''' </summary>
    Public Property Node() As TreeNode
        Get
            Return mNode
        End Get
        Set(ByVal value As TreeNode)
            mNode = value
        End Set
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
End Class
