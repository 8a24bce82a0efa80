' Lets the user pick an Evernote .enex export and a folder of the current notebook, then turns
' each note into an .anf file in that folder. On load, createNoteBookTreeImport builds the folder
' tree from notebookPath, and LoadDir recurses through subfolders, keeping each folder's full path
' in the node's Tag. On import, Button1_Click reads every note element, loads its content into
' TextControl1 as HTML, and calls saveEverNote. saveEverNote saves whatever TextControl1 currently
' holds, so the load must come first.
Imports System.IO
Imports System.IO.Path
Imports Devv.Core.Crypto
Imports System.Xml


Public Class evernote

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub


    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        OpenFileDialog1.Filter = "Evernote Export File (.enex)|*.enex"
        Dim result As DialogResult = OpenFileDialog1.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            evernotePath.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub evernote_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        createNoteBookTreeImport()
    End Sub

    Public Sub createNoteBookTreeImport()
        Dim newNode As TreeNode

        treeIcons.Images.Clear()
        ' Images are cleared first so that reopening does not add the key again. "folderroot" is
        ' the fallback icon for any folder without its own notesfolder.ico.
        Dim objImage As Image = Image.FromFile(notesmanager.apppath & IO.Path.DirectorySeparatorChar & "resources" & IO.Path.DirectorySeparatorChar & "book.ico")
        treeIcons.Images.Add("folderroot", objImage)


        TreeViewNotes.Nodes.Clear()


        If Directory.Exists(notebookPath) Then

            ' A drive root such as "C:\" is at most three characters and is shown as is. The text
            ' is replaced by noteBookTitle below either way.
            If notebookPath.Length <= 3 Then
                newNode = TreeViewNotes.Nodes.Add(notebookPath)
            Else
                newNode = TreeViewNotes.Nodes.Add(My.Computer.FileSystem.GetName(notebookPath))
            End If
            newNode.Tag = notebookPath

            LoadDir(notebookPath, newNode)

        Else

            ' Nothing in evernote_Load catches this, so a missing notebook folder stops the form
            ' from loading.
            Throw New DirectoryNotFoundException


        End If
        ' The root shows noteBookTitle and keeps the notebook path in Tag, where the import saves.
        TreeViewNotes.Nodes(0).Text = noteBookTitle
        TreeViewNotes.ExpandAll()

    End Sub

    Public Sub LoadDir(ByVal DirPath As String, _
                       ByVal Node As TreeNode)
        ' Any failing statement, such as an unreadable folder, is skipped and the loop carries on.
        On Error Resume Next
        Dim MyDir As String
        Dim myFolder As String
        Dim firstDotPos As Integer
        Dim FileCount As Integer = 0

        ' A node that already has children is left alone, so repeat calls don't add duplicate
        ' folders.
        If Node.Nodes.Count = 0 Then

            For Each MyDir In My.Computer.FileSystem.GetDirectories(DirPath)
                ' This is the last separator, not a dot. For "C:\notes\Work" it is 8, so
                ' Substring(9, 4) gives "Work".
                firstDotPos = MyDir.LastIndexOf(IO.Path.DirectorySeparatorChar)
                ' Only .anf files directly in the folder count. A folder holding three shows as
                ' "Work (3)".
                FileCount = IO.Directory.GetFiles(MyDir, "*.anf").Length

                If FileCount <> 0 Then
                    Node.Nodes.Add(MyDir.Substring(firstDotPos + 1, MyDir.Length - firstDotPos - 1) & " (" & FileCount & ")")
                Else
                    Node.Nodes.Add(MyDir.Substring(firstDotPos + 1, MyDir.Length - firstDotPos - 1))
                End If
                myFolder = MyDir.Substring(firstDotPos + 1, MyDir.Length - firstDotPos - 1)

                ' The full path in Tag is what Button1_Click uses as the import location.
                Node.LastNode.Tag = MyDir
                Node.LastNode.Name = MyDir
                Node.LastNode.ImageIndex = 0

                If File.Exists(MyDir & IO.Path.DirectorySeparatorChar & "notesfolder.ico") Then
                    ' Reading the bytes into a MemoryStream keeps the .ico file from staying
                    ' locked by the Image.
                    Dim objImage2 As Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(MyDir & IO.Path.DirectorySeparatorChar & "notesfolder.ico")))
                    treeIcons.Images.Add("folder-" & myFolder, objImage2)
                    Node.LastNode.SelectedImageKey = "folder-" & myFolder
                    Node.LastNode.StateImageKey = "folder-" & myFolder
                    Node.LastNode.ImageKey = "folder-" & myFolder
                Else
                    Node.LastNode.SelectedImageKey = "folderroot"
                    Node.LastNode.StateImageKey = "folderroot"
                    Node.LastNode.ImageKey = "folderroot"
                End If

                ' Recursion fills the whole subtree, depth first.
                LoadDir(MyDir, Node.LastNode)
            Next

        End If

    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If evernotePath.Text = "" Then
            MessageBox.Show("You must specify an ENEX file before continuing")
            Exit Sub
        ElseIf IsNothing(TreeViewNotes.SelectedNode) Then
            MessageBox.Show("You must select a folder to import into")
            Exit Sub
        Else
            MessageBox.Show("Your evernote file is about to be imported. This process can take some time, please be patient.")
        End If

        ' Every tree node, the root included, holds a folder path in Tag.
        Dim noteFolder As String = TreeViewNotes.SelectedNode.Tag

        Dim location As String = ""
        location = noteFolder


        Dim imageFilePath As String = ""
        Dim noteContents = ""
        Dim noteTitle As String = ""

        Dim xmlstream As FileStream
        Dim xmldoc As XmlDocument
        Dim node As XmlNode
        Dim resultnodes As XmlNodeList

        xmldoc = New XmlDocument()
        ' With no resolver, external DTDs and entities in the export are not fetched.
        xmldoc.XmlResolver = Nothing
        xmlstream = New FileStream(evernotePath.Text, FileMode.Open, FileAccess.Read)
        xmldoc.Load(xmlstream)
        ' The stream is closed once the document is in memory, so the file is not held during the
        ' import.
        xmlstream.Close()

        ' Matches note elements at any depth, in document order.
        resultnodes = xmldoc.GetElementsByTagName("note")

        Dim i As Integer
        For i = 0 To resultnodes.Count - 1
            ' If a note has several title or content children, the last one wins.
            For Each node In resultnodes(i).ChildNodes
                If node.Name = "title" Then noteTitle = node.InnerText
                If node.Name = "content" Then
                    noteContents = node.InnerText
                End If
            Next

            ' Notes with an empty title or empty content are not saved.
            If Not noteTitle = "" And Not noteContents = "" Then

                TextControl1.Text = ""
                ' The content element's text is the note markup, loaded as HTML. saveEverNote then
                ' saves the control's contents.
                TextControl1.Load(noteContents, TXTextControl.StringStreamType.HTMLFormat)

                saveEverNote(noteTitle, location)

                noteTitle = ""
                noteContents = ""
            End If
        Next

        createNoteBookTree()
        MessageBox.Show("Evernote notes imported")
        Me.Close()

    End Sub

    Public Sub saveEverNote(noteTitle, notepath)
        'if note title exists already then add "Evernote - " in front of it

        noteTitle = ToFileName(CStr(noteTitle))
        Dim xFileName As String = notepath & IO.Path.DirectorySeparatorChar & noteTitle & ".anf"

        If Not xFileName = "" Then
            ' The prefix is added again until the name is free.
            While FileIO.FileSystem.FileExists(xFileName)
                noteTitle = "Evernote - " & noteTitle
                xFileName = notepath & IO.Path.DirectorySeparatorChar & noteTitle & ".anf"
            End While
        End If
        Dim xTXString As String = ""
        Dim saveSettings As New TXTextControl.SaveSettings
        saveSettings.ImageSaveMode = TXTextControl.ImageSaveMode.MetafileBRD
        ' Saves whatever TextControl1 holds right now as RTF, so the caller must load the note
        ' first.
        TextControl1.Save(xTXString, TXTextControl.StringStreamType.RichTextFormat, saveSettings)

        ' Only notebooks with a password get encrypted files. Otherwise the RTF is written as
        ' plain text.
        If Not noteBookPassword = "" Then
            xTXString = Cipher.AESEncrypt(xTXString, noteBookPassword)
        End If
        writeFileContent(xFileName, xTXString)

    End Sub

    Private Shared Function ToFileName(ByVal title As String) As String
        For Each c As Char In Path.GetInvalidFileNameChars()
            title = title.Replace(c, "_"c)
        Next
        Return title
    End Function

End Class
