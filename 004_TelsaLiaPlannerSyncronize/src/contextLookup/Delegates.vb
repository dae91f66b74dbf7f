Imports System
Imports System.ComponentModel

Namespace contextLookup
    
    ''' <summary>
    ''' Handler signature for the completion arguments below. Reading e.Result throws on a failed or
    ''' cancelled call, so test e.Error and e.Cancelled first.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetAvailableContextsForUserCompletedEventHandler(ByVal sender As Object, ByVal e As GetAvailableContextsForUserCompletedEventArgs)
    
    ''' <summary>
    ''' Same shape as the handler above, paired with the top-org variant of the completion
    ''' arguments.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetAvailableContextsForUserInTopOrgCompletedEventHandler(ByVal sender As Object, ByVal e As GetAvailableContextsForUserInTopOrgCompletedEventArgs)
End Namespace
