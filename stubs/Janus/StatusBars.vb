' Stand-in for the commercial Janus status bars (UIStatusBar with its panels, RibbonStatusBar with
' its label and container commands), written for this program on Windows Forms status strips.
' The visual settings are plain properties that do nothing.

Namespace Janus.Windows.UI.StatusBar

    Public Enum StatusBarPanelType
        Text
        ProgressBar
    End Enum

    ''' <summary>A panel of a UIStatusBar: a text, or a progress bar with its values.</summary>
    Public Class UIStatusBarPanel
        Private ReadOnly label As New ToolStripStatusLabel With {.TextAlign = ContentAlignment.MiddleLeft}
        Private ReadOnly bar As New ToolStripProgressBar
        Private shown As Boolean = True

        Public Property PanelType As StatusBarPanelType
        Public Property Key As String
        Public Property BorderColor As Color

        Friend ReadOnly Property Item As ToolStripItem
            Get
                Return If(PanelType = StatusBarPanelType.ProgressBar, CType(bar, ToolStripItem), label)
            End Get
        End Property

        Public Property Text As String
            Get
                Return label.Text
            End Get
            Set(value As String)
                label.Text = value
            End Set
        End Property

        Public Property AutoSize As StatusBarPanelAutoSize
            Get
                Return If(label.Spring, StatusBarPanelAutoSize.Spring, StatusBarPanelAutoSize.None)
            End Get
            Set(value As StatusBarPanelAutoSize)
                label.Spring = value = StatusBarPanelAutoSize.Spring
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return Item.Width
            End Get
            Set(value As Integer)
                label.AutoSize = False
                label.Width = value
                bar.Width = value
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return shown
            End Get
            Set(value As Boolean)
                shown = value
                label.Visible = value
                bar.Visible = value
            End Set
        End Property

        Public Property ProgressBarMinValue As Integer
            Get
                Return bar.Minimum
            End Get
            Set(value As Integer)
                bar.Minimum = value
            End Set
        End Property

        Public Property ProgressBarMaxValue As Integer
            Get
                Return bar.Maximum
            End Get
            Set(value As Integer)
                bar.Maximum = value
            End Set
        End Property

        Public Property ProgressBarValue As Integer
            Get
                Return bar.Value
            End Get
            Set(value As Integer)
                bar.Value = Math.Max(bar.Minimum, Math.Min(bar.Maximum, value))
            End Set
        End Property
    End Class

    Public Class UIStatusBarPanelCollection
        Inherits List(Of UIStatusBarPanel)
        Private ReadOnly owner As UIStatusBar
        Friend Sub New(o As UIStatusBar)
            owner = o
        End Sub
        ''' <summary>
        ''' In this stub only AddRange puts panels on the strip, and a panel's item is chosen by its
        ''' PanelType at that moment; Add, Insert or Remove, inherited from List, change the list
        ''' alone and leave the strip as it was, whereas the Janus collection shows the panels it
        ''' holds.
        ''' </summary>
        Public Shadows Sub AddRange(panels As IEnumerable(Of UIStatusBarPanel))
            For Each p In panels
                Add(p)
                owner.Items.Add(p.Item)
            Next
        End Sub
    End Class

    Public Class UIStatusBar
        Inherits StatusStrip
        Public Sub New()
            Font = Control.DefaultFont
            Panels = New UIStatusBarPanelCollection(Me)
        End Sub
        Public ReadOnly Property Panels As UIStatusBarPanelCollection
        Public Property VisualStyle As VisualStyle
    End Class

End Namespace

Namespace Janus.Windows.Ribbon

    Public Enum VisualStyle
        Office2010
    End Enum

    Public MustInherit Class CommandBase
        Public Property Key As String
        Public Property Name As String
        Friend MustOverride ReadOnly Property Item As ToolStripItem
        Public Property Visible As Boolean
            Get
                Return Item.Available
            End Get
            Set(value As Boolean)
                Item.Available = value
                ' A hosted control stays on screen under Mono unless hidden itself.
                If TypeOf Item Is ToolStripControlHost Then CType(Item, ToolStripControlHost).Control.Visible = value
            End Set
        End Property
    End Class

    Public Class LabelCommand
        Inherits CommandBase
        Private ReadOnly label As New ToolStripStatusLabel With {.BorderSides = ToolStripStatusLabelBorderSides.Right}
        Friend Overrides ReadOnly Property Item As ToolStripItem
            Get
                Return label
            End Get
        End Property
        Public Property Text As String
            Get
                Return label.Text
            End Get
            Set(value As String)
                label.Text = value
            End Set
        End Property
    End Class

    ''' <summary>A status-bar item hosting a control (the progress bar).</summary>
    Public Class ContainerControlCommand
        Inherits CommandBase
        Private ReadOnly panel As New Panel With {.Size = New Size(100, 16)}
        Private ReadOnly host As New ToolStripControlHost(panel) With {.AutoSize = False, .Size = New Size(100, 16)}
        Private hosted As Control
        Friend Overrides ReadOnly Property Item As ToolStripItem
            Get
                Return host
            End Get
        End Property
        Public Property Control As Control
            Get
                Return hosted
            End Get
            Set(value As Control)
                hosted = value
                panel.Controls.Clear()
                If value IsNot Nothing Then
                    value.Dock = DockStyle.Fill
                    panel.Controls.Add(value)
                End If
            End Set
        End Property
        Public Property ControlWidth As Integer
            Get
                Return host.Width
            End Get
            Set(value As Integer)
                host.Width = value
            End Set
        End Property
    End Class

    Public Class CommandBaseCollection
        Inherits List(Of CommandBase)
        Private ReadOnly owner As RibbonStatusBar
        Private ReadOnly right As Boolean
        Friend Sub New(o As RibbonStatusBar, r As Boolean)
            owner = o
            right = r
        End Sub
        ''' <summary>
        ''' As with the panels, only AddRange places commands on the strip here: left ones go just
        ''' before Filler, right ones after it at the end, and the inherited Add or Remove leave the
        ''' strip unchanged.
        ''' </summary>
        Public Shadows Sub AddRange(commands As IEnumerable(Of CommandBase))
            For Each c In commands
                Add(c)
                If right Then owner.Items.Add(c.Item) Else owner.Items.Insert(owner.Items.IndexOf(owner.Filler), c.Item)
            Next
        End Sub
    End Class

    Public Class SuperTipSettings
        Public Property AutoPopDelay As Integer
        Public Property ImageList As ImageList
    End Class

    ''' <summary>A status bar with its left commands, then its right commands at the far end.</summary>
    Public Class RibbonStatusBar
        Inherits StatusStrip
        Friend ReadOnly Filler As New ToolStripStatusLabel With {.Spring = True}

        Public Sub New()
            Font = Control.DefaultFont
            Items.Add(Filler)
            LeftPanelCommands = New CommandBaseCollection(Me, False)
            RightPanelCommands = New CommandBaseCollection(Me, True)
        End Sub

        Public ReadOnly Property LeftPanelCommands As CommandBaseCollection
        Public ReadOnly Property RightPanelCommands As CommandBaseCollection
        Public ReadOnly Property SuperTipComponent As New SuperTipSettings
        Public Property ShowToolTips As Boolean
        Public Property UseCompatibleTextRendering As Boolean
        Public Property VisualStyle As VisualStyle
    End Class

End Namespace
