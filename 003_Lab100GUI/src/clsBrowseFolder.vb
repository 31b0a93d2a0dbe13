Option Strict Off
Option Explicit On
Friend Class clsBrowseFolder
    ' NAME: BrowseFolder
    '      This routine is a generic folder browse routine.  It is used to
    '      have the user pick a directory in which the files from the CD will be
    '      stored.  This directory wil depend on the options that the user selects
    '      on the first Lab100 configuration form.
    '
    '      This can be used in other VB projects where you need to ask the user
    '      to select a directory.
    '----

    Private Structure BROWSEINFO
        Dim hOwner As Integer
        Dim pidlRoot As Integer
        Dim pszDisplayName As String
        Dim lpszTitle As String
        Dim ulFlags As Integer
        Dim lpfn As Integer
        Dim lParam As Integer
        Dim iImage As Integer
    End Structure

    ' call to the Windows SHBrowseForFolder function
    Private Declare Function SHGetPathFromIDList Lib "shell32.dll" Alias "SHGetPathFromIDListA" (ByVal pidl As Integer, ByVal pszPath As String) As Integer
    Private Declare Function SHBrowseForFolder Lib "shell32.dll" Alias "SHBrowseForFolderA" (ByRef lpBrowseInfo As BROWSEINFO) As Integer
    Private Declare Sub CoTaskMemFree Lib "ole32.dll" (ByVal pv As Integer)

    ' constant value used to restrict what is displayed in the dialog
    ' box.  Here we've restricted the box so that it only returns
    ' file system directories.
    Const BIF_RETURNONLYFSDIRS = &H1


    ''' <summary>
    ''' Shows the shell folder picker, owned by ownerHwnd, and returns the chosen file-system
    ''' folder. An empty string comes back when no path can be resolved, as on cancel.
    ''' </summary>
    Public Function BrowseFolder(ByRef szDialogTitle As String, ByVal ownerHwnd As Integer) As String
        Dim lpIDList As Integer
        Dim szPath As String
        Dim tBrowseInfo As BROWSEINFO
        Dim retval As Integer

        tBrowseInfo.hOwner = ownerHwnd
        tBrowseInfo.lpszTitle = szDialogTitle
        tBrowseInfo.ulFlags = BIF_RETURNONLYFSDIRS
        lpIDList = SHBrowseForFolder(tBrowseInfo)

        ' The ANSI call writes a null-terminated path into the caller's buffer, so it must be
        ' allocated first. Only the text before the first null is returned.
        szPath = Space(512)
        retval = SHGetPathFromIDList(lpIDList, szPath)
        If lpIDList <> 0 Then CoTaskMemFree(lpIDList)
        If retval Then
            BrowseFolder = Left(szPath, InStr(szPath, Chr(0)) - 1)
        Else
            BrowseFolder = vbNullString
        End If
    End Function
End Class
