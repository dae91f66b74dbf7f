' Stand-in for System.Data.OleDb (Mono has no OLE DB), compiled into the VB projects: runs their calls on the SQLite file named by the connection string's Data Source.
Imports System.Collections.Generic
Imports System.Data.Common
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend Sqlite As SqliteConnection

        ''' <summary>
        ''' Unlike OleDbConnection, this class has no ConnectionString property to set later. A
        ''' connection made with this constructor has no SQLite connection, so Open throws
        ''' NullReferenceException.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Dim builder As New DbConnectionStringBuilder() With {.ConnectionString = connectionString}
            Dim source As String = builder("Data Source")
            ' Only Data Source is read. The Provider keyword is ignored, whereas OLE DB needs it
            ' to choose the engine.
            Sqlite = New SqliteConnection(New SqliteConnectionStringBuilder() With {.DataSource = source.Replace("\"c, "/"c), .FailIfMissing = True}.ToString())
        End Sub

        Public Sub Open()
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection()

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Using command = ToSqlite()
                Return command.ExecuteNonQuery()
            End Using
        End Function

        ' The OLE DB '?' parameters bind by position; their names are ignored, as in OLE DB.
        Friend Function ToSqlite() As SqliteCommand
            Dim command As New SqliteCommand(ToSqliteSql(CommandText), Connection.Sqlite)
            For Each p In Parameters
                Dim value As Object = p.Value
                ' A string parameter that parses as a yyyyMMdd, a yyyyMMdd HH:mm:ss or a
                ' current-culture G date is sent as yyyy-MM-dd HH:mm:ss text, whereas OLE DB would
                ' pass the string unchanged.
                If TypeOf value Is String Then value = If(DateText(CStr(value), False), value)
                command.Parameters.Add(New SqliteParameter() With {.Value = value})
            Next
            Return command
        End Function

        Private Shared ReadOnly Literal As New Regex("'(?:[^']|'')*'|#[^#\r\n]*#")

        ' Rewrites the Jet and T-SQL forms that SQLite lacks: SELECT TOP n, DELETE * FROM and date literals.
        Private Shared Function ToSqliteSql(ByVal sql As String) As String
            sql = Regex.Replace(sql, "\bDELETE\s+\*\s+FROM\b", "DELETE FROM", RegexOptions.IgnoreCase)
            Dim top = Regex.Match(sql, "^\s*SELECT\s+TOP\s+(\d+)\s+", RegexOptions.IgnoreCase)
            If top.Success Then sql = "SELECT " & sql.Substring(top.Length).TrimEnd().TrimEnd(";"c) & " LIMIT " & top.Groups(1).Value
            Return Literal.Replace(sql, Function(m)
                                            Dim iso = DateText(m.Value.Substring(1, m.Length - 2), m.Value(0) = "#"c)
                                            Return If(iso Is Nothing, m.Value, "'" & iso & "'")
                                        End Function)
        End Function

        ' Dates are stored as 'yyyy-MM-dd HH:mm:ss' text, which sorts and compares like the dates themselves.
        ' Jet reads #...# and its locale's text; SQL Server reads 'yyyyMMdd[ HH:mm:ss]'. A Jet time alone falls on 1899-12-30.
        Private Shared Function DateText(ByVal text As String, ByVal jet As Boolean) As String
            Dim d As Date
            If jet Then
                If Not Date.TryParse(text, CultureInfo.InvariantCulture, DateTimeStyles.NoCurrentDateDefault, d) Then Return Nothing
            ElseIf Not Date.TryParseExact(text, {"yyyyMMdd", "yyyyMMdd HH:mm:ss"}, CultureInfo.InvariantCulture, DateTimeStyles.None, d) AndAlso
                   Not Date.TryParseExact(text, "G", CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then
                Return Nothing
            End If
            If d.Date = Date.MinValue Then d = New Date(1899, 12, 30) + d.TimeOfDay
            Return d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Function
    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of IDataParameter)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter(parameterName, value)
            Add(p)
            Return p
        End Function
    End Class

    Public Class OleDbParameter
        Implements IDataParameter

        Public Sub New(ByVal name As String, ByVal value As Object)
            ParameterName = name
            Me.Value = value
        End Sub

        Public Property ParameterName As String Implements IDataParameter.ParameterName
        Public Property Value As Object Implements IDataParameter.Value
        Public Property DbType As DbType Implements IDataParameter.DbType
        Public Property Direction As ParameterDirection = ParameterDirection.Input Implements IDataParameter.Direction
        ''' <summary>
        ''' Here IsNullable is fixed at True and cannot be set, while OleDbParameter lets it be set
        ''' and starts it at False.
        ''' </summary>
        Public ReadOnly Property IsNullable As Boolean = True Implements IDataParameter.IsNullable
        Public Property SourceColumn As String Implements IDataParameter.SourceColumn
        Public Property SourceVersion As DataRowVersion Implements IDataParameter.SourceVersion
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly _SelectCommand As OleDbCommand

        Public Sub New(ByVal selectCommand As OleDbCommand)
            _SelectCommand = selectCommand
        End Sub

        ' Opens and closes a closed connection around the read, as OLE DB's Fill does.
        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Using command = _SelectCommand.ToSqlite()
                Return New SqliteDataAdapter(command).Fill(dataSet)
            End Using
        End Function
    End Class

End Namespace
