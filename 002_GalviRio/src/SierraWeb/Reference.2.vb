Namespace SierraWeb

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")>  _
    Public Delegate Sub searchPatronsCompletedEventHandler(ByVal sender As Object, ByVal e As searchPatronsCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")>  _
    Public Delegate Sub updatePatronCompletedEventHandler(ByVal sender As Object, ByVal e As updatePatronCompletedEventArgs)
End Namespace
