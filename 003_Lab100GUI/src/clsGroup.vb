''' <summary>
''' Holds one group's ID, reference key, selection flag, session ID, state, session colour and a
''' Collection of members; ClearGroupMembers empties that collection, and the terminate routine
''' clears it and then releases the reference.
''' </summary>
Friend Class clsGroup
    Public lGroupID As Integer
    Public sRefKey As String
    Public bSelected As Boolean
    Public cGroupMembers As New Collection
    Public lSessionID As Integer
    Public lGroupState As Integer
    Public lSessionColor As Integer

    Public Sub ClearGroupMembers()

        ClearCollection(cGroupMembers)

    End Sub
    Private Sub Class_Terminate_Renamed()

        ClearGroupMembers()

        cGroupMembers = Nothing

    End Sub
    Private Sub ClearCollection(ByRef cColl As Collection)

        Dim lColCount As Integer
        Dim lIndex As Integer
        If Not cColl Is Nothing Then

            lColCount = cColl.Count
            For lIndex = 1 To lColCount
                ' Always removes index 1 because a Collection is 1-based and shifts its items down
                ' after each removal; the count is taken before the loop so exactly that many
                ' items are removed.
                cColl.Remove((1))
            Next lIndex
        End If

    End Sub
End Class
