Option Strict Off
Option Explicit On

''' <summary>
''' The classroom's screen menu (picScreenMenu): the same buttons and jobs as a session's screen
''' menu, frmScreenMenuSession, acting on session 99, which stands for the whole classroom.
''' frmScreenMenuSession keeps its session in a Shared field that each menu sets as it is made,
''' so this one sets it to 99 when it is created; its Load then sets the button states.
''' </summary>
Friend Class frmScreenMenu
	Inherits frmScreenMenuSession

	Private Const CLASSROOM_SESSION As Integer = 99
End Class
