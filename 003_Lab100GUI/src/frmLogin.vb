#Region "Imports"

Imports Scripting

#End Region


#Region "Enums"

#End Region


''' <summary>
''' Shows the teachers as a login list, lets the user pick one and enter that teacher's password,
''' and maintains the teacher list. The list lives in the "Teacher" section of the ini file as three
''' parallel semicolon-separated keys: Name, Pwd and Role. On load the list is read, an
''' administrator and a guest are added if absent, and the array is sorted (administrator, then
''' guest, then the rest alphabetically) and written back. Create and delete run through modal
''' dialogs whose ButtonPressed handlers update the shared teachers array and teacher_num, then
''' redisplay and save. Password checks show a modal input box from inputPwd; its handler sets
''' bCorrectPwd, which inputPwd reads after ShowDialog returns.
''' </summary>
Friend Class frmLogin
    Inherits System.Windows.Forms.Form

#Region "Variables"

    ''' <summary>
    ''' Set by picLogin_MouseDown to the left-button press position inside picLogin.
    ''' </summary>
    Dim MOVE_OFFSET_X As Single
    Dim MOVE_OFFSET_Y As Single

    ''' <summary>
    ''' Only entries 0 to teacher_num - 1 are valid. After a delete the array keeps its old length,
    ''' so trailing slots may hold stale data.
    ''' </summary>
    Dim teachers() As TEACHER_TYPE
    Dim teacher_num As Short
    ''' <summary>
    ''' Selects which password inputPwd and fInputboxPwd_ButtonPressed check against: False for the
    ''' selected TEACHER's own password, True for the password looked up for "Administrator".
    ''' </summary>
    Dim bDeleteUser As Boolean
    ''' <summary>
    ''' Written by fInputboxPwd_ButtonPressed while the modal password box is open. inputPwd returns
    ''' it once ShowDialog comes back.
    ''' </summary>
    Dim bCorrectPwd As Boolean

    ''' <summary>
    ''' Each dialog field is created just before ShowDialog and set to Nothing in its own
    ''' ButtonPressed handler. WithEvents re-binds the handler each time a new form is assigned.
    ''' </summary>
    Private WithEvents fInputbox As frmInputBox
    Private WithEvents fInputboxPwd As frmInputBox
    Private WithEvents fDeleteUser As frmSimpleMessage
    Private WithEvents fSimpleMessage As frmSimpleMessage

    ''' <summary>
    ''' Array index of the user chosen for deletion. fDeleteUser_ButtonPressed relies on list and
    ''' array order being the same.
    ''' </summary>
    Private selectedListIndex As Short

#End Region

#Region "Functions"
    ''' <summary>
    ''' Moves the first ADMIN entry to index 0 and the first GUEST entry to the next slot. The
    ''' remaining entries are then ordered by lowercased name with an exchange sort. Example: [Zed,
    ''' Guest User(GUEST), amy, Administrator(ADMIN)] swaps 0 and 3 to give [Administrator, Guest
    ''' User, amy, Zed]. The guest is already at 1, and amy &lt; zed, so nothing else moves.
    ''' </summary>
    Private Sub sortTeachers()
        '"ADMIN" is in index 0
        '"GUEST" is in index 1

        Dim imaxiter As Integer
        imaxiter = 0

        Dim iTemp As Integer
        Dim tTemp As TEACHER_TYPE

        Dim Admin_ready As Boolean
        Admin_ready = False
        Dim iindex As Short
        iindex = 0

        ' Stops at the first ADMIN found, so any later ADMIN entries are sorted with the ordinary
        ' users.
        While (imaxiter < teacher_num And Admin_ready = False)
            If teachers(imaxiter).Role = TEACHER_ROLE.ADMIN Then
                Admin_ready = True
                If Not (imaxiter = iindex) Then
                    tTemp = teachers(iindex)
                    teachers(iindex) = teachers(imaxiter)
                    teachers(imaxiter) = tTemp
                End If
            End If
            imaxiter = imaxiter + 1
        End While

        imaxiter = 0
        Dim Guest_ready As Boolean
        Guest_ready = False
        ' The guest goes to slot 1 only when slot 0 is taken by an administrator; otherwise it
        ' takes slot 0. Scanning from 0 is harmless because slot 0 then holds the ADMIN entry.
        If Admin_ready Then iindex = 1 Else iindex = 0
        While (imaxiter < teacher_num And Guest_ready = False)
            If teachers(imaxiter).Role = TEACHER_ROLE.GUEST Then
                Guest_ready = True
                If Not (imaxiter = iindex) Then
                    tTemp = teachers(iindex)
                    teachers(iindex) = teachers(imaxiter)
                    teachers(imaxiter) = tTemp
                End If
            End If
            imaxiter = imaxiter + 1
        End While
        ' Counts the fixed slots filled above, so the alphabetical sort starts after them and
        ' never moves the administrator or guest.
        iindex = 0
        If Admin_ready = True Then iindex = iindex + 1
        If Guest_ready = True Then iindex = iindex + 1
        For imaxiter = iindex To teacher_num - 1
            For iTemp = imaxiter + 1 To teacher_num - 1
                If (LCase(teachers(imaxiter).name) > LCase(teachers(iTemp).name)) Then
                    tTemp = teachers(iTemp)
                    teachers(iTemp) = teachers(imaxiter)
                    teachers(imaxiter) = tTemp
                End If
            Next iTemp
        Next imaxiter
    End Sub

    ''' <summary>
    ''' Sorts before filling the list so that each list index equals its array index. The selection,
    ''' delete and OK handlers index teachers with lstUsers.SelectedIndex and depend on this.
    ''' </summary>
    Private Sub displayTeachers()
        Dim i As Short

        sortTeachers()

        lstUsers.Items.Clear()
        For i = 0 To teacher_num - 1
            lstUsers.Items.Add(teachers(i).name)
        Next
    End Sub


    ''' <summary>
    ''' Loads teachers from the ini file, or from built-in defaults when a key is missing or the
    ''' three keys disagree in entry count. It guarantees one administrator and one guest, then
    ''' sorts and saves. The save writes any defaults or added entries back to the file.
    ''' </summary>
    Private Sub getTeachersFromProperties()

        Dim bOK As Boolean
        Dim usernames As String
        Dim userpwds As String
        Dim roles As String
        Dim usernames_array() As String
        Dim userpwds_array() As String
        Dim roles_array() As String

        bOK = True

        '*****************************************************************
        bOK = GetStringValueFromIniFile("Teacher", "Name", usernames, True)
        bOK = bOK And GetStringValueFromIniFile("Teacher", "Pwd", userpwds, True)
        bOK = bOK And GetStringValueFromIniFile("Teacher", "Role", roles, True)
        '*****************************************************************

        Do
            If bOK = False Then
                usernames = "Administrator" & ";" & "Guest User"
                userpwds = "*" & ";" & "*"
                roles = "0" & ";" & "1"

                APPLOG.WriteLine("No teachers found in Properties.ecf file -> Created default teachers")
            End If

            usernames_array = Split(usernames, ";")
            userpwds_array = Split(userpwds, ";")
            roles_array = Split(roles, ";")

            ' Continues only when all three arrays have the same upper bound. Example: Name "a;b"
            ' with Pwd "*" gives bounds 1 and 0, so the defaults replace everything.
            If Not (Not (UBound(usernames_array) = UBound(userpwds_array)) Or Not (UBound(usernames_array) = UBound(roles_array)) Or Not (UBound(roles_array) = UBound(userpwds_array))) Then
                Exit Do
            Else
                APPLOG.WriteLine("**********************")
                APPLOG.WriteLine("Properties.ecf file is CORRUPTED -> Restoring default teachers to file")
                bOK = False
            End If
        Loop
        'username, password, number of roles should be the same in array
        'if they are not, then there was a problem with reading properties.exf

        Dim i As Short
        teacher_num = 0
        Dim AdminFound As Boolean
        Dim GuestFound As Boolean
        AdminFound = False
        GuestFound = False

        For i = 0 To UBound(usernames_array)
            teacher_num = teacher_num + 1
            ' Grows the array one slot per entry so it ends with exactly UBound + 1 elements.
            ReDim Preserve teachers(i)
            teachers(i).name = usernames_array(i)
            teachers(i).pwd = userpwds_array(i)
            teachers(i).Role = CType(CInt(roles_array(i)), TEACHER_ROLE)
            ' Role detection compares the raw text with the enum value converted to a string. A
            ' role with padding such as " 0" converts to ADMIN above but does not set AdminFound
            ' here.
            If roles_array(i) = CStr(TEACHER_ROLE.ADMIN) Then
                AdminFound = True
            End If
            If roles_array(i) = CStr(TEACHER_ROLE.GUEST) Then
                GuestFound = True
            End If
        Next

        ' Appends a default administrator with password "*" (meaning no password, see inputPwd)
        ' when none was read. The guest block below does the same for the guest.
        If AdminFound = False Then
            ReDim Preserve teachers(teacher_num)
            teachers(teacher_num).name = "Administrator"
            teachers(teacher_num).pwd = "*"
            teachers(teacher_num).Role = TEACHER_ROLE.ADMIN
            teacher_num = teacher_num + 1
        End If
        If GuestFound = False Then
            ReDim Preserve teachers(teacher_num)
            teachers(teacher_num).name = "Guest User"
            teachers(teacher_num).pwd = "*"
            teachers(teacher_num).Role = TEACHER_ROLE.GUEST
            teacher_num = teacher_num + 1
        End If

        sortTeachers()
        saveTeachers()

    End Sub

    ''' <summary>
    ''' Joins the first teacher_num entries into three ";"-separated strings in array order and
    ''' writes them to the ini file. It also calls CreateUserDirs for each name. With zero teachers
    ''' nothing is written. A name containing ";" would be read back as two entries.
    ''' </summary>
    Public Sub saveTeachers()

        Dim usernames As String
        Dim userpwds As String
        Dim roles As String
        Dim i As Integer
        Dim dirObj As New clsUserFilesDirs
        Dim delimit As String

        usernames = ""
        userpwds = ""
        roles = ""
        delimit = ""

        If teacher_num > 0 Then
            'add teachers to the list
            For i = 0 To teacher_num - 1
                usernames = usernames & delimit & teachers(i).name
                userpwds = userpwds & delimit & teachers(i).pwd
                roles = roles & delimit & CStr(teachers(i).Role)
                ' The delimiter is empty for the first entry, so the strings have no leading ";".
                ' Example: two teachers give "Administrator;Guest User".
                delimit = ";"

                dirObj.CreateUserDirs(teachers(i).name)
            Next i

            '*****************************************************************
            SetValueToIniFile("Teacher", "Name", usernames, True)
            SetValueToIniFile("Teacher", "Pwd", userpwds, True)
            SetValueToIniFile("Teacher", "Role", roles, True)
            '*****************************************************************
        End If

        dirObj = Nothing
    End Sub

#End Region

#Region "Event handlers"
    ''' <summary>
    ''' Button 0 confirms the delete. The administrator password is then required, the entry is
    ''' removed by shifting later ones down, and the file is saved. Only after that are the user's
    ''' directories deleted and the result reported.
    ''' </summary>
    Private Sub fDeleteUser_ButtonPressed(ByRef iButtonID As Short) Handles fDeleteUser.ButtonPressed
        Dim username As String
        Dim dirObj As New clsUserFilesDirs

        If (iButtonID = 0) Then
            'deletes the directory and it's subdirectories
            username = teachers(selectedListIndex).name
            ' Makes inputPwd check the administrator's password rather than the selected user's.
            bDeleteUser = True
            If inputPwd() = True Then
                Dim k As Short
                For k = selectedListIndex To teacher_num - 2
                    teachers(k) = teachers(k + 1)
                Next
                teacher_num = teacher_num - 1
                saveTeachers()

                Dim sTemp As String
                ' An empty return is treated as success and shows the username with a fixed text.
                ' Any other return is shown as the message itself.
                sTemp = dirObj.deleteUserDirs(username)
                fSimpleMessage = New frmSimpleMessage
                With fSimpleMessage
                    If sTemp = "" Then
                        .SetMessage(username & TRANSLATION.text(11249, ""), "")
                    Else
                        .SetMessage(sTemp, "")
                    End If
                    .SetButtonCaption(TRANSLATION.text(10621, ""), CStr(99), "99")
                    ' Centers the message over this form on both axes, multiplying every term by
                    ' 15. Example: Left 100, Width 400, message width 200 gives 15*100 + 15*200 -
                    ' 15*100 = 3000.
                    .SetWinPosition((15 * Me.Left) + (15 * Me.Width / 2) - (15 * fSimpleMessage.Width / 2), (15 * Me.Top) + (15 * Me.Height / 2) - (15 * fSimpleMessage.Height / 2))
                    .ShowDialog(Me)
                End With
                displayTeachers()
            End If
        End If

        dirObj = Nothing

        fDeleteUser.Close()
        fDeleteUser.Dispose()
        fDeleteUser = Nothing

    End Sub

    ''' <summary>
    ''' Which button was pressed is not consulted; the trimmed text alone decides. A new name is
    ''' added as an OTHER user with password "*", then the list is redisplayed and saved. A name
    ''' equal to an existing trimmed name shows a message instead, and empty input just closes the
    ''' box.
    ''' </summary>
    Private Sub fInputBox_ButtonPressed(ByRef iButtonID As Short) Handles fInputbox.ButtonPressed
        ' update the teachers array
        Dim i As Short
        Dim strUserName As String
        Dim bLoginOK As Boolean

        strUserName = Trim(fInputbox.StrValue)
        If strUserName <> "" Then
            bLoginOK = False
            For i = 0 To teacher_num - 1
                If Trim(teachers(i).name) = strUserName Then
                    bLoginOK = True
                End If
            Next i

            If bLoginOK = False Then
                ReDim Preserve teachers(teacher_num)
                teachers(teacher_num).name = strUserName
                teachers(teacher_num).Role = TEACHER_ROLE.OTHER
                teachers(teacher_num).pwd = "*"
                teacher_num = teacher_num + 1
                fInputbox.Close()
                ' displayTeachers sorts before saveTeachers runs, so the file is written in sorted
                ' order.
                displayTeachers()
                saveTeachers()
            Else
                fSimpleMessage = New frmSimpleMessage
                With fSimpleMessage
                    .SetMessage(TRANSLATION.text(11250, ""), "")
                    .SetButtonCaption(TRANSLATION.text(10621, ""), CStr(99), "99")
                    .SetWinPosition((15 * Me.Left) + (15 * Me.Width / 2) - (15 * fSimpleMessage.Width / 2), (15 * Me.Top) + (15 * Me.Height / 2) - (15 * fSimpleMessage.Height / 2))
                    .ShowDialog(Me)
                End With
                fInputbox.Close()
            End If
        Else
            fInputbox.Close()
        End If

        fInputbox.Dispose()
        fInputbox = Nothing

    End Sub

    ''' <summary>
    ''' Runs inside the modal password box opened by inputPwd and reports through bCorrectPwd.
    ''' Button 0 compares the entry with the expected password. Any other button counts as a failed
    ''' check.
    ''' </summary>
    Private Sub fInputboxPwd_ButtonPressed(ByRef iButtonID As Short) Handles fInputboxPwd.ButtonPressed
        Dim dirObj As New clsUserFilesDirs
        Dim tempPwd As String

        If bDeleteUser = False Then
            tempPwd = Teacher.pwd
        Else
            tempPwd = dirObj.getPasswordbyUserName("Administrator")
        End If
        dirObj = Nothing

        If iButtonID = 0 Then
            fInputboxPwd.Close()
            ' StrValue is still readable after Close because the form is disposed only afterwards.
            If fInputboxPwd.StrValue <> tempPwd Then
                fSimpleMessage = New frmSimpleMessage
                With fSimpleMessage
                    .SetMessage(TRANSLATION.text(11251, ""), "")
                    .SetButtonCaption(TRANSLATION.text(10621, ""), CStr(99), "99")
                    .SetWinPosition((15 * Me.Left) + (15 * Me.Width / 2) - (15 * fSimpleMessage.Width / 2), (15 * Me.Top) + (15 * Me.Height / 2) - (15 * fSimpleMessage.Height / 2))
                    .ShowDialog(Me)
                End With
                bCorrectPwd = False
            Else
                bCorrectPwd = True
                fInputboxPwd.Dispose()
                fInputboxPwd = Nothing
                Exit Sub
            End If
        Else
            bCorrectPwd = False
            fInputboxPwd.Close()
        End If
        fInputboxPwd.Dispose()
        fInputboxPwd = Nothing
    End Sub

    ''' <summary>
    ''' Writes every non-blank translation text with ids 1 to 12000 to "texts.txt" as id, tab, text.
    ''' An existing file is overwritten.
    ''' </summary>
    Private Sub writeAllTextsToAFile()
        Dim fso As New Scripting.FileSystemObject
        Dim ts As TextStream
        Dim i As Short
        Dim sTmp As String

        ts = fso.CreateTextFile("texts.txt", True)
        For i = 1 To 12000
            sTmp = TRANSLATION.text(i, "")
            If Trim(sTmp) <> "" Then
                ts.WriteLine(i & Chr(9) & sTmp)
            End If
        Next
        ts.Close()

    End Sub

    ''' <summary>
    ''' Sizes the form to the picLogin image and applies translated captions and the current font.
    ''' Teachers are loaded before the list is shown.
    ''' </summary>
    Private Sub frmLogin_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        lblISBN.Text = "ISBN 952-5434-04-4"

        lblVersion.Text = "PRIDELIO Lab 100 - Version " & UI.sAppRegVersion

        Me.Width = picLogin.Width
        Me.Height = picLogin.Height

        lblGreeting1.Text = TRANSLATION.text(11252, "")
        lblGreeting2.Text = TRANSLATION.text(11253, "")
        ucPicBtnOK.FontName = LANGUAGE.CurrentFont
        SetButtonProperties(ucPicBtnOK, 1000)
        ucPicBtnOK.Caption = TRANSLATION.text(10621, "")
        ucPicBtnCreateUser.FontName = LANGUAGE.CurrentFont
        SetButtonProperties(ucPicBtnCreateUser, 2000)
        ucPicBtnCreateUser.Caption = TRANSLATION.text(11254, "")
        ucPicBtnDeleteUser.FontName = LANGUAGE.CurrentFont
        SetButtonProperties(ucPicBtnDeleteUser, 2000)
        ucPicBtnDeleteUser.Caption = TRANSLATION.text(11255, "")

        initVariables()

        displayTeachers()
    End Sub

    Public Sub initVariables()
        getTeachersFromProperties()
    End Sub

    ''' <summary>
    ''' Disables delete for no selection and for the administrator and guest entries, so those two
    ''' cannot be removed through this form.
    ''' </summary>
    Private Sub lstUsers_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstUsers.SelectedIndexChanged
        If lstUsers.SelectedIndex > -1 Then
            If teachers(lstUsers.SelectedIndex).Role = TEACHER_ROLE.ADMIN Or teachers(lstUsers.SelectedIndex).Role = TEACHER_ROLE.GUEST Then
                ucPicBtnDeleteUser.Enabled = False
            Else
                ucPicBtnDeleteUser.Enabled = True
            End If
        Else
            ucPicBtnDeleteUser.Enabled = False
        End If
        selectedListIndex = lstUsers.SelectedIndex
    End Sub

    ''' <summary>
    ''' Sets the current TEACHER without a password check and without closing the form.
    ''' </summary>
    Private Sub lstUsers_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstUsers.DoubleClick
        If lstUsers.SelectedIndex > -1 Then
            TEACHER = teachers(lstUsers.SelectedIndex)
        End If
    End Sub

    ''' <summary>
    ''' Resets all three buttons to image 0. Each button's own MouseMove switches it to image 1, so
    ''' the highlight clears when the pointer moves off a button onto the list or picture.
    ''' </summary>
    Private Sub lstUsers_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lstUsers.MouseMove
        ucPicBtnOK.ButtonUpPicture = frmDigiLab.imgBtn1000(0).Image
        ucPicBtnCreateUser.ButtonUpPicture = frmDigiLab.imgBtn2000(0).Image
        ucPicBtnDeleteUser.ButtonUpPicture = frmDigiLab.imgBtn2000(0).Image
    End Sub

    Private Sub picLogin_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picLogin.MouseDown
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
            MOVE_OFFSET_X = eventArgs.X
            MOVE_OFFSET_Y = eventArgs.Y
        End If
    End Sub

    Private Sub picLogin_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picLogin.MouseMove
        ucPicBtnOK.ButtonUpPicture = frmDigiLab.imgBtn1000(0).Image
        ucPicBtnCreateUser.ButtonUpPicture = frmDigiLab.imgBtn2000(0).Image
        ucPicBtnDeleteUser.ButtonUpPicture = frmDigiLab.imgBtn2000(0).Image

        If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
            If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
            End If
        End If
    End Sub


    ''' <summary>
    ''' Only opens the modal name box. Adding the user happens in fInputBox_ButtonPressed before
    ''' ShowDialog returns.
    ''' </summary>
    Private Sub ucPicBtnCreateUser_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnCreateUser.Click


        fInputbox = New frmInputBox
        With fInputbox
            .lNumberOfInputLines = 1
            .bGEPTInput = False
            .bNameInput = True
            .SetTitleCaption((TRANSLATION.text(11291, "")))
            .SetMessage(TRANSLATION.text(11290, ""), "", "")
            .SetButtonCaption(TRANSLATION.text(10621, ""), "99")
            .StartPosition = System.Windows.Forms.FormStartPosition.Manual
            .Location = frmDigiLab.GetClassroomCenterLocationToForm(fInputbox)
            .ShowDialog(Me)
        End With

    End Sub

    Private Sub ucPicBtnCreateUser_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnCreateUser.MouseMove
        If ucPicBtnCreateUser.ButtonState = False Then
            ucPicBtnCreateUser.ButtonUpPicture = frmDigiLab.imgBtn2000(1).Image
        End If
    End Sub

    Private Sub ucPicBtnDeleteUser_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnDeleteUser.MouseMove
        If ucPicBtnDeleteUser.ButtonState = False Then
            ucPicBtnDeleteUser.ButtonUpPicture = frmDigiLab.imgBtn2000(1).Image
        End If
    End Sub

    ''' <summary>
    ''' Opens a confirm dialog centered on frmDigiLab rather than on this form. The delete itself is
    ''' done in fDeleteUser_ButtonPressed.
    ''' </summary>
    Private Sub ucPicBtnDeleteUser_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnDeleteUser.Click

        selectedListIndex = lstUsers.SelectedIndex
        If lstUsers.SelectedIndex > -1 Then
            fDeleteUser = New frmSimpleMessage
            With fDeleteUser
                .SetMessage((TRANSLATION.text(11256, "")), "")
                .SetButtonCaption(TRANSLATION.text(10621, ""), TRANSLATION.text(10522, ""), "99")
                .SetWinPosition((15 * frmDigiLab.Left) + (15 * frmDigiLab.Width / 2) - (15 * fDeleteUser.Width / 2), (15 * frmDigiLab.Top) + (15 * frmDigiLab.Height / 2) - (15 * fDeleteUser.Height / 2))
                .ShowDialog(Me)
            End With
        End If

    End Sub

    Private Sub ucPicBtnOK_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnOK.MouseMove
        If ucPicBtnOK.ButtonState = False Then
            ucPicBtnOK.ButtonUpPicture = frmDigiLab.imgBtn1000(1).Image
        End If
    End Sub

    ''' <summary>
    ''' Sets the global TEACHER first, because inputPwd reads its password. The form closes only
    ''' when the check succeeds.
    ''' </summary>
    Private Sub ucPicBtnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnOK.Click
        If lstUsers.SelectedIndex > -1 Then
            TEACHER = teachers(lstUsers.SelectedIndex)
            bDeleteUser = False
            If inputPwd() Then
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A stored password of "*" or "" needs no prompt and returns True. Otherwise a modal password
    ''' box is shown, and the result is whatever its ButtonPressed handler left in bCorrectPwd.
    ''' </summary>
    Private Function inputPwd(Optional ByVal adminPwd As Boolean = False) As Boolean
        Dim dirObj As New clsUserFilesDirs
        Dim tempPwd As String

        inputPwd = True
        If bDeleteUser = False Then
            tempPwd = TEACHER.pwd
        Else
            tempPwd = dirObj.getPasswordbyUserName("Administrator")
        End If

        If tempPwd = "*" Or tempPwd = "" Then
            inputPwd = True
        Else
            inputPwd = False
            ' Reset before the dialog so that closing the box without pressing a button counts as
            ' a failure.
            bCorrectPwd = False

            fInputboxPwd = New frmInputBox
            With fInputboxPwd
                .lNumberOfInputLines = 1
                .bGEPTInput = False
                .setFormToPwd()
                .SetTitleCaption(TRANSLATION.text(11257, ""))
                .SetMessage(TRANSLATION.text(11258, ""), "", "")
                .StartPosition = System.Windows.Forms.FormStartPosition.Manual
                .SetButtonCaption(TRANSLATION.text(10621, ""), TRANSLATION.text(10522, ""))
                .Location = frmDigiLab.GetClassroomCenterLocationToForm(fInputboxPwd)
                .ShowDialog(Me)
            End With

            inputPwd = bCorrectPwd
        End If
        dirObj = Nothing

    End Function

    ''' <summary>
    ''' Handles all notices created through fSimpleMessage. Any button closes and releases the
    ''' current instance; each notice builds a new one.
    ''' </summary>
    Private Sub fSimpleMessage_ButtonPressed(ByRef iButtonID As Short) Handles fSimpleMessage.ButtonPressed
        fSimpleMessage.Close()
        fSimpleMessage.Dispose()
        fSimpleMessage = Nothing
    End Sub

#End Region

End Class
