''' <summary>
''' A user control that shows one big label and passes clicks on that label on as the control's own
''' Click event, with the control as sender.
''' </summary>
<System.ComponentModel.DefaultEvent("Click")> _
Public Class btnCheckin
    Public Event Click(ByVal sender As btnCheckin, ByVal e As System.EventArgs)

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Property TextBig() As String
        Get
            Return lblBig.Text
        End Get
        Set(ByVal value As String)
            lblBig.Text = value
        End Set
    End Property


    Private Sub lblBig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblBig.Click
        RaiseEvent Click(Me, e)
    End Sub

    Private Sub lblSmall_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent Click(Me, e)
    End Sub
End Class
