' Carries the application's interface and configuration state as public fields. These include
' window load and visibility flags, change flags, collections of groups, program sources, video
' sources, seating plans and port numbers, and the window's position and size. ClearCollection and
' ClearSeatingPlans empty collections in place, and KeyExistsInCollection tests whether a key is
' present.
Option Strict Off
Option Explicit On
Class clsUserInterface
	
	'------------------------------------------------------------------------------
	'    MODULE CLASS SECTION
	'------------------------------------------------------------------------------
	Public bMenuWindowLoaded As Boolean
	Public bMenuWindowVisible As Boolean
	Public bSPMenuWindowLoaded As Boolean
	Public bSPMenuWindowVisible As Boolean
	Public bRightToLeft As Boolean
	
	Public bUAPPortsSaved As Boolean 'UAP Ports saved in registry
	Public bOperModeSet As Boolean 'Has OperMode set with menu command
	Public bProgramSourcesChanged As Boolean 'Sind Programmquellen geändert worden
	Public bPropertiesChanged As Boolean 'Haben sich Properties des Labors geändert?
	Public bAppInfoChanged As Boolean
	Public bSystemManagerStarted As Boolean
	
	Public cGroups As New Collection
	
	Public cProgramSources As New Collection
	
	Public cNewProgramSources As New Collection
	
	Public cSeatingPlans As New Collection
	
	Public cPortNumbers As New Collection
	
	Public lComNumber As Integer
	Public lOperMode As Integer
	Public lOperModeInConfigFile As Integer
	
	'01 Sep 2003 - Added lab size.
	Public iScreenSize As Short
	Public iPrevScreenSize As Short
	
	Public iIconSize As Short
	
	''09.06.2003 Bildschirmauflösung
	Public iAppLeft As Integer
	Public iAppTop As Integer
	Public iAppWidth As Integer
	Public iAppHeight As Integer
	Public CurrentScreenBounds As System.Drawing.Rectangle
	Public bAppMaximized As Boolean
	
	Private sAppVersion As String
	
	Public sSeatingPlanFolder As String
	
	Public cVideoSources As New Collection
	Public bVideoSourcesChanged As Boolean
	
	Public lVideoComPortNr As Integer
	
	Public Property AppVersion() As String
		Get
			AppVersion = sAppVersion
		End Get
		Set(ByVal Value As String)
			sAppVersion = Value
		End Set
	End Property
	
	''' <summary>
	''' Releases four of the collections by dropping the references; cNewProgramSources and
	''' cVideoSources are not touched here.
	''' </summary>
	Private Sub Class_Terminate_Renamed()
		cGroups = Nothing
		cPortNumbers = Nothing
		cProgramSources = Nothing
		cSeatingPlans = Nothing
	End Sub
	
	''' <summary>
	''' Empties the existing collection object rather than replacing it, so other references to
	''' cSeatingPlans see it empty.
	''' </summary>
	Public Sub ClearSeatingPlans()
		ClearCollection(cSeatingPlans)
	End Sub
	
	Public Sub ClearCollection(ByRef cColl As Collection)
		
		Dim lRecordCount As Integer
		Dim i As Integer
		
		If cColl Is Nothing Then Exit Sub
		lRecordCount = cColl.Count
		For i = 1 To lRecordCount
			cColl.Remove(1)
		Next i
		
	End Sub
	
	''' <summary>
	''' Looks the key up with Item and treats any exception as not found. lErrCode is set to 0 on
	''' the empty and found paths but left unchanged when the lookup throws. Collection takes a
	''' numeric vKey as a 1-based position, not as a key.
	''' </summary>
	Public Function KeyExistsInCollection(ByVal vKey As Object, ByRef cTestCollection As Collection, ByRef lErrCode As Integer) As Boolean
		Dim vTemp As Object
		If cTestCollection.Count = 0 Then
			lErrCode = 0
			KeyExistsInCollection = False
			Exit Function
		End If
		Try
			vTemp = cTestCollection.Item(vKey)
		Catch ex As Exception
			KeyExistsInCollection = False
			Exit Function
		End Try
		vTemp = Nothing
		KeyExistsInCollection = True
		lErrCode = 0
	End Function
End Class
