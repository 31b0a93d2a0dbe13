' Declares the system-manager library entry points that the teacher console calls: sessions,
' recording, audio and video routing, bookmarks, calls, quizzes and media units. It also holds the
' Visual Basic handlers for the library's callbacks. smUAPCallback, smSaveCallback and
' smMoveCallback register the delegate types declared here. The library then calls handlers of
' those shapes with unit display data or transfer results. The display handlers find the seat in
' GROUP.cGroupMembers by device and port, store the decoded state on that clsStudent, and redraw
' the student recorder window only while UI.bStudRecWindowVisible is set. The wrappers below the
' declarations loop over the group members and pass each matching seat to one library call,
' stopping at the first nonzero result.
Option Strict Off
Option Explicit On

''' <summary>
''' The system-manager (sysman.dll) calls of the teacher console beside those that
''' 002_Config/src/modSystemManager.vb declares, and the callbacks through which the library reports
''' the student units' displays and file transfers. The entry points follow the naming of the 002
''' declarations (every argument passed as a 32-bit value).
''' </summary>
Partial Module modSystemManager

	''' <summary>
	''' What a student call set up from the seat's context menu does.
	''' </summary>
	Public Enum STUDENT_CALL_MODE As Integer
		SM_CALL_MODE_NONE = 0
		SM_CALL_MODE_STUDENT_CALL = 1
		''' <summary>
		''' Mode values travel as plain integers, as the lMode and lModeOld arguments of
		''' smSetStudentCall take them.
		''' </summary>
		SM_CALL_MODE_PRIVATE_DISCUSSION = 2
		SM_CALL_MODE_REMOVE_FROM_GROUP = 3
	End Enum

	''' <summary>
	''' Display data of one student unit: device (MSU/CU number), port on it, and the text the unit
	''' shows (7-segment counter, LCD symbols, LEDs).
	''' </summary>
	Public Delegate Sub oma_smGetUAP_7Segments_delegate(ByVal lDeviceID As Integer, ByVal lPortID As Integer, ByVal sData As String)
	''' <summary>
	''' Same shape as the 7-segment delegate; smUAPCallback takes one delegate of each of the three
	''' display kinds, in the order 7-segment, LCD, LED.
	''' </summary>
	Public Delegate Sub oma_smGetUAP_LCD_delegate(ByVal lDeviceID As Integer, ByVal lPortID As Integer, ByVal sData As String)
	''' <summary>
	''' The LED delegate receives one character per lamp, which smGetUAP_LED reads.
	''' </summary>
	Public Delegate Sub oma_smGetUAP_LED_delegate(ByVal lDeviceID As Integer, ByVal lPortID As Integer, ByVal sData As String)
	''' <summary>
	''' End of a track save (smSaveWavFile) or of a file move to an MSU (smMoveWavFile); lResult 0
	''' is success.
	''' </summary>
	Public Delegate Sub smSaveWavCallback_delegate(ByVal lStudentID As Integer, ByVal lResult As Integer)
	''' <summary>
	''' Registered through smMoveCallback, while the save delegate goes through smSaveCallback; here
	''' the first argument is the device, not the student.
	''' </summary>
	Public Delegate Sub oma_smMoveWavCallback_delegate(ByVal lDeviceID As Integer, ByVal lResult As Integer)

	''' <summary>
	''' The calls below bind by their Alias export name, not by the Visual Basic name, so renaming a
	''' declaration changes nothing on the library side but changing an alias breaks the binding at
	''' the first call.
	''' </summary>
	Public Declare Function sm_Set_Record_Options Lib "sysman.dll" Alias "?sm_Set_Record_Options@@YGJJJJJ@Z" (ByVal lSessionID As Integer, ByVal lMasterTrack As Integer, ByVal lStudentTrack As Integer, ByVal lMixSave As Integer) As Integer
	Public Declare Function sm_Set_SessionAudioSource Lib "sysman.dll" Alias "?sm_Set_SessionAudioSource@@YGJJJ@Z" (ByVal lSessionID As Integer, ByVal lLineID As Integer) As Integer
	Public Declare Function sm_SetUAPModeFunction Lib "sysman.dll" Alias "?sm_SetUAPModeFunction@@YGJJJ@Z" (ByVal lSessionID As Integer, ByVal lMode As Integer) As Integer
	Public Declare Function smAddSessionMember Lib "sysman.dll" Alias "?smAddSessionMember@@YGJJJ@Z" (ByVal lSessionID As Integer, ByVal lStudentID As Integer) As Integer
	''' <summary>
	''' A Byte() argument goes to the library as a pointer to the array's data, so the caller must
	''' encode the file name into the bytes in the form the library reads.
	''' </summary>
	Public Declare Function smAODAssociateC Lib "sysman.dll" Alias "?smAODAssociateC@@YGJJJ@Z" (ByVal lAodID As Integer, ByVal abFileName As Byte()) As Integer
	Public Declare Function smAODMaxId Lib "sysman.dll" Alias "?smAODMaxId@@YGJJ@Z" (ByVal lMaxID As Integer) As Integer
	Public Declare Function smAODReport Lib "sysman.dll" Alias "?smAODReport@@YGJXZ" () As Integer
	Public Declare Function smAODRun Lib "sysman.dll" Alias "?smAODRun@@YGJXZ" () As Integer
	Public Declare Function smAODSelect Lib "sysman.dll" Alias "?smAODSelect@@YGJJJ@Z" (ByVal lStudentID As Integer, ByVal lAodID As Integer) As Integer
	Public Declare Function smAODWidth Lib "sysman.dll" Alias "?smAODWidth@@YGJJJ@Z" (ByVal lSessionID As Integer, ByVal lDigits As Integer) As Integer
	Public Declare Function smCreateDemand Lib "sysman.dll" Alias "?smCreateDemand@@YGJJJJ@Z" (ByVal lLineID As Integer, ByVal lStudentID As Integer, ByVal lLength As Integer) As Integer
	Public Declare Function smCreateEmptyC Lib "sysman.dll" Alias "?smCreateEmptyC@@YGJJJ@Z" (ByVal abFileName As Byte(), ByVal lSessionID As Integer) As Integer
	Public Declare Function smCreateFixed Lib "sysman.dll" Alias "?smCreateFixed@@YGJJJ@Z" (ByVal lLength As Integer, ByVal lSessionID As Integer) As Integer
	Public Declare Function smCreateFixedLibrary Lib "sysman.dll" Alias "?smCreateFixedLibrary@@YGJJJ@Z" (ByVal lLength As Integer, ByVal lStudentID As Integer) As Integer
	''' <summary>
	''' A ByVal String in a Declare is marshalled as an ANSI, null-terminated copy, so characters
	''' outside the system code page do not reach the library intact.
	''' </summary>
	Public Declare Function smCreateLibrary Lib "sysman.dll" Alias "?smCreateLibrary@@YGJJJ@Z" (ByVal sFileName As String, ByVal lStudentID As Integer) As Integer
	Public Declare Function smEnableStudent Lib "sysman.dll" Alias "?smEnableStudent@@YGJJ@Z" (ByVal lStudentID As Integer) As Integer
	Public Declare Function smExitSystem Lib "sysman.dll" Alias "?smExitSystem@@YGJXZ" () As Integer
	Public Declare Function smGet7Segment Lib "sysman.dll" Alias "?smGet7Segment@@YGJJ@Z" (ByVal lStudentID As Integer) As Integer
	Public Declare Function smGetBookmark Lib "sysman.dll" Alias "?smGetBookmark@@YGJJJJ@Z" (ByVal lTarget As Integer, ByVal lID As Integer, ByVal lIndex As Integer) As Integer
	Public Declare Function smGetLCD Lib "sysman.dll" Alias "?smGetLCD@@YGJJ@Z" (ByVal lStudentID As Integer) As Integer
	Public Declare Function smGetLED Lib "sysman.dll" Alias "?smGetLED@@YGJJ@Z" (ByVal lStudentID As Integer) As Integer
	Public Declare Function smGetSessionTapeCount Lib "sysman.dll" Alias "?smGetSessionTapeCount@@YGJJ@Z" (ByVal lSessionID As Integer) As Integer
	Public Declare Function smGetVDVersion Lib "sysman.dll" Alias "?smGetVDVersion@@YGJXZ" () As Integer
	Public Declare Function smGroupSessionMembers Lib "sysman.dll" Alias "?smGroupSessionMembers@@YGJJ@Z" (ByVal lSessionID As Integer) As Integer
	Public Declare Function smInitSystem Lib "sysman.dll" Alias "?smInitSystem@@YGJJ@Z" (ByVal lComPort As Integer) As Integer
	Public Declare Function smModelForwardingPort Lib "sysman.dll" Alias "?smModelForwardingPort@@YGJJ@Z" (ByVal lPort As Integer) As Integer
	''' <summary>
	''' The library holds on to the delegate, so the caller must keep that delegate object
	''' referenced for as long as callbacks may arrive, or the garbage collector can reclaim it.
	''' </summary>
	Public Declare Function smMoveCallback Lib "sysman.dll" Alias "?smMoveCallback@@YGJJ@Z" (ByVal lCallBack As oma_smMoveWavCallback_delegate) As Integer
	Public Declare Function smMoveWavFile Lib "sysman.dll" Alias "?smMoveWavFile@@YGJJJJ@Z" (ByVal lDeviceID As Integer, ByVal sFileName As String, ByVal sIpAddress As String) As Integer
	Public Declare Function smMSUTimers Lib "sysman.dll" Alias "?smMSUTimers@@YGJXZ" () As Integer
	Public Declare Function smPhoneClean Lib "sysman.dll" Alias "?smPhoneClean@@YGJJ@Z" (ByVal lSessionID As Integer) As Integer
	Public Declare Function smPhoneUngroup Lib "sysman.dll" Alias "?smPhoneUngroup@@YGJJ@Z" (ByVal lStudentID As Integer) As Integer
	Public Declare Function smRemoveFromGroup Lib "sysman.dll" Alias "?smRemoveFromGroup@@YGJJ@Z" (ByVal lStudentID As Integer) As Integer
	Public Declare Function smRemoveGrouping Lib "sysman.dll" Alias "?smRemoveGrouping@@YGJJ@Z" (ByVal lSessionID As Integer) As Integer
	Public Declare Function smRestoreBookmark Lib "sysman.dll" Alias "?smRestoreBookmark@@YGJJJJ@Z" (ByVal lStudentID As Integer, ByVal lIndex As Integer, ByVal lTapeCount As Integer) As Integer
	Public Declare Function smSaveCallback Lib "sysman.dll" Alias "?smSaveCallback@@YGJJ@Z" (ByVal lCallBack As smSaveWavCallback_delegate) As Integer
	''' <summary>
	''' Boolean arguments of a Declare are marshalled as 4-byte Win32 BOOL values, in keeping with
	''' the 32-bit arguments of the other calls.
	''' </summary>
	Public Declare Function smSaveWavFile Lib "sysman.dll" Alias "?smSaveWavFile@@YGJJJJJJ@Z" (ByVal lStudentID As Integer, ByVal lTarget As Integer, ByVal sFileName As String, ByVal bFreeMode As Boolean, ByVal bKeepChanges As Boolean) As Integer
	''' <summary>
	''' Callers that omit bKeepChanges pass False.
	''' </summary>
	Public Declare Function smSaveWavFiles Lib "sysman.dll" Alias "?smSaveWavFiles@@YGJJJJ@Z" (ByVal lSessionID As Integer, ByVal lTarget As Integer, Optional ByVal bKeepChanges As Boolean = False) As Integer
	Public Declare Function smSelfAssociateC Lib "sysman.dll" Alias "?smSelfAssociateC@@YGJJJ@Z" (ByVal lIndex As Integer, ByVal abFileName As Byte()) As Integer
	Public Declare Function smSelfAssociateReset Lib "sysman.dll" Alias "?smSelfAssociateReset@@YGJXZ" () As Integer
	Public Declare Function smSelfSelect Lib "sysman.dll" Alias "?smSelfSelect@@YGJJJJJJ@Z" (ByVal lStudentID As Integer, ByVal lDeviceID As Integer, ByVal lLineID As Integer, ByVal lSelect As Integer, ByVal lMode As Integer) As Integer
	Public Declare Function smSendPairInfo Lib "sysman.dll" Alias "?smSendPairInfo@@YGJJJ@Z" (ByVal lSessionID As Integer, ByVal bUnpair As Boolean) As Integer
	Public Declare Function smSendPhoneGroupInfo Lib "sysman.dll" Alias "?smSendPhoneGroupInfo@@YGJJJ@Z" (ByVal lStudentID As Integer, ByVal lGroup As Integer) As Integer
	Public Declare Function smSetActivityType Lib "sysman.dll" Alias "?smSetActivityType@@YGJJJ@Z" (ByVal lSessionID As Integer, ByVal lActivityType As Integer) As Integer
	Public Declare Function smSetAllCall Lib "sysman.dll" Alias "?smSetAllCall@@YGJJ@Z" (ByVal lState As Integer) As Integer
	Public Declare Function smSetAllStudentAudioSource Lib "sysman.dll" Alias "?smSetAllStudentAudioSource@@YGJJ@Z" (ByVal lLineID As Integer) As Integer
	Public Declare Function smSetAnsweringStudent Lib "sysman.dll" Alias "?smSetAnsweringStudent@@YGJJJ@Z" (ByVal lStudentID As Integer, ByVal lState As Integer) As Integer
	Public Declare Function smSetAOD Lib "sysman.dll" Alias "?smSetAOD@@YGJJ@Z" (ByVal lLength As Integer) As Integer
	Public Declare Function smSetBookmark Lib "sysman.dll" Alias "?smSetBookmark@@YGJJJJJ@Z" (ByVal lTarget As Integer, ByVal lID As Integer, ByVal lIndex As Integer, ByVal lState As Integer) As Integer
	Public Declare Function smSetLongDistanceMode Lib "sysman.dll" Alias "?smSetLongDistanceMode@@YGJJJ@Z" (ByVal lSessionID As Integer, ByVal lMode As Integer) As Integer
	Public Declare Function smSetMasterRecState Lib "sysman.dll" Alias "?smSetMasterRecState@@YGJJJ@Z" (ByVal lSessionID As Integer, ByVal lState As Integer) As Integer
	Public Declare Function smSetMax Lib "sysman.dll" Alias "?smSetMax@@YGJJ@Z" (ByVal lSeconds As Integer) As Integer
	Public Declare Function smSetModelGroup Lib "sysman.dll" Alias "?smSetModelGroup@@YGJJ@Z" (ByVal lState As Integer) As Integer
	Public Declare Function smSetQUIZAnswer Lib "sysman.dll" Alias "?smSetQUIZAnswer@@YGJJJ@Z" (ByVal lStudentID As Integer, ByVal lAnswer As Integer) As Integer
	Public Declare Function smSetQUIZEntryType Lib "sysman.dll" Alias "?smSetQUIZEntryType@@YGJJJ@Z" (ByVal lSessionID As Integer, ByVal lEntryType As Integer) As Integer
	Public Declare Function smSetSACall Lib "sysman.dll" Alias "?smSetSACall@@YGJJ@Z" (ByVal lState As Integer) As Integer
	Public Declare Function smSetSessionAudioSourceWithoutStarting Lib "sysman.dll" Alias "?smSetSessionAudioSourceWithoutStarting@@YGJJJ@Z" (ByVal lSessionID As Integer, ByVal lLineID As Integer) As Integer
	Public Declare Function smSetSessionCall Lib "sysman.dll" Alias "?smSetSessionCall@@YGJJJ@Z" (ByVal lSessionID As Integer, ByVal lState As Integer) As Integer
	Public Declare Function smSetSessionEdit Lib "sysman.dll" Alias "?smSetSessionEdit@@YGJJJ@Z" (ByVal lSessionID As Integer, ByVal lState As Integer) As Integer
	Public Declare Function smSetSessionModelStudent Lib "sysman.dll" Alias "?smSetSessionModelStudent@@YGJJJ@Z" (ByVal lStudentID As Integer, ByVal lSessionID As Integer) As Integer
	Public Declare Function smSetSessionState Lib "sysman.dll" Alias "?smSetSessionState@@YGJJJ@Z" (ByVal lSessionID As Integer, ByVal lState As Integer) As Integer
	Public Declare Function smSetSideTone Lib "sysman.dll" Alias "?smSetSideTone@@YGJJJ@Z" (ByVal lSessionID As Integer, ByVal lState As Integer) As Integer
	Public Declare Function smSetStudentAudioSource Lib "sysman.dll" Alias "?smSetStudentAudioSource@@YGJJJJJ@Z" (ByVal lSessionID As Integer, ByVal lStudentID As Integer, ByVal lLineID As Integer, ByVal lLocal As Integer) As Integer
	Public Declare Function smSetStudentCall Lib "sysman.dll" Alias "?smSetStudentCall@@YGJJJJJ@Z" (ByVal lStudentID As Integer, ByVal lState As Integer, ByVal lMode As Integer, ByVal lModeOld As Integer) As Integer
	Public Declare Function smSetStudentPresence Lib "sysman.dll" Alias "?smSetStudentPresence@@YGJJJ@Z" (ByVal lStudentID As Integer, ByVal lState As Integer) As Integer
	Public Declare Function smSetTapecount Lib "sysman.dll" Alias "?smSetTapecount@@YGJJJ@Z" (ByVal lSessionID As Integer, ByVal lTapeCount As Integer) As Integer
	Public Declare Function smSetUAPEntryCount Lib "sysman.dll" Alias "?smSetUAPEntryCount@@YGJJJ@Z" (ByVal lSessionID As Integer, ByVal lCount As Integer) As Integer
	Public Declare Function smSetVideoForStudent Lib "sysman.dll" Alias "?smSetVideoForStudent@@YGJJJ@Z" (ByVal lConnectionID As Integer, ByVal lVideoSource As Integer) As Integer
	Public Declare Function smSetVideoForTeacher1 Lib "sysman.dll" Alias "?smSetVideoForTeacher1@@YGJJ@Z" (ByVal lVideoSource As Integer) As Integer
	Public Declare Function smStartIntercom Lib "sysman.dll" Alias "?smStartIntercom@@YGJJ@Z" (ByVal lStudentID As Integer) As Integer
	Public Declare Function smStartMonitor Lib "sysman.dll" Alias "?smStartMonitor@@YGJJJ@Z" (ByVal lModality As Integer, ByVal lSessionID As Integer) As Integer
	Public Declare Function smStoreBookmark Lib "sysman.dll" Alias "?smStoreBookmark@@YGJJJJ@Z" (ByVal lSessionID As Integer, ByVal lIndex As Integer, ByVal lTapeCount As Integer) As Integer
	Public Declare Function smSTS Lib "sysman.dll" Alias "?smSTS@@YGJJJ@Z" (ByVal lSourceType As Integer, ByVal lStudentID As Integer) As Integer
	Public Declare Function smSTSBooth Lib "sysman.dll" Alias "?smSTSBooth@@YGJJJJ@Z" (ByVal lStudentID As Integer, ByVal lPartnerID As Integer, ByVal lInterpreterID As Integer) As Integer
	Public Declare Function smSTSDelegate Lib "sysman.dll" Alias "?smSTSDelegate@@YGJJ@Z" (ByVal lStudentID As Integer) As Integer
	Public Declare Function smSTSNewUAP Lib "sysman.dll" Alias "?smSTSNewUAP@@YGJJJJ@Z" (ByVal lStudentID As Integer, ByVal lDeviceID As Integer, ByVal lLineID As Integer) As Integer
	Public Declare Function smSTSObserver Lib "sysman.dll" Alias "?smSTSObserver@@YGJJ@Z" (ByVal lStudentID As Integer) As Integer
	Public Declare Function smTapeExtend Lib "sysman.dll" Alias "?smTapeExtend@@YGJJJ@Z" (ByVal lLength As Integer, ByVal lSessionID As Integer) As Integer
	Public Declare Function smTeacherCall Lib "sysman.dll" Alias "?smTeacherCall@@YGJJJ@Z" (ByVal lStudentID As Integer, ByVal lState As Integer) As Integer
	''' <summary>
	''' All three display delegates are registered in one call, so all three must be supplied
	''' together.
	''' </summary>
	Public Declare Function smUAPCallback Lib "sysman.dll" Alias "?smUAPCallback@@YGJJJJ@Z" (ByVal l7Segments As oma_smGetUAP_7Segments_delegate, ByVal lLCD As oma_smGetUAP_LCD_delegate, ByVal lLED As oma_smGetUAP_LED_delegate) As Integer
	Public Declare Function smUAPClear Lib "sysman.dll" Alias "?smUAPClear@@YGJJ@Z" (ByVal lStudentID As Integer) As Integer
	Public Declare Function smUnDemand Lib "sysman.dll" Alias "?smUnDemand@@YGJJ@Z" (ByVal lStudentID As Integer) As Integer
	Public Declare Function smUnSTS Lib "sysman.dll" Alias "?smUnSTS@@YGJJ@Z" (ByVal lStudentID As Integer) As Integer

	''' <summary>
	''' Loads a WAV file of the MSU as the session's media (the ELICE media source).
	''' </summary>
	Public Declare Function loadWav Lib "sysman.dll" Alias "?loadWav@@YGJJ@Z" (ByVal sFileName As String) As Integer
	''' <summary>
	''' Synchronises the MSU with device ID lDeviceID (1-3: MSU2-MSU4) with the master unit.
	''' </summary>
	Public Declare Function smSync Lib "sysman.dll" Alias "?smSync@@YGJJ@Z" (ByVal lDeviceID As Integer) As Integer

	''' <summary>
	''' smSync, with the unit's sync marked in progress until the unit reports it done (32846).
	''' </summary>
	Public Function my_smSync(ByVal lDeviceID As Integer) As Integer
		' Device IDs 0 to 3 raise the matching in-progress flag; any other ID raises none but is
		' still passed to smSync.
		Select Case lDeviceID
			Case 0
				' The flag is raised before the library call, so it is already set whatever the
				' library reports while smSync runs.
				MSU_1_sync_progress = True
			Case 1
				MSU_2_sync_progress = True
			Case 2
				MSU_3_sync_progress = True
			Case 3
				MSU_4_sync_progress = True
		End Select
		' The library's result is returned unchanged, and the flag stays raised whatever that
		' result is.
		Return smSync(lDeviceID)
	End Function

	''' <summary>
	''' Creates the self-access seats in the library, as smCreateStudents does for the others.
	''' </summary>
	Public Function smCreateSelfAccessStudents() As Boolean
		' Seats without bSelfAccess are skipped, so a group with no self-access seats, or an empty
		' group, returns True without any library call.
		Dim oStudent As clsStudent
		Dim lRetVal As Integer
		For Each oStudent In GROUP.cGroupMembers
			If oStudent.bSelfAccess Then
				' The call is logged with its exact arguments before it is made, so the log shows
				' the seat that failed when the loop stops.
				APPLOG.WriteLine("-> smSelfSelect(" & oStudent.lStudentID & "," & oStudent.DeviceID & "," & oStudent.LineID & ",1,0)")
				' The constant arguments 1 and 0 are the lSelect and lMode of smSelfSelect, the
				' same for every self-access seat.
				lRetVal = smSelfSelect(oStudent.lStudentID, oStudent.DeviceID, oStudent.LineID, 1, 0)
				' The first nonzero result ends the loop; seats already selected stay selected,
				' and later seats are not sent.
				If lRetVal <> 0 Then Return False
			End If
		Next oStudent
		Return True
	End Function

	''' <summary>
	''' Tells the library which seats sit side by side as stereo pairs (the pair ID read from the
	''' layout); seats with no pair are left alone.
	''' </summary>
	Public Function smCreateStereos() As Boolean
		' Each paired seat is sent on its own, so both seats of a pair each report the shared pair
		' ID.
		Dim oStudent As clsStudent
		Dim lRetVal As Integer
		For Each oStudent In GROUP.cGroupMembers
			' Pair ID 0 and pair ID 99 both mean the seat has no stereo partner; And evaluates
			' both tests, which is harmless here.
			If oStudent.lPairID <> 0 And oStudent.lPairID <> 99 Then
				lRetVal = smSendPhoneGroupInfo(oStudent.lStudentID, oStudent.lPairID)
				' As in the self-access loop, the first failing seat stops the loop and returns
				' False.
				If lRetVal <> 0 Then Return False
			End If
		Next oStudent
		Return True
	End Function

	''' <summary>
	''' Linear search returning the first member whose device and port both match, or Nothing when
	''' no seat sits at that unit and port, as for a panel not in the layout.
	''' </summary>
	Private Function FindUnitStudent(ByVal lDeviceID As Integer, ByVal lPortID As Integer) As clsStudent
		Dim oStudent As clsStudent
		For Each oStudent In GROUP.cGroupMembers
			If oStudent.DeviceID = lDeviceID And oStudent.PortID = lPortID Then Return oStudent
		Next oStudent
		Return Nothing
	End Function

	''' <summary>
	''' The 7-segment text of a unit (8 characters; the fourth is the colon).
	''' </summary>
	Public Sub smGetUAP_7Segments(ByVal lDeviceID As Integer, ByVal lPortID As Integer, ByVal sData As String)
		' Callbacks for units that no seat matches are dropped silently.
		Dim oStudent As clsStudent = FindUnitStudent(lDeviceID, lPortID)
		If oStudent Is Nothing Then Exit Sub
		oStudent.s7Segment = sData
		' Mid is 1-based, so this reads the fourth character; for "012:3456" it is ":" and bColon
		' becomes True, while text shorter than four characters gives "" and False.
		oStudent.bColon = (Mid(sData, 4, 1) = ":")
		' The stored text is kept even while the window is hidden, so opening it later can draw
		' the latest value.
		If UI.bStudRecWindowVisible Then frmStudRecControls.Show7SegmentsInLCD()
	End Sub

	''' <summary>
	''' The LCD symbols of a unit, one character a symbol: "1" at position i sets bit i-1.
	''' </summary>
	Public Sub smGetUAP_LCD(ByVal lDeviceID As Integer, ByVal lPortID As Integer, ByVal sData As String)
		' The seat is looked up before the bits are built, and the sub exits early if there is
		' none.
		Dim oStudent As clsStudent = FindUnitStudent(lDeviceID, lPortID)
		Dim i As Integer
		Dim lSegments As Integer
		If oStudent Is Nothing Then Exit Sub
		' For "101" the loop sets bit 0 and bit 2, giving 5; characters other than "1" leave their
		' bit clear, and an empty string gives 0.
		For i = 1 To Len(sData)
			' Visual Basic masks an Integer shift count to 5 bits, so position 32 sets the sign
			' bit and a 33rd character would set bit 0 again.
			If Mid(sData, i, 1) = "1" Then lSegments = lSegments Or (1 << (i - 1))
		Next i
		' The mask replaces the previous one rather than adding to it, so a symbol missing from
		' sData is switched off.
		oStudent.lLCDSegments = lSegments
		If UI.bStudRecWindowVisible Then frmStudRecControls.UpdateLCDData()
	End Sub

	''' <summary>
	''' The LEDs of a unit; the first is the teacher-call lamp.
	''' </summary>
	Public Sub smGetUAP_LED(ByVal lDeviceID As Integer, ByVal lPortID As Integer, ByVal sData As String)
		Dim oStudent As clsStudent = FindUnitStudent(lDeviceID, lPortID)
		If oStudent Is Nothing Then Exit Sub
		' Only the first character counts; "1" lights the teacher-call flag, and any other
		' character or an empty string clears it.
		oStudent.bTeacherCall = (Left(sData, 1) = "1")
		' This redraws through UpdateLCDData, the same refresh that the LCD handler uses.
		If UI.bStudRecWindowVisible Then frmStudRecControls.UpdateLCDData()
	End Sub

	''' <summary>
	''' Only logs the result; the "&lt;-" prefix marks calls coming from the library, as "-&gt;"
	''' marks calls made to it.
	''' </summary>
	Public Sub smSaveWavCallback(ByVal lStudentID As Integer, ByVal lResult As Integer)
		APPLOG.WriteLine("<- smSaveWavCallback(" & lStudentID & ", " & lResult & ")")
	End Sub

	''' <summary>
	''' Logs the device and result of a finished move; nothing else reacts to it here.
	''' </summary>
	Public Sub smMoveWavCallback(ByVal lDeviceID As Integer, ByVal lResult As Integer)
		APPLOG.WriteLine("<- smMoveWavCallback(" & lDeviceID & ", " & lResult & ")")
	End Sub

End Module
