''' <summary>
''' Edits a task list shown in a grid and stores it as a text file in the notebook folder. Each task
''' is saved as six CRLF-separated fields plus a description, and the file may end with a sort
''' preference; the whole text is encrypted with the notebook password when one is set. loadNote
''' parses the file into grid rows and restores the sort, while saveNote writes the rows back, first
''' renaming the file when an existing list's title changed. Each row's description lives in the
''' row's Tag and is copied to and from the description box as rows are clicked and text is typed.
''' Both load and save set noteDateTime, and the changeWatch timer compares it with the file's write
''' time to detect edits made elsewhere.
''' </summary>
Public Class ctlNewTaskList

    ''' <summary>
    ''' Folder holding the list's file. Every path is built from this folder, the directory
    ''' separator, the title passed through SimpleCrypt, and ".ant".
    ''' </summary>
    Public noteFilePath As String = ""
    ''' <summary>
    ''' Title as last loaded or saved. An empty value means the list has no file yet, which saveNote
    ''' and changeWatch_Tick both check.
    ''' </summary>
    Public noteFile As String = ""
    ''' <summary>
    ''' While this is False, saveNote writes nothing and returns False. TextBox1_LostFocus sets it
    ''' True on every path before saving.
    ''' </summary>
    Public saveable = True
    ''' <summary>
    ''' Write time of the file at the last load or save, compared by changeWatch_Tick.
    ''' </summary>
    Public noteDateTime As DateTime
    ''' <summary>
    ''' Set by taskList_SortChanged. saveNote writes the grid's own SortColumns rather than these
    ''' fields.
    ''' </summary>
    Public sortCol As String
    Public sortDir As String = "Ascending"


    ''' <summary>
    ''' Opens the file for read-write with FileShare.None, which fails while any other handle is
    ''' open. Any exception, including access denied, counts as in use. A missing file returns
    ''' False, and the stream is closed at once by Using.
    ''' </summary>
    Function FileInUse(ByVal sFile As String) As Boolean

        FileInUse = False

        If System.IO.File.Exists(sFile) Then

            Try

                Using f As New System.IO.FileStream(sFile, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.None)

                End Using

            Catch

                FileInUse = True

            End Try

        End If

    End Function


    Public Function loadNote()

        ' A file held open elsewhere is not parsed; the caller gets False and the grid keeps its
        ' current rows.
        If FileInUse(noteFilePath + IO.Path.DirectorySeparatorChar + SimpleCrypt(noteFile) + ".ant") = True Then
            MessageBox.Show("File is currently in use. Please try again.")
            Return False
        End If

        Dim noteContentArr(-1) As String
        Dim noteRowArr(-1) As String

        Dim style As Integer
        Dim taskTitle As String
        Dim priority As String
        Dim startDate As String = Nothing
        Dim dueDate As String = Nothing
        Dim progress As Integer
        Dim noteContent As String = ""

        noteContent = readFileContent(noteFilePath + IO.Path.DirectorySeparatorChar + SimpleCrypt(noteFile) + ".ant", noteBookPassword)

        ' The file is decrypted only when a notebook password is set, which is the same condition
        ' saveNote uses when it encrypts.
        If noteBookPassword <> "" Then
            noteContent = Devv.Core.Crypto.Cipher.AESDecrypt(noteContent, noteBookPassword)
        End If

        Dim prefArr As String()
        ' The sort preference is split off first so its text never ends up inside the last task
        ' row. With one marker, prefArr(1) is, for example, "Due Date##1"; with no marker prefArr
        ' has a single element.
        prefArr = Split(noteContent, "############PREFS############" + Chr(13) + Chr(10))
        noteContent = prefArr(0)

        ' Recorded after reading, so changeWatch_Tick treats the loaded content as current.
        noteDateTime = IO.File.GetLastWriteTime(noteFilePath + IO.Path.DirectorySeparatorChar + SimpleCrypt(noteFile) + ".ant")

        Dim gp As DevComponents.DotNetBar.SuperGrid.GridPanel = taskList.PrimaryGrid
        ' Clearing first means a reload from changeWatch_Tick replaces the rows on screen instead
        ' of appending to them.
        gp.Rows.Clear()

        ' saveNote ends every row with the ROW marker, so the text after the last marker is empty
        ' and is skipped by the check below.
        noteRowArr = Split(noteContent, "###########ROW###########" + Chr(13) + Chr(10))
        For Each rowContent As String In noteRowArr
            If rowContent <> "" Then

                noteContentArr = Split(rowContent, Chr(13) + Chr(10))

                ' CInt throws on a non-numeric state or progress line, which aborts the rest of
                ' the load.
                style = CInt(noteContentArr(0))

                taskTitle = noteContentArr(1)
                priority = noteContentArr(2)
                startDate = noteContentArr(3)

                ' Blank or unparsable dates become Nothing, so the date cells show empty.
                If startDate = "" Or IsDate(startDate) = False Then
                    startDate = Nothing
                End If

                dueDate = noteContentArr(4)

                If dueDate = "" Or IsDate(dueDate) = False Then
                    dueDate = Nothing
                End If

                progress = CInt(noteContentArr(5))

                ' Element 1 is the text after the DESCRIPTION marker. The ROW marker that followed
                ' it was already removed by the row split, and Trim drops any trailing line
                ' breaks.
                Dim descriptionArr() As String = Split(rowContent, "###########DESCRIPTION###########" + Chr(13) + Chr(10))

                ' Cell values are positional, so this order puts State at index 0 and Progress at
                ' index 5, the indexes taskList_CellValueChanged uses.
                Dim gr As New DevComponents.DotNetBar.SuperGrid.GridRow(style, taskTitle, priority, startDate, dueDate, progress)
                gr.Tag = Trim(descriptionArr(1))
                gp.Rows.Add(gr)

                ' Completed tasks (style 1) are greyed, matching what taskList_CellValueChanged
                ' does when State is ticked.
                If style = 1 Then
                    gp.LastSelectableRow.CellStyles.Default.TextColor = Color.LightGray
                Else
                    gp.LastSelectableRow.CellStyles.Default.TextColor = Nothing
                End If

            End If
        Next

        ' sortPrefs(1) is the SortDirection that saveNote wrote as an integer. Only a column whose
        ' name equals sortPrefs(0) is sorted, so an unknown name leaves the grid unsorted.
        If UBound(prefArr) + 1 = 2 Then
            Dim sortPrefs As String() = Split(prefArr(1), "##")
            taskList.PrimaryGrid.ClearSort()
            gp.SortColumns.Clear()
            For Each gc As DevComponents.DotNetBar.SuperGrid.GridColumn In taskList.PrimaryGrid.Columns
                If gc.Name = sortPrefs(0) Then
                    taskList.PrimaryGrid.AddSort(gc)
                    taskList.PrimaryGrid.SortColumns(0).SortDirection = (CType(sortPrefs(1), DevComponents.DotNetBar.SuperGrid.SortDirection))
                End If
            Next

        End If

        ' Keeps later edits and new rows in the restored order.
        taskList.PrimaryGrid.KeepRowsSorted = True
        taskList.PrimaryGrid.EnsureVisibleAfterSort = True
        ' The description box is collapsed to zero height unless advanced task editing is ticked
        ' in Preferences.
        If Preferences.advancedTaskEdit.Checked = True Then
            taskDescription.Height = 60
        Else
            taskDescription.Height = 0
        End If

        Return True
    End Function


    Public Function saveNote()

        If saveable = False Then
            Return False
        End If

        ' quitNotOK is cleared on entry, set only when a rename clashes, and cleared again after a
        ' successful write. Afterwards it shows whether the last save was refused.
        quitNotOK = False

        'if filename has been changed then handle renaming note file name
        If noteFile <> "" Then
            ' The file is renamed only when an existing list's title changed, and only after
            ' checking the target name is free. On a clash the title box reverts to noteFile and
            ' nothing is written.
            If noteFile <> TextBox1.Text Then
                If FileIO.FileSystem.FileExists(noteFilePath + IO.Path.DirectorySeparatorChar + SimpleCrypt(TextBox1.Text) + ".ant") = False Then
                    FileIO.FileSystem.RenameFile(noteFilePath + IO.Path.DirectorySeparatorChar + noteFile + ".ant", SimpleCrypt(TextBox1.Text) + ".ant")
                    noteFile = TextBox1.Text
                Else
                    MsgBox("Rename failed. A note with that name already exists")
                    quitNotOK = True
                    TextBox1.Text = noteFile
                    Return False
                End If
            End If
        Else
            ' A new list takes its file name from the title box on its first save.
            noteFile = TextBox1.Text
        End If

        Dim noteContent As String = ""

        Dim style As Integer = 0

        For Each gr As DevComponents.DotNetBar.SuperGrid.GridRow In taskList.PrimaryGrid.Rows
            ' State may hold a Boolean from the check box or the integer style loaded from the
            ' file, so both True and 1 count as completed.
            If gr.Cells("State").Value = True Or gr.Cells("State").Value = 1 Then
                style = 1
            Else
                style = 0
            End If
            ' A done task "Call bank" at 100% with the note "ask about fees" becomes lines "1",
            ' "Call bank", priority, start date, due date, "100", the DESCRIPTION marker, then
            ' "ask about fees" followed directly by the ROW marker. loadNote splits these in
            ' reverse order.
            noteContent = noteContent + CStr(style) + Chr(13) + Chr(10)
            noteContent = noteContent & gr.Cells("Title").Value & Chr(13) & Chr(10)
            noteContent = noteContent & gr.Cells("Priority").Value & Chr(13) & Chr(10)
            noteContent = noteContent & gr.Cells("Start Date").Value & Chr(13) & Chr(10)
            noteContent = noteContent & gr.Cells("Due Date").Value & Chr(13) & Chr(10)
            noteContent = noteContent & gr.Cells("Progress").Value & Chr(13) & Chr(10)
            noteContent = noteContent + "###########DESCRIPTION###########" + Chr(13) + Chr(10)
            noteContent = noteContent + Trim(gr.Tag)
            noteContent = noteContent + "###########ROW###########" + Chr(13) + Chr(10)
        Next

        ' Only the first sort column is kept, as its name, "##", and its SortDirection as an
        ' integer.
        If taskList.PrimaryGrid.SortColumns.Count > 0 Then
            noteContent = noteContent + "############PREFS############" + Chr(13) + Chr(10)
            noteContent = noteContent + taskList.PrimaryGrid.SortColumns(0).Name + "##" & CInt(taskList.PrimaryGrid.SortColumns(0).SortDirection)
        End If

        If noteBookPassword <> "" Then
            noteContent = Devv.Core.Crypto.Cipher.AESEncrypt(noteContent, noteBookPassword)
        End If

        ' Built from the title box, which equals noteFile by now after any rename.
        writeFileContent(noteFilePath + IO.Path.DirectorySeparatorChar + SimpleCrypt(TextBox1.Text) + ".ant", noteContent)

        ' Taking the write time after the write stops changeWatch_Tick from prompting about this
        ' control's own save.
        noteDateTime = IO.File.GetLastWriteTime(noteFilePath + IO.Path.DirectorySeparatorChar + SimpleCrypt(TextBox1.Text) + ".ant")

        ' Rebuilds the tree and tiles so a new or renamed list appears.
        updateNoteTree(noteFilePath)
        createTilesView(noteFilePath)

        quitNotOK = False

        Return True

    End Function


    Private Sub ctlNewTaskList_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim cbo As DevComponents.DotNetBar.SuperGrid.GridComboBoxExEditControl
        ' Priority is stored as this display text. saveNote writes the cell text and loadNote puts
        ' it back unchanged.
        Dim str As String() = {"0 - none", "1 - low", "2 - medium", "3 - high", "4 - normal", "5 - urgent"}
        Dim gp As DevComponents.DotNetBar.SuperGrid.GridPanel = taskList.PrimaryGrid
        cbo = gp.Columns("Priority").EditControl
        cbo.Items.AddRange(str)
        Dim defaultValue As New System.DateTime
        defaultValue = Now()
        Dim gc As DevComponents.DotNetBar.SuperGrid.GridColumn
        gc = gp.Columns("Title")
        gc.CellStyles.Empty.Background.Color1 = Color.PaleVioletRed ' need a visual way of displaying an empty mandatory field.
        gc = gp.Columns("Start Date")
        gc.CellStyles.Empty.Background.Color1 = Color.Transparent
        gc = gp.Columns("Due Date")
        gc.CellStyles.Empty.Background.Color1 = Color.Transparent
        gp.DefaultVisualStyles.RowStyles.Selected.Background.Color1 = Color.Aqua

        ' Unless the parent form's caption is exactly "Notes Manager (window", the shared menu is
        ' switched for task lists. Formatting, e-mail, RTF/TXT export, advanced editing and spell
        ' check are turned off; print, attach, CSV export, view and the description-panel toggle
        ' are turned on.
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

    Private Sub btnNewTask_Click(sender As Object, e As EventArgs) Handles btnNewTask.Click
        newTask.ShowDialog()
    End Sub

    Private Sub taskList_CellValidating(sender As Object, e As DevComponents.DotNetBar.SuperGrid.GridCellValidatingEventArgs) Handles taskList.CellValidating
        ' Progress typed above 100 is set to 100 during validation; other values are left as
        ' entered.
        If e.GridCell.GridColumn.Name = "Progress" Then
            If e.Value > 100 Then
                e.GridCell.Value = 100
            End If
        End If
    End Sub

    Private Sub taskList_CellValueChanged(sender As Object, e As DevComponents.DotNetBar.SuperGrid.GridCellValueChangedEventArgs) Handles taskList.CellValueChanged

        ' Progress and State are linked. Progress reaching 100 ticks State (cell 0), and ticking
        ' State sets Progress (cell 5) to 100, so both end completed whichever is edited first.
        ' Unticking State only restores the text colour and leaves Progress unchanged.
        If e.GridCell.GridColumn.Name = "Progress" Then
            If e.NewValue >= 100 Then
                e.GridCell.Value = 100
                e.GridPanel.GetCell(e.GridPanel.ActiveRow.Index, 0).Value = True
            End If
        End If

        If e.GridCell.GridColumn.Name = "State" Then
            If e.NewValue = True Then
                e.GridPanel.ActiveRow.CellStyles.Default.TextColor = Color.LightGray
                e.GridPanel.GetCell(e.GridPanel.ActiveRow.Index, 5).Value = 100
            Else
                e.GridPanel.ActiveRow.CellStyles.Default.TextColor = Nothing
            End If

        End If
    End Sub

    Private Sub taskList_RowClick(sender As Object, e As DevComponents.DotNetBar.SuperGrid.GridRowClickEventArgs) Handles taskList.RowClick
        Dim gr As DevComponents.DotNetBar.SuperGrid.GridRow
        gr = e.GridRow
        ' The clicked row's description is shown in the box.
        taskDescription.Text = gr.Tag
    End Sub

    Private Sub taskList_CellClick(sender As Object, e As DevComponents.DotNetBar.SuperGrid.GridCellClickEventArgs) Handles taskList.CellClick
        Dim gr As DevComponents.DotNetBar.SuperGrid.GridRow
        ' Uses the active row, the same row taskDescription_TextChanged writes back to.
        gr = e.GridPanel.ActiveRow
        taskDescription.Text = gr.Tag
    End Sub

    ''' <summary>
    ''' Typed text goes into the active row's Tag, which saveNote and exportCSV read as the
    ''' description. Setting Text in the click handlers also raises this event and stores the same
    ''' text back.
    ''' </summary>
    Private Sub taskDescription_TextChanged(sender As Object, e As EventArgs) Handles taskDescription.TextChanged

        Dim gr As DevComponents.DotNetBar.SuperGrid.GridRow
        gr = taskList.PrimaryGrid.GridPanel.ActiveRow
        If IsNothing(gr) = False Then
            gr.Tag = taskDescription.Text
        End If

    End Sub

    Private Sub TextBox1_Click(sender As Object, e As EventArgs) Handles TextBox1.Click
        ' Clears the placeholder title on the first click so the user can type a new one.
        If TextBox1.Text = "New Task List" Then
            TextBox1.Text = ""
        End If
    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Typed characters that Windows file names cannot contain are rejected, as is '#'.
        If CStr(e.KeyChar) = "\" Or CStr(e.KeyChar) = "/" Or CStr(e.KeyChar) = "#" Or CStr(e.KeyChar) = ":" Or CStr(e.KeyChar) = "?" Or CStr(e.KeyChar) = "*" Or CStr(e.KeyChar) = "<" Or CStr(e.KeyChar) = ">" Or CStr(e.KeyChar) = "|" Or e.KeyChar = """"c Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox1_LostFocus(sender As Object, e As EventArgs) Handles TextBox1.LostFocus

        ' Leaving the title box always saves. If the title changed and a file named from the typed
        ' title plus ".ant" exists, " (new)" is appended, so "Shopping" becomes "Shopping (new)".
        If noteFile <> TextBox1.Text Then
            If FileIO.FileSystem.FileExists(noteFilePath + IO.Path.DirectorySeparatorChar + TextBox1.Text + ".ant") = True Then
                MsgBox("A task list with this title already exists")
                TextBox1.Text = TextBox1.Text + " (new)"
                saveable = True
            Else
                saveable = True
            End If
        Else
            saveable = True
        End If

        If saveable = True Then
            saveNote()
            ' The tiles are rebuilt again only when the tree's selected node Tag equals this
            ' list's folder.
            If notesmanager.TreeViewNotes.SelectedNode.Tag = noteFilePath Then
                createTilesView(noteFilePath)
            End If
        End If

    End Sub

    Private Sub btnAttachFile_Click(sender As Object, e As EventArgs) Handles btnAttachFile.Click
        attachFileToNote()
    End Sub

    Private Sub attachedFiles_DoubleClick(sender As Object, e As EventArgs) Handles attachedFiles.DoubleClick
        ' Each attachment's full path is kept in its item's Tag, and Process.Start opens it with
        ' the program associated with its type.
        If attachedFiles.SelectedItems.Count <> 0 Then
            Dim lvi As ListViewItem = attachedFiles.SelectedItems(0)
            Dim file As String = lvi.Tag
            Process.Start(file)
        End If
    End Sub

    Private Sub OpenFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenFileToolStripMenuItem.Click
        If attachedFiles.SelectedItems.Count <> 0 Then
            Dim lvi As ListViewItem = attachedFiles.SelectedItems(0)
            Dim file As String = lvi.Tag
            Process.Start(file)
        End If
    End Sub

    Private Sub CopyFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyFileToolStripMenuItem.Click
        If attachedFiles.SelectedItems.Count <> 0 Then
            Dim lvi As ListViewItem = attachedFiles.SelectedItems(0)
            Dim file As String = lvi.Tag
            ' The suggested save name is the item's display text.
            notesmanager.SaveFileDialog1.FileName = attachedFiles.SelectedItems(0).Text
            Dim result As DialogResult = notesmanager.SaveFileDialog1.ShowDialog()

            If result = Windows.Forms.DialogResult.OK Then
                ' The save dialog has already asked before replacing a file, so it is overwritten.
                System.IO.File.Copy(file, notesmanager.SaveFileDialog1.FileName, True)
            End If
        End If
    End Sub

    Private Sub DeleteFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteFileToolStripMenuItem.Click
        If attachedFiles.SelectedItems.Count <> 0 Then
            Dim result As DialogResult = MessageBox.Show("Are you sure you want to delete this attached file?", "Notes Manager", MessageBoxButtons.YesNo)
            If result = DialogResult.Yes Then
                Dim lvi As ListViewItem = attachedFiles.SelectedItems(0)
                Dim file As String = lvi.Tag
                ' The file is deleted from disk, and the list is then rebuilt from disk by
                ' updateAttachedFiles.
                System.IO.File.Delete(file)
                updateAttachedFiles()
            End If
        End If
    End Sub

    Public Sub exportCSV()
        ' Title, description and Priority have embedded quotes doubled, so He said "hi" becomes
        ' "He said ""hi""". State, dates and progress are quoted as they are, and the description
        ' comes third, unlike in the grid.
        Dim txtContent As String = """State"",""Title"",""Description"",""Priority"",""Start Date"",""Due Date"",""Progress""" + Chr(13) + Chr(10)

        For Each gr As DevComponents.DotNetBar.SuperGrid.GridRow In taskList.PrimaryGrid.Rows
            txtContent = txtContent & """" & gr.Cells("State").Value & Chr(34) & ","
            txtContent = txtContent + """" + Replace(gr.Cells("Title").Value, """", """""") + ""","
            txtContent = txtContent + """" + Replace(Trim(gr.Tag), """", """""") + ""","
            txtContent = txtContent + """" + Replace(gr.Cells("Priority").Value, """", """""") + ""","
            txtContent = txtContent & """" & gr.Cells("Start Date").Value & Chr(34) & ","
            txtContent = txtContent & """" & gr.Cells("Due Date").Value & Chr(34) & ","
            txtContent = txtContent & """" & gr.Cells("Progress").Value & Chr(34) & Chr(13) & Chr(10)
        Next

        ' Cancelling the dialog writes nothing.
        Dim result As DialogResult = SaveFileDialog1.ShowDialog()

        If result = DialogResult.OK Then
            writeFileContent(SaveFileDialog1.FileName, txtContent)
            MessageBox.Show("CSV File Exported.")
        End If
    End Sub

    Public Sub printNote()
        ' Builds an HTML table of the grid with completed rows tinted; descriptions are left out.
        ' printHost loads it as HTML, applies the default font from Preferences to all text, then
        ' prints with the title as the document name.
        Dim htmlContent As String = "<html><body><table border='1' bordercolour='#eeeeee' cellpadding='2' cellspacing='0' width='100%'>"

        htmlContent = htmlContent & "<tr><td><strong>State</strong></td><td><strong>Title</strong></td><td><strong>Priority</strong></td><td><strong>Start Date</strong></td><td><strong>Due Date</strong><td><strong>Progress (%)</strong></td></td>"
        For Each gr As DevComponents.DotNetBar.SuperGrid.GridRow In taskList.PrimaryGrid.Rows
            If gr.Cells("State").Value = True Or gr.Cells("State").Value = 1 Then
                htmlContent = htmlContent & "<tr bgcolor='#eeffee'>"
            Else
                htmlContent = htmlContent & "<tr>"
            End If
            htmlContent = htmlContent + "<td>" & gr.Cells("State").Value & "</td>"
            htmlContent = htmlContent + "<td>" & gr.Cells("Title").Value & "</td>"
            htmlContent = htmlContent + "<td>" & gr.Cells("Priority").Value & "</td>"
            htmlContent = htmlContent + "<td>" & gr.Cells("Start Date").Value & "</td>"
            htmlContent = htmlContent + "<td>" & gr.Cells("Due Date").Value & "</td>"
            htmlContent = htmlContent + "<td>" & gr.Cells("Progress").Value & "</td>"
            htmlContent = htmlContent + "</tr>"
        Next
        htmlContent = htmlContent + "</table></body></html>"

        printHost.Load(htmlContent, TXTextControl.StringStreamType.HTMLFormat)
        printHost.SelectAll()
        printHost.Selection.FontName = Preferences.cbodefaultFont.Text
        printHost.Selection.FontSize = 160
        printHost.Print(TextBox1.Text)
    End Sub

    Private Sub deleteTask_Click(sender As Object, e As EventArgs) Handles deleteTask.Click
        Dim gr As DevComponents.DotNetBar.SuperGrid.GridContainer
        ' SetDeleted only flags the row; PurgeDeletedRows removes it.
        gr = taskList.PrimaryGrid.ActiveRow
        If Not IsNothing(gr) Then
            Dim result As DialogResult = MessageBox.Show("Are you sure you want to delete the selected task?", "Delete Task", MessageBoxButtons.YesNo)
            If result = DialogResult.Yes Then
                taskList.PrimaryGrid.SetDeleted(gr, True)
                taskList.PrimaryGrid.PurgeDeletedRows()
            End If
        End If
    End Sub

    Private Sub ButtonItem1_Click(sender As Object, e As EventArgs) Handles ButtonItem1.Click
        Dim result As DialogResult = MessageBox.Show("Are you sure you want to delete all rows in this task list marked as completed?", "Remove Completed", MessageBoxButtons.YesNo)
        If result = DialogResult.Yes Then
            ' Rows are flagged inside the loop and purged once afterwards, so the row collection
            ' is not changed while it is being enumerated.
            For Each gr As DevComponents.DotNetBar.SuperGrid.GridRow In taskList.PrimaryGrid.Rows
                If gr.Cells("State").Value = True Or gr.Cells("State").Value = 1 Then
                    gr.IsDeleted = True
                End If
            Next
            taskList.PrimaryGrid.PurgeDeletedRows()
        End If
    End Sub

    Private Sub changeWatch_Tick(sender As Object, e As EventArgs) Handles changeWatch.Tick
        ' The check is skipped for a list that has no file yet. The timer is stopped while the
        ' prompt is open so further ticks can't open more prompts. Choosing No adopts the new
        ' write time so the same change is not reported again. If loadNote refuses because the
        ' file is in use, noteDateTime keeps the old value and the next tick asks again.
        If Me.noteFile <> "" Then
            Dim newDateCheck As DateTime = IO.File.GetLastWriteTime(noteFilePath + IO.Path.DirectorySeparatorChar + SimpleCrypt(noteFile) + ".ant")
            If newDateCheck <> Me.noteDateTime Then
                changeWatch.Enabled = False
                Dim result As DialogResult = MessageBox.Show("This task list has been updated whilst you've been editing it. Do you want to load the updated task list? Your changes will be lost.", "Task List Changes Detected", MessageBoxButtons.YesNo)
                If result = DialogResult.Yes Then
                    loadNote()
                Else
                    Me.noteDateTime = newDateCheck
                End If
                changeWatch.Enabled = True
            End If
        End If
    End Sub

    Private Sub taskList_SortChanged(sender As Object, e As DevComponents.DotNetBar.SuperGrid.GridEventArgs) Handles taskList.SortChanged
        ' Records the first sort column's name and its direction, converted to text.
        sortCol = e.GridPanel.SortColumns(0).Name
        sortDir = e.GridPanel.SortColumns(0).SortDirection

        Dim test As DevComponents.DotNetBar.SuperGrid.GridColumn

        test = e.GridPanel.SortColumns(0)
    End Sub


End Class
