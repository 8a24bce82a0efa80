''' <summary>
''' Lets the user choose a backup file through an open-file dialog, then hands its path and the
''' typed password to restoreBackupFile.
''' </summary>
Public Class restoreBackup

    Private Sub nnbBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nnbBrowse.Click
        Dim ans As DialogResult = OpenFileDialog1.ShowDialog()

        ' Cancelling the dialog leaves any earlier path in nnbPath unchanged.
        If ans = Windows.Forms.DialogResult.OK Then
            nnbPath.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub nnbCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nnbCreate.Click
        ' Only the path is checked here; the password is passed on as typed, even when blank.
        If nnbPath.Text = "" Then
            MessageBox.Show("Please specify the backup file")
            Exit Sub
        End If

        restoreBackupFile(nnbPath.Text, thisPassword.Text)
    End Sub

    Private Sub nnbCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nnbCancel.Click
        Me.Close()

    End Sub
End Class
