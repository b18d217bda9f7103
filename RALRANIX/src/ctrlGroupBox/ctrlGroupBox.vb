' GroupBox subclass that paints its own border in a chosen color and style, plus a form that adds
' one with a white border when it loads. OnPaint measures the caption and draws the border
' starting half a caption height down, so the top line runs through the text. It then fills the
' caption area with the background color to hide that line segment before drawing the text over
' it.
Imports System.Windows.Forms

Namespace ctrlGroupBox
    Public Class Form1


        Public Sub New()
            MyBase.New()
            InitializeComponent()
        End Sub

        Private Sub ctrlGroupBox_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

            Dim _ctrlGroupBox As New ctrlGroupBox

            _ctrlGroupBox.Text = "GroupBox1"
            _ctrlGroupBox.BorderColor = Color.White

            ' The box keeps its default position and size; only its caption and border color are
            ' set.
            Me.Controls.Add(_ctrlGroupBox)

        End Sub

        Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        End Sub
    End Class


    Public Class ctrlGroupBox
        Inherits GroupBox

        Private _BorderColor As Drawing.Color

        Private _BorderStyle As Integer

        Public Property BorderColor() As Drawing.Color
            Get
                Return _BorderColor
            End Get
            Set(ByVal Value As Drawing.Color)
                _BorderColor = Value
            End Set
        End Property

        Public Property BorderStyle() As Integer
            Get
                Return _BorderStyle
            End Get
            Set(ByVal Value As Integer)
                _BorderStyle = Value
            End Set
        End Property

        Public Sub New()
            BorderColor = Color.Black
            BorderStyle = ButtonBorderStyle.Solid
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim textSize As Size = TextRenderer.MeasureText(Me.Text, Me.Font)

            Dim groupRectangle As Rectangle = Me.ClientRectangle
            ' The / operator gives a Double that is rounded back into the Integer field, so a
            ' 15-pixel caption gives 7.5, rounded to 8.
            groupRectangle.Y += textSize.Height / 2
            groupRectangle.Height -= textSize.Height / 2

            ' The Integer BorderStyle is converted to ButtonBorderStyle here, so it has to hold
            ' one of that enum's values; the constructor starts it at Solid.
            ControlPaint.DrawBorder(e.Graphics, groupRectangle, Me.BorderColor, Me.BorderStyle)

            Dim labelRectangle As Rectangle = Me.ClientRectangle
            ' The caption box sits 6 pixels in from the left at the very top, covering the part of
            ' the border that would cross the text.
            labelRectangle.X += 6
            labelRectangle.Width = textSize.Width
            labelRectangle.Height = textSize.Height

            Using backBrush As New SolidBrush(BackColor), foreBrush As New SolidBrush(Me.ForeColor)
                e.Graphics.FillRectangle(backBrush, labelRectangle)
                e.Graphics.DrawString(Me.Text, Me.Font, foreBrush, labelRectangle)
            End Using

        End Sub

    End Class
End Namespace
