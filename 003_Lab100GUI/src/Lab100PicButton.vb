' Implements a picture button as a user control. The picture box imgButton shows one of the images
' kept in imgUp, imgDown or imgDisabled, and the transparent caption label is a child of that
' picture, centered on it. Mouse events from the picture, the caption and lblClickSurface all go
' to the lblClickSurface handlers. Those handlers swap the picture, nudge the caption, set cursor
' and tooltip, and raise Click when the left button is released inside. In toggle mode the pressed
' state lives in m_bButtonState, and disabling is tracked by m_bDisabled rather than the base
' Enabled. BeginInit sets the default size, the caption parenting and the font that later setters
' build on.
Imports System.ComponentModel
Public Class Lab100PicButton
    Inherits System.Windows.Forms.UserControl
    Implements System.ComponentModel.ISupportInitialize
    'CONSTANTS:
    Private Const DEFAULT_MOVEMENT_VERTICAL As Short = 1
    Private Const DEFAULT_MOVEMENT_HORIZONTAL As Short = 1
    Private Const DEFAULT_BUTTON_WIDTH As Short = 135
    Private Const DEFAULT_BUTTON_HEIGHT As Short = 19
    Private Const DEFAULT_CAPTION_HEIGHT As Short = 17
    ''' <summary>
    ''' The colour defaults are OLE colour integers, so every use passes them through
    ''' ColorTranslator.FromOle before assigning a Color.
    ''' </summary>
    Private Const DEFAULT_FORECOLOR_UP As Integer = &HEDEDED
    Private Const DEFAULT_FORECOLOR_DOWN As Integer = &H1F1A17
    Private Const DEFAULT_FORECOLOR_DISABLED As Integer = &H858585
    Private Const DEFAULT_FONT_SIZE As Short = 8
    Private Const DEFAULT_FONT_NAME As String = "Arial"

    Private m_iForeColorUp As Integer = DEFAULT_FORECOLOR_UP
    Private m_iForeColorDown As Integer = DEFAULT_FORECOLOR_DOWN
    Private m_iForeColorDisabled As Integer = DEFAULT_FORECOLOR_DISABLED
    Private m_iFontSize As Integer = 8
    Private m_sFontName As String = DEFAULT_FONT_NAME
    Private m_sCharSet As String
    Private m_sToolTipText As String
    Private m_bBold As Boolean = False
    Private m_bDisabled As Boolean
    ''' <summary>
    ''' Pressed state of a toggle button. It changes only in ToggleButtonState, and it is ignored
    ''' when m_bToggleButton is False.
    ''' </summary>
    Private m_bButtonState As Boolean
    Private m_bToggleButton As Boolean
    Private m_fontStyle As FontStyle = FontStyle.Regular
    Private m_iButtonUpStatus As Integer
    Private m_iButtonDownStatus As Integer
    Private m_bNewUpStatus As Boolean
    ''' <summary>
    ''' Caption position saved by RelocateCaption and BeginInit. ShowButtonDownPicture compares the
    ''' caption's Left with it to nudge the caption only once per press.
    ''' </summary>
    Private m_CaptionLocation As Point


    Friend OcxState As AxHost.State
    ''' <summary>
    ''' Names that designer files give ButtonUpStatus; like the plain 0 of the others, each is the
    ''' normal up state of a picture button.
    ''' </summary>
    Public Enum BUTTON_UP_STATUS_CONSTANTS
        PICTURE_BUTTON = 0
    End Enum
    ''' <summary>
    ''' Like BUTTON_UP_STATUS_CONSTANTS, these enums each hold a single member equal to 0, the value
    ''' m_iButtonUpStatus keeps until ButtonUpStatus is assigned.
    ''' </summary>
    Public Enum eButtonUpStatus
        buNone = 0
    End Enum
    Public Enum Status
        Up = 0
    End Enum
    ''' <summary>
    ''' Replaces the base Click. It is raised only after a left release inside the button while
    ''' enabled and with an up picture, and its e is the MouseEventArgs of that release.
    ''' </summary>
    Public Shadows Event Click(ByVal Sender As Object, ByVal e As System.EventArgs)
    Public Event MouseMove(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    ''' <summary>
    ''' The three imgButton handlers pass their own sender on unchanged, so IsCursorInsideButton can
    ''' test the coordinates in the picture's frame.
    ''' </summary>
    Private Sub imgButton_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgButton.MouseDown

        lblClickSurface_MouseDown(eventSender, eventArgs)

    End Sub

    Private Sub imgButton_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgButton.MouseMove

        lblClickSurface_MouseMove(eventSender, eventArgs)

    End Sub

    Private Sub imgButton_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgButton.MouseUp

        lblClickSurface_MouseUp(eventSender, eventArgs)

    End Sub

    ''' <summary>
    ''' The caption handlers also forward their own sender, because caption coordinates are relative
    ''' to the label and need the offset branch of IsCursorInsideButton.
    ''' </summary>
    Private Sub lblCaption_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblCaption.MouseDown

        lblClickSurface_MouseDown(eventSender, eventArgs)
    End Sub


    Private Sub lblCaption_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblCaption.MouseMove

        lblClickSurface_MouseMove(eventSender, eventArgs)

    End Sub

    Private Sub lblCaption_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblCaption.MouseUp

        lblClickSurface_MouseUp(eventSender, eventArgs)

    End Sub

    Private Sub lblClickSurface_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblClickSurface.MouseDown

        ' Only the left button presses the button. No press is shown while disabled or before an
        ' up picture exists.
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
            If m_bDisabled = False And imgButton.Image IsNot Nothing Then
                ShowButtonDownPicture()
            End If
        End If

    End Sub

    Private Sub lblClickSurface_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblClickSurface.MouseMove

        ' When disabled, or when no picture is shown, the cursor and tooltips are cleared and the
        ' MouseMove event is not raised at all.
        If m_bDisabled = True Or imgButton.Image Is Nothing Then
            lblClickSurface.Cursor = System.Windows.Forms.Cursors.Default
            ToolTip1.SetToolTip(lblClickSurface, Nothing)
            ToolTip1.SetToolTip(imgButton, Nothing)
            ToolTip1.SetToolTip(lblCaption, Nothing)
            Exit Sub
        End If

        ' While the left button is held, the picture follows the pointer: it shows the up picture
        ' when dragged outside and the down picture when brought back in.
        If eventArgs.Button = Windows.Forms.MouseButtons.Left Then
            If Not IsCursorInsideButton(eventSender, eventArgs) Then
                ShowButtonUpPicture()
            Else
                ShowButtonDownPicture()
            End If
        Else
            ' With no button held, the hand cursor and the stored tooltip are applied on every
            ' move. This re-applies text saved by ButtonToolTipText while the button was disabled.
            lblCaption.Cursor = Cursors.Hand
            lblClickSurface.Cursor = lblCaption.Cursor
            'setting the tooltip to the button. This means that when the mouse moves over the User control..
            'it changes color and the tooltip is shown 
            ToolTip1.SetToolTip(lblClickSurface, m_sToolTipText)
            ToolTip1.SetToolTip(imgButton, m_sToolTipText)
            ToolTip1.SetToolTip(lblCaption, m_sToolTipText)
        End If

        'raise mousemove for all button types
        RaiseEvent MouseMove(Me, eventArgs)
    End Sub

    Private Sub lblClickSurface_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblClickSurface.MouseUp
        Dim bMouseWasDown As Boolean

        If m_bDisabled = True Or imgButton.Image Is Nothing Then
            Exit Sub
        End If

        ' Only a left release can complete a click. Other buttons leave the picture as it is.
        If eventArgs.Button = Windows.Forms.MouseButtons.Left Then
            'Checks if the mouse was released within the button display area
            bMouseWasDown = IsCursorInsideButton(eventSender, eventArgs)

            If bMouseWasDown Then
                'toggling the state of the button
                If m_bToggleButton Then
                    ' Inside a toggle button, the release flips m_bButtonState and its picture
                    ' instead of returning to the up picture.
                    ToggleButtonState()
                Else
                    ShowButtonUpPicture()
                End If

                RaiseEvent Click(Me, eventArgs)

            Else

                'if it is toggle button and state is on don show the "up" picture
                If m_bToggleButton Then
                    If m_bButtonState Then
                        ShowButtonDownPicture()
                    Else
                        ShowButtonUpPicture()
                    End If
                Else
                    ShowButtonUpPicture()
                End If

            End If

            imgButton.Refresh()

        End If

    End Sub


    Public Property Caption() As String
        Get
            Caption = lblCaption.Text
        End Get
        Set(ByVal value As String)
            ' The new text is compared trimmed, so an assignment that differs only in surrounding
            ' spaces changes nothing.
            If lblCaption.Text <> Trim(value) Then
                lblCaption.Text = Trim(value)
                lblCaption.BackColor = System.Drawing.Color.Transparent
                ' Making the picture the parent lets the transparent label show the button image
                ' behind it. RelocateCaption then centers the label for its new text size.
                lblCaption.Parent = imgButton
                RelocateCaption()
            End If
        End Set
    End Property

    Public WriteOnly Property ButtonToolTipText() As String
        Set(ByVal value As String)
            'The toolbar should not show
            'a tooltip if this button is disabled.
            If m_bDisabled Then
                m_sToolTipText = Trim(value)
                Exit Property
            End If

            ' The current tooltip on lblClickSurface stands for all three children, so an
            ' unchanged text skips resetting them.
            If ToolTip1.GetToolTip(lblClickSurface) <> Trim(value) Then
                m_sToolTipText = Trim(value)
                ToolTip1.SetToolTip(lblClickSurface, m_sToolTipText)
                ToolTip1.SetToolTip(imgButton, m_sToolTipText)
                ToolTip1.SetToolTip(lblCaption, m_sToolTipText)
            End If
        End Set
    End Property

    Public Property ButtonState() As Boolean
        Get
            ButtonState = m_bButtonState
        End Get
        Set(ByVal value As Boolean)
            ' Assignments are ignored unless this is an enabled toggle button. An equal value is
            ' also ignored, so ToggleButtonState runs only when the state really changes.
            If m_bToggleButton = False Or m_bDisabled Then Exit Property
            If ButtonState = value Then Exit Property
            ToggleButtonState()
        End Set
    End Property

    Public WriteOnly Property ToggleButton() As Boolean
        Set(ByVal value As Boolean)
            m_bToggleButton = value
        End Set
    End Property

    Public Property ButtonDownPicture() As Image
        Get
            ButtonDownPicture = imgDown.Image
        End Get
        Set(ByVal value As Image)
            imgDown.Image = value
        End Set
    End Property


    Public Property ButtonUpPicture() As Image
        Get
            ButtonUpPicture = imgUp.Image
        End Get
        Set(ByVal value As Image)
            ' While a toggle button is on, a new up picture is dropped entirely, not stored for
            ' later.
            If m_bToggleButton = True And m_bButtonState = True Then ' if the button is toggled on, don't change the pictures
                Exit Property
            End If

            ' Reference equality: assigning the same Image object again skips the resize and
            ' recentering.
            If imgUp.Image Is value Then Exit Property

            imgUp.Image = value
            With imgButton
                .Image = value
                If .Image IsNot Nothing Then
                    .Width = .Image.Width
                    .Height = .Image.Height
                End If
            End With
            ' The control and the click surface take the picture's size. For example, a 100 by 24
            ' image makes the whole control 100 by 24, overriding the 135 by 19 set in BeginInit.
            If imgButton.Image IsNot Nothing Then
                Me.Width = imgButton.Image.Width
                Me.Height = imgButton.Image.Height

                With lblClickSurface
                    .Width = imgButton.Image.Width
                    .Height = imgButton.Image.Height
                End With
            End If

            imgButton.BringToFront()
            RelocateCaption()
        End Set
    End Property

    Public WriteOnly Property FontName() As String
        Set(ByVal value As String)
            If m_sFontName = value Then Exit Property
            ' The font is rebuilt with the current size and style. The name is stored only after
            ' the Font constructor returns.
            lblCaption.Font = New System.Drawing.Font(value, CType(m_iFontSize, Single), m_fontStyle)
            m_sFontName = value
            RelocateCaption()
        End Set
    End Property

    Public Property ButtonDisabledPicture() As Image
        Get
            ButtonDisabledPicture = imgDisabled.Image
        End Get
        Set(ByVal value As Image)
            imgDisabled.Image = value
        End Set
    End Property

    Public Property MouseIconPicture() As Image
        Get
            MouseIconPicture = imgMouseIcon.Image
        End Get
        Set(ByVal value As Image)
            imgMouseIcon.Image = value
        End Set
    End Property

    ''' <summary>
    ''' Overloads hides the base Enabled without changing it, so the child controls keep receiving
    ''' mouse events and each handler checks m_bDisabled instead.
    ''' </summary>
    Public Overloads Property Enabled() As Boolean
        Get
            Enabled = Not (m_bDisabled)
        End Get
        Set(ByVal value As Boolean)
            m_bDisabled = Not (value)
            If m_bDisabled Then
                ShowButtonDisabledPicture()
            Else
                ' Re-enabling restores the picture and caption colour that match the toggle state,
                ' not always the up picture.
                If m_bToggleButton Then
                    If m_bButtonState Then
                        ShowButtonDownPicture()
                    Else
                        ShowButtonUpPicture()
                    End If
                Else
                    ShowButtonUpPicture()
                End If
            End If
        End Set
    End Property

    Public WriteOnly Property FontBold() As Boolean
        Set(ByVal value As Boolean)
            If m_bBold = value Then Exit Property
            'If ToogleBold on the text should become bold
            'else set it back to normal
            If value Then
                lblCaption.Font = New System.Drawing.Font(m_sFontName, CType(m_iFontSize, Single), FontStyle.Bold)
            Else
                lblCaption.Font = New System.Drawing.Font(m_sFontName, CType(m_iFontSize, Single), FontStyle.Regular)
            End If
            m_bBold = value
            m_fontStyle = lblCaption.Font.Style
            RelocateCaption()
        End Set
    End Property
    Public WriteOnly Property FontSize() As Integer
        Set(ByVal value As Integer)
            ' The comparison is against the size of the caption's current font, not m_iFontSize.
            If lblCaption.Font.SizeInPoints = value Then
                Exit Property
            End If

            lblCaption.Font = New System.Drawing.Font(m_sFontName, CType(value, Single), m_fontStyle)
            m_iFontSize = value
            RelocateCaption()
        End Set
    End Property
    Public Property ForeColorUp() As Integer
        Get
            ' Returns the caption's current colour, which is the down or disabled colour while
            ' those pictures are shown, not necessarily the value last assigned.
            ForeColorUp = ColorTranslator.ToOle(lblCaption.ForeColor)
        End Get
        Set(ByVal value As Integer)
            m_iForeColorUp = value
            lblCaption.ForeColor = ColorTranslator.FromOle(m_iForeColorUp)
        End Set
    End Property
    Public WriteOnly Property ForeColorDown() As Integer
        Set(ByVal value As Integer)
            ' ForeColorDown and ForeColorDisabled repaint the caption at once, whatever the state.
            ' The next Show call resets the colour to match the shown picture.
            m_iForeColorDown = value
            lblCaption.ForeColor = ColorTranslator.FromOle(m_iForeColorDown)
        End Set
    End Property
    Public WriteOnly Property ForeColorDisabled() As Integer
        Set(ByVal value As Integer)
            m_iForeColorDisabled = value
            lblCaption.ForeColor = ColorTranslator.FromOle(m_iForeColorDisabled)
        End Set
    End Property
    Public Property ButtonUpStatus() As Integer
        Get
            ButtonUpStatus = m_iButtonUpStatus
        End Get
        Set(ByVal value As Integer)
            ' m_bNewUpStatus records whether the last assignment changed the value. Assigning the
            ' same number clears it.
            If m_iButtonUpStatus <> value Then
                m_bNewUpStatus = True
                m_iButtonUpStatus = value
            Else
                m_bNewUpStatus = False
            End If

        End Set
    End Property
    Public Property CharSet() As Integer
        Get
            ' The char set is kept as a string, so the getter converts it back with CInt.
            CharSet = CInt(m_sCharSet)
        End Get
        Set(ByVal value As Integer)
            m_sCharSet = CStr(value)
        End Set
    End Property


    ''' <summary>
    ''' Any index returns this same control, so indexed access such as Button(2).Caption reaches
    ''' this instance.
    ''' </summary>
    Default Public ReadOnly Property Test(ByVal index As Integer) As Lab100PicButton
        Get
            Return Me
        End Get
    End Property

    Private Function IsCursorInsideButton(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) As Boolean
        If eventSender Is imgButton Then
            ' The picture's own coordinates are checked directly, with the left and top edges
            ' excluded and the right and bottom edges included.
            IsCursorInsideButton = (eventArgs.X > 0) And (eventArgs.X <= imgButton.Width) And (eventArgs.Y > 0) And (eventArgs.Y <= imgButton.Height)
        End If

        If eventSender Is lblCaption Then
            ' Caption coordinates are shifted by the label's offset so the whole control counts as
            ' inside. With the caption at Left 38, Top 4 on a 135 by 19 control, X must lie in
            ' (-38, 97] and Y in (-4, 15]. For any other sender the function returns its default
            ' False.
            IsCursorInsideButton = (eventArgs.X > -lblCaption.Left) And (eventArgs.X <= Me.Width - lblCaption.Left) And (eventArgs.Y > -lblCaption.Top) And (eventArgs.Y <= Me.Height - lblCaption.Top)
        End If

    End Function

    Private Sub ToggleButtonState()

        ' The picture is shown before the flag flips, so both always change together.
        If m_bButtonState = True Then
            ShowButtonUpPicture()
            m_bButtonState = False
        Else
            ShowButtonDownPicture()
            m_bButtonState = True
        End If


    End Sub

    Private Sub ShowButtonDownPicture()

        imgButton.Image = imgDown.Image
        lblCaption.ForeColor = ColorTranslator.FromOle(m_iForeColorDown)

        ' The one-pixel shift down and right happens only while the caption still sits at its
        ' saved position. Repeated calls during a drag therefore don't keep moving it, and
        ' ShowButtonUpPicture undoes the shift through RelocateCaption.
        If lblCaption.Left = m_CaptionLocation.X Then
            lblCaption.Left = lblCaption.Left + 1
            lblCaption.Top = lblCaption.Top + 1
        End If
    End Sub


    Public Overrides Sub Refresh()
        ' The children are redrawn before the base control.
        lblCaption.Refresh()
        lblClickSurface.Refresh()
        imgButton.Refresh()
        MyBase.Refresh()

    End Sub
    Private Sub ShowButtonUpPicture()
        imgButton.Image = imgUp.Image
        ' Recentering resets the caption after the down nudge and saves the new position as the
        ' reference for the next press.
        RelocateCaption()
        lblCaption.ForeColor = ColorTranslator.FromOle(m_iForeColorUp)


        imgButton.Refresh()
        lblCaption.AutoSize = True
    End Sub
    Private Sub ShowButtonDisabledPicture()

        ' The caption's position is left as it is, so a caption nudged by a press stays shifted
        ' while disabled.
        imgButton.Image = imgDisabled.Image
        lblCaption.ForeColor = ColorTranslator.FromOle(m_iForeColorDisabled)

    End Sub

    Private Sub RelocateCaption()
        'Adjust the location of the caption to be in the mid
        'of the button and easy to read.
        'Moves the label to the top of the U.C.
        With lblCaption

            ' The horizontal offset is clamped at 0 when the caption is wider than the surface.
            ' The vertical offset is not clamped. CInt rounds halves to even: on a 135 by 19
            ' surface with a 60 by 13 caption, Left is 68 minus 30, which is 38, and Top is 10
            ' minus 6, which is 4.
            If CInt(lblClickSurface.Width / 2) - CInt(lblCaption.Width / 2) < 0 Then
                lblCaption.Left = 0
            Else
                lblCaption.Left = CInt(lblClickSurface.Width / 2) - CInt(lblCaption.Width / 2)
            End If

            lblCaption.Top = CInt(lblClickSurface.Height / 2) - CInt(lblCaption.Height / 2)
            .BringToFront()
        End With
        'Keep the state (relative position)of the caption
        m_CaptionLocation = New Point(lblCaption.Left, lblCaption.Top)

    End Sub

    Public Sub FreeMemory()
        ' Each holder's image is cleared only if the holder exists. After this, the mouse handlers
        ' do nothing, because imgButton.Image is Nothing.
        If imgDown IsNot Nothing Then
            imgDown.Image = Nothing
        End If

        If imgUp IsNot Nothing Then
            imgUp.Image = Nothing
        End If

        If imgDisabled IsNot Nothing Then
            imgDisabled.Image = Nothing
        End If

        If imgButton IsNot Nothing Then
            imgButton.Image = Nothing
        End If

        If imgMouseIcon IsNot Nothing Then
            imgMouseIcon.Image = Nothing
        End If
    End Sub

    Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        'Set default values for all properties.
        'Act just like a VB6 UserControl Initialize event.

        Me.Width = DEFAULT_BUTTON_WIDTH
        Me.Height = DEFAULT_BUTTON_HEIGHT

        ' The click surface covers the whole control at the default size and is brought to the
        ' front, above the picture, until ButtonUpPicture brings imgButton forward.
        With lblClickSurface
            .Location = New Point(0, 0)
            .Width = DEFAULT_BUTTON_WIDTH
            .Height = DEFAULT_BUTTON_HEIGHT
            .BackColor = System.Drawing.Color.Transparent
            .BringToFront()
        End With

        With lblCaption

            'make caption label transparent
            .BackColor = System.Drawing.Color.Transparent
            ' The caption is centered using its size before the default font is applied. Later
            ' setters call RelocateCaption to recenter it for the real font and text.
            .Top = CInt(lblClickSurface.Height / 2) - CInt(lblCaption.Height / 2)
            .Left = CInt(lblClickSurface.Width / 2) - CInt(lblCaption.Width / 2)
            'makes the button picture the parent of the caption
            .Parent = imgButton
            imgButton.Controls.Add(lblCaption)
        End With

        'Keep the state (relative position)of the caption
        m_CaptionLocation = New Point(lblCaption.Left, lblCaption.Top)


        'Default properties:
        m_iForeColorDisabled = DEFAULT_FORECOLOR_DISABLED
        m_iForeColorDown = DEFAULT_FORECOLOR_DOWN
        m_iForeColorUp = DEFAULT_FORECOLOR_UP
        m_iFontSize = DEFAULT_FONT_SIZE
        m_fontStyle = FontStyle.Regular
        m_sFontName = DEFAULT_FONT_NAME
        m_bBold = False


        lblCaption.ForeColor = ColorTranslator.FromOle(DEFAULT_FORECOLOR_UP)
        lblCaption.Font = New System.Drawing.Font(m_sFontName, CType(m_iFontSize, Single), m_fontStyle)
        lblCaption.BringToFront()
    End Sub

    ''' <summary>
    ''' No work is done when initialization ends. The defaults are all set in BeginInit.
    ''' </summary>
    Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        ' This implements the IsupportInitizlize interface. This tells
        ' the designer that the control has finished initializing
    End Sub
End Class
