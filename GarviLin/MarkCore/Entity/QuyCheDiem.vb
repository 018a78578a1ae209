Imports System.Data.SqlClient
Imports GarviLin.Machine

Namespace GarviLin.MarkCore.Entity
    ''' <summary>
    ''' The regulation parameters the marks rules read: the regulation of a system (svHe.Quy_che)
    ''' and its rows in svThamSoQuyChe (Ma_tham_so = property name, Gia_tri). Rows of Quy_che 0
    ''' hold the values every regulation shares; a row of the regulation itself replaces them.
    ''' </summary>
    Partial Public Class QuyCheDiem
        ''' <summary>
        ''' Keys compare case-insensitively, so ThamSo("thi_he_so") reads the Thi_he_so entry. Only
        ''' the ID_he constructor fills this dictionary.
        ''' </summary>
        Private mThamSo As New Dictionary(Of String, Double)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>
        ''' Stays 0 with the parameterless constructor or when the system has no regulation. Thang
        ''' then keeps only the shared rows (Quy_che 0).
        ''' </summary>
        Public Property Quy_che As Integer

        ''' <summary>
        ''' Leaves mThamSo empty, so every parameter reads 0 and Dat passes any mark of 0 or more.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal ID_he As Integer)
            Dim o As Object = UDB.ExecuteScalar("SELECT Quy_che FROM svHe WHERE ID_he=@ID_he", New SqlParameter("@ID_he", ID_he))
            ' A missing svHe row or a NULL Quy_che leaves Quy_che at 0.
            If o IsNot Nothing AndAlso Not IsDBNull(o) Then Quy_che = CInt(o)
            ' Ordering by Quy_che loads the shared rows first, so the regulation's own row
            ' overwrites them below. For example, shared Thi_he_so 50 and own 60 leave 60. A row
            ' whose Active is NULL counts as active.
            Dim dt As DataTable = UDB.SelectTable("SELECT Ma_tham_so, Gia_tri FROM svThamSoQuyChe WHERE Quy_che IN (0, @Quy_che) AND COALESCE(Active,1)=1 ORDER BY Quy_che", New SqlParameter("@Quy_che", Quy_che))
            For Each r As DataRow In dt.Rows
                Dim v As Double
                ' Commas become points before an invariant-culture parse, so "7,5" reads as 7.5. A
                ' value that still fails to parse is skipped, and any shared value stays in place.
                If Double.TryParse(r("Gia_tri").ToString().Replace(",", "."), Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, v) Then
                    mThamSo(r("Ma_tham_so").ToString()) = v
                End If
            Next
        End Sub

        ''' <summary>The value of a parameter, 0 when the regulation does not set it.</summary>
        Public Function ThamSo(ByVal Ma_tham_so As String) As Double
            Dim v As Double = 0
            ' TryGetValue leaves v at 0 on a miss. Callers therefore cannot tell an unset
            ' parameter from one set to 0.
            mThamSo.TryGetValue(Ma_tham_so, v)
            Return v
        End Function

        Public ReadOnly Property Quy_che_theo_tin_chi As Integer
            Get
                ' CInt rounds halves to even, so a stored 2.5 reads as 2 and 3.5 reads as 4. The
                ' same holds for every Integer parameter below.
                Return CInt(ThamSo("Quy_che_theo_tin_chi"))
            End Get
        End Property
        Public ReadOnly Property Tinh_theo_ty_le_thanh_phan As Integer
            Get
                Return CInt(ThamSo("Tinh_theo_ty_le_thanh_phan"))
            End Get
        End Property
        Public ReadOnly Property Tinh_TBC_diem_thi_LT_TH As Integer
            Get
                Return CInt(ThamSo("Tinh_TBC_diem_thi_LT_TH"))
            End Get
        End Property
        Public ReadOnly Property ThanhPhan_lam_tron As Integer
            Get
                ' Lam_tron clamps a negative decimal count to 0, so -1 rounds to whole numbers.
                Return CInt(ThamSo("ThanhPhan_lam_tron"))
            End Get
        End Property
        Public ReadOnly Property TBCBP_lam_tron As Integer
            Get
                Return CInt(ThamSo("TBCBP_lam_tron"))
            End Get
        End Property
        Public ReadOnly Property Thi_lam_tron As Integer
            Get
                Return CInt(ThamSo("Thi_lam_tron"))
            End Get
        End Property
        Public ReadOnly Property TBCHP_lam_tron As Integer
            Get
                Return CInt(ThamSo("TBCHP_lam_tron"))
            End Get
        End Property
        Public ReadOnly Property TBCHP_tot_nghiep_lam_tron As Integer
            Get
                Return CInt(ThamSo("TBCHP_tot_nghiep_lam_tron"))
            End Get
        End Property
        Public ReadOnly Property TBCHT_tot_nghiep_lam_tron As Integer
            Get
                Return CInt(ThamSo("TBCHT_tot_nghiep_lam_tron"))
            End Get
        End Property
        Public ReadOnly Property TBCHT_mon_tot_nghiep_lam_tron As Integer
            Get
                Return CInt(ThamSo("TBCHT_mon_tot_nghiep_lam_tron"))
            End Get
        End Property
        ''' <summary>Weight of the exam in the subject mark, in percent, in per-component mode.</summary>
        Public ReadOnly Property Thi_he_so As Double
            Get
                ' Returned unrounded as a Double, so a value such as 33.3 keeps its fraction.
                Return ThamSo("Thi_he_so")
            End Get
        End Property
        Public ReadOnly Property So_lan_thi_lai As Integer
            Get
                Return CInt(ThamSo("So_lan_thi_lai"))
            End Get
        End Property
        Public ReadOnly Property Diem_hoc_phan_dat As Double
            Get
                ' Dat compares with >=, so with a value of 5 a mark of exactly 5 passes. When
                ' unset, the value is 0.
                Return ThamSo("Diem_hoc_phan_dat")
            End Get
        End Property
        Public ReadOnly Property Khong_in_mon_chung_chi_bang_diem_tot_nghiep As Integer
            Get
                Return CInt(ThamSo("Khong_in_mon_chung_chi_bang_diem_tot_nghiep"))
            End Get
        End Property
        Public ReadOnly Property Tach_mon_tot_nghiep_rieng As Integer
            Get
                Return CInt(ThamSo("Tach_mon_tot_nghiep_rieng"))
            End Get
        End Property
        Public ReadOnly Property Xep_loai_tot_nghiep_theo_thang_diem As Integer
            Get
                ' BangXepLoai treats only 10 as the 10 scale. Any other number, 0 included,
                ' selects the 4-scale table.
                Return CInt(ThamSo("Xep_loai_tot_nghiep_theo_thang_diem"))
            End Get
        End Property
    End Class
End Namespace
