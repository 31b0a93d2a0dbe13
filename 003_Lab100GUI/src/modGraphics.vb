' Provides the student-panel drawing, button and light images, and window-shaping helpers for the
' main lab form frmDigiLab, reading student state from GROUP.cGroupMembers and session state from
' UI. MonitorPair and HilightActiveSessionStudents only rewrite each student's lStudentState and
' lSessionColor, and RefreshStudentIcons later turns those numbers into images, color boxes and
' label states on the form. Because of this split, state changes must be followed by a
' RefreshStudentIcons call before they become visible. The module fields w and h and the shared
' lRefreshStudentIcons_AttemptNum carry remembered picture sizes and the first-pass flag from one
' refresh to the next. The remaining helpers wrap Win32 region, shell-icon and cursor calls.
Imports System.Runtime.InteropServices

'responsible for painting and other UI related issues.
Module modGraphics

    'students state
    Public Const STUD_PIC_PC_OFFSET As Short = 10
    ''' <summary>
    ''' Picture indices into frmDigiLab.imgStud. PC students use the same layout shifted by
    ''' STUD_PIC_PC_OFFSET, so a PC student who is active uses index 2 + 10 = 12. The state numbers
    ''' in lStudentState are a separate code, and RefreshStudentIcons maps them to these indices.
    ''' </summary>
    Public Const STUD_PIC_FAILURE As Short = 0 'the icon is corresponding to control
    Public Const STUD_PIC_NORMAL As Short = 1 'yellow - free
    Public Const STUD_PIC_ACTIVE As Short = 2 'blue - active
    Public Const STUD_PIC_SPEAKING As Short = 3 'green - speaking
    Public Const STUD_PIC_LISTENING As Short = 4 'red - listening
    Public Const STUD_PIC_ABSENT As Short = 5 'dark grey - absent
    Public Const STUD_PIC_UNCHOOSABLE As Short = 6 'light grey - unchoosable
    Public Const STUD_PIC_SOURCE_STUDENT As Short = 7 'source student
    Public Const STUD_PIC_INTERCOM As Short = 8 ' student is messaging / Talking with Intercom.

    'recording status
    Public Const STUD_PIC_REC_BLANK As Short = 0
    ''' <summary>
    ''' Indices into frmDigiLab.imgStudRec, also shifted by STUD_PIC_PC_OFFSET for PC students.
    ''' GetStudRecStatusPictureIndex returns one of these, or 99 when no icon applies.
    ''' </summary>
    Public Const STUD_PIC_REC_REW As Short = 1
    Public Const STUD_PIC_REC_REC As Short = 2
    Public Const STUD_PIC_REC_RECAP As Short = 3
    Public Const STUD_PIC_REC_PLAY As Short = 4
    Public Const STUD_PIC_REC_FF As Short = 5
    Public Const STUD_PIC_REC_STOP As Short = 6
    Public Const STUD_PIC_REC_CALL As Short = 7

    'color definition of text.
    Public Const COLOR_R_TITLE_BACK As Short = 213 'dark red
    ''' <summary>
    ''' Each color is kept as three Short components that are combined with RGB(r, g, b) and turned
    ''' into a Color through ColorTranslator.FromOle, as RefreshStudentIcons does for the
    ''' undefined-session grey.
    ''' </summary>
    Public Const COLOR_G_TITLE_BACK As Short = 43
    Public Const COLOR_B_TITLE_BACK As Short = 30

    Public Const COLOR_R_SESSION_3 As Short = 26 'light blue
    Public Const COLOR_G_SESSION_3 As Short = 147
    Public Const COLOR_B_SESSION_3 As Short = 182

    Public Const COLOR_R_SESSION_2 As Short = 198 'yellow
    Public Const COLOR_G_SESSION_2 As Short = 176
    Public Const COLOR_B_SESSION_2 As Short = 42

    Public Const COLOR_R_SESSION_1 As Short = 167 'light brown
    Public Const COLOR_G_SESSION_1 As Short = 59
    Public Const COLOR_B_SESSION_1 As Short = 55

    Public Const COLOR_R_SESSION_4 As Short = 255 'white
    Public Const COLOR_G_SESSION_4 As Short = 255
    Public Const COLOR_B_SESSION_4 As Short = 255

    Public Const COLOR_R_MENU_COMBO_BACK As Short = 243 'white green
    Public Const COLOR_G_MENU_COMBO_BACK As Short = 248
    Public Const COLOR_B_MENU_COMBO_BACK As Short = 244

    Public Const COLOR_R_MAIN_MENU_UP As Short = 23 'dark grey
    Public Const COLOR_G_MAIN_MENU_UP As Short = 23
    Public Const COLOR_B_MAIN_MENU_UP As Short = 23

    Public Const COLOR_R_MAIN_MENU_HILIT As Short = 88 'half dark grey
    Public Const COLOR_G_MAIN_MENU_HILIT As Short = 81
    Public Const COLOR_B_MAIN_MENU_HILIT As Short = 76

    Public Const COLOR_R_MAIN_MENU_DOWN As Short = 167 'grey
    Public Const COLOR_G_MAIN_MENU_DOWN As Short = 174
    Public Const COLOR_B_MAIN_MENU_DOWN As Short = 179

    Public Const COLOR_R_MAIN_TC_UP As Short = 43 'dark grey
    Public Const COLOR_G_MAIN_TC_UP As Short = 43
    Public Const COLOR_B_MAIN_TC_UP As Short = 43

    Public Const COLOR_R_MAIN_TC_HILIT As Short = 88 'half dark grey
    Public Const COLOR_G_MAIN_TC_HILIT As Short = 81
    Public Const COLOR_B_MAIN_TC_HILIT As Short = 76

    Public Const COLOR_R_MAIN_TC_DOWN As Short = 167 'grey
    Public Const COLOR_G_MAIN_TC_DOWN As Short = 174
    Public Const COLOR_B_MAIN_TC_DOWN As Short = 179

    Public Const COLOR_R_MAIN_TC_DISABLED As Short = 47 'grey
    Public Const COLOR_G_MAIN_TC_DISABLED As Short = 47
    Public Const COLOR_B_MAIN_TC_DISABLED As Short = 47

    Public Const COLOR_R_MAIN_TC_DISABLED_DOWN As Short = 31 'dark dark grey
    Public Const COLOR_G_MAIN_TC_DISABLED_DOWN As Short = 26
    Public Const COLOR_B_MAIN_TC_DISABLED_DOWN As Short = 23

    Public Const COLOR_R_SESSION_SHADE_3 As Short = 163
    Public Const COLOR_G_SESSION_SHADE_3 As Short = 229
    Public Const COLOR_B_SESSION_SHADE_3 As Short = 238


    Public Const COLOR_R_SESSION_SHADE_2 As Short = 237
    Public Const COLOR_G_SESSION_SHADE_2 As Short = 230
    Public Const COLOR_B_SESSION_SHADE_2 As Short = 155

    Public Const COLOR_R_SESSION_SHADE_1 As Short = 221
    Public Const COLOR_G_SESSION_SHADE_1 As Short = 156
    Public Const COLOR_B_SESSION_SHADE_1 As Short = 152

    Public Const COLOR_R_SESSION_SHADE_4 As Short = 255
    Public Const COLOR_G_SESSION_SHADE_4 As Short = 255
    Public Const COLOR_B_SESSION_SHADE_4 As Short = 255

    Public Const COLOR_R_SESSION_UNDEFINED As Short = 177
    Public Const COLOR_G_SESSION_UNDEFINED As Short = 178
    Public Const COLOR_B_SESSION_UNDEFINED As Short = 176

    Public Const COLOR_R_BUTTON_UP As Short = 237
    Public Const COLOR_G_BUTTON_UP As Short = 237
    Public Const COLOR_B_BUTTON_UP As Short = 237

    Public Const COLOR_R_BUTTON_DOWN As Short = 36
    Public Const COLOR_G_BUTTON_DOWN As Short = 26
    Public Const COLOR_B_BUTTON_DOWN As Short = 23

    Public Const COLOR_R_BUTTON_DISABLED As Short = 133
    Public Const COLOR_G_BUTTON_DISABLED As Short = 133
    Public Const COLOR_B_BUTTON_DISABLED As Short = 133

    Public Const COLOR_R_MENU_BACKGROUND As Short = 167 'grey
    Public Const COLOR_G_MENU_BACKGROUND As Short = 174
    Public Const COLOR_B_MENU_BACKGROUND As Short = 179

    Public Const COLOR_R_BM_BG_NORMAL As Short = 46 'dark grey
    Public Const COLOR_G_BM_BG_NORMAL As Short = 51
    Public Const COLOR_B_BM_BG_NORMAL As Short = 56

    Public Const COLOR_R_BM_BG_NORMAL_HILIT As Short = 83 'dark grey
    Public Const COLOR_G_BM_BG_NORMAL_HILIT As Short = 85
    Public Const COLOR_B_BM_BG_NORMAL_HILIT As Short = 88

    Public Const COLOR_R_BM_BG_SET As Short = 212 'yellow
    Public Const COLOR_G_BM_BG_SET As Short = 144
    Public Const COLOR_B_BM_BG_SET As Short = 20

    Public Const COLOR_R_BM_BG_SET_HILIT As Short = 255 'yellow
    Public Const COLOR_G_BM_BG_SET_HILIT As Short = 160
    Public Const COLOR_B_BM_BG_SET_HILIT As Short = 160

    Public Const COLOR_R_INPUT_BACK As Short = 221 'Light Cyan
    Public Const COLOR_G_INPUT_BACK As Short = 231
    Public Const COLOR_B_INPUT_BACK As Short = 239

    Public Const COLOR_R_STUD_NAME As Short = 0 'Black
    Public Const COLOR_G_STUD_NAME As Short = 0
    Public Const COLOR_B_STUD_NAME As Short = 0

    Public Const COLOR_R_STUD_PAIRNAME_HILIT As Short = 255
    Public Const COLOR_G_STUD_PAIRNAME_HILIT As Short = 0
    Public Const COLOR_B_STUD_PAIRNAME_HILIT As Short = 128

    Public Const COLOR_R_STUD_PAIRNAME_NORMAL As Short = 80
    Public Const COLOR_G_STUD_PAIRNAME_NORMAL As Short = 80
    Public Const COLOR_B_STUD_PAIRNAME_NORMAL As Short = 80


    ''' <summary>
    ''' TileTexture and TextWidth multiply pixel sizes by this factor of 15 so they can work in the
    ''' larger units the target controls use.
    ''' </summary>
    Public Const ONE_PIXEL_SIZE As Short = 15
    Public Const ROUNDCORNER_RADIUS As Short = 15
    ''' <summary>
    ''' Ellipse sizes meant for the CreateRounded* helpers, which pass them straight to
    ''' CreateRoundRectRgn as corner width and height.
    ''' </summary>
    Public Const ROUNDCORNER_RADIUS_UI As Short = 49

    ''' <summary>
    ''' Size of a student picture in icon mode, taken from the first connected student that
    ''' RefreshStudentIcons reaches. It is kept across calls so a picture that was stretched to a
    ''' thumbnail can be restored to icon size.
    ''' </summary>
    Private w As Integer = 0
    Private h As Integer = 0

    ''' <summary>
    ''' Small codes that SetButtonProperties accepts in place of a width to pick a special button
    ''' image set (0, 1 and 2 in the Select there).
    ''' </summary>
    Public Const BTN_CLOSE_SESSION As Short = 0
    Public Const BTN_SESSION_CALL As Short = 1
    Public Const BTN_SES_INTRO As Short = 2

    ''' <summary>
    ''' Indices into every imgBtn* picture array. Only UP, DOWN and DISABLED are read in this
    ''' module.
    ''' </summary>
    Public Const BTN_STATE_UP As Short = 0
    Public Const BTN_STATE_HILIT As Short = 1
    Public Const BTN_STATE_DOWN As Short = 2
    Public Const BTN_STATE_DISABLED As Short = 3
    Public Const BTN_STATE_DISABLED_DOWN As Short = 4

    ''' <summary>
    ''' Once SetWindowRgn accepts a region, the system owns the region handle, so callers here pass
    ''' the new region directly and never keep or free it.
    ''' </summary>
    Private Declare Function SetWindowRgn Lib "user32" (ByVal hWnd As Integer, ByVal hRgn As Integer, ByVal bRedraw As Boolean) As Integer
    Private Declare Function CreateRoundRectRgn Lib "gdi32" (ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer, ByVal X3 As Integer, ByVal Y3 As Integer) As Integer


    ''' <summary>
    ''' The layout must match the native shell structure field for field, with fixed 260- and
    ''' 80-character buffers, because SHGetFileInfo writes into it by reference using the size from
    ''' Marshal.SizeOf.
    ''' </summary>
    Private Structure SHFILEINFO
        Dim hIcon As IntPtr
        Dim iIcon As Integer
        Dim dwAttributes As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> Dim szDisplayName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Dim szTypeName As String
    End Structure

    Private Declare Function SHGetFileInfo Lib "shell32.dll" (ByVal pszPath As String, ByVal dwFileAttributes As Integer, ByRef psfi As SHFILEINFO, ByVal cbFileInfo As Integer, ByVal uFlags As Integer) As IntPtr
    Private Declare Function DestroyIcon Lib "user32" (ByVal hIcon As IntPtr) As Boolean

    ''' <summary>
    ''' Shell flags ORed into uFlags. SHGFI_ICON asks for an icon handle in hIcon, and adding
    ''' SHGFI_SMALLICON selects the small size.
    ''' </summary>
    Private Const SHGFI_ICON As Integer = &H100
    Private Const SHGFI_SMALLICON As Integer = &H1
    Private Const SHGFI_LARGEICON As Integer = &H0     ' large icon

    ''' <summary>
    ''' Maps a student's recording state flag to an imgStudRec index before the PC offset is added,
    ''' so RefreshStudentIcons can draw the tape-deck style status.
    ''' </summary>
    Function GetStudRecStatusPictureIndex(ByVal lStudentID As Integer) As Integer

        ' The student is looked up by its ID converted to a string, which is the key the group
        ' collection uses throughout this module.
        Select Case CInt(GROUP.cGroupMembers.Item(CStr(lStudentID)).StudRecState)
            Case 1
                Return modGraphics.STUD_PIC_REC_REW
            Case 2
                Return modGraphics.STUD_PIC_REC_REC
            Case 4
                Return modGraphics.STUD_PIC_REC_RECAP
            Case 8
                Return modGraphics.STUD_PIC_REC_PLAY
            ' A state of 10, which is 8 + 2 as a flag value, is shown with the same record picture
            ' as plain 2.
            Case 10
                Return modGraphics.STUD_PIC_REC_REC
            Case 16
                Return modGraphics.STUD_PIC_REC_FF
            Case 32
                Return modGraphics.STUD_PIC_REC_STOP
            Case Else
                ' Any other value, combined flags included, returns 99. Callers treat 99 as the
                ' blank recording picture.
                Return 99 '' do not show icon for other split states at the moment
        End Select
    End Function

    ''' <summary>
    ''' Gives a Lab100PicButton its disabled, down and up pictures from the image array that matches
    ''' lButtonWidth, and always sets the finger mouse icon. A value outside the listed cases leaves
    ''' the three pictures unchanged, but the mouse icon is still set.
    ''' </summary>
    Public Sub SetButtonProperties(ByRef oButton As Lab100PicButton, ByRef lButtonWidth As Integer)

        With frmDigiLab
            ' Widths from 500 to 3300 choose a generic button of that size. The small values 0, 1
            ' and 2 match BTN_CLOSE_SESSION, BTN_SESSION_CALL and BTN_SES_INTRO, and choose the
            ' close-session, small session-call and green intro images.
            Select Case lButtonWidth
                Case 500
                    oButton.ButtonDisabledPicture = .imgBtn500(BTN_STATE_DISABLED).Image
                    oButton.ButtonDownPicture = .imgBtn500(BTN_STATE_DOWN).Image
                    oButton.ButtonUpPicture = .imgBtn500(BTN_STATE_UP).Image
                Case 1000
                    oButton.ButtonDisabledPicture = .imgBtn1000(BTN_STATE_DISABLED).Image
                    oButton.ButtonDownPicture = .imgBtn1000(BTN_STATE_DOWN).Image
                    oButton.ButtonUpPicture = .imgBtn1000(BTN_STATE_UP).Image
                Case 1100
                    oButton.ButtonDisabledPicture = .imgBtn1100(BTN_STATE_DISABLED).Image
                    oButton.ButtonDownPicture = .imgBtn1100(BTN_STATE_DOWN).Image
                    oButton.ButtonUpPicture = .imgBtn1100(BTN_STATE_UP).Image
                Case 1250
                    oButton.ButtonDisabledPicture = .imgBtn1250(BTN_STATE_DISABLED).Image
                    oButton.ButtonDownPicture = .imgBtn1250(BTN_STATE_DOWN).Image
                    oButton.ButtonUpPicture = .imgBtn1250(BTN_STATE_UP).Image
                Case 1500
                    oButton.ButtonDisabledPicture = .imgBtn1500(BTN_STATE_DISABLED).Image
                    oButton.ButtonDownPicture = .imgBtn1500(BTN_STATE_DOWN).Image
                    oButton.ButtonUpPicture = .imgBtn1500(BTN_STATE_UP).Image
                Case 2000
                    oButton.ButtonDisabledPicture = .imgBtn2000(BTN_STATE_DISABLED).Image
                    oButton.ButtonDownPicture = .imgBtn2000(BTN_STATE_DOWN).Image
                    oButton.ButtonUpPicture = .imgBtn2000(BTN_STATE_UP).Image
                Case 2700
                    oButton.ButtonDisabledPicture = .imgBtn2700(BTN_STATE_DISABLED).Image
                    oButton.ButtonDownPicture = .imgBtn2700(BTN_STATE_DOWN).Image
                    oButton.ButtonUpPicture = .imgBtn2700(BTN_STATE_UP).Image
                Case 3300
                    oButton.ButtonDisabledPicture = .imgBtn3300(BTN_STATE_DISABLED).Image
                    oButton.ButtonDownPicture = .imgBtn3300(BTN_STATE_DOWN).Image
                    oButton.ButtonUpPicture = .imgBtn3300(BTN_STATE_UP).Image
                Case 0
                    oButton.ButtonDisabledPicture = .imgBtnCloseSes(BTN_STATE_DISABLED).Image
                    oButton.ButtonDownPicture = .imgBtnCloseSes(BTN_STATE_DOWN).Image
                    oButton.ButtonUpPicture = .imgBtnCloseSes(BTN_STATE_UP).Image
                Case 1
                    oButton.ButtonDisabledPicture = .imgBtnSesCall_Small(BTN_STATE_DISABLED).Image
                    oButton.ButtonDownPicture = .imgBtnSesCall_Small(BTN_STATE_DOWN).Image
                    oButton.ButtonUpPicture = .imgBtnSesCall_Small(BTN_STATE_UP).Image
                Case 2
                    oButton.ButtonDisabledPicture = .imgBtnGreen3300(BTN_STATE_DISABLED).Image
                    oButton.ButtonDownPicture = .imgBtnGreen3300(BTN_STATE_DOWN).Image
                    oButton.ButtonUpPicture = .imgBtnGreen3300(BTN_STATE_UP).Image
            End Select

            ' Set outside the Select so that every call gets the cursor, whatever width was
            ' passed.
            oButton.MouseIconPicture = .imgICOFinger.Image
        End With

    End Sub

    ''' <summary>
    ''' Ends the call on every session's method form and clears the intercom flag. The on-the-air
    ''' light and the main buttons are left for the caller; SetIntercomLight(False) is the routine
    ''' that also updates them.
    ''' </summary>
    Sub DisconnectAllSessionCalls()
        Dim sess As clsSession = New clsSession

        For Each sess In UI.cSessions
            ' Method forms are keyed by the session ID as a string, so each session in
            ' UI.cSessions must have a matching form or the lookup fails.
            With UI.cMethodForms(CStr(sess.lSessionID))
                .m_bSessionCallConnected = False
                ' The button is released only when it is pressed, which avoids setting a state
                ' that is already off.
                If .ucBtnSessionCall.ButtonState Then
                    .ucBtnSessionCall.ButtonState = False
                End If
            End With
        Next

        ' Cleared after the loop, so it is also reset when there are no sessions.
        UI.bIntercomConnected = False

        sess = Nothing
    End Sub

    ''' <summary>
    ''' Marks the given student's pair inside that student's session as active (state 1) and saves
    ''' each pair member's previous state in lStudentStateOld. With bConnectOthers, the other
    ''' students in the session become listeners (state 3). Without it, they keep their state.
    ''' Students in other sessions are never touched.
    ''' </summary>
    Sub MonitorPair(ByVal lStudentID As Integer, Optional ByVal bConnectOthers As Boolean = False)
        Dim stud As clsStudent = New clsStudent
        With frmDigiLab

            For Each stud In GROUP.cGroupMembers
                ' The session and pair of the target student are read again on every iteration, so
                ' the target student itself matches and is set to state 1 too.
                If stud.lSessionID = GROUP.cGroupMembers.Item(CStr(lStudentID)).lSessionID Then
                    If stud.lPairID = GROUP.cGroupMembers.Item(CStr(lStudentID)).lPairID Then
                        stud.lStudentStateOld = stud.lStudentState
                        stud.lStudentState = 1
                    Else
                        ' The state 0 branch below cannot be reached, because the outer test has
                        ' already required bConnectOthers. Without the flag, other students keep
                        ' their current state.
                        If bConnectOthers Then
                            If bConnectOthers Then
                                stud.lStudentState = 3
                            Else
                                stud.lStudentState = 0
                            End If
                        End If
                    End If
                End If
            Next
        End With
        stud = Nothing
    End Sub

    ''' <summary>
    ''' Rewrites lStudentState and lSessionColor for every connected, present student according to
    ''' the session on the active tab. Students in that session get state 0 and their original
    ''' color. Unassigned students (session 99) get state 8 if they have self access, otherwise 0,
    ''' and keep their original color. Students in other sessions get 8 or 6 and the shaded color.
    ''' RefreshStudentIcons must run afterward to show the result.
    ''' </summary>
    Sub HilightActiveSessionStudents()
        Dim stud As clsStudent = New clsStudent
        Dim lCurSessionID As Short

        ' The active tab key indexes UI.cSessions directly, so sActiveTab must name an existing
        ' session.
        lCurSessionID = CShort(UI.cSessions(UI.sActiveTab).lSessionID)

        For Each stud In GROUP.cGroupMembers
            If stud.bConnected And stud.Present Then
                ' When the active session's ID is 99, every student is skipped and no state
                ' changes.
                If lCurSessionID <> 99 Then
                Else
                    Continue For
                End If
                If stud.lSessionID = lCurSessionID Then
                    stud.lStudentState = 0
                    stud.lSessionColor = stud.lSessionColorOrg
                Else
                    ' Session 99 marks a student with no session. Such students keep full color,
                    ' unlike members of other sessions, who are greyed.
                    If stud.lSessionID = 99 Then
                        If stud.bSelfAccess Then
                            stud.lStudentState = 8
                        Else
                            stud.lStudentState = 0
                        End If
                        stud.lSessionColor = stud.lSessionColorOrg
                    Else
                        If stud.bSelfAccess Then
                            stud.lStudentState = 8
                        Else
                            stud.lStudentState = 6
                        End If
                        ' For example, a student of session 2 while session 1 is active, without
                        ' self access, ends with state 6. RefreshStudentIcons then shows the
                        ' unchoosable picture or the recording picture, and the shaded session
                        ' color.
                        stud.lSessionColor = stud.lSessionColorShade
                    End If
                End If
            End If

        Next
        stud = Nothing
    End Sub

    'Note: this sub draws everything related to the students.
    'Before it did it stuffs it looks the related group collection to see students that are
    'in this session and in the same pair then draws them acordingly.
    Sub RefreshStudentIcons(Optional ByVal lStudID As Integer = -1)

        ' Controls may only be changed on the thread that created frmDigiLab, so a call from a
        ' worker thread is re-sent to that thread with the same argument and returns once it has
        ' run there.
        If frmDigiLab.InvokeRequired Then
            frmDigiLab.Invoke(New Action(Of Integer)(AddressOf RefreshStudentIcons), {lStudID})
        Else
            Dim stud As clsStudent = New clsStudent
            Dim RecStat As Integer
            Dim iActiveCntr As Integer
            Dim isItTheStudent As Boolean
            Dim yOff As Short
            With frmDigiLab

                For Each stud In GROUP.cGroupMembers


                    ' An ID of -1 redraws every student. Any other ID redraws only that student,
                    ' and the loop exits right after it (see the Exit For below).
                    If lStudID = -1 Then
                        '' -1 = ALL Students
                        isItTheStudent = True
                    Else
                        If stud.lStudentID = lStudID Then
                            isItTheStudent = True
                        Else
                            isItTheStudent = False
                        End If
                    End If

                    If isItTheStudent Then
                        yOff = 0
                        ' PC students draw from the second half of each image array. For example,
                        ' a listening PC student uses imgStud(4 + 10) = imgStud(14).
                        If stud.IsPCStudent Then yOff = STUD_PIC_PC_OFFSET

                        If stud.bConnected Then ''true = Student lit
                            ' The size is read only while w and h are still 0, so the icon size
                            ' seen in the first refresh is kept even after pictures are later
                            ' resized to thumbnails.
                            If w = 0 Then w = .picStudent(stud.sRefKey).Width
                            If h = 0 Then h = .picStudent(stud.sRefKey).Height

                            Dim bmp As Bitmap = Nothing
                            ' A thumbnail replaces the icon only when thumbnails are on, the
                            ' student is a PC student, and thumbnails are shown for all sessions
                            ' (99) or for this student's session. Otherwise bmp stays Nothing and
                            ' the state icon path runs.
                            If frmDigiLab.ThumbnailsOn AndAlso stud.IsPCStudent AndAlso (frmDigiLab.ThumbnailsOnSession = 99 OrElse frmDigiLab.ThumbnailsOnSession = stud.lSessionID) Then
                                bmp = stud.bmpThumbnail
                            End If
                            If Not bmp Is Nothing Then
                                If BIG_ICONS Then
                                    ' The picture is moved up so the larger thumbnail grows
                                    ' upward. A width of 86 (or 66 for small icons) is taken to
                                    ' mean it was already moved, which keeps repeated refreshes
                                    ' from shifting it again.
                                    If Not .picStudent(stud.sRefKey).Width = 86 Then .picStudent(stud.sRefKey).Top = .picStudent(stud.sRefKey).Top - 16
                                Else
                                    If Not .picStudent(stud.sRefKey).Width = 66 Then .picStudent(stud.sRefKey).Top = .picStudent(stud.sRefKey).Top - 9
                                End If
                                ' The picture box takes the bitmap's own size and the session
                                ' color box is hidden, so the state and color logic below does not
                                ' apply to thumbnail pictures, apart from the color and overlays
                                ' set later.
                                .picStudent(stud.sRefKey).Image = bmp
                                .picStudent(stud.sRefKey).Width = bmp.Width
                                .picStudent(stud.sRefKey).Height = bmp.Height
                                .txtStudentColor(stud.sRefKey).Hide()
                            Else

                                If BIG_ICONS Then
                                    ' This reverses the upward shift only when the width still
                                    ' shows the thumbnail layout, then restores the cached icon
                                    ' size from w and h and shows the color box again.
                                    If .picStudent(stud.sRefKey).Width = 86 Then .picStudent(stud.sRefKey).Top = .picStudent(stud.sRefKey).Top + 16
                                    .picStudent(stud.sRefKey).Width = w
                                    .picStudent(stud.sRefKey).Height = h
                                    .txtStudentColor(stud.sRefKey).Show()
                                Else
                                    If .picStudent(stud.sRefKey).Width = 66 Then .picStudent(stud.sRefKey).Top = .picStudent(stud.sRefKey).Top + 9
                                    .picStudent(stud.sRefKey).Width = w
                                    .picStudent(stud.sRefKey).Height = h
                                    .txtStudentColor(stud.sRefKey).Show()

                                End If


                                ' These are state codes, not picture indices. 0 is in a session, 1
                                ' is active, 2 is speaking, 3 is listening, 5 is absent, 6 is
                                ' another session, 7 is intercom and 8 is self access. Each branch
                                ' compares the current image and assigns only when it differs,
                                ' which avoids needless repaints.
                                Select Case stud.lStudentState
                                    Case 0 '' Student is in a session
                                        ' With recording statuses on, a student in the session
                                        ' shows the recording picture instead of the plain yellow
                                        ' icon, and a result of 99 shows the blank recording
                                        ' picture.
                                        If UI.bShowRecStatuses Then
                                            RecStat = GetStudRecStatusPictureIndex(stud.lStudentID)
                                            If RecStat = 99 Then
                                                If Not .picStudent(stud.sRefKey).Image.Equals((.imgStudRec(CShort(STUD_PIC_REC_BLANK + yOff)).Image)) Then
                                                    .picStudent(stud.sRefKey).Image = .imgStudRec(CShort(STUD_PIC_REC_BLANK + yOff)).Image
                                                End If
                                            Else
                                                If Not .picStudent(stud.sRefKey).Image.Equals((.imgStudRec(CShort(RecStat + yOff)).Image)) Then
                                                    .picStudent(stud.sRefKey).Image = .imgStudRec(CShort(RecStat + yOff)).Image
                                                End If
                                            End If
                                        Else
                                            If Not .picStudent(stud.sRefKey).Image.Equals((.imgStud(CShort(STUD_PIC_NORMAL + yOff)).Image)) Then
                                                .picStudent(stud.sRefKey).Image = .imgStud(CShort(STUD_PIC_NORMAL + yOff)).Image
                                            End If
                                        End If

                                    Case 1
                                        ' The student paired with the teacher keeps the normal
                                        ' picture even when active. The active counter is still
                                        ' increased, which keeps the monitor panel open.
                                        If bIsTeacherPair And lTeacherPairStudentID = stud.lStudentID Then
                                            If Not .picStudent(stud.sRefKey).Image.Equals((.imgStud(CShort(STUD_PIC_NORMAL + yOff)).Image)) Then
                                                .picStudent(stud.sRefKey).Image = .imgStud(CShort(STUD_PIC_NORMAL + yOff)).Image
                                            End If
                                        Else
                                            If Not .picStudent(stud.sRefKey).Image.Equals((.imgStud(CShort(STUD_PIC_ACTIVE + yOff)).Image)) Then
                                                .picStudent(stud.sRefKey).Image = .imgStud(CShort(STUD_PIC_ACTIVE + yOff)).Image
                                            End If
                                        End If
                                        ' States 1, 3 and 7 count as active. A count of zero after
                                        ' a full refresh hides the monitor and record panels
                                        ' below.
                                        iActiveCntr += 1
                                    Case 3
                                        If Not .picStudent(stud.sRefKey).Image.Equals((.imgStud(CShort(STUD_PIC_LISTENING + yOff)).Image)) Then
                                            .picStudent(stud.sRefKey).Image = .imgStud(CShort(STUD_PIC_LISTENING + yOff)).Image
                                        End If
                                        iActiveCntr += 1
                                    Case 7
                                        If bIsTeacherPair And lTeacherPairStudentID = stud.lStudentID Then
                                            If Not .picStudent(stud.sRefKey).Image.Equals((.imgStud(CShort(STUD_PIC_NORMAL + yOff)).Image)) Then
                                                .picStudent(stud.sRefKey).Image = .imgStud(CShort(STUD_PIC_NORMAL + yOff)).Image
                                            End If
                                        Else
                                            If Not .picStudent(stud.sRefKey).Image.Equals((.imgStud(CShort(STUD_PIC_INTERCOM + yOff)).Image)) Then
                                                .picStudent(stud.sRefKey).Image = .imgStud(CShort(STUD_PIC_INTERCOM + yOff)).Image
                                            End If
                                        End If
                                        iActiveCntr += 1
                                    Case 2
                                        If Not .picStudent(stud.sRefKey).Image.Equals((.imgStud(CShort(STUD_PIC_SPEAKING + yOff)).Image)) Then
                                            .picStudent(stud.sRefKey).Image = .imgStud(CShort(STUD_PIC_SPEAKING + yOff)).Image
                                        End If
                                    ' Students of other sessions show recording status the same
                                    ' way as state 0 when statuses are on, and otherwise the
                                    ' light-grey unchoosable picture.
                                    Case 6
                                        If UI.bShowRecStatuses Then
                                            RecStat = GetStudRecStatusPictureIndex(stud.lStudentID)
                                            If RecStat = 99 Then
                                                If Not .picStudent(stud.sRefKey).Image.Equals((.imgStudRec(CShort(STUD_PIC_REC_BLANK + yOff)).Image)) Then
                                                    .picStudent(stud.sRefKey).Image = .imgStudRec(CShort(STUD_PIC_REC_BLANK + yOff)).Image
                                                End If
                                            Else
                                                If Not .picStudent(stud.sRefKey).Image.Equals((.imgStudRec(CShort(RecStat + yOff)).Image)) Then
                                                    .picStudent(stud.sRefKey).Image = .imgStudRec(CShort(RecStat + yOff)).Image
                                                End If
                                            End If
                                        Else
                                            If Not .picStudent(stud.sRefKey).Image.Equals((.imgStud(CShort(STUD_PIC_UNCHOOSABLE + yOff)).Image)) Then
                                                .picStudent(stud.sRefKey).Image = .imgStud(CShort(STUD_PIC_UNCHOOSABLE + yOff)).Image
                                            End If
                                        End If
                                    ' Self-access students look normal until a self-access call is
                                    ' connected, and then they show the listening picture.
                                    Case 8
                                        If Not UI.bSACallConnected Then
                                            If Not .picStudent(stud.sRefKey).Image.Equals((.imgStud(CShort(STUD_PIC_NORMAL + yOff)).Image)) Then
                                                .picStudent(stud.sRefKey).Image = .imgStud(CShort(STUD_PIC_NORMAL + yOff)).Image
                                            End If
                                        Else
                                            If Not .picStudent(stud.sRefKey).Image.Equals((.imgStud(CShort(STUD_PIC_LISTENING + yOff)).Image)) Then
                                                .picStudent(stud.sRefKey).Image = .imgStud(CShort(STUD_PIC_LISTENING + yOff)).Image
                                            End If
                                        End If
                                    Case 5
                                        If Not .picStudent(stud.sRefKey).Image.Equals((.imgStud(CShort(STUD_PIC_ABSENT + yOff)).Image)) Then
                                            .picStudent(stud.sRefKey).Image = .imgStud(CShort(STUD_PIC_ABSENT + yOff)).Image
                                        End If
                                End Select
                            End If

                            ' The color box shows white for unassigned students with self access
                            ' and the undefined grey for other unassigned ones. Otherwise it shows
                            ' the student's current lSessionColor, which
                            ' HilightActiveSessionStudents may have set to the shaded variant.
                            If stud.lSessionID = 99 Then
                                If stud.bSelfAccess Then
                                    .txtStudentColor(stud.sRefKey).BackColor = System.Drawing.Color.White
                                Else
                                    .txtStudentColor(stud.sRefKey).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(COLOR_R_SESSION_UNDEFINED, COLOR_G_SESSION_UNDEFINED, COLOR_B_SESSION_UNDEFINED))
                                End If
                            Else
                                .txtStudentColor(stud.sRefKey).BackColor = System.Drawing.ColorTranslator.FromOle(stud.lSessionColor)
                            End If

                            ' The state is compared with the picture constant STUD_PIC_ABSENT,
                            ' whose value 5 is also the absent state code. An absent student is
                            ' removed from its session and pair by setting both IDs to 99, so this
                            ' refresh changes the model as well as the view.
                            If stud.lStudentState = STUD_PIC_ABSENT Then
                                .lblStudentName(stud.sRefKey).Enabled = False
                                .lblStudentPair(stud.sRefKey).Text = Nothing
                                stud.lSessionID = 99
                                stud.lPairID = 99
                            Else
                                .lblStudentName(stud.sRefKey).Enabled = True
                                ' The pair label is enabled again only when it has text. A cleared
                                ' pair label stays disabled.
                                If Not .lblStudentPair(stud.sRefKey).Text = Nothing Then .lblStudentPair(stud.sRefKey).Enabled = True
                            End If

                            ' The source-student overlay needs at least one session and an active
                            ' session whose source student ID is not 99.
                            If UI.cSessions.Count > 0 Then


                                '------------------------------------------------------
                                '' display a source student icon
                                '------------------------------------------------------
                                If Not UI.ActiveSession.lSourceStudentID = 99 Then
                                    If isSourceStudent(stud) Then
                                        If Not .picStudent(stud.sRefKey).Image.Equals((.imgStud(CShort(STUD_PIC_SOURCE_STUDENT + yOff)).Image)) Then

                                            ' While the on-the-air light is on, the source picture
                                            ' is suppressed and the state picture chosen above
                                            ' stays.
                                            If Not UI.OnTheAirLight Then
                                                .picStudent(stud.sRefKey).Image = .imgStud(CShort(STUD_PIC_SOURCE_STUDENT + yOff)).Image
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                            ' Checked last, so a pending teacher call overrides every other
                            ' picture, a thumbnail included.
                            If stud.bTeacherCall Then
                                If Not .picStudent(stud.sRefKey).Image.Equals((.imgStudRec(CShort(STUD_PIC_REC_CALL + yOff)).Image)) Then
                                    .picStudent(stud.sRefKey).Image = .imgStudRec(CShort(STUD_PIC_REC_CALL + yOff)).Image
                                End If
                            End If
                        Else
                            ' A disconnected student is drawn as a failure only after the first
                            ' full refresh has finished. On the very first pass, before the flag
                            ' is set at the end, a disconnected student is shown with the normal
                            ' icon and enabled labels.
                            If lRefreshStudentIcons_AttemptNum <> 0 Then
                                .picStudent(stud.sRefKey).Image = .imgStud(CShort(STUD_PIC_FAILURE + yOff)).Image
                                .picStudent(stud.sRefKey).Enabled = True
                                .lblStudentName(stud.sRefKey).Enabled = False
                                .lblStudentPair(stud.sRefKey).Enabled = False
                            Else
                                If stud.bSelfAccess Then
                                    .txtStudentColor(stud.sRefKey).BackColor = System.Drawing.Color.White
                                Else
                                    .txtStudentColor(stud.sRefKey).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(COLOR_R_SESSION_UNDEFINED, COLOR_G_SESSION_UNDEFINED, COLOR_B_SESSION_UNDEFINED))
                                End If
                                .picStudent(stud.sRefKey).Image = .imgStud(CShort(STUD_PIC_NORMAL + yOff)).Image
                                .picStudent(stud.sRefKey).Enabled = True
                                .lblStudentName(stud.sRefKey).Enabled = True
                                .lblStudentPair(stud.sRefKey).Enabled = True
                            End If
                        End If
                        ' The name label is rewritten for every student processed, whether it is
                        ' connected or not.
                        WriteShortName(stud.sStudentName, .lblStudentName(stud.sRefKey))
                    End If

                    ' When a single student was requested, the loop stops here. If the ID matches
                    ' no student, the loop runs to the end without drawing anything.
                    If isItTheStudent And Not (lStudID = -1) Then
                        Exit For
                    End If


                Next
            End With        '' With frmDigiLab

            'check the monitor panel (in digilab)
            'and the record panel (in session classes).
            With frmDigiLab
                ' And binds tighter than Or, so the panels are hidden when thumbnails are off,
                ' nobody is active and all students were refreshed, or whenever the all-call is
                ' connected. A single-student refresh never hides them unless the all-call is
                ' connected.
                If frmDigiLab.ThumbnailsOn = False And iActiveCntr = 0 And lStudID = -1 Or UI.bAllCallConnected Then
                    .ShowMonitorPanel(False, 0)
                    ShowStudRecForm(False, 0)
                End If
                ' The label is assigned only when the text differs, which avoids an extra repaint.
                If Not frmDigiLab.lblClassName.Text = UI.sTeacherName Then frmDigiLab.lblClassName.Text = UI.sTeacherName
                frmDigiLab.picClassroom.Refresh()
            End With
            stud = Nothing
            ' From here on, disconnected students are drawn with the failure picture (see above).
            lRefreshStudentIcons_AttemptNum = 1
        End If
    End Sub

    '=====================================
    ' FUNCTION NAME: CreateRoundedCornerForm
    ' PURPOSE:       Forces a form to have rounded corners.
    ' PARAMETERS:    
    '  frmRound - The form to be rounded.
    '  iPixelWidthEllipse - The width of the rounded corners.
    '  iPixelHeightEllipse - The height of the rounded corners.
    ' RETURN VALUE:  
    ' True if SetWindowRgn returned zero, false otherwise.
    '=====================================
    Function CreateRoundedCornerForm(ByRef frmRound As System.Windows.Forms.Form, ByVal iPixelWidthEllipse As Short, ByVal iPixelHeightEllipse As Short) As Boolean
        ' Negative ellipse sizes and a missing form return False before any region is created.
        If iPixelWidthEllipse < 0 Then Return False
        If iPixelHeightEllipse < 0 Then Return False
        If frmRound Is Nothing Then Return False
        Dim iWidth As Integer
        Dim iHeight As Integer
        Dim iReturn As Integer
        iWidth = frmRound.Width
        iHeight = frmRound.Height
        ' The region starts at (1, 1), so the form's top row and left column of pixels are cut off
        ' along with the rounded corners.
        iReturn = SetWindowRgn(frmRound.Handle.ToInt32, CreateRoundRectRgn(1, 1, iWidth, iHeight, iPixelWidthEllipse, iPixelHeightEllipse), True)
        ' This returns True exactly when SetWindowRgn returned zero, as the header states.
        If iReturn = 0 Then Return True
        Return False
    End Function
    '=====================================
    ' PROCEDURE NAME: SetOnTheAirLight
    ' PURPOSE:       To light the 'ON THE AIR' (e.g. lecture) light
    '                Sets draw method for on-the-air LED on main window, this way - when OTA light is down, if current session set on - there will be a preview (blinking) and when wanted light is up it will continue showing lit
    ' PARAMETERS:    TurnOn As Boolean - Lights up (if True) or turns off (if False) light
    ' RETURN VALUE:  none
    '=====================================
    Sub SetIntercomLight(ByVal bStartCall As Boolean)

        ' The flag is set before the light changes, so code that reads it during the light or
        ' button updates sees the new call state.
        UI.bIntercomConnected = bStartCall

        ' Starting a call lights the on-the-air picture and calls EnableMainButtons with only the
        ' fourth flag True. Ending it tries to turn the light off and lets UpdateMainButtons
        ' decide the button states again.
        If bStartCall Then
            SetOnTheAirLight(True)
            frmDigiLab.EnableMainButtons(False, False, False, True, False)
        Else
            SetOnTheAirLight(False)
            frmDigiLab.UpdateMainButtons()
        End If

    End Sub
    ''' <summary>
    ''' Turning the light on always shows the lit image. Turning it off shows the dark image only
    ''' when no session has the teacher connected, so a teacher who is a source keeps the lit
    ''' picture. UI.OnTheAirLight still takes TurnOn, so the flag can be False while the lit image
    ''' stays.
    ''' </summary>
    Sub SetOnTheAirLight(ByRef TurnOn As Boolean)
        With frmDigiLab
            If TurnOn Then
                .picOnTheAir.Image = .imgOTA(1).Image
            Else
                If Not IsTeacherASource() Then
                    .picOnTheAir.Image = .imgOTA(0).Image
                End If
            End If
            UI.OnTheAirLight = TurnOn
            .picOnTheAir.Refresh()
        End With
    End Sub

    Function IsTeacherOnTheAir() As Boolean
        With frmDigiLab
            ' This compares the shown image with the lit one, so it reports the picture and not
            ' UI.OnTheAirLight. After a turn-off request while the teacher is a source, it still
            ' returns True.
            If .picOnTheAir.Image.Equals((.imgOTA(1).Image)) Then
                IsTeacherOnTheAir = True
            Else
                IsTeacherOnTheAir = False
            End If
        End With
    End Function
    ''' <summary>
    ''' Returns True on the first session whose teacher is connected. If none is found, the function
    ''' ends without setting a value, so it returns the Boolean default False.
    ''' </summary>
    Private Function IsTeacherASource() As Boolean
        Dim sess As clsSession
        For Each sess In UI.cSessions
            If sess.bTeacherConnected Then Return True
        Next
        sess = Nothing
    End Function
    '=====================================
    ' FUNCTION NAME: CreateRoundedUIForm
    ' PURPOSE:       Forces a form to have rounded corners.
    ' PARAMETERS:    
    '  frmRound - The form to be rounded.
    '  iPixelWidthEllipse - The width of the rounded corners.
    '  iPixelHeightEllipse - The height of the rounded corners.
    ' RETURN VALUE:  
    ' True if SetWindowRgn returned zero, false otherwise.
    '=====================================
    Function CreateRoundedUIForm(ByRef frmRound As System.Windows.Forms.Form, ByVal iPixelWidthEllipse As Short, ByVal iPixelHeightEllipse As Short) As Boolean
        If iPixelWidthEllipse < 0 Then Return False
        If iPixelHeightEllipse < 0 Then Return False
        If frmRound Is Nothing Then Return False
        Dim iWidth As Integer
        Dim iHeight As Integer
        Dim iReturn As Integer
        iWidth = frmRound.Width
        ' Adding 315 to the height pushes the region's lower corners below the window. Only the
        ' top corners look rounded, and the bottom edge stays square.
        iHeight = frmRound.Height + 315
        ' The region starts at x = 2, so the two leftmost pixel columns are cut off.
        iReturn = SetWindowRgn(frmRound.Handle.ToInt32, CreateRoundRectRgn(2, 1, iWidth, iHeight, iPixelWidthEllipse, iPixelHeightEllipse), True)
        If iReturn = 0 Then Return True
        Return False
    End Function
    '=====================================
    ' FUNCTION NAME: CreateRoundedCornerControl
    ' PURPOSE:       Forces a control to have rounded edges.
    ' PARAMETERS:    
    '  ctlRound - The control to be rounded.
    '  iPixelWidth - The width of the rounded corners.
    '  iPixelHeight - The height of the rounded corners.
    ' RETURN VALUE:  
    ' True if SetWindowRgn returned zero, false otherwise.
    '=====================================
    Function CreateRoundedCornerControl(ByRef ctlRound As System.Windows.Forms.Control, ByVal iPixelWidthEllipse As Short, ByVal iPixelHeightEllipse As Short) As Boolean
        If iPixelWidthEllipse < 0 Then Return False
        If iPixelHeightEllipse < 0 Then Return False
        If ctlRound Is Nothing Then Return False
        Dim iWidth As Integer
        Dim iHeight As Integer
        Dim iReturn As Integer
        iWidth = ctlRound.Width
        iHeight = ctlRound.Height
        ' Unlike the form helpers, the control region starts at (0, 0) and uses the control's
        ' exact size, so only the corner arcs are removed.
        iReturn = SetWindowRgn(ctlRound.Handle.ToInt32, CreateRoundRectRgn(0, 0, iWidth, iHeight, iPixelWidthEllipse, iPixelHeightEllipse), True)
        If iReturn = 0 Then Return True
        Return False
    End Function

    '=====================================
    ' FUNCTION NAME: TileTexture
    ' PURPOSE:       Tiles the image texture over a form or a control.
    ' PARAMETERS:    
    '   'Object to be tiled
    '   cTarget as object - This may be any form or control.
    '
    '   lErrCode as Integer - Returns an error number upon error.
    ' RETURN VALUE:  
    ' True if no errors were encountered, false otherwise.
    '=====================================
    Function TileTexture(ByRef imgTexture As System.Windows.Forms.PictureBox, ByRef cTarget As Object, ByRef lErrCode As Integer) As Boolean
        ' The target is late-bound as Object, so its Width, Height and PaintPicture members are
        ' resolved at run time and must exist on whatever is passed. lErrCode is never set here,
        ' and the function always returns True.
        Dim lX As Integer
        Dim lY As Integer
        Dim lWidth As Integer
        Dim lHeight As Integer
        Dim xTiles As Integer
        Dim yTiles As Integer
        ' The texture's pixel size is scaled by ONE_PIXEL_SIZE into the target's units. A 10-pixel
        ' texture becomes a 150-unit tile.
        lWidth = ONE_PIXEL_SIZE * imgTexture.Width
        lHeight = ONE_PIXEL_SIZE * imgTexture.Height
        ' Integer division counts whole tiles. Because both loops run from 0 to that count
        ' inclusive, one more tile is painted to cover the remainder. For example, a width of 3100
        ' with 150-unit tiles gives 20, and 21 columns cover 0 to 3150.
        xTiles = cTarget.width \ lWidth
        yTiles = cTarget.Height \ lHeight
        For lY = 0 To (yTiles)
            For lX = 0 To (xTiles)
                cTarget.PaintPicture(imgTexture.Image, (lX * lWidth), (lY * lHeight), lWidth, lHeight, 0, 0, lWidth, lHeight)
            Next lX
        Next lY
        Return True
    End Function
    ''' <summary>
    ''' Returns the control's width scaled by the same factor of 15 as ONE_PIXEL_SIZE, not a
    ''' measured text width.
    ''' </summary>
    Public Function TextWidth(ctrl As Control) As Integer
        Return 15 * ctrl.Width
    End Function

    '=====================================
    ' FUNCTION NAME: GetCursorFromImage
    ' PURPOSE:       Converts a file to a cursor object.
    ' PARAMETERS:    
    '    'The image source to be converted into a cursor.
    '  img -
    ' RETURN VALUE:  
    ' Returns a cursor.
    '=====================================
    Function GetCursorFromImage(img As Image) As Cursor
        ' A missing image, or any exception during conversion, gives the default cursor rather
        ' than an error.
        If img Is Nothing Then Return Cursors.Default
        Try
            ' The image is copied into a new Bitmap so GetHicon can be called, since that method
            ' exists on Bitmap and not on Image. The Graphics object made next is disposed at once
            ' and draws nothing.
            Dim bm As New Bitmap(img)
            Dim g As Graphics = Graphics.FromImage(bm)
            g.Dispose()
            ' GetHicon creates a native icon handle, and the Cursor is built directly on that
            ' handle.
            Dim h As IntPtr = bm.GetHicon()
            Dim c As New Cursor(h)

            Return c
        Catch ex As Exception
            Return Cursors.Default
        End Try
    End Function
    ''' <summary>
    ''' Asks the shell for the icon it shows for the path fName, small or large, and returns a
    ''' managed copy. On failure the exception is logged and Nothing is returned.
    ''' </summary>
    Function GetIconFromFile(ByVal fName As String, ByVal bSmall As Boolean) As Icon
        Dim icon As Icon = Nothing ' GetIcon must return A-Value 
        Dim fi As IntPtr ' return-value of Win-Api-Call 
        ' A fresh structure is passed by reference so SHGetFileInfo can write the icon handle into
        ' its hIcon field.
        Dim SFI As New SHFILEINFO
        Try
            If bSmall Then
                ' SMALLICON only changes the size when ORed with SHGFI_ICON. The other branch
                ' passes SHGFI_ICON alone, and since SHGFI_LARGEICON is 0 that gives the large
                ' icon.
                fi = SHGetFileInfo(fName, 0, SFI, Marshal.SizeOf(SFI), SHGFI_SMALLICON Or SHGFI_ICON)
            Else
                fi = SHGetFileInfo(fName, 0, SFI, Marshal.SizeOf(SFI), SHGFI_ICON)
            End If
            ' The icon is cloned so the returned Icon has its own copy, which must happen before
            ' the native handle is destroyed on the next line.
            icon = CType(Icon.FromHandle(SFI.hIcon).Clone(), Icon)
            ' The shell's handle is freed once the managed copy exists, so only the clone is kept.
            DestroyIcon(SFI.hIcon)
        Catch ex As Exception
            ' Errors are logged instead of thrown, and icon stays Nothing, so callers must handle
            ' a Nothing result.
            WriteExceptionToLog(ex)
        End Try
        Return icon
    End Function
End Module
