' Part of a form that runs a teaching method for one session and shows short modal messages for
' it. Setting SessionID looks up the session object in UI.cSessions, and most other members read
' that object, so SessionID must be set before they run. RecorderEventHandler acts only on a
' completed recording: it pops up replay buttons and moves the session to the recorded-replay
' state once every group member has confirmed. PlayMediaPlayer switches the program source between
' a media file and a folder. The three Show…Window helpers each build a frmSimpleMessage, centre
' it over the classroom picture on frmDigiLab, show it modally and then dispose of it.
Imports Lab100_GUI.frmCollect.SelectFormat
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO.FileSystem
Partial Friend Class frmTMethod

    Inherits System.Windows.Forms.Form


    Public WithEvents ucBtnPCControl As Lab100PicButton


    Private WithEvents fCDPlayer As frmCDPlayer
    Private WithEvents fFileFolder As frmFileFolder
    Private WithEvents fKeepExisting As frmSimpleMessage
    Private WithEvents fLoadSaveGoupingInfo As frmSimpleMessage
    Private WithEvents fMessageMediaError As frmSimpleMessage
    ''' <summary>
    ''' Shared by the three Show…Window helpers below. Each one creates it, shows it, disposes of it
    ''' and sets it back to Nothing, so it is Nothing outside those calls.
    ''' </summary>
    Private WithEvents fNotEnoughAnswers As frmSimpleMessage
    Private WithEvents fError As frmSimpleMessage
    Private WithEvents fFolderSelection As frmFolderSelection
    Private WithEvents fCollect As frmCollect
    Private WithEvents fCollectFake As frmCollect
    Private WithEvents fTimeMessage As frmTimeMessage
    Private WithEvents fInputbox As frmInputBox
    Private WithEvents fExitSession As frmSimpleMessage
    Private WithEvents fMessage As frmSimpleMessage
    Private WithEvents fMess As frmSimpleMessage
    Private WithEvents fInputBoxSchoolData As frmInputBox
    Private WithEvents fSaveGrading As frmSimpleMessage
    Private WithEvents fFileSelection As frmFileSelection
    Public WithEvents fActivityMenu As frmMenu
    Public WithEvents fSourceMenu As frmMenu
    Public WithEvents fSourceControls As frmSourceControls
    Private WithEvents fMethodControls As frmMethodControls
    Private WithEvents fCopyBG As frmCopyBG

    Public Property SessionID() As Integer
        Get
            SessionID = m_ID
        End Get
        Set(ByVal Value As Integer)
            m_ID = Value
            ' Changing the ID also replaces m_oSes. The sessions collection is keyed by the text
            ' form of the ID, so ID 7 is looked up as "7".
            m_oSes = UI.cSessions(CStr(m_ID))
        End Set
    End Property


    ''' <summary>
    ''' Closes only the menus whose flags say they are open, then clears those flags, so a second
    ''' call does nothing.
    ''' </summary>
    Public Sub UnloadMenus()
        If m_bActivityMenuVisible Then
            fActivityMenu.Close()
            m_bActivityMenuVisible = False
        End If

        If m_bSourceMenuVisible Then
            fSourceMenu.Close()
            m_bSourceMenuVisible = False
        End If
    End Sub

    ''' <summary>
    ''' The state code is upper-cased first, so "s" and "S" both match. Only "S" does any work;
    ''' every other code falls into an empty case.
    ''' </summary>
    Public Sub RecorderEventHandler(ByRef sRecState As String)
        Dim oStudent As clsStudent
        Dim bStudentsStillWaitingAns As Boolean

        Select Case VB.UCase(sRecState)
            Case "F" 'FAILED / NOT - SUCCESSFUL STOP / END
            Case "P" 'PAUSED/ REPLAY - gray replay, active stop/end
            Case "E" '"EXIT" BUTTON
            Case "C" 'cancel button
            Case "R" 'RECORD BUTTON PRESSED
            Case "D", "G"
            Case "S"    'SUCCESSFUL COMPLETITION OF RECORDING (pressing stop)
                ' Acts only when the student recorder is locked. A completed recording with the
                ' lock off changes nothing.
                If m_oSes.bStudRecorderLocked Then 'STUDENT INITIATED ACTION

                    If m_oSes.ActivityType = 2010 Or m_oSes.ActivityType = 2021 Or m_oSes.ActivityType = 2020 Then
                        ' Val turns an empty or non-numeric Tag into 0, so only a Tag that reads
                        ' as 2 goes on.
                        If Val(picAPReplay.Tag) = 2 Then
                            PopUpAPReplayButton()
                            m_oSes.ActivityState = enumActivityState.ACT_RECREPLAY
                        End If
                    End If


                    If Val(picReplay.Tag) = 2 Then
                        'CHECK IF ALL STUDENTS HAVE FINISHED PLAYING 
                        'BACK REPLAY
                        bStudentsStillWaitingAns = False
                        ' Any member not yet in the confirm state keeps the flag True and ends the
                        ' handler early. An empty group leaves the flag False, so the buttons
                        ' reset straight away.
                        For Each oStudent In GROUP.cGroupMembers
                            If oStudent.StudRecState <> enumStudentRecState.STUD_REC_CONFIRMACTION Then bStudentsStillWaitingAns = True
                        Next oStudent
                        If bStudentsStillWaitingAns Then Exit Sub

                        ' Runs only after every member has confirmed. It resets the replay button,
                        ' frees the lock buttons and records the replay state.
                        UpdateActivityButton(picReplay, 0, False)
                        UpdateFreeLockButtons(True)
                        m_oSes.ActivityState = enumActivityState.ACT_RECREPLAY
                    End If
                End If
        End Select

        oStudent = Nothing
    End Sub

    Public ReadOnly Property QuestionsCount() As Integer
        Get
            QuestionsCount = m_cRightAnswers.Count
        End Get
    End Property
    ''' <summary>
    ''' Hands back the form's own collection, so changes the caller makes also show up here.
    ''' </summary>
    Public ReadOnly Property QuizMembers() As Collection
        Get
            QuizMembers = m_cQuizMembers
        End Get
    End Property
    Public WriteOnly Property NewSessionStarted() As Boolean
        Set(ByVal Value As Boolean)
            m_bNewSessionStarted = Value
        End Set
    End Property

    Public Property PlayMediaPlayer() As Boolean
        Get
            PlayMediaPlayer = m_bPlayMediaPlayer
        End Get
        Set(ByVal Value As Boolean)
            ' Needs m_oSes, so set SessionID first. Both branches enable and show the file button;
            ' only the source key and the caption differ.
            m_bPlayMediaPlayer = Value

            With ucBtnFileOptions
                If m_bPlayMediaPlayer Then
                    m_oSes.ProgSourceAliasName = UI.cProgramSources("ProgramSource_MEDIA_FILE").sName
                    m_oSes.ProgSourceName = m_oSes.GetProgSourceName("ProgramSource_MEDIA_FILE")
                    .Caption = TRANSLATION.text(10624, "") '# 10624	Choose file
                    .Enabled = True
                    .Visible = True
                Else
                    m_oSes.ProgSourceAliasName = UI.cProgramSources("ProgramSource_ELICE_MEDIA").sName
                    m_oSes.ProgSourceName = m_oSes.GetProgSourceName("ProgramSource_ELICE_MEDIA")
                    .Enabled = True
                    .Caption = TRANSLATION.text(10548, "") '# 10548	Choose Folder...
                    .Visible = True
                End If
            End With

            ' The combo text is the alias name with two leading spaces.
            txtSourceCombo.Text = Space(2) & m_oSes.ProgSourceAliasName

        End Set
    End Property

    Public ReadOnly Property QUIZType() As Integer
        Get
            ' Only two results are possible: true/false when m_bTrueFalseType is set, and mixed
            ' answers otherwise.
            If m_bTrueFalseType Then
                QUIZType = enumQUIZType.QUIZ_TRUEFALSE
            Else
                QUIZType = enumQUIZType.QUIXED_ANSWERS
            End If
        End Get
    End Property

    '-------------------------------------------------------------------------------------------
    '   Name:               Sub ShowNoAnswersWindow
    '   Purpose:            Displays a message in a message window, when no answers are selected
    '                       for a QUIZ or other method, which requires to specify answers 
    '
    '                       Will be used in future. The example would be - "Open Session" method
    '                       where we need to specify the relevant buddies
    '
    '   Date:               13.01.04
    '-------------------------------------------------------------------------------------------
    Private Sub ShowNoAnswersWindow()
        fNotEnoughAnswers = New frmSimpleMessage
        Dim lTop As Integer
        Dim lLeft As Integer


        'LOAD SHOW WINDOW IN THE CENTRE OF CLASSROOM IMAGE ON FORM 1
        With fNotEnoughAnswers
            .SetTitleCaption(m_oSes.sSessionMethod)
            .SetMessage("_" & TRANSLATION.text(10812, "") & "_", "") '# 10812    Make sure you have made your selection(s)
            .SetButtonCaption(TRANSLATION.text(10621, ""), "99", "99") '# 10621 "OK"

            ' Each term is multiplied by 15, and the integer division binds after the
            ' multiplication. Example: form Top 100, picture Top 50, picture Height 400 and dialog
            ' Height 200 give 1500 + 750 + 3000 − 1500 = 3750. The result is the dialog's top
            ' edge, chosen so the dialog is centred on the picture.
            lTop = 15 * frmDigiLab.Top + 15 * frmDigiLab.picClassroom.Top + 15 * frmDigiLab.picClassroom.Height \ 2 - 15 * .Height \ 2
            lLeft = 15 * frmDigiLab.Left + 15 * frmDigiLab.picClassroom.Left + 15 * frmDigiLab.picClassroom.Width \ 2 - 15 * .Width \ 2
            .SetWinPosition(lLeft, lTop)
            .ShowDialog(Me)
        End With

        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here once
        ' the modal call returns.
        fNotEnoughAnswers.Dispose()
        fNotEnoughAnswers = Nothing
    End Sub

    ''' <summary>
    ''' Works the same way as ShowNoAnswersWindow, with the genders message instead.
    ''' </summary>
    Private Sub ShowNoGendersWindow()
        fNotEnoughAnswers = New frmSimpleMessage
        Dim lTop As Integer
        Dim lLeft As Integer

        'LOAD SHOW WINDOW IN THE CENTRE OF CLASSROOM IMAGE ON FORM 1
        With fNotEnoughAnswers
            .SetTitleCaption(m_oSes.sSessionMethod)
            .SetMessage("_" & TRANSLATION.text(11313, ""), "") '# 11313    Student genders have not been set yet
            .SetButtonCaption(TRANSLATION.text(10621, ""), "99", "99") '# 10621 "OK"

            lTop = 15 * frmDigiLab.Top + 15 * frmDigiLab.picClassroom.Top + 15 * frmDigiLab.picClassroom.Height \ 2 - 15 * .Height \ 2
            lLeft = 15 * frmDigiLab.Left + 15 * frmDigiLab.picClassroom.Left + 15 * frmDigiLab.picClassroom.Width \ 2 - 15 * .Width \ 2
            .SetWinPosition(lLeft, lTop)
            .ShowDialog(Me)
        End With

        fNotEnoughAnswers.Dispose()
        fNotEnoughAnswers = Nothing
    End Sub


    Private Sub ShowDuplicatesWindow()
        ' The new instance is replaced by the first item of the loop; it is never used.
        Dim oDuplicate As New clsStudent
        Dim sText As String
        Dim sNames As String
        Dim lTop As Integer
        Dim lLeft As Integer
        '# 10587 Student ID.    10816    session cannot be open with duplicate student #s"
        'Create list of students by their duplicate IDs with bellow message
        '
        'Student Name              Student ID or PC Name
        '-----------------------------------------------------------
        '-----------------------------------------------------------

        For Each oDuplicate In UI.cDuplicateIDs
            ' Each duplicate adds a "_"-prefixed row: the classroom pair label indexed by the
            ' student ID, ten spaces, then the name. With no duplicates, sNames stays Nothing, and
            ' the message ends at the dash ruler.
            sNames &= "_" & frmDigiLab.lblStudentPair(oDuplicate.lStudentID).Text & Space(10) & _
                    oDuplicate.sStudentName
        Next

        ' The header row joins two translated captions with 22 spaces between them.
        sText = TRANSLATION.text(10587, "") & Space(22) & TRANSLATION.text(10617, "")

        fNotEnoughAnswers = New frmSimpleMessage
        'LOAD SHOW WINDOW IN THE CENTRE OF CLASSROOM IMAGE ON FORM 1
        With fNotEnoughAnswers
            .SetTitleCaption(m_oSes.sSessionMethod)
            ' The dash ruler is ten characters longer than the header; a 40-character header gives
            ' 50 dashes.
            .SetMessage("_" & TRANSLATION.text(10816, "") & "__" & _
                        sText & "_" & New String("-", Len(sText) + 10) & sNames & "_", "")
            .SetButtonCaption(TRANSLATION.text(10621, ""), "99", "99") '# 10621 "OK"

            lTop = 15 * frmDigiLab.Top + 15 * frmDigiLab.picClassroom.Top + 15 * frmDigiLab.picClassroom.Height \ 2 - 15 * .Height \ 2
            lLeft = 15 * frmDigiLab.Left + 15 * frmDigiLab.picClassroom.Left + 15 * frmDigiLab.picClassroom.Width \ 2 - 15 * .Width \ 2
            .SetWinPosition(lLeft, lTop)
            .ShowDialog(Me)
        End With

        fNotEnoughAnswers.Dispose()
        fNotEnoughAnswers = Nothing

    End Sub


End Class
