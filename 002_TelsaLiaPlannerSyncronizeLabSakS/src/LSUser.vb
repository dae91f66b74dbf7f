' Loads every row of tbSlsUsers, ordered by Name, into a list of LSUser objects when LSUsers is
' constructed, and exposes that list through a read-only property. Each LSUser carries only the Id
' and Name copied from its row. The constructor must store the connection string before calling
' readLSUsers, which opens the connection with it.
Imports System
Imports System.Data
Imports System.Data.OleDb.OleDbCommand
Imports System.Data.OleDb
Imports System.Text

Public Class LSUsers

    Dim lo_LSUsers As List(Of LSUser) = New List(Of LSUser)
    Private _ConString As String

    Public Sub New(ByVal UserName As String, ByVal PassWord As String, ByVal ConnectionString As String)
        _ConString = ConnectionString

        ' The list is filled once, here. It is not refreshed later.
        readLSUsers()

    End Sub
    ReadOnly Property getLSUsers() As List(Of LSUser)
        Get
            ' Returns the same list instance, so callers that add or remove items change this
            ' object's contents.
            Return lo_LSUsers
        End Get

    End Property
    Private Declare Function GetPrivateProfileStringA _
        Lib "kernel32" (ByVal lpApplicationName As String, ByVal lpKeyName As String, _
            ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, _
                ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    Private Function readLSUsers() As Boolean
        ' *****************************************************************
        ' Read LabSak Users
        ' *****************************************************************

        Try

            Dim oDataSet As New DataSet
            Dim cn As OleDbConnection
            Dim sqlStr As String
            Dim scmd As OleDbCommand
            Dim da As OleDbDataAdapter
            Dim objUser As LSUser

            cn = New OleDbConnection(_ConString)
            sqlStr = "SELECT * FROM tbSlsUsers ORDER BY Name"

            scmd = New OleDbCommand(sqlStr, cn)
            da = New OleDbDataAdapter(scmd)
            ' Fill opens the closed connection itself and closes it again when done.
            da.Fill(oDataSet)

            If oDataSet.Tables(0).Rows.Count > 0 Then
                For Each row As DataRow In oDataSet.Tables(0).Rows
                    objUser = New LSUser()
                    ' A null Id or Name makes CInt or CStr throw. The loop then stops, leaving
                    ' only the users added so far.
                    objUser.UserID = CInt(row("Id"))
                    objUser.UserName = CStr(row("Name"))
                    lo_LSUsers.Add(objUser)
                Next
            End If

            cn.Close()

        Catch ex As Exception
            ' Errors are reported to the user but not rethrown, so construction still succeeds
            ' with a partial or empty list.
            MsgBox("readLSUsers: " + ex.Message)
        End Try

    End Function


End Class

Public Class LSUser
    Private _UserName As String
    Private _UserID As Integer


    Property UserName() As String
        Get
            Return _UserName
        End Get
        Set(ByVal value As String)
            _UserName = value
        End Set
    End Property
    Property UserID() As Integer
        Get
            Return _UserID
        End Get
        Set(ByVal value As Integer)
            _UserID = value
        End Set
    End Property

End Class
