Imports System.IO


Friend Class frmScreenMenuSession
	Inherits System.Windows.Forms.Form

	Dim MOVE_OFFSET_X As Single ' Mouse Offset when frame is being moved
	Dim MOVE_OFFSET_Y As Single
	Const BTN_WIDTH_CLOSE As Short = 1000
	Const BTN_WIDTH As Short = 3300
	''' <summary>
	''' Shared, so every instance of this menu acts on the same session. It must be set before Load,
	''' which reads SessionPCsLocked(Session).
	''' </summary>
	Public Shared Session As Integer = 99
    Const SLEEPTIME As Short = 1000
    ''' <summary>
    ''' One progress window is created per process and only shown and hidden, never closed, so it
    ''' can be reused for each send.
    ''' </summary>
    Private Shared infinitybar As New frmInfinityProgressbar

    Private Sub Lab100PicButton1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBtnSendFile.Load, picbtnScreenToStudents.Load, picbtnThumbnails.Load, picbtnAutoscan.Load, picbtnModelStudent.Load, picbtnViewStudent.Load, picbtnLockStudents.Load

    End Sub

    Private Sub frmScreenMenu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

		Dim picbtn As Lab100PicButton

		' Run through each object on screen and paint text and background

		'.... background
		Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))

		'screen to students
		'.... text
		'Create a button instance to change its properties such as text and font
		picbtn = picbtnScreenToStudents

		With picbtn
			.FontName = LANGUAGE.CurrentFont
			.Caption = TRANSLATION.text(11317, "")
			.ToggleButton = True
			'Set button properties
			SetButtonProperties(picbtnScreenToStudents, BTN_WIDTH)
		End With

		'Depress the toggle button if required
        If frmDigiLab.ScreenToStudentsON = True Then
            picbtn.ButtonState = True
            picbtnModelStudent.Enabled = False
            picbtnThumbnails.Enabled = False
        End If

        'free the button object
        picbtn = Nothing


        'autoscan
        '.... text
        'Create a button instance to change its properties such as text and font
        picbtn = picbtnAutoscan

		With picbtn
			.FontName = LANGUAGE.CurrentFont
			.Caption = TRANSLATION.text(11318, "")
			.ToggleButton = True
			'Set button properties
			SetButtonProperties(picbtnAutoscan, BTN_WIDTH)
		End With

		'Depress the toggle button if required
        If frmDigiLab.AutoScanON = True Then
            picbtn.ButtonState = True
        End If

        'free the button object
        picbtn = Nothing

        'thumbnails
        '.... text
        'Create a button instance to change its properties such as text and font
        picbtn = picbtnThumbnails

		With picbtn
			.FontName = LANGUAGE.CurrentFont
			.Caption = TRANSLATION.text(11319, "")
			.ToggleButton = True
			'Set button properties
			SetButtonProperties(picbtnThumbnails, BTN_WIDTH)
		End With

		'Depress the toggle button if required
        If frmDigiLab.ThumbnailsOn = True Then
            picbtn.ButtonState = True
            picbtnScreenToStudents.Enabled = False
            picbtnModelStudent.Enabled = False
        End If

        'free the button object
        picbtn = Nothing

        'model student view
        '.... text
        'Create a button instance to change its properties such as text and font
        picbtn = picbtnModelStudent

        With picbtn
            .FontName = LANGUAGE.CurrentFont
            .Caption = TRANSLATION.text(11320, "")
            .ToggleButton = True
            'Set button properties
            SetButtonProperties(picbtnModelStudent, BTN_WIDTH)
        End With

        'Depress the toggle button if required
        If frmDigiLab.ModelViewON = True Then
            picbtn.ButtonState = True
            picbtnScreenToStudents.Enabled = False
            picbtnThumbnails.Enabled = False
        End If

        'free the button object
        picbtn = Nothing

        'monitor view
        '.... text
        'Create a button instance to change its properties such as text and font
        picbtn = picbtnViewStudent

        With picbtn
            .FontName = LANGUAGE.CurrentFont
            .Caption = TRANSLATION.text(11321, "")
            .ToggleButton = True
            'Set button properties
            SetButtonProperties(picbtnViewStudent, BTN_WIDTH)
        End With

        'Depress the toggle button if required
        If frmDigiLab.MonitorViewON = True Then
            picbtn.ButtonState = True
        End If

        'free the button object
        picbtn = Nothing

        'lock students
        '.... text
        'Create a button instance to change its properties such as text and font
        picbtn = picbtnLockStudents

        With picbtn
            .FontName = LANGUAGE.CurrentFont
            .Caption = TRANSLATION.text(11322, "")
            .ToggleButton = True
            'Set button properties
            SetButtonProperties(picbtnLockStudents, BTN_WIDTH)
        End With

        'Depress the toggle button if required
        If frmDigiLab.SessionPCsLocked(Session) = True Then
            picbtn.ButtonState = True
        End If

        'free the button object
        picbtn = Nothing

        'send file
        '.... text
        'Create a button instance to change its properties such as text and font
        picbtn = picBtnSendFile

        With picbtn
            .FontName = LANGUAGE.CurrentFont
            .Caption = TRANSLATION.text(11323, "")
            .ToggleButton = False
            'Set button properties
            SetButtonProperties(picBtnSendFile, BTN_WIDTH)
        End With


        'free the button object
        picbtn = Nothing


        'Close Button
        '.... text
        'Create a button instance to change its properties such as text and font
        picbtn = picbtnClose

		With picbtn
			.FontName = LANGUAGE.CurrentFont
			.Caption = TRANSLATION.text(10542, "")
			.ToggleButton = False
			'Set button properties
			SetButtonProperties(picbtnClose, BTN_WIDTH_CLOSE)
		End With
		'free the button object
		picbtn = Nothing

		'label 1, the title
		With lblTitle
			' This height overrides the designer's 13, and the width matches the form so the title
			' bar spans it.
			.Height = 19
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size)
			.Text = TRANSLATION.text(11316, "")
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))
			.Width = Me.Width

		End With


        ' This call runs after all the button states above are set, so anything it sets on these
        ' buttons wins.
        frmDigiLab.UpdateSessionScreenMenuButtonStates()

        'Reset Timer
		Timer1.Enabled = False

    End Sub

    Private Sub imgMoveWindow_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        ' Dividing by &H100000 turns the .NET MouseButtons flags into single-button codes: Left
        ' (&H100000) gives 1 and Right (&H200000) gives 2. Left and right held together give
        ' &H300000 \ &H100000 = 3, so the drag is ignored unless the left button is held alone.
        Dim Button As Short = eventArgs.Button \ &H100000
        ' Pixels are scaled by 15 here, and the move divides by 15 again, so the net shift is in
        ' pixels. Pressing at X=10 stores 150; moving to X=14 gives (210 - 150) / 15 = 4 pixels.
        Dim X As Single = 15 * eventArgs.X
        Dim Y As Single = 15 * eventArgs.Y

        If Button <> System.Windows.Forms.MouseButtons.Left \ &H100000 Then Exit Sub

        MOVE_OFFSET_X = X
        MOVE_OFFSET_Y = Y
    End Sub
    Private Sub imgMoveWindow_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim X As Single = 15 * eventArgs.X
        Dim Y As Single = 15 * eventArgs.Y

        If Button <> System.Windows.Forms.MouseButtons.Left \ &H100000 Then Exit Sub

        ' prevent maximised form from being moved
        If Me.WindowState <> System.Windows.Forms.FormWindowState.Normal Then Exit Sub

        ' Only X and Y are specified, so the zero width and height are ignored and the form keeps
        ' its size.
        Me.SetBounds(CInt(Me.Left + (X - MOVE_OFFSET_X) / 15), CInt(Me.Top + (Y - MOVE_OFFSET_Y) / 15), 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)

    End Sub

    Private Sub frmScreenMenu_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        'Arm Timer
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Armed when the menu loses focus. It polls until the main window is in the foreground again,
    ''' then raises this menu above it and stops.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Focus was set away from frmMod
        ' but timer could have elapsed after the form was closed
        ' its handle is checked to ensure the form is still open
        Dim hwnd As Integer

        'Disable Timer
        Timer1.Enabled = False
        hwnd = GetForegroundWindow

        If Not Me.IsDisposed Then

            ' GetForegroundWindow is compared with the main form's handle as a 32-bit integer.
            If frmDigiLab.Handle.ToInt32 = hwnd Then
                Me.BringToFront()
                Exit Sub
            End If

        End If

        Timer1.Enabled = True
    End Sub

    Private Sub picbtnScreenToStudents_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles picbtnScreenToStudents.Click

        ' Disabling the panel and then pumping messages paints the disabled state before the
        ' action runs. Clicks made during the action reach a disabled panel and are dropped.
        Panel1.Enabled = False
        Application.DoEvents()

        Dim pBtn As Lab100PicButton = CType(Sender, Lab100PicButton)

        ' ButtonState is read as the state the user has just chosen. True starts broadcasting and
        ' False stops it.
        If (pBtn.ButtonState = True) Then
            frmDigiLab.StartScreenToStudents(Session, True, False)
            ' Broadcasting, thumbnails and model view exclude each other. Turning one on disables
            ' the other two, and turning it off enables them again.
            picbtnModelStudent.Enabled = False
            picbtnThumbnails.Enabled = False
        Else
            frmDigiLab.StopScreenToStudents(Session)

            picbtnModelStudent.Enabled = True
            picbtnThumbnails.Enabled = True

        End If


        ' The menu is hidden, not closed, so the same instance and its button states are reused
        ' when it is shown again.
        Me.Hide()
        Sleep(SLEEPTIME)
        ' Messages are pumped again before re-enabling, so clicks queued during the sleep are
        ' still discarded. Swapping these two lines would let them fire.
        Application.DoEvents()
        Panel1.Enabled = True
    End Sub
    Private Sub picbtnViewStudent_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles picbtnViewStudent.Click

        Panel1.Enabled = False
        Application.DoEvents()

        Dim pBtn As Lab100PicButton = CType(Sender, Lab100PicButton)

        If pBtn.ButtonState Then
            frmDigiLab.m_lMode = 6
        Else
            frmDigiLab.StopMonitorView()
            frmDigiLab.m_lMode = 0
        End If
        Sleep(SLEEPTIME)
        Application.DoEvents()
        Panel1.Enabled = True
    End Sub
    Private Sub picbtnThumbnails_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles picbtnThumbnails.Click

        Panel1.Enabled = False
        Application.DoEvents()

        Dim pBtn As Lab100PicButton = CType(Sender, Lab100PicButton)

        If pBtn.ButtonState = True Then
            'Show thumbnails
            frmDigiLab.ThumbnailsOnSession = Session
            ' The session is assigned before the flag, so it is already in place when thumbnails
            ' are switched on.
            frmDigiLab.ThumbnailsOn = True
            picbtnModelStudent.Enabled = False
            picbtnScreenToStudents.Enabled = False
        Else
            'Hide thumbnails
            frmDigiLab.ThumbnailsOn = False
            picbtnModelStudent.Enabled = True
            picbtnScreenToStudents.Enabled = True
        End If
        Me.Hide()
        Sleep(SLEEPTIME)
        Application.DoEvents()
        Panel1.Enabled = True
    End Sub
    Private Sub picbtnAutoscan_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles picbtnAutoscan.Click

        Panel1.Enabled = False
        Application.DoEvents()

        Dim pBtn As Lab100PicButton
		pBtn = Sender
		If pBtn.ButtonState = True Then
			frmDigiLab.StartAutoscan(Session)
		Else
            frmDigiLab.StopAutoscan(False)

		End If
        Me.Hide()
        Sleep(SLEEPTIME)
        Application.DoEvents()
        Panel1.Enabled = True
    End Sub
    Private Sub picbtnModelStudent_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles picbtnModelStudent.Click

        Panel1.Enabled = False
        Application.DoEvents()

        Dim pBtn As Lab100PicButton = CType(Sender, Lab100PicButton)

        If (pBtn.ButtonState = True) Then
            frmDigiLab.ScreenJobSession = Session
            frmDigiLab.m_lMode = IIf(Session = 99, 7, 8)
            frmDigiLab.BringToFront()
            picbtnScreenToStudents.Enabled = False
            picbtnThumbnails.Enabled = False
        Else
            frmDigiLab.StopModelView(Session)
            picbtnScreenToStudents.Enabled = True
            picbtnThumbnails.Enabled = True
        End If

        Sleep(SLEEPTIME)
        Application.DoEvents()
        Panel1.Enabled = True
    End Sub
    Private Sub picbtnLockStudents_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles picbtnLockStudents.Click

        Panel1.Enabled = False
        Application.DoEvents()

        Dim pBtn As Lab100PicButton = CType(Sender, Lab100PicButton)

        If (pBtn.ButtonState = True) Then
            frmDigiLab.LockStudentPCsToggle(True, Session)
        Else
            frmDigiLab.LockStudentPCsToggle(False, Session)
        End If

        Me.Hide()

        Sleep(SLEEPTIME)
        Application.DoEvents()
        Panel1.Enabled = True
    End Sub
    Private Sub picBtnSendFile_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles picBtnSendFile.Click

        Panel1.Enabled = False
        Application.DoEvents()

        Dim myStream As Stream = Nothing
        Dim openFileDialog1 As New OpenFileDialog()
        Dim TempFile

        openFileDialog1.InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments)
        openFileDialog1.Filter = "Media files|*.asf;*.wmv;*.dvr-ms;*.avi;*.mpg;*.mpeg;*.mov;*.mp4;*.m4v;*.mp4v;*.3g2;*.3gp2;*.3gp;*.3gpp;*.m2ts;*.wma;*.mp3;*.m3u;*.au;*.snd;*.wav;*.cda;*.mp4a;*.aac;*.adt;*.adts|Executables (*.exe)| *.exe|All files (*.*)|*.*"
        openFileDialog1.FilterIndex = 1
        openFileDialog1.RestoreDirectory = True

        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                ' The stream is opened only to confirm the chosen file can be read, and it is
                ' closed at once.
                myStream = openFileDialog1.OpenFile()
                If (myStream IsNot Nothing) Then
                    myStream.Close()

                    'Display infinite progressbar.
                    infinitybar.StartPosition = FormStartPosition.CenterScreen
                    infinitybar.Show()
                    ' The random name keeps separate sends from overwriting each other's copy.
                    TempFile = Path.GetRandomFileName

                    ' The same path expression is built here, in LaunchFile and in File.Delete.
                    ' All three must stay identical or the delete misses the copy.
                    Copy(openFileDialog1.FileName, frmDigiLab.StudentMediaPath & "\\temp\\." & TempFile)

                    ' Only PC students in this menu's session (99: the classroom) are sent the file.
                    ' If none match, the file is copied and deleted with no launch.
                    For Each student As clsStudent In GROUP.cGroupMembers
                        If student.IsPCStudent And (student.lSessionID = Session Or Session = 99) Then

                                ' Students get the original file name for display and the temp
                                ' path for the content.
                                student.PCStudent.callback.LaunchFile(openFileDialog1.SafeFileName, frmDigiLab.StudentMediaPath & "\\temp\\." & TempFile)

                        End If
                    Next

                    'Continue copy here to prevent window from closing immediately.
                    Sleep(SLEEPTIME)
                    ' The temp copy exists for only SLEEPTIME (1000 ms) after the last LaunchFile
                    ' call returns.
                    File.Delete(frmDigiLab.StudentMediaPath & "\\temp\\." & TempFile)
                    'Hide infinite progressbar.
                    infinitybar.Hide()
                End If
            Catch Ex As Exception
                infinitybar.Hide()
                MessageBox.Show(TRANSLATION.text(10571, "") & " " & Ex.Message)
            Finally
                ' Check this again, since we need to make sure we didn't throw an exception on open.
                If (myStream IsNot Nothing) Then
                    myStream.Close()
                End If
                If TempFile IsNot Nothing Then
                    Try
                        File.Delete(frmDigiLab.StudentMediaPath & "\\temp\\." & TempFile)
                    Catch
                    End Try
                End If
            End Try
        End If


        Me.Hide()

        Sleep(SLEEPTIME)
        Application.DoEvents()
        Panel1.Enabled = True
    End Sub
    ''' <summary>
    ''' Copies in 1000-byte chunks, pumping messages between chunks so the progress window keeps
    ''' painting. A 2500-byte file is read as 1000, 1000 and 500 bytes, then 0 ends the loop.
    ''' </summary>
    Private Sub Copy(ByVal fromf As String, ByVal tof As String)
        Dim ff, tt As FileStream
        ' VB array bounds are inclusive, so this holds 1001 bytes. Only 1000 are used per read.
        Dim buffer(1000) As Byte
        Dim l As Integer = 0
        Dim where As Long = 0

        Try
            ' File.OpenWrite does not truncate an existing file, so the target is deleted first. A
            ' failed delete is ignored here.
            File.Delete(tof)
        Catch ex As Exception

        End Try

        ' Open failures are not caught here. They go to the caller's Catch, which hides the
        ' progress window and shows the message.
        Try
            ff = File.OpenRead(fromf)
            tt = File.OpenWrite(tof)

            l = ff.Read(buffer, 0, 1000)
            While l > 0
                tt.Write(buffer, 0, l)
                Application.DoEvents()
                l = ff.Read(buffer, 0, 1000)
            End While

            ff.FlushAsync()
            tt.FlushAsync()
        Finally
            If ff IsNot Nothing Then ff.Close()
            If tt IsNot Nothing Then tt.Close()
        End Try
    End Sub
    Private Sub picbtnClose_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles picbtnClose.Click
        frmDigiLab.BringToFront()
        frmDigiLab.UnhilitMainButtons()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' The form has no border or control box, so dragging the title label is the only way to move
    ''' it.
    ''' </summary>
    Private Sub lblTitle_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
        Dim Button As Short = e.Button \ &H100000
        Dim X As Single = 15 * e.X
        Dim Y As Single = 15 * e.Y

        If Button <> System.Windows.Forms.MouseButtons.Left \ &H100000 Then Exit Sub

        MOVE_OFFSET_X = X
        MOVE_OFFSET_Y = Y
    End Sub

    Private Sub lblTitle_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove
        Dim Button As Short = e.Button \ &H100000
        Dim X As Single = 15 * e.X
        Dim Y As Single = 15 * e.Y

        If Button <> System.Windows.Forms.MouseButtons.Left \ &H100000 Then Exit Sub

        ' prevent maximised form from being moved
        If Me.WindowState <> System.Windows.Forms.FormWindowState.Normal Then Exit Sub

        ' Same twip round trip as the press handler. The offset stays fixed while the form moves
        ' under the cursor, so each move shifts by the pointer's distance from the press point.
        Me.SetBounds(CInt(Me.Left + (X - MOVE_OFFSET_X) / 15), CInt(Me.Top + (Y - MOVE_OFFSET_Y) / 15), 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)
    End Sub


End Class
