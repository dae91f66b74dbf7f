' Loads the rows of tbUsers, ordered by Name, into a list of LWUser objects when an LWUsers is
' constructed, using an OLE DB connection built from the given connection string. Callers then
' read that list through getLWUsers. Each LWUser holds one row's id and name. A kernel32 INI
' reader is also declared here as a private helper.
Imports System.Data.OleDb

Public Class LWUsers
    Private _LWUserList As List(Of LWUser)
    Private _ConString As String

    Public ReadOnly Property getLWUsers As List(Of LWUser)
        Get
            Return _LWUserList
        End Get
    End Property

    Public Sub New(ByVal UserName As String, ByVal PassWord As String, ByVal ConnectionString As String)
        _LWUserList = New List(Of LWUser)

        _ConString = ConnectionString
        ' The list is filled here, once. A read failure shows a message box rather than throwing,
        ' so the object can come back with an empty or partial list.
        readLWUsers()
    End Sub

    Private Function readLWUsers() As Boolean
        Dim oDSLWUsers As DataSet
        Dim oData_LWUsers As DataTable
        Dim oDRLWUser As DataRow
        Dim sqlLWUsers As String
        Dim oConLWUsers As OleDbConnection
        Dim oCmdLWUsers As OleDbCommand
        Dim oDA_LWUsers As OleDbDataAdapter
        Dim oLWUser As LWUser
        Try
            oDSLWUsers = New DataSet

            oConLWUsers = New OleDbConnection(_ConString)

            sqlLWUsers = "SELECT * FROM tbUsers ORDER BY Name"
            oCmdLWUsers = New OleDbCommand(sqlLWUsers, oConLWUsers)
            oDA_LWUsers = New OleDbDataAdapter(oCmdLWUsers)
            oDA_LWUsers.Fill(oDSLWUsers)
            If oDSLWUsers.Tables(0).Rows.Count > 0 Then

                For Each oDRLWUser In oDSLWUsers.Tables(0).Rows

                    oLWUser = New LWUser


                    ' A null or non-numeric id throws here, inside the Try. The Catch then ends
                    ' the loop, so later rows are dropped while earlier ones stay in the list.
                    oLWUser.UserID = oDRLWUser("id")
                    oLWUser.UserName = oDRLWUser("Name")
                    _LWUserList.Add(oLWUser)
                Next
            End If
            oConLWUsers.Close()
        Catch ex As Exception
            MsgBox("readLWUsers: " & ex.Message)
        End Try
    End Function

    Private Declare Ansi Function GetPrivateProfileStringA Lib "kernel32" (ByVal lpApplicationName As String, _
   ByVal lpKeyName As String, _
   ByVal lpDefault As String, _
   ByVal lpReturnedString As System.Text.StringBuilder, _
   ByVal nSize As Int32, _
   ByVal lpFileName As String) _
   As Int32

    Private Function ReadINI(ByVal Section As String, ByVal Key As String, ByVal File As String) As String
        Dim sDefault As String
        Dim sb As System.Text.StringBuilder
        sb = New System.Text.StringBuilder(256)
        ' Returned when the section or key is absent. Longer values are cut to 255 characters,
        ' since the 256-character buffer also holds the terminating null.
        sDefault = "None"

        GetPrivateProfileStringA(Section, Key, sDefault, sb, sb.Capacity, File)
        Return sb.ToString()

    End Function


End Class
Public Class LWUser
    Private _UserName As String
    ''' <summary>
    ''' Kept as text while UserID exposes it as Integer, so each get and set converts the value.
    ''' </summary>
    Private _UserID As String

    Public Property UserName As String
        Get
            Return _UserName
        End Get
        Set(ByVal value As String)
            _UserName = value
        End Set
    End Property


    Public Property UserID As Integer
        Get
            Return _UserID
        End Get
        Set(ByVal value As Integer)
            _UserID = value
        End Set
    End Property
End Class
