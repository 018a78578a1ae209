Namespace GarviLin.Entity.Entity
    ''' <summary>The candidates of an exam.</summary>
    Partial Public Class TochucThiChiTietList
        ''' <summary>
        ''' This wraps a List(Of TochucThiChiTiet). Every member reads or writes it directly, so
        ''' positions are the list's zero-based indices.
        ''' </summary>
        Private mList As New List(Of TochucThiChiTiet)

        ''' <summary>
        ''' The getter and setter throw ArgumentOutOfRangeException for an index outside 0 to Count
        ''' - 1, as List(Of T) does. The setter replaces an element and cannot append one.
        ''' </summary>
        Default Public Property TochucThiChiTiet(ByVal Index As Integer) As TochucThiChiTiet
            Get
                Return mList(Index)
            End Get
            Set(ByVal value As TochucThiChiTiet)
                mList(Index) = value
            End Set
        End Property

        ''' <summary>
        ''' Count is a property here, whereas QuyenList exposes Count as a method.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Public Sub Add(ByVal obj As TochucThiChiTiet)
            mList.Add(obj)
        End Sub

        ''' <summary>
        ''' Removing shifts later items down one place, so indices a caller already holds, such as
        ''' one from Tim_sinh_vien, no longer point to the same items.
        ''' </summary>
        Public Sub Remove(ByVal Index As Integer)
            mList.RemoveAt(Index)
        End Sub

        ''' <summary>The position of a student in the list, -1 if absent.</summary>
        Public Function Tim_sinh_vien(ByVal ID_sv As Integer) As Integer
            ' This is a linear scan from index 0 that returns the first match, so with duplicate
            ' ID_sv values only the earliest position is found. For example, IDs 7, 9, 7 searched
            ' for 7 give 0.
            For i As Integer = 0 To mList.Count - 1
                If mList(i).ID_sv = ID_sv Then Return i
            Next
            ' This is also the result for an empty list.
            Return -1
        End Function
    End Class
End Namespace
