Option Strict Off
Option Explicit On
''' <summary>
''' One port that the System Manager reported while workstations were searched, kept in
''' UI.cPortNumbers under the message's WParam text (sRefKey).
''' </summary>
Friend Class clsPortNumber

	''' <summary>
	''' lPortType values: 0 is a student panel (UAP), 1 a program-source (STS) port.
	''' </summary>
	Public Enum PortType
		STS_PORTS = 1
	End Enum

	Public lPortType As Integer
	Public lPortID As Integer
	Public lDeviceID As Integer
	Public lVersion As Integer
	Public sRefKey As String
End Class
