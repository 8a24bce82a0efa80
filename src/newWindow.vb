''' <summary>
''' On closing, saves whichever document or task list control sits directly on the form by calling
''' its saveNote.
''' </summary>
Public Class newWindow

    Private Sub newWindow_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' A name lookup returns Nothing when no control has that name, so each save runs only if
        ' that control exists, and both run if both do.
        If Not IsNothing(Me.Controls("ctlNewDocument")) Then
            Dim objdocument As ctlNewDocument = CType(Me.Controls("ctlNewDocument"), ctlNewDocument)
            objdocument.saveNote()
        End If
        If Not IsNothing(Me.Controls("ctlNewTaskList")) Then
            Dim objTasklist As ctlNewTaskList = CType(Me.Controls("ctlNewTaskList"), ctlNewTaskList)
            objTasklist.saveNote()
        End If

    End Sub


    Private Sub newWindow_Load(sender As Object, e As System.EventArgs) Handles Me.Load

    End Sub
End Class
