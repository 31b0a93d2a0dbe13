' Helpers for the teacher's view of the student group. Most of them scan GROUP.cGroupMembers,
' filtering by connection, presence, session ID and device ID, and read or write pairing state.
' That state lives both in each student object (lPairID, lPairPosition) and in the
' frmDigiLab.lblStudentPair labels, which are indexed by student ID. For activity options,
' getIndexByActivityType turns a session type into the suffix of an INI value name, and
' getDefaultOptionsByActivityID supplies the fallback when no INI value is read.
' SetDefaultActivityOptions combines the two and pushes the result to modSystemManager. Pair ID 99
' and a pair label showing translated text 10628 or nothing are both treated as unpaired.
Option Strict Off
Option Explicit On

Imports System.Drawing
Imports Microsoft.VisualBasic.Compatibility
Partial Module modMain
	
	'===================
	' REGISTRY KEY NAMES
	'===================
	
	
	'For dismissing startup logos
	
	'===================
	' Public classes
	'===================
	
	'================
	' METHODS
	'================
	
	Public Function IsAllStudentsAnsweredGender(ByVal lSessionID As Integer, Optional ByRef remote As Boolean = False) As Boolean
		
		' The For Each loop below replaces this instance with each group member, so the New object
		' itself is never examined.
		Dim student As New clsStudent
		
		' Starting at True means an empty group, or one with no connected member in this session,
		' counts as all answered.
		IsAllStudentsAnsweredGender = True 'initiation
		
		For Each student In GROUP.cGroupMembers
			'if all students answered gender
			With student
				' Members that are disconnected or belong to another session are skipped and
				' cannot make the result False.
				If .bConnected Then
                    If .lSessionID = lSessionID Then
                        ' In operation mode 0 the answer is read from the screen: a student whose
                        ' pair label is hidden has not answered, and the first such student ends
                        ' the scan with False.
                        If UI.lOperMode = 0 Then
                            If Not frmDigiLab.lblStudentPair.Item(CShort(.lStudentID)).Visible Then 'If answered
                                IsAllStudentsAnsweredGender = False
                                Exit Function 'If no then teacher
                            End If
                        Else
                            ' When remote is True the stored gender of every checked student is
                            ' set to 1 before the test. This change stays on the student object
                            ' and guarantees that student passes.
                            If remote Then .sEnteredGenderID = 1
                            ' Only the strings "1" and "2" pass. An empty value or any other value
                            ' returns False at the first such student, so later members are not
                            ' examined.
                            Select Case .sEnteredGenderID
                                Case ""
                                    IsAllStudentsAnsweredGender = False
                                    Exit Function
                                Case "1", "2"
                                    .sEnteredGenderID = .sEnteredGenderID
                                Case Else
                                    IsAllStudentsAnsweredGender = False
                                    Exit Function
                            End Select
                        End If
                    End If
                End If
			End With
		Next student
		'set to nothing
		student = Nothing
		
	End Function
	
	'checks if ViP ID or Mobile number is write
	
	Public Function IsDuplicateIDs(ByVal lSessionID As Integer) As Boolean
		
		Dim STUDENT As New clsStudent
		Dim THISCOLECTION As New Collection
		Dim i, j As Integer
		Dim lErrCode As Integer
		Dim NODE As Object
		
		
		' The shared UI.cDuplicateIDs collection is emptied first, so afterwards it holds only the
		' duplicates found by this call.
		UI.ClearCollection(UI.cDuplicateIDs)
		
		'create collection of student IDs
		For	Each STUDENT In GROUP.cGroupMembers
			With STUDENT
				If .bConnected = True Then
					If .lSessionID = lSessionID Then
						THISCOLECTION.Add(.lStudentID)
					End If 
				End If 
			End With
		Next STUDENT
		
		'compare ID numbers adn if equals store in the derivative collection
		For	Each STUDENT In GROUP.cGroupMembers
			With STUDENT
				If .bConnected = True Then
					If .lSessionID = lSessionID Then
						i = 0
						' For each student, i counts how many listed students have the same
						' pair-label text as this one, including the student itself. With labels
						' "A", "A", "B", the two "A" students get i = 2 and the "B" student gets i
						' = 1.
						For	Each NODE In THISCOLECTION
							
                            If frmDigiLab.lblStudentPair(CType(NODE, Short)).Text = frmDigiLab.lblStudentPair(CShort(.lStudentID)).Text Then
                                i = i + 1
                            End If
						Next NODE
						
						
						
						' A count above 1 means another connected student in the session shows the
						' same label text. The result stays False, the function default, when no
						' student reaches this branch.
						If i > 1 Then
							IsDuplicateIDs = True
							
							'one of them (last)
                            For j = 1 To i
                                ' Keying by sRefKey means the inner repetitions, and later
                                ' students in the same duplicate set, add each student only once.
                                If Not KeyExistsInCollection(.sRefKey, UI.cDuplicateIDs, lErrCode) Then
                                    UI.cDuplicateIDs.Add(STUDENT, .sRefKey)
                                    ' RGB builds an OLE colour integer, and
                                    ' ColorTranslator.FromOle converts it to the Color the label
                                    ' expects. Each duplicate label is recoloured so the clash is
                                    ' visible.
                                    frmDigiLab.lblStudentPair(CShort(.lStudentID)).ForeColor = ColorTranslator.FromOle(RGB(255, 0, 128))
                                End If
                            Next j
                            
                        End If
					End If 
				End If 
			End With
		Next STUDENT
		
		STUDENT = Nothing
		THISCOLECTION = Nothing
	End Function
	
	''' <summary>
	''' Returns False without touching the collection when it or the key is Nothing, or when it is
	''' empty. Otherwise it returns Collection.Contains for the key, and any exception from that
	''' call gives False. lErrCode is set to 0 on the early and failure paths and left as passed in
	''' on a successful Contains.
	''' </summary>
	Public Function KeyExistsInCollection(ByVal vKey As String, ByRef cTestCollection As Collection, ByRef lErrCode As Integer) As Boolean
		
		
		If IsNothing(cTestCollection) Or IsNothing(vKey) Then
			lErrCode = 0
			KeyExistsInCollection = False
		Else
			If cTestCollection.Count = 0 Then
				lErrCode = 0
				KeyExistsInCollection = False
			Else
				Try 
					KeyExistsInCollection = cTestCollection.Contains(vKey)
                Catch ex As Exception
					KeyExistsInCollection = False
					lErrCode = 0
				End Try
			End If
		End If
		
	End Function
	
	'retrieves pair member name
	Public Function GetStudentNameByPairID(ByVal lPairID As Integer, ByRef sStudName As String, ByVal lSessionID As Integer) As String
		
		' Scans every member of the session, connected or not, and returns the name of a member in
		' pair lPairID whose name differs from sStudName. The loop never exits early, so with
		' several matches the last one in collection order wins. With none, the String result
		' stays Nothing.
		Dim STUDENT As New clsStudent
		
		For	Each STUDENT In GROUP.cGroupMembers
			With STUDENT
				If .lSessionID = lSessionID Then
					If .lPairID = lPairID And .sStudentName <> sStudName Then
						GetStudentNameByPairID = .sStudentName
					End If 
				End If 
			End With
		Next STUDENT
		
		STUDENT = Nothing
		
	End Function
	
	''' <summary>
	''' Returns the first member whose PortID and DeviceID both match, whatever its session or
	''' connection state. When no member matches, it writes both numbers to APPLOG and returns
	''' Nothing, so callers must test for Nothing.
	''' </summary>
	Public Function GetStudentByPortID(ByVal lPortID As Integer, ByVal lDeviceID As Integer) As clsStudent
		
		Dim retVal As clsStudent
		Dim oStudent As clsStudent
		
		retVal = Nothing
		For	Each oStudent In GROUP.cGroupMembers
			With oStudent
				If .PortID = lPortID And .DeviceID = lDeviceID Then
					retVal = oStudent
					Exit For
				End If
			End With
		Next oStudent
		
		oStudent = Nothing
		
		If retVal Is Nothing Then
			APPLOG.WriteLine("Could not find student ...  PortID: " & lPortID.ToString & "  DeviceID: " & lDeviceID.ToString)
		End If
		
		Return retVal
		
	End Function
	
	'only if that is a new pair
	Public Sub WriteGroupName(ByVal lPairID As Integer, ByVal lSessionID As Integer)
		
		' Every member of the session in pair lPairID, connected or not, gets lPairPosition 61,
		' and its pair label gets translated text 10581 through WriteShortName.
		Dim STUDENT As New clsStudent
		
		For	Each STUDENT In GROUP.cGroupMembers
			With STUDENT
				If .lSessionID = lSessionID Then
					If .lPairID = lPairID Then
						.lPairPosition = 61
						WriteShortName(TRANSLATION.Text(10581, ""), frmDigiLab.lblStudentPair.Item(CShort(.lStudentID)))
					End If 
				End If 
			End With
		Next STUDENT
		
		STUDENT = Nothing
	End Sub
	
	''' <summary>
	''' Builds an array of Short student IDs for members that are connected, present and on DeviceID
	''' (0 by default). WithInSession limits it to lSessionID, and UnpairedOnly narrows that
	''' further. UnpairedOnly is ignored when WithInSession is False.
	''' </summary>
	Public Function GetStudentsArray(Optional ByVal WithInSession As Boolean = False, Optional ByVal lSessionID As Integer = 0, Optional ByVal UnpairedOnly As Boolean = False, Optional ByVal DeviceID As Integer = 0) As Object
		
		Dim STUDENT As New clsStudent
		Dim alArray() As Short
		' The counter is both the number of IDs found and the next free index, and it is a Short.
		Dim lArraySize As Short
		
		For	Each STUDENT In GROUP.cGroupMembers
			With STUDENT
				If .bConnected And .Present And .DeviceID = DeviceID Then
					If WithInSession Then
						If .lSessionID = lSessionID Then
                            If UnpairedOnly Then
                                ' A member counts as unpaired when its pair ID is 99 or its pair
                                ' label shows translated text 10628 or is empty.
                                If .lPairID = 99 Or frmDigiLab.lblStudentPair.Item(CShort(.lStudentID)).Text = TRANSLATION.Text(10628, "") Or frmDigiLab.lblStudentPair.Item(CShort(.lStudentID)).Text = vbNullString Then
                                    ' The array grows by one slot for each match. After two
                                    ' matches it has indexes 0 and 1, and lArraySize is 2.
                                    ReDim Preserve alArray(lArraySize)
                                    alArray(lArraySize) = CShort(.lStudentID)
                                    lArraySize = lArraySize + 1
                                End If
                            Else
                                ReDim Preserve alArray(lArraySize)
                                alArray(lArraySize) = CShort(.lStudentID)
                                lArraySize = lArraySize + 1
                            End If
						End If
					Else
						ReDim Preserve alArray(lArraySize)
						alArray(lArraySize) = CShort(.lStudentID)
						lArraySize = lArraySize + 1
						
					End If
				End If 
			End With
		Next STUDENT
		
		' When nothing matched, the result is DBNull.Value rather than an empty array, so callers
		' must check for DBNull before indexing.
		If lArraySize > 0 Then
			GetStudentsArray = VB6.CopyArray(alArray)
		Else
			GetStudentsArray = System.DBNull.Value
		End If
		
		STUDENT = Nothing
	End Function
	
	''' <summary>
	''' A fixed table of default option values per session type. Boolean options give 0 or 1.
	''' MixSave gives 1, or 2 for ENGLISH_THROUGH_TV_SESSION and LISTEN_MODE. For example,
	''' PLAYBACK_SESSION with FreeModePossible gives 0.
	''' </summary>
	Public Function getDefaultOptionsByActivityID(ByVal lSesType As Integer, ByVal opt As ACTIVITY_OPTION) As Short
		
		' A session type or option not listed below falls through with this 0.
		getDefaultOptionsByActivityID = 0
		Select Case lSesType
			Case SESSION_TYPE.STEREO_SESSION
				If opt = ACTIVITY_OPTION.FeedbackSound Then getDefaultOptionsByActivityID = 1
				If opt = ACTIVITY_OPTION.FreeModePossible Then getDefaultOptionsByActivityID = 1
				If opt = ACTIVITY_OPTION.MixSave Then getDefaultOptionsByActivityID = 1
				If opt = ACTIVITY_OPTION.RecordMasterTrack Then getDefaultOptionsByActivityID = 1
				If opt = ACTIVITY_OPTION.RecordStudentTrack Then getDefaultOptionsByActivityID = 0
			Case SESSION_TYPE.ENGLISH_THROUGH_TV_SESSION, SESSION_TYPE.LISTEN_MODE
				If opt = ACTIVITY_OPTION.FeedbackSound Then getDefaultOptionsByActivityID = 1
				If opt = ACTIVITY_OPTION.FreeModePossible Then getDefaultOptionsByActivityID = 1
				If opt = ACTIVITY_OPTION.MixSave Then getDefaultOptionsByActivityID = 2
				If opt = ACTIVITY_OPTION.RecordMasterTrack Then getDefaultOptionsByActivityID = 0
				If opt = ACTIVITY_OPTION.RecordStudentTrack Then getDefaultOptionsByActivityID = 0
			Case SESSION_TYPE.STUDENT_ACTIVE_BROADCAST_SESSION
				If opt = ACTIVITY_OPTION.FeedbackSound Then getDefaultOptionsByActivityID = 1
				If opt = ACTIVITY_OPTION.FreeModePossible Then getDefaultOptionsByActivityID = 1
				If opt = ACTIVITY_OPTION.MixSave Then getDefaultOptionsByActivityID = 1
				If opt = ACTIVITY_OPTION.RecordMasterTrack Then getDefaultOptionsByActivityID = 1
				If opt = ACTIVITY_OPTION.RecordStudentTrack Then getDefaultOptionsByActivityID = 1
			Case SESSION_TYPE.SLIDE_PRESENTATION_SESSION
				If opt = ACTIVITY_OPTION.FeedbackSound Then getDefaultOptionsByActivityID = 1
				If opt = ACTIVITY_OPTION.FreeModePossible Then getDefaultOptionsByActivityID = 1
				If opt = ACTIVITY_OPTION.MixSave Then getDefaultOptionsByActivityID = 1
				If opt = ACTIVITY_OPTION.RecordMasterTrack Then getDefaultOptionsByActivityID = 0
				If opt = ACTIVITY_OPTION.RecordStudentTrack Then getDefaultOptionsByActivityID = 1
			Case SESSION_TYPE.PLAYBACK_SESSION
				If opt = ACTIVITY_OPTION.FeedbackSound Then getDefaultOptionsByActivityID = 1
				If opt = ACTIVITY_OPTION.FreeModePossible Then getDefaultOptionsByActivityID = 0
				If opt = ACTIVITY_OPTION.MixSave Then getDefaultOptionsByActivityID = 1
				If opt = ACTIVITY_OPTION.RecordMasterTrack Then getDefaultOptionsByActivityID = 0
				If opt = ACTIVITY_OPTION.RecordStudentTrack Then getDefaultOptionsByActivityID = 0
			Case SESSION_TYPE.MATCHING_SESSION
				If opt = ACTIVITY_OPTION.FeedbackSound Then getDefaultOptionsByActivityID = 0
				If opt = ACTIVITY_OPTION.FreeModePossible Then getDefaultOptionsByActivityID = 1
				If opt = ACTIVITY_OPTION.MixSave Then getDefaultOptionsByActivityID = 1
				If opt = ACTIVITY_OPTION.RecordMasterTrack Then getDefaultOptionsByActivityID = 1
				If opt = ACTIVITY_OPTION.RecordStudentTrack Then getDefaultOptionsByActivityID = 1
			Case SESSION_TYPE.MONOLOGUE_SESSION
				If opt = ACTIVITY_OPTION.FeedbackSound Then getDefaultOptionsByActivityID = 1
				If opt = ACTIVITY_OPTION.FreeModePossible Then getDefaultOptionsByActivityID = 1
				If opt = ACTIVITY_OPTION.MixSave Then getDefaultOptionsByActivityID = 1
				If opt = ACTIVITY_OPTION.RecordMasterTrack Then getDefaultOptionsByActivityID = 1
				If opt = ACTIVITY_OPTION.RecordStudentTrack Then getDefaultOptionsByActivityID = 1
            Case NEW_SESSION_TYPES.LECTURE_POOLING, NEW_SESSION_TYPES.NEW_CHAOD_LAB_ACTIVITY_REVERSED 'Activities 2012, 2019
                If opt = ACTIVITY_OPTION.FeedbackSound Then getDefaultOptionsByActivityID = 1
                If opt = ACTIVITY_OPTION.FreeModePossible Then getDefaultOptionsByActivityID = 0
                If opt = ACTIVITY_OPTION.MixSave Then getDefaultOptionsByActivityID = 1
                If opt = ACTIVITY_OPTION.RecordMasterTrack Then getDefaultOptionsByActivityID = 1
                If opt = ACTIVITY_OPTION.RecordStudentTrack Then getDefaultOptionsByActivityID = 1
            Case NEW_SESSION_TYPES.LECTURE_POOLING_OLD 'Activity 2010
                If opt = ACTIVITY_OPTION.FeedbackSound Then getDefaultOptionsByActivityID = 1
                If opt = ACTIVITY_OPTION.FreeModePossible Then getDefaultOptionsByActivityID = 0
                If opt = ACTIVITY_OPTION.MixSave Then getDefaultOptionsByActivityID = 1
                If opt = ACTIVITY_OPTION.RecordMasterTrack Then getDefaultOptionsByActivityID = 0
                If opt = ACTIVITY_OPTION.RecordStudentTrack Then getDefaultOptionsByActivityID = 1
            Case NEW_SESSION_TYPES.LECTURE_POOLING_WITH_PRESENTER 'Activity 2021
                If opt = ACTIVITY_OPTION.FeedbackSound Then getDefaultOptionsByActivityID = 1
                If opt = ACTIVITY_OPTION.FreeModePossible Then getDefaultOptionsByActivityID = 0
                If opt = ACTIVITY_OPTION.MixSave Then getDefaultOptionsByActivityID = 1
                If opt = ACTIVITY_OPTION.RecordMasterTrack Then getDefaultOptionsByActivityID = 1
                If opt = ACTIVITY_OPTION.RecordStudentTrack Then getDefaultOptionsByActivityID = 1
            Case NEW_SESSION_TYPES.READING_DISCUSSION 'Activity 2022
                If opt = ACTIVITY_OPTION.FeedbackSound Then getDefaultOptionsByActivityID = 1
                If opt = ACTIVITY_OPTION.FreeModePossible Then getDefaultOptionsByActivityID = 0
                If opt = ACTIVITY_OPTION.MixSave Then getDefaultOptionsByActivityID = 1
                If opt = ACTIVITY_OPTION.RecordMasterTrack Then getDefaultOptionsByActivityID = 1
                If opt = ACTIVITY_OPTION.RecordStudentTrack Then getDefaultOptionsByActivityID = 1
            Case NEW_SESSION_TYPES.REPORT_WRITING_SHARED, NEW_SESSION_TYPES.REPORT_WRITIG_FROM_FREE_FILES 'Activities 2018, 2020
                If opt = ACTIVITY_OPTION.FeedbackSound Then getDefaultOptionsByActivityID = 1
                If opt = ACTIVITY_OPTION.FreeModePossible Then getDefaultOptionsByActivityID = 0
                If opt = ACTIVITY_OPTION.MixSave Then getDefaultOptionsByActivityID = 1
                If opt = ACTIVITY_OPTION.RecordMasterTrack Then getDefaultOptionsByActivityID = 1
                If opt = ACTIVITY_OPTION.RecordStudentTrack Then getDefaultOptionsByActivityID = 1
            Case NEW_SESSION_TYPES.LECTURE_POOLING_OPEN_ANSWER 'Activity 2013
                If opt = ACTIVITY_OPTION.FeedbackSound Then getDefaultOptionsByActivityID = 1
                If opt = ACTIVITY_OPTION.FreeModePossible Then getDefaultOptionsByActivityID = 0
                If opt = ACTIVITY_OPTION.MixSave Then getDefaultOptionsByActivityID = 1
                If opt = ACTIVITY_OPTION.RecordMasterTrack Then getDefaultOptionsByActivityID = 0
                If opt = ACTIVITY_OPTION.RecordStudentTrack Then getDefaultOptionsByActivityID = 0
            Case NEW_SESSION_TYPES.PRONUNCIATION_ASSESSMENT 'Activity 2014
                If opt = ACTIVITY_OPTION.FeedbackSound Then getDefaultOptionsByActivityID = 1
                If opt = ACTIVITY_OPTION.FreeModePossible Then getDefaultOptionsByActivityID = 1
                If opt = ACTIVITY_OPTION.MixSave Then getDefaultOptionsByActivityID = 1
                If opt = ACTIVITY_OPTION.RecordMasterTrack Then getDefaultOptionsByActivityID = 0
                If opt = ACTIVITY_OPTION.RecordStudentTrack Then getDefaultOptionsByActivityID = 1
            Case NEW_SESSION_TYPES.DUAL_ROLE_PLAY 'Activity 2015
                If opt = ACTIVITY_OPTION.FeedbackSound Then getDefaultOptionsByActivityID = 1
                If opt = ACTIVITY_OPTION.FreeModePossible Then getDefaultOptionsByActivityID = 1
                If opt = ACTIVITY_OPTION.MixSave Then getDefaultOptionsByActivityID = 1
                If opt = ACTIVITY_OPTION.RecordMasterTrack Then getDefaultOptionsByActivityID = 0
                If opt = ACTIVITY_OPTION.RecordStudentTrack Then getDefaultOptionsByActivityID = 1
            Case NEW_SESSION_TYPES.PHRASE_MATCHING, NEW_SESSION_TYPES.EVA_FILE_BUILDER 'Activities 2016,2017
                If opt = ACTIVITY_OPTION.FeedbackSound Then getDefaultOptionsByActivityID = 0
                If opt = ACTIVITY_OPTION.FreeModePossible Then getDefaultOptionsByActivityID = 1
                If opt = ACTIVITY_OPTION.MixSave Then getDefaultOptionsByActivityID = 1
                If opt = ACTIVITY_OPTION.RecordMasterTrack Then getDefaultOptionsByActivityID = 1
                If opt = ACTIVITY_OPTION.RecordStudentTrack Then getDefaultOptionsByActivityID = 1
        End Select
		
	End Function
	
	

    ''' <summary>
    ''' Maps a session type to 1..20 and then subtracts 1, giving 0..19. SetDefaultActivityOptions
    ''' appends this to the INI value names. STEREO_SESSION gives 2, then 1, so its feedback key is
    ''' REGVAL_ACTIVITY_OPT_FEEDBACKSOUND &amp; "1".
    ''' </summary>
    Private Function getIndexByActivityType(ByVal lActivityType As Integer) As Short
        Select Case lActivityType 'getIndexByActivityType
            Case NEW_SESSION_TYPES.LECTURE_POOLING_OLD 'Activity 2010
                getIndexByActivityType = 1
            Case SESSION_TYPE.STEREO_SESSION
                getIndexByActivityType = 2
            Case SESSION_TYPE.STUDENT_ACTIVE_BROADCAST_SESSION
                getIndexByActivityType = 3
            Case SESSION_TYPE.SLIDE_PRESENTATION_SESSION
                getIndexByActivityType = 4
            Case SESSION_TYPE.PLAYBACK_SESSION
                getIndexByActivityType = 5
            Case SESSION_TYPE.ENGLISH_THROUGH_TV_SESSION
                getIndexByActivityType = 6
            Case SESSION_TYPE.MATCHING_SESSION
                getIndexByActivityType = 7
            Case SESSION_TYPE.MONOLOGUE_SESSION
                getIndexByActivityType = 8
            Case SESSION_TYPE.LISTEN_MODE
                getIndexByActivityType = 9
            Case NEW_SESSION_TYPES.LECTURE_POOLING 'Activity 2012
                getIndexByActivityType = 10
            Case NEW_SESSION_TYPES.LECTURE_POOLING_OPEN_ANSWER 'Activity 2013
                getIndexByActivityType = 11
            Case NEW_SESSION_TYPES.PRONUNCIATION_ASSESSMENT 'Activity 2014
                getIndexByActivityType = 12
            Case NEW_SESSION_TYPES.DUAL_ROLE_PLAY 'Activity 2015
                getIndexByActivityType = 13
            Case NEW_SESSION_TYPES.PHRASE_MATCHING 'Activity 2016
                getIndexByActivityType = 14
            Case NEW_SESSION_TYPES.EVA_FILE_BUILDER 'Activity 2017
                getIndexByActivityType = 15
            Case NEW_SESSION_TYPES.REPORT_WRITING_SHARED 'Activity 2018
                getIndexByActivityType = 16
            Case NEW_SESSION_TYPES.NEW_CHAOD_LAB_ACTIVITY_REVERSED 'Activity 2019
                getIndexByActivityType = 17
            Case NEW_SESSION_TYPES.REPORT_WRITIG_FROM_FREE_FILES 'Activity 2020
                getIndexByActivityType = 18
            Case NEW_SESSION_TYPES.LECTURE_POOLING_WITH_PRESENTER 'Activity 2021
                getIndexByActivityType = 19
            Case NEW_SESSION_TYPES.READING_DISCUSSION 'Activity 2022
                getIndexByActivityType = 20
        End Select
        ' For a type not listed above, the function value is still its default 0, so the result is
        ' -1.
        getIndexByActivityType -= 1 'switch to ARRAY
    End Function

	
	''' <summary>
	''' Returns False for the eight new session types in the first test and True for all others.
	''' When UI.Lab90 is set, four more types also return False.
	''' </summary>
	Public Function enableAdvancedButton(ByVal lSesType As Integer) As Boolean
		 Dim returnVal As Boolean

         If (lSesType = NEW_SESSION_TYPES.LECTURE_POOLING_OPEN_ANSWER Or lSesType = NEW_SESSION_TYPES.LECTURE_POOLING_OLD _
                Or lSesType = NEW_SESSION_TYPES.LECTURE_POOLING_WITH_PRESENTER Or lSesType = NEW_SESSION_TYPES.READING_DISCUSSION _
                Or lSesType = NEW_SESSION_TYPES.LECTURE_POOLING _
                Or lSesType = NEW_SESSION_TYPES.NEW_CHAOD_LAB_ACTIVITY_REVERSED _
                Or lSesType = NEW_SESSION_TYPES.PRONUNCIATION_ASSESSMENT _
                Or lSesType = NEW_SESSION_TYPES.DUAL_ROLE_PLAY) Then
             returnVal = False
         Else
             returnVal = True
         End If

        'added December 2015 Update Build Version 14
        If UI.Lab90 Then
            If lSesType = SESSION_TYPE.STUDENT_ACTIVE_BROADCAST_SESSION Or lSesType = SESSION_TYPE.SLIDE_PRESENTATION_SESSION Or _
                lSesType = NEW_SESSION_TYPES.REPORT_WRITIG_FROM_FREE_FILES _
                Or lSesType = NEW_SESSION_TYPES.REPORT_WRITING_SHARED Then
                returnVal = False
            End If
        End If

		enableAdvancedButton = returnVal
		
    End Function
	
	''' <summary>
	''' Fills the five activity options of the session from the INI file, falling back to the
	''' defaults table. It then applies the forced overrides and pushes record options and side tone
	''' to modSystemManager. The session must already be in UI.cSessions, because the string-keyed
	''' Item lookup raises an error when the key is missing.
	''' </summary>
	Public Sub SetDefaultActivityOptions(ByVal lSesType As Integer, ByVal lSessionID As Integer)

        Dim bRes As Boolean
        Dim bTempRes As Boolean
        Dim i As Integer
        Dim lActivityNum As Short

        With CType(UI.cSessions.Item(CStr(lSessionID)), clsSession)
			' This index becomes the suffix of every INI value name read below. Trim(CStr(9))
			' gives "9".
			lActivityNum = getIndexByActivityType(lSesType)
			'get option choosen
			bRes = GetIntegerValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_ACTIVITY_OPT_FEEDBACKSOUND & Trim(CStr(lActivityNum)), i, False)
			If Not bRes Then
				' Under Option Strict Off the Short default converts implicitly, so 0 becomes
				' False and 1 becomes True.
				.bFeedbackSound = getDefaultOptionsByActivityID(lSesType, ACTIVITY_OPTION.FeedbackSound)
			Else
				.bFeedbackSound = CBool(i)
			End If
			bRes = GetIntegerValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_ACTIVITY_OPT_RECORDMASTERTRACK & Trim(CStr(lActivityNum)), i, False)
			If Not bRes Then
				.bRecordMasterTrack = getDefaultOptionsByActivityID(lSesType, ACTIVITY_OPTION.RecordMasterTrack)
			Else
				.bRecordMasterTrack = CBool(i)
			End If
			bRes = GetIntegerValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_ACTIVITY_OPT_RECORDSTUDENTTRACK & Trim(CStr(lActivityNum)), i, False)
			If Not bRes Then 
				.bRecordStudentTrack = getDefaultOptionsByActivityID(lSesType, ACTIVITY_OPTION.RecordStudentTrack)
			Else
				.bRecordStudentTrack = CBool(i)
			End If
			' MixSave keeps the full integer rather than a Boolean, so a stored or default value
			' of 2 survives.
			bRes = GetIntegerValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_ACTIVITY_OPT_MIXSAVE & Trim(CStr(lActivityNum)), i, False)
			If Not bRes Then
				.lMixSave = getDefaultOptionsByActivityID(lSesType, ACTIVITY_OPTION.MixSave)
			Else
				.lMixSave = CShort(i)
			End If

			bRes = GetIntegerValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_ACTIVITY_OPT_FREEMODEPOSSIBLE & Trim(CStr(lActivityNum)), i, False)
			If Not bRes Then
				.bFreeModePossible = getDefaultOptionsByActivityID(lSesType, ACTIVITY_OPTION.FreeModePossible)
			Else
				.bFreeModePossible = CBool(i)
			End If

			
			' Only the LECTURE_POOLING and NEW_CHAOD_LAB_ACTIVITY_REVERSED branches act. All the
			' other listed types, and unlisted ones, change nothing here.
			Select Case lSesType
				Case SESSION_TYPE.STEREO_SESSION
					
				Case SESSION_TYPE.LISTEN_MODE
					
				Case SESSION_TYPE.ENGLISH_THROUGH_TV_SESSION
					
				Case SESSION_TYPE.STUDENT_ACTIVE_BROADCAST_SESSION
					
				Case SESSION_TYPE.SLIDE_PRESENTATION_SESSION
					
				Case SESSION_TYPE.PLAYBACK_SESSION
					
				Case SESSION_TYPE.MATCHING_SESSION
					
				Case SESSION_TYPE.MONOLOGUE_SESSION
					
                Case NEW_SESSION_TYPES.LECTURE_POOLING
                    ' The record options are sent at once with fixed values, and bTempRes stops
                    ' the generic call further down from overwriting them. Because this happens
                    ' before the MSU and operation-mode overrides, those overrides do not reach
                    ' the values sent for these two types.
                    modSystemManager.sm_Set_Record_Options(.lSessionID, 2, 1, 0)
                    bTempRes = True

                Case NEW_SESSION_TYPES.NEW_CHAOD_LAB_ACTIVITY_REVERSED
                    modSystemManager.sm_Set_Record_Options(.lSessionID, 2, 1, 0)
                    bTempRes = True
                Case NEW_SESSION_TYPES.LECTURE_POOLING_OLD
					
                Case NEW_SESSION_TYPES.LECTURE_POOLING_WITH_PRESENTER
					
                Case NEW_SESSION_TYPES.REPORT_WRITIG_FROM_FREE_FILES
					
                Case NEW_SESSION_TYPES.LECTURE_POOLING_OPEN_ANSWER
					
                Case NEW_SESSION_TYPES.REPORT_WRITING_SHARED
					
                Case NEW_SESSION_TYPES.PRONUNCIATION_ASSESSMENT
					
                Case NEW_SESSION_TYPES.DUAL_ROLE_PLAY
					
                Case NEW_SESSION_TYPES.PHRASE_MATCHING
					
                Case NEW_SESSION_TYPES.EVA_FILE_BUILDER
					
			End Select


            'Availability of many activities like "Free mode" and "Record Student track" should be denied to teacher if he has no MSU
            If (MSU.Exists = False) Then
                .bRecordMasterTrack = False
                .bRecordStudentTrack = False
                .bFreeModePossible = False
            End If

            '6813 To Status DTTS, TEP and DL - Teacher should not be allowed to record. '
            If (UI.lOperMode = OPER_MODE.Teep_mode Or UI.lOperMode = OPER_MODE.Dttp_mode) Then
                .bRecordMasterTrack = False
                .bRecordStudentTrack = False
                .bFreeModePossible = False
            End If
            If bTempRes = False Then
                ' The two record flags are sent as 1 or 0, and MixSave is sent as stored.
                modSystemManager.sm_Set_Record_Options(.lSessionID, IIf(.bRecordMasterTrack, 1, 0), IIf(.bRecordStudentTrack, 1, 0), .lMixSave)
            End If

            ' i is reused for the result code. Any nonzero code opens the DLL error window, where
            ' CInt shows a True feedback flag as -1.
            i = modSystemManager.smSetSideTone(.lSessionID, .bFeedbackSound)
            If i <> 0 Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetSideTone(" & .lSessionID & "," & CInt(.bFeedbackSound) & ")" & ERR_CANNOT_CONTINUE, False, "")
		End With
		
	End Sub
	
	
	''' <summary>
	''' Every branch, Case Else included, sets bStudRecorderLocked to True, so the result is the
	''' same for any session type. Afterwards sm_SetUAPModeFunction is called with 0 for the
	''' session.
	''' </summary>
	Public Sub SetDefaultStudentRecorderLockedState(ByVal lSesType As Integer, ByVal lSessionID As Integer)
		
		Dim THISSESSION As New clsSession
		' The New instance is replaced by the session stored under the string form of lSessionID.
		' A missing key raises an error here.
		THISSESSION = UI.cSessions.Item(CStr(lSessionID))
		
		Select Case lSesType
			Case SESSION_TYPE.STEREO_SESSION
				THISSESSION.bStudRecorderLocked = True
			Case SESSION_TYPE.LISTEN_MODE
				THISSESSION.bStudRecorderLocked = True
			Case SESSION_TYPE.ENGLISH_THROUGH_TV_SESSION
				THISSESSION.bStudRecorderLocked = True
			Case SESSION_TYPE.STUDENT_ACTIVE_BROADCAST_SESSION
				THISSESSION.bStudRecorderLocked = True
			Case SESSION_TYPE.SLIDE_PRESENTATION_SESSION
				THISSESSION.bStudRecorderLocked = True
			Case SESSION_TYPE.PLAYBACK_SESSION
				THISSESSION.bStudRecorderLocked = True
			Case SESSION_TYPE.MATCHING_SESSION
				THISSESSION.bStudRecorderLocked = True
			Case SESSION_TYPE.MONOLOGUE_SESSION
				THISSESSION.bStudRecorderLocked = True
            Case NEW_SESSION_TYPES.LECTURE_POOLING
                THISSESSION.bStudRecorderLocked = True
            Case NEW_SESSION_TYPES.NEW_CHAOD_LAB_ACTIVITY_REVERSED
                THISSESSION.bStudRecorderLocked = True
            Case NEW_SESSION_TYPES.LECTURE_POOLING_OLD
                THISSESSION.bStudRecorderLocked = True
            Case NEW_SESSION_TYPES.LECTURE_POOLING_OPEN_ANSWER
                THISSESSION.bStudRecorderLocked = True
            Case Else
				THISSESSION.bStudRecorderLocked = True
		End Select
		'do not know what is it may be to clear variable
		Call modSystemManager.sm_SetUAPModeFunction(lSessionID, 0)
		
		THISSESSION = Nothing
		
	End Sub
	
	'unmarks interrupted students
	Public Sub UnpairInterruptedStudents(ByVal lSessionID As Integer, ByRef DeviceID As Integer)
		
		' Connected, present members of the session on DeviceID whose pair label shows translated
		' text 10628 or is empty get pair ID 99. That is the value GetStudentsArray and
		' GetNextFreePairNrandStudentsCollection treat as unpaired. DeviceID is passed ByRef but
		' not changed.
		Dim STUDENT As New clsStudent
		
		For	Each STUDENT In GROUP.cGroupMembers
			With STUDENT
				If .bConnected And .Present And .DeviceID = DeviceID Then
					If .lSessionID = lSessionID Then
                        If frmDigiLab.lblStudentPair.Item(CShort(.lStudentID)).Text = TRANSLATION.Text(10628, "") Or frmDigiLab.lblStudentPair.Item(CShort(.lStudentID)).Text = vbNullString Then .lPairID = 99
                    End If
				End If 
			End With
		Next STUDENT
		
		STUDENT = Nothing
	End Sub
	
	'defines pair to add member
	Private Function GetNextFreePairNrandStudentsCollection(ByRef cUnpairedStudents As Collection, ByRef lSessionID As Integer, ByRef lGroupSize As Integer, ByRef DeviceID As Integer) As Short
		
		' Ends as the highest pair ID below 99 among the session's members on this device, or 0
		' when there is none.
		Dim sLastPairNr As Short 'holds last pair number in scanning membership
		' Counts members that have the final sLastPairNr. It resets to 1 whenever a higher pair ID
		' is found.
		Dim lFreeStudents As Short 'holds free spaces count in forming group
		
		Dim STUDENT As clsStudent
		
		'retrieves last pair and free slice numbers for Group
		For	Each STUDENT In GROUP.cGroupMembers
			With STUDENT
				If .DeviceID = DeviceID Then
					If .lSessionID = lSessionID Then
						If .lPairID = sLastPairNr Then
							lFreeStudents = lFreeStudents + 1
						Else
							If .lPairID > sLastPairNr And .lPairID < 99 Then
								sLastPairNr = .lPairID
								lFreeStudents = 1
							End If 
						End If 
					End If 
				End If 
			End With
		Next STUDENT
		
		'puts students not marked as dissconnected in pairs to Collection
		'that can be changed on accurate checking
		For	Each STUDENT In GROUP.cGroupMembers
			With STUDENT
				If .DeviceID = DeviceID Then
                    ' And binds tighter than Or, so a member of the last pair is added only while
                    ' that pair is not full. Unpaired members (pair 99, label text 10628 or an
                    ' empty label) are always added. IDs are appended to the caller's collection,
                    ' which is not cleared first.
                    If .bConnected And .Present And .lSessionID = lSessionID And (.lPairID = 99 Or frmDigiLab.lblStudentPair.Item(CShort(.lStudentID)).Text = TRANSLATION.Text(10628, "") Or frmDigiLab.lblStudentPair.Item(CShort(.lStudentID)).Text = vbNullString Or .lPairID = sLastPairNr And Not lFreeStudents = lGroupSize) Then
                        cUnpairedStudents.Add(.lStudentID)
                    End If
                End If
			End With
		Next STUDENT
		
		' A full last pair means the next pair number is used: 2 becomes 3 in the example above.
		' Otherwise the last pair still has room and its own number is returned.
		If lFreeStudents = lGroupSize Then
			Return sLastPairNr + 1
		Else
			Return sLastPairNr
		End If
		
	End Function
	
End Module
