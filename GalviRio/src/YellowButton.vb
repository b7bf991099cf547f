' Makes the control act as one button: a click on its big label is raised again as the control's
' own Click event, and TextBig reads and writes that label's text.
Imports System.ComponentModel

''' <summary>
''' This makes a designer double-click on the control create a handler for the custom Click event
''' declared below.
''' </summary>
<DefaultEvent("Click")> _
Public Class YellowButton

#Region "Events"
   Public Delegate Sub ClickEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
   Public Event Click As ClickEventHandler
#End Region

#Region "Properties"
   Public Property TextBig() As String
      Get
         Return lblBig.Text
      End Get
      Set(ByVal Value As String)
         lblBig.Text = Value
      End Set
   End Property

#End Region

#Region "Events"

   ''' <summary>
   ''' The control itself is passed as sender, not the label that was clicked.
   ''' </summary>
   Private Sub lblBig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblBig.Click
      RaiseEvent Click(Me, e)
   End Sub

   Private Sub lblSmall_Click(ByVal sender As Object, ByVal e As System.EventArgs)
      RaiseEvent Click(Me, e)
   End Sub

#End Region

End Class
