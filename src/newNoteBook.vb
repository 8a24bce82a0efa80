''' <summary>
''' Creates a new notebook from the dialog's inputs: it checks that the chosen folder exists, that
''' both password entries match and that no folder of that title is already there. It then sets the
''' shared password, title and path values, creates the notebook folder and writes a .anb file
''' beside it holding a header line, which is AES-encrypted when a password is given. Finally it
''' passes that file to loadNotebook and closes the dialog.
''' </summary>
Public Class newNoteBook

    Private Sub nnbCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nnbCancel.Click
        Me.Close()
    End Sub

    Private Sub nnbBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nnbBrowse.Click
        ' Only an OK result copies the selected folder into the path box; cancelling keeps
        ' whatever was typed.
        Dim dResult As Windows.Forms.DialogResult = FolderBrowserDialog1.ShowDialog
        If dResult = Windows.Forms.DialogResult.OK Then
            nnbPath.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub nnbCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nnbCreate.Click
        Dim password As String = nnbPassword1.Text
        Dim confirmPassword As String = nnbPassword2.Text

        If Not FileIO.FileSystem.DirectoryExists(nnbPath.Text) Then
            MsgBox("Selected location for Note Book does not exist")
            Exit Sub
        End If

        If password <> confirmPassword Then
            MsgBox("Passwords do not match")
            Exit Sub
        End If

        ' An empty title makes this the chosen folder itself, which exists, so the dialog stops
        ' here, before the open notebook's title and paths are replaced.
        If FileIO.FileSystem.DirectoryExists(nnbPath.Text & IO.Path.DirectorySeparatorChar & nnbTitle.Text) Then
            MsgBox("Note Book with this title already exists in the selected location")
            Exit Sub
        End If

        ' All checks above run before the shared notebook state is overwritten.
        noteBookPassword = password
        noteBookTitle = nnbTitle.Text
        notebookPath = nnbPath.Text
        noteBookFullPath = notebookPath & IO.Path.DirectorySeparatorChar & noteBookTitle

        FileIO.FileSystem.CreateDirectory(noteBookFullPath)

        ' create the notebook file
        Dim rcntnt As String = ""
        Dim fcntnt As String = ""


        ' For the title Work this gives title{!}Work{!}folderstate{!}{lf}, with the fields
        ' separated by {!} and folderstate left empty.
        rcntnt = "title{!}" & noteBookTitle & "{!}folderstate{!}" & "{lf}"
        fcntnt = ""
        'encrypt the content
        Dim notebookCipher As New Devv.Core.Crypto.Cipher

        ' An empty password stores the header as plain text.
        If noteBookPassword <> "" Then
            fcntnt = Devv.Core.Crypto.Cipher.AESEncrypt(rcntnt, noteBookPassword)
        Else
            fcntnt = rcntnt
        End If

        If System.IO.File.Exists(notebookPath & IO.Path.DirectorySeparatorChar & noteBookTitle & ".anb") Then
            System.Windows.Forms.MessageBox.Show("A notebook of this name already exists in the path specified")
            Exit Sub
        End If

        writeFileContent(notebookPath & IO.Path.DirectorySeparatorChar & noteBookTitle & ".anb", fcntnt)
        ' Full path now points at the file and notebookPath at the new folder, e.g. C:\Notes with
        ' Work gives C:\Notes\Work.anb and C:\Notes\Work.
        noteBookFullPath = notebookPath & IO.Path.DirectorySeparatorChar & noteBookTitle & ".anb"
        notebookPath = notebookPath & IO.Path.DirectorySeparatorChar & noteBookTitle
        loadNotebook(noteBookFullPath, False)
        Me.Close()

    End Sub

    Private Sub nnbTitle_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles nnbTitle.KeyPress
        ' Setting Handled discards the keystroke, so only typed characters are filtered out of the
        ' title, which becomes a folder and file name.
        If e.KeyChar = "\" Or e.KeyChar = "/" Or e.KeyChar = "#" Or e.KeyChar = ":" Or e.KeyChar = "?" Or e.KeyChar = "*" _
        Or e.KeyChar = "<" Or e.KeyChar = ">" Or e.KeyChar = "|" Or e.KeyChar = """"c Then
            e.Handled = True
        End If
    End Sub

    Private Sub nnbTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nnbTitle.TextChanged

    End Sub
End Class
