' Adds one row to the task grid of a list control through a form built from the grid's columns. On
' load, each column gets a label and an editor that matches the column's editor type, placed in
' Panel1. Each editor is tagged with the column header so it can be told apart from the labels. On
' create, the tagged editors are read in Panel1 order and become the cells of a new grid row,
' matched to columns by position.
Imports DevComponents.DotNetBar.SuperGrid

Public Class newListItem

    Dim ctl As ctlNewList


    Private Sub newListItem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ctl = getNoteControl()
        ' The dialog is shown again for each entry: the inputs of the last showing go first.
        Panel1.Controls.Clear()
        Dim colName As String
        Dim colType As String
        ' Each column takes a 30-pixel band starting at 15, so the third column sits at Top 75.
        Dim vert As Integer = 15
        For Each column As DevComponents.DotNetBar.SuperGrid.GridColumn In ctl.taskList.PrimaryGrid.Columns
            colName = column.HeaderText
            ' The editor type name picks the input; a column matching none of the five names below
            ' gets only a label.
            colType = column.EditorType.Name

            ''Add control
            Dim a As New Label
            a.Text = colName
            a.Parent = Panel1
            a.Top = vert
            a.Left = 5
            a.AutoSize = False
            a.Width = 165
            a.Font = New Font("Tahoma", 8)

            If colType = "GridTextBoxXEditControl" Then
                Dim t As New TextBox()
                t.Width = 280
                t.Parent = Panel1
                t.Top = vert
                t.Left = 200
                t.BorderStyle = BorderStyle.FixedSingle
                t.Tag = colName
                t.Font = New Font("Tahoma", 9)
            End If

            If colType = "GridIntegerInputEditControl" Then
                Dim t As New DevComponents.Editors.IntegerInput
                t.Width = 280
                t.Parent = Panel1
                t.Top = vert
                t.Left = 200
                t.Tag = colName
                t.Font = New Font("Tahoma", 9)
            End If

            If colType = "GridDoubleInputEditControl" Then
                Dim t As New DevComponents.Editors.DoubleInput
                t.Width = 280
                t.Parent = Panel1
                t.Top = vert
                t.Left = 200
                t.Tag = colName
                t.Font = New Font("Tahoma", 9)
            End If

            If colType = "GridCheckBoxXEditControl" Then
                Dim t As New CheckBox()
                t.Parent = Panel1
                t.Top = vert
                t.Left = 200
                t.Tag = colName
                t.Font = New Font("Tahoma", 9)
            End If

            If colType = "GridDateTimePickerEditControl" Then
                Dim t As New DateTimePicker
                t.Width = 280
                t.Parent = Panel1
                t.Format = DateTimePickerFormat.Long
                t.Top = vert
                t.Left = 200
                t.ShowCheckBox = True
                t.Value = DateTime.Now
                ' The "|d" suffix lets the create handler spot the date picker and read its check
                ' box, which lets the user leave the date empty.
                t.Tag = colName + "|d"
                t.Font = New Font("Tahoma", 9)
            End If

            vert = vert + 30
        Next
    End Sub

    Private Sub nnbCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nnbCancel.Click
        Me.Close()
    End Sub

    Private Sub btnCreateTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateTask.Click
        Dim tc As ctlNewList = notesmanager.ControlContainer.Controls("ctlNewList")
        Dim p As DevComponents.DotNetBar.SuperGrid.GridPanel = tc.taskList.PrimaryGrid
        'Add a new row
        Dim i As Integer = 0
        Dim values() As String
        For Each c In Panel1.Controls
            ' Labels carry no Tag, so only editors pass; c is late-bound, so Tag, checked and text
            ' resolve at run time.
            If c.tag <> "" Then ''Only Control that have a tag relating it to the listbox
                ' Grows the array by one per tagged editor and keeps earlier entries; after three
                ' editors it holds indices 0 to 2.
                ReDim Preserve values(i)

                If c.Tag.ToString.EndsWith("|d") Then ''date
                    If c.checked = False Then
                        ' An unchecked date picker yields an empty cell, not the date it shows.
                        values(i) = Nothing
                    Else
                        values(i) = c.text
                    End If
                ElseIf TypeOf c Is CheckBox Then ''check box: its state, not its empty label
                    ' The Boolean state is stored as the text "True" or "False".
                    values(i) = c.checked
                Else ''other
                    values(i) = c.text
                End If
                i = i + 1
            End If
        Next


        Dim r As New GridRow(values)
        p.Rows.Add(r)

        Me.Close()
    End Sub
End Class
