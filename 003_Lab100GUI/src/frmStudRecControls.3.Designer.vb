Partial Class frmStudRecControls
	Inherits System.Windows.Forms.Form
	Public WithEvents imgVolPlus As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
	Public WithEvents imgVolRight As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
	Public WithEvents imgVolminusStud As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
	Public WithEvents imgVolplusStud As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
End Class
