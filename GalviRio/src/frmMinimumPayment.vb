''' <summary>
''' Asks the user a question and reports the answer only through DialogResult before closing.
''' Button1 returns Yes, btnReturn returns No, lbExit returns Cancel and lbOverride returns OK. The
''' public patron and item fields are for the caller to set before showing the dialog.
''' </summary>
Public Class frmMinimumPayment

    Public PatronID As String = ""
    Public PatronName As String = ""
    Public ItemID As String = ""
    Public ItemTitle As Object = ""
    Public Message As Object = ""

    Private Sub lbExit_Click(sender As LangButton, e As EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub lbOverride_Click(sender As LangButton, e As EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()


    End Sub

    Private Sub frmOverride_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frmOverride_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The caller tells the outcomes apart by comparing the returned DialogResult values.
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub btnReturn_Click(sender As Object, e As EventArgs) Handles btnReturn.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub
End Class
