' Holds a video source number limited to 193 through 197, with 197 and "No Video" as defaults.
Option Strict Off
Option Explicit On
Friend Class clsVideoSource
	
	Private sName As String
	Private lNo As Integer
	
	Public Property No() As Integer
		Get
			No = lNo
		End Get
		Set(ByVal Value As Integer)
			If 193 <= Value And 197 >= Value Then
				lNo = Value
			Else
				lNo = 197
			End If
		End Set
	End Property
	
	
	Public Property Name() As String
		Get
			Name = sName
		End Get
		Set(ByVal Value As String)
			' Comparing a String to Nothing is also true for "", so an empty name on source 197
			' becomes "No Video"; set No first.
			If Value = Nothing And lNo = 197 Then
				sName = "No Video"
			Else
				sName = Value
			End If
		End Set
	End Property
	
	
	Private Sub Class_Initialize_Renamed()
		sName = "No Video"
		lNo = 197
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
End Class
