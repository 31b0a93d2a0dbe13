Option Strict Off
Option Explicit On

''' <summary>
''' Return codes of the system manager library (sysman.dll).
''' </summary>
Module One100

    Public Const ERR_SUCCESS As Integer = 0

End Module
