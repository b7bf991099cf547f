' Builds a usage report and e-mails it over SMTP. ReportHome runs the send on the calling thread
' through ReportHome_Newthread. That method calls modEmailDiags.GenerateReport, builds a message
' from the shared Subject, Sendto, SendFrom, ccTo and myBody fields, sends it, and leaves the
' outcome in Status and StatusMsg. GenerateReport overwrites report.txt with a copy of
' usagemaster.mdb and moves the error log aside. It then copies the newest Transactions rows from
' usage.mdb into report.txt, masking name data in each Response field through RemovePrivateData.
Imports System.IO
Imports System.Net.Mail
Imports System.Data.OleDb

Module modEmailOffline
  Public Enum Stati
    Okay
    Busy
    Failed
  End Enum
  ''' <summary>
  ''' A bad cc address sets Failed, but a later successful Send overwrites it with Okay while
  ''' StatusMsg keeps the cc error text.
  ''' </summary>
  Public Status As Stati
  Friend StatusMsg As String = ""
  Public DiagsMessage As String = ""

  Public Subject As String = ""
  Public Sendto As String = ""
  Public SendFrom As String = "kiosk@library.example"
  Public ccTo As String = ""

  Public myBody As String = ""

  Private AutomaticReport As Boolean = False
  Private Busy As Boolean = False

  Public Function ReportHome(Optional ByVal AutoReport As Boolean = False) As String
    AutomaticReport = AutoReport
    StatusMsg = ""
    If Busy Then
      Return "Mail service is busy. Please try again later."
    Else
      ' The call finishes before returning, so StatusMsg is final here: empty after a send with no
      ' errors, otherwise the error text.
      ReportHome_Newthread()
      Return StatusMsg
    End If
  End Function
  Private Sub ReportHome_Newthread()


    StatusMsg = ""
    Status = Stati.Busy

    Try
      '---Generate usage report---
      modEmailDiags.GenerateReport()

      Dim FromAddress As MailAddress = Nothing
      Dim ToAddress As MailAddress

      FromAddress = New MailAddress(SendFrom)
      ToAddress = New MailAddress(Sendto)
      Dim message As New MailMessage(FromAddress, ToAddress)
      If ccTo <> "" Then
        Try
          ' Constructing MailAddress checks ccTo's format; an invalid address throws here, and the
          ' mail still goes out without the copy.
          Dim cc As New MailAddress(ccTo)
          message.CC.Add(ccTo)
        Catch ex As Exception
          StatusMsg = "Error copying e-mail to '" & ccTo & "' " & ex.Message
          Status = Stati.Failed
        End Try
        End If

        message.Subject = Subject
      message.Body = myBody

      ' Host and port come from application settings; Send blocks until the server accepts the
      ' message or an exception is thrown.
      Dim client As New SmtpClient(My.Settings.SmtpHost)

      client.Port = My.Settings.SmtpPort
      client.Credentials = New System.Net.NetworkCredential("SMTP_USERNAME", "SMTP_PASSWORD")

      client.DeliveryMethod = SmtpDeliveryMethod.Network


      client.Send(message)
      Status = Stati.Okay
    Catch ex As SmtpException
      StatusMsg = "Err3: " & ex.Message & ".  " & ex.Source & ".  " & If(ex.InnerException IsNot Nothing, ex.InnerException.Message, "")
      Status = Stati.Failed
    Catch ex As Exception
      StatusMsg = "Err2: " & ex.Message
      Status = Stati.Failed
    End Try

    Busy = False
  End Sub
  Public Function GetDesc() As String
    Return Master.UnitName
  End Function

  Public Function GenerateReport() As String
    Dim msg As String = ""
    '-----copy the database-----
    Dim DestinationFile As String = "report.txt"
    Try
      ' Despite its name, report.txt is a Jet database file, opened through OLEDB below; it is
      ' overwritten with usagemaster.mdb on each run.
      File.Copy(DataFolder & "usagemaster.mdb", DataFolder & DestinationFile, True)
    Catch
      msg = "Error copying usagemaster.mdb"
      Return msg
    End Try
    '----test new report
    frmDatabase.FixDatabase(DataFolder & DestinationFile)

    '----copy the error log-----

    CopyErrorLog()

    Dim SourceFile As String = "usage.mdb"
    Dim Source As String = DataFolder & SourceFile
    DestinationFile = "report.txt"
    Dim Destination As String = DataFolder & DestinationFile

    Dim sql As String = ""
    Dim sqlInsert As String = ""
    Dim sqlValues As String = ""
    Dim sqlParams As New List(Of String)
    Dim mField As String = ""
    Try
      Dim scn As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Source & ";")
      scn.Open()

      Dim dcn As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Destination & ";")
      dcn.Open()

      ' Sorting by TransTime descending makes TOP 2000 take the newest rows.
      Dim cmd As OleDbCommand = New OleDbCommand("select top 2000 * from Transactions ORDER BY TransTime DESC", scn)
      Dim rdr As OleDbDataReader
      rdr = cmd.ExecuteReader
      '------------insert into
      sqlInsert = "insert into Transactions ("
      ' The column list comes from the reader, so the destination Transactions table needs columns
      ' with the same names; columns A and B give "insert into Transactions (A,B) values (".
      For i As Integer = 0 To rdr.FieldCount - 1    'number of COLUMNS in record
        sqlInsert &= rdr.GetName(i)
        If i = rdr.FieldCount - 1 Then  '-- Last field --
          sqlInsert &= ") values ("
        Else
          sqlInsert &= ","
        End If
      Next
      '---loop through
      While rdr.Read() = True
        'insert into table values (....)
        sqlValues = ""
        sqlParams.Clear()
        'values...
        For i As Integer = 0 To rdr.FieldCount - 1        'number of COLUMNS in record
          mField = rdr(i).ToString
          ' Okay is written as a literal '-1' or '0' rather than a parameter. Every other field
          ' becomes a ? placeholder, with its value queued in column order, because OleDb binds ?
          ' parameters by position.
          If UCase(rdr.GetName(i)) = "OKAY" Then
            If UCase(mField) = "TRUE" Then : sqlValues &= "'-1'" : Else : sqlValues &= "'0'" : End If
          Else
            If UCase(rdr.GetName(i)) = "RESPONSE" Then
              mField = RemovePrivateData(mField)
            End If
            sqlValues &= "?"
            sqlParams.Add(mField)
          End If
          If i = rdr.FieldCount - 1 Then  '-- Last field --
            sqlValues &= ")"
          Else
            sqlValues &= ","
          End If
        Next
        sql = sqlInsert & sqlValues

        ' A new command is built per row, and every value is bound as a string, leaving conversion
        ' to the destination column types.
        Dim dcmd As OleDbCommand = New OleDbCommand(sql, dcn)
        For Each p As String In sqlParams
          dcmd.Parameters.AddWithValue("?", p)
        Next
        dcmd.ExecuteNonQuery()
      End While
      dcn.Close()
      scn.Close()
    Catch ex As Exception
      ' Any error, even on one row, stops the copy; rows already inserted stay, and msg carries
      ' the error text.
      frmDatabase.FixDatabases()
      msg = "Error copying records " & ex.Message
    End Try

    Return msg
  End Function
  ''' <summary>
  ''' Moves ErrorLog.txt to ErrorReport.txt in three separate steps: delete the old report, copy the
  ''' log over, then delete the log. Each step swallows its own errors, so a missing file does not
  ''' stop the rest.
  ''' </summary>
  Private Sub CopyErrorLog()
    Try
      Dim Destfile As String = Path.Combine(DataFolder, "ErrorReport.txt")
      If File.Exists(Destfile) Then
        File.Delete(Destfile)
      End If
    Catch ex As Exception

    End Try
    Try
      File.Copy(DataFolder & "ErrorLog.txt", DataFolder & "ErrorReport.txt", True)
    Catch ex As Exception

    End Try
    Try
      Dim Sourcefile As String = Path.Combine(DataFolder, "ErrorLog.txt")
      If File.Exists(Sourcefile) Then
        File.Delete(Sourcefile)
      End If
    Catch ex As Exception

    End Try

  End Sub
  ''' <summary>
  ''' Only the first |AA and the first |AE in the string are touched.
  ''' </summary>
  Private Function RemovePrivateData(ByVal data As String) As String
    '-----Mask the private name data in the |AA and |AE fields---
    data = FindAndObfuscate(data, "|AA", "|")
    data = RemoveLastName(data, "|AE", "|")
    Return data
  End Function
  ''' <summary>
  ''' Matching is case-insensitive, and the value runs from after start to the next fin. Values of
  ''' five characters or fewer stay whole. Example: "X|AA1234567890|B" gives the ten-character key
  ''' "1234567890", and six stars replace its start, giving "X|AA******7890|B".
  ''' </summary>
  Public Function FindAndObfuscate(ByVal str As String, ByVal start As String, ByVal fin As String) As String
    Dim InStrx As Integer
    Dim InStrFin As Integer
    Dim Key As String = ""
    Dim newstr As String = str
    start = start.ToUpper
    fin = fin.ToUpper
    Key = ""
    InStrx = InStr(str.ToUpper, start) 'string starts from 1 (from 0  (0=not found)
    InStrFin = 0
    If InStrx <> 0 Then
      '-----find the end of the string-------
      InStrFin = InStr(InStrx + Len(start), str.ToUpper, fin)
      ' With no closing fin, the value runs to the end of the string.
      If InStrFin = 0 Then InStrFin = Len(str) + 1
      Key = Mid(str, InStrx + Len(start), InStrFin - (InStrx + Len(start)))
      If Len(Key) > 5 Then
        Mid(newstr, InStrx + Len(start)) = StrDup(Key.Length - 4, "*")
      End If
    End If
    Return newstr
  End Function
  ''' <summary>
  ''' Stars the part of the value before its first comma, so "|AESMITH,JOHN|" becomes
  ''' "|AE*****,JOHN|". With no comma, or a comma as the first character (zero stars), the string is
  ''' unchanged.
  ''' </summary>
  Public Function RemoveLastName(ByVal str As String, ByVal start As String, ByVal fin As String) As String
    Dim InStrx As Integer
    Dim InStrFin As Integer
    Dim InStrComma As Integer
    Dim newstr As String = str
    start = start.ToUpper
    fin = fin.ToUpper
    InStrx = InStr(str.ToUpper, start) 'string starts from 1 (from 0  (0=not found)
    InStrFin = 0
    InStrComma = 0
    If InStrx <> 0 Then
      '-----find the end of the string-------
      InStrFin = InStr(InStrx + Len(start), str.ToUpper, fin)
      If InStrFin = 0 Then InStrFin = Len(str) + 1
      InStrComma = InStr(Mid(str, InStrx + Len(start), InStrFin - (InStrx + Len(start))), ",")
      If InStrComma <> 0 Then              ' ---if comma
        Try
          Mid(newstr, InStrx + Len(start)) = StrDup(InStrComma - 1, "*")
        Catch ex As Exception
        End Try
      End If
    End If
    Return newstr
  End Function

End Module
