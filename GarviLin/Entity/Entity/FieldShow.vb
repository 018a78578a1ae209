Namespace GarviLin.Entity.Entity
    ''' <summary>A field shown as a grid column: its column name, caption, kind (2 date, 5 yes/no), width in units of 40 pixels and alignment.</summary>
    Partial Public Class FieldShow
        Public FieldID As String = ""
        Public FieldName As String = ""
        Public FieldType As Integer
        Public FieldSize As Integer
        Public Align As Integer
    End Class
End Namespace
