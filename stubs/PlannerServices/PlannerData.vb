' Stand-in planner services: the state kept in the data file (read and written with XmlSerializer).
Public Class PlannerData
    Public Users As New List(Of User)
    Public Contexts As New List(Of Context)
    Public Organisations As New List(Of Organisation)
    Public Locations As New List(Of Resource)
    Public Groups As New List(Of Resource)
    Public Contacts As New List(Of Resource)
    Public Labels As New List(Of Label)
    Public Events As New List(Of PlannerEvent)
End Class

Public Class User
    Public Name As String
    Public Password As String
    Public Id As Guid
End Class

''' <summary>A planner context of an SSO user; Address ends in RO/ServerIsapi.dll/bin.</summary>
Public Class Context
    Public UserId As Guid
    Public PlannerUserId As Guid
    Public Name As String
    Public Address As String
    Public TopOrgId As Guid
End Class

''' <summary>An organisation; ParentId is Guid.Empty for a top organisation.</summary>
Public Class Organisation
    Public Id As Guid
    Public Name As String
    Public ParentId As Guid
    Public Address As String
    Public Zip As String
    Public City As String
End Class

''' <summary>A location, group or contact ("LastName, FirstName") of an organisation.</summary>
Public Class Resource
    Public Id As Guid
    Public Name As String
    Public OrganisationId As Guid
End Class

Public Class EventResource
    Inherits Resource
    Public Type As Integer
End Class

Public Class Label
    Public Id As Guid
    Public Caption As String
    Public Color As Integer
    Public OrganisationId As Guid
End Class

Public Class PlannerEvent
    Public Id As Guid
    Public ProductId As Guid
    Public Subject As String
    Public Message As String
    Public Start As Date
    Public [End] As Date
    Public LabelColorId As Guid
    Public LabelColor As Integer
    Public IsPrivate As Boolean
    Public IsReadOnly As Boolean
    Public CreatedBy As Guid
    Public Created As Date
    Public ModifiedBy As Guid
    Public Modified As Date
    Public Deleted As Boolean
    Public Published As Boolean
    Public PublishText As String
    Public ExternalPublishText As String
    Public Resources As New List(Of EventResource)
    Public Extensions As New List(Of Guid)
End Class
