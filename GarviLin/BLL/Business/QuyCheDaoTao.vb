Imports System.Data.SqlClient
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>The training regulations' parameters (svThamSoQuyChe), by regulation and group.</summary>
    Partial Public Class QuyCheDaoTao
        ''' <summary>Every regulation parameter, as read (unchanged rows): the caller saves those edited since.</summary>
        Public Function Load_DanhSach_BangQC() As DataTable
            ' Sorted by regulation, then group, then parameter name.
            Dim dt As DataTable = UDB.SelectTable("SELECT ID_tham_so_qc, Quy_che, Nhom_quy_che, Ma_tham_so, Ten_tham_so, Gia_tri, Active, DateModify, UserName " & _
                "FROM svThamSoQuyChe ORDER BY Quy_che, Nhom_quy_che, Ten_tham_so")
            ' Marks every row Unchanged, so later grid edits show as Modified and GetChanges
            ' yields only them.
            dt.AcceptChanges()
            Return dt
        End Function

        ''' <summary>
        ''' Writes one parameter's value and flag. The database clock sets DateModify.
        ''' </summary>
        Public Function Update_ThamSoQuyChe(ByVal ID_tham_so_qc As Integer, ByVal Gia_tri As Double, ByVal Active As Boolean, ByVal UserName As String) As Integer
            Return UDB.Execute("UPDATE svThamSoQuyChe SET Gia_tri = @Gia_tri, Active = @Active, UserName = @UserName, DateModify = LOCALTIMESTAMP " & _
                "WHERE ID_tham_so_qc = @ID_tham_so_qc", New SqlParameter("@Gia_tri", Gia_tri), New SqlParameter("@Active", Active), _
                New SqlParameter("@UserName", UserName), New SqlParameter("@ID_tham_so_qc", ID_tham_so_qc))
        End Function
    End Class
End Namespace
