' Switches the method form between activity-specific control sets (audio on demand, library mode,
' group and pair discussion, Q&A and the active-participant panel) by repositioning, showing or
' hiding panels and releasing button resources when a set is hidden. For audio on demand, the tree
' is filled with connected program sources and a recursive scan of the media unit's folders, and
' makeAoDList then walks the checked nodes to build the parallel aodList and aodTypeList arrays
' and give each node a numbered image. The number images come from
' CreateAndAddNumericImagesToImageList2, which must run before makeAoDList can use the "k" keys.
' getAudioOnDemand and getAudioOnDemandType read entries from the two arrays by index.
Option Strict Off
Option Explicit On
Imports Scripting
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports Pridelio.Lab100.ActivationTool

Imports Pridelio.Lib.Files.WAV
Imports Pridelio.Lib.ExceptionHandler
Imports Pridelio.Lib.Utils
Imports Pridelio.Lib.Files
Imports Pridelio.Lab100.GUI

Partial Friend Class frmTMethod
	Inherits System.Windows.Forms.Form


    'ShowAudioOnDemandControls will show the controls needed to
    'create and run an audio on demand.
    Private Sub ShowAudioOnDemandControls(ByRef bEnable As Boolean)

        Dim oItem As clsProgramSource
        Dim oNode As TreeNode

        ' The advanced button is only visible while the audio on demand panel is hidden.
        ucBtnAdvanced.Visible = Not bEnable


        If bEnable Then

            'Set the button properties.
            SetButtonProperties(ucBtnOpenAODFile, 1500)
            SetButtonProperties(ucBtnSaveAODFile, 1500)
            SetButtonProperties(ucBtnReportAODFile, 1500)


            lblSelectFoldersAndFiles.Text = TRANSLATION.text(10771, "")


            ' The session call button is placed 7 units above the exit button, and the panel below
            ' is sized against it, so these lines must run before the picAudioOnDemand block.
            ucBtnSessionCall.Top = ucBtnExitSession.Top - ucBtnSessionCall.Height - 7
            ucBtnMix.Top = ucBtnSessionCall.Top
            ucBtnMix.Visible = False


            With picAudioOnDemand
                ' The panel runs from 7 units below the activity combo down to 7 units above the
                ' session call button.
                .Top = picActivity.Top + txtActivityCombo.Top + txtActivityCombo.Height + 7
                .Left = picActivity.Left
                .Height = ucBtnSessionCall.Top - .Top - 7
                .Visible = bEnable
            End With

            With ucBtnReportAODFile
                ' The report button sits on the panel's bottom edge, with open and save side by
                ' side 7 units above it.
                .Top = picAudioOnDemand.Height - .Height
            End With
            ucBtnOpenAODFile.Top = ucBtnReportAODFile.Top - ucBtnOpenAODFile.Height - 7
            ucBtnSaveAODFile.Top = ucBtnOpenAODFile.Top

            ' Lets the new layout be processed before the slower tree rebuild below.
            Application.DoEvents()

            trvMSUandProgramSources.BeginUpdate()

            ' Resets both lists to a single slot, so lists from an earlier run are dropped until
            ' makeAoDList rebuilds them.
            ReDim aodList(0)
            ReDim aodTypeList(0)

            With trvMSUandProgramSources
                .FullRowSelect = False
                ' The tree stretches down to just above the open and save buttons.
                .Height = ucBtnOpenAODFile.Top - .Top - 6.666666666666667
                .Nodes.Clear()
            End With

            'Add Program Sources
            For Each oItem In UI.cProgramSources
                ' Disconnected sources are skipped. Types 1, 2, 7 and 8 become plain leaf nodes
                ' tagged with their numeric type, which makeAoDList later copies into aodTypeList.
                If oItem.bConnected Then
                    Select Case oItem.lType
                        Case 1, 2, 7, 8
                            oNode = trvMSUandProgramSources.Nodes.Add(oItem.sName, oItem.sName)
                            oNode.Tag = oItem.lType
                        Case 0
                            ' Type 0 is the media unit. Its root is tagged with the drive path as
                            ' a String, which marks it as a folder for makeAoDList, and it is
                            ' filled without file icons so that wave nodes start with the "Empty"
                            ' image.
                            If MSU.Exists Then
                                oNode = trvMSUandProgramSources.Nodes.Add(oItem.sName, oItem.sName, "folderClosed")
                                oNode.Tag = MSU.Drive & "\"
                                oNode.ImageKey = "folderOpened"
                                dirMSU(trvMSUandProgramSources, oNode, False, False)
                            End If
                    End Select
                End If
            Next oItem

            ' The numbered image list is attached after all nodes are added, inside
            ' BeginUpdate/EndUpdate.
            trvMSUandProgramSources.ImageList = m_ilstAOD
            trvMSUandProgramSources.EndUpdate()

        Else
            ' Puts the session call and mix buttons back directly under the program source panel.
            ucBtnSessionCall.Top = picProgramSource.Top + picProgramSource.Height
            ucBtnMix.Top = ucBtnSessionCall.Top

            ucBtnOpenAODFile.FreeMemory()
            ucBtnSaveAODFile.FreeMemory()
            ucBtnReportAODFile.FreeMemory()

            With picAudioOnDemand
                .Visible = False
            End With
        End If
        ' The duration timer runs only while the panel is shown.
        timerDuration.Enabled = bEnable

    End Sub


    'ShowLibraryModeControls will show the controls needed to
    'create and run library mode (formerly "Play File") - labFACTS 11563.
    Private Sub ShowLibraryModeControls(ByRef bEnable As Boolean)

        Dim oNode As TreeNode

        ' Same layout pattern as the audio on demand panel, but the tree holds only the media unit
        ' root, and file icons are shown.
        ucBtnAdvanced.Visible = Not bEnable

        If bEnable Then
            lblSelectMSUFile.Text = TRANSLATION.text(10664, "")


            ucBtnSessionCall.Top = ucBtnExitSession.Top - ucBtnSessionCall.Height - 7
            ucBtnMix.Top = ucBtnSessionCall.Top


            With picLib
                .Top = picActivity.Top + txtActivityCombo.Top + txtActivityCombo.Height + 7
                .Left = picActivity.Left
                .Height = ucBtnSessionCall.Top - .Top - 7
                .Visible = bEnable
            End With

            With trvMSU
                .Height = picLib.Height - .Top
                .Nodes.Clear()
            End With

            ' The drive icon is added under the key "msu" only once, so repeated calls reuse it.
            If Not trvMSU.ImageList.Images.ContainsKey("msu") Then
                addFileIconToImagelist(trvMSU.ImageList, MSU.Drive & "\", "msu")
            End If
            oNode = trvMSU.Nodes.Add("msu", TRANSLATION.text(10614, ""), "msu")
            ' The root's Name is "msu" and its Tag is the drive path. dirMSU looks up the parent
            ' by Name and reads the folder path from Tag.
            oNode.Tag = MSU.Drive & "\"

            dirMSU(trvMSU, oNode, False, True)
            oNode.Expand()

        Else
            ucBtnSessionCall.Top = picProgramSource.Top + picProgramSource.Height
            ucBtnMix.Top = ucBtnSessionCall.Top
            With picLib
                .Visible = False
            End With
        End If

        timerDuration.Enabled = bEnable

    End Sub


    'DirMSU adds the provided files and folders to the nodes list
    Private Function dirMSU(ByRef trv As System.Windows.Forms.TreeView, ByRef folder As TreeNode, ByRef deep As Boolean, ByRef showFileIcons As Boolean)

        ' Reconciles a folder node's children with the folder on disk: existing child nodes are
        ' reused by key, new folders and .wav files are added, and leftover children are removed
        ' from the tree. Folder nodes get their path as a String Tag; wave nodes get CShort(0).
        Dim extension, sLowerExt, root, fullPath As String
        Dim sizeN As Integer
        Dim x As Short
        Dim dFSO As FileSystemObject
        Dim tFolders() As FILE_NAME_PATH
        Dim tFiles() As FILE_NAME_PATH
        Dim f1, fA As Scripting.Folder
        Dim f2 As Scripting.File
        Dim node As TreeNode

        Dim oNodes As New Collection
        Dim oFiles As New Collection
        Dim oFolders As New Collection
        Dim iPos As Integer

        Err.Clear()
        dFSO = New Scripting.FileSystemObject

        ' Gathers the current children, keyed by Name. Every node this method creates has its full
        ' tree path as its Name, so a later call can match it again.
        node = folder.FirstNode
        While Not node Is Nothing
            oNodes.Add(node, node.Name)
            node = node.NextNode
        End While

        fA = dFSO.GetFolder(folder.Tag)


        'Add folders
        x = 0
        ' Subfolders are copied into name/path records so they can be sorted by name before nodes
        ' are added.
        For Each f1 In fA.SubFolders
            oFolders.Add(f1)
            ReDim Preserve tFolders(x)
            tFolders(x).name = f1.Name
            tFolders(x).path = f1.Path
            x = x + 1
        Next f1

        ' sizeN is the last index, or -1 when there are no subfolders, in which case the loop
        ' below does not run.
        sizeN = x - 1
        QuickSortFileNameArrayAscending(tFolders, 0, sizeN)


        For x = 0 To sizeN
            ' The media unit's temp folder (drive plus TempPath) is never shown.
            If tFolders(x).path <> MSU.Drive & MSU.TempPath Then
                fullPath = folder.FullPath & trv.PathSeparator & tFolders(x).name
                ' A child that already exists is taken out of oNodes, so it is not deleted by the
                ' cleanup loop at the end.
                If KeyExistsInCollection(fullPath, oNodes, m_lErrCode) Then
                    node = oNodes(fullPath)
                    oNodes.Remove(fullPath)
                Else
                    ' The new node is added under the tree node found by the folder's Name,
                    ' searching the whole tree. It gets the closed-folder image, with the
                    ' open-folder image key set just after.
                    node = trv.Nodes.Find(folder.Name, True)(0).Nodes.Add("", tFolders(x).name, "folderClosed")
                    node.Tag = tFolders(x).path
                    node.Name = node.FullPath
                    node.ImageKey = "folderOpened"
                End If

                If deep Then
                    ' In deep mode each subfolder is scanned recursively, passing on whether that
                    ' subfolder is expanded as its own deep flag.
                    dirMSU(trv, node, node.IsExpanded, showFileIcons)
                Else
                    Err.Clear()
                    Exit Function
                End If
            End If
        Next x

        x = 0
        For Each f2 In fA.Files
            oFiles.Add(f2)
            ReDim Preserve tFiles(x)
            tFiles(x).name = f2.Name
            tFiles(x).path = f2.Path
            x = x + 1
        Next f2


        sizeN = x - 1
        QuickSortFileNameArrayAscending(tFiles, 0, sizeN)

        For x = 0 To sizeN
            iPos = InStrRev(tFiles(x).name, ".")
            ' The extension is the text after the last dot, compared in lower case. For
            ' "Track01.WAV", iPos is 8, extension is "WAV" and root is "Track01".
            extension = VB.Right(tFiles(x).name, Len(tFiles(x).name) - iPos)
            sLowerExt = LCase(extension)
            If sLowerExt = "wav" Then

                root = VB.Left(tFiles(x).name, iPos - 1)

                fullPath = folder.FullPath & trv.PathSeparator & tFiles(x).name
                If KeyExistsInCollection(fullPath, oNodes, m_lErrCode) Then
                    oNodes.Remove(fullPath)
                Else
                    If showFileIcons Then
                        If Not trv.ImageList.Images.ContainsKey(sLowerExt) Then
                            addFileIconToImagelist(trv.ImageList, tFiles(x).path, sLowerExt)
                        End If
                        'this is to be able to change this to an empty
                        'node (so it does not show up in the AOD control
                        If m_oSes.ActivityType = 2015 Then
                            node = trv.Nodes.Find(folder.Name, True)(0).Nodes.Add("", root, "Empty")
                        Else
                            node = trv.Nodes.Find(folder.Name, True)(0).Nodes.Add("", root, "wav")
                        End If

                        node.SelectedImageKey = node.ImageKey
                    Else
                        node = trv.Nodes.Find(folder.Name, True)(0).Nodes.Add("", root, "Empty")
                    End If
                    ' A Short Tag marks a playable file. makeAoDList treats any non-String Tag as
                    ' an item, and this numeric one becomes its type.
                    node.Tag = CShort(0)
                    ' Adding the extension back makes the Name equal folder.FullPath & separator &
                    ' file name, which is the key the lookup above builds on the next call.
                    node.Name = node.FullPath & "." & extension
                End If
                Err.Clear()
                If Not deep Then Exit Function
            End If
        Next x
        ' Children that no longer match any folder or wave file on disk are removed from the tree.
        While oNodes.Count > 0
            node = oNodes(1)
            oNodes.Remove(1)
            trv.Nodes.Remove(node)
        End While

        If Err.Number <> 0 Then Err.Clear()
    End Function

    ''' <summary>
    ''' Removes all descendants of Node depth first. Each pass takes FirstNode again after a
    ''' removal, so the loop ends once the collection is empty.
    ''' </summary>
    Private Function removeChildren(ByRef trv As System.Windows.Forms.TreeView, ByRef Node As TreeNode)

        Dim child As TreeNode
        child = Node.FirstNode
        While Not child Is Nothing
            If Not child.FirstNode Is Nothing Then
                removeChildren(trv, child)
            End If
            Node.Nodes.RemoveAt(child.Index)
            child = Node.FirstNode
        End While
    End Function

    ''' <summary>
    ''' Turns the shell icon of a file or drive path into a bitmap stored under key. Callers check
    ''' ContainsKey first so each key is added once.
    ''' </summary>
    Private Function addFileIconToImagelist(ByRef imgList As ImageList, ByRef path As String, ByRef key As String)

        Dim icon As Icon
        Dim bm As Image

        icon = GetIconFromFile(path, True)
        bm = icon.ToBitmap
        imgList.Images.Add(key, bm)

    End Function

    ''' <summary>
    ''' Builds the image list for the audio on demand tree: two folder images, an interpreter image,
    ''' 999 three-digit number images and a blank "Empty" image.
    ''' </summary>
    Private Sub CreateAndAddNumericImagesToImageList2()

        Dim q2 As Short

        ' Left undisposed here.
        Dim ilFont As New Font(LANGUAGE.CurrentFont, 7, FontStyle.Bold)

        m_ilstAOD = New ImageList
        m_ilstAOD.Images.Add("folderClosed", ImageList2.Images(0))
        m_ilstAOD.Images.Add("folderOpened", ImageList2.Images(1))
        m_ilstAOD.Images.Add("interpreter", ImageList2.Images(0))

        Dim oGr As Graphics
        Dim oBmp As Bitmap
        Dim hDec, tDec, unDec As Integer

        For q2 = 1 To 999
            oBmp = New Bitmap(picSmall.Width, picSmall.Height)
            oGr = Graphics.FromImage(oBmp)
            ' Splits the number into digits. ImageList3 holds hundreds digits at 0–9, tens at
            ' 10–19 and units at 20–29, drawn at thirds of picSmall's width. For 245, images 2, 14
            ' and 25 are drawn and stored under "k248".
            hDec = q2 \ 100
            tDec = (q2 \ 10) Mod 10
            unDec = q2 Mod 10
            oGr.DrawImage(ImageList3.Images(hDec), New Point(0, 0))
            oGr.DrawImage(ImageList3.Images(tDec + 10), New Point(picSmall.Width / 3, 0))
            oGr.DrawImage(ImageList3.Images(unDec + 20), New Point(2 * picSmall.Width / 3, 0))
            oGr.Dispose()
            ' Keys run from "k4" to "k1002", so number n is stored under "k" & (n + 3), the same
            ' offset makeAoDList uses.
            m_ilstAOD.Images.Add(("k" & (q2 + 3)), oBmp)
            System.Windows.Forms.Application.DoEvents()

        Next q2


        ' Paints picSmall's own image white and adds it as "Empty", the image for unchecked or
        ' unnumbered nodes.
        oGr = Graphics.FromImage(picSmall.Image)
        oGr.Clear(Color.White)

        m_ilstAOD.Images.Add("Empty", picSmall.Image)

        oBmp = Nothing
        oGr.Dispose()
        oGr = Nothing
    End Sub

    ''' <summary>
    ''' Returns the first node in this one collection, not its descendants, whose Text equals key,
    ''' or Nothing when none matches.
    ''' </summary>
    Private Function getNodeByKey(ByRef nodelist As TreeNodeCollection, ByRef key As String) As TreeNode

        Dim node As TreeNode
        Dim i As Integer

        For i = 0 To nodelist.Count - 1
            If nodelist.Item(i).Text.Equals(key) Then
                node = nodelist.Item(i)
                Exit For
            End If
        Next i
        getNodeByKey = node
    End Function

    ''' <summary>
    ''' Scans one collection for the first node whose FullPath equals nodepath and stops there. It
    ''' returns Nothing if none matches.
    ''' </summary>
    Private Function getNodeByFullPath(ByRef nodelist As TreeNodeCollection, ByRef nodepath As String) As TreeNode

        Dim found As Boolean = False
        Dim i As Short = 0

        While i < nodelist.Count And Not found
            If nodelist.Item(i).FullPath.Equals(nodepath) Then
                found = True
                getNodeByFullPath = nodelist.Item(i)
            End If

            i = i + 1
        End While

    End Function

    ' Make List of STS File Paths, and assign images
    Private Sub makeSTSList()

        Dim Node As TreeNode
        Dim q As Short

        ' The first node of trvSTS always becomes entry 0, with image index 99. Checked nodes
        ' after it get images 0–98 in order, and entries 1–99, so at most 99 are numbered.
        ReDim aodList(99)
        ReDim aodTypeList(99)

        q = 0
        Try
            ' The flag stays raised for the whole rebuild and is cleared in Finally, even when an
            ' exception is logged.
            m_bSTSListUpdating = True
            Node = trvSTS.Nodes(0)
            aodList(0) = Node.FullPath
            aodTypeList(0) = Node.Tag
            Node.ImageIndex = 99
            Node.SelectedImageIndex = Node.ImageIndex

            Node = Node.NextNode
            'Checked ones are assigned images 0-98
            While Not Node Is Nothing
                If Node.Checked And q < 99 Then
                    Node.ImageIndex = q
                    Node.SelectedImageIndex = Node.ImageIndex
                    aodList(q + 1) = Node.FullPath
                    aodTypeList(q + 1) = Node.Tag
                    q = q + 1
                Else
                    Node.ImageKey = "Empty"
                    Node.SelectedImageKey = Node.ImageKey
                End If
                Node = Node.NextNode
            End While
            ' Trims both arrays to q + 1 entries. With three checked nodes, entries 0–3 remain.
            ReDim Preserve aodList(q)
            ReDim Preserve aodTypeList(q)
        Catch ex As Exception
            WriteExceptionToLog(ex)
        Finally
            m_bSTSListUpdating = False
        End Try

    End Sub

    ''' <summary>
    ''' Walks the whole audio on demand tree in depth-first order without recursion and numbers each
    ''' checked item.
    ''' </summary>
    Private Sub makeAoDList()


        Dim Node As TreeNode
        Dim q As Short
        Dim noChildren As Boolean

        'Collection of AoD files to Lab 70
        'Populate array for transfer to Lab70 for AoD

        ReDim aodList(999)
        ReDim aodTypeList(999)
        Try
            q = 0
            ' Entry 0's type is set to 6. Checked items fill entries from 1 up.
            aodTypeList(0) = 6

            ' List all nodes with checkboxes checked
            Node = trvMSUandProgramSources.Nodes(0)
            While Not Node Is Nothing
                ' noChildren is True right after climbing back to a parent. That makes the parent
                ' be treated as finished, so its children are not entered again and the walk moves
                ' on to its next sibling.
                If Node.FirstNode Is Nothing = False And noChildren = False Then
                    Node = Node.FirstNode      'Go right first
                Else
                    'If the treenode is just a folder, do not alter its imagekey
                    If Not TypeOf Node.Tag Is String Then
                        'it is a cap, get the imagekey
                        If Node.Checked And q < 999 Then
                            ' The first checked item gets q = 1 and image "k4", which shows 001,
                            ' matching the keys from CreateAndAddNumericImagesToImageList2.
                            ' Entries stop at 999.
                            q = q + 1
                            Node.ImageKey = "k" & (q + 3).ToString
                            aodList(q) = Node.FullPath
                            ' File nodes have the numeric Tag 0, and program sources have their
                            ' type number.
                            If IsNumeric(Node.Tag) Then
                                aodTypeList(q) = Node.Tag
                            Else
                                aodTypeList(q) = 6
                            End If
                        Else
                            Node.ImageKey = "Empty"
                        End If
                        Node.SelectedImageKey = Node.ImageKey
                    End If
                    If Not Node.NextNode Is Nothing Then
                        Node = Node.NextNode
                        noChildren = False
                    Else
                        ' When there is no next sibling, the walk climbs to the parent. At the top
                        ' level, Parent is Nothing and the loop ends.
                        Node = Node.Parent
                        noChildren = True
                    End If
                End If
            End While
            ReDim Preserve aodList(q)
            ReDim Preserve aodTypeList(q)

            'Set mixer channel Id's
            APPLOG.WriteLine("-> smAODMaxId(" & (aodList.Length - 1).ToString & ")")
            ' The mixer receives the highest entry index, which equals the count of checked items
            ' q.
            m_lRetVal = smAODMaxId(aodList.Length - 1)
            ' Above 99 items, three columns are needed for the numbers. m_lPrevAODWidth remembers
            ' the last width sent, so smAODWidth is called only when it changes.
            If q > 99 Then
                'need 3 column comment file if possible
                If m_lPrevAODWidth <> 3 Then
                    APPLOG.WriteLine("-> smAODWidth(" & m_oSes.lSessionID.ToString & ", 3)")
                    m_lRetVal = smAODWidth(m_oSes.lSessionID, 3)
                    m_lPrevAODWidth = 3
                End If
            Else
                'need 2 column comment file
                If m_lPrevAODWidth <> 2 Then
                    APPLOG.WriteLine("-> smAODWidth(" & m_oSes.lSessionID.ToString & ", 2)")
                    m_lRetVal = smAODWidth(m_oSes.lSessionID, 2)
                    m_lPrevAODWidth = 2
                End If
            End If


        Catch ex As Exception
            WriteExceptionToLog(ex)

        End Try

    End Sub


    Public Function getAudioOnDemand(ByRef Index As Integer) As String


        ' Indexes outside 0 to UBound(aodList) return Nothing. The type list is sized together
        ' with aodList by the two list builders.
        If Index >= 0 And Index <= UBound(aodList) Then
            Return aodList(Index)
        Else
            Return Nothing
        End If

    End Function

    Public Function getAudioOnDemandType(ByRef Index As Integer) As Integer


        ' Out-of-range indexes return -2 instead of a type.
        If Index >= 0 And Index <= UBound(aodList) Then
            Return aodTypeList(Index)
        Else
            Return -2
        End If

    End Function


    '   Show directional sender/receiver control for Discussion method
    Private Sub ShowGroupDiscussionControls()

        Dim lGroupSize As Integer, lStuCnt As Integer

        'labFACTS 13653 Teacher is able to create unlimited pairing groups
        ' labFACTS 13652 Teacher can Select unlimited fixed groups from the left seat sequence
        SetButtonProperties(ucBtnLoad, 1000)

        'labFACTS 14099 improve the saving of fixed pairing and groups
        SetButtonProperties(ucBtnSave, 1000)

        SetButtonProperties(ucBtnFixed, 1000)
        SetButtonProperties(ucBtnRandom, 1000)
        SetButtonProperties(ucBtnManual, 1000)
        ucBtnManual.ToggleButton = True

        With picPairingControls
            .Height = ucBtnLoad.Top + ucBtnLoad.Height
            .Top = ucBtnSessionCall.Top + ucBtnSessionCall.Height + 6.666666666666667
            .left = picProgramSource.left
            .BackColor = System.Drawing.Color.Transparent
            .Visible = True
        End With
        lblInfo.Text = TRANSLATION.text(11288, "")
        '11288 - Select multiple students with the Ctrl key, defining manual groups.

        lblRandom.Text = TRANSLATION.text(10637, "")      'Caption for 10637 = Random          'cptRandom
        lblPairingCaption.Text = TRANSLATION.text(10660, "") 'Pairing                             'cptPairing
        lblGroupSize.Visible = True
        lblInfo.Visible = True

        'Verify the text txtGroupSize to be less or equal to the number of students in the group
        lStuCnt = GetSessionMembersCount(m_ID, False)

        ' Caps the group size at the session's student count, otherwise resets it to 5. With 3
        ' students and "5", it becomes 3; with 20 students and "8", it becomes 5.
        If lStuCnt < Val(txtGroupSize.Text) Then
            txtGroupSize.Text = lStuCnt
        Else
            txtGroupSize.Text = 5
        End If

        txtGroupSize.Visible = True

        lGroupSize = Val(txtGroupSize.Text)
        With picGroupScroll
            ' The scroll arrows sit just to the right of the group size box.
            .left = txtGroupSize.left + txtGroupSize.Width
            .Top = txtGroupSize.Top
            .Visible = True
        End With

        With imgGroupScrollUp
            .Cursor = System.Windows.Forms.Cursors.Hand
        End With
        With imgGroupScrollDown
            .Cursor = System.Windows.Forms.Cursors.Hand
        End With
        txtGroupSize.Text = lGroupSize

    End Sub

    Private Sub ShowQAControls(ByRef bShow As Boolean)

        'Show check answer and reset score buttons
        If bShow Then
            SetButtonProperties(ucBtnSaveQA, 1500)
            SetButtonProperties(ucBtnOpenQA, 1500)
            SetButtonProperties(ucBtnStartAutoQA, 1500)

            With picQA
                ' Moves picQA into picMethodArea before it is positioned below the session call
                ' button.
                .Parent = picMethodArea
                .Height = ucBtnSaveQA.Top + ucBtnSaveQA.Height
                .Top = ucBtnSessionCall.Top + ucBtnSessionCall.Height
                .left = picProgramSource.left
                .BackColor = System.Drawing.Color.Transparent
                .Visible = True
            End With

        Else
            With picQA
                .Visible = False
            End With
            ucBtnSaveQA.FreeMemory()
            ucBtnOpenQA.FreeMemory()
            ucBtnStartAutoQA.FreeMemory()


        End If

    End Sub


    Private Sub ShowPairDiscussionControls(ByRef bShow As Boolean)

        If bShow Then

            'labFACTS 14099 improve the saving of fixed pairing and groups
            SetButtonProperties(ucBtnSave, 1000)
            SetButtonProperties(ucBtnLoad, 1000)

            SetButtonProperties(ucBtnFixed, 1000)
            SetButtonProperties(ucBtnRandom, 1000)
            SetButtonProperties(ucBtnManual, 1000)
            ucBtnManual.ToggleButton = True

            lblInfo.Text = TRANSLATION.text(11289, "")
            '11289 - Click on students silhouettes below to manually define groups.
            lblPairingCaption.Text = TRANSLATION.text(10662, "") 'PAIRING
            lblRandom.Text = TRANSLATION.text(10638, "")  'RANDOM
            With picPairingControls
                .Height = ucBtnLoad.Top + ucBtnLoad.Height
                .Top = ucBtnSessionCall.Top + ucBtnSessionCall.Height + 6.666666666666667
                .left = picProgramSource.left
                .BackColor = System.Drawing.Color.Transparent
                .Visible = True
            End With

        Else
            ' Hiding also hides and resets the group size controls that
            ' ShowGroupDiscussionControls shows, and frees all five pairing buttons.
            With picPairingControls
                .Visible = False
            End With

            lblInfo.Visible = True

            lblGroupSize.Visible = False
            txtGroupSize.Visible = False
            picGroupScroll.Visible = False
            txtGroupSize.Text = 5
            ucBtnFixed.FreeMemory()
            ucBtnRandom.FreeMemory()
            ucBtnManual.FreeMemory()
            ucBtnLoad.FreeMemory()
            ucBtnSave.FreeMemory()
        End If
    End Sub


    '   ENABLE or DISABLES the Active Participant pairing controls
    '   For use with TEM8
    Private Sub EnableAPPairingControls(ByRef enable As Boolean)

        ' Only the Enabled state changes. Visibility is set by ShowTEM8Controls.
        lblGroupSizeAP.Enabled = enable
        ucBtnFixedAP.Enabled = enable
        ucBtnManualAP.Enabled = enable
        txtGroupSizeAP.Enabled = enable
        picGroupScrollAP.Enabled = enable

    End Sub

    Private Sub ShowTEM8Controls(ByRef bShow As Boolean)

        ' These steps run whether the panel is shown or hidden. The pairing controls are made
        ' visible but then disabled through EnableAPPairingControls.
        ucBtnAdvanced.Enabled = False
        ucBtnPCControl.Enabled = False
        ucBtnPCControl.Enabled = False
        lblGEPTBatchCode.Visible = False

        lblGroupSizeAP.Visible = True
        ucBtnFixedAP.Visible = True
        ucBtnOpenSeatingPlan.Visible = False
        ucBtnManualAP.Visible = True
        txtGroupSizeAP.Visible = True
        picGroupScrollAP.Visible = True

        'Setup TEM4 controls for only current lab100 modules
        ShowTEM4GroupingControls(False)

        'set button properties
        SetButtonProperties(ucBtnFixedAP, 1000)
        SetButtonProperties(ucBtnManualAP, 1000)
        SetButtonProperties(ucBtnOpenSeatingPlan, 2000)
        ucBtnManualAP.ToggleButton = True

        'All checkboxes are initially disabled
        EnableAPPairingControls(False)
        If bShow Then
            m_lCycleState = QUIZ_STATE.CYCLE_STATE_QUESTION
            lblIDEnter.Visible = True

            'set up On/Off button on required activities
            With picAPOnOff
                .Visible = True
                .Cursor = System.Windows.Forms.Cursors.Hand
                ' Each button's Tag holds the same state number passed to UpdateActivityButton: 0
                ' for on/off and 3 for the other six buttons.
                .Tag = CShort(0)
            End With
            UpdateActivityButton(picAPOnOff, 0, False)

            'SET UP AP COMPONENTS DISABLED TO BEGIN WITH
            'SAMPLE

            With picAPSample
                .Cursor = System.Windows.Forms.Cursors.Hand
                .Tag = CShort(3)
            End With

            UpdateActivityButton(picAPSample, 3, False)

            'RECORD

            With picAPRecord
                .Cursor = System.Windows.Forms.Cursors.Hand
                .Tag = CShort(3)
            End With

            UpdateActivityButton(picAPRecord, 3, False)

            'REPLAY

            With picAPReplay
                .Cursor = System.Windows.Forms.Cursors.Hand
                .Tag = CShort(3)
            End With

            UpdateActivityButton(picAPReplay, 3, False)

            'START

            With picAPStart
                .Cursor = System.Windows.Forms.Cursors.Hand
                .Tag = CShort(3)
            End With

            UpdateActivityButton(picAPStart, 3, False)

            'STOP


            With picAPStop
                .Cursor = System.Windows.Forms.Cursors.Hand
                .Tag = CShort(3)
            End With
            UpdateActivityButton(picAPStop, 3, False)

            'COLLECT
            With picAPCollect
                .Cursor = System.Windows.Forms.Cursors.Hand
                .Tag = CShort(3)
            End With

            UpdateActivityButton(picAPCollect, 3, False)

            With picAP
                ' The panel is anchored 6.67 units above the exit button, aligned with the program
                ' source panel.
                .Top = ucBtnExitSession.Top - .Height - 6.666666666666667
                .left = picProgramSource.left
                .Visible = True
            End With

        Else
            ' Hiding releases the three grouping buttons and hides the panel, but leaves the
            ' pairing controls visible.
            ucBtnFixedAP.FreeMemory()
            ucBtnManualAP.FreeMemory()
            ucBtnOpenSeatingPlan.FreeMemory()
            With picAP
                .Visible = False
            End With
        End If

    End Sub

End Class
