''' <summary>
''' Paints the control as an ellipse filled with BackgroundColor, outlined in black, with its Text
''' near the left edge; every brush, pen and font made for a paint is disposed at the end of it.
''' </summary>
Public Class RoundButton

    Public BackgroundColor As Color = Color.Blue

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
        Dim g As Graphics = e.Graphics
        Dim border = 4
        Dim border_pen As Pen = New Pen(Color.Black, 4)
        Dim fontsize = 10
        Dim font As Font = New Font("Arial", fontsize)

        Dim b As SolidBrush = New SolidBrush(BackgroundColor)
        g.FillEllipse(b, 0, 0, Me.Width, Me.Height)

        Dim textBrush As New SolidBrush(Color.Black)
        ' The half-border offset keeps the 4-pixel pen inside the bounds, so a width of 100 spans
        ' x 2 to 98.
        g.DrawEllipse(border_pen, CInt(border / 2), CInt(border / 2), Me.Width - border, Me.Height - border)
        g.DrawString(Text, font, textBrush, border, (Me.Height / 2) - fontsize)
        textBrush.Dispose()
        b.Dispose()
        font.Dispose()
        border_pen.Dispose()
    End Sub

End Class
