' A user control edits a task list as a grid of typed columns and keeps it in one ".anl" file in
' the folder noteFilePath, named by SimpleCrypt from the list's title. loadNote rebuilds the grid
' from that file and saveNote writes it back in the same layout: a column block, rows between
' "###########ROW###########" markers, and an optional "############PREFS############" sort
' section. Each column is stored as three lines: header, editor type name, and
' "fillweight-displayindex". The text is AES-encrypted when noteBookPassword is set. Adding a
' column saves and then reloads the grid, and a timer compares the file's write time with
' noteDateTime to catch changes made elsewhere.
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.DotNetBar.SuperGrid.Style
Imports TXTextControl
Imports Devv.Core.Crypto


Public Class ctlNewList
	''' <summary>
	''' Column last right-clicked in the grid header, which DeleteColumnToolStripMenuItem_Click
	''' removes.
	''' </summary>
	Public currentHeader As GridColumn
	''' <summary>
	''' Folder that holds the note file. It is also compared with the notes tree's selected node
	''' tag.
	''' </summary>
	Public noteFilePath As String = ""
	''' <summary>
	''' Title the note file currently has on disk. saveNote compares it with TextBox1 to decide
	''' between renaming and creating the file.
	''' </summary>
	Public noteFile As String = ""
	''' <summary>
	''' When False, saveNote returns at once without writing.
	''' </summary>
	Public saveable = True
	''' <summary>
	''' Last write time of the note file as seen by this control. Both load and save refresh it so
	''' that changeWatch_Tick reacts only to outside writes.
	''' </summary>
	Public noteDateTime As DateTime
	''' <summary>
	''' taskList_SortChanged fills these, and saveNote writes them into the PREFS section as
	''' "column##direction".
	''' </summary>
	Public sortCol As String
	Public sortDir As String = "Ascending"
	Function loadNote()
		Dim returnvalue As Object
		Dim entryContent As String = ""
        ' The same noteBookPassword goes to readFileContent and also decides whether the text is
        ' AES-decrypted.
        entryContent = readFileContent(noteFilePath & IO.Path.DirectorySeparatorChar & SimpleCrypt(noteFile) & ".anl", noteBookPassword)
        If noteBookPassword <> "" Then
            entryContent = Cipher.AESDecrypt(entryContent, noteBookPassword)
        End If
		Dim tempColumn As GridColumn
		Dim tempPanel As GridPanel
		Dim preferenceSplit() As String
		' Element 0 is the grid data. Element 1 exists only if the file has a PREFS section.
		preferenceSplit = Split(entryContent, "############PREFS############" & vbCrLf)
		entryContent = preferenceSplit(0)

		' Taking the write time now means the change timer does not treat this load as an outside
		' edit.
		noteDateTime = IO.File.GetLastWriteTime(noteFilePath & IO.Path.DirectorySeparatorChar & SimpleCrypt(noteFile) & ".anl")

		' Columns and rows are cleared first, so loading again replaces the grid and does not
		' append to it.
		tempPanel = taskList.PrimaryGrid
		tempPanel.Columns.Clear()
		tempPanel.Rows.Clear()
		Dim entryContentFullSplit() As String = Split(entryContent, "###########ROW###########" & vbCrLf)
		' The column block ends with vbCrLf, so splitting it gives one trailing empty element. For
		' example, two columns give 6 lines plus "" (UBound 6), and the loop visits 0 and 3.
		Dim columnDescription() As String = Split(entryContentFullSplit(0), vbCrLf)
		Dim columnName As String
		Dim columnType As String
		Dim fillWeight As Integer
		Dim columnNameArray() As String
		Dim fillWeightValue As String = ""
		Dim widthWeightValue As String = ""
		Dim displayIndex As Integer = 0
		displayIndex = 0
		Dim columnIndex As Integer
		Dim increment As Integer
		For increment = 0 To UBound(columnDescription) - 1 Step 3
			columnName = columnDescription(increment)
			columnType = columnDescription(increment + 1)
			widthWeightValue = columnDescription(increment + 2)
			' "100-2" gives a fill weight of 100 and a display index of 2. If there is no "-"
			' part, index 1 is missing and the Catch sets the display index to 0.
			columnNameArray = Split(widthWeightValue, "-")
			fillWeight = columnNameArray(0)
			Try
				displayIndex = columnNameArray(1)
			Catch
				displayIndex = 0
			End Try

			' These type names are the EditorType.Name values that saveNote writes. Each branch
			' sets up the editor, alignment and, for the numeric types, DataType.
			If columnType = "GridTextBoxXEditControl" Then
				tempColumn = New GridColumn
					tempColumn.Name = columnName
					tempColumn.HeaderText = columnName
					tempColumn.ReadOnly = False
					tempColumn.EditorType = GetType(GridTextBoxXEditControl)
					tempColumn.CellStyles.Default.Alignment = Alignment.MiddleLeft
					tempColumn.FillWeight = fillWeight
			End If
			If columnType = "GridDoubleInputEditControl" Then
				tempColumn = New GridColumn
					tempColumn.Name = columnName
					tempColumn.HeaderText = columnName
					tempColumn.ReadOnly = False
					tempColumn.EditorType = GetType(GridDoubleInputEditControl)
					tempColumn.DataType = GetType(Double)
					tempColumn.CellStyles.Default.Alignment = Alignment.MiddleRight
					tempColumn.FillWeight = fillWeight
			End If
			If columnType = "GridIntegerInputEditControl" Then
				tempColumn = New GridColumn
					tempColumn.Name = columnName
					tempColumn.HeaderText = columnName
					tempColumn.ReadOnly = False
					tempColumn.EditorType = GetType(GridIntegerInputEditControl)
					tempColumn.RenderType = GetType(GridIntegerInputEditControl)
					tempColumn.DataType = GetType(Integer)
					tempColumn.CellStyles.Default.Alignment = Alignment.MiddleRight
					tempColumn.FillWeight = fillWeight
			End If
			If columnType = "GridCheckBoxXEditControl" Then
				tempColumn = New GridColumn
					tempColumn.EditorType = GetType(GridCheckBoxXEditControl)
					tempColumn.CellStyles.Default.Alignment = Alignment.MiddleCenter
					tempColumn.Name = columnName
					tempColumn.HeaderText = columnName
					tempColumn.ReadOnly = False
					tempColumn.FillWeight = fillWeight
			End If
			If columnType = "GridDateTimePickerEditControl" Then
				tempColumn = New GridColumn
					tempColumn.EditorType = GetType(GridDateTimePickerEditControl)
					tempColumn.CellStyles.Default.Alignment = Alignment.MiddleRight
					tempColumn.Name = columnName
					tempColumn.HeaderText = columnName
					tempColumn.ReadOnly = False
					tempColumn.FillWeight = fillWeight
			End If

			' The stored display index is applied after the column is built, so the saved visual
			' order returns while the Columns order follows the file.
			tempColumn.DisplayIndex = displayIndex
			taskList.PrimaryGrid.Columns.Add(tempColumn)
		Next
		' Blanking the column block keeps the loop below from reading it as a data row.
		entryContentFullSplit(0) = ""
		For Each entryContentSplit In entryContentFullSplit
			Dim valueArray() As String
			' Empty segments are skipped. One always follows the last ROW marker, because the data
			' ends with that marker plus vbCrLf.
			If entryContentSplit <> "" Then
				valueArray = Split(entryContentSplit, vbCrLf)
				' A row segment "a\r\nb\r\n" splits into {"a","b",""} (UBound 2), so values gets 2
				' slots and the trailing empty string is dropped.
				Dim values(UBound(valueArray) - 1) As Object
				Dim incrementer As Integer = 0
				For integerValue = 0 To UBound(valueArray) - 1
					values(integerValue) = valueArray(integerValue)
					' saveNote writes a Nothing cell as an empty line, so an empty line is turned
					' back into Nothing here.
					If values(integerValue) = "" Then
						values(integerValue) = Nothing
					End If
				Next

				'Create the new row
				Dim newRow As New GridRow(values)
				tempPanel.Rows.Add(newRow)
			End If
		Next
		Dim sortArray() As String
		' Sorting is restored only when the file has exactly one PREFS marker.
		If UBound(preferenceSplit) + 1 = 2 Then
			sortArray = Split(preferenceSplit(1), "##")
			taskList.PrimaryGrid.ClearSort()
			tempPanel.SortColumns.Clear()

			For Each tmpColumn As GridColumn In taskList.PrimaryGrid.Columns
				If tmpColumn.Name = sortArray(0) Then
					taskList.PrimaryGrid.AddSort(tmpColumn)
					' The direction is stored as the integer value of the SortDirection enum, the
					' same form taskList_SortChanged records.
					taskList.PrimaryGrid.SortColumns(0).SortDirection = CInt(sortArray(1))
				End If
			Next
		End If

		' After this, rows stay in sort order as cells are edited.
		taskList.PrimaryGrid.KeepRowsSorted = True
		taskList.PrimaryGrid.EnsureVisibleAfterSort = True

		returnvalue = True
		Return returnvalue
	End Function

	Function saveNote()
		'Do not save something if it can't be saved
		If saveable = False Then
			Return False
		End If

		' quitNotOK is shared state. It is True only when a rename clash stops the save, and it is
		' reset at the end of a successful save.
		quitNotOK = False

		If noteFile <> "" Then
			' When the title has changed, the existing file is renamed to the new title's name,
			' but only if no file with that name already exists. On a clash the old title is put
			' back and nothing is written.
			If noteFile <> TextBox1.Text Then
				If FileIO.FileSystem.FileExists(noteFilePath & IO.Path.DirectorySeparatorChar & SimpleCrypt(TextBox1.Text) & ".anl") = False Then
					FileIO.FileSystem.RenameFile(noteFilePath & IO.Path.DirectorySeparatorChar & SimpleCrypt(noteFile) & ".anl", SimpleCrypt(TextBox1.Text) & ".anl")
					noteFile = TextBox1.Text
				Else
					MsgBox("Rename failed. A note with that name already exists")
					quitNotOK = True
					TextBox1.Text = noteFile
					Return False
				End If
			End If
		Else 'This is a brand new note
			' A new note takes its title from the text box. The write below creates the file.
			noteFile = TextBox1.Text
		End If


		Dim tempColumnName, tempColumnValue, entryContent As String
		entryContent = ""
		' For example, a text column "Task" with weight 100 at display index 0 writes "Task",
		' "GridTextBoxXEditControl" and "100-0" as three lines. loadNote reads these three lines
		' back in the same order.
		For Each tempColumn As GridColumn In taskList.PrimaryGrid.Columns
			tempColumnName = tempColumn.HeaderText
			tempColumnValue = tempColumn.EditorType.Name
			entryContent = entryContent & tempColumnName & vbCrLf & tempColumnValue & vbCrLf & CStr(tempColumn.FillWeight) & "-" & CStr(tempColumn.DisplayIndex) & vbCrLf
		Next
		Dim tempColumnValues As String
		entryContent = entryContent & "###########ROW###########" & vbCrLf
		Dim cellText As String

		For Each tempRow As GridRow In taskList.PrimaryGrid.Rows
			' Cells are written in Columns order, one per line. loadNote passes them to GridRow in
			' the same order.
			For Each tempCell As GridColumn In taskList.PrimaryGrid.Columns

				' A cell that can't be read or turned into text is written as an empty line.
				Try
					cellText = CStr(tempRow.Cells(tempCell.Name).Value)
				Catch
					cellText = Nothing
				End Try
				entryContent = entryContent & cellText & vbCrLf
			Next
			entryContent = entryContent & "###########ROW###########" & vbCrLf
		Next

		' The PREFS section is written only while the grid has a sort column. Without it, loadNote
		' skips the sort step.
		If taskList.PrimaryGrid.SortColumns.Count > 0 Then
			entryContent = entryContent & "############PREFS############" & vbCrLf
			entryContent = entryContent & sortCol & "##" & sortDir
		End If

		' Encryption runs after the full text is built, so loadNote must decrypt before it splits
		' on any marker.
		If noteBookPassword <> "" Then
			entryContent = Cipher.AESEncrypt(entryContent, noteBookPassword)
		End If
		' The path is built from TextBox1.Text, which matches noteFile after the rename or
		' new-note branch above.
		writeFileContent(noteFilePath & IO.Path.DirectorySeparatorChar & SimpleCrypt(TextBox1.Text) & ".anl", entryContent)


		' Re-reading the write time right after writing keeps changeWatch_Tick from prompting
		' about this control's own save.
		noteDateTime = IO.File.GetLastWriteTime(noteFilePath & IO.Path.DirectorySeparatorChar & SimpleCrypt(TextBox1.Text) & ".anl")

		' The notes tree and tiles are refreshed so that a new or renamed title shows up.
		updateNoteTree(noteFilePath)
		createTilesView(noteFilePath)

		quitNotOK = False
		Return True
	End Function

	Sub printNote()
		'Generate the html for the note display
		Dim noteHtml As String = "<html><body><table border='1' bordercolour='#eeeeee' cellpadding='2' cellspacing='0' width='100%'><tr>"

		' The header cells are counted here, and that count limits how many cells are read from
		' each row below.
		Dim columnNumber As Integer = 0
		For Each tempColumn As GridColumn In taskList.PrimaryGrid.Columns
			Dim tempColumnName As String = tempColumn.HeaderText
			Dim tempColumnValue As String = tempColumn.EditorType.Name
			noteHtml = noteHtml & "<td>" & tempColumnName & "</td>"
			columnNumber = columnNumber + 1
		Next
		noteHtml = noteHtml & "</tr>"
		For Each tempRow As GridRow In taskList.PrimaryGrid.Rows
			noteHtml = noteHtml & "<tr>"
			For i = 0 To columnNumber - 1
				' Cells are read by position, matching the header cells written above.
				noteHtml = noteHtml & "<td>" & tempRow.Cells(i).Value & "</td>"
			Next
			noteHtml = noteHtml & "</tr>"
		Next
		noteHtml = noteHtml & "</table></body></html>"

		printHost.Load(noteHtml, StringStreamType.HTMLFormat)

		'Set the default font and font size so it changes when preferences change.
		printHost.SelectAll()
		' The font comes from the preferences font box and is applied to the whole loaded document
		' before printing.
		printHost.Selection.FontName = Preferences.cbodefaultFont.Text
		printHost.Selection.FontSize = 160

		'Send it to the printer
		printHost.Print(TextBox1.Text)
	End Sub

	''' <summary>
	''' Every header and value is wrapped in double quotes, with embedded quotes doubled. The
	''' trailing comma of each line is cut off by Mid.
	''' </summary>
	Sub exportCSV()
		'Generate the CSV content
		Dim columnNumber As Integer = 0
		Dim csvContent As String = ""
		For Each tempColumn As GridColumn In taskList.PrimaryGrid.Columns
			Dim tempColumnName As String = tempColumn.HeaderText
			Dim tempColumnValue As String = tempColumn.EditorType.Name
			csvContent = csvContent & Chr(34) & Replace(tempColumnName, """", """""") & Chr(34) & ","
			columnNumber = columnNumber + 1
		Next
		' Mid removes the comma after the last header.
		csvContent = Mid(csvContent, 1, csvContent.Length - 1) & vbCrLf
		For Each tempRow As GridRow In taskList.PrimaryGrid.Rows
			For i = 0 To columnNumber - 1
				' Each value is quoted, and any quote inside it is doubled, as with the headers.
				csvContent = csvContent & Chr(34) & Replace(tempRow.Cells(i).Value, """", """""") & Chr(34) & ","
			Next
			csvContent = Mid(csvContent, 1, csvContent.Length - 1) & vbCrLf
		Next

		'Save the CSV file
		Dim result As System.Windows.Forms.DialogResult = SaveFileDialog1.ShowDialog()
		' The CSV text is built before the dialog opens and is written only if the user confirms a
		' file name.
		If result = Windows.Forms.DialogResult.OK Then
			writeFileContent(SaveFileDialog1.FileName, csvContent)
			MessageBox.Show("CSV File Exported.")
		End If

	End Sub

	Private Sub deleteTask_Click(ByVal sender As System.Object _
		, ByVal e As System.EventArgs) Handles deleteTask.Click

		Dim detailMaster As GridContainer
		' ActiveRow is Nothing when no row is active, and then nothing is deleted.
		detailMaster = taskList.PrimaryGrid.ActiveRow

		If IsNothing(detailMaster) = False Then
			Dim result As DialogResult = MessageBox.Show("Are you sure you want to delete the selected item?", "Delete Task", MessageBoxButtons.YesNo)
			If result = Windows.Forms.DialogResult.Yes Then
				' Marking the row deleted and then purging removes it from the grid. It stays in
				' the file until the next saveNote.
				taskList.PrimaryGrid.SetDeleted(detailMaster, True)
				taskList.PrimaryGrid.PurgeDeletedRows()
			End If
		End If
	End Sub

	Private Sub btnAttachFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttachFile.Click
		attachFileToNote()

	End Sub

	Private Sub attachedFiles_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles attachedFiles.DoubleClick
		If attachedFiles.SelectedItems.Count = 0 Then
			Exit Sub
		End If
		' Each attached-file item holds the file's full path in its Tag.
		Dim filePath As String = attachedFiles.SelectedItems(0).Tag

		Try
			' Process.Start opens the file with its associated program. Any failure is ignored.
			Process.Start(filePath)
		Catch
			Exit Sub
		End Try
	End Sub

	Private Sub TextBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.Click
		' Clicking clears the placeholder title "New List" so the user can type a title.
		If TextBox1.Text = "New List" Then
			TextBox1.Text = ""
		End If
	End Sub

	Private Sub TextBox1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
		' Setting Handled drops the keystroke. This blocks path and reserved file-name characters,
		' plus '#', from being typed into the title.
		If e.KeyChar = "\" Or e.KeyChar = "/" Or e.KeyChar = "#" Or e.KeyChar = ":" Or e.KeyChar = "?" Or e.KeyChar = "*" Or e.KeyChar = "<" Or e.KeyChar = ">" Or e.KeyChar = "|" Or e.KeyChar = Chr(34) Then
			e.Handled = True
		End If
	End Sub
	Private Sub TextBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.LostFocus

		'Check for duplicate task title
		If noteFile <> Me.TextBox1.Text Then
			' A title that is already used by another file gets " (new)" added. The save below
			' then writes under that changed name.
			If FileIO.FileSystem.FileExists(noteFilePath & IO.Path.DirectorySeparatorChar & SimpleCrypt(Me.TextBox1.Text) & ".anl") = True Then
				MsgBox("A task list with this title already exists")
				Me.TextBox1.Text = Me.TextBox1.Text & " (new)"
				saveable = True
			Else
				saveable = True
			End If
		Else
			saveable = True
		End If

		If saveable = True Then
			saveNote()
			' The tiles are rebuilt only when the tree's selected folder is this note's folder.
			If notesmanager.TreeViewNotes.SelectedNode.Tag = noteFilePath Then
				createTilesView(noteFilePath)
			End If
		End If
	End Sub

	Private Sub taskList_ColumnHeaderClick(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.SuperGrid.GridColumnHeaderClickEventArgs) Handles taskList.ColumnHeaderClick
		' Only a right-click records the column and opens the column menu at the mouse position.
		If e.MouseEventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
			currentHeader = e.GridColumn
			ColumnRightClick.Show(taskList, e.MouseEventArgs.X, e.MouseEventArgs.Y)
		End If
	End Sub

	Private Sub taskList_SortChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.SuperGrid.GridEventArgs) Handles taskList.SortChanged
		' Only the first sort column is recorded, matching the single sort that loadNote restores.
		sortCol = e.GridPanel.SortColumns(0).Name
		sortDir = CStr(CInt(e.GridPanel.SortColumns(0).SortDirection))
	End Sub


	Private Sub ctlNewList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
		Dim rightNow As DateTime = Nothing
		rightNow = Now()
		' Unless the parent form's title is "Notes Manager (window", the main form's menus are set
		' for a task list. Printing, attaching, CSV export and the view menu are enabled, and the
		' text-only actions are disabled.
		If Me.ParentForm.Text <> "Notes Manager (window" Then
			notesmanager.FormatToolStripMenuItem.Enabled = False
			notesmanager.EmailNoteToolStripMenuItem.Enabled = False
			notesmanager.PrintNoteToolStripMenuItem.Enabled = True
			notesmanager.PrintNoteToolStripMenuItem2.Enabled = True
			notesmanager.AttachFileToNoteToolStripMenuItem.Enabled = True
			notesmanager.AsRtfToolStripMenuItem.Enabled = False
			notesmanager.AsTxtToolStripMenuItem.Enabled = False
			notesmanager.ExportCommaSeperatedcsvToolStripMenuItem.Enabled = True
			notesmanager.ViewToolStripMenuItem.Enabled = True
			notesmanager.ShowHideAdvancedEditingToolStripMenuItem.Enabled = False
			notesmanager.ShowHideTaskListDescriptionPanelToolStripMenuItem.Enabled = True
			notesmanager.SpellCheckToolStripMenuItem.Enabled = False
		End If

	End Sub

	Private Sub changeWatch_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles changeWatch.Tick
		If noteFile <> "" Then
			' Any difference in write time counts as a change, whether it is newer or older.
			Dim newDateTime As DateTime = IO.File.GetLastWriteTime(noteFilePath & IO.Path.DirectorySeparatorChar & SimpleCrypt(noteFile) & ".anl")
			If newDateTime <> noteDateTime Then
				' The timer is stopped while the dialog is open, so later ticks can't stack more
				' prompts.
				changeWatch.Enabled = False
				Dim result As DialogResult = MessageBox.Show("This task list has been updated whilst you've been editing it. Do you want to load the updated task list? Your changes will be lost.", "Task List Changes Detected", MessageBoxButtons.YesNo)
				If result = DialogResult.Yes Then
					loadNote()
				Else
					' Declining adopts the new time, so the user is asked only once for each
					' outside change.
					noteDateTime = newDateTime
				End If
				changeWatch.Enabled = True
			End If
		End If
	End Sub

	Private Sub OpenFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFileToolStripMenuItem.Click
		If attachedFiles.SelectedItems.Count = 0 Then
			Exit Sub
		End If
		Dim filePath As String = attachedFiles.SelectedItems(0).Tag
		Process.Start(filePath)
	End Sub

	Private Sub CopyFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyFileToolStripMenuItem.Click
		If attachedFiles.SelectedItems.Count = 0 Then
			Exit Sub
		End If
		Dim filePath As String = attachedFiles.SelectedItems(0).Tag
		' The save dialog starts with the attachment's displayed name.
		notesmanager.SaveFileDialog1.FileName = attachedFiles.SelectedItems(0).Text
		Dim result As System.Windows.Forms.DialogResult = notesmanager.SaveFileDialog1.ShowDialog()

		If result = Windows.Forms.DialogResult.OK Then
			' The save dialog has already asked before replacing a file, so it is overwritten.
			IO.File.Copy(filePath, notesmanager.SaveFileDialog1.FileName, True)
		End If
	End Sub

	Private Sub DeleteFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteFileToolStripMenuItem.Click
		If attachedFiles.SelectedItems.Count = 0 Then
			Exit Sub
		End If

		Dim result As DialogResult
		result = MessageBox.Show("Are you sure you want to delete this attached file?", "Notes Manager", MessageBoxButtons.YesNo)
		If result = Windows.Forms.DialogResult.Yes Then
			Dim filePath As String = attachedFiles.SelectedItems(0).Tag
			' The file is deleted from disk, and then the attachment list is rebuilt.
			IO.File.Delete(filePath)
			updateAttachedFiles()
		End If
	End Sub

	Private Sub btnNewTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewTask.Click
		newListItem.ShowDialog()
	End Sub

	Private Sub TextToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextToolStripMenuItem.Click
		' The newColumn dialog returns the title through the shared tempNoteTitle. If it is still
		' empty after the dialog, the user cancelled.
		tempNoteTitle = ""
		newColumn.ShowDialog()
		If tempNoteTitle = "" Then
			Exit Sub
		End If

		Dim GridTextBox1 As New GridColumn
		GridTextBox1.Name = tempNoteTitle
		GridTextBox1.HeaderText = tempNoteTitle
		GridTextBox1.ReadOnly = False
		GridTextBox1.EditorType = GetType(GridTextBoxXEditControl)
		GridTextBox1.CellStyles.Default.Alignment = Alignment.MiddleLeft
		GridTextBox1.DefaultNewRowCellValue = Nothing
		taskList.PrimaryGrid.Columns.Add(GridTextBox1)
		tempNoteTitle = ""

		' Saving and then reloading rebuilds the column through loadNote, which also sets the
		' DataType and other settings not set here.
		saveNote()
		loadNote()

	End Sub

	Private Sub NumericToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericToolStripMenuItem.Click
		tempNoteTitle = ""
		newColumn.ShowDialog()
		If tempNoteTitle = "" Then
			Exit Sub
		End If

		Dim GridTextBox1 As New GridColumn
		GridTextBox1.Name = tempNoteTitle
		GridTextBox1.HeaderText = tempNoteTitle
		GridTextBox1.ReadOnly = False
		' RenderType and DataType are not set here. loadNote adds them when the saved column is
		' read back.
		GridTextBox1.EditorType = GetType(GridIntegerInputEditControl)

		GridTextBox1.CellStyles.Default.Alignment = Alignment.MiddleRight
			GridTextBox1.DefaultNewRowCellValue = Nothing
		taskList.PrimaryGrid.Columns.Add(GridTextBox1)
		tempNoteTitle = ""

		saveNote()
		loadNote()
	End Sub

	Private Sub DecimalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DecimalToolStripMenuItem.Click
		tempNoteTitle = ""
		newColumn.ShowDialog()
		If tempNoteTitle = "" Then
			Exit Sub
		End If

		Dim GridTextBox1 As New GridColumn
		GridTextBox1.Name = tempNoteTitle
		GridTextBox1.HeaderText = tempNoteTitle
		GridTextBox1.ReadOnly = False
		' The Double DataType for this column comes from loadNote after the save and reload below.
		GridTextBox1.EditorType = GetType(GridDoubleInputEditControl)
		GridTextBox1.CellStyles.Default.Alignment = Alignment.MiddleRight
			GridTextBox1.DefaultNewRowCellValue = Nothing
		taskList.PrimaryGrid.Columns.Add(GridTextBox1)
		tempNoteTitle = ""
		saveNote()
		loadNote()
	End Sub

	Private Sub CheckboxToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckboxToolStripMenuItem.Click
		tempNoteTitle = ""
		newColumn.ShowDialog()
		If tempNoteTitle = "" Then
			Exit Sub
		End If

		Dim GridTextBox1 As New GridColumn
		' Like the other add handlers, this reads the title from tempNoteTitle, adds the column,
		' saves, and reloads the grid.
		GridTextBox1.EditorType = GetType(GridCheckBoxXEditControl)
		GridTextBox1.CellStyles.Default.Alignment = Alignment.MiddleCenter
		GridTextBox1.Name = tempNoteTitle
		GridTextBox1.HeaderText = tempNoteTitle
		GridTextBox1.ReadOnly = False
			GridTextBox1.DefaultNewRowCellValue = Nothing
		taskList.PrimaryGrid.Columns.Add(GridTextBox1)
		tempNoteTitle = ""

		saveNote()
		loadNote()
	End Sub

	Private Sub DateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateToolStripMenuItem.Click
		tempNoteTitle = ""
		newColumn.ShowDialog()
		If tempNoteTitle = "" Then
			Exit Sub
		End If

		Dim GridTextBox1 As New GridColumn
		' The date editor is stored by its type name, so loadNote can rebuild the column with the
		' same editor.
		GridTextBox1.EditorType = GetType(GridDateTimePickerEditControl)
		GridTextBox1.CellStyles.Default.Alignment = Alignment.MiddleRight
		GridTextBox1.Name = tempNoteTitle
		GridTextBox1.HeaderText = tempNoteTitle
		GridTextBox1.ReadOnly = False
			GridTextBox1.DefaultNewRowCellValue = Nothing
		taskList.PrimaryGrid.Columns.Add(GridTextBox1)
		tempNoteTitle = ""

		saveNote()
		loadNote()
	End Sub

	Private Sub btnInsertTextColumn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsertTextColumn.Click
		' Each toolbar button forwards to the matching menu handler, so both paths add columns the
		' same way.
		TextToolStripMenuItem_Click(sender, e)
	End Sub

	Private Sub btnAddNumericColumn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNumericColumn.Click
		NumericToolStripMenuItem_Click(sender, e)
	End Sub

	Private Sub btnAddDecimalColumn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddDecimalColumn.Click
		DecimalToolStripMenuItem_Click(sender, e)
	End Sub

	Private Sub btnAddDateColumn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddDateColumn.Click
		DateToolStripMenuItem_Click(sender, e)
	End Sub

	Private Sub btnAddCheckboxColumn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddCheckboxColumn.Click
		CheckboxToolStripMenuItem_Click(sender, e)
	End Sub

	Private Sub DeleteColumnToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteColumnToolStripMenuItem.Click
		' DialogBox reports its answer through the shared dialogBoxResult. It is cleared before
		' and after, so a stale "yes" can't remove a column.
		dialogBoxResult = ""
		DialogBox.dialogText.Text = "Are you sure you want to delete the column: " & currentHeader.HeaderText & "? This process cannot be undone and the data in the column will be lost."
		DialogBox.ShowDialog()
		If dialogBoxResult = "yes" Then
			' currentHeader is the column recorded by the last right-click on a header. This
			' handler does not call saveNote.
			taskList.PrimaryGrid.Columns.Remove(currentHeader)
		End If
		dialogBoxResult = ""
	End Sub

End Class
