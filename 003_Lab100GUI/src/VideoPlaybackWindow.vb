' Plays a media file in an embedded Windows Media Player whose own controls and context menu are
' hidden, which leaves OpenFile, Play, Pause and Stopp as the playback controls. The title label
' acts as a drag handle: MouseDown records the cursor offset, and MouseMove shifts the form by the
' distance moved since then.
Option Strict Off
Option Explicit On
Public Class VideoPlaybackWindow
    Private X As Integer, Y As Integer, Moving As Boolean
    Private MOVE_OFFSET_X As Single
    Private MOVE_OFFSET_Y As Single


    Private Sub VideoPlaybackWindow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BackColor = ColorTranslator.FromOle(RGB(167, 174, 179))
        With lblTitle
            .Text = ""
            .BackColor = ColorTranslator.FromOle(RGB(213, 43, 30))
            ' Matching the form's width makes the whole title strip usable for dragging.
            .Width = Me.Width
        End With
        With AxWindowsMediaPlayer1
            .uiMode = "none"
            .enableContextMenu = False
            .windowlessVideo = True
        End With
        Moving = False
    End Sub

    Public Sub OpenFile(ByVal file As String)
        Me.AxWindowsMediaPlayer1.URL = file
        ' Stopping right after setting the URL leaves the file loaded but not playing until Play
        ' is called.
        AxWindowsMediaPlayer1.Ctlcontrols.stop()
        Me.lblTitle.Text = AxWindowsMediaPlayer1.currentMedia.name

    End Sub

    Public Sub Play()
        AxWindowsMediaPlayer1.Ctlcontrols.play()
    End Sub
    Public Sub Pause()
        AxWindowsMediaPlayer1.Ctlcontrols.pause()
    End Sub
    Public Sub Stopp()
        AxWindowsMediaPlayer1.Ctlcontrols.stop()
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'MOVE wINDOW BY USING THE LABEL lblTitle
    Private Sub lblTitle_MouseDown(sender As Object, _
   ByVal EventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown

        ' Integer division by &H100000 maps MouseButtons.Left to 1 and Right to 2, so only a
        ' left-button press records an offset.
        Dim Button As Short = CShort(EventArgs.Button \ &H100000)
        Dim X As Single = 15 * EventArgs.X
        Dim Y As Single = 15 * EventArgs.Y
        If Button = 1 Then
            MOVE_OFFSET_X = X
            MOVE_OFFSET_Y = Y
        End If
    End Sub

    Private Sub lblTitle_MouseMove(sender As Object, _
     ByVal EventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove

        Dim Button As Short = CShort(EventArgs.Button \ &H100000)
        Dim X As Single = 15 * EventArgs.X
        Dim Y As Single = 15 * EventArgs.Y
        If Button = 1 Then
            If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
                ' The scaling by 15 cancels out here, so the form moves by the pixel change.
                ' Pressing at X 10 stores 150, and moving to X 25 gives 375, so (375 - 150) / 15
                ' shifts Left by 15. Only X and Y are applied, and windows that are not in the
                ' normal state stay where they are.
                Me.SetBounds(CInt(Me.Left + (X - MOVE_OFFSET_X) / 15), CInt(Me.Top + (Y - MOVE_OFFSET_Y) / 15), 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)
            End If
        End If
    End Sub

    Private Sub lblTitle_MouseUp(ByVal sender As System.Object,
        ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseUp
        Moving = False
    End Sub
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

End Class
