' Sets the look and enabled state of the form's picture-box buttons, each of which has a caption
' label beside it. A single routine picks a per-button block by the control's Name, then a branch
' by a numeric state: 0 enables the button, 2 shows its second image, and 3 greys it out. Images
' come from image collections on frmDigiLab, captions switch between a light and a dark grey, and
' some captions are reloaded from TRANSLATION by entry number. Most buttons keep their last state
' (0, 2 or 3) in Tag between calls, so a state-3 call can choose a dimmed image that matches the
' earlier state.
Partial Friend Class frmTMethod
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Takes the button, a state number and a flag. States other than 0, 2 and 3, and names not
	''' listed below, match no Case and only reach the final repaint. The flag is read only in state
	''' 3, and picStart, picPause and picEnd ignore it. It is passed ByRef but never assigned here.
	''' </summary>
	Private Sub UpdateActivityButton(ByVal oControl As System.Windows.Forms.PictureBox, ByVal bButtonState As Integer, Optional ByRef bDisablePictureOnly As Boolean = False) 'set button to look like enabled or disabled (button down dimmed)
		'UPGRADE_NOTE: Object oPanel may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		Dim oPanel As System.Windows.Forms.Panel = New System.Windows.Forms.Panel
		'UPGRADE_NOTE: Object oImage may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		Dim oImage As System.Windows.Forms.PictureBox = New System.Windows.Forms.PictureBox
		
		If oControl.GetType.Equals(oImage) Then 'control is picture
		End If
		
		' Dispatch is by the control's Name string, so renaming a control in the designer takes it
		' out of this routine without any error.
		Select Case oControl.Name
			Case "picStart"
				Select Case bButtonState
					Case 0
						' Tag keeps the state as a Short so a later state-3 call can tell whether
						' the button was last shown in state 0 or state 2.
						oControl.Tag = CShort(0)
						' Each image collection is used by index: 0 and 2 go with the states of
						' the same number, while 3 and 4 are the state-3 images chosen after a 0
						' or a 2 respectively.
						oControl.Image = frmDigiLab.imgStartSes.Item(0).Image
						' RGB packs red + green*256 + blue*65536, so RGB(237, 237, 237) =
						' 15592941, which FromOle turns back into a light grey. The dimmed caption
						' colour RGB(133, 133, 133) = 8750469 is a darker grey.
						lblStart.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
						oControl.Enabled = True
					Case 2
						oControl.Tag = CShort(2)
						oControl.Image = frmDigiLab.imgStartSes.Item(2).Image
						lblStart.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
						' In state 2 the start button shows image 2 but cannot be clicked.
						oControl.Enabled = False
					Case 3
						' Val of the Tag picks the dimmed look. Tag 0 gives image 3 and a dark
						' caption, and any other Tag, including 2, gives image 4 and keeps the
						' light caption. Tag itself is left unchanged.
						If Val(oControl.Tag) = 0 Then
							lblStart.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
							oControl.Image = frmDigiLab.imgStartSes.Item(3).Image
						Else
							lblStart.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
							oControl.Image = frmDigiLab.imgStartSes.Item(4).Image
						End If
						oControl.Enabled = False
				End Select
			Case "picPause"
				Select Case bButtonState
					Case 0
						oControl.Tag = CShort(0)
						oControl.Image = frmDigiLab.imgPauseSes.Item(0).Image
						lblPause.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
						' During a TUTOR_QUIZ activity the pause caption keeps whatever text it
						' had. Otherwise it is reset from translation entry 10631 here, or 10632
						' in state 2.
						If m_oSes.ActivityType <> eActivityType.TUTOR_QUIZ Then
							lblPause.Text = TRANSLATION.text(10631, "")
						End If
						oControl.Enabled = True
					Case 2
						oControl.Tag = CShort(2)
						oControl.Image = frmDigiLab.imgPauseSes.Item(2).Image
						lblPause.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
						If m_oSes.ActivityType <> eActivityType.TUTOR_QUIZ Then
							lblPause.Text = TRANSLATION.text(10632, "")
						End If
						oControl.Enabled = False
					Case 3
						' Same Tag rule as picStart: 0 gives image 3 with a dark caption, and
						' anything else gives image 4 with a light caption.
						If Val(oControl.Tag) = 0 Then
							oControl.Image = frmDigiLab.imgPauseSes.Item(3).Image
							lblPause.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
						Else
							oControl.Image = frmDigiLab.imgPauseSes.Item(4).Image
							lblPause.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
						End If
						oControl.Enabled = False
				End Select
			' picEnd never writes Tag, so its state-3 branch always uses image 3 and the dark
			' caption, whatever earlier calls did.
			Case "picEnd"
				Select Case bButtonState
					Case 0
						oControl.Image = frmDigiLab.imgEndSes.Item(0).Image
						lblEnd.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
						oControl.Enabled = True
					Case 2
						oControl.Image = frmDigiLab.imgEndSes.Item(2).Image
						lblEnd.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
						' Unlike picStart and picPause, state 2 leaves picEnd clickable.
						oControl.Enabled = True
					Case 3
						oControl.Image = frmDigiLab.imgEndSes.Item(3).Image
						lblEnd.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
						oControl.Enabled = False
				End Select
			Case "picReplay"
				Select Case bButtonState
					Case 0
						oControl.Tag = CShort(0)
						oControl.Image = frmDigiLab.imgControl.Item(0).Image
						oControl.Enabled = True
						lblReplay.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
					Case 2
						oControl.Tag = CShort(2)
						oControl.Image = frmDigiLab.imgControl.Item(2).Image
						' State 2 keeps picReplay enabled as well.
						oControl.Enabled = True
						lblReplay.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
					Case 3
						' These are two separate tests rather than If/Else, so a Tag of 3 left by
						' an earlier full disable matches neither. A repeated state-3 call then
						' leaves the image and caption colour as they were.
						If Val(oControl.Tag) = 0 Then
							lblReplay.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
							oControl.Image = frmDigiLab.imgControl.Item(3).Image
						End If
						If Val(oControl.Tag) = 2 Then
							lblReplay.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
							oControl.Image = frmDigiLab.imgControl.Item(4).Image
						End If
						oControl.Enabled = False
						' With the default flag the Tag becomes 3 and records the disabled state.
						' With the flag True it keeps 0 or 2, so the next state-3 call can pick
						' the same dimmed image again.
						If bDisablePictureOnly = False Then
							oControl.Tag = CShort(3)
						End If
				End Select
			' picQUIZQuestion and most buttons below reuse the start and end image collections.
			' picAPRecord uses imgRec and picAPCollect uses imgControl.
			Case "picQUIZQuestion"
				Select Case bButtonState
					Case 0
						oControl.Tag = CShort(0)
						oControl.Image = frmDigiLab.imgStartSes.Item(0).Image
						oControl.Enabled = True
						lblQUIZQuestion.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
					Case 2
						oControl.Tag = CShort(2)
						oControl.Image = frmDigiLab.imgStartSes.Item(2).Image
						oControl.Enabled = False
						lblQUIZQuestion.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
					Case 3
						oControl.Enabled = False
						' With the flag True the image follows the saved Tag: 0 gives image 3 and
						' a dark caption, 2 gives image 4 and a light caption, and 3 changes
						' nothing. With the flag False the button gets image 3, a dark caption and
						' Tag 3, whatever it showed before.
						If bDisablePictureOnly = True Then
							If Val(oControl.Tag) = 0 Then
								lblQUIZQuestion.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
								oControl.Image = frmDigiLab.imgStartSes.Item(3).Image
							End If
							If Val(oControl.Tag) = 2 Then
								lblQUIZQuestion.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
								oControl.Image = frmDigiLab.imgStartSes.Item(4).Image
							End If
						Else
							oControl.Tag = CShort(3)
							oControl.Image = frmDigiLab.imgStartSes.Item(3).Image
							lblQUIZQuestion.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
						End If
				End Select
			Case "picQUIZStart"
				Select Case bButtonState
					Case 0
						oControl.Tag = CShort(0)
						oControl.Image = frmDigiLab.imgStartSes.Item(0).Image
						oControl.Enabled = True
						lblQUIZStart.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
						' States 0 and 2 also swap the caption text, to translation entries 10674
						' and 10676 respectively.
						lblQUIZStart.Text = TRANSLATION.text(10674, "")
					Case 2
						oControl.Tag = CShort(2)
						oControl.Image = frmDigiLab.imgStartSes.Item(2).Image
						oControl.Enabled = False
						lblQUIZStart.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
						lblQUIZStart.Text = TRANSLATION.text(10676, "")
					Case 3
						oControl.Enabled = False
						' Same flag and Tag rule as picQUIZQuestion.
						If bDisablePictureOnly = True Then
							If Val(oControl.Tag) = 0 Then
								oControl.Image = frmDigiLab.imgStartSes.Item(3).Image
								lblQUIZStart.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
							End If
							If Val(oControl.Tag) = 2 Then
								oControl.Image = frmDigiLab.imgStartSes.Item(4).Image
								lblQUIZStart.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
							End If
						Else
							' Forcing Tag to 3 means a later flag-True state-3 call leaves both
							' image and caption colour alone until a state 0 or 2 call writes 0 or
							' 2 again.
							oControl.Tag = CShort(3)
							oControl.Image = frmDigiLab.imgStartSes.Item(3).Image
							lblQUIZStart.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
						End If
				End Select
			Case "picQUIZStop"
				Select Case bButtonState
					Case 0
						oControl.Tag = CShort(0)
						oControl.Image = frmDigiLab.imgEndSes.Item(0).Image
						oControl.Enabled = True
						lblQUIZStop.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
					Case 2
						oControl.Tag = CShort(2)
						oControl.Image = frmDigiLab.imgEndSes.Item(2).Image
						oControl.Enabled = False
						lblQUIZStop.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
					Case 3
						oControl.Enabled = False
						' Flag True follows the saved Tag as for the start buttons, using the
						' imgEndSes collection instead.
						If bDisablePictureOnly = True Then
							If Val(oControl.Tag) = 0 Then
								lblQUIZStop.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
								oControl.Image = frmDigiLab.imgEndSes.Item(3).Image
							End If
							If Val(oControl.Tag) = 2 Then
								lblQUIZStop.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
								oControl.Image = frmDigiLab.imgEndSes.Item(4).Image
							End If
						Else
							oControl.Tag = CShort(3)
							oControl.Image = frmDigiLab.imgEndSes.Item(3).Image
							lblQUIZStop.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
						End If
				End Select
			Case "picQUIZEnd"
				Select Case bButtonState
					Case 0
						oControl.Tag = CShort(0)
						oControl.Image = frmDigiLab.imgEndSes.Item(0).Image
						oControl.Enabled = True
						lblQUIZEnd.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
					Case 2
						oControl.Tag = CShort(2)
						oControl.Image = frmDigiLab.imgEndSes.Item(2).Image
						oControl.Enabled = False
						lblQUIZEnd.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
					Case 3
						' picQUIZEnd, picAPStop and picAPCollect darken the caption first on every
						' state-3 path. With the flag True only a Tag of 0 changes the image, so
						' after state 2 the button keeps image 2 beside a dark caption.
						lblQUIZEnd.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
						oControl.Enabled = False
						If bDisablePictureOnly = True Then
							If Val(oControl.Tag) = 0 Then
								oControl.Image = frmDigiLab.imgEndSes.Item(3).Image
							End If
						Else
							oControl.Tag = CShort(3)
							oControl.Image = frmDigiLab.imgEndSes.Item(3).Image
						End If
				End Select
			' picAPOnOff, picAPSample, picAPRecord and picAPReplay stay enabled in state 2 and set
			' their caption to translation entry 10679 there. State 0 loads a per-button caption
			' entry instead.
			Case "picAPOnOff"
				Select Case bButtonState
					Case 0
						oControl.Tag = CShort(0)
						oControl.Image = frmDigiLab.imgStartSes.Item(0).Image
						oControl.Enabled = True
						lblAPOnOff.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
						lblAPOnOff.Text = TRANSLATION.text(10674, "")
					Case 2
						oControl.Tag = CShort(2)
						oControl.Image = frmDigiLab.imgStartSes.Item(2).Image
						oControl.Enabled = True
						lblAPOnOff.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
						lblAPOnOff.Text = TRANSLATION.text(10679, "")
					Case 3
						oControl.Enabled = False
						If bDisablePictureOnly = True Then
							If Val(oControl.Tag) = 0 Then
								oControl.Image = frmDigiLab.imgStartSes.Item(3).Image
								lblAPOnOff.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
							End If
							If Val(oControl.Tag) = 2 Then
								oControl.Image = frmDigiLab.imgStartSes.Item(4).Image
								lblAPOnOff.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
							End If
						Else
							oControl.Tag = CShort(3)
							oControl.Image = frmDigiLab.imgStartSes.Item(3).Image
							lblAPOnOff.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
						End If
				End Select
			Case "picAPSample"
				Select Case bButtonState
					Case 0
						oControl.Tag = CShort(0)
						oControl.Image = frmDigiLab.imgStartSes.Item(0).Image
						oControl.Enabled = True
						lblAPSample.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
						lblAPSample.Text = TRANSLATION.text(10647, "")
					Case 2
						oControl.Tag = CShort(2)
						oControl.Image = frmDigiLab.imgStartSes.Item(2).Image
						oControl.Enabled = True
						lblAPSample.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
						lblAPSample.Text = TRANSLATION.text(10679, "")
					Case 3
						oControl.Enabled = False
						If bDisablePictureOnly = True Then
							If Val(oControl.Tag) = 0 Then
								lblAPSample.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
								oControl.Image = frmDigiLab.imgStartSes.Item(3).Image
							End If
							If Val(oControl.Tag) = 2 Then
								lblAPSample.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
								oControl.Image = frmDigiLab.imgStartSes.Item(4).Image
							End If
						Else
							oControl.Tag = CShort(3)
							oControl.Image = frmDigiLab.imgStartSes.Item(3).Image
							lblAPSample.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
						End If
				End Select
			Case "picAPRecord"
				Select Case bButtonState
					Case 0
						oControl.Tag = CShort(0)
						' picAPRecord is the only button drawn from the imgRec collection; its
						' state handling matches picAPOnOff.
						oControl.Image = frmDigiLab.imgRec.Item(0).Image
						oControl.Enabled = True
						lblAPRecord.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
						lblAPRecord.Text = TRANSLATION.text(10639, "")
					Case 2
						oControl.Tag = CShort(2)
						oControl.Image = frmDigiLab.imgRec.Item(2).Image
						oControl.Enabled = True
						lblAPRecord.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
						lblAPRecord.Text = TRANSLATION.text(10679, "")
					Case 3
						oControl.Enabled = False
						If bDisablePictureOnly = True Then
							If Val(oControl.Tag) = 0 Then
								lblAPRecord.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
								oControl.Image = frmDigiLab.imgRec.Item(3).Image
							End If
							If Val(oControl.Tag) = 2 Then
								lblAPRecord.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
								oControl.Image = frmDigiLab.imgRec.Item(4).Image
							End If
						Else
							oControl.Tag = CShort(3)
							oControl.Image = frmDigiLab.imgRec.Item(3).Image
							lblAPRecord.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
						End If
				End Select
			Case "picAPReplay"
				Select Case bButtonState
					Case 0
						oControl.Tag = CShort(0)
						oControl.Image = frmDigiLab.imgStartSes.Item(0).Image
						oControl.Enabled = True
						lblAPReplay.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
						lblAPReplay.Text = TRANSLATION.text(10644, "")
					Case 2
						oControl.Tag = CShort(2)
						oControl.Image = frmDigiLab.imgStartSes.Item(2).Image
						oControl.Enabled = True
						lblAPReplay.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
						lblAPReplay.Text = TRANSLATION.text(10679, "")
					Case 3
						oControl.Enabled = False
						If bDisablePictureOnly = True Then
							If Val(oControl.Tag) = 0 Then
								lblAPReplay.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
								oControl.Image = frmDigiLab.imgStartSes.Item(3).Image
							End If
							If Val(oControl.Tag) = 2 Then
								lblAPReplay.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
								oControl.Image = frmDigiLab.imgStartSes.Item(4).Image
							End If
						Else
							oControl.Tag = CShort(3)
							oControl.Image = frmDigiLab.imgStartSes.Item(3).Image
							lblAPReplay.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
						End If
				End Select
			Case "picAPStart"
				Select Case bButtonState
					Case 0
						oControl.Tag = CShort(0)
						oControl.Image = frmDigiLab.imgStartSes.Item(0).Image
						oControl.Enabled = True
						lblAPStart.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
						' The state-0 caption depends on the session: entry 10545 while m_oSes is
						' in COLLECTING_RESULTS, otherwise 10674.
						If m_oSes.SessionState = eActState.COLLECTING_RESULTS Then
							lblAPStart.Text = TRANSLATION.text(10545, "")
						Else
							lblAPStart.Text = TRANSLATION.text(10674, "")
						End If
					Case 2
						oControl.Tag = CShort(2)
						oControl.Image = frmDigiLab.imgStartSes.Item(2).Image
						' Unlike picAPOnOff through picAPReplay, picAPStart is disabled in state
						' 2, and its caption becomes entry 10676.
						oControl.Enabled = False
						lblAPStart.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
						lblAPStart.Text = TRANSLATION.text(10676, "")
					Case 3
						oControl.Enabled = False
						If bDisablePictureOnly = True Then
							If Val(oControl.Tag) = 0 Then
								oControl.Image = frmDigiLab.imgStartSes.Item(3).Image
								lblAPStart.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
							End If
							If Val(oControl.Tag) = 2 Then
								oControl.Image = frmDigiLab.imgStartSes.Item(4).Image
								lblAPStart.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
							End If
						Else
							oControl.Tag = CShort(3)
							oControl.Image = frmDigiLab.imgStartSes.Item(3).Image
							lblAPStart.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
						End If
				End Select
			Case "picAPStop"
				Select Case bButtonState
					Case 0
						oControl.Tag = CShort(0)
						oControl.Image = frmDigiLab.imgEndSes.Item(0).Image
						oControl.Enabled = True
						lblAPStop.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
					Case 2
						oControl.Tag = CShort(2)
						oControl.Image = frmDigiLab.imgEndSes.Item(2).Image
						' picAPStop stays clickable in state 2, like picEnd.
						oControl.Enabled = True
						lblAPStop.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
					Case 3
						lblAPStop.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
						oControl.Enabled = False
						If bDisablePictureOnly = True Then
							If Val(oControl.Tag) = 0 Then
								oControl.Image = frmDigiLab.imgEndSes.Item(3).Image
							End If
						Else
							oControl.Tag = CShort(3)
							oControl.Image = frmDigiLab.imgEndSes.Item(3).Image
						End If
				End Select
			Case "picAPCollect"
				Select Case bButtonState
					Case 0
						oControl.Tag = CShort(0)
						oControl.Image = frmDigiLab.imgControl.Item(0).Image
						oControl.Enabled = True
						lblAPCollect.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
					Case 2
						oControl.Tag = CShort(2)
						oControl.Image = frmDigiLab.imgControl.Item(2).Image
						' picAPCollect is disabled in state 2, matching picQUIZEnd rather than
						' picAPStop.
						oControl.Enabled = False
						lblAPCollect.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
					Case 3
						lblAPCollect.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
						oControl.Enabled = False
						If bDisablePictureOnly = True Then
							If Val(oControl.Tag) = 0 Then
								oControl.Image = frmDigiLab.imgControl.Item(3).Image
							End If
						Else
							oControl.Tag = CShort(3)
							oControl.Image = frmDigiLab.imgControl.Item(3).Image
						End If
				End Select
		End Select
		' Refresh invalidates and redraws the picture box at once, so the new image shows even if
		' the caller keeps the UI thread busy afterwards. It runs on every call, including
		' unmatched names or states.
		oControl.Refresh()
	End Sub
End Class
