Imports GarviLin.BLL.Business
''' <summary>
''' Tree of the credit classes of one term: programme, faculty, subject, credit class. Picking a
''' node sets the properties below and raises TreeNodeSelected_.
''' </summary>
Public Class TreeViewLopTinChi
    Inherits TreeViewHocKy
    ''' <summary>
    ''' mID_mon_tc_thi starts as a copy of mID_mon_tc in Chon_node but has its own setter, so
    ''' callers can point it elsewhere until the next pick.
    ''' </summary>
    Private mID_mon_tc, mID_mon_tc_thi, mID_lop_tc As Integer
    Private mTen_lop_tc As String = ""
    ''' <summary>
    ''' Comma-separated IDs and names of every credit class of the picked subject, in the order of
    ''' the rows in mdt; "" when the subject has none.
    ''' </summary>
    Private mdsID_lop_tc As String = ""
    Private mdsTen_lop_tc As String = ""
    Private mSo_tin_chi As String = ""
    Private mPhong_hoc As String = ""

    Public Sub New()
        ' Key columns per tree level, levels 0 to 3; Chon_node reads tmp(2) as ID_mon_tc and
        ' tmp(3) as ID_lop_tc in this same order.
        Cot_khoa = {"ID_he", "ID_khoa", "ID_mon_tc", "ID_lop_tc"}
    End Sub

    ''' <summary>
    ''' Stores the term and preselected IDs into the inherited fields; Doc_du_lieu reads mHoc_ky and
    ''' mNam_hoc, so this must run before the tree loads its rows.
    ''' </summary>
    Public Sub KhoiTaoDuLieu(ByVal ID_he As Integer, ByVal ID_mon_tc As Integer, ByVal ID_lop_tc As Integer, ByVal ID_mon As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String)
        mID_he = ID_he
        mID_mon_tc = ID_mon_tc
        mID_lop_tc = ID_lop_tc
        mID_mon = ID_mon
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
    End Sub

    Protected Overrides Function Doc_du_lieu() As DataTable
        ' Only the classes of the logged-in user's faculty (gobjUser.ID_khoa) for the stored term
        ' are read.
        Return New DanhSachLopTinChi_BLL().DanhSachLopTinChiHocKy(mHoc_ky, mNam_hoc, gobjUser.ID_khoa)
    End Function

    Protected Overrides Function Ten_node(ByVal level As Integer, ByVal r As DataRow) As String
        ' Subject nodes show the credits after the name, e.g. a 3-credit subject reads "Name (3)";
        ' other levels fall back to the base labels.
        If level = 2 Then Return r("Ten_mon").ToString & " (" & r("So_tin_chi").ToString & ")"
        If level = 3 Then Return r("Ten_lop_tc").ToString
        Return MyBase.Ten_node(level, r)
    End Function

    Protected Overrides Sub Chon_node(ByVal tmp() As String)
        ' Everything is cleared first, so a programme or faculty pick (fewer than three key parts)
        ' leaves zeros and empty strings instead of the previous selection.
        mID_mon_tc = 0 : mID_mon_tc_thi = 0 : mID_lop_tc = 0 : mID_mon = 0
        mTen_mon = "" : mTen_lop_tc = "" : mPhong_hoc = "" : mSo_tin_chi = ""
        mdsID_lop_tc = "" : mdsTen_lop_tc = ""
        If tmp.Length >= 3 Then
            mID_mon_tc = CInt(tmp(2))
            mID_mon_tc_thi = mID_mon_tc
            ' A subject node has three key parts, so mID_lop_tc stays 0 and no class name or room
            ' is filled in below.
            If tmp.Length = 4 Then mID_lop_tc = CInt(tmp(3))
            For Each r As DataRow In mdt.Rows
                If r("ID_mon_tc") = mID_mon_tc Then
                    mID_mon = r("ID_mon")
                    mTen_mon = r("Ten_mon").ToString
                    mTen_khoa = r("Ten_khoa").ToString
                    mSo_tin_chi = r("So_tin_chi").ToString
                    ' Rows with a null class ID are left out of the lists; e.g. classes 12 and 15
                    ' of the subject give dsID_lop_tc "12,15".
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
    End Sub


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
    Public Property Ten_lop_tc() As String
        Get
            Return mTen_lop_tc
        End Get
        Set(ByVal value As String)
            mTen_lop_tc = value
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
