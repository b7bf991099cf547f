''' <summary>
''' Paints a dark blue line along the control's top edge, across its full width, on each Paint
''' event.
''' </summary>
Public Class BlueLine


   Private Sub ucLine_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint


      Dim Pen As New Pen(Drawing.Color.DarkBlue)
      Dim g As Graphics = Me.CreateGraphics


      g.DrawLine(Pen, 0, 0, Width, 0)

      Pen.Dispose()
      g.Dispose()

   End Sub


End Class
