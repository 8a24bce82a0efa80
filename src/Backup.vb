''' <summary>
''' Lets the user choose a backup file through a save dialog and, when Create is pressed, passes the
''' chosen path to createBackup; the path text box is the only state the two handlers share.
''' </summary>
Public Class Backup

    Private Sub nnbBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles nnbBrowse.Click
        Dim result As DialogResult = SaveFileDialog1.ShowDialog
        ' If the dialog is cancelled, the previously entered path stays unchanged.
        If result = Windows.Forms.DialogResult.OK Then
            nnbPath.Text = SaveFileDialog1.FileName
        End If
    End Sub

    Private Sub nnbCreate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles nnbCreate.Click
        ' An empty path stops here, before createBackup is ever called.
        If nnbPath.Text = "" Then
            MessageBox.Show("Please specify a location and filename for the backup")
            Exit Sub
        End If

        'do the backup
        createBackup(nnbPath.Text, True)

    End Sub

    Private Sub nnbCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles nnbCancel.Click
        Me.Close()
    End Sub

    Private Sub Backup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
