' Base form with do-nothing overridable members, so each monitor panel overrides only what it
' needs and announces closing through UnloadWindow.
Option Strict Off
Option Explicit On

Public Class IMonitorPanel
	Inherits System.Windows.Forms.Form

    Public WithEvents fGrademenu As frmMenu

    Event UnloadWindow()


	Public Overridable Sub UpdateRecData()
	End Sub

	Public Overridable Sub GradeChanged(ByRef lStudentID As Integer)
	End Sub

	Public Overridable Sub SetCaptions()
	End Sub

	''' <summary>
	''' Unless overridden, this returns 0, because the getter assigns nothing.
	''' </summary>
	Public Overridable ReadOnly Property TargetID() As Integer
		Get
			
		End Get
	End Property

	Public Overridable WriteOnly Property SetTargetID() As Integer
		Set(ByVal Value As Integer)
		End Set
	End Property
	
	Public Overridable Sub IntercomClick()
	End Sub

	Public Overridable Sub SetMonitorButtonHilit(ByRef cHilitControl As System.Windows.Forms.Control)
	End Sub
	
	''' <summary>
	''' Derived forms must call this, since Visual Basic lets only the declaring class raise
	''' UnloadWindow.
	''' </summary>
	Protected Sub RaiseUnloadWindow()
		RaiseEvent UnloadWindow()
	End Sub
End Class
