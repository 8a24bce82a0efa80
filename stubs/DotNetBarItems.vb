' Stand-in for the items and enumerations of DevComponents.DotNetBar (outside code that no registry
' serves): BaseItem and its item collection, ButtonItem (a toolbar button, with a drop-down of its
' SubItems), DockContainerItem (a tab of a docked Bar) and the e* enumerations the designers set.
Namespace DevComponents.DotNetBar

    Public Enum eColorSchemePart
        None
        BarBackground
        BarDockedBorder
        ItemText
    End Enum

    Public Enum eButtonColor
        [Default]
        OrangeWithBackground
    End Enum

    Public Enum eButtonStyle
        [Default]
        ImageAndText
    End Enum

    Public Enum eDotNetBarStyle
        VS2005
        Office2007
        Metro
        StyleManagerControlled
    End Enum

    Public Enum eLayoutType
        Toolbar
        DockContainer
    End Enum

    Public Enum eItemAlignment
        Near
        Far
    End Enum

    Public Enum eGrabHandleStyle
        None
        Caption
    End Enum

    Public Enum eTabStripAlignment
        Top
        Left
    End Enum

    Public Enum eOrientation
        Horizontal
        Vertical
    End Enum

    ''' <summary>What holds items (a Bar, a SuperTabControl or a parent item) and redraws when they change.</summary>
    Friend Interface IItemOwner
        Sub ItemsChanged()
    End Interface

    ''' <summary>Items of a Bar, a SuperTabControl or an item; tells the owner of every change.</summary>
    Public Class SubItemsCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseItem)

        Private ReadOnly _owner As IItemOwner

        Friend Sub New(owner As IItemOwner)
            _owner = owner
        End Sub

        Public Sub AddRange(items As BaseItem())
            For Each i In items
                Add(i)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BaseItem)
            MyBase.InsertItem(index, item)
            item.Owner = _owner
            _owner.ItemsChanged()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As BaseItem)
            Me(index).Owner = Nothing
            MyBase.SetItem(index, item)
            item.Owner = _owner
            _owner.ItemsChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Owner = Nothing
            MyBase.RemoveItem(index)
            _owner.ItemsChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each i In Me
                i.Owner = Nothing
            Next
            MyBase.ClearItems()
            _owner.ItemsChanged()
        End Sub
    End Class

    Public Class BaseItem
        Inherits System.ComponentModel.Component
        Implements IItemOwner

        Private _name As String = ""
        Private _text As String = ""
        Private _visible As Boolean = True
        Private _subItems As SubItemsCollection

        Friend Owner As IItemOwner

        Public Event Click As EventHandler

        Public Sub New()
            _subItems = New SubItemsCollection(Me)
        End Sub

        Public Property Name As String
            Get
                Return _name
            End Get
            Set(value As String)
                _name = value
                Changed()
            End Set
        End Property

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value
                Changed()
            End Set
        End Property

        Public Overridable Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                Changed()
            End Set
        End Property

        Public ReadOnly Property SubItems As SubItemsCollection
            Get
                Return _subItems
            End Get
        End Property

        ''' <summary>Tells the Bar or tab control holding this item (through any parent items) to redraw.</summary>
        Protected Sub Changed()
            If Owner IsNot Nothing Then Owner.ItemsChanged()
        End Sub

        Private Sub SubItemsChanged() Implements IItemOwner.ItemsChanged
            Changed()
        End Sub

        Friend Sub RaiseClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub

        Public Overrides Function ToString() As String
            Return _text
        End Function
    End Class

    ''' <summary>A button of a toolbar Bar; with SubItems it opens a menu of them.</summary>
    Public Class ButtonItem
        Inherits BaseItem

        Private _image As Image
        Private _tooltip As String = ""
        Private _beginGroup As Boolean
        Private _buttonStyle As eButtonStyle
        Private _itemAlignment As eItemAlignment

        Public Property ColorTable As eButtonColor

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                Changed()
            End Set
        End Property

        Public Property Tooltip As String
            Get
                Return _tooltip
            End Get
            Set(value As String)
                _tooltip = value
                Changed()
            End Set
        End Property

        ''' <summary>A separator goes before this item.</summary>
        Public Property BeginGroup As Boolean
            Get
                Return _beginGroup
            End Get
            Set(value As Boolean)
                _beginGroup = value
                Changed()
            End Set
        End Property

        ''' <summary>Default shows only the image when there is one; ImageAndText shows both.</summary>
        Public Property ButtonStyle As eButtonStyle
            Get
                Return _buttonStyle
            End Get
            Set(value As eButtonStyle)
                _buttonStyle = value
                Changed()
            End Set
        End Property

        ''' <summary>Far puts the button at the right end of the bar.</summary>
        Public Property ItemAlignment As eItemAlignment
            Get
                Return _itemAlignment
            End Get
            Set(value As eItemAlignment)
                _itemAlignment = value
                Changed()
            End Set
        End Property

        ''' <summary>A new tool strip button for this item (a drop-down button when it has SubItems).</summary>
        Friend Function CreateToolStripItem() As ToolStripItem
            Dim t As ToolStripItem
            If SubItems.Count > 0 Then
                Dim dd As New ToolStripDropDownButton()
                AddSubMenuItems(dd.DropDownItems)
                t = dd
            Else
                t = New ToolStripButton()
                AddHandler t.Click, AddressOf ToolStripItem_Click
            End If
            t.Name = Name
            t.Text = Text
            t.Image = _image
            t.ToolTipText = If(_tooltip <> "", _tooltip, Text)
            t.Visible = Visible
            If _image Is Nothing Then
                t.DisplayStyle = ToolStripItemDisplayStyle.Text
            ElseIf _buttonStyle = eButtonStyle.ImageAndText Then
                t.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            Else
                t.DisplayStyle = ToolStripItemDisplayStyle.Image
            End If
            If _itemAlignment = eItemAlignment.Far Then t.Alignment = ToolStripItemAlignment.Right
            Return t
        End Function

        Private Function CreateMenuItem() As ToolStripMenuItem
            Dim m As New ToolStripMenuItem(Text, _image)
            m.Name = Name
            m.ToolTipText = _tooltip
            m.Visible = Visible
            If SubItems.Count > 0 Then
                AddSubMenuItems(m.DropDownItems)
            Else
                AddHandler m.Click, AddressOf ToolStripItem_Click
            End If
            Return m
        End Function

        Private Sub AddSubMenuItems(target As ToolStripItemCollection)
            For Each s In SubItems
                Dim b = TryCast(s, ButtonItem)
                If b Is Nothing Then Continue For
                If b.BeginGroup AndAlso target.Count > 0 Then target.Add(New ToolStripSeparator())
                target.Add(b.CreateMenuItem())
            Next
        End Sub

        Private Sub ToolStripItem_Click(sender As Object, e As EventArgs)
            RaiseClick()
        End Sub
    End Class

    ''' <summary>A tab of a Bar in DockContainer layout; Control is the panel shown while it is selected.</summary>
    Public Class DockContainerItem
        Inherits BaseItem

        Private _control As Control

        Public Property Control As Control
            Get
                Return _control
            End Get
            Set(value As Control)
                _control = value
                Changed()
            End Set
        End Property

        ''' <summary>Showing the item shows its bar too, if that was hidden.</summary>
        Public Overrides Property Visible As Boolean
            Get
                Return MyBase.Visible
            End Get
            Set(value As Boolean)
                MyBase.Visible = value
                If value AndAlso Bar IsNot Nothing AndAlso Not Bar.LayoutVisible Then Bar.Visible = True
            End Set
        End Property

        ''' <summary>True while this item's panel is the one its bar shows; setting it brings the panel forward.</summary>
        Public Property Selected As Boolean
            Get
                Return Bar IsNot Nothing AndAlso Bar.SelectedDockItem Is Me
            End Get
            Set(value As Boolean)
                If value AndAlso Bar IsNot Nothing Then
                    If Not Bar.LayoutVisible Then Bar.Visible = True
                    Bar.SelectedDockTab = Bar.Items.IndexOf(Me)
                End If
            End Set
        End Property

        Public Sub Focus()
            If _control IsNot Nothing Then _control.Focus()
        End Sub

        Private ReadOnly Property Bar As Bar
            Get
                Return TryCast(Owner, Bar)
            End Get
        End Property
    End Class

End Namespace
