' Lets the user build an ordered set of list columns, each held in the list box as a string of the
' form "Name [Type]", by typing them or applying a preset, then reorder or delete them. On create,
' each entry is parsed by its bracketed type suffix into a SuperGrid column on the grid of the
' control returned by getNoteControl. The suffix is the only thing linking the list box to the
' grid build, so entry text, the key filter and the create loop must agree on the format. Creating
' also sets the shared oktocreate flag before closing the form.
Imports DevComponents.DotNetBar.SuperGrid.Style
Imports DevComponents.DotNetBar.SuperGrid


Public Class newListLayout

    Private Sub nnbCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nnbCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Nothing happens without a type, and a message appears only for an empty name or type text.
    ''' For example, name "Price" with type "Decimal" is stored as "Price [Decimal]".
    ''' </summary>
    Private Sub btnAddColumn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddColumn.Click
        If IsNothing(cboColType.SelectedItem) Then Exit Sub
        If txtColName.Text = "" Or cboColType.SelectedItem.ToString = "" Then
            MessageBox.Show("You must enter a name and select a type before you can add a column")
            Exit Sub
        End If
        lstColumns.Items.Add(txtColName.Text & " [" & cboColType.SelectedItem.ToString & "]")
    End Sub

    ''' <summary>
    ''' Items.Remove deletes the first entry equal to the selected string, so if two entries are
    ''' identical, the earlier one is removed.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        lstColumns.Items.Remove(lstColumns.SelectedItem)
    End Sub

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        If lstColumns.SelectedIndex <= 0 Then Exit Sub
        Dim NI = lstColumns.SelectedIndex - 1
        ' The copy goes in above the item, so the original moves down one and is the one removed
        ' next. For example, with the item at 3, the copy lands at 2 and the original, now at 4, is
        ' removed (Mono's list box leaves the selection at the old index, so it is not used here).
        lstColumns.Items.Insert(NI, lstColumns.SelectedItem)
        lstColumns.Items.RemoveAt(NI + 2)
        lstColumns.SelectedIndex = NI
    End Sub

    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        If lstColumns.SelectedIndex < 0 Then Exit Sub
        ' The last item has no room to move down.
        If lstColumns.SelectedIndex >= lstColumns.Items.Count - 1 Then Exit Sub
        ' The copy goes two places down, so the original keeps its index and is removed. For
        ' example, with the item at 1, the copy lands at 3, the original at 1 is removed, and the
        ' copy shifts to 2, which is NI - 1.
        Dim NI = lstColumns.SelectedIndex + 2
        lstColumns.Items.Insert(NI, lstColumns.SelectedItem)
        lstColumns.Items.RemoveAt(lstColumns.SelectedIndex)
        lstColumns.SelectedIndex = NI - 1
    End Sub

    Private Sub btnCreateTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateTask.Click
        ' A list needs at least one column, so the loop below always adds something.
        If lstColumns.Items.Count = 0 Then
            MessageBox.Show("You must create at least 1 column for the list", "Notes Manager", MessageBoxButtons.OK)
            Exit Sub
        End If
        oktocreate = True
        Dim nc = CType(getNoteControl(), ctlNewList)
        Dim newCol As GridColumn = Nothing
        Dim itemName As String = ""
        ' Each entry is checked against every suffix in turn. Replace strips the suffix, so "Notes
        ' [Text]" becomes a column named "Notes". Names cannot contain brackets, so the suffix is
        ' the only text Replace removes.
        For i = 0 To lstColumns.Items.Count - 1
            itemName = CStr(lstColumns.Items(i))
            If itemName.EndsWith("[Text]") Then
                itemName = itemName.Replace(" [Text]", "")
                newCol = New GridColumn
                newCol.Name = itemName
                newCol.HeaderText = itemName
                newCol.ReadOnly = False
                ' Text columns edit with a text box and align left. Decimal, Number and Date
                ' columns align right, and Checkbox columns align center.
                newCol.EditorType = GetType(GridTextBoxXEditControl)
                newCol.CellStyles.Default.Alignment = Alignment.MiddleLeft
            End If
            If itemName.EndsWith("[Decimal]") Then
                itemName = itemName.Replace(" [Decimal]", "")
                newCol = New GridColumn
                newCol.Name = itemName
                newCol.HeaderText = itemName
                newCol.ReadOnly = False
                ' Decimal uses the double input editor and Number uses the integer editor, so
                ' cells hold fractional and whole values respectively.
                newCol.EditorType = GetType(GridDoubleInputEditControl)
                newCol.CellStyles.Default.Alignment = Alignment.MiddleRight
            End If
            If itemName.EndsWith("[Number]") Then
                itemName = itemName.Replace(" [Number]", "")
                newCol = New GridColumn
                newCol.Name = itemName
                newCol.HeaderText = itemName
                newCol.ReadOnly = False
                newCol.EditorType = GetType(GridIntegerInputEditControl)
                newCol.CellStyles.Default.Alignment = Alignment.MiddleRight
            End If
            If itemName.EndsWith("[Checkbox]") Then
                itemName = itemName.Replace(" [Checkbox]", "")
                newCol = New GridColumn
                newCol.EditorType = GetType(GridCheckBoxXEditControl)
                newCol.CellStyles.Default.Alignment = Alignment.MiddleCenter
                newCol.Name = itemName
                newCol.HeaderText = itemName
                newCol.ReadOnly = False
            End If
            If itemName.EndsWith("[Date]") Then
                itemName = itemName.Replace(" [Date]", "")
                newCol = New GridColumn
                newCol.EditorType = GetType(DevComponents.DotNetBar.SuperGrid.GridDateTimePickerEditControl)
                newCol.CellStyles.Default.Alignment = Alignment.MiddleRight
                newCol.Name = itemName
                newCol.HeaderText = itemName
                newCol.ReadOnly = False
            End If
            ' Columns are added in list-box order, so the order set with the up and down buttons
            ' becomes the grid's column order.
            nc.taskList.PrimaryGrid.Columns.Add(newCol)
        Next
        Me.Close()
    End Sub

    Private Sub btnPreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreset.Click
        If IsNothing(cboPreset.SelectedItem) Then Exit Sub
        If cboPreset.SelectedItem.ToString = "" Then Exit Sub
        ' Confirmation is asked only when existing columns would be lost.
        If lstColumns.Items.Count <> 0 Then
            Dim result As DialogResult = MessageBox.Show("Using a list preset will remove any columns you have already set up. Are you sure you want to switch to a preset? You can customise the columns after applying a preset.", "Notes Manager", MessageBoxButtons.YesNo)
            If result = DialogResult.No Then Exit Sub
        End If
        ' The list is cleared before a preset fills it. A preset name matching neither branch
        ' leaves the list empty.
        lstColumns.Items.Clear()
        If cboPreset.SelectedItem.ToString = "Software Registrations" Then
            lstColumns.Items.Add("Software [Text]")
            lstColumns.Items.Add("Username [Text]")
            lstColumns.Items.Add("Serial Number [Text]")
            lstColumns.Items.Add("Other Details [Text]")
            lstColumns.Items.Add("Licence Count [Text]")
            lstColumns.Items.Add("Date of Purchase [Date]")
            lstColumns.Items.Add("Licence Expiry [Date]")
        End If
        If cboPreset.SelectedItem.ToString = "Contact List" Then
            lstColumns.Items.Add("Surname [Text]")
            lstColumns.Items.Add("First Name [Text]")
            lstColumns.Items.Add("Email [Text]")
            lstColumns.Items.Add("Phone [Text]")
            lstColumns.Items.Add("Mobile [Text]")
            lstColumns.Items.Add("Address [Text]")
            lstColumns.Items.Add("Post Code [Text]")
            lstColumns.Items.Add("Date of Birth [Date]")
        End If
    End Sub

    Private Sub txtColName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtColName.KeyPress
        ' Chr(34) is the double quote. Blocking quotes and square brackets stops a typed name from
        ' mimicking or breaking the " [Type]" suffix that the create loop parses.
        If e.KeyChar = Chr(34) Or e.KeyChar = "[" Or e.KeyChar = "]" Then e.Handled = True
    End Sub

End Class
