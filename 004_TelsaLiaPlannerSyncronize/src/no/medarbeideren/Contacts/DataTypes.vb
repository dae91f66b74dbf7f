' Declares the data classes that carry contacts, families, groups, custom fields and pictures to
' and from an XML web service. Each class is a set of private fields behind plain get/set
' properties with no logic. XmlSerializer builds every object through the implicit parameterless
' constructor and fills it through the public setters, so no property depends on another being set
' first. Inheritance with XmlInclude lets a base-typed slot hold a subclass: CustomFieldS to
' CustomFieldWithValueDTO, ContactSerialized to PictureContactS, and GroupSerializable to
' GroupWithContactPersonsSerialized or GroupWithParentId. Contacts nest as arrays inside
' StaffFunctionS and GroupWithContactPersonsSerialized, and instances share no state.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace no.medarbeideren.Contacts
    
    ''' <summary>
    ''' XmlType ties the class to the service's XML namespace, and the same five attributes repeat
    ''' on each class below. An element maps to this class only when both namespace and type name
    ''' match. Renaming the class or editing the namespace still compiles but breaks the exchange
    ''' with the service.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/")>  _
    Public Class SearchResultContact
        
        ''' <summary>
        ''' Guid is a value type, so an ID missing from the reply leaves Guid.Empty here rather than
        ''' Nothing, and callers comparing results must treat Guid.Empty as absent.
        ''' </summary>
        Private idField As System.Guid
        
        ''' <summary>
        ''' Name, Email and Phone are free text; an absent element leaves Nothing, and no format is
        ''' checked on any of them.
        ''' </summary>
        Private nameField As String
        
        Private emailField As String
        
        Private phoneField As String
        
        ''' <summary>
        ''' Properties only pass values to and from the backing fields. XmlSerializer reads and
        ''' writes through these public members, not the private fields, so any logic added to a
        ''' setter would also run during deserialization.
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
    ''' XmlInclude registers CustomFieldWithValueDTO as a known subtype, so a CustomFieldS-typed
    ''' slot can carry it with an xsi:type marker. Without it, serializing a derived instance
    ''' through the base type raises InvalidOperationException, and incoming derived elements cannot
    ''' be mapped.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CustomFieldWithValueDTO))>  _
    Public Class CustomFieldS
        
        ''' <summary>
        ''' PK_FieldId and OwnerId, like every Guid in these classes, come through as Guid.Empty
        ''' when the element is missing.
        ''' </summary>
        Private pK_FieldIdField As System.Guid
        
        Private ownerIdField As System.Guid
        
        ''' <summary>
        ''' DataType is plain text; nothing in these classes links it to which of the typed values
        ''' in CustomFieldWithValueDTO is filled.
        ''' </summary>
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/")>  _
    Public Class CustomFieldWithValueDTO
        Inherits CustomFieldS
        
        ''' <summary>
        ''' Each typed value is paired with a Boolean flag. Integer, Date and Boolean cannot be
        ''' Nothing, so IntValue 0 with IntValueIsSet False looks like an explicit zero unless the
        ''' flag is read. Nothing here keeps flag and value in step: setting IntValue to 5 leaves
        ''' IntValueIsSet False until the caller sets it too.
        ''' </summary>
        Private stringValueIsSetField As Boolean
        
        ''' <summary>
        ''' StringValue can already be Nothing, yet it has its own flag, so a Nothing string with
        ''' StringValueIsSet True is a different state from the same string with the flag False.
        ''' </summary>
        Private stringValueField As String
        
        Private intValueIsSetField As Boolean
        
        Private intValueField As Integer
        
        Private dateValueIsSetField As Boolean
        
        ''' <summary>
        ''' An unset DateValue holds Date.MinValue, which is still written to the XML as an ordinary
        ''' date.
        ''' </summary>
        Private dateValueField As Date
        
        Private boolValueIsSetField As Boolean
        
        Private boolValueField As Boolean
        
        ''' <summary>
        ''' XmlSerializer treats only members ending in Specified as omit-this-value switches. These
        ''' IsSet flags are ordinary members, so each flag and its value are always written,
        ''' whatever the flag says.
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/")>  _
    Public Class FamilySerializable
        
        ''' <summary>
        ''' PK_FamilyId and OrganizationId are Guids and default to Guid.Empty when not sent.
        ''' </summary>
        Private pK_FamilyIdField As System.Guid
        
        Private familyNameField As String
        
        Private addressField As String
        
        ''' <summary>
        ''' Zip is a string, so leading zeros and any letters survive the round trip unchanged.
        ''' </summary>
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/")>  _
    Public Class ContactPicture
        
        Private contactIdField As System.Guid
        
        ''' <summary>
        ''' With the base64Binary data type the bytes travel as base64 text, where every 3 bytes
        ''' become 4 characters. A 300,000-byte picture therefore adds about 400,000 characters to
        ''' the message. A Nothing array writes no element at all.
        ''' </summary>
        Private pictureField As Byte()
        
        Public Property ContactId() As System.Guid
            Get
                Return Me.contactIdField
            End Get
            Set
                Me.contactIdField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property Picture() As Byte()
            Get
                ' Returns the stored array itself, so a caller that changes its bytes changes this
                ' object's picture too.
                Return Me.pictureField
            End Get
            Set
                Me.pictureField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/")>  _
    Public Class StaffFunctionS
        
        ''' <summary>
        ''' Id defaults to Guid.Empty when the element is absent.
        ''' </summary>
        Private idField As System.Guid
        
        Private navnField As String
        
        Private organizationField As String
        
        ''' <summary>
        ''' XmlSerializer writes the array as one wrapper element with a child per contact. If the
        ''' wrapper is absent the property stays Nothing, while an empty wrapper gives a zero-length
        ''' array, so loops over Contacts need a Nothing check. Items may be PictureContactS
        ''' instances.
        ''' </summary>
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
        ''' Returns the same array the object holds, so replacing an item through the returned
        ''' reference alters this StaffFunctionS.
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
    ''' XmlInclude lets every ContactSerialized slot, including the Contacts and ContactPersonsList
    ''' arrays, hold a PictureContactS. Code reading those arrays can test each item with TypeOf to
    ''' reach the picture bytes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PictureContactS))>  _
    Public Class ContactSerialized
        
        Private idField As System.Guid
        
        ''' <summary>
        ''' SocialNumber is kept as text, with no format or length check in this class.
        ''' </summary>
        Private socialNumberField As String
        
        Private firstnameField As String
        
        Private middlenameField As String
        
        Private lastnameField As String
        
        Private addressField As String
        
        Private zipField As String
        
        Private cityField As String
        
        Private coAddressField As String
        
        ''' <summary>
        ''' Birthdate has no IsSet flag, unlike the values in CustomFieldWithValueDTO. A contact
        ''' sent without one arrives as Date.MinValue and cannot be told apart from that exact
        ''' value.
        ''' </summary>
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
        
        ''' <summary>
        ''' HomeOrgId is a String, unlike the Guid ids in the other classes, so any text passes and
        ''' comparing it with a Guid needs an explicit conversion.
        ''' </summary>
        Private homeOrgIdField As String
        
        Private genderField As ContactGender
        
        ''' <summary>
        ''' Setters accept any value, including Nothing for the strings, and an absent element
        ''' leaves the field at its default.
        ''' </summary>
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
        
        Public Property HomeOrgId() As String
            Get
                Return Me.homeOrgIdField
            End Get
            Set
                Me.homeOrgIdField = value
            End Set
        End Property
        
        Public Property Gender() As ContactGender
            Get
                Return Me.genderField
            End Get
            Set
                Me.genderField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/")>  _
    Public Class PictureContactS
        Inherits ContactSerialized
        
        ''' <summary>
        ''' Uses the same base64 encoding as ContactPicture.Picture, and leaving it Nothing writes
        ''' no element, so a contact without a picture adds nothing to the message.
        ''' </summary>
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
    ''' Both subclasses are registered, so a GroupSerializable slot may carry either one. A further
    ''' subclass would need its own XmlInclude here to serialize through the base type.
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
        
        ''' <summary>
        ''' GroupId defaults to Guid.Empty when the element is absent.
        ''' </summary>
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/")>  _
    Public Class GroupWithContactPersonsSerialized
        Inherits GroupSerializable
        
        ''' <summary>
        ''' Follows the same array rules as StaffFunctionS.Contacts: Nothing when the wrapper is
        ''' missing, zero length when it is empty, and entries may be PictureContactS.
        ''' </summary>
        Private contactPersonsListField() As ContactSerialized
        
        Public Property ContactPersonsList() As ContactSerialized()
            Get
                Return Me.contactPersonsListField
            End Get
            Set
                Me.contactPersonsListField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/")>  _
    Public Class GroupWithParentId
        Inherits GroupSerializable
        
        ''' <summary>
        ''' ParentGroupId cannot be Nothing, so a group sent without a parent id carries Guid.Empty.
        ''' Callers building a group tree must test for that value themselves.
        ''' </summary>
        Private parentGroupIdField As System.Guid
        
        Private organizationIdField As System.Guid
        
        ''' <summary>
        ''' GroupLinkCreatedUserId and OrganizationId likewise default to Guid.Empty when not sent.
        ''' </summary>
        Private groupLinkCreatedUserIdField As System.Guid
        
        ''' <summary>
        ''' Written as xs:dateTime. The Kind of the Date decides whether a time zone offset appears,
        ''' so local and UTC values can read differently after a round trip.
        ''' </summary>
        Private groupLinkCreatedDateTimeField As Date
        
        ''' <summary>
        ''' GroupType is a bare Integer with no range check or enum here, so any value passes
        ''' through unchanged.
        ''' </summary>
        Private groupTypeField As Integer
        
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
        
        Public Property GroupLinkCreatedDateTime() As Date
            Get
                Return Me.groupLinkCreatedDateTimeField
            End Get
            Set
                Me.groupLinkCreatedDateTimeField = value
            End Set
        End Property
        
        Public Property GroupType() As Integer
            Get
                Return Me.groupTypeField
            End Get
            Set
                Me.groupTypeField = value
            End Set
        End Property
    End Class
End Namespace
