Imports System.Data.SqlClient
Imports GarviLin.Machine
Imports GarviLin.Entity.Entity

Namespace GarviLin.BLL.Business
    ''' <summary>The headings of a unit's reports (svBaoCaoTieuDe) and the report menu settings of a function (htBaoCaoThietLap).</summary>
    Partial Public Class BaoCaoTieuDe_BLL
        Private mList As New List(Of BaoCaoTieuDe)

        Public Sub New()
        End Sub

        ''' <summary>The headings of the unit ID_dv.</summary>
        Public Sub New(ByVal ID_dv As String, ByVal UserID As Integer)
            For Each dr As DataRow In UDB.SelectTable("SELECT * FROM svBaoCaoTieuDe WHERE ID_dv = @ID_dv", New SqlParameter("@ID_dv", If(ID_dv, ""))).Rows
                Dim obj As New BaoCaoTieuDe
                obj.ID_dv = dr("ID_dv").ToString
                obj.Tieu_de_ten_bo = dr("Tieu_de_ten_bo").ToString : obj.Tieu_de_Ten_truong = dr("Tieu_de_Ten_truong").ToString
                obj.Tieu_de_chuc_danh1 = dr("Tieu_de_chuc_danh1").ToString : obj.Tieu_de_chuc_danh2 = dr("Tieu_de_chuc_danh2").ToString
                obj.Tieu_de_chuc_danh3 = dr("Tieu_de_chuc_danh3").ToString : obj.Tieu_de_chuc_danh4 = dr("Tieu_de_chuc_danh4").ToString
                obj.Tieu_de_nguoi_ky1 = dr("Tieu_de_nguoi_ky1").ToString : obj.Tieu_de_nguoi_ky2 = dr("Tieu_de_nguoi_ky2").ToString
                obj.Tieu_de_nguoi_ky3 = dr("Tieu_de_nguoi_ky3").ToString : obj.Tieu_de_nguoi_ky4 = dr("Tieu_de_nguoi_ky4").ToString
                obj.Tieu_de_noi_ky = dr("Tieu_de_noi_ky").ToString
                mList.Add(obj)
            Next
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Public Function BaoCaoTieuDe(ByVal idx As Integer) As BaoCaoTieuDe
            Return mList(idx)
        End Function

        Public Function get_BaoCaoTieuDe(ByVal idx As Integer) As BaoCaoTieuDe
            Return mList(idx)
        End Function

        ''' <summary>The menu items of the function's report buttons: group, position, old and new label, hidden.</summary>
        Public Function Load_BaoCaoThietLap_ChucNang(ByVal ID_chuc_nang As Integer) As DataTable
            Return UDB.SelectTable("SELECT * FROM htBaoCaoThietLap WHERE ID_chuc_nang = @ID_chuc_nang ORDER BY Nhom, STT", New SqlParameter("@ID_chuc_nang", ID_chuc_nang))
        End Function
    End Class
End Namespace
