<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlNewDocument
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.docBar1 = New System.Windows.Forms.ToolStrip()
        Me.editorFonts = New System.Windows.Forms.ToolStripComboBox()
        Me.editorFontSize = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnBold = New System.Windows.Forms.ToolStripButton()
        Me.btnItalic = New System.Windows.Forms.ToolStripButton()
        Me.btnUnderline = New System.Windows.Forms.ToolStripButton()
        Me.btnAttachFile = New System.Windows.Forms.ToolStripButton()
        Me.docBar2 = New System.Windows.Forms.ToolStrip()
        Me.btnHeading1 = New System.Windows.Forms.ToolStripButton()
        Me.btnHeading2 = New System.Windows.Forms.ToolStripButton()
        Me.btnNormalText = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnTextColour = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnIndent = New System.Windows.Forms.ToolStripButton()
        Me.btnOutdent = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSimplifyFormatting = New System.Windows.Forms.ToolStripButton()
        Me.btnSpellCheck = New System.Windows.Forms.ToolStripButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TextControl1 = New TXTextControl.TextControl()
        Me.attachedFiles = New System.Windows.Forms.ListView()
        Me.attachFilesPop = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.changeWatch = New System.Windows.Forms.Timer(Me.components)
        Me.SuperSpellChecker1 = New SuperSpellChecker.SpellChecker(Me.components)
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Panel2.SuspendLayout()
        Me.docBar1.SuspendLayout()
        Me.docBar2.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.attachFilesPop.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.TextBox1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(2, 10, 10, 10)
        Me.Panel2.Size = New System.Drawing.Size(708, 39)
        Me.Panel2.TabIndex = 8
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.SteelBlue
        Me.TextBox1.Location = New System.Drawing.Point(2, 10)
        Me.TextBox1.MaxLength = 200
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(696, 19)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Text = "New Note"
        '
        'docBar1
        '
        Me.docBar1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.docBar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.editorFonts, Me.editorFontSize, Me.ToolStripSeparator1, Me.btnBold, Me.btnItalic, Me.btnUnderline, Me.btnAttachFile})
        Me.docBar1.Location = New System.Drawing.Point(3, 42)
        Me.docBar1.Name = "docBar1"
        Me.docBar1.Size = New System.Drawing.Size(708, 25)
        Me.docBar1.TabIndex = 9
        Me.docBar1.TabStop = False
        '
        'editorFonts
        '
        Me.editorFonts.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.editorFonts.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.editorFonts.Name = "editorFonts"
        Me.editorFonts.Size = New System.Drawing.Size(160, 25)
        Me.editorFonts.ToolTipText = "Font"
        '
        'editorFontSize
        '
        Me.editorFontSize.Items.AddRange(New Object() {"8", "9", "10", "11", "12", "14", "16", "18", "20", "24", "28", "36", "48", "72"})
        Me.editorFontSize.Name = "editorFontSize"
        Me.editorFontSize.Size = New System.Drawing.Size(50, 25)
        Me.editorFontSize.ToolTipText = "Text Size"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnBold
        '
        Me.btnBold.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnBold.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnBold.Name = "btnBold"
        Me.btnBold.Text = "B"
        Me.btnBold.ToolTipText = "Bold"
        '
        'btnItalic
        '
        Me.btnItalic.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnItalic.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Italic)
        Me.btnItalic.Name = "btnItalic"
        Me.btnItalic.Text = "I"
        Me.btnItalic.ToolTipText = "Italic"
        '
        'btnUnderline
        '
        Me.btnUnderline.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnUnderline.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Underline)
        Me.btnUnderline.Name = "btnUnderline"
        Me.btnUnderline.Text = "U"
        Me.btnUnderline.ToolTipText = "Underline"
        '
        'btnAttachFile
        '
        Me.btnAttachFile.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnAttachFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnAttachFile.Name = "btnAttachFile"
        Me.btnAttachFile.Text = "Attach File"
        Me.btnAttachFile.ToolTipText = "Attach File"
        '
        'docBar2
        '
        Me.docBar2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.docBar2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnHeading1, Me.btnHeading2, Me.btnNormalText, Me.ToolStripSeparator2, Me.btnTextColour, Me.ToolStripSeparator3, Me.btnIndent, Me.btnOutdent, Me.ToolStripSeparator4, Me.btnSimplifyFormatting, Me.btnSpellCheck})
        Me.docBar2.Location = New System.Drawing.Point(3, 67)
        Me.docBar2.Name = "docBar2"
        Me.docBar2.Size = New System.Drawing.Size(708, 25)
        Me.docBar2.TabIndex = 10
        Me.docBar2.TabStop = False
        Me.docBar2.Visible = False
        '
        'btnHeading1
        '
        Me.btnHeading1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnHeading1.Name = "btnHeading1"
        Me.btnHeading1.Text = "Heading 1"
        Me.btnHeading1.ToolTipText = "Heading 1"
        '
        'btnHeading2
        '
        Me.btnHeading2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnHeading2.Name = "btnHeading2"
        Me.btnHeading2.Text = "Heading 2"
        Me.btnHeading2.ToolTipText = "Heading 2"
        '
        'btnNormalText
        '
        Me.btnNormalText.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnNormalText.Name = "btnNormalText"
        Me.btnNormalText.Text = "Normal"
        Me.btnNormalText.ToolTipText = "Normal Text"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'btnTextColour
        '
        Me.btnTextColour.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnTextColour.Name = "btnTextColour"
        Me.btnTextColour.Text = "Colour..."
        Me.btnTextColour.ToolTipText = "Text Colour"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'btnIndent
        '
        Me.btnIndent.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnIndent.Name = "btnIndent"
        Me.btnIndent.Text = "Indent"
        Me.btnIndent.ToolTipText = "Indent"
        '
        'btnOutdent
        '
        Me.btnOutdent.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnOutdent.Name = "btnOutdent"
        Me.btnOutdent.Text = "Outdent"
        Me.btnOutdent.ToolTipText = "Outdent"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'btnSimplifyFormatting
        '
        Me.btnSimplifyFormatting.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnSimplifyFormatting.Name = "btnSimplifyFormatting"
        Me.btnSimplifyFormatting.Text = "Simplify Formatting"
        Me.btnSimplifyFormatting.ToolTipText = "Simplify Formatting"
        '
        'btnSpellCheck
        '
        Me.btnSpellCheck.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnSpellCheck.Name = "btnSpellCheck"
        Me.btnSpellCheck.Text = "Spell Check"
        Me.btnSpellCheck.ToolTipText = "Spell Check"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 92)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TextControl1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.attachedFiles)
        Me.SplitContainer1.Panel2Collapsed = True
        Me.SplitContainer1.Panel2MinSize = 100
        Me.SplitContainer1.Size = New System.Drawing.Size(708, 500)
        Me.SplitContainer1.SplitterDistance = 25
        Me.SplitContainer1.TabIndex = 7
        '
        'TextControl1
        '
        Me.TextControl1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextControl1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.TextControl1.Location = New System.Drawing.Point(0, 0)
        Me.TextControl1.Name = "TextControl1"
        Me.TextControl1.Size = New System.Drawing.Size(708, 500)
        Me.TextControl1.TabIndex = 1
        Me.TextControl1.ViewMode = TXTextControl.ViewMode.Normal
        '
        'attachedFiles
        '
        Me.attachedFiles.ContextMenuStrip = Me.attachFilesPop
        Me.attachedFiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.attachedFiles.Location = New System.Drawing.Point(0, 0)
        Me.attachedFiles.Name = "attachedFiles"
        Me.attachedFiles.Size = New System.Drawing.Size(150, 46)
        Me.attachedFiles.TabIndex = 0
        Me.attachedFiles.UseCompatibleStateImageBehavior = False
        '
        'attachFilesPop
        '
        Me.attachFilesPop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenFileToolStripMenuItem, Me.CopyFileToolStripMenuItem, Me.DeleteFileToolStripMenuItem})
        Me.attachFilesPop.Name = "attachFilesPop"
        Me.attachFilesPop.Size = New System.Drawing.Size(138, 70)
        '
        'OpenFileToolStripMenuItem
        '
        Me.OpenFileToolStripMenuItem.Name = "OpenFileToolStripMenuItem"
        Me.OpenFileToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.OpenFileToolStripMenuItem.Text = "Open File..."
        '
        'CopyFileToolStripMenuItem
        '
        Me.CopyFileToolStripMenuItem.Name = "CopyFileToolStripMenuItem"
        Me.CopyFileToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.CopyFileToolStripMenuItem.Text = "Copy File..."
        '
        'DeleteFileToolStripMenuItem
        '
        Me.DeleteFileToolStripMenuItem.Name = "DeleteFileToolStripMenuItem"
        Me.DeleteFileToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.DeleteFileToolStripMenuItem.Text = "Delete File..."
        '
        'changeWatch
        '
        Me.changeWatch.Interval = 1000
        '
        'ctlNewDocument
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.docBar2)
        Me.Controls.Add(Me.docBar1)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "ctlNewDocument"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(714, 595)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.docBar1.ResumeLayout(False)
        Me.docBar1.PerformLayout()
        Me.docBar2.ResumeLayout(False)
        Me.docBar2.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.attachFilesPop.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents docBar1 As System.Windows.Forms.ToolStrip
    Friend WithEvents editorFonts As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents editorFontSize As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnBold As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnItalic As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnUnderline As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnAttachFile As System.Windows.Forms.ToolStripButton
    Friend WithEvents docBar2 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnHeading1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnHeading2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNormalText As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnTextColour As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnIndent As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnOutdent As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSimplifyFormatting As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSpellCheck As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TextControl1 As TXTextControl.TextControl
    Friend WithEvents attachedFiles As System.Windows.Forms.ListView
    Friend WithEvents attachFilesPop As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents changeWatch As System.Windows.Forms.Timer
    Friend WithEvents SuperSpellChecker1 As SuperSpellChecker.SpellChecker
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
End Class
