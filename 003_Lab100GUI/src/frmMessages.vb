' Runs the teacher's message window. The teacher picks recipients from a checkable drop-down menu
' and sends typed lines to PC students. Student messages passed to SendMessageTo are routed to the
' chosen partner, echoed to the sender and added to the window's log. The checkList flags hold
' each menu item's check state at index item number minus one: item 1 is everyone, items 2 to 4
' are sessions 1 to 3, and items 5 onward are PC students in group order. picToCombo_Click builds
' the menu from these flags, the checkbox handler writes them back, and
' ListAllowedMessagingPartners reads them to decide whom a student may address.
#Region "Imports Statements"

Imports CommunicationPlatform
Imports System.Collections.Generic

#End Region

Public Class frmMessages

#Region "Constant & Variables Area"

    ''' <summary>
    ''' Recipient pop-up menu; its MenuClick and ChkBoxClick events set selectedIndex and checkList.
    ''' </summary>
    Friend WithEvents ToMenu As New frmMenu

    ''' <summary>
    ''' Press point inside the title label, in units of 15 per pixel, recorded on left mouse down
    ''' and read by MouseMove.
    ''' </summary>
    Dim MOVE_OFFSET_X As Single
    Dim MOVE_OFFSET_Y As Single

    ''' <summary>
    ''' Item count of the last menu built: 4 fixed items plus one per PC student. It changes only
    ''' when the menu is opened, and the checkbox loops stop at it.
    ''' </summary>
    Private menuMax As Integer = 4
    ''' <summary>
    ''' 1-based menu item that the teacher's messages go to: 1 is everyone, 2 to 4 is session value
    ''' minus 1, and 5 or more is the PC student at 0-based position value minus 5.
    ''' </summary>
    Private selectedIndex As Integer = 1
    ''' <summary>
    ''' Set when Enter sends a message, so the next key press clears the input box once more.
    ''' </summary>
    Private lastwasenter As Boolean = False
    ''' <summary>
    ''' The 400 is only the starting capacity; Init supplies the entries, and a True flag means the
    ''' item is checked.
    ''' </summary>
    Public checkList As New List(Of Boolean)(400)
    ''' <summary>
    ''' Relayed line handed from SendMessageTo to UpdateFormText.
    ''' </summary>
    Private lline As String = ""

#End Region

#Region "Init"

    Public Sub Init()
        ' 0 To 400 is inclusive, giving 401 True flags, so every menu item starts checked.
        For i = 0 To 400
            checkList.Add(True)
        Next
    End Sub

    Public Sub New()
        InitializeComponent()
        Init()
        ' SendMessageTo invokes on this window, which gets messages before it is first shown.
        CreateHandle()
    End Sub

#End Region


#Region "Form Controls"

    Private Sub frmMessages_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The text box and arrow picture together act as a combo box that opens ToMenu.
        With txtToCombo
            .BackColor = ColorTranslator.FromOle(RGB(221, 231, 239))
            .ForeColor = ColorTranslator.FromOle(RGB(36, 26, 23))
            .Cursor = Cursors.Hand
            .Text = ""
            .Font = New Font(.Font.FontFamily, 10, FontStyle.Bold)
            .BorderStyle = BorderStyle.Fixed3D
        End With

        With picToCombo
            .BorderStyle = BorderStyle.None
            .SizeMode = PictureBoxSizeMode.AutoSize
            .BackColor = txtToCombo.BackColor
            .Cursor = Cursors.Hand
            .Image = frmDigiLab.imgDD(0).Image
            ' Sets the arrow inside the text box's right edge, 2 px in and 3 px down.
            .Left = txtToCombo.Left + txtToCombo.Width - .Width - 2
            .Top = txtToCombo.Top + 3
        End With

        With lblTitle
            .Text = TRANSLATION.text(11324, "")
        End With

    End Sub

    Private Sub lblTitle_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
        Dim nButton As Short
        ' MouseButtons.Left is &H100000, so the quotient is 1 only when the left button is the
        ' only one pressed.
        nButton = CType(e.Button \ &H100000, Short)
        Dim x, y As Single
        ' The factor of 15 cancels in MouseMove, which divides the difference by 15.
        x = 15 * e.X
        y = 15 * e.Y

        Select Case nButton
            Case 1 'CONTROL.leftbutton
                MOVE_OFFSET_X = x
                MOVE_OFFSET_Y = y
        End Select
    End Sub

    Private Sub lblTitle_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove
        Dim nButton As Short
        nButton = CType(e.Button \ &H100000, Short)
        Dim x, y As Single
        x = 15 * e.X
        y = 15 * e.Y

        Select Case nButton
            Case 1 'CONTROL.leftbutton
                If Me.WindowState = FormWindowState.Normal Then
                    ' e.X is relative to the label, which moves with the form, so moving by the
                    ' difference keeps the grab point under the cursor. Example: pressed at X 10
                    ' (150) and now at X 25 (375), Left grows by (375 - 150) / 15 = 15 px. A
                    ' maximized window is not moved.
                    Me.SetBounds(CInt(Me.Left + (x - MOVE_OFFSET_X) / 15), CInt(Me.Top + (y - MOVE_OFFSET_Y) / 15), 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
                End If
        End Select
    End Sub

    Private Sub picToCombo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picToCombo.Click, txtToCombo.Click
        ' The menu is rebuilt on every open so it follows current group membership; the check
        ' states come from checkList.
        With ToMenu
            .ClearMenu()
            ' The check handler matches the keys "all" and "Session n"; student keys are their
            ' lStudentID as text.
            .AddMenuItem(TRANSLATION.text(10788, ""), "all", False, True, checkList(0))
            .AddMenuItem(TRANSLATION.text(10667, "") & " 1", "Session 1", False, True, checkList(1))
            .AddMenuItem(TRANSLATION.text(10667, "") & " 2", "Session 2", False, True, checkList(2))
            .AddMenuItem(TRANSLATION.text(10667, "") & " 3", "Session 3", False, True, checkList(3))
            menuMax = 4
            Dim student As clsStudent
            For Each student In GROUP.cGroupMembers
                If student.IsPCStudent Then
                    ' menuMax becomes this student's 1-based item number and its flag is
                    ' checkList(menuMax - 1); a flag is added when there are more PC students than
                    ' flags.
                    menuMax = menuMax + 1
                    If menuMax > checkList.Count Then
                        checkList.Add(True)
                    End If
                    .AddMenuItem(student.sStudentName, student.lStudentID.ToString, False, True, checkList(menuMax - 1))
                End If
            Next
            .HorizontalScroll.Maximum = 0
            .AutoScroll = False
            .VerticalScroll.Visible = False
            .AutoScroll = True
            ' Opens just below the text box, using the form position plus the control offset and
            ' 18 px down.
            .DisplayMenuItems(txtToCombo, Me.Left + txtToCombo.Left, Me.Top + txtToCombo.Top + 18, txtToCombo.Width, txtToCombo.Height)
        End With
    End Sub

#End Region

    Private Sub ToMenu_MenuClick(ByRef lIndex As Integer, ByRef sMenukey As String, ByRef sMenuText As String) Handles ToMenu.MenuClick
        ' Picking an item makes it the target for the teacher's next messages.
        txtToCombo.Text = sMenuText
        selectedIndex = lIndex
    End Sub

    Private Sub ToMenu_CheckBocClick(ByRef lIndex As Integer, ByRef sMenukey As String, ByRef sMenuText As String) Handles ToMenu.ChkBoxClick

        ' lIndex is 1-based. The clicked box is stored first, so the cases below only add
        ' cascading changes.
        checkList(lIndex - 1) = ToMenu.GetCheck(lIndex)

        If sMenukey = "all" Then
            If ToMenu.GetCheck(lIndex) Then
                ' Covers items 1 to menuMax, including "all" itself and the session boxes.
                For i = 1 To menuMax
                    ToMenu.SetCheck(i, True)
                    checkList(i - 1) = True
                Next
            Else
                For i = 1 To menuMax
                    ToMenu.SetCheck(i, False)
                    checkList(i - 1) = False
                Next
            End If

        ElseIf sMenukey = "Session 1" Then
            ' A session box changes only students whose lSessionID matches. The other sessions'
            ' boxes and "all" stay as they were; sessions 2 and 3 below follow the same pattern.
            If ToMenu.GetCheck(lIndex) Then
                For i = 4 To menuMax - 1
                    ' This pairs PC student i - 4 (counted from 0) with menu item i + 1 and
                    ' checkList(i). For example, i = 4 gives the first PC student, menu item 5 and
                    ' checkList(4).
                    Dim student As clsStudent = PCStudentAt(i - 4)
                    If student.lSessionID = 1 Then
                        ToMenu.SetCheck(i + 1, True)
                        checkList(i) = True
                    End If
                Next
            Else
                For i = 4 To menuMax - 1
                    Dim student As clsStudent = PCStudentAt(i - 4)
                    If student.lSessionID = 1 Then
                        ToMenu.SetCheck(i + 1, False)
                        checkList(i) = False
                    End If
                Next
            End If
        ElseIf sMenukey = "Session 2" Then
            If ToMenu.GetCheck(lIndex) Then
                For i = 4 To menuMax - 1
                    Dim student As clsStudent = PCStudentAt(i - 4)
                    If student.lSessionID = 2 Then
                        ToMenu.SetCheck(i + 1, True)
                        checkList(i) = True
                    End If
                Next
            Else
                For i = 4 To menuMax - 1
                    Dim student As clsStudent = PCStudentAt(i - 4)
                    If student.lSessionID = 2 Then
                        ToMenu.SetCheck(i + 1, False)
                        checkList(i) = False
                    End If
                Next
            End If
        ElseIf sMenukey = "Session 3" Then
            If ToMenu.GetCheck(lIndex) Then
                For i = 4 To menuMax - 1
                    Dim student As clsStudent = PCStudentAt(i - 4)
                    If student.lSessionID = 3 Then
                        ToMenu.SetCheck(i + 1, True)
                        checkList(i) = True
                    End If
                Next
            Else
                For i = 4 To menuMax - 1
                    Dim student As clsStudent = PCStudentAt(i - 4)
                    If student.lSessionID = 3 Then
                        ToMenu.SetCheck(i + 1, False)
                        checkList(i) = False
                    End If
                Next
            End If
        Else
            ' Unchecking one student clears "all"; checking one leaves "all" unchanged.
            If Not ToMenu.GetCheck(lIndex) Then
                ToMenu.SetCheck(1, False)
                checkList(0) = False
            End If
        End If
    End Sub

    Private Sub txtMyMessage_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMyMessage.KeyDown

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Enter Then
            lastwasenter = True
            Dim ind As Integer = 0
            Dim sLine As String

            ' Students receive the line with only the teacher label, without the recipient name.
            sLine = TRANSLATION.text(11170, "") & " >> " & txtMyMessage.Text

            Dim student As clsStudent
            For Each student In GROUP.cGroupMembers
                ' ind is raised only after the test, so for a PC student it equals that student's
                ' 0-based PC position, which matches item ind + 5. Example: selectedIndex 3
                ' reaches session 2, and 6 reaches the second PC student.
                If (selectedIndex = 1 Or selectedIndex = student.lSessionID + 1 Or selectedIndex = ind + 5) Then
                    If student.IsPCStudent Then
                        student.PCStudent.callback.SendMessage(sLine, chkShowInstantly.Checked)
                    End If
                End If
                If student.IsPCStudent Then
                    ind = ind + 1
                End If
            Next

            ' The local log also shows the recipient text from txtToCombo.
            sLine = TRANSLATION.text(11170, "") & " -> " & txtToCombo.Text & " >> " & txtMyMessage.Text
            txtMessages.Text = txtMessages.Text & sLine & Environment.NewLine
            txtMessages.SelectionStart = txtMessages.TextLength
            txtMessages.ScrollToCaret()
            txtMyMessage.Text = ""
        Else
            ' Runs for the first key after Enter, clearing the box before new typing.
            If lastwasenter Then
                txtMyMessage.Text = ""
                lastwasenter = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Relays a student's message to a partner key of the kind listed by
    ''' ListAllowedMessagingPartners.
    ''' </summary>
    Public Sub SendMessageTo(ByVal student_id_from As Integer, ByVal partner_key As String, ByVal message As String)
        Dim sender_name As String
        Dim partner_name As String
        Dim clientCode As Integer = -1
        Dim student As clsStudent

        For Each student In GROUP.cGroupMembers
            ' Sender ids arrive one higher than lStudentID: student_id_from 3 matches lStudentID
            ' 2.
            If student.lStudentID = student_id_from - 1 Then
                sender_name = student.sStudentName
            End If
            If "Student " & student.lStudentID.ToString = partner_key Then
                partner_name = student.sStudentName
                ' "Student 7" gives clientCode 11, which the loop below matches through lStudentID
                ' + 4. For ids of 0 or more, the +4 keeps student codes apart from session codes 1
                ' to 3 and from -1.
                clientCode = CInt(student.lStudentID + 4)
            End If
        Next


        ' The fixed keys override the loop. Teacher's -1 matches no session or student code, so
        ' only the sender's echo is sent, and 99 reaches students with lSessionID 99.
        If partner_key = "Teacher" Then
            partner_name = TRANSLATION.text(11170, "")
            clientCode = -1
        ElseIf partner_key = "Session 1" Then
            partner_name = TRANSLATION.text(10667, "") & " 1"
            clientCode = 1
        ElseIf partner_key = "Session 2" Then
            partner_name = TRANSLATION.text(10667, "") & " 2"
            clientCode = 2
        ElseIf partner_key = "Session 3" Then
            partner_name = TRANSLATION.text(10667, "") & " 3"
            clientCode = 3
        ElseIf partner_key = "Default Session" Then
            partner_name = TRANSLATION.text(11127, "")
            clientCode = 99
        End If

        ' A name that was not found stays Nothing and joins the string as empty text.
        Dim sLine As String = sender_name & " -> " & partner_name & " >> " & message

        For Each student In GROUP.cGroupMembers
            ' The last condition always sends the line back to the sender.
            If clientCode = 0 Or clientCode = student.lSessionID Or clientCode = student.lStudentID + 4 Or student.lStudentID = student_id_from - 1 Then
                If student.IsPCStudent Then
                    student.PCStudent.callback.SendMessage(sLine, chkShowInstantly.Checked)
                End If
            End If
        Next

        lline = sLine
        Dim d As New MethodInvoker(AddressOf UpdateFormText)
        ' Invoke runs UpdateFormText on the form's thread and waits for it, and lline carries the
        ' text.
        Invoke(d)

    End Sub

    ''' <summary>
    ''' Adds the line and scrolls to the end. If the window is hidden, the button starts blinking.
    ''' </summary>
    Public Sub UpdateFormText()
        txtMessages.Text = txtMessages.Text & lline & Environment.NewLine
        txtMessages.SelectionStart = txtMessages.TextLength
        txtMessages.ScrollToCaret()

        If Not Me.Visible Then
            Timer1.Start()
            frmDigiLab.ucbtnMessaging.ForeColorUp = ColorTranslator.ToOle(Color.Red)
        End If
    End Sub

    ''' <summary>
    ''' The Teacher entry goes in first, so a student that fails a check below gets only Teacher.
    ''' </summary>
    Public Function ListAllowedMessagingPartners(ByVal student_id As Integer) As List(Of MessagingPartner)
        Dim ret As New List(Of MessagingPartner)
        Try
            ret.Add(New MessagingPartner With {.Key = "Teacher", .Name = TRANSLATION.text(11170, "")})

            ' student_id is treated as a 1-based position in GROUP.cGroupMembers, so the flag read
            ' is that student's menu item. Example: the third member, with one PC student before
            ' it, reads checkList(5), which is item 6.
            If Not checkList(4 + PCIndexOf(student_id)) Then Return ret

            Dim student As clsStudent = CType(GROUP.cGroupMembers.Item(student_id), clsStudent)
            ' checkList(k) is the box for session k (item k + 1); students in session 99 skip this
            ' check.
            If Not checkList(student.lSessionID) And Not student.lSessionID = 99 Then Return ret

            If student.lSessionID = 1 Then
                ret.Add(New MessagingPartner With {.Key = "Session 1", .Name = TRANSLATION.text(10667, "") & " 1"})
            ElseIf student.lSessionID = 2 Then
                ret.Add(New MessagingPartner With {.Key = "Session 2", .Name = TRANSLATION.text(10667, "") & " 2"})
            ElseIf student.lSessionID = 3 Then
                ret.Add(New MessagingPartner With {.Key = "Session 3", .Name = TRANSLATION.text(10667, "") & " 3"})
            Else
                ret.Add(New MessagingPartner With {.Key = "Default Session", .Name = TRANSLATION.text(11127, "")})
            End If

            ' Adds every other PC student in the same session and never the student itself.
            For Each partner_student As clsStudent In GROUP.cGroupMembers
                If student.lSessionID = partner_student.lSessionID Then

                    If student.lStudentID = partner_student.lStudentID Or Not partner_student.IsPCStudent Then
                        ' skip

                    Else
                        ret.Add(New MessagingPartner With {.Key = "Student " & partner_student.lStudentID.ToString, .Name = partner_student.sStudentName})
                    End If


                End If
            Next
        Catch ex As Exception
            ' On failure the list built so far is returned, and it is kept non-empty by the
            ' Teacher entry.
            If ret.Count = 0 Then
                ret.Add(New MessagingPartner With {.Key = "Teacher", .Name = TRANSLATION.text(11170, "")})
            End If
        End Try

        Return ret
    End Function

    Private Sub frmMessages_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Shows the everyone label when no recipient has been picked yet.
        If txtToCombo.Text.Length = 0 Then
            txtToCombo.Text = TRANSLATION.text(10788, "")
        End If
        ' Showing the window restores the button colour and stops the blink.
        frmDigiLab.ucbtnMessaging.ForeColorUp = ColorTranslator.ToOle(Color.White)
        Timer1.Stop()
    End Sub

    Public Sub StopBlinking()
        frmDigiLab.ucbtnMessaging.ForeColorUp = ColorTranslator.ToOle(Color.White)
        Timer1.Stop()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Switches between red and black on each tick until Shown or StopBlinking restores white.
        If frmDigiLab.ucbtnMessaging.ForeColorUp = ColorTranslator.ToOle(Color.Red) Then
            frmDigiLab.ucbtnMessaging.ForeColorUp = ColorTranslator.ToOle(Color.Black)
        Else
            frmDigiLab.ucbtnMessaging.ForeColorUp = ColorTranslator.ToOle(Color.Red)
        End If
    End Sub

    ''' <summary>
    ''' ind is 0-based among PC students in group order, so ind 1 returns the second PC student. It
    ''' returns Nothing when there are fewer.
    ''' </summary>
    Private Function PCStudentAt(ByVal ind As Integer) As clsStudent
        For Each student As clsStudent In GROUP.cGroupMembers
            If student.IsPCStudent Then
                If ind = 0 Then Return student
                ind = ind - 1
            End If
        Next
        Return Nothing
    End Function

    Private Function PCIndexOf(ByVal position As Integer) As Integer
        Dim ind As Integer = 0
        ' Counts the PC students at 1-based positions 1 to position - 1, so position 1 gives 0.
        For i As Integer = 1 To position - 1
            If CType(GROUP.cGroupMembers.Item(i), clsStudent).IsPCStudent Then ind = ind + 1
        Next
        Return ind
    End Function

    Private Sub imgClose_Click(sender As Object, e As EventArgs) Handles imgClose.Click
        ' Hide keeps the form, checkList and log alive for reopening and for relayed messages.
        Me.Hide()
        frmDigiLab.ucbtnMessaging.ButtonState() = False
    End Sub
End Class
