Imports System.IO
Imports System.Reflection
Imports DBUtilsMan
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports Microsoft.Win32
Imports TelsaLia.Planner.Syncronize.LabSakSetup
Imports Xunit

''' <summary>The Saksbehandler setup form (002) as its start shows it, on a LabSak database and the planner stand-in's sample data.</summary>
Public Class LabSakSetupTests
    Inherits SetupFormTests
    Implements IDisposable

    ''' <summary>
    ''' LabSak gets three locations and two groups, but the tests find only Domkirken and Kapellet
    ''' among the planner's locations and only Barnekor among its groups, so Menighetshuset and
    ''' Menighetsråd exist on the LabSak side only.
    ''' </summary>
    Private Const Sample As String = "INSERT INTO tbMSteder VALUES ('Domkirken'), ('Kapellet'), ('Menighetshuset'); INSERT INTO tbUtvalg VALUES ('Barnekor'), ('Menighetsråd')"
    ' Location and label ids of stubs/PlannerServices/sample.xml
    Private Const Domkirken As String = "52361f08-b97d-4a46-81da-e6cc20fb9401", Kapellet As String = "c7ce4fbf-a576-4d98-b064-19a3dabebe95"
    ''' <summary>
    ''' Id of the planner label shown second for Kapellet; a saved colour row holds a location id, a
    ''' colour number and a label id, in that order, as the Rows check in MatchingLocation shows.
    ''' </summary>
    Private Const Konsert As String = "332f9feb-a5da-4344-8ac1-b21b0ada3ebd"
    ''' <summary>
    ''' xUnit builds a new instance for each test, so this initialiser gives every test its own
    ''' fresh copy of the planner sample data, and Dispose stops the server again.
    ''' </summary>
    Private ReadOnly _Planner As String = StartPlanner()
    ''' <summary>
    ''' Made before any form opens, so its timer already answers every message box that login or
    ''' synchronisation shows, each with OK, and keeps their texts in order in Messages.
    ''' </summary>
    Private ReadOnly _Answerer As New DialogAnswerer(DialogResult.OK)
    ''' <summary>
    ''' Set by Open and read by Rows, so Rows can only be called after Open.
    ''' </summary>
    Private _LabSak As String

    ''' <summary>Makes the LabSak and user databases, sets the registry values that name them and shows the form.</summary>
    Private Sub Open(ByVal labsakSql As String)
        ' The form upper-cases the users' connection string, so it names its file relative to the working folder.
        Dim folder As String = Path.GetFullPath("LABSAKTEST")
        ' CreateDirectory does nothing when the folder already exists, so a rerun reuses it and
        ' the copies below overwrite the older files.
        Directory.CreateDirectory(folder)
        _LabSak = Path.Combine(folder, "labsak.mdb")
        ' Splitting on the double quote and taking element 1 keeps the text between the first two
        ' quotes of the string NewDatabase returns; that text, with backslashes turned into
        ' slashes, is the file copied to labsak.mdb.
        File.Copy(NewDatabase(labsakSql).Split(""""c)(1).Replace("\", "/"), _LabSak, True)
        ' The users database gets a single user row, which the login test later finds as the first
        ' item of CheckedListBoxControl1.
        File.Copy(NewDatabase("INSERT INTO tbSlsUsers VALUES (1, 'Ola Nordmann')").Split(""""c)(1).Replace("\", "/"), Path.Combine(folder, "USERS.MDB"), True)
        ' These values must be written before the form is built and shown; they name the provider
        ' and the folder that holds labsak.mdb and USERS.MDB.
        Registry.SetValue("HKEY_CURRENT_USER\Software\Fenlatia Data AS\TelsaLia Saksbehandler\Settings", "Provider", "Microsoft.Jet.OLEDB.4.0")
        Registry.SetValue("HKEY_CURRENT_USER\Software\Fenlatia Data AS\TelsaLia Saksbehandler\Settings", "Datasource", folder)
        ' The relative LABSAKTEST path here matches the folder made from the working folder above.
        Registry.SetValue("HKEY_CURRENT_USER\Software\Fenlatia Data AS\TelsaLia Login Manager\Settings", "DNS", "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=LABSAKTEST\USERS.MDB")
        ' The base class keeps the form in _Form, and its Find, Click and Page helpers reach the
        ' controls through it.
        _Form = New XtraFormSetup()
        ' Load reads the version of TelsaLia.Planner.Syncronize.dll in Application.StartupPath, the test host's folder here.
        Dim noDll As Threading.ThreadExceptionEventHandler = Sub(s, e) Assert.IsType(Of FileNotFoundException)(e.Exception)
        ' The handler is attached only while Show runs, so it checks exceptions raised during load
        ' and nothing later.
        AddHandler Application.ThreadException, noDll
        _Form.Show()
        RemoveHandler Application.ThreadException, noDll
    End Sub

    ''' <summary>The rows of a LabSak query, columns joined by | and rows by ;.</summary>
    Private Function Rows(ByVal sql As String) As String
        ' DBUtils gets only a Data Source part, so the connection names the database by the path
        ' of _LabSak alone.
        Dim table As DataTable = New DBUtils(False, "Data Source=" & _LabSak).LoadDataTable(sql)
        ' Two rows (a, 1) and (b, 2) give "a|1;b|2"; an empty table gives "", which the tests use
        ' to show that tbSettings holds no rows.
        Return String.Join(";", table.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
    End Function

    ''' <summary>
    ''' The three refusals must produce their messages in this order: empty user name, empty
    ''' password, wrong password.
    ''' </summary>
    <Fact>
    Public Sub LogIn_AsksForNameAndPasswordRefusesAWrongOneAndFillsTheListsOnTheRightOne()
        Open(Sample)
        LogIn("", "")
        LogIn("demo", "")
        LogIn("demo", "wrong")
        ' The later pages stay disabled while no login has succeeded; the last assertion shows
        ' them enabled after the right one.
        Assert.False(Page(2).PageEnabled)
        ' Pressing Enter in the password box must log in just as the button does.
        LogInWithEnter("demo", "demo")
        Assert.Equal({"Skriv inn brukernavn", "Skriv inn passord.", "Kunne ikke logge på din konto. Sjekk at brukernavn og passord er korrekt."}, _Answerer.Messages)
        Assert.Equal("Ola Nordmann", Page(1).Controls.Find("CheckedListBoxControl1", True).Cast(Of CheckedListBoxControl).Single().Items(0).ToString())
        ' ListBoxControl2 starts with every LabSak location, while ListBoxControl3 and
        ' ListBoxControl1 hold only the two the planner also has.
        Assert.Equal({"Domkirken", "Kapellet", "Menighetshuset"}, Items("ListBoxControl2"))
        Assert.Equal({"Domkirken", "Kapellet"}, Items("ListBoxControl3"))
        Assert.Equal({"Domkirken", "Kapellet"}, Items("ListBoxControl1"))
        Assert.Equal({"Barnekor", "Menighetsråd"}, Items("ListBoxControl5"))
        Assert.Equal({"Barnekor"}, Items("ListBoxControl4"))
        ' The organisations are read by reflection from a private field of the form, since the
        ' test has no control that lists them.
        Dim organisations = CType(GetType(XtraFormSetup).GetField("_LPOrganisations", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(_Form), TelsaLia.Planner.Syncronize.no.medarbeideren.Resources.ResourceItem())
        Assert.Equal({"Demo fellesråd", "Domkirken menighet"}, organisations.Select(Function(o) o.ResourceCaption))
        Assert.True(Page(2).PageEnabled AndAlso Page(3).PageEnabled AndAlso Page(4).PageEnabled)
    End Sub

    ''' <summary>A failing group query is reported once, and the planner's groups still load.</summary>
    <Fact>
    Public Sub LogIn_WithAFailingGroupQuery_StillLoadsThePlannerGroups()
        ' Dropping tbUtvalg after the inserts makes the LabSak group query fail at login.
        Open(Sample & "; DROP TABLE tbUtvalg")
        LogIn("demo", "demo")
        ' Exactly one message carries the query's name, so the error is shown once and not
        ' repeated.
        Assert.Single(_Answerer.Messages, Function(m) m.StartsWith("getLSGroups: "))
        Assert.Equal({"Barnekor"}, Items("ListBoxControl4"))
        Assert.True(Page(2).PageEnabled)
    End Sub

    <Fact>
    Public Sub MatchingLocation_ShowsItsLabelsAndSavesThePickedOne()
        Open(Sample)
        LogIn("demo", "demo")
        ShowPage(4)
        ' Selecting a location fills FlowLayoutPanel1 with one label control per planner label,
        ' each text starting with a space.
        Find(Of ListBoxControl)("ListBoxControl1").SelectedItem = "Kapellet"
        Dim labels = Find(Of FlowLayoutPanel)("FlowLayoutPanel1").Controls.Cast(Of LabelControl).ToList()
        Assert.Equal({" Gudstjeneste", " Konsert"}, labels.Select(Function(l) l.Text))
        ' Clicking the second label picks Konsert; SimpleButton3 then saves a single row with the
        ' location id, a colour number and that label's id.
        Click(labels(1))
        Click("SimpleButton3")
        Assert.Equal(Kapellet & "|16711680|" & Konsert, Rows("SELECT * FROM tbTelsaLiaPlannerColors"))
        ' Another location saves nothing until one of its labels is picked.
        Find(Of ListBoxControl)("ListBoxControl1").SelectedItem = "Domkirken"
        ' After a switch to another location, the save button stays disabled until a label is
        ' picked, and clicking it leaves the saved row as it was.
        Assert.False(Find(Of SimpleButton)("SimpleButton3").Enabled)
        Click("SimpleButton3")
        Assert.Equal(Kapellet & "|16711680|" & Konsert, Rows("SELECT * FROM tbTelsaLiaPlannerColors"))
    End Sub

    <Fact>
    Public Sub DefaultEventLength_IsShownAndSaved()
        ' The stored default of 45 minutes must come up as the combo's selected item.
        Open(Sample & "; INSERT INTO tbTelsaLiaPlannerDefaultTimeLength VALUES (45)")
        LogIn("demo", "demo")
        ShowPage(4)
        Dim minutes = Find(Of ComboBox)("ComboBox1")
        Assert.Equal("45", minutes.SelectedItem)
        minutes.SelectedItem = "90"
        ' SimpleButton4 saves the new value, so the table ends with the single value 90.
        Click("SimpleButton4")
        Assert.Equal("90", Rows("SELECT DefaultLength FROM tbTelsaLiaPlannerDefaultTimeLength"))
    End Sub

    <Fact>
    Public Sub Synchronisation_IsSwitchedOnAndOff()
        ' Both matching locations get a colour row, so switching synchronisation on raises no
        ' refusal message.
        Open(Sample & "; INSERT INTO tbTelsaLiaPlannerColors VALUES ('" & Domkirken & "', 255, 'a'), ('" & Kapellet & "', 16711680, 'b')")
        LogIn("demo", "demo")
        Click(Find(Of CheckEdit)("CheckEdit1"))
        ' Switching on writes one tbSettings row; switching off deletes it again, and no message
        ' is shown either way.
        Assert.Equal("SynchWithTelsaLiaPlanner|1|0", Rows("SELECT * FROM tbSettings"))
        Click(Find(Of CheckEdit)("CheckEdit1"))
        Assert.Equal("", Rows("SELECT * FROM tbSettings"))
        Assert.Empty(_Answerer.Messages)
    End Sub

    <Fact>
    Public Sub Lists_ShowMatchingAndAllLocationsAndGroups_RefreshAndClose()
        Open(Sample)
        LogIn("demo", "demo")
        ' A new planner group is added to the sample file after login; the group list shows it
        ' only once SimpleButton9 reloads.
        File.WriteAllText(_Planner, File.ReadAllText(_Planner).Replace("</Groups>", "<Resource><Id>" & Guid.NewGuid().ToString() & "</Id><Name>Seniorkor</Name><OrganisationId>935a043c-a43e-4f28-832e-4856ae8b5c37</OrganisationId></Resource></Groups>"))
        Click("SimpleButton9")
        Assert.Equal({"Barnekor", "Seniorkor"}, Items("ListBoxControl4"))
        ShowPage(3)
        ' On page 3, SimpleButton6 narrows the group list to matching groups and SimpleButton8
        ' shows them all again; on page 2, SimpleButton5 and SimpleButton7 do the same for
        ' locations.
        Click("SimpleButton6")
        Assert.Equal({"Barnekor"}, Items("ListBoxControl4"))
        Click("SimpleButton8")
        Assert.Equal({"Barnekor", "Seniorkor"}, Items("ListBoxControl4"))
        ShowPage(2)
        Click("SimpleButton5")
        Assert.Equal({"Domkirken", "Kapellet"}, Items("ListBoxControl2"))
        Click("SimpleButton7")
        Assert.Equal({"Domkirken", "Kapellet", "Menighetshuset"}, Items("ListBoxControl2"))
        ' SimpleButton2 closes the form, and the form is disposed afterwards.
        Click("SimpleButton2")
        Assert.True(_Form.IsDisposed)
    End Sub

    ''' <summary>Synchronisation stays off, with its message, unless both sides have locations, some match and each match has a label.</summary>
    <Theory>
    <InlineData("", "Ingen lokaler funnet i Telsalia Saksbehandler, vennligst registrer et eller flere lokaler")>
    <InlineData("INSERT INTO tbMSteder VALUES ('Menighetshuset')", "Du har ingen matchende lokaler i TelsaLia Saksbehandler og Medarbeideren")>
    <InlineData(Sample & "; INSERT INTO tbTelsaLiaPlannerColors VALUES ('" & Domkirken & "', 255, 'a')", "Color Label is not selected for Kapellet")>
    Public Sub Synchronisation_IsRefusedWithoutMatchingLabelledLocations(ByVal labsakSql As String, ByVal message As String)
        ' The three cases are no LabSak locations at all, locations that do not match, and a match
        ' left without a label.
        Open(labsakSql)
        LogIn("demo", "demo")
        Click(Find(Of CheckEdit)("CheckEdit1"))
        ' Only that one message is shown, the check box goes back to unchecked and tbSettings
        ' stays empty.
        Assert.Equal({message}, _Answerer.Messages)
        Assert.False(Find(Of CheckEdit)("CheckEdit1").Checked)
        Assert.Equal("", Rows("SELECT * FROM tbSettings"))
    End Sub

    ''' <summary>A location's saved colour picks the label of that colour; a location without one shows none.</summary>
    <Fact>
    Public Sub LabelColourLookup_ShowsTheSavedLabelOfTheSelectedLocation()
        ' Only Kapellet gets a saved colour row, so Domkirken has no label to show.
        Open(Sample & "; INSERT INTO tbTelsaLiaPlannerColors VALUES ('" & Kapellet & "', 16711680, 'b')")
        LogIn("demo", "demo")
        ShowPage(4)
        Dim list = Find(Of ListBoxControl)("ListBoxControl1")
        list.SelectedItem = "Kapellet"
        ' LabelControl14 shows the text of the label belonging to the selected location's saved
        ' colour row, with its leading space.
        Assert.Equal(" Konsert", Find(Of LabelControl)("LabelControl14").Text)
        list.SelectedItem = "Domkirken"
        Assert.Equal("", Find(Of LabelControl)("LabelControl14").Text)
    End Sub

    ''' <summary>
    ''' The answerer's timer is disposed here as well, so it does not go on answering dialogs opened
    ''' by the next test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' _Form is still Nothing when Open failed before creating the form.
        If _Form IsNot Nothing Then _Form.Dispose()
        _Answerer.Dispose()
        StopPlanner()
    End Sub
End Class
