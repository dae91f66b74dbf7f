Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace no.medarbeideren.Contacts
    
    ''' <summary>
    ''' Search hit as exchanged with the service. XmlSerializer matches elements by the XmlType
    ''' namespace and by the public property names. Renaming a property or changing the namespace
    ''' makes the incoming element go unrecognised, and the property then stays at its default
    ''' without an error. XmlSerializer also needs the public parameterless constructor these
    ''' classes get implicitly, so adding only a constructor with parameters breaks serialization.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/")>  _
    Public Class SearchResultContact
        
        Private idField As System.Guid
        
        Private nameField As String
        
        Private emailField As String
        
        Private phoneField As String
        
        ''' <summary>
        ''' A Guid cannot be Nothing, so an absent element leaves it at Guid.Empty.
        ''' </summary>
        Public Property ID() As System.Guid
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property
        
        Public Property Phone() As String
            Get
                Return Me.phoneField
            End Get
            Set
                Me.phoneField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Base for custom field definitions. XmlInclude lets XmlSerializer write and read a
    ''' CustomFieldWithValueDTO wherever CustomFieldS is declared, tagging it with xsi:type. Without
    ''' it, serializing a derived instance through a base-typed member fails with
    ''' InvalidOperationException.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CustomFieldWithValueDTO))>  _
    Public Class CustomFieldS
        
        Private pK_FieldIdField As System.Guid
        
        Private ownerIdField As System.Guid
        
        Private dataTypeField As String
        
        Private fieldnameField As String
        
        Public Property PK_FieldId() As System.Guid
            Get
                Return Me.pK_FieldIdField
            End Get
            Set
                Me.pK_FieldIdField = value
            End Set
        End Property
        
        Public Property OwnerId() As System.Guid
            Get
                Return Me.ownerIdField
            End Get
            Set
                Me.ownerIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataType is free text. Nothing in these types ties it to which IsSet/value pair of
        ''' CustomFieldWithValueDTO is filled.
        ''' </summary>
        Public Property DataType() As String
            Get
                Return Me.dataTypeField
            End Get
            Set
                Me.dataTypeField = value
            End Set
        End Property
        
        Public Property Fieldname() As String
            Get
                Return Me.fieldnameField
            End Get
            Set
                Me.fieldnameField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Field definition plus its value. Integer, Date and Boolean can never be Nothing: an
    ''' unassigned IntValue is 0, DateValue is 1/1/0001 00:00 and BoolValue is False. These are
    ''' written to the XML all the same. A reader can tell unset from a real 0 or False only by the
    ''' matching IsSet flag. A writer that leaves a flag False sends a value that reads the same as
    ''' unset.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/")>  _
    Public Class CustomFieldWithValueDTO
        Inherits CustomFieldS
        
        Private stringValueIsSetField As Boolean
        
        Private stringValueField As String
        
        Private intValueIsSetField As Boolean
        
        Private intValueField As Integer
        
        Private dateValueIsSetField As Boolean
        
        Private dateValueField As Date
        
        Private boolValueIsSetField As Boolean
        
        Private boolValueField As Boolean
        
        ''' <summary>
        ''' StringValue could already mark absence by being Nothing, yet it has a flag too. Text
        ''' with the flag False and Nothing with the flag True are both representable, so decide on
        ''' the flag.
        ''' </summary>
        Public Property StringValueIsSet() As Boolean
            Get
                Return Me.stringValueIsSetField
            End Get
            Set
                Me.stringValueIsSetField = value
            End Set
        End Property
        
        Public Property StringValue() As String
            Get
                Return Me.stringValueField
            End Get
            Set
                Me.stringValueField = value
            End Set
        End Property
        
        Public Property IntValueIsSet() As Boolean
            Get
                Return Me.intValueIsSetField
            End Get
            Set
                Me.intValueIsSetField = value
            End Set
        End Property
        
        Public Property IntValue() As Integer
            Get
                Return Me.intValueField
            End Get
            Set
                Me.intValueField = value
            End Set
        End Property
        
        Public Property DateValueIsSet() As Boolean
            Get
                Return Me.dateValueIsSetField
            End Get
            Set
                Me.dateValueIsSetField = value
            End Set
        End Property
        
        Public Property DateValue() As Date
            Get
                Return Me.dateValueField
            End Get
            Set
                Me.dateValueField = value
            End Set
        End Property
        
        Public Property BoolValueIsSet() As Boolean
            Get
                Return Me.boolValueIsSetField
            End Get
            Set
                Me.boolValueIsSetField = value
            End Set
        End Property
        
        Public Property BoolValue() As Boolean
            Get
                Return Me.boolValueField
            End Get
            Set
                Me.boolValueField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Family record. Serializable makes binary serialization store the private fields by name.
    ''' Renaming a private field here or in the sibling types breaks reading binary data written
    ''' under the old name, even though the XML is unaffected.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/")>  _
    Public Class FamilySerializable
        
        Private pK_FamilyIdField As System.Guid
        
        Private familyNameField As String
        
        Private addressField As String
        
        Private zipField As String
        
        Private cityField As String
        
        Private organizationIdField As System.Guid
        
        Public Property PK_FamilyId() As System.Guid
            Get
                Return Me.pK_FamilyIdField
            End Get
            Set
                Me.pK_FamilyIdField = value
            End Set
        End Property
        
        Public Property FamilyName() As String
            Get
                Return Me.familyNameField
            End Get
            Set
                Me.familyNameField = value
            End Set
        End Property
        
        Public Property Address() As String
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Zip is a String, so leading zeros survive: "0150" stays four characters, where an
        ''' Integer would turn it into 150.
        ''' </summary>
        Public Property Zip() As String
            Get
                Return Me.zipField
            End Get
            Set
                Me.zipField = value
            End Set
        End Property
        
        Public Property City() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
            End Set
        End Property
        
        Public Property OrganizationId() As System.Guid
            Get
                Return Me.organizationIdField
            End Get
            Set
                Me.organizationIdField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One contact's picture, keyed by ContactId. Both GetContactThumbnails and GetContactPictures
    ''' return arrays of this same type, so the type alone doesn't say which size the bytes are.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/")>  _
    Public Class ContactPicture
        
        Private contactIdField As System.Guid
        
        Private pictureField As Byte()
        
        Public Property ContactId() As System.Guid
            Get
                Return Me.contactIdField
            End Get
            Set
                Me.contactIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' base64Binary sends the bytes as base64 text, four characters per three bytes. A 30,000
        ''' byte image becomes 40,000 characters in the message.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property Picture() As Byte()
            Get
                Return Me.pictureField
            End Get
            Set
                Me.pictureField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Staff function with the contacts holding it. Navn is the element name the service uses, so
    ''' it can't be renamed without breaking the match.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/")>  _
    Public Class StaffFunctionS
        
        Private idField As System.Guid
        
        Private navnField As String
        
        Private organizationField As String
        
        Private contactsField() As ContactSerialized
        
        Public Property Id() As System.Guid
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property Navn() As String
            Get
                Return Me.navnField
            End Get
            Set
                Me.navnField = value
            End Set
        End Property
        
        Public Property Organization() As String
            Get
                Return Me.organizationField
            End Get
            Set
                Me.organizationField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Can be Nothing when the element is missing. Elements can be PictureContactS instances
        ''' because of the XmlInclude on ContactSerialized.
        ''' </summary>
        Public Property Contacts() As ContactSerialized()
            Get
                Return Me.contactsField
            End Get
            Set
                Me.contactsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Contact as exchanged with the service. XmlInclude allows a PictureContactS wherever
    ''' ContactSerialized is declared. That covers the arrays in StaffFunctionS and
    ''' GroupWithContactPersonsSerialized and the ContactSerialized Result properties. XmlSerializer
    ''' writes properties in declaration order, so moving one changes the element order in the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PictureContactS))>  _
    Public Class ContactSerialized
        
        Private idField As System.Guid
        
        Private socialNumberField As String
        
        Private firstnameField As String
        
        Private middlenameField As String
        
        Private lastnameField As String
        
        Private addressField As String
        
        Private zipField As String
        
        Private cityField As String
        
        Private coAddressField As String
        
        Private birthdateField As Date
        
        Private positionField As String
        
        Private countryField As String
        
        Private phone1Field As String
        
        Private phone2Field As String
        
        Private mobileField As String
        
        Private emailField As String
        
        Private email2Field As String
        
        Private webField As String
        
        Private commentsField As String
        
        Private homeOrgIdField As String
        
        Private genderField As ContactGender
        
        Public Property Id() As System.Guid
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property SocialNumber() As String
            Get
                Return Me.socialNumberField
            End Get
            Set
                Me.socialNumberField = value
            End Set
        End Property
        
        Public Property Firstname() As String
            Get
                Return Me.firstnameField
            End Get
            Set
                Me.firstnameField = value
            End Set
        End Property
        
        Public Property Middlename() As String
            Get
                Return Me.middlenameField
            End Get
            Set
                Me.middlenameField = value
            End Set
        End Property
        
        Public Property Lastname() As String
            Get
                Return Me.lastnameField
            End Get
            Set
                Me.lastnameField = value
            End Set
        End Property
        
        Public Property Address() As String
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
            End Set
        End Property
        
        Public Property Zip() As String
            Get
                Return Me.zipField
            End Get
            Set
                Me.zipField = value
            End Set
        End Property
        
        Public Property City() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
            End Set
        End Property
        
        Public Property CoAddress() As String
            Get
                Return Me.coAddressField
            End Get
            Set
                Me.coAddressField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Birthdate is a plain Date. An unknown birthdate can only be left at 1/1/0001, and it is
        ''' written as that. The Kind of the value decides whether a time zone offset is written:
        ''' Utc as Z, Local as an offset, Unspecified none.
        ''' </summary>
        Public Property Birthdate() As Date
            Get
                Return Me.birthdateField
            End Get
            Set
                Me.birthdateField = value
            End Set
        End Property
        
        Public Property Position() As String
            Get
                Return Me.positionField
            End Get
            Set
                Me.positionField = value
            End Set
        End Property
        
        Public Property Country() As String
            Get
                Return Me.countryField
            End Get
            Set
                Me.countryField = value
            End Set
        End Property
        
        Public Property Phone1() As String
            Get
                Return Me.phone1Field
            End Get
            Set
                Me.phone1Field = value
            End Set
        End Property
        
        Public Property Phone2() As String
            Get
                Return Me.phone2Field
            End Get
            Set
                Me.phone2Field = value
            End Set
        End Property
        
        Public Property Mobile() As String
            Get
                Return Me.mobileField
            End Get
            Set
                Me.mobileField = value
            End Set
        End Property
        
        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property
        
        Public Property Email2() As String
            Get
                Return Me.email2Field
            End Get
            Set
                Me.email2Field = value
            End Set
        End Property
        
        Public Property Web() As String
            Get
                Return Me.webField
            End Get
            Set
                Me.webField = value
            End Set
        End Property
        
        Public Property Comments() As String
            Get
                Return Me.commentsField
            End Get
            Set
                Me.commentsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' HomeOrgId is a String, unlike the Guid ids elsewhere, so no format check happens on it
        ''' in this type.
        ''' </summary>
        Public Property HomeOrgId() As String
            Get
                Return Me.homeOrgIdField
            End Get
            Set
                Me.homeOrgIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' If the incoming text matches no ContactGender member, reading the whole message fails,
        ''' not just this field.
        ''' </summary>
        Public Property Gender() As ContactGender
            Get
                Return Me.genderField
            End Get
            Set
                Me.genderField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Contact plus picture bytes. Inherited contact properties are written before ContactPicture,
    ''' and the picture carries the same base64 size cost as ContactPicture.Picture.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/")>  _
    Public Class PictureContactS
        Inherits ContactSerialized
        
        Private contactPictureField As Byte()
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property ContactPicture() As Byte()
            Get
                Return Me.contactPictureField
            End Get
            Set
                Me.contactPictureField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Group base. XmlInclude lets either subtype travel where GroupSerializable is declared, so
    ''' the CreateNewGroup result can be a subtype instance.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GroupWithContactPersonsSerialized)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GroupWithParentId))>  _
    Public Class GroupSerializable
        
        Private groupNameField As String
        
        Private groupIdField As System.Guid
        
        Private groupCommentsField As String
        
        Public Property GroupName() As String
            Get
                Return Me.groupNameField
            End Get
            Set
                Me.groupNameField = value
            End Set
        End Property
        
        Public Property GroupId() As System.Guid
            Get
                Return Me.groupIdField
            End Get
            Set
                Me.groupIdField = value
            End Set
        End Property
        
        Public Property GroupComments() As String
            Get
                Return Me.groupCommentsField
            End Get
            Set
                Me.groupCommentsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Group together with its contact persons.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/")>  _
    Public Class GroupWithContactPersonsSerialized
        Inherits GroupSerializable
        
        Private contactPersonsListField() As ContactSerialized
        
        ''' <summary>
        ''' Can be Nothing when the element is missing. Elements can be PictureContactS instances.
        ''' </summary>
        Public Property ContactPersonsList() As ContactSerialized()
            Get
                Return Me.contactPersonsListField
            End Get
            Set
                Me.contactPersonsListField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Group with its position under a parent and link metadata.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/")>  _
    Public Class GroupWithParentId
        Inherits GroupSerializable
        
        Private parentGroupIdField As System.Guid
        
        Private organizationIdField As System.Guid
        
        Private groupLinkCreatedUserIdField As System.Guid
        
        Private groupLinkCreatedDateTimeField As Date
        
        Private groupTypeField As Integer
        
        ''' <summary>
        ''' Being a Guid it can't be Nothing, so an absent element gives Guid.Empty.
        ''' </summary>
        Public Property ParentGroupId() As System.Guid
            Get
                Return Me.parentGroupIdField
            End Get
            Set
                Me.parentGroupIdField = value
            End Set
        End Property
        
        Public Property OrganizationId() As System.Guid
            Get
                Return Me.organizationIdField
            End Get
            Set
                Me.organizationIdField = value
            End Set
        End Property
        
        Public Property GroupLinkCreatedUserId() As System.Guid
            Get
                Return Me.groupLinkCreatedUserIdField
            End Get
            Set
                Me.groupLinkCreatedUserIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same Kind rule as Birthdate for whether an offset is written.
        ''' </summary>
        Public Property GroupLinkCreatedDateTime() As Date
            Get
                Return Me.groupLinkCreatedDateTimeField
            End Get
            Set
                Me.groupLinkCreatedDateTimeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A plain Integer. This type defines no valid set, so any Integer passes through
        ''' unchecked.
        ''' </summary>
        Public Property GroupType() As Integer
            Get
                Return Me.groupTypeField
            End Get
            Set
                Me.groupTypeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for the asynchronous SearchForContact call. Result gives the hits
    ''' typed.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SearchForContactCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly creates these. The array reference is kept as
        ''' passed, not copied, so later changes to it show through Result.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Nothing is cached. Every read re-runs the check and the cast, so a failed call throws on
        ''' each access, not only the first. Error, Cancelled and UserState on the base class can be
        ''' read without throwing.
        ''' </summary>
        Public ReadOnly Property Result() As SearchResultContact()
            Get
                ' This must run before slot 0 is touched. It throws InvalidOperationException when
                ' the call was cancelled, and TargetInvocationException wrapping Error when it
                ' failed. Callers then get the real cause, not a failure from indexing or casting
                ' the results.
                Me.RaiseExceptionIfNecessary
                ' Only slot 0 is read: the results array carries the decoded outputs of the web
                ' method, with the return value first. Nothing in that slot comes back as Nothing,
                ' so test for it before looping.
                Return CType(Me.results(0),SearchResultContact())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for GetGroupsForContact. Result is typed GroupWithParentId, the same as
    ''' GetGroups.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetGroupsForContactCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GroupWithParentId()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GroupWithParentId())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for GetGroups. Result is typed GroupWithParentId.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetGroupsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GroupWithParentId()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GroupWithParentId())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for GetGroupContactPersons.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetGroupContactPersonsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ContactSerialized()
            Get
                Me.RaiseExceptionIfNecessary
                ' Elements can be PictureContactS instances. Test with TypeOf before reading a
                ' picture.
                Return CType(Me.results(0),ContactSerialized())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for GetGroupsWithContactPersons. Each group carries its own contact
    ''' array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetGroupsWithContactPersonsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GroupWithContactPersonsSerialized()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GroupWithContactPersonsSerialized())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for GetStaffPersonForOrganization. Result is an array of staff
    ''' functions, each with its contacts.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStaffPersonForOrganizationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As StaffFunctionS()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),StaffFunctionS())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for GetContactsForHomeOrg.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetContactsForHomeOrgCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ContactSerialized()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ContactSerialized())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for GetContactsOfOrganization.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetContactsOfOrganizationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ContactSerialized()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ContactSerialized())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for GetContactsOfOrgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetContactsOfOrgsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ContactSerialized()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ContactSerialized())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for EditGroup. Result is a Boolean, with the Nothing-reads-as-False
    ''' rule below.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EditGroupCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' CType of Nothing to Boolean yields False instead of throwing. If slot 0 holds
                ' Nothing, this reads exactly like the service answering False, so False alone
                ' doesn't prove the service refused.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for CreateNewGroup. Result is a single group, not an array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CreateNewGroupCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GroupSerializable
            Get
                Me.RaiseExceptionIfNecessary
                ' Declared as GroupSerializable, but the instance can be a
                ' GroupWithContactPersonsSerialized or a GroupWithParentId. Use TypeOf to reach
                ' the extra members.
                Return CType(Me.results(0),GroupSerializable)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AddContactPersonsToGroupCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' As in EditGroup, an empty slot 0 reads as False rather than raising an error.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RemoveContactPersonsFromGroupCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' An empty slot 0 reads as False, the same as a refusal.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AddContactsToGroupCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' An empty slot 0 reads as False, the same as a refusal.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AddContactToGroupsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' An empty slot 0 reads as False, the same as a refusal.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for GetContactThumbnails. Result shares the ContactPicture type with
    ''' GetContactPictures.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetContactThumbnailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ContactPicture()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ContactPicture())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for GetContactPictures.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetContactPicturesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ContactPicture()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ContactPicture())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RemoveContactFromGroupsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' An empty slot 0 reads as False, the same as a refusal.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RemoveContactsFromGroupCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' An empty slot 0 reads as False, the same as a refusal.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RemoveContactsFromOrganizationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' An empty slot 0 reads as False, the same as a refusal.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DeleteGroupCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' An empty slot 0 reads as False, the same as a refusal.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for GetGroupMembersWithPicture, the one contact result typed as the
    ''' picture subtype.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetGroupMembersWithPictureCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As PictureContactS()
            Get
                Me.RaiseExceptionIfNecessary
                ' The cast needs slot 0 to really be a PictureContactS array. Array covariance
                ' only goes from derived to base, so a plain ContactSerialized array here fails
                ' with InvalidCastException even if every element carried a picture.
                Return CType(Me.results(0),PictureContactS())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for GetDistinctMembersOfMultipleGroups.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetDistinctMembersOfMultipleGroupsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ContactSerialized()
            Get
                Me.RaiseExceptionIfNecessary
                ' Elements can be PictureContactS instances, as with the other ContactSerialized
                ' results.
                Return CType(Me.results(0),ContactSerialized())
            End Get
        End Property
    End Class
End Namespace
