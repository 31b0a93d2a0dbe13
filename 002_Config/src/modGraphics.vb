''' <summary>
''' Shared drawing helpers for the teacher console: picture-index and RGB constants, the per-student
''' icon refresh, window regions for rounded corners, texture tiling and image-to-cursor conversion.
''' </summary>
Module modGraphics
    'student type and color definition
    Public Const STUD_PIC_FAILURE As Short = 0
    Public Const STUD_PIC_NORMAL As Short = 1
    Public Const STUD_PIC_ACTIVE As Short = 2
    Public Const STUD_PIC_SPEAKING As Short = 3
    Public Const STUD_PIC_LISTENING As Short = 4
    Public Const STUD_PIC_ABSENT As Short = 5
    Public Const STUD_PIC_UNCHOOSABLE As Short = 6
    Public Const STUD_PIC_SOURCE_STUDENT As Short = 7
    Public Const STUD_PIC_INTERCOM As Short = 8

    ''' <summary>
    ''' Indexes into the imgStudRec and imgStudRec_big picture arrays. RefreshStudentIcons uses
    ''' STUD_PIC_REC_CALL (7) for a student's teacher call.
    ''' </summary>
    Public Const STUD_PIC_REC_BLANK As Short = 0
    Public Const STUD_PIC_REC_REW As Short = 1
    Public Const STUD_PIC_REC_REC As Short = 2
    Public Const STUD_PIC_REC_RECAP As Short = 3
    Public Const STUD_PIC_REC_PLAY As Short = 4
    Public Const STUD_PIC_REC_FF As Short = 5
    Public Const STUD_PIC_REC_STOP As Short = 6
    Public Const STUD_PIC_REC_CALL As Short = 7


    '/******************************************
    ' * Color defines
    ' ******************************************/
    Public Const COLOR_R_TITLE_BACK As Short = 213
    Public Const COLOR_G_TITLE_BACK As Short = 43
    Public Const COLOR_B_TITLE_BACK As Short = 30

    Public Const COLOR_R_CONF_BACK As Short = 90
    Public Const COLOR_G_CONF_BACK As Short = 85
    Public Const COLOR_B_CONF_BACK As Short = 82

    Public Const COLOR_R_GREEN As Short = 0
    Public Const COLOR_G_GREEN As Short = 244
    Public Const COLOR_B_GREEN As Short = 0

    Public Const COLOR_R_YELLOW As Short = 220
    Public Const COLOR_G_YELLOW As Short = 220
    Public Const COLOR_B_YELLOW As Short = 0

    Public Const COLOR_R_RED As Short = 255
    Public Const COLOR_G_RED As Short = 0
    Public Const COLOR_B_RED As Short = 0

    Public Const COLOR_R_WHITE As Short = 255
    Public Const COLOR_G_WHITE As Short = 255
    Public Const COLOR_B_WHITE As Short = 255

    Public Const COLOR_R_MOVE As Short = 245
    Public Const COLOR_G_MOVE As Short = 222
    Public Const COLOR_B_MOVE As Short = 179

    Public Const COLOR_R_SESSION_SHADE_1 As Short = 163
    Public Const COLOR_G_SESSION_SHADE_1 As Short = 229
    Public Const COLOR_B_SESSION_SHADE_1 As Short = 238

    Public Const COLOR_R_SESSION_SHADE_2 As Short = 237
    Public Const COLOR_G_SESSION_SHADE_2 As Short = 230
    Public Const COLOR_B_SESSION_SHADE_2 As Short = 155

    Public Const COLOR_R_SESSION_SHADE_3 As Short = 221
    Public Const COLOR_G_SESSION_SHADE_3 As Short = 156
    Public Const COLOR_B_SESSION_SHADE_3 As Short = 152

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

    Public Const COLOR_R_MENU_BACKGROUND As Short = 167
    Public Const COLOR_G_MENU_BACKGROUND As Short = 174
    Public Const COLOR_B_MENU_BACKGROUND As Short = 179

    Public Const COLOR_R_BM_BG_NORMAL As Short = 46
    Public Const COLOR_G_BM_BG_NORMAL As Short = 51
    Public Const COLOR_B_BM_BG_NORMAL As Short = 56
    Public Const COLOR_R_BM_BG_NORMAL_HILIT As Short = 83
    Public Const COLOR_G_BM_BG_NORMAL_HILIT As Short = 85
    Public Const COLOR_B_BM_BG_NORMAL_HILIT As Short = 88
    Public Const COLOR_R_BM_BG_SET As Short = 255
    Public Const COLOR_G_BM_BG_SET As Short = 100
    Public Const COLOR_B_BM_BG_SET As Short = 100
    Public Const COLOR_R_BM_BG_SET_HILIT As Short = 255
    Public Const COLOR_G_BM_BG_SET_HILIT As Short = 160
    Public Const COLOR_B_BM_BG_SET_HILIT As Short = 160

    Public Const COLOR_R_INPUT_BACK As Short = 221
    Public Const COLOR_G_INPUT_BACK As Short = 231
    Public Const COLOR_B_INPUT_BACK As Short = 239

    Public Const COLOR_R_STUD_NAME As Short = 0
    Public Const COLOR_G_STUD_NAME As Short = 0
    Public Const COLOR_B_STUD_NAME As Short = 0

    Public Const COLOR_R_STUD_PAIRNAME_HILIT As Short = 255
    Public Const COLOR_G_STUD_PAIRNAME_HILIT As Short = 0
    Public Const COLOR_B_STUD_PAIRNAME_HILIT As Short = 128
    Public Const COLOR_R_STUD_PAIRNAME_NORMAL As Short = 80
    Public Const COLOR_G_STUD_PAIRNAME_NORMAL As Short = 80
    Public Const COLOR_B_STUD_PAIRNAME_NORMAL As Short = 80


    'setting of markers for student's color
    Public STUD_COLOR_NOT_SAVED As Integer  ''VLC2013
    Public STUD_COLOR_SAVED As Integer
    Public STUD_COLOR_CANNOT_SAVE As Integer
    Public STUD_COLOR_MOVING As Integer
    Public STUD_COLOR_SELF_ACCESS As Integer

    'zum roundedCorner damit ein Pixel um die Form
    Public Const ONE_PIXEL_SIZE As Short = 15

    'radius aller Kurven speziell fuer Forms
    Public Const ROUNDCORNER_RADIUS As Short = 15

    Public Const ROUNDCORNER_RADIUS_UI As Short = 49

    ''' <summary>
    ''' SetButtonProperties matches BTN_CLOSE_SESSION against the same argument as the button
    ''' widths, so passing 0 there selects the close-session pictures instead of a width.
    ''' </summary>
    Public Const BTN_CLOSE_SESSION As Short = 0
    Public Const BTN_SESSION_CALL As Short = 1

    ''' <summary>
    ''' Indexes into each imgBtn* picture array. SetButtonProperties reads only UP, DOWN and
    ''' DISABLED; HILIT (1) is not read there.
    ''' </summary>
    Public Const BTN_STATE_UP As Short = 0
    Public Const BTN_STATE_HILIT As Short = 1
    Public Const BTN_STATE_DOWN As Short = 2
    Public Const BTN_STATE_DISABLED As Short = 3

    'This is a Windows API function
    Private Declare Function SetWindowRgn Lib "user32" (ByVal hwnd As Integer, ByVal hRgn As Integer, ByVal bRedraw As Boolean) As Integer

    'This is a Windows API function
    Private Declare Function CreateRoundRectRgn Lib "gdi32" (ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer, ByVal X3 As Integer, ByVal Y3 As Integer) As Integer


    ''' <summary>
    ''' Picks the up, down and disabled pictures by button width: 1000, 1500, 2000, 2700 or 3300, or
    ''' BTN_CLOSE_SESSION. Any other width matches no case and leaves the three pictures as they
    ''' were.
    ''' </summary>
    Public Sub SetButtonProperties(ByRef oButton As Lab100PicButton, ByRef lButtonWidth As Integer)
        'function is used to set disabled, down and up pictures for Lab100PicButtons

        With frmDigiLab
            Select Case lButtonWidth
                Case 1000
                    oButton.ButtonDisabledPicture = .imgBtn1000(BTN_STATE_DISABLED).Image
                    oButton.ButtonDownPicture = .imgBtn1000(BTN_STATE_DOWN).Image
                    oButton.ButtonUpPicture = .imgBtn1000(BTN_STATE_UP).Image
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
                Case BTN_CLOSE_SESSION
                    oButton.ButtonDisabledPicture = .imgBtnCloseSes(BTN_STATE_DISABLED).Image
                    oButton.ButtonDownPicture = .imgBtnCloseSes(BTN_STATE_DOWN).Image
                    oButton.ButtonUpPicture = .imgBtnCloseSes(BTN_STATE_UP).Image
            End Select

            ' Set for every width, including ones that matched no case above.
            oButton.MouseIconPicture = .imgICOFinger.Image
        End With
    End Sub

    ''' <summary>
    ''' Redraws the state icon, session colour and labels of every member of GROUP.cGroupMembers in
    ''' one pass, choosing big or small pictures by BIG_ICONS.
    ''' </summary>
    Public Sub RefreshStudentIcons(Optional ByVal bDontShowSourceStudent As Boolean = False)
        'why the hell is a pointer to a populated class being created here?  That seems wasteful.  Perhaps it may be removed in the future.
        Dim objStudent As clsStudent = New clsStudent

        Try

            With frmDigiLab
                For Each objStudent In GROUP.cGroupMembers
                    'zum ConnectionStateIcon
                    If objStudent.bConnected Then
                        'sets the student's state icon dependent on his current state
                        Select Case objStudent.lStudentState
                            ' For connected students only FAILURE and UNCHOOSABLE are handled; any
                            ' other state keeps the picture the box already shows. A connected
                            ' student still marked FAILURE gets the NORMAL picture, so this method
                            ' shows the failure picture only while a student is disconnected.
                            Case STUD_PIC_FAILURE
                                If BIG_ICONS Then ''GREEN BIG ICONS
                                    .picStudent(objStudent.sRefKey).Image = .imgStud_big(STUD_PIC_NORMAL).Image
                                Else
                                    .picStudent(objStudent.sRefKey).Image = .imgStud(STUD_PIC_NORMAL).Image
                                End If
                            Case STUD_PIC_UNCHOOSABLE
                                If BIG_ICONS Then ''GREY BIG ICONS
                                    .picStudent(objStudent.sRefKey).Image = .imgStud_big(STUD_PIC_UNCHOOSABLE).Image
                                Else
                                    .picStudent(objStudent.sRefKey).Image = .imgStud(STUD_PIC_UNCHOOSABLE).Image
                                End If
                        End Select
                    Else
                        'sets the student's state icon dependent on his current state
                        'open zusammen
                        If BIG_ICONS Then ''FAILURE BIG ICONS
                            ' A disconnected student always gets the failure picture, whatever
                            ' lStudentState holds.
                            .picStudent(objStudent.sRefKey).Image = .imgStud_big(STUD_PIC_FAILURE).Image
                        Else
                            .picStudent(objStudent.sRefKey).Image = .imgStud(STUD_PIC_FAILURE).Image
                        End If
                    End If

                    'states are "OK" means that a student is physically connected to server, but register message has
                    'not arrived -> student is only connected after registered message has arrived
                    If objStudent.bDeleted = False Then
                        'sets the student's color in the session color icon
                        If objStudent.bSelfAccess And Not (objStudent.lStudentState = STUD_PIC_UNCHOOSABLE) Then
                            ' Self-access students show white instead of their session colour
                            ' unless they are unchoosable. Deleted students skip this whole block
                            ' and keep their old colour and labels.
                            .txtStudentColor(objStudent.sRefKey).BackColor = System.Drawing.Color.White
                        Else
                            ' lSessionColor is an OLE colour in 0x00BBGGRR order: 255 (&HFF) gives
                            ' red, &HFF0000 gives blue.
                            .txtStudentColor(objStudent.sRefKey).BackColor = System.Drawing.ColorTranslator.FromOle(objStudent.lSessionColor)
                        End If

                        'enabling name and pair label to be shown
                        .lblStudentName(objStudent.sRefKey).Enabled = True
                        .lblStudentPair(objStudent.sRefKey).Enabled = True

                        'writes short name into labels
                        WriteShortName(objStudent.sStudentName, .lblStudentName(objStudent.sRefKey))

                        'writes pair into labels
                        Dim sTemp As String
                        ' The pair label is filled from the converted version number, not from a
                        ' pair name.
                        sTemp = ConvertVersionNr(objStudent.lVersion)
                        WriteShortName(sTemp, .lblStudentPair(objStudent.sRefKey))
                    End If


                    'if student biometric call is not blinking and is maybe blinking
                    If objStudent.bTeacherCall Then
                        'there is still no other picture in teacher's call picture load
                        'breaks at other pictures!!
                        If Not (.picStudent(objStudent.sRefKey).Image.Equals(.imgStudRec(STUD_PIC_REC_CALL).Image)) Then
                            ' The call picture is set after the state picture, so it overrides it
                            ' for a calling student, connected or not. Image.Equals compares
                            ' references, so the check above matches only when the box holds that
                            ' exact small call picture.
                            If BIG_ICONS Then
                                .picStudent(objStudent.sRefKey).Image = .imgStudRec_big(STUD_PIC_REC_CALL).Image
                            Else
                                .picStudent(objStudent.sRefKey).Image = .imgStudRec(STUD_PIC_REC_CALL).Image
                            End If
                        End If
                    End If
                Next
                ' One repaint after all students; it is skipped when an exception ends the loop.
                .picClassroom.Refresh()
            End With
        Catch ex As Exception
            ' The exception is logged and not rethrown: students after the failing one keep their
            ' old icons, and the caller is not told.
            APPLOG.WriteLine("Exception in RefreshStudentIcons: " + ex.Message)
            APPLOG.WriteLine("Stack: " + ex.StackTrace)
        End Try


    End Sub

    ''' <summary>
    ''' Clips the form to a rounded rectangle with window-relative corners (1,1) and (Width,Height),
    ''' so the leftmost column and top row fall outside the region; a 400x300 form gets a region
    ''' from (1,1) to (400,300). Ellipse sizes of 0 give square corners; negative sizes and Nothing
    ''' are rejected before any API call.
    ''' </summary>
    Public Function CreateRoundedCornerForm(ByRef frmRound As System.Windows.Forms.Form, ByVal iPixelWidthEllipse As Short, ByVal iPixelHeightEllipse As Short) As Boolean
        'This function returns False if the round corners were not created.
        'Possible reasons include bad input parameters or insufficient memory.

        'Check to make sure the input parameters are not bad.
        If iPixelWidthEllipse < 0 Then
            CreateRoundedCornerForm = False
        ElseIf iPixelHeightEllipse < 0 Then
            CreateRoundedCornerForm = False
        ElseIf frmRound Is Nothing Then
            CreateRoundedCornerForm = False
        Else
            Dim lngErrCode As Integer
            Dim lngWidth As Integer
            Dim intHeight As Integer
            With frmRound
                lngWidth = .Width()
                intHeight = .Height()
                ' The region handle goes straight to SetWindowRgn and is not deleted here; once
                ' that call succeeds the system owns it. Reading Handle creates the window handle
                ' if the form has none yet.
                lngErrCode = SetWindowRgn(.Handle.ToInt32, CreateRoundRectRgn(1, 1, lngWidth, intHeight, iPixelWidthEllipse, iPixelHeightEllipse), True)
            End With
            'If SetWindowRgn returns 0, the window is no longer valid.
            If lngErrCode = 0 Then
                CreateRoundedCornerForm = True
            Else
                CreateRoundedCornerForm = False
            End If
        End If

    End Function


    ''' <summary>
    ''' Like CreateRoundedCornerForm, but the region starts at x = 2 and its height is
    ''' ONE_PIXEL_SIZE * Height + 21. A form 40 high gives 15 * 40 + 21 = 621, so the region reaches
    ''' well below the window and its lower rounded corners lie outside it.
    ''' </summary>
    Public Function CreateRoundedUIForm(ByRef frmRound As System.Windows.Forms.Form, ByVal iPixelWidthEllipse As Short, ByVal iPixelHeightEllipse As Short) As Boolean
        'This function returns False if the round corners were not created.
        'Possible reasons include bad input parameters or insufficient memory.

        'Check to make sure the input parameters are not bad.
        If iPixelWidthEllipse < 0 Then
            CreateRoundedUIForm = False
        ElseIf iPixelHeightEllipse < 0 Then
            CreateRoundedUIForm = False
        ElseIf frmRound Is Nothing Then
            CreateRoundedUIForm = False
        Else
            Dim lngErrCode As Integer
            Dim lngWidth As Integer
            Dim intHeight As Integer
            With frmRound
                lngWidth = .Width()
                intHeight = ONE_PIXEL_SIZE * .Height() + 21
                lngErrCode = SetWindowRgn(.Handle.ToInt32, CreateRoundRectRgn(2, 1, lngWidth, intHeight, iPixelWidthEllipse, iPixelHeightEllipse), True)
            End With
            'If SetWindowRgn returns 0, the window is no longer valid.
            If lngErrCode = 0 Then
                CreateRoundedUIForm = True
            Else
                CreateRoundedUIForm = False
            End If
        End If

    End Function


    ''' <summary>
    ''' Rounds the whole control from (0,0) to (Width,Height) with no inset. Reading Handle creates
    ''' the control's window handle if necessary.
    ''' </summary>
    Public Function CreateRoundedCornerControl(ByRef ctlRound As System.Windows.Forms.Control, ByVal iPixelWidthEllipse As Short, ByVal iPixelHeightEllipse As Short) As Boolean
        'This function returns False if the round corners were not created.
        'Possible reasons include bad input parameters or insufficient memory.

        'Check to make sure the input parameters are not bad.
        If iPixelWidthEllipse < 0 Then
            CreateRoundedCornerControl = False
        ElseIf iPixelHeightEllipse < 0 Then
            CreateRoundedCornerControl = False
        ElseIf ctlRound Is Nothing Then
            CreateRoundedCornerControl = False
        Else
            Dim lngErrCode As Integer
            Dim lngWidth As Integer
            Dim intHeight As Integer
            With ctlRound
                lngWidth = .Width()
                intHeight = .Height()
                lngErrCode = SetWindowRgn(.Handle.ToInt32, CreateRoundRectRgn(0, 0, lngWidth, intHeight, iPixelWidthEllipse, iPixelHeightEllipse), True)
            End With
            'If SetWindowRgn returns 0, the window is no longer valid.
            If lngErrCode = 0 Then
                CreateRoundedCornerControl = True
            Else
                CreateRoundedCornerControl = False
            End If
        End If

    End Function


    ''' <summary>
    ''' cTarget is late-bound and must expose Width, Height and a nine-argument PaintPicture. Tile
    ''' size is the picture box size times ONE_PIXEL_SIZE, so a 32x32 box gives 480x480 tiles. A
    ''' texture with zero width or height makes the integer division below throw.
    ''' </summary>
    Public Function TileTexture(ByRef imgTexture As System.Windows.Forms.PictureBox, ByRef cTarget As Object, ByRef lErrCode As Integer) As Boolean
        Dim xi, yi As Integer
        Dim lTexWidth As Integer
        Dim lTexHeight As Integer

        lTexWidth = ONE_PIXEL_SIZE * imgTexture.Width
        lTexHeight = ONE_PIXEL_SIZE * imgTexture.Height

        Dim lNumFitX As Integer
        Dim lNumFitY As Integer

        ' Both loops run 0 To lNumFit inclusive, so one extra column and row covers the remainder.
        ' A 1000-wide target with 480-wide tiles gives 1000 \ 480 = 2 and tiles at x = 0, 480 and
        ' 960, the last one overhanging.
        lNumFitX = cTarget.Width \ lTexWidth
        lNumFitY = cTarget.Height \ lTexHeight

        For yi = 0 To lNumFitY
            For xi = 0 To lNumFitX
                cTarget.PaintPicture(imgTexture.Image, xi * lTexWidth, yi * lTexHeight, lTexWidth, lTexHeight, 0, 0, lTexWidth, lTexHeight)
            Next
        Next
        ' Returns True whenever the loops finish; exceptions from the target reach the caller.
        TileTexture = True
    End Function

    ''' <summary>
    ''' Turns an image into a cursor through an icon handle; Nothing gives Cursors.Default.
    ''' </summary>
    Public Function GetCursorFromImage(ByVal img As Image) As Cursor
        'Takes an Image object and returns a Cursor object of it
        'If the Image is Nothing, simply returns the default cursor
        If img Is Nothing Then
            GetCursorFromImage = Cursors.Default
        Else
            ' Any failure during conversion also falls back to Cursors.Default instead of
            ' throwing.
            Try
                'Convert to Bitmap in order to have a handle that can be converted to a Cursor
                Dim pbmp As Bitmap = New System.Drawing.Bitmap(img)
                Dim graph As Graphics = Graphics.FromImage(pbmp)
                GetCursorFromImage = New Cursor(pbmp.GetHicon)
            Catch ex As Exception
                GetCursorFromImage = Cursors.Default
            End Try
        End If

    End Function

End Module
