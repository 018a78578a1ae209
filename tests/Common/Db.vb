Imports System.Data.SqlClient

''' <summary>Direct reads and writes of the test database, through the data server, for checks.</summary>
Public NotInheritable Class Db
    ''' <summary>
    ''' Each helper first calls TestEnv.Prepare, so the program's UDB points at the test server
    ''' before any query. It then passes the SQL and parameters on to UDB unchanged.
    ''' </summary>
    Public Shared Function Scalar(ByVal sql As String, ByVal ParamArray params() As SqlParameter) As Object
        TestEnv.Prepare()
        Return GarviLin.Machine.UDB.ExecuteScalar(sql, params)
    End Function

    Public Shared Function Table(ByVal sql As String, ByVal ParamArray params() As SqlParameter) As DataTable
        TestEnv.Prepare()
        Return GarviLin.Machine.UDB.SelectTable(sql, params)
    End Function

    Public Shared Function Exec(ByVal sql As String, ByVal ParamArray params() As SqlParameter) As Integer
        TestEnv.Prepare()
        Return GarviLin.Machine.UDB.Execute(sql, params)
    End Function

    ''' <summary>
    ''' A short way to build a named SqlParameter for the ParamArray of the helpers above.
    ''' </summary>
    Public Shared Function P(ByVal name As String, ByVal value As Object) As SqlParameter
        Return New SqlParameter(name, value)
    End Function
End Class
