Namespace GarviLin.MarkCore
    ''' <summary>
    ''' The credit-based regulations (svHe.Quy_che): the national credit regulation (decision 43)
    ''' and the credit variants of other schools.
    ''' </summary>
    Public Enum DiemQuyChe
        QuyTheTinChi = 43
        TinChiNgoaiSu = 44
        TinhChi_ZENLEREL = 45
    End Enum
End Namespace
