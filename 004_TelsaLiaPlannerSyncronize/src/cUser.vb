Imports System.Data
Imports System.Data.OleDb
Imports TelsaLia.Planner.Syncronize.Encryption.EnDeCrypt

''' <summary>
''' Class holding the Userdata for the clients on the syncronized system
''' The User is actually the LabWare login data for the user.
''' Puropse of this is to be able to syncronize appointments and resource bookings
''' done by someone using a different login then the one doing the syncronization.
''' </summary>
''' <remarks></remarks>
Public Class cUser
#Region " Internal Variables "
    Private _LPUserName As String
    Private _LPPassWord As String
    Private _LPUserGuid As System.Guid
    ''' <summary>
    ''' Key that both readUser and writeUser match on, so it must be set before calling either; it
    ''' defaults to 0.
    ''' </summary>
    Private _LWUserID As Integer
    Private _LWUserName As String
    Private _LWPassWord As String
    ''' <summary>
    ''' Set only by the constructor and used for every OleDb connection this class creates.
    ''' </summary>
    Private _ConnectionString As String

#End Region

    Public Sub New(ByVal ConnectionString As String)
        _ConnectionString = ConnectionString
    End Sub
#Region " Properties "
    Public Property LPUserName() As String
        Get
            Return _LPUserName
        End Get
        Set(ByVal Value As String)
            _LPUserName = Value
        End Set
    End Property
    Public Property LPPassWord() As String
        Get
            Return _LPPassWord
        End Get
        Set(ByVal Value As String)
            _LPPassWord = Value
        End Set
    End Property
    Public Property LWUserID() As Integer
        Get
            Return _LWUserID
        End Get
        Set(ByVal Value As Integer)
            _LWUserID = Value
        End Set
    End Property
    Public Property LPUserGuid() As System.Guid
        Get
            Return _LPUserGuid
        End Get
        Set(ByVal Value As System.Guid)
            _LPUserGuid = Value
        End Set
    End Property
    Public Property LWUserName() As String
        Get
            Return _LWUserName
        End Get
        Set(ByVal Value As String)
            _LWUserName = Value
        End Set
    End Property
    Public Property LWPassWord() As String
        Get
            Return _LWPassWord
        End Get
        Set(ByVal Value As String)
            _LWPassWord = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Reads the user's row of tbTelsaLiaPlannerUsers into the planner fields. True when it exists.
    ''' </summary>
    Public Function readUser() As Boolean
        Dim ds As New DataSet
        ' The connection is given to the adapter unopened; Fill opens it and closes it again
        ' itself.
        Dim cmd As New OleDbCommand("SELECT * FROM tbTelsaLiaPlannerUsers WHERE LWUserID=?", New OleDbConnection(_ConnectionString))
        ' OleDb binds the ? markers by position, so the parameter name is only a label.
        cmd.Parameters.AddWithValue("@LWUserID", _LWUserID)
        Dim da As New OleDbDataAdapter(cmd)
        da.Fill(ds)
        ' When no row matches, the planner fields are left unchanged; when several match, only the
        ' first is read.
        If ds.Tables(0).Rows.Count = 0 Then Return False
        Dim row As DataRow = ds.Tables(0).Rows(0)
        ' Concatenating onto an empty string turns a null column into an empty string instead of
        ' failing the assignment.
        _LPUserName = "" & row("LPUserName")
        ' The stored value is decrypted with the same passphrase that writeUser uses to encrypt
        ' it; the LW fields are not read back here.
        _LPPassWord = Decrypt("" & row("LPPassWord"), "<encryption-passphrase>")
        ' New Guid throws if the stored text is not a valid Guid, and nothing here catches that
        ' exception.
        _LPUserGuid = New Guid(row("LPUserGuid").ToString)
        Return True
    End Function

    ''' <summary>
    ''' Inserts or updates the row keyed by _LWUserID, encrypting both passwords; returns True on
    ''' success, and on any exception shows a message box and returns False.
    ''' </summary>
    Public Function writeUser() As Boolean
        Dim conn As OleDbConnection = Nothing
        Try
            Dim ds As New DataSet
            Dim da As OleDbDataAdapter
            Dim cmd As OleDbCommand
            Dim sql As String
            conn = New OleDbConnection(_ConnectionString)
            'Test if the user is already registred
            sql = ("SELECT * FROM tbTelsaLiaPlannerUsers WHERE LWUserID=?")
            cmd = New OleDbCommand(sql, conn)
            cmd.Parameters.AddWithValue("@LWUserID", _LWUserID)
            da = New OleDbDataAdapter(cmd)
            ' Fill leaves the connection closed again, which is why it is opened explicitly before
            ' each ExecuteNonQuery below.
            da.Fill(ds)
            'The user exists, update id
            If ds.Tables(0).Rows.Count = 1 Then
                conn.Open()
                sql = ("UPDATE tbTelsaLiaPlannerUsers SET " & _
                                  "[LWUserName]= ?, " & _
                                  "LWPassWord = ?, " & _
                                  "LPUserGuid=?, " & _
                                  "LPUserName=?, " & _
                                  "LPPassWord=? " & _
                                   "WHERE LWUserID=?")
                cmd.CommandText = sql
                ' The command is reused, so the old parameter is cleared and the new ones must be
                ' added in the order of the ? markers.
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@LWUserName", If(_LWUserName, String.Empty))
                ' If(...) stores an empty string when the name or encrypted password is Nothing.
                cmd.Parameters.AddWithValue("@LWPassWord", If(Encrypt(_LWPassWord, "<encryption-passphrase>"), String.Empty))
                ' The Guid is saved as its text form, which readUser parses back with New Guid.
                cmd.Parameters.AddWithValue("@LPUserGuid", _LPUserGuid.ToString)
                cmd.Parameters.AddWithValue("@LPUserName", If(_LPUserName, String.Empty))
                cmd.Parameters.AddWithValue("@LPPassWord", If(Encrypt(_LPPassWord, "<encryption-passphrase>"), String.Empty))
                ' Added last because it fills the WHERE clause marker.
                cmd.Parameters.AddWithValue("@LWUserID", _LWUserID)
                cmd.ExecuteNonQuery()
                conn.Close()
                writeUser = True
                ' Leaving here still runs the Finally block.
                Exit Function
            End If
            'The user does not exist. Insert
            conn.Open()
            sql = "INSERT INTO tbTelsaLiaPlannerUsers (LWUserID, LWUserName, LWPassWord, LPUserGuid, LPUserName, LPPassWord) VALUES (" & _
            "?,?,?,?,?,?)"
            cmd.CommandText = sql
            cmd.Parameters.Clear()
            ' The parameter order follows the INSERT column list.
            cmd.Parameters.AddWithValue("@LWUserID", _LWUserID)
            cmd.Parameters.AddWithValue("@LWUserName", If(_LWUserName, String.Empty))
            cmd.Parameters.AddWithValue("@LWPassWord", If(Encrypt(_LWPassWord, "<encryption-passphrase>"), String.Empty))
            cmd.Parameters.AddWithValue("@LPUserGuid", _LPUserGuid.ToString)
            cmd.Parameters.AddWithValue("@LPUserName", If(_LPUserName, String.Empty))
            cmd.Parameters.AddWithValue("@LPPassWord", If(Encrypt(_LPPassWord, "<encryption-passphrase>"), String.Empty))
            cmd.ExecuteNonQuery()
            conn.Close()
            writeUser = True
        Catch ex As Exception
            ' writeUser was never assigned on this path, so the function returns False.
            MsgBox("cUser.writeUser: " & ex.Message, MsgBoxStyle.Critical)
        Finally
            ' Calling Close on a connection that is already closed does nothing, so this is
            ' harmless after a successful path.
            If conn IsNot Nothing Then conn.Close()
        End Try
    End Function

End Class
