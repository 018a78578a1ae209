' Stands in for C1.C1Report.Section: one band of a report (detail, header, footer, page header...)
' with its fields.
Namespace C1.C1Report

    Public Class Section
        Friend Sub New(ByVal report As C1Report, ByVal index As Integer, ByVal name As String)
            Me.Name = name
            Fields = New FieldCollection(report, index)
        End Sub

        Public Property Name As String
        ''' <summary>Height in twips.</summary>
        Public Property Height As Double = 300
        Public Property Visible As Boolean = True
        Public ReadOnly Property Fields As FieldCollection
    End Class

End Namespace
