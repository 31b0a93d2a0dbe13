' When shown, the form saves the recordings of each student in its session through smSaveWavFile,
' advances a progress bar, and then closes itself. A first pass over GROUP.cGroupMembers counts
' the eligible students to set the bar's maximum. A second pass with the same filter saves the
' files. UpdateProgressBar moves the bar only when m_sCurrentFile has changed since its last call.
' The Cancel button sets the shared m_CreateWavCancelPressed flag, which the saving loop checks
' after each member. TitleCaption, Target and lSessionID must be set before the form is shown,
' because Load and the saving loop read them.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmCreateWav
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds the control whose highlighted image is showing, so repeated MouseMove events on the
    ''' same button do no work.
    ''' </summary>
    Private m_cLastHilit As System.Windows.Forms.Control
    Private m_bInterrupted As Boolean
    Private m_sTitleCaption As String
    ''' <summary>
    ''' Set through Target and passed as the second argument to smSaveWavFile for sessions whose
    ''' activity type is not 2016 or 2017.
    ''' </summary>
    Private m_lTarget As Integer
    Private m_lRetVal As Integer
    ''' <summary>
    ''' Path of the file being saved; UpdateProgressBar compares it with the last path it saw.
    ''' </summary>
    Private m_sCurrentFile As String
    ''' <summary>
    ''' Picks the session from UI.cSessions and filters which group members are saved.
    ''' </summary>
    Public lSessionID As Integer

    Private MOVE_OFFSET_X As Single
    Private MOVE_OFFSET_Y As Single
    Private Const OFFSET_X As Short = 120
    '=========================================================================================================
    Private oFSO As New Scripting.FileSystemObject
    Private Sub startCopyingFiles()
        Dim Student As clsStudent
        Dim sfilename As String
        Dim bTeacherCollect As Boolean = True
        Dim sMSUDir As String
        Dim cSession As clsSession
        Dim lStudentCount As Integer


        Student = New clsStudent

        timerStart.Enabled = False

        m_CreateWavCancelPressed = False

        ' The session collection is keyed by the session ID as a string.
        cSession = UI.cSessions(Me.lSessionID.ToString)


        ' count students and set progress bar scale
        For Each Student In GROUP.cGroupMembers

            If Student.lSessionID = Me.lSessionID And Not Student.bSelfAccess Then

                If cSession.ActivityType = 2016 Or cSession.ActivityType = 2017 Then
                    If Not Student.STS_Role = clsStudent.STS_TYPE.DELEGATE_Renamed Then

                        lStudentCount = lStudentCount + 1

                    End If
                Else
                    lStudentCount = lStudentCount + 1
                End If

            End If
        Next Student
        prbFileSaving.Maximum = lStudentCount

        For Each Student In GROUP.cGroupMembers

            If Student.lSessionID = Me.lSessionID And Not Student.bSelfAccess Then
                ' Any other DeviceID leaves sMSUDir as it was for the previous member.
                Select Case Student.DeviceID
                    Case 0
                        sMSUDir = MSU.Drive
                    Case 1
                        sMSUDir = MSU2.Drive

                    Case 2
                        sMSUDir = MSU3.Drive

                    Case 3
                        sMSUDir = MSU4.Drive

                End Select

                ' bTeacherCollect is always True here, so the check depends only on
                ' m_CollectToUsb. A missing drive stops all saving, and the Shown handler then
                ' closes the form.
                If m_CollectToUsb And bTeacherCollect Then
                    If System.IO.Directory.Exists(sMSUDir) = False Then
                        MessageBox.Show("Failed to save into MSU directory: " & sMSUDir)
                        Exit Sub
                    End If
                End If


                ' Two tracks are saved in these sessions: the master track with index 0 and the
                ' student track with index 1. Both follow the session's free mode.
                If cSession.ActivityType = 2016 Or cSession.ActivityType = 2017 Then

                    If Not Student.STS_Role = clsStudent.STS_TYPE.DELEGATE_Renamed Then
                        sfilename = Student.MasterTrackName

                        RECOVERY_LOG.copyFileStart("MSU", sfilename, Nothing)
                        ' The path is set before UpdateProgressBar, so the new path advances the
                        ' bar once. The call after the save sees the same path and changes
                        ' nothing.
                        m_sCurrentFile = sMSUDir & Student.MasterTrackName

                        UpdateProgressBar()

                        Call smSaveWavFile(Student.lStudentID, 0, Student.MasterTrackName, cSession.bFreeModeIsOn, False)

                        UpdateProgressBar()
                        sfilename = Student.StudentTrackName
                        RECOVERY_LOG.copyFileStart("MSU", sfilename, Nothing)
                        m_sCurrentFile = sMSUDir & Student.StudentTrackName

                        Call smSaveWavFile(Student.lStudentID, 1, Student.StudentTrackName, cSession.bFreeModeIsOn, False)
                        UpdateProgressBar()

                    End If
                Else
                    'DO NOT SAVE CHANGES in Stop recording since the person clicks it
                    Me.lblFile.Text = Student.lStudentID
                    sfilename = Student.StudentTrackName
                    RECOVERY_LOG.copyFileStart("MSU", sfilename, Nothing)
                    m_sCurrentFile = sMSUDir & Student.StudentTrackName
                    UpdateProgressBar()
                    ' Single-track sessions pass m_lTarget and always turn free mode off.
                    Call smSaveWavFile(Student.lStudentID, m_lTarget, Student.StudentTrackName, False, False)
                    UpdateProgressBar()

                End If

            End If

            ' Cancel is checked after every member, including the ones the filter skipped, so the
            ' save already under way finishes first.
            If m_CreateWavCancelPressed Then
                Me.Close()
                Exit Sub
            End If

        Next Student
        ' Fills the bar even when fewer steps were counted or the bar was capped.
        Me.prbFileSaving.Value = Me.prbFileSaving.Maximum

        ' Short pause so the full bar is visible before the form closes.
        Sleep(100)

    End Sub
    Public WriteOnly Property TitleCaption() As String
        Set(ByVal Value As String)
            m_sTitleCaption = Value
        End Set
    End Property

    Public WriteOnly Property Target() As Integer
        Set(ByVal Value As Integer)
            m_lTarget = Value
        End Set
    End Property

    '==================================================================
    Private Sub frmCreateWav_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))

        With Me.lblTitle
            .Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size)
            .Text = m_sTitleCaption
            .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))
            .Width = Me.Width
        End With


        With Me.lblFile
            .Left = 8
            .Top = Me.lblTitle.Height + 16
            .Width = Me.Width - 16
            .Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size)
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
            .Text = vbNullString
        End With

        With Me.prbFileSaving
            .Left = 8
            .Top = Me.lblFile.Top + Me.lblFile.Height
            .Height = Me.lblFile.Height
            .Width = Me.lblFile.Width
        End With

        With Me.ucBtnCancel
            .FontName = LANGUAGE.CurrentFont
            .Caption = TRANSLATION.Text(10522, "")
            ' Integer division centres the button horizontally on the form.
            .Left = Me.Width \ 2 - .Width \ 2
        End With

        SetButtonProperties(Me.ucBtnCancel, 1000)

    End Sub

    Private Sub timerStart_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timerStart.Tick

    End Sub
    Private Sub ucBtnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnCancel.Click

        m_CreateWavCancelPressed = True
    End Sub

    Private Sub ucBtnCancel_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnCancel.MouseMove
        SetButtonHilit(Me.ucBtnCancel)
    End Sub
    Private Sub UpdateProgressBar()

        ' A Static local keeps its value between calls on this form instance.
        Static sCurrentFile As String

        ' A maximum of zero means no eligible students, so there is nothing to advance.
        If Me.prbFileSaving.Maximum = 0 Then
            Exit Sub
        End If

        If Not m_sCurrentFile = sCurrentFile Then

            ' Caps the value at Maximum, because two-track sessions can call this more times than
            ' the count allows.
            If prbFileSaving.Value + 1 <= prbFileSaving.Maximum Then
                prbFileSaving.Value = prbFileSaving.Value + 1
            End If

            sCurrentFile = m_sCurrentFile

        End If

    End Sub

    ''' <summary>
    ''' Swaps in the highlighted image (index 1) only when the pointer reaches a new control, after
    ''' the other controls are reset.
    ''' </summary>
    Private Sub SetButtonHilit(ByVal cHilitControl As System.Windows.Forms.Control)

        If Not m_cLastHilit Is Nothing Then

            If m_cLastHilit.Name = cHilitControl.Name Then Exit Sub

        End If

        UnhilitControls()

        Select Case cHilitControl.Name

            Case "ucBtnCancel"


                Me.ucBtnCancel.ButtonUpPicture = frmDigiLab.imgBtn1000.Item(1).Image

        End Select

        m_cLastHilit = cHilitControl

    End Sub
    Public Sub UnhilitControls()

        ' Restores the normal image (index 0), but only while the button is enabled.
        If Me.ucBtnCancel.Enabled Then Me.ucBtnCancel.ButtonUpPicture = frmDigiLab.imgBtn1000.Item(0).Image

    End Sub

    ''' <summary>
    ''' Running the copy from Shown rather than Load lets the form appear before the save loop
    ''' blocks.
    ''' </summary>
    Private Sub frmCreateWav_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        startCopyingFiles()
        Me.Close()
    End Sub
End Class
