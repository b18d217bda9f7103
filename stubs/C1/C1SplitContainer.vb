' Stand-in for ComponentOne's C1.Win.C1SplitContainer: the panels are laid out in order, side by
' side when the designer placed the second one to the right of the first, else one under the
' other, with the designer's gap between them as the splitter. Each panel keeps its size, except
' one that takes the rest: the last, unless the code last sized that one, then the one before it.
' A resizable panel is resized by dragging the splitter after it.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace C1.Win.C1SplitContainer

    Public Enum ToolTipGradient
        Blue
        ForwardDiagonal
        Office
        Office2007
        XPVisualStyle
    End Enum

    Public Class C1SplitterPanel
        Inherits Panel

        Public Property Resizable As Boolean = True
        ''' <summary>
        ''' Kept but never read: when the container is resized, OnLayout gives all of the change to
        ''' the fill panel and the others keep their pixel size, unlike ComponentOne, where a panel
        ''' with this set keeps its share of the container.
        ''' </summary>
        Public Property KeepRelativeSize As Boolean
        Public Property MinWidth As Integer

        Protected Overrides Sub SetBoundsCore(x As Integer, y As Integer, width As Integer, height As Integer, specified As BoundsSpecified)
            MyBase.SetBoundsCore(x, y, width, height, specified)
            Dim owner As C1SplitContainer = TryCast(Parent, C1SplitContainer)
            If owner IsNot Nothing Then owner.PanelSized(Me)
        End Sub
    End Class

    Public Class C1SplitterPanelCollection
        Inherits Collection(Of C1SplitterPanel)

        Private ReadOnly _owner As C1SplitContainer

        Friend Sub New(owner As C1SplitContainer)
            _owner = owner
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As C1SplitterPanel)
            MyBase.InsertItem(index, item)
            _owner.Controls.Add(item)
        End Sub
    End Class

    Public Class C1SplitContainer
        Inherits Control
        Implements ISupportInitialize

        Private _initializing As Boolean
        Private _layingOut As Boolean
        Private _horizontal As Boolean
        Private _splitter As Integer
        Private _sizedPanel As C1SplitterPanel
        Private _dragged As C1SplitterPanel

        Public ReadOnly Property Panels As C1SplitterPanelCollection
        Public Property AutoSizeElement As C1.Framework.AutoSizeElement
        Public Property ToolTipGradient As ToolTipGradient
        Public Property UseParentVisualStyle As Boolean

        Public Sub New()
            Panels = New C1SplitterPanelCollection(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            If Panels.Count > 1 Then
                _horizontal = Panels(1).Left > Panels(0).Left
                _splitter = Math.Max(0, If(_horizontal, Panels(1).Left - Panels(0).Right, Panels(1).Top - Panels(0).Bottom))
            End If
            PerformLayout()
        End Sub

        ''' <summary>A panel sized by the code keeps that size; the others make room.</summary>
        Friend Sub PanelSized(panel As C1SplitterPanel)
            If _initializing OrElse _layingOut Then Return
            _sizedPanel = panel
            PerformLayout()
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            If _initializing OrElse Panels.Count = 0 Then Return
            Dim fill As C1SplitterPanel = Panels(Panels.Count - 1)
            If fill Is _sizedPanel AndAlso Panels.Count > 1 Then fill = Panels(Panels.Count - 2)
            Dim rest As Integer = If(_horizontal, ClientSize.Width, ClientSize.Height) - _splitter * (Panels.Count - 1)
            For Each panel As C1SplitterPanel In Panels
                If panel IsNot fill Then rest -= Extent(panel)
            Next
            _layingOut = True
            Dim position As Integer = 0
            For Each panel As C1SplitterPanel In Panels
                Dim size As Integer = If(panel Is fill, Math.Max(rest, 0), Extent(panel))
                If _horizontal Then
                    size = Math.Max(size, panel.MinWidth)
                    panel.SetBounds(position, 0, size, ClientSize.Height)
                Else
                    panel.SetBounds(0, position, ClientSize.Width, size)
                End If
                position += size + _splitter
            Next
            _layingOut = False
        End Sub

        Private Function Extent(panel As C1SplitterPanel) As Integer
            Return If(_horizontal, panel.Width, panel.Height)
        End Function

        ''' <summary>The resizable panel whose splitter is under the point, if any.</summary>
        Private Function PanelBefore(point As Point) As C1SplitterPanel
            For i As Integer = 0 To Panels.Count - 2
                Dim panel As C1SplitterPanel = Panels(i)
                Dim distance As Integer = If(_horizontal, point.X - panel.Right, point.Y - panel.Bottom)
                If panel.Resizable AndAlso distance >= 0 AndAlso distance <= _splitter Then Return panel
            Next
            Return Nothing
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button = MouseButtons.Left Then _dragged = PanelBefore(e.Location)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If _dragged IsNot Nothing Then
                If _horizontal Then
                    _dragged.Width = Math.Max(0, e.X - _dragged.Left)
                Else
                    _dragged.Height = Math.Max(0, e.Y - _dragged.Top)
                End If
            ElseIf PanelBefore(e.Location) IsNot Nothing Then
                Cursor = If(_horizontal, Cursors.VSplit, Cursors.HSplit)
            Else
                Cursor = Cursors.Default
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            _dragged = Nothing
        End Sub
    End Class

End Namespace
