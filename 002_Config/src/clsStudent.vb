' Holds one student's record as public fields, plus properties that keep paired values in step.
' Line and port numbers are linked both ways, once for the live values and once for the ...ToSave
' pair. Present keeps a hidden absent flag as its opposite.
Option Strict Off
Option Explicit On
Partial Class clsStudent
	
	Public lStudentID As Integer
	Public sStudentName As String
	Public bTeacherCall As Boolean
	Public lStudentState As Integer
	Public lStudentStateOld As Integer
	Public bSelfAccess As Boolean
	Public bDeleted As Boolean
	
	Public lVersion As Integer
	Public sRefKey As String
	
	Public bConnected As Boolean
	
	'upgrade ( Position -> lposition )
	Public lPosition As Integer
	
	Public lPosLeft As Integer
	Public lPosTop As Integer
	
	Public lSessionColor As Integer
	
	Public lSessionColorOrg As Integer
	
	Private lLineID As Integer
	Private lPortID As Integer
	Private lLineIDToSave As Integer
	Private lPortIDToSave As Integer
	Private lDeviceID As Integer
	Private lDeviceIDToSave As Integer
	
	''' <summary>
	''' Count is read before the loop because each Remove(1) shrinks the collection and shifts the
	''' rest down to position 1. Removing index 1 that many times leaves it empty, and Nothing is
	''' ignored.
	''' </summary>
	Public Sub ClearCollection(ByRef cColl As Collection)
		
		Dim lRecordCount As Integer
		Dim i As Integer
		
		If cColl Is Nothing Then Exit Sub
		lRecordCount = cColl.Count
		For i = 1 To lRecordCount
			cColl.Remove(1)
		Next i
		
	End Sub
	
	Public Property LineID() As Integer
		Get
			LineID = lLineID
		End Get
		Set(ByVal Value As Integer)
			lLineID = Value
			lPortID = (lLineID - 1) \ 2
		End Set
	End Property
	
	Public Property LineIDToSave() As Integer
		Get
			LineIDToSave = lLineIDToSave
		End Get
		Set(ByVal Value As Integer)
			lLineIDToSave = Value
			lPortIDToSave = (lLineIDToSave - 1) \ 2
		End Set
	End Property
	
	Public Property DeviceID() As Integer
		Get
			DeviceID = lDeviceID
		End Get
		Set(ByVal Value As Integer)
			lDeviceID = Value
		End Set
	End Property
	
	Public Property DeviceIDToSave() As Integer
		Get
			DeviceIDToSave = lDeviceIDToSave
		End Get
		Set(ByVal Value As Integer)
			lDeviceIDToSave = Value
		End Set
	End Property
	
	Public Property PortID() As Integer
		Get
			PortID = lPortID
		End Get
		Set(ByVal Value As Integer)
			lPortID = Value
			lLineID = lPortID * 2 + 1
		End Set
	End Property
	
	Public Property PortIDToSave() As Integer
		Get
			PortIDToSave = lPortIDToSave
		End Get
		Set(ByVal Value As Integer)
			lPortIDToSave = Value
			lLineIDToSave = lPortIDToSave * 2 + 1
		End Set
	End Property
	
	Private m_Present As Boolean
	Private m_Absent As Boolean
	
	Public Property Present() As Boolean
		Get
			Present = m_Present
		End Get
		Set(ByVal Value As Boolean)
			' m_Absent is written as the opposite, so the two flags stay inverse as long as they
			' are set only here.
			m_Present = Value
			m_Absent = (Not Value)
		End Set
	End Property
	
	' Video-Connections
	
	Public lVideoConnectionID As Integer
End Class
