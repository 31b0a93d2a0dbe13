' Builds and shows a popup menu form whose rows come from items, check-box items, submenu entries
' and separators that are added by key before display. MenuItems keeps the items in insertion
' order, which is also row order, and cKeys_MenuItems mirrors their keys for case-insensitive
' duplicate checks. DisplayMenuItems turns this state into one label and check box per row from
' control arrays, sizes the form and shows it below the owner control, either modally or not.
' Mouse movement drives selectedIndexChanged, which moves the highlight, and a click raises
' MenuClick from the top-level menu; a submenu passes its click up through escalateEvent and
' closes itself.
Imports Scripting

Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When True, DisplayMenuItems uses ShowDialog, and a click does not hide the form through the
    ''' non-modal Hide calls.
    ''' </summary>
    Private m_bModal As Boolean
    ''' <summary>
    ''' Selects the light colour scheme and imgBack(1) as the highlight image; when False, the
    ''' darker scheme and imgBack(0) are used.
    ''' </summary>
    Private m_bCboType As Boolean
    ''' <summary>
    ''' Vertical offset between the highlight strip and a label, set in DisplayMenuItems and used to
    ''' place imgMenuItemBack over row 1.
    ''' </summary>
    Private m_lLabelVertAlign As Integer
    ''' <summary>
    ''' 1-based row that is currently highlighted; 0 means no row, and it is reset to 0 on load and
    ''' on each display so the first hover always repaints.
    ''' </summary>
    Private m_lCurrentIndex As Short
    ''' <summary>
    ''' Item objects keyed by menu key; their position (1 to Count) matches the label and check box
    ''' index of the row.
    ''' </summary>
    Public MenuItems As New Collection
    ''' <summary>
    ''' Each key is stored as both value and key, so KeyExists can scan the values and compare them
    ''' case-insensitively.
    ''' </summary>
    Private cKeys_MenuItems As New Collection
    ''' <summary>
    ''' While True, this menu ignores its own deactivation and label clicks, so it stays open behind
    ''' a child menu.
    ''' </summary>
    Public isSubMenuShown As Boolean
    Private SubMenus As New Collection
    Private fSubMenu As frmMenu
    ''' <summary>
    ''' Row in the parent menu that opened this submenu; it is re-highlighted whenever this menu's
    ''' selection changes.
    ''' </summary>
    Public parentSubmenuIndex As Integer
    Private m_fParent As frmMenu
    Public sFolderPath As String 'used for submenus
    ''' <summary>
    ''' Each entry is the item count at the moment AddSeparator ran, so the line is drawn under that
    ''' row.
    ''' </summary>
    Private cSeparators As New Collection
    Private m_bOKButtonPressed As Boolean
    ''' <summary>
    ''' Pixel gap above row 1; the row and separator positions and the mouse-to-row conversion all
    ''' subtract or add it.
    ''' </summary>
    Private Const TOP_AREA_HEIGHT As Short = 8
    ''' <summary>
    ''' Left margin for row text, applied on both sides when the menu width is computed from the
    ''' labels.
    ''' </summary>
    Private Const OFFSET_ITEMTEXT As Integer = 13
    ''' <summary>
    ''' Raised only by a menu with no parent, after MenuHide, so handlers see the menu already
    ''' hidden.
    ''' </summary>
    Public Event MenuClick(ByRef lIndex As Integer, ByRef sMenukey As String, ByRef sMenuText As String)
    Public Event ChkBoxClick(ByRef lIndex As Integer, ByRef sMenukey As String, ByRef sMenuText As String)
    Public Event MenuHide()
    ''' <summary>
    ''' Name given to every separator label so that ClearMenu can find and remove them among the
    ''' form's controls.
    ''' </summary>
    Private Const SEPARATORNAME As String = "separatorLine"

    'properties
    Public WriteOnly Property MenuItemFontSize() As Integer
        Set(ByVal iFontSize As Integer)
            ' Only the font of template label 0 is set here; DisplayMenuItems assigns each item
            ' label a 10-point bold font of its own.
            lblMenuItem(0).Font = New System.Drawing.Font(lblMenuItem(0).Font.FontFamily, CSng(iFontSize))

        End Set
    End Property
    Public WriteOnly Property CboBoxModal() As Boolean
        Set(ByVal vNewValue As Boolean)
            m_bModal = vNewValue
        End Set
    End Property

    Public WriteOnly Property CboBoxType() As Boolean
        Set(ByVal vNewValue As Boolean)
            m_bCboType = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' The key comparison is case-insensitive, so "Open" and "OPEN" count as the same key.
    ''' </summary>
    Public Function HasMenuItem(ByVal sMenukey As String) As Boolean
        Dim bReturnValue As Boolean = False

        If KeyExists(sMenukey, cKeys_MenuItems) Then bReturnValue = True

        HasMenuItem = bReturnValue

    End Function

    Public Function AddMenuItem(ByVal sMenuText As String, ByVal sMenukey As String, _
                        Optional ByVal bDisabled As Boolean = False, Optional ByVal CheckBox As Boolean = False, _
                        Optional ByVal IsChecked As Boolean = False) As Boolean

        Dim bReturnValue As Boolean

        ' The case-insensitive duplicate check runs before Collection.Add, which would otherwise
        ' throw for a key already present, and leaves the menu unchanged.
        If KeyExists(sMenukey, cKeys_MenuItems) Then
            bReturnValue = False
            GoTo AddMenuItemExit
        End If

        Dim cNewMenuItem As New clsMenuItem
        With cNewMenuItem
            .sMenuText = sMenuText
            .sIdentifier = sMenukey
            If bDisabled Then .bDisabled = True
            If CheckBox Then .bIsCheckBox = True
            ' The initial check state is kept only when the item is also a check box.
            If CheckBox And IsChecked Then .binitiallyChecked = True
        End With
        MenuItems.Add(cNewMenuItem, sMenukey)

        ' Adding the key to both collections keeps MenuItems and cKeys_MenuItems in step, which
        ' later lookups by key and by position rely on.
        cKeys_MenuItems.Add(sMenukey, sMenukey)

        cNewMenuItem = Nothing

        AddMenuItem = bReturnValue

AddMenuItemExit:

        Exit Function
    End Function

    ''' <summary>
    ''' Records a separator after the last item added; an empty menu gets none, and a second call
    ''' with no item in between is ignored so two lines never share a row.
    ''' </summary>
    Public Function AddSeparator() As Boolean
        Dim bReturnValue As Boolean

        If MenuItems Is Nothing Then
            Exit Function
        Else
            If MenuItems.Count <> 0 Then
                If cSeparators.Count > 0 Then
                    If cSeparators.Item(cSeparators.Count) = MenuItems.Count Then Exit Function
                End If
                ' With three items added, the value 3 is stored; DisplayMenuItems then draws the
                ' line at 8 - 4 + 3 * row height, four pixels above the top of row 4.
                cSeparators.Add(MenuItems.Count, MenuItems.Count.ToString)
                bReturnValue = True
            End If
        End If
        AddSeparator = bReturnValue

    End Function

    ''' <summary>
    ''' Adds a row marked with " &gt;&gt;" that is also recorded in SubMenus; it returns True only
    ''' when the key was new, otherwise the default False.
    ''' </summary>
    Public Function AddSubMenu(ByVal sMenuText As String, ByVal sMenukey As String, _
                        Optional ByVal bDisabled As Boolean = False) As Boolean

        Dim bReturnValue As Boolean

        If KeyExists(sMenukey, cKeys_MenuItems) Then
            GoTo AddMenuItemExit
        End If


        Dim cNewMenuItem As New clsMenuItem
        With cNewMenuItem
            .sMenuText = sMenuText & " >>"
            .sIdentifier = sMenukey
            .bDisabled = bDisabled
        End With
        MenuItems.Add(cNewMenuItem, sMenukey)

        SubMenus.Add(cNewMenuItem, sMenukey)

        cKeys_MenuItems.Add(sMenukey, sMenukey)

        cNewMenuItem = Nothing

        AddSubMenu = True

AddMenuItemExit:


    End Function

    ''' <summary>
    ''' Linear scan comparing upper-cased values, so the cost grows with the item count; a Nothing
    ''' collection gives False.
    ''' </summary>
    Private Function KeyExists(ByRef sKey As String, ByRef cKeysCollection As Collection) As Boolean
        Dim bReturnValue As Boolean = False
        Dim vItem As Object

        If cKeysCollection Is Nothing Then
            KeyExists = False
            GoTo KeyExistsExit
        End If

        For Each vItem In cKeysCollection
            If UCase(vItem) = UCase(sKey) Then
                bReturnValue = True
                Exit For
            End If
        Next vItem

KeyExistsExit:
        KeyExists = bReturnValue
    End Function

    ''' <summary>
    ''' Empties every item, key, submenu and separator record, removes the separator labels and
    ''' closes any open child menu, so the form can be refilled.
    ''' </summary>
    Public Function ClearMenu() As Boolean
        Dim lCount As Integer
        Dim lCounter As Integer

        If Not MenuItems Is Nothing Then
            lCount = MenuItems.Count
            ' Removing index 1 Count times empties the collection from the front, because each
            ' removal shifts the remaining items down.
            For lCounter = 1 To lCount
                MenuItems.Remove(1)
            Next lCounter
        End If

        If Not cKeys_MenuItems Is Nothing Then
            lCount = cKeys_MenuItems.Count
            For lCounter = 1 To lCount
                cKeys_MenuItems.Remove(1)
            Next lCounter
        End If

        If Not SubMenus Is Nothing Then
            lCount = SubMenus.Count
            For lCounter = 1 To lCount
                SubMenus.Remove(1)
            Next lCounter
        End If

        If Not cSeparators Is Nothing Then
            lCount = cSeparators.Count
            For lCounter = 1 To lCount
                cSeparators.Remove(1)
            Next lCounter
        End If

        For Each ctlLocaCtrl As System.Windows.Forms.Control In Me.Controls
            If ctlLocaCtrl.Name = SEPARATORNAME Then
                Me.Controls.Remove(ctlLocaCtrl)
                ctlLocaCtrl.Dispose()
                ctlLocaCtrl = Nothing
            End If
        Next ctlLocaCtrl

        If Not fSubMenu Is Nothing Then
            fSubMenu.Close()
            fSubMenu = Nothing
        End If


    End Function

    ''' <summary>
    ''' Lays out and shows the menu from the collected items; x_pos and y_pos replace the position
    ''' below the owner control only when they are nonzero, and lWidth 0 means the width is taken
    ''' from the widest label.
    ''' </summary>
    Public Sub DisplayMenuItems(ByRef ctlOwnerControl As System.Windows.Forms.Control, _
                                Optional ByRef x_pos As Integer = 0, _
                                Optional ByRef y_pos As Integer = 0, _
                                Optional ByRef lWidth As Integer = 0, _
                                Optional ByRef lHeight As Integer = 0)
        Dim lMaxTextLength As Integer
        Dim iCounter As Integer
        Dim cMenuItem As clsMenuItem
        Dim lMaxLabelWidth As Integer
        Dim lOwnerX As Integer
        Dim lOwnerY As Integer
        Dim ctlParent As Object
        Dim lMaxIndex As Integer
        Dim lMenuWidth As Integer
        Dim frm As System.Windows.Forms.Form

        'Remove all extra labels created last time a menu was used
        For Each ctlLocCtrl As System.Windows.Forms.Control In Me.Controls
            ' Labels loaded on an earlier display share the template's name; all of them except
            ' label 0 itself are taken off the form before relayout.
            If ctlLocCtrl.Name = _lblMenuItem_0.Name Then
                If Not _lblMenuItem_0.Equals(ctlLocCtrl) Then
                    Me.Controls.Remove(ctlLocCtrl)
                    ctlLocCtrl = Nothing
                End If
            End If
        Next ctlLocCtrl

        If m_bCboType Then
            Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
            imgTxMenuHilit.Height = lHeight
        Else
            Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
        End If

        imgMenuItemBack.Visible = False

        ' With a highlight height of 24 and a label height of 16, this gives (360 - 240) \ 2 = 60.
        m_lLabelVertAlign = (15 * imgTxMenuHilit.Height - 15 * lblMenuItem(0).Height) \ 2

        lMaxIndex = MenuItems.Count

        'find max text length
        For Each cMenuItem In MenuItems
            If cMenuItem.sMenuText.Length > lMaxTextLength Then lMaxTextLength = cMenuItem.sMenuText.Length
        Next cMenuItem

        'Make the right number of labels
        For iCounter = lblMenuItem.Count To lMaxIndex
            lblMenuItem.Load(CShort(iCounter))

            chkboxMenuItem.Load(CShort(iCounter))

        Next iCounter


        'assign labels and parameters
        iCounter = 0
        Dim MenuLabel As Label
        Dim iTextOffset As Integer
        For Each cMenuItem In MenuItems
            iCounter = iCounter + 1
            MenuLabel = lblMenuItem.Item(CShort(iCounter))
            iTextOffset = 0

            If (cMenuItem.bIsCheckBox = True) Then
                chkboxMenuItem(CShort(iCounter)).Text = ""

                ' A check-box row shifts its text right by the box width plus 2 pixels; other rows
                ' start at OFFSET_ITEMTEXT.
                iTextOffset = chkboxMenuItem(CShort(iCounter)).Width + 2
                ' Rows are stacked one highlight height apart below the top area; with height 24,
                ' row 3 starts at 8 + 2 * 24 = 56, and its box sits one pixel lower.
                chkboxMenuItem(CShort(iCounter)).Location = New System.Drawing.Point(OFFSET_ITEMTEXT, TOP_AREA_HEIGHT + (iCounter - 1) * imgTxMenuHilit.Height + 1)
                chkboxMenuItem(CShort(iCounter)).Visible = True
                chkboxMenuItem(CShort(iCounter)).Checked = cMenuItem.binitiallyChecked

            End If

            MenuLabel.Height = imgTxMenuHilit.Height
            MenuLabel.TextAlign = ContentAlignment.MiddleLeft
            MenuLabel.Location = New System.Drawing.Point(OFFSET_ITEMTEXT + iTextOffset, TOP_AREA_HEIGHT + (iCounter - 1) * imgTxMenuHilit.Height)
            If UI.bRightToLeft Then
                ' Padding every text with spaces to the longest item's length gives the rows equal
                ' text length; right-to-left layouts pad on the left.
                MenuLabel.Text = cMenuItem.sMenuText.PadLeft(lMaxTextLength, Convert.ToChar(" "))

            Else
                MenuLabel.Text = cMenuItem.sMenuText.PadRight(lMaxTextLength, Convert.ToChar(" "))
            End If

            ' The Tag carries the item key, which the click handlers read back to find the item
            ' and raise the events.
            MenuLabel.Tag = cMenuItem.sIdentifier
            MenuLabel.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, 10.0!, FontStyle.Bold)
            If m_bCboType Then
                MenuLabel.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
            Else
                MenuLabel.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
            End If

            If m_bCboType Then
                If cMenuItem.bDisabled Then
                    MenuLabel.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
                Else
                    MenuLabel.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))
                End If
            Else
                If cMenuItem.bDisabled Then
                    MenuLabel.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
                Else
                    MenuLabel.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
                End If
            End If
            MenuLabel.Parent = Me
            MenuLabel.Visible = True
            MenuLabel.BringToFront()

            If lWidth = 0 Then
                If lblMenuItem(CShort(iCounter)).Width > lMaxLabelWidth Then lMaxLabelWidth = lblMenuItem(CShort(iCounter)).Width
                ' Menu width is the widest label so far plus the text margin on both sides, e.g.
                ' 120 + 2 * 13 = 146.
                lMenuWidth = lMaxLabelWidth + OFFSET_ITEMTEXT * 2
            Else
                lMenuWidth = lWidth
            End If

            MenuLabel.Width = lWidth
            MenuLabel = Nothing
        Next cMenuItem

        Dim lseparator As Label
        For iCounter = 1 To cSeparators.Count
            lseparator = New Label
            Me.Controls.Add(lseparator)
            With lseparator
                .Parent = Me
                .Name = SEPARATORNAME
                .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
                .Left = OFFSET_ITEMTEXT
                .Width = lMaxLabelWidth
                ' The stored item count is converted to a pixel offset, placing the line four
                ' pixels above the next row's top.
                .Top = TOP_AREA_HEIGHT - 4 + CInt(cSeparators.Item(iCounter)) * imgTxMenuHilit.Height
                .Height = 1
                .AutoSize = False
                .Visible = iCounter < MenuItems.Count
                .BringToFront()
            End With
        Next iCounter
        lseparator = Nothing


        'make the background image bigger
        'resize
        Me.Width = lMenuWidth
        ' Height covers every row plus the top area and 3 pixels below the last row; with 5 rows
        ' of 24 this is 120 + 8 + 3 = 131.
        Me.Height = MenuItems.Count * imgTxMenuHilit.Height + TOP_AREA_HEIGHT + 3

        'find the parent object left and top
        ctlParent = ctlOwnerControl
        frm = ctlOwnerControl.FindForm

        ' Default position is the owner form's top plus the owner control's height, and the form's
        ' left plus the control's left.
        lOwnerY = frm.Top + ctlOwnerControl.Height
        lOwnerX = frm.Left + ctlOwnerControl.Left
        ctlParent = ctlParent.Parent

        If x_pos <> 0 Then lOwnerX = x_pos
        If y_pos <> 0 Then lOwnerY = y_pos

        With picMenuItemHilit
            'The  size and top does not seem to be able to be set using design
            'mode for the object array
            If m_bCboType Then
                .Image = imgBack(1).Image
            Else
                .Image = imgBack(0).Image
            End If
            .Left = 0
            .Top = 0
            .Width = Me.Width
            .Height = imgTxMenuHilit.Height

            .BringToFront()
        End With
        With imgMenuItemBack
            .Image = picMenuItemHilit.Image
            .Height = imgMenuItemBack.Height
            .Width = Me.Width
            .Left = 0
            ' Starts the highlight image over row 1, raised by the vertical offset computed
            ' earlier.
            .Top = lblMenuItem(1).Top - m_lLabelVertAlign
        End With
        m_lCurrentIndex = 0
        ' Owning the form to the caller's form keeps the menu above it and gives Deactivate an
        ' owner to bring forward.
        Me.Owner = frm
        StartPosition = Windows.Forms.FormStartPosition.Manual
        Me.Location = New System.Drawing.Point(lOwnerX, lOwnerY)
        If Not m_bModal Then
            Me.Show(frm)
            ' A click sent the menu to the back before hiding it; under Mono, Show maps it there again.
            Me.BringToFront()
        Else
            ' ShowDialog blocks the caller until the menu is hidden or closed.
            Me.ShowDialog(frm)
        End If


    End Sub

    ''' <summary>
    ''' Removes only the item and its key; the submenu and separator records are left as they are.
    ''' It returns True when the key was found.
    ''' </summary>
    Public Function RemoveMenuItem(ByVal sMenukey As String) As Boolean
        Dim bReturnValues As Boolean

        If Not KeyExists(sMenukey, cKeys_MenuItems) Then
            bReturnValues = False
            GoTo RemovePlayItemExit
        End If

        MenuItems.Remove(sMenukey)
        cKeys_MenuItems.Remove(sMenukey)

        RemoveMenuItem = True

