<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmProperties
	Inherits System.Windows.Forms.Form
	<System.Diagnostics.DebuggerNonUserCode()>
	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub
	Public WithEvents cboMode As System.Windows.Forms.ComboBox
	Public WithEvents txtCom As System.Windows.Forms.TextBox
	Public txtMsuIp(3) As System.Windows.Forms.TextBox
	Public txtMsuPort(3) As System.Windows.Forms.TextBox
	Public WithEvents txtMaxRecordTime As System.Windows.Forms.TextBox
	Public WithEvents cboScreenSize As System.Windows.Forms.ComboBox
	Public WithEvents cboIconSize As System.Windows.Forms.ComboBox
	Public WithEvents cboLanguage As System.Windows.Forms.ComboBox
	Public WithEvents txtClassroomName As System.Windows.Forms.TextBox
	Public WithEvents cmbOK As System.Windows.Forms.Button
	Public WithEvents cmbCancel As System.Windows.Forms.Button
	Private m_lNextTop As Integer = 12

	' One labelled row per setting, top to bottom.
	Private Function AddRow(ByVal sLabel As String, ByVal ctl As System.Windows.Forms.Control, Optional ByVal ctl2 As System.Windows.Forms.Control = Nothing) As System.Windows.Forms.Control
		Dim lbl As New System.Windows.Forms.Label
		lbl.Text = sLabel
		lbl.SetBounds(12, m_lNextTop + 3, 150, 20)
		ctl.SetBounds(170, m_lNextTop, 160, 21)
		Me.Controls.Add(lbl)
		Me.Controls.Add(ctl)
		If Not ctl2 Is Nothing Then
			ctl2.SetBounds(340, m_lNextTop, 60, 21)
			Me.Controls.Add(ctl2)
		End If
		m_lNextTop = m_lNextTop + 28
		Return ctl
	End Function

	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Dim i As Integer
		Me.SuspendLayout()
		Me.cboMode = AddRow("Operating mode", New System.Windows.Forms.ComboBox With {.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList})
		Me.txtCom = AddRow("COM port (empty: none)", New System.Windows.Forms.TextBox)
		For i = 0 To 3
			Me.txtMsuPort(i) = New System.Windows.Forms.TextBox
			Me.txtMsuIp(i) = AddRow("MSU " & (i + 1) & " address, port", New System.Windows.Forms.TextBox, Me.txtMsuPort(i))
		Next i
		Me.txtMaxRecordTime = AddRow("Maximum record time", New System.Windows.Forms.TextBox)
		Me.cboScreenSize = AddRow("Screen size", New System.Windows.Forms.ComboBox With {.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList})
		Me.cboScreenSize.Items.AddRange(New Object() {"1024 x 768", "1600 x 1200", "Free"})
		Me.cboIconSize = AddRow("Icon size", New System.Windows.Forms.ComboBox With {.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList})
		Me.cboIconSize.Items.AddRange(New Object() {"Auto", "Small", "Big"})
		Me.cboLanguage = AddRow("Language", New System.Windows.Forms.ComboBox With {.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList})
		Me.txtClassroomName = AddRow("Classroom name", New System.Windows.Forms.TextBox)
		Me.cmbOK = New System.Windows.Forms.Button With {.Text = "OK"}
		Me.cmbOK.SetBounds(170, m_lNextTop + 8, 75, 25)
		Me.cmbCancel = New System.Windows.Forms.Button With {.Text = "Cancel"}
		Me.cmbCancel.SetBounds(255, m_lNextTop + 8, 75, 25)
		Me.Controls.Add(Me.cmbOK)
		Me.Controls.Add(Me.cmbCancel)
		Me.AcceptButton = Me.cmbOK
		Me.CancelButton = Me.cmbCancel
		Me.Text = "Default Settings"
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.ControlBox = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.ClientSize = New System.Drawing.Size(415, m_lNextTop + 45)
		Me.ResumeLayout(False)
	End Sub
End Class
