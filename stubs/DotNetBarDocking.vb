' Stand-in for the docking part of DevComponents.DotNetBar (outside code that no registry serves):
' DotNetBarManager (SaveDefinition/LoadDefinition of the bar layout in a plain text file), DockSite,
' the DocumentDockContainer that sizes the bars in a site, Bar (a captioned panel with its
' DockContainerItems as tabs, or a toolbar of ButtonItems) and PanelDockContainer. Built on plain
' WinForms controls; the gaps between docked bars are splitters that resize them.
Namespace DevComponents.DotNetBar

    Public Class DocumentBaseContainer
        ''' <summary>Layout size of the part: Width counts in a site docked Left/Right, Height in one docked Top/Bottom.</summary>
        Public Property Width As Integer
        Public Property Height As Integer
    End Class

    Public Class DocumentBarContainer
        Inherits DocumentBaseContainer

        Public Property Bar As Bar

        Public Sub New(bar As Bar, width As Integer, height As Integer)
            Me.Bar = bar
            Me.Width = width
            Me.Height = height
        End Sub
    End Class

    Public Class DocumentDockContainer
        Inherits DocumentBaseContainer

        Public ReadOnly Property Documents As New List(Of DocumentBaseContainer)
        Public Property Orientation As eOrientation

        Public Sub New()
        End Sub

        Public Sub New(documents As DocumentBaseContainer(), orientation As eOrientation)
            Me.Documents.AddRange(documents)
            Me.Orientation = orientation
        End Sub
    End Class

    ''' <summary>
    ''' A docked strip at one edge of the form holding Bars. Its size along the docking axis follows
    ''' its visible bars' layout sizes; the 3-pixel gap after each bar is a splitter that resizes it.
    ''' </summary>
    Public Class DockSite
        Inherits Control

        Private Const SplitterSize As Integer = 3
        Private Const MinBarSize As Integer = 40

        Private _container As DocumentDockContainer
        ' The splitter rectangles of the last layout and the bar part each one resizes (Nothing: all).
        Private ReadOnly _gaps As New List(Of Rectangle)
        Private ReadOnly _gapParts As New List(Of DocumentBarContainer)
        Private _dragGap As Integer = -1
        Private _dragStart As Point
        Private _dragStartSizes As List(Of Integer)

        Public Sub New()
            DoubleBuffered = True
            ' Shown only while it holds a visible bar, so an empty site takes no room at the form's edge.
            Visible = False
        End Sub

        Public Property DocumentDockContainer As DocumentDockContainer
            Get
                Return _container
            End Get
            Set(value As DocumentDockContainer)
                _container = value
                RecalcLayout()
            End Set
        End Property

        ''' <summary>True when the site's docking axis is horizontal (docked Left or Right).</summary>
        Private ReadOnly Property HorizontalAxis As Boolean
            Get
                Return Dock = DockStyle.Left OrElse Dock = DockStyle.Right
            End Get
        End Property

        ''' <summary>Docked Right or Bottom: the splitters sit on the bars' inner (leading) side.</summary>
        Private ReadOnly Property FarSide As Boolean
            Get
                Return Dock = DockStyle.Right OrElse Dock = DockStyle.Bottom
            End Get
        End Property

        ''' <summary>Bars placed one after another along the docking axis (else side by side across it).</summary>
        Private ReadOnly Property Along As Boolean
            Get
                Return (_container.Orientation = eOrientation.Horizontal) = HorizontalAxis
            End Get
        End Property

        Friend Function BarParts() As List(Of DocumentBarContainer)
            Dim parts As New List(Of DocumentBarContainer)
            If _container Is Nothing Then Return parts
            For Each d In _container.Documents
                Dim bc = TryCast(d, DocumentBarContainer)
                If bc IsNot Nothing AndAlso bc.Bar IsNot Nothing Then parts.Add(bc)
            Next
            Return parts
        End Function

        Private Function VisibleParts() As List(Of DocumentBarContainer)
            Return BarParts().Where(Function(p) p.Bar.LayoutVisible).ToList()
        End Function

        Private Function AxisSize(p As DocumentBarContainer) As Integer
            Return If(HorizontalAxis, p.Width, p.Height)
        End Function

        Private Sub SetAxisSize(p As DocumentBarContainer, value As Integer)
            If HorizontalAxis Then p.Width = value Else p.Height = value
        End Sub

        Private Function MakeRect(axisPos As Integer, axisLen As Integer, crossPos As Integer, crossLen As Integer) As Rectangle
            If HorizontalAxis Then Return New Rectangle(axisPos, crossPos, axisLen, crossLen)
            Return New Rectangle(crossPos, axisPos, crossLen, axisLen)
        End Function

        Private Sub UpdateShown()
            Visible = Controls.OfType(Of Bar)().Any(Function(b) b.LayoutVisible)
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            UpdateShown()
        End Sub

        Protected Overrides Sub OnControlRemoved(e As ControlEventArgs)
            MyBase.OnControlRemoved(e)
            UpdateShown()
        End Sub

        ''' <summary>Sizes the site to its visible bars, then places them.</summary>
        Friend Sub RecalcLayout()
            UpdateShown()
            If _container Is Nothing Then Return
            Dim parts = VisibleParts()
            Dim thickness As Integer = 0
            If parts.Count > 0 Then
                If Along Then
                    thickness = parts.Sum(Function(p) AxisSize(p)) + SplitterSize * parts.Count
                Else
                    thickness = parts.Max(Function(p) AxisSize(p)) + SplitterSize
                End If
            End If
            If HorizontalAxis Then Width = thickness Else Height = thickness
            ArrangeBars()
        End Sub

        Private Sub ArrangeBars()
            _gaps.Clear()
            _gapParts.Clear()
            If _container Is Nothing Then Return
            Dim parts = VisibleParts()
            If parts.Count = 0 Then Return
            Dim axisLength = If(HorizontalAxis, Width, Height)
            Dim crossLength = If(HorizontalAxis, Height, Width)
            If Along Then
                Dim pos As Integer = 0
                For Each p In parts
                    Dim size = AxisSize(p)
                    If FarSide Then
                        _gaps.Add(MakeRect(pos, SplitterSize, 0, crossLength))
                        p.Bar.SetBoundsFromSite(MakeRect(pos + SplitterSize, size, 0, crossLength))
                    Else
                        p.Bar.SetBoundsFromSite(MakeRect(pos, size, 0, crossLength))
                        _gaps.Add(MakeRect(pos + size, SplitterSize, 0, crossLength))
                    End If
                    _gapParts.Add(p)
                    pos += size + SplitterSize
                Next
            Else
                ' Bars share the width across the axis equally; one splitter on the inner edge sizes them all.
                Dim barAxis = axisLength - SplitterSize
                Dim axisPos = If(FarSide, SplitterSize, 0)
                Dim share = crossLength \ parts.Count
                For i = 0 To parts.Count - 1
                    Dim len = If(i = parts.Count - 1, crossLength - share * i, share)
                    parts(i).Bar.SetBoundsFromSite(MakeRect(axisPos, barAxis, share * i, len))
                Next
                _gaps.Add(MakeRect(If(FarSide, 0, barAxis), SplitterSize, 0, crossLength))
                _gapParts.Add(Nothing)
            End If
        End Sub

        Protected Overrides Sub OnLayout(levent As LayoutEventArgs)
            MyBase.OnLayout(levent)
            ArrangeBars()
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left Then Return
            Dim i = GapAt(e.Location)
            If i < 0 Then Return
            _dragGap = i
            _dragStart = Control.MousePosition
            _dragStartSizes = VisibleParts().Select(Function(p) AxisSize(p)).ToList()
            Capture = True
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If _dragGap >= 0 Then
                Dim delta = If(HorizontalAxis, Control.MousePosition.X - _dragStart.X, Control.MousePosition.Y - _dragStart.Y)
                If FarSide Then delta = -delta
                Dim parts = VisibleParts()
                Dim target = If(_dragGap < _gapParts.Count, _gapParts(_dragGap), Nothing)
                For i = 0 To Math.Min(parts.Count, _dragStartSizes.Count) - 1
                    If target Is Nothing OrElse parts(i) Is target Then
                        SetAxisSize(parts(i), Math.Max(MinBarSize, _dragStartSizes(i) + delta))
                    End If
                Next
                RecalcLayout()
            ElseIf GapAt(e.Location) >= 0 Then
                Cursor = If(HorizontalAxis, Cursors.VSplit, Cursors.HSplit)
            Else
                Cursor = Cursors.Default
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            _dragGap = -1
            Capture = False
        End Sub

        Private Function GapAt(pt As Point) As Integer
            For i = 0 To _gaps.Count - 1
                If _gaps(i).Contains(pt) Then Return i
            Next
            Return -1
        End Function
    End Class

    ''' <summary>
    ''' In DockContainer layout: a caption (the selected item's text), the selected DockContainerItem's
    ''' Control below it, and a tab per visible item along the bottom when there are several. In
    ''' Toolbar layout (the default): its ButtonItems as the buttons of a ToolStrip.
    ''' </summary>
    Public Class Bar
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize, IItemOwner

        Private Const CaptionHeight As Integer = 22
        Private Const TabHeight As Integer = 22

        Private ReadOnly _items As SubItemsCollection
        Private _layoutType As eLayoutType = eLayoutType.Toolbar
        Private _selectedDockTab As Integer
        Private _layoutVisible As Boolean = True
        Private _strip As ToolStrip
        Private _initializing As Boolean

        Public Sub New()
            _items = New SubItemsCollection(Me)
            DoubleBuffered = True
            SetStyle(ControlStyles.ResizeRedraw, True)
        End Sub

        Public ReadOnly Property Items As SubItemsCollection
            Get
                Return _items
            End Get
        End Property

        Public Property LayoutType As eLayoutType
            Get
                Return _layoutType
            End Get
            Set(value As eLayoutType)
                _layoutType = value
                ItemsChanged()
            End Set
        End Property

        ''' <summary>Index in Items of the DockContainerItem whose panel is shown.</summary>
        Public Property SelectedDockTab As Integer
            Get
                Return _selectedDockTab
            End Get
            Set(value As Integer)
                _selectedDockTab = value
                ArrangeContent()
                Invalidate()
            End Set
        End Property

        Public Property AutoSyncBarCaption As Boolean
        Public Property CanCustomize As Boolean = True
        ''' <summary>
        ''' CloseSingleTab, Stretch, Style, RoundCorners and WrapItemsDock are likewise stored here
        ''' without any effect on layout or painting, while DotNetBar uses Style to change how the
        ''' bar is drawn.
        ''' </summary>
        Public Property CloseSingleTab As Boolean
        Public Property GrabHandleStyle As eGrabHandleStyle
        Public Property PaddingBottom As Integer
        Public Property PaddingLeft As Integer
        Public Property PaddingRight As Integer
        Public Property PaddingTop As Integer
        Public Property Stretch As Boolean
        Public Property Style As eDotNetBarStyle
        Public Property RoundCorners As Boolean = True
        ''' <summary>
        ''' CanAutoHide, the CanDock flags, CanMove, CanReorderTabs and CanUndock, like CanCustomize
        ''' above, are only stored and never read in this stub, which has no floating, auto-hide,
        ''' tab reordering or moving of bars at all; in DotNetBar they limit how the user may dock,
        ''' float, hide and move the bar.
        ''' </summary>
        Public Property CanAutoHide As Boolean = True
        Public Property CanDockBottom As Boolean = True
        Public Property CanDockLeft As Boolean = True
        Public Property CanDockRight As Boolean = True
        Public Property CanDockTab As Boolean = True
        Public Property CanDockTop As Boolean = True
        Public Property CanMove As Boolean = True
        Public Property CanReorderTabs As Boolean = True
        Public Property CanUndock As Boolean = True
        Public Property WrapItemsDock As Boolean

        ''' <summary>The visibility last set on the bar itself (Visible also reads False while the form is hidden).</summary>
        Friend ReadOnly Property LayoutVisible As Boolean
            Get
                Return _layoutVisible
            End Get
        End Property

        Protected Overrides Sub SetVisibleCore(value As Boolean)
            Dim changed = value <> _layoutVisible
            _layoutVisible = value
            MyBase.SetVisibleCore(value)
            Dim site = TryCast(Parent, DockSite)
            If changed AndAlso site IsNot Nothing Then site.RecalcLayout()
        End Sub

        Friend Sub SetBoundsFromSite(r As Rectangle)
            Bounds = r
            ArrangeContent()
        End Sub

        Friend ReadOnly Property SelectedDockItem As DockContainerItem
            Get
                Dim visible = VisibleDockItems()
                If _selectedDockTab >= 0 AndAlso _selectedDockTab < _items.Count Then
                    Dim d = TryCast(_items(_selectedDockTab), DockContainerItem)
                    If d IsNot Nothing AndAlso visible.Contains(d) Then Return d
                End If
                Return visible.FirstOrDefault()
            End Get
        End Property

        Private Function VisibleDockItems() As List(Of DockContainerItem)
            Return _items.OfType(Of DockContainerItem)().Where(Function(d) d.Visible).ToList()
        End Function

        Private Sub ItemsChanged() Implements IItemOwner.ItemsChanged
            If _layoutType = eLayoutType.Toolbar Then
                BuildToolStrip()
            ElseIf _strip IsNot Nothing Then
                _strip.Visible = False
            End If
            ArrangeContent()
            Invalidate()
        End Sub

        ''' <summary>Recreates the ToolStrip buttons from the ButtonItems.</summary>
        Private Sub BuildToolStrip()
            If _initializing Then Return
            If _strip Is Nothing Then
                If Not _items.OfType(Of ButtonItem)().Any() Then Return
                _strip = New ToolStrip()
                _strip.Dock = DockStyle.Fill
                _strip.GripStyle = ToolStripGripStyle.Hidden
                _strip.CanOverflow = True
                Controls.Add(_strip)
            End If
            _strip.Visible = True
            Dim old = _strip.Items.Cast(Of ToolStripItem)().ToList()
            _strip.Items.Clear()
            For Each t In old
                t.Dispose()
            Next
            For Each item In _items
                Dim b = TryCast(item, ButtonItem)
                If b Is Nothing Then Continue For
                If b.BeginGroup AndAlso _strip.Items.Count > 0 Then
                    Dim sep As New ToolStripSeparator()
                    If b.ItemAlignment = eItemAlignment.Far Then sep.Alignment = ToolStripItemAlignment.Right
                    _strip.Items.Add(sep)
                End If
                _strip.Items.Add(b.CreateToolStripItem())
            Next
        End Sub

        Private Function CaptionBounds() As Rectangle
            Return New Rectangle(PaddingLeft, PaddingTop, Math.Max(0, Width - PaddingLeft - PaddingRight), CaptionHeight - 3)
        End Function

        ''' <summary>The area the selected item's panel fills.</summary>
        Private Function ContentBounds() As Rectangle
            Dim top = If(GrabHandleStyle = eGrabHandleStyle.Caption, PaddingTop + CaptionHeight, PaddingTop + 2)
            Dim tabs = If(VisibleDockItems().Count > 1, TabHeight + 3, 0)
            Return New Rectangle(PaddingLeft + 2, top, Math.Max(0, Width - PaddingLeft - PaddingRight - 4), Math.Max(0, Height - top - PaddingBottom - 2 - tabs))
        End Function

        Private Function TabBounds() As List(Of KeyValuePair(Of DockContainerItem, Rectangle))
            Dim result As New List(Of KeyValuePair(Of DockContainerItem, Rectangle))
            Dim visible = VisibleDockItems()
            If visible.Count < 2 Then Return result
            Dim x = PaddingLeft + 2
            Dim y = Height - PaddingBottom - TabHeight - 1
            For Each d In visible
                Dim w = TextRenderer.MeasureText(If(d.Text, ""), Font).Width + 14
                result.Add(New KeyValuePair(Of DockContainerItem, Rectangle)(d, New Rectangle(x, y, w, TabHeight)))
                x += w + 1
            Next
            Return result
        End Function

        ''' <summary>Shows the selected item's panel in the content area and hides the other panels.</summary>
        Private Sub ArrangeContent()
            If _layoutType <> eLayoutType.DockContainer Then Return
            Dim selected = SelectedDockItem
            Dim content = ContentBounds()
            For Each d In _items.OfType(Of DockContainerItem)()
                If d.Control Is Nothing Then Continue For
                If d Is selected Then
                    d.Control.Bounds = content
                    d.Control.Visible = True
                    d.Control.BringToFront()
                Else
                    d.Control.Visible = False
                End If
            Next
        End Sub

        Protected Overrides Sub OnLayout(levent As LayoutEventArgs)
            MyBase.OnLayout(levent)
            ArrangeContent()
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            ArrangeContent()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _layoutType <> eLayoutType.DockContainer Then Return
            Dim g = e.Graphics
            Dim selected = SelectedDockItem
            If GrabHandleStyle = eGrabHandleStyle.Caption Then
                Dim cap = CaptionBounds()
                g.FillRectangle(SystemBrushes.ActiveCaption, cap)
                Dim caption = If(AutoSyncBarCaption AndAlso selected IsNot Nothing, selected.Text, Text)
                TextRenderer.DrawText(g, caption, Font, Rectangle.Inflate(cap, -4, 0), SystemColors.ActiveCaptionText,
                                      TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            End If
            For Each kv In TabBounds()
                Dim isSelected = kv.Key Is selected
                g.FillRectangle(If(isSelected, SystemBrushes.Window, SystemBrushes.Control), kv.Value)
                g.DrawRectangle(SystemPens.ControlDark, kv.Value)
                TextRenderer.DrawText(g, kv.Key.Text, Font, kv.Value, SystemColors.ControlText,
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            Next
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            For Each kv In TabBounds()
                If kv.Value.Contains(e.Location) Then
                    kv.Key.Selected = True
                    Exit For
                End If
            Next
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            _initializing = False
            ItemsChanged()
        End Sub
    End Class

    ''' <summary>Colour of a PanelDockContainer style part, taken from the colour scheme.</summary>
    Public Class StyleColor
        Public Property ColorSchemePart As eColorSchemePart
    End Class

    Public Class PanelDockStyle
        Public Property Alignment As StringAlignment
        Public ReadOnly Property BackColor1 As New StyleColor
        Public ReadOnly Property BorderColor As New StyleColor
        Public ReadOnly Property ForeColor As New StyleColor
        Public Property GradientAngle As Integer
    End Class

    ''' <summary>The panel a DockContainerItem shows.</summary>
    Public Class PanelDockContainer
        Inherits Panel

        ''' <summary>
        ''' Style is only stored: this panel paints as a plain WinForms Panel and ignores the
        ''' colours, gradient angle and alignment that DotNetBar's PanelDockContainer draws with.
        ''' </summary>
        Public ReadOnly Property Style As New PanelDockStyle
    End Class

    Public Class ColorScheme
        Public Property BarBackground As Color
        Public Property BarBackground2 As Color
    End Class

    ''' <summary>
    ''' Knows the form's dock sites and saves/loads the layout of their bars. The definition file is
    ''' plain text, one line per bar:
    '''   bar name=barNotesTree visible=True width=196 height=541 selectedtab=0
    ''' Lines starting with # are comments. Loading skips a missing or unreadable file, unknown bars and
    ''' values that do not parse.
    ''' </summary>
    Public Class DotNetBarManager
        Inherits System.ComponentModel.Component

        Public Sub New()
        End Sub

        Public Sub New(container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public Property LeftDockSite As DockSite
        Public Property RightDockSite As DockSite
        Public Property TopDockSite As DockSite
        Public Property BottomDockSite As DockSite
        Public Property ToolbarLeftDockSite As DockSite
        Public Property ToolbarRightDockSite As DockSite
        Public Property ToolbarTopDockSite As DockSite
        Public Property ToolbarBottomDockSite As DockSite
        ''' <summary>
        ''' ColorScheme, EnableFullSizeDock, LicenseKey, ParentForm and Style are stored and never
        ''' read by this stub, so the bars keep the system colours, whereas DotNetBar paints its
        ''' bars from Style and ColorScheme.
        ''' </summary>
        Public ReadOnly Property ColorScheme As New ColorScheme
        Public Property EnableFullSizeDock As Boolean = True
        Public Property LicenseKey As String
        Public Property ParentForm As Form
        Public Property Style As eDotNetBarStyle

        Private Function Sites() As List(Of DockSite)
            Dim all = {LeftDockSite, RightDockSite, TopDockSite, BottomDockSite,
                       ToolbarLeftDockSite, ToolbarRightDockSite, ToolbarTopDockSite, ToolbarBottomDockSite}
            Return all.Where(Function(s) s IsNot Nothing).Distinct().ToList()
        End Function

        ''' <summary>The bars in the dock sites, each with its layout part (Nothing when its site has none).</summary>
        Private Function Bars() As List(Of KeyValuePair(Of Bar, DocumentBarContainer))
            Dim result As New List(Of KeyValuePair(Of Bar, DocumentBarContainer))
            For Each ds In Sites()
                Dim parts = ds.BarParts()
                For Each b In ds.Controls.OfType(Of Bar)()
                    Dim part = parts.FirstOrDefault(Function(p) p.Bar Is b)
                    result.Add(New KeyValuePair(Of Bar, DocumentBarContainer)(b, part))
                Next
            Next
            Return result
        End Function

        ''' <summary>
        ''' Unlike DotNetBar's SaveDefinition, which writes an XML definition that also records
        ''' where each bar is docked and what it holds, this keeps only each bar's name, visibility,
        ''' size and selected tab, so LoadDefinition can resize, show, hide and switch tabs but
        ''' never moves a bar to another site.
        ''' </summary>
        Public Sub SaveDefinition(fileName As String)
            Dim lines As New List(Of String)
            lines.Add("# bar layout: one line per docked bar")
            For Each kv In Bars()
                Dim b = kv.Key
                Dim w = If(kv.Value IsNot Nothing, kv.Value.Width, b.Width)
                Dim h = If(kv.Value IsNot Nothing, kv.Value.Height, b.Height)
                lines.Add(String.Format("bar name={0} visible={1} width={2} height={3} selectedtab={4}",
                                        b.Name, b.LayoutVisible, w, h, b.SelectedDockTab))
            Next
            IO.File.WriteAllLines(fileName, lines)
        End Sub

        Public Sub LoadDefinition(fileName As String)
            Dim lines As String()
            Try
                If Not IO.File.Exists(fileName) Then Return
                lines = IO.File.ReadAllLines(fileName)
            Catch ex As Exception
                Return
            End Try
            Dim allBars = Bars()
            For Each line In lines
                Dim fields = line.Trim().Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                If fields.Length = 0 OrElse fields(0) <> "bar" Then Continue For
                Dim values As New Dictionary(Of String, String)
                For Each f In fields.Skip(1)
                    Dim eq = f.IndexOf("="c)
                    If eq > 0 Then values(f.Substring(0, eq)) = f.Substring(eq + 1)
                Next
                If Not values.ContainsKey("name") Then Continue For
                Dim kv = allBars.FirstOrDefault(Function(x) x.Key.Name = values("name"))
                If kv.Key Is Nothing Then Continue For
                ApplyBar(kv.Key, kv.Value, values)
            Next
            For Each ds In Sites()
                ds.RecalcLayout()
            Next
        End Sub

        Private Sub ApplyBar(b As Bar, part As DocumentBarContainer, values As Dictionary(Of String, String))
            Dim n As Integer
            Dim flag As Boolean
            If values.ContainsKey("width") AndAlso Integer.TryParse(values("width"), n) AndAlso n > 0 Then
                If part IsNot Nothing Then part.Width = n Else b.Width = n
            End If
            If values.ContainsKey("height") AndAlso Integer.TryParse(values("height"), n) AndAlso n > 0 Then
                If part IsNot Nothing Then part.Height = n Else b.Height = n
            End If
            If values.ContainsKey("selectedtab") AndAlso Integer.TryParse(values("selectedtab"), n) AndAlso n >= 0 Then
                b.SelectedDockTab = n
            End If
            If values.ContainsKey("visible") AndAlso Boolean.TryParse(values("visible"), flag) Then
                b.Visible = flag
            End If
        End Sub
    End Class

End Namespace
