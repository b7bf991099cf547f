' Stand-in for Microsoft.VisualBasic.PowerPacks (line and rectangle shapes), which is not on this
' machine. The ShapeContainer paints its shapes and hands every mouse click on to its parent, so a
' form whose only input is its own MouseClick (frmVolume) still gets it.
Imports System.Drawing
Imports System.Windows.Forms

Namespace Global.Microsoft.VisualBasic.PowerPacks
    Public Enum BackStyle
        Transparent = 0
        Opaque = 1
    End Enum

    Public Enum FillStyle
        Transparent = 0
        Solid = 1
    End Enum

    Public MustInherit Class Shape
        Public Property Name As String = ""
        Public Property BorderColor As Color = SystemColors.WindowText
        Public Property BorderWidth As Integer = 1
        Public Property Cursor As Cursor = Cursors.Default
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Friend Container As ShapeContainer
        Friend MustOverride Sub Paint(g As Graphics)
        Protected Sub Invalidate()
            If Container IsNot Nothing Then Container.Invalidate()
        End Sub
    End Class

    Public Class LineShape
        Inherits Shape
        Public Property X1 As Integer
        Public Property X2 As Integer
        Public Property Y1 As Integer
        Public Property Y2 As Integer
        Friend Overrides Sub Paint(g As Graphics)
            Using p As New Pen(BorderColor, BorderWidth)
                g.DrawLine(p, X1, Y1, X2, Y2)
            End Using
        End Sub
    End Class

    Public Class RectangleShape
        Inherits Shape
        Private _location As Point
        Public Property BackColor As Color = SystemColors.Control
        Public Property BackStyle As BackStyle = BackStyle.Transparent
        Public Property FillColor As Color = Color.Black
        Public Property FillGradientColor As Color = Color.Black
        Public Property FillStyle As FillStyle = FillStyle.Transparent
        Public Property Size As Size
        Public Property Location As Point
            Get
                Return _location
            End Get
            Set(value As Point)
                _location = value
                Invalidate()
            End Set
        End Property
        Friend Overrides Sub Paint(g As Graphics)
            Dim r As New Rectangle(_location, Size)
            If FillStyle = FillStyle.Solid Then
                Using b As New SolidBrush(FillColor)
                    g.FillRectangle(b, r)
                End Using
            ElseIf BackStyle = BackStyle.Opaque Then
                Using b As New SolidBrush(BackColor)
                    g.FillRectangle(b, r)
                End Using
            End If
            Using p As New Pen(BorderColor, BorderWidth)
                g.DrawRectangle(p, r)
            End Using
        End Sub
    End Class

    Public Class ShapeCollection
        Inherits System.Collections.ObjectModel.Collection(Of Shape)
        Private ReadOnly Owner As ShapeContainer
        Friend Sub New(container As ShapeContainer)
            Owner = container
        End Sub
        Public Sub AddRange(shapes As Shape())
            For Each s In shapes
                Add(s)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As Shape)
            item.Container = Owner
            MyBase.InsertItem(index, item)
            Owner.Invalidate()
        End Sub
    End Class

    Public Class ShapeContainer
        Inherits UserControl
        Public ReadOnly Property Shapes As ShapeCollection

        Public Sub New()
            Shapes = New ShapeCollection(Me)
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            BackColor = Color.Transparent
            Dock = DockStyle.Fill
        End Sub

        ' The shapes lie under every other control of their parent, as drawn shapes do, whatever
        ' order the Designer adds them in: each time the parent shows or lays out its controls, the
        ' others are raised again in their order, so the container lies last.
        Private Restacking As Boolean

        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            If Parent Is Nothing Then Return
            AddHandler Parent.Layout, AddressOf Restack
            AddHandler Parent.VisibleChanged, AddressOf Restack
        End Sub

        Private Sub Restack(sender As Object, e As EventArgs)
            If Restacking OrElse Not IsHandleCreated Then Return
            Restacking = True
            For Each c In Parent.Controls.Cast(Of Control)().Reverse().ToArray()
                If c IsNot Me Then c.BringToFront()
            Next
            Restacking = False
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            ' The first shape added is the topmost one, so painting runs from the last to the first.
            For i = Shapes.Count - 1 To 0 Step -1
                If Shapes(i).Visible Then Shapes(i).Paint(e.Graphics)
            Next
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If Parent Is Nothing Then Return
            Dim onParent As New MouseEventArgs(e.Button, e.Clicks, e.X + Left, e.Y + Top, e.Delta)
            GetType(Control).GetMethod("OnMouseClick", Global.System.Reflection.BindingFlags.Instance Or Global.System.Reflection.BindingFlags.NonPublic).Invoke(Parent, New Object() {onParent})
        End Sub
    End Class
End Namespace
