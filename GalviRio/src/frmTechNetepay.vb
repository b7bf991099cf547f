' Builds XML TStream request strings for an EMV card device, hands them to a DsiEMVX object and
' shows each raw reply in the form. Send is the central path: it takes the request from
' txt_Request, calls ProcessTransaction, saves the reply to CardLastResponse.txt, checks
' CmdStatus, sets MyState and on success shows the PrintData block as a receipt. CurrentState
' reports Failed or Good once and then drops back to Ready. Shared fields hold the connection and
' merchant settings that the command builders concatenate into the XML.
Imports GalviRio.modGlobals
Imports System.Text
Public Class frmTechNetepay
    ''' <summary>
    ''' Inserted verbatim into the Purchase element. EMVSaleCommand reads it from the My.Forms
    ''' default instance rather than Me, so it must be set on that instance.
    ''' </summary>
    Public Amount As String = "0.01"
    ''' <summary>
    ''' Created in the constructor; every device call on this form goes through this one object.
    ''' </summary>
    Dim dsiEMVX As DSIEMVXLib.DsiEMVX
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        dsiEMVX = New DSIEMVXLib.DsiEMVX
    End Sub
    Public Enum States
        Ready
        Waiting
        Failed
        Good
    End Enum

    ''' <summary>
    ''' Only Send sets Failed or Good; CurrentState sets it back to Ready.
    ''' </summary>
    Private MyState As States = States.Ready
    ''' <summary>
    ''' Without Show_me the form is not shown. The location is applied after Show.
    ''' </summary>
    Public Sub Start(Optional ByVal Show_me As Boolean = False)
        If Show_me Then
            Me.Show()
            Me.Location = New Point(1024, 100)
        End If
    End Sub

    ''' <summary>
    ''' Returns True when CmdStatus equals any entry in forWhat. Otherwise it fills lbl_Error from
    ''' ResponseOrigin, status, DSIXReturnCode and TextResponse. Null or empty input returns False
    ''' and leaves the label untouched. For example, CmdStatus "Declined" checked against
    ''' {"Success","Approved"} finds no match, sets the label and returns False.
    ''' </summary>
    Public Function CheckResponse(toCheck As String, forWhat() As String)
        If Not String.IsNullOrEmpty(toCheck) Then
            Dim resp As XElement = XElement.Parse(toCheck).Element("CmdResponse")
            Dim code As String = resp.Element("CmdStatus").Value
            For Each toFind As String In forWhat
                If code = toFind Then Return True
            Next
            lbl_Error.Text = String.Format("{0} {1} {2} - {3}", resp.Element("ResponseOrigin").Value, code,
                                           resp.Element("DSIXReturnCode").Value, resp.Element("TextResponse").Value)
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns the state, then resets Failed or Good to Ready. A call right after a failed Send
    ''' returns Failed, and the next call returns Ready.
    ''' </summary>
    Public Function CurrentState() As States
        CurrentState = MyState
        Select Case MyState
            Case States.Failed
                MyState = States.Ready
            Case States.Good
                MyState = States.Ready
        End Select
    End Function
    Private Sub btn_Send_Click(sender As System.Object, e As System.EventArgs)
        Send()
    End Sub
    Public Sub Send()
        lbl_Error.Text = ""
        txt_Response.Clear()
        ' Refresh repaints before ProcessTransaction runs on this thread, so "Waiting..." is
        ' visible until the reply arrives.
        txt_Response.Text = "Waiting..."
        txt_Response.Refresh()
        Dim result As String = dsiEMVX.ProcessTransaction(txt_Request.Text)
        txt_Response.Text = result
        Cursor.Current = System.Windows.Forms.Cursors.Arrow
        Try
            ' Overwrites the file on every call because append is False. Write errors are
            ' swallowed so that the state update below still runs.
            Dim FileName = DataFolder + "CardLastResponse.txt"
            Dim fp = My.Computer.FileSystem.OpenTextFileWriter(FileName, False)
            fp.WriteLine(result.ToString())
            fp.Close()
        Catch ex As Exception

        End Try
        ' Either "Success" or "Approved" counts as good, so both admin replies and approved sales
        ' set Good.
        If Not CheckResponse(result, {"Success", "Approved"}) Then
            lblStatus.Text = "Failed"
            MyState = States.Failed
        Else
            lblStatus.Text = "Good"
            MyState = States.Good
            Try
                ' If PrintData is absent or parsing fails, the exception is caught and the state
                ' stays Good.
                printReceipt(XElement.Parse(result).Element("PrintData"))
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Puts each descendant element's value on its own line, with leading dots trimmed, and shows
    ''' the result in a message box.
    ''' </summary>
    Private Sub printReceipt(printData As XElement)
        Dim printText As Object = New StringBuilder
        ' Descendants includes nested elements, and a parent's Value joins all of its children's
        ' text, so nested content would appear more than once.
        For Each line In printData.Descendants
            printText.AppendLine(line.Value.TrimStart("."))
        Next
        MessageBox.Show(printText.ToString(), "Receipt")
    End Sub

    Private Sub btn_Clear_Click(sender As System.Object, e As System.EventArgs)
        lbl_Error.Text = ""
        txt_Request.Clear()
        txt_Response.Clear()
    End Sub

    ''' <summary>
    ''' The reply is only displayed. It is not checked and MyState does not change.
    ''' </summary>
    Private Sub btnGetdevicesInfo_Click(sender As Object, e As EventArgs) Handles btnGetdevicesInfo.Click
        Dim result As String = dsiEMVX.GetDevicesInfo
        txt_Response.Text = result
    End Sub

    Private Sub BtnParamDownload_Click(sender As Object, e As EventArgs) Handles btnParamDownload.Click
        MsgBox("Button temporarily disabled. Check with Alex")
    End Sub

    Private Sub BtnEMVSale_Click(sender As Object, e As EventArgs) Handles btnEMVSale.Click
        EMVsale()
    End Sub
    ''' <summary>
    ''' The request goes through txt_Request because Send reads its input from that text box.
    ''' </summary>
    Public Sub EMVsale()
        txt_Request.Text = EMVSaleCommand()
        Send()
    End Sub

    Private Sub BtnPinpadReset_Click(sender As Object, e As EventArgs) Handles btnPinpadReset.Click
        txt_Request.Text = PadResetCommand()
        Send()

    End Sub

    ''' <summary>
    ''' The command functions below concatenate these values each time they are called.
    ''' </summary>
    Shared HostOrIP As String = "127.0.0.1"
    Shared IpPort As String = "9000"
    Shared MerchantID As String = "YOUR_MERCHANT_ID"
    Shared TerminalID As String = "YOUR_TERMINAL_ID"
    Shared SecureDevice As String = "EMV_LANE5000_HEARTLAND"
    Shared OperatorID As String = "YOUR_OPERATOR_ID"
    Shared UserTrace As String = "Dev1"
    Shared ComPort As String = "9"
    Shared LaneID As String = ""
    Shared InvoiceNo As String = "0003"
    Shared RefNo As String = "0003"
    Shared SequenceNo As String = "0010010010"
    ''' <summary>
    ''' Built once when the class is initialized. Shared initializers run in textual order, so the
    ''' fields above are already set, but later changes to them are not reflected.
    ''' </summary>
    Shared Public BatchSummary As String = "<?xml version=""1.0""?>
