''' <summary>
''' Typed list of RdfFile values over CollectionBase; entries are added and read as copies of the
''' structure, and Remove returns False rather than throwing for a bad index.
''' </summary>
<Serializable()> _
Public Class RdfFiles
    Inherits CollectionBase

    Default Public Overloads ReadOnly Property Item(ByVal myitem As Int32) As RdfFile
        Get
            Return getItem(myitem)
        End Get
    End Property

    Public Overloads Sub Add(ByVal rssFile As RdfFile)
        If Not list Is Nothing Then _
            List.Add(rssFile)

    End Sub
    Public Overloads Function Remove(ByVal index As Int32) As Boolean
        ' Example: with Count 2, an index of 2 or -1 returns False.
        If index > Count - 1 OrElse index < 0 Then
            Return False
        End If
        List.RemoveAt(index)
        Return True
    End Function

    Private Overloads Function getItem(ByVal Index As Int32) As RdfFile
        Return CType(List(Index), RdfFile)
    End Function

End Class
