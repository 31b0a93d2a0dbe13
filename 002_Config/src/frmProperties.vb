Option Strict Off
Option Explicit On
''' <summary>
''' "Set Default Settings": operating mode, COM port, the media units' addresses and ports, maximum
''' record time, screen and icon size, language and classroom name. OK puts the values into UI,
''' MSUNew to MSUNew4 (the first unit's port and the record time also into MSU), TRANSLATION and
''' CLASSROOMNAME, which Save writes to the config file. Until
''' the System Manager runs, Find Workstations starts it with the new values; once it runs, a new
''' mode, COM port or unit address asks frmDigiLab to restart (PropertiesHide with bRestart), whose
''' save builds the first unit's path from its address, so only when that unit has one.
''' </summary>
Friend Class frmProperties

	Public Event PropertiesHide(ByVal bCanceled As Boolean, ByVal bRestart As Boolean)

	Private m_cModeIds As New List(Of Integer)
	Private m_cLangIds As New List(Of Integer)
	Private m_lLangShown As Integer

	Private Function GetMSUNew(ByVal i As Integer) As clsMSU
		Select Case i
			Case 0 : Return MSUNew
			Case 1 : Return MSUNew2
			Case 2 : Return MSUNew3
			Case Else : Return MSUNew4
		End Select
	End Function

	Private Sub frmProperties_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i As Integer
		Dim sName As String

		' The media-unit modes are offered only with an MSU licence, as SetOperatingMode allows.
		For Each i In New Integer() {OPERMODE_DEMO, OPERMODE_AALAB, OPERMODE_MSU, OPERMODE_MULTI_MSU}
			If i = OPERMODE_DEMO Or i = OPERMODE_AALAB Or MaxMSUCount > 0 Then
				m_cModeIds.Add(i)
				cboMode.Items.Add(Choose(m_cModeIds.Count, "Demo", "AALab (serial)", "MSU", "Multi MSU"))
			End If
		Next i
		cboMode.SelectedIndex = System.Math.Max(0, m_cModeIds.IndexOf(UI.lOperModeInConfigFile))
		If UI.lComNumber <> NOT_DEFINED Then txtCom.Text = CStr(UI.lComNumber)
		For i = 0 To 3
			txtMsuIp(i).Text = GetMSUNew(i).IpAddress
			txtMsuPort(i).Text = GetMSUNew(i).IpPort
			' Units above the licensed count stay absent (SetMSUPath).
			txtMsuIp(i).Enabled = i < MaxMSUCount
			txtMsuPort(i).Enabled = i < MaxMSUCount
		Next i
		txtMaxRecordTime.Text = CStr(MSUNew.MaxRecordTime)
		cboScreenSize.SelectedIndex = UI.iScreenSize
		cboIconSize.SelectedIndex = UI.iIconSize
		For i = 1 To 70
			sName = LANGUAGE.GetLangName(i)
			If Not sName Is Nothing Then
				m_cLangIds.Add(i)
				cboLanguage.Items.Add(sName)
			End If
		Next i
		cboLanguage.SelectedIndex = System.Math.Max(0, m_cLangIds.IndexOf(Val(TRANSLATION.DefaultLanguage)))
		m_lLangShown = m_cLangIds(cboLanguage.SelectedIndex)
		txtClassroomName.Text = CLASSROOMNAME
	End Sub

	Private Sub cmbCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbCancel.Click
		RaiseEvent PropertiesHide(True, False)
	End Sub

	Private Sub cmbOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbOK.Click
		Dim i As Integer
		Dim lMode As Integer = m_cModeIds(cboMode.SelectedIndex)
		Dim lCom As Integer = NOT_DEFINED
		Dim lLang As Integer = m_cLangIds(cboLanguage.SelectedIndex)
		Dim bHardwareChanged As Boolean
		Dim bRestart As Boolean

		If txtCom.Text.Trim <> "" Then lCom = Val(txtCom.Text)
		If lCom < 1 Or lCom > NOT_DEFINED Or Val(txtMaxRecordTime.Text) < 1 Then
			MsgBox("Enter a COM port from 1 to 98 (or none) and a maximum record time.", MsgBoxStyle.Information, THISAPPLICATION_NAME)
			Exit Sub
		End If
		For i = 0 To 3
			If txtMsuIp(i).Text.Trim <> "" And Not System.Net.IPAddress.TryParse(txtMsuIp(i).Text.Trim, Nothing) Then
				MsgBox("MSU " & (i + 1) & " needs an IP address.", MsgBoxStyle.Information, THISAPPLICATION_NAME)
				Exit Sub
			End If
		Next i
		If lLang <> m_lLangShown Then
			' DefaultLanguage keeps the old language when the new one's resource DLL is missing.
			TRANSLATION.DefaultLanguage = lLang
			If Val(TRANSLATION.DefaultLanguage) <> lLang Then
				MsgBox(TRANSLATION.LastErrorMsg, MsgBoxStyle.Information, THISAPPLICATION_NAME)
				Exit Sub
			End If
		End If

		bHardwareChanged = lCom <> UI.lComNumber
		For i = 0 To 3
			With GetMSUNew(i)
				If .IpAddress & "" <> txtMsuIp(i).Text.Trim Or .IpPort & "" <> txtMsuPort(i).Text.Trim Then
					bHardwareChanged = True
					.IpAddress = txtMsuIp(i).Text.Trim
					.IpPort = txtMsuPort(i).Text.Trim
					.Exists = .IpAddress <> ""
				End If
			End With
		Next i
		bRestart = (lMode <> UI.lOperModeInConfigFile Or bHardwareChanged) And UI.bSystemManagerStarted And MSUNew.IpAddress & "" <> ""

		UI.lOperModeInConfigFile = lMode
		UI.lComNumber = lCom
		' SaveMSUPath writes the first unit's port and the record time from MSU (the restart's save
		' takes only the drive and address from MSUNew); the next load reads them into both.
		MSU.IpPort = MSUNew.IpPort
		MSU.MaxRecordTime = Val(txtMaxRecordTime.Text)
		MSUNew.MaxRecordTime = MSU.MaxRecordTime
		UI.iPrevScreenSize = UI.iScreenSize
		UI.iScreenSize = cboScreenSize.SelectedIndex
		UI.iIconSize = cboIconSize.SelectedIndex
		If CLASSROOMNAME <> txtClassroomName.Text Then
			CLASSROOMNAME = txtClassroomName.Text
			UI.bAppInfoChanged = True
		End If
		RaiseEvent PropertiesHide(False, bRestart)
	End Sub
End Class
