''' <summary>
''' Mutable record of one queued action and the event details it carries; each property only reads
''' or writes its own backing field, with no checks or side effects.
''' </summary>
Public Class LPAction

    ''' <summary>
    ''' Fields keep the .NET defaults until set: 0 for Integers, False for Booleans, Nothing for
    ''' Strings and Date.MinValue for Dates. An instance therefore gives no sign of which values
    ''' were really assigned.
    ''' </summary>
    Private _Action As Integer
    Private _AssignMe As Boolean
    Private _EndDateTime As Date
    Private _EventLabelColor As Integer
    Private _EventMessage As String
    Private _EventReadOnly As Boolean
    Private _EventSubject As String
    Private _ID As Integer
    Private _Location As String
    ''' <summary>
    ''' Both GUID values are held as plain strings. Nothing parses them, so malformed text is stored
    ''' unchanged, unlike LWSession.ProductGuid, which is typed Guid.
    ''' </summary>
    Private _LPEventGuid As String
    Private _LWid As Integer
    Private _Posted As Date
    Private _PrivateEvent As Boolean
    Private _ProductContent As String
    Private _ProductGuid As String
    Private _Prosessed As Date
    Private _StartDateTime As Date
    Private _Success As Boolean

    Public Property ID() As Integer
        Get
            Return _ID
        End Get
        Set(ByVal value As Integer)
            _ID = value
        End Set
    End Property

    ''' <summary>
    ''' Accepts any integer; nothing here limits it to a fixed set of codes.
    ''' </summary>
    Public Property Action() As Integer
        Get
            Return _Action
        End Get
        Set(ByVal value As Integer)
            _Action = value
        End Set
    End Property

    Public Property LWid() As Integer
        Get
            Return _LWid
        End Get
        Set(ByVal value As Integer)
            _LWid = value
        End Set
    End Property

    Public Property LPEventGuid() As String
        Get
            Return _LPEventGuid
        End Get
        Set(ByVal value As String)
            _LPEventGuid = value
        End Set
    End Property

    Public Property Location() As String
        Get
            Return _Location
        End Get
        Set(ByVal value As String)
            _Location = value
        End Set
    End Property

    ''' <summary>
    ''' Posted and Prosessed are independent: neither is set automatically, and nothing keeps them
    ''' in order.
    ''' </summary>
    Public Property Posted() As Date
        Get
            Return _Posted
        End Get
        Set(ByVal value As Date)
            _Posted = value
        End Set
    End Property

    Public Property Prosessed() As Date
        Get
            Return _Prosessed
        End Get
        Set(ByVal value As Date)
            _Prosessed = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to False, so a failed action cannot be told apart from one whose outcome was never
    ''' stored.
    ''' </summary>
    Public Property Success() As Boolean
        Get
            Return _Success
        End Get
        Set(ByVal value As Boolean)
            _Success = value
        End Set
    End Property

    Public Property ProductGuid() As String
        Get
            Return _ProductGuid
        End Get
        Set(ByVal value As String)
            _ProductGuid = value
        End Set
    End Property

    Public Property EventSubject() As String
        Get
            Return _EventSubject
        End Get
        Set(ByVal value As String)
            _EventSubject = value
        End Set
    End Property

    ''' <summary>
    ''' StartDateTime and EndDateTime are not checked against each other, so an end before the start
    ''' is stored as given.
    ''' </summary>
    Public Property StartDateTime() As Date
        Get
            Return _StartDateTime
        End Get
        Set(ByVal value As Date)
            _StartDateTime = value
        End Set
    End Property

    Public Property EndDateTime() As Date
        Get
            Return _EndDateTime
        End Get
        Set(ByVal value As Date)
            _EndDateTime = value
        End Set
    End Property

    Public Property EventMessage() As String
        Get
            Return _EventMessage
        End Get
        Set(ByVal value As String)
            _EventMessage = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as a bare integer, with no range check or lookup applied.
    ''' </summary>
    Public Property EventLabelColor() As Integer
        Get
            Return _EventLabelColor
        End Get
        Set(ByVal value As Integer)
            _EventLabelColor = value
        End Set
    End Property

    ''' <summary>
    ''' Holds any text, including Nothing; no length or format rule applies.
    ''' </summary>
    Public Property ProductContent() As String
        Get
            Return _ProductContent
        End Get
        Set(ByVal value As String)
            _ProductContent = value
        End Set
    End Property

    Public Property PrivateEvent() As Boolean
        Get
            Return _PrivateEvent
        End Get
        Set(ByVal value As Boolean)
            _PrivateEvent = value
        End Set
    End Property

    Public Property EventReadOnly() As Boolean
        Get
            Return _EventReadOnly
        End Get
        Set(ByVal value As Boolean)
            _EventReadOnly = value
        End Set
    End Property

    Public Property AssignMe() As Boolean
        Get
            Return _AssignMe
        End Get
        Set(ByVal value As Boolean)
            _AssignMe = value
        End Set
    End Property

End Class
