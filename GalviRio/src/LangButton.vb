''' <summary>
''' A two-label button that turns a click on either label into its own Click event, so a parent form
''' needs only one handler per button. TextBig and TextSmall read and write the label text directly
''' and keep no separate copy.
''' </summary>
Public Class LangButton
#Region "Event"
    Public Event Click(ByVal sender As LangButton, ByVal e As System.EventArgs)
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
    Public Property TextSmall() As String
        Get
            Return lblSmall.Text
        End Get
        Set(ByVal Value As String)
            lblSmall.Text = Value
        End Set
    End Property
#End Region

    Private Sub lblBig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblBig.Click
        ' Me is passed instead of the label, so handlers get the button itself and never the inner
        ' label.
        RaiseEvent Click(Me, e)
    End Sub
    Private Sub lblSmall_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSmall.Click
        RaiseEvent Click(Me, e)
    End Sub
End Class
