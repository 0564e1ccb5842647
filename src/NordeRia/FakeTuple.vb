Namespace NordeRia
''' <summary>
''' One playlist row (name, path, size, date) for Playlist_Sort; Item1 to Item4 come from Tuple.
''' </summary>
Public Class FakeTuple(Of T1, T2, T3, T4)
    Inherits Tuple(Of T1, T2, T3, T4)

    Public Sub New(ByVal item1 As T1, ByVal item2 As T2, ByVal item3 As T3, ByVal item4 As T4)
        MyBase.New(item1, item2, item3, item4)
    End Sub
End Class
End Namespace
