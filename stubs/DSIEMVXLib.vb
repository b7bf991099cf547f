' Stand-in for the DSIEMVX ActiveX control that drives the EMV card pinpad (payment processor
' client), which needs Windows, COM and a pinpad. It answers each request with the reply XML the
' form reads, computed from the request: pad reset and other admin commands succeed, a sale is
' declined unless a test's own call sets ApproveSales.
Namespace Global.DSIEMVXLib
    Public Class DsiEMVX
        ''' <summary>Set only by a test: the stand-in then approves sales.</summary>
        Public Shared ApproveSales As Boolean = False

        Public Function ProcessTransaction(request As String) As String
            Dim req As XElement
            Try
                req = XElement.Parse(request)
            Catch ex As Exception
                Return Reply("Error", "003328", "Invalid XML request", "")
            End Try
            Dim tran = req.Elements().FirstOrDefault()
            Dim code = If(tran?.Element("TranCode")?.Value, "")
            Dim amount = If(tran?.Element("Amount")?.Element("Purchase")?.Value, "")
            Select Case code
                Case "EMVSale"
                    If Not ApproveSales Then Return Reply("Declined", "000000", "DECLINED", "")
                    Return Reply("Approved", "000000", "AP",
                                 "<PrintData><Line1>.SALE</Line1><Line2>.AMOUNT " & amount & "</Line2><Line3>..APPROVED</Line3></PrintData>")
                Case ""
                    Return Reply("Error", "004017", "Missing TranCode", "")
                Case Else
                    Return Reply("Success", "000000", code & " OK", "")
            End Select
        End Function

        Public Function GetDevicesInfo() As String
            Return "<?xml version=""1.0""?><RStream><CmdResponse><CmdStatus>Success</CmdStatus><TextResponse>No pinpad attached (stand-in)</TextResponse></CmdResponse></RStream>"
        End Function

        Private Shared Function Reply(status As String, returnCode As String, text As String, extra As String) As String
            Return "<?xml version=""1.0""?><RStream><CmdResponse><ResponseOrigin>Client</ResponseOrigin><DSIXReturnCode>" & returnCode &
                   "</DSIXReturnCode><CmdStatus>" & status & "</CmdStatus><TextResponse>" & text & "</TextResponse></CmdResponse>" & extra & "</RStream>"
        End Function
    End Class
End Namespace
