''' <summary>
''' Makes the control act as one clickable unit: a click on the big label or on Panel1 is raised
''' again as the control's own Click event, with the control itself as sender, so callers handle one
''' event. TextBig reads and writes the big label's text and stores nothing else.
''' </summary>
Public Class VolumeUpDn

#Region "Events"
   Public Delegate Sub ClickEventHandler(ByVal sender As VolumeUpDn, ByVal e As System.EventArgs)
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
#End Region

End Class
