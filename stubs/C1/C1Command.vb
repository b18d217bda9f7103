' Stand-in for ComponentOne's C1.Win.C1Command: the docking tab is a TabControl whose tab switch can
' be cancelled, the toolbar is a ToolStrip whose buttons are the command links (each shows its
' command's image and text, raises its Click and shows Pressed as checked), and the command holder
' and context menu only keep what they are given.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace C1.Win.C1Command

    Public Enum VisualStyle
        Custom
        Office2007Blue
        Office2010Blue
    End Enum

    <Flags>
    Public Enum ButtonLookFlags
        Text = 1
        Image = 2
    End Enum

    ''' <summary>The one layout this stand-in draws: the text under the image.</summary>
    Public Enum ButtonLayoutEnum
        TextBelowImage
    End Enum

    Public Class SelectedIndexChangingEventArgs
        Inherits CancelEventArgs

        Public ReadOnly Property NewIndex As Integer

        Public Sub New(newIndex As Integer)
            Me.NewIndex = newIndex
        End Sub
    End Class

    Public Class C1DockingTab
        Inherits TabControl
        Implements ISupportInitialize

        ''' <summary>Raised before another tab is selected; setting Cancel keeps the current one.</summary>
        Public Event SelectedIndexChanging As EventHandler(Of SelectedIndexChangingEventArgs)
        Public Event SelectedTabChanged As EventHandler

        Public Property BorderStyle As BorderStyle
        Public Property Indent As Integer
        ''' <summary>
        ''' Kept but never read: TabControl draws every tab caption in the same font, unlike
        ''' ComponentOne, where this setting draws the selected tab's caption in bold.
        ''' </summary>
        Public Property SelectedTabBold As Boolean
        Public Property TabAreaSpacing As Integer
        Public Property TabsSpacing As Integer
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBase As VisualStyle

        ''' <summary>An index past the last tab is ignored.</summary>
        Public Shadows Property SelectedIndex As Integer
            Get
                Return MyBase.SelectedIndex
            End Get
            Set(value As Integer)
                If value < TabCount Then MyBase.SelectedIndex = value
            End Set
        End Property

        Protected Overrides Sub OnSelecting(e As TabControlCancelEventArgs)
            MyBase.OnSelecting(e)
            Dim args As New SelectedIndexChangingEventArgs(e.TabPageIndex)
            RaiseEvent SelectedIndexChanging(Me, args)
            e.Cancel = e.Cancel OrElse args.Cancel
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            RaiseEvent SelectedTabChanged(Me, e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class C1DockingTabPage
        Inherits TabPage

        Public Property TabBackColor As Color
        Public Property TabBackColorSelected As Color
        Public Property TabForeColor As Color
        Public Property TabForeColorSelected As Color
    End Class

    ''' <summary>A command: its image, text and pressed state are shown by the links to it.</summary>
    Public Class C1Command
        Inherits Component

        Public Event Click As EventHandler
        Friend Event Changed As EventHandler

        Private _image As Image
        Private _text As String
        Private _pressed As Boolean

        Public Property Name As String

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Pressed As Boolean
            Get
                Return _pressed
            End Get
            Set(value As Boolean)
                _pressed = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Friend Sub Invoke()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class C1ContextMenu
        Inherits C1Command

        Public ReadOnly Property CommandLinks As New C1CommandLinks(Nothing)
    End Class

    ''' <summary>A toolbar button for a command.</summary>
    Public Class C1CommandLink
        Inherits ToolStripButton

        Private WithEvents _command As C1Command

        Public Property SortOrder As Integer

        Public Sub New()
            ImageScaling = ToolStripItemImageScaling.None
            TextImageRelation = TextImageRelation.ImageAboveText
        End Sub

        Public Property Command As C1Command
            Get
                Return _command
            End Get
            Set(value As C1Command)
                _command = value
                ShowCommand()
            End Set
        End Property

        Private Sub ShowCommand() Handles _command.Changed
            If _command Is Nothing Then Return
            Image = _command.Image
            Text = _command.Text
            Checked = _command.Pressed
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            If _command IsNot Nothing Then _command.Invoke()
        End Sub

        ''' <summary>At least the toolbar's ButtonWidth wide and MinButtonSize high.</summary>
        Public Overrides Function GetPreferredSize(constrainingSize As Size) As Size
            Dim size As Size = MyBase.GetPreferredSize(constrainingSize)
            Dim bar As C1ToolBar = TryCast(Owner, C1ToolBar)
            If bar Is Nothing Then Return size
            Return New Size(Math.Max(size.Width, bar.ButtonWidth), Math.Max(size.Height, bar.MinButtonSize))
        End Function
    End Class

    ''' <summary>The links of a toolbar, which become its buttons; a context menu's links are not shown.</summary>
    Public Class C1CommandLinks
        Private ReadOnly _bar As C1ToolBar

        Friend Sub New(bar As C1ToolBar)
            _bar = bar
        End Sub

        Public Sub AddRange(links As C1CommandLink())
            If _bar Is Nothing Then Return
            For Each link As C1CommandLink In links
                _bar.ShowLook(link)
                _bar.Items.Add(link)
            Next
        End Sub
    End Class

    Public Class C1CommandHolder
        Inherits Component
        Implements ISupportInitialize

        Public ReadOnly Property Commands As New List(Of C1Command)
        Public Property Owner As Form
        Public Property VisualStyle As VisualStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ToolBarBorder
        Public Property Width As Integer
    End Class

    Public Class C1ToolBar
        Inherits ToolStrip

        Private _buttonLookHorz As ButtonLookFlags = ButtonLookFlags.Image Or ButtonLookFlags.Text
        Private _buttonWidth As Integer
        Private _minButtonSize As Integer

        Public ReadOnly Property CommandLinks As C1CommandLinks
        Public ReadOnly Property Border As New ToolBarBorder
        Public Property BackImageInImageBar As Boolean
        Public Property ButtonLayoutHorz As ButtonLayoutEnum
        Public Property ButtonLookEnforceHorz As Boolean
        Public Property ButtonLookEnforceVert As Boolean
        ''' <summary>
        ''' Kept but never read: ShowLook uses only ButtonLookHorz, so a vertical bar shows the
        ''' horizontal look, unlike ComponentOne, where ButtonLookVert sets the look of a vertically
        ''' oriented bar.
        ''' </summary>
        Public Property ButtonLookVert As ButtonLookFlags
        Public Property CommandHolder As C1CommandHolder
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBase As VisualStyle

        Public Sub New()
            MyBase.New()
            CommandLinks = New C1CommandLinks(Me)
        End Sub

        Public Property ButtonLookHorz As ButtonLookFlags
            Get
                Return _buttonLookHorz
            End Get
            Set(value As ButtonLookFlags)
                _buttonLookHorz = value
                For Each item As ToolStripItem In Items
                    ShowLook(item)
                Next
            End Set
        End Property

        Public Property ButtonWidth As Integer
            Get
                Return _buttonWidth
            End Get
            Set(value As Integer)
                _buttonWidth = value
                PerformLayout()
            End Set
        End Property

        Public Property MinButtonSize As Integer
            Get
                Return _minButtonSize
            End Get
            Set(value As Integer)
                _minButtonSize = value
                PerformLayout()
            End Set
        End Property

        ''' <summary>Movable shows the grip that lets the bar be dragged.</summary>
        Public Property Movable As Boolean
            Get
                Return GripStyle = ToolStripGripStyle.Visible
            End Get
            Set(value As Boolean)
                GripStyle = If(value, ToolStripGripStyle.Visible, ToolStripGripStyle.Hidden)
            End Set
        End Property

        ''' <summary>High enough for the highest button.</summary>
        Public Overrides Function GetPreferredSize(proposedSize As Size) As Size
            Dim size As Size = MyBase.GetPreferredSize(proposedSize)
            For Each item As ToolStripItem In Items
                size.Height = Math.Max(size.Height, item.GetPreferredSize(Size.Empty).Height + item.Margin.Vertical + Padding.Vertical)
            Next
            Return size
        End Function

        Friend Sub ShowLook(item As ToolStripItem)
            Dim look As ToolStripItemDisplayStyle = ToolStripItemDisplayStyle.None
            If (_buttonLookHorz And ButtonLookFlags.Image) <> 0 Then look = look Or ToolStripItemDisplayStyle.Image
            If (_buttonLookHorz And ButtonLookFlags.Text) <> 0 Then look = look Or ToolStripItemDisplayStyle.Text
            item.DisplayStyle = look
        End Sub
    End Class

End Namespace
