' Shows progress while audio files of the active session are converted in the background. Load
' binds both converters' message callbacks to Convert_OnMessage, lays out the controls and enables
' timerStart, whose single tick can first rebuild UI.cFiles from the session's WAV files and then
' calls startConverting. startConverting walks UI.cFiles in an MP3 pass and/or a second pass,
' driving the two progress bars and the window text. In the second pass it waits on
' UI.TestFileSavingState, which Convert_OnMessage sets. Load must run before the tick because both
' working methods read the session it looks up, and ConvertFinished closes each run.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Scripting

Friend Class frmConvertBG
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Set through TitleCaption before Load runs; when empty, Load falls back to translated text
	''' for the title.
	''' </summary>
	Private m_sTitleCaption As String
	''' <summary>
	''' Set by the Cancel button; read after each file of the second pass and again before deleting
	''' WAV files.
	''' </summary>
	Private m_bInterrupted As Boolean
	''' <summary>
	''' Last control given a highlight image; SetButtonHilit compares names against it so repeated
	''' mouse-move events skip redrawing.
	''' </summary>
	Private m_cLastHilit As System.Windows.Forms.Control
	''' <summary>
	''' Output folder chosen by startConverting, either the track folder or an "MP3"/"WMA" subfolder
	''' of it; when both passes run, the later one's choice remains.
	''' </summary>
	Private m_sCollectedFilesfolder As String
	''' <summary>
	''' When True, timerStart_Tick clears UI.cFiles and refills it from the track folder's WAV files
	''' before converting.
	''' </summary>
	Private m_bCollectTheFilesFirst As Boolean
	''' <summary>
	''' Prefix of the window text, to which startConverting appends the percentage of files done.
	''' </summary>
	Private m_sConvertText As String
	''' <summary>
	''' Prefix for one-file-per-group names, from translation with "Group" as fallback.
	''' </summary>
	Private m_sFileNameGroup As String
	''' <summary>
	''' Prefix for two-member pair files, from translation with "Pair" as fallback.
	''' </summary>
	Private m_sFileNamePair As String

    'These are globals to save the offset between the items in the form when either party move

    Private MOVE_OFFSET_X As Single
    ''' <summary>
    ''' Mouse-down position inside the title label scaled by 15; lblTitle_MouseMove subtracts it
    ''' from the current scaled position to get the drag distance.
    ''' </summary>
    Private MOVE_OFFSET_Y As Single

    ''' <summary>
    ''' Makes ConvertProgress fire at most once per run; startConverting resets it before
    ''' converting.
    ''' </summary>
    Private progressEventRaised As Boolean

    ''' <summary>
    ''' Raised at the end of startConverting, when it finds no files, and when collecting files
    ''' first yields none.
    ''' </summary>
    Public Event ConvertFinished()
    ''' <summary>
    ''' Raised from m_cEncoder_Progress when the Cancel flag it receives is True.
    ''' </summary>
    Public Event ConvertCancelled()
    ''' <summary>
    ''' Raised once per run, on the first progress report that isn't a cancel.
    ''' </summary>
    Public Event ConvertProgress()
    Private m_bConvertdllFinished As Boolean

    Const OFFSET_X As Short = 120

    ''' <summary>
    ''' Session of the active tab, set in Load and released on close; both working methods read its
    ''' track folder, so they need Load to have run first.
    ''' </summary>
    Private m_oCurrentSession As clsSession

    ''' <summary>
    ''' Must be set before timerStart fires, since the tick reads it once.
    ''' </summary>
    Public WriteOnly Property CollectTheFilesFirst() As Boolean
        Set(ByVal value As Boolean)
            m_bCollectTheFilesFirst = value
        End Set
    End Property

    Public WriteOnly Property TitleCaption() As String
        Set(ByVal value As String)
            m_sTitleCaption = value
        End Set
    End Property

    ''' <summary>
    ''' Meaningful once startConverting has chosen a folder; before that it holds Nothing.
    ''' </summary>
    Public ReadOnly Property CollectedFilesFolder() As String
        Get
            Return m_sCollectedFilesfolder
        End Get
    End Property

    Private Sub frmConvertBG_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        m_oCurrentSession = Nothing
    End Sub

    Private Sub frmConvertBG_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        m_oCurrentSession = New clsSession
        ' The lookup by UI.sActiveTab decides which session the form works on, replacing the
        ' instance created just above.
        m_oCurrentSession = UI.cSessions.Item(UI.sActiveTab)

        ' Both converters get the same delegate, so their length, position, done and error
        ' messages all arrive at Convert_OnMessage, which the second pass's wait loop depends on.
        AudioConvert.Converter.m_audioconvertmessage = New AudioConvert.AudioConverterMessage(AddressOf Convert_OnMessage)
        AudioConvert.CodecConvert.m_audioconvertmessage = New AudioConvert.AudioConverterMessage(AddressOf Convert_OnMessage)

        Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))

        StartPosition = Windows.Forms.FormStartPosition.CenterScreen

        ' The title bar spans the full form width and uses the current language font and character
        ' set.
        With lblTitle
            .ForeColor = ColorTranslator.FromOle(RGB(237, 237, 237))
            .BackColor = ColorTranslator.FromOle(RGB(213, 43, 30))
            .Width = Me.Width
            .Font = New Font(LANGUAGE.CurrentFont, .Font.Size, .Font.Style, GraphicsUnit.Point, LANGUAGE.CurrentCharSet)
            ' An unset caption falls back to translated text.
            If m_sTitleCaption = vbNullString Then
                .Text = TRANSLATION.text(10553, "")
            Else
                .Text = m_sTitleCaption
            End If
        End With

        ' Places the minimize image in the top-right corner, 2 px from the top and 4 px from the
        ' right edge.
        With Me.imgMinimize
            .Top = 2 '* TwipsPerPixelY
            .Left = Me.Width - .Width - 4 '* TwipsPerPixelX
            .Cursor = Windows.Forms.Cursors.Arrow
        End With

        ' The file label, the per-file bar and the total bar are stacked with 16 px gaps; both
        ' bars copy the label's width and height.
        With lblFile
            .Left = 8 '* TwipsPerPixelX
            .Top = lblTitle.Height + 16 '* TwipsPerPixelY
            .Width = Me.Width - 16 '* TwipsPerPixelX
            .Font = New Font(LANGUAGE.CurrentFont, .Font.Size, .Font.Style, GraphicsUnit.Point, LANGUAGE.CurrentCharSet)
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
            .Text = vbNullString
        End With

        With prbFileSaving
            .Left = 8 '* TwipsPerPixelX
            .Top = lblFile.Top + lblFile.Height + 16 '* TwipsPerPixelY
            .Height = lblFile.Height '* TwipsPerPixelY
            .Width = lblFile.Width '* TwipsPerPixelX 
        End With

        With prbFileSavingTotal
            .Left = 8 '* TwipsPerPixelX
            .Top = prbFileSaving.Top + prbFileSaving.Height + 16 '* TwipsPerPixelY
            .Height = lblFile.Height '* TwipsPerPixelY
            .Width = lblFile.Width '* TwipsPerPixelX 
        End With

        With ucBtnCancel
            .FontName = LANGUAGE.CurrentFont
            .Caption = TRANSLATION.text(10522, "")
            .CharSet = LANGUAGE.CurrentCharSet
            ' Centers the Cancel button: (15*W/2 - 15*w/2)/15 reduces to (W - w)/2, so a 400 px
            ' form and a 100 px button give Left = 150.
            .Left = (15 * Me.Width / 2 - 15 * .Width / 2) / 15
        End With

        SetButtonProperties(ucBtnCancel, 1000)

        m_sConvertText = TRANSLATION.text(11136, "")

        ' Enabling the timer defers the work to timerStart_Tick, which runs from the message loop
        ' after Load has returned.
        timerStart.Enabled = True

        m_sFileNameGroup = TRANSLATION.text(10581, "") 'Group
        ' An empty translation falls back to the English word so file names still get a prefix.
        If m_sFileNameGroup = vbNullString Then m_sFileNameGroup = "Group"

        m_sFileNamePair = TRANSLATION.text(11316, "") 'Pair
        If m_sFileNamePair = vbNullString Then m_sFileNamePair = "Pair"
    End Sub

    ''' <summary>
    ''' Cancel is read and written back unchanged, so this handler leaves closing as requested.
    ''' </summary>
    Private Sub frmConvertBG_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' The minimize image uses imgMBMinimize index 0 at rest, 1 when hovered and 2 while pressed.
    ''' </summary>
    Private Sub imgMinimize_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles imgMinimize.Click
        WindowState = FormWindowState.Minimized
    End Sub

    Private Sub imgMinimize_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgMinimize.MouseDown
        imgMinimize.Image = imgMBMinimize.Item(2).Image
    End Sub

    Private Sub imgMinimize_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgMinimize.MouseMove
        SetButtonHilit(imgMinimize)
    End Sub

    Private Sub imgMinimize_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgMinimize.MouseUp
        imgMinimize.Image = imgMBMinimize.Item(0).Image
    End Sub

    ''' <summary>
    ''' lblTitle matches no case in SetButtonHilit, so hovering over the form body just resets the
    ''' button images.
    ''' </summary>
    Private Sub frmConvertBG_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        SetButtonHilit(lblTitle)
    End Sub

    Private Sub lblTitle_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
        ' MouseButtons.Left is &H100000, so integer division yields 1 for the left button and 2
        ' for the right.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim X As Single = 15 * eventArgs.X
        Dim Y As Single = 15 * eventArgs.Y
        If Button = 1 Then
            MOVE_OFFSET_X = X
            MOVE_OFFSET_Y = Y
        End If

    End Sub

    ''' <summary>
    ''' Dragging the title moves the form by the pointer's shift since mouse-down: pressing at X=10
    ''' px stores 150, moving to X=14 px gives 210, so Left grows by (210-150)/15 = 4 px.
    ''' </summary>
    Private Sub lblTitle_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim X As Single = 15 * eventArgs.X
        Dim Y As Single = 15 * eventArgs.Y

        If Button = 1 Then
            ' Moving is skipped while the form is minimized or maximized.
            If WindowState = FormWindowState.Normal Then
                Me.SetBounds(Me.Left + (X - MOVE_OFFSET_X) / 15, Me.Top + (Y - MOVE_OFFSET_Y) / 15, 0, 0, Windows.Forms.BoundsSpecified.X Or Windows.Forms.BoundsSpecified.Y)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Handles encoder progress reports: a True Cancel raises ConvertCancelled; otherwise the
    ''' per-file bar gets the percentage, e.g. 2500 of 10000 samples sets 25. The totalSamples &gt;
    ''' 0 test avoids dividing by zero. DoEvents lets the form repaint and process clicks between
    ''' reports.
    ''' </summary>
    Private Sub m_cEncoder_Progress(ByVal samplesDone As Integer, ByVal totalSamples As Integer, ByRef Cancel As Boolean)
        If Cancel Then
            RaiseEvent ConvertCancelled()
        Else
            If totalSamples > 0 Then prbFileSaving.Value = samplesDone / totalSamples * 100
            If Not progressEventRaised Then
                RaiseEvent ConvertProgress()
                progressEventRaised = True
            End If
        End If
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Disabling the timer first makes this a one-shot start.
    ''' </summary>
    Private Sub timerStart_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timerStart.Tick
        timerStart.Enabled = False
        If m_bCollectTheFilesFirst Then
            ' With collection first, UI.cFiles is rebuilt; if no WAV file qualifies, the run ends
            ' with ConvertFinished and nothing is converted.
            UI.ClearCollection(UI.cFiles)
            If Not SetFilesToCopyBackground() Then
                RaiseEvent ConvertFinished()
            Else
                ' Sets the destination type from the default save format, which decides which
                ' passes startConverting runs.
                UI.lBackgroundCollectionDestFileType = UI.iDefaultSaveFormat
                startConverting()
            End If
        Else
            startConverting()
        End If
    End Sub
    Private Sub ucBtnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnCancel.Click
        ' Cancel acts only when the destination type is WMV: the conversion stops after the current file.
        If UI.lBackgroundCollectionDestFileType = clsFile.FILE_TYPE.WMV Then
            m_bInterrupted = True
        End If
    End Sub

    ''' <summary>
    ''' Skips the work when the same control is hovered again; otherwise resets both images, applies
    ''' the hover image chosen by control name and remembers the control.
    ''' </summary>
    Private Sub SetButtonHilit(ByRef cHilitControl As System.Windows.Forms.Control)
        If Not m_cLastHilit Is Nothing Then
            If m_cLastHilit.Name = cHilitControl.Name Then
                Exit Sub
            End If
        End If
        UnhilitControls()
        Select Case cHilitControl.Name
            Case "ucBtnCancel"
                ucBtnCancel.ButtonUpPicture = frmDigiLab.imgBtn1000.Item(1).Image
            Case "imgMinimize"
                imgMinimize.Image = imgMBMinimize.Item(1).Image 'imgMinimizeHil
        End Select
        m_cLastHilit = cHilitControl
    End Sub

    ''' <summary>
    ''' Resets both the Cancel and minimize images to their rest state, but only while Cancel is
    ''' enabled; a disabled button keeps whatever images are showing.
    ''' </summary>
    Public Sub UnhilitControls()
        If ucBtnCancel.Enabled Then
            ucBtnCancel.ButtonUpPicture = frmDigiLab.imgBtn1000.Item(0).Image
            imgMinimize.Image = imgMBMinimize.Item(0).Image
        End If
    End Sub

    Private Sub ucBtnCancel_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnCancel.MouseMove
        SetButtonHilit(ucBtnCancel)
    End Sub

    ''' <summary>
    ''' Receives converter messages by code and stores their values in UI fields that
    ''' startConverting reads.
    ''' </summary>
    Private Sub Convert_OnMessage(ByVal msg As Integer, ByVal param As Integer)

        Select Case msg
            Case 1 'CNV_DONE
                ' Done doesn't overwrite state 3, so an error followed by done still leaves the
                ' error state for the wait loop to see.
                If UI.TestFileSavingState <> 3 Then
                    APPLOG.WriteLine("doCommand finished")
                    UI.TestFileSavingState = 1
                End If
            Case 2 'CNV_FILELENGTH
                ' Stores the file length as the denominator for the position ratio.
                UI.TestFileSize = param
            Case 3 'CNV_FILEPOS
                UI.TestFileSavePos = param
                Try
                    ' The bar takes position/size of its maximum, e.g. 512000 of 2048000 with
                    ' Maximum 100 gives 25. Exceptions, such as a value outside the bar's range,
                    ' are swallowed, leaving the bar unchanged.
                    prbFileSaving.Value = UI.TestFileSavePos / UI.TestFileSize * prbFileSaving.Maximum
                Catch ex As Exception

                End Try

            Case 4 'CNV_ERROR
                APPLOG.WriteLine("doCommand error")
                APPLOG.WriteLine("CNV_ERROR 2.")
                UI.TestFileError = param
                ' State 3 ends the wait loop in startConverting for the current file.
                UI.TestFileSavingState = 3
        End Select


    End Sub

    ''' <summary>
    ''' Scans the session's track folder, adds one clsFile to UI.cFiles per qualifying WAV file or
    ''' per group or pair, and returns True when at least one entry was added. Existing output files
    ''' with the chosen names are deleted as entries are added.
    ''' </summary>
    Private Function SetFilesToCopyBackground() As Boolean
        Dim oFile As clsFile
        Dim sName As String
        Dim sExt As String
        Dim sShortName As String
        Dim lNumberOfFiles As Short = 0
        Dim sFileNameGroup As String
        Dim vStudentTrackfolder As String
        Dim i As Integer
        Dim bExists As Boolean
        Dim sFileNameTmp As String
        Dim lTempInt As Integer
        Dim sRoleName As String

        ' aGrPair and aGrMember grow by one after each stored value, so their last slot is empty
        ' and the lookups over 0 To UBound - 1 see only filled slots.
        Dim aGrPair(), aGrMember(), lGrMemberCount As Short

        Dim oStd2 As New clsStudent
        Dim oStudent As New clsStudent
        Dim oMember As New clsStudent

        aGrPair = New Short(0) {}
        aGrMember = New Short(0) {}
        lGrMemberCount = 0

        Dim oFSO As Scripting.FileSystemObject = New Scripting.FileSystemObject
        vStudentTrackfolder = m_oCurrentSession.sStudentTrackFolder
        Dim oFolder As Scripting.Folder = oFSO.GetFolder(vStudentTrackfolder)

        For Each oTrackFile As Scripting.File In oFolder.Files
            sName = oTrackFile.Name
            ' Takes the last three characters: "Ann.wav" has length 7, so Mid(sName, 5, 3) is
            ' "wav". Only all-lower and all-upper extensions match.
            sExt = Mid(sName, Len(sName) - 2, 3)
            If sExt = "wav" Or sExt = "WAV" Then
                ' Drops the four-character ".wav" suffix, so "Ann.wav" becomes "Ann".
                sShortName = Mid(sName, 1, Len(sName) - 4)
                ' For activity type 2022 every WAV file becomes an MP3 entry without matching it
                ' to a group member.
                If m_oCurrentSession.ActivityType = 2022 Then
                    oFile = New clsFile
                    With oFile
                        .FileName = sShortName & ".MP3"
                        .FileNameCopyFrom = sName
                        .FilePathCopyFrom = vStudentTrackfolder & "\"
                        ' sRefKey and the collection key are both the current count, so entries
                        ' get 0, 1, 2 and so on in scan order.
                        .sRefKey = UI.cFiles.Count
                        .bSaved = False
                        .bStereo = False
                        .bSaveTag = True
                    End With
                    UI.cFiles.Add(oFile, UI.cFiles.Count)
                    lNumberOfFiles = lNumberOfFiles + 1
                Else
                    Dim bVolt As Boolean = False
                    ' Matches a member of this session by name or entered ID; when several match,
                    ' the last one in GROUP.cGroupMembers ends up in oStd2.
                    For Each oStudent In GROUP.cGroupMembers
                        If oStudent.lSessionID = m_oCurrentSession.lSessionID Then
                            If oStudent.sStudentName = sShortName Or oStudent.sEnteredID = sShortName Then
                                oStd2 = oStudent
                                bVolt = True
                            End If
                        End If
                    Next
                    If bVolt Then
                        oFile = New clsFile
                        With oFile
                            .FileName = sShortName & ".MP3"
                            .FileNameCopyFrom = sName
                            .FilePathCopyFrom = vStudentTrackfolder & "\"
                            .sRefKey = UI.cFiles.Count
                            .bSaved = False
                            .bStereo = False
                            .bSaveTag = True
                        End With
                        Dim sStudentName As String = ""
                        ' With bSaveToOneFile, types 2004 and 2009 produce one entry per pair or
                        ' group instead of one per WAV file.
                        If (m_oCurrentSession.ActivityType = 2004 Or m_oCurrentSession.ActivityType = 2009) And UI.bSaveToOneFile Then
                            If m_oCurrentSession.ActivityType = 2004 Then
                                bExists = False
                                ' Type 2004: the first WAV file of a pair ID adds the entry and
                                ' records the ID; later members of that pair add nothing.
                                For i = 0 To UBound(aGrPair) - 1
                                    If aGrPair(i) = oStd2.lPairID Then bExists = True
                                Next
                                If Not bExists Then
                                    If UI.bDetailedFileNames Then
                                        sStudentName = " (" & GetGroupMemberNames(oStd2) & ")"
                                    Else
                                        sStudentName = " " & oStd2.lPairID
                                    End If
                                    ' sStudentName starts with a space, so non-detailed names read
                                    ' "Group" & " " & " 3" & ".MP3", i.e. "Group  3.MP3".
                                    sFileNameGroup = m_sFileNameGroup & " " & sStudentName & ".MP3"
                                    oFile.FileName = sFileNameGroup
                                    UI.cFiles.Add(oFile, UI.cFiles.Count)
                                    lNumberOfFiles = lNumberOfFiles + 1
                                    If FileExists(oFile.FilePathCopyFrom & oFile.FileName) Then DeleteFile(oFile.FilePathCopyFrom & oFile.FileName)
                                    aGrPair(lGrMemberCount) = oStd2.lPairID
                                    lGrMemberCount = lGrMemberCount + 1
                                    ReDim Preserve aGrPair(lGrMemberCount)
                                End If
                            Else
                                Dim lMembersInPair As Integer = 0
                                ' Counts members across GROUP.cGroupMembers sharing this pair ID,
                                ' without filtering by session.
                                For Each oMember In GROUP.cGroupMembers
                                    If oMember.lPairID = oStd2.lPairID Then
                                        lMembersInPair = lMembersInPair + 1
                                    End If
                                Next

                                ' Two-member pairs: the first member's file only records the pair,
                                ' and the second finds it and adds a "Pair" entry. For pair 5 with
                                ' files A then B, A records 5 and B adds "Pair 5.MP3".
                                If lMembersInPair = 2 Then
                                    bExists = False

                                    For i = 0 To UBound(aGrPair) - 1
                                        If aGrPair(i) = oStd2.lPairID Then
                                            bExists = True
                                            lTempInt = i
                                        End If
                                    Next
                                    If bExists Then
                                        If UI.bDetailedFileNames Then
                                            sStudentName = " (" & GetGroupMemberNames(oStd2) & ")"
                                        Else
                                            sStudentName = " " & oStd2.lPairID
                                        End If
                                        sFileNameGroup = m_sFileNamePair & sStudentName & ".MP3"
                                        oFile.FileName = sFileNameGroup
                                        UI.cFiles.Add(oFile, UI.cFiles.Count)
                                        lNumberOfFiles = lNumberOfFiles + 1
                                        If FileExists(oFile.FilePathCopyFrom & oFile.FileName) Then DeleteFile(oFile.FilePathCopyFrom & oFile.FileName)
                                    Else
                                        aGrMember(lGrMemberCount) = oStd2.lStudentID
                                        aGrPair(lGrMemberCount) = oStd2.lPairID
                                        lGrMemberCount = lGrMemberCount + 1
                                        ReDim Preserve aGrPair(lGrMemberCount)
                                        ReDim Preserve aGrMember(lGrMemberCount)
                                    End If
                                Else
                                    ' Other member counts: the first file of the pair records
                                    ' every member with that pair ID at once and adds one "Group"
                                    ' entry, so later members find the ID and add nothing.
                                    bExists = False
                                    For i = 0 To UBound(aGrPair) - 1
                                        If aGrPair(i) = oStd2.lPairID Then
                                            bExists = True
                                        End If
                                    Next
                                    If Not bExists Then
                                        sFileNameTmp = ""
                                        For Each oMember In GROUP.cGroupMembers
                                            If oMember.lPairID = oStd2.lPairID Then
                                                sFileNameTmp = sFileNameTmp & "-" & oMember.lStudentID + 1
                                                aGrMember(lGrMemberCount) = oMember.lStudentID
                                                aGrPair(lGrMemberCount) = oMember.lPairID
                                                lGrMemberCount = lGrMemberCount + 1
                                                ReDim Preserve aGrPair(lGrMemberCount)
                                                ReDim Preserve aGrMember(lGrMemberCount)
                                            End If
                                        Next
                                        If UI.bDetailedFileNames Then
                                            sStudentName = " (" & GetGroupMemberNames(oStd2) & ")"
                                        Else
                                            sStudentName = " " & oStd2.lPairID
                                        End If
                                        sFileNameGroup = m_sFileNameGroup & sStudentName & ".MP3"
                                        oFile.FileName = sFileNameGroup
                                        UI.cFiles.Add(oFile, UI.cFiles.Count)
                                        lNumberOfFiles = lNumberOfFiles + 1
                                        If FileExists(oFile.FilePathCopyFrom & oFile.FileName) Then DeleteFile(oFile.FilePathCopyFrom & oFile.FileName)
                                    End If
                                End If
                            End If
                        Else
                            ' Types 2016 and 2017 append the role name and the date as year, month
                            ' and day, with month and day zero-padded by Right("0" & n, 2), so 3
                            ' becomes "03".
                            If (m_oCurrentSession.ActivityType = 2016 Or m_oCurrentSession.ActivityType = 2017) Then
                                If UI.bDetailedFileNames Then
                                    Dim dt As Date = Now
                                    Select Case oStd2.STS_Role
                                        Case clsStudent.STS_TYPE.INTERPRETER
                                            sRoleName = "Interpreter"
                                        Case clsStudent.STS_TYPE.DELEGATE_Renamed
                                            sRoleName = TRANSLATION.text(11118, "")
                                        Case clsStudent.STS_TYPE.OBSERVER
                                            sRoleName = TRANSLATION.text(11117, "")
                                    End Select

                                    sStudentName = "_" & sRoleName & "_" & Year(dt) & Strings.Right("0" & Month(dt), 2) & Strings.Right("0" & DateAndTime.Day(dt), 2)
                                Else
                                    sStudentName = ""
                                End If
                                oFile.FileName = sShortName & sStudentName & ".MP3"
                            Else
                                ' Type 2010 is read from the session looked up by UI.sActiveTab,
                                ' and names the file by the member's entered ID instead of the WAV
                                ' file's base name.
                                If UI.cSessions.Item(UI.sActiveTab).ActivityType = 2010 Then
                                    sShortName = oStd2.sEnteredID
                                    sStudentName = ""
                                Else
                                    If UI.bDetailedFileNames Then
                                        Dim dt As Date = Now
                                        ' Detailed names append a double underscore and the
                                        ' zero-padded year-month-day date.
                                        sStudentName = "__" & Year(dt) & Strings.Right("0" & Month(dt), 2) & Strings.Right("0" & DateAndTime.Day(dt), 2)
                                    Else
                                        sStudentName = ""
                                    End If
                                End If
                                oFile.FileName = sShortName & sStudentName & ".MP3"
                            End If
                            ' Adds the per-student entry and deletes any existing file in the
                            ' track folder with the target name.
                            UI.cFiles.Add(oFile, UI.cFiles.Count)
                            lNumberOfFiles = lNumberOfFiles + 1
                            If FileExists(oFile.FilePathCopyFrom & oFile.FileName) Then DeleteFile(oFile.FilePathCopyFrom & oFile.FileName)
                        End If
                    End If
                End If
            End If
        Next
        ' The function result stays False unless at least one entry was added.
        If lNumberOfFiles > 0 Then SetFilesToCopyBackground = True
    End Function

    ''' <summary>
    ''' Converts UI.cFiles in up to two passes chosen by UI.lBackgroundCollectionDestFileType, then
    ''' optionally deletes WAV files, resets the destination type and raises ConvertFinished. An
    ''' empty list ends the run immediately.
    ''' </summary>
    Public Sub startConverting()
        Dim lCurrentNumberOfConvert As Integer
        Dim sTmpargument As String
        Dim sTrackFolder As String
        sTrackFolder = m_oCurrentSession.sStudentTrackFolder
        Dim lFileCount As Integer
        lFileCount = UI.cFiles.Count
        If lFileCount < 1 Then    'no files to save
            RaiseEvent ConvertFinished()
            Exit Sub
        End If

        Dim file As clsFile = New clsFile
        Dim iMP3Bitrate As Integer
        Dim sFolderName As String
        Dim bResult As Boolean
        Dim lCounter As Integer
        Dim sIBSavePath As String
        Dim sArguments As String
        Dim m As Integer

        lCounter = 1

        ' Resets the once-per-run progress flag before any conversion starts.
        progressEventRaised = False
        Dim bFinishedWithConversion As Boolean = False
        '=======================================================

        'If the selected wma file is MP3 then let's convert the files to mp3 to temp folder
        '=======================================================

        If UI.lBackgroundCollectionDestFileType = clsFile.FILE_TYPE.MP3 Then
            bResult = True
            sFolderName = "MP3"
            APPLOG.WriteLine("Audio file converting starts. Converting to: " & sFolderName)

            ' A nonzero default format writes into an "MP3" subfolder, created if missing;
            ' otherwise output goes to the track folder itself and the run counts as finished,
            ' which permits deleting the original WAV files at the end.
            If UI.iDefaultSaveFormat <> 0 Then
                If Not FolderExists(sTrackFolder & "\" & sFolderName) Then
                    APPLOG.WriteLine("4")
                    bResult = CreateFolder(sTrackFolder & "\" & sFolderName)
                End If
                m_sCollectedFilesfolder = sTrackFolder & "\" & sFolderName
            Else
                bResult = True
                m_sCollectedFilesfolder = sTrackFolder
                bFinishedWithConversion = True
            End If

            ' If the subfolder couldn't be created, the MP3 pass is skipped.
            If bResult Then

                For Each file In UI.cFiles
                    ' The percentage is 1 - (Count - done)/Count, i.e. done/Count: with 4 files
                    ' and 1 done it shows 25%, and 0% before the first file.
                    SetWindowText(Me.Handle.ToInt32, m_sConvertText & "  " & (1 - ((UI.cFiles.Count - lCurrentNumberOfConvert) / UI.cFiles.Count)).ToString("#0%"))
                    ' lCounter starts at 1, so the total bar counts the file being started: file 1
                    ' of 4 sets 25% of Maximum.
                    prbFileSavingTotal.Value = lCounter / lFileCount * prbFileSavingTotal.Maximum

                    If file.bSaveTag Then
                        ' Names longer than 34 characters are cut to 30 and given " ..." to fit
                        ' the label.
                        If Len(file.FileNameMP3) > 34 Then
                            lblFile.Text = Space(1) & Strings.Left(file.FileNameMP3, 30) & " ..."
                        Else
                            lblFile.Text = Space(1) & file.FileNameMP3
                        End If
                        Dim strTempFile As String
                        strTempFile = m_sCollectedFilesfolder & "\" & "temp.mp3"

                        sTmpargument = m_sCollectedFilesfolder & "\" & file.FileNameMP3
                        sIBSavePath = m_sCollectedFilesfolder + "\" + file.FileNameMP3

                        ' Quality codes 1, 6 and 2 map to 64, 128 and 192. Any other code leaves
                        ' iMP3Bitrate unchanged, at 0 on the first file.
                        If UI.lMP3EncodeQuality = 1 Then iMP3Bitrate = 64
                        If UI.lMP3EncodeQuality = 6 Then iMP3Bitrate = 128
                        If UI.lMP3EncodeQuality = 2 Then iMP3Bitrate = 192

                        ' MP4 sources or an MP4 destination go through CodecConvert; everything
                        ' else goes through Converter with the bitrate chosen above.
                        If file.FileCopyFrom.ToLower.EndsWith(".mp4") Or UI.lBackgroundCollectionDestFileType = clsFile.FILE_TYPE.MP4 Then
                            AudioConvert.CodecConvert.Convert(file.FileCopyFrom, sIBSavePath, False)
                        Else
                            AudioConvert.Converter.Convert(file.FileCopyFrom, sIBSavePath, True, True, iMP3Bitrate)
                        End If
                        RenameFile(sTmpargument, m_sCollectedFilesfolder + "\" + file.FileNameMP3)
                    End If

                    ' Both counters advance for entries with bSaveTag False too, so skipped
                    ' entries still count toward the percentages.
                    lCounter = lCounter + 1
                    lCurrentNumberOfConvert = lCurrentNumberOfConvert + 1
                Next
            End If
        End If

        '=======================================================

        'If the selected wma file is WMA then let's convert the files to WMA to temp folder
        '=======================================================
        If UI.lBackgroundCollectionDestFileType <> 0 Then
            bResult = True
            sFolderName = "WMA"
            APPLOG.WriteLine("Audio file converting starts. Converting to: " & sFolderName)
            ' The "WMA" subfolder is used only when the default format equals the destination
            ' type; otherwise output goes to the track folder and the run counts as finished.
            If UI.iDefaultSaveFormat = UI.lBackgroundCollectionDestFileType Then
                If Not FolderExists(sTrackFolder & "\" & sFolderName) Then
                    bResult = CreateFolder(sTrackFolder & "\" & sFolderName)
                End If
                m_sCollectedFilesfolder = sTrackFolder & "\" & sFolderName
            Else
                bResult = True
                m_sCollectedFilesfolder = sTrackFolder
                bFinishedWithConversion = True
            End If

            If bResult Then
                ' Clears the shared state that Convert_OnMessage writes, so the wait loop starts
                ' from 0.
                UI.TestFileSavingState = 0
                UI.TestFileSavePos = 0
                For Each file In UI.cFiles
                    SetWindowText(Me.Handle.ToInt32, m_sConvertText & "  " & (1 - ((UI.cFiles.Count - lCurrentNumberOfConvert) / UI.cFiles.Count)).ToString("#0%"))
                    prbFileSavingTotal.Value = CShort(lCounter / lFileCount * prbFileSavingTotal.Maximum)

                    If file.bSaveTag Then
                        If Len(file.FileNameWMA) > 34 Then
                            lblFile.Text = Space(1) & Strings.Left(file.FileNameWMA, 30) & " ..."
                        Else
                            lblFile.Text = Space(1) & file.FileNameWMA
                        End If

                        ' The quoted source and target pair is built for the log line after the
                        ' convert call.
                        sArguments = """" & file.FileCopyFrom & """" & Space(1) & """" & m_sCollectedFilesfolder & "\" & file.FileNameWMA & """"

                        ' The target name follows the destination type: WMV uses FileNameWMA and
                        ' MP4 uses FileNameMP4.
                        If UI.lBackgroundCollectionDestFileType = clsFile.FILE_TYPE.WMV Then
                            sIBSavePath = m_sCollectedFilesfolder + "\" + file.FileNameWMA
                        ElseIf UI.lBackgroundCollectionDestFileType = clsFile.FILE_TYPE.MP4 Then
                            sIBSavePath = m_sCollectedFilesfolder + "\" + file.FileNameMP4
                        End If

                        If UI.lMP3EncodeQuality = 1 Then m = 64
                        If UI.lMP3EncodeQuality = 6 Then m = 128
                        If UI.lMP3EncodeQuality = 2 Then m = 192

                        If file.FileCopyFrom.ToLower.EndsWith(".mp4") Or UI.lBackgroundCollectionDestFileType = clsFile.FILE_TYPE.MP4 Then
                            AudioConvert.CodecConvert.Convert(file.FileCopyFrom, sIBSavePath, False)
                        Else
                            AudioConvert.Converter.Convert(file.FileCopyFrom, sIBSavePath, True, False, m)
                        End If

                        APPLOG.WriteLine("doCommand (bg) started: " & sArguments)
                        ' Pumps messages until Convert_OnMessage moves the state off 0; it sets 1
                        ' on CNV_DONE and 3 on CNV_ERROR, and 2 also ends the wait. DoEvents is
                        ' what lets the Cancel click run meanwhile.
                        While True
                            Select Case UI.TestFileSavingState
                                Case 0
                                    System.Windows.Forms.Application.DoEvents()
                                Case 1
                                    Exit While
                                Case 2
                                    Exit While
                                Case 3
                                    Exit While
                            End Select
                        End While
                        ' Resets the shared state so the next file's wait starts at 0.
                        UI.TestFileSavingState = 0
                        UI.TestFileSavePos = 0
                        ' Cancel is honored only here, after the current file's conversion has
                        ' ended, so the file in progress always completes.
                        If m_bInterrupted Then Exit For

                    End If
                    lCounter = lCounter + 1
                    lCurrentNumberOfConvert = lCurrentNumberOfConvert + 1
                Next
            End If
        End If

        ' WAV deletion needs a pass that wrote into the track folder, no interruption and the
        ' delete option; the pattern uses the folder left by the last pass that ran.
        If bFinishedWithConversion And Not m_bInterrupted Then
            If UI.bEnableDeleteOriginalWavs Then
                DeleteFilesWithWildChar(m_sCollectedFilesfolder & "\*.wav")
            End If
        End If

        APPLOG.WriteLine("Audio file converting ended")
        ' Restores the destination type to the default save format before signaling the end of the
        ' run.
        UI.lBackgroundCollectionDestFileType = UI.iDefaultSaveFormat
        RaiseEvent ConvertFinished()
    End Sub
End Class
