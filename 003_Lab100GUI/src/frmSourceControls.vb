' Drives a small tape-recorder panel for a session's program source: a file picker, rewind, stop,
' play and fast-forward images, a tape counter, ten bookmark labels and a clear-all label. The id
' property must be set first, because it binds the form to the session in UI.cSessions that Load
' and every transport handler read and write. The transport mouse handlers move between state
' codes 1 (rewind), 8 (play), 16 (fast forward) and 32 (stop) and start timerRecorder. Each timer
' tick steps m_lMasterRecTapeCount by 10, clamps it to 0..m_lMasterRecTapeCountMax and sends it to
' the DLL with smSetTapecount. Bookmark clicks stamp counts into clsBookmark objects held in m_cBM
' and report them with smSetBookmark, and bBookmarks holds the values that saveBookmarks writes to
' a .BKM file beside the media file.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports Pridelio.Shared.ExtensionMethods
Imports Compatibility = Microsoft.VisualBasic.Compatibility
Friend Class frmSourceControls
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the direction of timerRecorder ticks: True adds 10 to the counter on each tick and
    ''' False subtracts 10. Only the rewind MouseDown sets it to False. Play, fast forward, and a
    ''' rewind release that resumes play set it back to True.
    ''' </summary>
    Dim m_bInc As Boolean 'inc=add rec tapecount
    ''' <summary>
    ''' Holds clsBookmark objects keyed "0" to "9", rebuilt from scratch by GetBookmarkTapeCounts.
    ''' SetBMValue and the bookmark MouseUp look entries up by the label index converted to a
    ''' string.
    ''' </summary>
    Dim m_cBM As New Collection
    ''' <summary>
    ''' Records the control that SetButtonHilit highlighted last. It is compared by Name, so
    ''' repeated MouseMove events over the same control do no further work.
    ''' </summary>
    Dim m_cLastHilit As System.Windows.Forms.Control
    Dim m_lID As Integer
    Dim m_lErrCode As Integer
    ''' <summary>
    ''' Counter value in internal units. The display shows this value divided by 10 using integer
    ''' division, so 1234 is passed to GetTapeCount as 123.
    ''' </summary>
    Dim m_lMasterRecTapeCount As Integer
    ''' <summary>
    ''' Upper limit of the counter; fast forward and the timer tick clamp to it. It is set through
    ''' MasterRecTapeCountMax, or directly to 768 in Load when UI.lOperMode is 0.
    ''' </summary>
    Dim m_lMasterRecTapeCountMax As Integer
    ''' <summary>
    ''' State the buttons request: 1 rewind, 8 play, 16 fast forward, 32 stop. It decides whether
    ''' the timer speeds up and what a second press of the same winding button does.
    ''' </summary>
    Dim m_lMasterRecState As Integer
    ''' <summary>
    ''' State to return to when a held rewind or fast-forward button is released, or when the
    ''' counter reaches zero. A value of 8 resumes play; any other value leaves the recorder
    ''' stopped.
    ''' </summary>
    Dim m_lMasterRecContinueState As Integer
    Dim m_lRetVal As Integer
    Dim m_sMediaFileName As String
    Dim m_sMediaFileNameFull As String
    ''' <summary>
    ''' Session looked up by the id property. Load's ShowMasterRecState() and every transport
    ''' handler dereference it, so id has to be assigned before the form loads.
    ''' </summary>
    Dim m_mySession As clsSession

    'Class level constants. Arial 8 is 12 pixel wide versus 13 rest. One could calculate the
    'width of the bookmark box depending upon the words length but we use the hard coded size.
    Const BOOKMARK_CAP As Short = 31
    ''' <summary>
    ''' These values are stored in each bookmark label's Tag. SetButtonHilit and UnhilitControls
    ''' also compare the transport images' Tag against BOOKMARK_NOT_SET, treating 0 as "not
    ''' pressed".
    ''' </summary>
    Const BOOKMARK_NOT_SET As Short = 0
    Const BOOKMARK_SET As Short = 1
    ''' <summary>
    ''' Last argument of smSetBookmark: BOOKMARK_CLEAR is sent when a bookmark is cleared, and
    ''' BOOKMARK_CLEAR_NOT when one is stamped.
    ''' </summary>
    Const BOOKMARK_CLEAR_NOT As Short = 0
    Const BOOKMARK_CLEAR As Short = 1
    Const BOOKMARK_WIDTH As Short = 223
    ''' <summary>
    ''' Counter text shown at load, and after an offline reset to the start.
    ''' </summary>
    Const DEFAULT_COUNTER_TEXT As String = "00:00"

    Dim MOVE_OFFSET_X As Single
    Dim MOVE_OFFSET_Y As Single
    Const PIC_REW As Short = 0
    Const PIC_STOP As Short = 1
    Const PIC_PLAY As Short = 2
    Const PIC_FF As Short = 3
    ''' <summary>
    ''' Dialog position, supplied by the caller before Load. Load divides each value by 15, so a
    ''' value of 3000 places the form at 200.
    ''' </summary>
    Public lTop As Integer 'Top placement of dialog
    Public lLeft As Integer 'Left placement of dialog

    Private WithEvents fSave As frmSimpleMessage

    Public Event MenuHide()
    ''' <summary>
    ''' One saved bookmark. A value of 99999 marks an empty slot: saveBookmarks skips such slots in
    ''' its log, and the open-file code skips them when reading a .BKM file. The code here sets
    ''' SessionID only to 0.
    ''' </summary>
    Private Structure Bookmark_Record
        Dim FileName As String
        Dim SessionID As Integer
        Dim value As Integer
    End Structure

    Private WithEvents fFileSelection As frmFileSelection
    ''' <summary>
    ''' Load sizes this array to indices 0..10 and fills 0..9 with the 99999 sentinel. Indices match
    ''' the bookmark label numbers.
    ''' </summary>
    Dim bBookmarks() As Bookmark_Record

    ''' <summary>
    ''' Setting the maximum also refreshes txtFileLength, using the same divide-by-10 conversion as
    ''' the counter. A maximum of 7680 shows GetTapeCount(768) followed by one space.
    ''' </summary>
    Public Property MasterRecTapeCountMax() As Integer
        Get
            MasterRecTapeCountMax = m_lMasterRecTapeCountMax
        End Get
        Set(ByVal Value As Integer)
            m_lMasterRecTapeCountMax = Value

            txtFileLength.Text = VB.Trim(GetTapeCount(Value \ 10)) & VB.Space(1)
        End Set
    End Property

    ''' <summary>
    ''' Stores the session id that is passed to every sm* DLL call, and picks the matching
    ''' clsSession from UI.cSessions by its string key; id 3 looks up key "3".
    ''' </summary>
    Public WriteOnly Property id() As Integer
        Set(ByVal Value As Integer)

            m_lID = Value

            'mySession is the current session object
            m_mySession = UI.cSessions.Item(CStr(Value))
        End Set
    End Property

    Public WriteOnly Property EnableFileButton() As Boolean
        Set(ByVal bEnable As Boolean)
            If bEnable Then
                ucPicBtnOpenFile.Enabled = True
            Else
                'turn off open file button
                ucPicBtnOpenFile.Enabled = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' Fills the captions from TRANSLATION by numeric text id. lblBookmarks(10) exists only after
    ''' Load has created labels 1 to 10, and Load calls this method as one of its last steps.
    ''' </summary>
    Public Sub SetCaptions()
        ucPicBtnOpenFile.Caption = TRANSLATION.text(10624, "")
        ucPicBtnOK.Caption = TRANSLATION.text(10542, "")
        ucPicBtnSave.Caption = TRANSLATION.text(11161, "")

        lblTitle.Text = UI.ActiveSession.ProgSourceAliasName
        lblBookmarks(10).Text = TRANSLATION.text(10525, "")
        ToolTip1.SetToolTip(lblBookmarks(10), TRANSLATION.text(10529, ""))
        lblFileLength.Text = TRANSLATION.text(10728, "")
    End Sub

    ''' <summary>
    ''' A new state of 0 forces the status image and both state fields to stop (32). Any other value
    ''' is ignored.
    ''' </summary>
    Public Sub RecorderEventHandler(ByRef lNewState As Integer)
        If lNewState = 0 Then
            ShowMasterRecState(32)
            m_lMasterRecContinueState = 32
            m_lMasterRecState = 32
        End If
    End Sub

    ''' <summary>
    ''' Records a tape count for bookmark lBMNr in three places: the clsBookmark in m_cBM, the
    ''' bBookmarks entry that saveBookmarks writes, and the label's tooltip and orange "set"
    ''' colours. A number that is not a key in m_cBM, meaning anything outside 0 to 9, is ignored.
    ''' </summary>
    Public Sub SetBMValue(lBMNr As Integer, lBMValue As Integer)
        'Sets BM's tapecount value
        Dim oBM As clsBookmark

        If KeyExistsInCollection(CStr(lBMNr), m_cBM, m_lErrCode) Then

            oBM = m_cBM.Item(CStr(lBMNr))

            oBM.SetTapeCount(lBMValue)

            'OK, here I also store the value data (path and session id)
            bBookmarks(lBMNr).FileName = m_sMediaFileNameFull
            ' FileName receives the currently open full path; saveBookmarks uses only the value
            ' field.
            bBookmarks(lBMNr).SessionID = 0
            bBookmarks(lBMNr).value = lBMValue

            With lblBookmarks.Item(CShort(lBMNr))
                ToolTip1.SetToolTip(lblBookmarks.Item(CShort(lBMNr)), oBM.TapeCount)
                .Tag = BOOKMARK_SET
                .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(212, 144, 20))
                .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))
            End With

            ' Re-evaluates the clear-all label now that this bookmark is tagged as set.
            UpdateClearButton()
        End If
        oBM = Nothing

    End Sub

    ''' <summary>
    ''' Changes only the display and the field; nothing is sent to the DLL. The display shows the
    ''' value divided by 10.
    ''' </summary>
    Public Sub SetCounterValue(lNewValue As Integer)
        lblCounter.Text = VB.Trim(GetTapeCount(lNewValue \ 10))
        m_lMasterRecTapeCount = lNewValue
    End Sub

    ''' <summary>
    ''' Only logs the chosen name. ucPicBtnOpenFile_Click reads the result from the active session's
    ''' ProgSourceFileName after the dialog closes.
    ''' </summary>
    Private Sub fFileSelection_FileSelected(ByRef sFileName As String) Handles fFileSelection.FileSelected
        APPLOG.WriteLine("File selected: " & sFileName)
    End Sub

    ''' <summary>
    ''' Starts the file choice as soon as the selection dialog reports that it has loaded.
    ''' </summary>
    Private Sub fFileSelection_WindowLoaded() Handles fFileSelection.WindowLoaded
        fFileSelection.SelectFile()
    End Sub


    ''' <summary>
    ''' Builds the whole layout in code: fixed pixel positions, colours and the bookmark label
    ''' array. It then asks the DLL for bookmarks, enables the controls only when a file name is
    ''' shown, and refreshes the captions and the recorder status image.
    ''' </summary>
    Private Sub frmSourceControls_Load(eventSender As System.Object, eventArgs As System.EventArgs) Handles MyBase.Load
        Dim bBMEnabled As Boolean

        ' SetButtonProperties sizes the open-file button and, as the note below says, resets
        ' Enabled, so the session-state check has to come after it.
        SetButtonProperties(ucPicBtnOpenFile, 3300)

        With ucPicBtnOpenFile
            .Left = 7

            'set the enable property a second time because setbuttonproperties resets it
            If UI.ActiveSession.SessionState = 1 Then .Enabled = False
        End With

        BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))

        Width = 233
        ' For example, an lTop of 2400 gives a Top of 160.
        Top = lTop \ 15
        Left = lLeft \ 15

        With lblTitle
            .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))
            .Width = Width
            .Left = 0
        End With

        'OK, dont store name here, look at textboxes!!! This text holds: TextName.Text & hsp & MediaFileName
        m_sMediaFileName = UI.ActiveSession.ProgSourceFileName
        m_sMediaFileNameFull = UI.ActiveSession.ProgSourceFileName

        With txtFile
            .AutoSize = False 'False = size can be changed by program

            .Top = lblTitle.Top + lblTitle.Height + 7
            .Left = 5
            .Height = 17
            .Width = ucPicBtnOpenFile.Width
            ' Shows two leading spaces followed by the part of the path that ParseFileName returns
            ' for the "\" separator. The full path stays in m_sMediaFileNameFull.
            .Text = VB.Space(2) & ParseFileName(m_sMediaFileName, "\")
            .TextAlign = System.Windows.Forms.HorizontalAlignment.Left 'Return text MUST be left justified
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
            .Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size, System.Drawing.FontStyle.Bold)
        End With

        With lblFileLength
            .Left = 7
            .Top = txtFile.Top + txtFile.Height + 7
            .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
            .AutoSize = True
            .Font = txtFile.Font
        End With

        With txtFileLength
            .Top = txtFile.Top + txtFile.Height + 5
            ' Right-aligns the length box under txtFile for now. Later in Load it is moved to line
            ' up with lblCounterBg, once that background has been sized.
            .Left = txtFile.Left + txtFile.Width - .Width
            .Height = txtFile.Height
            .Text = Nothing 'vbNullString-> runtime error
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))

            .Font = txtFile.Font
            .TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        End With

        With ucPicBtnOpenFile
            ' Places the open-file button below the length row; the transport images are
            ' positioned from its Top.
            .Top = txtFileLength.Top + txtFileLength.Height + 7
        End With

        With imgRecRew
            .Left = ucPicBtnOpenFile.Left
            ' Rewind, stop, play and fast-forward images sit side by side, each one's Left being
            ' the previous image's Left plus its Width.
            .Top = ucPicBtnOpenFile.Top + ucPicBtnOpenFile.Height + 14
            .Tag = PIC_REW
            .Cursor = System.Windows.Forms.Cursors.Hand
            .Image = imgRew.Item(PIC_REW).Image
            .BackColor = System.Drawing.Color.Transparent
        End With

        With imgRecStop
            .Left = imgRecRew.Left + imgRecRew.Width
            .Top = imgRecRew.Top
            .Tag = PIC_REW
            .Cursor = System.Windows.Forms.Cursors.Hand
            .Image = imgStop.Item(PIC_REW).Image
            .BackColor = System.Drawing.Color.Transparent
        End With

        With imgRecPlay
            .Left = imgRecStop.Left + imgRecStop.Width
            .Top = imgRecRew.Top
            .Tag = PIC_REW
            .Cursor = System.Windows.Forms.Cursors.Hand
            .Image = imgPlay.Item(PIC_REW).Image
            .BackColor = System.Drawing.Color.Transparent
        End With

        With imgRecFF
            .Left = imgRecPlay.Left + imgRecPlay.Width
            .Top = imgRecRew.Top
            .Tag = PIC_REW
            .Cursor = System.Windows.Forms.Cursors.Hand
            .Image = imgFF.Item(PIC_REW).Image
            .BackColor = System.Drawing.Color.Transparent
        End With

        With lblCounterBg
            .Left = imgRecFF.Left + imgRecFF.Width + 7
            .Top = imgRecFF.Top
            .Height = imgRecFF.Height - 2
            ' Stretches the counter background from just right of the fast-forward image to the
            ' right edge of the open-file button.
            .Width = ucPicBtnOpenFile.Left + ucPicBtnOpenFile.Width - .Left
            .Text = Nothing
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
            .BackColor = System.Drawing.Color.Transparent
        End With

        With imgRecStatus
            ' Fixed pixel positions place the status image and the counter text over lblCounterBg,
            ' and BringToFront keeps them above it.
            .Top = 106
            .Left = 136
            .BackColor = System.Drawing.Color.Transparent
            .BringToFront()
        End With

        With lblCounter
            .Left = 167
            .Top = lblCounterBg.Top
            .Height = lblCounterBg.Height
            .Width = 51
            .Text = DEFAULT_COUNTER_TEXT
            .BackColor = System.Drawing.Color.Transparent
            .BringToFront()
        End With

        'Format text boxes having an item field to right adjust their contents
        txtFileLength.Width = lblCounterBg.Width
        txtFileLength.Left = lblCounterBg.Left
        lblFileLength.Width = txtFileLength.Left - txtFile.Left

        With picBookmarks
            .Top = 129
            .Left = 7
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
            .Width = ucPicBtnOpenFile.Width
        End With

        ' Label 0 exists at design time, and its width of 15 sets the spacing for every numbered
        ' label.
        lblBookmarks(0).Width = 15

        With lblBookmarks(0)
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(46, 51, 56))
            .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
            .Cursor = System.Windows.Forms.Cursors.Hand
        End With

        Dim i As Short
        ' Creates labels 1 to 10 at run time inside picBookmarks. Each step is label 0's width
        ' plus 2.0667, and because Left is an integer each step lands 17 pixels further on: label
        ' 1 at 0, label 2 at 17, up to label 9 at 136. Label 0 then moves to 153 and label 10 to
        ' 170, so the bar reads 1 to 9, then 0, then the clear-all label.
        For i = 1 To 10
            ' Loads control and makes an array and control visible
            lblBookmarks.Load(i)

            With lblBookmarks.Item(i)
                .Parent = picBookmarks
                .Top = lblBookmarks.Item(0).Top
                If i = 1 Then
                    .Left = 0
                ElseIf i = 9 Then
                    .Left = lblBookmarks.Item(i - 1).Left + lblBookmarks.Item(0).Width + 2.066666666666667
                    lblBookmarks.Item(0).Left = lblBookmarks.Item(9).Left + lblBookmarks.Item(0).Width + 2.066666666666667
                ElseIf i = 10 Then
                    lblBookmarks.Item(i).Left = lblBookmarks(0).Left + lblBookmarks(0).Width + 2.066666666666667
                Else
                    .Left = lblBookmarks.Item(i - 1).Left + lblBookmarks.Item(0).Width + 2.066666666666667
                End If
                ' Label 10's number is later replaced by its translated caption in SetCaptions.
                .Text = i
                .Visible = True
                .BringToFront()
            End With
        Next i

        With lblBookmarks(10)
            ' Label 10 is three slots wide (45 pixels) to hold the clear-all text.
            .Width = lblBookmarks(0).Width * 3
            UpdateClearButton()
        End With

        ' Asks the DLL for bookmarks 0 to 9 and resets every label to the unset look; this happens
        ' before bBookmarks is allocated.
        GetBookmarkTapeCounts(True)

        ' ReDim gives indices 0 to 10. Only 0 to 9 are filled, matching the ten numbered labels.
        ReDim bBookmarks(10)
        For i = 0 To 9
            bBookmarks(i).FileName = ""
            bBookmarks(i).SessionID = 0
            bBookmarks(i).value = 99999
        Next i

        SetButtonProperties(ucPicBtnOK, 1500)
        With ucPicBtnOK
            .Left = ucPicBtnOpenFile.Left + ucPicBtnOpenFile.Width - .Width
            .Top = picBookmarks.Top + picBookmarks.Height + 7
        End With
        Height = 188


        SetButtonProperties(ucPicBtnSave, 1500)
        With ucPicBtnSave
            .Left = ucPicBtnOpenFile.Left
            .Top = ucPicBtnOK.Top
        End With

        ' The transport and bookmark controls are usable only when a file name is displayed. With
        ' no file, they show their disabled pictures.
        If VB.Trim(txtFile.Text) = vbNullString Then
            bBMEnabled = False
        Else
            bBMEnabled = True
        End If

        EnableControls(bBMEnabled)
        UI.bSourceControlsWindowVisible = True
        SetCaptions()

        'Update session command from Rec tapecounter
        ShowMasterRecState()
        ' Applies the set and unset colours now that the tags and the clear-all state are final.
        UnHilitBookMarks()

        ' With UI.lOperMode 0 a fixed maximum of 768 is used. It is assigned to the field
        ' directly, so txtFileLength is not refreshed.
        If UI.lOperMode = 0 Then m_lMasterRecTapeCountMax = 768

        'Sets initial tick frequency
        timerRecorder.Interval = 100
        ucPicBtnOK.Focus()
    End Sub

    ''' <summary>
    ''' Empties m_cBM and refills keys "0" to "9" with new clsBookmark objects, resetting each label
    ''' to the unset colours and Tag. When bAskTapeCounts is True it also calls smGetBookmark for
    ''' each bookmark, shows the DLL error window on a non-zero return, and carries on with the next
    ''' bookmark.
    ''' </summary>
    Private Sub GetBookmarkTapeCounts(ByRef bAskTapeCounts As Boolean)
        'Asks tapecounts from DLL, if they are not set in class level collection

        Dim oBM As clsBookmark
        Dim X As Short

        UI.ClearCollection(m_cBM)

        For X = 0 To 9
            With lblBookmarks(X)
                .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(46, 51, 56))
                .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
                .Tag = BOOKMARK_NOT_SET
            End With

            'OK. here we ask tapecounts for the bookmarks. Store the value to class level bookmark collection,
            ' dont ask anymore to optimize
            oBM = New clsBookmark

            If bAskTapeCounts Then
                m_lRetVal = smGetBookmark(1, m_lID, X)
                If m_lRetVal Then
                    My.Forms.frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smGetBookmark(" & 1 & "," & m_lID & "," & X & ")" & ERR_CANNOT_CONTINUE, False, "")
                End If
            Else
            End If
            ' The key is the label index as a string, which is the form used by every lookup.
            m_cBM.Add(oBM, CStr(X), Nothing, Nothing)

            ' The tooltip shows whatever TapeCount the new object carries.
            ToolTip1.SetToolTip(lblBookmarks(X), oBM.TapeCount)
        Next
        oBM = Nothing
    End Sub

    ''' <summary>
    ''' Passes lblTitle, which has no highlight case, so the net effect is to clear every highlight
    ''' and record the title as the last highlighted control.
    ''' </summary>
    Private Sub frmSourceControls_MouseMove(eventSender As System.Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        Dim X As Single = eventArgs.X
        Dim y As Single = eventArgs.Y
        'Ok, Event when user moves the mouse over the form
        SetButtonHilit(lblTitle)

    End Sub

    ''' <summary>
    ''' Releases the picture buttons' images and clears the visibility flag that Load set. Cancel is
    ''' written back unchanged, so this handler never cancels the close.
    ''' </summary>
    Private Sub frmSourceControls_FormClosing(eventSender As System.Object, eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        'Free images from memory!
        ucPicBtnOK.FreeMemory()
        ucPicBtnOpenFile.FreeMemory()
        ucPicBtnSave.FreeMemory()

        UI.bSourceControlsWindowVisible = False

        eventArgs.Cancel = Cancel
    End Sub


    ''' <summary>
    ''' A value of 0, the default, makes the image follow the session's stored MasterRecState; any
    ''' other value is shown directly. Codes 16, 8 and 1 pick imgRS 3, 2 and 0, while 32 and any
    ''' unknown code pick imgRS 1. The image box is resized to the chosen picture.
    ''' </summary>
    Public Sub ShowMasterRecState(Optional ByRef lShowState As Integer = 0)
        Dim lState As Integer

        If lShowState = 0 Then
            lState = m_mySession.MasterRecState
        Else
            lState = lShowState
        End If

        Select Case lState
            Case 16
                imgRecStatus.Image = imgRS.Item(3).Image
                imgRecStatus.Size = imgRS.Item(3).Image.Size
            Case 8
                imgRecStatus.Image = imgRS.Item(2).Image
                imgRecStatus.Size = imgRS.Item(2).Image.Size
            Case 1
                imgRecStatus.Image = imgRS.Item(0).Image
                imgRecStatus.Size = imgRS.Item(0).Image.Size
            Case 32
                imgRecStatus.Image = imgRS.Item(1).Image
                imgRecStatus.Size = imgRS.Item(1).Image.Size
            Case Else
                imgRecStatus.Image = imgRS.Item(1).Image
                imgRecStatus.Size = imgRS.Item(1).Image.Size
        End Select
    End Sub

    ''' <summary>
    ''' Button 0 of the save prompt writes the bookmarks. Any button closes the prompt, which lets
    ''' ShowDialog in ucPicBtnSave_Click return.
    ''' </summary>
    Private Sub fSave_ButtonPressed(ByRef iButtonID As Short) Handles fSave.ButtonPressed
        If iButtonID = 0 Then ' save
            saveBookmarks()
        End If
        fSave.Close()
    End Sub

    ''' <summary>
    ''' A first press starts fast forward in state 16 with 100 ms ticks. A press while already in
    ''' state 16 jumps to the maximum and stops. A press during play records 8 as the state to
    ''' resume on release.
    ''' </summary>
    Private Sub imgRecFF_MouseDown(eventSender As System.Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgRecFF.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim X As Single = eventArgs.X
        Dim y As Single = eventArgs.Y

        m_bInc = True

        ' The session is set to stop first; the release handler sets it back to play when play is
        ' to resume.
        m_mySession.MasterRecState = 32

        imgRecFF.Image = imgFF(PIC_FF - 1).Image

        'Sets initial tick frequency
        timerRecorder.Interval = 100

        Select Case m_lMasterRecState
            Case 16
                ShowMasterRecState(32)
                timerRecorder.Enabled = False

                ' Offline, the jump to the end is done on the local counter and display. Online,
                ' the maximum is sent with smSetTapecount, and a non-zero return opens the error
                ' window.
                If UI.lOperMode = 0 Then
                    m_lMasterRecTapeCount = m_lMasterRecTapeCountMax
                    lblCounter.Text = VB.Trim(GetTapeCount(m_lMasterRecTapeCount \ 10))
                Else
                    m_lRetVal = smSetTapecount(m_lID, m_lMasterRecTapeCountMax)
                    If m_lRetVal Then
                        My.Forms.frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetTapecount(" & m_lID & "," & m_lMasterRecTapeCountMax & ")" & ERR_CANNOT_CONTINUE, False, "")
                    End If
                    m_mySession.MasterRecState = 32
                End If
                m_lMasterRecState = 32
                m_lMasterRecContinueState = 32
            Case 8
                timerRecorder.Enabled = True
                ShowMasterRecState(16)
                m_lMasterRecState = 16
                m_lMasterRecContinueState = 8
            Case Else
                timerRecorder.Enabled = True
                ShowMasterRecState(16)
                m_lMasterRecState = 16
                m_lMasterRecContinueState = 32
        End Select
    End Sub

    Private Sub imgRecFF_MouseMove(eventSender As System.Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgRecFF.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim X As Single = eventArgs.X
        Dim y As Single = eventArgs.Y
        SetButtonHilit(imgRecFF)
    End Sub

    ''' <summary>
    ''' Releasing fast forward resumes play only when it was pressed during play. Offline, play runs
    ''' the timer at 1000 ms, so the counter rises by 10 each second and the display by 1. Online,
    ''' the timer is stopped and the DLL receives the current count.
    ''' </summary>
    Private Sub imgRecFF_MouseUp(eventSender As System.Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgRecFF.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim X As Single = eventArgs.X
        Dim y As Single = eventArgs.Y

        ' Restores picture 0 after the pressed picture shown on MouseDown.
        imgRecFF.Image = imgFF(PIC_REW).Image

        If m_lMasterRecContinueState = 8 Then

            If UI.lOperMode = 0 Then
                timerRecorder.Interval = 1000
                timerRecorder.Enabled = True
            Else
                timerRecorder.Interval = 100
                timerRecorder.Enabled = False
            End If

            m_lMasterRecState = 8
            If Not UI.lOperMode = 0 Then
                m_lRetVal = smSetTapecount(m_lID, m_lMasterRecTapeCount)
                If m_lRetVal Then
                    My.Forms.frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetTapecount(" & m_lID & "," & m_lMasterRecTapeCount & ")" & ERR_CANNOT_CONTINUE, False, "")
                End If
            End If
            m_mySession.MasterRecState = 8
        End If
    End Sub

    ''' <summary>
    ''' Starts play. Offline, the timer ticks once a second and adds 10 each time. Online, the timer
    ''' is switched off and only the session state is set to 8.
    ''' </summary>
    Private Sub imgRecPlay_MouseDown(eventSender As System.Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgRecPlay.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim X As Single = eventArgs.X
        Dim y As Single = eventArgs.Y

        m_bInc = True
        If UI.lOperMode = 0 Then
            timerRecorder.Interval = 1000
            timerRecorder.Enabled = True
        Else
            timerRecorder.Interval = 100
            timerRecorder.Enabled = False
        End If
        ' Shows the pressed play picture until MouseUp restores picture 0.
        imgRecPlay.Image = imgPlay.Item(PIC_PLAY).Image

        'Update session command from Rec tapecounter
        m_mySession.MasterRecState = 8
        m_lMasterRecState = 8
    End Sub

    Private Sub imgRecPlay_MouseMove(eventSender As System.Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgRecPlay.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim X As Single = eventArgs.X
        Dim y As Single = eventArgs.Y
        SetButtonHilit(imgRecPlay)
    End Sub

    Private Sub imgRecPlay_MouseUp(eventSender As System.Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgRecPlay.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim X As Single = eventArgs.X
        Dim y As Single = eventArgs.Y
        imgRecPlay.Image = imgPlay.Item(PIC_REW).Image
    End Sub

    ''' <summary>
    ''' Mirrors fast forward. A first press rewinds in state 1, with the counter falling by 10 on
    ''' each tick. A press while already rewinding resets the counter to 0 and stops. A press during
    ''' play records 8, so the release resumes play.
    ''' </summary>
    Private Sub imgRecRew_MouseDown(eventSender As System.Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgRecRew.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim X As Single = eventArgs.X
        Dim y As Single = eventArgs.Y

        ' Counts down; the timer tick clamps the counter at 0.
        m_bInc = False

        'Update session command from Rec tapecounter
        m_mySession.MasterRecState = 32
        imgRecRew.Image = imgRew.Item(2).Image

        'Set initial tick frequency
        timerRecorder.Interval = 100

        Select Case m_lMasterRecState
            Case 1
                ShowMasterRecState(32)
                timerRecorder.Enabled = False

                ' The counter is reset in both modes. Offline, the display returns to the default
                ' text directly; online, the 0 is sent to the DLL.
                m_lMasterRecTapeCount = 0
                If UI.lOperMode = 0 Then
                    lblCounter.Text = DEFAULT_COUNTER_TEXT
                Else
                    m_lRetVal = smSetTapecount(m_lID, m_lMasterRecTapeCount)
                    If m_lRetVal Then
                        My.Forms.frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetTapecount(" & m_lID & "," & m_lMasterRecTapeCount & ")" & ERR_CANNOT_CONTINUE, False, "")
                    End If
                    'No DLL-call it will be set when session reads out the
                    'new value immediately.
                    m_mySession.MasterRecState = 32
                End If

                m_lMasterRecState = 32
                m_lMasterRecContinueState = 32

            Case 8
                timerRecorder.Enabled = True
                ShowMasterRecState(1)
                m_lMasterRecState = 1
                m_lMasterRecContinueState = 8
            Case Else
                timerRecorder.Enabled = True
                ShowMasterRecState(1)
                m_lMasterRecState = 1
                m_lMasterRecContinueState = 32
        End Select
    End Sub

    Private Sub imgRecRew_MouseMove(eventSender As System.Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgRecRew.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim X As Single = eventArgs.X
        Dim y As Single = eventArgs.Y
        SetButtonHilit(imgRecRew)
    End Sub

    ''' <summary>
    ''' Releasing rewind resumes play only if rewind started during play. The direction is switched
    ''' back to counting up before the play timing restarts.
    ''' </summary>
    Private Sub imgRecRew_MouseUp(eventSender As System.Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgRecRew.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim X As Single = eventArgs.X
        Dim y As Single = eventArgs.Y

        imgRecRew.Image = imgRew.Item(0).Image

        If m_lMasterRecContinueState = 8 Then
            m_bInc = True

            If UI.lOperMode = 0 Then
                timerRecorder.Interval = 1000
                timerRecorder.Enabled = True
            Else
                timerRecorder.Interval = 100
                timerRecorder.Enabled = False
            End If
            m_lMasterRecState = 8

            'Update session command from Rec tapecounter
            If Not UI.lOperMode = 0 Then
                m_lRetVal = smSetTapecount(m_lID, m_lMasterRecTapeCount)
                If m_lRetVal Then
                    My.Forms.frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetTapecount(" & m_lID & "," & m_lMasterRecTapeCount & ")" & ERR_CANNOT_CONTINUE, False, "")
                End If
            End If

            'No DLL-call it will be set when session reads out the
            'new value immediately.
            m_mySession.MasterRecState = 8
        End If

    End Sub

    ''' <summary>
    ''' Stops the timer and enters state 32. UpdateStopButton(2) shows the pressed picture and sets
    ''' Tag 2, so hover code that checks for Tag 0 leaves the stop image alone until MouseUp resets
    ''' it.
    ''' </summary>
    Private Sub imgRecStop_MouseDown(eventSender As System.Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgRecStop.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim X As Single = eventArgs.X
        Dim y As Single = eventArgs.Y

        timerRecorder.Enabled = False
        m_lMasterRecState = 32
        UpdateStopButton(2)

        'No DLL-call it will be set when session reads out the
        'new value immediately.
        m_mySession.MasterRecState = 32

    End Sub

    Private Sub imgRecStop_MouseMove(eventSender As System.Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgRecStop.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim X As Single = eventArgs.X
        Dim y As Single = eventArgs.Y
        SetButtonHilit(imgRecStop)
    End Sub

    Private Sub imgRecStop_MouseUp(eventSender As System.Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgRecStop.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim X As Single = eventArgs.X
        Dim y As Single = eventArgs.Y
        UpdateStopButton(0)
    End Sub

    ''' <summary>
    ''' Uses lState both as the index into imgStop and as the Tag, so 0 means normal and 2 means
    ''' pressed.
    ''' </summary>
    Private Sub UpdateStopButton(ByRef lState As Integer)
        With imgRecStop
            .Image = imgStop.Item(lState).Image
            .Tag = lState
        End With
    End Sub

    ''' <summary>
    ''' Gives immediate press feedback. On the clear-all label only the colours change. On a
    ''' numbered label, an unset bookmark is tagged as set and turned orange here, before MouseUp
    ''' decides whether it is being set or cleared.
    ''' </summary>
    Private Sub lblBookmarks_MouseDown(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblBookmarks.MouseDown
        Dim Index As Short = lblBookmarks.GetIndex(eventSender)
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X
        Dim y As Single = eventArgs.Y

        With lblBookmarks.Item(Index)
            If Index = 10 Then
                If Val(.Tag) = BOOKMARK_SET Then
                    .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(46, 51, 56))
                    .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
                Else
                    .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
                    .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))
                End If

            Else
                If Val(.Tag) = BOOKMARK_SET Then
                    .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
                Else
                    .Tag = BOOKMARK_SET
                    .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(212, 144, 20))
                    .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Resets all labels, then colours the one under the pointer. A set bookmark turns pink; an
    ''' unset bookmark, or an unarmed clear-all label, turns a lighter grey. An armed clear-all
    ''' label keeps its look.
    ''' </summary>
    Private Sub lblBookmarks_MouseMove(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblBookmarks.MouseMove
        Dim Index As Short = lblBookmarks.GetIndex(eventSender)
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X
        Dim y As Single = eventArgs.Y
        UnHilitBookMarks()

        With lblBookmarks.Item(Index)
            If Val(.Tag) = BOOKMARK_SET Then
                If Not Index = 10 Then
                    .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 160, 160))
                    .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))
                End If
            Else
                .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(83, 85, 88))
                .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
            End If
        End With

    End Sub

    ''' <summary>
    ''' Label 10 toggles whether clear-all is armed. A numbered label clears its bookmark when
    ''' clear-all is armed and otherwise stamps it with the current counter. Either way the DLL
    ''' receives smSetBookmark, and the tooltip and clear-all state are refreshed.
    ''' </summary>
    Private Sub lblBookmarks_MouseUp(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblBookmarks.MouseUp
        Dim Index As Short = lblBookmarks.GetIndex(eventSender)
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X
        Dim y As Single = eventArgs.Y
        Dim oBM As clsBookmark

        oBM = New clsBookmark

        With lblBookmarks.Item(Index)
            If Index = 10 Then
                'Ok, this must be the clear all button
                If Val(.Tag) = BOOKMARK_SET Then
                    .Tag = BOOKMARK_NOT_SET
                    .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(46, 51, 56))
                    .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
                Else
                    .Tag = BOOKMARK_SET
                    .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
                    .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))
                End If
            Else
                'Ok, set a bookmark, that is flag and tapecount

                oBM = m_cBM.Item(CStr(Index))

                ' Arming clear-all affects only the next bookmark clicked: that bookmark is
                ' cleared and the armed flag is dropped. Clearing several bookmarks therefore
                ' needs the clear-all label pressed again before each one.
                If Val(lblBookmarks.Item(10).Tag) = BOOKMARK_SET Then
                    'Ok, the clear all button is pressed, just clear the bookmark
                    .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(46, 51, 56))
                    .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
                    .Tag = BOOKMARK_NOT_SET
                    lblBookmarks.Item(10).Tag = BOOKMARK_NOT_SET
                    ' The object's count becomes 0 while bBookmarks receives the 99999 sentinel,
                    ' so a later save writes this slot as empty.
                    oBM.SetTapeCount(BOOKMARK_NOT_SET)
                    bBookmarks(Index).FileName = m_sMediaFileNameFull
                    bBookmarks(Index).SessionID = 0
                    bBookmarks(Index).value = 99999


                    m_lRetVal = smSetBookmark(1, m_lID, Index, BOOKMARK_CLEAR)
                    If m_lRetVal Then
                        My.Forms.frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetBookmark(" & 1 & "," & m_lID & "," & Index & "," & BOOKMARK_CLEAR & ")" & ERR_CANNOT_CONTINUE, False, "")
                    End If
                Else
                    ' make bookmark
                    If oBM.IsSet Then
                        ' If the bookmark already holds a value, the timer stops and the recorder
                        ' switches to play (8) before the new count is stored.
                        timerRecorder.Enabled = False
                        ShowMasterRecState(8)
                        m_lMasterRecContinueState = 8
                        m_lMasterRecState = 8

                    End If

                    ' The bookmark takes the current counter. bBookmarks is not changed here;
                    ' SetBMValue is what puts a value where saveBookmarks reads it.
                    oBM.SetTapeCount(m_lMasterRecTapeCount)

                    .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))

                    m_lRetVal = smSetBookmark(1, m_lID, Index, BOOKMARK_CLEAR_NOT)
                    If m_lRetVal Then
                        My.Forms.frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetBookmark(" & 1 & "," & m_lID & "," & Index & "," & BOOKMARK_CLEAR_NOT & ")" & ERR_CANNOT_CONTINUE, False, "")
                    End If
                End If
                ToolTip1.SetToolTip(lblBookmarks.Item(Index), oBM.TapeCount)

                UpdateClearButton()
            End If
        End With
        oBM = Nothing
    End Sub

    ''' <summary>
    ''' Repaints bookmarks 0 to 9 from their Tag, orange when set and dark when not. The clear-all
    ''' label is repainted only while enabled, light when armed and dark otherwise, so a disabled
    ''' clear-all label keeps the grey text from UpdateClearButton.
    ''' </summary>
    Private Sub UnHilitBookMarks()
        Dim i As Short

        For i = 0 To 9
            With lblBookmarks.Item(i)
                If Val(lblBookmarks.Item(i).Tag) = BOOKMARK_SET Then
                    .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(212, 144, 20))
                    .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))
                Else
                    .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(46, 51, 56))
                    .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
                End If
            End With
        Next i

        With lblBookmarks.Item(10)
            If .Enabled Then
                If Val(lblBookmarks.Item(10).Tag) = BOOKMARK_SET Then
                    .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
                    .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))
                Else
                    lblBookmarks.Item(10).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(46, 51, 56))
                    lblBookmarks.Item(10).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Enables the clear-all label when any of bookmarks 0 to 9 is tagged as set, and otherwise
    ''' disables it with grey text. In both cases its background returns to the dark unarmed colour,
    ''' but its Tag is left unchanged.
    ''' </summary>
    Private Sub UpdateClearButton()
        Dim X As Short
        Dim bOneBMisON As Boolean

        ' Check if any bookmark is set
        For X = 0 To 9
            If Val(lblBookmarks(X).Tag) = BOOKMARK_SET Then
                bOneBMisON = True
                Exit For
            End If
        Next

        ' If one bookmark is set then show 'cancel all' bookmarks button
        If bOneBMisON Then
            lblBookmarks(10).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(46, 51, 56))
            lblBookmarks(10).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
            lblBookmarks(10).Enabled = True
        Else
            ' If no bookmarks are set then make sure cancel button is turned off
            lblBookmarks(10).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(46, 51, 56))
            lblBookmarks(10).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
            lblBookmarks(10).Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Moving the pointer over the gaps in the bar removes any hover colour left on a label.
    ''' </summary>
    Private Sub picBookmarks_MouseMove(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles picBookmarks.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X
        Dim y As Single = eventArgs.Y
        'Ok, the user moves the mouse over the bookmark bar

        UnHilitBookMarks()

    End Sub

    ''' <summary>
    ''' Fires once: the tick disables its own timer, then, only while the form is visible, logs the
    ''' call and asks the DLL for the session tape count.
    ''' </summary>
    Private Sub timerCounter_Tick(eventSender As System.Object, eventArgs As System.EventArgs) Handles timerCounter.Tick
        timerCounter.Enabled = False
        If Not Visible Then Exit Sub
        APPLOG.WriteLine("-> smGetSessionTapeCount(" & m_lID.ToString & ")")
        m_lRetVal = smGetSessionTapeCount(m_lID)
    End Sub

    'timerRecorder.Interval will change depending on speed of fast-forward
    Private Sub timerRecorder_Tick(eventSender As System.Object, eventArgs As System.EventArgs) Handles timerRecorder.Tick
        'Update mini recorder tapecounter with speed

        'Variable m_lMasterRecState hold information how recorder should act
        'Variable m_lMasterRecContinueState hold actual state information
        'Needed as recorder is stopped, started and so on.

        'Handle timer interval
        If m_lMasterRecState = 16 And (m_lMasterRecTapeCountMax - m_lMasterRecTapeCount) > 300 And timerRecorder.Interval > 1 Then
            'Speed it up, decrease interval but only if fast forward and tapecount is not near end
            If Not timerRecorder.Interval - 1 <= 0 Then timerRecorder.Interval = timerRecorder.Interval - 1
        End If

        ' Like the fast-forward rule before it, this lowers the interval by 1 ms per tick from 100
        ' ms down to a floor of 1 ms. With a maximum of 768, fast forward from 0 keeps speeding up
        ' while the counter is below 468, and rewind speeds up only while the counter is above
        ' 300.
        If m_lMasterRecState = 1 And m_lMasterRecTapeCount > 300 And timerRecorder.Interval > 1 Then
            'Speed it down, decrease interval but only if rewind and tapecount is not at start
            If Not timerRecorder.Interval - 1 <= 0 Then timerRecorder.Interval = timerRecorder.Interval - 1
        End If

        ' Each tick moves the counter by 10 units, one displayed step, whatever speed the timer
        ' runs at.
        If m_bInc Then
            m_lMasterRecTapeCount = m_lMasterRecTapeCount + 10
        Else
            m_lMasterRecTapeCount = m_lMasterRecTapeCount - 10
        End If

        ' Handles overshoot past the maximum. With a maximum of 768 and a counter of 760, one tick
        ' gives 770, which is clamped to 768 and ends in stop (32) in both the form and the
        ' session.
        If m_lMasterRecTapeCount > m_lMasterRecTapeCountMax Then
            If Not UI.lOperMode = 0 Then
                APPLOG.WriteLine("-> smSetTapecount(" & m_lID.ToString & "," & m_lMasterRecTapeCountMax.ToString & ")")
                m_lRetVal = smSetTapecount(m_lID, m_lMasterRecTapeCountMax)
            End If
            'Force the tapecount to the max
            m_lMasterRecTapeCount = m_lMasterRecTapeCountMax
            timerRecorder.Enabled = False
            m_mySession.MasterRecState = 32
            m_lMasterRecState = 32
            m_lMasterRecContinueState = 32
        End If

        ' Undershoot below 0 is clamped to 0 and the timer stops. A rewind that started during
        ' play then returns to play (8); otherwise the recorder stops.
        If m_lMasterRecTapeCount < 0 Then
            m_lMasterRecTapeCount = 0
            timerRecorder.Enabled = False

            If Not UI.lOperMode = 0 Then 'When not offline it's the DLL that sets the tapecount
                APPLOG.WriteLine("-> smSetTapecount(" & m_lID.ToString & "," & m_lMasterRecTapeCount.ToString & ")")
                m_lRetVal = smSetTapecount(m_lID, m_lMasterRecTapeCount)
            End If
            If m_lMasterRecContinueState = 8 Then
                m_mySession.MasterRecState = 8
                m_lMasterRecState = 8
                m_lMasterRecContinueState = 8
            Else
                m_mySession.MasterRecState = 32
                m_lMasterRecState = 32
                m_lMasterRecContinueState = 32
            End If
        End If

        'Call the set tapecount, if this is not the case the tapecount screen don't work and update!
        m_lRetVal = smSetTapecount(m_lID, m_lMasterRecTapeCount)
        ' The display uses the same divide-by-10 conversion, so a count of 1240 shows
        ' GetTapeCount(124).
        lblCounter.Text = VB.Trim(GetTapeCount(m_lMasterRecTapeCount \ 10))
    End Sub

    ''' <summary>
    ''' Writes bookmarks 0 to 9 from bBookmarks into a "bookmarks" section of the .BKM file, empty
    ''' slots included as 99999. It then reports success in the status bar and runs frmDigiLab's
    ''' sync call.
    ''' </summary>
    Private Sub saveBookmarks()
        Dim sBMFile As String
        Dim AudioInifileHandler As New clsAudioInifileHandler
        Dim i As Short

        ' The bookmark file name replaces the last four characters of the media path with ".BKM",
        ' which assumes a three-letter extension. "lesson.wav" gives "lesson.BKM", while
        ' "clip.mpeg" gives "clip.m.BKM". A path shorter than four characters is not saved.
        sBMFile = m_sMediaFileNameFull

        ' change extension to bkm

        If sBMFile Is Nothing OrElse sBMFile.Length < 4 Then Exit Sub
        sBMFile = sBMFile.Substring(0, sBMFile.Length - 4) & ".BKM"

        APPLOG.WriteLine("Saving bookmarks to file: " & sBMFile)

        ' loop to write bookmarks starting at bkm0
        For i = 0 To 9
            ' Only slot 0 asks saveAudioBookmark to write the section header, and the loop writes
            ' slot 0 first.
            If i = 0 Then
                ' if it's bkm0 then bWriteSectionHeader = TRUE
                AudioInifileHandler.saveAudioBookmark(sBMFile, "bookmarks", i, bBookmarks(i).value, True)

            Else
                ' Only slots holding a value are logged, but every slot is written.
                If Not bBookmarks(i).value.Equals(99999) Then APPLOG.WriteLine("  Bookmark " & i.ToString & " - " & bBookmarks(i).value.ToString)
                AudioInifileHandler.saveAudioBookmark(sBMFile, "bookmarks", i, bBookmarks(i).value, False)
            End If

        Next
        AudioInifileHandler = Nothing

        My.Forms.frmDigiLab.SetStatusBarText(TRANSLATION.text(11339, "File saved"), True)

        My.Forms.frmDigiLab.MSU_Sync_NoMessageWindow()

    End Sub

    ''' <summary>
    ''' Shows a modal prompt titled with the session method and centred by frmDigiLab.
    ''' fSave_ButtonPressed performs the save, and the prompt is disposed once ShowDialog returns.
    ''' </summary>
    Private Sub ucPicBtnSave_Click(eventSender As Object, eventArgs As EventArgs) Handles ucPicBtnSave.Click
        fSave = New frmSimpleMessage
        With fSave
            .SetTitleCaption(m_mySession.sSessionMethod)
            .SetMessage("_" & TRANSLATION.text(10863, ""), "")
            .SetButtonCaption(TRANSLATION.text(10621, ""), TRANSLATION.text(10522, ""), "99")
            .StartPosition = System.Windows.Forms.FormStartPosition.Manual
            .Location = My.Forms.frmDigiLab.GetClassroomCenterLocationToForm(fSave)
            .ShowDialog(Me)
        End With
        fSave.Dispose()
        fSave = Nothing
    End Sub

    Private Sub ucPicBtnSave_MouseMove(eventSender As Object, eventArgs As System.EventArgs) Handles ucPicBtnSave.MouseMove
        SetButtonHilit(ucPicBtnSave)
    End Sub

    ''' <summary>
    ''' Only stops the timer and raises MenuHide; hiding or closing the form is left to whatever
    ''' handles the event.
    ''' </summary>
    Private Sub ucPicBtnOK_Click(eventSender As Object, eventArgs As EventArgs) Handles ucPicBtnOK.Click
        'Ok, just close the tape recorder by hiding the form
        timerRecorder.Enabled = False

        RaiseEvent MenuHide()
    End Sub

    Private Sub ucPicBtnOK_MouseMove(eventSender As Object, eventArgs As EventArgs) Handles ucPicBtnOK.MouseMove
        SetButtonHilit(ucPicBtnOK)
    End Sub


    ''' <summary>
    ''' Lets the user pick a new media source for the active session. Cancelling, or picking the
    ''' same path, puts the old name back and changes nothing else. A new path is displayed, then
    ''' either played by an external program through ShellExecute when PlayMediaPlayer is set, or
    ''' loaded into the DLL together with its saved bookmarks.
    ''' </summary>
    Private Sub ucPicBtnOpenFile_Click(eventSender As Object, eventArgs As System.EventArgs) Handles ucPicBtnOpenFile.Click


        Dim SessionNode As clsSession
        Dim lSections As Integer
        Dim lItems As Integer
        Dim X As Integer
        Dim lRetVal As Integer
        Dim AudioInifileHandler As New clsAudioInifileHandler
        Dim bBMEnabled As Boolean
        Dim bNewFile As Boolean

        SessionNode = New clsSession

        ' The new clsSession is replaced at once; SessionNode refers to UI.ActiveSession, so every
        ' change below applies to the active session.
        SessionNode = UI.ActiveSession
        ' Keeps the old path so that a cancelled or unchanged choice can be restored.
        Dim fileName As String = SessionNode.ProgSourceFileName

        'Clear the file name so that the open dialog works
        SessionNode.ProgSourceFileName = Nothing

        ' This method reads the choice from SessionNode.ProgSourceFileName after ShowDialog
        ' returns.
        fFileSelection = New frmFileSelection()
        With fFileSelection
            .FileType = 0
            .ShowDialog(Me)
        End With
        fFileSelection.Close()
        fFileSelection.Dispose()

        fFileSelection = Nothing

        ' If canceled or same name as was, keep the old file.
        If SessionNode.ProgSourceFileName = vbNullString Or SessionNode.ProgSourceFileName = fileName Then
            ' An empty result or the old path restores the old name, and no state, source or
            ' bookmark change follows.
            SessionNode.ProgSourceFileName = fileName
            bNewFile = False
        Else
            'OK, helt enkelt, spara bara denna node och display
            m_sMediaFileName = ParseFileName(SessionNode.ProgSourceFileName, "\")
            m_sMediaFileNameFull = SessionNode.ProgSourceFileName

            txtFile.Text = Space(2) & m_sMediaFileName
            ' Also shows the short name in the active status bar.
            UI.ActiveStatusbar.lblFile.Text = m_sMediaFileName
            bNewFile = True
        End If

        If bNewFile Then
            ' The three assignments run in order through the session's property (stop, then
            ' rewind, then stop), and only 32 remains stored.
            SessionNode.MasterRecState = 32

            SessionNode.MasterRecState = 1

            SessionNode.MasterRecState = 32


            If UI.ActiveMethodForm.PlayMediaPlayer Then

                ' The entry keyed by this session id is removed from UI.cSourceControlWindows
                ' before the external program starts.
                UI.cSourceControlWindows.Remove(CStr(SessionNode.lSessionID))

                'Be sure that audiosource is set to "media file"
                sm_Set_SessionAudioSource(SessionNode.lSessionID, UI.cProgramSources.Item("ProgramSource_MEDIA_FILE").LineID)
                ' Video switching is attempted only when UI.bIsVDSystemConfigured is set; the same
                ' pattern is used for every source change below.
                If UI.bIsVDSystemConfigured Then
                    m_lRetVal = smSetVideoForTeacher1(UI.cProgramSources.Item("ProgramSource_MEDIA_FILE").lVideoSource)
                End If

                UI.ActiveMethodForm.UpdateSessionControls()

                'Use utilities to play file
                lRetVal = ShellExecute(Handle.ToInt32, "open", SessionNode.ProgSourceFileName, Nothing, Nothing, 1)
                ' ShellExecute returns a value above 32 on success, and in that case the form
                ' closes. Otherwise audio and video go back to ProgramSource_NONE and an error
                ' window appears.
                If lRetVal > 32 Then
                    Close()
                Else
                    sm_Set_SessionAudioSource(SessionNode.lSessionID, UI.cProgramSources.Item("ProgramSource_NONE").LineID)
                    If UI.bIsVDSystemConfigured Then
                        m_lRetVal = smSetVideoForTeacher1(UI.cProgramSources.Item("ProgramSource_NONE").lVideoSource)
                    End If
                    My.Forms.frmDigiLab.ShowDLLErrorWindow(TRANSLATION.text(10805, ""), True, TRANSLATION.text(10722, "") & " " & 7000)
                End If
            Else

                'Be sure that audiosource is set to "media file"
                sm_Set_SessionAudioSource(SessionNode.lSessionID, UI.cProgramSources.Item("ProgramSource_ELICE_MEDIA").LineID)
                If UI.bIsVDSystemConfigured Then
                    m_lRetVal = smSetVideoForTeacher1(UI.cProgramSources.Item("ProgramSource_ELICE_MEDIA").lVideoSource)
                End If

                m_lRetVal = loadWav(SessionNode.ProgSourceFileName)

                'Clear bookmarks and read bookmars from selected file
                '(this procedure ensure double bookmarks in the same session, can not happen)
                Dim ini As String = SessionNode.ProgSourceFileName
                ' Uses the same rule as saveBookmarks: the last four characters become ".BKM", so
                ' the path needs at least four characters.
                ini = ini.Substring(0, ini.Length - 4) & ".BKM"
                ' The local array is reset to the empty sentinel; in this method the file's values
                ' go only to the DLL.
                For X = 0 To 9
                    bBookmarks(X).FileName = ""
                    bBookmarks(X).SessionID = 0
                    bBookmarks(X).value = 99999
                Next X
                If File.Exists(ini) Then
                    For i As Short = 0 To 9
                        Dim value As String = AudioInifileHandler.getAudioBookmark(ini, i)
                        ' A slot is skipped when the file holds 99999 or nothing. Other values are
                        ' multiplied by 10 before smStoreBookmark, so a stored 45 reaches the DLL
                        ' as 450, and smGetBookmark follows for that slot.
                        If Not value = CStr(99999) And Not value = vbNullString Then
                            'Reset the bookmark
                            smStoreBookmark(SessionNode.lSessionID, i, CInt(value) * 10)
                            'OK, set it back again in order to ask it once
                            smGetBookmark(1, SessionNode.lSessionID, i)
                        End If
                    Next i
                End If

                'Ok, ask and update screen bookmarktapecounts
                GetBookmarkTapeCounts(False)


                ' HILITE bm's
                UI.ActiveMethodForm.UpdateSessionControls()

                ' Offline, the counter and display are reset locally to zero for the new file.
                If UI.lOperMode = 0 Then
                    m_lMasterRecTapeCount = 0
                    lblCounter.Text = DEFAULT_COUNTER_TEXT
                End If
            End If
        End If

        ' Applies the same enable rule as Load, whether or not the file changed.
        If VB.Trim(txtFile.Text) = vbNullString Then
            bBMEnabled = False
        Else
            bBMEnabled = True
        End If

        EnableControls(bBMEnabled)
        ' Passing lblTitle clears any highlight left from before the dialog.
        SetButtonHilit(lblTitle)
        SessionNode = Nothing
    End Sub

    ''' <summary>
    ''' Highlights one control by swapping in its hover picture (index 1), after clearing all others
    ''' with UnhilitControls. Transport images change only while their Tag is 0, so a pressed stop
    ''' image keeps its picture; picture buttons change only while ButtonState is False. A repeat
    ''' call for the control already recorded returns at once.
    ''' </summary>
    Private Sub SetButtonHilit(cHilitControl As System.Windows.Forms.Control)
        If Not m_cLastHilit Is Nothing Then
            If m_cLastHilit.Name = cHilitControl.Name Then Exit Sub
        End If

        UnhilitControls()

        'OK, try to mimic officeXP where a button group remains when a menu button is selected.
        'There presently is a protection against mouse moves over the active window (the group
        'area)
        Select Case cHilitControl.Name
            Case "ucPicBtnOpenFile"
                'not selected for activation, hilight
                If Not ucPicBtnOpenFile.ButtonState Then ucPicBtnOpenFile.ButtonUpPicture = frmDigiLab.imgBtn3300.Item(1).Image
            Case "ucPicBtnOK"
                'not selected for activation, hilight
                If Not ucPicBtnOK.ButtonState Then ucPicBtnOK.ButtonUpPicture = frmDigiLab.imgBtn1500.Item(1).Image
            Case "ucPicBtnSave"
                'not selected for activation, hilight
                If Not ucPicBtnSave.ButtonState Then ucPicBtnSave.ButtonUpPicture = frmDigiLab.imgBtn1500.Item(1).Image
            Case "imgRecRew"
                If Val(imgRecRew.Tag) = BOOKMARK_NOT_SET Then imgRecRew.Image = imgRew.Item(1).Image
            Case "imgRecStop"
                If Val(imgRecStop.Tag) = BOOKMARK_NOT_SET Then imgRecStop.Image = imgStop.Item(1).Image
            Case "imgRecPlay"
                If Val(imgRecPlay.Tag) = BOOKMARK_NOT_SET Then imgRecPlay.Image = imgPlay.Item(1).Image
            Case "imgRecFF"
                If Val(imgRecFF.Tag) = BOOKMARK_NOT_SET Then imgRecFF.Image = imgFF.Item(1).Image
        End Select
        m_cLastHilit = cHilitControl
    End Sub

    ''' <summary>
    ''' Puts the normal picture (index 0) back on every control that is not pressed or selected.
    ''' Transport images are skipped while disabled, so the disabled picture set by EnableControls
    ''' survives hovering.
    ''' </summary>
    Public Sub UnhilitControls()
        UnHilitBookMarks()

        If Not ucPicBtnOpenFile.ButtonState Then ucPicBtnOpenFile.ButtonUpPicture = frmDigiLab.imgBtn3300.Item(0).Image
        If Not ucPicBtnOK.ButtonState Then ucPicBtnOK.ButtonUpPicture = frmDigiLab.imgBtn1500.Item(0).Image
        If Not ucPicBtnSave.ButtonState Then ucPicBtnSave.ButtonUpPicture = frmDigiLab.imgBtn1500.Item(0).Image

        If Val(imgRecRew.Tag) = BOOKMARK_NOT_SET And imgRecRew.Enabled Then imgRecRew.Image = imgRew.Item(0).Image

        If Val(imgRecStop.Tag) = BOOKMARK_NOT_SET And imgRecStop.Enabled Then imgRecStop.Image = imgStop.Item(0).Image

        If Val(imgRecPlay.Tag) = BOOKMARK_NOT_SET And imgRecPlay.Enabled Then imgRecPlay.Image = imgPlay.Item(0).Image

        If Val(imgRecFF.Tag) = BOOKMARK_NOT_SET And imgRecFF.Enabled Then imgRecFF.Image = imgFF.Item(0).Image

    End Sub

    Private Sub ucPicBtnOpenFile_MouseMove(eventSender As Object, eventArgs As EventArgs) Handles ucPicBtnOpenFile.MouseMove
        SetButtonHilit(ucPicBtnOpenFile)
    End Sub

    ''' <summary>
    ''' Any transport image whose Tag is 2 gets its normal picture back and a Tag of 0.
    ''' </summary>
    Private Sub ButtonsUp()

        If Val(imgRecRew.Tag) = 2 Then
            imgRecRew.Image = imgRew.Item(PIC_REW).Image
            imgRecRew.Tag = BOOKMARK_NOT_SET
        End If

        If Val(imgRecStop.Tag) = 2 Then
            imgRecStop.Image = imgStop.Item(PIC_REW).Image
            imgRecStop.Tag = BOOKMARK_NOT_SET
        End If

        If Val(imgRecPlay.Tag) = 2 Then
            imgRecPlay.Image = imgPlay.Item(PIC_REW).Image
            imgRecPlay.Tag = BOOKMARK_NOT_SET
        End If

        If Val(imgRecFF.Tag) = 2 Then
            imgRecFF.Image = imgFF.Item(PIC_REW).Image
            imgRecFF.Tag = BOOKMARK_NOT_SET
        End If

    End Sub

    ''' <summary>
    ''' Enables or disables the four transport images and all eleven bookmark labels. An image whose
    ''' Tag is 0 shows picture 0 when enabled or picture 3 when disabled; a pressed image with a
    ''' non-zero Tag keeps its picture.
    ''' </summary>
    Private Sub EnableControls(ByRef bEnable As Boolean)
        Dim iBM As Integer

        imgRecRew.Enabled = bEnable
        If Val(imgRecRew.Tag) = 0 Then
            If bEnable Then
                imgRecRew.Image = imgRew.Item(0).Image
            Else
                imgRecRew.Image = imgRew.Item(3).Image
            End If
        End If
        imgRecStop.Enabled = bEnable
        If Val(imgRecStop.Tag) = 0 Then

            If bEnable Then
                imgRecStop.Image = imgStop.Item(0).Image
            Else
                imgRecStop.Image = imgStop.Item(3).Image
            End If
        End If
        imgRecPlay.Enabled = bEnable
        If Val(imgRecPlay.Tag) = 0 Then

            If bEnable Then
                imgRecPlay.Image = imgPlay.Item(0).Image
            Else
                imgRecPlay.Image = imgPlay.Item(3).Image
            End If
        End If
        imgRecFF.Enabled = bEnable
        If Val(imgRecFF.Tag) = 0 Then
            If bEnable Then
                imgRecFF.Image = imgFF.Item(0).Image
            Else
                imgRecFF.Image = imgFF.Item(3).Image
            End If
        End If

        ' The loop includes the clear-all label 10, so enabling turns it on even when no bookmark
        ' is set.
        For iBM = 0 To 10
            lblBookmarks.Item(iBM).Enabled = bEnable
        Next iBM

    End Sub

End Class
