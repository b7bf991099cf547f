''' <summary>
''' One key of the on-screen keyboards (frmKeyboard, frmPIN). The caption is the key's Tag, so
''' rewriting the Tag (ChangCase) relabels the key; highlight lights the key while it is pressed.
''' Click and DoubleClick are the Control's own events.
''' </summary>
<System.ComponentModel.DefaultEvent("Click")>
Public Class TouchButton
    Inherits Control

    Private _image As Image
    Private _highlight As Boolean

    Public Sub New()
        SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
        Font = New Font("Microsoft Sans Serif", 20.0!, FontStyle.Bold)
    End Sub

    Public Property Image() As Image
        Get
            Return _image
        End Get
        Set(ByVal value As Image)
            _image = value
            Invalidate()
        End Set
    End Property

    Public Property highlight() As Boolean
        Get
            Return _highlight
        End Get
        Set(ByVal value As Boolean)
            _highlight = value
            Invalidate()
        End Set
    End Property

    Public Shadows Property Tag() As Object
        Get
            Return MyBase.Tag
        End Get
        Set(ByVal value As Object)
            MyBase.Tag = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        Dim r As New Rectangle(3, 3, Width - 7, Height - 7)
        g.Clear(If(Parent Is Nothing, BackColor, Parent.BackColor))
        Using b As New SolidBrush(If(_highlight, Color.Gold, Color.WhiteSmoke))
            g.FillRectangle(b, r)
        End Using
        If _image IsNot Nothing Then g.DrawImage(_image, r)
        Using p As New Pen(Color.DimGray, 2)
            g.DrawRectangle(p, r)
        End Using
        Dim format As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
        Using b As New SolidBrush(Color.Black)
            g.DrawString(If(MyBase.Tag, "").ToString, Font, b, r, format)
        End Using
    End Sub
End Class
