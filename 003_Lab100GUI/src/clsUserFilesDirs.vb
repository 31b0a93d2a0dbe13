Option Strict Off
Option Explicit On

''' <summary>
''' The folders and password of a teacher user. Each teacher has "Teacher Files\&lt;name&gt;" in the
''' common documents folder with the Seating Plans, Student Tracks and Activity Data folders that
''' the settings windows default to; the users are the ";"-separated lists Name, Pwd and Role of
''' section [Teacher] in the shared settings file (frmLogin.saveTeachers).
''' </summary>
Friend Class clsUserFilesDirs

    Private Shared ReadOnly USER_SUBFOLDERS() As String = {PATH_SEATINGPLAN, PATH_STUDENTTRACKS, "Activity Data"}

    Private Function UserFolder(ByVal sUserName As String) As String
        Return getCOMMON_DOC_DIR() & "\" & PATH_TEACHERFILES & "\" & sUserName
    End Function

    Public Sub CreateUserDirs(ByVal sUserName As String)
        Dim sFolder As String = UserFolder(sUserName)
        If Not FolderExists(getCOMMON_DOC_DIR() & "\" & PATH_TEACHERFILES) Then CreateFolder(getCOMMON_DOC_DIR() & "\" & PATH_TEACHERFILES)
        If Not FolderExists(sFolder) Then CreateFolder(sFolder)
        For Each sSub As String In USER_SUBFOLDERS
            If Not FolderExists(sFolder & "\" & sSub) Then CreateFolder(sFolder & "\" & sSub)
        Next sSub
    End Sub

    ''' <summary>
    ''' Deletes the user's folder with everything in it. Returns "" on success, else the error text.
    ''' </summary>
    Public Function deleteUserDirs(ByVal sUserName As String) As String
        Dim sFolder As String = UserFolder(sUserName)
        Try
            If System.IO.Directory.Exists(sFolder) Then System.IO.Directory.Delete(sFolder, True)
            Return ""
        Catch ex As Exception
            APPLOG.WriteLine("deleteUserDirs(" & sUserName & "): " & ex.Message)
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' The stored password of the user, "" when the user is not in the list.
    ''' </summary>
    Public Function getPasswordbyUserName(ByVal sUserName As String) As String
        Dim sNames As String = ""
        Dim sPwds As String = ""
        Dim aNames() As String
        Dim aPwds() As String
        Dim i As Integer
        If Not GetStringValueFromIniFile("Teacher", "Name", sNames, True) Then Return ""
        GetStringValueFromIniFile("Teacher", "Pwd", sPwds, True)
        aNames = Split(sNames, ";")
        aPwds = Split(sPwds, ";")
        For i = 0 To UBound(aNames)
            If aNames(i) = sUserName And i <= UBound(aPwds) Then Return aPwds(i)
        Next i
        Return ""
    End Function

    Public Sub setPasswordbyUserName(ByVal sUserName As String, ByVal sPassword As String)
        Dim sNames As String = ""
        Dim sPwds As String = ""
        Dim aNames() As String
        Dim aPwds() As String
        Dim i As Integer
        If Not GetStringValueFromIniFile("Teacher", "Name", sNames, True) Then Exit Sub
        GetStringValueFromIniFile("Teacher", "Pwd", sPwds, True)
        aNames = Split(sNames, ";")
        aPwds = Split(sPwds, ";")
        If UBound(aPwds) < UBound(aNames) Then ReDim Preserve aPwds(UBound(aNames))
        For i = 0 To UBound(aNames)
            If aNames(i) = sUserName Then aPwds(i) = sPassword
        Next i
        SetValueToIniFile("Teacher", "Pwd", Join(aPwds, ";"), True)
    End Sub

End Class
