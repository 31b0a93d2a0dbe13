' Binds the application to the native system-manager library and wraps its calls. smLoadModule
' loads the library from the application folder and keeps its handle for smFreeModule, and the sm*
' Declare functions call into it. The wrappers log each call and send a nonzero return to
' smErrorHandler, which lets the user continue or ends the program. smGetVersions matches
' smGetVersionsCallBackDelegate, the type smPassWindowHandle accepts, and files reported versions
' onto UAP, CU, MSU and SYSMAN. UTF82Unicode turns UTF-8 held one byte per character into Unicode
' text.
Option Strict Off
Option Explicit On
Partial Module modSystemManager
	
	'*************************************************************************
	' Diese Funktion wird vom System-Manager aufgerufen, um einen String vom
	' System-Manager-Speicher zu transferieren. May 24, 2002
	'*************************************************************************
	' bug fix - declare lpLibFileName as String instead of Long! 20 Mar 2003
	Delegate Sub smGetVersionsCallBackDelegate(ByVal lDevice As Integer, ByVal sVersion As String, ByVal lUnit As Integer)
	
	Public Declare Function FindWindow Lib "user32"  Alias "FindWindowA"(ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
	Public Declare Function SendMessage Lib "user32"  Alias "SendMessageA"(ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Object) As Integer
	Private Declare Function LoadLibrary Lib "kernel32" Alias "LoadLibraryA" (ByVal lpLibFileName As String) As Integer
	Private Declare Function FreeLibrary Lib "kernel32" Alias "FreeLibrary" (ByVal hLibModule As Integer) As Integer
	Public Declare Sub CopyMemory Lib "kernel32" Alias "RtlMoveMemory" (ByRef Destination As Object, ByRef Source As Object, ByVal length As Integer)
	''' <summary>
	''' The aliases are the symbol names as the library exports them; the wrappers here treat any
	''' nonzero Integer return as an error.
	''' </summary>
	Public Declare Function smCallFront Lib "sysman.dll" Alias "?smCallFront@@YGJJJ@Z" (ByVal wp As Integer, ByVal lp As Integer) As Integer
	Public Declare Function smCreateStudent Lib "sysman.dll" Alias "?smCreateStudent@@YGJJJJJ@Z" (ByVal lStudentID As Integer, ByVal lDeviceID As Integer, ByVal lLineInID As Integer, ByVal lCallingProgram As Integer) As Integer
	Public Declare Function smPassWindowHandle Lib "sysman.dll" Alias "?smPassWindowHandle@@YGJJJ@Z" (ByVal lHWnd As Integer, ByVal lCallBack As smGetVersionsCallBackDelegate) As Integer
	Public Declare Function smRemoveSession Lib "sysman.dll" Alias "?smRemoveSession@@YGJJ@Z" (ByVal lSessionID As Integer) As Integer
	Public Declare Function smSearchCUPorts Lib "sysman.dll" Alias "?smSearchCUPorts@@YGJJ@Z" (ByVal lState As Integer) As Integer
	Public Declare Function smSet Lib "sysman.dll" Alias "?smSet@@YGJJ@Z" (ByVal lComNr As Integer) As Integer
	Public Declare Function smSetComm Lib "sysman.dll" Alias "?smSetComm@@YGJJ@Z" (ByVal lMode As Integer) As Integer
	Public Declare Function smPowerOff Lib "sysman.dll" Alias "?smPowerOff@@YGJXZ" () As Integer
	Public Declare Function smPowerOn Lib "sysman.dll" Alias "?smPowerOn@@YGJXZ" () As Integer
	Public Declare Function smSetTcpip Lib "sysman.dll" Alias "?smSetTcpip@@YGJJJJ@Z" (ByVal lDeviceID As Integer, ByVal sIpAdd As String, ByVal lPort As Integer) As Integer
	Public Declare Function smShutDown Lib "sysman.dll" Alias "?smShutDown@@YGJXZ" () As Integer
	Public Declare Function smGetUAPList Lib "sysman.dll" Alias "?smGetUAPList@@YGJXZ" () As Integer
	Public Declare Function smEnablePort Lib "sysman.dll" Alias "?smEnablePort@@YGJJJ@Z" (ByVal lDeviceID As Integer, ByVal lStudentID As Integer) As Integer
	Public Declare Function smStartUp Lib "sysman.dll" Alias "?smStartUp@@YGJJJ@Z" (ByVal lPortCount As Integer, ByVal lTryCount As Integer) As Integer
	
	Public Const SM_DEFAULT_IPPORT As Short = 3333
	Public Const SM_DEFAULT_IPADDRESS As String = "172.24.1.2"
	Public Const SM_DEFAULT_CLASSROOMNAME As String = "Lab100"
	Public Const SM_DEFAULT_IPADDRESS2 As String = ""
	Public Const SM_DEFAULT_IPADDRESS3 As String = ""
	Public Const SM_DEFAULT_IPADDRESS4 As String = ""
	Public Const SM_TARGET_STUDENT As Short = 0
	Public Const SM_TARGET_SESSION As Short = 1
	Public Const SM_TARGET_ALL As Short = 2
	Public Const SM_STUDENT_PRESENT As Short = 0
	Public Const SM_STUDENT_ABSENT As Short = 1
	Public Const SM_SESSTATE_IDLE As Short = 0
	Public Const SM_SESSTATE_START As Short = 1
	Public Const SM_SESSTATE_PAUSE As Short = 2
	Public Const SM_SESSTATE_CONTINUE As Short = 3
	Public Const SM_SESSTATE_END As Short = 4
	Public Const SM_SESSTATE_QUIZ_QUESTION As Short = 5
	Public Const SM_SESSTATE_QUIZ_START_A As Short = 6
	Public Const SM_SESSTATE_QUIZ_STOP_A As Short = 7
	Public Const SM_SESSTATE_AP_START_ID As Short = 8
	Public Const SM_SESSTATE_AP_STOP_ID As Short = 9
	Public Const SM_CALL_DISCONNECT As Short = 0
	Public Const SM_CALL_CONNECT As Short = 1
	Public Const SM_MODEL_STUDENT_DESELECT As Short = 0
	Public Const SM_MODEL_STUDENT_SELECT As Short = 1
	Public Const SM_UAP_MODE_FREE As Short = 0
	Public Const SM_UAP_MODE_LOCK_BM_BUTTONS As Short = 1
	Public Const SM_UAP_MODE_LOCK_REC_BUTTONS As Short = 2
	Public Const SM_UAP_MODE_LOCKED As Short = 2
	Public Const SM_AUDIO_MODE_NORMAL As Short = 0
	Public Const SM_AUDIO_MODE_LONG_DIST As Short = 3
	Public Const SM_UAP As Short = 0
	Public Const SM_PROGSOURCE As Short = 1
	
	Public Const SM_SEARCH_STOP As Short = 0
	Public Const SM_SEARCH_START As Short = 1
	
	''' <summary>
	''' Unit codes that smGetVersions compares against lUnit to decide which component's version was
	''' reported.
	''' </summary>
	Public Const SM_VERSION_UAP As Integer = 0
	Public Const SM_VERSION_CU As Integer = 144
	Public Const SM_VERSION_MSU As Integer = 160
	Public Const SM_VERSION_SM As Integer = 255
	Public Const SM_VERSION_VD As Integer = 254
	
	''' <summary>
	''' Handle from LoadLibrary, zero until smLoadModule succeeds; smFreeModule passes it to
	''' FreeLibrary.
	''' </summary>
	Private m_smModuleHandle As Integer
	Private m_lRetVal As Integer
	
	''' <summary>
	''' The default recording limit equals the upper bound of the allowed 10 to 99 second range.
	''' </summary>
	Public Const DEFAULT_MAX_RECORD_TIME As Short = 99 'in seconds
	
	Public Const DEFAULT_MAX_RECORD_TIME_MIN As Short = 10 'in seconds
	Public Const DEFAULT_MAX_RECORD_TIME_MAX As Short = 99 'in seconds
	
	''' <summary>
	''' Walks bits 0 to 15 of lUAPList. Each set bit i enables student i + lStudentOffset on
	''' lDeviceID, but only when that number lies in 0..63. For example, lUAPList 5 (bits 0 and 2)
	''' with offset 16 enables students 16 and 18. A list of 0 does nothing.
	''' </summary>
	Public Sub enablePorts(ByRef lUAPList As Integer, ByRef lStudentOffset As Integer, ByRef lDeviceID As Integer)
		Dim i As Integer
		Dim iStudent As Integer
		
		If lUAPList = 0 Then Exit Sub
		
		For i = 0 To 15
			If (lUAPList And System.Math.Pow(2, i)) And (i + lStudentOffset >= 0) And (i + lStudentOffset < 64) Then
				iStudent = i + lStudentOffset
				APPLOG.WriteLine("-> smEnablePort(" & lDeviceID.ToString & ", " & iStudent.ToString & ")")
				m_lRetVal = smEnablePort(lDeviceID, iStudent)
				' A failed port is reported through smErrorHandler; if the user chooses to
				' continue, the loop goes on with the next bit.
				If m_lRetVal <> 0 Then smErrorHandler(m_lRetVal, "smEnablePort(" & iStudent.ToString & ")")
			End If
		Next i
	End Sub
	
	Public Function smSetEditMode(ByVal lSessionID As Integer, ByVal lState As Integer) As Boolean
	End Function
	''' <summary>
	''' Routes a reported version by unit code. CU is taken only from device 0, VD is only logged,
	''' and unknown units are ignored. The version texts on frmDigiLab are refreshed after every
	''' call, whatever the unit.
	''' </summary>
	Public Sub smGetVersions(ByVal lDevice As Integer, ByVal sVersion As String, ByVal lUnit As Integer)
		APPLOG.WriteLine("<- smGetVersions Device: " & CStr(lDevice) & " Version: " & sVersion & " Unit: " & CStr(lUnit))
		Select Case lUnit
			Case SM_VERSION_UAP
					APPLOG.WriteLine("UAP Version = " & sVersion)
					UAP.AppVersion = sVersion
			Case SM_VERSION_CU
					Select Case lDevice
						Case 0
								CU.AppVersion = sVersion
								APPLOG.WriteLine("CU Version = " & sVersion)
					End Select
			Case SM_VERSION_MSU
					APPLOG.WriteLine("MSU Version = " & sVersion)
					MSU.AppVersion = sVersion
			Case SM_VERSION_SM
					APPLOG.WriteLine("SM Version = " & sVersion)
					SYSMAN.AppVersion = sVersion
			Case SM_VERSION_VD
					APPLOG.WriteLine("VD Version = " & sVersion)
		End Select
		frmDigiLab.UpdateVersionTexts()
	End Sub
	
	''' <summary>
	''' Registers each member of GROUP.cGroupMembers with the library, passing its student, device
	''' and line numbers and the constant 1 as the calling program. It returns True once the loop
	''' finishes, because smErrorHandler either returns or ends the program.
	''' </summary>
	Public Function smCreateStudents() As Boolean
		Dim current_member As clsStudent = New clsStudent
		Dim lRetVal As Integer
		Const SM_CALL_FROM_APP As Integer = 1
		For	Each current_member In GROUP.cGroupMembers
			APPLOG.WriteLine("-> smCreateStudent(" & current_member.lStudentID & "," & current_member.DeviceID & "," & current_member.LineID & ")")
			lRetVal = smCreateStudent(current_member.lStudentID, current_member.DeviceID, current_member.LineID, SM_CALL_FROM_APP)
			If lRetVal <> 0 Then smErrorHandler(lRetVal, "smCreateStudent(" & current_member.lStudentID & "," & current_member.DeviceID & "," & current_member.LineID & ",1)")
		Next current_member
		current_member = Nothing
		smCreateStudents = True 'Successful!
	End Function
	
	
	'**********************************************************************
	' Create module handle
	'**********************************************************************
	
	Public Function smLoadModule() As Boolean
		Dim sModule As String
		
		smLoadModule = False
		
		' The full path loads the copy in the application folder; the handle is kept so
		' smFreeModule can release it.
		sModule = My.Application.Info.DirectoryPath & "\SYSMAN.DLL"
		m_smModuleHandle = LoadLibrary(sModule)
		
		' A zero handle means LoadLibrary failed, and the function returns False.
		If m_smModuleHandle = 0 Or Err.Number Then
			smLoadModule = False
			Exit Function
		End If
		smLoadModule = True
	End Function
	Function smFreeModule() As Boolean
		Dim lRetVal As Integer
		' The FreeLibrary result is not checked, so this returns True in every case.
		lRetVal = FreeLibrary(m_smModuleHandle)
		smFreeModule = True
	End Function
	Public Sub smErrorHandler(ByVal lErrorNr As Integer, ByVal sErrorSource As String)
		Dim lRetVal As MsgBoxResult
		
		APPLOG.WriteLine("System Manager Error! Error number:  " & lErrorNr.ToString & "  Error source:  " & sErrorSource)
		
		' In this YesNo box, Yes clears Err and returns to the caller, which carries on, while No
		' ends the program through EndProgram.
		lRetVal = MsgBox("System Manager Error!  " & vbCrLf & "Error number:  " & lErrorNr & vbCrLf & "Error source:  " & sErrorSource & vbCrLf & vbCrLf & "Try to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Lab 100 Configuration")
		
		If lRetVal = MsgBoxResult.Yes Then
			Err.Clear()
		Else
			EndProgram()
		End If
	End Sub
	
	''' <summary>
	''' Decodes each lead byte by its high bits. With 128 clear the byte is copied; with 128 set and
	''' 32 clear one more byte follows; with 128 and 32 set and 16 clear two more follow. Each
	''' following byte adds its low six bits. A lead with 16 also set, or a sequence cut off at the
	''' end, returns the input unchanged.
	''' </summary>
	Public Function UTF82Unicode(ByRef s As String) As String
		Dim i As Integer
		Dim cp As Integer
		Dim res As String
		
		i = 1
		Do While i <= Len(s)
			cp = Asc(Mid(s, i, 1))
			
			If (cp And 128) <> 0 Then
				If (cp And 32) <> 0 Then
					If (cp And 16) <> 0 Then
						UTF82Unicode = s
						Exit Function
					End If
					' In the three-byte form the low four bits are weighted 4096, so E2 82 AC
					' gives 2*4096 + 2*64 + 44 = 8364.
					cp = CShort((cp And 15)) * 4096
					i = i + 1
					If i > Len(s) Then
						UTF82Unicode = s
						Exit Function
					End If
					cp = cp + (CShort(Asc(Mid(s, i, 1))) And 63) * 64
					i = i + 1
					If i > Len(s) Then
						UTF82Unicode = s
						Exit Function
					End If
					cp = cp + (CShort(Asc(Mid(s, i, 1))) And 63)
					res = res & ChrW(cp)
					i = i + 1
				Else
					' In the two-byte form the low five bits are weighted 64, plus the next byte's
					' low six bits, so C3 A9 gives 3*64 + 41 = 233.
					cp = CShort((cp And 31)) * 64
					i = i + 1
					If i > Len(s) Then
						UTF82Unicode = s
						Exit Function
					End If
					cp = cp + (CShort(Asc(Mid(s, i, 1))) And 63)
					res = res & ChrW(cp)
					i = i + 1
				End If
			Else
				res = res & ChrW(cp)
				i = i + 1
			End If
		Loop 
		UTF82Unicode = res
	End Function
	
End Module
