Namespace Entities
    ''' <summary>One display field (htHienThiTruong): a column of view DTable shown in the lists.</summary>
    Public Class HienThiTruong
        Public FieldID As String = ""
        Public FieldGroup As Integer
        Public ColStatistic As Integer
        Public FieldName As String = ""
        Public FieldStatistic As Integer
        Public FieldGroupby As Integer
        Public FieldSize As Integer
        Public FieldType As Integer
        Public DTable As String = ""
        Public STT As Integer
        Public Align As Integer
    End Class
End Namespace
