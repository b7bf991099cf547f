''' <summary>
''' Shows an error report built from the public ErrorType, ErrorMessage and ErrorStack fields, which
''' must be set before the form loads because Load reads them once into the details box. Each part
''' gets a title over a 50-dash rule. The checkbox switches between a tall layout showing the
''' details and a short one hiding them. One button only closes the form; the other restarts the
''' application.
''' </summary>
Public Class frmExceptionLog

    Public ErrorType As String = ""
    Public ErrorMessage As String = ""
    Public ErrorStack As String = ""
    Public sName As String = ""
    Public sCompany As String = ""

    Private Sub frmExceptionLog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Header As String = New String("-"c, 50)
        Header = vbNewLine & Header & vbNewLine

        Dim Details As String = "Exception Type" & Header
        Details &= Me.ErrorType & vbNewLine & vbNewLine
        Details &= "Message" & Header
        Details &= Me.ErrorMessage & vbNewLine & vbNewLine
        Details &= "Stack Trace" & Header
        Details &= Me.ErrorStack
        Me.txtDetails.Text = Details
    End Sub

    Private Sub cmdDoNotSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOkayContinue.Click
        Me.Close()
    End Sub

    Private Sub chkShowDetails2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowDetails2.CheckedChanged
        If Me.chkShowDetails2.Checked Then
            Me.Height = 461
            Me.txtDetails.Show()
        Else
            Me.Height = 233
            Me.txtDetails.Hide()
        End If
    End Sub

    Private Sub btnRestart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestart.Click
        Application.Restart()
        Me.Close()
    End Sub

End Class
