<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class newListLayout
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(newListLayout))
        Me.nnbCancel = New System.Windows.Forms.Button()
        Me.btnCreateTask = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnAddColumn = New System.Windows.Forms.Button()
        Me.cboColType = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.fldText = New DevComponents.Editors.ComboItem()
        Me.fldInteger = New DevComponents.Editors.ComboItem()
        Me.fldDecimal = New DevComponents.Editors.ComboItem()
        Me.fldCheckBox = New DevComponents.Editors.ComboItem()
        Me.fldDate = New DevComponents.Editors.ComboItem()
        Me.txtColName = New System.Windows.Forms.TextBox()
        Me.txtTitle = New System.Windows.Forms.Label()
        Me.cboPreset = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ComboItem1 = New DevComponents.Editors.ComboItem()
        Me.ComboItem2 = New DevComponents.Editors.ComboItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnPreset = New System.Windows.Forms.Button()
        Me.btnDown = New System.Windows.Forms.Button()
        Me.btnUp = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.lstColumns = New System.Windows.Forms.ListBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'nnbCancel
        '
        Me.nnbCancel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nnbCancel.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.nnbCancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.nnbCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.nnbCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nnbCancel.Location = New System.Drawing.Point(12, 402)
        Me.nnbCancel.Name = "nnbCancel"
        Me.nnbCancel.Size = New System.Drawing.Size(129, 33)
        Me.nnbCancel.TabIndex = 15
        Me.nnbCancel.Text = "Cancel"
        Me.nnbCancel.UseVisualStyleBackColor = True
        '
        'btnCreateTask
        '
        Me.btnCreateTask.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCreateTask.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnCreateTask.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCreateTask.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCreateTask.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCreateTask.Location = New System.Drawing.Point(505, 402)
        Me.btnCreateTask.Name = "btnCreateTask"
        Me.btnCreateTask.Size = New System.Drawing.Size(129, 33)
        Me.btnCreateTask.TabIndex = 12
        Me.btnCreateTask.Text = "Create List"
        Me.btnCreateTask.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnAddColumn)
        Me.GroupBox1.Controls.Add(Me.cboColType)
        Me.GroupBox1.Controls.Add(Me.txtColName)
        Me.GroupBox1.Controls.Add(Me.txtTitle)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 57)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(622, 97)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Setup new list"
        '
        'btnAddColumn
        '
        Me.btnAddColumn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddColumn.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnAddColumn.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAddColumn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddColumn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddColumn.Location = New System.Drawing.Point(493, 57)
        Me.btnAddColumn.Name = "btnAddColumn"
        Me.btnAddColumn.Size = New System.Drawing.Size(123, 25)
        Me.btnAddColumn.TabIndex = 16
        Me.btnAddColumn.Text = "Add Column"
        Me.btnAddColumn.UseVisualStyleBackColor = True
        '
        'cboColType
        '
        Me.cboColType.DisplayMember = "Text"
        Me.cboColType.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboColType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboColType.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboColType.FormattingEnabled = True
        Me.cboColType.ItemHeight = 16
        Me.cboColType.Items.AddRange(New Object() {Me.fldText, Me.fldInteger, Me.fldDecimal, Me.fldCheckBox, Me.fldDate})
        Me.cboColType.Location = New System.Drawing.Point(433, 21)
        Me.cboColType.Name = "cboColType"
        Me.cboColType.Size = New System.Drawing.Size(183, 22)
        Me.cboColType.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.cboColType.TabIndex = 2
        Me.cboColType.WatermarkText = "Select Type"
        '
        'fldText
        '
        Me.fldText.Text = "Text"
        '
        'fldInteger
        '
        Me.fldInteger.Text = "Number"
        '
        'fldDecimal
        '
        Me.fldDecimal.Text = "Decimal"
        '
        'fldCheckBox
        '
        Me.fldCheckBox.Text = "Checkbox"
        '
        'fldDate
        '
        Me.fldDate.Text = "Date"
        '
        'txtColName
        '
        Me.txtColName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtColName.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColName.Location = New System.Drawing.Point(195, 21)
        Me.txtColName.MaxLength = 255
        Me.txtColName.Name = "txtColName"
        Me.txtColName.Size = New System.Drawing.Size(232, 22)
        Me.txtColName.TabIndex = 1
        Me.txtColName.Text = "New Column"
        Me.txtColName.WordWrap = False
        '
        'txtTitle
        '
        Me.txtTitle.AutoSize = True
        Me.txtTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitle.Location = New System.Drawing.Point(11, 26)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(124, 13)
        Me.txtTitle.TabIndex = 7
        Me.txtTitle.Text = "Column Name and Type:"
        '
        'cboPreset
        '
        Me.cboPreset.DisplayMember = "Text"
        Me.cboPreset.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboPreset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPreset.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPreset.FormattingEnabled = True
        Me.cboPreset.ItemHeight = 16
        Me.cboPreset.Items.AddRange(New Object() {Me.ComboItem1, Me.ComboItem2})
        Me.cboPreset.Location = New System.Drawing.Point(195, 27)
        Me.cboPreset.Name = "cboPreset"
        Me.cboPreset.Size = New System.Drawing.Size(292, 22)
        Me.cboPreset.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.cboPreset.TabIndex = 18
        Me.cboPreset.WatermarkText = "Optional Preset Lists"
        '
        'ComboItem1
        '
        Me.ComboItem1.Text = "Software Registrations"
        '
        'ComboItem2
        '
        Me.ComboItem2.Text = "Contact List"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Use Preset List:"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(622, 45)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = resources.GetString("Label4.Text")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnPreset)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.btnDown)
        Me.GroupBox2.Controls.Add(Me.cboPreset)
        Me.GroupBox2.Controls.Add(Me.btnUp)
        Me.GroupBox2.Controls.Add(Me.btnDelete)
        Me.GroupBox2.Controls.Add(Me.lstColumns)
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 160)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(622, 226)
        Me.GroupBox2.TabIndex = 15
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "List Columns"
        '
        'btnPreset
        '
        Me.btnPreset.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPreset.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnPreset.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnPreset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreset.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreset.Location = New System.Drawing.Point(493, 26)
        Me.btnPreset.Name = "btnPreset"
        Me.btnPreset.Size = New System.Drawing.Size(123, 25)
        Me.btnPreset.TabIndex = 22
        Me.btnPreset.Text = "Use Preset"
        Me.btnPreset.UseVisualStyleBackColor = True
        '
        'btnDown
        '
        Me.btnDown.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDown.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnDown.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDown.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDown.Location = New System.Drawing.Point(493, 103)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(123, 25)
        Me.btnDown.TabIndex = 21
        Me.btnDown.Text = "Move Down"
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'btnUp
        '
        Me.btnUp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUp.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnUp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUp.Location = New System.Drawing.Point(493, 72)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(123, 25)
        Me.btnUp.TabIndex = 20
        Me.btnUp.Text = "Move Up"
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnDelete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.Location = New System.Drawing.Point(493, 191)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(123, 25)
        Me.btnDelete.TabIndex = 19
        Me.btnDelete.Text = "Delete Column"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'lstColumns
        '
        Me.lstColumns.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstColumns.FormattingEnabled = True
        Me.lstColumns.ItemHeight = 14
        Me.lstColumns.Location = New System.Drawing.Point(6, 72)
        Me.lstColumns.Name = "lstColumns"
        Me.lstColumns.Size = New System.Drawing.Size(481, 144)
        Me.lstColumns.TabIndex = 0
        '
        'newListLayout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(646, 451)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.nnbCancel)
        Me.Controls.Add(Me.btnCreateTask)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "newListLayout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Setup new list"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents nnbCancel As System.Windows.Forms.Button
    Friend WithEvents btnCreateTask As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboColType As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents txtColName As System.Windows.Forms.TextBox
    Friend WithEvents txtTitle As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboPreset As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnAddColumn As System.Windows.Forms.Button
    Friend WithEvents fldText As DevComponents.Editors.ComboItem
    Friend WithEvents fldInteger As DevComponents.Editors.ComboItem
    Friend WithEvents fldCheckBox As DevComponents.Editors.ComboItem
    Friend WithEvents fldDate As DevComponents.Editors.ComboItem
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents lstColumns As System.Windows.Forms.ListBox
    Friend WithEvents fldDecimal As DevComponents.Editors.ComboItem
    Friend WithEvents btnPreset As System.Windows.Forms.Button
    Friend WithEvents ComboItem1 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem2 As DevComponents.Editors.ComboItem
End Class
