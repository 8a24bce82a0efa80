''' <summary>
''' The welcome page shown when no note is open (loadDefaultpage): short read-only instructions.
''' </summary>
Public Class ctlReadOnly
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox

    ''' <summary>
    ''' Builds its one child in code: a borderless, read-only rich text box filling the control, so
    ''' the welcome text is shown but cannot be edited.
    ''' </summary>
    Public Sub New()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        ' The lines are joined with vbLf, with a blank line between the heading and the three
        ' instructions.
        Me.RichTextBox1.Text = "Welcome to Notes Manager" & vbLf & vbLf & _
            "Open a note book or create a new one from the File menu or the note book tree." & vbLf & _
            "Select a folder to see its notes, then open a note by clicking it." & vbLf & _
            "Use New Note, New Task List or New List to add notes to the selected folder."
        Me.Controls.Add(Me.RichTextBox1)
        Me.Name = "ctlReadOnly"
    End Sub
End Class
