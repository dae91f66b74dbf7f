' Runs the setup login. The button handler checks the entered credentials, resolves the SSO
' address and gets a user GUID from checkSSO. It then has resolveContext pick a planner context,
' derive the web-service URLs, fetch the top organisation, and store its id and the INI path. Only
' after that succeeds are the remaining tabs enabled and the check boxes set from rows of the
' tbOptions table. Whether those rows come from a SQL database or a Jet file is decided once from
' the registry while the form's fields are initialised. The Jet file path is read from the INI
' file found during context resolution, so the option readers depend on that order.
Imports System.Text
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.Utils

Imports System.IO

Imports log4net

Partial Public Class XtraFormMain
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' The logger is named after the declaring type, found through reflection, so the log4net
    ''' configuration can filter this form's debug output by class name.
    ''' </summary>
    Private Shared ReadOnly log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' Binds to the ANSI Win32 profile reader. It copies at most nSize - 1 characters plus a
    ''' terminator into the StringBuilder and returns the number of characters copied.
    ''' </summary>
    Private Declare Function GetPrivateProfileStringA Lib "kernel32" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, ByVal nSize As Int32, ByVal lpFileName As String) As Int32
    ''' <summary>
    ''' Sent with every GetTopLevelOrg call as the application identifier expected by the resources
    ''' service.
    ''' </summary>
    Private _ApplicationGuid As New Guid("C2F38915-7F6A-4FFB-AD8E-E25DD0D39DD6")
    Private _UserName As String
    Private _PassWord As String
    Private _LWIniFile As String
    ''' <summary>
    ''' Field initialisers run in declaration order when the form is constructed, so this registry
    ''' check completes before the connection string below is built from its result.
    ''' </summary>
    Private _VersionIsSQL As Boolean = VersionIsSQL()
    ''' <summary>
    ''' Holds Nothing for non-SQL installs, which is why the option readers only use this field on
    ''' their SQL branch.
    ''' </summary>
    Private _SQLConnectionString As String = If(_VersionIsSQL, getSQLConnectionString(), Nothing)
    ''' <summary>
    ''' Set to True while SimpleButton1_Click sets the check boxes from stored values, and reset to
    ''' False at the end of that handler.
    ''' </summary>
    Private mbEatCheckEvent As Boolean
    ''' <summary>
    ''' Filled by resolveDNS from the DNS service's SSO entry.
    ''' </summary>
    Private _SsoURL As String
    ''' <summary>
    ''' This and the resources URL are both set by resolveServerAddress from one context address.
    ''' The resources URL is then assigned to the resources service proxy in resolveContext.
    ''' </summary>
    Private _PlannerEventsURL As String
    Private _PlannerResourcesURL As String
    ''' <summary>
    ''' The name of the chosen context, shown in Label7 after a successful login.
    ''' </summary>
    Private _sContextName As String
    Private _CurrentUserGUID As Guid
    ''' <summary>
    ''' The planner user id from the chosen context, which is sent to GetTopLevelOrg.
    ''' </summary>
    Private _PlannerUserGUID As Guid

    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TextEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CheckEdit1 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents TextEdit2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SimpleButton9 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CheckEdit2 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents DataGridView8 As System.Windows.Forms.DataGridView
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents SimpleButton11 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton12 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents CheckEdit3 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

    ''' <summary>
    ''' Returns the literal "None" when the section or key is missing, so callers get a non-empty
    ''' string even then. Values of 256 characters or more come back truncated to 255.
    ''' </summary>
    Private Function ReadINI(ByVal Section As String, ByVal Key As String, ByVal File As String) As String
        Dim sRet As New StringBuilder(256)
        Dim sDefault = "None"

        Call GetPrivateProfileStringA(Section, Key, sDefault, sRet, sRet.Capacity, File)
        Return sRet.ToString()
    End Function

    ''' <summary>
    ''' Tries the current-user registry hive first and the local-machine hive second, and appends
    ''' the login credentials to the stored value. If the local-machine lookup throws, a message box
    ''' is shown and the function ends without a Return, so the result is Nothing.
    ''' </summary>
    Private Function getSQLConnectionString() As String 'used if LW Setup is for SQL
        Try
            Dim szConnectionString As String = String.Empty
            Dim srKey As RegistryKey
            Try
                ' If the subkey is missing, GetValue throws and the exception is swallowed. If
                ' only the value is missing, the result is Nothing. Either way Len is 0, and the
                ' LocalMachine key is tried below.
                srKey = Registry.CurrentUser.OpenSubKey("Software\Fenlatia Data AS\TelsaLia Worship\Settings\Databases", False)
                szConnectionString = srKey.GetValue("DNS")
                srKey.Close()
                ' Appending only when a value was found keeps the length at zero when nothing was
                ' found, which is what sends control to the local-machine lookup.
                If Len(szConnectionString) > 0 Then szConnectionString = szConnectionString & ";UID=TelsaLia; Pwd=YOUR_PASSWORD;"
            Catch ex As Exception
            End Try
            'if the SQL string could not be obtained form the weird current user key, then get it from the local machine...
            Try
                If Len(szConnectionString) = 0 Then
                    srKey = Registry.LocalMachine.OpenSubKey("Software\Fenlatia Data AS\TelsaLia Worship\Settings\Databases", False)
                    szConnectionString = srKey.GetValue("DNS")
                    szConnectionString = szConnectionString & ";UID=TelsaLia; Pwd=YOUR_PASSWORD;"
                    srKey.Close()
                End If
                Return szConnectionString
            Catch ex As Exception
                MsgBox("Error in getSQLConnectionString: " & ex.Message, MsgBoxStyle.Critical)
            End Try
        Catch
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when the DNS service call finished without an exception. On failure the
    ''' error is logged and shown, and _SsoURL keeps whatever value it already had.
    ''' </summary>
    Private Function resolveDNS() As Boolean
        Dim bResolved As Boolean, szSsoUrl As String
        Dim szFailReason As String = String.Empty
        Try
            If log.IsDebugEnabled Then log.Debug("XtraFormMain: resolveDNS is starting...")
            Dim oDNSService As New com.mylabora.DNS.Service
            szSsoUrl = oDNSService.GetServerAddress("SSO", szFailReason)
            _SsoURL = szSsoUrl
            If log.IsDebugEnabled Then log.Debug("XtraFormMain: DNSService.GetServerAddress SSO = " & szSsoUrl)
            If log.IsDebugEnabled Then log.Debug("XtraFormMain: resolveDNS is finished with success...")
            bResolved = True
        Catch ex As Exception
            log.Debug("Error in resolveDNS: " & ex.Message)
            MsgBox("resolveDNS: " & ex.Message)
        End Try
        Return bResolved
    End Function

    Private Function resolveServerAddress(ByVal ServerIsapi As String) As Boolean
        _PlannerEventsURL = ServerIsapi.Replace("RO/ServerIsapi.dll/bin", "WS/EventsService.asmx")
        If log.IsDebugEnabled Then log.Debug("Resolved EventsServiceAddress: " & _PlannerEventsURL)

        _PlannerResourcesURL = ServerIsapi.Replace("RO/ServerIsapi.dll/bin", "WS/ResourcesService.asmx")
        If log.IsDebugEnabled Then log.Debug("Resolved ResourcesServiceAddress: " & _PlannerResourcesURL)
        Return True
    End Function

    ''' <summary>
    ''' Two routes lead to a context. If a top organisation GUID was saved, exactly one context in
    ''' that organisation is expected: zero or several end the login with False, and an exception
    ''' falls through to the general route. The general route lists every context for the user and
    ''' shows a picker when there are several. The return value is True only after the general route
    ''' succeeds and the top organisation is fetched and saved, or when the saved route resolves its
    ''' addresses.
    ''' </summary>
    Private Function resolveContext(ByVal currentUserGuid As Guid) As Boolean

        Dim oContextService As New contextLookup.ContextService
        Dim oFSelectContext As New fSelectContext
        Dim topOrgId As Guid
        Dim bRet As Boolean
        Dim bResolved As Boolean
        Dim oUserContext As contextLookup.UserContext = Nothing
        Dim serverIsApi As String
        Dim oResourcesService As New no.medarbeideren.Resources.ResourcesService
        ' An empty result means no organisation has been saved yet, or the read failed, and either
        ' way the saved-context route is skipped.
        Dim szSynchTopOrgGUID As String = readSavedLWSetting("SynchTopOrgGUID")
        Dim oTopOrg As no.medarbeideren.Resources.OrganizationWithAddress

        Dim oContextsForUser() As contextLookup.UserContext

        If szSynchTopOrgGUID.Length > 0 Then
            ' The saved value comes from Guid.ToString, which has no braces, so they are added
            ' here. This line sits outside the Try, so a malformed stored value throws
            ' FormatException up to the click handler's catch.
            topOrgId = New Guid("{" & szSynchTopOrgGUID & "}")
            Try

                oContextsForUser = oContextService.GetAvailableContextsForUserInTopOrg(currentUserGuid, topOrgId)
                If oContextsForUser.Length > 1 Then
                    MsgBox("More than ONE context returned returned from ContextService.GetAvailableContextsForUserInTopOrg. Please contact support.", MsgBoxStyle.Critical)
                    If log.IsDebugEnabled Then log.Debug("More than ONE context returned returned from ContextService.GetAvailableContextsForUserInTopOrg.")
                    Return False
                End If
                If oContextsForUser.Length = 0 Then
                    MsgBox("You have no access-rights in saved context. Setup will not log you on.")
                    Return False
                End If

                oUserContext = oContextsForUser(0)
                ' Only the first address of the context is used to build the service URLs.
                serverIsApi = oUserContext.ContextAddresses(0)
                _sContextName = oUserContext.ContextName
                _PlannerUserGUID = oUserContext.PlannerUserId
                ' Returning here bypasses the top-organisation block at the end of this method. On
                ' this route the organisation is not fetched or saved again, _LWIniFile is not
                ' assigned by this call, and the picker form is not disposed.
                If resolveServerAddress(serverIsApi) Then
                    ' This second lookup only decides whether the context-switch button is shown,
                    ' which happens when the user has more than one context overall.
                    oContextsForUser = oContextService.GetAvailableContextsForUser(currentUserGuid)
                    If oContextsForUser.Length > 1 Then SimpleButton11.Visible = True
                    Return True
                End If
            Catch ex As Exception
                If log.IsDebugEnabled Then log.Debug("Exception executing ContextService.GetAvailableContextsForUserInTopOrg: " & ex.Message)
            End Try
        End If

        Try
            oContextsForUser = oContextService.GetAvailableContextsForUser(currentUserGuid)
            If oContextsForUser.Length > 1 Then
                ' Binds the whole context array to the picker, and the ContextName property
                ' supplies the visible text of each entry.
                oFSelectContext.ComboBox1.DataSource = oContextsForUser
                oFSelectContext.ComboBox1.DisplayMember = "ContextName"
                oFSelectContext.ShowDialog()
                ' If the picker is cancelled, bRet stays False, the block below is skipped, and
                ' the method returns False.
                If oFSelectContext.DialogResult = Windows.Forms.DialogResult.OK Then
                    oUserContext = CType(oFSelectContext.ComboBox1.SelectedItem, contextLookup.UserContext)
                    If resolveServerAddress(oUserContext.ContextAddresses(0)) Then
                        _sContextName = oUserContext.ContextName
                        _PlannerUserGUID = oUserContext.PlannerUserId
                        SimpleButton11.Visible = True
                        bRet = True
                    End If
                End If
            Else
                ' This branch is reached for zero contexts as well as one. With zero, indexing (0)
                ' throws, the exception is logged below, and bRet stays False.
                If resolveServerAddress(oContextsForUser(0).ContextAddresses(0)) Then
                    _PlannerUserGUID = oContextsForUser(0).PlannerUserId
                    _sContextName = oContextsForUser(0).ContextName
                    bRet = True
                End If
            End If

        Catch ex As Exception
            If log.IsDebugEnabled Then log.Debug("Exception executing ContextService.GetAvailableContextsForUser: " & ex.Message)
        End Try

        ' _LWIniFile is assigned only here, after a context is chosen. The INI reads in
        ' currentSynchSetting, readLWOption and the template path depend on it, so resolveContext
        ' must succeed before them. Saving the top organisation makes the next login take the
        ' saved-context path above.
        If bRet Then
            ' The proxy must point at the URL derived from the chosen context before
            ' GetTopLevelOrg is called.
            oResourcesService.Url = _PlannerResourcesURL
            Try
                oTopOrg = oResourcesService.GetTopLevelOrg(_UserName, _PassWord, _ApplicationGuid, _PlannerUserGUID)
                _LWIniFile = resolveLWIniPath()
                SaveLWSetting("SynchTopOrgGUID", oTopOrg.Id.ToString)
                bResolved = True
            Catch ex As Exception
                MsgBox("Error in resolveContext: " & ex.Message)
            End Try
        End If
        oFSelectContext.Dispose()
        Return bResolved
    End Function

    ''' <summary>
    ''' Runs the login sequence in a fixed order: input checks, DNS, SSO, context, readData, and
    ''' then setting up the controls. Each stage runs only if the one before it succeeded, except
    ''' resolveDNS, whose result is not checked.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Try
            Dim szUserName As String = TextEdit1.Text
            Dim szPassWord As String = TextEdit2.Text
            ' The credentials are stored before the empty-input checks, because resolveContext
            ' later reads them from these fields for GetTopLevelOrg.
            _UserName = szUserName
            _PassWord = szPassWord
            'first do controls of UserName and Password
            If Len(szUserName) = 0 Then
                MsgBox(My.Resources.UIResources.EnterUserName, MsgBoxStyle.Information)
                Exit Sub
            End If
            If Len(szPassWord) = 0 Then
                MsgBox(My.Resources.UIResources.EnterPassword, MsgBoxStyle.Information)
                Exit Sub
            End If
            Cursor.Current = Cursors.WaitCursor
            LabelControl18.Visible = True
            LabelControl18.Refresh()
            resolveDNS()

            If _VersionIsSQL AndAlso log.IsDebugEnabled Then
                ' Masks the user name and password before logging by plain text replacement. Every
                ' occurrence of "TelsaLia" is replaced, so "UID=TelsaLia" logs as "UID=UN", and
                ' the password text logs as "PW". This only happens for SQL installs at debug
                ' level.
                Dim stripConnect As String = _SQLConnectionString
                stripConnect = stripConnect.Replace("TelsaLia", "UN")
                stripConnect = stripConnect.Replace("YOUR_PASSWORD", "PW")
                log.Debug("XtraFormMain.SimpleButton1_Click: _SQLConnectionString: " & stripConnect)
            End If
            'then SSO
            Dim CurrentUserGuid As Guid = checkSSO(szUserName, szPassWord)
            If CurrentUserGuid = Guid.Empty Then
                If log.IsDebugEnabled Then log.Debug("XtraFormMain: checkSSO returned no valid user...")
                MsgBox(My.Resources.UIResources.LogOnRejected, MsgBoxStyle.Exclamation)
                ' Exit Try jumps past the handler, so the wait cursor and status label are still reset.
                Exit Try
            Else
                _CurrentUserGUID = CurrentUserGuid
            End If
            'then resolve context
            If resolveContext(CurrentUserGuid) Then
                Label7.Text = _sContextName
                Label7.Visible = True
                LabelControl5.Text = szUserName
                If readData(szUserName, szPassWord) Then
                    ' Raised while the check boxes below are set from stored values. It is cleared
                    ' on every path after the Try.
                    mbEatCheckEvent = True
                    ' Only tab pages 2 to 7 are unlocked here, which needs at least eight pages in
                    ' XtraTabControl1 or Item throws. Pages 0 and 1 are left as they are.
                    XtraTabControl1.TabPages.Item(2).PageEnabled = True
                    XtraTabControl1.TabPages.Item(3).PageEnabled = True
                    XtraTabControl1.TabPages.Item(4).PageEnabled = True
                    XtraTabControl1.TabPages.Item(5).PageEnabled = True
                    XtraTabControl1.TabPages.Item(6).PageEnabled = True
                    XtraTabControl1.TabPages.Item(7).PageEnabled = True
                    'set default length
                    Dim nDefaultTimeDur, nItemCount, i As Integer
                    nDefaultTimeDur = readDefaultTimeLength()
                    ' Scans the duration list for the first item equal to the stored default. For
                    ' example, with items 15, 30 and 60 and a default of 30, index 1 is selected.
                    ' If nothing matches, the selection is left unchanged.
                    nItemCount = ComboBox1.Items.Count - 1
                    For i = 0 To nItemCount
                        If ComboBox1.Items.Item(i) = nDefaultTimeDur Then
                            ComboBox1.SelectedIndex = i
                            Exit For
                        End If
                    Next
                    ' Disabling the login button after success stops this sequence from running a
                    ' second time on the same form.
                    SimpleButton1.Enabled = False
                    SimpleButton9.Visible = True
                    If currentSynchSetting() Then
                        CheckEdit1.CheckState = CheckState.Checked
                    End If
                    ' The template controls are shown only when both PublishToWeb and
                    ' UseTemplatePublishingDetails are "1". In every other case they are hidden.
                    If readLWOption("PublishToWeb") = True Then
                        CheckEdit2.CheckState = CheckState.Checked
                        If readLWOption("UseTemplatePublishingDetails") = True Then
                            CheckEdit3.CheckState = CheckState.Checked
                            Label8.Visible = True
                            Label9.Visible = True
                            SimpleButton12.Visible = True
                            WebBrowser1.Visible = True
                            Dim TemplatePathonly As String = readSavedLWSetting("PublishingTemplatePath")
                            ' The two parts are joined with no separator, so the INI TemplatePath
                            ' value must end with one. For example, "C:\Templates\" and "a.htm"
                            ' give "C:\Templates\a.htm". A missing INI key puts "None" in front of
                            ' the path, and the File.Exists check then decides.
                            Dim TemplatePath As String = ReadINI("Files", "TemplatePath", _LWIniFile) & TemplatePathonly
                            If File.Exists(TemplatePath) Then
                                WebBrowser1.Navigate(TemplatePath)
                                Label9.Text = TemplatePath
                            End If
                        Else
                            CheckEdit3.Visible = False
                            Label8.Visible = False
                            Label9.Visible = False
                            SimpleButton12.Visible = False
                            WebBrowser1.Visible = False
                        End If
                    Else
                        CheckEdit3.Visible = False
                        Label8.Visible = False
                        Label9.Visible = False
                        SimpleButton12.Visible = False
                        WebBrowser1.Visible = False
                    End If
                    ' CheckEdit1 is only enabled after its checked state has been set from the
                    ' stored option.
                    CheckEdit1.Enabled = True
                End If
            End If
        Catch ex As Exception
            MsgBox("SimpleButton1_Click: " & ex.Message)
        End Try
        LabelControl18.Visible = False
        Cursor.Current = Cursors.Default
        mbEatCheckEvent = False
    End Sub

    ''' <summary>
    ''' Reads the ConnectTo value from the current-user hive, falling back to the local-machine hive
    ''' when it is empty or unreadable. Only a value equal to "SQL" gives True. A missing key or
    ''' value, or any other text, gives False.
    ''' </summary>
    Private Function VersionIsSQL() As Boolean
        Dim bIsSQL As Boolean
        Dim srKey As RegistryKey
        Dim szConnectTo As String = String.Empty
        If log.IsDebugEnabled Then log.Debug("XtraFormMain.VersionIsSQL is starting...")
        Try
            srKey = Registry.CurrentUser.OpenSubKey("Software\Fenlatia Data AS\TelsaLia Worship\Settings\Databases", False)
            ' GetValue returns Object. Assigning it to a String converts it, and a missing value
            ' becomes Nothing, which Len treats as length 0.
            szConnectTo = srKey.GetValue("ConnectTo")
            srKey.Close()
            If log.IsDebugEnabled Then log.Debug("Returned ConnectTo from CurrentUser: '" & szConnectTo & "'")
        Catch ex As Exception
            If log.IsDebugEnabled Then log.Debug("Exception in VersionIsSQL: " & ex.Message & vbCrLf _
            & "CurrentUser Key missing? (Software\Fenlatia Data AS\TelsaLia Worship\Settings\Databases) Value: ConnectTo")
        End Try
        If Len(szConnectTo) = 0 Then 'then check local machine...
            If log.IsDebugEnabled Then log.Debug("Checking LocalMachine (Software\Fenlatia Data AS\TelsaLia Worship\Settings\Databases) Value: ConnectTo")
            Try
                srKey = Registry.LocalMachine.OpenSubKey("Software\Fenlatia Data AS\TelsaLia Worship\Settings\Databases", False)
                szConnectTo = srKey.GetValue("ConnectTo")
                If log.IsDebugEnabled Then log.Debug("Returned ConnectTo from LocalMachine: '" & szConnectTo & "'")
                If Len(szConnectTo) = 0 Then
                    bIsSQL = False
                Else
                    Select Case szConnectTo
                        Case "SQL" : bIsSQL = True
                        Case Else : bIsSQL = False
                    End Select
                End If
                srKey.Close()
            Catch ex As Exception
                If log.IsDebugEnabled Then log.Debug("Exception in VersionIsSQL: " & ex.Message & vbCrLf _
                & "LocalMachine Key missing? (Software\Fenlatia Data AS\TelsaLia Worship\Settings\Databases) Value: ConnectTo")
            End Try
        Else
            Select Case szConnectTo
                Case "SQL" : bIsSQL = True
                Case Else : bIsSQL = False
            End Select
        End If
        Return bIsSQL
    End Function

    ''' <summary>
    ''' Returns True only when the SynchWithTelsaLiaPlanner row exists and its pValue is "1". When
    ''' the row is missing it returns False. After an exception the message box is shown and the
    ''' function ends without a Return, so the result is the Boolean default, False.
    ''' </summary>
    Private Function currentSynchSetting() As Boolean 'read from tbOptions.pValue for pName = 'SynchWithTelsaLiaPlanner'
        Try
            Dim IniFile As String
            Dim DataSet1 As New DataSet
            Dim OleDbConnection1 As OleDbConnection
            Dim OleDbDataAdapter1 As OleDbDataAdapter
            Dim OleDbCommand1 As OleDbCommand
            Dim DataRow1 As DataRow
            Dim szConn As String
            Dim szSQL As String
            Select Case _VersionIsSQL
                Case Is = True
                    szConn = _SQLConnectionString
                Case Else
                    ' The Jet database path comes from the SystemFile key of the INI file located
                    ' in resolveContext, so this branch needs _LWIniFile to be set first. The path
                    ' is wrapped in double quotes so that paths containing spaces or semicolons
                    ' stay one value in the connection string.
                    IniFile = ReadINI("Files", "SystemFile", _LWIniFile)
                    szConn = "Data Source=" & """" & IniFile & """" & ";" _
                    & "Provider=Microsoft.Jet.OLEDB.4.0"
            End Select
            OleDbConnection1 = New OleDbConnection(szConn)
            szSQL = "SELECT pValue FROM tbOptions WHERE pName =" & " 'SynchWithTelsaLiaPlanner'"
            OleDbCommand1 = New OleDbCommand(szSQL, OleDbConnection1)
            OleDbDataAdapter1 = New OleDbDataAdapter(OleDbCommand1)
            ' Fill opens the connection itself when it is closed, and closes it again afterwards,
            ' so no explicit Open is needed.
            OleDbDataAdapter1.Fill(DataSet1)
            If DataSet1.Tables(0).Rows.Count > 0 Then
                DataRow1 = DataSet1.Tables(0).Rows.Item(0)
                ' pValue is an Object. Comparing it with "1" uses late binding, so a numeric 1 in
                ' the column also matches after conversion.
                Select Case DataRow1("pValue")
                    Case Is = "1" : Return True
                    Case Else : Return False
                End Select
            Else
                Return False
            End If
            Select Case _VersionIsSQL
                Case Is = True
                Case Else
                    OleDbConnection1.Close()
            End Select
        Catch ex As Exception
            MsgBox("currentSynchSetting: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' The connection string comes from getLWSystemConnectionString, not from _VersionIsSQL, and
    ''' here the SQLOLEDB provider text is what marks it as SQL. Returns an empty string when the
    ''' row is missing or the read fails, and resolveContext relies on that for SynchTopOrgGUID.
    ''' </summary>
    Private Function readSavedLWSetting(ByVal szSettingName As String) As String
        Dim bIsSQL As Boolean
        Dim OleDbConnection1 As OleDbConnection
        Dim DataSet1 As DataSet
        Dim DataRow1 As DataRow
        Dim szSQL As String = String.Empty
        DataSet1 = New DataSet
        Dim szLWConnectionString As String
        Dim szSetting As String = String.Empty
        ' The choice of SQL or Jet here depends only on whether the provider text appears in the
        ' returned string. InStr is 1-based and gives 0 when the text is absent.
        szLWConnectionString = getLWSystemConnectionString()
        If InStr(szLWConnectionString, "SQLOLEDB") > 0 Then
            bIsSQL = True
        Else
            bIsSQL = False
        End If
        OleDbConnection1 = New OleDbConnection(szLWConnectionString)
        Try
            szSQL = "SELECT pValue FROM tbOptions WHERE pName = ?"
            Dim OleDbCommand1 As New OleDbCommand(szSQL, OleDbConnection1)
            ' OLE DB binds the ? placeholder by position, so the parameter name is ignored. A
            ' Nothing setting name is sent as an empty string.
            OleDbCommand1.Parameters.AddWithValue("@pName", If(szSettingName, String.Empty))
            Dim OleDbDataAdapter1 As New OleDbDataAdapter(OleDbCommand1)
            OleDbDataAdapter1.Fill(DataSet1)
            If DataSet1.Tables(0).Rows.Count > 0 Then
                DataRow1 = DataSet1.Tables(0).Rows.Item(0)
                ' CStr throws on a DBNull pValue. The catch then shows its message, and the
                ' function returns the empty default.
                szSetting = CStr(DataRow1("pValue"))
            End If
        Catch ex As Exception
            MsgBox("Exception reading saved context...", MsgBoxStyle.Critical)
        End Try
        If Not bIsSQL Then
            OleDbConnection1.Close()
        End If
        Return szSetting
    End Function

    ''' <summary>
    ''' Works like currentSynchSetting, but the option name is bound as a parameter. It returns True
    ''' only for a stored "1", and False for a missing row or after an exception.
    ''' </summary>
    Private Function readLWOption(ByVal szOptionName As String) As Boolean
        Try
            Dim IniFile As String
            Dim DataSet1 As New DataSet
            Dim OleDbConnection1 As OleDbConnection
            Dim OleDbDataAdapter1 As OleDbDataAdapter
            Dim OleDbCommand1 As OleDbCommand
            Dim DataRow1 As DataRow
            Dim szConn As String
            Dim szSQL As String
            Select Case _VersionIsSQL
                Case Is = True
                    szConn = _SQLConnectionString
                Case Else
                    ' Like currentSynchSetting, the non-SQL branch reads the database path from
                    ' the INI file, so it needs _LWIniFile to be set by resolveContext first.
                    IniFile = ReadINI("Files", "SystemFile", _LWIniFile)
                    szConn = "Data Source=" & """" & IniFile & """" & ";" _
                    & "Provider=Microsoft.Jet.OLEDB.4.0"
            End Select
            OleDbConnection1 = New OleDbConnection(szConn)
            szSQL = "SELECT pValue FROM tbOptions WHERE pName = ?"
            OleDbCommand1 = New OleDbCommand(szSQL, OleDbConnection1)
            OleDbCommand1.Parameters.AddWithValue("@pName", If(szOptionName, String.Empty))
            OleDbDataAdapter1 = New OleDbDataAdapter(OleDbCommand1)
            OleDbDataAdapter1.Fill(DataSet1)
            If DataSet1.Tables(0).Rows.Count > 0 Then
                DataRow1 = DataSet1.Tables(0).Rows.Item(0)
                Select Case DataRow1("pValue")
                    Case Is = "1" : Return True
                    Case Else : Return False
                End Select
            Else
                Return False
            End If
            Select Case _VersionIsSQL
                Case Is = True
                Case Else
                    OleDbConnection1.Close()
            End Select
        Catch ex As Exception
            MsgBox("readOption: " & ex.Message)
        End Try
    End Function

End Class
