' Client proxy for a SOAP RPC-encoded patron service: PatronIOService sends five operations
' (search, create, update, pay fine, delete). Each takes a username, a password and either a
' search string or a Patron, and each returns a Patron. Synchronous methods block on Invoke and
' cast the first result. Asynchronous ones call InvokeAsync with a cached callback, which packs
' the outcome into a typed completed-event arguments object and raises the matching event. Patron
' carries arrays of FinePaymentElement, PatronField and PatronFine records. The endpoint URL comes
' from application settings, and the Url and UseDefaultCredentials properties share a flag that
' decides when default credentials are switched off.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SierraWeb
    
    ''' <summary>
    ''' The three SoapInclude attributes register the record types held in Patron's arrays with the
    ''' SOAP-encoded serializer, so those records can be written and read whenever a Patron crosses
    ''' the wire. Every operation sends the username and password as ordinary message parameters, so
    ''' they travel in the request body alongside the data.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="PatronIOSoapBinding", [Namespace]:="http://webapps.iii.com/wsclient/patronio"),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(PatronFine)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(PatronField)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(FinePaymentElement))>  _
    Public Class PatronIOService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Callback for searchPatronsAsync, created on first use and reused for every later call;
        ''' the four fields below follow the same rule for their own operations.
        ''' </summary>
        Private searchPatronsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private createPatronOperationCompleted As System.Threading.SendOrPostCallback
        
        Private updatePatronOperationCompleted As System.Threading.SendOrPostCallback
        
        Private payPatronFineOperationCompleted As System.Threading.SendOrPostCallback
        
        Private deletePatronOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while the constructor itself turned on default credentials because the URL
        ''' pointed at localhost. Any assignment through UseDefaultCredentials sets it True, which
        ''' stops the Url setter from switching those credentials off again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Assigning through the shadowed Url property rather than MyBase.Url runs its setter's
            ' local-to-remote check before the settings value is stored.
            Me.Url = Global.GalviRio.My.MySettings.Default.GalviRio_com_iii_escon_PatronIOService
            ' Example: a settings URL whose host is localhost and whose port is 8080 (at least
            ' 1024) turns default credentials on and leaves the flag False. With any other host,
            ' or with port 80, the flag becomes True and the credential setting stays as the base
            ' class had it.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment goes through the shadowed setter, which sets the flag to True;
                ' the next line resets it to False so the choice counts as automatic.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that moving away from a local endpoint undoes only the automatic
        ''' credential choice. Example: the constructor stored a localhost:8080 URL and switched
        ''' default credentials on; setting Url to a remote host then turns them off before the new
        ''' value is stored. If a caller had set UseDefaultCredentials, or if the old or new URL is
        ''' not local, the credentials are left alone.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' The check reads MyBase.Url, the value before this assignment, so it has to run
                ' before the store below.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property only to record that a caller chose the value, so later Url
        ''' changes keep it.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each of these five events is raised only from its operation's completion callback after
        ''' an Async call; synchronous calls never raise them.
        ''' </summary>
        Public Event searchPatronsCompleted As searchPatronsCompletedEventHandler
        
        Public Event createPatronCompleted As createPatronCompletedEventHandler
        
        Public Event updatePatronCompleted As updatePatronCompletedEventHandler
        
        Public Event payPatronFineCompleted As payPatronFineCompletedEventHandler
        
        Public Event deletePatronCompleted As deletePatronCompletedEventHandler
        
        ''' <summary>
        ''' Blocks until the reply arrives. Invoke sends the operation name and the arguments in the
        ''' same order as the parameters. The reply's searchPatronsReturn element is deserialized as
        ''' a Patron and returned from slot 0 of the results array, so a search yields one Patron
        ''' object, not a list. A SOAP fault or transport failure comes back as an exception from
        ''' Invoke.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://webapps.iii.com/wsclient/patronio", ResponseNamespace:="http://webapps.iii.com/wsclient/patronio")>  _
        Public Function searchPatrons(ByVal username As String, ByVal password As String, ByVal searchString As String) As <System.Xml.Serialization.SoapElementAttribute("searchPatronsReturn")> Patron
            Dim results() As Object = Me.Invoke("searchPatrons", New Object() {username, password, searchString})
            ' CType of Nothing gives Nothing, so an empty return element comes back as Nothing
            ' rather than throwing.
            Return CType(results(0),Patron)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the user state, so the completed event reports Nothing as its
        ''' UserState.
        ''' </summary>
        Public Overloads Sub searchPatronsAsync(ByVal username As String, ByVal password As String, ByVal searchString As String)
            Me.searchPatronsAsync(username, password, searchString, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once: InvokeAsync sends the request in the background and later calls the
        ''' cached callback. userState comes back unchanged in the completed event and is the key
        ''' CancelAsync uses. The base class requires a distinct userState object for each pending
        ''' call when several overlap.
        ''' </summary>
        Public Overloads Sub searchPatronsAsync(ByVal username As String, ByVal password As String, ByVal searchString As String, ByVal userState As Object)
            If (Me.searchPatronsOperationCompleted Is Nothing) Then
                ' AddressOf builds a new delegate each time, so caching it avoids creating one per
                ' call.
                Me.searchPatronsOperationCompleted = AddressOf Me.OnsearchPatronsOperationCompleted
            End If
            Me.InvokeAsync("searchPatrons", New Object() {username, password, searchString}, Me.searchPatronsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on completion with the arguments object built by the base class. Results, Error,
        ''' Cancelled and UserState are copied into the typed arguments unchanged, so a failed call
        ''' still raises the event, with Error set.
        ''' </summary>
        Private Sub OnsearchPatronsOperationCompleted(ByVal arg As Object)
            ' searchPatronsCompletedEvent is the hidden backing field Visual Basic creates for the
            ' event; when no handler is attached, the outcome, including any error, is dropped
            ' without notice.
            If (Not (Me.searchPatronsCompletedEvent) Is Nothing) Then
                ' The direct cast holds because the base class passes InvokeCompletedEventArgs to
                ' callbacks registered through InvokeAsync.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent searchPatronsCompleted(Me, New searchPatronsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Follows the searchPatrons pattern but sends a whole Patron, serialized with its arrays
        ''' and patronID, and returns the Patron from the createPatronReturn element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://webapps.iii.com/wsclient/patronio", ResponseNamespace:="http://webapps.iii.com/wsclient/patronio")>  _
        Public Function createPatron(ByVal username As String, ByVal password As String, ByVal patron As Patron) As <System.Xml.Serialization.SoapElementAttribute("createPatronReturn")> Patron
            Dim results() As Object = Me.Invoke("createPatron", New Object() {username, password, patron})
            Return CType(results(0),Patron)
        End Function
        
        Public Overloads Sub createPatronAsync(ByVal username As String, ByVal password As String, ByVal patron As Patron)
            Me.createPatronAsync(username, password, patron, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy callback and user-state rules as searchPatronsAsync.
        ''' </summary>
        Public Overloads Sub createPatronAsync(ByVal username As String, ByVal password As String, ByVal patron As Patron, ByVal userState As Object)
            If (Me.createPatronOperationCompleted Is Nothing) Then
                Me.createPatronOperationCompleted = AddressOf Me.OncreatePatronOperationCompleted
            End If
            Me.InvokeAsync("createPatron", New Object() {username, password, patron}, Me.createPatronOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Drops the outcome when createPatronCompleted has no handler, as the search callback
        ''' does.
        ''' </summary>
        Private Sub OncreatePatronOperationCompleted(ByVal arg As Object)
            If (Not (Me.createPatronCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent createPatronCompleted(Me, New createPatronCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the Patron under the updatePatron name; slot 0 of the reply is cast to Patron, so
        ''' a reply of another type throws InvalidCastException.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://webapps.iii.com/wsclient/patronio", ResponseNamespace:="http://webapps.iii.com/wsclient/patronio")>  _
        Public Function updatePatron(ByVal username As String, ByVal password As String, ByVal patron As Patron) As <System.Xml.Serialization.SoapElementAttribute("updatePatronReturn")> Patron
            Dim results() As Object = Me.Invoke("updatePatron", New Object() {username, password, patron})
            Return CType(results(0),Patron)
        End Function
        
        Public Overloads Sub updatePatronAsync(ByVal username As String, ByVal password As String, ByVal patron As Patron)
            Me.updatePatronAsync(username, password, patron, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy callback and user-state rules as the other Async methods.
        ''' </summary>
        Public Overloads Sub updatePatronAsync(ByVal username As String, ByVal password As String, ByVal patron As Patron, ByVal userState As Object)
            If (Me.updatePatronOperationCompleted Is Nothing) Then
                Me.updatePatronOperationCompleted = AddressOf Me.OnupdatePatronOperationCompleted
            End If
            Me.InvokeAsync("updatePatron", New Object() {username, password, patron}, Me.updatePatronOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises updatePatronCompleted only when a handler is attached.
        ''' </summary>
        Private Sub OnupdatePatronOperationCompleted(ByVal arg As Object)
            If (Not (Me.updatePatronCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent updatePatronCompleted(Me, New updatePatronCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Payment details travel inside the Patron argument, in its finePayment array, since the
        ''' operation has no separate payment parameter; the returned Patron is whatever
        ''' payPatronFineReturn holds.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://webapps.iii.com/wsclient/patronio", ResponseNamespace:="http://webapps.iii.com/wsclient/patronio")>  _
        Public Function payPatronFine(ByVal username As String, ByVal password As String, ByVal patron As Patron) As <System.Xml.Serialization.SoapElementAttribute("payPatronFineReturn")> Patron
            Dim results() As Object = Me.Invoke("payPatronFine", New Object() {username, password, patron})
            Return CType(results(0),Patron)
        End Function
        
        Public Overloads Sub payPatronFineAsync(ByVal username As String, ByVal password As String, ByVal patron As Patron)
            Me.payPatronFineAsync(username, password, patron, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy callback and user-state rules as the other Async methods.
        ''' </summary>
        Public Overloads Sub payPatronFineAsync(ByVal username As String, ByVal password As String, ByVal patron As Patron, ByVal userState As Object)
            If (Me.payPatronFineOperationCompleted Is Nothing) Then
                Me.payPatronFineOperationCompleted = AddressOf Me.OnpayPatronFineOperationCompleted
            End If
            Me.InvokeAsync("payPatronFine", New Object() {username, password, patron}, Me.payPatronFineOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises payPatronFineCompleted only when a handler is attached.
        ''' </summary>
        Private Sub OnpayPatronFineOperationCompleted(ByVal arg As Object)
            If (Not (Me.payPatronFineCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent payPatronFineCompleted(Me, New payPatronFineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Deletion also sends the full Patron and returns a Patron from deletePatronReturn, cast
        ''' from slot 0 like the other operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://webapps.iii.com/wsclient/patronio", ResponseNamespace:="http://webapps.iii.com/wsclient/patronio")>  _
        Public Function deletePatron(ByVal username As String, ByVal password As String, ByVal patron As Patron) As <System.Xml.Serialization.SoapElementAttribute("deletePatronReturn")> Patron
            Dim results() As Object = Me.Invoke("deletePatron", New Object() {username, password, patron})
            Return CType(results(0),Patron)
        End Function
        
        Public Overloads Sub deletePatronAsync(ByVal username As String, ByVal password As String, ByVal patron As Patron)
            Me.deletePatronAsync(username, password, patron, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy callback and user-state rules as the other Async methods.
        ''' </summary>
        Public Overloads Sub deletePatronAsync(ByVal username As String, ByVal password As String, ByVal patron As Patron, ByVal userState As Object)
            If (Me.deletePatronOperationCompleted Is Nothing) Then
                Me.deletePatronOperationCompleted = AddressOf Me.OndeletePatronOperationCompleted
            End If
            Me.InvokeAsync("deletePatron", New Object() {username, password, patron}, Me.deletePatronOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises deletePatronCompleted only when a handler is attached.
        ''' </summary>
        Private Sub OndeletePatronOperationCompleted(ByVal arg As Object)
            If (Not (Me.deletePatronCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent deletePatronCompleted(Me, New deletePatronCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class, which cancels the pending call that was started with this
        ''' same userState object.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or an empty string counts as not local, so no Uri is built for it.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed URL makes the Uri constructor throw UriFormatException,
            ' which propagates to the constructor or the Url setter's caller.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Patron record exchanged by every operation. All four members are reference types marked
    ''' nullable, so a Nothing value is written as an element flagged nil instead of being left out.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://webapps.iii.com/wsclient/patronio")>  _
    Public Class Patron
        
        ''' <summary>
        ''' The three arrays start as Nothing and stay that way until set or filled by the
        ''' serializer, so readers must check them before indexing.
        ''' </summary>
        Private finePaymentField() As FinePaymentElement
        
        Private patronFieldsField() As PatronField
        
        Private patronFinesField() As PatronFine
        
        ''' <summary>
        ''' patronID is text here, while PatronFine holds patronID and originalPatronID as Integer,
        ''' so moving an ID between them needs a conversion.
        ''' </summary>
        Private patronIDField As String
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property finePayment() As FinePaymentElement()
            Get
                Return Me.finePaymentField
            End Get
            Set
                Me.finePaymentField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property patronFields() As PatronField()
            Get
                Return Me.patronFieldsField
            End Get
            Set
                Me.patronFieldsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property patronFines() As PatronFine()
            Get
                Return Me.patronFinesField
            End Get
            Set
                Me.patronFinesField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property patronID() As String
            Get
                Return Me.patronIDField
            End Get
            Set
                Me.patronIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One payment line inside Patron.finePayment. amount is an Integer, so it is always serialized
    ''' and defaults to 0 when unset; the three strings may be Nothing and are then sent as nil.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://webapps.iii.com/wsclient/patronio")>  _
    Public Class FinePaymentElement
        
        Private amountField As Integer
        
        Private initialsField As String
        
        Private invoiceField As String
        
        Private typeField As String
        
        ''' <summary>
        ''' Plain Integer with no scaling in this class, so whatever unit the service uses passes
        ''' through unchanged.
        ''' </summary>
        Public Property amount() As Integer
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property initials() As String
            Get
                Return Me.initialsField
            End Get
            Set
                Me.initialsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property invoice() As String
            Get
                Return Me.invoiceField
            End Get
            Set
                Me.invoiceField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One fine record inside Patron.patronFines. Integer and Boolean members are always sent and
    ''' default to 0 or False, so a real 0 cannot be told apart from a value never filled. Dates use
    ''' Nullable(Of Date), so an absent date stays Nothing instead of becoming Date.MinValue.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://webapps.iii.com/wsclient/patronio")>  _
    Public Class PatronFine
        
        Private amountPaidField As Integer
        
        Private billingFeeField As Integer
        
        Private campusCodeField As String
        
        Private chargeLocationField As String
        
        Private chargeTypeField As String
        
        Private collectorInitialsField As String
        
        Private creationMethodField As String
        
        ''' <summary>
        ''' When Nothing, these dates are written as nil. Check HasValue before reading Value, which
        ''' throws InvalidOperationException when empty.
        ''' </summary>
        Private dateAssessedField As System.Nullable(Of Date)
        
        Private datePaidField As System.Nullable(Of Date)
        
        Private descriptionField As String
        
        ''' <summary>
        ''' invoice is an Integer here but a String in FinePaymentElement, so comparing the two
        ''' invoice members needs a conversion.
        ''' </summary>
        Private invoiceField As Integer
        
        Private itemChargeField As Integer
        
        Private itemCheckoutDateField As System.Nullable(Of Date)
        
        Private itemDateReturnedField As System.Nullable(Of Date)
        
        Private itemDueDateField As System.Nullable(Of Date)
        
        Private itemLoanRuleField As Integer
        
        Private itemRecordNumField As Integer
        
        Private itemTitleField As String
        
        Private occurrenceField As Integer
        
        Private originalPatronIDField As Integer
        
        Private patronIDField As Integer
        
        Private printBillField As Boolean
        
        Private processingFeeField As Integer
        
        Private terminalPaidAtField As Integer
        
        Private transferDateField As System.Nullable(Of Date)
        
        Public Property amountPaid() As Integer
            Get
                Return Me.amountPaidField
            End Get
            Set
                Me.amountPaidField = value
            End Set
        End Property
        
        Public Property billingFee() As Integer
            Get
                Return Me.billingFeeField
            End Get
            Set
                Me.billingFeeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property campusCode() As String
            Get
                Return Me.campusCodeField
            End Get
            Set
                Me.campusCodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property chargeLocation() As String
            Get
                Return Me.chargeLocationField
            End Get
            Set
                Me.chargeLocationField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property chargeType() As String
            Get
                Return Me.chargeTypeField
            End Get
            Set
                Me.chargeTypeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property collectorInitials() As String
            Get
                Return Me.collectorInitialsField
            End Get
            Set
                Me.collectorInitialsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property creationMethod() As String
            Get
                Return Me.creationMethodField
            End Get
            Set
                Me.creationMethodField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property dateAssessed() As System.Nullable(Of Date)
            Get
                Return Me.dateAssessedField
            End Get
            Set
                Me.dateAssessedField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property datePaid() As System.Nullable(Of Date)
            Get
                Return Me.datePaidField
            End Get
            Set
                Me.datePaidField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        Public Property invoice() As Integer
            Get
                Return Me.invoiceField
            End Get
            Set
                Me.invoiceField = value
            End Set
        End Property
        
        Public Property itemCharge() As Integer
            Get
                Return Me.itemChargeField
            End Get
            Set
                Me.itemChargeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property itemCheckoutDate() As System.Nullable(Of Date)
            Get
                Return Me.itemCheckoutDateField
            End Get
            Set
                Me.itemCheckoutDateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property itemDateReturned() As System.Nullable(Of Date)
            Get
                Return Me.itemDateReturnedField
            End Get
            Set
                Me.itemDateReturnedField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property itemDueDate() As System.Nullable(Of Date)
            Get
                Return Me.itemDueDateField
            End Get
            Set
                Me.itemDueDateField = value
            End Set
        End Property
        
        Public Property itemLoanRule() As Integer
            Get
                Return Me.itemLoanRuleField
            End Get
            Set
                Me.itemLoanRuleField = value
            End Set
        End Property
        
        Public Property itemRecordNum() As Integer
            Get
                Return Me.itemRecordNumField
            End Get
            Set
                Me.itemRecordNumField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property itemTitle() As String
            Get
                Return Me.itemTitleField
            End Get
            Set
                Me.itemTitleField = value
            End Set
        End Property
        
        Public Property occurrence() As Integer
            Get
                Return Me.occurrenceField
            End Get
            Set
                Me.occurrenceField = value
            End Set
        End Property
        
        Public Property originalPatronID() As Integer
            Get
                Return Me.originalPatronIDField
            End Get
            Set
                Me.originalPatronIDField = value
            End Set
        End Property
        
        Public Property patronID() As Integer
            Get
                Return Me.patronIDField
            End Get
            Set
                Me.patronIDField = value
            End Set
        End Property
        
        Public Property printBill() As Boolean
            Get
                Return Me.printBillField
            End Get
            Set
                Me.printBillField = value
            End Set
        End Property
        
        Public Property processingFee() As Integer
            Get
                Return Me.processingFeeField
            End Get
            Set
                Me.processingFeeField = value
            End Set
        End Property
        
        Public Property terminalPaidAt() As Integer
            Get
                Return Me.terminalPaidAtField
            End Get
            Set
                Me.terminalPaidAtField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property transferDate() As System.Nullable(Of Date)
            Get
                Return Me.transferDateField
            End Get
            Set
                Me.transferDateField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One field of a patron record inside Patron.patronFields. The three strings may be Nothing
    ''' and are then sent as nil; valueIsBinary is always sent, and nothing in this class changes
    ''' how value is stored based on it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://webapps.iii.com/wsclient/patronio")>  _
    Public Class PatronField
        
        Private fieldTagField As String
        
        Private marcTagField As String
        
        Private valueField As String
        
        Private valueIsBinaryField As Boolean
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property fieldTag() As String
            Get
                Return Me.fieldTagField
            End Get
            Set
                Me.fieldTagField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property marcTag() As String
            Get
                Return Me.marcTagField
            End Get
            Set
                Me.marcTagField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
        
        Public Property valueIsBinary() As Boolean
            Get
                Return Me.valueIsBinaryField
            End Get
            Set
                Me.valueIsBinaryField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Typed outcome of searchPatronsAsync. The base class holds Error, Cancelled and UserState,
    ''' and this class adds the raw results array. Result calls RaiseExceptionIfNecessary first,
    ''' which throws InvalidOperationException when the call was cancelled and a
    ''' TargetInvocationException wrapping Error when it failed. Handlers therefore test those two
    ''' before reading Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class searchPatronsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly, here the proxy's completion callbacks, builds
        ''' these objects.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' results is indexed only after RaiseExceptionIfNecessary has passed, so a failed or
            ' cancelled call never reaches the array access.
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Patron
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Patron)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome of createPatronAsync; Result follows the same throw-before-read rule as the search
    ''' arguments class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class createPatronCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Patron
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Patron)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome of updatePatronAsync; Result follows the same throw-before-read rule as the search
    ''' arguments class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class updatePatronCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Patron
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Patron)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome of payPatronFineAsync; Result follows the same throw-before-read rule as the search
    ''' arguments class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class payPatronFineCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Patron
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Patron)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome of deletePatronAsync; Result follows the same throw-before-read rule as the search
    ''' arguments class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class deletePatronCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Patron
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Patron)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler shape for createPatronCompleted: sender is the PatronIOService instance that raised
    ''' the event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")>  _
    Public Delegate Sub createPatronCompletedEventHandler(ByVal sender As Object, ByVal e As createPatronCompletedEventArgs)
    
    ''' <summary>
    ''' Handler shape for deletePatronCompleted, with the raising proxy as sender.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")>  _
    Public Delegate Sub deletePatronCompletedEventHandler(ByVal sender As Object, ByVal e As deletePatronCompletedEventArgs)
    
    ''' <summary>
    ''' Handler shape for payPatronFineCompleted, with the raising proxy as sender.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")>  _
    Public Delegate Sub payPatronFineCompletedEventHandler(ByVal sender As Object, ByVal e As payPatronFineCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")>  _
    Public Delegate Sub searchPatronsCompletedEventHandler(ByVal sender As Object, ByVal e As searchPatronsCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")>  _
    Public Delegate Sub updatePatronCompletedEventHandler(ByVal sender As Object, ByVal e As updatePatronCompletedEventArgs)
End Namespace
