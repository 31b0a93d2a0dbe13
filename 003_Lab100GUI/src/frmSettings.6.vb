' Wires the settings form's buttons to their behaviour. Every mouse-move handler calls
' SetButtonHilit, which clears earlier highlights, swaps the hovered button's up picture for an
' image from frmDigiLab's lists and records it in m_cLastHilit. Click handlers switch between two
' sheets, open folder pickers (foldType notes which folder the shared fFolderSelection serves) and
' drive frmGradeScale with action codes 0, 1 and 2 while lGradetype tracks the current grade type.
' Cancel restores the saved language and raises SettingsHide. Two lookups convert MP3 converter
' ids 1, 6 and 2 to translated names and back, and activity checkboxes show or hide matching
' AdvancedButtons.
Partial Friend Class frmSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no parameters, which matches the cancel handler raising SettingsHide with no
    ''' arguments.
    ''' </summary>
    Public Delegate Sub SettingsHideEventHandler()

    ''' <summary>
    ''' The seating plan and student tracks handlers store one of these values in foldType just
    ''' before showing fFolderSelection. The quiz handler uses its own dialog field and leaves
    ''' foldType unchanged.
    ''' </summary>
    Private Enum FOLDERTYPE
        SEATING_PLAN_FOLDER = 0
        STUDENT_FILE_FOLDER = 1
    End Enum

    ''' <summary>
    ''' Index defaults to -1 and only the ucBtnAdv case reads it. Every other case picks its button
    ''' by name. It uses image 1 from imgBtn500, imgBtn1000 or imgBtn1500, depending on the button.
    ''' </summary>
    Private Sub SetButtonHilit(ByRef cHilitControl As Control, Optional ByRef Index As Short = -1)
        ' The copy is taken before UnHilitButtons receives Index, and the ucBtnAdv case reads this
        ' copy.
        Dim lIndex As Short = Index


        'First UN-Hilit any previously hilit buttons

        UnHilitButtons(cHilitControl.Name, Index)

        With cHilitControl

            ' Cases match the control's Name string, so renaming a control in the designer
            ' silently drops its highlight. An unmatched name changes no picture but is still
            ' stored in m_cLastHilit.
            Select Case cHilitControl.Name

                Case "ucBtnAdv"
                    ' The advanced buttons share one name, so the array element comes from the
                    ' index, and callers highlighting them must supply Index.
                    CType(AdvancedButtons.GetValue(lIndex), Lab100PicButton).ButtonUpPicture = frmDigiLab.imgBtn500.Item(1).Image

                Case "ucBtnDefault"
                    ucBtnDefault.ButtonUpPicture = frmDigiLab.imgBtn1500.Item(1).Image

                Case "ucBtnSheet0"
                    ucBtnSheet0.ButtonUpPicture = frmDigiLab.imgBtn1500.Item(1).Image

                Case "ucBtnSheet1"
                    ucBtnSheet1.ButtonUpPicture = frmDigiLab.imgBtn1500.Item(1).Image


                Case "ucBtnOK"
                    ucBtnOK.ButtonUpPicture = frmDigiLab.imgBtn1500.Item(1).Image

                Case "ucBtnCancel"
                    ucBtnCancel.ButtonUpPicture = frmDigiLab.imgBtn1500.Item(1).Image


                    '(Button 1000) Sheet tracks Options:

                Case "ucBtnSelectFolderStudentTrack"
                    ucBtnSelectFolderStudentTrack.ButtonUpPicture = frmDigiLab.imgBtn1000.Item(1).Image

                Case "ucBtnDefaultFolderStudentTrack"
                    ucBtnDefaultFolderStudentTrack.ButtonUpPicture = frmDigiLab.imgBtn1000.Item(1).Image

                Case "ucBtnClearFolderStudentTrack"
                    ucBtnClearFolderStudentTrack.ButtonUpPicture = frmDigiLab.imgBtn1000.Item(1).Image

                Case "ucBtnDefaultSeatingPlanClear"
                    ucBtnDefaultSeatingPlanClear.ButtonUpPicture = frmDigiLab.imgBtn1500.Item(1).Image


                Case "ucBtnDefaultSeatingPlanBrowse"
                    ucBtnDefaultSeatingPlanBrowse.ButtonUpPicture = frmDigiLab.imgBtn1500.Item(1).Image

                Case "ucBtnSelectFolderQuiz"
                    ucBtnSelectFolderQuiz.ButtonUpPicture = frmDigiLab.imgBtn1500.Item(1).Image

                Case "ucBtnClearFolderQuiz"
                    ucBtnClearFolderQuiz.ButtonUpPicture = frmDigiLab.imgBtn1500.Item(1).Image

                Case "ucBtnClearFolderSeatingPlan"
                    ucBtnClearFolderSeatingPlan.ButtonUpPicture = frmDigiLab.imgBtn1500.Item(1).Image

                Case "ucBtnSelectFolderSeatingPlan"
                    ucBtnSelectFolderSeatingPlan.ButtonUpPicture = frmDigiLab.imgBtn1500.Item(1).Image

                Case "ucBtnAddGrade"
                    ucBtnAddGrade.ButtonUpPicture = frmDigiLab.imgBtn1000.Item(1).Image

                Case "ucBtnRemoveGrade"
                    ' A disabled grade button gets image 3 instead of image 1, so hovering over it
                    ' does not show the enabled highlight.
                    If ucBtnRemoveGrade.Enabled Then
                        ucBtnRemoveGrade.ButtonUpPicture = frmDigiLab.imgBtn1000.Item(1).Image
                    Else
                        ucBtnRemoveGrade.ButtonUpPicture = frmDigiLab.imgBtn1000.Item(3).Image
                    End If

                Case "ucBtnModifyGrade"
                    If ucBtnModifyGrade.Enabled Then
                        ucBtnModifyGrade.ButtonUpPicture = frmDigiLab.imgBtn1000.Item(1).Image
                    Else
                        ucBtnModifyGrade.ButtonUpPicture = frmDigiLab.imgBtn1000.Item(3).Image
                    End If


                Case "ucBtnSaveCurrent"

                    ucBtnSaveCurrent.ButtonUpPicture = frmDigiLab.imgBtn1500.Item(1).Image

            End Select

        End With

        ' This runs after the Select for every control passed in, matched or not.
        m_cLastHilit = cHilitControl

    End Sub


    Private Sub ucBtnOK_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnOK.MouseMove
        ' Each MouseMove handler below works the same way: it passes its own control to
        ' SetButtonHilit, and this repeats for as long as the pointer moves over the button.
        Call SetButtonHilit(ucBtnOK)
    End Sub


    Private Sub ucBtnDefault_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnDefault.MouseMove
        Call SetButtonHilit(ucBtnDefault)
    End Sub


    ''' <summary>
    ''' The picker opens at the folder currently shown in txtSetingPlanFolder. No value is read back
    ''' after ShowDialog returns. The dialog is closed, disposed and the field set to Nothing.
    ''' </summary>
    Private Sub ucBtnSelectFolderSeatingPlan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnSelectFolderSeatingPlan.Click
        ' This is set before the dialog is created, so foldType already names the seating plan
        ' folder while the dialog is open.
        foldType = FOLDERTYPE.SEATING_PLAN_FOLDER
        fFolderSelection = New frmFolderSelection
        With fFolderSelection
            .FolderName = txtSetingPlanFolder.Text
            .Title = TRANSLATION.text(11276, "Select Seating Plan Files Collection Folder")
            .LoadWindow()
            .ShowDialog(Me)
            .Close()
            .Dispose()
        End With
        fFolderSelection = Nothing
    End Sub


    ''' <summary>
    ''' Shows sheet 0 and hides sheet 1. It disables its own button so the active sheet cannot be
    ''' selected again, and re-enables the other sheet's button with ButtonState reset to False.
    ''' </summary>
    Private Sub ucBtnSheet0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnSheet0.Click
        iActiveSheet = 0
        frmSheet.Item(0).Visible = True
        frmSheet.Item(1).Visible = False
        ucBtnSheet0.Enabled = False
        ucBtnSheet1.Enabled = True
        ucBtnSheet1.ButtonState = False
    End Sub


    Public Sub ucBtnSheet0_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnSheet0.MouseMove
        SetButtonHilit(ucBtnSheet0)
    End Sub

    ''' <summary>
    ''' Mirror of the sheet 0 handler with the roles swapped, leaving iActiveSheet at 1.
    ''' </summary>
    Public Sub ucBtnSheet1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnSheet1.Click
        iActiveSheet = 1
        frmSheet.Item(0).Visible = False
        frmSheet.Item(1).Visible = True
        ucBtnSheet0.Enabled = True
        ucBtnSheet1.Enabled = False
        ucBtnSheet0.ButtonState = False
    End Sub

    Private Sub ucBtnSheet1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnSheet1.MouseMove
        SetButtonHilit(ucBtnSheet1)
    End Sub


    ''' <summary>
    ''' Only the translation language is rolled back, from iOriginalLanguage. The cancel is logged
    ''' and SettingsHide is raised, and no other field is restored here.
    ''' </summary>
    Private Sub ucBtnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnCancel.Click
        TRANSLATION.DefaultLanguage = iOriginalLanguage
        APPLOG.WriteLine("My settings changes CANCELED")
        RaiseEvent SettingsHide()
    End Sub

    Public Sub ucBtnCancel_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnCancel.MouseMove
        SetButtonHilit(ucBtnCancel)
    End Sub


    ''' <summary>
    ''' Hands the current grade type and action 0 to the modal frmGradeScale. lGradetype rises only
    ''' if bCancel is False, but the combo text is refreshed either way. Example: starting at 0 and
    ''' confirming gives 1, the text becomes frmGrade.Item(1), and Remove and Modify are enabled.
    ''' </summary>
    Private Sub ucBtnAddGrade_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnAddGrade.Click
        'First Call form to enter a 'Grade Type'
        frmGradeScale.lGradetype = lGradetype
        frmGradeScale.lAction = 0       '(Add Grade)

        ' Here the position comes from GetClassroomCenterLocationToForm, while Remove and Modify
        ' compute the centre by hand.
        frmGradeScale.Location = frmDigiLab.GetClassroomCenterLocationToForm(frmGradeScale)


        frmGradeScale.ShowDialog(Me)
        If frmGradeScale.bCancel = False Then lGradetype += 1

        txtGradeCombo.Text = frmGrade.Item(lGradetype)

        If lGradetype > 0 Then
            ucBtnRemoveGrade.Enabled = True
            ucBtnModifyGrade.Enabled = True
        End If
    End Sub

    Private Sub ucBtnAddGrade_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnAddGrade.MouseMove
        SetButtonHilit(ucBtnAddGrade)
    End Sub


    Private Sub ucBtnRemoveGrade_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnRemoveGrade.Click

        frmGradeScale.lGradetype = lGradetype
        frmGradeScale.lAction = 1       '(Remove Grade)

        ' Centres the dialog over picClassroom using integer division. Example: frmDigiLab.Left
        ' 100, picClassroom.Left 10, width 800 and dialog width 300 give 100 + 10 + 400 - 150 =
        ' 360.
        frmGradeScale.Left = frmDigiLab.Left + frmDigiLab.picClassroom.Left + (frmDigiLab.picClassroom.Width \ 2) - (frmGradeScale.Width \ 2)
        frmGradeScale.Top = frmDigiLab.Top + frmDigiLab.picClassroom.Top + (frmDigiLab.picClassroom.Height \ 2) - (frmGradeScale.Height \ 2)

        frmGradeScale.ShowDialog(Me)

        ' A confirmed removal lowers the count by one. Example: going from 1 to 0 falls into the
        ' check below and disables both Remove and Modify.
        If frmGradeScale.bCancel = False Then lGradetype -= 1

        txtGradeCombo.Text = frmGrade.Item(lGradetype)

        If lGradetype = 0 Then
            ucBtnRemoveGrade.Enabled = False
            ucBtnModifyGrade.Enabled = False
        End If

    End Sub

    Private Sub ucBtnRemoveGrade_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnRemoveGrade.MouseMove
        SetButtonHilit(ucBtnRemoveGrade)
    End Sub


    Private Sub ucBtnModifyGrade_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnModifyGrade.MouseMove
        SetButtonHilit(ucBtnModifyGrade)
    End Sub

    Private Sub ucBtnModifyGrade_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnModifyGrade.Click


        ' Action 2 leaves lGradetype unchanged whether or not the dialog is cancelled. Only the
        ' combo text is refreshed afterwards.
        frmGradeScale.lGradetype = lGradetype
        frmGradeScale.lAction = 2       '(Modify Grade)

        frmGradeScale.Left = frmDigiLab.Left + frmDigiLab.picClassroom.Left + (frmDigiLab.picClassroom.Width \ 2) - (frmGradeScale.Width \ 2)
        frmGradeScale.Top = frmDigiLab.Top + frmDigiLab.picClassroom.Top + (frmDigiLab.picClassroom.Height \ 2) - (frmGradeScale.Height \ 2)

        frmGradeScale.ShowDialog(Me)

        txtGradeCombo.Text = frmGrade.Item(lGradetype)
    End Sub


    Private Sub ucBtnSaveCurrent_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnSaveCurrent.Click
        '   Call the frmDigilab to handle the actual save current session
        frmDigiLab.SaveDefaultSession()
    End Sub

    Private Sub ucBtnSaveCurrent_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnSaveCurrent.MouseMove
        SetButtonHilit(ucBtnSaveCurrent)
    End Sub

    ''' <summary>
    ''' Uses a separate fQuizFolderSelection that opens at sQuizFolder, so foldType is not touched.
    ''' </summary>
    Private Sub ucBtnSelectFolderQuiz_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnSelectFolderQuiz.Click
        fQuizFolderSelection = New frmFolderSelection
        With fQuizFolderSelection
            .FolderName = sQuizFolder
            .Title = TRANSLATION.text(11138, "Select Quiz Files Collection Folder (When Used for Test Link)")
            .LoadWindow()
            .ShowDialog(Me)
            .Close()
            .Dispose()
        End With
        fQuizFolderSelection = Nothing
    End Sub

    Private Sub ucBtnDefaultSeatingPlanBrowse_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnDefaultSeatingPlanBrowse.MouseMove
        SetButtonHilit(ucBtnDefaultSeatingPlanBrowse)
    End Sub

    Private Sub ucBtnDefaultSeatingPlanClear_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnDefaultSeatingPlanClear.MouseMove
        SetButtonHilit(ucBtnDefaultSeatingPlanClear)
    End Sub

    Private Sub ucBtnClearFolderSeatingPlan_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnClearFolderSeatingPlan.MouseMove
        SetButtonHilit(ucBtnClearFolderSeatingPlan)
    End Sub

    Private Sub ucBtnSelectFolderSeatingPlan_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnSelectFolderSeatingPlan.MouseMove
        SetButtonHilit(ucBtnSelectFolderSeatingPlan)
    End Sub

    Private Sub ucBtnSelectFolderQuiz_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnSelectFolderQuiz.MouseMove
        SetButtonHilit(ucBtnSelectFolderQuiz)
    End Sub

    Private Sub ucBtnClearFolderQuiz_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnClearFolderQuiz.MouseMove
        SetButtonHilit(ucBtnClearFolderQuiz)
    End Sub


    ''' <summary>
    ''' The picker opens at sStudentTracksFolder. The log line runs after the dialog is disposed, so
    ''' it records whatever sStudentTracksFolder holds at that moment.
    ''' </summary>
    Private Sub ucBtnSelectFolderStudentTrack_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnSelectFolderStudentTrack.Click
        foldType = FOLDERTYPE.STUDENT_FILE_FOLDER
        fFolderSelection = New frmFolderSelection
        With fFolderSelection
            .FolderName = sStudentTracksFolder
            .Title = TRANSLATION.text(10748, "Select Student Tracks Default Collection Folder")
            .LoadWindow()
            .ShowDialog(Me)
            .Dispose()
        End With

        fFolderSelection = Nothing
        APPLOG.WriteLine("Student tracks default collection folder set: " & sStudentTracksFolder)

    End Sub

    Private Sub ucBtnSelectFolderStudentTrack_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnSelectFolderStudentTrack.MouseMove
        SetButtonHilit(ucBtnSelectFolderStudentTrack)
    End Sub

    ''' <summary>
    ''' Builds the default path from the common documents folder, "Teacher Files", the teacher's
    ''' name and "Student Tracks". Example: with C:\Docs and name T1 this gives C:\Docs\Teacher
    ''' Files\T1\Student Tracks. The path goes into both the field and the textbox, and the two
    ''' auto-create options are enabled.
    ''' </summary>
    Private Sub ucBtnDefaultFolderStudentTrack_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnDefaultFolderStudentTrack.Click
        Dim sDefaultQuizFolder As String

        sDefaultQuizFolder = getCOMMON_DOC_DIR() & "\Teacher Files\" & Teacher.name & "\Student Tracks"

        sStudentTracksFolder = sDefaultQuizFolder

        txtStudentTracksFolder.Text = sDefaultQuizFolder
        If sDefaultQuizFolder <> "" Then
            optAutoFolderCreateDisabled.Enabled = True
            optAutoFolderCreateEnabled.Enabled = True
        End If

        APPLOG.WriteLine("Student tracks default collection folder set: " & sStudentTracksFolder)

    End Sub

    Private Sub ucBtnDefaultFolderStudentTrack_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnDefaultFolderStudentTrack.MouseMove
        SetButtonHilit(ucBtnDefaultFolderStudentTrack)
    End Sub


    '************************************************************************************
    ' This functions display Open File as Dialog Box
    ' Parameters:
    '       None
    ' Output:
    '       SelectedFile: Name of file selected
    '************************************************************************************
    Private Function selectSeatingPlanFile() As String
        ' Starts in the current teacher's Seating Plans folder, lists only .CLF files and requires
        ' that the chosen file exists. It returns the full path, or Nothing when the dialog is
        ' cancelled.
        Dim selectedFile As String
        Dim dialog As New OpenFileDialog
        Dim result As DialogResult
        With dialog
            .Title = TRANSLATION.text(11248, "Please select a seating plan")
            .InitialDirectory = getCOMMON_DOC_DIR() + "\Teacher Files\" + Teacher.name + "\Seating Plans"
            .Filter = "Seating Plan Files|*.CLF"
            .CheckFileExists = True
            .AddExtension = True
            .ValidateNames = True
            result = .ShowDialog(Me)
        End With
        ' Any result other than Cancel is taken as a selection. Closing the window also gives
        ' Cancel and therefore Nothing.
        Select Case result
            Case Windows.Forms.DialogResult.Cancel
                selectedFile = Nothing
            Case Else
                selectedFile = dialog.FileName
        End Select
        ' The path is already copied into selectedFile, so disposing the dialog before returning
        ' loses nothing.
        dialog.Dispose()
        selectSeatingPlanFile = selectedFile
    End Function

    ''' <summary>
    ''' Compares against the translated names, so the input must be in the current language. Unknown
    ''' text maps to 1. Example: the translated third name returns 2.
    ''' </summary>
    Private Function getMP3ConstByName(ByVal name_Renamed As String) As Short
        'Get id of default MP3 convertor from its name
        Select Case name_Renamed
            Case TRANSLATION.text(11273, "Pridelio Media Library")
                getMP3ConstByName = 1
            Case TRANSLATION.text(11274, "Microsoft Windows Media Player")
                getMP3ConstByName = 6
            Case TRANSLATION.text(11275, "Other")
                getMP3ConstByName = 2
            Case Else
                getMP3ConstByName = 1
        End Select
    End Function

    ''' <summary>
    ''' Inverse of getMP3ConstByName. Ids other than 1, 6 and 2 get the name for id 1, so an unknown
    ''' id converted to a name and back comes out as 1.
    ''' </summary>
    Private Function getMP3SettingNameById(ByVal id As Short) As String
        'Get name of default MP3 convertor from its id
        Select Case id
            Case 1
                getMP3SettingNameById = TRANSLATION.text(11273, "Pridelio Media Library")
            Case 6
                getMP3SettingNameById = TRANSLATION.text(11274, "Microsoft Windows Media Player")
            Case 2
                getMP3SettingNameById = TRANSLATION.text(11275, "Other")
            Case Else
                getMP3SettingNameById = TRANSLATION.text(11273, "Pridelio Media Library")
        End Select
    End Function


    '#59#
    Private Sub chkActivity_CheckedChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles chkActivity.CheckedChanged
        ' Shared handler for the chkActivity control array. Each box controls the AdvancedButtons
        ' element with the same index.
        Dim index As Short
        Dim chkBox As CheckBox

        'This check is ncessary to ignore the calls while the form is still been created
        If AdvancedButtons Is Nothing Then Exit Sub

        ' GetIndex turns the sender into its array position. For example, the third box yields 2
        ' and drives AdvancedButtons(2).
        index = chkActivity.GetIndex(CType(sender, CheckBox))

        chkBox = chkActivity(index)
        AdvancedButtons(index).Visible = chkBox.Checked
        ' Enabled follows Visible, so a hidden advanced button also cannot be clicked.
        AdvancedButtons(index).Enabled = AdvancedButtons(index).Visible
    End Sub

End Class
