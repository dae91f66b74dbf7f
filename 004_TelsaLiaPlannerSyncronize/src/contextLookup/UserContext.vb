Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace contextLookup
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://services.example/PlannerServices/ContextService/09/01/")>  _
    Partial Public Class UserContext
        
        ''' <summary>
        ''' Guid is a structure, so an unset id reads as Guid.Empty, never Nothing.
        ''' </summary>
        Private plannerUserIdField As System.Guid
        
        ''' <summary>
        ''' Stays Nothing until set or deserialized, so callers can't assume a name is present.
        ''' </summary>
        Private contextNameField As String
        
        ''' <summary>
        ''' Stays Nothing unless an addresses element is deserialized, so check for Nothing before
        ''' iterating.
        ''' </summary>
        Private contextAddressesField() As String
        
        '''<remarks/>
        Public Property PlannerUserId() As System.Guid
            Get
                Return Me.plannerUserIdField
            End Get
            Set
                Me.plannerUserIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ContextName() As String
            Get
                Return Me.contextNameField
            End Get
            Set
                Me.contextNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ContextAddresses() As String()
            Get
                ' Hands back the stored array itself, not a copy, so changing its elements changes
                ' this object.
                Return Me.contextAddressesField
            End Get
            Set
                ' Keeps the caller's array reference, so later edits the caller makes to that
                ' array show up here too.
                Me.contextAddressesField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetAvailableContextsForUserCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the decoded outputs of the call. Only element 0, the returned contexts, is ever
        ''' read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly builds these objects. The array reference is kept
        ''' as passed.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The exception and cancelled flags surface as Error and Cancelled on the base class
            ' and decide whether Result throws.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As UserContext()
            Get
                ' Throws if the call failed or was cancelled, so results(0) is read only after
                ' success.
                Me.RaiseExceptionIfNecessary
                ' The same array instance comes back on every read. If slot 0 holds Nothing,
                ' Nothing is returned, so test for it before looping.
                Return CType(Me.results(0),UserContext())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetAvailableContextsForUserInTopOrgCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same layout as the field in the class above: element 0 holds the returned contexts.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Mirrors the constructor above, with the same Friend access and the same no-copy storage
        ''' of results.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As UserContext()
            Get
                ' Throws if the call failed or was cancelled, so results(0) is read only after
                ' success.
                Me.RaiseExceptionIfNecessary
                ' Returns the stored array, not a copy, so changes one handler makes are seen by
                ' any later read.
                Return CType(Me.results(0),UserContext())
            End Get
        End Property
    End Class
End Namespace
