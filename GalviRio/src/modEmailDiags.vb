' Builds a diagnostics report and mails it over SMTP, with ReportHome running ReportHome_Newthread
' on the calling thread. That routine calls GenerateReport, which copies up to 2000 recent
' Transactions rows from usage.mdb into report.txt, a copy of usagemaster.mdb; it masks card
' response fields through RemovePrivateData and moves the error log to ErrorReport.txt. The mail
' then gets the ini file, the last card response and the error report as attachments, plus system
' details in the body. The module-level StatusMsg carries the outcome back to ReportHome, and Busy
' is checked before a send and cleared after it.
Imports System.Net.Mail
Imports System.IO

Module modEmailDiags
    Public Enum Stati
        Okay
        Busy
        Failed
    End Enum
    Public Status As Stati
    Friend StatusMsg As String = ""
    Public DiagsMessage As String = ""
    Private AutomaticReport As Boolean = False

    Private Busy As Boolean = False

    ''' <summary>
    ''' Returns StatusMsg as the send left it: empty when nothing failed, otherwise an error text; a
    ''' CC address error is returned even when the mail itself went out.
    ''' </summary>
    Public Function ReportHome(Optional ByVal AutoReport As Boolean = False) As String
        AutomaticReport = AutoReport
        StatusMsg = ""
        If Busy Then
            Return "Mail service is busy. Please try again later."
        Else
            ' Blocks until the send finishes or fails, so StatusMsg is final when read on the next
            ' line.
            ReportHome_Newthread()
            Return StatusMsg
        End If
    End Function

    Private Sub ReportHome_Newthread()
        StatusMsg = ""
        Dim errText As String = ""
        Dim emessage As MailMessage = Nothing
        Try
            errText = GenerateReport()

            Dim sendor As MailAddress = Nothing
            sendor = New MailAddress("diagnostics@mailer.example")

            Dim reciever As New MailAddress("reports@support.example")
            emessage = New MailMessage(sendor, reciever)

            If Opt.Options.DiagReportCopy = True Then
                Dim recieverTwo As MailAddress
                ' A bad copy address only records a message; the mail is still built and sent
                ' without the CC.
                Try
                    recieverTwo = New MailAddress(Opt.Options.DiagReportCopyEmail)
                    emessage.CC.Add(recieverTwo)
                Catch ex As Exception
                    StatusMsg = "Error copying e-mail to '" & Opt.Options.DiagReportCopyEmail & "' " & ex.Message
                End Try
            End If
            Dim sdesc As String = GetDesc()
            If AutomaticReport Then sdesc &= " (Auto Generated)"
            emessage.Subject = "Galvirio Report " & ComputerID & " " & sdesc
            Dim emessage2 As String = ""
            emessage2 = "Hello. This is GalviRio diagnostics. " & vbNewLine
            emessage2 = emessage2 & "Version " & Application.ProductVersion & vbNewLine

            emessage2 = emessage2 & DiagsMessage

            ' GenerateReport's error text goes into the body, so a failed database copy is still
            ' reported to the recipient.
            If errText <> "" Then
                emessage2 = emessage2 & vbNewLine & errText
            End If

            Dim attachment As System.Net.Mail.Attachment
            ' A missing GalviRio.ini ends in the general catch, and no mail is sent.
            attachment = New System.Net.Mail.Attachment(IniFilename)
            emessage.Attachments.Add(attachment)

            ' The last card response is optional; a missing or unreadable file is skipped without
            ' a message.
            Try

                Dim attachment2 As System.Net.Mail.Attachment
                attachment2 = New System.Net.Mail.Attachment(DataFolder & "CardLastResponse.txt")
                emessage.Attachments.Add(attachment2)

            Catch ex As Exception

            End Try


            emessage2 = emessage2 & vbNewLine
            emessage2 = emessage2 & "ILS = " & Master.ILSname() & vbNewLine
            emessage2 = emessage2 & "OS Full Name: " & My.Computer.Info.OSFullName & vbNewLine
            emessage2 = emessage2 & "OS Platform: " & My.Computer.Info.OSPlatform & vbNewLine
            emessage2 = emessage2 & "OS Version: " & My.Computer.Info.OSVersion & vbNewLine
            emessage2 = emessage2 & "Available Physical Memory: " & My.Computer.Info.AvailablePhysicalMemory.ToString & vbNewLine
            emessage2 = emessage2 & "Available Virtual Memory: " & My.Computer.Info.AvailableVirtualMemory.ToString & vbNewLine
            emessage2 = emessage2 & "Total Physical Memory: " & My.Computer.Info.TotalPhysicalMemory & vbNewLine
            emessage2 = emessage2 & "Total Virtual Memory: " & My.Computer.Info.TotalVirtualMemory.ToString & vbNewLine
            emessage2 = emessage2 & "Process Memory: " & My.Application.Info.WorkingSet.ToString & vbNewLine
            emessage2 = emessage2 & "Dir " & AppFolder & vbNewLine
            emessage.Body = emessage2

            Try
                Dim p As String = Path.Combine(DataFolder, "ErrorReport.txt")
                ' ErrorReport.txt is written by CopyErrorLog during GenerateReport, so it holds
                ' the log as it stood for this report.
                If File.Exists(p) Then
                    Dim attachment3 As New System.Net.Mail.Attachment(p)
                    emessage.Attachments.Add(attachment3)
                End If
            Catch ex As Exception

            End Try

            Dim Server As New SmtpClient(My.Settings.SmtpHost)
            Server.Port = My.Settings.SmtpPortDiags
            Server.Credentials = New System.Net.NetworkCredential("diagnostics@mailer.example", "YOUR_SMTP_PASSWORD")

            Server.DeliveryMethod = SmtpDeliveryMethod.Network
            Server.Send(emessage)
            ' Releases the attached files, or GalviRio.ini stays locked against the next save.
            emessage.Dispose()
        Catch ex As SmtpException
            Dim innerMsg As String = ""
            If ex.InnerException IsNot Nothing Then innerMsg = ex.InnerException.Message
            StatusMsg = "Err3: " & ex.Message & ".  " & ex.Source & ".  " & innerMsg
        Catch ex As Exception
            StatusMsg = "Err2: " & ex.Message
        Finally
            ' Runs on every path so the attached files are released even when building or sending
            ' fails.
            If emessage IsNot Nothing Then emessage.Dispose()
        End Try
        Busy = False
    End Sub

    Public Function GetDesc() As String
        Return Master.UnitName
    End Function

    ''' <summary>
    ''' Returns an empty string on success, otherwise a short error text; a failure to copy the
    ''' template database returns at once, before the error log is moved.
    ''' </summary>
    Public Function GenerateReport() As String
        Dim errText As String = ""
        Dim reportFile As String = "report.txt"
        Try
            File.Copy(DataFolder & "usagemaster.mdb", DataFolder & reportFile, True)
        Catch ex As Exception
            errText = "Error copying usagemaster.mdb"
            Return errText
        End Try
        frmDatabase.FixDatabase(DataFolder & reportFile)
        CopyErrorLog()
        Dim dbPath As String = DataFolder & "usage.mdb"
        Dim reportPath As String = DataFolder & "report.txt"
        Dim reportDBConnection As OleDb.OleDbConnection = Nothing
        Dim dataDBConnection As OleDb.OleDbConnection = Nothing
        Dim dataAdapter As OleDb.OleDbDataReader = Nothing
        Dim command As OleDb.OleDbCommand

        Dim insertCommand As String = ""
        Dim insertValues As String = ""
        Dim x As String = ""
        Try
            dataDBConnection = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbPath & ";")
            dataDBConnection.Open()
            ' report.txt is a Jet database despite its extension, since it was copied from
            ' usagemaster.mdb.
            reportDBConnection = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & reportPath & ";")
            reportDBConnection.Open()
            command = New OleDb.OleDbCommand("select top 2000 * from Transactions ORDER BY TransTime DESC", dataDBConnection)
            dataAdapter = command.ExecuteReader
            ' Column names come from the reader in order, so the report copy's Transactions table
            ' must have every column of the source table; for columns A and B this yields "insert
            ' into Transactions (A,B) values (".
            insertCommand = "insert into Transactions ("
            For i = 0 To dataAdapter.FieldCount - 1
                insertCommand = insertCommand & dataAdapter.GetName(i)
                If i = dataAdapter.FieldCount - 1 Then
                    insertCommand = insertCommand & ") values ("
                Else
                    insertCommand = insertCommand & ","
                End If
            Next
            Do While dataAdapter.Read()
                insertValues = ""
                For i = 0 To dataAdapter.FieldCount - 1
                    x = dataAdapter.Item(i).ToString
                    ' Every value is sent as a quoted literal; the OKAY flag becomes '-1' for True
                    ' and '0' otherwise, Jet's numeric form of a Boolean.
                    If UCase(dataAdapter.GetName(i)) = "OKAY" Then
                        If UCase(x) = "TRUE" Then
                            insertValues = insertValues & "'" & "-1" & "'"
                        Else
                            insertValues = insertValues & "'" & "0" & "'"
                        End If
                    Else
                        If UCase(dataAdapter.GetName(i)) = "RESPONSE" Then
                            x = RemovePrivateData(x)
                        End If
                        ' Doubling quotes turns a value like it's into 'it''s', so the SQL literal
                        ' is not cut short.
                        x = x.Replace("'", "''")
                        insertValues = insertValues & "'" & x & "'"
                    End If
                    If i = dataAdapter.FieldCount - 1 Then
                        insertValues = insertValues & ")"
                    Else
                        insertValues = insertValues & ","
                    End If
                Next
                Dim insertStr As String = insertCommand & insertValues
                command = New OleDb.OleDbCommand(insertStr, reportDBConnection)
                command.ExecuteNonQuery()
            Loop
            reportDBConnection.Close()
            dataDBConnection.Close()
        Catch ex As Exception
            ' Rows inserted before the failure stay in report.txt.
            If dataAdapter IsNot Nothing Then dataAdapter.Close()
            If reportDBConnection IsNot Nothing Then reportDBConnection.Close()
            If dataDBConnection IsNot Nothing Then dataDBConnection.Close()
            frmDatabase.FixDatabases()
            errText = "Error copying records " & ex.Message
        End Try
        Return errText
    End Function

    ''' <summary>
    ''' Replaces ErrorReport.txt with the current ErrorLog.txt and then deletes ErrorLog.txt, so a
    ''' report carries the log written since the previous report; a failure in any step is ignored
    ''' and the next step still runs.
    ''' </summary>
    Private Sub CopyErrorLog()
        Try
            Dim t As String = Path.Combine(DataFolder, "ErrorReport.txt")
            If File.Exists(t) Then
                File.Delete(t)
            End If
        Catch ex As Exception

        End Try

        Try
            File.Copy(DataFolder & "ErrorLog.txt", DataFolder & "ErrorReport.txt", True)
        Catch ex As Exception
        End Try

        Try
            Dim t As String = Path.Combine(DataFolder, "ErrorLog.txt")
            If File.Exists(t) Then
                File.Delete(t)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Masks the value after |AA, and after |AE the text before the first comma.
    ''' </summary>
    Private Function RemovePrivateData(ByVal a As String) As String
        Dim x As String
        x = FindAndObfuscate(a, "|AA", "|")
        x = RemoveLastName(x, "|AE", "|")
        Return x
    End Function

    ''' <summary>
    ''' Searches case-insensitively for the first start marker, and the field runs to the next fin
    ''' or to the end of the string. A field over five characters has all but its last four replaced
    ''' with asterisks, so |AA1234567890| gives |AA******7890|; a field of five or fewer characters
    ''' is left as is.
    ''' </summary>
    Public Function FindAndObfuscate(ByVal str As String, ByVal start As String, ByVal fin As String) As String
        Dim x As String = str
        start = start.ToUpper
        fin = fin.ToUpper

        Dim res As String = ""
        Dim loc As Integer = InStr(str.ToUpper, start)
        Dim loc2 As Integer = 0
        If loc <> 0 Then
            loc2 = InStr(loc + Len(start), str.ToUpper, fin)
            If loc2 = 0 Then loc2 = Len(str) + 1
            res = Mid$(str, loc + Len(start), loc2 - (loc + Len(start)))
            If Len(res) > 5 Then
                Mid$(x, loc + Len(start)) = StrDup(res.Length - 4, "*")
            End If
        End If
        Return x
    End Function
    Public Function RemoveLastName(ByVal str As String, ByVal start As String, ByVal fin As String) As String
        Dim x As String = str
        start = start.ToUpper
        fin = fin.ToUpper
        Dim loc As Integer = InStr(str.ToUpper, start)
        Dim loc2 As Integer = 0
        Dim loc3 As Integer = 0
        If loc <> 0 Then
            loc2 = InStr(loc + Len(start), str.ToUpper, fin)
            If loc2 = 0 Then loc2 = Len(str) + 1
            ' loc3 is the comma's 1-based position within the field, so loc3 - 1 characters
            ' precede it.
            loc3 = InStr(Mid$(str, loc + Len(start), loc2 - (loc + Len(start))), ",")
            If loc3 <> 0 Then
                ' Any error from the replacement is ignored and the string is returned as it was.
                Try
                    Mid$(x, loc + Len(start)) = StrDup(loc3 - 1, "*")
                Catch ex As Exception

                End Try
            End If
        End If

        Return x
    End Function
End Module
