Option Strict On
Option Explicit On

Namespace My.Resources
    
    ''' <summary>
    ''' The messages and tray texts of the starter.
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
                    resourceMan = New Global.System.Resources.ResourceManager("TelsaLia.Planner.Synronize.Starter.UIResources", GetType(UIResources).Assembly)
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
        
        Friend Shared ReadOnly Property MissingArguments() As String
            Get
                Return ResourceManager.GetString("MissingArguments", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TooFewArguments() As String
            Get
                Return ResourceManager.GetString("TooFewArguments", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property UnknownProduct() As String
            Get
                Return ResourceManager.GetString("UnknownProduct", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WorshipTrayText() As String
            Get
                Return ResourceManager.GetString("WorshipTrayText", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TrayText() As String
            Get
                Return ResourceManager.GetString("TrayText", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WorshipBalloonText() As String
            Get
                Return ResourceManager.GetString("WorshipBalloonText", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property BalloonTitle() As String
            Get
                Return ResourceManager.GetString("BalloonTitle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WorshipEventsChanged() As String
            Get
                Return ResourceManager.GetString("WorshipEventsChanged", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
