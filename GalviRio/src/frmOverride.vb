''' <summary>
''' Displays patron, item and message details and lets the user pick one of two buttons, closing
''' with DialogResult OK or Cancel. The caller must set the five public fields before the form is
''' shown, because the Shown handler copies them into the labels only once.
''' </summary>
Public Class frmOverride


    Public PatronID As String = ""
    Public PatronName As String = ""
    Public ItemID As String = ""
    Public ItemTitle = ""
    Public Message = ""


    Private Sub lbExit_Click(sender As LangButton, e As EventArgs) Handles lbExit.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub lbOverride_Click(sender As LangButton, e As EventArgs) Handles lbOverride.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub frmOverride_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frmOverride_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        lblPatronID.Text = PatronID
        lblPatronName.Text = PatronName
        lblItemID.Text = ItemID
        lblTitle.Text = ItemTitle
        lblMessage.Text = Message
    End Sub
End Class
