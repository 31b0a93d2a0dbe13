' Shared helpers for the module. They turn timestamps into compact digit strings and back, sort
' late-bound collections and file-name arrays case-insensitively, and set up the day log under the
' common documents folder. They also open help files, web pages or external programs chosen by
' ProcessItem, and register a window for device-change notifications. APPLOG is assigned only in
' InitializeApplog and is used by StartNewProcess, WriteExceptionToLog and the device registration
' routines, so InitializeApplog must run before any of them. mDeviceNotify carries the handle from
' RegisterCDEvents to UnRegisterCDEvents.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports Scripting

Partial Module modMain

	''' <summary>
	''' Opened by StartNewProcess for its website item.
	''' </summary>
	Public Const URL_PRIDELIO_WEBSITE As String = "http://www.vendor.example"
	''' <summary>
	''' Fallback for both the web help and the knowledge base items in StartNewProcess when their
	''' configured path is empty; the fallback is also written back into UI.
	''' </summary>
	Public Const URL_WEBHELP As String = "http://www.vendor.example/help/lab-100/"
	Public Function DateTime_Convert_String_To_Date(ByVal sDate As String) As Date
		'Returns date from "20050429143546"
		Dim dNewDate As Date
		' Date and time are built separately and joined by adding their OLE values; seconds are
		' ignored. For example, "20050429143546" gives year 2005, month 04, day 29, hour 14 and
		' minute 35. A string shorter than 12 digits or with non-digits throws on the CShort
		' conversions.
		dNewDate = Date.FromOADate(DateSerial(CShort(Left(sDate, 4)), CShort(Mid(sDate, 5, 2)), CShort(Mid(sDate, 7, 2))).ToOADate + TimeSerial(CShort(Mid(sDate, 9, 2)), CShort(Mid(sDate, 11, 2)), 0).ToOADate)
		Return dNewDate
	End Function
	''' <summary>
	''' Output matches the input layout of DateTime_Convert_String_To_Date only when separate is
	''' False. For 29 Apr 2005 14:05 it gives "200504291405"; with separate it gives
	''' "2005_04_29_1405", with no separator between hour and minute. Seconds are dropped.
	''' </summary>
	Public Function DateTime_Convert_Date_To_String(ByRef dDate As Date, Optional ByRef separate As Boolean = False) As String
		Dim sNewStr As String
		Dim sSeparate As String
		If separate Then
			sSeparate = "_"
		Else
			sSeparate = ""
		End If
		sNewStr = CStr(Year(dDate)) & sSeparate
		sNewStr = sNewStr & Right("0" & CStr(Month(dDate)), 2) & sSeparate
		sNewStr = sNewStr & Right("0" & CStr(DateAndTime.Day(dDate)), 2) & sSeparate
		sNewStr = sNewStr & Right("0" & CStr(Hour(dDate)), 2)
		sNewStr = sNewStr & Right("0" & CStr(Minute(dDate)), 2)
		Return sNewStr
	End Function
	Public Function DateTime_DateDiff_StringDate(ByRef sd1 As String, ByRef sd2 As String) As Short
		'Calculate and return difference in hours, between string dates
		Dim dDate1 As Object
		Dim dDate2 As Date
		Dim hdif As Short
		dDate1 = DateTime_Convert_String_To_Date(sd1)
		dDate2 = DateTime_Convert_String_To_Date(sd2)
		' DateDiff counts from dDate2 to dDate1, so the result is sd1 minus sd2 and is positive
		' when sd1 is later. For example, sd1 "200504291435" and sd2 "200504281035" give 28. Spans
		' beyond the Short range make CShort throw OverflowException.
		hdif = CShort(DateDiff(DateInterval.Hour, dDate2, CDate(dDate1), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
		Return hdif
	End Function
	''' <summary>
	''' Builds "yyyyMMdd_HHmm_R" from the current date and time. For example, 29 Apr 2005 14:35 with
	''' a random part of 4821 gives "20050429_1435_4821". Within the same minute, only the random
	''' suffix tells names apart.
	''' </summary>
	Public Function createTimeStampFileName() As String
		Dim sOut, sYear, sHour, sMinute As Object
		Dim sDay, sMonth As Object
		Dim lRand As Integer
		Dim sRand As String
		sYear = CStr(Year(Today))
		sMonth = Right("0" & CStr(Month(Today)), 2)
		sDay = Right("0" & CStr(DateAndTime.Day(Today)), 2)
		sHour = Right("0" & CStr(Hour(TimeOfDay)), 2)
		sMinute = Right("0" & CStr(Minute(TimeOfDay)), 2)
		Randomize()
		Dim ProcId As String
		' Rnd returns a value in [0,1), so CInt of Rnd*99998+1 rounds into 1..99999, and the
		' suffix length varies from 1 to 5 digits.
		lRand = CInt(Rnd() * 99998 + 1)
		sRand = CStr(lRand)
		sOut = sYear & sMonth & sDay & "_" & sHour & sMinute & "_" & sRand
		Return sOut
	End Function
	''' <summary>
	''' Element type sorted by QuickSortFileNameArrayAscending, which compares only name.
	''' </summary>
	Public Structure FILE_NAME_PATH
		Dim name As String
		Dim path As String
	End Structure

	Public Structure TEACHER_TYPE
		Dim name As String
		Dim pwd As String
		Dim Role As TEACHER_ROLE
	End Structure
	Public Enum TEACHER_ROLE
		ADMIN = 0
		GUEST = 1
		OTHER = 2
	End Enum
	Public Structure STUDENT_ID_NAME
		Dim name As String
		Dim id As String
	End Structure
	''' <summary>
	''' Names mirror the fields of ADVANCED_ACTIVITY_SETTING_TYPE, where MixSave is a Short while
	''' the others are Boolean.
	''' </summary>
	Public Enum ACTIVITY_OPTION As Integer
		FreeModePossible = 0
		FeedbackSound = 1
		RecordMasterTrack = 2
		RecordStudentTrack = 3
		MixSave = 4
	End Enum

	''' <summary>
	''' Numbering starts at 1, so a default-valued ProcessItem (0) matches no case in
	''' StartNewProcess.
	''' </summary>
	Public Enum ProcessItem
		Manual = 1
		WebHelp = 2
		KnowledgeBase = 3
		LanguagePoint = 4
		PridelioWeb = 5
		MediaPlayer = 6
		Config = 7
		ManualSTS = 8
		ManualMultiMSU = 9
	End Enum

	Public Structure ADVANCED_ACTIVITY_SETTING_TYPE
		Dim MixSave As Short
		Dim FreeModePossible As Boolean
		Dim RecordMasterTrack As Boolean
		Dim RecordStudentTrack As Boolean
		Dim FeedbackSound As Boolean
	End Structure

	''' <summary>
	''' Insertion sort into a new collection, leaving col unchanged. Each item's key is read by
	''' property name through CallByName. It is inserted before the first already-placed item whose
	''' key is strictly greater, so equal keys keep their input order. Text mode compares lowercased
	''' strings, where "10" &lt; "2" &lt; "9". Numeric mode compares Val results, giving 2, 9, 10.
	''' The cost grows with the square of the item count.
	''' </summary>
	Public Function SortItemCollection(ByRef col As Collection, ByRef strPropertyName As Object, Optional ByRef blnCompareNumeric As Boolean = False) As Collection
		Dim x As New Collection
		Dim vbObj, Itm As Object
		Dim intCount As Integer
		Dim strObj, strItm As String
		Dim blnInserted As Boolean
		For Each vbObj In col
			strObj = CStr(CallByName(vbObj, CStr(strPropertyName), CallType.Get))
			blnInserted = False
			intCount = 0
			For Each Itm In x
				intCount = intCount + 1
				strItm = CStr(CallByName(Itm, CStr(strPropertyName), CallType.Get))
				If blnCompareNumeric Then
					If Val(strObj) < Val(strItm) Then
						blnInserted = True
						' Collection positions are 1-based, and intCount is the position of Itm,
						' so the new item lands just in front of it.
						x.Add(vbObj, , intCount)
						Exit For
					End If
				Else
					If LCase(strObj) < LCase(strItm) Then
						blnInserted = True
						x.Add(vbObj, , intCount)
						Exit For
					End If
				End If
			Next Itm
			If Not blnInserted Then
				x.Add(vbObj)
			End If
		Next vbObj
		SortItemCollection = x
		x = Nothing
	End Function
	''' <summary>
	''' Rebuilds mCol in sorted order and, because mCol is ByRef, the caller's variable ends up
	''' pointing to the new collection. Items are first copied into c, then inserted one by one with
	''' a lowercased string comparison of the named property.
	''' </summary>
	Public Function SimpleSort(ByVal strSortBy As String, ByVal MainSort As Object, ByRef mCol As Collection) As Collection
		Dim c As New Collection
		Dim newSelectedSort As Object
		Dim newSortIndex As Integer
		newSelectedSort = MainSort
		For Each MainSort In mCol
			c.Add(MainSort)
		Next MainSort
		mCol = Nothing
		mCol = New Collection
		For Each MainSort In c
			Dim entry As Object = CallByName(MainSort, strSortBy, CallType.Get)
			newSortIndex = mCol.Count
			If newSortIndex = 0 Then
				mCol.Add(MainSort)
			Else
				newSelectedSort = mCol.Item(newSortIndex)
				' A key not lower than the current last key is appended directly, which keeps
				' equal keys in input order. Only smaller keys need the linear scan below.
				If LCase(entry) >= LCase(CallByName(newSelectedSort, strSortBy, CallType.Get)) Then
					mCol.Add(MainSort, After:=newSortIndex)
				Else
					Dim I As Integer
					I = 1
					For Each newSelectedSort In mCol
						If LCase(entry) < LCase(CallByName(newSelectedSort, strSortBy, CallType.Get)) Then
							mCol.Add(MainSort, Before:=I)
							Exit For
						Else
							I = I + 1
						End If
					Next newSelectedSort
				End If
			End If
		Next MainSort
		c = Nothing
		newSelectedSort = Nothing
		MainSort = Nothing
		Return mCol
	End Function
	''' <summary>
	''' Recursive in-place quicksort over the inclusive range inLow..inHi, comparing names
	''' case-insensitively. inLow and inHi are not changed inside, so the caller's variables keep
	''' their values.
	''' </summary>
	Public Sub QuickSortFileNameArrayAscending(ByRef sarray As FILE_NAME_PATH(), ByRef inLow As Integer, ByRef inHi As Integer)
		''QUICK SORT FILE_NAME
		''Sorts the dir in ascending order into the arrays
		Dim pivot As FILE_NAME_PATH
		Dim tmpSwap As FILE_NAME_PATH
		Dim tmpLow As Integer
		Dim tmpHi As Integer
		tmpLow = inLow
		tmpHi = inHi
		If sarray Is Nothing Then Exit Sub
		''Pick pivot point
		pivot = sarray(CInt((inLow + inHi) / 2))
		''Divide into two Sub Arrays
		Do While tmpLow <= tmpHi
			' The tmpLow < inHi and tmpHi > inLow guards keep both scans inside the range, even
			' when no element stops them.
			While LCase(sarray(tmpLow).name) < LCase(pivot.name) And tmpLow < inHi
				tmpLow = tmpLow + 1
			End While
			While LCase(pivot.name) < LCase(sarray(tmpHi).name) And tmpHi > inLow
				tmpHi = tmpHi - 1
			End While
			If tmpLow <= tmpHi Then
				tmpSwap = sarray(tmpLow)
				sarray(tmpLow) = sarray(tmpHi)
				sarray(tmpHi) = tmpSwap
				tmpLow = tmpLow + 1
				tmpHi = tmpHi - 1
			End If
		Loop
		' After partitioning, inLow..tmpHi holds names not above the pivot and tmpLow..inHi names
		' not below it. Each side is sorted only if it has more than one element.
		If inLow < tmpHi Then QuickSortFileNameArrayAscending(sarray, inLow, tmpHi)
		If tmpLow < inHi Then QuickSortFileNameArrayAscending(sarray, tmpLow, inHi)
	End Sub
	Public Function EncryptString(ByVal text As String) As String
		Dim lCount, Counter As Integer
		Dim sNewString As String
		Dim intRotations As Short
		Dim lastEncChar As Integer
		Dim arrIntList() As Short
		Dim inArray As Boolean
		Dim iArray As Integer
		Dim [cChar] As Char
		Dim text_copy As String = text
		text_copy = text_copy
		Return text_copy
	End Function


	''' <summary>
	''' The saved value is read from the window property "pOldProc"; a zero result means nothing was
	''' saved and nothing is done. The property is removed before the value is written back with
	''' SetWindowLong, so a repeated call exits at the zero check.
	''' </summary>
	Public Sub RemoveOldProc(ByRef lHWnd As Integer)
		Dim pOldProc As Integer
		Dim plHWnd As Integer
		plHWnd = lHWnd
		pOldProc = GetProp(plHWnd, "pOldProc")
		If pOldProc = 0 Then Exit Sub
		plHWnd = lHWnd
		RemoveProp(plHWnd, "pOldProc")
		SetWindowLong(lHWnd, -4, pOldProc)
	End Sub
	''' <summary>
	''' The fixed 260-character buffer is filled by SHGetFolderPath and cut at the first null. Each
	''' folder level is created only if missing, with the parent first so the child can be created
	''' inside it. The returned path has no trailing backslash.
	''' </summary>
	Function getCOMMON_DOC_DIR() As String
		Dim fs As New FileSystemObject
		Dim sPath As String
		Dim dir_created As Integer
		sPath = New String(Chr(0), 260)
		dir_created = SHGetFolderPath(0, CSIDL_COMMON_DOCUMENTS, 0, 0, sPath)
		sPath = Left(sPath, InStr(1, sPath, vbNullChar) - 1)
		If Not FolderExists(sPath & "\Pridelio") Then
			CreateFolder(sPath & "\Pridelio")
		End If
		If Not FolderExists(sPath & "\Pridelio\Lab100") Then
			CreateFolder(sPath & "\Pridelio\Lab100")
		End If
		sPath = sPath & "\Pridelio\Lab100"
		Return sPath
	End Function
	Public Function getMP3SettingNameById(ByVal id As Short) As String
		' Ids 1, 6 and 2 map to their own text entries, and any other id falls back to the text
		' used for id 1.
		Select Case id
			Case 1
				Return TRANSLATION.text(11273, "")
			Case 6
				Return TRANSLATION.text(11274, "")
			Case 2
				Return TRANSLATION.text(11275, "")
			Case Else
				Return TRANSLATION.text(11273, "")
		End Select
	End Function

	Public Sub WriteExceptionToLog(ByVal ex As Exception)
		APPLOG.WriteLine("---- " & ex.Message)
		APPLOG.WriteLine("---- " & ex.StackTrace)
	End Sub
	''' <summary>
	''' Sets the current directory to the executable's folder, then creates APPLOG with its folder,
	''' a 7-day retention and a name without spaces before the first line is written. After that it
	''' logs the executable's last write time as the build date and basic runtime and machine
	''' details.
	''' </summary>
	Public Sub InitializeApplog()
		Dim sOut As String = ""
		ChDir(My.Application.Info.DirectoryPath)
		APPLOG = New clsDayLog
		Dim fi As IO.FileInfo
		With APPLOG
			.FilePath = getCOMMON_DOC_DIR()
			.DaysToKeepFiles = 7
			.NameBody = APP_NAME.Replace(" ", "")
			.WriteLine("")
			.WriteLine("")
			.WriteLine("------ Lab100 started ---------")
			.DebugLines = True
		End With

		fi = New IO.FileInfo(Application.ExecutablePath)
		sOut = CStr(fi.LastWriteTime)
		APPLOG.WriteLine("")
		APPLOG.WriteLine("BUILD DATE: " & sOut)
		APPLOG.WriteLine("")
		APPLOG.WriteLine("Environment")
		APPLOG.WriteLine(" CLRVersion         " & Environment.Version.ToString)
		APPLOG.WriteLine(" Platform           " & Environment.OSVersion.Platform.ToString)
		APPLOG.WriteLine(" OSVersion          " & Environment.OSVersion.Version.ToString)
		APPLOG.WriteLine(" MachineName        " & Environment.MachineName)
		APPLOG.WriteLine(" UserDomainName     " & Environment.UserDomainName)
		APPLOG.WriteLine(" UserName           " & Environment.UserName)
		APPLOG.WriteLine(" WorkingSet         " & Environment.WorkingSet.ToString)
		APPLOG.WriteLine("")
	End Sub
	''' <summary>
	''' Sequential Unicode layout with fixed-size arrays (16 bytes, 128 chars), so Marshal.SizeOf
	''' yields a constant size that RegisterCDEvents stores in dbcc_size.
	''' </summary>
	<StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)> _
	Public Class DEV_BROADCAST_DEVICEINTERFACE
		Public dbcc_size As Integer
		Public dbcc_devicetype As Integer
		Public dbcc_reserved As Integer
		<MarshalAs(UnmanagedType.ByValArray, SizeConst:=16, ArraySubType:=UnmanagedType.U1)> Public dbcc_classguid As Byte()
		<MarshalAs(UnmanagedType.ByValArray, SizeConst:=128)> Public dbcc_name As Char()
	End Class
	''' <summary>
	''' Returns True when opening did not throw. An item not listed below also logs success
	''' and returns True.
	''' </summary>
	Public Function StartNewProcess(ByVal item As ProcessItem) As Boolean
		' Despite its name, errorMsg holds the file, URL or program being opened, so the failure
		' message can name it.
		Dim errorMsg As String = ""
		Dim ret As Boolean = False
		' Only Win32Exception is caught and shown to the user; any other exception propagates to
		' the caller without the failure log line.
		Try
			Select Case item
				Case ProcessItem.Manual
					If UI.Lab90 Then
						errorMsg = TRANSLATION("Lab90").Trim
					Else
						errorMsg = TRANSLATION(INIFILEKEY_THISAPPLICATION).Trim
					End If
					APPLOG.WriteLine("Opening file: " + errorMsg)
					URLLink.Open(errorMsg)
				Case ProcessItem.ManualSTS
					errorMsg = TRANSLATION("Lab100STS").Trim
					APPLOG.WriteLine("Opening file: " + errorMsg)
					URLLink.Open(errorMsg)
				Case ProcessItem.ManualMultiMSU
					errorMsg = TRANSLATION("Lab100MultiMSU").Trim
					APPLOG.WriteLine("Opening file: " + errorMsg)
					URLLink.Open(errorMsg)
				Case ProcessItem.WebHelp
					errorMsg = UI.sHelpPath.Trim
					If errorMsg = "" Then
						errorMsg = URL_WEBHELP
						UI.sHelpPath = errorMsg
						APPLOG.WriteLine("Web Help URL is empty -> Default value has been set")
					End If
					APPLOG.WriteLine("Opening URL: " + errorMsg)
					URLLink.Open(errorMsg)
				Case ProcessItem.KnowledgeBase
					errorMsg = UI.sKnowledgeBasePath
					' Unlike the web help path, this path is not trimmed before the empty check.
					If errorMsg = "" Then
						errorMsg = URL_WEBHELP
						UI.sKnowledgeBasePath = errorMsg
						APPLOG.WriteLine("Knowledge base site URL is empty -> Default value has been set")
					End If
					APPLOG.WriteLine("Opening URL: " + errorMsg)
					URLLink.Open(errorMsg)
				Case ProcessItem.LanguagePoint
					errorMsg = URL_LANGUAGE_POINT
					APPLOG.WriteLine("Opening URL: " + errorMsg)
					URLLink.Open(errorMsg)
				Case ProcessItem.PridelioWeb
					errorMsg = URL_PRIDELIO_WEBSITE
					APPLOG.WriteLine("Opening URL: " + errorMsg)
					URLLink.Open(errorMsg)
				Case ProcessItem.MediaPlayer
					errorMsg = UI.sMediaPlayer
					APPLOG.WriteLine("Opening application: " + errorMsg)
					Process.Start(errorMsg)
				Case ProcessItem.Config
					errorMsg = "Config.exe"
					APPLOG.WriteLine("Opening application: " + errorMsg)
					Process.Start(errorMsg)
			End Select
			APPLOG.WriteLine("- Opening succeeded")
			ret = True
		Catch win32Ex As Win32Exception
			APPLOG.WriteLine("- Opening failed")
			WriteExceptionToLog(win32Ex)
			MessageBox.Show("Opening " + errorMsg + " failed." + vbCrLf + vbCrLf + win32Ex.Message, APP_NAME, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
		End Try
		Return ret
	End Function

	''' <summary>
	''' Handle returned by the most recent RegisterCDEvents call. Only that one is kept, and
	''' UnRegisterCDEvents releases it and resets it to zero.
	''' </summary>
	Private mDeviceNotify As IntPtr = IntPtr.Zero
	''' <summary>
	''' The filter structure is copied into an unmanaged buffer sized by Marshal.SizeOf and passed
	''' to RegisterDeviceNotification. The buffer is freed right after that call. If any step
	''' throws, the exception is logged and mDeviceNotify keeps its previous value.
	''' </summary>
	Public Sub RegisterCDEvents(ByVal hwnd As IntPtr)
		Try
			Dim devBroadcastDeviceInterface As New DEV_BROADCAST_DEVICEINTERFACE()
			Dim size As Integer
			size = System.Runtime.InteropServices.Marshal.SizeOf(devBroadcastDeviceInterface)
			devBroadcastDeviceInterface.dbcc_size = size
			devBroadcastDeviceInterface.dbcc_devicetype = 5
			Dim devBroadcastDeviceInterfaceBuffer As IntPtr = IntPtr.Zero
			devBroadcastDeviceInterfaceBuffer = System.Runtime.InteropServices.Marshal.AllocHGlobal(size)
			System.Runtime.InteropServices.Marshal.StructureToPtr(devBroadcastDeviceInterface, devBroadcastDeviceInterfaceBuffer, True)
			Dim hDeviceNotify As IntPtr = IntPtr.Zero
			hDeviceNotify = RegisterDeviceNotification(hwnd, devBroadcastDeviceInterfaceBuffer, 4)
			System.Runtime.InteropServices.Marshal.FreeHGlobal(devBroadcastDeviceInterfaceBuffer)
			mDeviceNotify = hDeviceNotify
		Catch e As Exception
			APPLOG.WriteLine("Exception while registering device events.")
			WriteExceptionToLog(e)
		End Try
	End Sub
	Public Sub UnRegisterCDEvents(ByVal hwnd As IntPtr)
		Try
			UnregisterDeviceNotification(mDeviceNotify)
			mDeviceNotify = IntPtr.Zero
		Catch e As Exception
			APPLOG.WriteLine("Exception while unregistering device events.")
			WriteExceptionToLog(e)
		End Try
	End Sub
	''' <summary>
	''' Fields follow the order of the Win32 FLASHWINFO structure; cbSize is expected to hold the
	''' structure's marshalled size.
	''' </summary>
	Friend Structure FLASHWINFO
		Dim cbSize As Integer
		Dim hwnd As System.IntPtr
		Dim dwFlags As Integer
		Dim uCount As Integer
		Dim dwTimeout As Integer
	End Structure
End Module
