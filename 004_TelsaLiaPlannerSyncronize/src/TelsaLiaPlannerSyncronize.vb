' Pushes queued local changes to the remote planner's event and resource web services, then pulls
' planner changes back into the local plan. Callers construct the class from a session, call
' ValidateLicense, then call doLPSynch with a product id. The constructor fixes the connection
' strings and service addresses; for the LW product, resolveContext may replace the addresses and
' set the planner user that the resource lookups need. doLPSynch drains tbTelsaLiaPlannerActions
' one row at a time through ProcessAction or ProcessLabSakAction, which keep three local tables in
' step: the action queue, the event map and the synced-resource list. When the queue starts empty,
' validateLWEvents or validateLSEvents copy planner edits back, and LPHasChangedLWEvents reports
' whether any local data was overwritten.
Imports System.Text
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.IO
Imports Microsoft.Win32
Imports System.Windows.Forms

''' <summary>
''' Pushes queued local service changes from tbTelsaLiaPlannerActions to the planner web services,
''' and pulls date, time, location and minister changes back. Two products are handled, told apart
''' by comparing the product id with _LSProductGuid and _LWProductGuid. Their databases may be SQL
''' Server or Access, so most SQL is built in both dialects. ValidateLicense sets _User, which every
''' service call relies on.
''' </summary>
Public Class TelsaLiaPlannerSyncronize

#Region "Fields"
    ''' <summary>
    ''' Login name copied from the session in the constructor; ValidateLicense hands it to the cUser
    ''' it builds, together with _LWUserID.
    ''' </summary>
    Private _LWUserName As String
    Private _LWPassWord As String
    ''' <summary>
    ''' Product id from the session. getLWPlanConnectionString compares it with _LSProductGuid, and
    ''' ProcessLabSakAction passes it to CreateEvent and UpdateEvent.
    ''' </summary>
    Private _ProductGuid As Guid
    ''' <summary>
    ''' A value of 0 makes ValidateLicense refuse at once. With a SQL Server plan database, the LW
    ''' queue query also uses it to match the EventLabelID column.
    ''' </summary>
    Private _LWUserID As Integer
    Private _UserGuid As Guid
    ''' <summary>
    ''' Set only by resolveContext from the chosen context. getLWLocations, getLWOrganizations,
    ''' getLPContacts and GetTopLevelOrg send it, so those calls need resolveContext to have run
    ''' first.
    ''' </summary>
    Private _PlannerUserGUID As Guid
    ''' <summary>
    ''' Session connection string. doLPSynch opens it for the queue, event map, colour,
    ''' default-length and synced-resource tables. The substring SQLOLEDB marks it as SQL Server;
    ''' anything else is handled as an Access database.
    ''' </summary>
    Private _ConnectionString As String
    ''' <summary>
    ''' Path of the INI file. getLWPlanConnectionString, getLWSystemConnectionString and
    ''' createContentForWEBPublishing read file locations from its Files section.
    ''' </summary>
    Private _LWIniFile As String
    ''' <summary>
    ''' Connection string of the plan database that holds tbMainPlan or tbMøter. Most methods run
    ''' IsSQL on this string to pick the SQL dialect, even for statements that run on the session
    ''' connection.
    ''' </summary>
    Private _LWPlanConnectionString As String
    ''' <summary>
    ''' Connection string of the database that holds tbOptions. SaveLPContext and the read helpers
    ''' for saved context, settings and options use it.
    ''' </summary>
    Private _LWSystemConnectionString As String
    ''' <summary>
    ''' Stays Nothing until ValidateLicense accepts the user. Every service call reads LPUserName
    ''' and LPPassWord from it.
    ''' </summary>
    Private _User As cUser

    ''' <summary>
    ''' Values of the Action column in tbTelsaLiaPlannerActions.
    ''' </summary>
    Const LWActionNew As Integer = 1
    ''' <summary>
    ''' ProcessAction handles values 2 and 4 in one shared branch. ProcessLabSakAction has no branch
    ''' for them, so for that product they reach its Case Else message.
    ''' </summary>
    Const LWActionNewDetailPlan As Integer = 2
    Const LWActionEdit As Integer = 3
    Const LWActionEditDetailPlan As Integer = 4
    Const LWActionDelete As Integer = 5

    ''' <summary>
    ''' Set to True by checkLWEvent and checkLSEvent whenever a local date, time, location or
    ''' minister list is overwritten from the planner. This class never resets it, so it stays True
    ''' for the rest of the instance's life.
    ''' </summary>
    Private _LPHasChangedLWEvents As Boolean
    ''' <summary>
    ''' The three addresses are first filled by resolveDNS in the constructor. For the LW product,
    ''' resolveContext then replaces the events and resources addresses with ones taken from the
    ''' user's context.
    ''' </summary>
    Private _SSoURL As String
    Private _PlannerEventsURL As String
    Private _PlannerResourcesURL As String
    Private _LWProductGuid As Guid
    ''' <summary>
    ''' Set by checkSSO when the SSO call throws. ValidateLicense then returns without setting
    ''' _User.
    ''' </summary>
    Private _UserIsOffline As Boolean

    Private _LSProductGuid As Guid

    ''' <summary>
    ''' Win32 INI reader. It copies the value of Key in Section into the buffer, truncated to nSize
    ''' characters, or copies lpDefault when the key or file is missing.
    ''' </summary>
    Private Declare Ansi Function GetPrivateProfileStringA Lib "kernel32" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As System.Text.StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer

#End Region

#Region "Log4Net"

    ''' <summary>
    ''' One logger shared by all instances, named after this class. The many IsDebugEnabled checks
    ''' skip building message strings when debug logging is off.
    ''' </summary>
    Private Shared log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

#End Region

    ''' <summary>
    ''' Takes the values of the session that the starter builds, sets both product ids, resolves the
    ''' plan and system connection strings and the service addresses.
    ''' </summary>
    Public Sub New(ByVal session As LWSession)
        ' The session values must be copied before the two connection-string helpers run, because
        ' those helpers read _ProductGuid, _ConnectionString and _LWIniFile.
        _ConnectionString = session.ConnectionString
        _LWIniFile = session.LWIniFile
        _ProductGuid = session.ProductGuid
        _LWUserID = session.UserID
        _LWUserName = session.UserName
        ' Both product ids must be set before getLWPlanConnectionString, which compares
        ' _ProductGuid with _LSProductGuid. doLPSynch and the Process methods also use them to
        ' pick a product branch.
        _LSProductGuid = New Guid("B5E3521C-5FAE-4186-9871-7BF4C45AB4E2")
        _LWProductGuid = New Guid("C2F38915-7F6A-4FFB-AD8E-E25DD0D39DD6")
        _LWPlanConnectionString = getLWPlanConnectionString()
        _LWSystemConnectionString = getLWSystemConnectionString()
        ' Fills the service addresses. If the lookup throws, the addresses stay Nothing and the
        ' constructor carries on without any sign of it.
        resolveDNS()
    End Sub

    ''' <summary>
    ''' Tells SQL Server from Access only by looking for the provider name SQLOLEDB in the
    ''' connection string. InStr returns 0 when the text is not found. An empty string therefore
    ''' counts as Access.
    ''' </summary>
    Private Function IsSQL(ByVal sConString As String) As Boolean
        If InStr(sConString, "SQLOLEDB") > 0 Then
            IsSQL = True
        Else
            IsSQL = False
        End If
    End Function
    ''' <summary>
    ''' Asks the directory service for three addresses by key name, SSO, PlannerEvents2 and
    ''' PlannerResources2, and stores each one as it arrives. An exception leaves the remaining
    ''' addresses unset and returns False. The constructor ignores the result.
    ''' </summary>
    Private Function resolveDNS() As Boolean

        Dim ErrorDescription As String = String.Empty
        Dim SSoAddress As String
        Dim EventServiceAddress As String
        Dim ResourceServiceAddress As String
        Dim DNSServer As com.mylabora.DNS.Service

        Try
            DNSServer = New com.mylabora.DNS.Service()
            SSoAddress = DNSServer.GetServerAddress("SSO", ErrorDescription)
            _SSoURL = SSoAddress
            EventServiceAddress = DNSServer.GetServerAddress("PlannerEvents2", ErrorDescription)
            _PlannerEventsURL = EventServiceAddress
            ResourceServiceAddress = DNSServer.GetServerAddress("PlannerResources2", ErrorDescription)
            _PlannerResourcesURL = ResourceServiceAddress
            resolveDNS = True


        Catch ex As Exception

        End Try


    End Function
    ''' <summary>
    ''' Chooses the planner installation for the LW product and points both service addresses at it.
    ''' On the first run no top organisation is saved, so exactly one context for the user is
    ''' required, and its top organisation is then stored in tbOptions. Later runs use the stored id
    ''' and ask only for contexts inside that organisation. Each path returns True only when exactly
    ''' one context is found.
    ''' </summary>
    Private Function resolveContext() As Boolean

        Dim contextLookupService As New contextLookup.ContextService
        Dim userContexts As contextLookup.UserContext()
        Dim userContext As contextLookup.UserContext
        Dim contextAddress As String
        Dim resourceInTopOrgGuid As System.Guid
        Dim orgSearch As New no.medarbeideren.Resources.ResourcesService

        Dim szSavedTopOrgGUID As String
        ' Gives an empty string when tbOptions has no SynchTopOrgGUID row, which selects the
        ' first-run branch below.
        szSavedTopOrgGUID = readSavedContextGUID()

        If log.IsDebugEnabled Then
            log.Debug("resolveContext - szSavedTopOrgGUID: " & szSavedTopOrgGUID)
        End If

        If szSavedTopOrgGUID.Length > 0 Then
            ' SaveLPContext stores the GUID through ToString, which has no braces, so the braces
            ' are added back here before parsing.
            resourceInTopOrgGuid = New Guid("{" + szSavedTopOrgGUID + "}")
            Try
                userContexts = contextLookupService.GetAvailableContextsForUserInTopOrg(_User.LPUserGuid, resourceInTopOrgGuid)
                If log.IsDebugEnabled Then
                    log.Debug("Found contexts: " & userContexts.Length.ToString)
                End If

                ' More than one match is treated as fatal. When no context matches, neither If
                ' applies, the Try ends and the function returns its default False with no
                ' message.
                If userContexts.Length > 1 Then
                    MsgBox("More than one context is returned available for synchronization. This is a critical error. Plase contact support.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
                    Return False
                End If

                If userContexts.Length = 1 Then
                    userContext = userContexts(0)
                    If log.IsDebugEnabled Then
                        log.Debug("Used context: " & userContext.ContextName)
                    End If
                    contextAddress = userContext.ContextAddresses(0)
                    _PlannerUserGUID = userContext.PlannerUserId
                    ' Both service addresses come from the first address of the context. The path
                    ' segment RO/ServerIsapi.dll/bin is swapped for the web-service path, so an
                    ' address ending in RO/ServerIsapi.dll/bin ends in WS/EventsService.asmx
                    ' instead; the rest of the address is kept.
                    _PlannerEventsURL = contextAddress.Replace("RO/ServerIsapi.dll/bin", "WS/EventsService.asmx")

                    If log.IsDebugEnabled Then
                        log.Debug("Synching with EventsServiceAddress: " & _PlannerEventsURL)
                    End If

                    _PlannerResourcesURL = contextAddress.Replace("RO/ServerIsapi.dll/bin", "WS/ResourcesService.asmx")
                    If log.IsDebugEnabled Then
                        log.Debug("Synching with ResourcesServiceAddress: " & _PlannerResourcesURL)
                    End If

                    Return True

                End If

            Catch ex As Exception
                MsgBox("Exception resolving Context: " & ex.Message)
                If log.IsDebugEnabled Then
                    log.Debug("Exception resolving Context: " & ex.Message)
                End If

                Return False
            End Try
        Else
            ' First-run branch. It needs exactly one context: zero contexts and several contexts
            ' both get the message below.
            userContexts = contextLookupService.GetAvailableContextsForUser(_User.LPUserGuid)

            If userContexts.Length = 1 Then

                userContext = userContexts(0)
                If log.IsDebugEnabled Then
                    log.Debug("Used context: " & userContext.ContextName)
                End If
                contextAddress = userContext.ContextAddresses(0)
                _PlannerUserGUID = userContext.PlannerUserId
                _PlannerEventsURL = contextAddress.Replace("RO/ServerIsapi.dll/bin", "WS/EventsService.asmx")

                If log.IsDebugEnabled Then
                    log.Debug("Synching with EventsServiceAddress: " & _PlannerEventsURL)
                End If

                _PlannerResourcesURL = contextAddress.Replace("RO/ServerIsapi.dll/bin", "WS/ResourcesService.asmx")
                If log.IsDebugEnabled Then
                    log.Debug("Synching with ResourcesServiceAddress: " & _PlannerResourcesURL)
                End If

                ' GetTopLevelOrg must go to the resources service of the context just chosen, not
                ' the one from resolveDNS, so the address is set before the call.
                orgSearch.Url = _PlannerResourcesURL

                Try

                    Dim TopOrg As no.medarbeideren.Resources.OrganizationWithAddress = orgSearch.GetTopLevelOrg(_User.LPUserName, _User.LPPassWord, _LWProductGuid, _PlannerUserGUID)

                    ' Storing the top organisation makes every later run take the saved-GUID
                    ' branch and filter contexts by that organisation.
                    SaveLPContext("SynchTopOrgGUID", TopOrg.Id.ToString())

                    Return True

                Catch ex As Exception
                    ' On failure the message is shown and the function returns its default False,
                    ' so doLPSynch stops even though the addresses were already switched.
                    MsgBox("Error in resolveContext: " & ex.Message)
                End Try
            Else
                MsgBox("No context for syncronization is selected. Please contact your system administrator.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
                Return False
            End If

        End If


    End Function
    ''' <summary>
    ''' Saves an option as a name/value pair in tbOptions. It deletes any row with the same name and
    ''' then inserts one, so the name stays unique. Failures are shown in a message, and Finally
    ''' closes the connection on every path.
    ''' </summary>
    Private Sub SaveLPContext(ByVal szOptionName As String, ByVal TopOrgGUID As String)


        Dim bIsSQL As Boolean
        Dim SQLConnection As OleDbConnection = Nothing
        Try


            Dim szQuery As String = String.Empty
            Dim ConnectionString As String = String.Empty
            If InStr(_LWSystemConnectionString, "SQLOLEDB") > 0 Then
                bIsSQL = True
            Else
                bIsSQL = False
            End If

            ConnectionString = _LWSystemConnectionString
            ' Access SQL takes DELETE * FROM, while SQL Server takes DELETE FROM. The provider
            ' tested is that of the system connection, which is where tbOptions lives.
            If bIsSQL Then
                szQuery = "DELETE FROM tbOptions WHERE pName=?"
            Else
                szQuery = "DELETE * FROM tbOptions WHERE pName=?"
            End If

            SQLConnection = New OleDbConnection(ConnectionString)
            Dim SQLCommand As OleDb.OleDbCommand

            SQLConnection.Open()
            SQLCommand = New OleDbCommand(szQuery, SQLConnection)
            SQLCommand.CommandText = szQuery
            SQLCommand.Parameters.AddWithValue("@pName", szOptionName)
            ' OleDb parameters are positional, so the names given to AddWithValue only document
            ' intent. The values must be added in the order of the ? marks.
            SQLCommand.ExecuteNonQuery()
            szQuery = "INSERT INTO tbOptions (pName,pValue) VALUES (?,?)"
            SQLCommand = New OleDbCommand(szQuery, SQLConnection)
            SQLCommand.CommandText = szQuery
            SQLCommand.Parameters.AddWithValue("@pName", szOptionName)
            SQLCommand.Parameters.AddWithValue("@pValue", TopOrgGUID)
            SQLCommand.ExecuteNonQuery()
            If Not bIsSQL Then
                SQLConnection.Close()
            End If

        Catch ex As Exception
            MsgBox("SaveLContext: " & ex.Message)
        Finally
            If SQLConnection IsNot Nothing Then SQLConnection.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Returns the pValue of the SynchTopOrgGUID option, or an empty string when no row exists.
    ''' Fill opens and closes the connection by itself. There is no Try, so a database error goes to
    ''' the caller, resolveContext.
    ''' </summary>
    Private Function readSavedContextGUID() As String
        Dim bIsSQL As Boolean
        Dim sTopOrgGUID As String = String.Empty
        Dim ds As DataSet = New DataSet
        Dim row As System.Data.DataRow
        If InStr(_LWSystemConnectionString, "SQLOLEDB") > 0 Then
            bIsSQL = True
        Else
            bIsSQL = False
        End If
        Dim ConnectionString As String = _LWSystemConnectionString
        Dim SQLConnection As New OleDbConnection(ConnectionString)
        ' The option name is a fixed literal here, unlike readSavedLWSetting, which takes it as a
        ' parameter.
        Dim szQuery As String = "SELECT pValue FROM tbOptions WHERE pName = 'SynchTopOrgGUID'"
        Dim SQLCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand(szQuery, SQLConnection)

        Dim da As New OleDb.OleDbDataAdapter(SQLCommand)
        da.Fill(ds)
        If ds.Tables(0).Rows.Count > 0 Then
            row = ds.Tables(0).Rows(0)
            sTopOrgGUID = row("pValue")
        End If

        If Not bIsSQL Then
            SQLConnection.Close()
        End If

        Return sTopOrgGUID


    End Function
    ''' <summary>
    ''' Returns any tbOptions value as text, or an empty string when the option is missing.
    ''' createContentForWEBPublishing uses it for PublishingTemplatePath.
    ''' </summary>
    Private Function readSavedLWSetting(ByVal sSetting As String) As String
        Dim bIsSQL As Boolean
        Dim sResult As String = String.Empty
        Dim ds As DataSet = New DataSet
        Dim row As System.Data.DataRow
        If InStr(_LWSystemConnectionString, "SQLOLEDB") > 0 Then
            bIsSQL = True
        Else
            bIsSQL = False
        End If

        Dim ConnectionString As String = _LWSystemConnectionString
        Dim SQLConnection As New OleDbConnection(ConnectionString)
        Dim szQuery As String = "SELECT pValue FROM tbOptions WHERE pName = ?"
        Dim SQLCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand(szQuery, SQLConnection)
        SQLCommand.Parameters.AddWithValue("@pName", sSetting)

        Dim da As New OleDb.OleDbDataAdapter(SQLCommand)
        da.Fill(ds)
        If ds.Tables(0).Rows.Count > 0 Then
            row = ds.Tables(0).Rows(0)
            sResult = row("pValue")
        End If

        If Not bIsSQL Then
            SQLConnection.Close()
        End If

        Return sResult

    End Function
    ''' <summary>
    ''' Reads an on/off option from tbOptions. Only the value "1" means on, so a missing row, "0",
    ''' "True" or any other text all give False. After an exception it shows a message and returns
    ''' the default False.
    ''' </summary>
    Private Function readLWOption(ByVal szOptionName As String) As Boolean
        Dim bIsSQL As Boolean
        Try
            Dim bReturnValue As Boolean
            Dim ds As DataSet = New DataSet
            Dim row As System.Data.DataRow
            If InStr(_LWSystemConnectionString, "SQLOLEDB") > 0 Then
                bIsSQL = True
            Else
                bIsSQL = False
            End If

            Dim ConnectionString As String = _LWSystemConnectionString
            Dim SQLConnection As New OleDbConnection(ConnectionString)
            Dim szQuery As String = "SELECT pValue FROM tbOptions WHERE pName = ?"
            Dim SQLCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand(szQuery, SQLConnection)
            SQLCommand.Parameters.AddWithValue("@pName", szOptionName)

            Dim da As New OleDb.OleDbDataAdapter(SQLCommand)
            da.Fill(ds)
            If ds.Tables(0).Rows.Count > 0 Then
                row = ds.Tables(0).Rows(0)
                ' Select Case compares the stored value with the string "1". The first row
                ' decides, even if more than one row has the name.
                Select Case row("pValue")
                    Case "1"
                        bReturnValue = True
                    Case Else
                        bReturnValue = False
                End Select
            Else
                bReturnValue = False
            End If

            If Not bIsSQL Then
                SQLConnection.Close()
            End If

            Return bReturnValue
        Catch ex As Exception
            MsgBox("readOption: " & ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' For the LS product the plan data sits in the session database itself. For the other product,
    ''' a SQL Server session string is reused as it is. An Access setup reads PlanFile from the
    ''' Files section of the INI file. The result is empty when the INI file or the plan file does
    ''' not exist, or after an exception.
    ''' </summary>
    Private Function getLWPlanConnectionString() As String


        Dim sTmpConnectionString As String = String.Empty
        Try
            If _ProductGuid.ToString.ToUpper = _LSProductGuid.ToString.ToUpper Then
                sTmpConnectionString = _ConnectionString
                Return sTmpConnectionString
            Else
                If InStr(_ConnectionString, "SQLOLEDB") > 0 Then
                    sTmpConnectionString = _ConnectionString
                ElseIf System.IO.File.Exists(_LWIniFile) Then
                    Dim PlanFile As String = ReadINI("Files", "PlanFile", _LWIniFile)
                    If System.IO.File.Exists(PlanFile) Then
                        ' Builds a Jet 4.0 connection string. The path is wrapped in double quotes
                        ' so paths with spaces are kept whole, as in Data
                        ' Source="C:\Data\plan.mdb".
                        sTmpConnectionString = "Data Source=""" & PlanFile & """;Provider=Microsoft.Jet.OLEDB.4.0"
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("getLWPlanConnectionString: " & ex.Message)
        End Try


        Return sTmpConnectionString

    End Function
    ''' <summary>
    ''' Same resolution as getLWPlanConnectionString, reading SystemFile instead. There is no
    ''' product check, so an Access LS setup also takes its system database from the INI file.
    ''' </summary>
    Private Function getLWSystemConnectionString() As String


        Dim sTmpConnectionString As String = String.Empty
        Try
            If InStr(_ConnectionString, "SQLOLEDB") > 0 Then
                sTmpConnectionString = _ConnectionString
                Return sTmpConnectionString
            End If
            If System.IO.File.Exists(_LWIniFile) Then
                Dim SystemFile As String = ReadINI("Files", "SystemFile", _LWIniFile)
                If System.IO.File.Exists(SystemFile) Then
                    sTmpConnectionString = "Data Source=""" & SystemFile & """;Provider=Microsoft.Jet.OLEDB.4.0"
                End If
            End If
        Catch ex As Exception
            MsgBox("getLWSystemConnectionString: " & ex.Message)
        End Try


        Return sTmpConnectionString

    End Function
    ''' <summary>
    ''' Reads one INI value through the Win32 call into a 256-character buffer, so longer values are
    ''' cut off. A missing key returns the text None, which the connection-string helpers then test
    ''' with File.Exists.
    ''' </summary>
    Private Function ReadINI(ByVal Section As String, ByVal Key As String, ByVal File As String) As String

        'Declare variable for data storage.
        Dim strResult As New System.Text.StringBuilder(256)
        Dim strDefault As String = "None"

        'Obtain value from INI File.
        GetPrivateProfileStringA(Section, Key, strDefault, strResult, strResult.Capacity, File)
        Return strResult.ToString()

    End Function

    ''' <summary>
    ''' Entry point of a run. ValidateLicense must have set _User first. Returns True only when both
    ''' queue loops finish without an exception. Failures inside ProcessAction or
    ''' ProcessLabSakAction are shown there and do not change the result.
    ''' </summary>
    Public Function doLPSynch(ByVal ProductId As String) As Boolean
        If log.IsDebugEnabled() Then log.Debug("TelsaLiaPlannerSyncronize.doLPSynch is starting...")

        Dim bRetVal As Boolean

        ' Only the LW product needs a context. For the LS product the addresses from resolveDNS
        ' stay in use, and _PlannerUserGUID is never set.
        Select Case ProductId.ToUpper

            Case _LSProductGuid.ToString.ToUpper
                'Use no further context
            Case _LWProductGuid.ToString.ToUpper

                If Not resolveContext() Then
                    Return False
                End If

        End Select


        Dim Connection As System.Data.OleDb.OleDbConnection = Nothing
        Try
            Dim row As System.Data.DataRow
            Dim sQuery As String
            Dim Adapter As OleDb.OleDbDataAdapter
            Dim command As OleDb.OleDbCommand
            Dim action As Integer
            Dim Result As System.Data.DataSet
            Dim rows As System.Data.DataRowCollection
            Dim iCount As Integer
            Dim bDoLoop As Boolean
            Dim LPLocations As no.medarbeideren.Resources.ResourceItem()
            Dim LPOrganizations As no.medarbeideren.Resources.ResourceItem()
            Dim LPGroups As no.medarbeideren.Resources.ResourceItem()
            Dim LPContacts As no.medarbeideren.Resources.ResourceItem()

            LPLocations = Nothing
            LPOrganizations = Nothing
            LPContacts = Nothing
            LPGroups = Nothing
            sQuery = String.Empty
            Dim command2 As OleDb.OleDbCommand
            Dim Adapter2 As OleDb.OleDbDataAdapter
            Dim Results2 As DataSet

            ' The resource lists are fetched once per run and reused for every queued row. The LS
            ' product uses the plain location, organisation and group lists. The LW product uses
            ' the lists scoped to the context's planner user, plus contacts for minister matching.
            Select Case ProductId.ToUpper

                Case _LSProductGuid.ToString.ToUpper

                    LPLocations = getLocations()
                    LPOrganizations = getOrganizations()
                    LPGroups = getGroups()

                Case _LWProductGuid.ToString.ToUpper

                    LPLocations = getLWLocations()
                    LPOrganizations = getLWOrganizations()
                    LPContacts = getLPContacts()

            End Select


            ' One open connection is passed down to every helper that touches the queue, event
            ' map, colour, default-length or synced-resource tables, so they all share it during
            ' the run.
            Connection = New OleDb.OleDbConnection(_ConnectionString)
            Connection.Open()

            iCount = 0
            bDoLoop = True


            '*********************************************************
            '*
            '* FIRST LOOP: Synchronizing actions. New, Delete, Edit
            '*
            '********************************************************
            Do
                ' Each pass takes the oldest pending row (lowest ID) and marks it Success before
                ' it is processed. Without that update the TOP 1 query would return the same row
                ' on every pass. It also means a row whose processing fails is not retried.
                iCount += 1

                Select Case ProductId.ToUpper
                    Case _LSProductGuid.ToString.ToUpper

                        sQuery = "SELECT TOP 1 * FROM tbTelsaLiaPlannerActions WHERE ProductID='" & ProductId & "' AND Success = 0 ORDER BY ID"

                    Case _LWProductGuid.ToString.ToUpper

                        If IsSQL(_LWPlanConnectionString) Then
                            ' With a SQL Server plan database, the LW product takes only rows
                            ' labelled with this user's _LWUserID or with no label. With Access
                            ' there is no label filter.
                            sQuery = "SELECT TOP 1 * FROM tbTelsaLiaPlannerActions WHERE (ProductID='" & ProductId & "' AND Success = 0 AND EventLabelID=" & _LWUserID & ") OR (ProductID='" & ProductId & "' AND Success = 0 AND EventLabelID IS NULL) ORDER BY ID"

                        Else
                            sQuery = "SELECT TOP 1 * FROM tbTelsaLiaPlannerActions WHERE ProductID='" & ProductId & "' AND Success = 0 ORDER BY ID;"
                        End If


                End Select

                Result = New DataSet
                command = New OleDb.OleDbCommand(sQuery, Connection)
                Adapter = New OleDb.OleDbDataAdapter(command)
                Adapter.Fill(Result)

                If Result.Tables(0).Rows.Count > 0 Then
                    ' Cleared as soon as any row is found, so the pull-back below runs only when
                    ' the queue was already empty on the first pass. A run that pushes actions
                    ' does not also pull planner changes.
                    bDoLoop = False
                    row = Result.Tables(0).Rows.Item(0)
                    If IsSQL(_LWPlanConnectionString) Then
                        ' SQL Server gets the number 1. For Access, the Boolean True is joined
                        ' into the text as the word True, giving for example SET Success=True
                        ' WHERE ID=42. IsSQL on the plan string gives the same answer as on the
                        ' session string in every branch of getLWPlanConnectionString.
                        sQuery = "UPDATE tbTelsaLiaPlannerActions SET Success=" & 1 & " WHERE ID=" & row("ID")
                    Else
                        sQuery = "UPDATE tbTelsaLiaPlannerActions SET Success=" & True & " WHERE ID=" & row("ID")
                    End If

                    command.CommandText = sQuery
                    command.ExecuteNonQuery()


                    Select Case ProductId.ToUpper

                        Case _LSProductGuid.ToString.ToUpper

                            ProcessLabSakAction(row, LPGroups, LPLocations, LPOrganizations, Connection)

                        Case _LWProductGuid.ToString.ToUpper

                            ProcessAction(row, LPLocations, LPOrganizations, LPContacts, Connection)

                        Case Else
                            MsgBox("Unknown product in doLPSynch...")

                    End Select


                Else
                    If bDoLoop Then
                        Select Case ProductId.ToUpper
                            Case _LSProductGuid.ToString.ToUpper
                                ' The pull-back runs on the same session connection and with the
                                ' resource lists fetched above.
                                validateLSEvents(Connection, LPLocations)
                            Case _LWProductGuid.ToString.ToUpper
                                log.Debug("Start validating: " & Now.TimeOfDay.ToString)
                                validateLWEvents(Connection, LPContacts, LPLocations)
                                log.Debug("Validating ended: " & Now.TimeOfDay.ToString)
                            Case Else
                                MsgBox("Unknown again...")
                        End Select

                        If log.IsDebugEnabled() Then log.Debug("TelsaLiaPlannerSyncronize.doLPSynch: Events have been validated...")
                    End If
                    Exit Do
                End If

                ' At most 500 rows per loop, so one call stays bounded. Rows left over stay
                ' pending for the second loop or the next run.
                If iCount = 500 Then
                    Exit Do
                End If

                ' Lets the UI process pending messages between rows, because the whole run happens
                ' on the calling thread.
                Application.DoEvents()

            Loop
            If log.IsDebugEnabled() Then log.Debug("TelsaLiaPlannerSyncronize.doLPSynch: 1st loop is done...")


            '*********************************************************
            '*
            '* SECOND LOOP: Synchronize record that have been failed
            '*              when reading data from source.
            '********************************************************
            iCount = 0
            Result = Nothing
            command = Nothing
            Adapter = Nothing


            ' Picks up rows still pending after the first loop: rows past the 500 cap, and
            ' LWActionNew rows that resolveDeletedEvent set back to Success = 0 during validation
            ' when the user chose to recreate a deleted service.
            Do

                iCount += 1

                Select Case ProductId.ToUpper
                    Case _LSProductGuid.ToString.ToUpper

                        sQuery = "SELECT TOP 1 * FROM tbTelsaLiaPlannerActions WHERE ProductID='" & ProductId & "' AND Success = 0 ORDER BY ID;"

                    Case _LWProductGuid.ToString.ToUpper

                        If IsSQL(_LWPlanConnectionString) Then
                            sQuery = "SELECT TOP 1 * FROM tbTelsaLiaPlannerActions WHERE (ProductID='" & ProductId & "' AND Success = 0 AND EventLabelID=" & _LWUserID & ") OR (ProductID='" & ProductId & "' AND Success = 0 AND EventLabelID IS NULL) ORDER BY ID"

                        Else
                            sQuery = "SELECT TOP 1 * FROM tbTelsaLiaPlannerActions WHERE ProductID='" & ProductId & "' AND Success = 0 ORDER BY ID;"
                        End If

                End Select

                Results2 = New DataSet

                command2 = New OleDb.OleDbCommand(sQuery, Connection)
                Adapter2 = New OleDb.OleDbDataAdapter(command2)

                Adapter2.Fill(Results2)

                If Results2.Tables(0).Rows.Count > 0 Then

                    row = Results2.Tables(0).Rows.Item(0)


                    ' Same claim-before-process step as in the first loop, so a failing row is not
                    ' picked again.
                    If IsSQL(_LWPlanConnectionString) Then
                        sQuery = "UPDATE tbTelsaLiaPlannerActions SET Success=" & 1 & " WHERE ID=" & row("ID")
                    Else
                        sQuery = "UPDATE tbTelsaLiaPlannerActions SET Success=" & True & " WHERE ID=" & row("ID")
                    End If

                    command2.CommandText = sQuery
                    command2.ExecuteNonQuery()

                    Select Case ProductId.ToUpper

                        Case _LSProductGuid.ToString.ToUpper

                            ProcessLabSakAction(row, LPGroups, LPLocations, LPOrganizations, Connection)

                        Case _LWProductGuid.ToString.ToUpper

                            ProcessAction(row, LPLocations, LPOrganizations, LPContacts, Connection)

                    End Select

                Else
                    Exit Do
                End If


                If iCount = 500 Then
                    Exit Do
                End If

                Application.DoEvents()

            Loop

            If log.IsDebugEnabled() Then log.Debug("TelsaLiaPlannerSyncronize.doLPSynch: 2nd loop is done...")


            Connection.Close()
            bRetVal = True

        Catch ex As Exception
            MsgBox("Exception in doLPSynch: " & ex.Message)
            If log.IsDebugEnabled() Then log.Debug("Exception in doLPSynch: " & ex.Message)
        Finally
            If Connection IsNot Nothing Then Connection.Close()
        End Try
        ' False after any exception, including one from the validation step or from the batch
        ' fetch, which validateLWEvents rethrows.
        Return bRetVal

    End Function

    ''' <summary>
    ''' Handles one queued row for the LS product. New creates the event with a default length,
    ''' records it in the event map and assigns location, organisation and group. Edit updates the
    ''' mapped event and rebuilds its resources. Delete removes the event and all local sync rows
    ''' for it. Returns True when a known action was handled, even if a service call inside it
    ''' failed, and False for an unknown action or an exception.
    ''' </summary>
    Private Function ProcessLabSakAction(ByVal row As System.Data.DataRow, ByVal LPGroups As no.medarbeideren.Resources.ResourceItem(), ByVal LPLocations As no.medarbeideren.Resources.ResourceItem(), ByVal LPOrganizations As no.medarbeideren.Resources.ResourceItem(), ByVal connection As System.Data.OleDb.OleDbConnection) As Boolean

        Dim ReturnGUID As System.Guid
        Dim EventService As New no.medarbeideren.Events.EventsService
        Dim EventGuid As System.Guid
        Dim ResourcesToAssign As New System.Collections.Generic.List(Of no.medarbeideren.Events.ResourceItem)
        Dim EventLocation As no.medarbeideren.Events.ResourceItem
        Dim bCancelEvent As Boolean
        Dim bDoNotAddEvent As Boolean
        Dim bSuccess As Boolean
        Dim DefaultTimeLength As Integer
        Dim cPlannerLabel As New cPlannerLabel
        Dim EventMessage As Byte() = Nothing
        Dim ChurchOrg As no.medarbeideren.Events.ResourceItem
        Dim GroupResource As no.medarbeideren.Events.ResourceItem

        Try

            EventService.Url = _PlannerEventsURL

            ' The message text is sent as UTF-8 bytes. A DBNull message is sent as Nothing, not as
            ' an empty array.
            If row.Item("EventMessage") IsNot DBNull.Value Then
                EventMessage = System.Text.Encoding.UTF8.GetBytes("" & row.Item("EventMessage"))
            End If

            Select Case row("Action")

                Case LWActionNew

                    EventLocation = Nothing
                    ' A row without a start time gets no planner call. EventGuid is still unset
                    ' here, so the row is closed and the event map gets an empty GUID, which
                    ' getEventGuid later hands to Edit and Delete as no planner event.
                    If row("StartDateTime") IsNot DBNull.Value Then
                        ' For this product, a location that is not among the planner locations
                        ' cancels the creation: bDoNotAddEvent sends the row to setProcessedDummy,
                        ' so no event and no map row are made.
                        If LPLocations.Length > 0 Then
                            EventLocation = findLocationToAssign(LPLocations, row)
                            If Not EventLocation Is Nothing Then
                                cPlannerLabel = getLocationLabel(EventLocation, row("EventLabelColor"), connection)
                            Else
                                bDoNotAddEvent = True
                                cPlannerLabel.Color = row("EventLabelColor")
                            End If
                        Else
                            cPlannerLabel.Color = row("EventLabelColor")
                        End If

                        If Not bDoNotAddEvent Then

                            ' End time is the start plus the default length in minutes. For
                            ' example, a start of 10:00 with the default of 70 ends at 11:10.
                            DefaultTimeLength = getDefaultTimeLength(connection)

                            ReturnGUID = EventService.CreateEvent(_User.LPUserName, _User.LPPassWord, _ProductGuid, row("EventSubject"), row("StartDateTime"), row("StartDateTime").AddMinutes(DefaultTimeLength), cPlannerLabel.ColorID, cPlannerLabel.Color, EventMessage, False, False, False)
                            ' The map row is written before the returned GUID is checked, so an
                            ' empty GUID from CreateEvent is still recorded and the action still
                            ' closed.
                            saveLPEventGuid(ReturnGUID, row("ID"), row("LWID"), connection)

                            If ReturnGUID <> Guid.Empty Then

                                If EventLocation IsNot Nothing Then
                                    ResourcesToAssign.Add(EventLocation)
                                    ChurchOrg = getOrganizationToAssign(EventLocation, LPOrganizations)
                                    If ChurchOrg IsNot Nothing Then
                                        ResourcesToAssign.Add(ChurchOrg)
                                    End If
                                End If

                                ' The group is matched on the Utvalg column by caption, without
                                ' regard to case. It is added even when no location was found.
                                GroupResource = findGroupToAssign(LPGroups, row)
                                If Not GroupResource Is Nothing Then
                                    ResourcesToAssign.Add(GroupResource)
                                End If

                                If ResourcesToAssign.Count > 0 Then
                                    Try
                                        EventService.AssignResources(_User.LPUserName, _User.LPPassWord, ReturnGUID, ResourcesToAssign.ToArray, _ProductGuid)
                                    Catch ex As Exception

                                    End Try

                                    ' LWActionNew is the only action UpdateAssignedResources
                                    ' accepts. The edit paths pass it too.
                                    UpdateAssignedResources(ReturnGUID, row, LWActionNew, ResourcesToAssign, connection)


                                End If

                            End If

                        Else

                            setProcessedDummy(EventGuid, row("ID"), row("LWID"), connection)

                        End If
                    Else
                        saveLPEventGuid(EventGuid, row("ID"), row("LWID"), connection)

                    End If


                    Return True

                Case LWActionEdit

                    EventGuid = getEventGuid(row("LWID"), connection)
                    ' An empty GUID means no planner event for this row, so the action is only
                    ' closed with an empty LPEventGuid.
                    If EventGuid <> Guid.Empty Then

                        EventLocation = Nothing
                        ' An edit whose location cannot be matched is not sent to the planner at
                        ' all: bCancelEvent leaves bSuccess False, so resources stay as they are
                        ' too.
                        If LPLocations.Length > 0 Then
                            EventLocation = findLocationToAssign(LPLocations, row)
                            If Not EventLocation Is Nothing Then
                                cPlannerLabel = getLocationLabel(EventLocation, row("EventLabelColor"), connection)
                            Else
                                bCancelEvent = True
                            End If
                        Else
                            bCancelEvent = True
                        End If

                        DefaultTimeLength = getDefaultTimeLength(connection)

                        Try
                            If Not bCancelEvent Then
                                EventService.UpdateEvent(_User.LPUserName, _User.LPPassWord, _ProductGuid, EventGuid, row("StartDateTime"), row("StartDateTime").AddMinutes(DefaultTimeLength), row("EventSubject"), cPlannerLabel.ColorID, cPlannerLabel.Color, False, EventMessage, False)
                                bSuccess = True
                            End If
                        Catch ex As Exception
                            bSuccess = False
                        End Try

                        ' The action is closed whether or not UpdateEvent succeeded. A failed
                        ' update is not retried.
                        saveEditActionInfo(row("ID"), EventGuid, connection)


                        'Unassign all event resources
                        If bSuccess Then

                            Try

                                ' The resources removed are those recorded locally in
                                ' tbTelsaLiaPlannerSyncedResources, not those read from the
                                ' planner, so only resources this sync recorded are unassigned.
                                ResourcesToAssign = getAllAssignedResources(row("LWID"), connection)
                                If ResourcesToAssign IsNot Nothing Then
                                    EventService.UnassignResources(_User.LPUserName, _User.LPPassWord, EventGuid, ResourcesToAssign.ToArray, _LSProductGuid)
                                End If

                                ' The local resource rows are removed after unassigning, so the
                                ' table can be rebuilt from the new list below without leaving old
                                ' entries.
                                deleteAssignedLWRecords(row("LWID"), connection)

                            Catch ex As Exception
                                MsgBox("ProcessAction: An error occured when unassigning resources: " & ex.Message, MsgBoxStyle.Critical)

                            End Try


                        End If

                        'Now assign
                        If bSuccess Then

                            ResourcesToAssign = New System.Collections.Generic.List(Of no.medarbeideren.Events.ResourceItem)
                            ' bSuccess implies a location was found, so this list always starts
                            ' with the location. Here the group is added only inside the location
                            ' branch.
                            If EventLocation IsNot Nothing Then
                                ResourcesToAssign.Add(EventLocation)
                                ChurchOrg = getOrganizationToAssign(EventLocation, LPOrganizations)
                                If ChurchOrg IsNot Nothing Then
                                    ResourcesToAssign.Add(ChurchOrg)
                                End If

                                GroupResource = findGroupToAssign(LPGroups, row)
                                If Not GroupResource Is Nothing Then
                                    ResourcesToAssign.Add(GroupResource)
                                End If
                            End If

                            If ResourcesToAssign.Count > 0 Then
                                Try
                                    ' Reassignment uses the freshly matched location, organisation
                                    ' and group. The record of what was assigned is written
                                    ' afterwards through UpdateAssignedResources.
                                    EventService.AssignResources(_User.LPUserName, _User.LPPassWord, EventGuid, ResourcesToAssign.ToArray, _LSProductGuid)

                                Catch ex As Exception
                                    MsgBox("ProcessAction: Error assigning resources: " & ex.Message, MsgBoxStyle.Critical)
                                End Try

                                UpdateAssignedResources(EventGuid, row, LWActionNew, ResourcesToAssign, connection)


                            End If

                        End If


                    Else
                        saveEditActionInfo(row("ID"), Guid.Empty, connection)
                    End If


                    Return True
                Case LWActionDelete

                    EventGuid = getEventGuid(row("LWID"), connection)
                    If EventGuid <> Guid.Empty Then
                        Try
                            ' A delete error is shown, but the local cleanup below still runs, so
                            ' the service stops being tracked either way.
                            EventService.DeleteEvent(_User.LPUserName, _User.LPPassWord, _LSProductGuid, EventGuid)

                        Catch ex As Exception
                            MsgBox("ProcessAction: Error deleting event: " & ex.Message, MsgBoxStyle.Critical)

                        End Try
                    End If

                    ' Closes the action and removes every queue, map and resource row for the
                    ' LWID, including this row.
                    saveActionDeleteInfo(row("ID"), connection, row("LWID"))


                    Return True

                Case Else
                    MsgBox("Unknown action in tbTelsaLiaPlannerActions: " & row("Action").ToString)

            End Select

        Catch ex As Exception
            MsgBox("ProcessAction: " & ex.Message, MsgBoxStyle.Information)
        End Try

        Return False

    End Function
    ''' <summary>
    ''' Handles one queued row for the LW product. It extends the LS steps with minister assignment
    ''' through TelsaLiaSyncMinisters, web publishing and the baptism extension, and it handles
    ''' detail-plan actions. When the location is unknown, the label colour is taken from the
    ''' planner's existing event. Return values follow the same rule as ProcessLabSakAction.
    ''' </summary>
    Private Function ProcessAction(ByVal row As System.Data.DataRow, ByVal LPLocations As no.medarbeideren.Resources.ResourceItem(), ByVal LPOrganizations As no.medarbeideren.Resources.ResourceItem(), ByVal LPContacts As no.medarbeideren.Resources.ResourceItem(), ByVal connection As System.Data.OleDb.OleDbConnection) As Boolean


        Dim ReturnGUID As System.Guid
        Dim EventService As New no.medarbeideren.Events.EventsService
        Dim EventGuid As System.Guid
        Dim ResourcesToAssign As New System.Collections.Generic.List(Of no.medarbeideren.Events.ResourceItem)
        Dim EventLocation As no.medarbeideren.Events.ResourceItem
        Dim bCancelEvent As Boolean
        Dim bDoNotAddEvent As Boolean
        Dim DefaultTimeLength As Integer
        Dim cPlannerLabel As New cPlannerLabel
        Dim EventMessage As Byte() = Nothing
        Dim ChurchOrg As no.medarbeideren.Events.ResourceItem
        Dim SyncMinisters As TelsaLiaSyncMinisters
        Dim bDoNotPublishToWeb As Boolean
        Dim bUpdateEvent As Boolean

        Try

            EventService.Url = _PlannerEventsURL

            If row.Item("EventMessage") IsNot DBNull.Value Then
                EventMessage = System.Text.Encoding.UTF8.GetBytes("" & row.Item("EventMessage"))
            End If

            Select Case row("Action")

                Case LWActionNew

                    EventLocation = Nothing
                    ' As in the LS path, a row without a start time only records the unset
                    ' EventGuid in the event map and closes the action.
                    If row("StartDateTime") IsNot DBNull.Value Then

                        If LPLocations.Length > 0 Then
                            EventLocation = findLocationToAssign(LPLocations, row)
                            If Not EventLocation Is Nothing Then
                                cPlannerLabel = getLocationLabel(EventLocation, row("EventLabelColor"), connection)
                            Else
                                ' A new event whose location is not among the user's planner
                                ' locations is still created, but without a location resource and
                                ' without being published.
                                bDoNotPublishToWeb = True
                                cPlannerLabel.Color = row("EventLabelColor")
                            End If
                        Else
                            cPlannerLabel.Color = row("EventLabelColor")
                        End If

                        If Not bDoNotAddEvent Then

                            DefaultTimeLength = getDefaultTimeLength(connection)
                            ' The event is created with the row's subject, start, default length,
                            ' label and message. The three False flags are passed as they are.
                            ReturnGUID = EventService.CreateEvent(_User.LPUserName, _User.LPPassWord, _LWProductGuid, row("EventSubject"), row("StartDateTime"), row("StartDateTime").AddMinutes(DefaultTimeLength), cPlannerLabel.ColorID, cPlannerLabel.Color, EventMessage, False, False, False)
                            saveLPEventGuid(ReturnGUID, row("ID"), row("LWID"), connection)
                            If ReturnGUID <> Guid.Empty Then
                                If Not EventLocation Is Nothing Then
                                    ResourcesToAssign.Add(EventLocation)
                                    ChurchOrg = getOrganizationToAssign(EventLocation, LPOrganizations)
                                    If ChurchOrg IsNot Nothing Then
                                        ResourcesToAssign.Add(ChurchOrg)
                                    End If
                                End If


                                ' TelsaLiaSyncMinisters receives the location and organization
                                ' gathered so far and returns the full list to assign, ministers
                                ' included. Its scheduled-minister list is reused for publishing
                                ' below.
                                SyncMinisters = New TelsaLiaSyncMinisters(_User, _LWPlanConnectionString, row("LWID"), _LWIniFile, _LWProductGuid, ReturnGUID, LPContacts, ResourcesToAssign)
                                ' The list sent to AssignResources is the one returned here, not
                                ' the one built above, so the minister sync decides the final set.
                                ResourcesToAssign = SyncMinisters.doSyncMinisters(1)

                                If ResourcesToAssign.Count > 0 Then
                                    Try
                                        EventService.AssignResources(_User.LPUserName, _User.LPPassWord, ReturnGUID, ResourcesToAssign.ToArray, _LWProductGuid)
                                    Catch ex As Exception
                                        If log.IsDebugEnabled() Then log.Debug("Error assigning resources (Action: NEW): " & ex.Message)

                                    End Try

                                    UpdateAssignedResources(ReturnGUID, row, LWActionNew, ResourcesToAssign, connection)


                                End If

                                ' Publishing and the baptism extension need the new event GUID, so
                                ' they run only after CreateEvent returned a non-empty one.
                                createContentForWEBPublishing(bDoNotPublishToWeb, EventService, ReturnGUID, row("LWID"), LWActionNew, SyncMinisters.LWSheduledMinisters)
                                resolveBaptizm(row("LWID"), EventService, ReturnGUID)

                            End If
                        Else

                            setProcessedDummy(EventGuid, row("ID"), row("LWID"), connection)

                        End If
                    Else
                        saveLPEventGuid(EventGuid, row("ID"), row("LWID"), connection)

                    End If

                    Return True

                Case LWActionEdit

                    ' The newest map row for the LWID gives the planner event to update.
                    EventGuid = getEventGuid(row("LWID"), connection)
                    If EventGuid <> Guid.Empty Then

                        EventLocation = Nothing
                        If LPLocations.Length > 0 Then
                            EventLocation = findLocationToAssign(LPLocations, row)
                            If Not EventLocation Is Nothing Then
                                cPlannerLabel = getLocationLabel(EventLocation, row("EventLabelColor"), connection)
                            Else
                                ' With no matching location the ColorID stays unset and the colour
                                ' is copied from the event as it is now in the planner. If that
                                ' read fails, the row's own colour is used.
                                cPlannerLabel.Color = getEventLabel(EventGuid, row("EventLabelColor"))
                            End If
                        Else
                            cPlannerLabel.Color = getEventLabel(EventGuid, row("EventLabelColor"))

                        End If
                        DefaultTimeLength = getDefaultTimeLength(connection)

                        Try

                            If Not bCancelEvent Then
                                ' A row without a start time is closed unchanged. bUpdateEvent
                                ' stays False, so resources, publishing and the baptism extension
                                ' are all left alone.
                                If row("StartDateTime") IsNot DBNull.Value Then

                                    EventService.UpdateEvent(_User.LPUserName, _User.LPPassWord, _LWProductGuid, EventGuid, row("StartDateTime"), row("StartDateTime").AddMinutes(DefaultTimeLength), row("EventSubject"), cPlannerLabel.ColorID, cPlannerLabel.Color, False, EventMessage, False)
                                    bUpdateEvent = True
                                Else
                                    If log.IsDebugEnabled Then
                                        log.Debug("ProcessAction (Action: EDIT): StartDateTime is DBNull.Value...")
                                    End If

                                End If

                            End If

                        Catch ex As Exception
                            If log.IsDebugEnabled Then
                                log.Debug("Exception in ProcessAction (Action: EDIT): " & ex.Message)
                            End If

                            bUpdateEvent = False
                        End Try

                        ' The action is closed with the event GUID even when UpdateEvent threw.
                        saveEditActionInfo(row("ID"), EventGuid, connection)

                        'Unassign all event resources
                        If bUpdateEvent Then

                            Try
                                ' Gets Nothing when no resource rows are recorded, and then
                                ' UnassignResources is skipped.
                                ResourcesToAssign = getAllAssignedResources(row("LWID"), connection)
                                If ResourcesToAssign IsNot Nothing Then
                                    EventService.UnassignResources(_User.LPUserName, _User.LPPassWord, EventGuid, ResourcesToAssign.ToArray, _LWProductGuid)
                                End If

                                deleteAssignedLWRecords(row("LWID"), connection)

                            Catch ex As Exception
                                MsgBox("ProcessAction: An error occured when unassigning resources: " & ex.Message, MsgBoxStyle.Critical)
                                If log.IsDebugEnabled Then
                                    log.Debug("ProcessAction - Error unassigning resources: " & ex.Message)
                                End If

                            End Try


                        End If

                        'Now assign
                        If bUpdateEvent Then

                            ResourcesToAssign = New System.Collections.Generic.List(Of no.medarbeideren.Events.ResourceItem)
                            If EventLocation IsNot Nothing Then
                                ResourcesToAssign.Add(EventLocation)
                                ChurchOrg = getOrganizationToAssign(EventLocation, LPOrganizations)
                                If ChurchOrg IsNot Nothing Then
                                    ResourcesToAssign.Add(ChurchOrg)
                                End If

                            End If
                            ' A new minister sync is built on the location and organisation just
                            ' matched, so ministers are assigned again after the unassign step
                            ' above.
                            SyncMinisters = New TelsaLiaSyncMinisters(_User, _LWPlanConnectionString, row("LWID"), _LWIniFile, _LWProductGuid, EventGuid, LPContacts, ResourcesToAssign)
                            ResourcesToAssign = SyncMinisters.doSyncMinisters(1)

                            If ResourcesToAssign.Count > 0 Then
                                Try
                                    EventService.AssignResources(_User.LPUserName, _User.LPPassWord, EventGuid, ResourcesToAssign.ToArray, _LWProductGuid)

                                Catch ex As Exception
                                    MsgBox("ProcessAction: Error assigning resources: " & ex.Message, MsgBoxStyle.Critical)
                                    If log.IsDebugEnabled Then
                                        log.Debug("ProcessAction - Error assigning resources: " & ex.Message)
                                    End If
                                End Try

                                UpdateAssignedResources(EventGuid, row, LWActionNew, ResourcesToAssign, connection)


                            End If
                            ' bDoNotPublishToWeb is never set on the Edit path, so edits are not
                            ' held back from publishing. LWActionEdit only rebuilds templated
                            ' content and never calls PublishOrUnpublishEvent.
                            createContentForWEBPublishing(bDoNotPublishToWeb, EventService, EventGuid, row("LWID"), LWActionEdit, SyncMinisters.LWSheduledMinisters)
                            resolveBaptizm(row("LWID"), EventService, EventGuid)

                        End If


                    Else
                        saveEditActionInfo(row("ID"), Guid.Empty, connection)

                    End If

                    Return True
                ' Detail-plan actions only update the event's time, subject, label and message;
                ' resources, ministers and publishing are not touched. saveEditActionInfo sits
                ' inside the Try, so when UpdateEvent throws, the row keeps only the Success flag
                ' set by doLPSynch and gets no LPEventGuid or Prosessed time.
                Case LWActionNewDetailPlan, LWActionEditDetailPlan

                    EventGuid = getEventGuid(row("LWID"), connection)

                    If EventGuid <> Guid.Empty Then

                        If LPLocations.Length > 0 Then
                            EventLocation = findLocationToAssign(LPLocations, row)
                            If Not EventLocation Is Nothing Then
                                cPlannerLabel = getLocationLabel(EventLocation, row("EventLabelColor"), connection)


                            Else
                                cPlannerLabel.Color = getEventLabel(EventGuid, row("EventLabelColor"))
                            End If
                        Else
                            cPlannerLabel.Color = getEventLabel(EventGuid, row("EventLabelColor"))
                        End If

                        Try
                            If Not bCancelEvent Then
                                DefaultTimeLength = getDefaultTimeLength(connection)
                                ' Reads StartDateTime with no DBNull check, unlike the Edit
                                ' branch; a null start throws and lands in the Catch below.
                                EventService.UpdateEvent(_User.LPUserName, _User.LPPassWord, _LWProductGuid, EventGuid, row("StartDateTime"), row("StartDateTime").AddMinutes(DefaultTimeLength), row("EventSubject"), cPlannerLabel.ColorID, cPlannerLabel.Color, False, EventMessage, False)
                            End If
                            saveEditActionInfo(row("ID"), EventGuid, connection)

                        Catch ex As Exception

                            If log.IsDebugEnabled Then
                                log.Debug("Error creating/updaing detailplan: " & ex.Message)
                            End If


                        End Try


                    Else
                        saveEditActionInfo(row("ID"), Guid.Empty, connection)

                        If log.IsDebugEnabled Then
                            log.Debug("LW-event does not exist in LP: " & row("LWID"))
                        End If

                    End If

                    Return True
                Case LWActionDelete

                    EventGuid = getEventGuid(row("LWID"), connection)
                    If EventGuid <> Guid.Empty Then
                        Try
                            ' A delete failure is shown and logged, and the local rows for the
                            ' LWID are removed anyway.
                            EventService.DeleteEvent(_User.LPUserName, _User.LPPassWord, _LWProductGuid, EventGuid)

                        Catch ex As Exception
                            MsgBox("ProcessAction: Error deleting event: " & ex.Message, MsgBoxStyle.Critical)
                            If log.IsDebugEnabled Then
                                log.Debug("Error deleting in ProcessActtion: " & ex.Message)
                            End If
                        End Try
                    End If

                    saveActionDeleteInfo(row("ID"), connection, row("LWID"))


                    Return True

                Case Else
                    MsgBox("Unknown action in tbTelsaLiaPlannerActions: " & row("Action").ToString)

            End Select

        Catch ex As Exception
            MsgBox("ProcessAction: " & ex.Message)
            If log.IsDebugEnabled Then
                log.Debug("Error in ProcessAction: " & ex.Message)
            End If

        End Try

        ' Reached after an unknown action or an exception; every handled action returns True
        ' earlier.
        Return False

    End Function
    ''' <summary>
    ''' Publishes an event to the web according to the PublishToWeb and UseTemplatePublishingDetails
    ''' options in tbOptions. LWActionNew publishes the event. Other actions publish nothing
    ''' themselves and only rebuild templated content. Nothing happens when bDoNotPublishToWeb is
    ''' True or PublishToWeb is not "1".
    ''' </summary>
    Private Sub createContentForWEBPublishing(ByVal bDoNotPublishToWeb As Boolean, ByVal EventService As no.medarbeideren.Events.EventsService, ByVal EventGuid As System.Guid, ByVal LWEventID As Integer, ByVal Action As Integer, ByVal LWSheduledMinisters As System.Collections.Generic.List(Of LWMinister))

        Dim szTemplatePath As String = String.Empty
        Dim WebPublish As DoWebPublishing
        Dim PublishToWeb As Boolean

        If log.IsDebugEnabled Then
            log.Debug("Entry createContentForWEBPublishing - bDoNotPublishToWeb): " & bDoNotPublishToWeb.ToString)
        End If

        If bDoNotPublishToWeb Then
            Exit Sub
        End If

        ' readLWOption counts only "1" as on, so a missing PublishToWeb option turns publishing
        ' off.
        If Not readLWOption("PublishToWeb") Then
            Exit Sub
        End If

        If readLWOption("UseTemplatePublishingDetails") Then
            If log.IsDebugEnabled Then
                log.Debug("Publishing with content...")
            End If

            If Action = LWActionNew Then
                EventService.PublishOrUnpublishEvent(_User.LPUserName, _User.LPPassWord, _LWProductGuid, EventGuid, True, "")
            End If

            ' The final template path is the INI TemplatePath followed at once by the saved
            ' PublishingTemplatePath; no separator is added between them, so the INI value must
            ' end with one when needed.
            szTemplatePath = readSavedLWSetting("PublishingTemplatePath")
            szTemplatePath = ReadINI("Files", "TemplatePath", _LWIniFile) + szTemplatePath

            ' DoWebPublishing gets the scheduled ministers from the minister sync, so the
            ' published content can use the same list that was assigned.
            WebPublish = New DoWebPublishing(_LWPlanConnectionString, szTemplatePath, EventService, _User, EventGuid, LWEventID, Action, LWSheduledMinisters, _LWIniFile)
            PublishToWeb = WebPublish.DoPublish()

        Else
            If Action = LWActionNew Then
                If log.IsDebugEnabled Then
                    log.Debug("Publishing WITHOUT content...")
                End If

                EventService.PublishOrUnpublishEvent(_User.LPUserName, _User.LPPassWord, _LWProductGuid, EventGuid, True, "")
            End If
        End If

    End Sub
    ''' <summary>
    ''' Mirrors the Baptizm flag of the tbMainPlan row onto the planner event by adding or removing
    ''' one fixed event extension. It runs after every successful New and Edit, so turning the flag
    ''' off locally also removes the extension. Errors are only logged, and the result is always the
    ''' default False.
    ''' </summary>
    Private Function resolveBaptizm(ByVal LWEventID As Integer, ByVal EventService As no.medarbeideren.Events.EventsService, ByVal EventGuid As System.Guid) As Boolean

        Dim BaptizmExtensionGuid As New System.Guid("{F20B7D27-D6A6-41CB-BD03-AC4AD561FFA3}")
        Dim bIsBaptizm As Boolean
        Dim QueryIsBaptizm As String = "SELECT Baptizm FROM tbMainPlan WHERE ID=" & LWEventID
        Dim LWDBUtils As DBUtilsMan.DBUtils

        Try
            LWDBUtils = New DBUtilsMan.DBUtils(False, _LWPlanConnectionString)
            ' Reads the flag through DBUtils on the plan connection string, not on the open
            ' session connection.
            bIsBaptizm = LWDBUtils.LoadScalar(Of Boolean)(QueryIsBaptizm)

            Select Case bIsBaptizm
                Case False

                    EventService.RemoveExtensionFromEvent(_User.LPUserName, _User.LPPassWord, _LWProductGuid, EventGuid, BaptizmExtensionGuid)
                    If log.IsDebugEnabled Then
                        log.Debug("LWEventID=" & LWEventID & " BaptizmExtension REMOVED")
                    End If


                Case True

                    EventService.AddEventExtensionToEvent(_User.LPUserName, _User.LPPassWord, _LWProductGuid, EventGuid, BaptizmExtensionGuid)
                    If log.IsDebugEnabled Then
                        log.Debug("LWEventID=" & LWEventID & " BaptizmExtension ADDED")
                    End If

            End Select


        Catch ex As Exception
            If log.IsDebugEnabled Then
                log.Debug("Error in resolveBaptizm: " & ex.Message)
            End If

        End Try


    End Function

    ''' <summary>
    ''' Minutes added to the start time to get an event's end. The first row of
    ''' tbTelsaLiaPlannerDefaultTimeLength decides; no row or a stored 0 falls back to 70. After an
    ''' exception it shows a message and returns 0.
    ''' </summary>
    Private Function getDefaultTimeLength(ByVal connection As System.Data.OleDb.OleDbConnection) As Integer

        Dim Result As System.Data.DataSet = New DataSet
        Dim row As System.Data.DataRow
        Dim DefaultTime As Integer = 70 'Default value.

        Try

            Dim sQuery As String = "SELECT DefaultLength FROM tbTelsaLiaPlannerDefaultTimeLength"
            Dim command As OleDb.OleDbCommand = New OleDb.OleDbCommand(sQuery, connection)
            Dim Adapter As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(command)
            Adapter.Fill(Result)

            If Result.Tables(0).Rows.Count > 0 Then
                row = Result.Tables(0).Rows(0)
                DefaultTime = row("DefaultLength")
                If DefaultTime = 0 Then
                    DefaultTime = 70 'Default value.
                End If
            Else
                DefaultTime = 70
            End If

            Return DefaultTime
        Catch ex As Exception
            MsgBox("getDefaultTimeLength: " & ex.Message)
        End Try


    End Function
    ''' <summary>
    ''' Looks up the planner label for a location in tbTelsaLiaPlannerColors by location GUID, where
    ''' LPLabelID is stored without braces. With no row, the label gets DefaultColor and ColorID
    ''' stays Guid.Empty. On an exception it shows a message and returns Nothing.
    ''' </summary>
    Private Function getLocationLabel(ByVal LPLocation As no.medarbeideren.Events.ResourceItem, ByVal DefaultColor As Integer, ByVal connection As System.Data.OleDb.OleDbConnection) As cPlannerLabel

        Dim ResultCPlannerLabel As New cPlannerLabel
        Dim LabelGuid As System.Guid
        Dim sLabelID As String
        Try
            Dim Result As System.Data.DataSet = New DataSet
            Dim row As System.Data.DataRow
            Dim sQuery As String = "SELECT LPLabelColor, LPLabelID FROM tbTelsaLiaPlannerColors WHERE LPLocationGuid='" & LPLocation.ResourceId.ToString & "'"
            Dim command As OleDb.OleDbCommand = New OleDb.OleDbCommand(sQuery, connection)
            Dim Adapter As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(command)
            Adapter.Fill(Result)

            If Result.Tables(0).Rows.Count > 0 Then
                row = Result.Tables(0).Rows(0)
                sLabelID = row("LPLabelID")
                LabelGuid = New System.Guid("{" & sLabelID & "}")
                ResultCPlannerLabel.ColorID = LabelGuid
                ResultCPlannerLabel.Color = row("LPLabelColor")

            Else
                ResultCPlannerLabel.Color = DefaultColor
            End If

            Return ResultCPlannerLabel


        Catch ex As Exception
            MsgBox("getLocationLabel: " & ex.Message)
        End Try


    End Function
    ''' <summary>
    ''' Reads the colour the planner event has now, so an edit whose location is unknown keeps that
    ''' colour instead of changing it. Gives iDefaultColor when the read throws or returns Nothing.
    ''' </summary>
    Private Function getEventLabel(ByVal CurrentEventGuid As System.Guid, ByVal iDefaultColor As Integer) As Integer

        Dim EventService As no.medarbeideren.Events.EventsService = New no.medarbeideren.Events.EventsService
        Dim rc As no.medarbeideren.Events.EventSerialized = Nothing
        Dim Label As Integer

        EventService.Url = _PlannerEventsURL

        Try
            rc = EventService.GetEvent(_User.LPUserName, _User.LPPassWord, _LWProductGuid, CurrentEventGuid)
        Catch ex As Exception
            MsgBox("Error reading...")

        End Try


        If Not rc Is Nothing Then
            Label = rc.EventLabelColor
        Else
            Label = iDefaultColor
        End If

        Return Label


    End Function
    ''' <summary>
    ''' Removes every synced-resource row for the LW event, so the table can be refilled after a
    ''' reassignment. Returns True even after an error, which is only shown in a message.
    ''' </summary>
    Private Function deleteAssignedLWRecords(ByVal LWEventID As Integer, ByVal connection As System.Data.OleDb.OleDbConnection) As Boolean

        Try

            Dim command As OleDb.OleDbCommand
            Dim szQuery As String

            If IsSQL(_LWPlanConnectionString) Then
                szQuery = "DELETE FROM tbTelsaLiaPlannerSyncedResources WHERE LWEventID=" & LWEventID
            Else
                szQuery = "DELETE * FROM tbTelsaLiaPlannerSyncedResources WHERE LWEventID=" & LWEventID
            End If

            command = New OleDb.OleDbCommand(szQuery, connection)
            command.CommandText = szQuery
            command.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("deleteAssignedLWRecords: " & ex.Message)
        End Try
        Return True


    End Function
    ''' <summary>
    ''' Rebuilds the resource items recorded for an LW event from tbTelsaLiaPlannerSyncedResources.
    ''' Returns Nothing, not an empty list, when there are no rows or an error occurs.
    ''' </summary>
    Private Function getAllAssignedResources(ByVal LWEventID As Integer, ByVal connection As System.Data.OleDb.OleDbConnection) As System.Collections.Generic.List(Of no.medarbeideren.Events.ResourceItem)

        Dim Resources As System.Collections.Generic.List(Of no.medarbeideren.Events.ResourceItem) = Nothing
        Try
            Dim ResourcesToReturn As System.Collections.Generic.List(Of no.medarbeideren.Events.ResourceItem)
            Dim Resource As no.medarbeideren.Events.ResourceItem
            Dim sLPResourceGuid As String
            Dim LPResourceGuid As System.Guid
            Dim row As System.Data.DataRow
            Dim Adapter As OleDb.OleDbDataAdapter
            Dim command As OleDb.OleDbCommand
            Dim IDs As DataSet
            Dim sQuery As String

            ResourcesToReturn = New System.Collections.Generic.List(Of no.medarbeideren.Events.ResourceItem)

            'create dataset
            IDs = New DataSet

            LPResourceGuid = Nothing

            ' SQL-command for table of resouces
            sQuery = "SELECT * FROM tbTelsaLiaPlannerSyncedResources WHERE LWEventID=" & LWEventID
            command = New OleDb.OleDbCommand(sQuery, connection)
            Adapter = New OleDb.OleDbDataAdapter(command)
            Adapter.Fill(IDs)

            If IDs.Tables(0).Rows.Count > 0 Then
                For Each row In IDs.Tables(0).Rows

                    Resource = New no.medarbeideren.Events.ResourceItem
                    ' Rows keep the GUID in Guid.ToString form, without braces, as
                    ' UpdateAssignedResources writes it, so braces are added before parsing. Only
                    ' the id and the type are rebuilt; the stored caption is not read back.
                    sLPResourceGuid = "{" & row("LPResourceGuid") & "}"
                    LPResourceGuid = New System.Guid(sLPResourceGuid)
                    Resource.ResourceId = LPResourceGuid
                    Resource.ResourceType = row("LPResourceType")
                    ResourcesToReturn.Add(Resource)

                Next

                Resources = ResourcesToReturn

            End If

        Catch ex As Exception
            MsgBox("getAllAssignedResources: " & ex.Message)
        End Try

        Return Resources

    End Function
    ''' <summary>
    ''' Records each assigned resource in tbTelsaLiaPlannerSyncedResources, so a later edit knows
    ''' what to unassign. Only LWActionNew is accepted; any other value shows a message and returns
    ''' False.
    ''' </summary>
    Private Function UpdateAssignedResources(ByVal EventGuid As System.Guid, ByVal row As System.Data.DataRow, ByVal LWAction As Integer, ByVal ResoucesToAssign As System.Collections.Generic.List(Of no.medarbeideren.Events.ResourceItem), ByVal connection As System.Data.OleDb.OleDbConnection) As Boolean

        Try
            Dim szQuery As String
            Dim command As OleDb.OleDbCommand

            Select Case LWAction

                Case LWActionNew
                    For Each resource As no.medarbeideren.Events.ResourceItem In ResoucesToAssign

                        ' Ids, GUIDs and the type are joined into the statement as text; only the
                        ' caption, which is free text, goes through a parameter. GUIDs are stored
                        ' without braces, which is why getAllAssignedResources and getEventGuid
                        ' add them back.
                        szQuery = "INSERT INTO tbTelsaLiaPlannerSyncedResources (LWEventID,LPEventGuid,LPResourceGuid,LPResourceCaption,LPResourceType) VALUES (" & row("LWID") & ",'" & EventGuid.ToString & "','" & resource.ResourceId.ToString & "',?," & resource.ResourceType & ")"

                        command = New OleDb.OleDbCommand(szQuery, connection)
                        command.CommandText = szQuery
                        ' A Nothing caption is replaced with an empty string, so the positional
                        ' parameter always carries a value.
                        command.Parameters.AddWithValue("@LPResourceCaption", If(resource.ResourceCaption, String.Empty))
                        command.ExecuteNonQuery()

                    Next

                    Return True

                Case Else

                    MsgBox("UpdateAddedResources: Action not supported...", MsgBoxStyle.Information)


            End Select

        Catch ex As Exception
            MsgBox("UpdateAssignedResources: " & ex.Message)

        End Try


    End Function
    ''' <summary>
    ''' Finds the organisation that owns a location by comparing each organisation's ResourceId with
    ''' the location's Organizationid. The first match is copied from the resources proxy type into
    ''' the events proxy type that AssignResources expects. Gives Nothing when there is no match.
    ''' </summary>
    Private Function getOrganizationToAssign(ByVal Location As no.medarbeideren.Events.ResourceItem, ByVal LPOrganizations As no.medarbeideren.Resources.ResourceItem()) As no.medarbeideren.Events.ResourceItem

        Dim ReturnValue As no.medarbeideren.Events.ResourceItem = Nothing

        Try
            For Each LPOrganization As no.medarbeideren.Resources.ResourceItem In LPOrganizations
                If LPOrganization.ResourceId = Location.Organizationid Then
                    Dim NewLocation As New no.medarbeideren.Events.ResourceItem

                    NewLocation.ResourceCaption = LPOrganization.ResourceCaption
                    NewLocation.ResourceId = LPOrganization.ResourceId
                    NewLocation.ResourceType = LPOrganization.ResourceType
                    NewLocation.Organizationid = LPOrganization.Organizationid
                    ReturnValue = NewLocation
                    Exit For
                End If
            Next
        Catch ex As Exception
            MsgBox("getOrganizationToAssign: " & ex.Message)
        End Try
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Matches the row's Location text against planner location captions, ignoring case, so Main
    ''' Hall matches MAIN HALL. Returns a copy in the events proxy type, or Nothing when Location is
    ''' DBNull or nothing matches.
    ''' </summary>
    Private Function findLocationToAssign(ByVal LPLocations As no.medarbeideren.Resources.ResourceItem(), ByVal row As System.Data.DataRow) As no.medarbeideren.Events.ResourceItem

        Dim ReturnValue As no.medarbeideren.Events.ResourceItem = Nothing
        Try

            For Each LPLocation As no.medarbeideren.Resources.ResourceItem In LPLocations
                If row("Location") IsNot DBNull.Value Then
                    If UCase(LPLocation.ResourceCaption) = UCase(row("Location")) Then
                        Dim NewLocation As New no.medarbeideren.Events.ResourceItem
                        NewLocation.ResourceCaption = LPLocation.ResourceCaption
                        NewLocation.ResourceId = LPLocation.ResourceId
                        NewLocation.ResourceType = LPLocation.ResourceType
                        NewLocation.Organizationid = LPLocation.Organizationid
                        ReturnValue = NewLocation
                        Exit For
                    End If

                End If


            Next

        Catch ex As Exception
            MsgBox("findLocationToAssign: " & ex.Message)
        End Try


        Return ReturnValue

    End Function
    ''' <summary>
    ''' Same matching as findLocationToAssign, but on the Utvalg column against group captions. Used
    ''' only in the LS path.
    ''' </summary>
    Private Function findGroupToAssign(ByVal LPGroups As no.medarbeideren.Resources.ResourceItem(), ByVal row As System.Data.DataRow) As no.medarbeideren.Events.ResourceItem

        Dim ReturnValue As no.medarbeideren.Events.ResourceItem = Nothing
        Try

            For Each LPGroup As no.medarbeideren.Resources.ResourceItem In LPGroups
                If row("Utvalg") IsNot DBNull.Value Then
                    If UCase(LPGroup.ResourceCaption) = UCase(row("Utvalg")) Then
                        Dim GroupToReturn As New no.medarbeideren.Events.ResourceItem
                        GroupToReturn.ResourceCaption = LPGroup.ResourceCaption
                        GroupToReturn.ResourceId = LPGroup.ResourceId
                        GroupToReturn.ResourceType = LPGroup.ResourceType
                        GroupToReturn.Organizationid = LPGroup.Organizationid
                        ReturnValue = GroupToReturn
                        Exit For
                    End If

                End If


            Next

        Catch ex As Exception
            MsgBox("findGroupToAssign: " & ex.Message)
        End Try


        Return ReturnValue

    End Function
    ''' <summary>
    ''' LS lookups. Groups, locations and organisations are fetched without a planner user, unlike
    ''' the LW lookups further down. Each helper shows a message on failure and returns Nothing.
    ''' </summary>
    Private Function getGroups() As no.medarbeideren.Resources.ResourceItem()

        Dim ResourcesReturned As no.medarbeideren.Resources.ResourceItem() = Nothing
        Try
            Dim ResourcesService As New no.medarbeideren.Resources.ResourcesService
            ResourcesService.Url = _PlannerResourcesURL

            ResourcesReturned = ResourcesService.GetGroups(_User.LPUserName, _User.LPPassWord, _LSProductGuid)
        Catch ex As Exception
            MsgBox("Error getting groups: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        Return ResourcesReturned

    End Function
    Private Function getLocations() As no.medarbeideren.Resources.ResourceItem()

        Dim ResourcesReturned As no.medarbeideren.Resources.ResourceItem() = Nothing
        Try
            Dim ResourcesService As New no.medarbeideren.Resources.ResourcesService
            ResourcesService.Url = _PlannerResourcesURL

            ResourcesReturned = ResourcesService.GetLocations(_User.LPUserName, _User.LPPassWord, _LWProductGuid)
        Catch ex As Exception
            MsgBox("Error getting locations: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        Return ResourcesReturned

    End Function
    ''' <summary>
    ''' Scoped to the planner user chosen by resolveContext, so it must run after that method has
    ''' set _PlannerUserGUID. This parameterless overload asks the planner; the overload taking a
    ''' connection reads tbChurches.
    ''' </summary>
    Private Function getLWLocations() As no.medarbeideren.Resources.ResourceItem()

        Dim ResourcesReturned As no.medarbeideren.Resources.ResourceItem() = Nothing
        Try
            Dim ResourcesService As New no.medarbeideren.Resources.ResourcesService
            ResourcesService.Url = _PlannerResourcesURL


            ResourcesReturned = ResourcesService.GetUsersLocations(_User.LPUserName, _User.LPPassWord, _LWProductGuid, _PlannerUserGUID)
        Catch ex As Exception
            MsgBox("Error getting locations: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        Return ResourcesReturned

    End Function
    Private Function getOrganizations() As no.medarbeideren.Resources.ResourceItem()

        Dim ResourcesReturned As no.medarbeideren.Resources.ResourceItem() = Nothing
        Try
            Dim ResourcesService As New no.medarbeideren.Resources.ResourcesService
            ResourcesService.Url = _PlannerResourcesURL

            ResourcesReturned = ResourcesService.GetOrganizations(_User.LPUserName, _User.LPPassWord, _LWProductGuid)
        Catch ex As Exception
            MsgBox("Error getting organizations: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        Return ResourcesReturned

    End Function
    Private Function getLWOrganizations() As no.medarbeideren.Resources.ResourceItem()

        Dim ResourcesReturned As no.medarbeideren.Resources.ResourceItem() = Nothing
        Try
            Dim ResourcesService As New no.medarbeideren.Resources.ResourcesService
            ResourcesService.Url = _PlannerResourcesURL


            ResourcesReturned = ResourcesService.GetUsersOrganizations(_User.LPUserName, _User.LPPassWord, _LWProductGuid, _PlannerUserGUID)

        Catch ex As Exception
            MsgBox("Error getting organizations: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        Return ResourcesReturned

    End Function
    ''' <summary>
    ''' Planner contacts visible to the context user. ProcessAction and checkLWEvent pass them to
    ''' TelsaLiaSyncMinisters for minister matching.
    ''' </summary>
    Private Function getLPContacts() As no.medarbeideren.Resources.ResourceItem()

        Dim ResourcesService As New no.medarbeideren.Resources.ResourcesService
        Dim LPContacts As no.medarbeideren.Resources.ResourceItem() = Nothing

        Try
            ResourcesService.Url = _PlannerResourcesURL
            LPContacts = ResourcesService.GetUsersContacts(_User.LPUserName, _User.LPPassWord, _LWProductGuid, _PlannerUserGUID)
        Catch ex As Exception
            MsgBox("getLPContacts: " & ex.Message)
        End Try

        Return LPContacts

    End Function
    ''' <summary>
    ''' Returns the planner GUID mapped to a local event, taking the newest map row, so after a
    ''' service is recreated the latest GUID wins. Returns an empty GUID when there is no row or
    ''' after an error.
    ''' </summary>
    Private Function getEventGuid(ByVal LWEventID As Integer, ByVal connection As System.Data.OleDb.OleDbConnection) As System.Guid

        Dim Result As System.Data.DataSet = New DataSet
        Dim row As System.Data.DataRow
        Dim sLPGUID As String
        Dim LPGUID As System.Guid
        Dim ReturnGUID As System.Guid

        Try

            Dim sQuery As String = "SELECT LPEventGUID FROM tbTelsaLiaPlannerEvents WHERE LWEventID=" & LWEventID & " ORDER BY ID DESC"
            Dim command As OleDb.OleDbCommand = New OleDb.OleDbCommand(sQuery, connection)
            Dim Adapter As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(command)
            Adapter.Fill(Result)

            If Result.Tables(0).Rows.Count > 0 Then
                row = Result.Tables(0).Rows(0)
                sLPGUID = row("LPEventGuid")
                LPGUID = New System.Guid("{" & sLPGUID & "}")
                ReturnGUID = LPGUID
            End If
        Catch ex As Exception
            MsgBox("getEventGuid: " & ex.Message)
        End Try


        Return ReturnGUID

    End Function
    ''' <summary>
    ''' Closes an edit action by storing the planner GUID, setting Success and stamping the
    ''' processing time.
    ''' </summary>
    Private Function saveEditActionInfo(ByVal ID As Integer, ByVal LPEventGuid As System.Guid, ByVal connection As System.Data.OleDb.OleDbConnection) As Boolean

        Try
            Dim sProcessed As String
            Dim szQuery As String
            Dim command As OleDb.OleDbCommand

            If IsSQL(_LWPlanConnectionString) Then
                ' SQL Server gets the time as year, month and day run together, then a 24-hour
                ' time, a form it reads the same in any language. Access gets Now() turned into
                ' text in the current culture inside quotes.
                sProcessed = "'" & Now().ToString("yyyyMMdd HH:mm:ss") & "'"
                szQuery = "UPDATE tbTelsaLiaPlannerActions SET LPEventGuid='" & LPEventGuid.ToString & "', Success=" & 1 & ", Prosessed = " & sProcessed & " WHERE ID=" & ID

            Else
                szQuery = "UPDATE tbTelsaLiaPlannerActions SET LPEventGuid='" & LPEventGuid.ToString & "', Success=" & True & ", Prosessed = '" & Now() & "' WHERE ID=" & ID

            End If

            command = New OleDb.OleDbCommand(szQuery, connection)
            command.CommandText = szQuery
            command.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            MsgBox("saveEditActionInfo: " & ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Closes the action, then deletes every queue, event-map and synced-resource row for the LW
    ''' event, so nothing about it is tracked any more. resolveDeletedEvent passes ID 0 because it
    ''' has no single action row; for that call the deletes by LWID do the work.
    ''' </summary>
    Private Function saveActionDeleteInfo(ByVal ID As Integer, ByVal connection As System.Data.OleDb.OleDbConnection, ByVal LWEventID As Integer) As Boolean

        Try
            Dim sProcessed As String
            Dim szQuery As String
            Dim command As OleDb.OleDbCommand

            If IsSQL(_LWPlanConnectionString) Then
                sProcessed = "'" & Now().ToString("yyyyMMdd HH:mm:ss") & "'"
                szQuery = "UPDATE tbTelsaLiaPlannerActions SET Success=" & 1 & ", Prosessed = " & sProcessed & " WHERE ID=" & ID
            Else
                szQuery = "UPDATE tbTelsaLiaPlannerActions SET Success=" & True & ", Prosessed = '" & Now() & "' WHERE ID=" & ID
            End If

            command = New OleDb.OleDbCommand(szQuery, connection)
            command.CommandText = szQuery
            command.ExecuteNonQuery()

            '*************************************************
            'Delete rows for LW
            '**************************************************
            If IsSQL(_LWPlanConnectionString) Then
                szQuery = "DELETE FROM tbTelsaLiaPlannerActions WHERE LWID=" & LWEventID
            Else
                szQuery = "DELETE * FROM tbTelsaLiaPlannerActions WHERE LWID=" & LWEventID
            End If
            command = New OleDb.OleDbCommand(szQuery, connection)
            command.CommandText = szQuery
            command.ExecuteNonQuery()


            If IsSQL(_LWPlanConnectionString) Then
                szQuery = "DELETE FROM tbTelsaLiaPlannerEvents WHERE LWEventID=" & LWEventID
            Else
                szQuery = "DELETE * FROM tbTelsaLiaPlannerEvents WHERE LWEventID=" & LWEventID
            End If
            command = New OleDb.OleDbCommand(szQuery, connection)
            command.CommandText = szQuery
            command.ExecuteNonQuery()

            If IsSQL(_LWPlanConnectionString) Then
                szQuery = "DELETE FROM tbTelsaLiaPlannerSyncedResources WHERE LWEventID=" & LWEventID
            Else
                szQuery = "DELETE * FROM tbTelsaLiaPlannerSyncedResources WHERE LWEventID=" & LWEventID
            End If
            command = New OleDb.OleDbCommand(szQuery, connection)
            command.CommandText = szQuery
            command.ExecuteNonQuery()


            Return True
        Catch ex As Exception
            MsgBox("saveActionDeleteInfo: " & ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Closes an action without touching tbTelsaLiaPlannerEvents, unlike saveLPEventGuid.
    ''' </summary>
    Private Function setProcessedDummy(ByVal LPEvent As System.Guid, ByVal ID As Integer, ByVal LWid As Integer, ByVal connection As System.Data.OleDb.OleDbConnection) As Boolean

        Dim command As OleDb.OleDbCommand
        Dim szQuery As String
        Dim sProcessed As String
        Try
            If IsSQL(_LWPlanConnectionString) Then
                sProcessed = "'" & Now().ToString("yyyyMMdd HH:mm:ss") & "'"
                szQuery = "UPDATE tbTelsaLiaPlannerActions SET LPEventGuid='" & LPEvent.ToString & "',  Success=" & 1 & ", Prosessed = " & sProcessed & " WHERE ID=" & ID
            Else
                szQuery = "UPDATE tbTelsaLiaPlannerActions SET LPEventGuid='" & LPEvent.ToString & "',  Success=" & True & ", Prosessed = '" & Now() & "' WHERE ID=" & ID
            End If

            command = New OleDb.OleDbCommand(szQuery, connection)
            command.CommandText = szQuery
            command.ExecuteNonQuery()
            Return True

        Catch ex As Exception
            MsgBox("setProcessedDummy: " & ex.Message)
        End Try


    End Function
    ''' <summary>
    ''' Records a newly created planner event. It first appends a map row that getEventGuid will
    ''' find for later edits and deletes, then closes the action with the same GUID. One command
    ''' object is reused for both statements by changing CommandText.
    ''' </summary>
    Private Function saveLPEventGuid(ByVal LPEvent As System.Guid, ByVal ID As Integer, ByVal LWid As Integer, ByVal connection As System.Data.OleDb.OleDbConnection) As Boolean

        Dim command As OleDb.OleDbCommand
        Dim szQuery As String
        Dim sProcessed As String

        Try

            szQuery = "INSERT INTO tbTelsaLiaPlannerEvents (LPEventGuid,LWEventID) VALUES ('" & LPEvent.ToString & "'," & LWid & ")"
            command = New OleDb.OleDbCommand(szQuery, connection)
            command.CommandText = szQuery
            command.ExecuteNonQuery()

            If IsSQL(_LWPlanConnectionString) Then
                sProcessed = "'" & Now().ToString("yyyyMMdd HH:mm:ss") & "'"
                szQuery = "UPDATE tbTelsaLiaPlannerActions SET LPEventGuid='" & LPEvent.ToString & "',  Success=" & 1 & ", Prosessed = " & sProcessed & " WHERE ID=" & ID
            Else
                szQuery = "UPDATE tbTelsaLiaPlannerActions SET LPEventGuid='" & LPEvent.ToString & "',  Success=" & True & ", Prosessed = '" & Now() & "' WHERE ID=" & ID

            End If

            command.CommandText = szQuery
            command.ExecuteNonQuery()
            Return True

        Catch ex As Exception
            MsgBox("saveLPEventGuid: " & ex.Message)
        End Try


    End Function
#Region "Validate Licens"
    ''' <summary>
    ''' Decides whether the run may use the planner. When SSO accepts the stored credentials and
    ''' returns the same user GUID as the stored user, _User is set and True is returned. When SSO
    ''' rejects them, or no stored user is found, an interactive SSO logon is tried; on success
    ''' _User is set and the result of writeUser is returned. Returns False when offline or on a
    ''' GUID mismatch.
    ''' </summary>
    Public Function ValidateLicense() As Boolean

        Dim User As New cUser(_ConnectionString)

        Try
            Dim GuidCheck As System.Guid

            If log.IsDebugEnabled Then
                log.Debug("Entry into TelsaLia.Planner.Syncronize.ValidateLicense...")
            End If

            ' An id of 0 means the session gave no user, so nothing else is checked.
            If _LWUserID = 0 Then
                MsgBox(My.Resources.UIResources.String2, MsgBoxStyle.Critical)
                Return False
            End If


            User.LWPassWord = _LWPassWord
            User.LWUserName = _LWUserName
            User.LWUserID = _LWUserID

            If User.readUser Then

                If log.IsDebugEnabled Then
                    log.Debug("ReadData returned TRUE in TelsaLia.Planner.Syncronize.ValidateLicense...")
                End If


                'Check that user has access to SSO
                GuidCheck = checkSSO(User)

                'If we are working offline, there is no need to check rights.

                If _UserIsOffline Then
                    ' Offline means the SSO service could not be reached. The function returns
                    ' False without a message, and _User stays Nothing.
                    Exit Function
                End If

                If GuidCheck <> Guid.Empty Then
                    ' SSO accepted the credentials but for a different user than the stored one,
                    ' so access is refused.
                    If GuidCheck = User.LPUserGuid Then
                        _User = User
                        If log.IsDebugEnabled Then
                            log.Debug("User us authorized...")
                        End If
                        Return True
                    Else
                        MsgBox(My.Resources.UIResources.String3, MsgBoxStyle.Exclamation)
                        Exit Function
                    End If
                Else
                    'User seems to not have access, but must be logged on anyway.
                    'in order to have a user in the db.
                    Dim SSOAction As New SSOLogOn(User, _SSoURL)

                    ' After a successful logon the user is stored through writeUser, whose result
                    ' becomes the return value.
                    If SSOAction.LogOnToSSO Then
                        _User = User
                        ValidateLicense = User.writeUser
                        Exit Function
                    Else
                        Exit Function
                    End If
                End If

            Else
                If log.IsDebugEnabled Then
                    log.Debug("ReadData returned FALSE in TelsaLia.Planner.Syncronize.ValidateLicense...")
                End If

                Dim SSOAction As New SSOLogOn(User, _SSoURL)

                If SSOAction.LogOnToSSO Then
                    _User = User
                    ValidateLicense = User.writeUser
                    Exit Function
                Else
                    If log.IsDebugEnabled Then
                        log.Debug("SSLogon.LogOnToSSO returned FALSE in TelsaLia.Planner.Syncronize.ValidateLicense...")
                    End If
                End If

            End If

        Catch ex As Exception
            If log.IsDebugEnabled Then
                log.Debug("Error in TelsaLia.Planner.Syncronize.ValidateLicense: " & ex.Message)
            End If
            MsgBox("Error in ValidateLicense: " & ex.Message, MsgBoxStyle.Information)

        End Try

    End Function
    ''' <summary>
    ''' Returns the user GUID that SSO gives for the stored credentials, or an empty GUID when they
    ''' are rejected. An exception is taken as being offline and sets _UserIsOffline, which
    ''' ValidateLicense checks next.
    ''' </summary>
    Private Function checkSSO(ByVal User As cUser) As System.Guid

        Dim SSo As New com.mylabora.wsu.SSO
        Dim LPGuid As System.Guid = Nothing

        Try
            SSo.Url = _SSoURL
            LPGuid = SSo.AuthUser(User.LPUserName, User.LPPassWord)
            If LPGuid <> Guid.Empty Then
                Return LPGuid
            End If
        Catch ex As Exception
            _UserIsOffline = True
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Pulls planner changes back into the local plan for every created service (LWActionNew, already
    ''' synced) starting today or later. Planner reads are batched, and checks can be limited to the
    ''' services shown by the user's saved query. For each row it then either updates date, time,
    ''' location and ministers, or, when the planner no longer has the event, asks whether to
    ''' recreate it.
    ''' </summary>
    Public Function validateLWEvents(ByVal connection As System.Data.OleDb.OleDbConnection, ByVal LPContacts As no.medarbeideren.Resources.ResourceItem(), ByVal LPLocations As no.medarbeideren.Resources.ResourceItem(), Optional ByVal LWEventID As Integer = 0) As Boolean

        Dim LWDataset As DataSet = New DataSet
        Dim bCheckEvent As Boolean
        Dim bDeleteEvent As Boolean
        Dim LPService As no.medarbeideren.Events.EventsService = New no.medarbeideren.Events.EventsService
        Dim LPEvent As no.medarbeideren.Events.EventSerialized = Nothing
        Dim LWDisplayedServices As DataSet = New DataSet
        Dim LWLocations As System.Collections.Generic.List(Of String) = New List(Of String)
        Dim bServiceIsDisplayed As Boolean
        Dim LWServiceQuery As String = String.Empty
        Dim bUseSQLFilter As Boolean
        Dim row As System.Data.DataRow
        Dim sLPEvent As String
        Dim sQuery As String
        Dim sSQLDateString As String
        ' Kept as a local next to the batching loop, which itself uses the fixed batch limit of
        ' 199.
        Dim iMaxSQLItems As Integer = 200
        Dim sSQLString As String = String.Empty
        Dim LPKey As Microsoft.Win32.RegistryKey
        Dim sCurrentUserQuery As String = String.Empty
        Dim bIsSQL As Boolean
        Dim bAllowPublishing As Boolean
        Dim sEventID As String
        Dim LWEventsDictionary As Dictionary(Of System.Guid, no.medarbeideren.Events.EventSerialized)
        Dim LWEventsList As System.Collections.Generic.List(Of System.Guid())

        LWEventsDictionary = New Dictionary(Of System.Guid, no.medarbeideren.Events.EventSerialized)

        Try
            LPService.Url = _PlannerEventsURL


            If IsSQL(_LWPlanConnectionString) Then
                sSQLDateString = "'" & Now.ToString("yyyyMMdd") & "'"
            Else
                ' Access date literals go between # signs as year-month-day. SQL Server gets year,
                ' month and day run together, which it reads the same in any language.
                sSQLDateString = "#" & Format(Now, "yyyy") & "-" & Format(Now, "MM") & "-" & Format(Now, "dd") & "#"
            End If


            'Search for all records from today and later.
            sSQLString = "SELECT * FROM tbTelsaLiaPlannerActions WHERE StartDateTime >= " & sSQLDateString & " AND Action = " & LWActionNew & " AND Success <> 0"


            ' Success <> 0 covers both dialects: Access stores True as -1 and SQL Server stores 1.
            LWDataset = New DataSet

            Dim command As OleDb.OleDbCommand = New OleDb.OleDbCommand(sSQLString, connection)
            Dim Adapter As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(command)
            Adapter.Fill(LWDataset)


        Catch ex As Exception
            If log.IsDebugEnabled Then
                log.Debug("Error reading from tbTelsaLiaPlannerActions: " & ex.Message)
                log.Debug("Query reading from tbTelsaLiaPlannerActions: " & sSQLString)
            End If

        End Try

        'SET Registry Query
        '********************************************
        If IsSQL(_LWPlanConnectionString) Then

            ' When the plan database is SQL Server, the query behind the user's current service
            ' list is read from CurrentUserQuery under the current user's registry settings. Only
            ' services in that list are checked below.
            LPKey = Registry.CurrentUser.OpenSubKey("Software\Fenlatia Data AS\TelsaLia Worship\Settings\User", False)
            sCurrentUserQuery = LPKey.GetValue("CurrentUserQuery")
            LPKey.Close()

            If Len(sCurrentUserQuery) > 0 Then
                If log.IsDebugEnabled Then
                    log.Debug("Query from Registry: " & sCurrentUserQuery)
                End If

                If Len(sCurrentUserQuery) > 0 Then
                    bUseSQLFilter = True
                End If
            End If
        End If

        If log.IsDebugEnabled Then
            log.Debug("bUseSQLFilter: " & bUseSQLFilter.ToString)
        End If

        ' Nothing is checked, and no plan connection is opened, when no synced service starts
        ' today or later.
        If LWDataset.Tables(0).Rows.Count > 0 Then

            Dim lwConnection As OleDb.OleDbConnection = New OleDb.OleDbConnection(_LWPlanConnectionString)
            lwConnection.Open()

            ' The saved query runs on the plan database. If it returns no rows or fails, the
            ' filter is switched off, so every service is checked rather than none.
            If bUseSQLFilter Then
                sSQLString = sCurrentUserQuery
                If log.IsDebugEnabled Then
                    log.Debug("Query being used: " & sCurrentUserQuery)
                End If

                Try
                    Dim command As OleDb.OleDbCommand = New OleDb.OleDbCommand(sSQLString, lwConnection)
                    Dim Adapter As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(command)
                    Adapter.Fill(LWDisplayedServices)

                    If LWDisplayedServices.Tables(0).Rows.Count > 0 Then
                        bUseSQLFilter = True

                    Else
                        bUseSQLFilter = False
                    End If
                Catch ex As Exception
                    bUseSQLFilter = False
                    If log.IsDebugEnabled Then
                        log.Error("Probably error in SQL-query. bUseSQLFilter set to FALSE: ", ex)
                    End If

                End Try

            End If


            ' Local location names, used by checkLWEvent to accept only planner locations that
            ' exist locally.
            LWLocations = getLWLocations(lwConnection)
            LWEventsList = New System.Collections.Generic.List(Of System.Guid())
            Try
                Dim i As Integer = 1

                Dim EventsToFetch As New System.Collections.Generic.List(Of System.Guid)

                ' GUIDs are sent to GetEventsByIds in batches of 199: the counter starts at 1 and
                ' a batch is closed when it reaches 199. For example, 450 rows make batches of
                ' 199, 199 and 52. A row whose GUID fails to parse is skipped and not counted.
                For Each row In LWDataset.Tables(0).Rows
                    Try
                        Dim sPKLPEvent As String = "{" & row.Item("LPEventGuid") & "}"
                        Dim LPEventGuid As New Guid(sPKLPEvent)
                        EventsToFetch.Add(LPEventGuid)

                        'Depending on we can only fetch 200 records from DB at a time
                        If i = 199 Then
                            LWEventsList.Add(EventsToFetch.ToArray)
                            EventsToFetch.Clear()
                            i = 0
                        End If
                        i += 1

                    Catch ex As Exception
                        If log.IsErrorEnabled Then
                            log.Error("Error converting GUID: ", ex)
                        End If


                    End Try
                Next
                ' The last, partial batch is always added; when the row count is an exact multiple
                ' of 199 it is empty.
                LWEventsList.Add(EventsToFetch.ToArray)
            Catch ex As Exception
                If log.IsErrorEnabled Then
                    log.Error("Error in validateLWEvents creating GUID-list: ", ex)
                End If

                lwConnection.Close()
                ' Rethrowing ends validation, and the exception reaches doLPSynch's Catch, which
                ' shows it and returns False.
                Throw

            End Try

            Try
                If LWEventsList.Count > 0 Then
                    If log.IsDebugEnabled Then
                        log.Debug("Items in GUID-list: " & LWEventsList.Count.ToString)
                    End If
                Else
                    If log.IsDebugEnabled Then
                        log.Debug("No items in GUID-list.")
                    End If
                End If

                For Each GuidArray As System.Guid() In LWEventsList
                    Dim fetchedEvents As no.medarbeideren.Events.EventSerialized() = LPService.GetEventsByIds(_User.LPUserName, _User.LPPassWord, _LWProductGuid, GuidArray)

                    For Each fetchedEvent As no.medarbeideren.Events.EventSerialized In fetchedEvents

                        ' Events the planner no longer has are simply missing from the result, so
                        ' they never get a dictionary entry.
                        LWEventsDictionary.Add(fetchedEvent.PK_EventId, fetchedEvent)

                    Next


                Next
            Catch ex As Exception
                If log.IsErrorEnabled Then
                    log.Error("Error in validateLWEvents getting events: ", ex)
                End If
                lwConnection.Close()
                Throw
            End Try


            For Each row In LWDataset.Tables(0).Rows

                bCheckEvent = False
                bDeleteEvent = False
                LPEvent = Nothing

                ' Check the record actually should be processed.
                If bUseSQLFilter Then
                    bServiceIsDisplayed = LWServiceIsDisplayed(row, LWDisplayedServices)

                Else
                    bServiceIsDisplayed = True
                End If
                If log.IsDebugEnabled Then
                    log.Debug("LWID - " & row("Location") & " - " & row("StartDateTime") & vbNewLine & "bServiceIsDisplayed: " & bServiceIsDisplayed & vbNewLine & "bUseSQLFilter: " & bUseSQLFilter)
                End If

                Try
                    sEventID = "{" & row("LPEventGuid") & "}"

                    Dim LPEventGuid As System.Guid = New Guid(sEventID)


                    ' Rows with an empty GUID, such as services recorded without a planner event,
                    ' are skipped entirely.
                    If LPEventGuid <> Guid.Empty Then

                        If bServiceIsDisplayed Then

                            Try


                                ' The dictionary indexer throws KeyNotFoundException for a GUID
                                ' the batch fetch did not return. That exception, caught below, is
                                ' how a deleted planner event is detected and bDeleteEvent set.
                                LPEvent = LWEventsDictionary(LPEventGuid)


                                If Not LPEvent Is Nothing Then
                                    bCheckEvent = True

                                    If log.IsDebugEnabled Then
                                        log.Debug("LPEvent to be checked: " & LPEvent.PK_EventId.ToString)
                                    End If

                                Else

                                    If log.IsDebugEnabled Then
                                        log.Debug("LPEvent is nothing: " & LPEventGuid.ToString)
                                    End If

                                End If


                            Catch ex As Exception

                                If log.IsDebugEnabled Then
                                    log.Debug("Error 1 in validateLWEvents when reading event: " & ex.Message)
                                    log.Debug("Error 1b in validateLWEvents when reading event (Probably deleted): " & LPEventGuid.ToString)
                                    log.Debug("Error 1c Event probably deleted): LWID: " & row("LWID") & " - " & row("Location") & " - " & row("StartDateTime"))
                                End If


                                bDeleteEvent = True

                                If log.IsDebugEnabled Then
                                    log.Debug("Error 1d Delete event set to TRUE: LWID: " & row("LWID") & " - " & row("Location") & " - " & row("StartDateTime"))
                                End If

                            End Try
                        End If
                    End If

                Catch ex As Exception
                    If log.IsDebugEnabled Then
                        log.Debug("Error 1e Invalid GUID? - " & ex.Message)
                    End If

                End Try


                If bCheckEvent Then
                    If log.IsDebugEnabled Then
                        log.Debug("bCheckEvent = TRUE LWID: " & row("LWID") & " - " & row("Location") & " - " & row("StartDateTime"))
                    End If

                    ' Local data is overwritten only when the planner event has a location
                    ' resource and the row's location is one of the user's planner locations.
                    If checkLocationAccess(row("Location"), LPLocations, LPEvent) Then
                        If log.IsDebugEnabled Then
                            log.Debug("checkLocationAccess = TRUE LWID: " & row("LWID") & " - " & row("Location") & " - " & row("StartDateTime"))
                        End If

                        checkLWEvent(row("LWID"), LPEvent, lwConnection, LWLocations, LPContacts)
                    Else
                        If log.IsDebugEnabled Then
                            log.Debug("checkLocationAccess = FALSE LWID: " & row("LWID") & " - " & row("Location") & " - " & row("StartDateTime"))
                        End If

                    End If

                End If

                If bDeleteEvent Then
                    If log.IsDebugEnabled Then
                        log.Debug("bDeleteEvent is true")
                    End If
                    ' Gets both connections because the queue rows live on the session connection
                    ' and tbMainPlan lives on the plan connection.
                    resolveDeletedEvent(row("LWID"), connection, lwConnection)
                End If

                Application.DoEvents()

            Next
            lwConnection.Close()

        End If

    End Function
    ''' <summary>
    ''' LS version of the pull-back. It reads each synced event from the planner one call at a time,
    ''' with no batching and no registry filter, and copies changed dates and times into tbMøter. A
    ''' GetEvent exception is treated as a deleted event. Errors show a message, and Finally closes
    ''' the plan connection.
    ''' </summary>
    Public Function validateLSEvents(ByVal connection As System.Data.OleDb.OleDbConnection, ByVal LPLocations As no.medarbeideren.Resources.ResourceItem(), Optional ByVal LWEventID As Integer = 0) As Boolean

        Dim LSDataset As DataSet = New DataSet
        Dim bCheckEvent As Boolean
        Dim bDeleteEvent As Boolean
        Dim LPService As no.medarbeideren.Events.EventsService = New no.medarbeideren.Events.EventsService
        Dim LPEvent As no.medarbeideren.Events.EventSerialized
        Dim LWDisplayedServices As DataSet = New DataSet
        Dim LSLocations As System.Collections.Generic.List(Of String) = New List(Of String)
        Dim bServiceIsDisplayed As Boolean
        Dim LWServiceQuery As String = String.Empty
        Dim bUseSQLFilter As Boolean
        Dim row As System.Data.DataRow
        Dim sLPEvent As String
        Dim sQuery As String
        Dim sSQLDateString As String
        Dim LPGuidToFetch As Guid
        Dim LSConnection As OleDb.OleDbConnection = Nothing

        LPEvent = Nothing


        Try
            LPService.Url = _PlannerEventsURL

            If IsSQL(_LWPlanConnectionString) Then
                sSQLDateString = "'" & Now.ToString("yyyyMMdd") & "'"
            Else
                sSQLDateString = "#" & Format(Now, "yyyy") & "-" & Format(Now, "MM") & "-" & Format(Now, "dd") & "#"
            End If

            'Search for all records from today and later.
            sQuery = "SELECT * FROM tbTelsaLiaPlannerActions WHERE StartDateTime >= " & sSQLDateString & " AND Action = " & LWActionNew & " AND Success <> 0"

            Dim command As OleDb.OleDbCommand = New OleDb.OleDbCommand(sQuery, connection)
            Dim Adapter As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(command)
            Adapter.Fill(LSDataset)


            If LSDataset.Tables(0).Rows.Count > 0 Then
                ' For the LS product the plan string equals the session string, so this opens a
                ' second connection to the same database.
                LSConnection = New OleDb.OleDbConnection(_LWPlanConnectionString)
                LSConnection.Open()
                LSLocations = getLSLocations(LSConnection)

                For Each row In LSDataset.Tables(0).Rows

                    bCheckEvent = False
                    bDeleteEvent = False
                    LPEvent = Nothing
                    Try

                        Dim sEventID As String = "{" & row.Item("LPEventGuid") & "}"
                        Dim LPEventGuid As System.Guid = New Guid(sEventID)

                        If LPEventGuid <> Guid.Empty Then

                            Try
                                LPEvent = LPService.GetEvent(_User.LPUserName, _User.LPPassWord, _LSProductGuid, LPEventGuid)
                                If Not LPEvent Is Nothing Then
                                    bCheckEvent = True

                                End If

                            Catch ex As Exception
                                ' Any exception from GetEvent, not only a missing event, leads to
                                ' the recreate-or-forget question in resolveDeletedEvent.
                                bDeleteEvent = True
                            End Try

                        End If
                    Catch ex As Exception
                        ' An invalid stored GUID only beeps; the row is skipped.
                        Beep()

                    End Try

                    If bCheckEvent Then

                        If checkLocationAccess(row("Location"), LPLocations, LPEvent) Then
                            checkLSEvent(row("LWID"), LPEvent, LSConnection, LSLocations)
                        End If

                    End If

                    If bDeleteEvent Then
                        resolveDeletedEvent(row("LWID"), connection, LSConnection)
                    End If

                    Application.DoEvents()

                Next
                LSConnection.Close()

            End If

        Catch ex As Exception
            MsgBox("validateLSEvents: Error fetching data: " & ex.Message, MsgBoxStyle.Critical)
        Finally
            If LSConnection IsNot Nothing Then LSConnection.Close()
        End Try

    End Function
    ''' <summary>
    ''' True only when the planner event has at least one resource of type 2, the type this class
    ''' compares with location captions, and the local location caption matches one of the user's
    ''' planner locations, ignoring case.
    ''' </summary>
    Private Function checkLocationAccess(ByVal szCurrentLocation As String, ByVal LPLocations As no.medarbeideren.Resources.ResourceItem(), ByVal LPEvent As no.medarbeideren.Events.EventSerialized) As Boolean
        Dim bServiceHasLocationAccess As Boolean
        Dim bLocationIsAccessible As Boolean

        Dim preLPResource As no.medarbeideren.Resources.ResourceItem
        Dim preLPEventResource As no.medarbeideren.Events.ResourceItem

        For Each preLPEventResource In LPEvent.ScheduledResources
            If preLPEventResource.ResourceType = 2 Then
                bServiceHasLocationAccess = True
                Exit For
            End If
        Next

        If bServiceHasLocationAccess Then
            For Each preLPResource In LPLocations
                If UCase(preLPResource.ResourceCaption) = UCase(szCurrentLocation) Then
                    bLocationIsAccessible = True

                    Exit For
                End If
            Next
        Else
            bLocationIsAccessible = False

        End If

        Return bLocationIsAccessible


    End Function
    Private Function LWServiceIsDisplayed(ByVal row As System.Data.DataRow, ByVal LWServices As System.Data.DataSet) As Boolean

        Dim LWRows As System.Data.DataRowCollection
        Dim LWRow As System.Data.DataRow
        Dim bFound As Boolean

        Try
            For Each LWRow In LWServices.Tables(0).Rows
                ' Compares the displayed row's ID with the queue row's LWID, a linear scan for
                ' every queue row.
                If LWRow("ID") = row("LWID") Then
                    bFound = True
                    Exit For
                End If
            Next

        Catch ex As Exception
            If log.IsDebugEnabled Then
                log.Debug("Error in LWServiceIsDisplayed: " & ex.Message)
            End If
            ' When the comparison fails, for example because the filter result has no ID column,
            ' the service counts as displayed, so it is still checked.
            bFound = True
        End Try
        Return bFound

    End Function
    ''' <summary>
    ''' Returns the text from the first WHERE, found without regard to case, to the end. For SELECT
    ''' * FROM t WHERE a=1, 25 characters long, WHERE starts at 17, so Right keeps 25 - 16 = 9
    ''' characters: WHERE a=1. Gives an empty string when there is no WHERE.
    ''' </summary>
    Private Function getWherePart(ByVal szQuery As String) As String

        Dim iPos As Integer
        Dim szRetVal As String = String.Empty

        Try

            iPos = InStr(UCase(szQuery), "WHERE")
            If iPos > 0 Then
                szRetVal = Right(szQuery, Len(szQuery) - (iPos - 1))
            End If
        Catch ex As Exception
            MsgBox("getWherePart: " & ex.Message)
        End Try
        Return szRetVal

    End Function
    ''' <summary>
    ''' Called when the planner no longer has a synced event. If the local service still exists, the
    ''' user chooses: Yes sets its LWActionNew row back to Success = 0 so doLPSynch's second loop
    ''' creates it again, and No forgets it through saveActionDeleteInfo. If the local service is
    ''' gone too, it is forgotten without a question. Returns True when the row was reset or
    ''' forgotten.
    ''' </summary>
    Private Function resolveDeletedEvent(ByVal LWEventID As String, ByVal connection As System.Data.OleDb.OleDbConnection, ByVal LWPlanconnection As System.Data.OleDb.OleDbConnection) As Boolean

        Dim LWDataset As DataSet = New DataSet
        Dim row As System.Data.DataRow
        Dim LWAdapter As OleDb.OleDbDataAdapter
        Dim LWCommand As OleDb.OleDbCommand
        Dim sPopupText As String
        Dim PopupReply As MsgBoxResult
        Dim sQuery As String

        Try

            ' Makes the resource strings for the question and the notice use the current thread's
            ' culture.
            My.Resources.UIResources.Culture = System.Threading.Thread.CurrentThread.CurrentCulture

            'Get row from LW
            sQuery = "SELECT * FROM tbMainPlan WHERE ID = " & LWEventID

            'Initialize the command class and parameters.
            LWCommand = New OleDb.OleDbCommand(sQuery, LWPlanconnection)

            'Initialize the DataAdapter class and DataSet.
            LWAdapter = New OleDb.OleDbDataAdapter(LWCommand)

            'Fill the dataset.
            LWAdapter.Fill(LWDataset)

            If LWDataset.Tables(0).Rows.Count > 0 Then

                row = LWDataset.Tables(0).Rows(0)

                ' The question shows the service type, date, time in short-time form and location
                ' before asking whether to recreate it.
                sPopupText = String.Concat(My.Resources.UIResources.ServiceDeletedInPlanner, " ", row("ServType"), " ", row("Date"), " - ", FormatDateTime(CType(row("Time"), Date), DateFormat.ShortTime), " - ", row("Location"), vbNewLine, My.Resources.UIResources.AskRecreateService)

                PopupReply = MsgBox(sPopupText, MsgBoxStyle.YesNo)

                Select Case PopupReply
                    Case MsgBoxResult.Yes
                        ' Resets only the LWActionNew row; recreating it writes a new map row that
                        ' getEventGuid will then prefer.
                        sQuery = "UPDATE tbTelsaLiaPlannerActions SET Success = 0 WHERE LWID=" & LWEventID & " AND Action = " & LWActionNew
                        LWCommand = New OleDb.OleDbCommand(sQuery, connection)
                        LWCommand.CommandText = sQuery
                        LWCommand.ExecuteNonQuery()
                        resolveDeletedEvent = True

                        If log.IsDebugEnabled Then
                            log.Debug("User selected YES to recreate in resolveDeletedEvent")
                        End If


                    Case MsgBoxResult.No

                        If log.IsDebugEnabled Then
                            log.Debug("User selected NO to recreate in resolveDeletedEvent")
                        End If

                        sPopupText = My.Resources.UIResources.ServiceNoLongerSynced
                        MsgBox(sPopupText, MsgBoxStyle.Information)

                        ' ID 0 because no single action row is closed here; all rows for the LWID
                        ' are deleted.
                        saveActionDeleteInfo(0, connection, LWEventID)

                        Return True

                    Case Else

                End Select

            Else

                saveActionDeleteInfo(0, connection, LWEventID)
                Return True
            End If



        Catch ex As Exception

            If log.IsDebugEnabled Then
                log.Debug("Error in resolveDeletedEvent: " & ex.Message)
            End If


        End Try

    End Function
    ''' <summary>
    ''' Copies planner changes into one tbMainPlan row. Date and time are compared as ShortDate and
    ''' ShortTime strings, so seconds are ignored. Location is changed only when no planner location
    ''' resource has the local caption, and then only to the first planner location whose caption
    ''' exactly matches a local church name. Ministers are updated last through
    ''' TelsaLiaSyncMinisters. Each overwrite sets _LPHasChangedLWEvents.
    ''' </summary>
    Private Function checkLWEvent(ByVal LWEventID As Integer, ByVal LPEvent As no.medarbeideren.Events.EventSerialized, ByVal LWPlanconnection As System.Data.OleDb.OleDbConnection, ByVal LWLocations As System.Collections.Generic.List(Of String), ByVal LPContacts As no.medarbeideren.Resources.ResourceItem()) As Boolean


        Dim LWDataset As DataSet = New DataSet
        Dim LWCurrentDate As Date
        Dim LWCurrentLocation As String
        Dim LWCurrentTime As Date
        Dim bCheckDate As Boolean
        Dim bCheckLocation As Boolean

        Dim bCheckTime As Boolean
        Dim ResourcesToAssign As System.Collections.Generic.List(Of no.medarbeideren.Events.ResourceItem) = New System.Collections.Generic.List(Of no.medarbeideren.Events.ResourceItem)
        Dim preLPEventResource As no.medarbeideren.Events.ResourceItem
        Dim sLWEventLocation As String = String.Empty
        Dim LPEventLocation As no.medarbeideren.Events.ResourceItem
        Dim sFormattedStartDate As String
        Dim SyncMinisters As TelsaLiaSyncMinisters
        Dim bHasChangedMinisters As Boolean

        Try
            Dim sQuery As String = "SELECT * FROM tbMainPlan WHERE ID = " & LWEventID
            Dim command As OleDb.OleDbCommand = New OleDb.OleDbCommand(sQuery, LWPlanconnection)
            Dim Adapter As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(command)
            Adapter.Fill(LWDataset)

            If LWDataset.Tables(0).Rows.Count > 0 Then

                Dim row As System.Data.DataRow = LWDataset.Tables(0).Rows(0)

                sLWEventLocation = row("Location")
                LWCurrentDate = row("Date")
                LWCurrentTime = row("Time")

                ' Example: a local date one day earlier than the planner start gives different
                ' short-date strings, so [Date] is set to the planner's date in the dialect's
                ' literal form.
                If FormatDateTime(LWCurrentDate, DateFormat.ShortDate) <> FormatDateTime(LPEvent.StartDateTime, DateFormat.ShortDate) Then
                    Try
                        If IsSQL(_LWPlanConnectionString) Then
                            sFormattedStartDate = "'" & LPEvent.StartDateTime.ToString("yyyyMMdd") & "'"
                        Else
                            sFormattedStartDate = "#" & Format(LPEvent.StartDateTime, "yyyy") & "-" & Format(LPEvent.StartDateTime, "MM") & "-" & Format(LPEvent.StartDateTime, "dd") & "#"
                        End If

                        sQuery = "UPDATE tbMainPlan SET [Date] = " & sFormattedStartDate & " WHERE ID=" & LWEventID

                        command = New OleDb.OleDbCommand(sQuery, LWPlanconnection)
                        command.CommandText = sQuery
                        command.ExecuteNonQuery()
                        _LPHasChangedLWEvents = True

                    Catch ex As Exception
                        MsgBox("LWCurrentDate: " & LWCurrentDate)
                        MsgBox("LPEvent.StartDateTime: " & LPEvent.StartDateTime)
                        MsgBox("Error updating DATE in TelsaLia Worship: " & sQuery & vbNewLine & ex.Message)

                    End Try
                End If

                If FormatDateTime(LWCurrentTime, DateFormat.ShortTime) <> FormatDateTime(LPEvent.StartDateTime, DateFormat.ShortTime) Then
                    Try
                        If IsSQL(_LWPlanConnectionString) Then
                            ' The time is written as the current culture's short-time string, so a
                            ' planner start at 10:30 stores 10:30 and drops the seconds.
                            Dim SQLTimeString As String = "'" & FormatDateTime(LPEvent.StartDateTime, DateFormat.ShortTime) & "'"
                            sQuery = "UPDATE tbMainPlan SET [Time] = " & SQLTimeString & " WHERE ID=" & LWEventID

                        Else
                            Dim SQLTimeString As String = "#" & FormatDateTime(LPEvent.StartDateTime, DateFormat.ShortTime) & "#"
                            sQuery = "UPDATE tbMainPlan SET [Time] = " & SQLTimeString & " WHERE ID=" & LWEventID

                        End If


                        command = New OleDb.OleDbCommand(sQuery, LWPlanconnection)
                        command.CommandText = sQuery
                        command.ExecuteNonQuery()
                        _LPHasChangedLWEvents = True

                    Catch ex As Exception
                        MsgBox("Error updating TIME in TelsaLia Worship..." & ex.Message)
                    End Try
                End If

                'Now check the Location
                For Each preLPEventResource In LPEvent.ScheduledResources
                    ' This comparison is case-sensitive, unlike checkLocationAccess.
                    If preLPEventResource.ResourceType = 2 Then
                        If preLPEventResource.ResourceCaption = sLWEventLocation Then
                            bCheckLocation = True
                            Exit For
                        End If
                    End If
                Next

                If Not bCheckLocation Then
                    LPEventLocation = Nothing

                    For Each preLPEventResource In LPEvent.ScheduledResources
                        If preLPEventResource.ResourceType = 2 Then
                            LPEventLocation = preLPEventResource
                            Exit For
                        End If
                    Next

                    ' A planner location that does not match any local church name is left out, so
                    ' unknown locations never reach tbMainPlan.
                    If Not LPEventLocation Is Nothing Then

                        'Get the first match in TelsaLia 
                        For Each preLWLocation As String In LWLocations

                            If preLWLocation = LPEventLocation.ResourceCaption Then
                                Try
                                    sQuery = "UPDATE tbMainPlan SET [Location] = ? WHERE ID=" & LWEventID

                                    command = New OleDb.OleDbCommand(sQuery, LWPlanconnection)
                                    command.CommandText = sQuery
                                    command.Parameters.AddWithValue("@Location", LPEventLocation.ResourceCaption)
                                    command.ExecuteNonQuery()

                                Catch ex As Exception
                                    MsgBox("Error updating location in checkLWEvent. " & ex.Message)
                                End Try
                                _LPHasChangedLWEvents = True
                                Exit For
                            End If

                        Next

                    End If


                End If

                'Synchronize ministres
                SyncMinisters = New TelsaLiaSyncMinisters(_User, _LWPlanConnectionString, LWEventID, _LWIniFile, _LWProductGuid, LPEvent.PK_EventId, LPContacts, ResourcesToAssign)

                ' The minister sync gets an empty resource list because it only updates local
                ' minister data here and assigns nothing. A True result marks the local plan as
                ' changed.
                bHasChangedMinisters = SyncMinisters.updateMinisters(LPEvent, LWPlanconnection)

                If bHasChangedMinisters Then
                    _LPHasChangedLWEvents = True

                End If

            End If


        Catch ex As Exception
            MsgBox("checkLWEvent: " & ex.Message, MsgBoxStyle.Information)

        End Try


    End Function
    ''' <summary>
    ''' LS version of checkLWEvent for one tbMøter row. Only the Dato and Kl columns are compared
    ''' and updated, with the same date and time rules. There is no location or minister handling.
    ''' </summary>
    Private Function checkLSEvent(ByVal LSEventID As Integer, ByVal LPEvent As no.medarbeideren.Events.EventSerialized, ByVal LSPlanconnection As System.Data.OleDb.OleDbConnection, ByVal LSLocations As System.Collections.Generic.List(Of String)) As Boolean

        Dim LSDataset As DataSet = New DataSet
        Dim LSCurrentDate As Date
        Dim LSCurrentTime As Date
        Dim sQuery As String
        Dim sFormattedStartDate As String
        Dim sLPStarTime As String
        Dim sLPEventLocation As String
        Dim ResourcesToAssign As System.Collections.Generic.List(Of no.medarbeideren.Events.ResourceItem) = New System.Collections.Generic.List(Of no.medarbeideren.Events.ResourceItem)
        Dim sLSEventLocation As String = String.Empty
        Dim bIsSQL As Boolean
        Dim sOptionQuote As String

        bIsSQL = IsSQL(_LWPlanConnectionString)
        If bIsSQL Then
            sOptionQuote = "'"
        Else
            sOptionQuote = "#"
        End If


        Try
            sQuery = "SELECT * FROM tbMøter WHERE ID = " & LSEventID
            Dim command As OleDb.OleDbCommand = New OleDb.OleDbCommand(sQuery, LSPlanconnection)
            Dim Adapter As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(command)
            Adapter.Fill(LSDataset)


            If LSDataset.Tables(0).Rows.Count > 0 Then

                Dim row As System.Data.DataRow = LSDataset.Tables(0).Rows(0)

                LSCurrentDate = row("Dato")
                LSCurrentTime = row("Kl")

                If FormatDateTime(LSCurrentDate, DateFormat.ShortDate) <> FormatDateTime(LPEvent.StartDateTime, DateFormat.ShortDate) Then
                    Try
                        If IsSQL(_LWPlanConnectionString) Then
                            sFormattedStartDate = "'" & LPEvent.StartDateTime.ToString("yyyyMMdd") & "'"
                        Else
                            sFormattedStartDate = "#" & Format(LPEvent.StartDateTime, "yyyy") & "-" & Format(LPEvent.StartDateTime, "MM") & "-" & Format(LPEvent.StartDateTime, "dd") & "#"
                        End If


                        sQuery = "UPDATE tbMøter SET [Dato] = " & sFormattedStartDate & " WHERE ID=" & LSEventID
                        command = New OleDb.OleDbCommand(sQuery, LSPlanconnection)
                        command.CommandText = sQuery
                        command.ExecuteNonQuery()
                        _LPHasChangedLWEvents = True
                    Catch ex As Exception
                        MsgBox("LSCurrentDate: " & LSCurrentDate)
                        MsgBox("LPEvent.StartDateTime: " & LPEvent.StartDateTime)
                        MsgBox("Error updating DATE in TelsaLia Saksbehandler: " & sQuery & vbNewLine & ex.Message)
                    End Try
                End If

                If FormatDateTime(LSCurrentTime, DateFormat.ShortTime) <> FormatDateTime(LPEvent.StartDateTime, DateFormat.ShortTime) Then
                    Try
                        If IsSQL(_LWPlanConnectionString) Then
                            Dim SQLTimeString As String = "'" & FormatDateTime(LPEvent.StartDateTime, DateFormat.ShortTime) & "'"
                            sQuery = "UPDATE tbMøter SET Kl = " & SQLTimeString & " WHERE ID=" & LSEventID

                        Else
                            Dim SQLTimeString As String = "#" & FormatDateTime(LPEvent.StartDateTime, DateFormat.ShortTime) & "#"
                            sQuery = "UPDATE tbMøter SET Kl = " & SQLTimeString & " WHERE ID=" & LSEventID

                        End If


                        command = New OleDb.OleDbCommand(sQuery, LSPlanconnection)
                        command.CommandText = sQuery
                        command.ExecuteNonQuery()
                        _LPHasChangedLWEvents = True
                    Catch ex As Exception
                        MsgBox("Error updating TIME in TelsaLia Saksbehandler..." & ex.Message)
                    End Try
                End If

            End If

        Catch ex As Exception
            MsgBox("checkLSEvent: " & ex.Message)
        End Try
    End Function
    Private Function getLSLocations(ByVal LWPlanConnection As System.Data.OleDb.OleDbConnection) As System.Collections.Generic.List(Of String)
        Dim LWDataset As DataSet = New DataSet
        Dim ReturnList As System.Collections.Generic.List(Of String) = Nothing
        Try
            Dim row As System.Data.DataRow
            ' Local location names for the LS product, sorted by Navn. Returns Nothing after an
            ' error.
            Dim sQuery As String = "SELECT * FROM tbMSteder ORDER BY Navn"
            Dim command As OleDb.OleDbCommand = New OleDb.OleDbCommand(sQuery, LWPlanConnection)
            Dim Adapter As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(command)
            Dim Locations As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            Adapter.Fill(LWDataset)

            For Each row In LWDataset.Tables(0).Rows
                Locations.Add(row("Navn"))
            Next

            ReturnList = Locations

        Catch ex As Exception
            MsgBox("getLSLocations: " & ex.Message)
        End Try

        Return ReturnList

    End Function
    Private Function getLWLocations(ByVal LWPlanConnection As System.Data.OleDb.OleDbConnection) As System.Collections.Generic.List(Of String)
        Dim LWDataset As DataSet = New DataSet
        Dim ReturnList As System.Collections.Generic.List(Of String) = Nothing
        Try
            Dim row As System.Data.DataRow
            ' Local church names for the LW product, sorted by Name, used as the allowed targets
            ' for location updates. Returns Nothing after an error.
            Dim sQuery As String = "SELECT * FROM tbChurches ORDER BY Name"
            Dim command As OleDb.OleDbCommand = New OleDb.OleDbCommand(sQuery, LWPlanConnection)
            Dim Adapter As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(command)
            Dim Locations As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)


            Adapter.Fill(LWDataset)

            For Each row In LWDataset.Tables(0).Rows
                Locations.Add(row("Name"))
            Next

            ReturnList = Locations

        Catch ex As Exception
            MsgBox("getLWLocations: " & ex.Message)
        End Try

        Return ReturnList

    End Function
    ''' <summary>
    ''' Lets callers see whether any pull-back in this instance's lifetime changed local data.
    ''' </summary>
    Public ReadOnly Property LPHasChangedLWEvents() As Boolean
        Get
            Return _LPHasChangedLWEvents
        End Get
    End Property

End Class
