' Provides a dialog for one lab session. In it the user can save the master track to a chosen
' file, upload that track as a podcast, or collect student recordings to the MSU or its USB
' storage, and it can also follow a background copy's progress. Load lays out the controls top to
' bottom and enables the buttons from UI.ActiveSession flags, and each button handler does its
' work through modal child forms. Results go back to the owner through events (CollectionFinished,
' CancelPressed, SavingFinished, UserSelectedTheFormat, FakeButtonPressed). CopyBG and FakeCommand
' must be set before the form loads and activates, because Load and Activated read them.
' Background-copy callbacks pass through InvokeRequired checks and BeginInvoke, so they can be
' raised from any thread.
Option Strict Off
Option Explicit On

Imports Scripting
Friend Class frmCollect
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Session number used in log lines, as the key for the status bar lookup in BGCopyFinished,
    ''' and as the argument of the raised events. saveMasterTrack uses UI.ActiveSession.lSessionID
    ''' instead.
    ''' </summary>
    Public lSessionID As Integer
    Private m_bOKButtonPressed As Boolean
    ''' <summary>
    ''' Last control given to SetButtonHilit. A repeat call for the control with the same Name is
    ''' ignored, so mouse-move floods do not repaint every button.
    ''' </summary>
    Private m_cLastHilit As System.Windows.Forms.Control
    Private Const DEMO_FILE_SIZE As Integer = 100
    ''' <summary>
    ''' OFFSET_BORDER is both the vertical gap between stacked controls and the right and bottom
    ''' margin of the form. OFFSET_TEXT is the left edge of the labels.
    ''' </summary>
    Private Const OFFSET_BORDER As Integer = 13
    Private Const OFFSET_SLIDER As Integer = 100
    Private Const OFFSET_TEXT As Integer = 17

    ''' <summary>
    ''' Chooses where saveMasterTrack writes. True uses the temp folder and m_sMasterTrackFilename
    ''' for the podcast path, and False asks the user for a file. Each caller sets it before
    ''' calling.
    ''' </summary>
    Private m_bSaveToTemp As Boolean
    ''' <summary>
    ''' Full temp path produced by the last temp save. The podcast upload reads its length and
    ''' uploads it.
    ''' </summary>
    Private m_sTempMasterTrackFile As String
    ''' <summary>
    ''' These podcast fields are copied from frmRSSMasterTrack before that form is closed and
    ''' released. ProceedWithpodcastMasterTrack then reads them.
    ''' </summary>
    Private m_sPodcastComboText As String
    Private m_sPodcastRemoteDir As String
    Private m_spodcastInetDir As String
    Private m_sMasterTrackFilename As String
    Private m_sMasterTrackFileTitle As String
    Private m_sMasterTrackFileDesc As String

    Private m_bProceed As Boolean
    Private m_bImJustAFake As Boolean
    ''' <summary>
    ''' Button to replay on the next activation. Values 0 to 5 map to Save, Podcast, Collect,
    ''' Cancel, Close and Collect-to-USB, and any other value, such as -1, replays nothing.
    ''' </summary>
    Private m_lCollectFakeCommand As Integer
    Private m_bCancelVisible As Boolean
    Private m_bEnableBackgroundCollection As Boolean
    ''' <summary>
    ''' Declared WithEvents, so assigning a new instance to one of these fields binds the Handles
    ''' methods below to that instance.
    ''' </summary>
    Private WithEvents fMessageCopyToMSU As frmSimpleMessage
    Private WithEvents fSaveFile As frmSaveFile
    Private WithEvents fFileExistsMessage As frmSimpleMessage
    Private WithEvents fCopyBGErrorMessage As frmSimpleMessage
    Private WithEvents fMessage As frmSimpleMessage
    Private WithEvents fRSSPodcastBG As frmRSSPodcastBG
    Private WithEvents fRSSMasterTrack As frmRSSMasterTrack

    Public Event SavingFinished(ByRef lSessionID As Integer)
    Public Event CollectionFinished()

    Public Event UserSelectedTheFormat(ByRef lSessionID As Integer)
    Public Event CancelPressed()
    Public Event FakeButtonPressed(ByRef iButtonID As Integer)

    ''' <summary>
    ''' These delegates let UpdateProgressbar and BGCopyFinished queue themselves onto the form's UI
    ''' thread through BeginInvoke.
    ''' </summary>
    Private Delegate Sub UpdateProgressbar_Delegate(ByVal value As Integer, ByVal Max As Integer)
    Private Delegate Sub BGCopyFinished_Delegate()
    Private WithEvents m_fCopyBG As frmCopyBG

    ''' <summary>
    ''' Mouse position within lblTitle at the moment the left button went down, used to drag the
    ''' borderless form.
    ''' </summary>
    Private MOVE_OFFSET_X As Integer
    Private MOVE_OFFSET_Y As Integer

    Public WriteOnly Property CancelVisible() As Boolean
        Set(ByVal Value As Boolean)
            m_bCancelVisible = Value
        End Set
    End Property

    Public WriteOnly Property FakeCommand() As Short
        Set(ByVal Value As Short)
            m_lCollectFakeCommand = Value
        End Set
    End Property


    Public WriteOnly Property Proceed() As Boolean
        Set(ByVal Value As Boolean)
            m_bProceed = Value
        End Set
    End Property

    Public WriteOnly Property ImJustAfake() As Boolean
        Set(ByVal Value As Boolean)
            m_bImJustAFake = Value
        End Set
    End Property

    ''' <summary>
    ''' Attaches a background copy form only if its UID is a key in UI.cFileCopyInProgress. Load
    ''' lays out the progress bar, folder link and conversion label only when this was set before
    ''' the form loaded. Passing Nothing changes nothing.
    ''' </summary>
    Public WriteOnly Property CopyBG() As frmCopyBG
        Set(ByVal Value As frmCopyBG)
            Dim result As Boolean
            Dim bt As Integer
            If Not Value Is Nothing Then
                result = KeyExistsInCollection(Value.UID, UI.cFileCopyInProgress, bt)
                If result Then
                    m_fCopyBG = Value
                    ' The copy form stays hidden. This dialog shows its progress through the
                    ' ProgressChanged and CopyFinished handlers instead.
                    Value.Hide()

                    ' All action buttons stay disabled while the copy runs. BGCopyFinished enables
                    ' them again.
                    Me.ucBtnClose.Enabled = False
                    ucBtnCancel.Enabled = False
                    ucBtnCollect.Enabled = False
                    ucBtnCollectToUSB.Enabled = False

                    m_fCopyBG.finishSavingRequest()

                    ucBtnSave.Enabled = False
                    ucBtnPodcast.Enabled = False
                Else
                    ' A copy form not found in the in-progress collection is dropped, so Load uses
                    ' the ordinary layout.
                    m_fCopyBG = Nothing
                End If
            End If
        End Set
    End Property


    ''' <summary>
    ''' Replays one stored button click when the form becomes active, then sets Cancel's visibility.
    ''' </summary>
    Private Sub frmCollect_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        Dim lFakeCommand As Integer = m_lCollectFakeCommand
        ' The command is cleared before it is dispatched, so a handler that reactivates the form
        ' does not replay it again. It is cleared again after dispatch as well.
        m_lCollectFakeCommand = -1 'fake command is one time only
        Select Case lFakeCommand
            Case 0 : ucBtnSave_Click(ucBtnSave, Nothing)
            Case 1 : ucBtnPodcast_Click(ucBtnPodcast, Nothing)
            Case 2 : ucBtnCollect_Click(ucBtnCollect, Nothing)
            Case 3 : ucBtnCancel_Click(ucBtnCancel, Nothing)
            Case 4 : ucBtnClose_Click(ucBtnClose, Nothing)
            Case 5 : ucBtnCollectToUSB_Click(ucBtnCollectToUSB, Nothing)
        End Select

        ' Cancel is shown only when ImJustAfake is set. The Close button stays available in both
        ' cases.
        If Not m_bImJustAFake Then
            ucBtnCancel.Visible = False
        Else
            ucBtnCancel.Visible = True
        End If

        m_lCollectFakeCommand = -1 'fake command is one time only
    End Sub

    ''' <summary>
    ''' Builds the layout at runtime. Each control's Top is the bottom of the one above plus a gap,
    ''' and right_x tracks the widest right edge so the form can be sized to fit.
    ''' </summary>
    Private Sub frmCollect_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim sSaveTitle As String
        Dim sCollectTitle As String
        Dim i As Integer
        Dim x As Integer
        Dim right_x As Integer
        Dim sChar As String

        m_bProceed = False
        m_bEnableBackgroundCollection = UI.ActiveSession.bEnableBackgroundCollection
        ' frame text
        For i = 1 To Len(TRANSLATION.text(10813))
            sChar = Mid(TRANSLATION.text(10813), i, 1)
            If sChar = "_" Then
                sSaveTitle = sSaveTitle & vbNewLine
            Else
                sSaveTitle = sSaveTitle & sChar
            End If
        Next i
        For i = 1 To Len(TRANSLATION.text(10814))
            sChar = Mid(TRANSLATION.text(10814), i, 1)
            If sChar = "_" Then
                sCollectTitle = sCollectTitle & vbNewLine
            Else
                sCollectTitle = sCollectTitle & sChar
            End If
        Next i

        With Me.lblTitle
            .Font = New System.Drawing.Font(LANGUAGE.CurrentFont, 10)
            .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))
        End With

        With Me.lblSave
            .Font = Me.lblTitle.Font
            ' A fixed gap of 26 pixels separates a section label from the control above it.
            ' Buttons within a section use OFFSET_BORDER.
            .Top = Me.lblTitle.Top + Me.lblTitle.Height + 26
            .Left = OFFSET_TEXT
            .Text = sSaveTitle
            right_x = .Left + .Width
        End With

        With Me.ucBtnSave
            .FontName = LANGUAGE.CurrentFont
            .Left = OFFSET_BORDER
            .Top = Me.lblSave.Top + Me.lblSave.Height + OFFSET_BORDER
            .Caption = (TRANSLATION.text(10648))
        End With
        ' The width argument (3300 here, 1250 for Close and Cancel) matches the imgBtn3300 and
        ' imgBtn1250 image lists that SetButtonHilit swaps on these buttons.
        SetButtonProperties(ucBtnSave, 3300)

        With Me.ucBtnPodcast
            .FontName = LANGUAGE.CurrentFont
            .Left = OFFSET_BORDER
            .Top = Me.ucBtnSave.Top + Me.ucBtnSave.Height + OFFSET_BORDER
            .Caption = (TRANSLATION.text(11240))

            If Not UI.bPodcastFeature Then .Visible = False
        End With
        SetButtonProperties(ucBtnPodcast, 3300)


        ' With a background copy attached, the collect section gets a different title.
        If Not Me.m_fCopyBG Is Nothing Then
            sCollectTitle = (TRANSLATION.text(10859))
        End If


        With lblCollect
            .Font = New System.Drawing.Font(LANGUAGE.CurrentFont, 10)
            .Left = Me.lblSave.Left
            .Top = ucBtnPodcast.Top + ucBtnPodcast.Height + 26
            .Text = sCollectTitle & ":"
            ' right_x becomes the largest right edge among the labels and buttons. For example, a
            ' label at Left 17 that is 213 wide gives right_x 230 and a form width of 243.
            If .Left + .Width > right_x Then right_x = .Left + .Width
        End With

        With ucBtnCollect
            .FontName = LANGUAGE.CurrentFont
            .Left = Me.ucBtnSave.Left
            .Top = Me.lblCollect.Top + Me.lblCollect.Height + OFFSET_BORDER
            .Caption = (TRANSLATION.text(10543))
            If .Left + .Width > right_x Then right_x = .Left + .Width
        End With
        SetButtonProperties(ucBtnCollect, 3300)

        With ucBtnCollectToUSB
            .FontName = LANGUAGE.CurrentFont
            .Left = ucBtnSave.Left
            .Top = ucBtnCollect.Top + ucBtnCollect.Height + OFFSET_BORDER
            .Caption = (TRANSLATION.text(11300))
            If .Left + .Width > right_x Then right_x = .Left + .Width

            ' Collect-to-USB is enabled only if the MSU's USB share folder exists when the form
            ' loads. BGCopyFinished checks it again.
            If isUSBPresentInMsu() Then
                .Enabled = True
            Else
                .Enabled = False
            End If
        End With
        SetButtonProperties(ucBtnCollectToUSB, 3300)

        ' In background-copy mode, the folder link, progress bar and conversion label are inserted
        ' under the collect label, and both collect buttons are moved below them.
        If Not Me.m_fCopyBG Is Nothing Then
            'Label with folder
            With Me.txtBCFolder
                .Width = right_x - (2 * .Left)
                .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
                .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))
                .Text = Me.m_fCopyBG.FolderCopyTo
                .SelectionStart = Len(.Text)
                .Font = New System.Drawing.Font(LANGUAGE.CurrentFont, 10, FontStyle.Regular)
                .Left = Me.lblSave.Left
                .Top = Me.lblCollect.Top + Me.lblCollect.Height + OFFSET_BORDER
                ' The text box gets the folder path but stays hidden. The link label below shows
                ' the same path and opens it when clicked.
                .Visible = False
            End With

            With Me.lnkBGFolder
                .Width = right_x - (2 * .Left)
                .BackColor = Color.Transparent
                .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))
                .Text = Me.m_fCopyBG.FolderCopyTo

                .Font = New System.Drawing.Font(LANGUAGE.CurrentFont, 10, FontStyle.Regular)
                .Left = Me.lblSave.Left
                .Top = Me.lblCollect.Top + Me.lblCollect.Height + 5
                .Visible = True
            End With
            'prgress bar
            With prbFileSaving
                .Left = Me.lblSave.Left
                .Top = Me.lnkBGFolder.Top + Me.lnkBGFolder.Height + OFFSET_BORDER
                .Visible = True
            End With
            'text "Conversion in progress. /press Collect"
            With Me.lblConvert
                .Font = New System.Drawing.Font(LANGUAGE.CurrentFont, 10)
                ' As with the titles, underscores in the translated text become line breaks.
                .Text = Replace(TRANSLATION.text(10861), "_", vbCrLf, 1, -1, CompareMethod.Binary)
                .Left = Me.lblSave.Left
                .Top = Me.prbFileSaving.Top + Me.prbFileSaving.Height + OFFSET_BORDER
                If .Left + .Width > right_x Then right_x = .Left + .Width
                .AutoSize = True
                .Visible = True
            End With
            With ucBtnCollect
                .Caption = (TRANSLATION.text(11136))
                .Top = Me.lblConvert.Top + Me.lblConvert.Height + OFFSET_BORDER
            End With

            With ucBtnCollectToUSB
                .Top = Me.ucBtnCollect.Top + Me.ucBtnCollect.Height + OFFSET_BORDER
            End With

        End If

        SetButtonProperties(ucBtnClose, 1250)
        With ucBtnClose
            .FontName = LANGUAGE.CurrentFont
            ' With Option Strict Off, 39 / 2 is 19.5, and converting the sum to an Integer Top
            ' rounds half to even. The gap below Collect-to-USB is therefore 19 or 20 pixels.
            .Top = (Me.ucBtnCollectToUSB.Top + Me.ucBtnCollectToUSB.Height) + 39 / 2
            .Caption = (TRANSLATION.text(10542))
        End With

        SetButtonProperties(ucBtnCancel, 1250)
        With ucBtnCancel
            .FontName = LANGUAGE.CurrentFont
            .Top = (Me.ucBtnCollectToUSB.Top + Me.ucBtnCollectToUSB.Height) + 39 / 2
            .Caption = (TRANSLATION.text(10522))
        End With

        BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
        ' The form fits the content exactly: the bottom of Close plus the margin, and the widest
        ' right edge plus the margin.
        Me.Height = ucBtnClose.Top + ucBtnClose.Height + OFFSET_BORDER
        Me.Width = right_x + OFFSET_BORDER

        ' In right-to-left mode every control is mirrored, but labels keep left-to-right reading
        ' and are only right-aligned.
        If UI.bRightToLeft Then
            Me.RightToLeft = Windows.Forms.RightToLeft.Yes
            Me.RightToLeftLayout = True
            For Each ctr As System.Windows.Forms.Control In Me.Controls
                ctr.RightToLeft = Windows.Forms.RightToLeft.Yes
                If TypeOf ctr Is Label Then
                    ctr.RightToLeft = Windows.Forms.RightToLeft.No
                    CType(ctr, Label).TextAlign = ContentAlignment.TopRight
                End If
            Next
        Else
            Me.RightToLeft = Windows.Forms.RightToLeft.No
            Me.RightToLeftLayout = False
            For Each ctr As System.Windows.Forms.Control In Me.Controls
                ctr.RightToLeft = Windows.Forms.RightToLeft.No
                If TypeOf ctr Is Label Then
                    CType(ctr, Label).TextAlign = ContentAlignment.TopLeft
                End If
            Next
        End If

        'align buttons and resize stuff
        lblTitle.Width = Me.Width
        ucBtnCancel.Left = OFFSET_BORDER
        ' Cancel sits at the left margin and Close at the right, on the same row.
        ucBtnClose.Left = Me.Width - ucBtnClose.Width - OFFSET_BORDER
        With imgClose
            .Top = 2
            .Left = Me.Width - .Width - 3
            .Cursor = System.Windows.Forms.Cursors.Hand
        End With

        ' Collecting is allowed only when the session records student tracks or the student tracks
        ' have changed. Otherwise both collect buttons are disabled and the label is greyed.
        If UI.ActiveSession.bRecordStudentTrack Or UI.ActiveSession.bStudentTracksChanged Then
            'enable collection
        Else
            'disable collection
            ucBtnCollect.Enabled = False
            ucBtnCollectToUSB.Enabled = False
            lblCollect.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
        End If

        'If Master track and NONE then disable save and pocast buttons
        If UI.ActiveSession.bRecordMasterTrack And UI.ActiveSession.ProgSourceName <> "ProgramSource_NONE" Then
            'save button enabled
        Else
            'disable save and podcast button
            ucBtnSave.Enabled = False
            ucBtnPodcast.Enabled = False
            lblSave.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
        End If

        ' Passing the title label clears every button highlight and records the title as the last
        ' highlighted control.
        SetButtonHilit(lblTitle)
        ' With background collection on and a default save format other than 1, both collect
        ' buttons are hidden. Close and Cancel are both enabled because they act the same in this
        ' mode.
        If m_bEnableBackgroundCollection And UI.iDefaultSaveFormat <> 1 Then ' Not due to TANT-493 
            ucBtnCollect.Visible = False
            ucBtnCollectToUSB.Visible = False
            lblConvert.Text = TRANSLATION.text(11264) & vbNewLine & TRANSLATION.text(11265) 'collect can be performed at any time
            ' TANT-493
            ' Set  close button enabled and cancel as in background collection both buttons mean the same.
            ucBtnClose.Enabled = True
            ucBtnCancel.Enabled = True
        End If

        APPLOG.WriteLine("Collect window opened for session: " & lSessionID & " Background copying: " & m_bEnableBackgroundCollection)
    End Sub

    ''' <summary>
    ''' Moving over the bare form clears any button highlight.
    ''' </summary>
    Private Sub frmCollect_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        SetButtonHilit(lblTitle)

    End Sub

    Private Sub fMessage_ButtonPressed(ByRef iButtonID As Short) Handles fMessage.ButtonPressed
        fMessage.Close()
    End Sub

    ' podcast
    Private Sub fRSSMasterTrack_ButtonPressed(ByRef iButton As Short) Handles fRSSMasterTrack.ButtonPressed
        Dim sNow As String

        ' Button 0 discards the podcast dialog. Any other button copies its settings into the
        ' podcast fields and, after a timestamp file name is built, starts the save-and-upload
        ' sequence.
        If iButton = 0 Then
            'close window and reset flags
            fRSSMasterTrack.Close()
            fRSSMasterTrack = Nothing
        Else

            'proceed with converting to specified file type
            sNow = createTimeStampFileName()
            ' The values must be read before Close and the release of the form below, because
            ' after that the fields can no longer be reached.
            m_sPodcastComboText = fRSSMasterTrack.mt_sPodcastComboText
            m_spodcastInetDir = fRSSMasterTrack.mt_sPodcastInetDir
            m_sPodcastRemoteDir = fRSSMasterTrack.mt_sPodcastRemoteDir
            m_sMasterTrackFilename = sNow
            m_sMasterTrackFileTitle = fRSSMasterTrack.mt_sMasterTrackFileTitle
            m_sMasterTrackFileDesc = fRSSMasterTrack.mt_sMasterTrackFileDesc

            'save the track
            'podcast
            fRSSMasterTrack.Close()
            fRSSMasterTrack = Nothing
            ProceedWithpodcastMasterTrack()
        End If
    End Sub

    ''' <summary>
    ''' The copy form raises these events, and UpdateProgressbar and BGCopyFinished check
    ''' InvokeRequired, so they may arrive on a worker thread.
    ''' </summary>
    Private Sub m_fCopyBG_ProgressChanged(ByVal value As Integer, ByVal Max As Integer) Handles m_fCopyBG.ProgressChanged
        UpdateProgressbar(value, Max)
    End Sub

    Private Sub m_fCopyBG_CopyFinished() Handles m_fCopyBG.CopyFinished
        BGCopyFinished()
    End Sub

    Private Sub fMessageCopyToMSU_ButtonPressed(ByRef iButtonID As Short) Handles fMessageCopyToMSU.ButtonPressed
        fMessageCopyToMSU.Close()
    End Sub

    ''' <summary>
    ''' Saving starts from the save form's own load event, after ShowDialog in saveMasterTrack has
    ''' displayed it.
    ''' </summary>
    Private Sub fSaveFile_WindowLoaded() Handles fSaveFile.WindowLoaded
        fSaveFile.StartSaving()
    End Sub

    Private Sub fFileExistsMessage_ButtonPressed(ByRef iButtonID As Short) Handles fFileExistsMessage.ButtonPressed

        fFileExistsMessage.Close()

        ' Records the answer in m_bOKButtonPressed. Button IDs other than 0 and 1 leave the flag
        ' unchanged.
        Select Case iButtonID
            Case 0 'OK proceed to convert (yes)
                m_bOKButtonPressed = True

            Case 1 'No
                m_bOKButtonPressed = False

        End Select

    End Sub

    ''' <summary>
    ''' Sets the progress bar to value out of Max. A call from another thread is queued onto the UI
    ''' thread and returns at once.
    ''' </summary>
    Private Sub UpdateProgressbar(ByVal value As Integer, ByVal Max As Integer)
        If Me.InvokeRequired Then
            BeginInvoke(New UpdateProgressbar_Delegate(AddressOf UpdateProgressbar), New Object() {value, Max})
        Else
            Try
                ' Updates that arrive after the dialog has been hidden are dropped.
                If Not Visible Then
                    Exit Sub
                End If
                ' Maximum is set before Value, so a larger pair such as 150 of 200 after a maximum
                ' of 100 is accepted.
                Me.prbFileSaving.Maximum = Max
                Me.prbFileSaving.Value = value

            Catch ex As Exception
                ' If the value falls outside the range, ProgressBar throws, and the bar is then
                ' shown as full.
                WriteExceptionToLog(ex)
                prbFileSaving.Value = prbFileSaving.Maximum
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs when the background copy ends. It reports any error, closes the copy form, enables the
    ''' buttons again, clears the status bar's copy flag, and starts watching the converter.
    ''' </summary>
    Private Sub BGCopyFinished()
        Dim sTmp As String
        Dim bt As frmStatusBar

        If Me.InvokeRequired Then
            BeginInvoke(New BGCopyFinished_Delegate(AddressOf BGCopyFinished))
        Else
            ' For a string, a comparison with Nothing also matches "", so an empty LastError shows
            ' no error window.
            If Not m_fCopyBG.LastError = Nothing Then
                ShowBGCopyError(m_fCopyBG.LastError)
            End If

            m_fCopyBG.Close()

            ' Close, Cancel and Collect are enabled with no condition. Collect-to-USB is enabled
            ' only if the USB share is present now.
            Me.ucBtnClose.Enabled = True
            ucBtnCancel.Enabled = True
            ucBtnCollect.Enabled = True
            If isUSBPresentInMsu() Then ucBtnCollectToUSB.Enabled = True

            If UI.ActiveSession.bRecordMasterTrack And UI.ActiveSession.ProgSourceName <> "ProgramSource_NONE" Then
                ucBtnSave.Enabled = True
                If UI.bPodcastFeature Then
                    ucBtnPodcast.Enabled = True
                End If
            End If

            Me.prbFileSaving.Value = prbFileSaving.Maximum

            ' The status bar for this session is found in UI.cStatusBars under lSessionID as a
            ' string key.
            bt = CType(UI.cStatusBars(lSessionID.ToString()), frmStatusBar)
            bt.BGCopyInProcess = False

            APPLOG.WriteLine("BG copying finished Ses: " & lSessionID)

            ' Left running  (hopefully it wil be turned off by some other component)
            ' keep on watching the converter progress
            timerBGConverterWatcher.Interval = 300
            ' Every 300 ms the timer polls frmDigiLab.convertInProgress. The tick handler changes
            ' the collect label and stops the timer once conversion has ended.
            timerBGConverterWatcher.Enabled = True

            ' Raised after all the UI state above has been restored, so handlers see the buttons
            ' enabled.
            RaiseEvent SavingFinished(lSessionID)

        End If
    End Sub
    ''' <summary>
    ''' Makes sure the temp folder exists on the main MSU and on each MSU2 to MSU4 that reports
    ''' Exists. The first failure writes a cancel entry to the recovery log and returns False, and
    ''' the remaining units are not checked.
    ''' </summary>
    Private Function CreateMSUTempFolders(ByVal sRecoveryOperation As String) As Boolean

        If Not System.IO.Directory.Exists(MSU.Drive & MSU.TempPath) Then
            If Not CreateFolder(MSU.Drive & MSU.TempPath) Then
                RECOVERY_LOG.writeCommentCancel(Me.Name, sRecoveryOperation, TRANSLATION.text(10827))
                Return False
            End If
        End If

        If MSU2.Exists Then ' TANT-284
            If Not System.IO.Directory.Exists(MSU2.Drive & MSU2.TempPath) Then
                If Not CreateFolder(MSU2.Drive & MSU2.TempPath) Then
                    RECOVERY_LOG.writeCommentCancel(Me.Name, sRecoveryOperation, TRANSLATION.text(10827))
                    Return False
                End If
            End If
        End If

        If MSU3.Exists Then ' TANT-284
            If Not System.IO.Directory.Exists(MSU3.Drive & MSU3.TempPath) Then
                If Not CreateFolder(MSU3.Drive & MSU3.TempPath) Then
                    RECOVERY_LOG.writeCommentCancel(Me.Name, sRecoveryOperation, TRANSLATION.text(10827))
                    Return False
                End If
            End If
        End If

        If MSU4.Exists Then ' TANT-284
            If Not System.IO.Directory.Exists(MSU4.Drive & MSU4.TempPath) Then
                If Not CreateFolder(MSU4.Drive & MSU4.TempPath) Then
                    RECOVERY_LOG.writeCommentCancel(Me.Name, sRecoveryOperation, TRANSLATION.text(10827))
                    Return False
                End If
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Runs the collect action for both collect buttons. Only operation modes 2 and 8 do any work,
    ''' and any other mode just resets the highlight and writes the recovery-log end entry.
    ''' </summary>
    Private Sub CollectProc()
        Dim frmCrWav As frmCreateWav

        ' TANT-250
        If UI.lOperMode = 2 Or UI.lOperMode = 8 Then
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            RECOVERY_LOG.writeCommentStart(Me.Name, Me.ucBtnCollect.Name)

            ' When the folders cannot be created, the error window is shown and the method returns
            ' before the recovery-log end entry.
            If Not CreateMSUTempFolders(ucBtnCollect.Name) Then
                frmDigiLab.ShowDLLErrorWindow(TRANSLATION.text(10827), True)
                Exit Sub
            Else
                ' In background mode, nothing is converted here. The button is disabled and
                ' UserSelectedTheFormat tells the owner to start collection.
                If m_bEnableBackgroundCollection Then
                    Cursor.Current = Cursors.Default
                    Dim sresult As DialogResult
                    ' When the default format is 1, the test-files window is shown first, and
                    ' Cancel there aborts the collect without raising the event.
                    If UI.iDefaultSaveFormat = 1 Then
                        Dim t As frmTestFiles
                        t = frmTestFiles
                        t.SetWindowPos(Me.Top + (Me.Height \ 2), Me.Left + (Me.Width \ 2), 0, 0)
                        t.LoadWindow()
                        sresult = t.DialogResult
                        t.Close()
                        t = Nothing
                        If sresult = Windows.Forms.DialogResult.Cancel Then
                            Exit Sub
                        End If
                    End If
                    ucBtnCollect.Enabled = False
                    lblConvert.Text = "Conversion in progress. " & vbNewLine & TRANSLATION.text(11264)
                    ' Let the spoon know that this button was pressed, this way buttons can be properly enabled/disabled
                    RaiseEvent UserSelectedTheFormat(lSessionID)
                Else
                    ' In foreground mode, the create-wav form runs modally and is disposed before
                    ' the code continues.
                    frmCrWav = New frmCreateWav
                    frmCrWav.lSessionID = lSessionID
                    With frmCrWav
                        .TitleCaption = (TRANSLATION.text(10778))
                        .Target = 1
                        .StartPosition = FormStartPosition.CenterScreen
                        .ShowDialog(Me)
                        .Dispose()
                    End With

                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

                    ' The test-files window is shown only when the shared m_CreateWavCancelPressed
                    ' flag is not set after the create-wav form closes.
                    If Not m_CreateWavCancelPressed Then
                        'print test file
                        With frmTestFiles
                            .SetWindowPos(Me.Top + (Me.Height \ 2), Me.Left + (Me.Width \ 2), 0, 0)
                            .LoadWindow()
                        End With
                        frmTestFiles.Close()
                    End If
                End If


            End If
        End If 'TANT-250

        SetButtonHilit(lblTitle)
        RECOVERY_LOG.writeCommentEnd(Me.Name, Me.ucBtnCollect.Name)

    End Sub
    ''' <summary>
    ''' Returns False only if a track kind the session records is not yet marked saved. A session
    ''' that records neither kind counts as all saved.
    ''' </summary>
    Private Function IsAllFilesSaved() As Boolean
        Dim bResult As Boolean
        Dim bNotSaved As Boolean

        If UI.ActiveSession.bRecordMasterTrack Then
            If Not UI.ActiveSession.bMasterTrackSaved Then bNotSaved = True
        End If

        If UI.ActiveSession.bRecordStudentTrack Then
            If Not UI.ActiveSession.bStudentTracksSaved Then bNotSaved = True
        End If

        If bNotSaved Then
            bResult = False
        Else
            bResult = True
        End If

        IsAllFilesSaved = bResult

    End Function

    ''' <summary>
    ''' Copies the session's master track from its MSU into a file. It builds a one-entry UI.cFiles
    ''' list, runs frmSaveFile modally to do the copy, and then sets bMasterTrackSaved from that
    ''' entry's bSaved.
    ''' </summary>
    Private Sub saveMasterTrack()
        Dim sMasterTrack As String
        Dim sTmp As String
        Dim bConversionProhibited As Boolean
        Dim iResult As Short
        Dim sDocumentsDir As String
        Dim sMSUMasterTrack As String
        Dim lDevice As Integer
        Dim lSourceFileType As Integer

        'reset flags
        RECOVERY_LOG.writeCommentStart(Me.Name, Me.ucBtnSave.Name)

        ' Temp saves go into the folder named by the tmp environment variable.
        sDocumentsDir = Environ$("tmp")

        ' In temp mode the path is set without asking the user and is kept for the podcast upload.
        ' Otherwise the user picks the file.
        If m_bSaveToTemp Then
            'create file path name
            sMasterTrack = sDocumentsDir & "\" & m_sMasterTrackFilename
            m_sTempMasterTrackFile = sMasterTrack
        Else
            sMasterTrack = GetFileNameToCopy()
        End If

        ' A cancelled file choice or an empty temp path ends the save with a recovery-log cancel
        ' entry.
        If sMasterTrack = Nothing Then
            SetButtonHilit(lblTitle)
            RECOVERY_LOG.writeCommentCancel(Me.Name, Me.ucBtnSave.Name)
            Exit Sub
        End If

        'Build source and destination file lists

        'make sure that various folders on MSU exist
        If Not CreateMSUTempFolders(ucBtnSave.Name) Then
            ' Failure to create the MSU temp folders stops the save before any file is listed.
            frmDigiLab.ShowDLLErrorWindow("_" & TRANSLATION.text(10827) & "_", True, TRANSLATION.text(10722) & " " & 7000)
            Exit Sub

        End If

        'Find out the file name that was used for master track recording
        sMSUMasterTrack = GetMasterTrackName(UI.ActiveSession.lSessionID)
        ' The device index chooses which MSU drive the recording is copied from, as mapped below.
        lDevice = GetMasterTrackDeviceID(UI.ActiveSession.lSessionID)

        'In Demo mode MSU master track is artificial because WINdec TMP is not there
        Dim slStatus As Integer
        ' In modes 2 and 8 the session's WAV files are written first, with the wait cursor shown.
        If UI.lOperMode = 2 Or UI.lOperMode = 8 Then

            APPLOG.WriteLine("Saving one students master track to a file...")
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            smSaveWavFiles(UI.ActiveSession.lSessionID, 0)
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End If

        '4. Save files
        Dim sMSUFilePath As String
        Dim sFileNameCopyTo As String
        Dim mfile As clsFile

        'don't bunchup before you fix this code!
        sFileNameCopyTo = ParseFileName(sMasterTrack, "\")
        ' Removing the name returned by ParseFileName from the full path leaves the folder. That
        ' folder is stored in UI.sMSUFileSavePath, so the next file picker opens there.
        sMSUFilePath = sMasterTrack.Replace(sFileNameCopyTo, Nothing)
        UI.sMSUFileSavePath = sMSUFilePath

        '3. Save MasterTrack to the PC
        UI.ClearCollection(UI.cFiles)

        ' Add to the collectionm
        mfile = New clsFile
        ' The list is cleared first, so this entry always gets key "0" and sRefKey 0. That key is
        ' the one read back after saving.
        With mfile
            .FileName = sFileNameCopyTo
            .FileNameCopyFrom = sMSUMasterTrack

            ' Device indexes 0 to 3 map to MSU through MSU4. Any other value leaves
            ' FilePathCopyFrom unset.
            Select Case lDevice
                Case 0 : .FilePathCopyFrom = MSU.Drive ' 2014.07.27
                Case 1 : .FilePathCopyFrom = MSU2.Drive ' TANT-284
                Case 2 : .FilePathCopyFrom = MSU3.Drive ' TANT-284
                Case 3 : .FilePathCopyFrom = MSU4.Drive ' TANT-284
            End Select

            .FileNameCopyTo = .FileName
            .FilePathCopyTo = sMSUFilePath
            .sRefKey = UI.cFiles.Count
            .bSaved = False
            .bSaveTag = True
        End With

        UI.cFiles.Add(mfile, CStr(UI.cFiles.Count))

        m_bOKButtonPressed = True
        If m_bOKButtonPressed Then
            ' These file forms could have names (0-2)
            UI.ClearCollection(UI.cSaveFileForms)
            ' Create new form which will handle saving
            fSaveFile = New frmSaveFile
            ' Only this single save form is kept in UI.cSaveFileForms, under key "0".
            UI.cSaveFileForms.Add(fSaveFile, "0")

            'How to: Open a modal version of a form non modally: http://support.microsoft.com/kb/151997
            'Solution: 
            'Here we display it non modaly, than we have to close ourselves, from the functions where we are going to display the CreateWav form modaly
            With fSaveFile
                .TitleCaption = ((TRANSLATION.text(10651)))
                ' Operation mode 0 runs the save form in demo mode.
                If UI.lOperMode = 0 Then
                    .DemoMode = True
                End If
                .CopyFromOutside = False
                If UI.iTempSaveFormat <> CType(UI.lBackgroundCollectionDestFileType, Integer) Then
                    .DestinationFileType = UI.iTempSaveFormat
                Else
                    .DestinationFileType = CType(UI.lBackgroundCollectionDestFileType, Integer)
                End If
                ' ShowDialog blocks until the save form closes. The copy itself starts from the
                ' WindowLoaded handler above.
                fSaveFile.ShowDialog(Me)
            End With


            ' If the save form has already been closed, the exception from a second Close is only
            ' logged.
            Try
                If fSaveFile IsNot Nothing Then fSaveFile.Close()
            Catch ex As Exception
                frmDigiLab.Log("Error closing file: " & ex.Message)
            End Try


            ' change it back
            UI.iTempSaveFormat = UI.iDefaultSaveFormat

            RECOVERY_LOG.writeCommentEnd(Me.Name, Me.ucBtnSave.Name)
        Else
            RECOVERY_LOG.writeCommentCancel(Me.Name, Me.ucBtnSave.Name)
        End If

        ' The save form marks bSaved on the shared clsFile, which is how the result comes back to
        ' this method.
        mfile = CType(UI.cFiles("0"), clsFile)
        If mfile.bSaved Then
            UI.ActiveSession.bMasterTrackSaved = True
        Else 'if No tracks get saved
            UI.ActiveSession.bMasterTrackSaved = False
        End If

        ' The status bar text reports success only when every recorded track kind is saved, not
        ' just the master track.
        If IsAllFilesSaved() Then
            APPLOG.WriteLine("Saving Master track file done: " & mfile.FileCopyTo)
            ' Also set to MSU after the file has been saved
            frmDigiLab.SetStatusBarText(TRANSLATION.text(11339, "File saved"), True)
        Else
            APPLOG.WriteLine("Saving Master track file FAILED: " & mfile.FileCopyTo)
            SetButtonHilit(lblTitle)
        End If

        mfile = Nothing

    End Sub

    ''' <summary>
    ''' Saves the master track to a temp file named from the podcast settings and then uploads it
    ''' with frmRSSPodcastBG. It does nothing if the podcast folder text or the file name is blank.
    ''' </summary>
    Private Sub ProceedWithpodcastMasterTrack()
        'save file to user selected dir
        'then podcast
        m_bSaveToTemp = True
        'check if foldr was selected

        If Trim(m_sPodcastComboText) = "" Then
            ' m_bSaveToTemp stays True on these early exits. ucBtnSave_Click resets it to False
            ' before its own save.
            Exit Sub
        End If

        If Trim(m_sMasterTrackFilename) = "" Then
            Exit Sub
        End If

        Dim sArray As String()
        'let calling function handle name change
        sArray = Split(m_sMasterTrackFilename, ".")
        Dim sNewExt As String

        'determine what type is requested


        Select Case UI.iTempSaveFormat
            ' The extension follows UI.iTempSaveFormat: 0 gives MP3, 1 gives WAV, 2 gives WMA, and
            ' any other value gives WAV.
            Case 0 : sNewExt = ".MP3"
            Case 1 : sNewExt = ".WAV"
            Case 2 : sNewExt = ".WMA"
            Case Else : sNewExt = ".WAV"
        End Select


        ' An extension is added only if the name has no dot. For example, "track" with format 0
        ' becomes "track.MP3", while "track.x" is left unchanged.
        If UBound(sArray) < 1 Then
            m_sMasterTrackFilename = m_sMasterTrackFilename & sNewExt
        End If
        'save in correct format
        'save file to new name
        saveMasterTrack()
        ' Nothing is uploaded unless the save reported success and the temp file really exists.
        If Not UI.ActiveSession.bMasterTrackSaved OrElse Not System.IO.File.Exists(m_sTempMasterTrackFile) Then Exit Sub

        'copy to podcast

        fRSSPodcastBG = New frmRSSPodcastBG
        fRSSPodcastBG.SetTitleCaption(TRANSLATION.text(11232)) 'podcast title
        fRSSPodcastBG.SetButtonCaption(TRANSLATION.text(11177)) 'cancel
        fRSSPodcastBG.SetMessage(TRANSLATION.text(11233)) 'podcast start message
        fRSSPodcastBG.StartPosition = FormStartPosition.CenterScreen
        ' The upload gets the server settings from UI, the folders and text from the podcast
        ' dialog, and the size of the temp file just written.
        fRSSPodcastBG.SetPodcast(UI.sPodcastServerAddress, UI.sPodcastLoginName, UI.sPodcastLoginPassword, UI.sPodcastServerPort, UI.sPodcastRSSPath, m_spodcastInetDir, m_sPodcastRemoteDir, m_sTempMasterTrackFile, m_sMasterTrackFileTitle, m_sMasterTrackFileDesc, "audio/mpeg", CInt(FileLen(m_sTempMasterTrackFile)))

        ' The upload dialog is modal. Its outcome arrives through fRSSPodcastBG_PodcastFinished.
        fRSSPodcastBG.ShowDialog(Me)


    End Sub



    ''' <summary>
    ''' Asks the user for a target file starting in the last save folder. It returns Nothing on
    ''' cancel, and otherwise a name with no trailing NUL characters that ends in ".WAV".
    ''' </summary>
    Private Function GetFileNameToCopy() As String
        Dim sFileName As String
        Dim bLimitExceeded As Boolean

        'Use standard non-demo call because Demo call is playback specific and therefore may prevent user from selecting a file

        sFileName = frmDigiLab.GetMediaFileName(UI.sMSUFileSavePath, False, True, bLimitExceeded)

        If sFileName = Nothing Then
            GetFileNameToCopy = Nothing
        Else
            ' TrimEnd removes every trailing NUL, not only the last one.
            If sFileName.EndsWith(vbNullChar) Then
                GetFileNameToCopy = sFileName.TrimEnd(ChrW(0))
            Else
                GetFileNameToCopy = sFileName
            End If

            ' The check ignores case. For example, "lesson.wav" stays as it is, "lesson" becomes
            ' "lesson.WAV", and "lesson.mp3" becomes "lesson.mp3.WAV".
            If Not GetFileNameToCopy.ToUpper().EndsWith(".WAV") Then GetFileNameToCopy = GetFileNameToCopy & ".WAV"
            APPLOG.WriteLine("Saving source audio. File: " & GetFileNameToCopy)

        End If

    End Function

    ''' <summary>
    ''' Shows a modal notice that sFileName already exists. The answer is stored in
    ''' m_bOKButtonPressed by the ButtonPressed handler, and the form is then disposed.
    ''' </summary>
    Private Sub ShowFileExistsMessage(ByRef sFileName As String)

        fFileExistsMessage = New frmSimpleMessage

        With fFileExistsMessage
            .SetTitleCaption(TRANSLATION.text(10722) & " " & 7000)
            .SetMessage("_" & TRANSLATION.text(10576) & TRANSLATION.text(10506) & Space(5) & sFileName & "__" & TRANSLATION.text(10801), "")
            .StartPosition = FormStartPosition.CenterScreen
            .ShowDialog(Me)
        End With

        fFileExistsMessage.Dispose()
        fFileExistsMessage = Nothing
    End Sub

    Private Sub ShowBGCopyError(ByRef sMessage As String)

        ' Only one error window can be open at a time. Later errors are dropped until its button
        ' handler clears the field.
        If Not fCopyBGErrorMessage Is Nothing Then Exit Sub

        fCopyBGErrorMessage = New frmSimpleMessage

        With fCopyBGErrorMessage
            .SetTitleCaption(TRANSLATION.text(10571) & " " & 7000)
            .SetMessage(sMessage, "")
            .SetButtonCaption(TRANSLATION.text(10621), CStr(99), "99")
            ' The window is modeless and owned by frmDigiLab, and it is placed at the classroom
            ' center so it stays visible after this dialog hides.
            .StartPosition = FormStartPosition.Manual
            .Location = frmDigiLab.GetClassroomCenterLocationToForm(fCopyBGErrorMessage)
            .Show(frmDigiLab)
        End With
    End Sub

    ''' <summary>
    ''' Gives the hovered button its highlight image (index 1) after all others are reset to normal
    ''' (index 0). Controls not listed here, such as the labels, only clear the highlights.
    ''' </summary>
    Private Sub SetButtonHilit(ByVal cHilitControl As System.Windows.Forms.Control)

        Dim cCtrl As System.Windows.Forms.Control
        Dim h As Short

        If Not m_cLastHilit Is Nothing Then
            ' Names are compared, not references, so the same control hovered again returns early.
            If m_cLastHilit.Name = cHilitControl.Name Then Exit Sub
        End If

        UnhilitControls()

        Select Case cHilitControl.Name

            ' Save and Podcast keep their image while their ButtonState is set, so a latched
            ' button is not overwritten.
            Case "ucBtnSave"
                If Not ucBtnSave.ButtonState Then ucBtnSave.ButtonUpPicture = frmDigiLab.imgBtn3300.Item((1)).Image
            Case "ucBtnPodcast"
                If Not ucBtnPodcast.ButtonState Then ucBtnPodcast.ButtonUpPicture = frmDigiLab.imgBtn3300.Item((1)).Image
            Case "ucBtnCollect"
                ucBtnCollect.ButtonUpPicture = frmDigiLab.imgBtn3300.Item((1)).Image
            Case "ucBtnCollectToUSB"
                ucBtnCollectToUSB.ButtonUpPicture = frmDigiLab.imgBtn3300.Item((1)).Image
            Case "ucBtnClose"
                ucBtnClose.ButtonUpPicture = frmDigiLab.imgBtn1250.Item((1)).Image
            Case "ucBtnCancel"
                ucBtnCancel.ButtonUpPicture = frmDigiLab.imgBtn1250.Item((1)).Image
            Case "imgClose"
                If imgClose.Enabled Then imgClose.Image = frmDigiLab.imgMBClose.Item((1)).Image

        End Select

        m_cLastHilit = cHilitControl

    End Sub

    ''' <summary>
    ''' Puts every button back to its normal image (index 0). Latched Save and Podcast buttons and a
    ''' disabled close image are left as they are.
    ''' </summary>
    Public Sub UnhilitControls()

        Dim i As Short
        Dim sBtn As String

        If Not ucBtnSave.ButtonState Then ucBtnSave.ButtonUpPicture = frmDigiLab.imgBtn3300.Item((0)).Image
        If Not ucBtnPodcast.ButtonState Then ucBtnPodcast.ButtonUpPicture = frmDigiLab.imgBtn3300.Item((0)).Image
        ucBtnCollect.ButtonUpPicture = frmDigiLab.imgBtn3300.Item((0)).Image
        ucBtnCollectToUSB.ButtonUpPicture = frmDigiLab.imgBtn3300.Item((0)).Image
        ucBtnClose.ButtonUpPicture = frmDigiLab.imgBtn1250.Item((0)).Image
        ucBtnCancel.ButtonUpPicture = frmDigiLab.imgBtn1250.Item((0)).Image
        If imgClose.Enabled Then imgClose.Image = frmDigiLab.imgMBClose.Item((0)).Image
    End Sub

    ''' <summary>
    ''' Returns True when the USB mount folder is reachable as a UNC share at "\\" plus
    ''' MSU.IpAddress plus MSU.UsbMountFolder.
    ''' </summary>
    Private Function isUSBPresentInMsu() As Boolean
        Dim fso As New FileSystemObject

        ' Switched from IpAddress to assigned dynamicaly shared MSU drive letter
        If fso.FolderExists("\\" & MSU.IpAddress & MSU.UsbMountFolder) Then
            'we have USB storage
            isUSBPresentInMsu = True
        Else
            'there is no USB storage
            isUSBPresentInMsu = False
        End If
    End Function

    ''' <summary>
    ''' Without background collection, the title-bar close acts exactly like the Close button. With
    ''' it, the window is hidden, any attached copy is aborted and disposed, and CollectionFinished
    ''' is raised, with no ImJustAfake check.
    ''' </summary>
    Private Sub imgClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles imgClose.Click
        If Not m_bEnableBackgroundCollection Then
            ucBtnClose_Click(ucBtnClose, Nothing)
            Return
        End If

        Me.Hide()
        APPLOG.WriteLine("Collect window close  - Session: " & lSessionID)

        If Not m_fCopyBG Is Nothing Then
            m_fCopyBG.AbortSaving(True)
            m_fCopyBG.Dispose()
            m_fCopyBG = Nothing
        Else
            'do nothing
        End If

        RaiseEvent CollectionFinished()

    End Sub

    Private Sub imgClose_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgClose.MouseMove
        SetButtonHilit(imgClose)
    End Sub

    ''' <summary>
    ''' Image index 2 shows the pressed look, and index 0 comes back on release.
    ''' </summary>
    Private Sub imgClose_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgClose.MouseDown
        imgClose.Image = frmDigiLab.imgMBClose.Item((2)).Image
    End Sub

    Private Sub imgClose_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgClose.MouseUp
        imgClose.Image = frmDigiLab.imgMBClose.Item((0)).Image
    End Sub

    Private Sub lblCollect_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblCollect.MouseMove
        SetButtonHilit(lblCollect)
    End Sub

    Private Sub lblSave_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblSave.MouseMove
        SetButtonHilit(lblSave)
    End Sub

    ''' <summary>
    ''' Remembers where inside the title bar the left button went down.
    ''' </summary>
    Private Sub lblTitle_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
        If eventArgs.Button = Windows.Forms.MouseButtons.Left Then
            MOVE_OFFSET_X = eventArgs.X
            MOVE_OFFSET_Y = eventArgs.Y
        End If

    End Sub

    Private Sub lblTitle_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove
        SetButtonHilit(lblTitle)
        If eventArgs.Button = Windows.Forms.MouseButtons.Left Then
            'Move the Form while the mouse moves
            If Not Me.WindowState = FormWindowState.Normal Then Exit Sub

            ' The form moves by how far the cursor has drifted from the grab point. For example,
            ' grabbed at X=40 and now at X=55, Left grows by 15.
            Me.Location = New System.Drawing.Point(Me.Left + eventArgs.X - MOVE_OFFSET_X, Me.Top + eventArgs.Y - MOVE_OFFSET_Y)
        End If
    End Sub

    ''' <summary>
    ''' Stopped by its own tick once conversion ends, after the collect label has been changed once.
    ''' </summary>
    Private Sub timerBGConverterWatcher_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timerBGConverterWatcher.Tick
        If Not frmDigiLab.convertInProgress Then
            lblCollect.Text = TRANSLATION.text(10860) & ":"
            timerBGConverterWatcher.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The Cancel button itself is visible only when ImJustAfake is set, but a replayed command 3
    ''' also runs this handler.
    ''' </summary>
    Private Sub ucBtnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnCancel.Click
        ' order is important
        ' Flags for recover after MSU crash
        '=====================================
        m_lCollectFakeCommand = -1 'fake command is one time only
        If Not m_bImJustAFake Then
            'close form end exit, no action necessary
            RaiseEvent CancelPressed()
        Else
            ' ID 3 matches the Activated case that replays Cancel, so an owner can route it back
            ' through FakeCommand.
            RaiseEvent FakeButtonPressed(3)
        End If

    End Sub
    ''' <summary>
    ''' In normal use, hides the dialog, aborts any attached copy, brings the main window forward
    ''' and raises CollectionFinished. When ImJustAfake is set it only reports button 4.
    ''' </summary>
    Private Sub ucBtnClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnClose.Click

        ' Flags for recover after MSU crash
        '=====================================
        m_lCollectFakeCommand = -1 'fake command is one time only
        If Not m_bImJustAFake Then
            Me.Hide()
            APPLOG.WriteLine("Collect window Close - Session: " & lSessionID)
            If Not m_fCopyBG Is Nothing Then
                ' Unlike the title-bar close, the aborted copy form is not disposed here. Only the
                ' reference is dropped.
                m_fCopyBG.AbortSaving(True)

            End If
            Me.m_fCopyBG = Nothing

            frmDigiLab.BringToFront()

            RaiseEvent CollectionFinished()

        Else
            RaiseEvent FakeButtonPressed(4)
        End If

    End Sub

    Private Sub ucBtnClose_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnClose.MouseMove
        SetButtonHilit(ucBtnClose)
    End Sub

    Private Sub ucBtnCancel_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnCancel.MouseMove
        SetButtonHilit(ucBtnCancel)
    End Sub

    ''' <summary>
    ''' The two collect buttons differ only in the m_CollectToUsb value they set before calling the
    ''' shared CollectProc.
    ''' </summary>
    Private Sub ucBtnCollect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnCollect.Click
        m_CollectToUsb = False
        CollectProc()
    End Sub

    Private Sub ucBtnCollect_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnCollect.MouseMove
        SetButtonHilit(ucBtnCollect)
    End Sub

    Private Sub ucBtnCollectToUSB_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnCollectToUSB.Click
        m_CollectToUsb = True
        CollectProc()
    End Sub

    Private Sub ucBtnCollectToUSB_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnCollectToUSB.MouseMove
        SetButtonHilit(ucBtnCollectToUSB)
    End Sub

    '----------------------------
    Private Sub fRSSPodcastBG_ButtonPressed(ByRef iButtonID As Short) Handles fRSSPodcastBG.ButtonPressed
        fRSSPodcastBG.Close()
    End Sub


    ''' <summary>
    ''' Closes the upload dialog and, for a nonzero retval, shows a modal error. Codes -10 and -4 to
    ''' -1 have their own texts, and any other nonzero code uses the same text as -2.
    ''' </summary>
    Private Sub fRSSPodcastBG_PodcastFinished(ByRef retval As Integer) Handles fRSSPodcastBG.PodcastFinished
        Dim sMessage As String

        fRSSPodcastBG.Close()
        fMessage = New frmSimpleMessage


        ' A return value of 0 shows no message at all.
        If Not retval = 0 Then
            With fMessage
                .SetTitleCaption(TRANSLATION.text(10571))

                Select Case retval
                    Case -10 : sMessage = TRANSLATION.text(11234)
                    Case -4 : sMessage = TRANSLATION.text(11238)
                    Case -3 : sMessage = TRANSLATION.text(11237)
                    Case -2 : sMessage = TRANSLATION.text(11236)
                    Case -1 : sMessage = TRANSLATION.text(11235)
                    Case Else : sMessage = TRANSLATION.text(11236)
                End Select

                .SetMessage("_" & sMessage & "__", "")
                .StartPosition = FormStartPosition.CenterScreen
                .SetButtonCaption(TRANSLATION.text(10621), CStr(99), "99")
                .ShowDialog(Me)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the podcast settings dialog unless UI.bRSSMasterTrackWindowVisible reports one already
    ''' open. Its result comes back through fRSSMasterTrack_ButtonPressed.
    ''' </summary>
    Private Sub ucBtnPodcast_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnPodcast.Click
        If Not UI.bRSSMasterTrackWindowVisible Then
            fRSSMasterTrack = New frmRSSMasterTrack

            With fRSSMasterTrack
                .StartPosition = FormStartPosition.CenterScreen
                .ShowDialog(frmDigiLab)
            End With
        End If

    End Sub

    ''' <summary>
    ''' A user-chosen save (m_bSaveToTemp False) runs first, and MSU_Sync runs afterwards whether or
    ''' not it succeeded.
    ''' </summary>
    Private Sub ucBtnSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnSave.Click
        m_bSaveToTemp = False
        saveMasterTrack()
        frmDigiLab.MSU_Sync()
    End Sub

    Private Sub ucBtnSave_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnSave.MouseMove
        SetButtonHilit(ucBtnSave)
    End Sub

    Private Sub ucBtnPodcast_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnPodcast.MouseMove
        SetButtonHilit(ucBtnPodcast)
    End Sub

    Private Sub lnkBGFolder_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBGFolder.LinkClicked
        ' Asks the shell to open the folder path shown in the link.
        ShellExecute(Me.Handle.ToInt32, "open", lnkBGFolder.Text, Nothing, Nothing, SW_SHOWNORMAL)

    End Sub
    '--------------
    Private Sub fCopyBGErrorMessage_ButtonPressed(ByRef iButtonID As Short) Handles fCopyBGErrorMessage.ButtonPressed
        ' Clearing the field lets ShowBGCopyError open a new error window next time.
        fCopyBGErrorMessage.Close()
        fCopyBGErrorMessage.Dispose()
        fCopyBGErrorMessage = Nothing

    End Sub
End Class
