Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmScreenMenu
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		' The buttons come from frmScreenMenuSession; the session they act on is the classroom.
		frmScreenMenuSession.Session = CLASSROOM_SESSION
		Me.Name = "frmScreenMenu"
	End Sub
#End Region
End Class
