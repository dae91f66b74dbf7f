Imports System
Imports System.ComponentModel

Namespace com.mylabora.wsu
    
    ''' <summary>
    ''' Each delegate here is the handler signature for one completed asynchronous service call,
    ''' receiving the sender and an event-args object for that call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub AuthUserCompletedEventHandler(ByVal sender As Object, ByVal e As AuthUserCompletedEventArgs)
    
    ''' <summary>
    ''' Like the others, its event-args type is named after the call it reports on and is not used
    ''' anywhere else.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub RequestResetPasswordByEMailCompletedEventHandler(ByVal sender As Object, ByVal e As RequestResetPasswordByEMailCompletedEventArgs)
    
    ''' <summary>
    ''' SSOLogOn calls AuthUser synchronously and waits for it, so it needs no handler of these
    ''' types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub UserNameExistsCompletedEventHandler(ByVal sender As Object, ByVal e As UserNameExistsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub HandleResetPasswordByEmailCompletedEventHandler(ByVal sender As Object, ByVal e As HandleResetPasswordByEmailCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub HandleResetPasswordBySMSCompletedEventHandler(ByVal sender As Object, ByVal e As HandleResetPasswordBySMSCompletedEventArgs)
    
    ''' <summary>
    ''' Password reset requests exist in both an e-mail and an SMS form, and each form has its own
    ''' handler type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub RequestResetPasswordBySMSCompletedEventHandler(ByVal sender As Object, ByVal e As RequestResetPasswordBySMSCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetSSOIDForLoginCompletedEventHandler(ByVal sender As Object, ByVal e As GetSSOIDForLoginCompletedEventArgs)
    
    ''' <summary>
    ''' Only this handler takes the plain AsyncCompletedEventArgs, which carries Error, Cancelled
    ''' and UserState but no typed Result value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub SetPasswordCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    ''' <summary>
    ''' SetNewPassword gets its own event-args type, unlike SetPassword.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub SetNewPasswordCompletedEventHandler(ByVal sender As Object, ByVal e As SetNewPasswordCompletedEventArgs)
End Namespace
