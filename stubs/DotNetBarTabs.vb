' Stand-in for DevComponents.DotNetBar's SuperTabControl, SuperTabItem, SuperTabControlPanel and
' ColorPickerButton (outside code that no registry serves). The tab control draws its tabs in a strip
' (on the left or along the top) and shows the selected tab's panel; the panels are its child
' controls. The colour picker is a button that opens a ColorDialog.
Namespace DevComponents.DotNetBar

    Public Class SuperTabItem
        Inherits BaseItem

        Private _attachedControl As Control

        ''' <summary>The panel shown while this tab is selected.</summary>
        Public Property AttachedControl As Control
            Get
                Return _attachedControl
            End Get
            Set(value As Control)
                _attachedControl = value
                Changed()
            End Set
        End Property

        Public Property GlobalItem As Boolean
    End Class

    Public Class SuperTabControlPanel
        Inherits Panel

        Public Property TabItem As SuperTabItem
    End Class

    ''' <summary>The close and menu boxes of the tab strip; not drawn here.</summary>
    Public Class SuperTabControlBox
        Inherits BaseItem

        Public ReadOnly Property CloseBox As New BaseItem
        Public ReadOnly Property MenuBox As New BaseItem
    End Class

    Public Class SuperTabControl
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize, IItemOwner

        Private Const TabHeight As Integer = 24

        Private ReadOnly _tabs As SubItemsCollection
        Private _selectedTabIndex As Integer
        Private _tabAlignment As eTabStripAlignment = eTabStripAlignment.Top
        Private _fixedTabSize As Size

        Public Sub New()
            _tabs = New SubItemsCollection(Me)
            DoubleBuffered = True
            SetStyle(ControlStyles.ResizeRedraw, True)
        End Sub

        Public ReadOnly Property Tabs As SubItemsCollection
            Get
                Return _tabs
            End Get
        End Property

        Public ReadOnly Property ControlBox As New SuperTabControlBox
        ''' <summary>
        ''' This value is only stored, so tabs here cannot be dragged to a new place, unlike
        ''' DotNetBar, where it lets the user reorder tabs by dragging them.
        ''' </summary>
        Public Property ReorderTabsEnabled As Boolean
        Public Property SelectedTabFont As Font
        Public Property TabFont As Font

        ''' <summary>Width of the tabs (a 0 width sizes them to fit).</summary>
        Public Property FixedTabSize As Size
            Get
                Return _fixedTabSize
            End Get
            Set(value As Size)
                ' Only Width is ever read; tabs stay TabHeight (24) tall whatever Height holds,
                ' unlike DotNetBar, where a non-zero Height fixes the tab height as well.
                _fixedTabSize = value
                UpdateLayout()
            End Set
        End Property

        Public Property TabAlignment As eTabStripAlignment
            Get
                Return _tabAlignment
            End Get
            Set(value As eTabStripAlignment)
                _tabAlignment = value
                UpdateLayout()
            End Set
        End Property

        Public Property SelectedTabIndex As Integer
            Get
                Return _selectedTabIndex
            End Get
            Set(value As Integer)
                ' The value is stored without a range check or any event, unlike DotNetBar, which
                ' raises SelectedTabChanged. An index that is out of range or points to a hidden
                ' tab shows the first visible tab instead.
                _selectedTabIndex = value
                UpdateLayout()
            End Set
        End Property

        Private Function VisibleTabs() As List(Of SuperTabItem)
            Return _tabs.OfType(Of SuperTabItem)().Where(Function(t) t.Visible).ToList()
        End Function

        Private Function SelectedTab() As SuperTabItem
            If _selectedTabIndex >= 0 AndAlso _selectedTabIndex < _tabs.Count Then
                Dim t = TryCast(_tabs(_selectedTabIndex), SuperTabItem)
                If t IsNot Nothing AndAlso t.Visible Then Return t
            End If
            Return VisibleTabs().FirstOrDefault()
        End Function

        Private ReadOnly Property StripWidth As Integer
            Get
                If _fixedTabSize.Width > 0 Then Return _fixedTabSize.Width
                Return 120
            End Get
        End Property

        ''' <summary>The area beside the tab strip, where the selected panel is docked.</summary>
        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                If _tabAlignment = eTabStripAlignment.Left Then
                    Return New Rectangle(StripWidth + 2, 0, Math.Max(0, Width - StripWidth - 2), Height)
                End If
                Return New Rectangle(0, TabHeight + 2, Width, Math.Max(0, Height - TabHeight - 2))
            End Get
        End Property

        Private Function TabBounds() As List(Of KeyValuePair(Of SuperTabItem, Rectangle))
            Dim result As New List(Of KeyValuePair(Of SuperTabItem, Rectangle))
            Dim pos As Integer = 0
            For Each t In VisibleTabs()
                Dim r As Rectangle
                If _tabAlignment = eTabStripAlignment.Left Then
                    r = New Rectangle(0, pos, StripWidth, TabHeight)
                    pos += TabHeight
                Else
                    Dim w = If(_fixedTabSize.Width > 0, _fixedTabSize.Width, TextRenderer.MeasureText(If(t.Text, ""), TabOrSelectedFont(True)).Width + 16)
                    r = New Rectangle(pos, 0, w, TabHeight)
                    pos += w
                End If
                result.Add(New KeyValuePair(Of SuperTabItem, Rectangle)(t, r))
            Next
            Return result
        End Function

        Private Function TabOrSelectedFont(selected As Boolean) As Font
            If selected AndAlso SelectedTabFont IsNot Nothing Then Return SelectedTabFont
            If TabFont IsNot Nothing Then Return TabFont
            Return Font
        End Function

        ''' <summary>Shows the selected tab's panel over the content area and hides the others.</summary>
        Private Sub ArrangePanels()
            Dim selected = SelectedTab()
            For Each t In _tabs.OfType(Of SuperTabItem)()
                Dim c = t.AttachedControl
                If c Is Nothing Then Continue For
                If t Is selected Then
                    c.Bounds = DisplayRectangle
                    c.Visible = True
                    c.BringToFront()
                Else
                    c.Visible = False
                End If
            Next
        End Sub

        Private Sub UpdateLayout()
            ArrangePanels()
            PerformLayout()
            Invalidate()
        End Sub

        Private Sub TabsChanged() Implements IItemOwner.ItemsChanged
            UpdateLayout()
        End Sub

        Protected Overrides Sub OnLayout(levent As LayoutEventArgs)
            MyBase.OnLayout(levent)
            ArrangePanels()
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            ArrangePanels()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            Dim selected = SelectedTab()
            If _tabAlignment = eTabStripAlignment.Left Then
                g.FillRectangle(SystemBrushes.ControlLight, 0, 0, StripWidth, Height)
            Else
                g.FillRectangle(SystemBrushes.ControlLight, 0, 0, Width, TabHeight)
            End If
            For Each kv In TabBounds()
                Dim isSelected = kv.Key Is selected
                If isSelected Then g.FillRectangle(SystemBrushes.Window, kv.Value)
                g.DrawRectangle(SystemPens.ControlDark, kv.Value.X, kv.Value.Y, kv.Value.Width - 1, kv.Value.Height - 1)
                TextRenderer.DrawText(g, kv.Key.Text, TabOrSelectedFont(isSelected), Rectangle.Inflate(kv.Value, -6, 0), SystemColors.ControlText,
                                      TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            Next
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            For Each kv In TabBounds()
                If kv.Value.Contains(e.Location) Then
                    SelectedTabIndex = _tabs.IndexOf(kv.Key)
                    Exit For
                End If
            Next
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            UpdateLayout()
        End Sub
    End Class

    ''' <summary>A button showing the selected colour; clicking it opens a ColorDialog to pick another.</summary>
    Public Class ColorPickerButton
        Inherits Button

        Private _selectedColor As Color = Color.Empty

        Public Event SelectedColorChanged As EventHandler

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        ''' <summary>Raises SelectedColorChanged when the colour changes, from the dialog or from code.</summary>
        Public Property SelectedColor As Color
            Get
                Return _selectedColor
            End Get
            Set(value As Color)
                If value = _selectedColor Then Return
                _selectedColor = value
                Invalidate()
                RaiseEvent SelectedColorChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>Where the selected colour is drawn on the button.</summary>
        Public Property SelectedColorImageRectangle As Rectangle = New Rectangle(2, 2, 12, 12)

        Public Property TextColor As Color
            Get
                Return ForeColor
            End Get
            Set(value As Color)
                ForeColor = value
            End Set
        End Property

        Public Property ColorTable As eButtonColor
        Public Property FadeEffect As Boolean
        Public Property Style As eDotNetBarStyle
        Public Property ThemeAware As Boolean

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            ' A click goes straight to the standard ColorDialog, unlike DotNetBar, whose button
            ' first drops down a palette of colours.
            Using dlg As New ColorDialog()
                If Not _selectedColor.IsEmpty Then dlg.Color = _selectedColor
                If dlg.ShowDialog(FindForm()) = DialogResult.OK Then SelectedColor = dlg.Color
            End Using
        End Sub

        Protected Overrides Sub OnPaint(pevent As PaintEventArgs)
            MyBase.OnPaint(pevent)
            If _selectedColor.IsEmpty Then Return
            Dim r = SelectedColorImageRectangle
            r.Offset(3, 3)
            Using b As New SolidBrush(_selectedColor)
                pevent.Graphics.FillRectangle(b, r)
            End Using
            pevent.Graphics.DrawRectangle(Pens.Gray, r)
        End Sub
    End Class

End Namespace
