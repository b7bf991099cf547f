' Declares four callback delegate types for the GalvirioWeb namespace; each one takes the sending
' object and an arguments object specific to its operation.
Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols

Namespace GalvirioWeb
    
    ''' <summary>
    ''' All four use the same sender-plus-arguments event shape, so a handler for each operation can
    ''' be attached with AddHandler or Handles.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")>  _
    Public Delegate Sub GalviRioLogCompletedEventHandler(ByVal sender As Object, ByVal e As GalviRioLogCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")>  _
    Public Delegate Sub GalviRioLog2CompletedEventHandler(ByVal sender As Object, ByVal e As GalviRioLog2CompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")>  _
    Public Delegate Sub HelloWorldCompletedEventHandler(ByVal sender As Object, ByVal e As HelloWorldCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")>  _
    Public Delegate Sub SaveFileV1CompletedEventHandler(ByVal sender As Object, ByVal e As SaveFileV1CompletedEventArgs)
    
End Namespace
