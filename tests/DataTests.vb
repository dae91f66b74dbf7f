Imports System.IO
Imports DBUtilsMan
Imports Mono.Data.Sqlite
Imports TelsaLia.Planner.Syncronize
Imports Xunit

Friend Module TestDatabase
    ''' <summary>A fresh database file made from stubs/OleDb/schema.sql plus the given SQL; returns its Jet connection string.</summary>
    Friend Function NewDatabase(ParamArray sql() As String) As String
        Dim file As String = Path.GetTempFileName()
        Dim schema As String = Path.Combine(Root, "stubs", "OleDb", "schema.sql")
        Using connection As New SqliteConnection("Data Source=" & file)
            connection.Open()
            Using command = connection.CreateCommand()
                ' The schema and the extra statements run as one SQLite command, with the extras
                ' joined by semicolons. A schema text that does not end in a semicolon would run
                ' into the first extra statement.
                command.CommandText = IO.File.ReadAllText(schema) & String.Join(";", sql)
                command.ExecuteNonQuery()
            End Using
        End Using
        ' The backslashes and the quoted Data Source make this look like a Jet connection string.
        ' The OleDb stub reads only Data Source, ignores Provider and turns the backslashes back
        ' into slashes.
        Return "Data Source=""" & file.Replace("/", "\") & """;Provider=Microsoft.Jet.OLEDB.4.0"
    End Function
End Module

Public Class DataTests
    <Fact>
    Public Sub WriteUser_StoresThePlannerUserAndUpdatesItsRow()
        Dim connection As String = NewDatabase()
        Dim first As New cUser(connection) With {.LWUserID = 7, .LPUserName = "ola", .LPPassWord = "pw1", .LPUserGuid = Guid.NewGuid()}
        Assert.True(first.writeUser())
        Dim read As New cUser(connection) With {.LWUserID = 7}
        Assert.True(read.readUser())
        Assert.Equal({"ola", "pw1", first.LPUserGuid.ToString()}, {read.LPUserName, read.LPPassWord, read.LPUserGuid.ToString()})

        Dim second As New cUser(connection) With {.LWUserID = 7, .LPUserName = "kari", .LPPassWord = "pw2", .LPUserGuid = Guid.NewGuid()}
        Assert.True(second.writeUser())
        Assert.True(read.readUser())
        Assert.Equal({"kari", "pw2", second.LPUserGuid.ToString()}, {read.LPUserName, read.LPPassWord, read.LPUserGuid.ToString()})
        ' The second writeUser for the same LWUserID is expected to update the row rather than add
        ' one, so exactly one row remains.
        Assert.Equal(1, New DBUtils(False, connection).LoadScalar(Of Integer)("SELECT COUNT(*) FROM tbTelsaLiaPlannerUsers"))
    End Sub

    <Fact>
    Public Sub Loaders_ReadRowsAsJetGivesThem()
        Dim db As New DBUtils(False, NewDatabase("INSERT INTO tbMainPlan (ID, Date, Location) VALUES (1, '2025-03-09 11:00:00', 'Kirke'), (2, '2025-03-16 11:00:00', 'Kapell')"))
        ' The stub binds parameters by position, so the name @Location only marks which ? it
        ' fills.
        Dim table As DataTable = db.LoadDataTable("SELECT * FROM tbMainPlan WHERE Location=?", db.CreateParameter("@Location", "Kapell"))
        ' The date was inserted as text, and the test expects it back as a Date, with the ID back
        ' as an Integer.
        Assert.Equal(New Object() {2, New Date(2025, 3, 16, 11, 0, 0)}, {table.Rows(0)("ID"), table.Rows(0)("Date")})
        Assert.Equal(2, db.LoadDataSet("SELECT * FROM tbMainPlan ORDER BY Date").Tables(0).Rows.Count)
        ' The stub rewrites #2025-03-10# to '2025-03-10 00:00:00'. As text, that sorts after
        ' '2025-03-09 11:00:00' and before '2025-03-16 11:00:00', so only the Kirke row matches.
        Assert.Equal("Kirke", db.LoadShapedDataSet("SELECT Location FROM tbMainPlan WHERE Date < #2025-03-10#").Tables(0).Rows(0)(0))
    End Sub

    <Fact>
    Public Sub LoadScalar_GivesBooleanWidenedSmallIntAndDefault()
        Dim db As New DBUtils(False, NewDatabase("INSERT INTO tbMainPlan (ID, Baptizm) VALUES (1, True)", "INSERT INTO tbChurches (ID, Name) VALUES (3, 'Kirke')"))
        Assert.True(db.LoadScalar(Of Boolean)("SELECT Baptizm FROM tbMainPlan WHERE ID=1"))
        Assert.Equal(3, db.LoadScalar(Of Integer)("SELECT ID FROM tbChurches WHERE Name='Kirke'"))
        ' No row matches here, and the expected result is 0, the same default that DefaultOrValue
        ' gives for Nothing.
        Assert.Equal(0, db.LoadScalar(Of Integer)("SELECT ID FROM tbChurches WHERE Name='Kapell'"))
    End Sub
End Class
