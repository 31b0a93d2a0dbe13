''' <summary>
''' Lets the user name up to five video inputs and choose a COM port, editing the shared UI
''' settings. On load it stacks the five name boxes and fills each one from UI.cVideoSources by
''' source number: 193 to 196 go to boxes 1 to 4, and any other number goes to box 0. It also builds
''' one option button per port that GetComPortNames reports. OK rejects duplicate non-empty names,
''' then rebuilds UI.cVideoSources from the non-empty boxes, stores the chosen port position and
''' sets UI.bVideoSourcesChanged, while Cancel closes without touching them. Every close raises
''' WindowHide, and clicking a name box alternately selects and deselects its text.
''' </summary>
Friend Class frmVideoSources

    ''' <summary>
    ''' Filled by GetComPortNames; its keys, in sorted order, become the option button captions, so
    ''' a button's index is also the port's position in this list.
    ''' </summary>
    Private m_ComPortNames As SortedList

    ''' <summary>
    ''' Vertical gap in pixels between stacked name boxes.
    ''' </summary>
    Private Const OFFSET_Y As Short = 10

    ''' <summary>
    ''' One flag per name box, recording whether its last click selected all text; flipped only by
    ''' that box's Click handler.
    ''' </summary>
    Private istxtSourceNames0Select As Boolean
    Private istxtSourceNames1Select As Boolean
    Private istxtSourceNames2Select As Boolean
    Private istxtSourceNames3Select As Boolean
    Private istxtSourceNames4Select As Boolean

    Public Event WindowHide()

    Private Sub cmbCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbCancel.Click
        Me.Close()
    End Sub

    Private Sub cmbOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbOK.Click
        Dim cOneVideoSource As clsVideoSource
        Dim lIndex As Integer

        ' check input data
        If IsNameDuplicates(lIndex) Then
            MsgBox("There are duplicates in Alias names!" & vbNewLine & "Rename duplicate before closing!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Lab 100 Configuration")
            ' lIndex holds the later box of the first duplicate pair found, so focus lands on the
            ' copy to rename.
            txtSourceNames.Item(lIndex).Focus()
            Exit Sub
        End If

        ' do not accept empty Video source name (labeled as [No video] )
        ClearCollection(UI.cVideoSources)
        ' The collection is emptied first so the five boxes fully replace it; with box 0 empty, a
        ' default clsVideoSource is added without a key.
        If txtSourceNames.Item(0).Text = vbNullString Then
            ' always need to have [No video]
            UI.cVideoSources.Add(New clsVideoSource)
        End If

        For lIndex = 0 To 4
            If txtSourceNames.Item(lIndex).Text = vbNullString Then
                ' in that case, do not add it to the list.  This is important since this info is also used to populate other bits of the program.
                Continue For
            Else
                cOneVideoSource = New clsVideoSource
            End If

            ' Box position maps to a fixed source number, the inverse of the mapping in Load: box
            ' 1 gives 193 and box 4 gives 196, while box 0 falls to Case Else and gets 197.
            Select Case lIndex
                Case 1
                    cOneVideoSource.No = 193
                Case 2
                    cOneVideoSource.No = 194
                Case 3
                    cOneVideoSource.No = 195
                Case 4
                    cOneVideoSource.No = 196
                Case Else
                    cOneVideoSource.No = 197
            End Select
            cOneVideoSource.Name = txtSourceNames.Item(lIndex).Text

            ' The box index is passed as the collection key, so each box contributes at most one
            ' entry.
            UI.cVideoSources.Add(cOneVideoSource, lIndex)
        Next lIndex

        ' Stores a 1-based position in the sorted port list, not the number in the port's name.
        UI.lVideoComPortNr = GetChosenComNr()
        UI.bVideoSourcesChanged = True

        Me.Close()
    End Sub
    ''' <summary>
    ''' Compares each pair of boxes (i &lt; j) and ignores empty names, so several blank boxes never
    ''' count as duplicates; on a match it returns True with lIndex set to j.
    ''' </summary>
    Private Function IsNameDuplicates(ByRef lIndex As Integer) As Boolean
        Dim li As Object
        Dim lj As Integer
        For li = 0 To 4
            For lj = li + 1 To 4
                If txtSourceNames.Item(li).Text = txtSourceNames.Item(lj).Text And txtSourceNames.Item(li).Text <> vbNullString Then
                    IsNameDuplicates = True
                    lIndex = lj
                    Exit Function
                End If
            Next lj
        Next li
        IsNameDuplicates = False
    End Function
    ''' <summary>
    ''' Returns the checked button's index plus one, or 0 when no button is checked, because the
    ''' function value is never assigned in that case.
    ''' </summary>
    Private Function GetChosenComNr() As Integer

        Dim liComNr As Integer
        Dim lIndex As Integer

        lIndex = optCom.UBound
        For liComNr = 0 To lIndex
            If optCom.Item(liComNr).Checked = True Then
                GetChosenComNr = liComNr + 1
                Exit For
            End If
        Next liComNr

    End Function

    Private Sub frmVideoSources_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim lIndex As Integer
        Dim cOneVideoSource As clsVideoSource

        m_ComPortNames = New SortedList

        For lIndex = 1 To 4
            ' Each box sits one height plus OFFSET_Y below the previous, e.g. box 0 at Top 50 with
            ' Height 20 puts box 2 at 50 + 2 * 30 = 110, and its label follows it.
            txtSourceNames.Item(lIndex).Top = txtSourceNames.Item(0).Top + lIndex * (txtSourceNames.Item(0).Height + OFFSET_Y)
            lblInputName.Item(lIndex).Top = txtSourceNames.Item(lIndex).Top
        Next lIndex

        ' The collection is 1-based, so the loop runs from 1 to Count.
        For lIndex = 1 To UI.cVideoSources.Count
            cOneVideoSource = UI.cVideoSources.Item(lIndex)
            Select Case cOneVideoSource.No
                Case 193
                    txtSourceNames.Item(1).Text = cOneVideoSource.Name
                Case 194
                    txtSourceNames.Item(2).Text = cOneVideoSource.Name
                Case 195
                    txtSourceNames.Item(3).Text = cOneVideoSource.Name
                Case 196
                    txtSourceNames.Item(4).Text = cOneVideoSource.Name
                Case Else
                    txtSourceNames.Item(0).Text = cOneVideoSource.Name
            End Select
        Next

        ' The port caption and the first option button are placed 30 pixels below the last name
        ' box and below each other.
        lblPortNr.Top = txtSourceNames.Item(4).Top + txtSourceNames.Item(4).Height + 30
        optCom.Item(0).Top = lblPortNr.Top + lblPortNr.Height + 30

        If GetComPortNames(m_ComPortNames) Then
            optCom.Item(0).Visible = True
            optCom.Item(0).Text = m_ComPortNames.GetKey(0)
            optCom.Item(0).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))

            For lIndex = 1 To m_ComPortNames.Count - 1
                ' Creates a new element of the option button control array at this index; it is
                ' then stacked one button height per index below button 0.
                optCom.Load(lIndex)
                With optCom.Item(lIndex)
                    .Text = m_ComPortNames.GetKey(lIndex)
                    .Left = optCom.Item(0).Left
                    .Top = optCom.Item(0).Top + lIndex * optCom.Item(0).Height
                    .Visible = True
                    .BringToFront()
                End With
            Next lIndex

            ' A stored position outside 2 to Count falls back to the first port; e.g. 3 with four
            ' ports checks optCom(2).
            If UI.lVideoComPortNr <= 1 Or UI.lVideoComPortNr > m_ComPortNames.Count Then
                optCom.Item(0).Checked = True
            Else
                optCom.Item(UI.lVideoComPortNr - 1).Checked = True
            End If
        Else
            optCom.Item(0).Visible = False
            lblPortNr.Text = "No installed COM ports"
        End If

        With cmbCancel
            .Text = "Cancel"
            ' Below the last COM port button, which Mono's smaller scaled layout puts over it.
            .Top = System.Math.Max(.Top, optCom.Item(optCom.UBound).Bottom)
        End With

        With cmbOK
            .Text = "OK"
            .Top = cmbCancel.Top
        End With

        ' The form is sized to end 20 pixels below the buttons and 40 pixels right of Cancel,
        ' before it is centred, so the centring uses the final width.
        Me.Height = cmbOK.Top + cmbOK.Height + 20
        Me.Width = cmbCancel.Left + cmbCancel.Width + 40

        Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
        Me.Top = frmDigiLab.Top
        ' Centred horizontally on the primary screen and aligned with the top of frmDigiLab.
        Me.Left = (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width) \ 2 - Me.Width \ 2

        With lblTitle
            .Width = Me.Width - 2
            .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))
        End With


    End Sub

    Private Sub frmVideoSources_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel is read and written back unchanged, so closing is never blocked; WindowHide fires
        ' for OK, Cancel and the window's own close alike.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        RaiseEvent WindowHide()

        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' First click selects all text, the next deselects, alternating; the flag counts clicks rather
    ''' than the real selection, so selecting text by keyboard does not reset it.
    ''' </summary>
    Private Sub _txtSourceNames_0_Click(sender As Object, e As EventArgs) Handles _txtSourceNames_0.Click
        With _txtSourceNames_0
            If Not istxtSourceNames0Select Then
                .SelectAll()
                istxtSourceNames0Select = True
            Else
                If istxtSourceNames0Select = True Then
                    .DeselectAll()
                    istxtSourceNames0Select = False
                End If
            End If
        End With
    End Sub

    Private Sub _txtSourceNames_1_Click(sender As Object, e As EventArgs) Handles _txtSourceNames_1.Click
        With _txtSourceNames_1
            If Not istxtSourceNames1Select Then
                .SelectAll()
                istxtSourceNames1Select = True
            Else
                If istxtSourceNames1Select = True Then
                    .DeselectAll()
                    istxtSourceNames1Select = False
                End If
            End If
        End With
    End Sub

    Private Sub _txtSourceNames_2_Click(sender As Object, e As EventArgs) Handles _txtSourceNames_2.Click
        With _txtSourceNames_2
            If Not istxtSourceNames2Select Then
                .SelectAll()
                istxtSourceNames2Select = True
            Else
                If istxtSourceNames2Select = True Then
                    .DeselectAll()
                    istxtSourceNames2Select = False
                End If
            End If
        End With
    End Sub

    Private Sub _txtSourceNames_3_Click(sender As Object, e As EventArgs) Handles _txtSourceNames_3.Click
        With _txtSourceNames_3
            If Not istxtSourceNames3Select Then
                .SelectAll()
                istxtSourceNames3Select = True
            Else
                If istxtSourceNames3Select = True Then
                    .DeselectAll()
                    istxtSourceNames3Select = False
                End If
            End If
        End With
    End Sub

    Private Sub _txtSourceNames_4_Click(sender As Object, e As EventArgs) Handles _txtSourceNames_4.Click
        With _txtSourceNames_4
            If Not istxtSourceNames4Select Then
                .SelectAll()
                istxtSourceNames4Select = True
            Else
                If istxtSourceNames4Select = True Then
                    .DeselectAll()
                    istxtSourceNames4Select = False
                End If
            End If
        End With
    End Sub
End Class
