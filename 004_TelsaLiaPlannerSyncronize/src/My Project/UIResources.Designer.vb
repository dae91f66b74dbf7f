Option Strict On
Option Explicit On

Namespace My.Resources
    
    ''' <summary>
    ''' The messages that the sync engine shows.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Class UIResources
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("TelsaLia.Planner.Syncronize.UIResources", GetType(UIResources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property
        
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property String2() As String
            Get
                Return ResourceManager.GetString("String2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property String3() As String
            Get
                Return ResourceManager.GetString("String3", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ServiceDeletedInPlanner() As String
            Get
                Return ResourceManager.GetString("ServiceDeletedInPlanner", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AskRecreateService() As String
            Get
                Return ResourceManager.GetString("AskRecreateService", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ServiceNoLongerSynced() As String
            Get
                Return ResourceManager.GetString("ServiceNoLongerSynced", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
