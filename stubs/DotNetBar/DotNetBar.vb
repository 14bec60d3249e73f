' Stand-in for the DevComponents DotNetBar control suite, which no registry serves: only the types
' and members that the configurator uses, each a thin subclass of the nearest Windows Forms control.
Imports System.ComponentModel

Namespace DevComponents.DotNetBar
    Public Enum eButtonColor
        Office2007WithBackground
        OrangeWithBackground
        MagentaWithBackground
        BlueOrb
    End Enum
    Public Enum eDotNetBarStyle
        Office2010
        StyleManagerControlled
    End Enum
    Public Enum eCornerType
        Square
    End Enum
    Public Enum eShortcut
        None
        F2
    End Enum
    Public Enum eSuperTabStyle
        Office2007
    End Enum
    Public Enum eProgressBarItemColor
        Normal
        [Error]
        Paused
    End Enum

    ''' <summary>The style object that the designers set on a control's background.</summary>
    Public Class ElementStyle
        Public Property CornerType As eCornerType
        Public Property [Class] As String
    End Class

    Public Class ButtonX
        Inherits Button
        Public Property ColorTable As eButtonColor
        Public Property Style As eDotNetBarStyle
        ''' <summary>
        ''' Symbol, SymbolColor and SymbolSize are only stored; DotNetBar's ButtonX draws the
        ''' symbol, and this stub draws none.
        ''' </summary>
        Public Property Symbol As String
        Public Property SymbolColor As Color
        Public Property SymbolSize As Single
        Public Property TextColor As Color
            Get
                Return ForeColor
            End Get
            Set(value As Color)
                ForeColor = value
            End Set
        End Property
    End Class

    ''' <summary>A label that shows its text with the markup tags taken out.</summary>
    Public Class LabelX
        Inherits Label
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        ''' <summary>
        ''' DotNetBar's LabelX renders its text-markup tags as formatting, while this stub strips
        ''' them, turns each &amp;nbsp; into a space and shows plain text.
        ''' </summary>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = System.Text.RegularExpressions.Regex.Replace(If(value, ""), "<[^>]*>", "").Replace("&nbsp;", " ")
            End Set
        End Property
        Public Property TextAlignment As StringAlignment
            Get
                Return If(TextAlign = ContentAlignment.MiddleCenter, StringAlignment.Center, StringAlignment.Near)
            End Get
            Set(value As StringAlignment)
                TextAlign = If(value = StringAlignment.Center, ContentAlignment.MiddleCenter, ContentAlignment.MiddleLeft)
            End Set
        End Property
    End Class

    Public Class BaseItem
        Inherits Component
        Public Property Name As String
        Public Overridable Property Text As String
        Public Property GlobalItem As Boolean
        Public ReadOnly Property SubItems As New List(Of BaseItem)
    End Class

    ''' <summary>The close and menu boxes of a tab strip.</summary>
    Public Class SuperTabControlBox
        Inherits BaseItem
        Public ReadOnly Property CloseBox As New BaseItem
        Public ReadOnly Property MenuBox As New BaseItem
    End Class

    ''' <summary>A tab: its button on the strip shows AttachedControl when clicked.</summary>
    Public Class SuperTabItem
        Inherits BaseItem
        Friend ReadOnly StripButton As New Button With {.AutoSize = True}
        Public Property AttachedControl As Control
        Public Overrides Property Text As String
            Get
                Return StripButton.Text
            End Get
            Set(value As String)
                StripButton.Text = value
            End Set
        End Property
    End Class

    Public Class SuperTabControlPanel
        Inherits Panel
        Public Property TabItem As SuperTabItem
    End Class

    Public Class SuperTabStripSelectedTabChangedEventArgs
        Inherits EventArgs
        Public Property OldValue As BaseItem
        Public Property NewValue As BaseItem
    End Class

    Public Class SuperTabItemCollection
        Inherits ObjectModel.Collection(Of BaseItem)
        Private ReadOnly Owner As SuperTabControl
        Friend Sub New(tabControl As SuperTabControl)
            Owner = tabControl
        End Sub
        Public Sub AddRange(tabItems As BaseItem())
            For Each tabItem In tabItems
                Add(tabItem)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As BaseItem)
            MyBase.InsertItem(index, item)
            Owner.TabAdded(item)
        End Sub
    End Class

    ''' <summary>A strip of tab buttons over the tab panels; only the selected tab's panel shows.</summary>
    Public Class SuperTabControl
        Inherits Panel
        Implements ISupportInitialize
        Private ReadOnly Strip As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 30, .WrapContents = False}
        Private SelectedIndex As Integer = -1
        ''' <summary>
        ''' The close and menu boxes are never drawn here, and ReorderTabsEnabled and TabStyle are
        ''' only stored, so tabs cannot be dragged into a new order as they can in DotNetBar's
        ''' SuperTabControl.
        ''' </summary>
        Public ReadOnly Property ControlBox As New SuperTabControlBox
        Public ReadOnly Property Tabs As SuperTabItemCollection
        Public Property ReorderTabsEnabled As Boolean
        Public Property TabStyle As eSuperTabStyle
        Public Property TabFont As Font
        Public Property SelectedTabFont As Font
        Public Event SelectedTabChanged As EventHandler(Of SuperTabStripSelectedTabChangedEventArgs)

        Public Sub New()
            Tabs = New SuperTabItemCollection(Me)
            Controls.Add(Strip)
        End Sub

        Friend Sub TabAdded(item As BaseItem)
            Dim tab As SuperTabItem = TryCast(item, SuperTabItem)
            If tab Is Nothing Then Return
            Strip.Controls.Add(tab.StripButton)
            AddHandler tab.StripButton.Click, Sub() SelectedTabIndex = Tabs.IndexOf(tab)
            ShowSelected()
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            ' The strip is docked first, so the panels fill what is left below it.
            Strip.SendToBack()
            ShowSelected()
        End Sub

        Public Property SelectedTabIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(value As Integer)
                If value = SelectedIndex Then Return
                Dim args As New SuperTabStripSelectedTabChangedEventArgs
                If SelectedIndex >= 0 AndAlso SelectedIndex < Tabs.Count Then args.OldValue = Tabs(SelectedIndex)
                SelectedIndex = value
                If value >= 0 AndAlso value < Tabs.Count Then args.NewValue = Tabs(value)
                ShowSelected()
                RaiseEvent SelectedTabChanged(Me, args)
            End Set
        End Property

        Private Sub ShowSelected()
            For i = 0 To Tabs.Count - 1
                Dim tab As SuperTabItem = TryCast(Tabs(i), SuperTabItem)
                If tab Is Nothing Then Continue For
                Dim isSelected As Boolean = (i = SelectedIndex)
                tab.StripButton.Font = If(isSelected, SelectedTabFont, TabFont)
                tab.StripButton.BackColor = If(isSelected, SystemColors.Window, SystemColors.Control)
                If tab.AttachedControl IsNot Nothing Then tab.AttachedControl.Visible = isSelected
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ShowSelected()
        End Sub
    End Class
End Namespace
