''' <summary>
''' A minister named in the service plan (tbStaffLink), with the details found for it in tbStaff.
''' </summary>
Public Class LWMinister
    ''' <summary>The name as written in tbStaffLink.</summary>
    Public Property CaptionInServicePlan As String
    ''' <summary>The tbStaffFunctions name the minister serves under.</summary>
    Public Property MinisterFunction As String
    ''' <summary>tbStaff.Sign.</summary>
    Public Property Abbreviation As String
    Public Property FirstName As String
    Public Property LastName As String
End Class
