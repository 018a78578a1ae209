Imports System.Data.SqlClient
Imports GarviLin.Machine

Namespace GarviLin.MarkCore.Entity
    Partial Public Class QuyCheDiem
        Private mdtQuyDoi As DataTable
        Private mdtXepLoai As DataTable
        Private mdtXepLoai10 As DataTable

        ''' <summary>Rounds half away from zero to the given number of decimals.</summary>
        Public Shared Function Lam_tron(ByVal Diem As Double, ByVal So_chu_so As Integer) As Double
            Return Math.Round(Diem, Math.Max(So_chu_so, 0), MidpointRounding.AwayFromZero)
        End Function

        ''' <summary>The conversion table (svDiemQuyDoi): 10-scale ranges to letters and the 4 scale.</summary>
        Public Function BangQuyDoi() As DataTable
            If mdtQuyDoi Is Nothing Then
                mdtQuyDoi = UDB.SelectTable("SELECT Tu_diem, Den_diem, Diem_chu, Diem_so FROM svDiemQuyDoi WHERE Tu_diem IS NOT NULL ORDER BY Tu_diem DESC")
            End If
            Return mdtQuyDoi
        End Function

        Private Function Dong_quy_doi(ByVal Diem10 As Double) As DataRow
            For Each r As DataRow In BangQuyDoi().Rows
                If Diem10 >= CDbl(r("Tu_diem")) Then Return r
            Next
            Return Nothing
        End Function

        ''' <summary>The 4-scale value of a 10-scale mark.</summary>
        Public Function Quy_doi_thang_4(ByVal Diem10 As Double) As Double
            Dim r As DataRow = Dong_quy_doi(Diem10)
            If r Is Nothing Then Return 0
            Return CDbl(r("Diem_so"))
        End Function

        ''' <summary>The letter of a 10-scale mark.</summary>
        Public Function Quy_doi_diem_chu(ByVal Diem10 As Double) As String
            Dim r As DataRow = Dong_quy_doi(Diem10)
            If r Is Nothing Then Return ""
            Return r("Diem_chu").ToString()
        End Function

        ''' <summary>Whether a subject mark passes (Diem_hoc_phan_dat of the regulation).</summary>
        Public Function Dat(ByVal TBCHP As Double) As Boolean
            Return TBCHP >= Diem_hoc_phan_dat
        End Function

        ''' <summary>
        ''' The classification of an average: the 4 scale by svXepLoaiHocTap, the 10 scale by
        ''' svXepLoaiHocTapThang10 (the highest Tu_diem not above the average).
        ''' </summary>
        Public Function Xep_loai(ByVal Diem As Double, ByVal Thang_diem As Integer) As String
            If mdtXepLoai Is Nothing Then
                mdtXepLoai = UDB.SelectTable("SELECT Xep_loai, Tu_diem FROM svXepLoaiHocTap WHERE Tu_diem IS NOT NULL ORDER BY Tu_diem DESC")
                mdtXepLoai10 = UDB.SelectTable("SELECT Xep_loai, Tu_diem FROM svXepLoaiHocTapThang10 WHERE Tu_diem IS NOT NULL ORDER BY Tu_diem DESC")
            End If
            For Each r As DataRow In If(Thang_diem = 10, mdtXepLoai10, mdtXepLoai).Rows
                If Diem >= CDbl(r("Tu_diem")) Then Return r("Xep_loai").ToString()
            Next
            Return ""
        End Function
    End Class
End Namespace
