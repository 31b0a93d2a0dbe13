' Reads and writes the sections of a configuration file through clsPrivateProfile: classroom
' layout, program sources, video sources, MSU units, COM port, operating mode, screen and icon
' size, and main-window geometry. Set, Get and Populate methods load a section into shared state
' on UI, GROUP, MSU to MSU4, MSUNew to MSUNew4 and CLASSROOMNAME, and Save methods write that
' state back, most of them creating the file first as UTF-16 with an Everyone read rule. An absent
' key comes back as ERRSTRING_VALUENOTFOUND, and the readers test for it before parsing. List-like
' data is stored as comma-joined PosN lines under an Items count, so writers blank or delete old
' keys before writing new ones. PopulateStudent, GetFreeStudID and GetXYPos also place newly
' detected students on the classroom grid.
Option Strict Off
Option Explicit On

Imports Scripting
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports System.IO.Ports
Imports System.Text
Imports System.Security.AccessControl
Imports System.Security.Principal

Module modFileIO
    ''' <summary>
    ''' Grid position returned by GetXYPos; PopulateStudent copies lTop and lLeft unchanged into a
    ''' student's lPosTop and lPosLeft, the same scale that SaveLayout writes and PopulateStudents
    ''' reads.
    ''' </summary>
    Public Structure XYPos
        Dim lTop As Integer
        Dim lLeft As Integer
    End Structure

    ''' <summary>
    ''' Profile reads are compared with this text to tell an absent key from a real value, so
    ''' readers check it before handing the text to Val or GetStringToken.
    ''' </summary>
    Public Const ERRSTRING_VALUENOTFOUND As String = "#VALUE NOT FOUND#"
    ''' <summary>
    ''' GetAppInfo puts this in the window-geometry fields before reading, so a key that is absent
    ''' leaves -10000 there, and SaveAppInfo later writes -10000 back to the file.
    ''' </summary>
    Public Const CONF_VALUE_NOT_FOUND As Integer = -10000
    Private Const CONF_SECTION_COM As String = "COM"
    Private Const CONF_SECTION_HELP_FILE As String = "HELPFILE"
    Private Const CONF_SECTION_MODE As String = "MODE"
    Private Const CONF_SECTION_MSU As String = "MSU"
    Private Const CONF_SECTION_MSU2 As String = "MSU2"
    Private Const CONF_SECTION_MSU3 As String = "MSU3"
    Private Const CONF_SECTION_MSU4 As String = "MSU4"
    Private Const CONF_SECTION_LAYOUT As String = "LAYOUT"
    Private Const CONF_SECTION_PROGRAMSOURCE As String = "PROGRAM_SOURCES"
    Private Const CONF_SECTION_SEATING_PLAN As String = "SEATING_PLAN"
    Private Const CONF_SECTION_SCREEN As String = "Screen"
    Private Const CONF_SECTION_APP As String = "Application"

    Private Const CONF_KEY_ITEMS As String = "Items"
    Private Const CONF_KEY_LINEID As String = "LineID"
    Private Const CONF_KEY_MODE As String = "Mode"
    Private Const CONF_KEY_NAME As String = "Name"
    Private Const CONF_KEY_PATH As String = "Path"
    Private Const CONF_KEY_SPATH As String = "SPath"
    Private Const CONF_KEY_PORT As String = "Port"
    Private Const CONF_KEY_POS As String = "Pos"
    Private Const CONF_KEY_STUDENT As String = "Student"
    Private Const CONF_KEY_TCPIP As String = "Tcpip"
    ''' <summary>
    ''' Joins the fields of each PosN line in the layout, program-source and video-source sections;
    ''' the readers split on the same character with GetStringToken.
    ''' </summary>
    Private Const CONF_SEPARATOR As String = ","

    Private Const CONF_KEY_SCREENSIZE As String = "Size"
    Private Const CONF_KEY_ICONSIZE As String = "Icon"
    Private Const CONF_KEY_TOP As String = "MainWindowY"
    Private Const CONF_KEY_LEFT As String = "MainWindowX"
    Private Const CONF_KEY_HEIGHT As String = "MainWindowHeight"
    Private Const CONF_KEY_WIDTH As String = "MainWindowWidth"
    Private Const CONF_KEY_MAXIMIZED As String = "MainWindowMaximized"
    Private Const CONF_KEY_CLASSROOMNAME As String = "ClassroomName"
    ''' <summary>
    ''' This key lives in the MODE section, not in an MSU section, so one value serves all four
    ''' units.
    ''' </summary>
    Private Const CONF_KEY_MAX_RECORD_TIME As String = "MaximumRecordTime"

    Private Const CONF_SECTION_VIDEO_SOURCES As String = "VIDEO_SOURCES"

    ''' <summary>
    ''' Returned by WNetGetConnection when the buffer is too small; GetMSUMapping keeps retrying
    ''' with a larger buffer while it comes back.
    ''' </summary>
    Private Const WN_MORE_DATA As Short = 234
    Private Const NO_ERROR As Short = 0

    ''' <summary>
    ''' ANSI entry point of the mpr.dll call that reports the remote path behind a local drive name;
    ''' the String buffer is filled in place and cbRemoteName carries the buffer size.
    ''' </summary>
    Public Declare Function WNetGetConnection Lib "mpr.dll" Alias "WNetGetConnectionA" (ByVal lpszLocalName As String, ByVal lpszRemoteName As String, ByRef cbRemoteName As Integer) As Integer

    ''' <summary>
    ''' Writes each non-deleted student of GROUP.cGroupMembers as a PosN line in LAYOUT, numbered
    ''' from 1 in collection order, then recolors the students as saved. Each line is left, top,
    ''' LineID, video connection, self access as 1 or 0, DeviceID, the token order PopulateStudents
    ''' reads back. With bSpecialSave the old Pos keys are not blanked; Items is set to 0 and then
    ''' rewritten as the students are counted.
    ''' </summary>
    Public Function SaveLayout(ByVal sFileNamePath As String, Optional ByVal bSpecialSave As Boolean = False) As Boolean
        Dim cStudent As New clsStudent
        Dim cControl As Control
        Dim cProfile As New clsPrivateProfile
        Dim lStudID As Integer
        Dim i As Integer
        Dim j As Integer
        Dim fsoFileSystem As New Scripting.FileSystemObject
        Dim ptCurScrollPos As Point
        Dim lpForwardPort As Integer

        APPLOG.WriteLine("Saving student layout to file: " & sFileNamePath)

        ' Creating the file first gives it the UTF-16 byte order mark and the Everyone read rule
        ' before any profile write goes in.
        If Not System.IO.File.Exists(sFileNamePath) Then
            CreateUnicodeTextFile(sFileNamePath)
            SetFileFullAccess(sFileNamePath)
        End If

        Dim cProgramSource As New clsProgramSource

        ' The forwarded program source is looked up in UI.cNewProgramSources so that its student
        ' can be left out of the file; lpForwardPort is then overwritten with that source's
        ' portid.
        If UI.KeyExistsInCollection("FORWARDED_", UI.cNewProgramSources, lpForwardPort) Then
            lpForwardPort = UI.cNewProgramSources.Item("FORWARDED_").portid
        Else
            ' With -9999 the forwarding test in the loop matches no student unless one has that
            ' PortID.
            lpForwardPort = -9999

        End If

        With cProfile
            .FileName = sFileNamePath

            If Not bSpecialSave Then
                ' The Items value from the previous save tells how many old PosN keys exist; a
                ' missing key gives Val 0 and the blanking loop does nothing.
                lStudID = Val(.GetStringValue(CONF_SECTION_LAYOUT, CONF_KEY_ITEMS))
                'first delete all pos keys in file
                For i = lStudID To 1 Step -1
                    ' Counting down from the old Items value means a layout that shrinks from 10
                    ' to 6 students also loses Pos7 to Pos10, so no stale entries survive past the
                    ' new count.
                    .WriteStringValue(CONF_SECTION_LAYOUT, CONF_KEY_POS & i, vbNullString)
                Next
            Else
                'delete all pos keys in file
                lStudID = 0
                ' The old Pos keys stay in the file here, but any beyond the Items value written
                ' by the loop are never read, because PopulateStudents stops at Items.
                .WriteStringValue(CONF_SECTION_LAYOUT, CONF_KEY_ITEMS, lStudID)
            End If


            ' Scrolling the classroom to its origin makes each student control's Left and Top
            ' relative to the content rather than to the visible area; the offset read just before
            ' is put back after the loop.
            ptCurScrollPos = frmDigiLab.picClassroom.AutoScrollPosition
            frmDigiLab.picClassroom.AutoScrollPosition = New Point(0, 0)
            i = 1
            ' i advances only for non-deleted students, so deleted members leave no gap in the
            ' PosN numbering.
            For Each cStudent In GROUP.cGroupMembers
                If Not cStudent.bDeleted Then

                    ' Written on every pass, so Items ends equal to the number of non-deleted
                    ' students. A forwarding student is counted here although its Pos key is not
                    ' written, and PopulateStudents then skips that index as not found.
                    .WriteStringValue(CONF_SECTION_LAYOUT, CONF_KEY_ITEMS, i)

                    ' If key exists in Picture_Collection
                    cControl = frmDigiLab.picStudent(cStudent.lStudentID)
                    cStudent.lPosLeft = 15 * cControl.Left
                    cStudent.lPosTop = 15 * cControl.Top

                    ' If device is a forwarding device, do not save to file.
                    If lpForwardPort = cStudent.PortID Then
                        'Dont write forwarding device student to config file (EGC-399)
                    Else
                        ' If it isn´t, add to profile
                        .WriteStringValue(CONF_SECTION_LAYOUT, _
                                     CONF_KEY_POS & i, _
                                          cStudent.lPosLeft & CONF_SEPARATOR & _
                                          cStudent.lPosTop & CONF_SEPARATOR & _
                                          cStudent.LineID & CONF_SEPARATOR & _
                                          cStudent.lVideoConnectionID & CONF_SEPARATOR & _
                                            Math.Abs(CInt(cStudent.bSelfAccess)) & CONF_SEPARATOR & _
                                          cStudent.DeviceID)
                    End If

                    ' Self access went into the line as Math.Abs(CInt(True)), that is Abs(-1) = 1,
                    ' or 0 for False, which PopulateStudents reads back with a nonzero test; here
                    ' the same flag picks the saved session color.
                    If cStudent.bSelfAccess Then
                        cStudent.lSessionColor = STUD_COLOR_SELF_ACCESS    'help       'orange
                    Else
                        cStudent.lSessionColor = STUD_COLOR_SAVED   'loaded from file     'blue
                    End If
                    ' lSessionColorOrg is reset to the not-saved color for every written student,
                    ' whichever color lSessionColor received.
                    cStudent.lSessionColorOrg = STUD_COLOR_NOT_SAVED  'saved during this session  'green
                    i = i + 1
                End If
            Next
        End With
        frmDigiLab.picClassroom.AutoScrollPosition = New Point(ptCurScrollPos.X, ptCurScrollPos.Y)

        cControl = Nothing
        cProfile = Nothing
        cStudent = Nothing
        fsoFileSystem = Nothing

    End Function

    ''' <summary>
    ''' Returns the non-deleted students ordered by ascending lPosition using a selection sort: each
    ''' pass finds the smallest position left in a keyed copy, moves that student to the result and
    ''' removes it from the copy. With positions 3, 1 and 2 the passes pick 1, then 2, then 3.
    ''' </summary>
    Private Function GetStudsInPosOrder(ByRef lStartWith As Integer) As Collection
        Dim cTempColl As New Collection
        Dim cStudSorted As New Collection
        Dim cStudent As clsStudent
        Dim lStudentID As Integer
        Dim Pos As Integer


        For Each cStudent In GROUP.cGroupMembers
            If Not cStudent.bDeleted Then
                ' The copy is keyed by sRefKey, while the removal below uses CStr(lStudentID), so
                ' the two must hold the same number, as PopulateStudents and PopulateStudent set
                ' them.
                cTempColl.Add(cStudent, cStudent.sRefKey)
            End If
        Next

        Do While cTempColl.Count > 0
            ' Pos starts at 99, so only positions up to 99 can be picked; the <= test lets a later
            ' student with an equal position replace an earlier one.
            Pos = 99
            For Each cStudent In cTempColl

                If cStudent.lPosition <= Pos Then
                    Pos = cStudent.lPosition
                    lStudentID = cStudent.lStudentID
                End If
            Next
            cStudSorted.Add(cTempColl.Item(CStr(lStudentID)))
            cTempColl.Remove(CStr(lStudentID))
        Loop

        GetStudsInPosOrder = cStudSorted
        cStudent = Nothing

    End Function

    ''' <summary>
    ''' Writes the program sources flagged bAddToConfigFile to PROGRAM_SOURCES in a fixed order:
    ''' ELICE_MEDIA, MEDIA_FILE, CD_AUDIO, FORWARDED_ and TEACHER PC, then the external,
    ''' dual-channel and STS sources in collection order, then LINE_IN, then all the rest. An
    ''' existing file has its old Pos keys blanked through DeleteProgramSources first; otherwise the
    ''' file is created. Returns True after writing, or False if removing a leftover source from the
    ''' working copy fails, before the file is touched.
    ''' </summary>
    Public Function SaveProgramSources(ByVal sFileNamePath As String) As Boolean
        Dim cProgramSource As New clsProgramSource
        Dim cProfile As New clsPrivateProfile
        Dim fsoFileSys As New Scripting.FileSystemObject
        Dim cTempProgSources As New Collection
        Dim cProgSourcesSorted As New Collection
        Dim lCount As Integer
        Dim lMaxCount As Integer
        Dim sString As String
        Dim lPortCount As Integer

        For Each cProgramSource In UI.cProgramSources
            ' The working copy is keyed by sConfigName, the same key UI.cProgramSources and
            ' SetProgramSources use, so the fixed names below can be looked up directly.
            If cProgramSource.bAddToConfigFile Then cTempProgSources.Add(cProgramSource, cProgramSource.sConfigName)
        Next

        ' Each fixed-name entry is added from UI.cProgramSources under its own key and dropped
        ' from the working copy, so the later loops do not add it again.
        If UI.KeyExistsInCollection("ELICE_MEDIA", cTempProgSources, lMaxCount) Then
            cProgSourcesSorted.Add(UI.cProgramSources.Item("ELICE_MEDIA"), "ELICE_MEDIA")
            cTempProgSources.Remove("ELICE_MEDIA")
        End If
        If UI.KeyExistsInCollection("MEDIA_FILE", cTempProgSources, lMaxCount) Then
            cProgSourcesSorted.Add(UI.cProgramSources.Item("MEDIA_FILE"), "MEDIA_FILE")
            cTempProgSources.Remove("MEDIA_FILE")
        End If
        If UI.KeyExistsInCollection("CD_AUDIO", cTempProgSources, lMaxCount) Then
            cProgSourcesSorted.Add(UI.cProgramSources.Item("CD_AUDIO"), "CD_AUDIO")
            cTempProgSources.Remove("CD_AUDIO")
        End If
        If UI.KeyExistsInCollection("FORWARDED_", cTempProgSources, lMaxCount) Then
            cProgSourcesSorted.Add(UI.cProgramSources.Item("FORWARDED_"), "FORWARDED_")
            cTempProgSources.Remove("FORWARDED_")
        End If
        Dim bTeacherPresent As Boolean = True
        If UI.KeyExistsInCollection("TEACHER PC", cTempProgSources, lMaxCount) Then
            cProgSourcesSorted.Add(UI.cProgramSources.Item("TEACHER PC"), "TEACHER PC")
            cTempProgSources.Remove("TEACHER PC")
        End If


        For Each cProgramSource In cTempProgSources
            ' Sources picked up by this type test keep the order they had in the working copy.
            If cProgramSource.lType = SOURCE_TYPE_EXTERNAL Or _
               cProgramSource.lType = SOURCE_TYPE_DUAL_CHANNEL_PSI Or cProgramSource.lType = SOURCE_TYPE_STS_INTERPRETER Or cProgramSource.lType = SOURCE_TYPE_STS_DELEGATES Then
                cProgSourcesSorted.Add(cProgramSource, cProgramSource.sConfigName)
                cTempProgSources.Remove(cProgramSource.sConfigName)
            End If
        Next


        If UI.KeyExistsInCollection("LINE_IN", cTempProgSources, lMaxCount) Then
            cProgSourcesSorted.Add(UI.cProgramSources.Item("LINE_IN"), "LINE_IN")
            cTempProgSources.Remove("LINE_IN")
        End If

        ' Every source that no rule above placed is appended last, in the working copy's order.
        For Each cProgramSource In cTempProgSources
            cProgSourcesSorted.Add(cProgramSource, cProgramSource.sConfigName)
            Try
                cTempProgSources.Remove(cProgramSource.sConfigName)
            Catch ex As Exception
                Return False
            End Try
        Next

        ' An existing file has its old Pos keys blanked, and its MSU section removed when
        ' MSU.Exists is False, before the new list is written.
        If fsoFileSys.FileExists(sFileNamePath) Then
            DeleteProgramSources(sFileNamePath)
        Else
            CreateUnicodeTextFile(sFileNamePath)
            'allow everyone to read the file
            SetFileFullAccess(sFileNamePath)
        End If

        With cProfile
            .FileName = sFileNamePath

            ' Items is written first and equals the number of sorted sources, so readers loop from
            ' Pos1 to that count.
            .WriteStringValue(CONF_SECTION_PROGRAMSOURCE, CONF_KEY_ITEMS, cProgSourcesSorted.Count)

            For Each cProgramSource In cProgSourcesSorted

                lCount = lCount + 1

                ' Each line is type, LineID, alias and the video source in &H form: 197 is written
                ' as &HC5, which Val turns back into 197 in SetProgramSources.
                sString = cProgramSource.lType & _
                          CONF_SEPARATOR & _
                          cProgramSource.LineID & _
                          CONF_SEPARATOR & _
                          cProgramSource.sAliasName & _
                            CONF_SEPARATOR & "&H" & Hex(cProgramSource.lVideoSource)

                ' Ports are stored as 2 * port + 1, so port 5 is written as 11; SetProgramSources
                ' divides by 2 with integer division to get 5 back.
                If cProgramSource.lType = SOURCE_TYPE_STS_INTERPRETER And cProgramSource.cPorts.Count > 0 Then
                    'STS interpreters have only one port_list entry:
                    sString = sString & CONF_SEPARATOR & (2 * cProgramSource.cPorts.Item(1)) + 1
                End If
                ' Delegate sources append every port in cPorts order: with ports 5 and 7 the line
                ' ends in ,11,15, and an empty cPorts adds nothing.
                If cProgramSource.lType = SOURCE_TYPE_STS_DELEGATES Then
                    'STS delegates have many port_list entries:
                    For lPortCount = 1 To cProgramSource.cPorts.Count
                        sString = sString & CONF_SEPARATOR & (2 * cProgramSource.cPorts.Item(lPortCount)) + 1
                    Next
                End If
                ' Pos keys follow the sorted order, starting at Pos1.
                .WriteStringValue(CONF_SECTION_PROGRAMSOURCE, CONF_KEY_POS & lCount, sString)
            Next
        End With

        SaveProgramSources = True

        cProfile = Nothing
        cProgramSource = Nothing
        fsoFileSys = Nothing
        cProgSourcesSorted = Nothing
        cTempProgSources = Nothing
    End Function
    ''' <summary>
    ''' Blanks the Pos1 to PosN keys of PROGRAM_SOURCES, N being the Items value in the file, and
    ''' leaves Items itself for SaveProgramSources to overwrite. When MSU.Exists is False it also
    ''' deletes the whole MSU section with the null-key write. A missing file is left alone.
    ''' </summary>
    Public Sub DeleteProgramSources(ByVal sFileNamePath As String)
        Dim cProfile As New clsPrivateProfile
        Dim i As Integer
        Dim lTotalLines As Integer
        Dim sSection As String
        Dim sStringCount As String
        Dim sString As String
        Dim sString1 As String

        With cProfile
            If System.IO.File.Exists(sFileNamePath) Then
                .FileName = sFileNamePath
                ' Val of the not-found marker is 0, so a file without an Items key skips the loop.
                lTotalLines = Val(.GetStringValue(CONF_SECTION_PROGRAMSOURCE, CONF_KEY_ITEMS))
                For i = 1 To lTotalLines
                    sStringCount = .GetStringValue(CONF_SECTION_PROGRAMSOURCE, CONF_KEY_POS & i)
                    If sStringCount <> ERRSTRING_VALUENOTFOUND Then
                        .WriteStringValue(CONF_SECTION_PROGRAMSOURCE, CONF_KEY_POS & i, vbNullString)
                    End If
                Next i

                If Not MSU.Exists Then
                    .WriteStringValue(CONF_SECTION_MSU, vbNullString, vbNullString)
                End If

            End If
        End With

        cProfile = Nothing

    End Sub

    ''' <summary>
    ''' Rebuilds UI.cProgramSources from PROGRAM_SOURCES: each PosN line becomes a clsProgramSource
    ''' whose sConfigName, also its collection key, is chosen from its type. With bMakeCopy the
    ''' loaded sources are also added to UI.cNewProgramSources under the same keys. A missing file
    ''' leaves UI.cProgramSources empty, and an empty result sets UI.bProgramSourcesChanged.
    ''' </summary>
    Public Function SetProgramSources(ByRef sFileName As String, Optional ByRef bMakeCopy As Boolean = False) As Boolean

        Dim cProfile As New clsPrivateProfile
        Dim fsoFileSystem As New Scripting.FileSystemObject
        Dim cPrgS As clsProgramSource
        Dim lCount As Integer
        Dim lSubCount As Integer
        Dim sSectionName As String
        Dim sStringCount As String
        Dim lTotalLines As Integer
        Dim lKey As Integer
        Dim lElvisProgSrcNr As Integer
        Dim lExtProgSrcNr As Integer
        Dim lStSInterpreterProgSrcNr As Integer
        Dim lStSDelegateProgSrcNr As Integer
        Dim lExtProgSrcCount As Integer
        Dim lPort As Integer
        Dim lIndex As Integer

        APPLOG.WriteLine("Reading program sources information from file: " & sFileName)

        ' Cleared before reading, so a missing or empty file leaves no stale sources behind.
        ClearCollection(UI.cProgramSources)

        If fsoFileSystem.FileExists(sFileName) Then
            cProfile.FileName = sFileName
            lTotalLines = Val(cProfile.GetStringValue(CONF_SECTION_PROGRAMSOURCE, CONF_KEY_ITEMS))
            For lCount = 1 To lTotalLines
                sStringCount = cProfile.GetStringValue(CONF_SECTION_PROGRAMSOURCE, CONF_KEY_POS & lCount)
                If sStringCount <> ERRSTRING_VALUENOTFOUND Then
                    cPrgS = New clsProgramSource
                    With cPrgS
                        ' Tokens 1 to 4 follow the order SaveProgramSources writes: type, LineID,
                        ' name, video source.
                        .lType = Val(GetStringToken(1, sStringCount, CONF_SEPARATOR))
                        .LineID = Val(GetStringToken(2, sStringCount, CONF_SEPARATOR))
                        .sName = GetStringToken(3, sStringCount, CONF_SEPARATOR)
                        .lVideoSource = Val(GetStringToken(4, sStringCount, CONF_SEPARATOR))
                        ' Any video source outside &HC1 to &HC5, which is 193 to 197, including a
                        ' missing token read as 0, is replaced with &HC5.
                        If (.lVideoSource > &HC5 Or .lVideoSource < &HC1) Then
                            .lVideoSource = &HC5
                        End If
                        ' The same token fills both sName and sAliasName; SaveProgramSources
                        ' writes sAliasName back.
                        .sAliasName = .sName
                        .bAddToConfigFile = True
                        Select Case .lType
                            Case SOURCE_TYPE_CD_AUDIO : .sConfigName = "CD_AUDIO"
                            Case SOURCE_TYPE_TEACHER_PC : .sConfigName = "TEACHER PC"
                            Case SOURCE_TYPE_ELICE_MEDIA_FILE : .sConfigName = "ELICE_MEDIA"
                            Case SOURCE_TYPE_LINE_IN : .sConfigName = "LINE_IN"
                            Case SOURCE_TYPE_FORWARDED_PORT
                                .sConfigName = "FORWARDED_"
                                ' m_lForwardedPort gets the line ID halved by integer division:
                                ' LineID 11 gives 5.
                                m_lForwardedPort = .LineID \ 2

                            Case SOURCE_TYPE_STUDENT_MEDIA_FILE : .sConfigName = "STUDENT_MEDIA_FILE"
                            Case SOURCE_TYPE_MEDIA_FILE : .sConfigName = "MEDIA_FILE"
                            Case SOURCE_TYPE_NONE : .sConfigName = "NONE" 'check
                            Case SOURCE_TYPE_STUDENT : .sConfigName = "STUDENT" 'check 
                            Case SOURCE_TYPE_TEACHER : .sConfigName = "TEACHER" 'check
                            Case SOURCE_TYPE_EXTERNAL
                                ' EXTERNAL and DUAL_EXTERNAL share one counter, so external, dual
                                ' and external lines become EXTERNAL_1, DUAL_EXTERNAL_2 and
                                ' EXTERNAL_3.
                                lExtProgSrcNr = lExtProgSrcNr + 1
                                .sConfigName = "EXTERNAL_" & lExtProgSrcNr
                            Case SOURCE_TYPE_DUAL_CHANNEL_PSI
                                lExtProgSrcNr = lExtProgSrcNr + 1
                                .sConfigName = "DUAL_EXTERNAL_" & lExtProgSrcNr
                            Case SOURCE_TYPE_STS_INTERPRETER
                                ' Without STSLicensed the STS branches set neither a config name
                                ' nor any ports.
                                If STSLicensed Then
                                    lStSInterpreterProgSrcNr = lStSInterpreterProgSrcNr + 1
                                    .sConfigName = "ProgramSource_STS_INTERPRETER_" & lStSInterpreterProgSrcNr
                                    ' Only token 5 is read for an interpreter; integer division
                                    ' undoes the 2 * port + 1 encoding, and a result of 0 adds no
                                    ' port.
                                    lPort = CInt(Val(GetStringToken(5, sStringCount, CONF_SEPARATOR))) \ 2
                                    If Not lPort = 0 Then
                                        .cPorts.Add(lPort)  'careful! firmware uses "2*port + 1", but I use actual port in GUI!
                                    End If
                                End If
                            Case SOURCE_TYPE_STS_DELEGATES
                                If STSLicensed Then
                                    lStSDelegateProgSrcNr = lStSDelegateProgSrcNr + 1
                                    .sConfigName = "ProgramSource_STS_DELEGATE_" & lStSDelegateProgSrcNr
                                    ' Delegate ports are read from token 5 onward until one gives
                                    ' 0 after the division: 11,15 yields ports 5 and 7. A stored 1
                                    ' also gives 0 and ends the list, so port 0 cannot be carried.
                                    lIndex = 5
                                    Do
                                        lPort = CInt(Val(GetStringToken(lIndex, sStringCount, CONF_SEPARATOR))) \ 2
                                        If lPort = 0 Then
                                            Exit Do
                                        End If
                                        .cPorts.Add(lPort) 'careful! firmware uses "2*port + 1", but I use actual port in GUI!
                                        lIndex = lIndex + 1
                                    Loop
                                End If
                        End Select
                        ' A later line with an existing config name, such as a second CD_AUDIO, is
                        ' dropped and only the first is kept.
                        If Not UI.KeyExistsInCollection(.sConfigName, UI.cProgramSources, lKey) Then
                            APPLOG.WriteLine("Program source found and added   " & .sConfigName)
                            If .cPorts.Count Then
                                For lSubCount = 1 To .cPorts.Count
                                    APPLOG.WriteLine("  Ports:  " & .cPorts.Item(lSubCount).ToString)
                                Next
                            End If

                            UI.cProgramSources.Add(cPrgS, .sConfigName)
                        End If

                    End With
                End If
            Next


        Else
            APPLOG.WriteLine("SetProgramSources> File not found: " & sFileName)
            SetProgramSources = False
        End If
        ' An empty list, from a missing file or from no usable lines, is flagged as changed.
        If UI.cProgramSources.Count = 0 Then
            UI.bProgramSourcesChanged = True
        Else

            ' The copies are the same clsProgramSource objects added to a second collection, not
            ' clones.
            If bMakeCopy Then
                For Each cPrgS In UI.cProgramSources
                    UI.cNewProgramSources.Add(cPrgS, cPrgS.sConfigName)
                Next
            End If
        End If

        cProfile = Nothing
        fsoFileSystem = Nothing
        cPrgS = Nothing

        ' The logged count is that of UI.cNewProgramSources, not UI.cProgramSources.
        APPLOG.WriteLine("Program sources count: " & UI.cNewProgramSources.Count.ToString)

    End Function
    ''' <summary>
    ''' Reads one named section holding Name and LineID keys into a new clsProgramSource keyed by
    ''' the section name in UI.cProgramSources. Returns True only when the Name key is present; an
    ''' absent LineID gives 0. A section name already used as a key makes the Collection's Add raise
    ''' its duplicate-key error to the caller.
    ''' </summary>
    Private Function GetProgramSource(ByRef sFileName As String, ByRef sSectionName As String) As Boolean

        Dim cProfile As New clsPrivateProfile
        Dim fsoFileSystem As New Scripting.FileSystemObject
        Dim sString As String
        Dim lLineID As Integer
        Dim cPrgS As clsProgramSource

        If fsoFileSystem.FileExists(sFileName) Then
            cProfile.FileName = sFileName
            sString = cProfile.GetStringValue(sSectionName, CONF_KEY_NAME)
            lLineID = Val(cProfile.GetStringValue(sSectionName, CONF_KEY_LINEID))

            'if key exists in Section -PROGRAM_SOURCES
            If sString <> ERRSTRING_VALUENOTFOUND Then

                cPrgS = New clsProgramSource
                With cPrgS
                    .sName = sString
                    .sAliasName = sString
                    .sConfigName = sSectionName
                    .LineID = lLineID
                End With
                UI.cProgramSources.Add(cPrgS, sSectionName)
                GetProgramSource = True
            End If
        Else
            GetProgramSource = False
        End If

        cProfile = Nothing
        fsoFileSystem = Nothing
        cPrgS = Nothing
    End Function

    ''' <summary>
    ''' Loads VIDEO_SOURCES into an array indexed by source number, then rebuilds UI.cVideoSources
    ''' with entry 197 first and 193 to 196 after it, each keyed by its number as text. Lines are
    ''' read as number and name; the number is written in &amp;H form by SaveVideoSources, so Val
    ''' turns &amp;HC3 into 195. Also reads the video COM port, where a missing value or 0 becomes
    ''' 99.
    ''' </summary>
    Public Function SetVideoSources(ByRef sFileName As String) As Boolean
        Dim cProfile As New clsPrivateProfile
        Dim fsoFileSystem As New Scripting.FileSystemObject
        Dim lLinesCount As Integer
        Dim lKey As Integer
        Dim sSectionName As String
        Dim sVideoSource As String
        Dim sStringCount As String
        Dim lTotal As Integer
        Dim cVSource As clsVideoSource
        ' Indexes run from 0 to 197, and each line's No is used as the index, so it must lie in
        ' that range.
        Dim cVideoSources(197) As clsVideoSource
        Dim cDefaultVideoSource As New clsVideoSource

        If fsoFileSystem.FileExists(sFileName) Then
            SetVideoSources = True
            cProfile.FileName = sFileName
            lLinesCount = Val(cProfile.GetStringValue(CONF_SECTION_VIDEO_SOURCES, CONF_KEY_ITEMS))

            'Video source number 197 (&H01C5) is the system default source:
            cVideoSources(197) = cDefaultVideoSource

            For lKey = 1 To lLinesCount
                sStringCount = cProfile.GetStringValue(CONF_SECTION_VIDEO_SOURCES, CONF_KEY_POS & lKey)

                If sStringCount <> ERRSTRING_VALUENOTFOUND Then
                    cVSource = New clsVideoSource
                    With cVSource
                        .No = Val(GetStringToken(1, sStringCount, CONF_SEPARATOR))
                        .Name = GetStringToken(2, sStringCount, CONF_SEPARATOR)
                        ' A later line with the same No replaces an earlier one, including the
                        ' default object at 197.
                        cVideoSources(.No) = cVSource
                    End With
                End If
            Next

            ' Only indexes 197 and 193 to 196 are copied into UI.cVideoSources; entries with any
            ' other number stay in the local array.
            UI.ClearCollection(UI.cVideoSources)

            'Add default Video Source # &H01C5:
            cVSource = cVideoSources(197)
            UI.cVideoSources.Add(cVSource, CStr(cVSource.No))


            For lKey = 193 To 196
                If Not cVideoSources(lKey) Is Nothing Then
                    cVSource = cVideoSources(lKey)
                    ' An entry already under the same key is removed first so that Add does not
                    ' raise a duplicate-key error.
                    If UI.KeyExistsInCollection(CStr(cVSource.No), UI.cVideoSources, 0) Then UI.cVideoSources.Remove(CStr(cVSource.No))
                    UI.cVideoSources.Add(cVSource, CStr(cVSource.No))
                End If
            Next


            sStringCount = cProfile.GetStringValue(CONF_SECTION_VIDEO_SOURCES, CONF_KEY_PORT)
            If sStringCount = ERRSTRING_VALUENOTFOUND Then
                ' 99 is the value SaveVideoSources treats as writing no Port key, so missing and
                ' zero ports round-trip to the same state.
                UI.lVideoComPortNr = 99
            Else
                UI.lVideoComPortNr = Val(sStringCount)
                If UI.lVideoComPortNr = 0 Then UI.lVideoComPortNr = 99
            End If
        Else
            'Add default value
            UI.ClearCollection(UI.cVideoSources)
            ' Without a file a single default source is added with no key, and the function
            ' returns False.
            UI.cVideoSources.Add(New clsVideoSource)
            UI.lVideoComPortNr = 99
            SetVideoSources = False
        End If

        cDefaultVideoSource = Nothing
        cProfile = Nothing
        cVSource = Nothing
        fsoFileSystem = Nothing
    End Function

    ''' <summary>
    ''' Replaces the VIDEO_SOURCES section with Items and Pos1 to PosN lines of hex number and name
    ''' in UI.cVideoSources order, so the 197 default placed first by SetVideoSources is written as
    ''' Pos1 starting with &amp;HC5. The Port key is written only when UI.lVideoComPortNr is not 99;
    ''' because the section was just deleted, 99 leaves no key, which SetVideoSources reads back as
    ''' 99. The file is not created here, and the result is True.
    ''' </summary>
    Public Function SaveVideoSources(ByVal sFileNamePath As String) As Boolean
        Dim cProfile As New clsPrivateProfile
        Dim fsoFileSystem As New Scripting.FileSystemObject
        Dim lCount As Integer
        Dim lMaxCount As Integer
        Dim sString As String
        Dim cVSource As clsVideoSource

        With cProfile
            .FileName = sFileNamePath

            'first delete entire section
            .WriteStringValue(CONF_SECTION_VIDEO_SOURCES, vbNullString, vbNullString)

            'now write section
            lMaxCount = UI.cVideoSources.Count
            .WriteStringValue(CONF_SECTION_VIDEO_SOURCES, CONF_KEY_ITEMS, UI.cVideoSources.Count)
            For lCount = 1 To lMaxCount
                ' Entries are taken by position 1 to Count, not by key.
                cVSource = UI.cVideoSources.Item(lCount)
                .WriteStringValue(CONF_SECTION_VIDEO_SOURCES, CONF_KEY_POS & lCount, "&H" & Hex(cVSource.No) & CONF_SEPARATOR & _
                                         cVSource.Name)
            Next
            If UI.lVideoComPortNr <> 99 Then
                .WriteStringValue(CONF_SECTION_VIDEO_SOURCES, CONF_KEY_PORT, UI.lVideoComPortNr)
            End If
        End With

        cProfile = Nothing
        cVSource = Nothing
        fsoFileSystem = Nothing

        SaveVideoSources = True

    End Function


    ''' <summary>
    ''' Replaces the group members with the students listed in LAYOUT, one per PosN key up to Items,
    ''' and returns True once at least one is added. Key N gives lStudentID and sRefKey N - 1 and
    ''' lPosition N, so Pos3 becomes student 2 named Position 3; a missing key leaves a gap in the
    ''' IDs. Tokens are read in SaveLayout's order, positions stay in the saved scale, and no PortID
    ''' is read.
    ''' </summary>
    Public Function PopulateStudents(ByRef sFileName As String) As Boolean
        Dim cProfile As New clsPrivateProfile
        Dim fsoFileSystem As New Scripting.FileSystemObject
        Dim lLinesCount As Integer
        Dim lStudentKey As Integer
        Dim sStudent As String
        Dim cStudent As clsStudent

        APPLOG.WriteLine("Reading student information from file: " & sFileName)

        GROUP.ClearGroupMembers()
        If fsoFileSystem.FileExists(sFileName) Then
            cProfile.FileName = sFileName
            lLinesCount = Val(cProfile.GetStringValue(CONF_SECTION_LAYOUT, CONF_KEY_ITEMS))
            For lStudentKey = 1 To lLinesCount
                sStudent = cProfile.GetStringValue(CONF_SECTION_LAYOUT, CONF_KEY_POS & lStudentKey)
                APPLOG.WriteLine(CONF_KEY_POS & lStudentKey & ": " & IIf(sStudent = Nothing, "Not found", sStudent))
                If sStudent <> ERRSTRING_VALUENOTFOUND Then
                    cStudent = New clsStudent
                    With cStudent

                        .lStudentID = lStudentKey - 1
                        .Present = True
                        .bConnected = False
                        .sRefKey = lStudentKey - 1
                        .lStudentState = 0

                        .lPosLeft = Val(GetStringToken(1, sStudent, CONF_SEPARATOR))
                        .lPosTop = Val(GetStringToken(2, sStudent, CONF_SEPARATOR))
                        .LineID = Val(GetStringToken(3, sStudent, CONF_SEPARATOR))
                        ' Self access is any nonzero fifth token; SaveLayout writes 1 or 0.
                        .bSelfAccess = (Val(GetStringToken(5, sStudent, CONF_SEPARATOR)) <> 0)
                        .DeviceID = Val(GetStringToken(6, sStudent, CONF_SEPARATOR))
                        .lVideoConnectionID = Val(GetStringToken(4, sStudent, CONF_SEPARATOR))
                        ' Connection IDs outside 0 to 48, and a token that does not parse and so
                        ' reads as 0, all end up as 0.
                        If .lVideoConnectionID < 0 Or .lVideoConnectionID > 48 Then
                            .lVideoConnectionID = 0
                        End If

                        ' LineIDToSave starts equal to the loaded LineID.
                        .LineIDToSave = .LineID
                        .lSessionColor = STUD_COLOR_NOT_SAVED   'help     'green
                        .lSessionColorOrg = STUD_COLOR_NOT_SAVED     'default color
                        .lPosition = lStudentKey

                        .sStudentName = "Position " & .lPosition
                        ' Keyed by sRefKey, the text of lStudentID, which the CStr lookups in
                        ' GetStudsInPosOrder rely on.
                        GROUP.cGroupMembers.Add(cStudent, .sRefKey)

                    End With

                    PopulateStudents = True

                End If
            Next

        Else
            PopulateStudents = False
        End If

        cProfile = Nothing
        cStudent = Nothing
        fsoFileSystem = Nothing

    End Function

    ''' <summary>
    ''' Returns the index in cPreviousClassroom whose pos_deviceid and pos_portid both match, or -1.
    ''' It scans indexes 0 to UBound - 1 and returns -1 without scanning when UBound is 0 or less.
    ''' Because i is advanced after the match sets bFound, the result is i - 1: a match at index 2
    ''' ends the loop with i = 3 and returns 2.
    ''' </summary>
    Private Function getPreviousClassroomPos(ByRef portid As Integer, ByRef DeviceID As Integer) As Short
        Dim i As Short
        Dim bFound As Boolean = False


        If UBound(cPreviousClassroom) <= 0 Then
            Return -1
        End If

        i = 0
        Do While i <= UBound(cPreviousClassroom) - 1 And Not bFound
            If cPreviousClassroom(i).pos_deviceid = DeviceID And cPreviousClassroom(i).pos_portid = portid Then
                bFound = True
            End If
            i = i + 1
        Loop


        If Not bFound = True Then
            Return -1
        Else
            Return i - 1
        End If


    End Function
    ''' <summary>
    ''' Creates a connected student for a detected port and device, gives it the lowest free student
    ''' ID and a default grid slot, and adds it to GROUP.cGroupMembers. In AALAB operating mode it
    ''' also calls smCreateStudent and passes a nonzero result to smErrorHandler. The group is
    ''' re-sorted with sortStudents afterwards. Any exception is logged and gives False.
    ''' </summary>
    Public Function PopulateStudent(ByVal lPortID As Integer, ByRef lStudentCount As Integer, ByVal lDeviceID As Integer) As Boolean

        Dim cStudent As New clsStudent
        Dim lStudentID As Integer
        Dim sStudent As String
        Dim xyNewPos As XYPos
        Dim DefaultSize As Integer
        Dim lCMD As Integer
        Dim pos As Short
        Dim i As Integer

        Try
            lStudentID = GetFreeStudID()

            APPLOG.WriteLine("Populating student  port: " & lPortID & "  deviceid: " & lDeviceID & "  studentID: " & lStudentID.ToString)

            With cStudent

                .DeviceID = lDeviceID
                .Present = True
                .bConnected = True
                .lStudentID = lStudentID
                .sRefKey = lStudentID
                .lStudentState = 0

                ' GetXYPos runs before the student is added, so the slot comes from the count
                ' without this student: with 5 members the new one takes slot 5, the sixth place
                ' on the bottom row.
                xyNewPos = GetXYPos()
                .lPosLeft = xyNewPos.lLeft
                .lPosTop = xyNewPos.lTop

                .PortID = lPortID
                .PortIDToSave = .PortID
                .DeviceIDToSave = .DeviceID
                .lSessionColor = STUD_COLOR_NOT_SAVED   'help  'green
                .lSessionColorOrg = .lSessionColor    'default color
                ' lPosition is one above the ID, matching PopulateStudents, where Pos1 becomes
                ' student 0.
                .lPosition = lStudentID + 1

                .sStudentName = "Position " & .lPosition

                ' Removing a member under the same key first keeps the Collection's Add from
                ' raising a duplicate-key error.
                If UI.KeyExistsInCollection(.sRefKey, GROUP.cGroupMembers, 0) Then
                    APPLOG.WriteLine("Student is already in students collection:  studID: " & .sRefKey & "  -> Removing it")
                    GROUP.cGroupMembers.Remove(.sRefKey)
                End If

                GROUP.cGroupMembers.Add(cStudent, .sRefKey)
                APPLOG.WriteLine("Student added to students collection  studID: " & .sRefKey)


                If UI.lOperMode = OPERMODE_AALAB Then

                    APPLOG.WriteLine("-> smCreateStudent(" & .lStudentID & "," & .DeviceID & "," & .LineID & ")")
                    lCMD = smCreateStudent(.lStudentID, .DeviceID, .LineID, 1)
                    ' A nonzero return code is handed to smErrorHandler together with the call
                    ' text; the student stays in the group either way.
                    If Not lCMD = 0 Then
                        smErrorHandler(lCMD, "smCreateStudent(" & .lStudentID & "," & .DeviceID & "," & .LineID & ",1)")
                    End If
                End If
            End With
            ' sortStudents runs only when nothing before it has thrown.
            sortStudents()

            PopulateStudent = True
        Catch ex As Exception
            APPLOG.WriteLine("Exception in PopulateStudent: " & ex.Message)
            PopulateStudent = False
        End Try
    End Function

    ''' <summary>
    ''' Returns the lowest student ID from 0 to 1000 that no group member holds: with IDs 0, 1 and 3
    ''' in use it returns 2. If all 1001 are taken the loop runs out and 1001 is returned.
    ''' </summary>
    Private Function GetFreeStudID() As Integer
        Dim cStudent As clsStudent
        Dim lCount As Integer
        Dim bInUse As Boolean

        ' An empty group must return here: with no members the inner loop never sets bInUse, so
        ' the search would not stop early and 1001 would come back.
        If GROUP.cGroupMembers.Count = 0 Then
            GetFreeStudID = 0
            Exit Function
        End If

        For lCount = 0 To 1000
            For Each cStudent In GROUP.cGroupMembers
                ' bInUse is set True before each comparison and turned False on a match, so after
                ' the inner loop it is True only when no member holds lCount.
                bInUse = True
                If cStudent.lStudentID = lCount Then bInUse = False : Exit For
            Next
            If bInUse Then
                Exit For
            End If
        Next lCount
        GetFreeStudID = lCount
    End Function


    ''' <summary>
    ''' Computes a default grid slot from a count, sc when given, else the group size. Rows fill
    ''' from the bottom up, top values falling row by row: 14 columns for SCREEN_SIZE_1600_1200 with
    ''' BIG_ICONS, 18 for it without, and 10 for SCREEN_SIZE_1024_768 and SCREEN_SIZE_SIZABLE. A
    ''' count past the last row goes to top 0, column 9, and any other screen size returns the
    ''' structure's zero values.
    ''' </summary>
    Public Function GetXYPos(Optional ByRef sc As Short = -1) As XYPos

        Dim lYCount As Integer
        Dim lXCount As Integer
        Dim lXTrigg As Integer
        Dim VCount As Short


        If sc = -1 Then
            VCount = GROUP.cGroupMembers.Count
        Else
            VCount = sc
        End If

        lXCount = 180      'start x-number
        ' Column c sits at left c * lXTrigg + 180, the step being the picture width plus twice the
        ' 180 margin.
        lXTrigg = DEFAULT_STUDENTPIC_WIDTH + (2 * lXCount) 'interval of x-number

        If UI.iScreenSize = SCREEN_SIZE_1600_1200 Then
            If BIG_ICONS Then
                ' With big icons, VCount 16 gives 17, the 15 to 28 case: top 11000 and left (16 -
                ' 14) * lXTrigg + 180, column 2 of the second row from the bottom.
                Select Case VCount + 1
                    Case 0 To 14
                        GetXYPos.lTop = 12700
                        GetXYPos.lLeft = (VCount * lXTrigg) + lXCount

                    Case 15 To 28
                        GetXYPos.lTop = 11000
                        GetXYPos.lLeft = ((VCount - 14) * lXTrigg) + lXCount

                    Case 29 To 42
                        GetXYPos.lTop = 9300
                        GetXYPos.lLeft = ((VCount - 28) * lXTrigg) + lXCount

                    Case 43 To 56
                        GetXYPos.lTop = 7600
                        GetXYPos.lLeft = ((VCount - 42) * lXTrigg) + lXCount

                    Case 57 To 70
                        GetXYPos.lTop = 5900
                        GetXYPos.lLeft = ((VCount - 56) * lXTrigg) + lXCount

                    Case 71 To 84
                        GetXYPos.lTop = 4200
                        GetXYPos.lLeft = ((VCount - 70) * lXTrigg) + lXCount

                    Case 85 To 98
                        GetXYPos.lTop = 2500
                        GetXYPos.lLeft = ((VCount - 84) * lXTrigg) + lXCount

                    Case 99 To 112
                        GetXYPos.lTop = 800
                        GetXYPos.lLeft = ((VCount - 98) * lXTrigg) + lXCount

                    ' From a count of 112 on, every new student stacks at the same spot, top 0 and
                    ' column 9.
                    Case Else
                        GetXYPos.lTop = 0
                        GetXYPos.lLeft = (9 * lXTrigg) + lXCount
                End Select

            Else
                ' Small icons on the large screen use 18 columns and rows 1100 apart, from 13300
                ' down to 100.
                Select Case VCount + 1
                    Case 0 To 18
                        GetXYPos.lTop = 13300
                        GetXYPos.lLeft = (VCount * lXTrigg) + lXCount

                    Case 19 To 36
                        GetXYPos.lTop = 12200
                        GetXYPos.lLeft = ((VCount - 18) * lXTrigg) + lXCount

                    Case 37 To 54
                        GetXYPos.lTop = 11100
                        GetXYPos.lLeft = ((VCount - 36) * lXTrigg) + lXCount

                    Case 55 To 72
                        GetXYPos.lTop = 10000
                        GetXYPos.lLeft = ((VCount - 54) * lXTrigg) + lXCount

                    Case 73 To 90
                        GetXYPos.lTop = 8900
                        GetXYPos.lLeft = ((VCount - 72) * lXTrigg) + lXCount

                    Case 91 To 108
                        GetXYPos.lTop = 7800
                        GetXYPos.lLeft = ((VCount - 90) * lXTrigg) + lXCount

                    Case 109 To 126
                        GetXYPos.lTop = 6700
                        GetXYPos.lLeft = ((VCount - 108) * lXTrigg) + lXCount

                    Case 127 To 144
                        GetXYPos.lTop = 5600
                        GetXYPos.lLeft = ((VCount - 126) * lXTrigg) + lXCount

                    Case 145 To 162
                        GetXYPos.lTop = 4500
                        GetXYPos.lLeft = ((VCount - 144) * lXTrigg) + lXCount

                    Case 163 To 180
                        GetXYPos.lTop = 3400
                        GetXYPos.lLeft = ((VCount - 162) * lXTrigg) + lXCount

                    Case 181 To 198
                        GetXYPos.lTop = 2300
                        GetXYPos.lLeft = ((VCount - 180) * lXTrigg) + lXCount

                    Case 199 To 216
                        GetXYPos.lTop = 1200
                        GetXYPos.lLeft = ((VCount - 198) * lXTrigg) + lXCount

                    Case 217 To 234
                        GetXYPos.lTop = 100
                        GetXYPos.lLeft = ((VCount - 216) * lXTrigg) + lXCount


                    Case Else
                        GetXYPos.lTop = 0
                        GetXYPos.lLeft = (9 * lXTrigg) + lXCount
                End Select

            End If
        End If

        ' Ten columns and rows 1100 apart, from 6600 down to 0: VCount 23 gives 24, the 21 to 30
        ' case, so top 4400 and left 3 * lXTrigg + 180.
        If UI.iScreenSize = SCREEN_SIZE_1024_768 Or UI.iScreenSize = SCREEN_SIZE_SIZABLE Then
            Select Case VCount + 1


                Case 0 To 10
                    GetXYPos.lTop = 6600
                    GetXYPos.lLeft = (VCount * lXTrigg) + lXCount

                Case 11 To 20
                    GetXYPos.lTop = 5500
                    GetXYPos.lLeft = ((VCount - 10) * lXTrigg) + lXCount

                Case 21 To 30
                    GetXYPos.lTop = 4400
                    GetXYPos.lLeft = ((VCount - 20) * lXTrigg) + lXCount

                Case 31 To 40
                    GetXYPos.lTop = 3300
                    GetXYPos.lLeft = ((VCount - 30) * lXTrigg) + lXCount

                Case 41 To 50
                    GetXYPos.lTop = 2200
                    GetXYPos.lLeft = ((VCount - 40) * lXTrigg) + lXCount

                Case 51 To 60
                    GetXYPos.lTop = 1100
                    GetXYPos.lLeft = ((VCount - 50) * lXTrigg) + lXCount

                Case 61 To 70
                    GetXYPos.lTop = 0
                    GetXYPos.lLeft = ((VCount - 60) * lXTrigg) + lXCount

                Case Else
                    GetXYPos.lTop = 0
                    GetXYPos.lLeft = (9 * lXTrigg) + lXCount
            End Select

        End If

    End Function

    ''' <summary>
    ''' Reads the Icon key of the Screen section by passing the path straight to
    ''' GetStringValueFromFile rather than through FileName, stores it in UI.iIconSize and returns
    ''' True in every case.
    ''' </summary>
    Public Function GetIconSize(ByVal sFileName As String) As Boolean

        Dim cProfilefile As New clsPrivateProfile
        Dim fsofile As New Scripting.FileSystemObject
        Dim cProfile As New clsPrivateProfile
        Dim sStr As String

        ' A missing or empty value gives 0, as 003 reads it.
        sStr = cProfile.GetStringValueFromFile(CONF_SECTION_SCREEN, CONF_KEY_ICONSIZE, sFileName)
        UI.iIconSize = Val(sStr)

        Return True

    End Function

    ''' <summary>
    ''' Sets UI.iScreenSize from the Size key, falling back to SCREEN_SIZE_1024_768 when the key is
    ''' missing or empty. Text that is present but not numeric makes CShort throw to the caller.
    ''' </summary>
    Public Function GetScreenSize(ByVal sFileName As String) As Boolean

        Dim cProfilefile As New clsPrivateProfile
        Dim fsofile As New Scripting.FileSystemObject
        Dim cProfile As New clsPrivateProfile
        Dim sStr As String

        sStr = cProfile.GetStringValueFromFile(CONF_SECTION_SCREEN, CONF_KEY_SCREENSIZE, sFileName)
        If Not sStr.Equals("") And Not sStr.Equals(ERRSTRING_VALUENOTFOUND) Then
            UI.iScreenSize = CShort(sStr)
        Else
            UI.iScreenSize = SCREEN_SIZE_1024_768
        End If


    End Function

    ''' <summary>
    ''' Creates the file if needed, then writes UI.iIconSize as text under Screen/Icon and returns
    ''' True.
    ''' </summary>
    Public Function SaveIconSize(ByVal sFileName As String) As Boolean

        Dim cProfile As New clsPrivateProfile
        Dim fsoFileSystem As New Scripting.FileSystemObject

        If Not fsoFileSystem.FileExists(sFileName) Then
            CreateUnicodeTextFile(sFileName)
            'allow everyone to read the file
            SetFileFullAccess(sFileName)
        End If

        With cProfile
            .FileName = sFileName
            .WriteStringValue(CONF_SECTION_SCREEN, CONF_KEY_ICONSIZE, CStr(UI.iIconSize))

        End With

        SaveIconSize = True

        cProfile = Nothing
        fsoFileSystem = Nothing

    End Function
    ''' <summary>
    ''' Writes the Size key only when UI.iScreenSize is one of the three known constants; any other
    ''' value leaves whatever Size the file had.
    ''' </summary>
    Public Function SaveScreenSize(ByVal sFileName As String) As Boolean

        Dim cProfile As New clsPrivateProfile
        Dim fsoFileSystem As New Scripting.FileSystemObject

        If Not fsoFileSystem.FileExists(sFileName) Then
            CreateUnicodeTextFile(sFileName)
            'allow everyone to read the file
            SetFileFullAccess(sFileName)
        End If

        With cProfile
            .FileName = sFileName
            If UI.iScreenSize = SCREEN_SIZE_1024_768 Then
                .WriteStringValue(CONF_SECTION_SCREEN, CONF_KEY_SCREENSIZE, CStr(SCREEN_SIZE_1024_768))

            End If
            If UI.iScreenSize = SCREEN_SIZE_1600_1200 Then
                .WriteStringValue(CONF_SECTION_SCREEN, CONF_KEY_SCREENSIZE, CStr(SCREEN_SIZE_1600_1200))

            End If
            If UI.iScreenSize = SCREEN_SIZE_SIZABLE Then
                .WriteStringValue(CONF_SECTION_SCREEN, CONF_KEY_SCREENSIZE, CStr(SCREEN_SIZE_SIZABLE))

            End If
        End With

        SaveScreenSize = True

        cProfile = Nothing
        fsoFileSystem = Nothing

    End Function
    ''' <summary>
    ''' Writes UI.lOperModeInConfigFile to MODE/Mode only when it is DEMO, MSU, MULTI_MSU or AALAB;
    ''' any other value leaves the stored mode unchanged.
    ''' </summary>
    Public Function SaveOperatingMode(ByVal sFileName As String) As Boolean
        Dim cProfile As New clsPrivateProfile
        Dim fsoFileSystem As New Scripting.FileSystemObject

        If Not fsoFileSystem.FileExists(sFileName) Then
            CreateUnicodeTextFile(sFileName)
            'allow everyone to read the file
            SetFileFullAccess(sFileName)
        End If

        With cProfile
            .FileName = sFileName
            If UI.lOperModeInConfigFile = OPERMODE_DEMO Then
                .WriteStringValue(CONF_SECTION_MODE, CONF_KEY_MODE, OPERMODE_DEMO)
            End If
            If UI.lOperModeInConfigFile = OPERMODE_MSU Then
                .WriteStringValue(CONF_SECTION_MODE, CONF_KEY_MODE, OPERMODE_MSU)
            End If
            If UI.lOperModeInConfigFile = OPERMODE_MULTI_MSU Then
                .WriteStringValue(CONF_SECTION_MODE, CONF_KEY_MODE, OPERMODE_MULTI_MSU)
            End If
            If UI.lOperModeInConfigFile = OPERMODE_AALAB Then
                .WriteStringValue(CONF_SECTION_MODE, CONF_KEY_MODE, OPERMODE_AALAB)
            End If
        End With

        SaveOperatingMode = True

        cProfile = Nothing
        fsoFileSystem = Nothing

    End Function

    ''' <summary>
    ''' Sets UI.lOperModeInConfigFile from MODE/Mode and UI.bOperModeSet from whether the key
    ''' exists. Unknown values become DEMO. Returns True whenever the key was found, even if its
    ''' value was replaced; a missing file or key gives DEMO, bOperModeSet False and a False result.
    ''' </summary>
    Public Function SetOperatingMode(ByVal sFileName As String) As Boolean

        Dim cProfile As New clsPrivateProfile
        Dim fsoFileSystem As New Scripting.FileSystemObject
        Dim lStokenKey As Integer
        Dim sString As String

        If fsoFileSystem.FileExists(sFileName) Then
            cProfile.FileName = sFileName
            sString = cProfile.GetStringValue(CONF_SECTION_MODE, CONF_KEY_MODE)

            If sString <> ERRSTRING_VALUENOTFOUND Then
                'Set value if found else default to zero
                UI.bOperModeSet = True

                Select Case Val(sString)

                    Case OPERMODE_DEMO
                        UI.lOperModeInConfigFile = OPERMODE_DEMO

                    Case OPERMODE_AALAB
                        UI.lOperModeInConfigFile = OPERMODE_AALAB
                    Case OPERMODE_MSU
                        ' A saved MSU mode becomes DEMO when MaxMSUCount is 0, in line with
                        ' SetMSUPath, which treats every section past MaxMSUCount as absent.
                        If MaxMSUCount = 0 Then
                            UI.lOperModeInConfigFile = OPERMODE_DEMO
                        Else
                            UI.lOperModeInConfigFile = OPERMODE_MSU
                        End If
                    Case OPERMODE_MULTI_MSU

                        If MaxMSUCount = 0 Then
                            UI.lOperModeInConfigFile = OPERMODE_DEMO
                        Else
                            UI.lOperModeInConfigFile = OPERMODE_MULTI_MSU
                        End If
                    Case Else
                        UI.lOperModeInConfigFile = OPERMODE_DEMO
                End Select

                SetOperatingMode = True
            Else
                UI.bOperModeSet = False
                UI.lOperModeInConfigFile = OPERMODE_DEMO
                SetOperatingMode = False
            End If
        Else
            UI.bOperModeSet = False
            UI.lOperModeInConfigFile = OPERMODE_DEMO
            SetOperatingMode = False
        End If
        cProfile = Nothing
        fsoFileSystem = Nothing

    End Function
    ''' <summary>
    ''' Writes the MSU to MSU4 sections and MaximumRecordTime, and for the restart (bSpecialSave) the
    ''' classroom name. Runs only when the first MSU exists, has an IP address or bSpecialSave is
    ''' set; otherwise the file is not touched.
    ''' </summary>
    Public Sub SaveMSUPath(ByVal sFileName As String, Optional ByVal bSpecialSave As Boolean = False)

        Dim cProfile As New clsPrivateProfile
        Dim fsoFileSystem As New Scripting.FileSystemObject
        Dim i As Integer
        Dim s As String

        If MSU.Exists Or MSU.IpAddress <> "" Or bSpecialSave Then
            If Not System.IO.File.Exists(sFileName) Then
                CreateUnicodeTextFile(sFileName)
                'allow everyone to read the file
                SetFileFullAccess(sFileName)
            End If

            With cProfile
                .FileName = sFileName

                'fill IP_Address fields before writig config file
                If bSpecialSave = True Then
                    'To avoid that Audio files to be deleted after saving Config file
                    'IP_Address updated with new IP_Address and IP_address validation done (for MSU1) before Save here (EGC-294)
                    MSUNew.Drive = ("\\Msu\u02\audio").Replace("Msu", MSUNew.IpAddress)
                    ' MSU takes the Drive and IpAddress just built in MSUNew, so the sections
                    ' below are written with the new address; the Drive is the fixed share path
                    ' with its Msu host part replaced by the IP text.
                    MSU.Drive = MSUNew.Drive
                    MSU.IpAddress = MSUNew.IpAddress
                    ' The restart saves no Application section otherwise (Save's SaveAppInfo does).
                    .WriteStringValue(CONF_SECTION_APP, CONF_KEY_CLASSROOMNAME, CLASSROOMNAME)
                End If

                ' Port and SPath come from MSU's current values; only Drive and IpAddress were
                ' refreshed above.
                .WriteStringValue(CONF_SECTION_MSU, CONF_KEY_PATH, MSU.Drive)
                .WriteStringValue(CONF_SECTION_MSU, CONF_KEY_TCPIP, MSU.IpAddress)
                .WriteStringValue(CONF_SECTION_MSU, CONF_KEY_PORT, MSU.IpPort)
                .WriteStringValue(CONF_SECTION_MSU, CONF_KEY_SPATH, MSU.SMediaPath)
                ' SetMSUPath reads this one MODE key back for each unit that exists.
                .WriteStringValue(CONF_SECTION_MODE, CONF_KEY_MAX_RECORD_TIME, MSU.MaxRecordTime)

                'Delete Temp folder Files
                Try
                    ' Force True also deletes read-only files. An empty temp folder or an unreachable
                    ' unit is passed over; any other failure goes to the caller and stops the
                    ' remaining writes.
                    If MSU.Drive <> "" Then fsoFileSystem.DeleteFile(MSU.Drive & "\temp\*.*", True)
                Catch ex As IO.FileNotFoundException
                Catch ex As IO.DirectoryNotFoundException

                End Try

                'modify IP_Address fields for MSU2 only when mode is 8 (EGC-233)
                If Not UI Is Nothing AndAlso UI.lOperModeInConfigFile = OPERMODE_MULTI_MSU AndAlso MSU2.Exists AndAlso MSUNew2.IpAddress.Length > 0 Then
                    ' In MULTI_MSU mode with MSU2 present and a new IP set, MSU2 is rebuilt from
                    ' MSUNew2, its SPath set to the same share path as its Drive. In every other
                    ' case the in-memory MSU2 is blanked, so after this call it holds empty
                    ' strings.
                    MSU2.IpAddress = (MSUNew2.IpAddress)
                    MSU2.Drive = ("\\Msu\u02\audio").Replace("Msu", MSUNew2.IpAddress)
                    MSU2.SMediaPath = (MSU2.Drive)
                    MSU2.IpPort = (MSUNew2.IpPort)
                Else
                    MSU2.Drive = ""
                    MSU2.SMediaPath = ""

                    MSU2.IpPort = ""
                    MSU2.IpAddress = ""

                End If

                ' Blank values are still written, so SetMSUPath later finds Path present but an
                ' empty Tcpip and marks that unit as not existing.
                .WriteStringValue(CONF_SECTION_MSU2, CONF_KEY_PATH, MSU2.Drive)
                .WriteStringValue(CONF_SECTION_MSU2, CONF_KEY_TCPIP, MSU2.IpAddress)
                .WriteStringValue(CONF_SECTION_MSU2, CONF_KEY_PORT, MSU2.IpPort)
                .WriteStringValue(CONF_SECTION_MSU2, CONF_KEY_SPATH, MSU2.SMediaPath)

                'Delete Temp folder files
                Try
                    ' Deletion runs after the section is written and uses the drive just stored; a
                    ' blank drive skips it.
                    If MSU2.Drive <> "" Then fsoFileSystem.DeleteFile(MSU2.Drive & "\temp\*.*", True)
                Catch ex As IO.FileNotFoundException
                Catch ex As IO.DirectoryNotFoundException

                End Try

                'Updating MSU3 only when mode is 8 (EGC-233)
                If Not UI Is Nothing AndAlso UI.lOperModeInConfigFile = OPERMODE_MULTI_MSU AndAlso MSU3.Exists AndAlso MSUNew3.IpAddress.Length > 0 Then
                    ' MSU3 follows the same rule as MSU2: rebuilt from MSUNew3 in MULTI_MSU mode
                    ' with a new IP, blanked in memory and in the file otherwise.
                    MSU3.IpAddress = (MSUNew3.IpAddress)
                    MSU3.Drive = ("\\Msu\u02\audio").Replace("Msu", MSUNew3.IpAddress)
                    MSU3.SMediaPath = (MSU3.Drive)
                    MSU3.IpPort = (MSUNew3.IpPort)
                Else
                    MSU3.Drive = ""
                    MSU3.SMediaPath = ""

                    MSU3.IpPort = ""
                    MSU3.IpAddress = ""

                End If

                .WriteStringValue(CONF_SECTION_MSU3, CONF_KEY_PATH, MSU3.Drive)
                .WriteStringValue(CONF_SECTION_MSU3, CONF_KEY_TCPIP, MSU3.IpAddress)
                .WriteStringValue(CONF_SECTION_MSU3, CONF_KEY_PORT, MSU3.IpPort)
                .WriteStringValue(CONF_SECTION_MSU3, CONF_KEY_SPATH, MSU3.SMediaPath)

                'Delete Temp folder files
                Try
                    If MSU3.Drive <> "" Then fsoFileSystem.DeleteFile(MSU3.Drive & "\temp\*.*", True)
                Catch ex As IO.FileNotFoundException
                Catch ex As IO.DirectoryNotFoundException

                End Try

                'Updating MSU4 only when mode is 8 (EGC-233)
                If Not UI Is Nothing AndAlso UI.lOperModeInConfigFile = OPERMODE_MULTI_MSU AndAlso MSU4.Exists AndAlso MSUNew4.IpAddress.Length > 0 Then
                    ' MSU4 follows the same rule as MSU2 and MSU3, using MSUNew4.
                    MSU4.IpAddress = (MSUNew4.IpAddress)
                    MSU4.Drive = ("\\Msu\u02\audio").Replace("Msu", MSUNew4.IpAddress)
                    MSU4.SMediaPath = (MSU4.Drive)
                    MSU4.IpPort = (MSUNew4.IpPort)
                Else
                    MSU4.Drive = ""
                    MSU4.SMediaPath = ""

                    MSU4.IpPort = ""
                    MSU4.IpAddress = ""

                End If

                .WriteStringValue(CONF_SECTION_MSU4, CONF_KEY_PATH, MSU4.Drive)
                .WriteStringValue(CONF_SECTION_MSU4, CONF_KEY_TCPIP, MSU4.IpAddress)
                .WriteStringValue(CONF_SECTION_MSU4, CONF_KEY_PORT, MSU4.IpPort)
                .WriteStringValue(CONF_SECTION_MSU4, CONF_KEY_SPATH, MSU4.SMediaPath)

                'Delete Temp folder files
                Try
                    If MSU4.Drive <> "" Then fsoFileSystem.DeleteFile(MSU4.Drive & "\temp\*.*", True)
                Catch ex As IO.FileNotFoundException
                Catch ex As IO.DirectoryNotFoundException

                End Try

            End With

        End If
        fsoFileSystem = Nothing
        cProfile = Nothing
    End Sub

    ''' <summary>
    ''' 99 deletes the COM section through the null-key write that SaveVideoSources also uses; any
    ''' other number is written as COM/Port. The file is not created here.
    ''' </summary>
    Public Sub SaveCOMPort(ByVal sFileName As String)
        Dim cProfile As New clsPrivateProfile
        Dim fsoFileSystem As New Scripting.FileSystemObject

        If UI.lComNumber = 99 Then
            With cProfile
                .FileName = sFileName
                .WriteStringValue(CONF_SECTION_COM, vbNullString, vbNullString)
            End With
        Else
            With cProfile
                .FileName = sFileName
                .WriteStringValue(CONF_SECTION_COM, CONF_KEY_PORT, UI.lComNumber)
            End With
        End If

        fsoFileSystem = Nothing
        cProfile = Nothing
    End Sub

    ''' <summary>
    ''' Fills MSU to MSU4 and their MSUNew copies from sections MSU to MSU4, one fresh pair per
    ''' section holding the same values. A unit counts as existing only when its Path key is
    ''' present, its number is within MaxMSUCount and its Tcpip is not empty. Without the file the
    ''' existing objects are only marked as not existing. Device IDs 0 to 3 are assigned afterwards
    ''' in both cases.
    ''' </summary>
    Public Sub SetMSUPath(ByRef sFileName As String)
        Dim cProfile As New clsPrivateProfile
        Dim fsoFileSystem As New Scripting.FileSystemObject
        Dim sString As String
        Dim sTries As Short
        Dim lMax As Short
        Dim sSectionName As String
        Dim cMSU As clsMSU
        Dim cMSUNew As clsMSU

        If fsoFileSystem.FileExists(sFileName) Then
            APPLOG.WriteLine("Reading MSU information from file: " & sFileName)

            For lMax = 1 To 4
                cMSU = New clsMSU
                cMSUNew = New clsMSU
                Select Case lMax
                    Case 1 : sSectionName = CONF_SECTION_MSU
                    Case 2 : sSectionName = CONF_SECTION_MSU2
                    Case 3 : sSectionName = CONF_SECTION_MSU3
                    Case 4 : sSectionName = CONF_SECTION_MSU4
                End Select

                cProfile.FileName = sFileName

                APPLOG.WriteLine(sSectionName & ":")

                sString = cProfile.GetStringValue(sSectionName, CONF_KEY_PATH)
                APPLOG.WriteLine("Path: " & IIf(sString = vbNullString, "Not found", sString))

                ' With MaxMSUCount 2, sections MSU3 and MSU4 are treated as absent even if the
                ' file has them, and their new objects keep default fields.
                If sString = ERRSTRING_VALUENOTFOUND Or lMax > MaxMSUCount Then
                    ' If key not found
                    cMSU.Exists = False
                    cMSUNew.Exists = False
                Else
                    cMSU.Exists = True
                    cMSU.Drive = sString

                    cMSUNew.Exists = True
                    cMSUNew.Drive = sString

                    sString = cProfile.GetStringValue(sSectionName, CONF_KEY_TCPIP)
                    APPLOG.WriteLine("Tcpip: " & IIf(sString = vbNullString, "Not found", sString))
                    ' An empty or missing Tcpip marks the unit absent but keeps the Drive already
                    ' stored and the Port and SPath read below.
                    If sString = ERRSTRING_VALUENOTFOUND Or sString = "" Then
                        cMSU.Exists = False
                        cMSUNew.Exists = False
                    Else
                        cMSU.IpAddress = sString
                        cMSUNew.IpAddress = sString

                    End If

                    sString = cProfile.GetStringValue(sSectionName, CONF_KEY_PORT)
                    APPLOG.WriteLine("Port: " & IIf(sString = vbNullString, "Not found", sString))
                    If sString <> ERRSTRING_VALUENOTFOUND Then
                        cMSU.IpPort = sString
                        cMSUNew.IpPort = sString

                    End If

                    sString = cProfile.GetStringValue(sSectionName, CONF_KEY_SPATH)
                    APPLOG.WriteLine("SPath: " & IIf(sString = vbNullString, "Not found", sString))
                    If sString <> ERRSTRING_VALUENOTFOUND Then
                        cMSU.SMediaPath = sString
                        cMSUNew.SMediaPath = sString
                    End If

                    ' MaximumRecordTime comes from the MODE section, so every existing unit gets
                    ' the same value; non-numeric text is ignored and the object's default stays.
                    sString = cProfile.GetStringValue(CONF_SECTION_MODE, CONF_KEY_MAX_RECORD_TIME)
                    APPLOG.WriteLine("MaximumRecordTime: " & IIf(sString = vbNullString, "Not found", sString))
                    If (sString <> ERRSTRING_VALUENOTFOUND) And (IsNumeric(sString)) Then 'redmine 1167
                        cMSU.MaxRecordTime = CInt(sString)
                        cMSUNew.MaxRecordTime = CInt(sString)
                    End If

                    APPLOG.WriteLine("---")

                End If
                ' The global variables are assigned the new objects, replacing the previous
                ' instances.
                Select Case lMax
                    Case 1
                        MSU = cMSU
                        MSUNew = cMSUNew
                    Case 2
                        MSU2 = cMSU
                        MSUNew2 = cMSUNew
                    Case 3
                        MSU3 = cMSU
                        MSUNew3 = cMSUNew
                    Case 4
                        MSU4 = cMSU
                        MSUNew4 = cMSUNew
                End Select

            Next lMax
        Else

            'Changing the Boolean values to false such that initially the  "Local Video Sources" group box must be disabled (EGC-506)
            MSU.Exists = False
            ' Without a file the existing objects are kept and only flagged, so MSU to MSUNew4
            ' must already hold objects here.
            MSUNew.Exists = False

            MSU2.Exists = False
            MSUNew2.Exists = False

            MSU3.Exists = False
            MSUNew3.Exists = False
            MSU4.Exists = False
            MSUNew4.Exists = False


        End If
        'EGC-155 Changed the initial value to Zero
        '---------------------------------------
        MSU.DeviceID = 0
        ' Device IDs follow the section number minus one and are set whether or not the file was
        ' read.
        MSU2.DeviceID = 1
        MSU3.DeviceID = 2
        MSU4.DeviceID = 3

        MSUNew.DeviceID = 0
        MSUNew2.DeviceID = 1
        MSUNew3.DeviceID = 2
        MSUNew4.DeviceID = 3
        '-------------------------

        fsoFileSystem = Nothing
        cProfile = Nothing
        cMSU = Nothing
        cMSUNew = Nothing

    End Sub

    ''' <summary>
    ''' Sets UI.lComNumber from COM/Port; a missing file, a missing key or a value that Val reads as
    ''' 0 all give 99, the value SaveCOMPort turns into deleting the section.
    ''' </summary>
    Public Sub SetCOMPort(ByRef sFileName As String)
        Dim sString As String
        Dim cProfile As New clsPrivateProfile
        Dim fsoFileSystem As New Scripting.FileSystemObject


        If fsoFileSystem.FileExists(sFileName) Then
            cProfile.FileName = sFileName
            sString = cProfile.GetStringValue(CONF_SECTION_COM, CONF_KEY_PORT)
            If sString = ERRSTRING_VALUENOTFOUND Then
                UI.lComNumber = 99
            Else
                UI.lComNumber = Val(sString)
                If UI.lComNumber = 0 Then
                    UI.lComNumber = 99
                End If
            End If
        Else
            'Add default value
            UI.lComNumber = 99
        End If

        fsoFileSystem = Nothing
        cProfile = Nothing

    End Sub

    ''' <summary>
    ''' Empties a Collection in place by removing the first item Count times, with Count taken once
    ''' at the loop start: three items mean three removals of item 1. A Nothing collection is left
    ''' as is.
    ''' </summary>
    Public Sub ClearCollection(ByRef cColl As Collection)

        If Not cColl Is Nothing Then
            Dim lCount As Integer

            For lCount = 1 To cColl.Count
                cColl.Remove(1)
            Next
        End If

    End Sub
    ''' <summary>
    ''' Returns True for any drive without reading sDrive.
    ''' </summary>
    Public Function CheckMSUMapping(ByRef sDrive As String) As Boolean
        Return True
        Dim sMsuName As String
        Dim bCheck As Boolean

    End Function

    ''' <summary>
    ''' Returns the remote path that a drive letter is mapped to, or vbNullString when
    ''' WNetGetConnection reports an error. sDrive is ByRef and is cut to its first two characters,
    ''' so a caller's Z:\audio becomes Z:.
    ''' </summary>
    Private Function GetMSUMapping(ByRef sDrive As String) As String
        Dim lErr As Integer
        Dim lenBuf As Integer
        Dim sBuf As String

        sDrive = Left(sDrive, 2)
        sBuf = Nothing

        Do
            ' sBuf starts as Nothing with length 0, so the first buffer is 255 spaces, and it
            ' grows by 255 on each WN_MORE_DATA until the path fits.
            sBuf = Space(Len(sBuf) + 255)
            lenBuf = Len(sBuf)

            lErr = WNetGetConnection(sDrive, sBuf, lenBuf)
        Loop While lErr = WN_MORE_DATA

        If Not lErr = NO_ERROR Then
            GetMSUMapping = vbNullString
        Else

            ' The API ends the path with a null character, and everything from it on is cut off.
            GetMSUMapping = Left(sBuf, InStr(sBuf, vbNullChar) - 1)

        End If


    End Function

    ''' <summary>
    ''' Creates or overwrites the file with a UTF-16 writer; as only an empty string is written,
    ''' closing leaves just the byte order mark. A failure is shown in a message box and not raised,
    ''' so callers go on to their profile writes.
    ''' </summary>
    Public Sub CreateUnicodeTextFile(ByVal sFileNamePath As String)

        'using System.IO.Encoding
        Dim outStream As System.IO.StreamWriter
        Try
            ' Append False truncates an existing file, so any content it had is lost.
            outStream = New System.IO.StreamWriter(sFileNamePath, False, System.Text.Encoding.Unicode)
            outStream.Write(vbNullString)

        Catch ex As Exception
            MessageBox.Show(ex.ToString())
        End Try
        'close and dispose output stream
        If Not outStream Is Nothing Then
            outStream.Close()
            outStream.Dispose()
        End If


    End Sub
    ''' <summary>
    ''' The one rule added allows Everyone FileSystemRights.Read; no write or full-control rule is
    ''' added.
    ''' </summary>
    Private Sub SetFileFullAccess(ByVal filename As String)

        'let everyone read the file (only Config, run as administrator, writes it)
        Try
            Dim fileSecurity As New FileSecurity()
            ' The file keeps the rules it inherits from its folder and gains an Everyone read rule,
            ' for 003 and Watch2, which read it. Any failure is ignored and the permissions stay as
            ' they were.
            fileSecurity.SetAccessRuleProtection(False, True)
            fileSecurity.AddAccessRule(New FileSystemAccessRule(New SecurityIdentifier(WellKnownSidType.WorldSid, Nothing), FileSystemRights.Read, AccessControlType.Allow))
            System.IO.File.SetAccessControl(filename, fileSecurity)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Fills the UI window geometry, the maximized flag and CLASSROOMNAME from the Application
    ''' section. Geometry starts at CONF_VALUE_NOT_FOUND and bAppMaximized at False, so a missing
    ''' file or key leaves those values; CLASSROOMNAME changes only when its key is present.
    ''' </summary>
    Public Function GetAppInfo(ByVal sFileName As String) As Boolean
        Dim cProfile As New clsPrivateProfile
        Dim fsoFileSystem As New Scripting.FileSystemObject
        Dim sStr As String

        UI.iAppLeft = CONF_VALUE_NOT_FOUND
        UI.iAppTop = CONF_VALUE_NOT_FOUND
        UI.iAppHeight = CONF_VALUE_NOT_FOUND
        UI.iAppWidth = CONF_VALUE_NOT_FOUND
        UI.bAppMaximized = False

        If Not fsoFileSystem.FileExists(sFileName) Then
            GetAppInfo = False
            Exit Function
        End If

        cProfile.FileName = sFileName

        sStr = cProfile.GetStringValue(CONF_SECTION_APP, CONF_KEY_LEFT)
        If Not sStr = ERRSTRING_VALUENOTFOUND Then
            UI.iAppLeft = Val(sStr)
        End If


        sStr = cProfile.GetStringValue(CONF_SECTION_APP, CONF_KEY_TOP)
        If Not sStr = ERRSTRING_VALUENOTFOUND Then
            UI.iAppTop = Val(sStr)
        End If


        sStr = cProfile.GetStringValue(CONF_SECTION_APP, CONF_KEY_HEIGHT)
        If Not sStr = ERRSTRING_VALUENOTFOUND Then
            UI.iAppHeight = Val(sStr)
        End If


        sStr = cProfile.GetStringValue(CONF_SECTION_APP, CONF_KEY_WIDTH)
        If Not sStr = ERRSTRING_VALUENOTFOUND Then
            UI.iAppWidth = Val(sStr)
        End If

        sStr = cProfile.GetStringValue(CONF_SECTION_APP, CONF_KEY_MAXIMIZED)
        ' Only TRUE, in any letter case, sets the flag; SaveAppInfo writes TRUE or FALSE.
        If Not sStr = ERRSTRING_VALUENOTFOUND And sStr.ToUpper = "TRUE" Then
            UI.bAppMaximized = True
        End If

        sStr = cProfile.GetStringValue(CONF_SECTION_APP, CONF_KEY_CLASSROOMNAME)
        If Not sStr = ERRSTRING_VALUENOTFOUND Then
            CLASSROOMNAME = sStr
        End If

        cProfile = Nothing
        fsoFileSystem = Nothing

    End Function

    Public Function SaveAppInfo(ByVal sFileName As String) As Boolean

        'Description:   This function saves application info to config file.
        'Arguments:     Config file path
        'Return type:   True if saved; false id error
        'Assumptions:
        'Algorithm:

        '~~~~~~~~~~~~~~~~~~Variable Declarations~~~~~~~~~~~~~~~~

        Dim cProfile As New clsPrivateProfile
        Dim fsoFileSystem As New Scripting.FileSystemObject

        '~~~~~~~~~~~~~~~~~~if file does not exist, create it.~~~~~~~~~

        If Not fsoFileSystem.FileExists(sFileName) Then
            CreateUnicodeTextFile(sFileName)
            'allow everyone to read the file
            SetFileFullAccess(sFileName)
        End If
        '~~~~~~~~~~~~~~~~~~save data to file~~~~~~~~~~~~~~~~
        With cProfile
            .FileName = sFileName
            ' Geometry is written even when still -10000 from GetAppInfo, so a value never found
            ' is stored as -10000 and read back as that number.
            .WriteStringValue(CONF_SECTION_APP, CONF_KEY_LEFT, UI.iAppLeft)
            .WriteStringValue(CONF_SECTION_APP, CONF_KEY_TOP, UI.iAppTop)
            .WriteStringValue(CONF_SECTION_APP, CONF_KEY_WIDTH, UI.iAppWidth)
            .WriteStringValue(CONF_SECTION_APP, CONF_KEY_HEIGHT, UI.iAppHeight)
            ' ToString.ToUpper gives TRUE or FALSE, the form GetAppInfo compares against.
            .WriteStringValue(CONF_SECTION_APP, CONF_KEY_MAXIMIZED, UI.bAppMaximized.ToString.ToUpper)

            'Removing the classroom name in the config file when doing a new installation of a software or doing a fresh installation (EGC-199)
            .WriteStringValue(CONF_SECTION_APP, CONF_KEY_CLASSROOMNAME, CLASSROOMNAME)

        End With

        'done


        cProfile = Nothing
        fsoFileSystem = Nothing
        ' Clearing bAppInfoChanged marks the in-memory settings as matching the file.
        UI.bAppInfoChanged = False
        SaveAppInfo = True

    End Function

    ''' <summary>
    ''' A file without a byte order mark keeps the given system code page (Encoding.Default, which
    ''' the ANSI profile calls wrote it in and 003 reads it in) as CurrentEncoding, so the Is test
    ''' matches and the file is rewritten as UTF-16. Files whose mark names another encoding are
    ''' left alone.
    ''' </summary>
    Public Sub TestAndConvertAsciitoUnicode(ByVal filename As String)

        Dim InStream As System.IO.StreamReader
        Dim OutStream As System.IO.StreamWriter


        ' test the file encoding and convert if need to Unicode
        Try

            'create input stream, detecting the encoding
            InStream = New System.IO.StreamReader(filename, System.Text.Encoding.Default, True)

            ' must read avalilable data to define encoding
            ' Peek does that but doesn't move the pointer to the
            ' stream position: the beginning
            InStream.Peek()

            'test encoding
            If InStream.CurrentEncoding Is System.Text.Encoding.Default Then

                'if file is ANSI encoded then convert to Unicode:
                'read all stream content
                Dim strContent As String
                ' The whole content is read and the reader closed before the writer opens, because
                ' the writer, with append False, truncates the same file.
                strContent = InStream.ReadToEnd()

                'close input stream
                InStream.Close()

                'create output stream
                OutStream = New System.IO.StreamWriter(filename, False, System.Text.Encoding.Unicode)
                'write content
                OutStream.Write(strContent)
                'close output stream
                OutStream.Close()

            Else
                'close input stream
                InStream.Close()
            End If

        Catch ex As Exception
            'close all opened streams
            Try
                ' even if InStream was closed before it does no harm closing it twice
                InStream.Close()
                ' When the failure came before OutStream was created, its Close throws on Nothing
                ' and the inner Catch absorbs it, as it does for a Nothing InStream.
                OutStream.Close()
            Catch ex2 As Exception
                'don´t need to hanle this exception.
            End Try
        End Try


    End Sub


End Module
