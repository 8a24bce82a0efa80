' Lets the user copy one or more note files into a folder of the current notebook. On load, the
' form builds a tree of the notebook's folder hierarchy, labelling each folder with its count of
' .anf files and an icon. The copy button then copies each path listed in itemToMove into the
' folder held in the selected node's Tag. Names that already exist there are skipped and counted,
' then the form closes and reports the result. itemToMove must be filled by the caller before that
' button is clicked.
Imports System.IO
Public Class copyNote
    ''' <summary>
    ''' Full source paths of the notes to copy, separated by CRLF; a trailing CRLF is tolerated.
    ''' </summary>
    Public itemToMove As String = ""
    Private Sub copyNote_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        createNoteBookTreeImport()
    End Sub
    Sub createNoteBookTreeImport()


        treeIcons.Images.Clear()
        Dim rootImage As Drawing.Image
        ' The "folderroot" key is the fallback icon for every folder that has no notesfolder.ico
        ' of its own.
        rootImage = Drawing.Image.FromFile(notesmanager.apppath & IO.Path.DirectorySeparatorChar & "resources" & IO.Path.DirectorySeparatorChar & "book.ico")
        treeIcons.Images.Add("folderroot", rootImage)

        Dim TreeviewNode As TreeNode
        Dim DirTree As String = notebookPath
        treeViewNotes.Nodes.Clear()
        If Directory.Exists(notebookPath) Then
            ' Short paths such as a drive root like "C:\" are shown whole rather than by their
            ' last name.
            If DirTree.Length <= 3 Then
                TreeviewNode = TreeViewNotes.Nodes.Add(notebookPath)
            Else
                TreeviewNode = TreeViewNotes.Nodes.Add(My.Computer.FileSystem.GetName(notebookPath))
            End If
            ' Every node's Tag holds its full directory path, which the copy button uses as the
            ' destination.
            TreeviewNode.Tag = notebookPath
            LoadDir(notebookPath, TreeviewNode)

        Else
            ' A missing notebook folder makes the form's Load fail instead of showing an empty
            ' tree.
            Throw New DirectoryNotFoundException()
        End If

        ' The root label is replaced by the notebook title; only Tag keeps the path.
        TreeViewNotes.Nodes(0).Text = noteBookTitle
        TreeViewNotes.ExpandAll()
    End Sub
    ''' <summary>
    ''' Adds one child node per subdirectory and recurses depth-first, so the whole hierarchy is
    ''' loaded at once; a node that already has children is left untouched.
    ''' </summary>
    Sub LoadDir(ByVal DirPath As String, ByVal Node As TreeNode)
        ' Any failing statement, such as an unreadable folder or a bad icon file, is skipped and
        ' the loop carries on.
        On Error Resume Next
        Dim chkDirPath As String
        Dim dirLength As Integer
        Dim dirLength2 As Integer = 0
        If Node.Nodes.Count = 0 Then
            For Each chkDirPath In My.Computer.FileSystem.GetDirectories(DirPath)
                dirLength = chkDirPath.LastIndexOf(IO.Path.DirectorySeparatorChar)

                ' Counts only the .anf files directly inside this folder, not in its subfolders.
                dirLength2 = Directory.GetFiles(chkDirPath, "*.anf").Length


                ' A folder "Work" holding 3 notes shows as "Work (3)"; an empty one shows just
                ' "Work".
                If dirLength2 <> 0 Then
                    Node.Nodes.Add(chkDirPath.Substring(dirLength + 1, chkDirPath.Length - dirLength - 1) & " (" & dirLength2 & ")")
                Else
                    Node.Nodes.Add(chkDirPath.Substring(dirLength + 1, chkDirPath.Length - dirLength - 1))
                End If

                Dim x As String = chkDirPath.Substring(dirLength + 1, chkDirPath.Length - dirLength - 1)
                Node.LastNode.Tag = chkDirPath
                Node.LastNode.Name = chkDirPath

                Node.LastNode.ImageIndex = 0
                Dim img As Drawing.Image

                If File.Exists(chkDirPath & IO.Path.DirectorySeparatorChar & "notesfolder.ico") = True Then

                    ' Reading the bytes into a MemoryStream avoids holding the icon file open
                    ' while the image is in use.
                    img = Drawing.Image.FromStream(New MemoryStream(File.ReadAllBytes(chkDirPath & IO.Path.DirectorySeparatorChar & "notesfolder.ico")))

                    ' The icon key is built from the folder's own name, so the same key is set on
                    ' the node's normal, selected and state images.
                    treeIcons.Images.Add("folder-" & x, img)
                    Node.LastNode.SelectedImageKey = "folder-" & x
                    Node.LastNode.StateImageKey = "folder-" & x
                    Node.LastNode.ImageKey = "folder-" & x
                Else
                    Node.LastNode.SelectedImageKey = "folderroot"
                    Node.LastNode.StateImageKey = "folderroot"
                    Node.LastNode.ImageKey = "folderroot"
                End If

                LoadDir(chkDirPath, Node.LastNode)

            Next
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If IsNothing(TreeViewNotes.SelectedNode) Then
            MessageBox.Show("You must select a folder to import into")
            Exit Sub
        End If

        ' Get the Directory of the selected node
        Dim newLocation As String = TreeViewNotes.SelectedNode.Tag
        Dim itemsToMove() As String
        ' Splitting on CRLF turns a trailing CRLF into an empty final entry, which is skipped
        ' below.
        itemsToMove = Split(itemToMove, vbCrLf)
        Dim errCount As Integer = 0
        For Each itm As String In itemsToMove
            Dim justName As String = ""
            Dim justPath As String = ""
            ' Prevent empty lines being stuck on the end of the list of items being moved 
            ' from being copied.
            If itm <> "" Then
                ' For "C:\nb\Work\a.anf", justName is "a.anf" and justPath is "C:\nb\Work".
                justName = itm.Substring(itm.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)
                justPath = itm.Substring(0, itm.LastIndexOf(IO.Path.DirectorySeparatorChar))

                ' Check to see whether the destination location already contains a note of the same name as we are
                ' trying to copy.
                ' If an exact match of the name and location exists then skip it and count it.
                If File.Exists(newLocation & IO.Path.DirectorySeparatorChar & justName) = True Then
                    errCount = errCount + 1
                Else
                    File.Copy(itm, newLocation & IO.Path.DirectorySeparatorChar & justName)
                    ' We have added a note so we need to update the number in the treeview display
                    createNoteBookTree()
                End If
            End If
        Next

        ' The form closes before the result message appears, so the message shows on its own.
        Me.Close()
        Me.Refresh()

        If errCount > 0 Then
            MessageBox.Show(errCount & " note(s) could not be copied because a note of the same name already existed in the destination folder.")
        Else
            MessageBox.Show("Note(s) successfully copied.")
        End If
    End Sub
End Class
