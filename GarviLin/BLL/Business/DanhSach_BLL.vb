Imports System.Data.SqlClient
Imports GarviLin.Machine
Imports GarviLin.Entity.Entity

Namespace GarviLin.BLL.Business
    ''' <summary>The students of classes (svSinhVien.ID_lop). A class list is comma separated.</summary>
    Partial Public Class DanhSach_BLL
        Private mdsID_lop As String = ""

        Public Sub New()
        End Sub

        Public Sub New(ByVal dsID_lop As String)
            mdsID_lop = dsID_lop
        End Sub

        ''' <summary>The next free numeric student code of the class: its highest code plus one, "" when it has none.</summary>
        Public Function GetMa_sv() As String
            Dim o As Object = UDB.ExecuteScalar("SELECT MAX(Ma_sv) FROM svSinhVien WHERE ID_lop = ANY (string_to_array(@dsID_lop, ',')::int[]) AND Ma_sv ~ '^[0-9]+$'",
                New SqlParameter("@dsID_lop", mdsID_lop))
            If o Is Nothing OrElse IsDBNull(o) Then Return ""
            Dim Ma As String = o.ToString
            Return (CDec(Ma) + 1).ToString.PadLeft(Ma.Length, "0"c)
        End Function

        Public Function Insert_DanhSach(ByVal obj As DanhSach) As Integer
            Return UDB.Execute("UPDATE svSinhVien SET ID_lop = @ID_lop, Mat_khau = @Mat_khau, Active = @Active WHERE ID_sv = @ID_sv",
                New SqlParameter("@ID_lop", obj.ID_lop), New SqlParameter("@Mat_khau", obj.Mat_khau), New SqlParameter("@Active", If(obj.Active, 1, 0)), New SqlParameter("@ID_sv", obj.ID_sv))
        End Function

        ''' <summary>Takes the student out of the class.</summary>
        Public Function Delete_DanhSach(ByVal ID_sv As Integer, ByVal ID_lop As Integer) As Integer
            Return UDB.Execute("UPDATE svSinhVien SET ID_lop = 0 WHERE ID_sv = @ID_sv AND ID_lop = @ID_lop", New SqlParameter("@ID_sv", ID_sv), New SqlParameter("@ID_lop", ID_lop))
        End Function
    End Class
End Namespace
