<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Preferences
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Preferences))
        Me.SuperTabControl1 = New DevComponents.DotNetBar.SuperTabControl()
        Me.SuperTabControlPanel1 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.chkStartMinimized = New System.Windows.Forms.CheckBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.autoBackupPath = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CreateBackOnOpen = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lastOpened = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkOpenLastNotebook = New System.Windows.Forms.CheckBox()
        Me.SuperTabItem1 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel4 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.advancedTaskEdit = New System.Windows.Forms.CheckBox()
        Me.SuperTabItem3 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel3 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.spellCheckerLanguage = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.SuperTabItem2 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel2 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.advancedNotesEdit = New System.Windows.Forms.CheckBox()
        Me.defaultTextColor = New DevComponents.DotNetBar.ColorPickerButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.heading2Size = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.heading1Size = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.defaultTextSize = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbodefaultFont = New System.Windows.Forms.ComboBox()
        Me.tab2 = New DevComponents.DotNetBar.SuperTabItem()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        CType(Me.SuperTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTabControl1.SuspendLayout()
        Me.SuperTabControlPanel1.SuspendLayout()
        Me.SuperTabControlPanel4.SuspendLayout()
        Me.SuperTabControlPanel3.SuspendLayout()
        Me.SuperTabControlPanel2.SuspendLayout()
        CType(Me.heading2Size, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.heading1Size, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.defaultTextSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SuperTabControl1
        '
        Me.SuperTabControl1.ControlBox.CloseBox.Name = ""
        Me.SuperTabControl1.ControlBox.MenuBox.Name = ""
        Me.SuperTabControl1.ControlBox.MenuBox.Visible = False
        Me.SuperTabControl1.ControlBox.Name = ""
        Me.SuperTabControl1.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabControl1.ControlBox.MenuBox, Me.SuperTabControl1.ControlBox.CloseBox})
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel2)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel1)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel4)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel3)
        Me.SuperTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControl1.FixedTabSize = New System.Drawing.Size(150, 0)
        Me.SuperTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.SuperTabControl1.Name = "SuperTabControl1"
        Me.SuperTabControl1.ReorderTabsEnabled = True
        Me.SuperTabControl1.SelectedTabFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.SuperTabControl1.SelectedTabIndex = 0
        Me.SuperTabControl1.Size = New System.Drawing.Size(674, 276)
        Me.SuperTabControl1.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Left
        Me.SuperTabControl1.TabFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SuperTabControl1.TabIndex = 0
        Me.SuperTabControl1.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabItem1, Me.tab2, Me.SuperTabItem2, Me.SuperTabItem3})
        '
        'SuperTabControlPanel1
        '
        Me.SuperTabControlPanel1.Controls.Add(Me.chkStartMinimized)
        Me.SuperTabControlPanel1.Controls.Add(Me.btnBrowse)
        Me.SuperTabControlPanel1.Controls.Add(Me.autoBackupPath)
        Me.SuperTabControlPanel1.Controls.Add(Me.Label12)
        Me.SuperTabControlPanel1.Controls.Add(Me.CreateBackOnOpen)
        Me.SuperTabControlPanel1.Controls.Add(Me.Label11)
        Me.SuperTabControlPanel1.Controls.Add(Me.lastOpened)
        Me.SuperTabControlPanel1.Controls.Add(Me.Label1)
        Me.SuperTabControlPanel1.Controls.Add(Me.chkOpenLastNotebook)
        Me.SuperTabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel1.Location = New System.Drawing.Point(152, 0)
        Me.SuperTabControlPanel1.Name = "SuperTabControlPanel1"
        Me.SuperTabControlPanel1.Size = New System.Drawing.Size(522, 276)
        Me.SuperTabControlPanel1.TabIndex = 1
        Me.SuperTabControlPanel1.TabItem = Me.SuperTabItem1
        '
        'chkStartMinimized
        '
        Me.chkStartMinimized.AutoSize = True
        Me.chkStartMinimized.BackColor = System.Drawing.Color.Transparent
        Me.chkStartMinimized.Location = New System.Drawing.Point(135, 43)
        Me.chkStartMinimized.Name = "chkStartMinimized"
        Me.chkStartMinimized.Size = New System.Drawing.Size(162, 17)
        Me.chkStartMinimized.TabIndex = 13
        Me.chkStartMinimized.Text = "Start minimized in system tray"
        Me.chkStartMinimized.UseVisualStyleBackColor = False
        '
        'btnBrowse
        '
        Me.btnBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowse.Location = New System.Drawing.Point(410, 102)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(59, 21)
        Me.btnBrowse.TabIndex = 12
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'autoBackupPath
        '
        Me.autoBackupPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.autoBackupPath.Location = New System.Drawing.Point(240, 102)
        Me.autoBackupPath.Name = "autoBackupPath"
        Me.autoBackupPath.Size = New System.Drawing.Size(153, 20)
        Me.autoBackupPath.TabIndex = 11
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(152, 103)
        Me.Label12.Name = "Label12"
        Me.Label12.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label12.Size = New System.Drawing.Size(72, 16)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "Backup Path:"
        '
        'CreateBackOnOpen
        '
        Me.CreateBackOnOpen.AutoSize = True
        Me.CreateBackOnOpen.BackColor = System.Drawing.Color.Transparent
        Me.CreateBackOnOpen.Location = New System.Drawing.Point(135, 77)
        Me.CreateBackOnOpen.Name = "CreateBackOnOpen"
        Me.CreateBackOnOpen.Size = New System.Drawing.Size(96, 17)
        Me.CreateBackOnOpen.TabIndex = 9
        Me.CreateBackOnOpen.Text = "Create backup"
        Me.CreateBackOnOpen.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(21, 75)
        Me.Label11.Name = "Label11"
        Me.Label11.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label11.Size = New System.Drawing.Size(100, 16)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "On Notebook Open"
        '
        'lastOpened
        '
        Me.lastOpened.Location = New System.Drawing.Point(342, 21)
        Me.lastOpened.Name = "lastOpened"
        Me.lastOpened.Size = New System.Drawing.Size(143, 20)
        Me.lastOpened.TabIndex = 6
        Me.lastOpened.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(21, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "On Program Start"
        '
        'chkOpenLastNotebook
        '
        Me.chkOpenLastNotebook.AutoSize = True
        Me.chkOpenLastNotebook.BackColor = System.Drawing.Color.Transparent
        Me.chkOpenLastNotebook.Location = New System.Drawing.Point(135, 20)
        Me.chkOpenLastNotebook.Name = "chkOpenLastNotebook"
        Me.chkOpenLastNotebook.Size = New System.Drawing.Size(151, 17)
        Me.chkOpenLastNotebook.TabIndex = 4
        Me.chkOpenLastNotebook.Text = "Open last active notebook"
        Me.chkOpenLastNotebook.UseVisualStyleBackColor = False
        '
        'SuperTabItem1
        '
        Me.SuperTabItem1.AttachedControl = Me.SuperTabControlPanel1
        Me.SuperTabItem1.GlobalItem = False
        Me.SuperTabItem1.Name = "SuperTabItem1"
        Me.SuperTabItem1.Text = "Startup Options"
        '
        'SuperTabControlPanel4
        '
        Me.SuperTabControlPanel4.Controls.Add(Me.advancedTaskEdit)
        Me.SuperTabControlPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel4.Location = New System.Drawing.Point(152, 0)
        Me.SuperTabControlPanel4.Name = "SuperTabControlPanel4"
        Me.SuperTabControlPanel4.Size = New System.Drawing.Size(522, 276)
        Me.SuperTabControlPanel4.TabIndex = 0
        Me.SuperTabControlPanel4.TabItem = Me.SuperTabItem3
        '
        'advancedTaskEdit
        '
        Me.advancedTaskEdit.AutoSize = True
        Me.advancedTaskEdit.BackColor = System.Drawing.Color.Transparent
        Me.advancedTaskEdit.Location = New System.Drawing.Point(26, 21)
        Me.advancedTaskEdit.Name = "advancedTaskEdit"
        Me.advancedTaskEdit.Size = New System.Drawing.Size(205, 17)
        Me.advancedTaskEdit.TabIndex = 9
        Me.advancedTaskEdit.Text = "Show description panel below task list"
        Me.advancedTaskEdit.UseVisualStyleBackColor = False
        '
        'SuperTabItem3
        '
        Me.SuperTabItem3.AttachedControl = Me.SuperTabControlPanel4
        Me.SuperTabItem3.GlobalItem = False
        Me.SuperTabItem3.Name = "SuperTabItem3"
        Me.SuperTabItem3.Text = "Default Task Options"
        '
        'SuperTabControlPanel3
        '
        Me.SuperTabControlPanel3.Controls.Add(Me.spellCheckerLanguage)
        Me.SuperTabControlPanel3.Controls.Add(Me.Label10)
        Me.SuperTabControlPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel3.Location = New System.Drawing.Point(152, 0)
        Me.SuperTabControlPanel3.Name = "SuperTabControlPanel3"
        Me.SuperTabControlPanel3.Size = New System.Drawing.Size(522, 276)
        Me.SuperTabControlPanel3.TabIndex = 0
        Me.SuperTabControlPanel3.TabItem = Me.SuperTabItem2
        '
        'spellCheckerLanguage
        '
        Me.spellCheckerLanguage.FormattingEnabled = True
        Me.spellCheckerLanguage.Items.AddRange(New Object() {"English", "French", "German", "Italian", "Japanese", "Spanish"})
        Me.spellCheckerLanguage.Location = New System.Drawing.Point(165, 17)
        Me.spellCheckerLanguage.Name = "spellCheckerLanguage"
        Me.spellCheckerLanguage.Size = New System.Drawing.Size(143, 21)
        Me.spellCheckerLanguage.TabIndex = 1
        Me.spellCheckerLanguage.Text = "English"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(23, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(127, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Spell Checker Language:"
        '
        'SuperTabItem2
        '
        Me.SuperTabItem2.AttachedControl = Me.SuperTabControlPanel3
        Me.SuperTabItem2.GlobalItem = False
        Me.SuperTabItem2.Name = "SuperTabItem2"
        Me.SuperTabItem2.Text = "Spell Checker"
        '
        'SuperTabControlPanel2
        '
        Me.SuperTabControlPanel2.Controls.Add(Me.advancedNotesEdit)
        Me.SuperTabControlPanel2.Controls.Add(Me.defaultTextColor)
        Me.SuperTabControlPanel2.Controls.Add(Me.Label9)
        Me.SuperTabControlPanel2.Controls.Add(Me.Label8)
        Me.SuperTabControlPanel2.Controls.Add(Me.Label7)
        Me.SuperTabControlPanel2.Controls.Add(Me.Label6)
        Me.SuperTabControlPanel2.Controls.Add(Me.heading2Size)
        Me.SuperTabControlPanel2.Controls.Add(Me.Label5)
        Me.SuperTabControlPanel2.Controls.Add(Me.heading1Size)
        Me.SuperTabControlPanel2.Controls.Add(Me.Label4)
        Me.SuperTabControlPanel2.Controls.Add(Me.defaultTextSize)
        Me.SuperTabControlPanel2.Controls.Add(Me.Label3)
        Me.SuperTabControlPanel2.Controls.Add(Me.Label2)
        Me.SuperTabControlPanel2.Controls.Add(Me.cbodefaultFont)
        Me.SuperTabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel2.Location = New System.Drawing.Point(152, 0)
        Me.SuperTabControlPanel2.Name = "SuperTabControlPanel2"
        Me.SuperTabControlPanel2.Size = New System.Drawing.Size(522, 276)
        Me.SuperTabControlPanel2.TabIndex = 0
        Me.SuperTabControlPanel2.TabItem = Me.tab2
        '
        'advancedNotesEdit
        '
        Me.advancedNotesEdit.AutoSize = True
        Me.advancedNotesEdit.BackColor = System.Drawing.Color.Transparent
        Me.advancedNotesEdit.Location = New System.Drawing.Point(26, 186)
        Me.advancedNotesEdit.Name = "advancedNotesEdit"
        Me.advancedNotesEdit.Size = New System.Drawing.Size(251, 17)
        Me.advancedNotesEdit.TabIndex = 8
        Me.advancedNotesEdit.Text = "Show advanced editing options on Notes Editor"
        Me.advancedNotesEdit.UseVisualStyleBackColor = False
        '
        'defaultTextColor
        '
        Me.defaultTextColor.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.defaultTextColor.BackColor = System.Drawing.Color.Transparent
        Me.defaultTextColor.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.defaultTextColor.FadeEffect = False
        Me.defaultTextColor.Image = CType(resources.GetObject("defaultTextColor.Image"), System.Drawing.Image)
        Me.defaultTextColor.Location = New System.Drawing.Point(140, 146)
        Me.defaultTextColor.Name = "defaultTextColor"
        Me.defaultTextColor.SelectedColorImageRectangle = New System.Drawing.Rectangle(2, 2, 12, 12)
        Me.defaultTextColor.Size = New System.Drawing.Size(66, 23)
        Me.defaultTextColor.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.defaultTextColor.TabIndex = 13
        Me.defaultTextColor.Text = "Aa"
        Me.defaultTextColor.TextColor = System.Drawing.Color.Black
        Me.defaultTextColor.ThemeAware = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(23, 152)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(101, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Default Text Colour:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(221, 117)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "points"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(221, 85)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "points"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(221, 53)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "points"
        '
        'heading2Size
        '
        Me.heading2Size.Location = New System.Drawing.Point(140, 114)
        Me.heading2Size.Name = "heading2Size"
        Me.heading2Size.Size = New System.Drawing.Size(66, 20)
        Me.heading2Size.TabIndex = 7
        Me.heading2Size.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(23, 119)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Heading 2 Size:"
        '
        'heading1Size
        '
        Me.heading1Size.Location = New System.Drawing.Point(140, 82)
        Me.heading1Size.Name = "heading1Size"
        Me.heading1Size.Size = New System.Drawing.Size(66, 20)
        Me.heading1Size.TabIndex = 5
        Me.heading1Size.Value = New Decimal(New Integer() {16, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(23, 86)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Heading 1 Size:"
        '
        'defaultTextSize
        '
        Me.defaultTextSize.Location = New System.Drawing.Point(140, 50)
        Me.defaultTextSize.Name = "defaultTextSize"
        Me.defaultTextSize.Size = New System.Drawing.Size(66, 20)
        Me.defaultTextSize.TabIndex = 3
        Me.defaultTextSize.Value = New Decimal(New Integer() {9, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(23, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Default Text Size:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(23, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Default Font:"
        '
        'cbodefaultFont
        '
        Me.cbodefaultFont.FormattingEnabled = True
        Me.cbodefaultFont.Location = New System.Drawing.Point(140, 17)
        Me.cbodefaultFont.Name = "cbodefaultFont"
        Me.cbodefaultFont.Size = New System.Drawing.Size(255, 21)
        Me.cbodefaultFont.TabIndex = 0
        '
        'tab2
        '
        Me.tab2.AttachedControl = Me.SuperTabControlPanel2
        Me.tab2.GlobalItem = False
        Me.tab2.Name = "tab2"
        Me.tab2.Text = "Default Note Options"
        '
        'Preferences
        '
        Me.ClientSize = New System.Drawing.Size(674, 276)
        Me.Controls.Add(Me.SuperTabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Preferences"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Preferences"
        CType(Me.SuperTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTabControl1.ResumeLayout(False)
        Me.SuperTabControlPanel1.ResumeLayout(False)
        Me.SuperTabControlPanel1.PerformLayout()
        Me.SuperTabControlPanel4.ResumeLayout(False)
        Me.SuperTabControlPanel4.PerformLayout()
        Me.SuperTabControlPanel3.ResumeLayout(False)
        Me.SuperTabControlPanel3.PerformLayout()
        Me.SuperTabControlPanel2.ResumeLayout(False)
        Me.SuperTabControlPanel2.PerformLayout()
        CType(Me.heading2Size, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.heading1Size, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.defaultTextSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SuperTabControl1 As DevComponents.DotNetBar.SuperTabControl
    Friend WithEvents SuperTabControlPanel1 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents SuperTabItem1 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabControlPanel2 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents tab2 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkOpenLastNotebook As System.Windows.Forms.CheckBox
    Friend WithEvents lastOpened As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbodefaultFont As System.Windows.Forms.ComboBox
    Friend WithEvents defaultTextSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents heading1Size As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents heading2Size As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents defaultTextColor As DevComponents.DotNetBar.ColorPickerButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents SuperTabControlPanel3 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents SuperTabItem2 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents advancedNotesEdit As System.Windows.Forms.CheckBox
    Friend WithEvents spellCheckerLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CreateBackOnOpen As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents autoBackupPath As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents SuperTabControlPanel4 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents advancedTaskEdit As System.Windows.Forms.CheckBox
    Friend WithEvents SuperTabItem3 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents chkStartMinimized As System.Windows.Forms.CheckBox
End Class
