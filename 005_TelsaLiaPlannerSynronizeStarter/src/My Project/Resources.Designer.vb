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
        
        Friend ReadOnly Property mcres0() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("mcres0"), System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property mcres1() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("mcres1"), System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property mcres2() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("mcres2"), System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property mcres3() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("mcres3"), System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property mcres4() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("mcres4"), System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property mcres5() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("mcres5"), System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property mcres6() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("mcres6"), System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property mcres7() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("mcres7"), System.Drawing.Icon)
            End Get
        End Property
    End Module
End Namespace
