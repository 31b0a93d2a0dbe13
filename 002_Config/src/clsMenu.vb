''' <summary>
''' Models a menu: clsMenuItem holds one entry's text, key, disabled flag and checkbox settings,
''' while clsMenu pairs a Collection of entries with its own frmMenu instance and declares a
''' MenuClick event that reports an index, key and text.
''' </summary>
Friend Class clsMenuItem
    Public bDisabled As Boolean
    Public sMenuText As String
    Public sIdentifier As String
    Public bIsCheckBox As Boolean = False
    Public binitiallyChecked As Boolean = False
End Class

Friend Class clsMenu
    Private frmMenuForm As New frmMenu
    Private lLabelVertAlign As Integer
    Private cMenuItems As New Collection
    ''' <summary>
    ''' ByRef parameters let each handler change the index, key and text seen by the code raising
    ''' the event.
    ''' </summary>
    Public Event MenuClick(ByRef lIndex As Integer, ByRef sMenukey As String, ByRef sMenuText As String)
    Private Const OFFSET_SIDE As Short = 50
    Private Const OFFSET_ITEMTEXT As Integer = 200
    Private Const OFFSET_TOPANDBOTTOM As Short = 200

    Public Function AddMenuItem(ByVal sMenuText As String, ByVal sMenukey As String) As Boolean
        Dim meItem As New clsMenuItem
        AddMenuItem = False
    End Function

    Public Function ClearMenu() As Boolean
        Dim ccolItem As Collection
        Dim lIndex, lCount As Integer
        Dim ctlControl As Control
        If (Not cMenuItems Is Nothing) Then
            lCount = cMenuItems.Count
            For lIndex = 1 To lCount
                ' Removing position 1 on each pass empties the 1-based Collection from the front.
                ' The count is read once beforehand because it shrinks after every removal, so
                ' three items take exactly three passes.
                cMenuItems.Remove(1)
            Next lIndex
        End If

        For Each ctlControl In frmMenuForm.Controls
            If ctlControl.Name = frmMenuForm.lblMenuItem.Item(0).Name() Then
            End If
        Next ctlControl
    End Function
    Public Sub ClickReceived(ByRef lIndex As Integer, ByRef sMenukey As String)

    End Sub

End Class
