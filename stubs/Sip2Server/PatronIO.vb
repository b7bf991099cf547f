' Stand-in for the library's circulation server (ILS), its PatronIO web service: rpc/encoded SOAP
' (namespace http://webapps.iii.com/wsclient/patronio) over HTTP at
' http://127.0.0.1:<port>/iii/patronio/services/PatronIO, answering searchPatrons and payPatronFine
' from the same patrons and fines as the SIP2 side (Sip2Server.vb), so a payment made here lowers
' the fee the SIP2 side reports. Started by Sip2Server.exe when it is given a second port.
Imports System.IO
Imports System.Net
Imports System.Security
Imports System.Text
Imports System.Threading

Module PatronIO

    Const ServicePath As String = "/iii/patronio/services/PatronIO"

    Sub Start(port As Integer)
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Dim t As New Thread(Sub() Listen(listener)) With {.IsBackground = True}
        t.Start()
        Console.WriteLine("PatronIO on http://127.0.0.1:" & port & ServicePath)
    End Sub

    ''' <summary>One request at a time; an unknown patron or operation answers with a SOAP fault.</summary>
    Sub Listen(listener As HttpListener)
        Do
            Dim ctx As HttpListenerContext = listener.GetContext()
            Dim status As Integer = 200
            Dim body As String = ""
            Try
                Dim request As String
                Using r As New StreamReader(ctx.Request.InputStream, Encoding.UTF8)
                    request = r.ReadToEnd()
                End Using
                Console.WriteLine("HTTP " & ctx.Request.HttpMethod & " " & ctx.Request.Url.AbsolutePath & " " & request)
                If ctx.Request.Url.AbsolutePath <> ServicePath OrElse ctx.Request.HttpMethod <> "POST" Then
                    status = 404
                Else
                    SyncLock DataLock
                        body = SoapAnswer(XDocument.Parse(request))
                    End SyncLock
                End If
            Catch ex As Exception
                status = 500
                body = Envelope("<soapenv:Fault><faultcode>soapenv:Server</faultcode><faultstring>" & SecurityElement.Escape(ex.Message) & "</faultstring></soapenv:Fault>")
            End Try
            Console.WriteLine("HTTP " & status & " " & body)
            Dim bytes() As Byte = Encoding.UTF8.GetBytes(body)
            ctx.Response.StatusCode = status
            ctx.Response.ContentType = "text/xml; charset=utf-8"
            ctx.Response.ContentLength64 = bytes.Length
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            ctx.Response.Close()
        Loop
    End Sub

    ''' <summary>
    ''' searchPatrons(username, password, "b[barcode]" or "bbarcode") and payPatronFine(username,
    ''' password, Patron) both answer with the patron. The payment is the sum of the finePayment
    ''' amounts (pennies); the patron is the Patron's patronID (a record number), wherever the
    ''' request puts it (inline or as a multi-reference).
    ''' </summary>
    Function SoapAnswer(doc As XDocument) As String
        Dim op As XElement = doc.Descendants().First(Function(e) e.Name.LocalName = "Body").Elements().First()
        Dim p As Patron
        Select Case op.Name.LocalName
            Case "searchPatrons"
                Dim search As String = op.Elements().First(Function(e) e.Name.LocalName = "searchString").Value
                p = FindPatron(search.Substring(1).Trim("["c, "]"c))
            Case "payPatronFine"
                Dim id As String = doc.Descendants().First(Function(e) e.Name.LocalName = "patronID" AndAlso Not IsFine(e.Parent)).Value
                p = Patrons.Find(Function(x) x.RecordNo.ToString() = id)
                Dim pennies As Integer = doc.Descendants().Where(Function(e) e.Name.LocalName = "amount").Sum(Function(e) CInt(e.Value))
                If p IsNot Nothing Then Pay(p, pennies / 100D)
            Case Else
                Throw New Exception("Unknown operation " & op.Name.LocalName)
        End Select
        If p Is Nothing Then Throw New Exception("Patron not found")
        Dim name As String = op.Name.LocalName
        Return Envelope("<p:" & name & "Response><" & name & "Return xsi:type=""p:Patron"">" & PatronXml(p) & "</" & name & "Return></p:" & name & "Response>")
    End Function

    Function IsFine(e As XElement) As Boolean
        Dim type As XAttribute = e.Attribute(XName.Get("type", "http://www.w3.org/2001/XMLSchema-instance"))
        Return e.Name.LocalName = "PatronFine" OrElse (type IsNot Nothing AndAlso type.Value.EndsWith("PatronFine"))
    End Function

    ''' <summary>
    ''' Fields b barcode, n name, z e-mail, t phone, 47 P TYPE (20 = staff), 96 money owed; a
    ''' PatronFine per fine (itemCharge in pennies); patronID the record number.
    ''' </summary>
    Function PatronXml(p As Patron) As String
        Dim fields() As String = {FieldXml("b", p.Barcode), FieldXml("n", p.Name), FieldXml("z", p.Email), FieldXml("t", p.Phone),
                                  FieldXml("47", p.PType), FieldXml("96", Money(FeeOf(p)))}
        Dim fined = Fines.Where(Function(f) f.Patron = p.Barcode).ToList()
        Dim fineXml As String = String.Concat(fined.Select(Function(f) "<item xsi:type=""p:PatronFine"">" &
            Value("invoice", "int", f.No) & Value("itemCharge", "int", CInt(f.Amount * 100)) & Value("chargeType", "string", f.Type) &
            Value("description", "string", f.Type) & Value("itemTitle", "string", TitleOf(f.Item)) & Value("patronID", "int", p.RecordNo) & "</item>"))
        Return "<patronFields xsi:type=""soapenc:Array"" soapenc:arrayType=""p:PatronField[" & fields.Length & "]"">" & String.Concat(fields) & "</patronFields>" &
               "<patronFines xsi:type=""soapenc:Array"" soapenc:arrayType=""p:PatronFine[" & fined.Count & "]"">" & fineXml & "</patronFines>" &
               Value("patronID", "string", p.RecordNo)
    End Function

    Function FieldXml(tag As String, v As String) As String
        Return "<item xsi:type=""p:PatronField"">" & Value("fieldTag", "string", tag) & Value("value", "string", v) & Value("valueIsBinary", "boolean", "false") & "</item>"
    End Function

    Function Value(name As String, type As String, v As Object) As String
        Return "<" & name & " xsi:type=""xsd:" & type & """>" & SecurityElement.Escape(CStr(v)) & "</" & name & ">"
    End Function

    Function Envelope(body As String) As String
        Return "<?xml version=""1.0"" encoding=""utf-8""?>" &
               "<soapenv:Envelope xmlns:soapenv=""http://schemas.xmlsoap.org/soap/envelope/"" xmlns:soapenc=""http://schemas.xmlsoap.org/soap/encoding/"" " &
               "xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:p=""http://webapps.iii.com/wsclient/patronio"">" &
               "<soapenv:Body soapenv:encodingStyle=""http://schemas.xmlsoap.org/soap/encoding/"">" & body & "</soapenv:Body></soapenv:Envelope>"
    End Function

End Module
