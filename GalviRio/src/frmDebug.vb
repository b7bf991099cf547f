Public Class frmDebug
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub
    Public Sub log(ByVal message As String)
        ' AppendText keeps earlier lines; each message ends its own line.
        txtLog.AppendText(message + vbNewLine)

    End Sub
    Public Sub start()
        Me.Show()

    End Sub
End Class
