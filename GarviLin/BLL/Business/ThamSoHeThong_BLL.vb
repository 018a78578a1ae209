Imports System.Data.SqlClient
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>The system parameters (htThamSoHeThong), all or those of one subsystem.</summary>
    Partial Public Class ThamSoHeThong_BLL
        Protected mID_ph As Integer = 0

        Public Sub New()
        End Sub

        Public Sub New(ByVal ID_ph As Integer)
            mID_ph = ID_ph
        End Sub

        ''' <summary>The value of parameter ID_tham_so, or "" where it is not set.</summary>
        Public Function Doc_tham_so(ByVal ID_tham_so As String) As String
            Dim dt As DataTable = UDB.SelectTable("SELECT Gia_tri FROM htThamSoHeThong WHERE ID_tham_so = @ID_tham_so", New SqlParameter("@ID_tham_so", ID_tham_so))
            If dt.Rows.Count = 0 Then Return ""
            Return dt.Rows(0)("Gia_tri").ToString
        End Function
    End Class
End Namespace
