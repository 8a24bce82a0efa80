''' <summary>
''' The activation dialog. No key scheme is to be had here, so no serial number is ever valid:
''' checkSerialNumber answers False and every key typed in is refused. Closing the dialog lets
''' the caller go on loading.
''' </summary>
Public Class evalForm

    Public purchaseUrl As String
    Public encryptionKey As String
    Public appPartIdent As String

    Public Function checkSerialNumber() As Boolean
        Return False
    End Function

    Private Sub btnActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate.Click
        MsgBox("The serial number is not valid.")
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
