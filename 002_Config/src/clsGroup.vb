''' <summary>
''' Holds one group's ID, key, selection flag, state, color and a Collection of members, which can
''' be emptied in place without replacing the Collection object.
''' </summary>
Friend Class clsGroup
    
    Public lGroupID As Integer
    
    Public sRefKey As String
    
    Public bSelected As Boolean
    
    Public cGroupMembers As New Collection
    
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
        
        Dim lCount As Integer
        Dim lCtr As Integer
        
        If cColl Is Nothing Then
            Exit Sub
        End If
        
        lCount = cColl.Count
        ' The count is read once before the loop, and index 1 is removed each time because the
        ' Collection is 1-based and the remaining items shift down after every removal.
        For lCtr = 1 To lCount
            cColl.Remove(1)
        Next 
        
    End Sub
End Class
