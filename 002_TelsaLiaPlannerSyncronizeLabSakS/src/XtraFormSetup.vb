' Connection strings are resolved from the registry and app settings while the form is being
' constructed, before any user action. Logging in is the entry point: the service addresses are
' looked up, the credentials are checked, and then readData caches the local and online locations
' and groups in fields and fills the list boxes. The colour, time-length and synchronisation
' handlers all assume that load has run, because they read the cached arrays and the stored
' credentials. Each stored setting is saved by deleting its row and inserting a new one, so a
' later read takes the first row it finds.
Imports System.Data.OleDb
Imports System.Text
Imports Microsoft.Win32

''' <summary>
''' Settings dialog. It logs in to the online service, compares local and online locations and
''' groups, and stores a colour label per matching location. It also saves the default event length
''' and the synchronisation switch. These live in tbTelsaLiaPlannerColors,
''' tbTelsaLiaPlannerDefaultTimeLength and tbSettings.
''' </summary>
Public Class XtraFormSetup

#Region " Private declarations "

    ''' <summary>
    ''' One logger is shared by all instances; most failures are logged only when debug level is on,
    ''' and the rest are shown in message boxes.
    ''' </summary>
    Private Shared log As log4net.ILog = _
log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' Fixed application identifier passed with each resources-service call made by this form,
    ''' including the label lookup.
    ''' </summary>
    Private _ApplicationGuid As New Guid("B5E3521C-5FAE-4186-9871-7BF4C45AB4E2")
    ''' <summary>
    ''' Credentials from the last login attempt are kept so later handlers can call the service
    ''' again without asking, such as the label lookup and the refresh button.
    ''' </summary>
    Private _UserName As String
    Private _PassWord As String
    ''' <summary>
    ''' Cached online locations. Later handlers map a displayed caption back to a ResourceId or
    ''' Organizationid by scanning this array, so it must be filled by readData first.
    ''' </summary>
    Private _LPLocations() As no.medarbeideren.Resources.ResourceItem
    Private _LPOrganisations() As no.medarbeideren.Resources.ResourceItem
    Private _LPContacts() As no.medarbeideren.Resources.ResourceItem
    Private _LWMinisters As List(Of LWMinister)
    Private _Users As List(Of LSUser)
    ''' <summary>
    ''' Cached local location names, ordered by name; used to rebuild the lists and as the first
    ''' check before synchronisation can be switched on.
    ''' </summary>
    Private _LSLocations As List(Of String)
    Private _LSUtvalg As List(Of String)
    Private _LPGroups() As no.medarbeideren.Resources.ResourceItem
    ''' <summary>
    ''' Field initialisers run in declaration order, so this flag is set before the next line reads
    ''' it to choose which registry key holds the case database settings.
    ''' </summary>
    Private _SetupFellesrd As Boolean = ReadFlrAppSetting()
    Private _LabsakConnectionstring As String = getLabsakConnectionString()
    Private _UserDbConnectionstring As String = GetUserDBConnectionString()
    ''' <summary>
    ''' Set to True while the login handler fills in the controls, and reset after it.
    ''' </summary>
    Private mbEatCheckEvent As Boolean

    ''' <summary>
    ''' The three service addresses are filled by resolveDNS; they stay Nothing until a login
    ''' attempt has run.
    ''' </summary>
    Private _SsoURL As String
    Private _PlannerEventsURL As String
    Private _PlannerResourcesURL As String

#End Region

#Region " Private functions "

    ''' <summary>
    ''' Win32 ANSI declaration for reading a value from an INI-style file into the supplied
    ''' StringBuilder buffer of nSize characters.
    ''' </summary>
    Private Declare Function GetPrivateProfileStringA Lib "kernel32" ( _
        ByVal lpApplicationName As String, ByVal lpKeyName As String, _
        ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, _
        ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Returns True only when the Fellesrd app setting equals "true" in any letter case. A missing
    ''' key makes ToString throw, which is caught, so the function returns its default False.
    ''' </summary>
    Private Function ReadFlrAppSetting() As Boolean
        Dim szFellesrd As String = String.Empty

        Try
            szFellesrd = Configuration.ConfigurationManager.AppSettings("Fellesrd").ToString
            ReadFlrAppSetting = (szFellesrd.ToUpper = "TRUE")
        Catch exc As Exception
            If log.IsDebugEnabled Then
                log.Debug("XtraFormSetup.ReadFlrAppSetting: " & exc.Message)
            End If
        End Try
    End Function

    ''' <summary>
    ''' Looks for the connection template under the current user first and under the local machine
    ''' only if that gave nothing. The login and password tokens are filled in before the string is
    ''' returned.
    ''' </summary>
    Private Function GetUserDBConnectionString() As String
        Try
            Dim strConnection As String = String.Empty
            Dim objRegKey As RegistryKey
            Try
                ' A missing key makes OpenSubKey return Nothing and GetValue throw; the empty
                ' catch lets the local-machine lookup below run instead.
                objRegKey = Registry.CurrentUser.OpenSubKey("Software\Fenlatia Data AS\TelsaLia Login Manager\Settings", False)
                strConnection = CType(objRegKey.GetValue("DNS"), String)
                objRegKey.Close()
                If Len(strConnection) > 0 Then
                    ' The whole string is upper-cased before the tokens are replaced, so tokens in
                    ' any letter case in the registry value are matched.
                    strConnection = strConnection.ToUpper.Replace("%USER_ID%", "telsalia").Replace("%PASSWORD%", "YOUR_DB_PASSWORD")
                End If
            Catch exc1 As Exception
                'Do nothing
            End Try
            'If no registrystring for current user read for local machine
            Try
                If Len(strConnection) = 0 Then
                    ' Unlike the branch above, the length is not checked before ToUpper, so a
                    ' missing key or value here throws, shows the message and yields Nothing.
                    objRegKey = Registry.LocalMachine.OpenSubKey("Software\Fenlatia Data AS\TelsaLia Login Manager\Settings", False)
                    strConnection = CType(objRegKey.GetValue("DNS"), String)
                    strConnection = strConnection.ToUpper.Replace("%USER_ID%", "telsalia").Replace("%PASSWORD%", "YOUR_DB_PASSWORD")
                    objRegKey.Close()
                End If

                Return strConnection
            Catch objExc2 As Exception
                MsgBox("Error in getUserDBConnectionString: " & objExc2.Message & vbCrLf & "Det mangler kritiske nøkler i Windows Registry:" & vbCrLf & "Software\Fenlatia Data AS\TelsaLia Login Manager\Settings", MsgBoxStyle.Critical)
                Return Nothing
            End Try
        Catch objExc As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds an OLE DB connection string from the Provider, Datasource and, for SQL Server,
    ''' Catalog values. Returns an empty string when neither the current-user key nor the
    ''' local-machine key gives a known provider.
    ''' </summary>
    Private Function getLabsakConnectionString() As String
        Dim strConnection As String = String.Empty
        Dim szLabsakRegKey As String
        Dim szFellesrdRegKey As String
        Dim szProvider As String = String.Empty
        Dim szDataSource As String = String.Empty
        Dim szCatalog As String = String.Empty
        Dim szRegKey As String = String.Empty

        szLabsakRegKey = "Software\Fenlatia Data AS\TelsaLia Saksbehandler\Settings"
        szFellesrdRegKey = "Software\Fenlatia Data AS\TelsaLia Fellesråd\Settings"

        Try
            'Reset Connection string
            getLabsakConnectionString = String.Empty
            If log.IsDebugEnabled Then
                log.Debug("XtraFormSetup: Entry into getLabsakConnectionString")
            End If
            'Read Registrykey
            If _SetupFellesrd Then
                szRegKey = szFellesrdRegKey
            Else
                szRegKey = szLabsakRegKey
            End If
            Try
                Dim objRegistryKey As RegistryKey = Registry.CurrentUser.OpenSubKey(szRegKey, False)
                szProvider = objRegistryKey.GetValue("Provider").ToString
                szDataSource = objRegistryKey.GetValue("Datasource").ToString
                ' Only the SQL Server provider needs a catalog, so the Catalog value is read only
                ' in that case and a missing Catalog does not break a Jet setup.
                If szProvider.ToUpper = "SQLOLEDB.1" Then
                    szCatalog = objRegistryKey.GetValue("Catalog").ToString
                End If
                objRegistryKey.Close()
            Catch objExc2 As Exception
                If log.IsDebugEnabled Then
                    log.Debug("XtraFormSetup.getLabsakConnectionString: Provider is missing?" & vbCrLf & _
                    objExc2.Message)
                End If
            End Try

            If Len(szProvider) > 0 Then
                Select Case szProvider.ToUpper
                    Case "MICROSOFT.JET.OLEDB.4.0"
                        ' Datasource is treated as a folder here. For example, a Datasource of
                        ' C:\Data gives Data Source=C:\Data\labsak.mdb with C:\Data\system.mdw as
                        ' the workgroup file.
                        strConnection = "Provider=" & szProvider & ";Jet OLEDB:System database=" & szDataSource & "\system.mdw;Data Source=" & szDataSource & "\labsak.mdb;User ID=telsalia;Password=YOUR_DB_PASSWORD;"
                    Case "SQLOLEDB.1"
                        strConnection = "Provider=" & szProvider & ";Data Source=" & szDataSource & ";Initial Catalog=" & szCatalog & ";User ID=telsalia; Pwd=YOUR_DB_PASSWORD;"
                    ' An unknown provider only logs here and leaves strConnection empty, so the
                    ' local-machine lookup below is still tried.
                    Case Else
                        If log.IsDebugEnabled Then
                            log.Debug("XtraFormSetup.getLabsakConnectionString: Provider is missing...")
                        End If
                End Select
            End If
        Catch objExc As Exception
            If log.IsDebugEnabled Then
                log.Debug("XtraFormSetup.getLabsakConnectionString Entry 1: " & objExc.Message)
            End If
        End Try

        Try
            'If no registrystring for current user read for local machine
            If Len(strConnection) = 0 Then
                Try
                    Dim objRegistryKey As RegistryKey = Registry.LocalMachine.OpenSubKey(szRegKey, False)
                    szProvider = CType(objRegistryKey.GetValue("Provider"), String)
                    szDataSource = objRegistryKey.GetValue("Datasource").ToString
                    If szProvider.ToUpper = "SQLOLEDB.1" Then
                        szCatalog = objRegistryKey.GetValue("Catalog").ToString
                    End If
                    objRegistryKey.Close()
                Catch objExc As Exception
                    If log.IsDebugEnabled Then
                        log.Debug("XtraFormSetup.getLabsakConnectionString Entry 1B: " & objExc.Message)
                    End If
                End Try

                If Len(szProvider) > 0 Then
                    Select Case szProvider.ToUpper
                        Case "MICROSOFT.JET.OLEDB.4.0"
                            strConnection = "Provider=" & szProvider & ";Jet OLEDB:System database=" & szDataSource & "\system.mdw;Data Source=" & szDataSource & "\labsak.mdb;User ID=telsalia;Password=YOUR_DB_PASSWORD;"
                        Case "SQLOLEDB.1"
                            strConnection = "Provider=" & szProvider & ";Data Source=" & szDataSource & ";Initial Catalog=" & szCatalog & ";User ID=telsalia; Pwd=YOUR_DB_PASSWORD;"
                        Case Else
                            MsgBox("Ukjent nøkkel funnet i Windows Registry...", MsgBoxStyle.Critical)
                    End Select
                End If
            End If
            ' Assigned outside the inner branches, so the result is the empty string when both
            ' lookups failed.
            getLabsakConnectionString = strConnection
        Catch objExc As Exception
            MsgBox("Error in getLabSakConnectionString: " & objExc.Message & vbCrLf & "Kritiske nøkler for TelsaLia Saksbehandler mangler i Windows Registry.", MsgBoxStyle.Critical)
            If log.IsDebugEnabled Then
                log.Debug("XtraFormSetup.getLabsakConnectionString Entry 2: " & objExc.Message)
            End If
        End Try

    End Function

    ''' <summary>
    ''' True only when the ConnectTo value is exactly "SQL" (case-sensitive). A missing key or value
    ''' gives False through the inner catch.
    ''' </summary>
    Private Function VersionIsSQL() As Boolean
        Try
            Try
                Dim bAnswer As Boolean
                Dim szAnswer As String
                Dim objRegKey As RegistryKey

                objRegKey = Registry.LocalMachine.OpenSubKey("Software\Fenlatia Data AS\TelsaLia Worship\Settings\Databases", False)
                szAnswer = objRegKey.GetValue("ConnectTo")
                If Len(szAnswer) = 0 Then
                    bAnswer = False
                Else
                    Select Case szAnswer
                        Case "SQL"
                            bAnswer = True
                        Case Else
                            bAnswer = False
                    End Select
                End If
                objRegKey.Close()
                VersionIsSQL = bAnswer

            Catch objExc As Exception
                VersionIsSQL = False
            End Try
        Catch objExc2 As Exception
            MsgBox("VersionIsSQL 2: " & objExc2.Message)
        End Try
    End Function

    ''' <summary>
    ''' Asks the lookup service for the single sign-on, events and resources addresses by name.
    ''' Returns True on success; on failure it shows a message and leaves the URLs as they were.
    ''' </summary>
    Private Function resolveDNS() As Boolean
        Dim szAnswer As String = String.Empty
        Try
            Dim ws_DNS As TelsaLia.Planner.Syncronize.com.mylabora.DNS.Service = New TelsaLia.Planner.Syncronize.com.mylabora.DNS.Service

            ' All three lookups share one call sequence, so a failure on any of them leaves the
            ' later URLs unchanged.
            _SsoURL = ws_DNS.GetServerAddress("SSO", szAnswer)
            _PlannerEventsURL = ws_DNS.GetServerAddress("PlannerEvents2", szAnswer)
            _PlannerResourcesURL = ws_DNS.GetServerAddress("PlannerResources2", szAnswer)
            resolveDNS = True
        Catch objExc As Exception
            MsgBox("resolveDNS: " & objExc.Message)
        End Try
    End Function

    Private Sub SimpleButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Try
            Dim TheUserName As String
            Dim ThePassWord As String
            Dim TheGuid As Guid

            TheUserName = TextEdit1.Text
            ThePassWord = TextEdit2.Text

            _UserName = TheUserName
            _PassWord = ThePassWord

            ' Both fields are stored before validation, so a rejected attempt still overwrites the
            ' remembered credentials.
            If Len(TheUserName) = 0 Then
                MsgBox("Skriv inn brukernavn", MsgBoxStyle.Information)
                Exit Sub
            End If
            If Len(ThePassWord) = 0 Then
                MsgBox("Skriv inn passord.", MsgBoxStyle.Information)
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor
            LabelControl18.Visible = True
            LabelControl18.Refresh()
            'Start 080409
            resolveDNS()

            TheGuid = checkSSO(TheUserName, ThePassWord)
            If TheGuid = Guid.Empty Then
                MsgBox("Kunne ikke logge på din konto. Sjekk at brukernavn og passord er korrekt.", MsgBoxStyle.Exclamation)
                ' Exit Try jumps to the cleanup lines after the block, so the wait label and
                ' cursor are still reset after a failed login.
                Exit Try
            End If
            'End 080409
            Me.LabelControl5.Text = TheUserName

            If readData(TheUserName, ThePassWord) Then
                mbEatCheckEvent = True
                ' The data tabs stay disabled until a login has loaded the cached lists that their
                ' handlers read.
                Me.XtraTabControl1.TabPages(2).PageEnabled = True
                Me.XtraTabControl1.TabPages(3).PageEnabled = True
                Me.XtraTabControl1.TabPages(4).PageEnabled = True

                'Set default time length
                Dim nLength As Integer = readDefaultTimeLength()
                ' Items are numeric strings and late binding compares them with the integer. For
                ' example, a stored 70 selects the item "70"; a returned 0 matches nothing and
                ' leaves the selection as it was.
                For nIndx As Integer = 0 To (Me.ComboBox1.Items.Count - 1)
                    If Me.ComboBox1.Items.Item(nIndx) = nLength Then
                        Me.ComboBox1.SelectedIndex = nIndx
                        Exit For
                    End If
                Next

                'Start 080409
                Me.SimpleButton1.Enabled = False
                Me.SimpleButton9.Visible = True

                ' The check state is set while CheckEdit1 is still disabled, so its CheckedChanged
                ' handler exits early and does not re-validate or re-save. It is enabled only
                ' after this.
                If currentSynchSetting() Then
                    Me.CheckEdit1.CheckState = CheckState.Checked
                End If
                Me.CheckEdit1.Enabled = True
                'End 080409

            End If
        Catch objExc As Exception
            MsgBox("SimpleButton1_Click: " & objExc.Message)
        End Try
        LabelControl18.Visible = False
        Cursor.Current = Cursors.Default
        mbEatCheckEvent = False
    End Sub

#Region " Settings... "
    ''' <summary>
    ''' True only when the first settings row for the synchronisation key holds "1". A missing row
    ''' means off, which matches how SaveSynchState stores off. On a query error a message is shown
    ''' and False is returned.
    ''' </summary>
    Private Function currentSynchSetting() As Boolean
        Dim dataset As New DataSet()
        Dim labsakConnection As New OleDbConnection(_LabsakConnectionstring)
        Dim szsqlString As String

        szsqlString = "SELECT [Value] FROM tbSettings WHERE [Key] = 'SynchWithTelsaLiaPlanner'"
        Dim Command As OleDbCommand = New OleDbCommand(szsqlString, labsakConnection)
        Dim ldAdapter As OleDbDataAdapter = New OleDbDataAdapter(Command)
        Try
            ' Fill opens and closes the connection itself when it is closed, so no explicit Open
            ' is needed here.
            ldAdapter.Fill(dataset)
            If dataset.Tables(0).Rows.Count > 0 Then
                Dim row As DataRow
                row = dataset.Tables(0).Rows(0)
                Select Case row("Value")
                    Case "1"
                        currentSynchSetting = True
                    Case Else
                        currentSynchSetting = False
                End Select
            Else
                currentSynchSetting = False
            End If
            labsakConnection.Close()
        Catch exc As Exception
            MsgBox("currentSynchSetting: " & exc.Message)
        End Try
    End Function

    ''' <summary>
    ''' Same rule as currentSynchSetting, but for any key. The key is passed as a positional OLE DB
    ''' parameter, and a Nothing name is sent as an empty string.
    ''' </summary>
    Private Function readLSOption(ByVal szOptionName As String) As Boolean
        Dim dataset As New DataSet()
        Dim labsakConnection As New OleDbConnection(_LabsakConnectionstring)
        Dim szsqlString As String

        szsqlString = "SELECT [Value] FROM tbSettings WHERE [Key] = ?"
        Dim Command As OleDbCommand = New OleDbCommand(szsqlString, labsakConnection)
        Command.Parameters.AddWithValue("?", If(szOptionName, String.Empty))
        Dim ldAdapter As OleDbDataAdapter = New OleDbDataAdapter(Command)
        Try
            ldAdapter.Fill(dataset)
            If dataset.Tables(0).Rows.Count > 0 Then
                Dim row As DataRow
                row = dataset.Tables(0).Rows(0)
                Select Case row("Value")
                    Case "1"
                        readLSOption = True
                    Case Else
                        readLSOption = False
                End Select
            Else
                readLSOption = False
            End If
            labsakConnection.Close()
        Catch exc As Exception
            MsgBox("readOption: " & exc.Message)
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Loads every list shown after login and caches the sources in fields. Returns True when all
    ''' steps finish; any exception shows a message and returns the default False. The controls are
    ''' only appended to, so callers that reload must clear them first.
    ''' </summary>
    Private Function readData(ByVal UserName As String, ByVal PassWord As String) As Boolean
        Try
            Dim szConnectionString As String = String.Empty

            szConnectionString = _UserDbConnectionstring
            ' start 070409
            _Users = New LSUsers(UserName, PassWord, szConnectionString).getLSUsers
            If _Users.Count > 0 Then
                For Each objUser As LSUser In _Users
                    Me.CheckedListBoxControl1.Items.Add(New DevExpress.XtraEditors.Controls.CheckedListBoxItem(objUser.UserName))
                Next
            End If
            ' end 070409

            szConnectionString = _LabsakConnectionstring

            'read Labsak locations
            _LSLocations = getLSLocations(szConnectionString)
            For Each szLoc As String In _LSLocations
                Me.ListBoxControl2.Items.Add(szLoc)
            Next

            ' getLPLocations returns an empty list after showing its own message, so a failed
            ' online call leaves the location lists empty.
            _LPLocations = getLPLocations(UserName, PassWord)
            For Each objLPLoc As no.medarbeideren.Resources.ResourceItem In _LPLocations
                Me.ListBoxControl3.Items.Add(objLPLoc.ResourceCaption)
                ' A location counts as matching when the names are equal ignoring case; the online
                ' caption is added. For example, local "Kirken" and online "KIRKEN" add "KIRKEN".
                ' Two local names differing only in case would add the same caption twice.
                For Each szLoc As String In _LSLocations
                    If UCase(szLoc) = UCase(objLPLoc.ResourceCaption) Then
                        Me.ListBoxControl1.Items.Add(objLPLoc.ResourceCaption)
                    End If
                Next
            Next

            'read Labsak location groups, used when saving calendarItems
            _LSUtvalg = getLSGroups(szConnectionString)
            For Each szGroup As String In _LSUtvalg
                Me.ListBoxControl5.Items.Add(szGroup)
            Next

            _LPGroups = getLPGroups(UserName, PassWord)
            For Each objLPGroup As no.medarbeideren.Resources.ResourceItem In _LPGroups
                Me.ListBoxControl4.Items.Add(objLPGroup.ResourceCaption)
            Next

            ' Cached only; unlike the other online lookups, a failure here leaves Nothing rather
            ' than an empty array.
            _LPOrganisations = getLPOrganizations(UserName, PassWord)
            Return True
        Catch objExc As Exception
            MsgBox("readData: " & objExc.Message)
        End Try

    End Function

#Region " Activate Synchronizing "
    ''' <summary>
    ''' Returns the Navn column sorted by name, or an empty list after a message if the query
    ''' fails. Callers iterate the result directly.
    ''' </summary>
    Private Function getLSGroups(ByVal ConnectionString As String) As List(Of String)
        Dim myDataset As New DataSet
        Dim alLSGroups As New List(Of String)

        Try
            Dim alTemp As New List(Of String)
            Dim objrecord As DataRow
            Dim szsql As String
            Dim objcon As OleDbConnection = New OleDbConnection(ConnectionString)

            szsql = "SELECT * FROM tbUtvalg ORDER BY Navn"
            Dim myCommand As OleDbCommand = New OleDbCommand(szsql, objcon)
            Dim myDataAdapter As OleDbDataAdapter = New OleDbDataAdapter(myCommand)
            myDataAdapter.Fill(myDataset)

            'Fill Locations array list
            For Each objrecord In myDataset.Tables(0).Rows
                ' A null Navn cannot convert to String and throws, so the catch returns an empty
                ' list instead of a partial one.
                alTemp.Add(objrecord.Item("Navn"))
            Next
            objcon.Close()
            ' The result is switched only after the whole loop has run, which is why a failure
            ' partway through never returns half a list.
            alLSGroups = alTemp
        Catch objExc As Exception
            MsgBox("getLSGroups: " & objExc.Message)
        Finally
            ' Set in Finally so the empty list from the declaration is returned on the error path
            ' as well.
            getLSGroups = alLSGroups

        End Try
    End Function

    ''' <summary>
    ''' Returns the Navn column sorted by name, or an empty list after a message if the query
    ''' fails. Callers iterate the result directly.
    ''' </summary>
    Private Function getLSLocations(ByVal ConnectionString As String) As List(Of String)
        Dim myDataset As New DataSet
        Dim alLSLocations As New List(Of String)

        Try
            Dim alTemp As New List(Of String)
            Dim objrecord As DataRow
            Dim szsql As String
            Dim objcon As OleDbConnection = New OleDbConnection(ConnectionString)

            szsql = "SELECT * FROM tbMSteder ORDER BY Navn"
            Dim myCommand As OleDbCommand = New OleDbCommand(szsql, objcon)
            Dim myDataAdapter As OleDbDataAdapter = New OleDbDataAdapter(myCommand)
            myDataAdapter.Fill(myDataset)

            'Fill Locations array list
            For Each objrecord In myDataset.Tables(0).Rows
                ' As in getLSGroups, one null name makes the whole result empty.
                alTemp.Add(objrecord.Item("Navn"))
            Next
            objcon.Close()
            alLSLocations = alTemp
        Catch objExc As Exception
            MsgBox("getLSLocations: " & objExc.Message)
        Finally
            getLSLocations = alLSLocations

        End Try
    End Function

    ''' <summary>
    ''' Returns an empty list after a message on any service error. The service URL is the one set
    ''' by resolveDNS.
    ''' </summary>
    Private Function getLPLocations(ByVal UserName As String, ByVal PassWord As String) As no.medarbeideren.Resources.ResourceItem()
        ' Starts as an empty array so callers can loop over the result even after a service error.
        Dim objReturn() As no.medarbeideren.Resources.ResourceItem = {}
        Try
            Dim ws As New no.medarbeideren.Resources.ResourcesService
            ws.Url = _PlannerResourcesURL

            objReturn = ws.GetLocations(UserName, PassWord, _ApplicationGuid)
        Catch objExc As Exception
            MsgBox("Error getting locations. " & objExc.Message, MsgBoxStyle.Exclamation)
        End Try
        getLPLocations = objReturn
    End Function

    ''' <summary>
    ''' Returns the online groups, or an empty array after a message on any service error.
    ''' </summary>
    Private Function getLPGroups(ByVal UserName As String, ByVal PassWord As String) As no.medarbeideren.Resources.ResourceItem()
        Dim objReturn() As no.medarbeideren.Resources.ResourceItem = {}
        Try
            Dim ws As New no.medarbeideren.Resources.ResourcesService

            ws.Url = _PlannerResourcesURL

            objReturn = ws.GetGroups(UserName, PassWord, _ApplicationGuid)
        Catch objExc As Exception
            MsgBox("Error getting organizations. " & objExc.Message, MsgBoxStyle.Exclamation)
        End Try
        getLPGroups = objReturn
    End Function

    Private Function getLPOrganizations(ByVal UserName As String, ByVal PassWord As String) As no.medarbeideren.Resources.ResourceItem()
        ' Starts as Nothing, so a failed call returns Nothing rather than an empty array.
        Dim objReturn() As no.medarbeideren.Resources.ResourceItem = Nothing

        Try
            Dim ws As New no.medarbeideren.Resources.ResourcesService

            ws.Url = _PlannerResourcesURL

            objReturn = ws.GetOrganizations(UserName, PassWord, _ApplicationGuid)
        Catch objExc As Exception
            MsgBox("Error getting organizations. " & objExc.Message, MsgBoxStyle.Exclamation)
        End Try
        getLPOrganizations = objReturn
    End Function

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the colour swatches for the selected matched location, then marks the swatch whose
    ''' colour is already saved for it. ListBoxControl1 holds online captions, so an exact caption
    ''' match finds the location.
    ''' </summary>
    Private Sub ListBoxControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxControl1.SelectedIndexChanged
        Dim wsResources As no.medarbeideren.Resources.ResourcesService = New no.medarbeideren.Resources.ResourcesService
        Try
            ' Clearing the list during a refresh also raises this event, so an empty list must end
            ' the handler before SelectedItem is read.
            If Me.ListBoxControl1.Items.Count = 0 Then
                Exit Sub
            End If

            wsResources.Url = _PlannerResourcesURL

            Dim szLoc As String = Me.ListBoxControl1.SelectedItem.ToString()
            Dim objLPLabel As Object
            Dim objLabels() As no.medarbeideren.Resources.LabelSerialized

            Me.FlowLayoutPanel1.Controls.Clear()
            ' This resets the preview, so a location with no saved colour shows no choice, and
            ' saving waits for a label of this location to be picked.
            Me.LabelControl14.BackColor = Me.LabelControl13.BackColor
            Me.LabelControl14.Text = ""
            Me.LabelControl14.Tag = Nothing
            Me.SimpleButton3.Enabled = False
            'First find Guid for selected location
            For Each objLPLoc As no.medarbeideren.Resources.ResourceItem In _LPLocations
                If objLPLoc.ResourceCaption = szLoc Then
                    'Find labels for this location
                    objLabels = Nothing
                    Try
                        ' Labels are requested by the location's organisation id. A failed call
                        ' leaves objLabels Nothing, and the loop then goes on to any later
                        ' location with the same caption.
                        objLabels = wsResources.GetLabels(Me._UserName, Me._PassWord, Me._ApplicationGuid, objLPLoc.Organizationid)
                    Catch exc As Exception
                        MsgBox("Exception in call Service.GetLabels: " & exc.Message & vbCrLf & "Location: " & szLoc & vbCrLf & "OrgGUID: " & objLPLoc.Organizationid.ToString, MsgBoxStyle.Critical)
                    End Try
                    If objLabels IsNot Nothing Then
                        For Each objLPLabel In objLabels
                            Dim objNewLabel As New DevExpress.XtraEditors.LabelControl
                            objNewLabel.Text = " " & objLPLabel.labelcaption
                            objNewLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
                            ' The service colour is an OLE colour value, so the swatch shows the
                            ' same colour and later compares against stored integers in the same
                            ' encoding.
                            objNewLabel.BackColor = System.Drawing.ColorTranslator.FromOle(CType(objLPLabel.Color, Integer))
                            ' The label id is kept as text in Tag; LabelHandler copies it to the
                            ' preview and the save handler stores it.
                            objNewLabel.Tag = objLPLabel.id.ToString
                            objNewLabel.Width = Me.FlowLayoutPanel1.Width - 30
                            objNewLabel.Height = 20
                            AddHandler objNewLabel.Click, AddressOf LabelHandler
                            Me.FlowLayoutPanel1.Controls.Add(objNewLabel)
                        Next
                        ' Stops at the first location with that caption whose labels were loaded,
                        ' so the panel is not filled twice.
                        Exit For
                    End If
                End If
            Next
            'Find Labelcolor for selected location
            Dim nColor As Integer = LabelColor(szLoc)

            ' Zero means no saved colour, so a saved black colour is not shown as selected. The
            ' stored value comes from ToWin32 and is compared with ToOle; for plain RGB colours
            ' both give R + G×256 + B×65536, so red is 255.
            If nColor > 0 Then
                For Each objLabel As DevExpress.XtraEditors.LabelControl In Me.FlowLayoutPanel1.Controls
                    If System.Drawing.ColorTranslator.ToOle(objLabel.BackColor) = nColor Then
                        Me.LabelControl14.BackColor = objLabel.BackColor
                        Me.LabelControl14.Text = objLabel.Text
                        Exit For
                    End If
                Next
            End If
        Catch exc As Exception
            MsgBox("ListBoxControl1_SelectedIndexChanged: " & exc.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the saved colour for a location caption by finding its online ResourceId and reading
    ''' the first matching colour row. It returns 0 when there is no connection string, no matching
    ''' location, no row or an error.
    ''' </summary>
    Private Function LabelColor(ByVal sLocation As String) As Integer
        Try
            Dim dataset As New DataSet()
            Dim objLP As no.medarbeideren.Resources.ResourceItem
            Dim szConnectionString As String = String.Empty
            Dim szsqlString As String
            szConnectionString = _LabsakConnectionstring
            If Len(szConnectionString) > 0 Then
                Dim myConnection As New OleDbConnection(szConnectionString)
                ' Opened explicitly, so Fill leaves it open and it is closed after the loop.
                myConnection.Open()
                For Each objLP In _LPLocations
                    If objLP.ResourceCaption = sLocation Then
                        szsqlString = "SELECT LPLabelColor FROM tbTelsaLiaPlannerColors WHERE LPLocationGuid='" & objLP.ResourceId.ToString & "'"
                        Dim myCommand As New OleDbCommand(szsqlString, myConnection)
                        Dim myDataAdapter As New OleDbDataAdapter(myCommand)
                        myDataAdapter.Fill(dataset)
                        If dataset.Tables(0).Rows.Count > 0 Then
                            Dim aktrow As DataRow
                            aktrow = dataset.Tables(0).Rows(0)
                            LabelColor = aktrow("LPLabelColor")
                        End If
                        Exit For
                    End If
                Next
                myConnection.Close()
            End If
        Catch exc As Exception
            MsgBox("LabelColor: " & exc.Message)
        End Try
    End Function

    ''' <summary>
    ''' Marks the clicked swatch and copies its text, colour and label id into the preview. Enabling
    ''' the save button here is what ties a save to an actual choice.
    ''' </summary>
    Private Sub LabelHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim objLabel As DevExpress.XtraEditors.LabelControl
            ' Each panel control is cast to LabelControl in this loop, so any other control type
            ' in the panel would throw here.
            For Each objLabel In Me.FlowLayoutPanel1.Controls
                objLabel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
            Next

            CType(sender, DevExpress.XtraEditors.LabelControl).BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
            Me.LabelControl14.Text = CType(sender, DevExpress.XtraEditors.LabelControl).Text
            Me.LabelControl14.BackColor = CType(sender, DevExpress.XtraEditors.LabelControl).BackColor
            Me.LabelControl14.Tag = CType(sender, DevExpress.XtraEditors.LabelControl).Tag
            Me.SimpleButton3.Enabled = True
        Catch exc As Exception
            MsgBox("LabelHandler: " & exc.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the preview colour and label id for the selected matched location. The existing row is
    ''' deleted first, so this path keeps one colour row per location id.
    ''' </summary>
    Private Sub SimpleButton3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimpleButton3.Click
        Try
            Dim szConnectionString As String = String.Empty
            Dim szsqlString As String
            Dim objLP As no.medarbeideren.Resources.ResourceItem
            Dim szLocation As String
            Dim nColor As Integer

            szConnectionString = _LabsakConnectionstring
            If Len(szConnectionString) > 0 Then
                ' With no selection SelectedItem is Nothing and ToString throws, which ends up in
                ' the message below.
                szLocation = Me.ListBoxControl1.SelectedItem.ToString
                Dim myConnection As New OleDbConnection(szConnectionString)
                myConnection.Open()
                For Each objLP In _LPLocations
                    If objLP.ResourceCaption = szLocation Then
                        szsqlString = "DELETE FROM tbTelsaLiaPlannerColors WHERE LPLocationGuid='" & objLP.ResourceId.ToString & "'"
                        Dim myCommand As New OleDbCommand(szsqlString, myConnection)
                        myCommand.CommandText = szsqlString
                        myCommand.ExecuteNonQuery()
                        ' Stored as a Win32 integer, which LabelColor and the swatch comparison
                        ' read back.
                        nColor = System.Drawing.ColorTranslator.ToWin32(Me.LabelControl14.BackColor)
                        szsqlString = "INSERT INTO tbTelsaLiaPlannerColors (LPLocationGuid,LPLabelColor, LPLabelID) VALUES ('" & objLP.ResourceId.ToString & "'," & nColor & ",?)"
                        myCommand = New OleDbCommand(szsqlString, myConnection)
                        myCommand.CommandText = szsqlString
                        ' Only the label id is passed as a parameter; its single positional ?
                        ' matches this one value.
                        myCommand.Parameters.AddWithValue("?", Me.LabelControl14.Tag.ToString)
                        myCommand.ExecuteNonQuery()
                        Exit For
                    End If
                Next
                myConnection.Close()
            End If
        Catch exc As Exception
            MsgBox("SimpleButton3_Click: " & exc.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the switch state after checking that synchronisation can be enabled. Setting Unchecked
    ''' inside the Checked branch raises this event again, so the nested call saves False and the
    ''' outer call then saves False a second time, with the same result.
    ''' </summary>
    Private Sub CheckEdit1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckEdit1.CheckedChanged
        Try
            Dim bSynch As Boolean
            ' The login handler sets the state while the control is disabled, so this guard keeps
            ' that load from being treated as a user change.
            If Not Me.CheckEdit1.Enabled Then
                Exit Sub
            End If
            ' An indeterminate state matches neither case, so bSynch stays False and off is saved.
            Select Case Me.CheckEdit1.CheckState

                Case CheckState.Checked
                    If CheckIfEnableToSynch() Then
                        bSynch = True
                    Else
                        Me.CheckEdit1.CheckState = CheckState.Unchecked
                        bSynch = False
                    End If

                Case CheckState.Unchecked
                    bSynch = False
            End Select

            SaveSynchState(bSynch)
        Catch exc As Exception
            MsgBox("CheckEdit1_CheckedChanged: " & exc.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Off is stored as a missing row rather than a "0" row. Both currentSynchSetting and
    ''' readLSOption read a missing row as False.
    ''' </summary>
    Private Function SaveSynchState(ByVal SynchState As Boolean) As Boolean
        Try
            Dim szsqlString As String

            szsqlString = "DELETE FROM tbSettings WHERE [Key]='SynchWithTelsaLiaPlanner'"
            Dim myConnection As New OleDbConnection(_LabsakConnectionstring)
            myConnection.Open()
            Dim myCommand As New OleDbCommand(szsqlString, myConnection)
            myCommand.CommandText = szsqlString
            myCommand.ExecuteNonQuery()

            If SynchState Then
                ' UserId 0 makes the setting apply to no particular user in this table.
                szsqlString = "INSERT INTO tbSettings ([Key],[Value],UserId) VALUES ('SynchWithTelsaLiaPlanner','1',0)"
                myCommand = New OleDbCommand(szsqlString, myConnection)
                myCommand.CommandText = szsqlString
                myCommand.ExecuteNonQuery()
            End If
            myConnection.Close()
        Catch exc As Exception
            MsgBox("SaveSynchState: " & exc.Message)
        End Try
    End Function

    ''' <summary>
    ''' Same delete-then-insert as SaveSynchState, for any key. Both statements use the same key as
    ''' their only positional parameter.
    ''' </summary>
    Private Function SaveLSOption(ByVal OptionValue As Boolean, ByVal szOptionName As String) As Boolean
        Try
            Dim szsqlString As String

            szsqlString = "DELETE FROM tbSettings WHERE [Key]=?"
            Dim myConnection As New OleDbConnection(_LabsakConnectionstring)
            myConnection.Open()
            Dim myCommand As New OleDbCommand(szsqlString, myConnection)
            myCommand.CommandText = szsqlString
            myCommand.Parameters.AddWithValue("?", If(szOptionName, String.Empty))
            myCommand.ExecuteNonQuery()

            If OptionValue Then
                szsqlString = "INSERT INTO tbSettings ([Key],[Value],UserId) VALUES (?,'1',0)"
                myCommand = New OleDbCommand(szsqlString, myConnection)
                myCommand.CommandText = szsqlString
                myCommand.Parameters.AddWithValue("?", If(szOptionName, String.Empty))
                myCommand.ExecuteNonQuery()
            End If
            myConnection.Close()
        Catch exc As Exception
            MsgBox("SaveOption: " & exc.Message)
        End Try
    End Function

    ''' <summary>
    ''' Checks in order that local locations exist, online locations exist, at least one location
    ''' matches, and every matched location has a non-zero saved colour. Each early exit shows a
    ''' message and returns the default False.
    ''' </summary>
    Private Function CheckIfEnableToSynch() As Boolean
        Dim bLocationOk As Boolean, bGroupOk As Boolean
        Dim sLocation As Object, nLocCount As Integer
        Dim nColor As Integer
        Dim bColorLabelOk As Boolean
        Dim szLocation As String

        Try

            If _LSLocations.Count = 0 Then
                MsgBox("Ingen lokaler funnet i Telsalia Saksbehandler, vennligst registrer et eller flere lokaler", MsgBoxStyle.Information)
                Exit Function
            End If

            bLocationOk = True
            If _LPLocations.Length = 0 Then
                MsgBox("Fant ingen lokaler i Medarbeideren", MsgBoxStyle.Information)
                Exit Function
            End If

            bGroupOk = True

            nLocCount = ListBoxControl1.Items.Count
            If nLocCount = 0 Then
                MsgBox("Du har ingen matchende lokaler i TelsaLia Saksbehandler og Medarbeideren", MsgBoxStyle.Information)
                Exit Function
            End If

            bColorLabelOk = True
            ' Uses the matched list as currently shown; a location removed from ListBoxControl1
            ' would not be checked.
            For Each sLocation In ListBoxControl1.Items
                szLocation = sLocation.ToString
                nColor = LabelColor(szLocation)
                If nColor = 0 Then
                    MsgBox("Color Label is not selected for " & szLocation, MsgBoxStyle.Information)
                    bColorLabelOk = False
                    ' Moves to the colour tab so the user can pick the missing label at once.
                    Me.XtraTabControl1.SelectedTabPage = Me.XtraTabControl1.TabPages(4)
                    Exit For
                End If
            Next

            CheckIfEnableToSynch = bLocationOk And bColorLabelOk And nLocCount > 0

        Catch exc As Exception
            MsgBox("CheckIfEnableToSynch: " & exc.Message)
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Keeps in the online group list only the local groups whose name equals an online group
    ''' caption, in local order. Like the location view, it narrows the display and changes no
    ''' stored data.
    ''' </summary>
    Private Sub SimpleButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton6.Click
        Try
            Dim objitem As Object
            Dim objLPGroup As no.medarbeideren.Resources.ResourceItem

            Me.ListBoxControl4.Items.Clear()
            For Each objitem In Me.ListBoxControl5.Items
                For Each objLPGroup In _LPGroups
                    If objLPGroup.ResourceCaption = objitem Then
                        Me.ListBoxControl4.Items.Add(objitem)
                        Exit For
                    End If
                Next
            Next
        Catch exc As Exception
            MsgBox("SimpleButton5_Click: " & exc.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows only the matched locations in both location lists. The full lists can be restored from
    ''' the cached fields with SimpleButton7.
    ''' </summary>
    Private Sub SimpleButton5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimpleButton5.Click
        Try
            Dim objitem As Object

            Me.ListBoxControl2.Items.Clear()
            Me.ListBoxControl3.Items.Clear()
            For Each objitem In Me.ListBoxControl1.Items
                Me.ListBoxControl2.Items.Add(objitem)
                Me.ListBoxControl3.Items.Add(objitem)
            Next
        Catch exc As Exception
            MsgBox("SimpleButton5_Click: " & exc.Message)
        End Try
    End Sub

#Region " Read and Save default time length for events "
    ''' <summary>
    ''' Reads the stored default length in minutes from the first row, or returns 70 when there is
    ''' no row or no connection string. On an error it shows a message and returns 0.
    ''' </summary>
    Private Function readDefaultTimeLength() As Integer
        Dim myDataset As New DataSet
        Dim nTimeLength As Integer = 70
        Dim szConnectionString As String = String.Empty
        Dim myConnection As New OleDbConnection
        Dim myCommand As OleDbCommand
        Dim myDataAdapter As OleDbDataAdapter
        Dim sqlString As String

        Try
            szConnectionString = _LabsakConnectionstring
            If Len(szConnectionString) > 0 Then
                myConnection = New OleDbConnection(szConnectionString)
                myConnection.Open()
                sqlString = "SELECT DefaultLength FROM tbTelsaLiaPlannerDefaultTimeLength"
                myCommand = New OleDbCommand(sqlString, myConnection)
                myDataAdapter = New OleDbDataAdapter(myCommand)
                myDataAdapter.Fill(myDataset)
                If myDataset.Tables(0).Rows.Count > 0 Then
                    Dim aktrow As DataRow
                    aktrow = myDataset.Tables(0).Rows(0)
                    nTimeLength = aktrow("DefaultLength")
                Else
                    'Set default time to 70 minutes
                    nTimeLength = 70
                End If
                myConnection.Close()
            End If
            readDefaultTimeLength = nTimeLength
        Catch exc As Exception
            MsgBox("readDefaultTimeLength: " & exc.Message)
        End Try
    End Function

    ''' <summary>
    ''' Saves the chosen default length by clearing the table and inserting one row, so
    ''' readDefaultTimeLength always finds the latest value as its first row.
    ''' </summary>
    Private Sub SimpleButton4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimpleButton4.Click
        Dim nTime As Integer
        Dim szConnectionString As String
        Dim sqlString As String
        Dim myConnection As OleDbConnection
        Dim myCommand As OleDbCommand

        Try
            szConnectionString = _LabsakConnectionstring
            If Len(szConnectionString) > 0 Then

                ' Items are "30" to "120" in steps of 5, so CInt succeeds once something is
                ' selected. It is read before the delete, so with no selection nothing is lost.
                nTime = CInt(Me.ComboBox1.SelectedItem.ToString())

                myConnection = New OleDbConnection(szConnectionString)
                myConnection.Open()

                'Delete the record
                sqlString = "DELETE FROM tbTelsaLiaPlannerDefaultTimeLength"
                myCommand = New OleDbCommand(sqlString, myConnection)
                myCommand.CommandText = sqlString
                myCommand.ExecuteNonQuery()

                sqlString = "INSERT INTO tbTelsaLiaPlannerDefaultTimeLength (DefaultLength) VALUES(" & nTime & ")"
                myCommand = New OleDbCommand(sqlString, myConnection)
                myCommand.CommandText = sqlString
                myCommand.ExecuteNonQuery()
                myConnection.Close()
            End If
        Catch exc As Exception
            MsgBox("SimpleButton4_Click: " & exc.Message)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Restores the full local and online location lists from the cached fields without calling the
    ''' service again.
    ''' </summary>
    Private Sub SimpleButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton7.Click
        Try
            Dim objLPLoc As no.medarbeideren.Resources.ResourceItem
            Dim szLoc As String

            Me.ListBoxControl2.Items.Clear()
            Me.ListBoxControl3.Items.Clear()
            For Each szLoc In _LSLocations
                Me.ListBoxControl2.Items.Add(szLoc)
            Next
            For Each objLPLoc In _LPLocations
                Me.ListBoxControl3.Items.Add(objLPLoc.ResourceCaption)
            Next
        Catch exc As Exception
            MsgBox("SimpleButton7_Click: " & exc.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Restores the full group lists from the cached fields. Online captions are trimmed here,
    ''' while readData adds them untrimmed.
    ''' </summary>
    Private Sub SimpleButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton8.Click
        Try
            Dim objLPGroup As no.medarbeideren.Resources.ResourceItem
            Dim szGroup As String

            Me.ListBoxControl4.Items.Clear()
            Me.ListBoxControl5.Items.Clear()
            For Each szGroup In _LSUtvalg
                Me.ListBoxControl5.Items.Add(szGroup)
            Next
            For Each objLPGroup In _LPGroups
                Me.ListBoxControl4.Items.Add(Trim(objLPGroup.ResourceCaption))
            Next
        Catch exc As Exception
            MsgBox("SimpleButton8_Click: " & exc.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Enter in the password box starts the login only when a password has been typed; the login
    ''' handler still checks the user name.
    ''' </summary>
    Private Sub TextEdit2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextEdit2.KeyPress
        Try
            If e.KeyChar = ControlChars.Cr Then
                If Len(Me.TextEdit2.Text) > 0 Then
                    Me.SimpleButton1.PerformClick()
                End If
            End If
        Catch exc As Exception
            MsgBox("TextEdit2_KeyPress: " & exc.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads all lists with the credentials from the last login. The lists are cleared first
    ''' because readData only appends.
    ''' </summary>
    Private Sub SimpleButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton9.Click
        Cursor.Current = Cursors.WaitCursor
        Try
            Me.ListBoxControl2.Items.Clear()
            Me.ListBoxControl5.Items.Clear()
            Me.ListBoxControl4.Items.Clear()
            Me.ListBoxControl3.Items.Clear()
            Me.ListBoxControl1.Items.Clear()
            Me.CheckedListBoxControl1.Items.Clear()
            readData(_UserName, _PassWord)
        Catch exc As Exception
            MsgBox("SimpleButton9_Click: " & exc.Message, MsgBoxStyle.Information)
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub CheckEdit2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Returns the session GUID from the sign-on service, or Guid.Empty when the service rejects
    ''' the user or the call fails. The caller treats Guid.Empty as a failed login.
    ''' </summary>
    Private Function checkSSO(ByVal sUserName As String, ByVal sPassWord As String) As Guid
        Dim wsSSO As TelsaLia.Planner.Syncronize.com.mylabora.wsu.SSO = New TelsaLia.Planner.Syncronize.com.mylabora.wsu.SSO
        ' Nothing for a Guid structure is Guid.Empty, which also stays the function's return value
        ' unless a non-empty GUID comes back.
        Dim objGuid As Guid = Nothing
        Try
            wsSSO.Url = _SsoURL
            objGuid = wsSSO.AuthUser(sUserName, sPassWord)
            If objGuid <> Guid.Empty Then
                checkSSO = objGuid
            End If
        Catch exc As Exception
            MsgBox("It seems that you are not online. You have to be connected to internet to log on to your user account.", MsgBoxStyle.Exclamation)
        End Try

    End Function

#End Region

    ''' <summary>
    ''' Shows the file version of the synchronisation DLL in the startup folder.
    ''' </summary>
    Private Sub XtraFormSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If log.IsDebugEnabled Then
            log.Debug("XtraForm.Load is running...")
        End If

        Dim applicationpath As String = System.Windows.Forms.Application.StartupPath
        Dim FullPath As String
        ' The DLL is expected next to the executable; FileVersionInfo throws if it is not there.
        FullPath = applicationpath & "\TelsaLia.Planner.Syncronize.dll"
        Dim myFvi As System.Diagnostics.FileVersionInfo

        myFvi = System.Diagnostics.FileVersionInfo.GetVersionInfo(FullPath)

        Me.Label2.Text = myFvi.FileVersion

    End Sub
End Class
