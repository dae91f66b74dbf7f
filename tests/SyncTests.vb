Imports System.Data.OleDb
Imports System.IO
Imports System.Xml.Serialization
Imports DBUtilsMan
Imports TelsaLia.Planner.Syncronize
Imports Xunit

''' <summary>The sync as the starter (005) joins it, on the sample data of stubs/OleDb/sample.sh and the planner stand-in.</summary>
Public Class SyncTests
    Implements IDisposable
    ''' <summary>
    ''' Product GUIDs used both for the engine's session and as ProductID in queued actions; Engine
    ''' picks the sync database for LW and labsak.mdb for any other product.
    ''' </summary>
    Const LW As String = "C2F38915-7F6A-4FFB-AD8E-E25DD0D39DD6"
    Const LS As String = "B5E3521C-5FAE-4186-9871-7BF4C45AB4E2"
    Const Sync As String = "LP SYNCH.MDB"
    ''' <summary>
    ''' A new instance per test means every test starts from a fresh copy of the planner sample, and
    ''' the returned path lets tests read and rewrite the planner's data directly.
    ''' </summary>
    Private ReadOnly _PlannerFile As String = StartPlanner()
    ''' <summary>
    ''' A new random folder in the temp path, filled by sample.sh in the constructor; Db names every
    ''' database inside it.
    ''' </summary>
    Private ReadOnly _Dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub New()
        ' The script gets the folder as its argument and the constructor waits for it to exit, so
        ' the databases exist before a test body runs.
        Process.Start(New ProcessStartInfo("sh", """" & Path.Combine(Root, "stubs", "OleDb", "sample.sh") & """ " & _Dir) With {.UseShellExecute = False}).WaitForExit()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        StopPlanner()
    End Sub

    Private Function Db(ByVal file As String) As String
        ' The path is quoted inside Data Source because the sync file name contains a space.
        Return "Data Source=""" & Path.Combine(_Dir, file) & """;Provider=Microsoft.Jet.OLEDB.4.0"
    End Function

    Private Function Query(ByVal file As String, ByVal sql As String) As DataTable
        Return New DBUtils(False, Db(file)).LoadDataTable(sql)
    End Function

    ''' <summary>
    ''' Each statement runs on its own newly opened connection, which is closed afterwards.
    ''' </summary>
    Private Sub Execute(ByVal file As String, ByVal sql As String)
        Dim connection As New OleDbConnection(Db(file))
        connection.Open()
        Call New OleDbCommand(sql, connection).ExecuteNonQuery()
        connection.Close()
    End Sub

    ''' <summary>
    ''' Deserialises the planner file into PlannerData, so a test can see what earlier syncs sent to
    ''' the planner.
    ''' </summary>
    Private Function Planner() As PlannerServices.PlannerData
        Using reader As New StreamReader(_PlannerFile)
            Return CType(New XmlSerializer(GetType(PlannerServices.PlannerData)).Deserialize(reader), PlannerServices.PlannerData)
        End Using
    End Function

    ''' <summary>
    ''' Tests change events here to mimic edits made on the planner side before the next sync.
    ''' </summary>
    Private Sub SavePlanner(ByVal data As PlannerServices.PlannerData)
        Using writer As New StreamWriter(_PlannerFile)
            Call New XmlSerializer(GetType(PlannerServices.PlannerData)).Serialize(writer, data)
        End Using
    End Sub

    ''' <summary>The engine for the product, as 005 builds it; the planner user is stored first unless told not to.</summary>
    Private Function Engine(ByVal product As String, Optional ByVal storeUser As Boolean = True, Optional ByVal connection As String = Nothing) As TelsaLiaPlannerSyncronize
        ' With no connection given, LW works on the sync database and any other product on
        ' labsak.mdb; the SQL Server test passes its own string.
        connection = If(connection, Db(If(product = LW, Sync, "labsak.mdb")))
        If storeUser Then
            ' Storing the planner login for user 1 keeps the sync from asking for it; FirstRun
            ' passes storeUser False to reach the logon dialog.
            Call New cUser(connection) With {.LWUserID = 1, .LPUserName = "demo", .LPPassWord = "demo", .LPUserGuid = New Guid("b347e8d9-102b-4a1c-aba2-48d9758916dc")}.writeUser()
        End If
        ' The session carries the connection, the INI file in the test folder, the product GUID
        ' and user 1.
        Return New TelsaLiaPlannerSyncronize(New LWSession With {.ConnectionString = connection, .LWIniFile = Path.Combine(_Dir, "TELSALIA.INI"), .ProductGuid = New Guid(product), .UserID = 1, .UserName = "ola"})
    End Function

    Private Function RunSync(ByVal product As String, Optional ByVal connection As String = Nothing) As TelsaLiaPlannerSyncronize
        Dim e As TelsaLiaPlannerSyncronize = Engine(product, connection:=connection)
        ' The license check is asserted to pass before every sync run made through this helper.
        Assert.True(e.ValidateLicense())
        e.doLPSynch(product)
        ' The engine is returned so tests can read LPHasChangedLWEvents after the run.
        Return e
    End Function

    Private Sub Queue(ByVal action As Integer, ByVal subject As String, ByVal start As String, ByVal location As String)
        ' The queued action for event 1 has Success 0; these tests show action 3 changing subject,
        ' start and location, 4 changing the subject, and 5 deleting the event.
        Execute(Sync, "INSERT INTO tbTelsaLiaPlannerActions (ProductID, Action, LWID, EventLabelID, EventSubject, EventLabelColor, StartDateTime, Location, Success) VALUES ('" & LW & "', " & action & ", 1, 1, '" & subject & "', 255, '" & start & "', '" & location & "', 0)")
    End Sub

    <Fact>
    Public Sub FirstRun_AsksThePlannerLogonOnceAndStoresTheUser()
        Dim logons As Integer
        ' Dialogs are told apart by a txtUser control: any other modal window is closed with OK,
        ' while the logon form gets the user name and then a password.
        Using answers As New DialogAnswerer(Sub(f)
                                                If f.Controls("txtUser") Is Nothing Then
                                                    f.DialogResult = DialogResult.OK
                                                    Return
                                                End If
                                                logons += 1
                                                f.Controls("txtUser").Text = "demo"
                                                ' The first logon uses a wrong password, so a
                                                ' refusal message and a second logon follow, leaving
                                                ' logons at 2.
                                                f.Controls("txtPassword").Text = If(logons = 1, "wrong", "demo")
                                                CType(f.AcceptButton, Button).PerformClick()
                                            End Sub)
            Dim e As TelsaLiaPlannerSyncronize = Engine(LW, storeUser:=False)
            Assert.True(e.ValidateLicense())
            e.doLPSynch(LW)
            ' A second engine validates without asking again, since the first run stored the user;
            ' logons stays at 2.
            Assert.True(Engine(LW, storeUser:=False).ValidateLicense())
            Assert.Equal(2, logons)
            Assert.Equal({"Feil brukernavn eller passord."}, answers.Messages)
        End Using
        Dim user As DataRow = Query(Sync, "SELECT * FROM tbTelsaLiaPlannerUsers").Rows(0)
        Assert.Equal("demo", user("LPUserName"))
        ' The stored password differs from the one typed in.
        Assert.NotEqual("demo", user("LPPassWord"))
        ' The first run also records a GUID under SynchTopOrgGUID in system.mdb.
        Assert.Equal("9f218de0-5059-4b02-baa1-91e87ff2e3df", New DBUtils(False, Db("system.mdb")).LoadScalar(Of String)("SELECT pValue FROM tbOptions WHERE pName = 'SynchTopOrgGUID'"))
        Assert.Single(Planner().Events)
    End Sub

    <Fact>
    Public Sub NewAction_BecomesAPublishedPlannerEventWithItsResources()
        ' The sample data's one queued action becomes the single event.
        RunSync(LW)
        Dim ev As PlannerServices.PlannerEvent = Planner().Events.Single()
        Assert.Equal("Høymesse", ev.Subject)
        Assert.Equal(New Date(2030, 3, 10, 11, 0, 0), ev.Start)
        Assert.Equal(New Date(2030, 3, 10, 12, 10, 0), ev.End)
        Assert.Equal(New Guid("64a75711-01e7-4400-bfd1-c81429b7a364"), ev.LabelColorId)
        ' Names are sorted so the check does not depend on the order the resources come in.
        Assert.Equal({"Domkirken", "Domkirken menighet", "Hansen, Kari", "Nordmann, Ola"}, ev.Resources.Select(Function(r) r.Name).OrderBy(Function(n) n))
        Assert.True(ev.Published)
        Assert.Contains("Prest: Ola Nordmann, organist: Kari Hansen", ev.ExternalPublishText)
        Assert.Contains(New Guid("F20B7D27-D6A6-41CB-BD03-AC4AD561FFA3"), ev.Extensions)
        ' The new event's planner id is stored against LWEventID 1, which later actions for that
        ' event use.
        Assert.Equal(ev.Id.ToString(), Query(Sync, "SELECT LPEventGuid FROM tbTelsaLiaPlannerEvents WHERE LWEventID=1").Rows(0)(0))
        ' One link row per synced resource, four here.
        Assert.Equal(4, Query(Sync, "SELECT * FROM tbTelsaLiaPlannerSyncedResources WHERE LWEventID=1").Rows.Count)
    End Sub

    <Fact>
    Public Sub EditDetailPlanAndDeleteActions_UpdateAndDeleteTheEvent()
        RunSync(LW)
        ' Action 3 updates the existing event rather than adding one, since Single still finds
        ' exactly one, and Kapellet replaces Domkirken among its resources.
        Queue(3, "Festgudstjeneste", "2030-03-10 12:00:00", "Kapellet")
        RunSync(LW)
        Dim ev As PlannerServices.PlannerEvent = Planner().Events.Single()
        Assert.Equal("Festgudstjeneste", ev.Subject)
        Assert.Equal(New Date(2030, 3, 10, 12, 0, 0), ev.Start)
        Assert.Contains("Kapellet", ev.Resources.Select(Function(r) r.Name))
        Assert.DoesNotContain("Domkirken", ev.Resources.Select(Function(r) r.Name))
        Queue(4, "Familiegudstjeneste", "2030-03-10 12:00:00", "Kapellet")
        RunSync(LW)
        Assert.Equal("Familiegudstjeneste", Planner().Events.Single().Subject)
        ' Action 5 marks the planner event deleted and empties both link tables.
        Queue(5, "Familiegudstjeneste", "2030-03-10 12:00:00", "Kapellet")
        RunSync(LW)
        Assert.True(Planner().Events.Single().Deleted)
        Assert.Equal(0, Query(Sync, "SELECT * FROM tbTelsaLiaPlannerEvents").Rows.Count)
        Assert.Equal(0, Query(Sync, "SELECT * FROM tbTelsaLiaPlannerSyncedResources").Rows.Count)
    End Sub

    <Fact>
    Public Sub PullBack_WritesAChangedDateAndTimeIntoThePlan()
        RunSync(LW)
        Dim data As PlannerServices.PlannerData = Planner()
        ' A start moved to 2030-03-11 12:30 on the planner comes back as Date 2030-03-11 and Time
        ' 12:30 in the plan row.
        data.Events(0).Start = New Date(2030, 3, 11, 12, 30, 0)
        SavePlanner(data)
        Assert.True(RunSync(LW).LPHasChangedLWEvents)
        Dim plan As DataRow = Query("plan.mdb", "SELECT * FROM tbMainPlan WHERE ID=1").Rows(0)
        Assert.Equal(New Date(2030, 3, 11), plan("Date"))
        Assert.Equal("12:30", CDate(plan("Time")).ToString("HH:mm"))
    End Sub

    <Fact>
    Public Sub EventDeletedOnThePlanner_YesRecreatesIt_NoStopsSyncingIt()
        RunSync(LW)
        Dim data As PlannerServices.PlannerData = Planner()
        data.Events(0).Deleted = True
        SavePlanner(data)
        ' Answering Yes recreates the event under a new id, and the newest link row holds that id.
        Using answers As New DialogAnswerer(DialogResult.Yes)
            RunSync(LW)
            Assert.StartsWith("Følgende gudstjeneste er slettet", answers.Messages.Single())
        End Using
        data = Planner()
        Dim recreated As PlannerServices.PlannerEvent = data.Events.Single(Function(ev) Not ev.Deleted)
        Assert.Equal(recreated.Id.ToString(), Query(Sync, "SELECT LPEventGuid FROM tbTelsaLiaPlannerEvents ORDER BY ID DESC").Rows(0)(0))
        recreated.Deleted = True
        SavePlanner(data)
        ' Answering No stops syncing it: the link rows go, and the planner keeps both deleted
        ' events, two in all.
        Using answers As New DialogAnswerer(DialogResult.No)
            RunSync(LW)
        End Using
        Assert.Equal(0, Query(Sync, "SELECT * FROM tbTelsaLiaPlannerEvents").Rows.Count)
        Assert.Equal(2, Planner().Events.Count)
    End Sub

    <Fact>
    Public Sub Saksbehandler_NewEditDeleteAndPullBack()
        ' For LS the sync reads labsak.mdb, and meeting 7 becomes the event with the group
        ' Barnekor among its resources.
        RunSync(LS)
        Dim ev As PlannerServices.PlannerEvent = Planner().Events.Single()
        Assert.Equal("Menighetsrådsmøte", ev.Subject)
        Assert.Equal({"Barnekor", "Domkirken", "Domkirken menighet"}, ev.Resources.Select(Function(r) r.Name).OrderBy(Function(n) n))
        Dim data As PlannerServices.PlannerData = Planner()
        data.Events(0).Start = New Date(2030, 4, 3, 19, 0, 0)
        SavePlanner(data)
        ' Pull-back for LS writes the new start into tbMøter, the date in Dato and the time in Kl.
        Assert.True(RunSync(LS).LPHasChangedLWEvents)
        Dim meeting As DataRow = Query("labsak.mdb", "SELECT * FROM tbMøter WHERE ID=7").Rows(0)
        Assert.Equal(New Date(2030, 4, 3), meeting("Dato"))
        Assert.Equal("19:00", CDate(meeting("Kl")).ToString("HH:mm"))
        ' LS actions carry the group in Utvalg along with the location, and no EventLabelID.
        Execute("labsak.mdb", "INSERT INTO tbTelsaLiaPlannerActions (ProductID, Action, LWID, EventSubject, EventLabelColor, StartDateTime, Location, Utvalg, Success) VALUES ('" & LS & "', 3, 7, 'Menighetsråd', 255, '2030-04-03 19:00:00', 'Kapellet', 'Barnekor', 0)")
        RunSync(LS)
        ev = Planner().Events.Single()
        Assert.Equal("Menighetsråd", ev.Subject)
        Assert.Contains("Kapellet", ev.Resources.Select(Function(r) r.Name))
        ' A delete action needs no start time or location.
        Execute("labsak.mdb", "INSERT INTO tbTelsaLiaPlannerActions (ProductID, Action, LWID, EventSubject, EventLabelColor, Success) VALUES ('" & LS & "', 5, 7, 'Menighetsråd', 255, 0)")
        RunSync(LS)
        Assert.True(Planner().Events.Single().Deleted)
    End Sub

    Private Function Ministers() As String()
        ' Resources of type 5 are the ministers; names are sorted for comparison.
        Return Planner().Events.Single().Resources.Where(Function(r) r.Type = 5).Select(Function(r) r.Name).OrderBy(Function(n) n).ToArray()
    End Function

    ''' <summary>
    ''' With InsertStaffType 0, initials and surnames both match; with 1, first names; with 2, full
    ''' names; with NULL, surnames still match.
    ''' </summary>
    <Theory>
    <InlineData("0", "ON", "KH")>
    <InlineData("1", "Ola", "Kari")>
    <InlineData("2", "Ola Nordmann", "Kari Hansen")>
    <InlineData("0", "Nordmann", "Hansen")>
    <InlineData("NULL", "Nordmann", "Hansen")>
    Public Sub Ministers_AreFoundByTheInsertStaffTypeOrItsFallbacks(ByVal insertStaffType As String, ByVal priest As String, ByVal organist As String)
        Execute("system.mdb", "UPDATE tbUserSettings SET InsertStaffType=" & insertStaffType)
        Execute("plan.mdb", "UPDATE tbStaffLink SET Prest='" & priest & "', Organist='" & organist & "'")
        RunSync(LW)
        Assert.Equal({"Hansen, Kari", "Nordmann, Ola"}, Ministers())
    End Sub

    <Fact>
    Public Sub Ministers_OfAListAreEachMatchedAndAnUnknownOneIsOnlyPublished()
        ' The comma-separated list is split: Nordmann matches a staff member, while Berg matches
        ' none and only appears in the published text.
        Execute("plan.mdb", "UPDATE tbStaffLink SET Prest='Nordmann, Berg', Organist=NULL")
        RunSync(LW)
        Assert.Equal({"Nordmann, Ola"}, Ministers())
        ' The unmatched name keeps the space that followed the comma, hence the double space after
        ' it.
        Assert.Contains("Prest: Ola Nordmann,  Berg, organist: </p>", Planner().Events.Single().ExternalPublishText)
    End Sub

    <Fact>
    Public Sub Publishing_MergesTheWholeTemplateWhenAFieldIsEmptyOrHoldsABracket()
        ' A closing bracket in the service type and NULL fields must still merge the whole
        ' template, and no message may be shown.
        Execute("plan.mdb", "UPDATE tbMainPlan SET ServType='Høymesse 2]', DayColor=NULL")
        Execute("plan.mdb", "UPDATE tbStaffLink SET Organist=NULL")
        Using answers As New DialogAnswerer(DialogResult.OK)
            RunSync(LW)
            Assert.Empty(answers.Messages)
        End Using
        Dim text As String = Planner().Events.Single().ExternalPublishText
        Assert.StartsWith("<h2>Høymesse 2] ", text)
        Assert.Contains("organist: </p><p>Dåp: JA</p>", text)
    End Sub

    <Theory>
    <InlineData("0", "1", False, False)>
    <InlineData("1", "0", True, False)>
    Public Sub Publishing_FollowsTheOptions(ByVal publishToWeb As String, ByVal useTemplate As String, ByVal published As Boolean, ByVal withText As Boolean)
        ' Web publishing off with the template on gives an unpublished event with no text;
        ' publishing on with the template off gives a published event with no text.
        Execute("system.mdb", "UPDATE tbOptions SET pValue='" & publishToWeb & "' WHERE pName='PublishToWeb'")
        Execute("system.mdb", "UPDATE tbOptions SET pValue='" & useTemplate & "' WHERE pName='UseTemplatePublishingDetails'")
        RunSync(LW)
        Dim ev As PlannerServices.PlannerEvent = Planner().Events.Single()
        Assert.Equal(published, ev.Published)
        Assert.Equal(withText, ev.ExternalPublishText IsNot Nothing)
    End Sub

    <Fact>
    Public Sub Label_ComesFromTheLocationsColourRowElseTheActionsColour()
        ' Without a colour row for the location the label id stays empty, and the action's own
        ' colour number becomes LabelColor.
        Execute(Sync, "DELETE FROM tbTelsaLiaPlannerColors")
        Execute(Sync, "UPDATE tbTelsaLiaPlannerActions SET EventLabelColor=65280")
        RunSync(LW)
        Dim ev As PlannerServices.PlannerEvent = Planner().Events.Single()
        Assert.Equal(Guid.Empty, ev.LabelColorId)
        Assert.Equal(65280, ev.LabelColor)
    End Sub

    <Fact>
    Public Sub Validation_FetchesTheEventsInBatchesOf199()
        Execute(Sync, "DELETE FROM tbTelsaLiaPlannerActions")
        Dim data As PlannerServices.PlannerData = Planner()
        Dim domkirken As New PlannerServices.EventResource With {.Id = data.Locations(0).Id, .Name = "Domkirken", .Type = 2}
        ' The 200 events are queued as already synced, each with its planner id, and only the
        ' first is marked deleted on the planner side.
        For n As Integer = 1 To 200
            Dim ev As New PlannerServices.PlannerEvent With {.Id = Guid.NewGuid(), .Subject = "Høymesse", .Start = New Date(2030, 3, 10, 11, 0, 0), .Deleted = (n = 1)}
            ev.Resources.Add(domkirken)
            data.Events.Add(ev)
            Execute(Sync, "INSERT INTO tbTelsaLiaPlannerActions (ProductID, Action, LWID, EventLabelID, LPEventGuid, EventSubject, EventLabelColor, StartDateTime, Location, Success) VALUES ('" & LW & "', 1, 1, 1, '" & ev.Id.ToString() & "', 'Høymesse', 255, '2030-03-10 11:00:00', 'Domkirken', 1)")
        Next
        SavePlanner(data)
        Using answers As New DialogAnswerer(DialogResult.No)
            ' Declining to recreate it, the run pulls no changes back, and the single deleted
            ' event is asked about exactly once.
            Assert.False(RunSync(LW).LPHasChangedLWEvents)
            Assert.Equal(1, answers.Messages.Where(Function(m) m.StartsWith("Følgende gudstjeneste er slettet")).Count())
        End Using
    End Sub

    <Fact>
    Public Sub SqlServer_OneDatabaseWithItsOwnDialect()
        ' Here every table lives in the sync file: the staff link columns are added, then each
        ' table's rows are copied in from an attached database.
        Execute(Sync, "ALTER TABLE tbStaffLink ADD Prest NVARCHAR(255); ALTER TABLE tbStaffLink ADD Organist NVARCHAR(255)")
        For Each table As String In {"tbMainPlan", "tbChurches", "tbStaff", "tbStaffFunctions", "tbStaffLink", "tbOptions", "tbUserSettings"}
            ' tbOptions and tbUserSettings come from system.mdb, the others from plan.mdb.
            Execute(Sync, "ATTACH DATABASE '" & Path.Combine(_Dir, If(table.StartsWith("tbOptions") OrElse table.StartsWith("tbUser"), "system.mdb", "plan.mdb")) & "' AS source; INSERT INTO " & table & " SELECT * FROM source." & table & "; DETACH DATABASE source")
        Next
        ' The feast row gives the name that the published text must contain.
        Execute(Sync, "INSERT INTO tbFeasts1044 VALUES (1, '2. søndag i fastetiden')")
        ' CreateSubKey also opens the key if it exists, so the value is set either way before the
        ' run.
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Fenlatia Data AS\TelsaLia Worship\Settings\User").SetValue("CurrentUserQuery", "SELECT ID FROM tbMainPlan")
        Dim sql As String = "Provider=SQLOLEDB;Data Source=" & Path.Combine(_Dir, Sync)
        RunSync(LW, sql)
        Dim ev As PlannerServices.PlannerEvent = Planner().Events.Single()
        Assert.Contains("2. søndag i fastetiden", ev.ExternalPublishText)
        ' After the run the queued action is marked successful.
        Assert.True(CBool(Query(Sync, "SELECT Success FROM tbTelsaLiaPlannerActions").Rows(0)(0)))
        Dim data As PlannerServices.PlannerData = Planner()
        data.Events(0).Start = New Date(2030, 3, 11, 12, 30, 0)
        SavePlanner(data)
        Assert.True(RunSync(LW, sql).LPHasChangedLWEvents)
        ' Pull-back writes into the copied tbMainPlan inside the sync file.
        Dim plan As DataRow = Query(Sync, "SELECT * FROM tbMainPlan WHERE ID=1").Rows(0)
        Assert.Equal(New Date(2030, 3, 11), plan("Date"))
        Assert.Equal("12:30", CDate(plan("Time")).ToString("HH:mm"))
    End Sub
End Class
