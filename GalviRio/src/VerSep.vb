''' <summary>
''' Vertical twin of the separator line (BlueLine): paints one line down the left pixel column.
''' </summary>
Public Class VerSep
    Inherits UserControl

    Private Sub VerSep_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Using Pen As New Pen(Drawing.Color.DarkBlue)
            e.Graphics.DrawLine(Pen, 0, 0, 0, Height)
        End Using
    End Sub
End Class
