''' <summary>
''' The About box: product name, version and copyright from the assembly's information.
''' </summary>
Public Class frmAbout
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblProduct As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button

    ''' <summary>
    ''' Builds the whole form in code as a fixed dialog with no minimize or maximize box, centred on
    ''' the form that opens it.
    ''' </summary>
    Public Sub New()
        Me.lblProduct = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lblProduct.Location = New System.Drawing.Point(12, 12)
        Me.lblProduct.Size = New System.Drawing.Size(300, 60)
        ' The three lines are read from the assembly's information when the form is built, so they
        ' follow the project's settings.
        Me.lblProduct.Text = My.Application.Info.ProductName & vbLf & "Version " & My.Application.Info.Version.ToString() & vbLf & My.Application.Info.Copyright
        Me.btnOK.Location = New System.Drawing.Point(237, 80)
        Me.btnOK.Text = "OK"
        Me.Controls.Add(Me.lblProduct)
        Me.Controls.Add(Me.btnOK)
        ' Enter presses OK, which closes the box through btnOK_Click.
        Me.AcceptButton = Me.btnOK
        Me.ClientSize = New System.Drawing.Size(324, 115)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About " & My.Application.Info.ProductName
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
