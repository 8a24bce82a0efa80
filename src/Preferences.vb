''' <summary>
''' Persists each preference as soon as its control changes, by handing saveoptions a key named
''' after the control together with the control's current value. There is no separate save step, so
''' every edit triggers a call, including each change of text in the text-driven controls. Closing
''' the window only hides it, so the same instance and its control values survive to be shown again.
''' </summary>
Public Class Preferences

    Private Sub chkOpenLastNotebook_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkOpenLastNotebook.CheckedChanged
        saveoptions("chkOpenLastNotebook", chkOpenLastNotebook.Checked)
    End Sub

    Private Sub lastOpened_TextChanged(sender As System.Object, e As System.EventArgs) Handles lastOpened.TextChanged
        ' TextChanged fires on every change, so typing a path here saves each intermediate string
        ' along the way.
        saveoptions("lastOpened", lastOpened.Text)
    End Sub

    Private Sub Preferences_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Cancelling the close keeps the form from being disposed; hiding it instead lets callers
        ' show the same instance again with its values intact.
        e.Cancel = True
        Me.Visible = False
    End Sub

    Private Sub defaultTextSize_ValueChanged(sender As System.Object, e As System.EventArgs) Handles defaultTextSize.ValueChanged
        saveoptions("defaultTextSize", defaultTextSize.Value)
    End Sub

    Private Sub heading1Size_ValueChanged(sender As System.Object, e As System.EventArgs) Handles heading1Size.ValueChanged
        saveoptions("heading1Size", heading1Size.Value)
    End Sub

    Private Sub heading2Size_ValueChanged(sender As System.Object, e As System.EventArgs) Handles heading2Size.ValueChanged
        saveoptions("heading2Size", heading2Size.Value)
    End Sub

    Private Sub defaultTextColor_SelectedColorChanged(sender As Object, e As System.EventArgs) Handles defaultTextColor.SelectedColorChanged
        ' The colour is stored as its 32-bit ARGB integer, so alpha is kept along with red, green
        ' and blue; opaque red, for example, becomes &HFFFF0000.
        saveoptions("defaultTextColor", defaultTextColor.SelectedColor.ToArgb)
    End Sub

    Private Sub cbodefaultFont_TextChanged(sender As System.Object, e As System.EventArgs) Handles cbodefaultFont.TextChanged
        ' Typing a font name saves each partial name as it is entered.
        saveoptions("cbodefaultFont", cbodefaultFont.Text)
    End Sub

    Private Sub btnBrowse_Click(sender As System.Object, e As System.EventArgs) Handles btnBrowse.Click
        Dim r As DialogResult = FolderBrowserDialog1.ShowDialog()
        ' Only an OK result changes the path; cancelling the dialog leaves both the text box and
        ' the stored option untouched.
        If r = System.Windows.Forms.DialogResult.OK Then
            autoBackupPath.Text = FolderBrowserDialog1.SelectedPath
            saveoptions("autoBackupPath", autoBackupPath.Text)
        End If
    End Sub

    Private Sub CreateBackOnOpen_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CreateBackOnOpen.CheckedChanged, CreateBackOnOpen.CheckedChanged
        saveoptions("CreateBackOnOpen", CreateBackOnOpen.Checked)
    End Sub

    Private Sub advancedTaskEdit_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles advancedTaskEdit.CheckedChanged
        saveoptions("advancedTaskEdit", advancedTaskEdit.Checked)
    End Sub

    Private Sub chkStartMinimized_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkStartMinimized.CheckedChanged
        saveoptions("chkStartMinimized", chkStartMinimized.Checked)
    End Sub

    Private Sub advancedNotesEdit_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles advancedNotesEdit.CheckedChanged
        saveoptions("advancedNotesEdit", advancedNotesEdit.Checked)
    End Sub
End Class
