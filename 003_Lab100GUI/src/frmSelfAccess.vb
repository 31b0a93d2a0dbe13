' Lets the user pick .wav files from the MSU in a check-box tree that is filled only as folders
' are opened. Each folder node holds its path as a String Tag and, until it is filled, one "."
' child; each file node holds a Short Tag. FillFolder, AfterCheck, CheckFolder and CollectChecked
' all use the Tag's type to tell folders from files. Checking a folder first fills the whole
' subtree below it and then checks it. Send rebuilds the shared lists from the checked file nodes
' before it raises the event, so the handler sees the new selection.
Option Strict Off
Option Explicit On

''' <summary>
''' Picks the self access files: the .wav files of the MSU as a tree with check boxes. Send
''' fills SAList and SATypeList (from index 1, "MSU\folder\file.wav" and type 0, as the main
''' window sends them) and raises ButtonPressed(0); Close raises ButtonPressed(1). Files already
''' in SAList start checked.
''' </summary>
Friend Class frmSelfAccess
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Placeholder child that gives an unfilled folder an expand box; BeforeExpand and CheckFolder
	''' treat a folder as unfilled when this is its only child.
	''' </summary>
	Private Const NODE_DUMMY As String = "."

	''' <summary>
	''' Mouse position inside the title label at the left-button press; MouseMove shifts the form by
	''' the difference, e.g. pressed at X 40 and dragged to X 55 moves Left by 15.
	''' </summary>
	Private MOVE_OFFSET_X As Single
	Private MOVE_OFFSET_Y As Single
	''' <summary>
	''' True while CheckFolder sets child check marks; each of those raises AfterCheck again, and
	''' the flag keeps those nested events from cascading a second time.
	''' </summary>
	Private m_bChecking As Boolean

	Public Event ButtonPressed(ByRef iButtonID As Short)

	Public Sub SetTitleCaption(ByRef sTitleCaption As String)
		lblTitle.Text = sTitleCaption
	End Sub

	Private Sub frmSelfAccess_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim oRoot As System.Windows.Forms.TreeNode

		Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
		With lblTitle
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size, .Font.Style)
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))
			.Width = Me.ClientSize.Width
		End With
		With lblSelectFoldersAndFiles
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size, .Font.Style)
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			.Text = TRANSLATION.text(11166, "")
		End With
		ucPicBtnSend.FontName = LANGUAGE.CurrentFont
		ucPicBtnSend.Caption = TRANSLATION.text(11165, "")
		SetButtonProperties(ucPicBtnSend, 1000)
		ucPicBtnClose.FontName = LANGUAGE.CurrentFont
		ucPicBtnClose.Caption = TRANSLATION.text(10542, "")
		SetButtonProperties(ucPicBtnClose, 1000)
		' Right-aligns the Close button with the tree's right edge.
		ucPicBtnClose.Left = trvMSUandProgramSources.Left + trvMSUandProgramSources.Width - ucPicBtnClose.Width

		' With "\" a file node's FullPath is the root caption, then the folders, then the file
		' name; IsInSAList compares this form and MakeSAList sends it.
		trvMSUandProgramSources.PathSeparator = "\"
		' Without an MSU the tree stays empty, and Send then gives lists with only the unused slot
		' 0.
		If MSU.Exists Then
			oRoot = trvMSUandProgramSources.Nodes.Add(TRANSLATION.text(10614, "MSU"))
			' A String Tag marks the root as a folder, so checking it cascades.
			oRoot.Tag = MSU.Drive & "\"
			FillFolder(oRoot)
			oRoot.Expand()
		End If
	End Sub

	''' <summary>Lists a folder's subfolders and .wav files; subfolders are listed when opened.</summary>
	Private Sub FillFolder(ByVal oFolder As System.Windows.Forms.TreeNode)
		Dim oNode As System.Windows.Forms.TreeNode
		Dim sPath As String = oFolder.Tag
		' Removes the placeholder and any earlier children, so filling a folder again does not
		' duplicate nodes.
		oFolder.Nodes.Clear()
		Try
			For Each sDir As String In System.IO.Directory.GetDirectories(sPath)
				' The MSU's temp folder is not offered, as in the method window's tree (Mono gives "/").
				If Replace(System.IO.Path.GetFullPath(sDir), "/", "\") <> MSU.Drive & MSU.TempPath Then
					oNode = oFolder.Nodes.Add(System.IO.Path.GetFileName(sDir))
					oNode.Tag = sDir
					oNode.Nodes.Add(NODE_DUMMY)
				End If
			Next
			For Each sFile As String In System.IO.Directory.GetFiles(sPath)
				If LCase(System.IO.Path.GetExtension(sFile)) = ".wav" Then
					oNode = oFolder.Nodes.Add(System.IO.Path.GetFileName(sFile))
					' A Short Tag marks a file node: it is not a String, so it is never treated as
					' a folder, and not Nothing, so CollectChecked accepts it; the placeholder has
					' no Tag.
					oNode.Tag = CShort(0)
					' A file starts checked if the list already names it or if its folder node is
					' checked.
					oNode.Checked = IsInSAList(oNode.FullPath) Or oFolder.Checked
				End If
			Next
		Catch ex As Exception
			' An unreadable folder is only logged; its placeholder is already gone, so opening the
			' folder again does not retry.
			APPLOG.WriteLine("Self access: " & sPath & ": " & ex.Message)
		End Try
	End Sub

	Private Shared Function IsInSAList(ByVal sPath As String) As Boolean
		If SAList Is Nothing Then Return False
		' Starts at 1 because slot 0 of SAList is never filled; the comparison is an exact string
		' match.
		For x As Integer = 1 To UBound(SAList)
			If SAList(x) = sPath Then Return True
		Next
		Return False
	End Function

	Private Sub trvMSUandProgramSources_BeforeExpand(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeViewCancelEventArgs) Handles trvMSUandProgramSources.BeforeExpand
		' Fills a folder only on its first opening; later openings keep the existing nodes and
		' their check marks.
		If eventArgs.Node.Nodes.Count = 1 AndAlso eventArgs.Node.Nodes(0).Text = NODE_DUMMY Then FillFolder(eventArgs.Node)
	End Sub

	''' <summary>A checked folder checks all the files under it.</summary>
	Private Sub trvMSUandProgramSources_AfterCheck(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeViewEventArgs) Handles trvMSUandProgramSources.AfterCheck
		' File nodes and the placeholder do not cascade; the flag ignores the AfterCheck events
		' that CheckFolder itself causes.
		If m_bChecking Or Not TypeOf eventArgs.Node.Tag Is String Then Exit Sub
		m_bChecking = True
		CheckFolder(eventArgs.Node, eventArgs.Node.Checked)
		m_bChecking = False
	End Sub

	Private Sub CheckFolder(ByVal oFolder As System.Windows.Forms.TreeNode, ByVal bChecked As Boolean)
		' Fills an unopened folder first so its files exist to be checked and collected; checking
		' a high folder therefore reads its whole subtree from disk.
		If oFolder.Nodes.Count = 1 AndAlso oFolder.Nodes(0).Text = NODE_DUMMY Then FillFolder(oFolder)
		For Each oNode As System.Windows.Forms.TreeNode In oFolder.Nodes
			' Unchecking a folder clears everything below it; a child's check mark never changes
			' its parent.
			oNode.Checked = bChecked
			If TypeOf oNode.Tag Is String Then CheckFolder(oNode, bChecked)
		Next
	End Sub

	''' <summary>The checked files in tree order, from index 1; index 0 is not sent.</summary>
	Private Sub MakeSAList()
		' FillFolder adds subfolders before files, so files in a subfolder come before the
		' folder's own files.
		Dim cFiles As New List(Of String)
		For Each oRoot As System.Windows.Forms.TreeNode In trvMSUandProgramSources.Nodes
			CollectChecked(oRoot, cFiles)
		Next
		' Sizing to Count gives slots 0 to Count with slot 0 empty; e.g. 3 checked files fill
		' slots 1 to 3.
		ReDim SAList(cFiles.Count)
		ReDim SATypeList(cFiles.Count)
		For x As Integer = 1 To cFiles.Count
			SAList(x) = cFiles(x - 1)
			SATypeList(x) = 0
		Next
	End Sub

	Private Sub CollectChecked(ByVal oNode As System.Windows.Forms.TreeNode, ByVal cFiles As List(Of String))
		For Each oChild As System.Windows.Forms.TreeNode In oNode.Nodes
			If TypeOf oChild.Tag Is String Then
				CollectChecked(oChild, cFiles)
			ElseIf Not oChild.Tag Is Nothing And oChild.Checked Then
				cFiles.Add(oChild.FullPath)
			End If
		Next
	End Sub

	Private Sub ucPicBtnSend_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnSend.Click
		' The lists are built before the event so its handler reads the new selection.
		MakeSAList()
		RaiseEvent ButtonPressed(0)
	End Sub

	Private Sub ucPicBtnClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnClose.Click
		RaiseEvent ButtonPressed(1)
	End Sub

	Private Sub frmSelfAccess_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		ucPicBtnSend.FreeMemory()
		ucPicBtnClose.FreeMemory()
	End Sub

	Private Sub lblTitle_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
		If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
			MOVE_OFFSET_X = eventArgs.X
			MOVE_OFFSET_Y = eventArgs.Y
		End If
	End Sub

	Private Sub lblTitle_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove
		If eventArgs.Button = System.Windows.Forms.MouseButtons.Left And Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
			' Location-only bounds move the form and ignore the zero size.
			Me.SetBounds(CInt(Me.Left + eventArgs.X - MOVE_OFFSET_X), CInt(Me.Top + eventArgs.Y - MOVE_OFFSET_Y), 0, 0, System.Windows.Forms.BoundsSpecified.Location)
		End If
	End Sub
End Class
