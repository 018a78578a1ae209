Imports GarviLin.BLL.Business
''' <summary>
''' Tree of the exams of one term: programme, faculty, subject and round, exam room, bag. Picking a node
''' sets the properties below and raises TreeNodeSelected_.
''' </summary>
Public Class TreeViewTuiThi
    Inherits TreeViewPhongThi
    Private mTui_so As Integer

    Public Sub New()
        Cot_khoa = {"ID_he", "ID_khoa", "ID_thi", "ID_phong_thi", "Tui_so"}
    End Sub

    Protected Overrides Function Doc_du_lieu() As DataTable
        Return New TochucThi_BLL().DanhSachTuiThiHocKy(mHoc_ky, mNam_hoc, gobjUser.ID_khoa)
    End Function

    Protected Overrides Function Ten_node(ByVal level As Integer, ByVal r As DataRow) As String
        If level = 4 Then Return My.Resources.Tui_thi & " " & r("Tui_so").ToString
        Return MyBase.Ten_node(level, r)
    End Function

    Protected Overrides Sub Chon_node(ByVal tmp() As String)
        mTui_so = If(tmp.Length >= 5, CInt(tmp(4)), 0)
        MyBase.Chon_node(tmp)
    End Sub

    ''' <summary>The chosen bag's number as text, "" when no bag is chosen (the forms test it against "").</summary>
    Public ReadOnly Property Tui_so() As String
        Get
            Return If(mTui_so > 0, mTui_so.ToString(), "")
        End Get
    End Property
End Class
