' Stand-in for ComponentFactory's Krypton toolkit controls, which cannot be had here. Each control
' derives from its Windows Forms twin and adds only the members this program uses. Values.Text and
' Values.Image are the control's own Text and Image, and the back colours set through StateCommon
' are applied; the other palette settings are kept but the drawing stays that of Windows Forms.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace ComponentFactory.Krypton.Toolkit

    Public Enum LabelStyle
        NormalControl
        ItalicPanel
        GroupBoxCaption
    End Enum

    Public Enum PaletteBackStyle
        ButtonInputControl
        GridBackgroundSheet
    End Enum

    Public Enum PaletteBorderStyle
        ButtonInputControl
    End Enum

    Public Enum ButtonStyle
        InputControl
    End Enum

    Public Enum DataGridViewStyle
        Sheet
    End Enum

    Public Enum GridStyle
        Sheet
    End Enum

    Public Enum PaletteMode
        Office2007Black
    End Enum

    <Flags>
    Public Enum PaletteDrawBorders
        Top = 1
        Bottom = 2
        Left = 4
        Right = 8
    End Enum

    Public Enum PaletteRelativeAlign
        Center
        Far
    End Enum

    Public Enum InheritBool
        [False]
        [True]
    End Enum

    ''' <summary>The text and image a control shows: its own Text and Image.</summary>
    Public Class ContentValues
        Private ReadOnly _owner As Control

        Friend Sub New(owner As Control)
            _owner = owner
        End Sub

        Public Property Text As String
            Get
                Return _owner.Text
            End Get
            Set(value As String)
                _owner.Text = value
            End Set
        End Property

        Public Property Image As Image
            Get
                If TypeOf _owner Is Label Then Return DirectCast(_owner, Label).Image
                Return DirectCast(_owner, ButtonBase).Image
            End Get
            Set(value As Image)
                If TypeOf _owner Is Label Then
                    DirectCast(_owner, Label).Image = value
                Else
                    DirectCast(_owner, ButtonBase).Image = value
                End If
            End Set
        End Property
    End Class

    ''' <summary>A back colour; setting it hands it to the owner where there is one.</summary>
    Public Class PaletteBack
        Private ReadOnly _apply As Action(Of Color)
        Private _color1 As Color

        Friend Sub New(Optional apply As Action(Of Color) = Nothing)
            _apply = apply
        End Sub

        Public Property Color1 As Color
            Get
                Return _color1
            End Get
            Set(value As Color)
                _color1 = value
                If _apply IsNot Nothing Then _apply(value)
            End Set
        End Property
    End Class

    Public Class PaletteBorder
        Public Property DrawBorders As PaletteDrawBorders
    End Class

    Public Class PaletteContentImage
        Public Property ImageH As PaletteRelativeAlign
        Public Property ImageV As PaletteRelativeAlign
    End Class

    Public Class PaletteContentText
        Public Property TextH As PaletteRelativeAlign
        Public Property TextV As PaletteRelativeAlign
    End Class

    Public Class PaletteContent
        Public ReadOnly Property Image As New PaletteContentImage
        Public ReadOnly Property ShortText As New PaletteContentText
        Public Property MultiLine As InheritBool
        Public Property MultiLineH As PaletteRelativeAlign
        Public Property DrawFocus As InheritBool
    End Class

    ''' <summary>The palette settings of one part of a control: back, border and content.</summary>
    Public Class PaletteTriple
        Public ReadOnly Property Back As PaletteBack
        Public ReadOnly Property Border As New PaletteBorder
        Public ReadOnly Property Content As New PaletteContent

        Friend Sub New(Optional applyBack As Action(Of Color) = Nothing)
            Back = New PaletteBack(applyBack)
        End Sub
    End Class

    Public Class PaletteTreeState
        Public ReadOnly Property Node As New PaletteTriple
    End Class

    Public Class PaletteDataGridViewState
        Public Property BackStyle As PaletteBackStyle
        Public ReadOnly Property Background As PaletteBack
        Public ReadOnly Property HeaderColumn As New PaletteTriple

        Friend Sub New(Optional applyBackground As Action(Of Color) = Nothing)
            Background = New PaletteBack(applyBackground)
        End Sub
    End Class

    Public Class DataGridViewStyles
        Public Property Style As DataGridViewStyle
        Public Property StyleBackground As PaletteBackStyle
        Public Property StyleColumn As GridStyle
        Public Property StyleDataCells As GridStyle
        Public Property StyleRow As GridStyle
    End Class

    Public Class KryptonLabel
        Inherits Label

        Public ReadOnly Property Values As ContentValues
        Public Property LabelStyle As LabelStyle

        Public Sub New()
            Values = New ContentValues(Me)
            AutoSize = True
        End Sub
    End Class

    Public Class KryptonTextBox
        Inherits TextBox

        Public ReadOnly Property StateCommon As New PaletteTriple(Sub(c) BackColor = c)
    End Class

    Public Class KryptonButton
        Inherits Button

        Public ReadOnly Property Values As ContentValues
        ''' <summary>
        ''' Back colours set on this triple are only stored, because it is built with no apply
        ''' action, unlike the text box's. In Krypton, StateCommon.Back.Color1 does colour the
        ''' button.
        ''' </summary>
        Public ReadOnly Property StateCommon As New PaletteTriple
        Public ReadOnly Property OverrideDefault As New PaletteTriple

        Public Sub New()
            Values = New ContentValues(Me)
        End Sub
    End Class

    Public Class KryptonComboBox
        Inherits ComboBox
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class KryptonRadioButton
        Inherits RadioButton

        Public ReadOnly Property Values As ContentValues

        Public Sub New()
            Values = New ContentValues(Me)
            AutoSize = True
        End Sub
    End Class

    Public Class KryptonCheckBox
        Inherits CheckBox

        Public ReadOnly Property Values As ContentValues
        Public Property LabelStyle As LabelStyle

        Public Sub New()
            Values = New ContentValues(Me)
            AutoSize = True
        End Sub
    End Class

    Public Class KryptonPanel
        Inherits Panel
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>SplitContainer already implements ISupportInitialize.</summary>
    Public Class KryptonSplitContainer
        Inherits SplitContainer

        ''' <summary>Krypton's panels (the designer code initializes them), each filling its side.</summary>
        Public Shadows ReadOnly Property Panel1 As New KryptonSplitterPanel()
        Public Shadows ReadOnly Property Panel2 As New KryptonSplitterPanel()

        Public Sub New()
            ' Each Krypton panel sits inside the Windows Forms panel of its side, so its Parent is
            ' that inner panel, whereas a Krypton splitter panel's Parent is the container itself.
            MyBase.Panel1.Controls.Add(Panel1)
            MyBase.Panel2.Controls.Add(Panel2)
        End Sub
    End Class

    Public Class KryptonSplitterPanel
        Inherits Panel
        Implements ISupportInitialize

        Public Sub New()
            Dock = DockStyle.Fill
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class KryptonListBox
        Inherits ListBox
    End Class

    Public Class KryptonTreeView
        Inherits TreeView

        ''' <summary>The palette border style; it hides the Windows Forms BorderStyle.</summary>
        Public Shadows Property BorderStyle As PaletteBorderStyle
        Public Property BackStyle As PaletteBackStyle
        Public Property ItemStyle As ButtonStyle
        Public ReadOnly Property OverrideFocus As New PaletteTreeState
    End Class

    ''' <summary>DataGridView already implements ISupportInitialize.</summary>
    Public Class KryptonDataGridView
        Inherits DataGridView

        Public ReadOnly Property StateCommon As New PaletteDataGridViewState(Sub(c) BackgroundColor = c)
        ''' <summary>
        ''' StateNormal's background is kept but not applied; only StateCommon's reaches
        ''' BackgroundColor. Krypton draws with either.
        ''' </summary>
        Public ReadOnly Property StateNormal As New PaletteDataGridViewState
        Public ReadOnly Property GridStyles As New DataGridViewStyles
        Public Property PaletteMode As PaletteMode
    End Class

    Public Class KryptonDataGridViewCheckBoxColumn
        Inherits DataGridViewCheckBoxColumn
    End Class

End Namespace
