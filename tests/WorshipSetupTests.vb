Imports System.IO
Imports System.Reflection
Imports DBUtilsMan
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports Microsoft.Win32
Imports TelsaLia.Planner.Syncronize.Setup
Imports Xunit

''' <summary>The Worship setup form (003) as its start shows it, on stubs/OleDb/sample.sh's data and the planner stand-in's sample data.</summary>
Public Class WorshipSetupTests
    Inherits SetupFormTests
    Implements IDisposable

    ' Ids of stubs/PlannerServices/sample.xml
    Private Const Kapellet As String = "c7ce4fbf-a576-4d98-b064-19a3dabebe95", Konsert As String = "332f9feb-a5da-4344-8ac1-b21b0ada3ebd"
    ''' <summary>
    ''' The top organisation id of the first context in the planner sample data; after a login on
    ''' that context the tests find it saved under SynchTopOrgGUID in tbOptions.
    ''' </summary>
    Private Const TopOrg As String = "9f218de0-5059-4b02-baa1-91e87ff2e3df"
    ''' <summary>
    ''' The second context ends with the closing Contexts tag, so replacing "&lt;/Contexts&gt;" with
    ''' it adds one more context inside the list. Its TopOrgId is the organisation that
    ''' Contexts_ArePickedAtLogInAndSwitched adds to the planner data.
    ''' </summary>
    Private Const OtherContext As String = "<Context><UserId>b347e8d9-102b-4a1c-aba2-48d9758916dc</UserId><PlannerUserId>0536668b-c520-4819-a70c-000000000002</PlannerUserId><Name>Annen menighet</Name><Address>http://127.0.0.1:8731/RO/ServerIsapi.dll/bin</Address><TopOrgId>11111111-2222-3333-4444-555555555555</TopOrgId></Context></Contexts>"
    ''' <summary>
    ''' StartPlanner's result is used as the path of the planner data file. Tests rewrite that file
    ''' before Open so the planner serves the edited data, and Dispose calls StopPlanner.
    ''' </summary>
    Private ReadOnly _Planner As String = StartPlanner()
    ''' <summary>
    ''' Answer handles the dialogs the form opens. The tests read the texts the answerer collects in
    ''' Messages, and Dispose disposes it.
    ''' </summary>
    Private ReadOnly _Answerer As New DialogAnswerer(AddressOf Answer)
    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets its own folder of database
    ''' files; Dispose deletes it.
    ''' </summary>
    Private ReadOnly _Folder As String = Path.Combine(Path.GetTempPath(), "worship-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' The combo box index that Answer sets in the context picker. Tests set it before the step
    ''' that opens the picker; -1 leaves no context selected.
    ''' </summary>
    Private _Pick As Integer = -1

    ''' <summary>Message boxes get OK; the context picker gets the chosen context (_Pick).</summary>
    Private Sub Answer(ByVal f As Form)
        ' The template file dialog is left to the answerer in
        ' WebPublishing_IsSwitchedAndATemplateIsCopiedAndSaved; setting DialogResult here would
        ' close it before its file name is filled in.
        If f.Text = "Select publishing template" Then Exit Sub
        ' Single throws unless the picker has exactly one ComboBox, so a changed picker layout
        ' fails the test instead of picking wrongly.
        If TypeOf f Is fSelectContext Then f.Controls.OfType(Of ComboBox).Single().SelectedIndex = _Pick
        ' Setting DialogResult on a modal form closes it, and the form's ShowDialog call gets OK.
        f.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>Makes the sample data in a fresh folder, runs the given SQL on its files, sets the registry values and shows the form.</summary>
    Private Sub Open(Optional ByVal systemSql As String = "", Optional ByVal linkSql As String = "", Optional ByVal planSql As String = "")
        ' WaitForExit makes sure the script has written every file before any SQL runs or the form
        ' opens. Both paths are quoted because the temp folder may contain spaces.
        Process.Start("sh", """" & Path.Combine(Root, "stubs", "OleDb", "sample.sh") & """ """ & _Folder & """").WaitForExit()
        ' The SQL runs after the script, so the script does not overwrite these rows; an empty
        ' argument leaves that file as the script made it.
        If systemSql <> "" Then Execute("system.mdb", systemSql)
        If linkSql <> "" Then Execute("LP SYNCH.MDB", linkSql)
        If planSql <> "" Then Execute("plan.mdb", planSql)
        ' Both values are written before the form is created, so its start reads the database kind
        ' and the folder of this test's files.
        Registry.SetValue("HKEY_CURRENT_USER\Software\Fenlatia Data AS\TelsaLia Worship\Settings\Databases", "ConnectTo", "Access")
        Registry.SetValue("HKEY_CURRENT_USER\Software\Fenlatia Data AS\TelsaLia Worship", "LastRunPath", _Folder & "/")
        ' _Form comes from SetupFormTests and is disposed in Dispose. Show runs the form's Load,
        ' which produces the single message checked next.
        _Form = New XtraFormMain()
        _Form.Show()
        ' Load reads the version of TelsaLia.Planner.Syncronize.dll in Application.StartupPath, the test host's folder here.
        Assert.Equal({"XtraFormMain_Load: " & Application.StartupPath & "\TelsaLia.Planner.Syncronize.dll"}, _Answerer.Messages)
        ' Clearing here makes each test's message checks count only the messages its own steps
        ' cause.
        _Answerer.Messages.Clear()
    End Sub

    ''' <summary>
    ''' A DBUtils on one file in _Folder; Rows reads through it.
    ''' </summary>
    Private Function Connection(ByVal file As String) As DBUtils
        Return New DBUtils(False, "Data Source=""" & Path.Combine(_Folder, file) & """")
    End Function

    ''' <summary>
    ''' Execute opens a plain OleDb connection on one sample file and runs each statement in turn.
    ''' </summary>
    Private Sub Execute(ByVal file As String, ByVal sql As String)
        Dim db As New OleDb.OleDbConnection("Data Source=""" & Path.Combine(_Folder, file) & """")
        db.Open()
        ' Splitting on ';' lets one argument hold several statements, so no statement may contain
        ' a semicolon inside a quoted value.
        For Each statement In sql.Split(";"c)
            Call New OleDb.OleDbCommand(statement, db).ExecuteNonQuery()
        Next
        db.Close()
    End Sub

    ''' <summary>The rows of a query on one of the sample files, columns joined by | and rows by ;.</summary>
    Private Function Rows(ByVal file As String, ByVal sql As String) As String
        ' For example, two rows (1, a) and (2, b) come back as "1|a;2|b". No rows give "", which
        ' the tests use to check that a row is gone or was never written.
        Dim table As DataTable = Connection(file).LoadDataTable(sql)
        Return String.Join(";", table.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
    End Function

    ''' <summary>
    ''' Each empty or wrong entry leads to one message, and only the right password fills the lists
    ''' and enables the pages.
    ''' </summary>
    <Fact>
    Public Sub LogIn_AsksForNameAndPasswordRefusesAWrongOneAndFillsTheListsOnTheRightOne()
        ' A user row in system.mdb gives CheckedListBoxControl1 an item to show after login.
        Open("INSERT INTO tbUsers VALUES (1, 'Ola')")
        LogIn("", "")
        LogIn("demo", "")
        LogIn("demo", "wrong")
        ' After three refused attempts page 2 is still disabled; the next line logs in with the
        ' right password.
        Assert.False(Page(2).PageEnabled)
        LogIn("demo", "demo")
        ' Three messages for three refused attempts, in the order they were made; the right
        ' password adds none.
        Assert.Equal({"Skriv inn brukernavn", "Skriv inn passord.", "Kunne ikke logge på din konto. Sjekk at brukernavn og passord er korrekt."}, _Answerer.Messages)
        Assert.Equal("Demo menighet", Find(Of Label)("Label7").Text)
        Assert.Equal(TopOrg, Rows("system.mdb", "SELECT pValue FROM tbOptions WHERE pName='SynchTopOrgGUID'"))
        Assert.Equal("Ola", Find(Of CheckedListBoxControl)("CheckedListBoxControl1").Items(0).ToString())
        Assert.Equal({"Domkirken", "Kapellet"}, Items("ListBoxControl2"))
        Assert.Equal({"Hansen, Kari", "Nordmann, Ola"}, Items("ListBoxControl5"))
        Assert.Equal({"Nordmann, Ola", "Hansen, Kari", "Berg, Per"}, Items("ListBoxControl4"))
        Assert.Equal({"Domkirken", "Kapellet"}, Items("ListBoxControl3"))
        Assert.Equal({"Domkirken", "Kapellet"}, Items("ListBoxControl1"))
        ' _LPOrganisations is private, so reflection reads it; the cast fails if the field holds
        ' another type.
        Dim organisations = CType(GetType(XtraFormMain).GetField("_LPOrganisations", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(_Form), TelsaLia.Planner.Syncronize.no.medarbeideren.Resources.ResourceItem())
        Assert.Equal({"Demo fellesråd", "Domkirken menighet"}, organisations.Select(Function(o) o.ResourceCaption))
        ' Range(2, 6) gives pages 2 to 7, so every page after login must be enabled.
        Assert.True(Enumerable.Range(2, 6).All(Function(i) Page(i).PageEnabled))
    End Sub

    ''' <summary>A failing church query is reported once, and the planner's lists still load.</summary>
    <Fact>
    Public Sub LogIn_WithAFailingChurchQuery_StillLoadsThePlannerLists()
        ' With tbChurches gone the church query fails. The test expects one message with that
        ' prefix, an empty ListBoxControl1, and the planner list in ListBoxControl3 still filled.
        Open(planSql:="DROP TABLE tbChurches")
        LogIn("demo", "demo")
        Assert.Single(_Answerer.Messages, Function(m) m.StartsWith("getLWLocations: "))
        Assert.Equal({"Domkirken", "Kapellet"}, Items("ListBoxControl3"))
        Assert.Empty(Items("ListBoxControl1"))
        ' The ComboBox2 filter still selects All after the failure.
        Assert.Equal("All", Find(Of ComboBox)("ComboBox2").SelectedItem)
    End Sub

    ''' <summary>With several contexts and none saved the picker asks; switching later asks again and saves the new top organisation.</summary>
    <Fact>
    Public Sub Contexts_ArePickedAtLogInAndSwitched()
        ' Adds a second context, its organisation and a location with the same name as one in the
        ' first context but under the other organisation. After the switch, lists 3 and 1 show
        ' only that name.
        File.WriteAllText(_Planner, File.ReadAllText(_Planner).Replace("</Contexts>", OtherContext).Replace("</Organisations>", "<Organisation><Id>11111111-2222-3333-4444-555555555555</Id><Name>Annet fellesråd</Name></Organisation></Organisations>") _
            .Replace("</Locations>", "<Resource><Id>d1f0c3a2-0000-4000-8000-000000000001</Id><Name>Kapellet</Name><OrganisationId>11111111-2222-3333-4444-555555555555</OrganisationId></Resource></Locations>"))
        Open()
        ' Set after Open and before LogIn, because the picker opens during login; index 0 is the
        ' first context.
        _Pick = 0
        LogIn("demo", "demo")
        ' Picking index 0 saves the first context's top organisation.
        Assert.Equal(TopOrg, Rows("system.mdb", "SELECT pValue FROM tbOptions WHERE pName='SynchTopOrgGUID'"))
        Assert.True(Find(Of SimpleButton)("SimpleButton11").Visible)
        ' The picker opens again on SimpleButton11, now answered with index 1.
        _Pick = 1
        Click("SimpleButton11")
        Assert.Equal("Annen menighet", Find(Of Label)("Label7").Text)
        Assert.Equal("11111111-2222-3333-4444-555555555555", Rows("system.mdb", "SELECT pValue FROM tbOptions WHERE pName='SynchTopOrgGUID'"))
        Assert.Equal({"Kapellet"}, Items("ListBoxControl3"))
        Assert.Equal({"Kapellet"}, Items("ListBoxControl1"))
    End Sub

    ''' <summary>A saved top organisation picks its context without asking, and the switch button shows while the user has others.</summary>
    <Fact>
    Public Sub SavedTopOrganisation_ChoosesTheContextWithoutThePicker()
        ' Only the context is added, not its organisation. The saved SynchTopOrgGUID in the next
        ' line matches the first context, so login uses it without asking.
        File.WriteAllText(_Planner, File.ReadAllText(_Planner).Replace("</Contexts>", OtherContext))
        Open("INSERT INTO tbOptions (pName, pValue) VALUES ('SynchTopOrgGUID', '" & TopOrg & "')")
        LogIn("demo", "demo")
        Assert.Equal("Demo menighet", Find(Of Label)("Label7").Text)
        Assert.True(Find(Of SimpleButton)("SimpleButton11").Visible)
        ' No picker is open, and no message was shown at login.
        Assert.False(Application.OpenForms.OfType(Of fSelectContext).Any())
        Assert.Empty(_Answerer.Messages)
    End Sub

    ''' <summary>
    ''' Pressing Enter in the password box logs in like the button does, and SimpleButton9 reads the
    ''' lists again from the database.
    ''' </summary>
    <Fact>
    Public Sub EnterInThePassword_LogsIn_AndRefreshRereadsTheLists()
        Open()
        LogInWithEnter("demo", "demo")
        Assert.True(Page(2).PageEnabled)
        ' The church is added after login, so only a reread can show it.
        Execute("plan.mdb", "INSERT INTO tbChurches VALUES (3, 'Menighetshuset')")
        Click("SimpleButton9")
        Assert.Equal({"Domkirken", "Kapellet", "Menighetshuset"}, Items("ListBoxControl2"))
        ' ListBoxControl1 keeps only the two names, while the new church appears in
        ' ListBoxControl2.
        Assert.Equal({"Domkirken", "Kapellet"}, Items("ListBoxControl1"))
    End Sub

    ''' <summary>
    ''' Picking a label for a matching location saves a row linking the location to that label.
    ''' </summary>
    <Fact>
    Public Sub MatchingLocation_ShowsItsLabelsAndSavesThePickedOne()
        Open()
        LogIn("demo", "demo")
        ShowPage(4)
        ' Selecting the location fills FlowLayoutPanel1 with one LabelControl per label; their
        ' texts start with a space.
        Find(Of ListBoxControl)("ListBoxControl1").SelectedItem = "Kapellet"
        Dim labels = Find(Of FlowLayoutPanel)("FlowLayoutPanel1").Controls.Cast(Of LabelControl).ToList()
        Assert.Equal({" Gudstjeneste", " Konsert"}, labels.Select(Function(l) l.Text))
        Click(labels(1))
        Click("SimpleButton3")
        ' The saved row holds the location id, the number in the middle and the picked label's id,
        ' joined by Rows.
        Assert.Equal(Kapellet & "|16711680|" & Konsert, Rows("LP SYNCH.MDB", "SELECT * FROM tbTelsaLiaPlannerColors WHERE LPLocationGuid='" & Kapellet & "'"))
        ' Another location saves nothing until one of its labels is picked.
        Dim saved As String = Rows("LP SYNCH.MDB", "SELECT * FROM tbTelsaLiaPlannerColors")
        ' Domkirken has no saved label, so the save button is disabled and clicking it must leave
        ' the table as it was.
        Find(Of ListBoxControl)("ListBoxControl1").SelectedItem = "Domkirken"
        Assert.False(Find(Of SimpleButton)("SimpleButton3").Enabled)
        Click("SimpleButton3")
        Assert.Equal(saved, Rows("LP SYNCH.MDB", "SELECT * FROM tbTelsaLiaPlannerColors"))
    End Sub

    ''' <summary>
    ''' The default event length is saved only when a length is chosen; the check box writes "1" on
    ''' and "" off.
    ''' </summary>
    <Fact>
    Public Sub DefaultEventLength_IsSaved_AndSynchronisationIsSwitchedOnAndOff()
        ' A saved label for Kapellet lets synchronisation switch on later in this test; without
        ' one it is refused, as the next test shows.
        Open(linkSql:="INSERT INTO tbTelsaLiaPlannerColors VALUES ('" & Kapellet & "', 16711680, '" & Konsert & "')")
        LogIn("demo", "demo")
        ShowPage(4)
        Dim minutes = Find(Of ComboBox)("ComboBox1")
        ' The test expects the saved default length, 70, to be selected at start.
        Assert.Equal("70", minutes.SelectedItem)
        ' With no length chosen the saved one stays.
        minutes.SelectedIndex = -1
        Click("SimpleButton4")
        Assert.Equal("70", Rows("LP SYNCH.MDB", "SELECT DefaultLength FROM tbTelsaLiaPlannerDefaultTimeLength"))
        Assert.Single(_Answerer.Messages)
        _Answerer.Messages.Clear()
        minutes.SelectedItem = "90"
        Click("SimpleButton4")
        Assert.Equal("90", Rows("LP SYNCH.MDB", "SELECT DefaultLength FROM tbTelsaLiaPlannerDefaultTimeLength"))
        ' The first click turns synchronisation on and the second turns it off. Rows gives "" when
        ' the row is gone or its value is empty.
        Click(Find(Of CheckEdit)("CheckEdit1"))
        Assert.Equal("1", Rows("system.mdb", "SELECT pValue FROM tbOptions WHERE pName='SynchWithTelsaLiaPlanner'"))
        Click(Find(Of CheckEdit)("CheckEdit1"))
        Assert.Equal("", Rows("system.mdb", "SELECT pValue FROM tbOptions WHERE pName='SynchWithTelsaLiaPlanner'"))
        Assert.Empty(_Answerer.Messages)
    End Sub

    ''' <summary>Synchronisation stays off, with its message, while a matching location has no label.</summary>
    <Fact>
    Public Sub Synchronisation_IsRefusedWhileAMatchingLocationHasNoLabel()
        ' The test expects the refusal message, an unchecked box, the locations page (page 4)
        ' brought to front and no option saved.
        Open()
        LogIn("demo", "demo")
        Click(Find(Of CheckEdit)("CheckEdit1"))
        Assert.Equal({"Color Label is not selected for Kapellet"}, _Answerer.Messages)
        Assert.False(Find(Of CheckEdit)("CheckEdit1").Checked)
        Assert.Same(Page(4), Find(Of XtraTabControl)("XtraTabControl1").SelectedTabPage)
        Assert.Equal("", Rows("system.mdb", "SELECT pValue FROM tbOptions WHERE pName='SynchWithTelsaLiaPlanner'"))
    End Sub

    ''' <summary>Ministers match contacts on "LastName, FirstName" exactly; the other buttons show everything.</summary>
    <Fact>
    Public Sub Lists_ShowMatchingAndAllLocationsMinistersAndContacts()
        ' This staff row's first name differs in case from the matching contact's, so matching on
        ' the exact "LastName, FirstName" text leaves it out.
        Open(planSql:="INSERT INTO tbStaff VALUES ('PB', 'per', 'Berg')")
        LogIn("demo", "demo")
        ShowPage(3)
        ' SimpleButton6 shows only the matches, and SimpleButton8 shows all ministers and
        ' contacts.
        Click("SimpleButton6")
        Assert.Equal({"Hansen, Kari", "Nordmann, Ola"}, Items("ListBoxControl5"))
        Assert.Equal({"Hansen, Kari", "Nordmann, Ola"}, Items("ListBoxControl4"))
        Click("SimpleButton8")
        Assert.Equal({"Berg, per", "Hansen, Kari", "Nordmann, Ola"}, Items("ListBoxControl5"))
        Assert.Equal({"Nordmann, Ola", "Hansen, Kari", "Berg, Per"}, Items("ListBoxControl4"))
        ' After the reread, SimpleButton5 shows only the matching locations and SimpleButton7
        ' shows every church, including the new one.
        Execute("plan.mdb", "INSERT INTO tbChurches VALUES (3, 'Menighetshuset')")
        Click("SimpleButton9")
        ShowPage(2)
        Click("SimpleButton5")
        Assert.Equal({"Domkirken", "Kapellet"}, Items("ListBoxControl2"))
        Click("SimpleButton7")
        Assert.Equal({"Domkirken", "Kapellet", "Menighetshuset"}, Items("ListBoxControl2"))
        Assert.Equal({"Domkirken", "Kapellet"}, Items("ListBoxControl3"))
    End Sub

    ''' <summary>
    ''' Turning web publishing off hides the template box. A chosen template from another folder is
    ''' copied into the template folder, and only its file name is saved.
    ''' </summary>
    <Fact>
    Public Sub WebPublishing_IsSwitchedAndATemplateIsCopiedAndSaved()
        Open()
        LogIn("demo", "demo")
        ShowPage(5)
        Dim template = Find(Of CheckEdit)("CheckEdit3")
        ' At start the template box is shown and checked.
        Assert.True(template.Visible AndAlso template.Checked)
        Click(Find(Of CheckEdit)("CheckEdit2"))
        Assert.Equal("", Rows("system.mdb", "SELECT pValue FROM tbOptions WHERE pName='PublishToWeb'"))
        Assert.False(template.Visible)
        Click(Find(Of CheckEdit)("CheckEdit2"))
        Click(template)
        ' Rows gives just "1": exactly one of the two option rows exists, because a second row
        ' would add ";". The "|" added here makes the test expect "1|".
        Assert.Equal("1|", Rows("system.mdb", "SELECT pValue FROM tbOptions WHERE pName='PublishToWeb' OR pName='UseTemplatePublishingDetails'") & "|")
        Click(template)
        ' The file is made in the temp folder, outside _Folder, so the form has to copy it.
        Dim chosen As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".htm")
        File.WriteAllText(chosen, "<p>Mal</p>")
        ' The file dialog is answered as a user would: its file name box is filled in and Open is pressed.
        Dim fileDialog As FileDialog = Find(Of FileDialog)("OpenFileDialog1")
        ' Mono's file dialog opens on the desktop folder and stops at a message when it is missing.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
        ' choose answers only the dialog with the template title, through private fields of Mono's
        ' FileDialog. Using disposes this answerer after the click, so it sees only the dialog
        ' opened by SimpleButton12.
        Dim choose = Sub(fileName As String)
                         Using chooser As New DialogAnswerer(Sub(f)
                                                                 If f.Text <> "Select publishing template" Then Exit Sub
                                                                 GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(fileDialog).Text = fileName
                                                                 CType(GetType(FileDialog).GetField("openSaveButton", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(fileDialog), Button).PerformClick()
                                                             End Sub)
                             Click("SimpleButton12")
                         End Using
                     End Sub
        choose(chosen)
        ' Only the file name is saved, and the copy sits in _Folder under that name.
        Assert.Equal(Path.GetFileName(chosen), Rows("system.mdb", "SELECT pValue FROM tbOptions WHERE pName='PublishingTemplatePath'"))
        Assert.True(File.Exists(Path.Combine(_Folder, Path.GetFileName(chosen))))
        File.Delete(chosen)
        ' The template that already is in the template folder is saved as it is, with no copy question.
        _Answerer.Messages.Clear()
        ' template.htm comes from the sample data, so the form saves the name without copying and
        ' shows no message.
        choose(Path.Combine(_Folder, "template.htm"))
        Assert.Equal("template.htm", Rows("system.mdb", "SELECT pValue FROM tbOptions WHERE pName='PublishingTemplatePath'"))
        Assert.True(File.Exists(Path.Combine(_Folder, "template.htm")))
        Assert.Empty(_Answerer.Messages)
    End Sub

    <Fact>
    Public Sub SelectedUserLink_IsDeleted()
        ' Two links are inserted; deleting the second must leave only the first.
        Open(linkSql:="INSERT INTO tbTelsaLiaPlannerUsers (LWUserID, LWUserName, LPUserName) VALUES (1, 'Ola', 'demo'), (2, 'Kari', 'kari')")
        LogIn("demo", "demo")
        ShowPage(6)
        Dim grid = Find(Of DataGridView)("DataGridView1")
        ' With no row selected SimpleButton10 deletes nothing, so both rows stay.
        grid.ClearSelection()
        Click("SimpleButton10")
        Assert.Equal(2, grid.Rows.Count)
        _Answerer.Messages.Clear()
        grid.Rows(1).Selected = True
        Click("SimpleButton10")
        ' The confirmation is asked once and answered OK by Answer, which lets the delete go
        ' ahead.
        Assert.Equal({"Are you sure you want to delete this user link?"}, _Answerer.Messages)
        Assert.Equal("1|Ola|demo", Rows("LP SYNCH.MDB", "SELECT LWUserID, LWUserName, LPUserName FROM tbTelsaLiaPlannerUsers"))
        Assert.Equal(1, grid.Rows.Count)
    End Sub

    <Fact>
    Public Sub Diagnostics_FindLinksShowAndDeleteThePlannerEventAndMarkActionsDone()
        ' The event id is put both in the planner data and in link row 1. Link row 2 points to an
        ' id the planner lacks, and tbMainPlan gets a row with ID 2.
        Dim planner As String = "aaaa1111-2222-3333-4444-555566667777"
        File.WriteAllText(_Planner, File.ReadAllText(_Planner).Replace("<Events />", "<Events><PlannerEvent><Id>" & planner & "</Id><Subject>Høymesse</Subject><Start>2030-03-10T11:00:00</Start><End>2030-03-10T12:10:00</End><Resources><EventResource><Id>52361f08-b97d-4a46-81da-e6cc20fb9401</Id><Name>Domkirken</Name><Type>2</Type></EventResource></Resources></PlannerEvent></Events>"))
        Open(linkSql:="INSERT INTO tbTelsaLiaPlannerEvents VALUES (1, '" & planner & "', 1), (2, 'bbbb1111-2222-3333-4444-555566667777', 1); INSERT INTO tbTelsaLiaPlannerSyncedResources (ID, LWEventID, LPEventGuid) VALUES (1, 1, '" & planner & "')",
             planSql:="INSERT INTO tbMainPlan (ID, Date, Location) VALUES (2, '2030-03-17 00:00:00', 'Kapellet')")
        LogIn("demo", "demo")
        ShowPage(7)
        ' The start date is set before the sample events, so the searches include them.
        Find(Of DateTimePicker)("DateTimePicker1").Value = New Date(2030, 3, 1)
        ' Filtering on Domkirken finds one row; All is used for the following steps.
        Find(Of ComboBox)("ComboBox2").SelectedItem = "Domkirken"
        Click("Button2")
        Assert.Equal(1, Find(Of DataGridView)("DataGridView2").Rows.Count)
        Find(Of ComboBox)("ComboBox2").SelectedItem = "All"
        Click("Button2")
        Click("Button3")
        Dim doubles = Find(Of DataGridView)("DataGridView3")
        ' DataGridView3 must list link ids 1 and 2, and DataGridView5's first row must hold ID 2.
        Assert.Equal({1, 2}, doubles.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells(0).Value)))
        Assert.Equal(2, CInt(Find(Of DataGridView)("DataGridView5").Rows(0).Cells(0).Value))
        doubles.Rows(0).Selected = True
        ' Button5 shows the selected link's planner event, whose subject appears in TextBox1;
        ' Button6 marks that event as deleted in the planner data file.
        Click("Button5")
        Assert.Contains("Høymesse", Find(Of TextBox)("TextBox1").Text)
        Click("Button6")
        Assert.Contains("<Deleted>true</Deleted>", File.ReadAllText(_Planner))
        ' Button7 removes link 1 and its synced resource row, leaving link 2.
        Click("Button7")
        Assert.Equal("2", Rows("LP SYNCH.MDB", "SELECT ID FROM tbTelsaLiaPlannerEvents"))
        Assert.Equal("", Rows("LP SYNCH.MDB", "SELECT ID FROM tbTelsaLiaPlannerSyncedResources"))
        ' Button8 sets Success to True on the action row.
        Click("Button8")
        Assert.Equal("True", Rows("LP SYNCH.MDB", "SELECT Success FROM tbTelsaLiaPlannerActions"))
    End Sub

    <Fact>
    Public Sub Start_ShowsCaptions_AndExitCloses()
        ' The form title, the page captions and the button captions are checked as the start shows
        ' them, before login.
        Open()
        Assert.Equal("TelsaLia Worship - Medarbeideren synkronisering", _Form.Text)
        Assert.Equal({"Pålogging", "Lokaler", "Logg inn", "Avslutt"}, {Page(0).Text, Page(2).Text, Find(Of SimpleButton)("SimpleButton1").Text, Find(Of SimpleButton)("SimpleButton2").Text})
        ' The exit button must close and dispose the form.
        Click("SimpleButton2")
        Assert.True(_Form.IsDisposed)
    End Sub

    ''' <summary>
    ''' The form goes first, then the answerer and the planner. The folder is deleted last, after
    ''' the form that used its files is gone, and Delete with True removes its contents too.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If _Form IsNot Nothing Then _Form.Dispose()
        _Answerer.Dispose()
        StopPlanner()
        If Directory.Exists(_Folder) Then Directory.Delete(_Folder, True)
    End Sub
End Class
