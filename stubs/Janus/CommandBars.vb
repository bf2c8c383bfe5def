' Stand-in for the commercial Janus command bars (command manager, menu and tool bars, rebars,
' context menus), written for this program on Windows Forms tool strips.
' A command placed in a bar or menu is linked by Key to the manager's command of the same Key,
' which gives its text, image (ImageIndex in the manager's ImageList), shortcut and sub-commands.
' Clicking a command raises CommandClick on the bar or context menu that holds it (for a command
' inside a menu-bar popup, the bar holding the top menu); a shortcut raises it on the first bar or
' context menu holding the command. The visual settings are plain properties that do nothing.

Namespace Janus.Windows.UI

    Public Enum VisualStyle
        Office2003
        Office2007
        Office2010
        VS2005
    End Enum

    Public Enum InheritableBoolean
        [Default]
        [True]
        [False]
    End Enum

    Public Enum DropDownAnimation
        System
    End Enum

End Namespace

Namespace Janus.Windows.UI.Dock

    Public Enum PanelVisualStyle
        Office2003
        Office2007
    End Enum

End Namespace

Namespace Janus.Windows.UI.CommandBars

    Public Enum CommandBarType
        ToolBar
        MenuBar
    End Enum

    Public Enum CommandStyle
        [Default]
        ImageAndText
    End Enum

    Public Enum CommandType
        Command
        Separator
        PopupMenuCommand
    End Enum

    Public Enum View
        Office2007
    End Enum

    ''' <summary>
    ''' Text, image, shortcut and Enabled are copied into tool-strip items only when the manager's
    ''' EndInit builds the bars and menus. Setting them on a command afterwards changes nothing on
    ''' screen, whereas Janus updates its bars when a command's properties change.
    ''' </summary>
    Public Class UICommand
        Public Sub New(key As String)
            Me.Key = key
        End Sub
        Public Property Key As String
        Public Property Name As String
        Public Property Text As String = ""
        Public Property ToolTipText As String = ""
        Public Property ImageIndex As Integer = -1
        Public Property Shortcut As Shortcut = Shortcut.None
        Public Property CommandType As CommandType
        Public Property Enabled As InheritableBoolean
        Public ReadOnly Property Commands As New UICommandCollection
    End Class

    Public Class UICommandCollection
        Inherits List(Of UICommand)
    End Class

    Public Class UICommandBarCollection
        Inherits List(Of UICommandBar)
    End Class

    Public Class UIContextMenuCollection
        Inherits List(Of UIContextMenu)
    End Class

    Public Class CommandEventArgs
        Inherits EventArgs
        Public ReadOnly Property Command As UICommand
        Public Sub New(c As UICommand)
            Command = c
        End Sub
    End Class

    Public Delegate Sub CommandEventHandler(sender As Object, e As CommandEventArgs)

    Friend Interface ICommandHolder
        ReadOnly Property Commands As UICommandCollection
        Sub OnCommand(c As UICommand)
    End Interface

    Public Class UICommandManager
        Inherits Component
        Implements ISupportInitialize

        Private host As Control

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property TopRebar As UIRebar
        Public Property BottomRebar As UIRebar
        Public Property LeftRebar As UIRebar
        Public Property RightRebar As UIRebar
        Public Property BuiltInTextsData As String
        Public Property Id As Guid
        Public Property ImageList As ImageList
        Public Property VisualStyle As VisualStyle
        Public ReadOnly Property CommandBars As New UICommandBarCollection
        Public ReadOnly Property Commands As New UICommandCollection
        Public ReadOnly Property ContextMenus As New UIContextMenuCollection
        Public ReadOnly Property EditContextMenu As New UIContextMenu

        ''' <summary>The form whose keys run the commands' shortcuts.</summary>
        Public Property ContainerControl As Control
            Get
                Return host
            End Get
            Set(value As Control)
                If TypeOf host Is Form Then RemoveHandler host.KeyDown, AddressOf KeyDownHandler
                host = value
                If TypeOf value Is Form Then
                    CType(value, Form).KeyPreview = True
                    AddHandler value.KeyDown, AddressOf KeyDownHandler
                End If
            End Set
        End Property

        Public Sub SetContextMenu(control As Control, menu As UIContextMenu)
            control.ContextMenuStrip = If(menu Is Nothing, Nothing, menu.Strip)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>Fills the bars and context menus once the designer has set everything.</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            For Each b In CommandBars
                b.Build(Me)
            Next
            For Each m In ContextMenus
                m.Build(Me)
            Next
        End Sub

        Private Function Master(c As UICommand) As UICommand
            Return If(Commands.FirstOrDefault(Function(x) x.Key = c.Key), c)
        End Function

        Private Function SubCommands(c As UICommand) As UICommandCollection
            Return If(c.Commands.Count > 0, c.Commands, Master(c).Commands)
        End Function

        Private Function ShortcutOf(c As UICommand) As Shortcut
            Return If(c.Shortcut <> Shortcut.None, c.Shortcut, Master(c).Shortcut)
        End Function

        Friend Function MakeItem(c As UICommand, holder As ICommandHolder, inMenu As Boolean, style As CommandStyle) As ToolStripItem
            Dim m = Master(c)
            If c.CommandType = CommandType.Separator OrElse m.CommandType = CommandType.Separator Then Return New ToolStripSeparator()
            Dim text = If(c.Text <> "", c.Text, m.Text)
            Dim idx = If(c.ImageIndex >= 0, c.ImageIndex, m.ImageIndex)
            Dim img As Image = Nothing
            If ImageList IsNot Nothing AndAlso idx >= 0 AndAlso idx < ImageList.Images.Count Then img = ImageList.Images(idx)
            ' Janus draws whatever image the index gives. Here an image of one flat colour is
            ' dropped, so the item shows text only, and on a tool bar it takes the text-sized
            ' width set below.
            If Blank(img) Then img = Nothing
            Dim subs = SubCommands(c)
            Dim item As ToolStripItem
            If inMenu Then
                Dim mi As New ToolStripMenuItem(text, img)
                For Each s In subs
                    mi.DropDownItems.Add(MakeItem(s, holder, True, style))
                Next
                If subs.Count > 0 Then mi.DropDown.Font = Control.DefaultFont
                If ShortcutOf(c) <> Shortcut.None Then mi.ShortcutKeyDisplayString = KeysText(CType(ShortcutOf(c), Keys))
                item = mi
            ElseIf subs.Count > 0 OrElse m.CommandType = CommandType.PopupMenuCommand Then
                Dim db As New ToolStripDropDownButton(text, img)
                db.DropDown.Font = Control.DefaultFont
                For Each s In subs
                    db.DropDownItems.Add(MakeItem(s, holder, True, style))
                Next
                item = db
            Else
                item = New ToolStripButton(text, img)
            End If
            If Not inMenu Then
                If img Is Nothing Then
                    ' Sized to the text alone, so that the program's tool bar fits the form's width.
                    item.AutoSize = False
                    item.Size = New Size(TextRenderer.MeasureText(text, Control.DefaultFont, Size.Empty, TextFormatFlags.NoPadding).Width + If(TypeOf item Is ToolStripDropDownButton, 18, 8), 21)
                End If
                item.DisplayStyle = If(style = CommandStyle.ImageAndText OrElse img Is Nothing,
                                       If(img Is Nothing, ToolStripItemDisplayStyle.Text, ToolStripItemDisplayStyle.ImageAndText),
                                       ToolStripItemDisplayStyle.Image)
            End If
            Dim tip = If(c.ToolTipText <> "", c.ToolTipText, m.ToolTipText)
            item.ToolTipText = If(tip <> "" OrElse inMenu, tip, text.Replace("&", ""))
            item.Enabled = c.Enabled <> InheritableBoolean.False AndAlso m.Enabled <> InheritableBoolean.False
            item.Tag = c
            If subs.Count = 0 Then AddHandler item.Click, Sub() holder.OnCommand(c)
            Return item
        End Function

        ' A missing image (blank: of one flat colour) takes no room beside the text.
        Private Shared Function Blank(img As Image) As Boolean
            Dim b = TryCast(img, Bitmap)
            If b Is Nothing Then Return img Is Nothing
            For x = 0 To b.Width - 1
                For y = 0 To b.Height - 1
                    If b.GetPixel(x, y) <> b.GetPixel(0, 0) Then Return False
                Next
            Next
            Return True
        End Function

        Private Shared Function KeysText(k As Keys) As String
            Dim s = If((k And Keys.Control) <> 0, "Ctrl+", "") & If((k And Keys.Shift) <> 0, "Shift+", "") & If((k And Keys.Alt) <> 0, "Alt+", "")
            Select Case k And Keys.KeyCode
                Case Keys.Insert : Return s & "Ins"
                Case Keys.Delete : Return s & "Canc"
                Case Else : Return s & (k And Keys.KeyCode).ToString()
            End Select
        End Function

        Private Function FindShortcut(cmds As UICommandCollection, k As Keys) As UICommand
            For Each c In cmds
                If ShortcutOf(c) <> Shortcut.None AndAlso CType(ShortcutOf(c), Keys) = k Then Return c
                Dim s = FindShortcut(SubCommands(c), k)
                If s IsNot Nothing Then Return s
            Next
            Return Nothing
        End Function

        Private Sub KeyDownHandler(sender As Object, e As KeyEventArgs)
            If e.KeyCode = Keys.None OrElse e.KeyData = Keys.None Then Return
            Dim holders = CommandBars.Cast(Of ICommandHolder).Concat(ContextMenus)
            For Each h In holders
                Dim c = FindShortcut(h.Commands, e.KeyData)
                If c IsNot Nothing Then
                    e.Handled = True
                    e.SuppressKeyPress = True
                    h.OnCommand(c)
                    Return
                End If
            Next
        End Sub
    End Class

    ''' <summary>A menu bar or tool bar showing its commands.</summary>
    Public Class UICommandBar
        Inherits MenuStrip
        Implements ISupportInitialize, ICommandHolder

        Public Event CommandClick As CommandEventHandler

        Public Sub New()
            Dock = DockStyle.None
            AutoSize = False
            Font = Control.DefaultFont
            Padding = New Padding(2, 2, 0, 2)
            ShowItemToolTips = True
        End Sub

        Public Property CommandBarType As CommandBarType
        Public Property CommandManager As UICommandManager
        Public Property Key As String
        Public Property RowIndex As Integer
        Public Property FullRow As Boolean
        Public Property LockCommandBar As InheritableBoolean
        Public Property ShowAddRemoveButton As InheritableBoolean
        Public Property ShowCustomizeButton As InheritableBoolean
        Public Property ShowToolTips As InheritableBoolean
        Public Property AllowClose As InheritableBoolean
        Public Property Animation As DropDownAnimation
        Public Property CommandsStyle As CommandStyle
        Public Property VisualStyle As VisualStyle
        Public ReadOnly Property Commands As New UICommandCollection Implements ICommandHolder.Commands

        Friend Sub Build(manager As UICommandManager)
            Items.Clear()
            For Each c In Commands
                Items.Add(manager.MakeItem(c, Me, CommandBarType = CommandBarType.MenuBar, CommandsStyle))
            Next
        End Sub

        Private Sub OnCommand(c As UICommand) Implements ICommandHolder.OnCommand
            RaiseEvent CommandClick(Me, New CommandEventArgs(c))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A context menu showing its commands.</summary>
    Public Class UIContextMenu
        Inherits Component
        Implements ISupportInitialize, ICommandHolder

        Friend ReadOnly Strip As New ContextMenuStrip With {.Font = Control.DefaultFont}

        Public Event CommandClick As CommandEventHandler

        Public Property CommandManager As UICommandManager
        Public Property Key As String
        Public Property View As View
        Public Property VisualStyle As VisualStyle
        Public ReadOnly Property Commands As New UICommandCollection Implements ICommandHolder.Commands

        Friend Sub Build(manager As UICommandManager)
            Strip.Items.Clear()
            For Each c In Commands
                Strip.Items.Add(manager.MakeItem(c, Me, True, CommandStyle.Default))
            Next
        End Sub

        Private Sub OnCommand(c As UICommand) Implements ICommandHolder.OnCommand
            RaiseEvent CommandClick(Me, New CommandEventArgs(c))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Strip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>A docked strip stacking its command bars by RowIndex.</summary>
    Public Class UIRebar
        Inherits Panel
        Implements ISupportInitialize

        Public Property CommandManager As UICommandManager
        Public Property VisualStyle As VisualStyle
        Public ReadOnly Property CommandBars As New UICommandBarCollection

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            Dim y = 0
            ' Each bar gets a row of its own across the rebar's full width, in RowIndex order, and
            ' cannot be moved. Janus rebars let bars share a row and be dragged by the user. A
            ' rebar docked left or right still stacks its bars from top to bottom, and only a
            ' rebar docked at the top or bottom resizes its height to fit them.
            For Each b In Controls.OfType(Of UICommandBar)().OrderBy(Function(x) x.RowIndex).ToList()
                b.SetBounds(0, y, ClientSize.Width, b.Height)
                y += b.Height
            Next
            If y > 0 AndAlso Height <> y AndAlso (Dock = DockStyle.Top OrElse Dock = DockStyle.Bottom) Then Height = y
            MyBase.OnLayout(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