<TStream>
    <Admin>
        <HostOrIP>" + HostOrIP + "</HostOrIP>
        <IpPort>" + IpPort + "</IpPort>
        <MerchantID>" + MerchantID + "</MerchantID>
        <TerminalID>" + TerminalID + "</TerminalID>
        <OperatorID>" + OperatorID + "</OperatorID>
        <UserTrace>" + UserTrace + "</UserTrace>
        <TranType>Administrative</TranType>
        <TranCode>BatchSummary</TranCode>
        <SecureDevice>" + SecureDevice + "</SecureDevice>
        <ComPort>" + ComPort + "</ComPort>
        <SequenceNo>0010010010</SequenceNo>
    </Admin>
</TStream>"
    ''' <summary>
    ''' Placeholders {0} to {21} expect 22 String.Format arguments in this order.
    ''' </summary>
    Private Shared BatchCloseXML As String = "<?xml version=""1.0""?>
<TStream>
    <Admin>
        <HostOrIP>{0}</HostOrIP>
        <IpPort>{1}</IpPort>
        <MerchantID>{2}</MerchantID>
        <TerminalID>{3}</TerminalID>
        <OperatorID>{4}</OperatorID>
        <UserTrace>{5}</UserTrace>
        <TranType>{6}</TranType>
        <TranCode>{7}</TranCode>
        <SecureDevice>{8}</SecureDevice>
        <ComPort>{9}</ComPort>
        <SequenceNo>{10}</SequenceNo>
        <BatchNo>{11}</BatchNo>
        <BatchItemCount>{12}</BatchItemCount>
        <NetBatchTotal>{13}</NetBatchTotal>
        <CreditPurchaseCount>{14}</CreditPurchaseCount>
        <CreditPurchaseAmount>{15}</CreditPurchaseAmount>
        <CreditReturnCount>{16}</CreditReturnCount>
        <CreditReturnAmount>{17}</CreditReturnAmount>
        <DebitPurchaseCount>{18}</DebitPurchaseCount>
        <DebitPurchaseAmount>{19}</DebitPurchaseAmount>
        <DebitReturnCount>{20}</DebitReturnCount>
        <DebitReturnAmount>{21}</DebitReturnAmount>
    </Admin>
</TStream>"
    ''' <summary>
    ''' Shared, so it reaches Amount through the default form instance. SequenceNo comes from the
    ''' shared field.
    ''' </summary>
    Shared Function EMVSaleCommand() As String

        Dim response As String = "<?xml version=""1.0""?>
<TStream>
    <Transaction>
        <HostOrIP>" + HostOrIP + "</HostOrIP>
        <IpPort>" + IpPort + "</IpPort>
        <MerchantID>" + MerchantID + "</MerchantID>
        <TerminalID>" + TerminalID + "</TerminalID>
        <OperatorID>" + OperatorID + "</OperatorID>
        <UserTrace>" + UserTrace + "</UserTrace>
        <TranCode>EMVSale</TranCode>
        <SecureDevice>" + SecureDevice + "</SecureDevice>
        <ComPort>" + ComPort + "</ComPort>
        <InvoiceNo>0003</InvoiceNo>
        <RefNo>0003</RefNo>
        <Amount>
            <Purchase>" + My.Forms.frmTechNetepay.Amount + "</Purchase>
        </Amount>
        <SequenceNo>" + SequenceNo + "</SequenceNo>
    </Transaction>
</TStream>"
        Return response
    End Function
    ''' <summary>
    ''' Uses an Admin element, whereas the sale and reset requests use Transaction.
    ''' </summary>
    Shared Public Function ParamDownloadCommand() As String

        Dim response As String = "<?xml version=""1.0""?>
