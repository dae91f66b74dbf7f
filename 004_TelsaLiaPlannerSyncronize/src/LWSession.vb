''' <summary>
''' Convenient transport of session details between objects
''' </summary>
''' <remarks></remarks>
Public Class LWSession

    ''' <summary>
    ''' Every field stays at its type default until a caller assigns it, since no constructor sets
    ''' any of them.
    ''' </summary>
    Private _ConnectionString As String
    Private _LWIniFile As String
    Private _ProductGuid As Guid
    Private _UserID As Integer
    Private _UserName As String


    ''' <summary>
    ''' ConnectionString and LWIniFile are stored unchecked; nothing here confirms that the string
    ''' connects or that the file exists.
    ''' </summary>
    Public Property ConnectionString() As String
        Get
            Return _ConnectionString
        End Get
        Set(ByVal value As String)
            _ConnectionString = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike LPAction.ProductGuid, held as a typed Guid, so only a parsed Guid value can be
    ''' assigned.
    ''' </summary>
    Public Property ProductGuid() As Guid
        Get
            Return _ProductGuid
        End Get
        Set(ByVal value As Guid)
            _ProductGuid = value
        End Set
    End Property

    Public Property UserID() As Integer
        Get
            Return _UserID
        End Get
        Set(ByVal value As Integer)
            _UserID = value
        End Set
    End Property

    Public Property UserName() As String
        Get
            Return _UserName
        End Get
        Set(ByVal value As String)
            _UserName = value
        End Set
    End Property

    Public Property LWIniFile() As String
        Get
            Return _LWIniFile
        End Get
        Set(ByVal value As String)
            _LWIniFile = value
        End Set
    End Property

End Class
