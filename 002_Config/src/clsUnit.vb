''' <summary>
''' Stores two strings, an application version and a name, through read-write properties that keep
''' any value assigned.
''' </summary>
Friend Class clsUnit
	
	Private sAppVersion As String
	Private sName As String
	
	Public Property AppVersion() As String
		Get
			AppVersion = sAppVersion
		End Get
		Set(ByVal Value As String)
			sAppVersion = Value
		End Set
	End Property
	
	Public Property Name() As String
		Get
			Name = sName
		End Get
		Set(ByVal Value As String)
			sName = Value
		End Set
	End Property
	
End Class
