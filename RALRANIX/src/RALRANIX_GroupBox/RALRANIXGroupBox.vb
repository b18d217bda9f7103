' Draws a group box with a settable frame color and line style: painting measures the caption,
' draws the border from half the caption height down, then paints over the border behind the
' caption and writes the text.
Imports System
Imports System.Windows.Forms
Imports System.Drawing

Namespace RALRANIX_GroupBox
Public Class RALRANIXGroupBox
    Inherits GroupBox

#Region " Variables "
    Private m_borderColor As Color = Color.Black
    Private m_borderStyle As Integer = ButtonBorderStyle.Solid
#End Region

#Region " Properties "
    Public Property BorderColor() As Color
        Get
            Return m_borderColor
        End Get
        Set(ByVal value As Color)
            m_borderColor = value
        End Set
    End Property

    Public Property BorderStyle() As Integer
        Get
            Return m_borderStyle
        End Get
        Set(ByVal value As Integer)
            m_borderStyle = value
        End Set
    End Property
#End Region

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim tSize As Size = TextRenderer.MeasureText(Me.Text, Me.Font)
        Dim borderRect As Rectangle = Me.ClientRectangle
        ' Halving the caption height centers the top border line on the text; a height of 15 gives
        ' 7.5, which rounds to 8 pixels.
        borderRect.Y = borderRect.Y + (tSize.Height / 2)
        borderRect.Height = borderRect.Height - (tSize.Height / 2)
        ControlPaint.DrawBorder(e.Graphics, borderRect, Me.m_borderColor, m_borderStyle)
        Dim textRect As Rectangle = Me.ClientRectangle
        textRect.X = textRect.X + 6
        textRect.Width = tSize.Width
        textRect.Height = tSize.Height
        ' Filling the caption area after the border erases the line behind the text; reversing the
        ' order would leave the caption struck through.
        Using backBrush As New SolidBrush(Me.BackColor)
            e.Graphics.FillRectangle(backBrush, textRect)
        End Using
        Using foreBrush As New SolidBrush(Me.ForeColor)
            e.Graphics.DrawString(Me.Text, Me.Font, foreBrush, textRect)
        End Using

    End Sub

End Class

End Namespace
