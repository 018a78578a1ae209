Imports System.Data.SqlClient
Imports GarviLin.Machine

Namespace GarviLin.MarkCore.Entity
    Partial Public Class QuyCheDiem
        Private mdtQuyDoi As DataTable
        Private mdtXepLoai4 As DataTable
        Private mdtXepLoai10 As DataTable

        ''' <summary>Rounds half away from zero to the given number of decimals.</summary>
        Public Shared Function Lam_tron(ByVal Diem As Double, ByVal So_chu_so As Integer) As Double
            Return Math.Round(Diem, Math.Max(So_chu_so, 0), MidpointRounding.AwayFromZero)
        End Function

        ''' <summary>
        ''' The rows of a catalogue scale that apply to the regulation, highest Tu_diem first: those
        ''' of the regulation itself where it has some, else those of every regulation (0); where
        ''' the catalogue holds several scales (Thang_diem), only the one asked.
        ''' </summary>
        Private Function Thang(ByVal dt As DataTable, ByVal Thang_diem As Integer) As DataTable
            Dim kq As DataTable = dt.Clone()
            Dim co_qc As Boolean = dt.Columns.Contains("Quy_che")
            Dim rieng As Boolean = co_qc AndAlso dt.Select("Quy_che=" & Quy_che).Length > 0 AndAlso Quy_che <> 0
            For Each r As DataRow In dt.Select("Tu_diem IS NOT NULL", "Tu_diem DESC")
                If Thang_diem > 0 AndAlso dt.Columns.Contains("Thang_diem") AndAlso Val(Convert.ToString(r("Thang_diem"), Globalization.CultureInfo.InvariantCulture)) <> Thang_diem Then Continue For
                If co_qc Then
                    Dim qc As Integer = CInt(Val(r("Quy_che").ToString()))
                    If rieng AndAlso qc <> Quy_che Then Continue For
                    If Not rieng AndAlso qc <> 0 Then Continue For
                End If
                kq.ImportRow(r)
            Next
            Return kq
        End Function

        ''' <summary>The conversion table (svDiemQuyDoi): 10-scale ranges to letters and the 4 scale.</summary>
        Public Function BangQuyDoi() As DataTable
            If mdtQuyDoi Is Nothing Then mdtQuyDoi = Thang(UDB.SelectTable("SELECT * FROM svDiemQuyDoi"), 0)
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

        ''' <summary>The classification scale of the 4 or the 10 scale (Xep_loai, Tu_diem), best first.</summary>
        Public Function BangXepLoai(ByVal Thang_diem As Integer) As DataTable
            If mdtXepLoai4 Is Nothing Then
                Dim dt As DataTable = UDB.SelectTable("SELECT * FROM svXepLoaiHocTap")
                mdtXepLoai4 = Thang(dt, 4)
                mdtXepLoai10 = Thang(dt, 10)
                If mdtXepLoai10.Rows.Count = 0 OrElse Not dt.Columns.Contains("Thang_diem") Then mdtXepLoai10 = Thang(UDB.SelectTable("SELECT * FROM svXepLoaiHocTapThang10"), 0)
            End If
            Return If(Thang_diem = 10, mdtXepLoai10, mdtXepLoai4)
        End Function

        ''' <summary>The classification of an average on the 4 or the 10 scale (the highest Tu_diem not above it).</summary>
        Public Function Xep_loai(ByVal Diem As Double, ByVal Thang_diem As Integer) As String
            For Each r As DataRow In BangXepLoai(Thang_diem).Rows
                If Diem >= CDbl(r("Tu_diem")) Then Return r("Xep_loai").ToString()
            Next
            Return ""
        End Function
    End Class
End Namespace
