Module mdlEnumNConst
    ''' <summary>The kinds of event SaveLog records.</summary>
    Enum LoaiSuKien
        Them = 0
        Sua = 1
        Xoa = 2
    End Enum
End Module
