Imports Scripting

''' <summary>
''' FolderList holds the paths gathered by the last FolderContents call. CreateFolderTree walks the
''' same list.
''' </summary>
Class clsFileTools
    Public FolderList As New Collection 'As Collection

    Public Function FolderContents(ByRef thePath As String, ByRef bolRecurseDirectories As Boolean, ByRef bFiles As Boolean)
        'UPGRADE_WARNING: Dim has a new behavior. Click for more: 'ms-help://MS.VSCC.11.0/DFCT/1033/vbup1037.htm
        Dim fso, folder As Object, numFolders As Integer
        'UPGRADE_WARNING: Scripting.FileSystemObject has a new behavior. Click for more: 'ms-help://MS.VSCC.11.0/DFCT/1033/vbup1037.htm
        fso = CreateObject("Scripting.FileSystemObject")
        folder = fso.GetFolder(thePath)

        ' Items are removed one at a time instead of replacing the collection, so a caller holding
        ' a reference to FolderList sees the new contents.
        If Not FolderList Is Nothing Then
            Dim i As Short
            numFolders = FolderList.Count

            For i = 1 To numFolders
                FolderList.Remove(1)
            Next i
        End If
        DisplayFolderContents(folder, bolRecurseDirectories, bFiles)

        folder = Nothing
        'UPGRADE_NOTE: Object fso may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.11.0/DFCT/1033/vbup1029.htm
        fso = Nothing
    End Function

    Private Function DisplayFolderContents(ByRef objFolder As Object, ByVal bolRecurseDirectories As Boolean, ByRef bFiles As Boolean)
        Dim objSubFolder, objFileObj As Object
        Dim strPath As String
        'recursively loop through this folder to add the contents of all subfolders to list
        For Each objFileObj In objFolder.files
            strPath = objFileObj.path
            If bFiles Then FolderList.Add(objFileObj.path)
        Next
        ' With bFiles False, only subfolder paths are listed. Each is added before its own
        ' subfolders are walked, so parents always come before their children.
        If bolRecurseDirectories = True Then
            For Each objSubFolder In objFolder.SubFolders
                If (objSubFolder.Attributes And vbDirectory) = vbDirectory Then
                    If bFiles = False Then FolderList.Add(objSubFolder.path)
                    Call DisplayFolderContents(objSubFolder, bolRecurseDirectories, bFiles)
                End If
            Next
        End If
    End Function
    Public Sub CreateFolderTree()
        'will attempt to create all the folders in the FolderList collection
        Dim i As Short
        Dim fso As New FileSystemObject

        ' Folders are created in list order. The parent-first order built by FolderContents means
        ' each parent is created before its subfolders.
        For i = 1 To FolderList.Count
            fso.CreateFolder(FolderList.Item(i))
        Next i
    End Sub

End Class
