' Stands in for the Font of a C1.C1Report.Field: name, size and weight set one by one.
Namespace C1.C1Report

    Public Class FieldFont
        Public Property Name As String = "Times New Roman"
        Public Property Size As Single = 10
        Public Property Bold As Boolean
        Public Property Italic As Boolean
        Public Property Underline As Boolean
    End Class

End Namespace
