Public Class DialogBox

    ''' <summary>
    ''' The caller puts its question in dialogText and reads the answer from Module1's
    ''' dialogBoxResult: "yes" after Yes, left as the caller set it (empty) after No or closing.
    ''' </summary>
    Private Sub btnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYes.Click
        dialogBoxResult = "yes"
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub btnNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNo.Click
        Me.Close()
    End Sub

End Class
