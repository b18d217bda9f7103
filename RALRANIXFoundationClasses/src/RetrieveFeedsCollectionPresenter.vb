''' <summary>
''' Renames the first feed whose ID matches, searching the Feeds list of a newly created
''' RALRANIXGlobal instance.
''' </summary>
Public Class RetrieveFeedsCollectionPresenter


    Public Function RenameFeed(feedID As Integer, newName As String) As Boolean
        Dim ralranixGlobal As New RALRANIX.ClassDefinitions.RALRANIXGlobal
        For Each feed As ClassDefinitions.FeedLibItemCal In ralranixGlobal.Feeds
            If feed.FeedID = feedID Then
                feed.FeedName = newName
                ' Returns at the first match, so duplicate IDs leave later feeds unchanged.
                Return True
            End If
        Next
        ' Reached when no feed matches or the list is empty.
        Return False
    End Function
End Class
