''' <summary>
''' Makes the control act as one button: a click on the big label or on Panel1 is raised again as
''' its own Click event, with the control as sender, and TextBig reads and writes the label's text.
''' On each resize, Panel1's background image is chosen from the resources by Master.Library, for
''' PeldaRa or Ixrarex; any other value leaves the current image unchanged.
''' </summary>
Public Class btnMyAccount

#Region "Events"
   Public Delegate Sub ClickEventHandler(ByVal sender As btnMyAccount, ByVal e As System.EventArgs)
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
   Private Sub Label3_Click(ByVal sender As Object, ByVal e As System.EventArgs)
      RaiseEvent Click(Me, e)
   End Sub

   Private Sub lblBig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblBig.Click
      RaiseEvent Click(Me, e)
   End Sub

   Private Sub Panel1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.Click
      RaiseEvent Click(Me, e)
   End Sub

   Private Sub btnMyAccount_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
      If Master.Library = Master.Libraries.PeldaRa Then Panel1.BackgroundImage = My.Resources.buttonRed
      If Master.Library = Master.Libraries.Ixrarex Then Panel1.BackgroundImage = My.Resources.buttonCustIxrarex
   End Sub
#End Region

End Class
