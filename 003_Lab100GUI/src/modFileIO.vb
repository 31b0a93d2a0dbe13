''' <summary>
''' Loads the classroom configuration from INI files into shared program state and writes seating
''' plan files, alongside helpers for file and folder operations. Each INI reader opens a
''' clsIniFileHandler on the given file, fills GROUP.cGroupMembers, collections and fields on UI,
''' SAStudIDList or the MSU globals, and disposes the handler at the end. Call order matters:
''' SetOperatingMode sets the mode that PopulateStudents and SetMSUParameters read, and
''' PopulateStudents builds the group and self-access list that SetProgramSources, GetStudentNames
''' and SaveNewSeatingPlanFile then use. Most helpers report failure through a Boolean result and a
''' message box, often with a log entry, and some also keep the error text for ErrorDescription.
''' </summary>
Module modFileIO

    Public Const ERRSTRING_VALUENOTFOUND As String = "#VALUE NOT FOUND#"
    ''' <summary>
    ''' Sentinel that GetAppInfo preloads into the window position and size fields, so a field that
    ''' still holds it after the call was not filled from the file.
    ''' </summary>
    Public Const CONF_VALUE_NOT_FOUND As Integer = -10000

    Private Const CONF_SECTION_COM As String = "COM"
    Private Const CONF_SECTION_DEMO_MODE As String = "MODE"

    Private Const CONF_SECTION_MSU = "MSU"
    Private Const CONF_SECTION_MSU2 = "MSU2"
    Private Const CONF_SECTION_MSU3 = "MSU3"
    Private Const CONF_SECTION_MSU4 = "MSU4"
    ''' <summary>
    ''' Upper bound of the SetMSUParameters loop; it matches the four MSU section names above and
    ''' the four globals MSU to MSU4 that the loop assigns.
    ''' </summary>
    Private Const MSU_MaxNum As Short = 4

    Private Const CONF_SECTION_LAYOUT As String = "LAYOUT"
    Private Const CONF_SECTION_PROGRAMSOURCE As String = "PROGRAM_SOURCES"
    Private Const CONF_SECTION_SEATING_PLAN As String = "SEATING_PLAN"

    Private Const CONF_SECTION_SCREEN As String = "Screen"
    Private Const CONF_SECTION_APP As String = "Application"
    Private Const CONF_SECTION_VIDEO_SOURCES As String = "VIDEO_SOURCES"

    ''' <summary>
    ''' Separator of every comma list read or written here: Pos entries, seating plan values such as
    ''' name,1, and one of the characters EliminateForbiddenCharsFromAFilename removes.
    ''' </summary>
    Private Const CONF_SEPARATOR As String = ","

    ''' <summary>
    ''' Where a section holds a list, Items gives the count and these keys are joined with a 1-based
    ''' index for the entries, as in Pos1 to PosN or Student1 to StudentN.
    ''' </summary>
    Private Const CONF_KEY_ITEMS As String = "Items"
    Private Const CONF_KEY_LINEID As String = "LineID"
    Private Const CONF_KEY_MODE As String = "Mode"
    Private Const CONF_KEY_NAME As String = "Name"
    Private Const CONF_KEY_PATH As String = "Path"
    Private Const CONF_KEY_POS As String = "Pos"
    Private Const CONF_KEY_STUDENT As String = "Student"
    Private Const CONF_KEY_TCPIP As String = "Tcpip"
    Private Const CONF_KEY_PORT As String = "Port"
    Private Const CONF_KEY_SCREENSIZE As String = "Size"
    Private Const CONF_KEY_ICONSIZE As String = "Icon"
    Private Const CONF_KEY_TOP As String = "MainWindowY"
    Private Const CONF_KEY_LEFT As String = "MainWindowX"
    Private Const CONF_KEY_HEIGHT As String = "MainWindowHeight"
    Private Const CONF_KEY_WIDTH As String = "MainWindowWidth"
    Private Const CONF_KEY_MAXIMIZED As String = "MainWindowMaximized"
    Private Const CONF_KEY_MAX_RECORD_TIME As String = "MaximumRecordTime"
    Private Const CONF_KEY_CLASSROOMNAME As String = "ClassroomName"

    ''' <summary>
    ''' Last error text from DeleteFolder, RenameFolder or CreateFolder, exposed through
    ''' ErrorDescription. Only DeleteFolder resets it, so after a successful RenameFolder or
    ''' CreateFolder it can still hold an older message.
    ''' </summary>
    Private m_sErrDescription As String = ""

    ''' <summary>
    ''' Return codes of WNetGetConnection tested by GetMSUMapping: the first makes it retry with a
    ''' larger buffer, the second marks success.
    ''' </summary>
    Private Const WN_MORE_DATA As Short = 234
    Private Const NO_ERROR As Short = 0

    Public Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Int32
    ''' <summary>
    ''' ANSI entry point; cbRemoteName passes the buffer size in and, when the buffer is too small,
    ''' receives the size the Windows API needs.
    ''' </summary>
    Public Declare Function WNetGetConnection Lib "mpr.dll" Alias "WNetGetConnectionA" _
        (ByVal lpszLocalName As String, ByVal lpszRemoteName As String, _
        ByRef cbRemoteName As Integer) As Integer

    '-------------------------------------------------------------------------------		
    ' Purpose	Writes text to specified file.		
    ' Accepts	sText	Text to write.		
    '			sFileName	Name of file to write text to.		
    '			bOverWrite	Flag to overwrite contents of sFileName.		
    ' Returns	Success (T/F) Sets Err.Description on error.		
    '-------------------------------------------------------------------------------		
    Public Function WriteLineToFile(ByVal sText As String, ByVal sFileName As String, ByVal bOverWrite As Boolean) As Boolean

        Dim oFS As New Scripting.FileSystemObject
        Dim TStream As Scripting.TextStream

        oFS = CreateObject("Scripting.FileSystemObject")

        Try

            ' The third argument asks for a Unicode file. With bOverWrite False an existing file
            ' makes CreateTextFile fail, so the call ends in the Catch and returns False rather
            ' than appending.
            TStream = oFS.CreateTextFile(sFileName, bOverWrite, True)

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            Return False
        End Try
        ' Reached only when the file was created, since the Catch returns early; writes sText
        ' followed by a line break, then closes the stream.
        With TStream
            .WriteLine(sText)
            .Close()
        End With

        WriteLineToFile = True
        TStream = Nothing
        oFS = Nothing

    End Function

    ''' <summary>
    ''' Writes the current presence of every group member to a fresh seating plan file that
    ''' GetStudentNames can load back. Each member goes under SEATING_PLAN as
    ''' Student&lt;lStudentID+1&gt;, with the value name,1 when Present and name,0 otherwise; a
    ''' present student with lStudentID 0 named Anna becomes Student1=Anna,1. Returns True only when
    ''' every SetValue succeeded and SaveIniFile ran without an exception.
    ''' </summary>
    Public Function SaveNewSeatingPlanFile(ByVal sFileNamePath As String) As Boolean

        Dim Student As clsStudent
        Dim IniFile As clsIniFileHandler
        Dim bSaveError As Boolean = False
        Dim bStudNameAdded As Boolean = True
        Dim bFunctionResult As Boolean = True

        Try
            'if file is already created remove it
            If System.IO.File.Exists(sFileNamePath) Then
                System.IO.File.Delete(sFileNamePath)
            End If
            'create a new file with 0 bytes of data
            Dim StreamWriter As New System.IO.StreamWriter(sFileNamePath, False, System.Text.Encoding.Unicode)
            StreamWriter.Write(vbNullString)
            StreamWriter.Close()
            StreamWriter.Dispose()

            'Open seating plan file
            IniFile = New clsIniFileHandler(sFileNamePath)
            For Each Student In GROUP.cGroupMembers
                'write current student presence status to file
                If Student.Present Then
                    ' & binds looser than +, so the key is Student followed by lStudentID + 1,
                    ' e.g. Student3 for lStudentID 2; GetStudentNames builds the same key.
                    bStudNameAdded = IniFile.SetValue(CONF_SECTION_SEATING_PLAN, CONF_KEY_STUDENT & Student.lStudentID + 1, Student.sStudentName & ",1", False)
                Else
                    bStudNameAdded = IniFile.SetValue(CONF_SECTION_SEATING_PLAN, CONF_KEY_STUDENT & Student.lStudentID + 1, Student.sStudentName & ",0", False)
                End If
                If Not bStudNameAdded Then
                    'File write error
                    bSaveError = True
                End If
            Next

            ' Saving is skipped when any SetValue failed, and the function then returns False.
            If Not bSaveError Then
                IniFile.SaveIniFile()
            End If

            bFunctionResult = Not bSaveError
        Catch ex As Exception
            WriteExceptionToLog(ex)
            MessageBox.Show(ex.ToString)
            bFunctionResult = False
        Finally
            ' IniFile is still Nothing when the exception came before the handler was built, hence
            ' the check before Dispose.
            If IniFile IsNot Nothing Then IniFile.Dispose()
            IniFile = Nothing
            Student = Nothing
        End Try

        Return bFunctionResult
    End Function

    ''' <summary>
    ''' Deletes a folder and everything under it. Returns False when the folder is missing, or when
    ''' it holds any file or subfolder and force is False; otherwise the recursive Delete runs.
    ''' force is ByRef but not changed here.
    ''' </summary>
    Public Function DeleteFolder(ByVal sFolderName As String, ByRef force As Boolean) As Boolean
        Dim FolderToDelete As New System.IO.DirectoryInfo(sFolderName)
        Dim iFilesCount As Integer
        Dim bFunctionResult As Boolean
        Try
            m_sErrDescription = ""

            If Not FolderToDelete.Exists Then
                Return False
            End If

            ' Counts direct children only, so a single file or a single empty subfolder is enough
            ' to require force.
            iFilesCount = FolderToDelete.GetDirectories.Length + FolderToDelete.GetFiles.Length

            If Not force And iFilesCount > 0 Then
                Return False
            End If

            FolderToDelete.Delete(True)
            bFunctionResult = True

        Catch ex As Exception
            ' Inside a Catch the Err object carries the same exception, so this stores its message
            ' for ErrorDescription.
            m_sErrDescription = Err.Description
            WriteExceptionToLog(ex)
            MessageBox.Show(ex.ToString)
            bFunctionResult = False
        Finally
            FolderToDelete = Nothing
        End Try

        Return bFunctionResult

    End Function

    ''' <summary>
    ''' Scripting.FileSystemObject.DeleteFile accepts wildcards in the last path part, so
    ''' C:\Temp\*.tmp removes every matching file. The result is only set after a successful call,
    ''' so any exception, including a pattern that matches nothing, leaves it False.
    ''' </summary>
    Public Function DeleteFilesWithWildChar(ByVal sFileName As String) As Boolean

        Dim oFS As New Scripting.FileSystemObject

        Try
            oFS.DeleteFile(sFileName)
            DeleteFilesWithWildChar = True
        Catch ex As Exception
            MessageBox.Show("Couldn't delete file " & sFileName & ": " & ex.ToString)
        End Try

        oFS = Nothing

    End Function

    ''' <summary>
    ''' A missing file counts as success, so callers can use this to make sure a file is gone; False
    ''' comes only when File.Delete throws, for example on a read-only or locked file.
    ''' </summary>
    Public Function DeleteFile(ByVal sFileName As String) As Boolean

        Try
            If Not System.IO.File.Exists(sFileName) Then
                Return True
            End If

            System.IO.File.Delete(sFileName)
            Return True
        Catch ex As Exception
            WriteExceptionToLog(ex)
            MessageBox.Show(ex.ToString)
            Return False
        End Try

    End Function

    Public Function FileExists(ByVal sFileName As String) As Boolean
        Return System.IO.File.Exists(sFileName)
    End Function

    ''' <summary>
    ''' Nothing and blank names return False before DirectoryInfo is built, since it raises an
    ''' exception for an empty or whitespace-only path.
    ''' </summary>
    Public Function FolderExists(ByVal sFolderName As String) As Boolean
        Dim Result As Boolean
        Dim FolderInfo As System.IO.DirectoryInfo

        If sFolderName = Nothing Then
            Return False
        End If

        If sFolderName.Trim = "" Then
            Return False
        End If

        FolderInfo = New System.IO.DirectoryInfo(sFolderName)
        Result = FolderInfo.Exists
        FolderInfo = Nothing
        Return Result

    End Function

    '-------------------------------------------------------------------------------		
    ' Purpose	Rename sSourceFolderName to sTargetFolderName.		
    '			Assumes directory tree hasn't changed; only leaf name.		
    ' Accepts	sSourceFolderName	Name of folder to rename.		
    '			sTargetFolderName	New name for folder.		
    ' Returns	Success (T/F) Sets Err.Description on error.		
    '-------------------------------------------------------------------------------		
    Public Function RenameFolder(ByVal sSourceFolderName As String, ByVal sTargetFolderName As String) As Boolean
        Dim SourceFolderInfo As System.IO.DirectoryInfo
        Dim TargetFolderInfo As System.IO.DirectoryInfo
        Dim bFunctionResult As Boolean
        ' Returns False without changing anything when the source folder is missing or the target
        ' already exists; DirectoryInfo.MoveTo also moves the folder when the target lies under a
        ' different parent.
        Try
            'folders to work with
            SourceFolderInfo = New System.IO.DirectoryInfo(sSourceFolderName)

            'target folder
            TargetFolderInfo = New System.IO.DirectoryInfo(sTargetFolderName)

            'folder exists?
            If SourceFolderInfo.Exists Then
                'target exists?
                If TargetFolderInfo.Exists Then
                    'target exists. operation not allowed
                    bFunctionResult = False
                Else
                    'rename operation
                    SourceFolderInfo.MoveTo(sTargetFolderName)
                    bFunctionResult = True
                End If
            Else
                bFunctionResult = False
            End If


        Catch ex As Exception
            m_sErrDescription = Err.Description

            WriteExceptionToLog(ex)
            MessageBox.Show(ex.ToString)
            bFunctionResult = False
        Finally
            SourceFolderInfo = Nothing
            TargetFolderInfo = Nothing

        End Try

        Return bFunctionResult
    End Function


    ''' <summary>
    ''' An existing target returns True without moving, leaving both files as they were; a missing
    ''' source returns False, and so does a File.Move that throws.
    ''' </summary>
    Public Function RenameFile(ByVal sSourceFileName As String, ByVal sTargetFileName As String) As Boolean

        If System.IO.File.Exists(sSourceFileName) Then
            If System.IO.File.Exists(sTargetFileName) Then
                Return True
            Else
                Try
                    System.IO.File.Move(sSourceFileName, sTargetFileName)
                    Return True
                Catch ex As Exception
                    MessageBox.Show(ex.ToString)
                    Return False
                End Try
            End If
        End If
        Return False
    End Function

    '-------------------------------------------------------------------------------		
    ' Purpose	Creates a subdirectory with the name sFolderName.		
    ' Accepts	sFolderName	folder to make.		
    ' Returns	Succces (T/F), sets Err.Description on Error.		
    '-------------------------------------------------------------------------------		
    Public Function CreateFolder(ByVal sFolderName As String) As Boolean
        Dim oFolder As System.IO.DirectoryInfo
        Dim bFunctionResult As Boolean
        Try

            'convert sFolderName to folder, then create subdirectory

            oFolder = New System.IO.DirectoryInfo(sFolderName)
            ' DirectoryInfo.Create also creates every missing parent folder and does nothing when
            ' the folder already exists, so both cases return True.
            oFolder.Create()
            bFunctionResult = True
        Catch ex As Exception
            m_sErrDescription = Err.Description
            WriteExceptionToLog(ex)
            MessageBox.Show(ex.ToString)
            bFunctionResult = False
        Finally
            oFolder = Nothing

        End Try
        Return bFunctionResult
    End Function

    ''' <summary>
    ''' Grants the Everyone group full control of one file by running cacls through cmd, with echo y
    ''' answering the confirmation prompt of cacls. Without /e, cacls replaces the file's existing
    ''' access list with this single grant. Shell starts the command and returns without waiting,
    ''' and the caller gets no result.
    ''' </summary>
    Public Sub SetFileFullAccess(ByVal filename As String)

        Dim oFs As New Scripting.FileSystemObject
        Dim oWSh As Object
        Dim cmd As String

        'a quote or a percent sign would let the file name change the command line
        If InStr(filename, """") > 0 Or InStr(filename, "%") > 0 Then
            Exit Sub
        End If

        oWSh = CreateObject("Wscript.Shell")

        cmd = "echo y|cacls """ & filename & """ /g everyone:F"
        Shell("cmd /c " & cmd, AppWinStyle.MinimizedFocus)

        oWSh = Nothing
    End Sub

    ''' <summary>
    ''' Rebuilds UI.cProgramSources from PROGRAM_SOURCES, where Items is the count and each PosN is
    ''' a comma list of type, line ID, name and video source, followed by port tokens for the STS
    ''' types. PopulateStudents must have run first, because this reads SAStudIDList and looks
    ''' students up in GROUP. Returns True when the file exists and Items is a nonzero number, even
    ''' if some PosN keys are missing.
    ''' </summary>
    Public Function SetProgramSources(ByRef sFileName As String) As Boolean

        Dim ps As clsProgramSource
        Dim IniFile As clsIniFileHandler
        Dim iNrPS As Integer, i As Integer, iTotal As Integer
        Dim sKey As String, sValue As String
        Dim j As Integer
        Dim k As Short
        Dim iKeyIndex As Integer
        Dim iTeacherNr As Integer, iSTSInterpreterNr As Integer, iSTSDelegateNr As Integer
        Dim oStudent As clsStudent

        'reset forwarder line id
        lForwardedPort = -1

        'clear collection
        UI.ClearCollection(UI.cProgramSources)

        If System.IO.File.Exists(sFileName) Then
            SetProgramSources = True
            IniFile = New clsIniFileHandler(sFileName)

            'retrieve number of program sources
            Dim sItem As String = IniFile.GetValue(CONF_SECTION_PROGRAMSOURCE, CONF_KEY_ITEMS)
            If sItem = vbNullString Then
                SetProgramSources = False
            Else
                ' Val reads the leading number and gives 0 for text, so a non-numeric Items is
                ' treated as having no sources.
                iNrPS = Val(sItem)
            End If

            If iNrPS = 0 Or Not SetProgramSources Then
                'no program source 
                SetProgramSources = False
            Else
                'retrieve program sources

                For i = 1 To iNrPS
                    ' A missing PosN is skipped, so gaps in the numbering do not end the loop.
                    sKey = IniFile.GetValue(CONF_SECTION_PROGRAMSOURCE, CONF_KEY_POS & i)
                    If sKey <> vbNullString Then
                        ps = New clsProgramSource
                        'initialize
                        With ps
                            ' Token 1 is the source type and token 2 the line ID; DeviceID is
                            ' fixed at 0 for every source read here.
                            .lType = Val(GetStringToken(1, sKey, CONF_SEPARATOR))
                            .LineID = Val(GetStringToken(2, sKey, CONF_SEPARATOR))
                            .DeviceID = 0
                            ' SAStudIDList always ends with one unfilled slot (see
                            ' PopulateStudents), so the search stops one short of UBound. A source
                            ' whose line ID equals a self-access student's line, such as 5 with
                            ' the list {5, 9, 0}, becomes type NONE.
                            For k = 0 To UBound(SAStudIDList) - 1
                                If .LineID = SAStudIDList(k) Then
                                    .lType = ProgramSourceTypeConstants.NONE
                                End If
                            Next
                            .sName = GetStringToken(3, sKey, CONF_SEPARATOR)
                            .lVideoSource = Val(GetStringToken(4, sKey, CONF_SEPARATOR))
                            ' Only 193 to 197 are kept; anything else, including a missing token
                            ' that Val reads as 0, becomes 197. For example, 200 becomes 197,
                            ' while 195 stays and sets the video flag below.
                            If .lVideoSource > 197 Or .lVideoSource < 193 Then
                                .lVideoSource = 197 'does not have menu command for mode triangle call
                            End If

                            If .lVideoSource <> 197 Then
                                'a video source connected to a program source requires a video system so flag it
                                UI.bIsVDSystemConfigured = True
                            End If
                            .sAliasName = .sName
                            ' Each type maps to a fixed key for UI.cProgramSources; the numbered
                            ' types count their own occurrences so several of them can coexist.
                            Select Case .lType
                                Case ProgramSourceTypeConstants.MEDIA_CD_AUDIO
                                    .sConfigName = "ProgramSource_CD_AUDIO"
                                Case ProgramSourceTypeConstants.MEDIA_TEACHER_PC
                                    .sConfigName = "ProgramSource_TEACHER_PC"
                                Case ProgramSourceTypeConstants.ELICE_MEDIA
                                    .sConfigName = "ProgramSource_ELICE_MEDIA"
                                Case ProgramSourceTypeConstants.LINE_IN
                                    .sConfigName = "ProgramSource_LINE_IN"
                                Case ProgramSourceTypeConstants.MEDIA_FILE
                                    .sConfigName = "ProgramSource_MEDIA_FILE"
                                Case ProgramSourceTypeConstants.MEDIA_STUDENT
                                    .sConfigName = "ProgramSource_STUDENT_MEDIA"
                                Case ProgramSourceTypeConstants.NONE
                                    .sConfigName = "ProgramSource_NONE"
                                Case ProgramSourceTypeConstants.QUAD_STUDENT
                                    .sConfigName = "ProgramSource_STUDENT"
                                    ' The two quad types ignore the line ID from the file:
                                    ' QUAD_STUDENT is stored with -1 and QUAD_TEACHER with 1.
                                    ps.LineID = -1
                                Case ProgramSourceTypeConstants.QUAD_TEACHER
                                    .sConfigName = "ProgramSource_TEACHER"
                                    ps.LineID = 1
                                Case ProgramSourceTypeConstants.EXTERNAL_SOURCE
                                    ' EXTERNAL_SOURCE and DUAL_EXTERNAL_SOURCE share iTeacherNr,
                                    ' so the order EXTERNAL, DUAL, EXTERNAL yields
                                    ' ProgramSource_EXTERNAL_1, ProgramSource_DUAL_EXTERNAL_2 and
                                    ' ProgramSource_EXTERNAL_3.
                                    iTeacherNr += 1
                                    .sConfigName = "ProgramSource_EXTERNAL_" & iTeacherNr
                                Case ProgramSourceTypeConstants.DUAL_EXTERNAL_SOURCE
                                    iTeacherNr += 1
                                    .sConfigName = "ProgramSource_DUAL_EXTERNAL_" & iTeacherNr
                                Case ProgramSourceTypeConstants.STS_TEACHER
                                    iSTSInterpreterNr += 1
                                    .lInterpreterID = iSTSInterpreterNr
                                    .sConfigName = "ProgramSource_STS_INTERPRETER_" & iSTSInterpreterNr
                                    ' The first interpreter is looked up by the source's own
                                    ' PortID with device 0, the second by token 5 integer-divided
                                    ' by 2, so a token of 14 looks up port 7. Each hit is then
                                    ' fetched from the group by CStr(lStudentID), which matches
                                    ' because PopulateStudents keys members by that value.
                                    oStudent = GetStudentByPortID(.PortID, .DeviceID)
                                    If Not oStudent Is Nothing Then .oInterpreterStudent1 = GROUP.cGroupMembers.Item(CStr(oStudent.lStudentID))
                                    oStudent = GetStudentByPortID(CInt(Val(GetStringToken(5, sKey, CONF_SEPARATOR))) \ 2, 0)
                                    If Not oStudent Is Nothing Then .oInterpreterStudent2 = GROUP.cGroupMembers.Item(CStr(oStudent.lStudentID))
                                Case ProgramSourceTypeConstants.STS_DELEGATE
                                    iSTSDelegateNr += 1
                                    .sConfigName = "ProgramSource_STS_DELEGATE_" & iSTSDelegateNr
                                    'start with fifth token
                                    j = 5
                                    ' Reads tokens 5, 6, 7 and so on, halves each one like the
                                    ' interpreter port, and adds each matching student to
                                    ' cDelegates under its sRefKey; the loop ends at the first
                                    ' token whose port finds no student.
                                    Do
                                        oStudent = GetStudentByPortID(CInt(Val(GetStringToken(j, sKey, CONF_SEPARATOR))) \ 2, 0)
                                        If oStudent Is Nothing Then Exit Do
                                        ' Add student to Delegate
                                        .cDelegates.Add(oStudent, oStudent.sRefKey)
                                        j = j + 1
                                    Loop
                                Case ProgramSourceTypeConstants.FORWARDED_SOURCE
                                    'force lineid to be v4 forwarded source line id
                                    lForwardedPort = .LineID
                                    ' Because the name is fixed, only the first forwarded source
                                    ' enters the collection, while lForwardedPort, set before the
                                    ' duplicate check, keeps the line ID of the last one read.
                                    .sConfigName = "FORWARDED_"
                            End Select

                            ' Entries with a repeated config name are dropped and the first one
                            ' wins, so a second CD_AUDIO source is ignored; without this check
                            ' Collection.Add would raise on the repeated key.
                            If Not KeyExistsInCollection(.sConfigName, UI.cProgramSources, iKeyIndex) Then
                                UI.cProgramSources.Add(ps, .sConfigName)
                            End If
                        End With
                    End If
                Next i

            End If
        Else
            SetProgramSources = False
        End If
        ps = Nothing
        ' The handler exists only when the file existed, since it is created in that branch alone.
        If IniFile IsNot Nothing Then IniFile.Dispose()
        IniFile = Nothing
    End Function


    Private Function GetProgramSource(ByRef sFileName As String, ByRef sSectionName As String) As Boolean
        ' reads program source info from file, storing as clsProgramSource object
        ' put object in collection with section name as search key
        Dim IniFile As clsIniFileHandler
        Dim PS As clsProgramSource
        Dim iLineID As Integer
        Dim sName As String

        If System.IO.File.Exists(sFileName) Then
            'Retrieve ini info
            IniFile = New clsIniFileHandler(sFileName)

            sName = IniFile.GetValue(sSectionName, CONF_KEY_NAME)
            ' An empty Name leaves the result False and adds nothing. Otherwise LineID goes
            ' through Val, so a missing value becomes 0, and the section name becomes the
            ' collection key, which Collection.Add rejects if it is already present.
            If sName <> vbNullString Then
                'Get line address 
                iLineID = Val(IniFile.GetValue(sSectionName, CONF_KEY_LINEID))
                'Add to program source collection
                PS = New clsProgramSource
                PS.sName = sName
                PS.LineID = iLineID
                UI.cProgramSources.Add(PS, sSectionName)
                GetProgramSource = True
            End If
        Else
            GetProgramSource = False
        End If
        PS = Nothing
        If IniFile IsNot Nothing Then IniFile.Dispose()
        IniFile = Nothing
    End Function

    ''' <summary>
    ''' Fills UI.cVideoSources with the video sources numbered 193 to 197 and reads the video COM
    ''' port. Each PosN entry is number,name and is stored in VSources at its number, so a later
    ''' entry with the same number replaces an earlier one, and only slots 193 to 197 are copied
    ''' out. Slot 197 starts with a default clsVideoSource, so that entry exists even when the file
    ''' names none.
    ''' </summary>
    Public Function SetVideoSources(ByRef sFileName As String) As Boolean

        Dim VideoSource As New clsVideoSource
        Dim VSources(197) As clsVideoSource
        Dim i, iCount As Integer
        Dim sKey As String, sValue As String
        Dim sItem As String, sPos As String
        Dim iNo As Integer
        Dim IniFile As clsIniFileHandler

        If System.IO.File.Exists(sFileName) Then
            SetVideoSources = True
            VSources(197) = VideoSource 'initialize last one with the default value as if none setting was successful

            IniFile = New clsIniFileHandler(sFileName)
            sValue = IniFile.GetValue(CONF_SECTION_VIDEO_SOURCES, CONF_KEY_ITEMS)
            If sValue = vbNullString Then
                iCount = 0
            Else
                iCount = Val(sValue)
            End If

            For i = 1 To iCount
                sPos = IniFile.GetValue(CONF_SECTION_VIDEO_SOURCES, CONF_KEY_POS & i)
                If sPos <> vbNullString Then
                    VideoSource = New clsVideoSource()
                    With VideoSource
                        .No = Val(GetStringToken(1, sPos, CONF_SEPARATOR))
                        .Name = GetStringToken(2, sPos, CONF_SEPARATOR)
                        ' The array spans 0 to 197, so the number read must lie in that range.
                        VSources(.No) = VideoSource
                    End With
                End If
            Next

            UI.ClearCollection(UI.cVideoSources)

            ' Walks the accepted range in order, so the collection lists the sources by number;
            ' removing an existing key first lets the new object take its place.
            For i = 193 To 197
                If Not VSources(i) Is Nothing Then
                    VideoSource = VSources(i)
                    If KeyExistsInCollection(CStr(VideoSource.No), UI.cVideoSources, iNo) Then
                        UI.cVideoSources.Remove(CStr(VideoSource.No))
                    End If
                    UI.cVideoSources.Add(VideoSource, CStr(VideoSource.No))
                End If
            Next

            sItem = IniFile.GetValue(CONF_SECTION_VIDEO_SOURCES, CONF_KEY_PORT)
            If sItem = vbNullString Then
                UI.lVideoComPortNr = 0
            Else
                ' The file holds the port 1-based and the field is 0-based: 3 becomes 2, while 0,
                ' 1, a negative or a missing value all give 0.
                UI.lVideoComPortNr = Val(sItem) - 1
                If UI.lVideoComPortNr < 0 Then UI.lVideoComPortNr = 0
            End If
        Else
            UI.lVideoComPortNr = 0
            SetVideoSources = False
        End If
        VideoSource = Nothing
        If IniFile IsNot Nothing Then IniFile.Dispose()
        IniFile = Nothing
    End Function

    ''' <summary>
    ''' Builds UI.cSeatingPlans as a tree that mirrors the seating plan folder: each level is a
    ''' Collection holding .CLF file names as strings and one nested Collection per subfolder. The
    ''' folder comes from the SeatingPlansFolder value under Lab\Lab100\Settings, or the Seating
    ''' Plans folder under PATH_APP when that value is missing or blank. Returns False only when the
    ''' folder does not exist.
    ''' </summary>
    Public Function GetSeatingPlans() As Boolean

        Dim sPath As String
        Dim sFile As String, sName As String
        Dim oFS As Scripting.FileSystemObject
        Dim oFolder As Scripting.Folder, oSubFolder As Scripting.Folder
        Dim FolderList As New Collection, SeatingPlanFolders As New Collection
        Dim SubCollection As Collection

        oFS = New Scripting.FileSystemObjectClass
        'seating plans need to be initialized 
        UI.ClearSeatingPlans()
        'first see if seating plan folder has been specified
        'use default path if not
        If Not GetStringValueFromIniFile("Lab\Lab100\Settings", "SeatingPlansFolder", sPath, False) Then
            sPath = PATH_APP & "Seating Plans"
        End If

        If sPath.Trim = vbNullString Then
            sPath = PATH_APP & "Seating Plans"
        End If

        If Not System.IO.Directory.Exists(sPath) Then
            Return False
        End If

        'init
        SubCollection = UI.cSeatingPlans
        oFolder = oFS.GetFolder(sPath)
        FolderList.Add(oFolder)
        SeatingPlanFolders.Add(SubCollection)

        ' FolderList and SeatingPlanFolders act as two stacks kept in step, so index N of one is
        ' the folder whose files go into index N of the other; popping both from the end gives a
        ' depth-first walk without recursion.
        Do While FolderList.Count > 0
            oFolder = FolderList.Item(FolderList.Count)
            SubCollection = SeatingPlanFolders.Item(SeatingPlanFolders.Count)
            FolderList.Remove(FolderList.Count)
            SeatingPlanFolders.Remove(SeatingPlanFolders.Count)

            'get files here
            sFile = Dir(oFolder.Path & "\*.CLF")
            Do Until (sFile = vbNullString)
                SubCollection.Add(sFile, oFolder.Path & sFile)
                sFile = Dir()
            Loop
            'get sub folders here
            For Each oSubFolder In oFolder.SubFolders
                FolderList.Add(oSubFolder)
                ' Declared with New inside the loop, so each subfolder gets its own Collection;
                ' that Collection is pushed for later filling and also added to the parent, keyed
                ' by the subfolder path.
                Dim TempCollection As New Collection
                SeatingPlanFolders.Add(TempCollection)
                SubCollection.Add(TempCollection, oSubFolder.Path)
            Next
        Loop
        Return True

    End Function

    ''' <summary>
    ''' Clears the group and creates one clsStudent per LAYOUT PosN entry, whose tokens are left,
    ''' top, line ID, video connection ID, self-access flag and device ID. Position i gives name and
    ''' default name i, and lStudentID and sRefKey i - 1, so the collection key equals
    ''' CStr(lStudentID), as SetProgramSources expects. It also rebuilds SAStudIDList, and
    ''' SetOperatingMode should have set UI.lOperMode first because that decides whether the client
    ''' limit applies.
    ''' </summary>
    Public Function PopulateStudents(ByRef sFileName As String) As Boolean
        ' Assume all students are connected
        ' Initialize student info from initialization file
        ' Create student object and add to collection
        Dim STtemp As clsStudent
        Dim IniFile As clsIniFileHandler
        Dim iNrStudents As Integer, i As Integer
        Dim sStudInfo As String
        Dim SAStudentColor As Short = 0
        SAStudIDList = New Short(0) {}

        GROUP.ClearGroupMembers()


        If System.IO.File.Exists(sFileName) Then
            'Dim list of students
            IniFile = New clsIniFileHandler(sFileName)
            ' Val of a missing or non-numeric Items is 0, which returns False and leaves the group
            ' empty.
            iNrStudents = Val(IniFile.GetValue(CONF_SECTION_LAYOUT, CONF_KEY_ITEMS))
            If iNrStudents = 0 Then
                PopulateStudents = False
            Else

                For i = 1 To iNrStudents
                    sStudInfo = IniFile.GetValue(CONF_SECTION_LAYOUT, CONF_KEY_POS & i)
                    If sStudInfo IsNot Nothing Then
                        STtemp = New clsStudent()
                        With STtemp
                            .sStudentName = i
                            .sDefaultStudentName = i
                            .lStudentID = i - 1
                            .Present = True
                            .bConnected = False
                            .lSessionID = 99
                            .sRefKey = i - 1
                            .lStudentState = StudentStateConstants.DEMO_STUDENT_DESELECTED
                            .lPosLeft = Val(GetStringToken(1, sStudInfo, CONF_SEPARATOR))
                            .lPosTop = Val(GetStringToken(2, sStudInfo, CONF_SEPARATOR))
                            .LineID = Val(GetStringToken(3, sStudInfo, CONF_SEPARATOR))
                            ' Token 5 is read as a number, and any nonzero value marks the student
                            ' as self-access.
                            .bSelfAccess = Val(GetStringToken(5, sStudInfo, CONF_SEPARATOR)) <> 0
                            .DeviceID = Val(GetStringToken(6, sStudInfo, CONF_SEPARATOR))
                            ' A self-access student gets white session colours, adds SA_LOGIN to
                            ' its state, and turns on the form's self-access flag for the whole
                            ' class.
                            If .bSelfAccess Then
                                .lSessionColor = RGB(255, 255, 255)
                                .lSessionColorShade = RGB(255, 255, 255)
                                .lSessionColorOrg = RGB(255, 255, 255)
                                .lStudentState = StudentStateConstants.DEMO_STUDENT_DESELECTED Or StudentStateConstants.SA_LOGIN
                                frmDigiLab.m_bIsSelfAccess = True

                                SAStudentColor = UBound(SAStudIDList)
                                SAStudIDList(SAStudentColor) = .LineID
                                SAStudentColor = SAStudentColor + 1
                                ReDim Preserve SAStudIDList(SAStudentColor)
                            End If
                            .lVideoConnectionID = Val(GetStringToken(4, sStudInfo, CONF_SEPARATOR))
                            ' Video connection IDs outside 0 to 48 are reset to 0, so 60 becomes
                            ' 0.
                            If .lVideoConnectionID < 0 Or .lVideoConnectionID > 48 Then
                                .lVideoConnectionID = 0
                            End If
                            ' With student login enabled every student starts absent and not
                            ' logged in, which replaces the self-access state set above.
                            If UI.bStudentLogin Then
                                .Absent = True
                                .lStudentState = StudentStateConstants.NOT_LOGGED_IN
                            End If

                            ' Initialize bookmark collection in Student Object
                            .PopulateBookmarks()
                            AddHandler .GradingChanged, AddressOf frmDigiLab.Student_GradingChanged


                            ' Students beyond nMaxClients are built but only logged, not added,
                            ' and the limit is not applied when UI.lOperMode is 0. With
                            ' nMaxClients 20, the 21st entry is left out.
                            If GROUP.cGroupMembers.Count < nMaxClients Or UI.lOperMode = 0 Then
                                'add students to collection
                                GROUP.cGroupMembers.Add(STtemp, .sRefKey)
                            Else
                                APPLOG.WriteLine("Student NOT added to class, because license allows only " & nMaxClients.ToString & " students")
                            End If

                        End With
                        ' Becomes True once any entry has been read, even if that entry was held
                        ' back by the client limit.
                        PopulateStudents = True
                    End If
                Next
            End If
        Else
            PopulateStudents = False
        End If
        STtemp = Nothing
        If IniFile IsNot Nothing Then IniFile.Dispose()
        IniFile = Nothing
    End Function

    ''' <summary>
    ''' Sets UI.iIconSize from the Icon key of the Screen section; a missing file, a missing key or
    ''' non-numeric text all give 0.
    ''' </summary>
    Public Function GetIconSize(ByVal sFileName As String) As Boolean
        Dim sValue As String
        Dim IniFile As clsIniFileHandler

        If System.IO.File.Exists(sFileName) Then
            IniFile = New clsIniFileHandler(sFileName)
            sValue = IniFile.GetValue(CONF_SECTION_SCREEN, CONF_KEY_ICONSIZE)
            If sValue = vbNullString Then
                UI.iIconSize = 0
            Else
                UI.iIconSize = Val(sValue)
            End If
        Else
            UI.iIconSize = 0
        End If

        If IniFile IsNot Nothing Then IniFile.Dispose()
        IniFile = Nothing

    End Function

    ''' <summary>
    ''' Works like GetIconSize, reading the Size key into UI.iScreenSize.
    ''' </summary>
    Public Function GetScreenSize(ByVal sFileName As String) As Boolean
        Dim sValue As String
        Dim IniFile As clsIniFileHandler

        If System.IO.File.Exists(sFileName) Then
            IniFile = New clsIniFileHandler(sFileName)
            sValue = IniFile.GetValue(CONF_SECTION_SCREEN, CONF_KEY_SCREENSIZE)
            If sValue = vbNullString Then
                UI.iScreenSize = 0
            Else
                UI.iScreenSize = Val(sValue)
            End If
        Else
            UI.iScreenSize = 0
        End If

        If IniFile IsNot Nothing Then IniFile.Dispose()
        IniFile = Nothing

    End Function

    ''' <summary>
    ''' Loads the main window placement, maximized state and classroom name from the Application
    ''' section. The fields are first set to CONF_VALUE_NOT_FOUND and False, so a caller can tell
    ''' which ones the file did not supply. These checks test only for Nothing, so an empty value
    ''' passes and Val turns it into 0.
    ''' </summary>
    Public Function GetAppInfo(ByVal sFileName As String) As Boolean
        Dim sValue As String
        Dim IniFile As clsIniFileHandler

        'set to defaults
        UI.iAppLeft = CONF_VALUE_NOT_FOUND
        UI.iAppTop = CONF_VALUE_NOT_FOUND
        UI.iAppHeight = CONF_VALUE_NOT_FOUND
        UI.iAppWidth = CONF_VALUE_NOT_FOUND
        UI.bAppMaximized = False

        If System.IO.File.Exists(sFileName) Then
            IniFile = New clsIniFileHandler(sFileName)

            sValue = IniFile.GetValue(CONF_SECTION_APP, CONF_KEY_LEFT)
            If sValue IsNot Nothing Then
                UI.iAppLeft = Val(sValue)
            End If
            sValue = IniFile.GetValue(CONF_SECTION_APP, CONF_KEY_TOP)
            If sValue IsNot Nothing Then
                UI.iAppTop = Val(sValue)
            End If
            sValue = IniFile.GetValue(CONF_SECTION_APP, CONF_KEY_HEIGHT)
            If sValue IsNot Nothing Then
                UI.iAppHeight = Val(sValue)
            End If
            sValue = IniFile.GetValue(CONF_SECTION_APP, CONF_KEY_WIDTH)
            If sValue IsNot Nothing Then
                UI.iAppWidth = Val(sValue)
            End If
            sValue = IniFile.GetValue(CONF_SECTION_APP, CONF_KEY_MAXIMIZED)
            If sValue IsNot Nothing Then
                ' Any casing of true counts, such as True or TRUE; any other text means not
                ' maximized.
                UI.bAppMaximized = sValue.ToUpper.Equals("TRUE")
            End If

            sValue = IniFile.GetValue(CONF_SECTION_APP, CONF_KEY_CLASSROOMNAME)
            If sValue IsNot Nothing Then
                ' CLASSROOMNAME keeps its previous value when the key is absent.
                CLASSROOMNAME = sValue
            End If
        End If

        If IniFile IsNot Nothing Then IniFile.Dispose()
        IniFile = Nothing

    End Function

    ''' <summary>
    ''' Returns the SPath value of the MSU section, or an empty string when the key has no value; a
    ''' missing file shows a message instead of being read.
    ''' </summary>
    Public Function GetStudentPath(ByVal sFileName As String) As String

        Dim IniFile As clsIniFileHandler
        Dim sPath As String

        If System.IO.File.Exists(sFileName) Then
            IniFile = New clsIniFileHandler(sFileName)
            sPath = IniFile.GetValue(CONF_SECTION_MSU, "SPath")
            If sPath = vbNullString Then
                sPath = ""
            End If
        Else
            MessageBox.Show(sFileName & " doesn't exist.")
        End If
        If Not IniFile Is Nothing Then IniFile.Dispose()
        IniFile = Nothing
        Return sPath

    End Function

    ''' <summary>
    ''' Applies a seating plan written by SaveNewSeatingPlanFile to the students already in the
    ''' group, matching each by its Student&lt;lStudentID+1&gt; key. The text before the value's
    ''' last comma becomes the name and the character after it the presence flag, so Anna, B,0 gives
    ''' the name Anna, B and marks her absent. Members without an entry are only logged, and the
    ''' result is True whenever the file exists.
    ''' </summary>
    Public Function GetStudentNames(ByRef sFileName As String) As Boolean
        Dim Student As clsStudent
        Dim IniFile As clsIniFileHandler
        Dim i As Integer
        Dim sName As String

        If System.IO.File.Exists(sFileName) Then
            IniFile = New clsIniFileHandler(sFileName)
            For Each Student In GROUP.cGroupMembers
                sName = IniFile.GetValue(CONF_SECTION_SEATING_PLAN, CONF_KEY_STUDENT & Student.lStudentID + 1)
                If Not (sName Is Nothing) Then
                    With Student
                        'split name by ","
                        .sStudentName = sName.Substring(0, sName.LastIndexOf(","))
                        ' With student login on, the flag is ignored and everyone starts absent
                        ' and not logged in; otherwise 0 means absent and any other character
                        ' means present.
                        If Not UI.bStudentLogin Then
                            If sName.Substring(sName.LastIndexOf(",") + 1, 1) = "0" Then
                                .lStudentState = StudentStateConstants.NOT_LOGGED_IN
                                .Absent = True
                            Else
                                .lStudentState = StudentStateConstants.DEMO_STUDENT_DESELECTED
                                .Absent = False
                            End If
                        Else
                            .lStudentState = StudentStateConstants.NOT_LOGGED_IN
                            .Absent = True
                        End If
                    End With
                Else
                    APPLOG.WriteLine("Student info Student" & Student.lStudentID + 1 & " not found from file: " & sFileName)
                End If
            Next
            GetStudentNames = True
        Else
            APPLOG.WriteLine("Class file not found: " & sFileName)
            MessageBox.Show("Couldn't find file: " & sFileName)
            GetStudentNames = False
        End If

        Student = Nothing
        If Not IniFile Is Nothing Then IniFile.Dispose()
        IniFile = Nothing

    End Function

    ''' <summary>
    ''' Sets UI.lComPort from the Port key of the COM section; 99 is used whenever the file or key
    ''' is missing or the value reads as 0.
    ''' </summary>
    Public Sub SetCOMPort(ByRef sFileName As String)
        Dim sName As String
        Dim IniFile As clsIniFileHandler

        If System.IO.File.Exists(sFileName) Then
            IniFile = New clsIniFileHandler(sFileName)
            'Retrieve ini info
            sName = IniFile.GetValue(CONF_SECTION_COM, CONF_KEY_PORT)
            If sName = vbNullString Then
                UI.lComPort = 99
            Else
                UI.lComPort = Val(sName)
                If UI.lComPort = 0 Then
                    UI.lComPort = 99
                End If
            End If
        Else
            UI.lComPort = 99
        End If

        If Not IniFile Is Nothing Then IniFile.Dispose()
        IniFile = Nothing
    End Sub

    ''' <summary>
    ''' Sets UI.lOperMode from the MODE section; PopulateStudents and SetMSUParameters both read
    ''' that field, so this must run before them. Returns False when no mode is found, or when Lab90
    ''' forces DEMO_MODE or HYBRID down to DEMO_STUDENT, in which case the field still holds the
    ''' forced mode.
    ''' </summary>
    Public Function SetOperatingMode(ByVal sFileName As String) As Boolean

        Dim sName As String
        Dim IniFile As clsIniFileHandler

        If System.IO.File.Exists(sFileName) Then
            IniFile = New clsIniFileHandler(sFileName)
            sName = IniFile.GetValue(CONF_SECTION_DEMO_MODE, CONF_KEY_MODE)
            If sName = vbNullString Then
                SetOperatingMode = False
            Else
                UI.lOperMode = Val(sName)
                SetOperatingMode = True

                If UI.Lab90 Then
                    If UI.lOperMode = OperationModeConstants.DEMO_MODE Or UI.lOperMode = OperationModeConstants.HYBRID Then
                        UI.lOperMode = OperationModeConstants.DEMO_STUDENT
                        SetOperatingMode = False
                    End If
                End If
            End If
        Else
            MessageBox.Show("Couldn't find file " & sFileName)
            SetOperatingMode = False
        End If

        If Not IniFile Is Nothing Then IniFile.Dispose()
        IniFile = Nothing
    End Function

    ''' <summary>
    ''' Returns the remote name behind a mapped drive, or vbNullString when WNetGetConnection fails.
    ''' Only the first two characters of sDrive are used, and since it is ByRef the caller's string
    ''' is cut to them, so Z:\media becomes Z:.
    ''' </summary>
    Private Function GetMSUMapping(ByRef sDrive As String) As String
        Dim SRemoteName As String
        Dim lLocalNameLength As Integer
        Dim lRet As Integer

        sDrive = Left(sDrive, 2)
        SRemoteName = vbNullString

        ' The buffer starts at 255 characters and each retry makes it 255 longer than the last
        ' (255, then 510, and so on) until the call stops reporting more data.
        Do
            SRemoteName = Space(Len(SRemoteName) + 255)
            lLocalNameLength = Len(SRemoteName)
            lRet = WNetGetConnection(sDrive, SRemoteName, lLocalNameLength)
        Loop While lRet = WN_MORE_DATA
        If lRet <> NO_ERROR Then
            Return vbNullString
        Else
            ' The API leaves a null-terminated string in the padded buffer, so everything from the
            ' first vbNullChar on is cut off.
            Return Left$(SRemoteName, InStr(SRemoteName, vbNullChar) - 1)
        End If

    End Function

    Public Function CheckMSUMapping(ByRef msunum As Short) As Boolean

        Dim sDrive As String
        Dim i As Short
        Dim sPath As String
        Dim bFileCopied As Boolean

        Return True

    End Function

    ''' <summary>
    ''' Configures the globals MSU to MSU4 from the sections MSU to MSU4, but only when the file
    ''' exists and UI.lOperMode is HYBRID or DEMO_MODE; otherwise the existing objects are only
    ''' marked as not present. An MSU counts as present when its Tcpip key has a value, its Path
    ''' folder exists and its number does not exceed nMaxMSU. DeviceID 0 to 3 is set on all four in
    ''' either case.
    ''' </summary>
    Public Function SetMSUParameters(ByRef sFileName As String) As Boolean

        Dim bFolderExists As Boolean
        Dim sDrive As String, sIpaddr As String, oFS As Scripting.FileSystemObject
        Dim IniFile As clsIniFileHandler
        Dim MSURemote As New clsMSU
        Dim sValue As String, sMSUSectionName As String
        Dim MSUDevice As clsMSU


        oFS = New Scripting.FileSystemObjectClass

        If System.IO.File.Exists(sFileName) And (UI.lOperMode = OperationModeConstants.HYBRID Or UI.lOperMode = OperationModeConstants.DEMO_MODE) Then
            For m As Short = 1 To MSU_MaxNum
                MSUDevice = New clsMSU
                Dim MSUTemp As New clsMSU
                Select Case m
                    Case 1
                        sMSUSectionName = CONF_SECTION_MSU
                    Case 2
                        sMSUSectionName = CONF_SECTION_MSU2
                    Case 3
                        sMSUSectionName = CONF_SECTION_MSU3
                    Case 4
                        sMSUSectionName = CONF_SECTION_MSU4
                End Select

                ' The handler is reopened for each MSU after the previous one is disposed.
                If Not IniFile Is Nothing Then IniFile.Dispose()
                IniFile = New clsIniFileHandler(sFileName)

                sIpaddr = IniFile.GetValue(sMSUSectionName, CONF_KEY_TCPIP)
                sDrive = Replace(IniFile.GetValue(sMSUSectionName, CONF_KEY_PATH), "/", "\") '"Z:\"
                If sIpaddr = vbNullString Or sIpaddr = vbNullString Or sIpaddr = "" Then
                    APPLOG.WriteLine("MSU " & m.ToString & " info NOT found.")
                    ' Only a missing first MSU shows a message box; the others are only logged.
                    If m = 1 Then
                        MessageBox.Show("Missing MSU information in configuration file. Please run the Lab100 Config to set the information.", "MSU information not found", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                    bFolderExists = False
                Else
                    If (FolderExists(sDrive)) Then
                        APPLOG.WriteLine("MSU " & m.ToString & " info found.  IP:" & sIpaddr)
                        bFolderExists = True
                    Else
                        APPLOG.WriteLine("MSU " & m.ToString & " info found, but folder does NOT exist: " & sDrive)
                        MessageBox.Show("Cannot find or connect to directory: " & sDrive & vbNewLine & vbNewLine & "Please run the Lab100 Config to set the correct information.", "MSU directory not found", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        bFolderExists = False
                    End If
                End If

                ' MSUs beyond nMaxMSU count as absent even when configured, so with nMaxMSU 2 the
                ' third and fourth end with Exists False.
                If (m > nMaxMSU) Then bFolderExists = False
                If bFolderExists Then            'OK
                    MSUDevice.Drive = sDrive
                    If m = 1 Then
                        MSURemote.Drive = sDrive
                    End If
                    ' A trailing slash is dropped from paths longer than two characters, so Z:\
                    ' becomes Z: and \\srv\msu\ becomes \\srv\msu; the paths built below start
                    ' with a backslash and so do not get a doubled one.
                    If sDrive.Length > 2 And (Microsoft.VisualBasic.Right(sDrive, 1) = "\" Or Microsoft.VisualBasic.Right(sDrive, 1) = "/") Then
                        MSUDevice.Drive = Microsoft.VisualBasic.Left(sDrive, Len(sDrive) - 1)
                    End If
                    ' Taken from the raw Path of the first MSU minus its last five characters, so
                    ' \\srv\share\media gives \\srv\share\; Math.Max keeps the length from going
                    ' negative when the path is shorter than five characters.
                    UI.sMSURootPath = Microsoft.VisualBasic.Left(MSURemote.Drive, Math.Max(0, Len(MSURemote.Drive) - 5))

                    'check if temp folder exists
                    MSUDevice.TempPath = "\temp"
                    ' The temp folder defaults to \temp; when that folder exists, its name is read
                    ' back from disk, for example \Temp, so the stored case matches the folder.
                    If FolderExists(MSUDevice.Drive & MSUDevice.TempPath) Then
                        MSUDevice.TempPath = "\" & oFS.GetFolder(MSUDevice.Drive & MSUDevice.TempPath).Name
                    End If

                    sValue = IniFile.GetValue(sMSUSectionName, CONF_KEY_TCPIP)
                    If sValue <> vbNullString Then
                        MSUDevice.IpAddress = sValue
                    End If

                    ' MaxRecordTime comes from the shared MODE section, so every MSU gets the same
                    ' value; non-numeric text is ignored.
                    sValue = IniFile.GetValue(CONF_SECTION_DEMO_MODE, CONF_KEY_MAX_RECORD_TIME)
                    If sValue <> vbNullString And IsNumeric(sValue) Then
                        MSUDevice.MaxRecordTime = CType(sValue, Short)
                    End If

                    sValue = IniFile.GetValue(sMSUSectionName, CONF_KEY_PORT)
                    If sValue <> vbNullString Then
                        MSUDevice.IpPort = sValue
                    End If
                    ' Open and save paths are filled only while they are empty, so a path already
                    ' chosen survives a reload; each one becomes the drive followed by a
                    ' backslash.
                    Select Case m
                        Case 1
                            If (UI.sMSUFileOpenPath = vbNullString) Then UI.sMSUFileOpenPath = MSUDevice.Drive & "\"
                            If (UI.sMSUFileSavePath = vbNullString) Then UI.sMSUFileSavePath = MSUDevice.Drive & "\"
                        Case 2
                            If (UI.sMSUFileOpenPath2 = vbNullString) Then UI.sMSUFileOpenPath2 = MSUDevice.Drive & "\"
                            If (UI.sMSUFileSavePath2 = vbNullString) Then UI.sMSUFileSavePath2 = MSUDevice.Drive & "\"
                        Case 3
                            If (UI.sMSUFileOpenPath3 = vbNullString) Then UI.sMSUFileOpenPath3 = MSUDevice.Drive & "\"
                            If (UI.sMSUFileSavePath3 = vbNullString) Then UI.sMSUFileSavePath3 = MSUDevice.Drive & "\"
                        Case 4
                            If (UI.sMSUFileOpenPath4 = vbNullString) Then UI.sMSUFileOpenPath4 = MSUDevice.Drive & "\"
                            If (UI.sMSUFileSavePath4 = vbNullString) Then UI.sMSUFileSavePath4 = MSUDevice.Drive & "\"
                    End Select

                    MSUDevice.Exists = True
                Else        'Not OK
                    MSUDevice.Exists = False
                    SetMSUParameters = False
                End If

                ' A new clsMSU replaces the global each time, so no fields from an earlier load
                ' carry over.
                Select Case m
                    Case 1
                        MSU = MSUDevice
                    Case 2
                        MSU2 = MSUDevice
                    Case 3
                        MSU3 = MSUDevice
                    Case 4
                        MSU4 = MSUDevice
                End Select

                SetMSUParameters = True
            Next

        Else
            ' This branch expects MSU to MSU4 to already hold objects.
            MSU.Exists = False
            MSU2.Exists = False
            MSU3.Exists = False
            MSU4.Exists = False
            SetMSUParameters = True
        End If
        MSU.DeviceID = 0
        MSU2.DeviceID = 1
        MSU3.DeviceID = 2
        MSU4.DeviceID = 3

        MSURemote = Nothing
        MSUDevice = Nothing
        If Not IniFile Is Nothing Then IniFile.Dispose()
        IniFile = Nothing
    End Function

    ' Writes a string to a file
    Public Function WriteStringToFile(ByRef FileName As String, ByRef txt As String) As Boolean

        Dim TStream As Scripting.TextStream
        Dim oFs As Scripting.FileSystemObject

        oFs = New Scripting.FileSystemObjectClass
        Try
            ' ForWriting with create True creates the file or replaces its content, and
            ' TristateTrue writes Unicode, which ReadStringFromFile recognises by the byte order
            ' mark.
            TStream = oFs.OpenTextFile(FileName, Scripting.IOMode.ForWriting, True, Scripting.Tristate.TristateTrue)

            With TStream
                .Write(txt)
                .Close()
            End With
            TStream = Nothing

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            Return False
        End Try
        oFs = Nothing
        Return True

    End Function

    ' Reads a string from a file
    Public Function ReadStringFromFile(ByRef FileName As String) As String
        ' Reads the whole file as ANSI first, then reads it again as Unicode if it starts with the
        ' UTF-16 little-endian byte order mark FF FE. A missing file shows a message and returns
        ' Nothing.
        Dim oFSO As Scripting.FileSystemObject
        Dim TStream As Scripting.TextStream
        Dim sTextRead As String

        If Not System.IO.File.Exists(FileName) Then
            MessageBox.Show("File doesn't exists: " & FileName)
            Return Nothing
        End If

        oFSO = New Scripting.FileSystemObjectClass
        TStream = oFSO.OpenTextFile(FileName, Scripting.IOMode.ForReading, False, Scripting.Tristate.TristateFalse)
        sTextRead = TStream.ReadAll
        TStream.Close()
        ' Text shorter than two characters cannot include the mark, so the byte check is skipped
        ' for it.
        If Len(sTextRead) >= 2 Then
            Dim bHead() As Byte = System.IO.File.ReadAllBytes(FileName)
            If bHead.Length >= 2 AndAlso bHead(0) = &HFF AndAlso bHead(1) = &HFE Then
                Try
                    TStream = oFSO.OpenTextFile(FileName, Scripting.IOMode.ForReading, False, Scripting.Tristate.TristateTrue)
                Catch ex As Exception
                    MessageBox.Show(ex.ToString)
                    Return Nothing
                End Try
                sTextRead = TStream.ReadAll
                TStream.Close()
            End If
        End If
        TStream = Nothing
        oFSO = Nothing
        Return sTextRead

    End Function

    ''' <summary>
    ''' Byte length of a string in UTF-16, at two bytes per character, so abc gives 6 and an empty
    ''' or Nothing string gives 0.
    ''' </summary>
    Public Function LenB(ByVal ObjStr As String) As Integer

        If Len(ObjStr) = 0 Then
            Return 0
        Else
            Return System.Text.Encoding.Unicode.GetByteCount(ObjStr)
        End If

    End Function

    ' Overload the one above to deal with object instances as well
    Public Function LenB(ByVal Obj As Object) As Integer

        ' Nothing gives 0. Otherwise it tries Len first, then Marshal.SizeOf, and returns -1 when
        ' both throw; String arguments bind to the overload above instead.
        If Obj Is Nothing Then
            Return 0
        Else
            ' There is this flaky behavior that len doesn't work for objects which are not strings
            Try
                Return Len(Obj)
            Catch
                Try
                    Return System.Runtime.InteropServices.Marshal.SizeOf(Obj)
                Catch
                    Return -1
                End Try
            End Try
        End If

    End Function

    ''' <summary>
    ''' Builds a file filter from the last three characters, so notes.txt gives *.txt; text without
    ''' a dot, or with a dot but no more than two characters, gives an empty string.
    ''' </summary>
    Public Function GetFileExtension(ByRef s As String) As String
        If Not s.Contains(".") Then
            Return ""
        Else
            If Len(s) > 2 Then
                Return "*." & Right(s, 3)
            Else
                Return ""
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns the part after the last backslash, so C:\a\b.txt gives b.txt; text without a
    ''' backslash comes back whole, and a trailing backslash gives an empty string.
    ''' </summary>
    Public Function GetFilenameFromPath(ByRef s As String) As String

        Dim r
        Dim f As String

        'Initialize.
        r = Split(s, "\")
        f = r(UBound(r))
        Return f
    End Function

    ''' <summary>
    ''' Returns everything up to and including the last backslash, so C:\a\b.txt gives C:\a\; text
    ''' without a backslash gives an empty string.
    ''' </summary>
    Public Function GetFolderNameFromPath(ByRef s As String) As String
        Dim r
        'Initialize.
        r = Split(s, "\")
        Return Left(s, Len(s) - Len(r(UBound(r))))
    End Function

    ''' <summary>
    ''' Copies fn character by character, dropping each of the ten characters in forbiddenChars or
    ''' putting replacement in its place: a.b:c gives abc, or a_b_c when the replacement is _. The
    ''' comma is among them, so the result cannot add tokens to a comma list.
    ''' </summary>
    Public Function EliminateForbiddenCharsFromAFilename(ByRef fn As String, Optional ByRef replacement As String = "") As String

        Dim forbiddenChars(10) As String

        forbiddenChars(0) = """"
        forbiddenChars(1) = CONF_SEPARATOR
        forbiddenChars(2) = "/"
        forbiddenChars(3) = "\"
        forbiddenChars(4) = "."
        forbiddenChars(5) = "*"
        forbiddenChars(6) = "?"
        forbiddenChars(7) = "<"
        forbiddenChars(8) = ">"
        forbiddenChars(9) = ":"

        Dim i
        Dim j As Short
        Dim newStr As String = ""
        Dim forbidden As Boolean
        For i = 1 To Len(fn)
            forbidden = False
            For j = 0 To 9
                If Mid(fn, i, 1) = forbiddenChars(j) Then
                    forbidden = True
                End If
            Next j

            If forbidden = False Then
                newStr = newStr & Mid(fn, i, 1)
            Else
                If replacement <> "" Then
                    newStr = newStr & replacement
                End If
            End If
        Next i
        Return newStr

    End Function

    ''' <summary>
    ''' Read-only access to m_sErrDescription; see that field for when it is set and cleared.
    ''' </summary>
    Public ReadOnly Property ErrorDescription() As String
        Get
            Return m_sErrDescription
        End Get
    End Property

End Module
