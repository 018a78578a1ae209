' Stands in for C1.C1Report.FieldCollection: the fields of a report (or of one of its sections)
' by position or name; the first field of a name answers for that name.
Namespace C1.C1Report

    Public Class FieldCollection
        Implements IEnumerable(Of Field)

        Private ReadOnly mReport As C1Report
        Private ReadOnly mSection As Integer

        ''' <summary>section -1: every field of the report.</summary>
        Friend Sub New(ByVal report As C1Report, ByVal section As Integer)
            mReport = report
            mSection = section
        End Sub

        Private Function List() As List(Of Field)
            If mSection < 0 Then Return mReport.AllFields
            Return mReport.AllFields.Where(Function(f) f.Section = mSection).ToList()
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return List().Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As Field
            Get
                Return List()(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Field
            Get
                Dim f As Field = List().FirstOrDefault(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
                If f Is Nothing Then Throw New ArgumentException("Field '" & name & "' not found.")
                Return f
            End Get
        End Property

        Public Function Contains(ByVal name As String) As Boolean
            Return List().Any(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>Adds a field to this collection's section (positions in twips).</summary>
        Public Function Add(ByVal name As String, ByVal text As String, ByVal left As Double, ByVal top As Double, ByVal width As Double, ByVal height As Double) As Field
            Dim f As New Field(name, Math.Max(mSection, 0))
            f.Text = text
            f.Left = left
            f.Top = top
            f.Width = width
            f.Height = height
            mReport.AllFields.Add(f)
            Return f
        End Function

        Public Function GetEnumerator() As IEnumerator(Of Field) Implements IEnumerable(Of Field).GetEnumerator
            Return List().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

End Namespace
