Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>Points UDB at the database of the connection string and tells whether it opens.</summary>
    Partial Public Class Connect_data_BLL
        Public Function ConnectDatabase(ByVal ConnectionString As String, ByVal DBType As Integer) As Boolean
            UDB.SetDBType(DBType)
            UDB.SetConnectionString(ConnectionString)
            Return UDB.Connected()
        End Function
    End Class
End Namespace
