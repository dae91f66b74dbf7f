Option Strict On
Option Explicit On

Namespace My.Resources
    
    ''' <summary>
    ''' The captions and messages of the Worship setup window.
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
                    resourceMan = New Global.System.Resources.ResourceManager("TelsaLia.Planner.Syncronize.Setup.UIResources", GetType(UIResources).Assembly)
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
        
        Friend Shared ReadOnly Property FormCaption() As String
            Get
                Return ResourceManager.GetString("FormCaption", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EnableSynch() As String
            Get
                Return ResourceManager.GetString("EnableSynch", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LogOnTab() As String
            Get
                Return ResourceManager.GetString("LogOnTab", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property UsersTab() As String
            Get
                Return ResourceManager.GetString("UsersTab", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LocationsTab() As String
            Get
                Return ResourceManager.GetString("LocationsTab", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MinistersContactsTab() As String
            Get
                Return ResourceManager.GetString("MinistersContactsTab", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property InPlannerTab() As String
            Get
                Return ResourceManager.GetString("InPlannerTab", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property UserNameLabel() As String
            Get
                Return ResourceManager.GetString("UserNameLabel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PasswordLabel() As String
            Get
                Return ResourceManager.GetString("PasswordLabel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LogOnPrompt() As String
            Get
                Return ResourceManager.GetString("LogOnPrompt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LoggedOnUserLabel() As String
            Get
                Return ResourceManager.GetString("LoggedOnUserLabel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property UserNamePlaceholder() As String
            Get
                Return ResourceManager.GetString("UserNamePlaceholder", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Minutes() As String
            Get
                Return ResourceManager.GetString("Minutes", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WorshipLocationsLabel() As String
            Get
                Return ResourceManager.GetString("WorshipLocationsLabel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PlannerLocationsLabel() As String
            Get
                Return ResourceManager.GetString("PlannerLocationsLabel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ChooseLabelPrompt() As String
            Get
                Return ResourceManager.GetString("ChooseLabelPrompt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MatchingLocationsLabel() As String
            Get
                Return ResourceManager.GetString("MatchingLocationsLabel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PlannerContactsLabel() As String
            Get
                Return ResourceManager.GetString("PlannerContactsLabel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WorshipMinistersLabel() As String
            Get
                Return ResourceManager.GetString("WorshipMinistersLabel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SelectedColorLabel() As String
            Get
                Return ResourceManager.GetString("SelectedColorLabel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EventLengthLabel() As String
            Get
                Return ResourceManager.GetString("EventLengthLabel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EventLengthUnit() As String
            Get
                Return ResourceManager.GetString("EventLengthUnit", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LogOnButton() As String
            Get
                Return ResourceManager.GetString("LogOnButton", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CloseButton() As String
            Get
                Return ResourceManager.GetString("CloseButton", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SaveLabelButton() As String
            Get
                Return ResourceManager.GetString("SaveLabelButton", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SaveLengthButton() As String
            Get
                Return ResourceManager.GetString("SaveLengthButton", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ShowMatchingLocationsButton() As String
            Get
                Return ResourceManager.GetString("ShowMatchingLocationsButton", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ShowMatchingMinistersButton() As String
            Get
                Return ResourceManager.GetString("ShowMatchingMinistersButton", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EnterUserName() As String
            Get
                Return ResourceManager.GetString("EnterUserName", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EnterPassword() As String
            Get
                Return ResourceManager.GetString("EnterPassword", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LogOnRejected() As String
            Get
                Return ResourceManager.GetString("LogOnRejected", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IniFileNotFound() As String
            Get
                Return ResourceManager.GetString("IniFileNotFound", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LogOnFailed() As String
            Get
                Return ResourceManager.GetString("LogOnFailed", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoWorshipLocations() As String
            Get
                Return ResourceManager.GetString("NoWorshipLocations", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoPlannerLocations() As String
            Get
                Return ResourceManager.GetString("NoPlannerLocations", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoMatchingLocations() As String
            Get
                Return ResourceManager.GetString("NoMatchingLocations", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoWorshipMinisters() As String
            Get
                Return ResourceManager.GetString("NoWorshipMinisters", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoPlannerContacts() As String
            Get
                Return ResourceManager.GetString("NoPlannerContacts", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoMatchingMinisters() As String
            Get
                Return ResourceManager.GetString("NoMatchingMinisters", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoColorLabelFor() As String
            Get
                Return ResourceManager.GetString("NoColorLabelFor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ShowAllLocationsButton() As String
            Get
                Return ResourceManager.GetString("ShowAllLocationsButton", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ShowAllMinistersButton() As String
            Get
                Return ResourceManager.GetString("ShowAllMinistersButton", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WebPublishingTab() As String
            Get
                Return ResourceManager.GetString("WebPublishingTab", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PublishToWebCheck() As String
            Get
                Return ResourceManager.GetString("PublishToWebCheck", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PleaseWait() As String
            Get
                Return ResourceManager.GetString("PleaseWait", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
