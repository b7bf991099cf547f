Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols

Namespace GalvirioWeb

    ''' <summary>
    ''' Client proxy for the logging web service (service.asmx). The endpoint comes from the
    ''' setting GalviRio_com_galvirio_www_galvirio. GalviRioLog2 sends one log entry and returns the
    ''' service's answer; GalviRioLog2Async returns at once and raises GalviRioLog2Completed.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Web.Services.WebServiceBindingAttribute(Name:="galvirioSoap", [Namespace]:="http://tempuri.org/")>
    Public Class galvirio
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Created on the first async call and reused for every later one; it routes InvokeAsync
        ''' completions to OnGalviRioLog2OperationCompleted.
        ''' </summary>
        Private GalviRioLog2OperationCompleted As System.Threading.SendOrPostCallback

        Public Sub New()
            MyBase.New
            ' The endpoint is read once, when the proxy is built. A later change to the setting
            ' does not reach an existing instance unless Url is set again.
            Me.Url = Global.GalviRio.My.MySettings.Default.GalviRio_com_galvirio_www_galvirio
        End Sub

        Public Event GalviRioLog2Completed As GalviRioLog2CompletedEventHandler

        ''' <summary>
        ''' The SOAP action and namespaces must match what the service declares, or it rejects the
        ''' request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GalviRioLog2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function GalviRioLog2(ByVal key As String, ByVal time As String, ByVal ComputerID As String, ByVal LibraryName As String, ByVal command As String, ByVal data As String) As String
            ' Invoke maps the array to this method's parameters by position, so the order must
            ' match the parameter list. It blocks until the answer arrives and throws on a SOAP
            ' fault or transport failure. results(0) holds the returned string.
            Dim results() As Object = Me.Invoke("GalviRioLog2", New Object() {key, time, ComputerID, LibraryName, command, data})
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Convenience overload with no user state, so handlers cannot tell concurrent calls apart
        ''' by UserState.
        ''' </summary>
        Public Overloads Sub GalviRioLog2Async(ByVal key As String, ByVal time As String, ByVal ComputerID As String, ByVal LibraryName As String, ByVal command As String, ByVal data As String)
            Me.GalviRioLog2Async(key, time, ComputerID, LibraryName, command, data, Nothing)
        End Sub

        Public Overloads Sub GalviRioLog2Async(ByVal key As String, ByVal time As String, ByVal ComputerID As String, ByVal LibraryName As String, ByVal command As String, ByVal data As String, ByVal userState As Object)
            If (Me.GalviRioLog2OperationCompleted Is Nothing) Then
                Me.GalviRioLog2OperationCompleted = AddressOf Me.OnGalviRioLog2OperationCompleted
            End If
            ' Returns at once. The callback is posted through the synchronization context of the
            ' calling thread, so a WinForms caller gets the Completed event on its UI thread.
            Me.InvokeAsync("GalviRioLog2", New Object() {key, time, ComputerID, LibraryName, command, data}, Me.GalviRioLog2OperationCompleted, userState)
        End Sub

        Private Sub OnGalviRioLog2OperationCompleted(ByVal arg As Object)
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Failures are not thrown here; they travel in Error and surface when a handler reads
            ' Result.
            RaiseEvent GalviRioLog2Completed(Me, New GalviRioLog2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End Sub
    End Class

    ''' <summary>
    ''' Completion arguments of the logging service's operations. Result throws when Error is set
    ''' or the call was cancelled.
    ''' </summary>
    Public Class GalviRioLog2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' The service's return values, with the string answer at index 0.
        ''' </summary>
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                ' Throws a TargetInvocationException wrapping Error when one is set, or
                ' InvalidOperationException when the call was cancelled.
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), String)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Adds only a constructor, so Result still reads results(0) as a string.
    ''' </summary>
    Public Class GalviRioLogCompletedEventArgs
        Inherits GalviRioLog2CompletedEventArgs
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Same shape as GalviRioLogCompletedEventArgs: only a constructor over the base.
    ''' </summary>
    Public Class HelloWorldCompletedEventArgs
        Inherits GalviRioLog2CompletedEventArgs
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Same shape again; the constructor is Friend, so only this assembly can create one.
    ''' </summary>
    Public Class SaveFileV1CompletedEventArgs
        Inherits GalviRioLog2CompletedEventArgs
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class
End Namespace
