''' <summary>
''' Typed list of RdfEText values over CollectionBase's inner list; Remove returns False for an
''' index outside 0 to Count-1, e.g. 3 when Count is 3.
''' </summary>
<Serializable()> _
Public Class RdfETexts
    Inherits CollectionBase

    Default Public Overloads ReadOnly Property Item(ByVal myitem As Int32) As RdfEText
        Get
            Return getItem(myitem)
        End Get
    End Property

    Public Overloads Sub Add(ByVal rssEText As RdfEText)
        If Not list Is Nothing Then _
            List.Add(rssEText)

    End Sub
    Public Overloads Function Remove(ByVal index As Int32) As Boolean
        If index > Count - 1 OrElse index < 0 Then
            Return False
        End If
        List.RemoveAt(index)
        Return True
    End Function

    Private Overloads Function getItem(ByVal Index As Int32) As RdfEText
        ' Returns a copy of the stored structure, so edits to the returned value are not saved
        ' back into the list.
        Return CType(List(Index), RdfEText)
    End Function

End Class
