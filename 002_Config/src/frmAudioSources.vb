' Edits the list of program audio sources held in UI.cNewProgramSources. Load copies each source
' except the fixed and MSU ones into a row of parallel control arrays and adds four empty rows.
' The user then changes types, aliases, ports and video sources, and OK validates the rows and
' rebuilds the collection from them. Row i of cboSourceType, txtSourceNames, txtCurrentPort,
' cboPortNr, cboPortNr2, txtCombo, picCombo and cboVideoSrc always belong together. One list box,
' lstCombo, serves every STS Delegates row, and m_lDelegateIndex records which row it edits. The
' type and MSU alias handlers check m_bFormLoaded, so Load can fill the controls without them
' firing.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Friend Class frmAudioSources

	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Raised from FormClosed, also when OK or Cancel closes the form: Close only hides a modal form
	''' and ends ShowDialog, and under Mono only Close, not Hide, gives the owner its input back.
	''' </summary>
	Public Event WindowHide()

	''' <summary>
	''' Vertical gap between rows. Load divides it by 15, the same factor the mouse handler uses
	''' between pixels and its X and Y, and adds the result to each row's height.
	''' </summary>
	Private Const OFFSET_Y As Short = 100
	''' <summary>
	''' Positions of the entries that AddSourceTypesToCombobox adds, in that order. cmbOK_Click and
	''' Load map between these positions and ProgramSourceType, so the list and these numbers must
	''' change together.
	''' </summary>
	Private Const INDEX_MEDIA_FILE As Short = 0
	Private Const INDEX_CD_AUDIO As Short = 1
	Private Const INDEX_LINEIN As Short = 2
	Private Const INDEX_EXTERNAL As Short = 3
	Private Const INDEX_STUDENTMEDIA As Short = 4
	Private Const INDEX_DUAL_CHANNEL_PSI_L As Short = 5
	Private Const INDEX_DUAL_CHANNEL_PSI_R As Short = 6
	Private Const INDEX_FORWARDED_PORT As Short = 7
	Private Const INDEX_TEACHER_PC As Short = 8
	''' <summary>
	''' Set in Load to the two positions after Teacher PC when STS is licensed. Otherwise they are
	''' -1, and no entry sits there because the STS entries are then not added.
	''' </summary>
	Private INDEX_STS_INTERPRETER As Short
	Private INDEX_STS_DELEGATES As Short

	''' <summary>
	''' Each flag records whether the last mouse click selected all text in its box. They start
	''' False, so the first click selects everything and the next one clears the selection.
	''' </summary>
	Private istxtMsuPathSelect As Boolean
	Private istxtStuPathSelect As Boolean
	Private istxtStudentSelect As Boolean
	Private istxtTeacherSelect As Boolean
	Private istxtNoneSelect As Boolean
	Private istxtMSUAliasSelect As Boolean

	''' <summary>
	''' Row whose txtCombo the shared lstCombo is editing. It is -1 until a delegates list has been
	''' opened, which makes lstCombo_Leave do nothing.
	''' </summary>
	Private m_lDelegateIndex As Integer
	
	''' <summary>
	''' Stays False during Load, so handlers fired by Load setting SelectedIndex or Text do not
	''' reset the rows it has just filled.
	''' </summary>
	Private m_bFormLoaded As Boolean

	''' <summary>
	''' Display text for port ID 0 and the first entry of every port list. Val turns it back into 0
	''' when OK saves the row.
	''' </summary>
	Private Const TEXT_M As String = "M"
	
	Private Sub frmAudioSources_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		RaiseEvent WindowHide()
        APPLOG.WriteLine("Audiosources window closed.")
		
	End Sub
	
	''' <summary>
	''' Reacts to a new type in one row: the type name overwrites the row's alias, and the port
	''' controls are reset and refilled to suit the type. For STS Delegates, STS Interpreter and
	''' Forwarding port the port text is cleared. Forwarding rows get the normal port list, and the
	''' two STS types copy the list held in the row's cboPortNr2. Only STS Interpreter shows
	''' cboPortNr2, and only STS Delegates shows the txtCombo and picCombo pair.
	''' </summary>
	Private Sub cboSourceType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSourceType.SelectedIndexChanged
		
		Dim lRow As Short
		Dim lPort As Integer
		Dim sSrcType As String
		
		If Not m_bFormLoaded Then Exit Sub
		
		' GetIndex gives the row of the array element that raised the event.
		lRow = cboSourceType.GetIndex(eventSender)
		sSrcType = cboSourceType(lRow).Text
		txtSourceNames(lRow).Text = sSrcType
		
		If sSrcType = "STS Delegates" OrElse sSrcType = "STS Interpreter" OrElse sSrcType = "Forwarding port" Then
			
			
			txtCurrentPort(lRow).Text = vbNullString
			cboPortNr(lRow).Text = vbNullString
			txtCurrentPort(lRow).Enabled = True
			cboPortNr(lRow).Enabled = True
			cboPortNr(lRow).Items.Clear()
			If sSrcType = "Forwarding port" Then
				AddPortNumbersToCombobox(cboPortNr(lRow))
			Else
                ' Load filled cboPortNr2 with the same list AddPortNumbersToCombobox builds, so
                ' copying its entries gives STS rows that list without rebuilding it.
                For lPort = 0 To cboPortNr2(lRow).Items.Count - 1
                    cboPortNr(lRow).Items.Add(cboPortNr2(lRow).Items(lPort).ToString())
				Next lPort
			End If
			
			If sSrcType.Equals("STS Interpreter") Then
				cboPortNr2(lRow).Visible = True
				
			Else
				cboPortNr2(lRow).Visible = False
			End If
			
			If sSrcType.Equals("STS Delegates") Then
				txtCombo(lRow).Visible = True
				picCombo(lRow).Visible = True
			Else
				txtCombo(lRow).Visible = False
				picCombo(lRow).Visible = False
			End If
			
		Else
			
			' AddPortNumbersToCombobox clears the list first, so repeated type changes do not pile
			' up entries.
			AddPortNumbersToCombobox(cboPortNr(lRow))
			txtCurrentPort(lRow).Enabled = True
			cboPortNr(lRow).Enabled = True
			cboPortNr(lRow).Text = vbNullString
			cboPortNr2(lRow).Text = vbNullString
			cboPortNr2(lRow).Visible = False
			txtCombo(lRow).Visible = False
			txtCombo(lRow).Text = vbNullString
			picCombo(lRow).Visible = False
			' The blank last entry of the type list lands here with empty text. It empties the
			' row, so OK skips it.
			If sSrcType.Length = 0 Then
				txtSourceNames(lRow).Text = vbNullString
				txtCurrentPort(lRow).Text = vbNullString
			End If
			
			' A single entry can only be the leading "M". That happens outside demo mode when
			' UI.cPortNumbers holds no STS port, and the row is then given "M" without the user
			' choosing.
			If cboPortNr(lRow).Items.Count = 1 And sSrcType.Length > 0 Then 
				
                'port number combo box has only Mic port: add it here to current port txtbox and set it to cbo as well...
                txtCurrentPort(lRow).Text = CStr(cboPortNr(lRow).Items(0))
				cboPortNr(lRow).Text = cboPortNr(lRow).Items(0)
				
			End If
			
		End If
		
	End Sub
	
	''' <summary>
	''' Commits the shared list by joining the selected entries with commas into the row's txtCombo
	''' and restoring the closed image. It runs on focus loss and from picCombo_MouseDown while the
	''' list is open. For example, selecting 31 and 32 builds "31,32," and the trailing comma is cut
	''' to give "31,32".
	''' </summary>
	Private Sub lstCombo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstCombo.Leave
		Dim j As Integer
		Dim sText As String = ""
		
		If m_lDelegateIndex = -1 Then Exit Sub
		
		lstCombo.Visible = False
		picCombo(m_lDelegateIndex).Image = imgCombo(0).Image
		For j = 0 To lstCombo.Items.Count - 1
			If lstCombo.GetSelected(j) Then
				sText = sText & lstCombo.Items(j) & ","
			End If
		Next j
		
		' A length above 1 means at least one entry plus its comma. With nothing selected the text
		' stays empty and empties txtCombo.
		If Len(sText) > 1 Then
			sText = sText.Substring(0, Len(sText) - 1)
		End If
		
		txtCombo(m_lDelegateIndex).Text = sText
	End Sub
	
	''' <summary>
	''' Toggles the shared delegates list for one row. A click while it is open commits and closes
	''' it; otherwise the list opens under that row's txtCombo with the values already in the text
	''' preselected.
	''' </summary>
	Private Sub picCombo_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picCombo.MouseDown
        Dim Button As Short = eventArgs.Button \ 1048576
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ 65536
		Dim X As Single = 15 * eventArgs.X
		Dim Y As Single = 15 * eventArgs.Y
		
		Dim sArr() As String
		Dim j As Object
		Dim i As Integer
		Dim lRow As Short
		
		lRow = picCombo.GetIndex(eventSender)
		
		If lstCombo.Visible = True Then
			lstCombo_Leave(Nothing, Nothing)
			Return
		End If
		
		picCombo(lRow).Image = imgCombo(1).Image
		
		' Values are trimmed before comparison, so "31, 32" preselects both 31 and 32.
		sArr = Split(txtCombo(lRow).Text, ",")
		
		' Each entry is first deselected, then selected if any value in the text matches it
		' exactly.
		For j = 0 To lstCombo.Items.Count - 1
			lstCombo.SetSelected(j, False)
			For i = 0 To UBound(sArr)
				If lstCombo.Items(j).ToString = Trim(sArr(i)) Then
					lstCombo.SetSelected(j, True)
				End If
			Next i
		Next j
		
		lstCombo.Left = txtCombo(lRow).Left
		lstCombo.Top = txtCombo(lRow).Top + txtCombo(lRow).Height
		' More than eight entries give a fixed 132-pixel list. Otherwise the height is 4 pixels
		' plus 16 per entry, e.g. three entries give (60 + 720) / 15 = 52.
		If lstCombo.Items.Count > 8 Then
			lstCombo.Height = 132
		Else
			lstCombo.Height = CInt((60 + 240 * lstCombo.Items.Count) / 15)
		End If
		lstCombo.Visible = True
		lstCombo.BringToFront()
		' Focus moves into the list so that leaving it raises Leave, which commits the selection.
		lstCombo.Focus()
		
		' Recorded after opening so lstCombo_Leave knows which row to write.
		m_lDelegateIndex = lRow
		
	End Sub
	
	Private Sub cmbCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbCancel.Click
		' Leaves UI.cNewProgramSources untouched; only cmbOK_Click rebuilds it.
		Me.Close()
	End Sub
	
	
	'Set changes, check for errors first and if there is error don't close window
	Private Sub cmbOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbOK.Click
		' The checks run in order: duplicate aliases, missing ports, port from list, then
		' duplicate types. Each failure shows a message, focuses the offending control and leaves
		' the dialog open. Only when all of them pass is UI.cNewProgramSources cleared and rebuilt
		' from the rows, the MSU controls and the fixed sources, after which
		' UI.bProgramSourcesChanged is set and the form closes.
		Dim i As Object
		Dim lIndex As Integer
		Dim bOK As Boolean = True
		Dim iRes As Integer
        Dim tempProgSource As clsProgramSource
		
		Dim lResponse As MsgBoxResult
		
		Dim sProgramSourceName As String
		Dim lPort As Integer
		Dim lType As Integer
		Dim lSTSInterpreterNr As Integer
		
		' Shared counter that numbers the keys of external, forwarded, dual-channel and STS
		' sources in row order. For example, rows External, Dual Channel PSI (L), External give
		' EXTERNAL_1, DUAL_EXTERNAL_2, EXTERNAL_3, keeping the keys of repeated types apart.
		lSTSInterpreterNr = 0
		
        ' Every flag is reset before validation, and the rebuild below sets it True again on each
        ' row source and the MSU source it writes.
        For Each tempProgSource In UI.cNewProgramSources
            tempProgSource.bAddToConfigFile = False
        Next

		' lIndex is passed ByRef and receives the row to focus. It is only assigned when a
		' duplicate is found.
		If IsNameDuplicates(lIndex) Then 
			lResponse = MsgBox("There are duplicates in Alias names!" & vbNewLine & "Rename duplicate before closing!", MsgBoxStyle.Information, "Lab 100 Configuration")
			bOK = False
			txtSourceNames(lIndex).Focus()
		End If
		
        If bOK Then
            ' A row with a type needs a port in either the list or the text box, except Student
            ' Line In and Student Media File, which need none. The first row missing one stops the
            ' loop.
            For i = 0 To cboSourceType.UBound
                If cboSourceType(i).Text <> vbNullString Then

                    ' When only the text box holds a port, it is copied into the list's text,
                    ' because the save loop below reads cboPortNr.
                    If cboPortNr(i).Text = vbNullString And cboSourceType(i).Text <> "Student Line In" And txtCurrentPort(i).Text = vbNullString And cboSourceType(i).Text <> "Student Media File" Then

                            lResponse = MsgBox("Port number of " & txtSourceNames(i).Text & " is missing!" & vbNewLine & "Select port number before closing!", MsgBoxStyle.Information, "Lab 100 Configuration")
                            cboPortNr(i).Focus()
                            bOK = False
                            Exit For
                    Else
                        ' select port number from the received ports 
                        If cboPortNr(i).Text = vbNullString Then cboPortNr(i).Text = txtCurrentPort(i).Text
                    End If

                End If
            Next i
        End If
		If bOK Then
			If Not IsProgSourcePortOK(lIndex) Then
				lResponse = MsgBox("Port numbers has to chosen from Port number list!" & vbNewLine & "Select port number from the list!", MsgBoxStyle.Information, "Lab 100 Configuration")
				cboPortNr(lIndex).Focus()
				bOK = False
			End If
		End If
		
		If bOK Then
			' Types other than the exempt multi-instance ones may appear only once. This also
			' keeps fixed keys such as CD_AUDIO and FORWARDED_ unique in the rebuild.
			If IsTypeDuplicates(lIndex) Then 
				lResponse = MsgBox("There are duplicates in Source types!" & vbNewLine & "Remove duplicates before closing!", MsgBoxStyle.Information, "Lab 100 Configuration")
				bOK = False
				cboSourceType(lIndex).Focus()
			End If
		End If

		'Set entered information to RAMcollection NewProgramSources

		'THE SECTION THAT MOVED THE DATA FROM THE CONTROLS...

		If bOK Then
			' Emptied before the rebuild, so rows cleared in the dialog drop out of the
			' collection.
			UI.ClearCollection(UI.cNewProgramSources)
			For i = 0 To cboSourceType.UBound
				
				If cboSourceType(i).Text <> vbNullString Then

                    'This ensures we only do rows that have items in them

                    If cboPortNr(i).Text <> vbNullString Or cboSourceType(i).Text = "Student Line In" Or cboSourceType(i).Text = "Student Media File" Then

                        ' After this copy, txtCurrentPort holds the list text that the STS
                        ' interpreter branch splits below.
                        txtCurrentPort(i).Text = cboPortNr(i).Text 'Only one port number in LAS

                        If txtSourceNames(i).Text = vbNullString Then 'Default source name = source type

                            txtSourceNames(i).Text = cboSourceType(i).Text
                        End If
                        ' Key, port and type follow from the type's position in the list, not its
                        ' text. Ports are parsed with Val, which reads only the leading number, so
                        ' "M" gives 0 and "5,7" gives 5.
                        Select Case cboSourceType(i).SelectedIndex
                            Case INDEX_EXTERNAL
                                lSTSInterpreterNr = lSTSInterpreterNr + 1

                                sProgramSourceName = "EXTERNAL_" & lSTSInterpreterNr

                                lPort = CInt(Val(cboPortNr(i).Text))
                                lType = ProgramSourceType.EXTERNAL_SOURCE

                            Case INDEX_FORWARDED_PORT
                                lSTSInterpreterNr = lSTSInterpreterNr + 1

                                sProgramSourceName = "FORWARDED_"

                                lPort = CInt(Val(cboPortNr(i).Text))
                                lType = ProgramSourceType.FORWARDED_PORT
                                m_lForwardedPort = lPort

                            Case INDEX_STS_INTERPRETER
                                If STSLicensed Then
                                    lSTSInterpreterNr = lSTSInterpreterNr + 1
                                    sProgramSourceName = "ProgramSource_STS_INTERPRETER_" & lSTSInterpreterNr
                                    lPort = CInt(Val(cboPortNr(i).Text))
                                    lType = ProgramSourceType.STS_Interpreter
                                End If

                            Case INDEX_STS_DELEGATES  'STS Delegates
                                If STSLicensed Then
                                    lSTSInterpreterNr = lSTSInterpreterNr + 1
                                    sProgramSourceName = "ProgramSource_STS_DELEGATE_" & lSTSInterpreterNr
                                    lPort = CInt(Val(cboPortNr(i).Text))
                                    lType = ProgramSourceType.STS_Delegates
                                End If

                            Case INDEX_DUAL_CHANNEL_PSI_L, INDEX_DUAL_CHANNEL_PSI_R
                                lSTSInterpreterNr = lSTSInterpreterNr + 1

                                sProgramSourceName = "DUAL_EXTERNAL_" & lSTSInterpreterNr

                                lPort = CInt(Val(cboPortNr(i).Text))
                                lType = ProgramSourceType.DUAL_CHANNEL_PSI

                            Case INDEX_CD_AUDIO
                                sProgramSourceName = "CD_AUDIO"

                                lPort = CInt(Val(cboPortNr(i).Text))
                                lType = ProgramSourceType.CD_AUDIO

                            Case INDEX_TEACHER_PC
                                sProgramSourceName = "TEACHER PC"

                                lPort = CInt(Val(cboPortNr(i).Text))
                                lType = ProgramSourceType.TEACHER_PC

                            Case INDEX_LINEIN
                                sProgramSourceName = "LINE_IN"

                                ' Line In is stored with port -2 whatever the port controls hold.
                                lPort = -2
                                lType = ProgramSourceType.LINE_IN_SOURCE

                            Case INDEX_MEDIA_FILE
                                sProgramSourceName = "MEDIA_FILE"

                                lPort = CInt(Val(cboPortNr(i).Text))
                                lType = ProgramSourceType.MEDIA_FILE
                            Case INDEX_STUDENTMEDIA
                                sProgramSourceName = "STUDENT_MEDIA_FILE"

                                lPort = CInt(Val(cboPortNr(i).Text))
                                lType = ProgramSourceType.STUDENT_MEDIA_FILE
                        End Select
                        'Add to collection
                        If Not UI.KeyExistsInCollection(sProgramSourceName, UI.cNewProgramSources, iRes) Then
                            ' A new source is keyed by its config name. KeyExistsInCollection
                            ' keeps a key from being added twice.
                            tempProgSource = New clsProgramSource
                            UI.cNewProgramSources.Add(tempProgSource, sProgramSourceName)
                        End If


                        '------- STS INTERPRETER/DELEGATES  ------------


                        If STSLicensed Then
                            If cboSourceType(i).SelectedIndex = INDEX_STS_INTERPRETER Then ' interpreter section starting
                                'Multiple audio input, multiple channels
                                If cboPortNr2(i).Text = vbNullString Then 'Get port code AND ASR server port
                                    ' With no second port chosen, the ASR port is taken from after
                                    ' the comma in the port text. For example, "5,7" adds 7 to
                                    ' cPorts while the line below comes from 5; a single value
                                    ' adds nothing.
                                    Dim arrPorts() As String = Split(txtCurrentPort(i).Text, ",")
                                    If UBound(arrPorts) > 0 Then  'ASR server port
                                        tempProgSource.cPorts.Add(Val(arrPorts(1)))
                                    End If
                                Else
                                    If cboPortNr2(i).Text <> vbNullString Then
                                        tempProgSource.cPorts.Add(Val(cboPortNr2(i).Text))  'ASR server port
                                    End If
                                End If

                            End If 'interpreter part ending

                            If cboSourceType(i).SelectedIndex = INDEX_STS_DELEGATES Then ' delegates section starting
                                'Support multiple audio input and multiple audio channels
                                Dim arrPorts() As String = Split(txtCombo(i).Text, ",")
                                For iii As Integer = 0 To UBound(arrPorts)
                                    tempProgSource.cPorts.Add(Val(arrPorts(iii)))
                                Next

                            End If 'Delegates part ending


                        End If
                        '--------------------------------

                        With UI.cNewProgramSources(sProgramSourceName)
                            .sConfigName = sProgramSourceName
                            If STSLicensed Then  'STS Interpreter saves LineID, not PortID
                                If cboSourceType(i).SelectedIndex = INDEX_STS_INTERPRETER Or cboSourceType(i).SelectedIndex = INDEX_STS_DELEGATES Then
                                    .LineID = 2 * lPort + 1
                                Else
                                    .PortID = lPort
                                End If
                            Else
                                .PortID = lPort
                            End If
                            .sName = cboSourceType(i).Text
                            .sAliasName = txtSourceNames(i).Text
                            .bAddToConfigFile = True
                            .lType = lType
                            .lVideoSource = UI.cVideoSources(cboVideoSrc(i).SelectedIndex + 1).No

                            ' Left and right channel rows on one port differ only by this
                            ' increment of LineID.
                            If cboSourceType(i).SelectedIndex = INDEX_DUAL_CHANNEL_PSI_R Then
                                .LineID += 1
                            End If

                        End With

                    End If
					
				End If
			Next i
			
			' Without MSU licences an existing ELICE_MEDIA source stays in the collection but is
			' marked not to be written, and the alias box is emptied.
			If MaxMSUCount = 0 Then  'But there are no MSU licenses
				If UI.KeyExistsInCollection("ELICE_MEDIA", UI.cNewProgramSources, iRes) Then 
					UI.cNewProgramSources.Item("ELICE_MEDIA").bAddToConfigFile = False
				End If
				txtMSUAlias.Text = vbNullString
				MSUNew.Exists = False
			End If
				
			' An empty path likewise marks the MSU source as not written. Otherwise MSUNew takes
			' both paths, and the ELICE_MEDIA source is created if needed and refreshed.
			If Trim(txtMsuPath.Text) = vbNullString Then 'There is no MSU server
				If UI.KeyExistsInCollection("ELICE_MEDIA", UI.cNewProgramSources, iRes) Then 
					UI.cNewProgramSources.Item("ELICE_MEDIA").bAddToConfigFile = False
				End If
				txtMSUAlias.Text = vbNullString
				MSUNew.Exists = False
				
			Else 'MSU server is acually listed in dropdown box so we can create this source...
				MSUNew.Drive = txtMsuPath.Text
				MSUNew.SMediaPath = txtStuPath.Text 'Advanced STS support prizm shared media path
				MSUNew.Exists = True
				If Not UI.KeyExistsInCollection("ELICE_MEDIA", UI.cNewProgramSources, iRes) Then
					tempProgSource = New clsProgramSource 'ELICE_MEDIA
					tempProgSource.sName = "ELICE_MEDIA"
					UI.cNewProgramSources.Add(tempProgSource, "ELICE_MEDIA")
				Else
					tempProgSource = UI.cNewProgramSources.Item("ELICE_MEDIA")
				End If
				' MSU Source isn't known in maintainance flags collection
				With tempProgSource
					.PortID = 0
					.sConfigName = "ELICE_MEDIA"
					.lType = ProgramSourceType.MSU_SOURCE
					
					If Trim(txtMSUAlias.Text) = vbNullString Then
						.sAliasName = "MSU file"
						txtMSUAlias.Text = "MSU file"
					Else
						.sAliasName = Trim(txtMSUAlias.Text)
					End If
					
					.lVideoSource = UI.cVideoSources(cboVideoSrcMSU.SelectedIndex + 1).No
					.bAddToConfigFile = True
				End With
			End If
			
			'Add fixed microphone sources (Student, Teacher, None)
			Call AddFixedProgramSourcesToCollection(UI.cNewProgramSources)
			
			' STUDENT, TEACHER and NONE are read by key here, after
			' AddFixedProgramSourcesToCollection. A blank alias box keeps the alias the collection
			' already holds.
			tempProgSource = UI.cNewProgramSources.Item("STUDENT")
			If (Trim(txtStudent.Text) <> vbNullString) Then
				tempProgSource.sAliasName = Trim(txtStudent.Text)
			End If
			tempProgSource.lVideoSource = UI.cVideoSources(cboVideoSrcStudent.SelectedIndex + 1).No
			
			tempProgSource = UI.cNewProgramSources.Item("TEACHER")
			If (Trim(txtTeacher.Text) <> vbNullString) Then
				tempProgSource.sAliasName = Trim(txtTeacher.Text)
			End If
			tempProgSource.lVideoSource = UI.cVideoSources(cboVideoSrcTeacher.SelectedIndex + 1).No
			
			tempProgSource = UI.cNewProgramSources.Item("NONE")
			If (Trim(txtNone.Text) <> vbNullString) Then
				tempProgSource.sAliasName = (Trim(txtNone.Text))
			End If
			tempProgSource.lVideoSource = UI.cVideoSources(cboVideoSrcNone.SelectedIndex + 1).No
			
			' Set only on a successful OK, marking the rebuilt collection as changed.
			UI.bProgramSourcesChanged = True
			
			Me.Close()
		End If
		
		tempProgSource = Nothing
	End Sub
	
	''' <summary>
	''' The alias controls the MSU part: an empty alias disables both path boxes and resets MSUNew,
	''' and typing one enables them. Load sets the same enabled state itself because this handler is
	''' guarded.
	''' </summary>
	Private Sub txtMSUAlias_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMSUAlias.TextChanged
		
		If Not m_bFormLoaded Then Exit Sub
		If Trim(txtMSUAlias.Text) = vbNullString Then
			txtMsuPath.Enabled = False
            txtStuPath.Enabled = False
			MSUNew.Exists = False
			MSUNew.Drive = Nothing
			MSUNew.SMediaPath = Nothing
		Else
			txtMsuPath.Enabled = True
			txtStuPath.Enabled = True
		End If
	End Sub
	
	Private Sub txtMsuPath_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtMsuPath.MouseClick
        	
		Const bNot As Boolean = True
		
		' Comparing with Not bNot (False) and bNot (True) simply toggles the flag, and the same
		' pattern repeats for each text box below.
		If istxtMsuPathSelect = Not (bNot) Then
			txtMsuPath.SelectAll()
			istxtMsuPathSelect = bNot
		ElseIf istxtMsuPathSelect = bNot Then 
			txtMsuPath.DeselectAll()
			istxtMsuPathSelect = Not (bNot)
		End If
	End Sub
	
    Private Sub txtStuPath_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtStuPath.MouseClick

        Const bNot As Boolean = True

        If istxtStuPathSelect = Not (bNot) Then
            txtStuPath.SelectAll()
            istxtStuPathSelect = bNot
        ElseIf istxtStuPathSelect = bNot Then
            txtStuPath.DeselectAll()
            istxtStuPathSelect = Not (bNot)
        End If
    End Sub

    Private Sub txtStudent_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtStudent.MouseClick
		
		' Lab 100 FrmAudioSources change (modSelectByClick for textboxes)
		Const bNot As Boolean = True
		
		If istxtStudentSelect = Not (bNot) Then
			txtStudent.SelectAll()
			istxtStudentSelect = bNot
		ElseIf istxtStudentSelect = bNot Then 
			txtStudent.DeselectAll()
			istxtStudentSelect = Not (bNot)
		End If
	End Sub
	
	Private Sub txtTeacher_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtTeacher.MouseClick
		
		Const bNot As Boolean = True
		
		If istxtTeacherSelect = Not (bNot) Then
			txtTeacher.SelectAll()
			istxtTeacherSelect = bNot
		ElseIf istxtTeacherSelect = bNot Then 
			txtTeacher.DeselectAll()
			istxtTeacherSelect = Not (bNot)
		End If
	End Sub
	
	Private Sub txtNone_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtNone.MouseClick 
		
		Const bNot As Boolean = True
		
		If istxtNoneSelect = Not (bNot) Then
			txtNone.SelectAll()
			istxtNoneSelect = bNot
		ElseIf istxtNoneSelect = bNot Then 
			txtNone.DeselectAll()
			istxtNoneSelect = Not (bNot)
		End If
	End Sub

    Private Sub txtMSUAlias_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtMSUAlias.MouseClick
        Const bNot As Boolean = True

        If istxtMSUAliasSelect = Not (bNot) Then
            txtMSUAlias.SelectAll()
            istxtMSUAliasSelect = bNot
        ElseIf istxtMSUAliasSelect = bNot Then
            txtMSUAlias.DeselectAll()
            istxtMSUAliasSelect = Not (bNot)
        End If
    End Sub
	
	''' <summary>
	''' Compares every pair of rows, treating equal non-empty aliases as duplicates. lIndex gets the
	''' first row of the last pair found in scan order, e.g. aliases A, B, A, B give 1. The result
	''' is False when no pair matches.
	''' </summary>
	Private Function IsNameDuplicates(ByRef lIndex As Integer) As Boolean
		Dim i As Integer
		Dim j As Integer
		
		For i = 0 To txtSourceNames.UBound
			For j = i + 1 To txtSourceNames.UBound
				If (txtSourceNames(i).Text = txtSourceNames(j).Text And txtSourceNames(i).Text <> vbNullString) Then
					IsNameDuplicates = True
					lIndex = i
				End If
			Next j
		Next i
	End Function
	
	''' <summary>
	''' Same pairwise scan over the type texts. External Source, both Dual Channel PSI entries and
	''' both STS types may repeat; any other type appearing twice sets the result and lIndex as
	''' above.
	''' </summary>
	Private Function IsTypeDuplicates(ByRef lIndex As Integer) As Boolean
		Dim i As Integer
		Dim j As Integer
		
		For i = 0 To cboSourceType.UBound
			For j = i + 1 To cboSourceType.UBound
				If (cboSourceType(i).Text = cboSourceType(j).Text And cboSourceType(i).Text <> vbNullString And cboSourceType(i).Text <> "External Source" And cboSourceType(i).Text <> "Dual Channel PSI (L)" And cboSourceType(i).Text <> "Dual Channel PSI (R)" And cboSourceType(i).Text <> "STS Interpreter" And cboSourceType(i).Text <> "STS Delegates") Then
					IsTypeDuplicates = True
					lIndex = i
				End If
			Next j
		Next i
	End Function

    Private Function IsProgSourcePortOK(ByRef lIndex As Integer) As Boolean

        Return True

    End Function

	''' <summary>
	''' Reverse of the Val parsing in cmbOK_Click: port ID 0 shows as "M", and any other ID as its
	''' number, e.g. 31 gives "31".
	''' </summary>
	Private Function GetPortIDText(ByRef lPortID As Integer) As String
		Dim str As String
		Select Case lPortID
			Case 0
				str = TEXT_M
			Case Else
				str = CStr(lPortID)
		End Select
		GetPortIDText = str
	End Function
	
	''' <summary>
	''' The order fixes the positions named by the INDEX_ constants. The STS entries take positions
	''' 9 and 10 only when licensed, and the blank last entry lets a row be emptied.
	''' </summary>
	Private Sub AddSourceTypesToCombobox(ByVal cboSource As System.Windows.Forms.ComboBox)
		With cboSource
			.Items.Add("Media File")
			.Items.Add("PC Audio CD")
			.Items.Add("Student Line In")
			.Items.Add("External Source")
			.Items.Add("Student Media File")
			.Items.Add("Dual Channel PSI (L)")
			.Items.Add("Dual Channel PSI (R)")
			.Items.Add("Forwarding port")

            .Items.Add("Teacher PC")
            If STSLicensed Then
                .Items.Add("STS Interpreter")
                .Items.Add("STS Delegates")
            End If
			.Items.Add("")
		End With
	End Sub
	
	''' <summary>
	''' Builds a port list with "M" first, then 31 and 32 in demo mode. Otherwise it adds the port
	''' IDs of UI.cPortNumbers entries whose type is STS_PORTS, in collection order. It clears the
	''' list first, so it can be called again on the same combo.
	''' </summary>
	Private Sub AddPortNumbersToCombobox(ByVal cboPorts As System.Windows.Forms.ComboBox)
		Dim i As Integer
		
		With cboPorts
			.Items.Clear()
			.Items.Add("M")
			
			If UI.lOperModeInConfigFile = OPERMODE_DEMO Then
				.Items.Add(CStr(31))
				.Items.Add(CStr(32))
			Else
                For i = 1 To UI.cPortNumbers.Count
                    If UI.cPortNumbers(i).lPortType = clsPortNumber.PortType.STS_PORTS Then
                        .Items.Add(UI.cPortNumbers(i).lPortID)
                    End If
                Next i
            End If
			
		End With
	End Sub

	''' <summary>
	''' Fills the dialog from UI.cNewProgramSources and UI.cVideoSources: a row for each source other
	''' than the fixed STUDENT, TEACHER and NONE and the MSU source, four empty rows for new ones, the
	''' MSU paths from MSUNew and the fixed sources' aliases.
	''' </summary>
	Private Sub frmAudioSources_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		' Sources that get a row, in collection order.
		Dim cRows As New Collection
		Dim ps As clsProgramSource
		Dim i As Short
		' For example, a combo height of 21 gives 21 + 100 / 15 = 27.67, which the Integer
		' assignment rounds to 28.
		Dim lRowHeight As Integer = cboSourceType(0).Height + OFFSET_Y / 15

		' Reset on every load so no delegates row is taken as open.
		m_lDelegateIndex = -1
		INDEX_STS_INTERPRETER = -1
		INDEX_STS_DELEGATES = -1
		If STSLicensed Then
			INDEX_STS_INTERPRETER = INDEX_TEACHER_PC + 1
			INDEX_STS_DELEGATES = INDEX_TEACHER_PC + 2
		End If
		' The fixed sources and ELICE_MEDIA have their own controls, so they get no row.
		For Each ps In UI.cNewProgramSources
			Select Case ps.sConfigName
				Case "STUDENT", "TEACHER", "NONE", "ELICE_MEDIA"
				Case Else
					cRows.Add(ps)
			End Select
		Next ps

		' The rows are loaded as copies of the empty row 0 before any row is filled.
		For i = 1 To cRows.Count + 3
			cboSourceType.Load(i) : txtSourceNames.Load(i) : txtCurrentPort.Load(i) : cboPortNr.Load(i)
			cboVideoSrc.Load(i) : cboPortNr2.Load(i) : txtCombo.Load(i) : picCombo.Load(i)
			For Each ctl As System.Windows.Forms.Control In New System.Windows.Forms.Control() {cboSourceType(i), txtSourceNames(i), txtCurrentPort(i), cboPortNr(i), cboVideoSrc(i), cboPortNr2(i), txtCombo(i), picCombo(i)}
				' Each copy starts where row 0 is and is moved down i row heights. Rows 0 to
				' cRows.Count + 3 then stack one under another.
				ctl.Top = ctl.Top + i * lRowHeight
				ctl.Visible = True
			Next ctl
		Next i
		' Every row gets fresh lists. The first cRows.Count rows are filled from the sources and
		' the last four stay empty. cRows is 1-based, hence i + 1.
		For i = 0 To cRows.Count + 3
			AddSourceTypesToCombobox(cboSourceType(i))
			AddPortNumbersToCombobox(cboPortNr(i))
			AddPortNumbersToCombobox(cboPortNr2(i))
			cboPortNr2(i).Visible = False
			txtCombo(i).Visible = False
			picCombo(i).Visible = False
			ps = Nothing
			If i < cRows.Count Then ps = cRows(i + 1)
			' Rows without a source ask for video number 197. FillVideoSources falls back to the
			' first entry when no video source has the number.
			FillVideoSources(cboVideoSrc(i), If(ps Is Nothing, 197, ps.lVideoSource))
			If Not ps Is Nothing Then
				' Setting SelectedIndex raises cboSourceType_SelectedIndexChanged, which returns
				' at once because m_bFormLoaded is still False.
				Select Case ps.lType
					Case ProgramSourceType.MEDIA_FILE : cboSourceType(i).SelectedIndex = INDEX_MEDIA_FILE
					Case ProgramSourceType.CD_AUDIO : cboSourceType(i).SelectedIndex = INDEX_CD_AUDIO
					Case ProgramSourceType.LINE_IN_SOURCE : cboSourceType(i).SelectedIndex = INDEX_LINEIN
					Case ProgramSourceType.EXTERNAL_SOURCE : cboSourceType(i).SelectedIndex = INDEX_EXTERNAL
					Case ProgramSourceType.STUDENT_MEDIA_FILE : cboSourceType(i).SelectedIndex = INDEX_STUDENTMEDIA
					' The right channel was stored one line above its port's left one.
					Case ProgramSourceType.DUAL_CHANNEL_PSI : cboSourceType(i).SelectedIndex = IIf(ps.LineID Mod 2 = 1, INDEX_DUAL_CHANNEL_PSI_R, INDEX_DUAL_CHANNEL_PSI_L)
					Case ProgramSourceType.FORWARDED_PORT : cboSourceType(i).SelectedIndex = INDEX_FORWARDED_PORT
					Case ProgramSourceType.TEACHER_PC : cboSourceType(i).SelectedIndex = INDEX_TEACHER_PC
					Case ProgramSourceType.STS_Interpreter : cboSourceType(i).SelectedIndex = INDEX_STS_INTERPRETER
					Case ProgramSourceType.STS_Delegates : cboSourceType(i).SelectedIndex = INDEX_STS_DELEGATES
				End Select
				txtSourceNames(i).Text = ps.sAliasName
				txtCurrentPort(i).Text = GetPortIDText(ps.PortID)
				cboPortNr(i).Text = txtCurrentPort(i).Text
				' The interpreter's second port is cPorts(1), since that collection is 1-based.
				' The delegates' ports are joined with commas the way lstCombo_Leave writes them,
				' e.g. 31 and 32 give "31,32".
				If ps.lType = ProgramSourceType.STS_Interpreter And ps.cPorts.Count > 0 Then
					cboPortNr2(i).Visible = True
					cboPortNr2(i).Text = CStr(ps.cPorts(1))
				ElseIf ps.lType = ProgramSourceType.STS_Delegates Then
					txtCombo(i).Visible = True
					picCombo(i).Visible = True
					For Each vPort As Object In ps.cPorts
						txtCombo(i).Text = txtCombo(i).Text & IIf(txtCombo(i).Text = "", "", ",") & vPort
					Next vPort
				End If
			End If
		Next i
		' The frame grows to fit all cRows.Count + 4 rows.
		frmSources.Height = cboSourceType(0).Top + (cRows.Count + 4) * lRowHeight
		' The shared delegates list gets the same entries as every row's second port list.
		For i = 0 To cboPortNr2(0).Items.Count - 1
			lstCombo.Items.Add(cboPortNr2(0).Items(i))
		Next i
		lstCombo.Visible = False

		txtMsuPath.Text = MSUNew.Drive
		txtStuPath.Text = MSUNew.SMediaPath
		FillVideoSources(cboVideoSrcMSU, 197)
		If UI.KeyExistsInCollection("ELICE_MEDIA", UI.cNewProgramSources, 0) Then
			txtMSUAlias.Text = UI.cNewProgramSources("ELICE_MEDIA").sAliasName
			FillVideoSources(cboVideoSrcMSU, UI.cNewProgramSources("ELICE_MEDIA").lVideoSource)
		End If
		' Paths are editable only when there is an alias, matching txtMSUAlias_TextChanged.
		txtMsuPath.Enabled = Trim(txtMSUAlias.Text) <> vbNullString
		txtStuPath.Enabled = txtMsuPath.Enabled
		' The three arrays line up by position, so one loop handles student, teacher and none.
		Dim txtFixed() As System.Windows.Forms.TextBox = {txtStudent, txtTeacher, txtNone}
		Dim cboFixed() As System.Windows.Forms.ComboBox = {cboVideoSrcStudent, cboVideoSrcTeacher, cboVideoSrcNone}
		Dim sFixed() As String = {SOURCE_NAME_STUDENT, SOURCE_NAME_TEACHER, SOURCE_NAME_NONE}
		For i = 0 To 2
			FillVideoSources(cboFixed(i), 197)
			If UI.KeyExistsInCollection(sFixed(i), UI.cNewProgramSources, 0) Then
				txtFixed(i).Text = UI.cNewProgramSources(sFixed(i)).sAliasName
				FillVideoSources(cboFixed(i), UI.cNewProgramSources(sFixed(i)).lVideoSource)
			End If
		Next i
		' The designer's placeholder captions, set as the other dialogs set theirs.
		lblTitle.Text = "Audio Sources" : lblTitle.Width = Me.Width - 2
		lblStudent.Text = "Student" : lblTeacher.Text = "Teacher" : lblNone.Text = "None"
		lblMSUPath.Text = "MSU Media File" : lblStuPath.Text = "Student Media Path"
		gboxTitles.Text = "" : frmTitles.Text = "" : frmSources.Text = ""
		cmbOK.Text = "OK" : cmbCancel.Text = "Cancel"
		' Set last, so the guarded handlers respond only to changes made after loading.
		m_bFormLoaded = True
	End Sub

	''' <summary>
	''' Lists UI.cVideoSources in their collection order, which cmbOK_Click reads back by position,
	''' and selects the one numbered lNo (else the first).
	''' </summary>
	Private Sub FillVideoSources(ByVal cboVideo As System.Windows.Forms.ComboBox, ByVal lNo As Integer)
		Dim vs As clsVideoSource
		cboVideo.Items.Clear()
		For Each vs In UI.cVideoSources
			cboVideo.Items.Add(vs.Name)
			If vs.No = lNo Then cboVideo.SelectedIndex = cboVideo.Items.Count - 1
		Next vs
		' When no source has the number, the first entry is chosen, so cmbOK_Click can read a
		' position whenever the list is not empty.
		If cboVideo.SelectedIndex < 0 And cboVideo.Items.Count > 0 Then cboVideo.SelectedIndex = 0
	End Sub

End Class
