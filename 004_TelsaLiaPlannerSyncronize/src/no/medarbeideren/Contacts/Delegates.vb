Imports System
Imports System.ComponentModel

Namespace no.medarbeideren.Contacts
    
    ''' <summary>
    ''' The sender arrives typed as Object, so a handler must cast it to reach the object that
    ''' raised the event. The class of the second argument, not the handler's name, ties a handler
    ''' to this one completed call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub SearchForContactCompletedEventHandler(ByVal sender As Object, ByVal e As SearchForContactCompletedEventArgs)
    
    ''' <summary>
    ''' GetGroupsForContact, GetGroups, GetGroupsForOrganization and GetWebGroups each complete
    ''' through their own argument class. A handler written for one group listing has a different
    ''' signature from the others'.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetGroupsForContactCompletedEventHandler(ByVal sender As Object, ByVal e As GetGroupsForContactCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetGroupsCompletedEventHandler(ByVal sender As Object, ByVal e As GetGroupsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetGroupContactPersonsCompletedEventHandler(ByVal sender As Object, ByVal e As GetGroupContactPersonsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetGroupsWithContactPersonsCompletedEventHandler(ByVal sender As Object, ByVal e As GetGroupsWithContactPersonsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetStaffPersonForOrganizationCompletedEventHandler(ByVal sender As Object, ByVal e As GetStaffPersonForOrganizationCompletedEventArgs)
    
    ''' <summary>
    ''' GetContactsForHomeOrg, GetContactsOfOrganization and GetContactsOfOrgs look alike but use
    ''' three distinct argument classes, so match the handler's second parameter to the exact call
    ''' that was started.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetContactsForHomeOrgCompletedEventHandler(ByVal sender As Object, ByVal e As GetContactsForHomeOrgCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetContactsOfOrganizationCompletedEventHandler(ByVal sender As Object, ByVal e As GetContactsOfOrganizationCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetContactsOfOrgsCompletedEventHandler(ByVal sender As Object, ByVal e As GetContactsOfOrgsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub EditGroupCompletedEventHandler(ByVal sender As Object, ByVal e As EditGroupCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub CreateNewGroupCompletedEventHandler(ByVal sender As Object, ByVal e As CreateNewGroupCompletedEventArgs)
    
    ''' <summary>
    ''' The names in this group differ only in where the plural falls. AddContactPersonsToGroup,
    ''' AddContactsToGroup and AddContactToGroups each have their own delegate and argument class,
    ''' so check which one a handler is attached to before changing it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub AddContactPersonsToGroupCompletedEventHandler(ByVal sender As Object, ByVal e As AddContactPersonsToGroupCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub RemoveContactPersonsFromGroupCompletedEventHandler(ByVal sender As Object, ByVal e As RemoveContactPersonsFromGroupCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub AddContactsToGroupCompletedEventHandler(ByVal sender As Object, ByVal e As AddContactsToGroupCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub AddContactToGroupsCompletedEventHandler(ByVal sender As Object, ByVal e As AddContactToGroupsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetContactThumbnailsCompletedEventHandler(ByVal sender As Object, ByVal e As GetContactThumbnailsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetContactPicturesCompletedEventHandler(ByVal sender As Object, ByVal e As GetContactPicturesCompletedEventArgs)
    
    ''' <summary>
    ''' RemoveContactFromGroups and the next delegate, RemoveContactsFromGroup, are easy to confuse.
    ''' Each passes its own argument class, so the handler's parameter type shows which of the two
    ''' it was written for.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub RemoveContactFromGroupsCompletedEventHandler(ByVal sender As Object, ByVal e As RemoveContactFromGroupsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub RemoveContactsFromGroupCompletedEventHandler(ByVal sender As Object, ByVal e As RemoveContactsFromGroupCompletedEventArgs)
    
    ''' <summary>
    ''' RemoveContactsFromOrganization has its own argument class, while AddContactsToOrganization
    ''' completes with plain AsyncCompletedEventArgs. The two organization membership calls do not
    ''' report back in the same shape.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub RemoveContactsFromOrganizationCompletedEventHandler(ByVal sender As Object, ByVal e As RemoveContactsFromOrganizationCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub DeleteGroupCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteGroupCompletedEventArgs)
    
    ''' <summary>
    ''' GetGroupMembersWithPicture, GetDistinctMembersOfMultipleGroups and GetMembersOfGroup each
    ''' declare a separate argument class, so keep each handler paired with its matching event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetGroupMembersWithPictureCompletedEventHandler(ByVal sender As Object, ByVal e As GetGroupMembersWithPictureCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetDistinctMembersOfMultipleGroupsCompletedEventHandler(ByVal sender As Object, ByVal e As GetDistinctMembersOfMultipleGroupsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetMembersOfGroupCompletedEventHandler(ByVal sender As Object, ByVal e As GetMembersOfGroupCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetWebGroupsCompletedEventHandler(ByVal sender As Object, ByVal e As GetWebGroupsCompletedEventArgs)
    
    ''' <summary>
    ''' The Register delegates from here to RegisterContactAndAddToGroup each carry their own
    ''' argument class, as does RegisterContactAndAddToGroupWithCustomFields further down.
    ''' CreateContactAndAddToGroup is different: its handler gets only the plain base arguments.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub RegisterSingleContactCompletedEventHandler(ByVal sender As Object, ByVal e As RegisterSingleContactCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub RegisterSingleContactAndAddToGroupCompletedEventHandler(ByVal sender As Object, ByVal e As RegisterSingleContactAndAddToGroupCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub RegisterPictureContactAndAddToGroupCompletedEventHandler(ByVal sender As Object, ByVal e As RegisterPictureContactAndAddToGroupCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub RegisterContactAndAddToGroupCompletedEventHandler(ByVal sender As Object, ByVal e As RegisterContactAndAddToGroupCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub EditMyContactInfoCompletedEventHandler(ByVal sender As Object, ByVal e As EditMyContactInfoCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetMyContactInfoCompletedEventHandler(ByVal sender As Object, ByVal e As GetMyContactInfoCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetHomeOrgIdCompletedEventHandler(ByVal sender As Object, ByVal e As GetHomeOrgIdCompletedEventArgs)
    
    ''' <summary>
    ''' GetContact and GetContacts, like GetGroup and GetGroups, are singular and plural forms with
    ''' separate argument classes. A handler for the single lookup has a different signature from
    ''' one for the list.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetContactCompletedEventHandler(ByVal sender As Object, ByVal e As GetContactCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetContactsCompletedEventHandler(ByVal sender As Object, ByVal e As GetContactsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetGroupCompletedEventHandler(ByVal sender As Object, ByVal e As GetGroupCompletedEventArgs)
    
    ''' <summary>
    ''' This is the first delegate here whose second parameter is the plain AsyncCompletedEventArgs
    ''' from System.ComponentModel. Its handler gets only Error, Cancelled and UserState and no
    ''' value from the call, so success means Error is Nothing and Cancelled is False.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub CreateContactAndAddToGroupCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    ''' <summary>
    ''' This shares the plain AsyncCompletedEventArgs signature with CreateContactAndAddToGroup, so
    ''' one method can be attached to both events. In that case only UserState or the sender tells
    ''' the two completions apart.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub CreateContactAndAddToOrganizationCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetGroupsForOrganizationCompletedEventHandler(ByVal sender As Object, ByVal e As GetGroupsForOrganizationCompletedEventArgs)
    
    ''' <summary>
    ''' UpdateContactPicture also completes with plain AsyncCompletedEventArgs. A handler learns
    ''' only whether the call failed or was cancelled.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub UpdateContactPictureCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub EditContactCompletedEventHandler(ByVal sender As Object, ByVal e As EditContactCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub CreateNewFamilyCompletedEventHandler(ByVal sender As Object, ByVal e As CreateNewFamilyCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub AddContactsToFamilyCompletedEventHandler(ByVal sender As Object, ByVal e As AddContactsToFamilyCompletedEventArgs)
    
    ''' <summary>
    ''' This is another plain AsyncCompletedEventArgs signature. Six delegates here use it:
    ''' CreateContactAndAddToGroup, CreateContactAndAddToOrganization, UpdateContactPicture,
    ''' AddContactsToOrganization, AddCustomFieldStringValue and AddRelationships.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub AddContactsToOrganizationCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    ''' <summary>
    ''' AddCustomFieldToGroup has its own argument class, while AddCustomFieldStringValue just below
    ''' completes with plain AsyncCompletedEventArgs. Only the first of the two passes a
    ''' call-specific argument object to its handler.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub AddCustomFieldToGroupCompletedEventHandler(ByVal sender As Object, ByVal e As AddCustomFieldToGroupCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub AddCustomFieldStringValueCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    ''' <summary>
    ''' CreateContact passes its own argument class. CreateContactAndAddToGroup and
    ''' CreateContactAndAddToOrganization instead complete with plain AsyncCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub CreateContactCompletedEventHandler(ByVal sender As Object, ByVal e As CreateContactCompletedEventArgs)
    
    ''' <summary>
    ''' AddRelationships is the last delegate here that uses plain AsyncCompletedEventArgs. With no
    ''' call-specific argument object, a handler confirms the call only by checking Error and
    ''' Cancelled.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub AddRelationshipsCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    ''' <summary>
    ''' Unlike RegisterContactAndAddToGroup, this variant has its own delegate and argument class.
    ''' The two events are separate, so a handler attached to one is not called when the other call
    ''' completes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub RegisterContactAndAddToGroupWithCustomFieldsCompletedEventHandler(ByVal sender As Object, ByVal e As RegisterContactAndAddToGroupWithCustomFieldsCompletedEventArgs)
    
    ''' <summary>
    ''' The members take the values 0, 1 and 2 in the order listed, so Unknown is what a new
    ''' ContactGender field holds before anything is set. XmlSerializer writes and reads the member
    ''' names as text, so renaming a member changes the XML produced and accepted. Reordering the
    ''' members changes the numbers but not the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/")>  _
    Public Enum ContactGender
        
        '''<remarks/>
        Unknown
        
        '''<remarks/>
        Male
        
        '''<remarks/>
        Female
    End Enum
End Namespace
