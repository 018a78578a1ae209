' Stands in for C1.C1Report.SectionCollection: a report's sections by SectionTypeEnum, index or name.
Namespace C1.C1Report

    Public Class SectionCollection
        Private ReadOnly mSections As New List(Of Section)

        Friend Sub New(ByVal report As C1Report)
            ' Only the five bands of this stub's enum are made; the group header and footer
            ' sections that C1Report has do not exist here.
            For Each t As SectionTypeEnum In [Enum].GetValues(GetType(SectionTypeEnum))
                mSections.Add(New Section(report, CInt(t), t.ToString()))
            Next
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mSections.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As Section
            Get
                Return mSections(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal type As SectionTypeEnum) As Section
            Get
                Return mSections(CInt(type))
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Section
            Get
                Return mSections.FirstOrDefault(Function(s) String.Equals(s.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

End Namespace
