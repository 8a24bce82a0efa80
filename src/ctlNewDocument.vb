Imports TXTextControl
Imports Devv.Core.Crypto

''' <summary>
''' The rich-text note editor. The note is the file noteFilePath / SimpleCrypt(noteFile).anf and
''' holds the note's RTF, encrypted with the notebook's password when there is one.
''' </summary>
Public Class ctlNewDocument
    Public noteFilePath As String = ""
    Public noteFile As String = ""
    Public saveable = True
    Public noteDateTime As DateTime
    ' Set when the file could not be read or decrypted: the editor then never writes over it.
    Private loadFailed As Boolean = False
    ' True while the font boxes are set from the text, so their change events do not format it.
    Private updatingFontBoxes As Boolean = False

    Public Sub New()
        InitializeComponent()
        ' A new note starts in the Default Note Options of the preferences; loadNote replaces
        ' this with the note's own formatting.
        TextControl1.Font = New Font(defaultFontName(), defaultFontSize(), FontStyle.Regular, GraphicsUnit.Point)
        TextControl1.ForeColor = defaultTextColour()
    End Sub

    Private Function notePath(ByVal title As String) As String
        Return IO.Path.Combine(noteFilePath, SimpleCrypt(title) & ".anf")
    End Function

    ''' <summary>
    ''' The preferences' default font; Arial when none is set.
    ''' </summary>
    Private Function defaultFontName() As String
        Dim name As String = Preferences.cbodefaultFont.Text
        If name = "" Then
            name = "Arial"
        End If
        Return name
    End Function

    Private Function defaultFontSize() As Single
        Dim size As Single = CSng(Preferences.defaultTextSize.Value)
        If size <= 0 Then
            size = 10
        End If
        Return size
    End Function

    Private Function defaultTextColour() As Color
        Dim colour As Color = Preferences.defaultTextColor.SelectedColor
        If colour.IsEmpty Or colour.A = 0 Then
            colour = Color.Black
        End If
        Return colour
    End Function

    ''' <summary>
    ''' Returns False when the file cannot be read or decrypted; the text is then left empty and
    ''' saveNote keeps the file as it is.
    ''' </summary>
    Public Function loadNote()
        Dim noteContent As String = ""
        loadFailed = False
        Try
            noteContent = readFileContent(notePath(noteFile), noteBookPassword)
            If noteBookPassword <> "" Then
                noteContent = Cipher.AESDecrypt(noteContent, noteBookPassword)
            End If
        Catch
            loadFailed = True
            MessageBox.Show("This note could not be opened. It may be in use or protected with a different password.", "Notes Manager")
            Return False
        End Try

        TextControl1.Load(noteContent, StringStreamType.RichTextFormat)

        noteDateTime = IO.File.GetLastWriteTime(notePath(noteFile))
        docBar2.Visible = Preferences.advancedNotesEdit.Checked
        showSelectionFont()
        changeWatch.Enabled = True
        Return True
    End Function

    ''' <summary>
    ''' Returns False when the note is not saveable or when the new title collides with an existing
    ''' note; quitNotOK is left True only in the collision case.
    ''' </summary>
    Public Function saveNote()
        If saveable = False Then
            Return False
        End If
        ' A note that could not be read is not written over with an empty one.
        If loadFailed = True Then
            Return True
        End If

        quitNotOK = False

        If Trim(TextBox1.Text) = "" And noteFile <> "" Then
            TextBox1.Text = noteFile
        End If

        If noteFile <> "" Then
            ' A changed title renames the existing file. If the target name is taken, the title
            ' reverts and nothing is written.
            If noteFile <> TextBox1.Text Then
                If IO.File.Exists(notePath(TextBox1.Text)) = False Then
                    If IO.File.Exists(notePath(noteFile)) Then
                        FileIO.FileSystem.RenameFile(notePath(noteFile), SimpleCrypt(TextBox1.Text) & ".anf")
                    End If
                    noteFile = TextBox1.Text
                Else
                    MsgBox("Rename failed. A note with that name already exists")
                    quitNotOK = True
                    TextBox1.Text = noteFile
                    Return False
                End If
            End If
        Else 'This is a brand new note
            noteFile = TextBox1.Text
        End If

        Dim noteContent As String = ""
        TextControl1.Save(noteContent, StringStreamType.RichTextFormat)

        If noteBookPassword <> "" Then
            noteContent = Cipher.AESEncrypt(noteContent, noteBookPassword)
        End If
        writeFileContent(notePath(noteFile), noteContent)

        ' Recording our own write time keeps changeWatch from treating this save as an outside
        ' change.
        noteDateTime = IO.File.GetLastWriteTime(notePath(noteFile))
        changeWatch.Enabled = True

        updateNoteTree(noteFilePath)
        createTilesView(noteFilePath)

        quitNotOK = False
        Return True
    End Function

    ''' <summary>
    ''' Sends the note's text to the default printer under the note's title.
    ''' </summary>
    Public Sub printNote()
        TextControl1.Print(TextBox1.Text)
    End Sub

    ''' <summary>
    ''' Puts all of the note's text back to the Default Note Options: font, size and colour, no
    ''' bold, italic, underline or indent, left aligned. The selection is kept.
    ''' </summary>
    Public Sub simplifyFormatting()
        Dim selStart As Integer = TextControl1.SelectionStart
        Dim selLength As Integer = TextControl1.SelectedText.Length
        TextControl1.SelectAll()
        TextControl1.SelectionFont = New Font(defaultFontName(), defaultFontSize(), FontStyle.Regular, GraphicsUnit.Point)
        TextControl1.SelectionColor = defaultTextColour()
        TextControl1.SelectionIndent = 0
        TextControl1.SelectionAlignment = HorizontalAlignment.Left
        TextControl1.Select(selStart, selLength)
        showSelectionFont()
    End Sub

    ''' <summary>
    ''' Widens the selection to whole paragraphs and gives them the default font at size, e.g. the
    ''' heading 1 size from the preferences.
    ''' </summary>
    Private Sub formatParagraphs(ByVal size As Single, ByVal style As FontStyle)
        Dim content As String = TextControl1.Text
        Dim selStart As Integer = TextControl1.SelectionStart
        Dim selEnd As Integer = selStart + TextControl1.SelectedText.Length
        Dim paragraphStart As Integer = 0
        If selStart > 0 Then
            paragraphStart = content.LastIndexOf(ControlChars.Lf, selStart - 1) + 1
        End If
        Dim paragraphEnd As Integer = content.IndexOf(ControlChars.Lf, Math.Max(selEnd - 1, selStart))
        If selEnd = selStart Then
            paragraphEnd = content.IndexOf(ControlChars.Lf, selStart)
        End If
        If paragraphEnd < 0 Then
            paragraphEnd = content.Length
        End If
        If size <= 0 Then
            size = defaultFontSize()
        End If
        TextControl1.Select(paragraphStart, paragraphEnd - paragraphStart)
        TextControl1.SelectionFont = New Font(defaultFontName(), size, style, GraphicsUnit.Point)
        showSelectionFont()
    End Sub

    ''' <summary>
    ''' Shows the font and size at the caret in the font boxes.
    ''' </summary>
    Private Sub showSelectionFont()
        Dim f As Font = TextControl1.SelectionFont
        If IsNothing(f) Then
            f = TextControl1.Font
        End If
        updatingFontBoxes = True
        editorFonts.Text = f.Name
        editorFontSize.Text = CStr(Math.Round(f.SizeInPoints, 1))
        btnBold.Checked = f.Bold
        btnItalic.Checked = f.Italic
        btnUnderline.Checked = f.Underline
        updatingFontBoxes = False
    End Sub

    Private Sub ctlNewDocument_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If editorFonts.Items.Count = 0 Then
            Dim installedFonts As New Drawing.Text.InstalledFontCollection
            For Each family As FontFamily In installedFonts.Families
                editorFonts.Items.Add(family.Name)
            Next
        End If
        docBar2.Visible = Preferences.advancedNotesEdit.Checked
        showSelectionFont()

        ' The main menus are set for a text note only when the editor sits in the main window, not
        ' in a note window of its own.
        If IsNothing(Me.ParentForm) = False AndAlso Not (TypeOf Me.ParentForm Is newWindow) Then
            notesmanager.FormatToolStripMenuItem.Enabled = True
            notesmanager.EmailNoteToolStripMenuItem.Enabled = True
            notesmanager.PrintNoteToolStripMenuItem.Enabled = True
            notesmanager.PrintNoteToolStripMenuItem2.Enabled = True
            notesmanager.AttachFileToNoteToolStripMenuItem.Enabled = True
            notesmanager.AsRtfToolStripMenuItem.Enabled = True
            notesmanager.AsTxtToolStripMenuItem.Enabled = True
            notesmanager.ExportCommaSeperatedcsvToolStripMenuItem.Enabled = False
            notesmanager.ViewToolStripMenuItem.Enabled = True
            notesmanager.ShowHideAdvancedEditingToolStripMenuItem.Enabled = True
            notesmanager.ShowHideTaskListDescriptionPanelToolStripMenuItem.Enabled = False
            notesmanager.SpellCheckToolStripMenuItem.Enabled = True
            ' The Edit commands too, as openNote sets them: a New Note is not opened through it.
            For Each item As ToolStripMenuItem In New ToolStripMenuItem() {notesmanager.CutToolStripMenuItem, notesmanager.CopyToolStripMenuItem, notesmanager.PasteToolStripMenuItem, notesmanager.UndoToolStripMenuItem, notesmanager.RedoToolStripMenuItem, notesmanager.SelectAllToolStripMenuItem}
                item.Enabled = True
                item.Visible = True
            Next
            notesmanager.ToolStripMenuItem2.Visible = True
            notesmanager.ToolStripMenuItem3.Visible = True
        End If
    End Sub

    Private Sub TextBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.Click
        ' The placeholder title is cleared on the first click.
        If TextBox1.Text = "New Note" Then
            TextBox1.Text = ""
        End If
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Rejects characters Windows forbids in file names, plus '#', because the title becomes
        ' the note's file name.
        If e.KeyChar = "\" Or e.KeyChar = "/" Or e.KeyChar = "#" Or e.KeyChar = ":" Or e.KeyChar = "?" Or e.KeyChar = "*" Or e.KeyChar = "<" Or e.KeyChar = ">" Or e.KeyChar = "|" Or e.KeyChar = Chr(34) Then
            e.Handled = True
        End If
        ' Enter ends the title and moves on to the text, which saves it through LostFocus.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            TextControl1.Focus()
        End If
    End Sub

    Private Sub TextBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.LostFocus
        If Me.IsDisposed Or Me.Disposing Then
            Exit Sub
        End If
        ' An emptied title goes back to the note's name.
        If Trim(TextBox1.Text) = "" Then
            If noteFile <> "" Then
                TextBox1.Text = noteFile
            Else
                TextBox1.Text = "New Note"
            End If
        End If

        'Check for duplicate note title
        If noteFile <> Me.TextBox1.Text Then
            If IO.File.Exists(notePath(Me.TextBox1.Text)) = True Then
                MsgBox("A note with this title already exists")
                Me.TextBox1.Text = Me.TextBox1.Text & " (new)"
            End If
        End If
        saveable = True

        saveNote()
        ' Tiles are rebuilt only when the tree's selected folder is this note's folder.
        If IsNothing(notesmanager.TreeViewNotes.SelectedNode) = False Then
            If notesmanager.TreeViewNotes.SelectedNode.Tag = noteFilePath Then
                createTilesView(noteFilePath)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Offers to reload when the file's write time differs from the one recorded at the last load
    ''' or save.
    ''' </summary>
    Private Sub changeWatch_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles changeWatch.Tick
        If noteFile <> "" And loadFailed = False Then
            If IO.File.Exists(notePath(noteFile)) = False Then
                Exit Sub
            End If
            Dim newDateTime As DateTime = IO.File.GetLastWriteTime(notePath(noteFile))
            If newDateTime <> noteDateTime Then
                ' The timer is paused while the message box is open so further ticks do not stack
                ' prompts.
                changeWatch.Enabled = False
                Dim result As DialogResult = MessageBox.Show("This note has been updated whilst you've been editing it. Do you want to load the updated note? Your changes will be lost.", "Note Changes Detected", MessageBoxButtons.YesNo)
                If result = DialogResult.Yes Then
                    loadNote()
                Else
                    ' Accepting the new time stops the same change from prompting again.
                    noteDateTime = newDateTime
                End If
                changeWatch.Enabled = True
            End If
        End If
    End Sub

    Private Sub TextControl1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextControl1.SelectionChanged
        showSelectionFont()
    End Sub

    Private Sub editorFonts_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles editorFonts.SelectedIndexChanged
        If updatingFontBoxes = True Or editorFonts.Text = "" Then
            Exit Sub
        End If
        TextControl1.Selection.FontName = editorFonts.Text
        TextControl1.Focus()
    End Sub

    Private Sub editorFontSize_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles editorFontSize.SelectedIndexChanged
        If updatingFontBoxes = True Then
            Exit Sub
        End If
        applyFontSizeBox()
    End Sub

    Private Sub editorFontSize_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles editorFontSize.KeyDown
        If e.KeyCode = Keys.Return Then
            e.SuppressKeyPress = True
            applyFontSizeBox()
        End If
    End Sub

    Private Sub editorFonts_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles editorFonts.KeyDown
        If e.KeyCode = Keys.Return And editorFonts.Text <> "" Then
            e.SuppressKeyPress = True
            TextControl1.Selection.FontName = editorFonts.Text
            TextControl1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The size box is in points; Selection.FontSize takes twentieths of a point.
    ''' </summary>
    Private Sub applyFontSizeBox()
        Dim points As Double
        If Double.TryParse(editorFontSize.Text, points) = True And points > 0 Then
            TextControl1.Selection.FontSize = CInt(points * 20)
            TextControl1.Focus()
        End If
    End Sub

    Private Sub btnBold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBold.Click
        TextControl1.Selection.Bold = (Not TextControl1.Selection.Bold)
        showSelectionFont()
    End Sub

    Private Sub btnItalic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItalic.Click
        TextControl1.Selection.Italic = (Not TextControl1.Selection.Italic)
        showSelectionFont()
    End Sub

    Private Sub btnUnderline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnderline.Click
        If TextControl1.Selection.Underline = FontUnderlineStyle.Single Then
            TextControl1.Selection.Underline = FontUnderlineStyle.None
        Else
            TextControl1.Selection.Underline = FontUnderlineStyle.Single
        End If
        showSelectionFont()
    End Sub

    Private Sub btnHeading1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHeading1.Click
        formatParagraphs(CSng(Preferences.heading1Size.Value), FontStyle.Bold)
    End Sub

    Private Sub btnHeading2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHeading2.Click
        formatParagraphs(CSng(Preferences.heading2Size.Value), FontStyle.Bold)
    End Sub

    Private Sub btnNormalText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNormalText.Click
        formatParagraphs(defaultFontSize(), FontStyle.Regular)
    End Sub

    Private Sub btnTextColour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTextColour.Click
        ColorDialog1.Color = TextControl1.SelectionColor
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            TextControl1.SelectionColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub btnIndent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIndent.Click
        TextControl1.Selection.IncreaseIndent()
    End Sub

    Private Sub btnOutdent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutdent.Click
        TextControl1.Selection.DecreaseIndent()
    End Sub

    Private Sub btnSimplifyFormatting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSimplifyFormatting.Click
        simplifyFormatting()
    End Sub

    Private Sub btnSpellCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpellCheck.Click
        Try
            SuperSpellChecker1.doSpellCheck(TextControl1)
        Catch
            MessageBox.Show("This note cannot be spell checked. It has returned a problem.")
        End Try
    End Sub

    Private Sub btnAttachFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttachFile.Click
        attachFileToNote()
    End Sub

    Private Sub attachedFiles_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles attachedFiles.DoubleClick
        If attachedFiles.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        ' Tag holds the full path of the attached file. Failures to start it are ignored.
        Dim filePath As String = attachedFiles.SelectedItems(0).Tag
        Try
            Process.Start(filePath)
        Catch
            Exit Sub
        End Try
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
        notesmanager.SaveFileDialog1.FileName = attachedFiles.SelectedItems(0).Text
        Dim result As System.Windows.Forms.DialogResult = notesmanager.SaveFileDialog1.ShowDialog()

        If result = Windows.Forms.DialogResult.OK Then
            ' The dialog has already asked before replacing an existing file.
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
            ' The file is removed from disk before the list is refreshed.
            IO.File.Delete(filePath)
            updateAttachedFiles()
        End If
    End Sub

End Class
