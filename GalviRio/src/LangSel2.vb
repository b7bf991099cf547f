''' <summary>
''' A selector tile: clicks on Label3, on lblBig or on Panel1 all raise the same Click, with the
''' tile as sender, so a click anywhere on it counts as one selection. TextBig passes straight
''' through to lblBig's text.
''' </summary>
Public Class LangSel2
#Region "Event"
    Public Event Click(ByVal sender As LangSel2, ByVal e As System.EventArgs)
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

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        RaiseEvent Click(Me, e)
    End Sub

    Private Sub lblBig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblBig.Click
        RaiseEvent Click(Me, e)
    End Sub
    Private Sub Panel1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.Click
        RaiseEvent Click(Me, e)
    End Sub

End Class
