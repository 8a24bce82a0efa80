' Imports a single .txt, .rtf or .htm/.html file as a note into a chosen folder of the notebook.
' On load, createNoteBookTreeImport builds a tree of the notebook folder, and LoadDir recurses
' through it so that each node's Tag holds its full folder path. The import button derives a title
' from the file name and loads the file into TextControl1 in the matching format. saveEverNote
' then writes the control's content as RTF to an .anf file in the selected node's folder,
' encrypting it when a notebook password is set.
Imports TXTextControl

Public Class importFiles

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        ' The first filter entry combines all four extensions, so the dialog opens showing every
        ' importable file.
        OpenFileDialog1.Filter = "Compatible Files|*.html;*.htm;*.txt;*.rtf|Rich Text File (.rtf)|*.rtf|Text File (.txt)|*.txt|HTML File (.htm/.html)|*.htm;*.html"
        Dim openDialog As DialogResult
        openDialog = OpenFileDialog1.ShowDialog
        ' Cancelling the dialog leaves any path already in importPath unchanged.
        If openDialog = Windows.Forms.DialogResult.OK Then
            importPath.Text = OpenFileDialog1.FileName
        End If
        
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Sub createNoteBookTreeImport()
        ' The icon list is cleared first, so "folderroot" ends up at index 0, which LoadDir's
        ' ImageIndex = 0 refers to.
        treeIcons.Images.Clear()

        Dim NewNode        As TreeNode
        Dim achk As Image = Image.FromFile(notesmanager.apppath & IO.Path.DirectorySeparatorChar & "resources" & IO.Path.DirectorySeparatorChar & "book.ico")

        treeIcons.Images.Add("folderroot", achk)

        TreeViewNotes.Nodes.Clear()
        If IO.Directory.Exists(notebookPath) Then
            ' A path of three characters or fewer, such as a drive root, is shown whole instead of
            ' by its last name part.
            If notebookPath.Length <= 3 Then
                NewNode = TreeViewNotes.Nodes.Add(notebookPath)
            Else
                NewNode = TreeViewNotes.Nodes.Add(My.Computer.FileSystem.GetName(notebookPath))
            End If

            NewNode.Tag = notebookPath

            LoadDir(notebookPath, NewNode)

        Else
            ' This runs from the Load handler, so a missing notebook folder raises out of the
            ' form's loading.
            Throw New System.IO.DirectoryNotFoundException
        End If

        ' The root keeps the notebook path in Tag, as the import saves there; only its Text shows
        ' the title.
        TreeViewNotes.Nodes(0).Text = noteBookTitle

        TreeViewNotes.ExpandAll()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' This local shadows the shared notebookPath and holds the selected node's Tag, the full
        ' path of the target folder.
        Dim notebookPath As String

        If importPath.Text = "" Then
            MessageBox.Show("You must specify an ENEX file before continuing")
            Exit Sub
        End If
        If IsNothing(TreeViewNotes.SelectedNode) Then
            MessageBox.Show("You must select a folder to import into")
            Exit Sub
        Else
            notebookPath = TreeViewNotes.SelectedNode.Tag
        End If

        Dim notecontent As String = ""
        Dim notebp As String
        Dim notetitle As String = ""

        notebp = ""
        notebp = notebookPath


        notecontent = ""
        notetitle = ""

        ' Example: "C:\docs\my.notes (1).txt" becomes "my.notes (1).txt", then "my.notes (1)",
        ' then "mynotes 1" once dots, hashes, parentheses, backslashes and colons are removed.
        notetitle = importPath.Text.Substring(importPath.Text.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)
        notetitle = notetitle.Substring(0, notetitle.LastIndexOf("."))
        notetitle = notetitle.Replace(".", "")
        notetitle = notetitle.Replace("#", "")
        notetitle = notetitle.Replace("(", "")
        notetitle = notetitle.Replace(")", "")
        notetitle = notetitle.Replace("\", "")
        notetitle = notetitle.Replace(":", "")

        notecontent = readFileContent(importPath.Text, "")

        ' If either the title or the content is empty, nothing is saved.
        If notetitle <> "" And notecontent <> "" Then


            ' The extension is matched whatever its case, so ".TXT" or ".Html" are imported too.
            If importPath.Text.ToLower.EndsWith(".txt") Then
                ' The control is emptied before loading, so the saved note holds only the imported
                ' file's content.
                TextControl1.Text = ""


                TextControl1.Load(notecontent, StringStreamType.PlainText)

                saveEverNote(notetitle, notebp)

                notetitle = ""
                notecontent = ""
            End If

            If importPath.Text.ToLower.EndsWith(".rtf") Then
                TextControl1.Text = ""

                TextControl1.Load(notecontent, StringStreamType.RichTextFormat)

                saveEverNote(notetitle, notebp)

                notetitle = ""
                notecontent = ""
            End If

            If importPath.Text.ToLower.EndsWith(".htm") Or importPath.Text.ToLower.EndsWith(".html") Then
                TextControl1.Text = ""

                TextControl1.Load(notecontent, StringStreamType.HTMLFormat)

                saveEverNote(notetitle, notebp)
                notetitle = ""
                notecontent = ""
            End If


        End If


        createNoteBookTree()
        MessageBox.Show("File imported.")

        Me.Close()

    End Sub

    Private Sub importFiles_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        createNoteBookTreeImport()
    End Sub
    ''' <summary>
    ''' Fills Node with one child per subfolder and recurses into each child, depth first. On Error
    ''' Resume Next makes any failing statement be skipped, for example an unreadable folder.
    ''' Children are added only while Node has none, so a node is never filled twice.
    ''' </summary>
    Public Sub LoadDir(ByVal DirPath As String, ByVal Node As TreeNode)
        On Error Resume Next
        Dim StartPos As Integer
        Dim FullPath As String
        Dim noteCount As Integer = 0
        Dim noteder As String
        If Node.Nodes.Count = 0 Then
            For Each FullPath In My.Computer.FileSystem.GetDirectories(DirPath)
                StartPos = (FullPath.LastIndexOf(IO.Path.DirectorySeparatorChar))

                noteCount = IO.Directory.GetFiles(FullPath, "*.anf").Length

                If noteCount <> 0 Then
                    ' A folder holding three .anf notes is labelled "Work (3)". Folders with no
                    ' notes show only their name.
                    Node.Nodes.Add(FullPath.Substring(StartPos + 1, FullPath.Length - StartPos - 1) & " (" & noteCount & ")")

                Else
                    Node.Nodes.Add(FullPath.Substring(StartPos + 1, FullPath.Length - StartPos - 1))

                End If
                noteder = FullPath.Substring(StartPos + 1, FullPath.Length - StartPos - 1)

                ' Tag and Name keep the full path, because the label may carry a count; the import
                ' reads Tag as the target folder.
                Node.LastNode.Tag = FullPath
                Node.LastNode.Name = FullPath
                Node.LastNode.ImageIndex = 0


                ' A folder's own notesfolder.ico is added under the key "folder-" plus the folder
                ' name. Otherwise the shared book icon is used.
                If IO.File.Exists(FullPath & IO.Path.DirectorySeparatorChar & "notesfolder.ico") Then

                    Dim achk As Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(FullPath & IO.Path.DirectorySeparatorChar & "notesfolder.ico")))

                    treeIcons.Images.Add("folder-" & noteder, achk)
                    Node.LastNode.SelectedImageKey = "folder-" & noteder
                    Node.LastNode.StateImageKey = "folder-" & noteder
                    Node.LastNode.ImageKey = "folder-" & noteder
                Else

                    Node.LastNode.SelectedImageKey = "folderroot"
                    Node.LastNode.StateImageKey = "folderroot"
                    Node.LastNode.ImageKey = "folderroot"
                End If

                LoadDir(FullPath, Node.LastNode)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Builds the target path from the folder path and the title, moves the name aside until it is
    ''' free, and saves the control's content as RTF.
    ''' </summary>
    Public Sub saveEverNote(ByVal noteTitle As Object, ByVal notepath As Object)


        Dim commandresult As String
        Dim NoteFile As String = ""
        Dim titleText As String = CStr(noteTitle)


        'Set the note path to the existing path
        NoteFile = notepath & IO.Path.DirectorySeparatorChar & titleText & ".anf"


        If NoteFile <> "" Then

            While FileIO.FileSystem.FileExists(NoteFile) = True

                ' On a clash the name becomes "Import - notes.anf", then "Import - Import - notes.anf",
                ' until the name is free.
                noteTitle = "Import - " & noteTitle

                NoteFile = notepath & IO.Path.DirectorySeparatorChar & noteTitle & ".anf"

            End While
        End If

        commandresult = ""


        ' Images are saved in MetafileBRD mode inside the RTF.
        Dim s = New TXTextControl.SaveSettings

        s.ImageSaveMode = TXTextControl.ImageSaveMode.MetafileBRD

        ' The RTF text is written into commandresult, which is then encrypted if needed and
        ' written to disk.
        TextControl1.Save(commandresult, StringStreamType.RichTextFormat, s)

        ' encrypt the contents
        ' use AES encryption
        If noteBookPassword <> "" Then
            ' Encryption happens only when a notebook password is set. Otherwise the plain RTF is
            ' stored.
            commandresult = Devv.Core.Crypto.Cipher.AESEncrypt(commandresult, noteBookPassword)
        End If

        writeFileContent(NoteFile, commandresult)

    End Sub

End Class
