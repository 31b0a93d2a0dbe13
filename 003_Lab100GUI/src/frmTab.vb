' Draws a strip of up to three session tabs as a single picture in picSes, with labels laid over
' it as click areas. GetFirstExistingTab and UpdateTabs both read UI.cSessions and turn the
' sessions present into a three-character code: each of the IDs 1, 2 and 3 gives its digit if
' present and "0" if not. UpdateTabs uses that code to pick the picture and to place and tag the
' labels. A label click or SelectTab runs ChangeTab, which sets the shared UI.sActiveTab, shows
' and hides the session windows and calls UpdateTabs again. frmGrade.Session is kept equal to the
' chosen tab.
Option Strict Off
Option Explicit On
Friend Class frmTab
	Inherits System.Windows.Forms.Form

    Private Const DEFAULT_CTRL_WIDTH As Short = 293
    Private Const DEFAULT_CTRL_HEIGTH As Short = 28

    Private Const CLICKING_SURFACE_LEFT_POS1_OFFSET As Short = 580
    Private Const CLICKING_SURFACE_LEFT_POS2_2_OFFSET As Short = 2500
    Private Const CLICKING_SURFACE_LEFT_POS2_3_OFFSET As Short = 1840
    Private Const CLICKING_SURFACE_LEFT_POS3_3_OFFSET As Short = 3100
    Private Const CLICKING_SURFACE_TOP_OFFSET As Short = 300
    Private Const CLICKING_SURFACE_WIDTH1 As Short = 3700
    Private Const CLICKING_SURFACE_WIDTH2 As Short = 1800
    Private Const CLICKING_SURFACE_WIDTH3 As Short = 1200
    Private Const CLICKING_SURFACE_HEIGHT1 As Short = 285

    Private Sub frmTab_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' The form is fixed to the 293 by 28 size set by these constants each time it loads.
        Me.Width = DEFAULT_CTRL_WIDTH
        Me.Height = DEFAULT_CTRL_HEIGTH


    End Sub

    ''' <summary>
    ''' Returns the lowest session ID present, worked out from the numeric value of the digit code.
    ''' For example, "023" gives 23, which falls in 10 to 99, so the result is "2". A code of "003"
    ''' gives 3, so the result is "3". With no sessions the code is "000" and its value is 0, which
    ''' matches no case, so the function returns Nothing.
    ''' </summary>
    Public Function GetFirstExistingTab() As String


        Dim sTemp As String
        Dim obj As Object
        Dim iSes1 As Integer
        Dim iSes2 As Integer
        Dim iSes3 As Integer


        ' Members are late-bound because obj is Object. Any session ID other than 1, 2 or 3 is
        ' ignored, and a duplicate ID just sets the same digit again.
        For Each obj In UI.cSessions
            Select Case obj.lSessionID
                Case 1
                    iSes1 = obj.lSessionID
                Case 2
                    iSes2 = obj.lSessionID
                Case 3
                    iSes3 = obj.lSessionID
            End Select

        Next obj

        ' Integers are concatenated as text, so sessions 1 and 3 give "1" & "0" & "3" = "103".
        sTemp = iSes1 & iSes2 & iSes3

        Select Case Val(sTemp)
            Case 1 To 9
                GetFirstExistingTab = "3"
            Case 10 To 99
                GetFirstExistingTab = "2"
            Case Is >= 100
                GetFirstExistingTab = "1"
        End Select

    End Function

    ''' <summary>
    ''' p_sActiveTab only picks which version of the picture is shown, because the picture already
    ''' has the active tab drawn in.
    ''' </summary>
    Public Sub UpdateTabs(ByRef p_sActiveTab As String, Optional ByRef bPrevSessionDeleted As Boolean = False)

        Dim sTemp As String
        Dim obj As Object
        Dim iSes1 As Integer
        Dim iSes2 As Integer
        Dim iSes3 As Integer

        For Each obj In UI.cSessions
            Select Case obj.lSessionID
                Case 1
                    iSes1 = obj.lSessionID
                Case 2
                    iSes2 = obj.lSessionID
                Case 3
                    iSes3 = obj.lSessionID
            End Select

        Next obj

        sTemp = iSes1 & iSes2 & iSes3

        ' The code is compared as an exact string. "000" matches no case, so the labels and
        ' picture stay as they were.
        Select Case sTemp
            Case "100", "020", "003"
                ' A label parented to picSes sits over the picture as a click area. Labels not in
                ' use are moved back onto the form itself.
                lblSes(0).Parent = picSes
                lblSes(1).Parent = Me
                lblSes(2).Parent = Me
                lblSes(0).Width = 247
                lblSes(0).Height = 19
                ' Only X and Y are applied, so the width and height set above are kept. A Y of
                ' picSes.Height minus 19 puts the bottom of the 19-pixel label level with the
                ' bottom of the picture.
                lblSes(0).SetBounds(39, CInt(picSes.Height - 19.0), 0, 0, Windows.Forms.BoundsSpecified.X Or Windows.Forms.BoundsSpecified.Y)
                If sTemp = "100" Then
                    picSes.Image = imgSes1(0).Image
                    ' Tag stores the session ID as text, and the click handler reads it back.
                    lblSes(0).Tag = "1"
                End If
                If sTemp = "020" Then
                    picSes.Image = imgSes1(1).Image
                    lblSes(0).Tag = "2"
                End If
                If sTemp = "003" Then
                    picSes.Image = imgSes1(2).Image
                    lblSes(0).Tag = "3"
                End If

            ' With two sessions, both labels are 120 wide, placed at x 39 and x 167.
            Case "120", "103", "023"
                lblSes(0).Parent = picSes
                lblSes(1).Parent = picSes
                lblSes(2).Parent = Me
                lblSes(0).Width = 120
                lblSes(0).SetBounds(39, CInt(picSes.Height - 19.0), 0, 0, Windows.Forms.BoundsSpecified.X Or Windows.Forms.BoundsSpecified.Y)
                lblSes(0).Height = 19
                lblSes(1).Width = 120
                lblSes(1).SetBounds(167, CInt(picSes.Height - 19.0), 0, 0, Windows.Forms.BoundsSpecified.X Or Windows.Forms.BoundsSpecified.Y)
                lblSes(1).Height = 19

                If sTemp = "120" Then
                    lblSes(0).Tag = "1"
                    lblSes(1).Tag = "2"
                    ' Any value other than "1", including an empty one, shows the version with the
                    ' second tab active.
                    If p_sActiveTab = "1" Then
                        picSes.Image = imgSes2(0).Image
                    Else
                        picSes.Image = imgSes2(2).Image
                    End If
                End If

                If sTemp = "103" Then
                    lblSes(0).Tag = "1"
                    lblSes(1).Tag = "3"
                    If p_sActiveTab = "1" Then
                        picSes.Image = imgSes2(1).Image
                    Else
                        picSes.Image = imgSes2(3).Image
                    End If
                End If

                If sTemp = "023" Then
                    lblSes(0).Tag = "2"
                    lblSes(1).Tag = "3"
                    If p_sActiveTab = "2" Then
                        picSes.Image = imgSes2(4).Image
                    Else
                        picSes.Image = imgSes2(5).Image
                    End If
                End If

            ' With three sessions, the labels are 80 wide at x 39, 123 and 207, so they start 84
            ' pixels apart.
            Case "123"
                lblSes(0).Parent = picSes
                lblSes(1).Parent = picSes
                lblSes(2).Parent = picSes

                lblSes(0).Width = 80
                lblSes(0).SetBounds(39, CInt(picSes.Height - 19.0), 0, 0, Windows.Forms.BoundsSpecified.X Or Windows.Forms.BoundsSpecified.Y)
                lblSes(0).Height = 19
                lblSes(1).Width = 80
                lblSes(1).SetBounds(123, CInt(picSes.Height - 19.0), 0, 0, Windows.Forms.BoundsSpecified.X Or Windows.Forms.BoundsSpecified.Y)
                lblSes(1).Height = 19
                lblSes(2).Width = 80
                lblSes(2).SetBounds(207, CInt(picSes.Height - 19.0), 0, 0, Windows.Forms.BoundsSpecified.X Or Windows.Forms.BoundsSpecified.Y)
                lblSes(2).Height = 19
                lblSes(0).Tag = "1"
                lblSes(1).Tag = "2"
                lblSes(2).Tag = "3"

                ' The image indexes do not follow tab order: tab 2 uses imgSes3(2) and tab 3 uses
                ' imgSes3(1). An active value outside "1" to "3" leaves the picture unchanged.
                If p_sActiveTab = "1" Then
                    picSes.Image = imgSes3(0).Image
                End If

                If p_sActiveTab = "2" Then
                    picSes.Image = imgSes3(2).Image
                End If

                If p_sActiveTab = "3" Then
                    picSes.Image = imgSes3(1).Image
                End If

        End Select

    End Sub


    Private Sub lblSes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblSes.Click
        Dim Index As Short = lblSes.GetIndex(eventSender)

        ' Option Strict Off allows the string to be compared with the Tag object. ChangeTab is
        ' skipped when the user clicks the tab that is already active.
        If Not (UI.sActiveTab = Me.lblSes(Index).Tag) Then
            ChangeTab(CShort(lblSes(Index).Tag))
        End If

        ' This check is separate from the one above, so frmGrade is brought back in line even when
        ' the tab itself did not change.
        If Not (frmGrade.Session = CInt(lblSes(Index).Tag)) Then

            frmGrade.Session = CInt(lblSes(Index).Tag)
        End If

    End Sub
    Private Sub ChangeTab(ByVal Index As Short)
        Dim i As Integer
        Dim iCount As Short
        Dim sTemp As String

        'Changing Tab Method
        ShowMethodForm(CStr(Index))
        ' Every call below reads UI.sActiveTab, so it must be set first. ShowMethodForm gets the
        ' index directly, because it runs before this assignment.
        UI.sActiveTab = CStr(Index)
        frmDigiLab.GetCurrentSessionProperties()
        Call HilightActiveSessionStudents()

        '********************************************************
        'Refresh student icon on Method Tab
        Call RefreshStudentIcons(-1)
        '********************************************************

        Call ShowStudRecForm(False, 0)

        ' The picture is redrawn with the new active tab.
        Call UpdateTabs(UI.sActiveTab)

        Call UpdateStatusBar(UI.sActiveTab)

        ' The key is checked first because reading a missing key from a Collection throws an
        ' error.
        If KeyExistsInCollection(UI.sActiveTab, UI.cSourceControlWindows, i) Then
            UI.cSourceControlWindows.Item(UI.sActiveTab).Visible = True
        End If

        'set window to invisible for other sessions
        For iCount = 1 To UI.cMethodForms.Count
            ' Each method form's sessionid is compared as text with the active tab, and the CD
            ' player windows of the other sessions are hidden.
            sTemp = UI.cMethodForms.Item(iCount).sessionid
            If sTemp <> UI.sActiveTab Then

                If KeyExistsInCollection(UI.cMethodForms.Item(iCount).sessionid, UI.cCDPlayerWindows, i) Then
                    UI.cCDPlayerWindows.Item(sTemp).Visible = False
                End If

            End If
        Next iCount

        If KeyExistsInCollection(UI.sActiveTab, UI.cCDPlayerWindows, i) Then
            ' The active session's CD player window is shown only when its m_bViewable flag is
            ' set.
            If UI.cCDPlayerWindows.Item(UI.sActiveTab).m_bViewable Then
                UI.cCDPlayerWindows.Item(UI.sActiveTab).Visible = True
            End If
        End If

    End Sub


    Private Sub picSes_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picSes.MouseMove
        ' Moving the mouse over the tab picture sets the main button highlight to picClassroom on
        ' frmDigiLab.
        Call frmDigiLab.SetMainButtonHilit(frmDigiLab.picClassroom)
    End Sub

    Public WriteOnly Property SelectTab() As Integer
        Set(ByVal Value As Integer)
            ' Value is a session ID and selects label Value - 1. The request is ignored while that
            ' label is disabled. Unlike a click, this calls ChangeTab even when the tab is already
            ' active.
            If Me.lblSes(Value - 1).Enabled = True Then
                ChangeTab(Value)
                frmGrade.Session = Value
            End If
        End Set
    End Property

    Public WriteOnly Property EnableTabs() As Boolean
        Set(ByVal Value As Boolean)

            Dim i As Integer
            ' Turns every label in the array on or off together, which also changes what SelectTab
            ' will accept.
            For i = 0 To Me.lblSes.UBound
                lblSes(i).Enabled = Value
            Next i

        End Set
    End Property
End Class
