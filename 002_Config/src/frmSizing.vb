Option Strict Off
Option Explicit On
''' <summary>
''' The half-transparent frame that previews the main window's new size while the size grip is
''' dragged (screen size "Free"); frmDigiLab sizes, shows and closes it.
''' </summary>
Friend Class frmSizing
	Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
		Me.ShowInTaskbar = False
		Me.TopMost = True
		Me.BackColor = System.Drawing.Color.Gray
	End Sub
End Class
