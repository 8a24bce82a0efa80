' Stand-in for DevComponents.DotNetBar.SuperGrid (outside code that no registry serves): the grid
' of ctlNewTaskList and ctlNewList. GridPanel keeps the columns and rows (GridColumn, GridRow,
' GridCell) and SuperGridControl shows them through a Windows Forms DataGridView in virtual mode:
' it edits cells in place with the column's editor (text, integer, double, check box, date picker,
' combo box), sorts by a clicked column header and raises the grid's events. Its look comes from
' the styles in SuperGridStyle.vb.
Imports System.Collections.ObjectModel
Imports System.Globalization

Namespace DevComponents.DotNetBar.SuperGrid

    Public Enum ExpandButtonType
        None
        Square
        Triangle
    End Enum

    Public Enum ActiveRowIndicatorStyle
        Never
        Pointer
        Highlight
        Both
    End Enum

    Public Enum ColumnAutoSizeMode
        NotSet
        None
        AllCells
        DisplayedCells
        ColumnHeader
        Fill
    End Enum

    Public Enum SortLevel
        None = 0
        Root = 1
        Expanded = 2
        Column = 4
    End Enum

    Public Enum SortDirection
        None
        Ascending
        Descending
    End Enum

    Public Enum GridLines
        None
        Horizontal
        Vertical
        Both
    End Enum

    Public Enum RowHeaderVisibility
        Always
        Active
        None
    End Enum

    Public Enum RelativeRow
        None
        First
        Last
    End Enum

    Public Enum RelativeSelection
        None
        First
        Last
    End Enum

    Public Enum CellDragBehavior
        None
        ExtendSelection
    End Enum

    Public Class FilterExprColors
        Public Property SysFunction As Color = Color.Empty
    End Class

    Public Class GridColumnHeader
        Public Property ShowFilterToolTips As Boolean = True
        Public Property ShowHeaderImages As Boolean = True
    End Class

    Public Class GridHeader
        Public Property EnableMarkup As Boolean
    End Class

    '----------------------------------------------------------------------------------------------
    ' Event arguments
    '----------------------------------------------------------------------------------------------

    Public Class GridEventArgs
        Inherits EventArgs

        Public Sub New(ByVal panel As GridPanel)
            GridPanel = panel
        End Sub

        Public ReadOnly Property GridPanel As GridPanel
    End Class

    Public Class GridColumnHeaderClickEventArgs
        Inherits GridEventArgs

        Public Sub New(ByVal panel As GridPanel, ByVal column As GridColumn, ByVal mouse As MouseEventArgs)
            MyBase.New(panel)
            GridColumn = column
            MouseEventArgs = mouse
        End Sub

        Public ReadOnly Property GridColumn As GridColumn
        Public ReadOnly Property MouseEventArgs As MouseEventArgs
    End Class

    Public Class GridCellValidatingEventArgs
        Inherits GridEventArgs

        Public Sub New(ByVal panel As GridPanel, ByVal cell As GridCell, ByVal value As Object)
            MyBase.New(panel)
            GridCell = cell
            Me.Value = value
        End Sub

        Public ReadOnly Property GridCell As GridCell
        ''' <summary>The value the edit is about to store.</summary>
        Public Property Value As Object
        Public Property Cancel As Boolean
    End Class

    Public Class GridCellValueChangedEventArgs
        Inherits GridEventArgs

        Public Sub New(ByVal panel As GridPanel, ByVal cell As GridCell, ByVal oldValue As Object, ByVal newValue As Object)
            MyBase.New(panel)
            GridCell = cell
            Me.OldValue = oldValue
            Me.NewValue = newValue
        End Sub

        Public ReadOnly Property GridCell As GridCell
        Public ReadOnly Property OldValue As Object
        Public ReadOnly Property NewValue As Object
    End Class

    Public Class GridRowClickEventArgs
        Inherits GridEventArgs

        Public Sub New(ByVal panel As GridPanel, ByVal row As GridRow, ByVal mouse As MouseEventArgs)
            MyBase.New(panel)
            GridRow = row
            MouseEventArgs = mouse
        End Sub

        Public ReadOnly Property GridRow As GridRow
        Public ReadOnly Property MouseEventArgs As MouseEventArgs
    End Class

    Public Class GridCellClickEventArgs
        Inherits GridEventArgs

        Public Sub New(ByVal panel As GridPanel, ByVal cell As GridCell, ByVal mouse As MouseEventArgs)
            MyBase.New(panel)
            GridCell = cell
            MouseEventArgs = mouse
        End Sub

        Public ReadOnly Property GridCell As GridCell
        Public ReadOnly Property MouseEventArgs As MouseEventArgs
    End Class

    '----------------------------------------------------------------------------------------------
    ' Model: containers, columns, rows and cells
    '----------------------------------------------------------------------------------------------

    ''' <summary>What a row or a panel has in common: the panel it lives in and a Tag.</summary>
    Public MustInherit Class GridContainer
        Public Property Tag As Object
        Public MustOverride ReadOnly Property GridPanel As GridPanel
    End Class

    Friend Enum EditorKind
        Text
        [Integer]
        [Double]
        Check
        [Date]
        Combo
    End Enum

    Public Class GridColumn
        Friend panel As GridPanel
        Private sortDir As SortDirection = SortDirection.None
        Private displayIdx As Integer = -1
        Private editor As Control

        Public Property Name As String = ""
        Public Property HeaderText As String
        Public Property [ReadOnly] As Boolean
        ''' <summary>The editor control type; it picks how cells of the column are shown and edited.</summary>
        Public Property EditorType As Type = GetType(GridTextBoxXEditControl)
        Public Property RenderType As Type
        Public Property DataType As Type
        Public Property FillWeight As Integer = 100
        Public Property Width As Integer = 100
        Public Property MinimumWidth As Integer = 5
        Public Property AutoSizeMode As ColumnAutoSizeMode = ColumnAutoSizeMode.NotSet
        Public Property NullString As String = ""
        Public Property DefaultNewRowCellValue As Object
        Public Property CellStyles As New Style.CellVisualStyles
        ''' <summary>
        ''' These styles are never read, because this grid has no filter row, unlike DotNetBar's
        ''' SuperGrid, whose filter row takes its look from them.
        ''' </summary>
        Public Property FilterRowStyles As New Style.CellVisualStyles

        ''' <summary>Position among the shown columns; unless set it is the column's index.</summary>
        Public Property DisplayIndex As Integer
            Get
                If displayIdx >= 0 Then Return displayIdx
                Return Math.Max(ColumnIndex, 0)
            End Get
            Set(ByVal value As Integer)
                displayIdx = value
                If panel IsNot Nothing Then panel.ViewColumnsChanged()
            End Set
        End Property

        ''' <summary>Setting it on a sort column re-sorts the rows and raises SortChanged.</summary>
        Public Property SortDirection As SortDirection
            Get
                Return sortDir
            End Get
            Set(ByVal value As SortDirection)
                sortDir = value
                If panel IsNot Nothing AndAlso panel.SortColumns.Contains(Me) Then
                    panel.SortAndNotify()
                End If
            End Set
        End Property

        Friend Sub SetSortDirectionQuiet(ByVal value As SortDirection)
            sortDir = value
        End Sub

        ''' <summary>An instance of the editor type, e.g. the combo box whose Items the cells offer.</summary>
        Public ReadOnly Property EditControl As Control
            Get
                If EditorType Is Nothing Then Return Nothing
                If editor Is Nothing OrElse editor.GetType() IsNot EditorType Then
                    editor = CType(Activator.CreateInstance(EditorType), Control)
                End If
                Return editor
            End Get
        End Property

        Public ReadOnly Property GridPanel As GridPanel
            Get
                Return panel
            End Get
        End Property

        Public ReadOnly Property ColumnIndex As Integer
            Get
                If panel Is Nothing Then Return -1
                Return panel.Columns.IndexOf(Me)
            End Get
        End Property

        Friend ReadOnly Property ShownHeader As String
            Get
                If String.IsNullOrEmpty(HeaderText) Then Return Name
                Return HeaderText
            End Get
        End Property

        Friend ReadOnly Property Kind As EditorKind
            Get
                If EditorType Is Nothing Then Return EditorKind.Text
                If GetType(GridIntegerInputEditControl).IsAssignableFrom(EditorType) Then Return EditorKind.Integer
                If GetType(GridDoubleInputEditControl).IsAssignableFrom(EditorType) Then Return EditorKind.Double
                If GetType(GridCheckBoxXEditControl).IsAssignableFrom(EditorType) Then Return EditorKind.Check
                If GetType(GridDateTimePickerEditControl).IsAssignableFrom(EditorType) Then Return EditorKind.Date
                If GetType(GridComboBoxExEditControl).IsAssignableFrom(EditorType) Then Return EditorKind.Combo
                Return EditorKind.Text
            End Get
        End Property
    End Class

    Public Class GridColumnCollection
        Inherits Collection(Of GridColumn)

        Private ReadOnly owner As GridPanel

        Friend Sub New(ByVal panel As GridPanel)
            owner = panel
        End Sub

        ''' <summary>The column with this name, or Nothing.</summary>
        Default Public Overloads ReadOnly Property Item(ByVal name As String) As GridColumn
            Get
                Dim i As Integer = IndexOf(name)
                If i < 0 Then Return Nothing
                Return Items(i)
            End Get
        End Property

        Public Overloads Function IndexOf(ByVal name As String) As Integer
            For i As Integer = 0 To Count - 1
                If Items(i).Name = name Then Return i
            Next
            Return -1
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As GridColumn)
            owner.BeforeChange()
            item.panel = owner
            MyBase.InsertItem(index, item)
            ' Cells are kept by position, so every row gets an empty cell at the new place.
            For Each r As GridRow In owner.Rows
                If r.Cells.Count >= index Then
                    r.Cells.InsertCell(index, item.DefaultNewRowCellValue)
                End If
            Next
            owner.ViewColumnsChanged()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            owner.BeforeChange()
            Dim col As GridColumn = Items(index)
            MyBase.RemoveItem(index)
            col.panel = Nothing
            owner.SortColumns.Remove(col)
            For Each r As GridRow In owner.Rows
                If r.Cells.Count > index Then r.Cells.RemoveCell(index)
            Next
            owner.ViewColumnsChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            owner.BeforeChange()
            For Each col As GridColumn In Items
                col.panel = Nothing
                owner.SortColumns.Remove(col)
            Next
            MyBase.ClearItems()
            For Each r As GridRow In owner.Rows
                r.Cells.ClearCells()
            Next
            owner.ViewColumnsChanged()
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As GridColumn)
            RemoveItem(index)
            InsertItem(index, item)
        End Sub
    End Class

    Public Class GridCell
        Private ReadOnly row As GridRow
        Private cellValue As Object

        Friend Sub New(ByVal owner As GridRow, ByVal value As Object)
            row = owner
            cellValue = value
        End Sub

        ''' <summary>Setting a different value on a row of a grid raises the grid's CellValueChanged.</summary>
        Public Property Value As Object
            Get
                Return cellValue
            End Get
            Set(ByVal value As Object)
                If SameValue(cellValue, value) Then Exit Property
                Dim oldValue As Object = cellValue
                cellValue = value
                Dim p As GridPanel = GridPanel
                If p IsNot Nothing Then p.CellValueSet(Me, oldValue, value)
            End Set
        End Property

        Private Shared Function SameValue(ByVal a As Object, ByVal b As Object) As Boolean
            If a Is Nothing AndAlso b Is Nothing Then Return True
            If a Is Nothing OrElse b Is Nothing Then Return False
            Return a.GetType() Is b.GetType() AndAlso a.Equals(b)
        End Function

        Public ReadOnly Property GridRow As GridRow
            Get
                Return row
            End Get
        End Property

        Public ReadOnly Property GridPanel As GridPanel
            Get
                Return row.GridPanel
            End Get
        End Property

        Public ReadOnly Property ColumnIndex As Integer
            Get
                Return row.Cells.IndexOf(Me)
            End Get
        End Property

        Public ReadOnly Property RowIndex As Integer
            Get
                Return row.Index
            End Get
        End Property

        Public ReadOnly Property GridColumn As GridColumn
            Get
                Dim p As GridPanel = GridPanel
                Dim i As Integer = ColumnIndex
                If p Is Nothing OrElse i < 0 OrElse i >= p.Columns.Count Then Return Nothing
                Return p.Columns(i)
            End Get
        End Property
    End Class

    Public Class GridCellCollection
        Inherits Collection(Of GridCell)

        Private ReadOnly row As GridRow

        Friend Sub New(ByVal owner As GridRow)
            row = owner
        End Sub

        ''' <summary>The cell under the column of this name on the row's panel.</summary>
        Default Public Overloads ReadOnly Property Item(ByVal name As String) As GridCell
            Get
                If row.GridPanel Is Nothing Then Throw New InvalidOperationException("The row is not in a grid.")
                Dim i As Integer = row.GridPanel.Columns.IndexOf(name)
                If i < 0 Then Throw New ArgumentException("No column named " & name)
                Pad(i + 1)
                Return Items(i)
            End Get
        End Property

        Friend Sub Pad(ByVal count As Integer)
            While Items.Count < count
                Items.Add(New GridCell(row, Nothing))
            End While
        End Sub

        Friend Sub AddCell(ByVal value As Object)
            Items.Add(New GridCell(row, value))
        End Sub

        Friend Sub InsertCell(ByVal index As Integer, ByVal value As Object)
            Items.Insert(index, New GridCell(row, value))
        End Sub

        Friend Sub RemoveCell(ByVal index As Integer)
            Items.RemoveAt(index)
        End Sub

        Friend Sub ClearCells()
            Items.Clear()
        End Sub
    End Class

    ''' <summary>
    ''' A row holds only cells and no rows of its own, so this grid is always flat and the group and
    ''' tree settings and ExpandButtonType change nothing, unlike DotNetBar, whose rows can hold
    ''' child rows under an expand button.
    ''' </summary>
    Public Class GridRow
        Inherits GridContainer

        Friend panel As GridPanel
        Private ReadOnly rowCells As GridCellCollection

        ''' <summary>A row whose cells hold the values in column order.</summary>
        Public Sub New(ByVal ParamArray values() As Object)
            rowCells = New GridCellCollection(Me)
            If values IsNot Nothing Then
                For Each v As Object In values
                    rowCells.AddCell(v)
                Next
            End If
        End Sub

        Public ReadOnly Property Cells As GridCellCollection
            Get
                Return rowCells
            End Get
        End Property

        Public Property IsDeleted As Boolean
        ''' <summary>The row's own look; Default.TextColor colours all its cells' text.</summary>
        Public Property CellStyles As New Style.CellVisualStyles

        Public ReadOnly Property Index As Integer
            Get
                If panel Is Nothing Then Return -1
                Return panel.Rows.IndexOf(Me)
            End Get
        End Property

        Public Overrides ReadOnly Property GridPanel As GridPanel
            Get
                Return panel
            End Get
        End Property
    End Class

    Public Class GridRowCollection
        Inherits Collection(Of GridRow)

        Private ReadOnly owner As GridPanel

        Friend Sub New(ByVal panel As GridPanel)
            owner = panel
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As GridRow)
            owner.BeforeChange()
            item.panel = owner
            item.Cells.Pad(owner.Columns.Count)
            MyBase.InsertItem(index, item)
            If owner.KeepRowsSorted Then owner.SortRows()
            owner.ViewRowsChanged()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            owner.BeforeChange()
            Dim r As GridRow = Items(index)
            MyBase.RemoveItem(index)
            r.panel = Nothing
            owner.RowGone(r)
            owner.ViewRowsChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            owner.BeforeChange()
            For Each r As GridRow In Items
                r.panel = Nothing
                owner.RowGone(r)
            Next
            MyBase.ClearItems()
            owner.ViewRowsChanged()
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As GridRow)
            RemoveItem(index)
            InsertItem(index, item)
        End Sub

        ''' <summary>Puts the same rows in a new order, without events.</summary>
        Friend Sub Reorder(ByVal ordered As List(Of GridRow))
            Items.Clear()
            For Each r As GridRow In ordered
                Items.Add(r)
            Next
        End Sub
    End Class

    ''' <summary>
    ''' The grid's rows and columns, its sort (SortColumns, each with its SortDirection) and its
    ''' active row.
    ''' </summary>
    Public Class GridPanel
        Inherits GridContainer

        Friend superGrid As SuperGridControl
        Private activeGridRow As GridRow
        Private ReadOnly panelColumns As GridColumnCollection
        Private ReadOnly panelRows As GridRowCollection
        Private ReadOnly panelSortColumns As New List(Of GridColumn)

        Public Sub New()
            panelColumns = New GridColumnCollection(Me)
            panelRows = New GridRowCollection(Me)
        End Sub

        Public ReadOnly Property Columns As GridColumnCollection
            Get
                Return panelColumns
            End Get
        End Property

        Public ReadOnly Property Rows As GridRowCollection
            Get
                Return panelRows
            End Get
        End Property

        Public ReadOnly Property SortColumns As List(Of GridColumn)
            Get
                Return panelSortColumns
            End Get
        End Property

        Public Overrides ReadOnly Property GridPanel As GridPanel
            Get
                Return Me
            End Get
        End Property

        Public Property KeepRowsSorted As Boolean
        ''' <summary>
        ''' EnsureVisibleAfterSort, and every setting below except ActiveRowIndicatorStyle,
        ''' ColumnAutoSizeMode (Fill only), DefaultRowHeight, DefaultVisualStyles, GridLines,
        ''' InitialActiveRow (First only), MultiSelect, NoRowsText, RowHeaderWidth and
        ''' UseAlternateRowStyle, is never read and only keeps its value, unlike DotNetBar's
        ''' GridPanel, which acts on them. ActiveRowIndicatorStyle here only turns the view's row
        ''' headers on for any value but Never.
        ''' </summary>
        Public Property EnsureVisibleAfterSort As Boolean

        ' Looks and behaviour the designers set.
        Public Property ActiveRowIndicatorStyle As ActiveRowIndicatorStyle = ActiveRowIndicatorStyle.Pointer
        Public Property AllowRowHeaderResize As Boolean
        Public Property AllowRowInsert As Boolean
        Public Property AllowEmptyCellSelection As Boolean
        Public Property AutoGenerateColumns As Boolean
        Public Property CellDragBehavior As CellDragBehavior
        Public Property ColumnAutoSizeMode As ColumnAutoSizeMode = ColumnAutoSizeMode.None
        Public Property ColumnHeader As New GridColumnHeader
        Public Property Header As New GridHeader
        Public Property DefaultRowHeight As Integer = 22
        Public Property DefaultVisualStyles As New Style.GridVisualStyles
        Public Property EnterKeySelectsNextRow As Boolean = True
        Public Property GridLines As GridLines = GridLines.Both
        Public Property GroupRowHeaderVisibility As RowHeaderVisibility
        Public Property IndentGroups As Boolean = True
        Public Property InitialActiveRow As RelativeRow = RelativeRow.None
        Public Property InitialSelection As RelativeSelection = RelativeSelection.None
        Public Property MultiSelect As Boolean = True
        Public Property NoRowsText As String = ""
        Public Property RowHeaderWidth As Integer
        Public Property ShowCheckBox As Boolean
        Public Property ShowGroupExpand As Boolean = True
        Public Property ShowRowDirtyMarker As Boolean = True
        Public Property ShowTreeButton As Boolean = True
        Public Property SortLevel As SortLevel
        Public Property UseAlternateRowStyle As Boolean

        ''' <summary>The row holding the current cell (the one last clicked or edited), or Nothing.</summary>
        Public Property ActiveRow As GridRow
            Get
                Return activeGridRow
            End Get
            Set(ByVal value As GridRow)
                If value IsNot Nothing AndAlso value.panel IsNot Me Then value = Nothing
                activeGridRow = value
                If superGrid IsNot Nothing Then superGrid.ShowActiveRow()
            End Set
        End Property

        Friend Sub SetActiveRowQuiet(ByVal value As GridRow)
            activeGridRow = value
        End Sub

        ''' <summary>The last row that is not marked deleted, or Nothing.</summary>
        Public ReadOnly Property LastSelectableRow As GridRow
            Get
                For i As Integer = panelRows.Count - 1 To 0 Step -1
                    If Not panelRows(i).IsDeleted Then Return panelRows(i)
                Next
                Return Nothing
            End Get
        End Property

        Public Function GetCell(ByVal rowIndex As Integer, ByVal columnIndex As Integer) As GridCell
            Dim r As GridRow = panelRows(rowIndex)
            r.Cells.Pad(columnIndex + 1)
            Return r.Cells(columnIndex)
        End Function

        Public Sub SetDeleted(ByVal container As GridContainer, ByVal value As Boolean)
            Dim r As GridRow = TryCast(container, GridRow)
            If r IsNot Nothing Then r.IsDeleted = value
        End Sub

        ''' <summary>Removes the rows marked deleted.</summary>
        Public Sub PurgeDeletedRows()
            For i As Integer = panelRows.Count - 1 To 0 Step -1
                If panelRows(i).IsDeleted Then panelRows.RemoveAt(i)
            Next
        End Sub

        ''' <summary>Makes the column a sort column (ascending), sorts and raises SortChanged.</summary>
        Public Sub AddSort(ByVal column As GridColumn, Optional ByVal direction As SortDirection = SortDirection.Ascending)
            If column Is Nothing Then Exit Sub
            If Not panelSortColumns.Contains(column) Then panelSortColumns.Add(column)
            column.SetSortDirectionQuiet(direction)
            SortAndNotify()
        End Sub

        ''' <summary>Drops the sort; the rows keep their order. No SortChanged.</summary>
        Public Sub ClearSort()
            For Each c As GridColumn In panelSortColumns
                c.SetSortDirectionQuiet(SortDirection.None)
            Next
            panelSortColumns.Clear()
            If superGrid IsNot Nothing Then superGrid.ShowSortGlyphs()
        End Sub

        Friend Sub SortAndNotify()
            SortRows()
            ViewRowsChanged()
            If superGrid IsNot Nothing Then superGrid.RaiseSortChanged()
        End Sub

        ''' <summary>Orders the rows by the sort columns (a stable sort; empty values first).</summary>
        Friend Sub SortRows()
            Dim keys As New List(Of GridColumn)
            For Each c As GridColumn In panelSortColumns
                If c.panel Is Me AndAlso c.SortDirection <> SortDirection.None Then keys.Add(c)
            Next
            If keys.Count = 0 Then Exit Sub
            Dim indexed As New List(Of KeyValuePair(Of Integer, GridRow))
            For i As Integer = 0 To panelRows.Count - 1
                indexed.Add(New KeyValuePair(Of Integer, GridRow)(i, panelRows(i)))
            Next
            indexed.Sort(Function(a, b)
                             For Each c As GridColumn In keys
                                 Dim ci As Integer = c.ColumnIndex
                                 Dim r As Integer = CompareValues(c.Kind, CellValueOf(a.Value, ci), CellValueOf(b.Value, ci))
                                 If c.SortDirection = SortDirection.Descending Then r = -r
                                 If r <> 0 Then Return r
                             Next
                             Return a.Key.CompareTo(b.Key)
                         End Function)
            Dim ordered As New List(Of GridRow)
            For Each kv As KeyValuePair(Of Integer, GridRow) In indexed
                ordered.Add(kv.Value)
            Next
            panelRows.Reorder(ordered)
        End Sub

        Private Shared Function CellValueOf(ByVal r As GridRow, ByVal columnIndex As Integer) As Object
            If columnIndex < 0 OrElse columnIndex >= r.Cells.Count Then Return Nothing
            Return r.Cells(columnIndex).Value
        End Function

        Private Shared Function CompareValues(ByVal kind As EditorKind, ByVal a As Object, ByVal b As Object) As Integer
            Dim aEmpty As Boolean = a Is Nothing OrElse TypeOf a Is DBNull OrElse CStr(a) = ""
            Dim bEmpty As Boolean = b Is Nothing OrElse TypeOf b Is DBNull OrElse CStr(b) = ""
            If aEmpty OrElse bEmpty Then Return If(aEmpty, 0, 1) - If(bEmpty, 0, 1)
            Select Case kind
                Case EditorKind.Check
                    Return GridValues.ToBool(a).CompareTo(GridValues.ToBool(b))
                Case EditorKind.Integer, EditorKind.Double
                    Dim da, db As Double
                    Dim okA As Boolean = Double.TryParse(CStr(a), NumberStyles.Any, CultureInfo.CurrentCulture, da)
                    Dim okB As Boolean = Double.TryParse(CStr(b), NumberStyles.Any, CultureInfo.CurrentCulture, db)
                    If okA AndAlso okB Then Return da.CompareTo(db)
                    If okA <> okB Then Return If(okA, 1, -1)
                Case EditorKind.Date
                    If IsDate(a) AndAlso IsDate(b) Then Return CDate(a).CompareTo(CDate(b))
            End Select
            Return String.Compare(CStr(a), CStr(b), StringComparison.CurrentCultureIgnoreCase)
        End Function

        ' Hooks the collections and cells call into; they keep the grid's view in step.

        Friend Sub BeforeChange()
            If superGrid IsNot Nothing Then superGrid.CommitPendingEdit()
        End Sub

        Friend Sub ViewColumnsChanged()
            If superGrid IsNot Nothing Then superGrid.SyncColumns()
        End Sub

        Friend Sub ViewRowsChanged()
            If superGrid IsNot Nothing Then superGrid.SyncRows()
        End Sub

        Friend Sub RowGone(ByVal r As GridRow)
            If activeGridRow Is r Then activeGridRow = Nothing
        End Sub

        Friend Sub CellValueSet(ByVal cell As GridCell, ByVal oldValue As Object, ByVal newValue As Object)
            If superGrid IsNot Nothing Then superGrid.RaiseCellValueChanged(cell, oldValue, newValue)
        End Sub
    End Class

    ''' <summary>How cell values are shown, read back from an editor and compared.</summary>
    Friend NotInheritable Class GridValues

        Private Sub New()
        End Sub

        Public Shared Function ToBool(ByVal v As Object) As Boolean
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return False
            If TypeOf v Is Boolean Then Return CBool(v)
            If TypeOf v Is String AndAlso Trim(CStr(v)) = "" Then Return False
            Try
                Return CBool(v)
            Catch
                Return False
            End Try
        End Function

        ''' <summary>The text (or, for a check box, the Boolean) a cell shows.</summary>
        Public Shared Function Display(ByVal column As GridColumn, ByVal v As Object) As Object
            If column.Kind = EditorKind.Check Then Return ToBool(v)
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return column.NullString
            If column.Kind = EditorKind.Date Then
                If TypeOf v Is DateTime Then Return CDate(v).ToShortDateString()
                If CStr(v) = "" Then Return column.NullString
            End If
            Return CStr(v)
        End Function

        ''' <summary>The value an edit stores, typed by the column's editor; ok is False for bad input.</summary>
        Public Shared Function Parse(ByVal column As GridColumn, ByVal raw As Object, ByRef ok As Boolean) As Object
            ok = True
            Select Case column.Kind
                Case EditorKind.Check
                    Return ToBool(raw)
                Case EditorKind.Text, EditorKind.Combo
                    If raw Is Nothing Then Return Nothing
                    Return CStr(raw)
            End Select
            Dim s As String = If(raw Is Nothing, "", Trim(CStr(raw)))
            If s = "" Then Return Nothing
            Select Case column.Kind
                Case EditorKind.Integer
                    Dim n As Integer
                    If Integer.TryParse(s, NumberStyles.Integer, CultureInfo.CurrentCulture, n) Then Return n
                Case EditorKind.Double
                    Dim d As Double
                    If Double.TryParse(s, NumberStyles.Float Or NumberStyles.AllowThousands, CultureInfo.CurrentCulture, d) Then Return d
                Case EditorKind.Date
                    If IsDate(s) Then Return CDate(s).Date
            End Select
            ok = False
            Return Nothing
        End Function
    End Class

    '----------------------------------------------------------------------------------------------
    ' Editor controls (Windows Forms controls the grid edits cells with)
    '----------------------------------------------------------------------------------------------

    Public Class GridTextBoxXEditControl
        Inherits DataGridViewTextBoxEditingControl
    End Class

    Public Class GridIntegerInputEditControl
        Inherits DataGridViewTextBoxEditingControl

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar <> "-"c Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub
    End Class

    Public Class GridDoubleInputEditControl
        Inherits DataGridViewTextBoxEditingControl

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            Dim sep As String = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            If Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar <> "-"c AndAlso Not sep.Contains(e.KeyChar) Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub
    End Class

    ''' <summary>Check box columns are ticked in the grid itself; this is the column's EditControl.</summary>
    Public Class GridCheckBoxXEditControl
        Inherits CheckBox
    End Class

    ''' <summary>A drop-down list; the column's EditControl holds the Items its cells offer.</summary>
    Public Class GridComboBoxExEditControl
        Inherits ComboBox
        Implements IDataGridViewEditingControl

        Private grid As DataGridView
        Private rowIdx As Integer
        Private changed As Boolean
        Private settingValue As Boolean

        Public Sub New()
            DropDownStyle = ComboBoxStyle.DropDownList
        End Sub

        Public Property EditingControlDataGridView As DataGridView Implements IDataGridViewEditingControl.EditingControlDataGridView
            Get
                Return grid
            End Get
            Set(ByVal value As DataGridView)
                grid = value
            End Set
        End Property

        Public Property EditingControlFormattedValue As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue
            Get
                Return Text
            End Get
            Set(ByVal value As Object)
                settingValue = True
                Dim s As String = If(value Is Nothing, "", CStr(value))
                SelectedIndex = Items.IndexOf(s)
                settingValue = False
            End Set
        End Property

        Public Property EditingControlRowIndex As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex
            Get
                Return rowIdx
            End Get
            Set(ByVal value As Integer)
                rowIdx = value
            End Set
        End Property

        Public Property EditingControlValueChanged As Boolean Implements IDataGridViewEditingControl.EditingControlValueChanged
            Get
                Return changed
            End Get
            Set(ByVal value As Boolean)
                changed = value
            End Set
        End Property

        Public ReadOnly Property EditingPanelCursor As Cursor Implements IDataGridViewEditingControl.EditingPanelCursor
            Get
                Return Cursors.Default
            End Get
        End Property

        Public ReadOnly Property RepositionEditingControlOnValueChange As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange
            Get
                Return False
            End Get
        End Property

        Public Sub ApplyCellStyleToEditingControl(ByVal style As DataGridViewCellStyle) Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
            Font = style.Font
        End Sub

        Public Function EditingControlWantsInputKey(ByVal keyData As Keys, ByVal dataGridViewWantsInputKey As Boolean) As Boolean Implements IDataGridViewEditingControl.EditingControlWantsInputKey
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.End, Keys.F4
                    Return True
            End Select
            Return Not dataGridViewWantsInputKey
        End Function

        Public Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
            Return Text
        End Function

        Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If settingValue OrElse grid Is Nothing Then Exit Sub
            changed = True
            Try
                grid.NotifyCurrentCellDirty(True)
            Catch
                ' Mono's grid has no dirty notice; it stores the editor's value when the edit ends.
            End Try
        End Sub
    End Class

    ''' <summary>A date picker; its check box cleared means an empty cell.</summary>
    Public Class GridDateTimePickerEditControl
        Inherits DateTimePicker
        Implements IDataGridViewEditingControl

        Private grid As DataGridView
        Private rowIdx As Integer
        Private changed As Boolean
        Private settingValue As Boolean

        Public Sub New()
            Format = DateTimePickerFormat.Short
            ShowCheckBox = True
        End Sub

        Public Property EditingControlDataGridView As DataGridView Implements IDataGridViewEditingControl.EditingControlDataGridView
            Get
                Return grid
            End Get
            Set(ByVal value As DataGridView)
                grid = value
            End Set
        End Property

        Public Property EditingControlFormattedValue As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue
            Get
                Return GetEditingControlFormattedValue(DataGridViewDataErrorContexts.Formatting)
            End Get
            Set(ByVal value As Object)
                settingValue = True
                Dim s As String = If(value Is Nothing, "", Trim(CStr(value)))
                If s <> "" AndAlso IsDate(s) Then
                    Me.Value = CDate(s)
                    Checked = True
                Else
                    Me.Value = Date.Today
                    Checked = False
                End If
                settingValue = False
            End Set
        End Property

        Public Property EditingControlRowIndex As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex
            Get
                Return rowIdx
            End Get
            Set(ByVal value As Integer)
                rowIdx = value
            End Set
        End Property

        Public Property EditingControlValueChanged As Boolean Implements IDataGridViewEditingControl.EditingControlValueChanged
            Get
                Return changed
            End Get
            Set(ByVal value As Boolean)
                changed = value
            End Set
        End Property

        Public ReadOnly Property EditingPanelCursor As Cursor Implements IDataGridViewEditingControl.EditingPanelCursor
            Get
                Return Cursors.Default
            End Get
        End Property

        Public ReadOnly Property RepositionEditingControlOnValueChange As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange
            Get
                Return False
            End Get
        End Property

        Public Sub ApplyCellStyleToEditingControl(ByVal style As DataGridViewCellStyle) Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
            Font = style.Font
        End Sub

        Public Function EditingControlWantsInputKey(ByVal keyData As Keys, ByVal dataGridViewWantsInputKey As Boolean) As Boolean Implements IDataGridViewEditingControl.EditingControlWantsInputKey
            Select Case keyData And Keys.KeyCode
                Case Keys.Left, Keys.Right, Keys.Up, Keys.Down, Keys.Home, Keys.End, Keys.PageUp, Keys.PageDown, Keys.Space, Keys.F4
                    Return True
            End Select
            Return Not dataGridViewWantsInputKey
        End Function

        Public Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
            If Not Checked Then Return ""
            Return Value.ToShortDateString()
        End Function

        Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit
        End Sub

        Protected Overrides Sub OnValueChanged(ByVal e As EventArgs)
            MyBase.OnValueChanged(e)
            If settingValue OrElse grid Is Nothing Then Exit Sub
            changed = True
            Try
                grid.NotifyCurrentCellDirty(True)
            Catch
                ' Mono's grid has no dirty notice; it stores the editor's value when the edit ends.
            End Try
        End Sub
    End Class

    ''' <summary>The DataGridView cell of every column but check boxes: text, edited with the column's editor.</summary>
    Friend Class GridViewCell
        Inherits DataGridViewTextBoxCell

        Private ReadOnly Property Column As GridColumn
            Get
                If OwningColumn Is Nothing Then Return Nothing
                Return TryCast(OwningColumn.Tag, GridColumn)
            End Get
        End Property

        Public Overrides ReadOnly Property EditType As Type
            Get
                Dim gc As GridColumn = Column
                If gc Is Nothing Then Return GetType(GridTextBoxXEditControl)
                Select Case gc.Kind
                    Case EditorKind.Combo : Return GetType(GridComboBoxExEditControl)
                    Case EditorKind.Date : Return GetType(GridDateTimePickerEditControl)
                    Case EditorKind.Integer : Return GetType(GridIntegerInputEditControl)
                    Case EditorKind.Double : Return GetType(GridDoubleInputEditControl)
                End Select
                Return GetType(GridTextBoxXEditControl)
            End Get
        End Property

        ' Mono's text box cell puts its own text box in the grid when it initialises an editor.
        Private Shared ReadOnly onMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing

        Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
            Dim editor As IDataGridViewEditingControl = TryCast(DataGridView.EditingControl, IDataGridViewEditingControl)
            Dim ownEditor As Boolean = TypeOf editor Is GridComboBoxExEditControl OrElse TypeOf editor Is GridDateTimePickerEditControl
            If ownEditor AndAlso onMono Then
                editor.EditingControlDataGridView = DataGridView
                editor.EditingControlRowIndex = rowIndex
                editor.ApplyCellStyleToEditingControl(dataGridViewCellStyle)
            Else
                MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
            End If
            Dim gc As GridColumn = Column
            Dim combo As GridComboBoxExEditControl = TryCast(DataGridView.EditingControl, GridComboBoxExEditControl)
            If combo IsNot Nothing Then
                combo.Items.Clear()
                Dim source As ComboBox = If(gc Is Nothing, Nothing, TryCast(gc.EditControl, ComboBox))
                If source IsNot Nothing Then
                    For Each it As Object In source.Items
                        combo.Items.Add(it)
                    Next
                End If
                combo.EditingControlFormattedValue = initialFormattedValue
            End If
            Dim picker As GridDateTimePickerEditControl = TryCast(DataGridView.EditingControl, GridDateTimePickerEditControl)
            If picker IsNot Nothing Then
                picker.EditingControlFormattedValue = initialFormattedValue
            End If
        End Sub
    End Class

    '----------------------------------------------------------------------------------------------
    ' The control
    '----------------------------------------------------------------------------------------------

    ''' <summary>
    ''' Shows PrimaryGrid in a DataGridView (virtual mode: the view reads and writes the panel's
    ''' cells). A click on a column header sorts by that column (again: the other way) and raises
    ''' SortChanged; an edit raises CellValidating, then the cell's CellValueChanged.
    ''' </summary>
    Public Class SuperGridControl
        Inherits Control

        Private WithEvents view As DataGridView
        Private ReadOnly panel As GridPanel
        Private syncing As Boolean
        Private inViewEvent As Integer
        Private resortPending As Boolean

        Public Event ColumnHeaderClick As EventHandler(Of GridColumnHeaderClickEventArgs)
        Public Event SortChanged As EventHandler(Of GridEventArgs)
        Public Event CellValidating As EventHandler(Of GridCellValidatingEventArgs)
        Public Event CellValueChanged As EventHandler(Of GridCellValueChangedEventArgs)
        Public Event RowClick As EventHandler(Of GridRowClickEventArgs)
        Public Event CellClick As EventHandler(Of GridCellClickEventArgs)

        Public Sub New()
            panel = New GridPanel()
            panel.superGrid = Me
            view = New DataGridView()
            view.Dock = DockStyle.Fill
            view.VirtualMode = True
            view.AllowUserToAddRows = False
            view.AllowUserToDeleteRows = False
            view.AllowUserToResizeRows = False
            view.AutoGenerateColumns = False
            view.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            view.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            view.BackgroundColor = Color.White
            view.BorderStyle = BorderStyle.None
            view.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            view.ColumnHeadersHeight = 24
            Controls.Add(view)
        End Sub

        Public ReadOnly Property PrimaryGrid As GridPanel
            Get
                Return panel
            End Get
        End Property

        Public Property DefaultVisualStyles As New Style.GridVisualStyles
        Public Property ExpandButtonType As ExpandButtonType
        Public Property FilterExprColors As New FilterExprColors
        Public Property LicenseKey As String

        ' ---- from the panel to the view ----

        Friend Sub CommitPendingEdit()
            If inViewEvent = 0 AndAlso Not syncing AndAlso view.IsCurrentCellInEditMode Then
                Try
                    view.EndEdit()
                Catch
                End Try
            End If
        End Sub

        Private Sub ApplySettings()
            ' Only SyncColumns calls this, so a panel setting changed once the columns exist shows
            ' only after the next column change or handle creation, unlike DotNetBar, whose grid
            ' repaints when such a setting changes.
            view.RowTemplate.Height = Math.Max(panel.DefaultRowHeight, 4)
            view.RowHeadersVisible = panel.ActiveRowIndicatorStyle <> ActiveRowIndicatorStyle.Never
            If panel.RowHeaderWidth >= 4 Then view.RowHeadersWidth = panel.RowHeaderWidth
            view.MultiSelect = panel.MultiSelect
            Select Case panel.GridLines
                Case GridLines.None : view.CellBorderStyle = DataGridViewCellBorderStyle.None
                Case GridLines.Horizontal : view.CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal
                Case GridLines.Vertical : view.CellBorderStyle = DataGridViewCellBorderStyle.SingleVertical
                Case Else : view.CellBorderStyle = DataGridViewCellBorderStyle.Single
            End Select
            If panel.UseAlternateRowStyle Then
                ' A fixed pale colour is used whatever the visual styles say, unlike DotNetBar,
                ' which takes the look of alternate rows from the grid's visual styles.
                view.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(245, 248, 255)
            Else
                view.AlternatingRowsDefaultCellStyle.BackColor = Color.Empty
            End If
            ' Only the font of the column headers' Default style is used; their colours and other
            ' states are not, unlike DotNetBar, which paints the headers from those styles.
            Dim headerFont As Font = panel.DefaultVisualStyles.ColumnHeaderStyles.Default.Font
            If headerFont IsNot Nothing Then view.ColumnHeadersDefaultCellStyle.Font = headerFont
        End Sub

        ''' <summary>Rebuilds the view's columns from the panel's, then its rows.</summary>
        Friend Sub SyncColumns()
            syncing = True
            Try
                ApplySettings()
                view.Rows.Clear()
                view.Columns.Clear()
                ' Only the panel's Fill mode is honoured; the other panel modes and each column's
                ' own AutoSizeMode leave the set Width, unlike DotNetBar, which sizes such columns
                ' to their cells or header.
                Dim fill As Boolean = panel.ColumnAutoSizeMode = ColumnAutoSizeMode.Fill
                For Each gc As GridColumn In panel.Columns
                    Dim dc As DataGridViewColumn
                    If gc.Kind = EditorKind.Check Then
                        dc = New DataGridViewCheckBoxColumn()
                        dc.ValueType = GetType(Boolean)
                    Else
                        dc = New DataGridViewColumn(New GridViewCell())
                        dc.ValueType = GetType(String)
                    End If
                    dc.Tag = gc
                    dc.Name = gc.Name
                    dc.HeaderText = gc.ShownHeader
                    dc.ReadOnly = gc.ReadOnly
                    dc.SortMode = DataGridViewColumnSortMode.Programmatic
                    dc.MinimumWidth = Math.Max(2, gc.MinimumWidth)
                    ' The view's widths are never copied back, so GridColumn.Width keeps its set
                    ' value and each rebuild undoes widths the user dragged, unlike DotNetBar,
                    ' where Width follows the user's resize.
                    dc.Width = Math.Max(dc.MinimumWidth, gc.Width)
                    If fill Then
                        dc.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                        dc.FillWeight = Math.Max(1, gc.FillWeight)
                    End If
                    Select Case gc.CellStyles.Default.Alignment
                        Case Style.Alignment.MiddleCenter, Style.Alignment.TopCenter, Style.Alignment.BottomCenter
                            dc.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        Case Style.Alignment.MiddleRight, Style.Alignment.TopRight, Style.Alignment.BottomRight
                            dc.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    End Select
                    view.Columns.Add(dc)
                Next
                ' Display order: by DisplayIndex, ties by position.
                Dim ordered As List(Of GridColumn) = panel.Columns.OrderBy(Function(c) c.DisplayIndex).ThenBy(Function(c) c.ColumnIndex).ToList()
                For i As Integer = 0 To ordered.Count - 1
                    view.Columns(ordered(i).ColumnIndex).DisplayIndex = i
                Next
            Finally
                syncing = False
            End Try
            SyncRows()
        End Sub

        ''' <summary>Gives the view as many rows as the panel, keeps the active row current.</summary>
        Friend Sub SyncRows()
            syncing = True
            Try
                view.Rows.Clear()
                If view.Columns.Count > 0 AndAlso panel.Rows.Count > 0 Then
                    view.RowCount = panel.Rows.Count
                End If
                If panel.ActiveRow Is Nothing AndAlso panel.InitialActiveRow = RelativeRow.First AndAlso panel.Rows.Count > 0 Then
                    panel.SetActiveRowQuiet(panel.Rows(0))
                End If
            Finally
                syncing = False
            End Try
            ShowActiveRow()
            ShowSortGlyphs()
            view.Invalidate()
        End Sub

        ''' <summary>Makes the active row's cell the view's current cell (or none).</summary>
        Friend Sub ShowActiveRow()
            If syncing Then Exit Sub
            syncing = True
            Try
                Dim r As GridRow = panel.ActiveRow
                Dim idx As Integer = If(r Is Nothing, -1, r.Index)
                If idx < 0 OrElse idx >= view.RowCount OrElse view.Columns.Count = 0 Then
                    If view.CurrentCell IsNot Nothing Then view.CurrentCell = Nothing
                    view.ClearSelection()
                Else
                    Dim col As Integer = If(view.CurrentCell Is Nothing, -1, view.CurrentCell.ColumnIndex)
                    If col < 0 OrElse Not view.Columns(col).Visible Then
                        col = view.Columns.GetFirstColumn(DataGridViewElementStates.Visible).Index
                    End If
                    If view.CurrentCell Is Nothing OrElse view.CurrentCell.RowIndex <> idx Then
                        view.CurrentCell = view.Rows(idx).Cells(col)
                    End If
                    view.Rows(idx).Selected = True
                End If
            Catch
                ' The view cannot move its current cell now (e.g. while it is being laid out).
            Finally
                syncing = False
            End Try
        End Sub

        Friend Sub ShowSortGlyphs()
            For Each dc As DataGridViewColumn In view.Columns
                Dim gc As GridColumn = TryCast(dc.Tag, GridColumn)
                Dim glyph As SortOrder = SortOrder.None
                If gc IsNot Nothing AndAlso panel.SortColumns.Contains(gc) Then
                    If gc.SortDirection = SortDirection.Ascending Then glyph = SortOrder.Ascending
                    If gc.SortDirection = SortDirection.Descending Then glyph = SortOrder.Descending
                End If
                dc.HeaderCell.SortGlyphDirection = glyph
            Next
        End Sub

        Friend Sub RaiseSortChanged()
            RaiseEvent SortChanged(Me, New GridEventArgs(panel))
        End Sub

        Friend Sub RaiseCellValueChanged(ByVal cell As GridCell, ByVal oldValue As Object, ByVal newValue As Object)
            RaiseEvent CellValueChanged(Me, New GridCellValueChangedEventArgs(panel, cell, oldValue, newValue))
            view.Invalidate()
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            SyncColumns()
        End Sub

        ' ---- from the view to the panel ----

        Private Function ColumnOf(ByVal viewColumn As Integer) As GridColumn
            If viewColumn < 0 OrElse viewColumn >= view.Columns.Count Then Return Nothing
            Return TryCast(view.Columns(viewColumn).Tag, GridColumn)
        End Function

        Private Function RowOf(ByVal viewRow As Integer) As GridRow
            If viewRow < 0 OrElse viewRow >= panel.Rows.Count Then Return Nothing
            Return panel.Rows(viewRow)
        End Function

        Private Function CellOf(ByVal viewRow As Integer, ByVal viewColumn As Integer) As GridCell
            Dim r As GridRow = RowOf(viewRow)
            Dim gc As GridColumn = ColumnOf(viewColumn)
            If r Is Nothing OrElse gc Is Nothing OrElse gc.ColumnIndex < 0 Then Return Nothing
            r.Cells.Pad(gc.ColumnIndex + 1)
            Return r.Cells(gc.ColumnIndex)
        End Function

        Private Sub view_CellValueNeeded(ByVal sender As Object, ByVal e As DataGridViewCellValueEventArgs) Handles view.CellValueNeeded
            Dim cell As GridCell = CellOf(e.RowIndex, e.ColumnIndex)
            If cell Is Nothing Then Exit Sub
            e.Value = GridValues.Display(ColumnOf(e.ColumnIndex), cell.Value)
        End Sub

        Private Sub view_CellValuePushed(ByVal sender As Object, ByVal e As DataGridViewCellValueEventArgs) Handles view.CellValuePushed
            If syncing Then Exit Sub
            Dim cell As GridCell = CellOf(e.RowIndex, e.ColumnIndex)
            If cell Is Nothing Then Exit Sub
            Dim gc As GridColumn = ColumnOf(e.ColumnIndex)
            Dim ok As Boolean
            Dim newValue As Object = GridValues.Parse(gc, e.Value, ok)
            If Not ok Then Exit Sub
            inViewEvent += 1
            Try
                panel.SetActiveRowQuiet(cell.GridRow)
                Dim args As New GridCellValidatingEventArgs(panel, cell, newValue)
                RaiseEvent CellValidating(Me, args)
                If args.Cancel Then Exit Sub
                cell.Value = args.Value
            Finally
                inViewEvent -= 1
            End Try
            If panel.KeepRowsSorted AndAlso panel.SortColumns.Count > 0 AndAlso Not resortPending Then
                ' The view cannot change its rows while it is storing an edit: sort afterwards.
                resortPending = True
                If IsHandleCreated Then
                    BeginInvoke(New MethodInvoker(AddressOf ResortAfterEdit))
                Else
                    ResortAfterEdit()
                End If
            End If
        End Sub

        Private Sub ResortAfterEdit()
            resortPending = False
            If view.IsCurrentCellInEditMode Then view.EndEdit()
            panel.SortRows()
            SyncRows()
        End Sub

        Private Sub view_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles view.CurrentCellDirtyStateChanged
            ' A tick counts at once, not only when the cell is left.
            If view.IsCurrentCellDirty AndAlso TypeOf view.CurrentCell Is DataGridViewCheckBoxCell Then
                view.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        End Sub

        Private Sub view_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles view.CellContentClick
            ' Mono ticks a check box in an edit that ends only when the cell is left: end it now.
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
            If Not TypeOf view.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn Then Exit Sub
            If IsHandleCreated Then
                BeginInvoke(New MethodInvoker(AddressOf EndCheckBoxEdit))
            Else
                EndCheckBoxEdit()
            End If
        End Sub

        Private Sub EndCheckBoxEdit()
            If view.IsCurrentCellInEditMode AndAlso TypeOf view.CurrentCell Is DataGridViewCheckBoxCell Then view.EndEdit()
        End Sub

        Private Sub view_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles view.CurrentCellChanged
            If syncing Then Exit Sub
            If view.CurrentCell Is Nothing Then
                panel.SetActiveRowQuiet(Nothing)
            Else
                panel.SetActiveRowQuiet(RowOf(view.CurrentCell.RowIndex))
            End If
        End Sub

        Private Sub view_CellMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles view.CellMouseClick
            If e.RowIndex < 0 Then Exit Sub
            Dim r As GridRow = RowOf(e.RowIndex)
            If r Is Nothing Then Exit Sub
            panel.SetActiveRowQuiet(r)
            Dim rect As Rectangle
            If e.ColumnIndex < 0 Then
                rect = view.GetRowDisplayRectangle(e.RowIndex, False)
            Else
                rect = view.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False)
            End If
            Dim mouse As New MouseEventArgs(e.Button, e.Clicks, rect.X + e.X + view.Left, rect.Y + e.Y + view.Top, e.Delta)
            inViewEvent += 1
            Try
                RaiseEvent RowClick(Me, New GridRowClickEventArgs(panel, r, mouse))
                Dim cell As GridCell = CellOf(e.RowIndex, e.ColumnIndex)
                If cell IsNot Nothing Then RaiseEvent CellClick(Me, New GridCellClickEventArgs(panel, cell, mouse))
            Finally
                inViewEvent -= 1
            End Try
            ' A click on a cell edits it in place (check boxes tick themselves).
            Dim gc As GridColumn = ColumnOf(e.ColumnIndex)
            If e.Button = MouseButtons.Left AndAlso gc IsNot Nothing AndAlso gc.Kind <> EditorKind.Check AndAlso Not gc.ReadOnly _
                AndAlso view.CurrentCell IsNot Nothing AndAlso view.CurrentCell.RowIndex = e.RowIndex AndAlso view.CurrentCell.ColumnIndex = e.ColumnIndex _
                AndAlso Not view.IsCurrentCellInEditMode Then
                view.BeginEdit(True)
            End If
        End Sub

        Private Sub view_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles view.ColumnHeaderMouseClick
            Dim gc As GridColumn = ColumnOf(e.ColumnIndex)
            If gc Is Nothing Then Exit Sub
            ' Header cells sit at the top of the view; e.X and e.Y are within the header cell.
            Dim rect As Rectangle = view.GetColumnDisplayRectangle(e.ColumnIndex, False)
            Dim mouse As New MouseEventArgs(e.Button, e.Clicks, rect.X + e.X + view.Left, e.Y + view.Top, e.Delta)
            RaiseEvent ColumnHeaderClick(Me, New GridColumnHeaderClickEventArgs(panel, gc, mouse))
            If e.Button = MouseButtons.Left Then SortByHeader(gc)
        End Sub

        ''' <summary>What a left click on a header does: sort by the column, or the other way if it already is.</summary>
        Private Sub SortByHeader(ByVal gc As GridColumn)
            If view.IsCurrentCellInEditMode Then view.EndEdit()
            If panel.SortColumns.Count = 1 AndAlso panel.SortColumns(0) Is gc AndAlso gc.SortDirection = SortDirection.Ascending Then
                gc.SortDirection = SortDirection.Descending
            Else
                panel.ClearSort()
                panel.AddSort(gc, SortDirection.Ascending)
            End If
        End Sub

        Private Sub view_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles view.DataError
            e.ThrowException = False
        End Sub

        Private Sub view_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles view.CellFormatting
            Dim gc As GridColumn = ColumnOf(e.ColumnIndex)
            Dim r As GridRow = RowOf(e.RowIndex)
            If gc Is Nothing OrElse r Is Nothing Then Exit Sub
            Dim s As DataGridViewCellStyle = e.CellStyle
            ApplyStyle(s, DefaultVisualStyles.CellStyles.Default)
            ApplyStyle(s, panel.DefaultVisualStyles.CellStyles.Default)
            ApplyStyle(s, gc.CellStyles.Default)
            ApplyStyle(s, r.CellStyles.Default)
            Dim cell As GridCell = CellOf(e.RowIndex, e.ColumnIndex)
            Dim v As Object = If(cell Is Nothing, Nothing, cell.Value)
            If v Is Nothing OrElse (TypeOf v Is String AndAlso CStr(v) = "") Then
                ApplyBack(s, panel.DefaultVisualStyles.CellStyles.Empty)
                ApplyBack(s, gc.CellStyles.Empty)
            End If
            Dim sel As Color = Color.Empty
            ' Only the opaque Color1 of these Selected styles counts, and selected text keeps the
            ' cell's normal colour, unlike DotNetBar, which also applies a Selected style's
            ' TextColor to selected cells.
            For Each st As Style.CellVisualStyle In {panel.DefaultVisualStyles.CellStyles.Selected, panel.DefaultVisualStyles.RowStyles.Selected, gc.CellStyles.Selected}
                If Usable(st.Background.Color1) Then sel = st.Background.Color1
            Next
            If Usable(sel) Then
                s.SelectionBackColor = sel
                s.SelectionForeColor = s.ForeColor
            End If
        End Sub

        ''' <summary>
        ''' A colour counts only when it is fully opaque; translucent colours are skipped and Color2
        ''' is never read, unlike DotNetBar, which draws a Background as a gradient from Color1 to
        ''' Color2.
        ''' </summary>
        Private Shared Function Usable(ByVal c As Color) As Boolean
            Return Not c.IsEmpty AndAlso c.A = 255
        End Function

        Private Shared Sub ApplyBack(ByVal s As DataGridViewCellStyle, ByVal st As Style.CellVisualStyle)
            If Usable(st.Background.Color1) Then s.BackColor = st.Background.Color1
        End Sub

        Private Shared Sub ApplyStyle(ByVal s As DataGridViewCellStyle, ByVal st As Style.CellVisualStyle)
            If st.Font IsNot Nothing Then s.Font = st.Font
            If Usable(st.TextColor) Then s.ForeColor = st.TextColor
            ApplyBack(s, st)
            Select Case st.Alignment
                Case Style.Alignment.TopLeft : s.Alignment = DataGridViewContentAlignment.TopLeft
                Case Style.Alignment.TopCenter : s.Alignment = DataGridViewContentAlignment.TopCenter
                Case Style.Alignment.TopRight : s.Alignment = DataGridViewContentAlignment.TopRight
                Case Style.Alignment.MiddleLeft : s.Alignment = DataGridViewContentAlignment.MiddleLeft
                Case Style.Alignment.MiddleCenter : s.Alignment = DataGridViewContentAlignment.MiddleCenter
                Case Style.Alignment.MiddleRight : s.Alignment = DataGridViewContentAlignment.MiddleRight
                Case Style.Alignment.BottomLeft : s.Alignment = DataGridViewContentAlignment.BottomLeft
                Case Style.Alignment.BottomCenter : s.Alignment = DataGridViewContentAlignment.BottomCenter
                Case Style.Alignment.BottomRight : s.Alignment = DataGridViewContentAlignment.BottomRight
            End Select
            Dim m As Style.Padding = st.Margin
            Dim p As Style.Padding = st.Padding
            Dim l As Integer = m.Left + p.Left, t As Integer = m.Top + p.Top
            Dim rt As Integer = m.Right + p.Right, b As Integer = m.Bottom + p.Bottom
            If l <> 0 OrElse t <> 0 OrElse rt <> 0 OrElse b <> 0 Then
                s.Padding = New System.Windows.Forms.Padding(l, t, rt, b)
            End If
        End Sub

        Private Sub view_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles view.Paint
            ' The panel's NoRowsText in an empty grid.
            If panel.Rows.Count > 0 OrElse String.IsNullOrEmpty(panel.NoRowsText) Then Exit Sub
            Dim top As Integer = If(view.ColumnHeadersVisible, view.ColumnHeadersHeight, 0)
            Dim area As New Rectangle(0, top + 8, view.ClientSize.Width, Math.Max(view.ClientSize.Height - top - 8, 0))
            TextRenderer.DrawText(e.Graphics, panel.NoRowsText, view.Font, area, Color.Gray, TextFormatFlags.HorizontalCenter Or TextFormatFlags.Top Or TextFormatFlags.WordBreak)
        End Sub
    End Class

End Namespace