<TStream>
    <Admin>
        <HostOrIP>" + HostOrIP + "</HostOrIP>
        <IpPort>" + IpPort + "</IpPort>
        <MerchantID>" + MerchantID + "</MerchantID>
        <TerminalID>" + TerminalID + "</TerminalID>
        <OperatorID>" + OperatorID + "</OperatorID>
        <UserTrace>" + UserTrace + "</UserTrace>
        <TranCode>EMVParamDownload</TranCode>
        <SecureDevice>" + SecureDevice + "</SecureDevice>
        <ComPort>" + ComPort + "</ComPort>
        <SequenceNo>0010010010</SequenceNo>
    </Admin>
</TStream>"
        Return response
    End Function
    ''' <summary>
    ''' Same connection fields as the sale request but with no amount or invoice.
    ''' BtnPinpadReset_Click sends it through Send, so it also sets MyState.
    ''' </summary>
    Shared Function PadResetCommand() As String

        Dim response As String = "<?xml version=""1.0""?>
<TStream>
    <Transaction>
        <HostOrIP>" + HostOrIP + "</HostOrIP>
        <IpPort>" + IpPort + "</IpPort>
        <MerchantID>" + MerchantID + "</MerchantID>
        <TerminalID>" + TerminalID + "</TerminalID>
        <OperatorID>" + OperatorID + "</OperatorID>
        <UserTrace>" + UserTrace + "</UserTrace>
        <TranCode>EMVPadReset</TranCode>
        <SecureDevice>" + SecureDevice + "</SecureDevice>
        <ComPort>" + ComPort + "</ComPort>
        <SequenceNo>0010010010</SequenceNo>
    </Transaction>
</TStream>"
        Return response
    End Function


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
    End Sub
End Class
