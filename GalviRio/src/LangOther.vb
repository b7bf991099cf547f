''' <summary>
''' A clickable option tile: a click on lblBig is raised again as the tile's own Click, with the
''' tile as sender. Each resize sets Panel1's background image to match the library that
''' Master.Library currently selects.
''' </summary>
Public Class LangOther
#Region "Event"
    Public Event Click(ByVal sender As LangOther, ByVal e As System.EventArgs)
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

    Private Sub lblBig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblBig.Click
        RaiseEvent Click(Me, e)
    End Sub
    ''' <summary>
    ''' Without a Handles clause, this runs only if AddHandler attaches it.
    ''' </summary>
    Private Sub lblSmall_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent Click(Me, e)
    End Sub

    Private Sub LangOther_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The two checks are independent. With neither library matched, the background image stays
        ' as it was.
        If Master.Library = Master.Libraries.PeldaRa Then
            Panel1.BackgroundImage = My.Resources.buttonRed
        End If
        If Master.Library = Master.Libraries.Ixrarex Then
            Panel1.BackgroundImage = My.Resources.buttonCustIxrarex
        End If
    End Sub
End Class
