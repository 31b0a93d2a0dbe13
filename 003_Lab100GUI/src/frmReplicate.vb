' Mirrors the folder tree on the MSU drive into the replication folder and shows progress in a
' small draggable window. compareDotNet walks both trees through compareFoldersDotNet in counting
' mode. It sets pMax to the size of every visible source file and pValue to the part already
' matched by an equal-length copy, both in units of BUFFER_SIZE bytes, and returns True when
' anything differs. replicateDotNet needs compareDotNet to run first: it uses pMax as the bar
' maximum, starts from that pValue and repeats the walk with copying on. The Abort button sets
' bAbortPressed, which the walk and copy loops check so they can stop early.
Imports System.IO
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports Lab100_GUI.modGraphics

Friend Class frmReplicate
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Control whose hover image is currently shown; SetButtonHilit compares against it so the
	''' images are only swapped when the pointer moves onto a different control.
	''' </summary>
	Private m_cLastHilit As System.Windows.Forms.Control
	''' <summary>
	''' Title-bar point where a left-button drag started, stored multiplied by 15 so
	''' lblTitle_MouseMove can divide the difference back to whole pixels.
	''' </summary>
	Private MOVE_OFFSET_X As Single
	Private MOVE_OFFSET_Y As Single

	''' <summary>
	''' Used both as the copy chunk size and as the progress unit, so a 1,024,000-byte file counts
	''' as 2 in pMax and pValue.
	''' </summary>
	Private Const BUFFER_SIZE As Integer = 512000
	Private Const OFFSET_X As Short = 120
	
	''' <summary>
	''' pMax is the total to do and pValue the amount done, both in BUFFER_SIZE units; they are
	''' shared between the compare pass, the copy pass and Progress.
	''' </summary>
	Private pMax, pValue As Single
	''' <summary>
	''' Set only by the Abort button and not cleared anywhere in this form, so once set every later
	''' walk or copy stops at its first check.
	''' </summary>
	Private bAbortPressed As Boolean
	Private Buffer() As Byte
	Private oFSO As New Scripting.FileSystemObject
	
	Private Sub frmReplicate_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
		
		' Centres the window horizontally over the classroom picture plus right border of
		' frmDigiLab, and vertically over the picture itself.
		Me.Left = frmDigiLab.Left + ((frmDigiLab.picClassroom.Width + frmDigiLab.imgBorderRight.Width) \ 2) - (Me.Width \ 2)
		Me.Top = frmDigiLab.Top + (frmDigiLab.picClassroom.Top + (frmDigiLab.picClassroom.Height \ 2) - (Me.Height \ 2))
		
		With lblTitle
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size)
			.Text = TRANSLATION.text(11147, "")
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))
			.Width = Me.Width
		End With
		
		With imgMinimize
			.Top = 2
			.Left = Me.Width - .Width - 4
			.Cursor = System.Windows.Forms.Cursors.Arrow
		End With
		
		With txtFile
			.Left = 8
			.Top = lblTitle.Height + 16
			.Width = Me.Width - 16
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size, .Font.Style, System.Drawing.GraphicsUnit.Point, CByte(LANGUAGE.CurrentCharSet))
			.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
			.Text = vbNullString
		End With
		
		With prbFileSaving
			.Left = 8
			.Top = txtFile.Top + txtFile.Height + 16
			.Height = txtFile.Height
			.Width = txtFile.Width
		End With
		
		With ucBtnAbort
			.FontName = LANGUAGE.CurrentFont
			.Caption = TRANSLATION.text(11130, "")
			.Left = (Me.Width \ 2) - (.Width \ 2)
		End With
		' Applies the shared button setup for the 1000-wide button image set, matching the
		' imgBtn1000 images swapped in SetButtonHilit and UnhilitControls.
		Call SetButtonProperties(ucBtnAbort, 1000)
	End Sub
	
	Private Sub frmReplicate_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
		Call UnhilitControls()
	End Sub
	
	Private Sub imgMinimize_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles imgMinimize.Click
		Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
	End Sub
	
	Private Sub imgMinimize_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgMinimize.MouseDown
		' imgMBMinimize holds the minimize images by state: index 0 normal, 1 hover, 2 pressed.
		imgMinimize.Image = imgMBMinimize.Item(2).Image
	End Sub
	
	Private Sub imgMinimize_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgMinimize.MouseMove
		Call SetButtonHilit(imgMinimize)
	End Sub
	
	Private Sub imgMinimize_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgMinimize.MouseUp
		imgMinimize.Image = imgMBMinimize.Item(0).Image
	End Sub
	
	Private Sub lblTitle_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
		' MouseButtons.Left has the value &H100000, so the division yields 1 only when the left
		' button is down.
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim X As Single = 15 * eventArgs.X
		Dim Y As Single = 15 * eventArgs.Y
		If Button = 1 Then
			MOVE_OFFSET_X = X
			MOVE_OFFSET_Y = Y
		End If
	End Sub
	
	Private Sub lblTitle_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim X As Single = 15 * eventArgs.X
		Dim Y As Single = 15 * eventArgs.Y
		Call SetButtonHilit(lblTitle)
		If Button = 1 Then
			If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
				With Me
					' Moves the form by the pointer's distance from the grab point. For example,
					' grabbing at x 10 and dragging to x 25 shifts Left by 15 pixels, because the
					' stored and current values are both scaled by 15. A maximized or minimized
					' window is not moved.
					.SetBounds(CInt(.Left + ((X - MOVE_OFFSET_X) / 15)), CInt(.Top + ((Y - MOVE_OFFSET_Y) / 15)), 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)
				End With
			End If
		End If
	End Sub
	
	Private Sub txtFile_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFile.TextChanged
		With txtFile
			' Keeps the caret after the last character so the end of a long status line, which
			' holds the file name, stays visible.
			.SelectionStart = Len(.Text)
		End With
		' Moves focus away from the read-only status box to Abort, so a key press reaches the
		' button.
		If ucBtnAbort.Enabled Then ucBtnAbort.Focus()
	End Sub
	
	Private Sub ucBtnAbort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnAbort.Click
		bAbortPressed = True
	End Sub
	
	Private Sub ucBtnAbort_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnAbort.MouseMove
		Call SetButtonHilit(ucBtnAbort)
	End Sub
	
	Private Sub SetButtonHilit(ByRef cHilitControl As System.Windows.Forms.Control)
		If m_cLastHilit Is Nothing = False Then
			' Controls are matched by Name, so hovering over the same control again does no work.
			If m_cLastHilit.Name = cHilitControl.Name Then Exit Sub
		End If
		
		' Only one control is highlighted at a time; all are reset before the new one is lit.
		Call UnhilitControls()
		
		Select Case cHilitControl.Name
			Case "ucBtnAbort"
				ucBtnAbort.ButtonUpPicture = frmDigiLab.imgBtn1000.Item(1).Image
			Case "imgMinimize"
				imgMinimize.Image = imgMBMinimize.Item(1).Image
		End Select
		
		m_cLastHilit = cHilitControl
	End Sub
	
	Public Sub UnhilitControls()
		ucBtnAbort.ButtonUpPicture = frmDigiLab.imgBtn1000.Item(0).Image
		imgMinimize.Image = imgMBMinimize.Item(0).Image
		m_cLastHilit = Nothing
	End Sub
	
	''' <summary>
	''' Returns False without touching the disk when MSU or its drive is missing or the drive folder
	''' does not exist. Otherwise it creates the replication folder if needed and resets the
	''' counters. After the walk, any byte total not covered by an equal-length copy leaves pMax
	''' above pValue, so the result is True.
	''' </summary>
	Public Function compareDotNet() As Boolean
		Dim dirMSU As DirectoryInfo
		Dim dirReplication As DirectoryInfo
		
		If MSU Is Nothing = False Then
			If MSU.Drive Is Nothing Then Exit Function
		Else
			Exit Function
		End If
		
		dirMSU = New DirectoryInfo(MSU.Drive)
		dirReplication = New DirectoryInfo(UI.sReplicationFolder)
		
		If dirMSU.Exists = False Then
			Exit Function
		Else
			If dirReplication.Exists = False Then dirReplication = Directory.CreateDirectory(UI.sReplicationFolder)
			
			pMax = 0
			pValue = 0
			
			compareFoldersDotNet(dirMSU, dirReplication)
			
			compareDotNet = pMax - pValue > 0
		End If
	End Function
	
	''' <summary>
	''' Expects MSU.Drive to be set and compareDotNet to have filled pMax just before. pValue is not
	''' reset, so the bar starts at the share already in place; for example, 3 matched units of 10
	''' shows 30%.
	''' </summary>
	Public Sub replicateDotNet()
		Dim dirMSU As DirectoryInfo
		Dim dirReplication As DirectoryInfo
		
		dirMSU = New DirectoryInfo(MSU.Drive)
		dirReplication = New DirectoryInfo(UI.sReplicationFolder)
		
		If dirMSU.Exists = False Then
			Exit Sub
		Else
			If dirReplication.Exists = False Then dirReplication = Directory.CreateDirectory(UI.sReplicationFolder)
			
			' The maximum is fixed here from the compare totals. The copy pass adds to pMax again,
			' but that no longer affects the bar.
			If pMax > 0 Then prbFileSaving.Maximum = pMax
			
			' Calls Progress with no increment only to draw the starting position and title
			' percentage.
			Call Progress(0)
			
			compareFoldersDotNet(dirMSU, dirReplication, True)
		End If
	End Sub

	Private Function FilesEqual(ByRef lFile As Scripting.File, ByRef rFile As Scripting.File) As Boolean
		Dim lhFile As Short
		Dim rhFile As Short

		FilesEqual = lFile.Size = rFile.Size
		If FilesEqual = False Then
			lhFile = FreeFile()
			FileOpen(lhFile, lFile.ShortPath, OpenMode.Input)

			rhFile = FreeFile()
			FileOpen(rhFile, rFile.ShortPath, OpenMode.Input)

			If LOF(lhFile) <> lFile.Size Then FilesEqual = True
			If LOF(rhFile) <> rFile.Size Then FilesEqual = True

			FileClose(lhFile, rhFile)
		End If
	End Function

	''' <summary>
	''' Walks one folder pair. Source entries with Hidden or System set are ignored, and so is the
	''' MSU temp folder. Subfolders are handled first, then files, and each list is consumed from
	''' its head. An item found on both sides is handled once and removed from both lists, and names
	''' are matched with case-sensitive String.Equals. When folderReplication is Nothing, the
	''' replication side is treated as empty, so every source file counts as needing a copy. Returns
	''' bAbortPressed as it stands when the walk ends.
	''' </summary>
	Private Function compareFoldersDotNet(ByRef folderMSU As DirectoryInfo, ByRef folderReplication As DirectoryInfo, Optional ByRef bSynchronize As Boolean = False, Optional bDeleteNonExistingLocal As Boolean = False) As Boolean
		Dim fileMSU As FileInfo
		Dim fileReplication As FileInfo
		Dim dirMSU As DirectoryInfo
		Dim dirReplication As DirectoryInfo
		Dim lSubFolders As List(Of DirectoryInfo)
		Dim rSubFolders As List(Of DirectoryInfo)
		Dim lFiles As List(Of FileInfo)
		Dim rFiles As List(Of FileInfo)

		If bAbortPressed = True Then Exit Function

		' Paths are normalized to backslashes before comparing with the temp path, so the temp
		' folder is skipped whichever separator the path uses.
		If Replace(folderMSU.FullName, "/", "\") = MSU.Drive & MSU.TempPath Then Exit Function

		lFiles = removeUnwantedFilesDotNet(folderMSU.GetFiles)
		lSubFolders = removeUnwantedFoldersDotNet(folderMSU.GetDirectories)

		If folderReplication Is Nothing Then
			rFiles = New List(Of FileInfo)
			rSubFolders = New List(Of DirectoryInfo)
		Else
			rFiles = removeUnwantedFilesDotNet(folderReplication.GetFiles)
			rSubFolders = removeUnwantedFoldersDotNet(folderReplication.GetDirectories)
		End If

		'Compare folders
		While bAbortPressed = False And (lSubFolders.Count > 0 Or rSubFolders.Count > 0)
			If lSubFolders.Count > 0 Then
				If Replace(lSubFolders(0).FullName, "/", "\") = MSU.Drive & MSU.TempPath Then
					lSubFolders.RemoveAt(0)
				End If
			End If

			If lSubFolders.Count > 0 Then
				dirReplication = rSubFolders.Find(Function(x) x.Name.Equals(lSubFolders(0).Name))
				If dirReplication Is Nothing = False AndAlso dirReplication.Exists Then
					' Subfolders are descended into in both passes, so a compare pass counts the
					' files of the whole tree.
					compareFoldersDotNet(lSubFolders(0), dirReplication, bSynchronize)
					lSubFolders.RemoveAt(0)
					rSubFolders.Remove(dirReplication)
				Else
					If bSynchronize = True Then
						' In copy mode a missing target subfolder is created before descending, so
						' its files are copied into it. In counting mode the descent passes
						' Nothing and only totals are built.
						dirReplication = Directory.CreateDirectory(folderReplication.FullName & "\" & lSubFolders(0).Name)
						compareFoldersDotNet(lSubFolders(0), dirReplication, bSynchronize)
					Else
						compareFoldersDotNet(lSubFolders(0), Nothing, bSynchronize)
					End If
					If dirReplication Is Nothing = False Then rSubFolders.Remove(dirReplication)
					lSubFolders.RemoveAt(0)
				End If
			End If

			' Handles the replication side's first entry, which may or may not still have a source
			' counterpart; matched pairs were already removed from both lists above.
			If rSubFolders.Count > 0 Then
				dirMSU = lSubFolders.Find(Function(x) x.Name.Equals(rSubFolders(0).Name))
				If dirMSU Is Nothing = False AndAlso dirMSU.Exists Then
					compareFoldersDotNet(dirMSU, rSubFolders(0), bSynchronize)
					rSubFolders.RemoveAt(0)
					lSubFolders.Remove(dirMSU)
				Else
					If bSynchronize = True AndAlso bDeleteNonExistingLocal = True Then
						Directory.Delete(rSubFolders(0).FullName, True)
					End If
					If dirMSU Is Nothing = False Then lSubFolders.Remove(dirMSU)
					rSubFolders.RemoveAt(0)
				End If
			End If
		End While

		'Compare files
		While bAbortPressed = False And (lFiles.Count > 0 Or rFiles.Count > 0)
			If lFiles.Count > 0 Then
				fileReplication = rFiles.Find(Function(x) x.Name.Equals(lFiles(0).Name))
				If fileReplication Is Nothing = False AndAlso fileReplication.Exists Then
					' Files are judged equal by length only. An equal-length file counts toward
					' pValue in the counting pass, so it is not copied, and in the copy pass it
					' adds nothing because it was already counted.
					If lFiles(0).Length = fileReplication.Length Then
						pMax = pMax + fileReplication.Length / BUFFER_SIZE

						If bSynchronize = False Then pValue = pValue + fileReplication.Length / BUFFER_SIZE
					Else
						pMax = pMax + lFiles(0).Length / BUFFER_SIZE

						If bSynchronize = True Then
							' The status text joins two translated fragments and the file name,
							' and setting it also moves focus to Abort through
							' txtFile_TextChanged.
							txtFile.Text = TRANSLATION.text(11156, "") & TRANSLATION.text(10506, "") & " " & fileReplication.Name
							CopyFilesDotNet(lFiles(0).FullName, fileReplication.FullName)
						End If
					End If
					lFiles.RemoveAt(0)
					rFiles.Remove(fileReplication)
				Else
					' A source file with no counterpart always counts toward pMax, and in copy
					' mode it is written under the same name into the target folder.
					pMax = pMax + lFiles(0).Length / BUFFER_SIZE

					If bSynchronize = True Then
						txtFile.Text = TRANSLATION.text(11158, "") & TRANSLATION.text(10506, "") & " " & lFiles(0).Name
						CopyFilesDotNet(lFiles(0).FullName, folderReplication.FullName & "\" & lFiles(0).Name)
					End If
					If fileReplication Is Nothing = False Then rFiles.Remove(fileReplication)
					lFiles.RemoveAt(0)
				End If
			End If

			If rFiles.Count > 0 Then
				' Mirrors the source-side check from the replication side for a replication file
				' whose source entry is still in lFiles.
				fileMSU = lFiles.Find(Function(x) x.Name.Equals(rFiles(0).Name))
				If fileMSU Is Nothing = False AndAlso fileMSU.Exists Then
					If fileMSU.Length = rFiles(0).Length Then
						pMax = pMax + fileMSU.Length / BUFFER_SIZE

						If bSynchronize = False Then pValue = pValue + fileMSU.Length / BUFFER_SIZE
					Else
						pMax = pMax + fileMSU.Length / BUFFER_SIZE

						If bSynchronize = True Then
							txtFile.Text = TRANSLATION.text(11156, "") & TRANSLATION.text(10506, "") & " " & fileMSU.Name
							CopyFilesDotNet(fileMSU.FullName, rFiles(0).FullName)
						End If
					End If
					rFiles.RemoveAt(0)
					lFiles.Remove(fileMSU)
				Else
					' A replication-only file is deleted only when copying with
					' bDeleteNonExistingLocal set; otherwise it is simply dropped from the list.
					If bSynchronize = True AndAlso bDeleteNonExistingLocal = True Then
						txtFile.Text = TRANSLATION.text(11157, "") & TRANSLATION.text(10506, "") & " " & rFiles(0).Name
						File.Delete(rFiles(0).FullName)
					End If
					If fileMSU Is Nothing = False Then lFiles.Remove(fileMSU)
					rFiles.RemoveAt(0)
				End If
			End If
		End While

		Return bAbortPressed
	End Function

	Public Function removeUnwantedFilesDotNet(ByRef files() As FileInfo) As List(Of FileInfo)
		Dim myFiles As List(Of FileInfo)

		myFiles = New List(Of FileInfo)

		For Each file As FileInfo In files
			' Comparing the masked flags with False keeps only entries with neither Hidden nor
			' System set.
			If (file.Attributes And (FileAttributes.Hidden Or FileAttributes.System)) = False Then
				myFiles.Add(file)
			End If
		Next

		removeUnwantedFilesDotNet = myFiles
	End Function

	Public Function removeUnwantedFoldersDotNet(ByRef dirs() As DirectoryInfo) As List(Of DirectoryInfo)
		Dim myDirs As List(Of DirectoryInfo)

		myDirs = New List(Of DirectoryInfo)

		For Each dir As DirectoryInfo In dirs
			If (dir.Attributes And (FileAttributes.Hidden Or FileAttributes.System)) = False Then
				myDirs.Add(dir)
			End If
		Next

		removeUnwantedFoldersDotNet = myDirs
	End Function

	''' <summary>
	''' Returns an empty Collection for anything but a scripting Files or Folders collection.
	''' Otherwise it gathers the names of non-hidden, non-system items in case-insensitive order by
	''' binary insertion. Errors while placing an item are caught and ignored, so that item is left
	''' out.
	''' </summary>
	Public Function sort(ByRef files As Object) As Collection
		Dim tmpFiles As New Collection
		Dim itmFile As Object

		If Not TypeOf files Is Scripting.Files And Not TypeOf files Is Scripting.Folders Then
			sort = tmpFiles
			Exit Function
		End If

		For Each itmFile In files
			If itmFile.Attributes And (Scripting.__MIDL___MIDL_itf_scrrun_0000_0000_0001.Hidden Or Scripting.__MIDL___MIDL_itf_scrrun_0000_0000_0001.System) Then
				GoTo nextIteration
			End If

			Try
				Call placeNewItem(1, tmpFiles.Count, itmFile.name, tmpFiles)
			Catch e As Exception

			End Try
nextIteration:
		Next

		sort = tmpFiles
	End Function

	''' <summary>
	''' Binary search over positions beginIndex to endIndex of the 1-based Collection, inserting
	''' once the range is empty. For example, adding "b" to ["a","c"] goes through middle 1 ("b"
	''' &gt; "a") and then middle 2 ("b" &lt; "c"). The range ends at (2,1), so the name is added
	''' after item 1. An empty collection gives (1,0) and a plain Add.
	''' </summary>
	Private Sub placeNewItem(ByRef beginIndex As Integer, ByRef endIndex As Integer, ByRef newItem As String, ByRef c As Collection)
		Dim middle As Integer

		If beginIndex > endIndex Then
			' An empty range with endIndex below 1 means the name goes before item 1, or at the
			' end when the collection is empty.
			If endIndex < 1 Then
				If beginIndex <= c.Count Then
					c.Add(newItem, , beginIndex)
				Else
					c.Add(newItem)
				End If
			Else
				c.Add(newItem, , , endIndex)
			End If

			Exit Sub
		End If

		middle = (beginIndex + endIndex) \ 2
		If StrComp(newItem, c.Item(middle), CompareMethod.Text) = 1 Then
			Call placeNewItem(middle + 1, endIndex, newItem, c)
		Else
			Call placeNewItem(beginIndex, middle - 1, newItem, c)
		End If
	End Sub

	''' <summary>
	''' Streams the source into a newly created or truncated destination in BUFFER_SIZE chunks. Each
	''' read reports bytesRead/BUFFER_SIZE to Progress, so a 768,000-byte file adds 1 and then 0.5,
	''' and the final zero-byte read adds 0. DoEvents lets the Abort click be handled between
	''' chunks. An aborted copy leaves a partial file, which is deleted after both streams are
	''' closed.
	''' </summary>
	Private Function CopyFilesDotNet(ByRef source As String, ByRef destination As String)
		Dim fromStream As FileStream
		Dim toStream As FileStream = Nothing
		Dim buffer(BUFFER_SIZE) As Byte
		Dim bytesRead As Integer = 0

		fromStream = New FileStream(source, FileMode.Open, FileAccess.Read, FileShare.Read)
		Try
			toStream = New FileStream(destination, FileMode.Create, FileAccess.Write, FileShare.None)

			Do
				Application.DoEvents()
				bytesRead = fromStream.Read(buffer, 0, BUFFER_SIZE)
				Call Progress(bytesRead / BUFFER_SIZE)
				toStream.Write(buffer, 0, bytesRead)
			Loop While bytesRead <> 0 AndAlso bAbortPressed = False

			' Flush(True) writes buffered data through to the disk before the stream is closed.
			toStream.Flush(True)
		Finally
			If toStream Is Nothing = False Then toStream.Close()
			fromStream.Close()
		End Try

		If bAbortPressed = True Then File.Delete(destination)

		Return vbNullString
	End Function

	Private Function CopyFiles(ByRef fromFile As String, ByRef toFile As String) As Object
		Dim lnSize, lnRead As Integer
		Dim ifile, ofile As Short
		Dim nChunks As Integer
		Dim idx As Integer

		ReDim Buffer(BUFFER_SIZE)

		If oFSO.FileExists(fromFile) Then
			fromFile = oFSO.GetFile(fromFile).ShortPath
		End If
		If oFSO.FileExists(toFile) = False Then oFSO.CreateTextFile(toFile)
		toFile = oFSO.GetFile(toFile).ShortPath

		ifile = FreeFile()
		FileOpen(ifile, fromFile, OpenMode.Binary)
		ofile = FreeFile()
		FileOpen(ofile, toFile, OpenMode.Binary, OpenAccess.Write, OpenShare.LockWrite)

		lnSize = LOF(ifile)
		nChunks = lnSize \ BUFFER_SIZE

		For idx = 1 To nChunks
			Call Application.DoEvents()
			FileGet(ifile, Buffer)
			FilePut(ofile, Buffer)
			Call Progress(1)
			If bAbortPressed = True Then Exit For
		Next idx

		If (Not bAbortPressed) And (lnSize - nChunks * BUFFER_SIZE) > 0 Then
			ReDim Buffer(lnSize - nChunks * BUFFER_SIZE)
			FileGet(ifile, Buffer)
			FilePut(ofile, Buffer)
			Call Progress(UBound(Buffer) / BUFFER_SIZE)
			ReDim Buffer(BUFFER_SIZE)
		End If

		FileClose(ifile, ofile)

		If bAbortPressed = True Then oFSO.DeleteFile(toFile)

		Call Application.DoEvents()

		Return vbNullString
	End Function

	Private Sub Progress(Optional ByRef incValue As Single = 1)
		pValue = pValue + incValue
		' pValue can go past the bar maximum, so the value is only updated while it fits; the
		' title still shows the last stored value's percentage, for example 3 of 4 as "75%".
		If pValue <= prbFileSaving.Maximum Then prbFileSaving.Value = pValue
		SetWindowText(Me.Handle.ToInt32, VB6.Format((prbFileSaving.Value / prbFileSaving.Maximum), "#0%"))
	End Sub
End Class