RemovePlayItemExit:


    End Function
    ''' <summary>
    ''' Looks the key up directly instead of scanning: an ArgumentException from Item means the key
    ''' is absent, and its error number is returned through lErrCode.
    ''' </summary>
    Private Function KeyExistsInCollection(ByVal vKey As Object, ByRef cTestCollection As Collection, ByRef lErrCode As Integer) As Boolean
        Dim vReturnValue As Boolean
        Dim vTestObj As Object

        If cTestCollection.Count = 0 Then
            lErrCode = 0
            vReturnValue = False
            GoTo KeyExistsInCollectionExit
        End If
        Try
            vTestObj = cTestCollection.Item(vKey)
            vTestObj = Nothing
            vReturnValue = True
            lErrCode = 0
        Catch ex As ArgumentException
            lErrCode = Err.Number
            vReturnValue = False
        End Try

KeyExistsInCollectionExit:
        KeyExistsInCollection = vReturnValue

    End Function
    ''' <summary>
    ''' Losing focus closes the whole menu chain unless a child menu is open; a child clears its
    ''' parent's flag and deactivates the parent before closing itself.
    ''' </summary>
    Public Sub frmMenu_Deactivate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Deactivate

        If isSubMenuShown Then Exit Sub

        If m_fParent Is Nothing Then 'If no parent menu
            If UI.bMenuWindowLoaded Then UI.bMenuWindowVisible = False
            If UI.bSPMenuWindowLoaded Then UI.bSPMenuWindowVisible = False
            picMenuItemHilit.Image = Nothing
            Me.Hide()
            ' Returns the owner form to the front once the menu is hidden.
            Me.Owner.BringToFront()

            RaiseEvent MenuHide()
        Else 'if this is a child form
            m_fParent.isSubMenuShown = False
            m_fParent.frmMenu_Deactivate(Nothing, New System.EventArgs())
            Me.Close()
        End If
    End Sub

    Private Sub frmMenu_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        isSubMenuShown = False
        m_lCurrentIndex = 0
    End Sub

    Private Sub frmMenu_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        Dim X As Integer = eventArgs.X
        Dim y As Integer = eventArgs.Y
        Dim l_selectedIndex As Integer

        If eventArgs.Button = System.Windows.Forms.MouseButtons.None Then
            ' Converts the mouse Y into a 1-based row. With row height 24, y = 31 gives
            ' (31 - 8) \ 24 = 0 and so row 1, and y = 32 gives row 2.
            l_selectedIndex = (y - TOP_AREA_HEIGHT) \ imgTxMenuHilit.Height + 1
            ' A pointer above the first row maps to 0, which selectedIndexChanged treats as no
            ' row, removing the highlight.
            If y < TOP_AREA_HEIGHT Then l_selectedIndex = 0
            ' The 3-pixel margin below the last row would map past the end, so it is clamped to
            ' the last item.
            If l_selectedIndex > cKeys_MenuItems.Count Then l_selectedIndex = cKeys_MenuItems.Count
            selectedIndexChanged(l_selectedIndex)
        End If

    End Sub
    Private Sub frmMenu_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' The cancel flag is read and written back unchanged, so closing always goes ahead.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        ' ClearMenu runs before MenuItems is set to Nothing, because it removes the items through
        ' that reference.
        ClearMenu()
        MenuItems = Nothing
        If Not (UI Is Nothing) Then
            UI.bMenuWindowLoaded = False
            UI.bSPMenuWindowLoaded = False
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub imgMenuItemBack_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles imgMenuItemBack.Click

        ' The highlight image lies over the current row and can take the click, so the click is
        ' passed on to that row's label.
        lblMenuItem_Click(lblMenuItem.Item(m_lCurrentIndex), New System.EventArgs())
    End Sub



    Public Sub SetCheck(ByVal index As Integer, ByVal value As Boolean)

        ' Index is the 1-based row position, the same as the item's position in MenuItems.
        chkboxMenuItem(index).Checked = value

    End Sub

    Public Function GetCheck(ByVal index As Integer) As Boolean
        GetCheck = chkboxMenuItem(index).Checked
    End Function

    Public Function GetKey(ByVal index As Integer) As String
        ' An integer index looks the item up by position, not by key.
        GetKey = MenuItems.Item(index).sIdentifier
    End Function
    ''' <summary>
    ''' Checking a box raises ChkBoxClick and leaves the menu open; the key comes from the label
    ''' with the same index.
    ''' </summary>
    Private Sub chkboxMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkboxMenuItem.Click
        Dim lIndex As Short = chkboxMenuItem.GetIndex(eventSender)
        Dim sMenuKey As String

        sMenuKey = CStr(lblMenuItem.Item(lIndex).Tag)

        RaiseEvent ChkBoxClick(lIndex, sMenuKey, MenuItems.Item(sMenuKey).sMenuText)

    End Sub
    ''' <summary>
    ''' The seating-plan items, handled in frmMenu.2.vb where the program has seating plans.
    ''' </summary>
    Partial Private Sub SeatingPlanMenuClick(ByVal sMenuKey As String)
    End Sub
    ''' <summary>
    ''' Disabled rows and clicks made while a child menu is open are ignored; other rows either go
    ''' to the seating-plan handler, pass up to the parent menu, or hide this menu and raise
    ''' MenuHide then MenuClick.
    ''' </summary>
    Private Sub lblMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblMenuItem.Click
        Dim lIndex As Short = lblMenuItem.GetIndex(eventSender)
        Dim sMenuKey As String


        If MenuItems.Item(lIndex).bDisabled Then Exit Sub

        If isSubMenuShown Then Exit Sub
        sMenuKey = CStr(lblMenuItem.Item(lIndex).Tag)
        Select Case sMenuKey
            Case "openSP", "saveSP", "removeSP", "removeF", "emptyF", "ReportSP"
                ' If no other part of the class implements this partial method, the call is
                ' removed and these keys do nothing beyond hiding the menu below.
                SeatingPlanMenuClick(sMenuKey)

            Case Else
                If Not m_fParent Is Nothing Then
                    ' A child menu never raises MenuClick itself; the click travels up until a
                    ' menu with no parent raises it.
                    escalateEvent(lIndex, sMenuKey, MenuItems.Item(sMenuKey).sMenuText)
                Else
                    If Not m_bModal Then Me.Hide()
                    Me.Refresh()
                    UI.bMenuWindowVisible = False
                    UI.bSPMenuWindowVisible = False

                    picMenuItemHilit.Image = Nothing
                    Me.SendToBack()
                    Me.Hide()
                    RaiseEvent MenuHide()

                    RaiseEvent MenuClick(lIndex, sMenuKey, MenuItems.Item(sMenuKey).sMenuText)
                End If
        End Select

        ' Runs for every branch, so a seating-plan click also hides a non-modal menu.
        If Not m_bModal Then Me.Hide()
        If Not m_fParent Is Nothing Then
            'If this is a child form, return focus to the parent and tell
            'the parent to not to show its menu again

            m_fParent.isSubMenuShown = False
            m_fParent.frmMenu_Deactivate(Nothing, New System.EventArgs())

            Me.Close()
        End If


    End Sub

    ''' <summary>
    ''' Recurses up the parent chain; the top menu hides itself and raises MenuHide then MenuClick,
    ''' and each child then clears its parent's flag and closes itself as the recursion unwinds.
    ''' </summary>
    Public Sub escalateEvent(ByRef lIndex As Integer, ByRef sMenukey As String, ByRef sMenuText As String)

        If Not m_fParent Is Nothing Then
            m_fParent.escalateEvent(lIndex, sMenukey, sMenuText)
            m_fParent.isSubMenuShown = False
            Me.Close()
        Else
            UI.bMenuWindowVisible = False
            UI.bSPMenuWindowVisible = False

            picMenuItemHilit.Image = Nothing
            Me.SendToBack()
            Me.Hide()
            RaiseEvent MenuHide()
            RaiseEvent MenuClick(lIndex, sMenukey, sMenuText)

        End If
    End Sub


    Private Sub lblMenuItem_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblMenuItem.MouseMove
        Dim lIndex As Short = lblMenuItem.GetIndex(eventSender)

        selectedIndexChanged(lIndex)

    End Sub

    ''' <summary>
    ''' Moves the highlight to row lIndex and restores the previous row's colour; values below 1 or
    ''' above the item count remove the highlight instead.
    ''' </summary>
    Public Sub selectedIndexChanged(ByRef lIndex As Integer)

        If Not m_fParent Is Nothing Then
            ' Keeps the parent's row for this submenu highlighted while the pointer is inside the
            ' child.
            m_fParent.selectedIndexChanged(parentSubmenuIndex)
        End If

        ' Repeated mouse moves within the same row stop here, so nothing is repainted.
        If m_lCurrentIndex = lIndex Then Exit Sub

        If lIndex < 1 Or lIndex > cKeys_MenuItems.Count Then
            imgMenuItemBack.Visible = False
            If m_bCboType Then
                lblMenuItem(m_lCurrentIndex).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
            Else
                lblMenuItem(m_lCurrentIndex).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
            End If
        Else

            imgMenuItemBack.Location = New System.Drawing.Point(0, lblMenuItem(CShort(lIndex)).Top)

            If m_bCboType Then
                lblMenuItem(CShort(lIndex)).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(243, 248, 244))

                ' The previous index may be 0 or out of the array's range, so its colour is
                ' restored only when it names a loaded label.
                If (m_lCurrentIndex >= lblMenuItem.LBound()) And (m_lCurrentIndex <= lblMenuItem.UBound()) Then lblMenuItem(m_lCurrentIndex).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
            Else
                lblMenuItem(CShort(lIndex)).BackColor = Color.Black
                If (m_lCurrentIndex >= lblMenuItem.LBound()) And (m_lCurrentIndex <= lblMenuItem.UBound()) Then lblMenuItem(m_lCurrentIndex).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
            End If

            ' The highlight strip, then the label and its check box, are brought to the front in
            ' that order so the text and box stay above the strip.
            imgMenuItemBack.Visible = True
            imgMenuItemBack.BringToFront()
            lblMenuItem(CShort(lIndex)).BringToFront()
            chkboxMenuItem(CShort(lIndex)).BringToFront()
        End If

        m_lCurrentIndex = CShort(lIndex)
        If Not m_fParent Is Nothing Then
            m_fParent.selectedIndexChanged(parentSubmenuIndex)
        End If
        Timer1.Enabled = True

    End Sub
End Class
