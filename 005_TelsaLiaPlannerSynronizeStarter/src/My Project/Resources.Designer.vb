Option Strict On
Option Explicit On

Namespace My.Resources
    
    ''' <summary>
    ''' The eight frames of the tray icon's animation.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("TelsaLia.Planner.Synronize.Starter.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property
        
        Friend ReadOnly Property SyncIcon0() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("SyncIcon0"), System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property SyncIcon1() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("SyncIcon1"), System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property SyncIcon2() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("SyncIcon2"), System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property SyncIcon3() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("SyncIcon3"), System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property SyncIcon4() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("SyncIcon4"), System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property SyncIcon5() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("SyncIcon5"), System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property SyncIcon6() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("SyncIcon6"), System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property SyncIcon7() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("SyncIcon7"), System.Drawing.Icon)
            End Get
        End Property
    End Module
End Namespace
