''' <summary>
''' Enumerations for add, edit and delete event kinds, and for SQL Server or Oracle database types.
''' </summary>
Module mdlEnumNConst

    Enum LoaiSuKien
        Them = 0
        Sua = 1
        Xoa = 2
    End Enum


    Enum DatabaseType
        SQLServer
        Oracle
    End Enum


End Module
