' Takes notifications that each carry an ID (a student, a session, a packed line and window, or a
' device) and a value, and turns them into state changes, window updates and calls to the sm*
' functions. Records are found by the ID converted to a string key in GROUP.cGroupMembers,
' UI.cSessions, UI.cMethodForms or UI.cSourceControlWindows, and the per-session windows are
' mostly called late-bound through Object. Key entries branch on the session's ActivityType, and
' tape counters are divided by 10 before they are shown or stored. MSU error codes become
' translated messages, and codes below &H2001 end the program. Many sm* calls that return nonzero
' open ShowDLLErrorWindow with the call and its arguments.
Imports System.IO
Imports CommunicationPlatform

Partial Friend Class frmDigiLab
    Inherits System.Windows.Forms.Form
#Region "Variables"

#End Region
#Region "Properties"

#End Region
#Region "Private Methods"

    ''' <summary>
    ''' Handles a student's numeric entry, where lStudID is the member key and lEntry is the value
    ''' (-1 means no match). The student's session ActivityType picks the behaviour: pairing (2003),
    ''' storing or showing the entry (2010/2021/2022), forwarding it to the method form (2013),
    ''' audio on demand (2015) or STS switching (2016/2017). Any other activity type does nothing.
    ''' </summary>
    Private Sub ehUAPEntry(ByRef lStudID As Integer, ByRef lEntry As Integer)
        Dim sPairLabel As String
        Dim iPairNr As Integer
        Dim sConvSrcName As String
        Dim sSourceFilePath As String
        Dim student As clsStudent
        Dim partnerStudent As clsStudent
        Dim s As clsSession
        Dim oForm As frmTMethod
        Dim iSrcType As Integer
        Dim cProgSource As clsProgramSource
        Dim cAudioIniFileHandler As clsAudioInifileHandler
        Dim iBM As Short
        Dim sBookmarkFilePath As String
        Dim sBM As String

        Dim tLetter As String = ""

        ' Every entry below 10 is kept as text here, except -1, which leaves the text empty.
        If lEntry < 10 And lEntry <> -1 Then
            ' This is an implicit Integer-to-String conversion, so 3 gives "3"; negative entries
            ' other than -1 also pass the test, so -2 gives "-2".
            tLetter = lEntry
        End If

        ' Starts as eight "0" characters, and only the 2010/2021/2022 and 2015 branches replace it
        ' before it is written.
        sPairLabel = New String("0", 8)
        student = GROUP.cGroupMembers.Item(CStr(lStudID))
        cAudioIniFileHandler = New clsAudioInifileHandler

        ' A session ID of 99 skips all handling; lPairID uses the same 99 value below to mark an
        ' unpaired student.
        If student.lSessionID <> 99 Then

            s = UI.cSessions(CStr(student.lSessionID))

            Select Case s.ActivityType
                Case 2003

                    ' Any existing pair is removed first, so each new entry starts from an
                    ' unpaired student.
                    If student.lPairID <> 99 Then
                        RemovePair(student.lPairID, s.lSessionID, True, -1)
                    End If

                    ' Sends answer value 2 at once, and every path below sends 0 or 2 again to
                    ' give the final state.
                    m_lRetVal = smSetQUIZAnswer(student.lStudentID, 2)
                    If m_lRetVal <> 0 Then
                        ShowDLLErrorWindow(ERR_FUNC & "smSetQUIZAnswer(" & student.lStudentID & "," & 2 & ")" & ERR_CANNOT_CONTINUE, False, "")
                    End If

                    ' The entry names the partner as member key plus one, so an entry of 5 looks
                    ' up member "4".
                    If KeyExistsInCollection(CStr(lEntry - 1), GROUP.cGroupMembers, m_lErrCode) = True 'exists
                        partnerStudent = GROUP.cGroupMembers(CStr(lEntry - 1))
                        If student.lStudentID = partnerStudent.lStudentID Then 'student cant be with self
                            m_lRetVal = smSetQUIZAnswer(student.lStudentID, 0)  'reset destination LED
                            If m_lRetVal <> 0 Then
                                ShowDLLErrorWindow(ERR_FUNC & "smSetQUIZAnswer(" & student.lStudentID & "," & 0 & ")" & ERR_CANNOT_CONTINUE, False, "")
                            End If
                        Else

                            ' A pair is formed only when both students are in the same session and
                            ' the partner is still unpaired (lPairID 99); every other case sends
                            ' 0.
                            If student.lSessionID = partnerStudent.lSessionID Then
                                'if partner already in partner mode don't change the pair until he finish
                                If partnerStudent.lPairID = 99 Then
                                    ' Both students get the same free pair number, and the partner
                                    ' key lEntry - 1 is passed to smSendPhoneGroupInfo.
                                    iPairNr = GetNextFreePairNr(s.lSessionID)
                                    student.lPairID = iPairNr
                                    partnerStudent.lPairID = iPairNr
                                    smSendPhoneGroupInfo(student.lStudentID, lEntry - 1)
                                    m_lRetVal = smSetQUIZAnswer(student.lStudentID, 2)    'set destination LED
                                    If m_lRetVal <> 0 Then
                                        ShowDLLErrorWindow(ERR_FUNC & "smSetQUIZAnswer(" & student.lStudentID & "," & 2 & ")" & ERR_CANNOT_CONTINUE, False, "")
                                    End If
                                Else
                                    m_lRetVal = smSetQUIZAnswer(student.lStudentID, 0)    'reset destination LED
                                    If m_lRetVal <> 0 Then
                                        ShowDLLErrorWindow(ERR_FUNC & "smSetQUIZAnswer(" & student.lStudentID & "," & 0 & ")" & ERR_CANNOT_CONTINUE, False, "")
                                    End If
                                End If


                            Else
                                m_lRetVal = smSetQUIZAnswer(student.lStudentID, 0)  'reset destination LED
                                If m_lRetVal <> 0 Then
                                    ShowDLLErrorWindow(ERR_FUNC & "smSetQUIZAnswer(" & student.lStudentID & "," & 2 & ")" & ERR_CANNOT_CONTINUE, False, "")
                                End If
                            End If
                        End If
                    Else
                        ' With -1 the lookup key is "-2", so reaching this branch with -1 is
                        ' treated as no match and accepted with 2; any other unknown key is
                        ' rejected with 0.
                        If lEntry = -1 Then 'no match has been found
                            m_lRetVal = smSetQUIZAnswer(student.lStudentID, 2)
                            If m_lRetVal <> 0 Then
                                ShowDLLErrorWindow(ERR_FUNC & "smSetQUIZAnswer(" & student.lStudentID & "," & 2 & ")" & ERR_CANNOT_CONTINUE, False, "")
                            End If
                        Else
                            m_lRetVal = smSetQUIZAnswer(student.lStudentID, 0)
                            If m_lRetVal <> 0 Then
                                ShowDLLErrorWindow(ERR_FUNC & "smSetQUIZAnswer(" & student.lStudentID & "," & 0 & ")" & ERR_CANNOT_CONTINUE, False, "")
                            End If
                        End If
                    End If
                ' An entry that produced tLetter (below 10 and not -1) is stored on the student;
                ' any other entry is shown on the student's pair label, and -1 clears that label.
                Case 2010, 2021, 2022

                    '6/24/2015

                    If tLetter = "" Then
                        If lEntry = -1 Then  'did not find a letter to match the pressed key
                            sPairLabel = Nothing
                        Else
                            sPairLabel = lEntry.ToString
                        End If
                        ' The label is indexed by the lStudID key here, while the 2015 branch
                        ' indexes by student.lStudentID.
                        WriteShortName(sPairLabel, lblStudentPair.Item(lStudID))
                    Else
                        student.sEnteredGenderID = tLetter
                    End If

                Case 2013
                    ' A late-bound call, so QuizEventHandler must exist on whatever form is stored
                    ' for the session.
                    CType(UI.cMethodForms.Item(CStr(student.lSessionID)), Object).QuizEventHandler(student.lStudentID, lEntry)

                Case 2015
                    oForm = UI.cMethodForms.Item(CStr(student.lSessionID))
                    ' The source type and name are both read from the method form for the entry
                    ' before the -1 check, so the form is also queried with -1.
                    iSrcType = oForm.getAudioOnDemandType(lEntry)

                    sConvSrcName = oForm.getAudioOnDemand(lEntry)
                    ' With -1 the pair label is cleared and the demand is cancelled.
                    If lEntry = -1 Then
                        sPairLabel = Nothing
                        WriteShortName(sPairLabel, lblStudentPair.Item(student.lStudentID))
                        m_lRetVal = smUnDemand(student.lStudentID)
                        If m_lRetVal <> 0 Then 'throw an error
                            ShowDLLErrorWindow(ERR_FUNC & "smUnDemand(" & student.lStudentID & ")" & ERR_CANNOT_CONTINUE, False, "")
                        End If
                    Else
                        Select Case iSrcType
                            ' Types -2 and 6 demand on line -1 with the fixed file length.
                            Case -2, 6 'All teacher's sources
                                APPLOG.WriteLine("-> smCreateDemand(-1," & student.lStudentID & "," & UI.lFixedFileLength & ")")
                                m_lRetVal = smCreateDemand(-1, student.lStudentID, UI.lFixedFileLength)
                            Case 0 'Tapes
                                ' With separator "\" and name "A\B\C", the label gets "C" and
                                ' sConvSrcName becomes "\B\C.WAV".
                                sSourceFilePath = Mid(sConvSrcName, InStrRev(sConvSrcName, My.Forms.frmTMethod.trvMSUandProgramSources.PathSeparator) + 1)
                                sConvSrcName = "\" & Mid(sConvSrcName, 1 + InStr(sConvSrcName, My.Forms.frmTMethod.trvMSUandProgramSources.PathSeparator)) & ".WAV"
                                WriteShortName(sSourceFilePath, lblStudentPair.Item(student.lStudentID))

                                APPLOG.WriteLine("-> smCreateLibrary(" & sConvSrcName & "," & student.lStudentID & ")")
                                m_lRetVal = smCreateLibrary(sConvSrcName, student.lStudentID)
                                If m_lRetVal <> 0 Then
                                    ShowDLLErrorWindow(ERR_FUNC & "smCreateLibrary(" & sConvSrcName & ", " & student.lStudentID & ")" & ERR_CANNOT_CONTINUE, False, "")
                                End If


                                ' The bookmark file sits beside the WAV on MSU.Drive, and its last
                                ' four characters ".WAV" are replaced, so "\B\C.WAV" becomes
                                ' "<drive>\B\C.BKM".
                                sBookmarkFilePath = MSU.Drive & sConvSrcName
                                sBookmarkFilePath = sBookmarkFilePath.Substring(0, sBookmarkFilePath.Length - 4) & ".BKM"

                                If (File.Exists(sBookmarkFilePath)) Then
                                    ' Reads bookmark slots 0 to 9 from the file, if it exists.
                                    For iBM = 0 To 10 - 1
                                        sBM = cAudioIniFileHandler.getAudioBookmark(sBookmarkFilePath, iBM)
                                        ' Slots that hold "99999" or nothing are skipped; the
                                        ' others are scaled by 10, so "123" is restored as 1230,
                                        ' keyed by lStudID.
                                        If sBM <> 99999.ToString And sBM <> Nothing Then
                                            smRestoreBookmark(lStudID, iBM, CInt(sBM) * 10) 'changed to sBM*10 12/28/2013
                                        End If
                                    Next iBM
                                End If

                            Case 1, 2, 7, 8
                                ' Only the first connected source whose name matches is used, and
                                ' nothing is demanded if no source matches.
                                For Each cProgSource In UI.cProgramSources
                                    If cProgSource.bConnected And cProgSource.sName = sConvSrcName Then
                                        sSourceFilePath = sSourceFilePath & sConvSrcName

                                        WriteShortName(sConvSrcName, lblStudentPair.Item(student.lStudentID))

                                        APPLOG.WriteLine("-> smCreateDemand(" & cProgSource.LineID & "," & student.lStudentID & ")")
                                        m_lRetVal = smCreateDemand(cProgSource.LineID, student.lStudentID, UI.lFixedFileLength)
                                        Exit For
                                    End If
                                Next
                            Case Else
                        End Select

                    End If
                Case 2016, 2017 'master console and Teacher present
                    ' For activity 2017 an interpreter is ignored; activity 2016 handles every
                    ' role.
                    If s.ActivityType = 2016 Or Not (student.STS_Role = clsStudent.STS_TYPE.INTERPRETER) Then
                        If lEntry = -1 Then
                            If bSTSMode Then
                                oForm = UI.cMethodForms.Item(CStr(student.lSessionID))
                                ' picFree.Tag is read as a number, and a value of 2 stops the STS
                                ' from being released on a no-match entry.
                                If CDbl(oForm.picFree.Tag) <> 2 Then
                                    APPLOG.WriteLine("-> smUnSTS(" & student.lStudentID & ")")
                                    m_lRetVal = smUnSTS(student.lStudentID)
                                    If m_lRetVal <> 0 Then 'throw an error
                                        ShowDLLErrorWindow(ERR_FUNC & "smUnSTS(" & student.lStudentID & ")" & ERR_CANNOT_CONTINUE, False, "")
                                    End If
                                End If
                            End If
                        Else
                            oForm = UI.cMethodForms.Item(CStr(student.lSessionID))
                            ' Outside STS mode an entry changes nothing, even though the form has
                            ' already been fetched.
                            If bSTSMode Then
                                iSrcType = oForm.getAudioOnDemandType(lEntry)
                                'push audio on demand line if sts-ed
                                If iSrcType <> -2 Then
                                    APPLOG.WriteLine("-> smSTS(" & iSrcType & "," & student.lStudentID & ")")
                                    m_lRetVal = smSTS(iSrcType, student.lStudentID)
                                    If m_lRetVal <> 0 Then 'throw an error
                                        ShowDLLErrorWindow(ERR_FUNC & "smSTS(" & iSrcType & "," & student.lStudentID & ")" & ERR_CANNOT_CONTINUE, False, "")
                                    End If
                                Else
                                    APPLOG.WriteLine("-> smUnSTS(" & student.lStudentID & ")")
                                    m_lRetVal = smUnSTS(student.lStudentID)
                                    If m_lRetVal <> 0 Then 'throw an error
                                        ShowDLLErrorWindow(ERR_FUNC & "smUnSTS(" & student.lStudentID & ")" & ERR_CANNOT_CONTINUE, False, "")
                                    End If
                                End If
                            End If
                        End If
                    End If
            End Select

        End If 'student.lSessionID

        student = Nothing
        partnerStudent = Nothing
        s = Nothing
    End Sub

    Private Sub ehBMTapeCount(ByRef lID As Integer, ByRef lEntry As Integer)
        Dim lLine As Integer
        Dim iWinNr As Integer

        lLine = lID \ 256
        ' This takes the fractional part of lID / 256 times 256, so 770 / 256 = 3.0078125 and
        ' 0.0078125 * 256 = 2.
        iWinNr = ((lID / 256) - lLine) * 256
        If KeyExistsInCollection(CStr(iWinNr), UI.cSourceControlWindows, m_lErrCode) Then
            CType(UI.cSourceControlWindows.Item(CStr(iWinNr)), Object).SetBMValue(lLine, lEntry \ 10)
        End If
    End Sub

    ''' <summary>
    ''' Turns an MSU error code into a translated message with the device ID added, and shows it.
    ''' Codes at or above &amp;H2001 are shown and then cleared, and lower codes end the program
    ''' after they are shown.
    ''' </summary>
    Private Sub ehMSUErrors(ByRef lErrorNr As Integer, ByRef lDeviceID As Integer)
        Dim sMsg As String
        Dim sTmp As String
        Dim lNumber As Integer

        ' UI.lLastErrorType is nonzero while an error window is open, so errors that arrive during
        ' that time are dropped.
        If UI.lLastErrorType <> 0 Then
            Exit Sub
        End If

        Select Case lErrorNr
            ' The text IDs are the hex digits read as decimal: &H1001 (4097) uses text 1001.
            Case &H1001   'MSU recording is full
                sMsg = TRANSLATION.text(1001, "")
            Case &H1002  'MSU playback is full
                sMsg = TRANSLATION.text(1002, "")
            Case &H1003  'MSU line has a bad sector
                sMsg = TRANSLATION.text(1003, "")
            Case &H1004  'MSU cannot read the serial number of the tape
                sMsg = TRANSLATION.text(1004, "")
            Case &H1005  'Not the correct line for this tape
                sMsg = TRANSLATION.text(1005, "")
            Case &H1006  'Tape Out of Time     ' 20061223
                sMsg = TRANSLATION.text(1006, "")
            Case &H2001  'MSU tape is full
                sMsg = TRANSLATION.text(2001, "")
            Case &H2002 'Not the correct line for this tape
                sMsg = TRANSLATION.text(2002, "")
            Case &H2003 'MSU MSU Check tape failed
                sMsg = TRANSLATION.text(2003, "")
            Case &H2004 'MSU Format tape failed
                sMsg = TRANSLATION.text(2004, "")
            Case &H2005 'MSU Cannot Play
                sMsg = TRANSLATION.text(2005, "")
            Case &H2006
                sMsg = TRANSLATION.text(2006, "")
            Case &H2007
                sMsg = TRANSLATION.text(2007, "")
            Case &H2008
                sMsg = TRANSLATION.text(2008, "")
            Case &H2009
                sMsg = TRANSLATION.text(2009, "")
            Case &H2010  'missing drive letter
                sMsg = TRANSLATION.text(2010, "")
            Case &H2011  'drive letter not added yet
                sMsg = TRANSLATION.text(2011, "")
            Case &H2012
                sMsg = "rsync error"
            Case &H2013
                sMsg = "rsync still running"
            ' Codes &H200A to &H200F, and any unlisted code, leave sMsg empty, so only the device
            ' suffix is shown.
            Case &H200A
            Case &H200B
            Case &H200C
            Case &H200D
            Case &H200E
            Case &H200F
      '6/24/2014
        End Select
        sMsg = sMsg & "   msu:" & lDeviceID

        lNumber = lErrorNr
        ' The severity split is numeric, so &H200A to &H200F and &H2010 to &H2013 take the
        ' non-fatal path and every &H1xxx code takes the fatal one.
        If lErrorNr >= &H2001 Then
            sTmp = TRANSLATION.text(10721, "") & Space(1) & Hex(lNumber)
            ' The guard flag is set only while the window is shown and is cleared afterwards.
            UI.lLastErrorType = 1
            sMsg = TRANSLATION.text(10839, "") & "__" & TRANSLATION.text(10571, "") & TRANSLATION.text(10506, "") & Space(5) & sMsg & "__" & TRANSLATION.text(10837, "")
            ShowMSUErrorWindow(sTmp, sMsg)
            UI.lLastErrorType = 0
        Else
            sTmp = TRANSLATION.text(10720, "") & Space(1) & Hex(lNumber)
            UI.lLastErrorType = 2
            sMsg = TRANSLATION.text(10840, "") & "__" & TRANSLATION.text(10571, "") & TRANSLATION.text(10506, "") & Space(5) & sMsg & "__" & TRANSLATION.text(10841, "") & "_" & TRANSLATION.text(10844, "")
            ShowMSUErrorWindow(sTmp, sMsg)
            ' lLastErrorType stays 2 here, so later errors are ignored during shutdown.
            EndProgram(0, True)
        End If

    End Sub

    ''' <summary>
    ''' Forwards the session counter unchanged to that session's source control window, if one is
    ''' registered.
    ''' </summary>
    Private Sub ehSessionTapeCount(ByRef lSessionID As Integer, ByRef lEntry As Integer)

        If KeyExistsInCollection(CStr(lSessionID), UI.cSourceControlWindows, m_lErrCode) Then
            CType(UI.cSourceControlWindows.Item(CStr(lSessionID)), Object).SetCounterValue(lEntry)
        End If

    End Sub

    ''' <summary>
    ''' Turns lEntry \ 10 into tape-count text with GetTapeCount (for example 1234 is passed as 123)
    ''' and stores it on the student. It also pushes the text to any open view that follows this
    ''' student.
    ''' </summary>
    Private Sub ehStudentTapeCount(ByRef lStudentID As Integer, ByRef lEntry As Integer)
        If UI.bInfinityProgressbarVisible Then
            If GROUP.cGroupMembers.Item(CStr(lStudentID)).bConnected Then
                ' The progress bar is updated only for a connected student, while sRecCounter
                ' below is updated in every case.
                fInfinityProgressbar.UpdateData(GetTapeCount(lEntry \ 10))
            End If
        End If
        GROUP.cGroupMembers.Item(CStr(lStudentID)).sRecCounter = GetTapeCount(lEntry \ 10)
        If UI.bMonitorWindowVisible Then
            If Not fMonitorPanel Is Nothing AndAlso lStudentID = fMonitorPanel.TargetID Then
                fMonitorPanel.UpdateRecData()
            End If
        End If
        '6/24/2014
        If UI.bStudRecWindowVisible Then
            ' The rec-controls window is refreshed only when it targets this student.
            If lStudentID = frmStudRecControls.TargetID Then
                frmStudRecControls.UpdateRecData()
            End If
        End If
    End Sub

    Private Sub ehSessionTapeCountMax(ByRef lSessionID As Integer, ByRef lEntry As Integer)
        If KeyExistsInCollection(CStr(lSessionID), UI.cSourceControlWindows, m_lErrCode) Then
            ' Sets MasterRecTapeCountMax late-bound, and only for a registered session window.
            UI.cSourceControlWindows(CStr(lSessionID)).MasterRecTapeCountMax = lEntry
        End If

    End Sub

    ''' <summary>
    ''' Stores the student's file length as 6400 per record-length unit, so 10 gives 64000. Under
    ''' default overflow checking, values above 335544 overflow Integer.
    ''' </summary>
    Private Sub ehUAPTapeCountMax(ByRef lStudentID As Integer, ByRef lRecordLength As Integer)
        Dim cStudent As clsStudent
        cStudent = GROUP.cGroupMembers.Item(CStr(lStudentID))
        cStudent.lFileLength = 6400 * lRecordLength

    End Sub

    ''' <summary>
    ''' Applies a recorder key code (lEntry as a character code) to the student's record state. The
    ''' key is checked against the session on the active tab, and then forwarded to the method form
    ''' of the student's own session.
    ''' </summary>
    Private Sub ehStudentRecorderPress(ByRef lStudentID As Integer, ByRef lEntry As Integer)
        Dim s As clsSession
        Dim lRet As Integer
        Dim soundCard As String
        Dim c As clsStudent, sSessionName As String

        ' With no active tab there is no session to check against, so the press is ignored.
        If UI.sActiveTab = "" Then
            Exit Sub
        End If

        s = UI.cSessions.Item(UI.sActiveTab)
        c = GROUP.cGroupMembers.Item(CStr(lStudentID))

        soundCard = s.ProgSourceName

        With c
            ' The state is set once and then set again below, so the second call decides the final
            ' state.
            .UpdateStudRecState(Chr(lEntry), False)

            If s.ActivityType = 2018 Then 'audio on demand
                ' For activity 2018 in session states 0 or 1 the state becomes a space (Chr(32))
                ' instead of the key.
                If s.SessionState = 1 Or s.SessionState = 0 Then
                    .UpdateStudRecState(Chr(32), False)
                Else
                    .UpdateStudRecState(Chr(lEntry), False)
                End If
            Else
                .UpdateStudRecState(Chr(lEntry), False)
            End If

            If (s.ActivityType = 2016 Or s.ActivityType = 2017) Then 'Master Console Or Teacher Presentation
                If s.SessionState = 0 Then
                    If soundCard = "ProgramSource_CD_AUDIO" Or
                        soundCard = "ProgramSource_TEACHER_PC" Or
                        soundCard = "ProgramSource_MEDIA_FILE" Or
                        soundCard = "ProgramSource_EXTERNAL_" Then
                        ' Only these four program source names allow switching: code 115 (Chr
                        ' gives "s") selects the local source -2 with flag 1, and code 67 ("C")
                        ' selects the student's LineID with flag 0.
                        If lEntry = 115 Then
                            lRet = smSetStudentAudioSource(c.lSessionID, lStudentID, -2, 1)  ' set Localy ("S")
                        End If
                        If lEntry = 67 Then   ' set global ("C")
                            lRet = smSetStudentAudioSource(c.lSessionID, lStudentID, c.LineID, 0)
                        End If
                    End If
                End If
            End If

            ' The Integer session ID becomes the string key for the UI.cMethodForms lookup.
            sSessionName = .lSessionID
            If KeyExistsInCollection(sSessionName, UI.cMethodForms, m_lErrCode) Then
                UI.cMethodForms.Item(CStr(.lSessionID)).RecorderEventHandler(Chr(lEntry))
            End If
        End With


        If UI.bShowRecStatuses Then 'changed 18/5/2005 to support new rec info states
            RefreshStudentIcons(lStudentID)
        End If

        If UI.bMonitorWindowVisible And Not fMonitorPanel Is Nothing Then
            If lStudentID = fMonitorPanel.TargetID Then
                fMonitorPanel.UpdateRecData()
            End If
        End If

        ' Unlike the monitor panel above, this window is refreshed without checking whether it
        ' targets this student.
        If UI.bStudRecWindowVisible = True Then
            frmStudRecControls.UpdateRecData()
        End If
    End Sub
#End Region
End Class
