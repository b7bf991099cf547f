Imports System
Imports System.Net
Imports System.Net.Mail
Imports System.Web.UI.WebControls
Imports System.Xml.Serialization
Imports System.IO.StringReader

Imports System.Security.Cryptography


Module modEmailStatistics

    Enum Stati
        Okay = 0
        Busy = 1
        Failed = 2
    End Enum
    Friend Status As Stati

    Friend StatusMsg As String = ""
    Dim stat_names As New ArrayList
    Dim stat_values As New ArrayList
    Dim Busy As Boolean = False


    ''' <summary>
    ''' This runs the send on the calling thread and returns StatusMsg. It is empty when nothing
    ''' failed, otherwise it holds the last error text. A bad CC address is reported but the report
    ''' is still sent.
    ''' </summary>
    Function ReportHome(ByVal names As ArrayList, ByVal values As ArrayList) As String
        stat_names = names
        stat_values = values
        StatusMsg = ""
        If Busy Then
            ReportHome = "Mail service is busy. Please try again later."
            Exit Function
        End If

        ReportHome_Newthread()
        Return StatusMsg
    End Function


    Private Sub ReportHome_Newthread()
        StatusMsg = ""
        Try

            Dim fromAddress As MailAddress = Nothing
            fromAddress = New MailAddress("reports@kiosk.example")
            Dim toAddress As MailAddress = New MailAddress(Opt.Statistics.Email1)
            Dim ccAddress As MailAddress
            Dim eml As System.Net.Mail.MailMessage = New MailMessage(fromAddress, toAddress)
            If Opt.Statistics.email2 <> "" Then
                ' A bad CC address is caught here so the main report still goes out.
                Try
                    ccAddress = New MailAddress(Opt.Statistics.email2)
                    eml.CC.Add(ccAddress)
                Catch ex As Exception
                    StatusMsg = "Error copying e-mail to '" + Opt.Statistics.email2 + "' " & ex.Message
                End Try
            End If

            Dim MachineDesc As String = GetDesc()
            eml.Subject = "Statistics Report " & MachineDesc
            Dim htmlBody = "<strong>Statistics Report " & MachineDesc & "</strong><br/><br/>"
            ' Names and values are paired by index. If stat_values has fewer items than
            ' stat_names, this throws and ends in Err2.
            For i As Integer = 0 To stat_names.Count - 1
                htmlBody += stat_names(i) & "    <strong>" & stat_values(i) & "</strong><br/>"
            Next
            eml.IsBodyHtml = True
            eml.Body = htmlBody

            Dim SmtpMail As New SmtpClient(My.Settings.SmtpHost)
            SmtpMail.Port = My.Settings.SmtpPort
            SmtpMail.Credentials = New System.Net.NetworkCredential("reports@kiosk.example", "YOUR_SMTP_PASSWORD")

            SmtpMail.DeliveryMethod = System.Net.Mail.SmtpDeliveryMethod.Network

            SmtpMail.Send(eml)

        Catch ex As SmtpException
            ' SmtpException is caught before Exception so send failures carry the source and inner
            ' message.
            StatusMsg = "Err3: " & ex.Message & ".  " & ex.Source & ".  " & If(ex.InnerException IsNot Nothing, ex.InnerException.Message, "")
        Catch ex As Exception
            StatusMsg = "Err2: " & ex.Message
        End Try
        ' Cleared after success or failure.
        Busy = False
    End Sub

    Function GetDesc() As String
        Return Master.UnitName
    End Function

    Private Function RemovePrivateData(ByVal text As String) As String

        ' The field after |AA keeps its last 4 characters. The field after |AE is masked up to its
        ' first comma.
        text = FindAndObfuscate(text, "|AA", "|")
        text = RemoveLastName(text, "|AE", "|")
        Return text
    End Function

    ''' <summary>
    ''' Remove the last name
    ''' </summary>
    ''' <param name="str">Raw string data before cleaning</param>
    ''' <param name="start">Starting delimeter 
    ''' </param>
    ''' <param name="fin">Ending delimeter
    ''' </param>
    ''' <returns>Grabs the last name and returns the string with the last name removed</returns>
    ''' <remarks>In the string, when found, surround with **** 
    ''' the given inputs start and fin are delimiters
    ''' </remarks>
    Function RemoveLastName(ByVal str As String, ByVal start As String, ByVal fin As String) As String
        RemoveLastName = str
        start = start.ToUpper : fin = fin.ToUpper
        ' The search ignores case. InStr is 1-based and returns 0 when nothing is found.
        Dim index As Integer = InStr(str.ToUpper, start)
        Dim finindex As Integer = 0
        Dim firstnameindex As Integer = 0
        If index = 0 Then Exit Function
        finindex = InStr(index + Len(start), str.ToUpper, fin)
        ' When no closing delimiter follows, the field runs to the end of the string.
        If finindex = 0 Then finindex = Len(str) + 1
        ' Example: "|AESMITH,JOHN|" gives the field "SMITH,JOHN" with the comma at 6, so 5 stars
        ' give "|AE*****,JOHN|".
        firstnameindex = InStr(Mid(str, index + Len(start), finindex - (index + Len(start))), ",")
        ' With no comma, the text is returned unchanged.
        If firstnameindex = 0 Then Exit Function
        Try
            ' The Mid statement overwrites in place, so the length never changes. Any error
            ' returns the input as given.
            Mid(RemoveLastName, index + Len(start)) = StrDup(firstnameindex - 1, "*")
        Catch : End Try
    End Function

    ''' <summary>
    ''' Find the data string given a starting and ending delimeter
    ''' and obfuscate the private data
    ''' </summary>
    ''' <param name="str">Raw string data before cleaning</param>
    ''' <param name="start">Starting delimeter
    ''' </param>
    ''' <param name="fin">Ending delimeter
    ''' </param>
    ''' <returns>Finds the given data string between the starting and ending delimeters and obfuscates the private data within the delimiters returning the result</returns>
    ''' <remarks>Find the data string given a starting and ending delimeter
    ''' and obfuscate the private data</remarks>
    Function FindAndObfuscate(ByVal str As String, ByVal start As String, ByVal fin As String) As String
        FindAndObfuscate = str
        start = start.ToUpper : fin = fin.ToUpper
        Dim P As String = ""
        Dim index As Integer = InStr(str.ToUpper, start)
        Dim finindex As Integer = 0
        If index = 0 Then Exit Function
        finindex = InStr(index + Len(start), str.ToUpper, fin)
        If finindex = 0 Then finindex = Len(str) + 1
        P = Mid(str, index + Len(start), finindex - (index + Len(start)))
        ' Fields of 5 characters or fewer stay as they are. Example: "ABCDEFGH" becomes
        ' "****EFGH".
        If Len(P) > 5 Then
            Mid(FindAndObfuscate, index + Len(start)) = StrDup(P.Length - 4, "*")
        End If
    End Function

End Module
