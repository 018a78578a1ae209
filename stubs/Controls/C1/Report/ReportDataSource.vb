' Stands in for C1.C1Report.DataSource: the data a report lists, given as its Recordset (a
' DataTable or DataView).
Namespace C1.C1Report

    Public Class DataSource
        Public Property Recordset As Object
        Public Property RecordSource As String
        Public Property ConnectionString As String

        ''' <summary>The rows of the recordset in order, none if it is not a table or view.</summary>
        Friend Function Rows() As List(Of DataRowView)
            Dim view As DataView = Nothing
            If TypeOf Recordset Is DataView Then
                view = DirectCast(Recordset, DataView)
            ElseIf TypeOf Recordset Is DataTable Then
                view = DirectCast(Recordset, DataTable).DefaultView
            End If
            If view Is Nothing Then Return New List(Of DataRowView)
            Return view.Cast(Of DataRowView)().ToList()
        End Function
    End Class

End Namespace
