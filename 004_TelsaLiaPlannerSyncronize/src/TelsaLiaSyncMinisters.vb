Option Explicit On
Imports System.Data.Common
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.IO
Imports TelsaLia.DBUtilsMan
Imports log4net

''' <summary>
''' Reads the staff listed for one service in the planning database and resolves each against
''' tbStaff. The planner contacts whose caption equals "LastName, FirstName" are then collected as
''' event resources.
''' </summary>
Public Class TelsaLiaSyncMinisters

    '!!!! TelsaLiaSyncMinisters -class goes in synchronization for planner resources only -  not for events  !!!

    Private _UserName As String
    Private _PassWord As String
    Private _LWUserID As Integer
    Private _LWIniFile As String
    Private _LWPlanConnectionString As String
    Private _LWServiceID As Integer
    Private _LWProductGuid As Guid
    Private _LPContacts As no.medarbeideren.Resources.ResourceItem()
    Private _LPEventGuid As Guid
    Private _ResourcesToAssign As List(Of no.medarbeideren.Events.ResourceItem)
    'ministers in LabWare contains information about firstname, lastname and the abbrevation
    'used to assign the staff to the service.
    '   Abbreviation -> tbStaff.Sign() The field has a related value for this purpose
    '   LastName -> tbStaff.LastName
    '   FirstName -> tbStaff.FirstName
    '
    'LabWare staff functions are read from tbStaffFunctions
    '
    ' contacts in planner are lastname, firstname composed in one string:
    '   Concatenation of lastname and firstname with ", " delimiter
    'A mapping is therefore needed between LabWare staff and staffs in the Planner

    Private Const InsertAbbreviation As Integer = 0 'tbStaff.Sign 
    Private Const InsertFirstName As Integer = 1 'tbStaff.FirstName
    Private Const InsertFirstAndLast As Integer = 2 'tbStaff.FirstName and tbStaff.LastName
    Private Const InsertLastName As Integer = 3 'tbStaff.LastName
    Private _LWInsertStaffType As Integer
    Private _bVersionIsSQL As Boolean

    Private Const LWActionNew As Integer = 1
    Private Const LWActionNewDetailPlan As Integer = 2
    Private Const LWActionEdit As Integer = 3
    Private Const LWActionEditDetailPlan As Integer = 4
    Private Const LWActionDelete As Integer = 5

    Private _LWScheduledMinisters As List(Of LWMinister)

    ''' <summary>
    ''' The A variant is used, so strings are marshalled as ANSI.
    ''' </summary>
    Private Declare Ansi Function GetPrivateProfileStringA Lib "kernel32" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' One logger per declaring type, shared by all instances.
    ''' </summary>
    Private Shared _log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)


    ''' <summary>
    ''' Resolve insert staff type
    ''' </summary>
    ''' <returns>
    ''' The insert staff type of the user. InsertLastName if not set in the user settings.
    ''' </returns>
    ''' <remarks></remarks>
    Private Function resolveLWMinisterInsertType() As Integer
        ' If no tbUserSettings row exists for the user, Rows(0) throws. The catch shows a message
        ' and the function returns InsertLastName, as it does when no connection string could be
        ' built.
        Try
            Dim nResult As Integer
            Dim odsUserSettings As New DataSet
            Dim odrUserSettings As DataRow
            Dim sSQL As String
            Dim sConnect As String = String.Empty
            Dim bIsSQL As Boolean
            '
            If InStr(_LWPlanConnectionString, "SQL") > 0 Then 'SQL server connection string; use this
                sConnect = _LWPlanConnectionString
                bIsSQL = True

            ElseIf File.Exists(_LWIniFile) Then  ' Access database, use ini-file
                Dim PathFromIni As String = ReadINI("Files", "SystemFile", _LWIniFile)


                ' ReadINI returns "None" when the key is missing, and that value is checked here
                ' like any other path.
                If File.Exists(PathFromIni) Then
                    ' Quoting the path keeps spaces or semicolons in it from splitting the
                    ' connection string.
                    sConnect = "Data Source=" & """" & PathFromIni & """" & ";Provider=Microsoft.Jet.OLEDB.4.0"
                End If

            End If
            '
            If Len(sConnect) > 0 Then

                ' _LWUserID is an Integer, so it is embedded as a plain number.
                sSQL = "SELECT InsertStaffType FROM tbUserSettings WHERE UserID=" & _LWUserID
                Dim conLabWare As New OleDbConnection(sConnect)

                Dim cmd As New OleDbCommand(sSQL, conLabWare)
                Dim dta As New OleDbDataAdapter(cmd)
                dta.Fill(odsUserSettings)
                odrUserSettings = odsUserSettings.Tables(0).Rows(0)
                ' A NULL setting falls back to last name. A missing row does not reach this point.
                If Not (odrUserSettings.Item("InsertStaffType") Is System.DBNull.Value) Then
                    nResult = CType(odrUserSettings.Item("InsertStaffType"), Integer)
                Else
                    'Default value if not set
                    nResult = InsertLastName
                End If
                If Not bIsSQL Then
                    conLabWare.Close()
                End If
                Return nResult

            End If

        Catch ex As Exception
            MsgBox("resolveLWMinisterInsertType: " & ex.Message(), MsgBoxStyle.Critical)
            _log.Error("Error in resolveLWMinisterInsertType: " & ex.Message())
        End Try
        Return InsertLastName
    End Function


    ''' <summary>
    ''' Resolve ministers in LabWare database. 
    ''' Generates a reconsiliation list between the users LabWare structure and the users Planner structure
    ''' </summary>
    ''' <param name="Minister"></param>
    ''' <param name="connection"></param>
    ''' <returns>
    ''' LWMinister containing additional information from the LabWare database.
    ''' If the requested ministerInfo is not found in LabWare, the caption is returned as the last name.
    ''' Nothing on error.
    ''' </returns>
    ''' <remarks></remarks>
    Private Function resolveLWMinister(ByVal Minister As LWMinister, ByVal connection As OleDbConnection) As LWMinister
        Dim Resolved As Boolean
        Dim odaTemp As OleDbDataAdapter
        Dim ocmTemp As OleDbCommand
        Dim sSQL As String = String.Empty
        Dim sCaption As String = String.Empty
        Dim mnsResult As LWMinister = Nothing
        Try
            Dim sFirstName As String = ""
            Dim sLastName As String = ""
            Dim dataset As New DataSet
            Dim rowStaff As DataRow
            sSQL = ""
            Dim strMarker As String
            ' SQL Server literals take single quotes and Jet literals are written with double
            ' quotes here, so that quote character is doubled inside the caption before embedding.
            ' On SQL Server, a'b becomes 'a''b'. The space splits below work on this escaped text,
            ' so each word keeps its doubled quotes.
            If _bVersionIsSQL Then
                strMarker = "'"
                sCaption = Replace(Minister.CaptionInServicePlan, "'", "''")
            Else
                sCaption = Replace(Minister.CaptionInServicePlan, Chr(34), Chr(34) & Chr(34))
                strMarker = Chr(34)
            End If

            ' Any value other than the four Insert constants leaves sSQL empty. The function then
            ' returns Nothing and readMinistersInLWService drops the minister.
            Select Case _LWInsertStaffType
                Case InsertAbbreviation
                    sSQL = "SELECT * FROM tbStaff WHERE [Sign] =" & strMarker & sCaption & strMarker
                Case InsertFirstName
                    sSQL = "SELECT * FROM tbStaff WHERE [FirstName] =" & strMarker & sCaption & strMarker
                Case InsertFirstAndLast
                    Dim arNameParts As String()
                    ' The caption is split on single spaces and the last word becomes the last
                    ' name. Two words give a one-word first name and three words a two-word first
                    ' name, so "A B C" gives FirstName "A B" and LastName "C". One word, or more
                    ' than three, leaves the first name empty. Doubled spaces add empty words that
                    ' change the count.
                    arNameParts = Split(sCaption, Chr(32))
                    'Need to handle (how to separate firstname from lastname varies according to
                    'planner definitions)
                    '   Case 1: One firstname, one lastname
                    '   Case 2: More firstname, one lastname
                    'Get lastname
                    sLastName = arNameParts(arNameParts.Length - 1)
                    'Get firstname
                    Select Case arNameParts.Length
                        Case 2
                            sFirstName = arNameParts(0)
                        Case 3
                            sFirstName = arNameParts(0) + " " + arNameParts(1)
                    End Select
                    'Generate SQL
                    sSQL = "SELECT * FROM tbStaff WHERE [FirstName] =" & strMarker & sFirstName & strMarker & " AND [LastName] =" & strMarker & sLastName & strMarker
                Case InsertLastName
                    sSQL = "SELECT * FROM tbStaff WHERE [LastName] =" & strMarker & sCaption & strMarker
            End Select

            If Len(sSQL) > 0 Then
                Dim cmd As OleDbCommand
                Dim dta As OleDbDataAdapter

                'Attempts to resolve the minister
                Try
                    cmd = New OleDbCommand(sSQL, connection)
                    dta = New OleDbDataAdapter(cmd)
                    dta.Fill(dataset)
                    ' Zero rows is not an error. Resolved stays False and the fallbacks below run.
                    If dataset.Tables(0).Rows.Count > 0 Then
                        Resolved = True
                    End If
                Catch ex As Exception
                    _log.Debug("Exception in resolveLWMinister (Entry 1): " & ex.Message & vbNewLine & "SQL: " & sSQL)
                End Try
                'Attempts to resolve the minister using second chance / vary if resolve is not true
                '
                Select Case _LWInsertStaffType
                    Case InsertAbbreviation
                        If Not Resolved Then
                            'Attempts to resolve the minister - using InsertFirstAndLast
                            Dim arNameParts As String()
                            arNameParts = Split(sCaption, Chr(32))
                            'Need to handle (how to separate firstname from lastname varies according to
                            'planner definitions)
                            '   Case 1: One firstname, one lastname
                            '   Case 2: More firstname, one lastname
                            'Get lastname
                            If arNameParts.Length > 1 Then
                                ' The Length > 1 guard skips this query for a one-word caption.
                                sLastName = arNameParts(arNameParts.Length - 1)
                                'Get firstname
                                Select Case arNameParts.Length
                                    Case 2
                                        sFirstName = arNameParts(0)
                                    Case 3
                                        sFirstName = arNameParts(0) + " " + arNameParts(1)
                                End Select
                                'Generate SQL
                                Try
                                    sSQL = "SELECT * FROM tbStaff WHERE [FirstName] =" & strMarker & sFirstName & strMarker & " AND [LastName] =" & strMarker & sLastName & strMarker
                                    Dim cmd1 As New OleDbCommand(sSQL, connection)
                                    Dim dta1 As New OleDbDataAdapter(cmd1)
                                    dta1.Fill(dataset)
                                    If dataset.Tables(0).Rows.Count > 0 Then
                                        Resolved = True
                                    End If
                                Catch ex As Exception
                                    _log.Debug("Exception in resolveLWMinister (Entry 2): " & ex.Message & vbNewLine & "SQL: " & sSQL)
                                End Try
                            End If
                        End If
                        If Not Resolved Then
                            Try
                                'Attempts to resolve the minister - using InsertLastName
                                sSQL = "SELECT * FROM tbStaff WHERE [LastName] =" & strMarker & sCaption & strMarker
                                ocmTemp = New OleDbCommand(sSQL, connection)
                                odaTemp = New OleDbDataAdapter(ocmTemp)
                                odaTemp.Fill(dataset)
                                If dataset.Tables(0).Rows.Count > 0 Then
                                    Resolved = True
                                End If
                            Catch ex As Exception
                                _log.Debug("Exception in resolveLWMinister (Entry 3): " & ex.Message & vbNewLine & "SQL: " & sSQL)
                            End Try
                        End If
                        If Not Resolved Then
                            'Attempts to resolve the minister - using InsertFirstName
                            sSQL = "SELECT * FROM tbStaff WHERE [FirstName] =" & strMarker & sCaption & strMarker
                            Try
                                ocmTemp = New OleDbCommand(sSQL, connection)
                                odaTemp = New OleDbDataAdapter(ocmTemp)
                                odaTemp.Fill(dataset)
                                If dataset.Tables(0).Rows.Count > 0 Then
                                    Resolved = True
                                End If
                            Catch ex As Exception
                                _log.Debug("Exception in resolveLWMinister (Entry 4): " & ex.Message & vbNewLine & "SQL: " & sSQL)
                            End Try
                        End If
                    Case InsertFirstName
                        If Not Resolved Then
                            'Attempts to resolve the minister - using InsertAbbreviation
                            sSQL = "SELECT * FROM tbStaff WHERE [Sign] =" & strMarker & sCaption & strMarker
                            Try
                                ocmTemp = New OleDbCommand(sSQL, connection)
                                odaTemp = New OleDbDataAdapter(ocmTemp)
                                odaTemp.Fill(dataset)
                                If dataset.Tables(0).Rows.Count > 0 Then
                                    Resolved = True
                                End If
                            Catch ex As Exception
                                _log.Debug("Exception in resolveLWMinister (Entry 5): " & ex.Message & vbNewLine & "SQL: " & sSQL)
                            End Try
                        End If
                        If Not Resolved Then
                            'Attempts to resolve the minister - using InsertFirstAndLast
                            Dim arNameParts As String()
                            arNameParts = Split(sCaption, Chr(32))
                            'Need to handle (how to separate firstname from lastname varies according to
                            'planner definitions)
                            '   Case 1: One firstname, one lastname
                            '   Case 2: More firstname, one lastname
                            If arNameParts.Length > 1 Then
                                'Get lastname
                                sLastName = arNameParts(arNameParts.Length - 1)
                                'Get firstname
                                Select Case arNameParts.Length
                                    Case 2
                                        sFirstName = arNameParts(0)
                                    Case 3
                                        sFirstName = arNameParts(0) + " " + arNameParts(1)
                                End Select
                                'Generate SQL
                                sSQL = "SELECT * FROM tbStaff WHERE [FirstName] =" & strMarker & sFirstName & strMarker & " AND [LastName] =" & strMarker & sLastName & strMarker
                                Try
                                    ocmTemp = New OleDbCommand(sSQL, connection)
                                    odaTemp = New OleDbDataAdapter(ocmTemp)
                                    odaTemp.Fill(dataset)
                                    If dataset.Tables(0).Rows.Count > 0 Then
                                        Resolved = True
                                    End If
                                Catch ex As Exception
                                    _log.Debug("Exception in resolveLWMinister (Entry 6): " & ex.Message & vbNewLine & "SQL: " & sSQL)
                                End Try
                            End If
                        End If
                        If Not Resolved Then
                            'Attempts to resolve the minister - using InsertLastName
                            sSQL = "SELECT * FROM tbStaff WHERE [LastName] =" & strMarker & sCaption & strMarker
                            Try
                                ocmTemp = New OleDbCommand(sSQL, connection)
                                odaTemp = New OleDbDataAdapter(ocmTemp)
                                odaTemp.Fill(dataset)
                                If dataset.Tables(0).Rows.Count > 0 Then
                                    Resolved = True
                                End If
                            Catch ex As Exception
                                _log.Debug("Exception in resolveLWMinister (Entry 7): " & ex.Message & vbNewLine & "SQL: " & sSQL)
                            End Try
                        End If
                    Case InsertFirstAndLast
                        If Not Resolved Then
                            'Attempts to resolve the minister - using InsertAbbreviation
                            sSQL = "SELECT * FROM tbStaff WHERE [Sign] =" & strMarker & sCaption & strMarker
                            Try
                                ocmTemp = New OleDbCommand(sSQL, connection)
                                odaTemp = New OleDbDataAdapter(ocmTemp)
                                odaTemp.Fill(dataset)
                                If dataset.Tables(0).Rows.Count > 0 Then
                                    Resolved = True
                                End If
                            Catch ex As Exception
                                _log.Debug("Exception in resolveLWMinister (Entry 8): " & ex.Message & vbNewLine & "SQL: " & sSQL)
                            End Try
                        End If
                        If Not Resolved Then
                            'Attempts to resolve the minister - using InsertLastName
                            sSQL = "SELECT * FROM tbStaff WHERE [LastName] =" & strMarker & sCaption & strMarker
                            Try
                                ocmTemp = New OleDbCommand(sSQL, connection)
                                odaTemp = New OleDbDataAdapter(ocmTemp)
                                odaTemp.Fill(dataset)
                                If dataset.Tables(0).Rows.Count > 0 Then
                                    Resolved = True
                                End If
                            Catch ex As Exception
                                _log.Debug("Exception in resolveLWMinister (Entry 9): " & ex.Message & vbNewLine & "SQL: " & sSQL)
                            End Try
                        End If
                        If Not Resolved Then
                            'Attempts to resolve the minister - using InsertFirstName
                            sSQL = "SELECT * FROM tbStaff WHERE [FirstName] =" & strMarker & sCaption & strMarker
                            Try
                                ocmTemp = New OleDbCommand(sSQL, connection)
                                odaTemp = New OleDbDataAdapter(ocmTemp)
                                odaTemp.Fill(dataset)
                                If dataset.Tables(0).Rows.Count > 0 Then
                                    Resolved = True
                                End If
                            Catch ex As Exception
                                _log.Debug("Exception in resolveLWMinister (Entry 10): " & ex.Message & vbNewLine & "SQL: " & sSQL)
                            End Try
                        End If
                    Case InsertLastName
                        If Not Resolved Then
                            'Attempts to resolve the minister - using InsertAbbreviation
                            sSQL = "SELECT * FROM tbStaff WHERE [Sign] =" & strMarker & sCaption & strMarker
                            Try
                                ocmTemp = New OleDbCommand(sSQL, connection)
                                odaTemp = New OleDbDataAdapter(ocmTemp)
                                odaTemp.Fill(dataset)
                                If dataset.Tables(0).Rows.Count > 0 Then
                                    Resolved = True
                                End If
                            Catch ex As Exception
                                _log.Debug("Exception in resolveLWMinister (Entry 11): " & ex.Message & vbNewLine & "SQL: " & sSQL)
                            End Try
                        End If
                        If Not Resolved Then
                            'Attempts to resolve the minister - using InsertFirstAndLast
                            Dim arNameParts As String()
                            arNameParts = Split(sCaption, Chr(32))
                            'Need to handle (how to separate firstname from lastname varies according to
                            'planner definitions)
                            '   Case 1: One firstname, one lastname
                            '   Case 2: More firstname, one lastname
                            'Get lastname
                            If arNameParts.Length > 1 Then
                                sLastName = arNameParts(arNameParts.Length - 1)
                                'Get firstname
                                Select Case arNameParts.Length
                                    Case 2
                                        sFirstName = arNameParts(0)
                                    Case 3
                                        sFirstName = arNameParts(0) + " " + arNameParts(1)
                                End Select
                                'Generate SQL
                                sSQL = "SELECT * FROM tbStaff WHERE [FirstName] =" & strMarker & sFirstName & strMarker & " AND [LastName] =" & strMarker & sLastName & strMarker
                                Try
                                    ocmTemp = New OleDbCommand(sSQL, connection)
                                    odaTemp = New OleDbDataAdapter(ocmTemp)
                                    odaTemp.Fill(dataset)
                                    If dataset.Tables(0).Rows.Count > 0 Then
                                        Resolved = True
                                    End If
                                Catch ex As Exception
                                    _log.Debug("Exception in resolveLWMinister (Entry 12): " & ex.Message & vbNewLine & "SQL: " & sSQL)
                                End Try
                            End If
                        End If
                        If Not Resolved Then
                            'Attempts to resolve the minister - using InsertFirstName
                            sSQL = "SELECT * FROM tbStaff WHERE [FirstName] =" & strMarker & sCaption & strMarker
                            Try
                                ocmTemp = New OleDbCommand(sSQL, connection)
                                odaTemp = New OleDbDataAdapter(ocmTemp)
                                odaTemp.Fill(dataset)
                                If dataset.Tables(0).Rows.Count > 0 Then
                                    Resolved = True
                                End If
                            Catch ex As Exception
                                _log.Debug("Exception in resolveLWMinister (Entry 13): " & ex.Message & vbNewLine & "SQL: " & sSQL)
                            End Try
                        End If
                End Select


                '
                'Now get the LabWare staff - if resolved
                '
                If Resolved Then
                    ' Later queries run only while earlier ones found no rows, and every query
                    ' reads tbStaff into the same dataset table. So the first row comes from the
                    ' first query that matched. Any further matching rows are ignored.
                    rowStaff = dataset.Tables(0).Rows(0)
                    mnsResult = New LWMinister
                    mnsResult.CaptionInServicePlan = Minister.CaptionInServicePlan
                    mnsResult.MinisterFunction = Minister.MinisterFunction
                    ' Concatenating with "" turns a DBNull column into an empty string.
                    mnsResult.Abbreviation = "" & rowStaff.Item("Sign")
                    mnsResult.FirstName = "" & rowStaff.Item("FirstName")
                    mnsResult.LastName = "" & rowStaff.Item("LastName")
                    'Return value...
                End If
                ' An unmatched caption is still returned, with the whole caption as the last name
                ' and an empty sign and first name. It therefore appears in the scheduled list but
                ' matches no planner contact.
                If Not Resolved Then 'not resolved
                    mnsResult = New LWMinister
                    mnsResult.CaptionInServicePlan = Minister.CaptionInServicePlan
                    mnsResult.MinisterFunction = Minister.MinisterFunction
                    mnsResult.Abbreviation = ""
                    mnsResult.FirstName = ""
                    mnsResult.LastName = "" + Minister.CaptionInServicePlan
                End If
            End If
        Catch ex As Exception
            _log.Error("Exception in resolveLWMinister: " & ex.Message() & vbNewLine & sSQL)
            MsgBox("resolveLWMinister: " & ex.Message() & vbNewLine & "SQL: " & sSQL)

        End Try
        Return mnsResult
    End Function

    Public Sub New(ByVal User As cUser, ByVal LWPlanConnectionString As String, ByVal LWServiceID As Integer, ByVal LWIniFile As String, ByVal LWProductGuid As Guid, ByVal LPEventGuid As Guid, _
                   ByVal LPContacts As no.medarbeideren.Resources.ResourceItem(), ByVal ResourcesToAssign As List(Of no.medarbeideren.Events.ResourceItem))
        _UserName = User.LPUserName
        _PassWord = User.LWPassWord
        _LWUserID = User.LWUserID
        _LWIniFile = LWIniFile
        _LWProductGuid = LWProductGuid
        _LPContacts = LPContacts
        _LPEventGuid = LPEventGuid
        _ResourcesToAssign = ResourcesToAssign
        _LWPlanConnectionString = LWPlanConnectionString
        _LWServiceID = LWServiceID
        ' This picks the quote character used in staff lookups. Only a connection string
        ' containing "SQLOLEDB" counts as SQL Server.
        _bVersionIsSQL = IsSQL(_LWPlanConnectionString)
    End Sub

    Private Function IsSQL(ByVal sConString As String) As Boolean
        ' InStr here compares case-sensitively.
        If InStr(sConString, "SQLOLEDB") > 0 Then
            Return True
        Else
            Return False
        End If
    End Function


    Public Function updateMinisters(ByVal LPEvent As no.medarbeideren.Events.EventSerialized, _
                                    ByVal LWPlanConnection As OleDbConnection) As Boolean

        Dim ResourceFound As Boolean
        Dim EventResourceFound As Boolean
        '
        Dim Resource As no.medarbeideren.Resources.ResourceItem
        Dim EventResource As no.medarbeideren.Events.ResourceItem
        '
        Dim Resources As no.medarbeideren.Events.ResourceItem()
        Dim LWMinisters As List(Of LWMinister)
        Dim Minister As LWMinister

        ' Set before reading the ministers, because each lookup in resolveLWMinister depends on
        ' it.
        _LWInsertStaffType = resolveLWMinisterInsertType()

        Try
            Resources = LPEvent.ScheduledResources

            LWMinisters = readMinistersInLWService(LWPlanConnection)


            'Attempts to synchronize resource information.
            For Each Minister In LWMinisters


                ResourceFound = False


                For Each Resource In _LPContacts

                    ' Same "LastName, FirstName" key as doSyncMinisters. An empty first name
                    ' leaves a trailing space, so such ministers never match a trimmed caption.
                    If Trim(Minister.LastName) & ", " & Trim(Minister.FirstName) = Trim(Resource.ResourceCaption) Then
                        ResourceFound = True

                        EventResourceFound = False


                        For Each EventResource In Resources

                            If EventResource.ResourceType = 5 Then
                                If Trim(Minister.LastName) & ", " & Trim(Minister.FirstName) = Trim(EventResource.ResourceCaption) Then
                                    EventResourceFound = True

                                    Exit For

                                End If
                            End If
                        Next EventResource
                    End If
                Next Resource

            Next Minister


        Catch ex As Exception
            _log.Error(("Error in updateMinisters (entry 2): " & ex.Message()))

        End Try

    End Function ' updateMinisters


    Public ReadOnly Property LWSheduledMinisters As List(Of LWMinister)
        Get
            Return _LWScheduledMinisters
        End Get
    End Property


    Public Function doSyncMinisters(ByVal EditAction As Integer) As List(Of no.medarbeideren.Events.ResourceItem)

        Dim Resource As no.medarbeideren.Resources.ResourceItem
        Dim PlannerResource As no.medarbeideren.Events.ResourceItem
        Dim LabWareMinisters As List(Of LWMinister)
        Dim conn As System.Data.OleDb.OleDbConnection
        Dim blackListMinisters As Dictionary(Of Guid, Object)

        'LabWareMinisters is LabWare ministers from LABWARE service / 
        'LabWare ministers are resolved from service
        ' TelsaLia-contacts are resolved as Resources-collection

        Try
            'Retrieve minister information from LabWare
            conn = New OleDbConnection(_LWPlanConnectionString)
            ' resolveLWMinisterInsertType builds its own connection. This one serves the staff and
            ' function queries.
            conn.Open()
            ' This must run before readMinistersInLWService, because resolveLWMinister reads
            ' _LWInsertStaffType for every lookup.
            _LWInsertStaffType = resolveLWMinisterInsertType()

            LabWareMinisters = readMinistersInLWService(conn)
            ' Exposed through LWSheduledMinisters. It is Nothing when the read failed.
            _LWScheduledMinisters = LabWareMinisters

            ' _ResourcesToAssign  is the LPEvent.ScheduledResources

            blackListMinisters = New Dictionary(Of Guid, [Object])

            ' readMinistersInLWService returns Nothing on error, and no contacts may have been
            ' given. In either case nothing is added and the list is returned as it was.
            If Not _LPContacts Is Nothing AndAlso Not LabWareMinisters Is Nothing Then
                For Each LabWareMinister As LWMinister In LabWareMinisters

                    For Each Resource In _LPContacts

                        ' A minister matches only when "LastName, FirstName" equals the trimmed
                        ' planner caption exactly, case included. For example, LastName "C" and
                        ' FirstName "A B" give "C, A B". With an empty first name the key ends in
                        ' ", " and can never equal a trimmed caption, so unresolved ministers,
                        ' whose first name is always empty, never match. Only the first contact
                        ' with a matching caption is used.
                        If Trim(LabWareMinister.LastName) & ", " & Trim(LabWareMinister.FirstName) = Trim(Resource.ResourceCaption) Then
                            PlannerResource = New no.medarbeideren.Events.ResourceItem
                            With PlannerResource
                                .Organizationid = Resource.Organizationid
                                .ResourceCaption = Resource.ResourceCaption
                                .ResourceId = Resource.ResourceId
                                .ResourceType = Resource.ResourceType
                            End With


                            ' Keying on ResourceId adds a contact once per call, even when several
                            ' functions or ministers map to it. The dictionary is new for each
                            ' call, and items that were already in _ResourcesToAssign are not in
                            ' it.
                            If (blackListMinisters.ContainsKey(PlannerResource.ResourceId)) Then

                            Else


                                ' _ResourcesToAssign holds the list passed to the constructor, so
                                ' the caller sees these additions.
                                _ResourcesToAssign.Add(PlannerResource)

                                blackListMinisters.Add(PlannerResource.ResourceId, Nothing)
                            End If
                            '
                            Exit For
                        End If

                    Next Resource
                Next LabWareMinister
            End If
            conn.Close()
            Return _ResourcesToAssign

        Catch ex As Exception
            ' After any exception the function ends without a Return, so it returns Nothing rather
            ' than the list.
            MsgBox("doSyncMinisters: " & ex.Message(), MsgBoxStyle.Critical)
            _log.Error("Error in doSyncMinisters: " & ex.Message())
        End Try

    End Function

    Private Function ReadINI(ByVal Section As String, ByVal Key As String, ByVal File As String) As String
        ' The API writes at most 255 characters plus the terminator into this buffer, so longer
        ' values are cut.
        Dim sbResult As New StringBuilder(256)
        ' This value is returned when the section or key is missing.
        Dim sDefault As String = "None"
        GetPrivateProfileStringA(Section, Key, sDefault, sbResult, sbResult.Capacity, File)
        Return sbResult.ToString()
    End Function

    ''' <summary>
    ''' Read ministers from LabWare assigned to this service
    ''' </summary>
    ''' <param name="connection"></param>
    ''' <returns>A list of LWMinister. Nothing on error here</returns>
    ''' <remarks></remarks>
    Private Function readMinistersInLWService(ByVal connection As OleDbConnection) As List(Of LWMinister)
        Dim ocmSelect As OleDbCommand
        Dim odaSelect As OleDbDataAdapter
        'Read what functions for which ministers are available. Check for existence and maximum staff per function
        Dim sSQL As String
        Dim sName As String
        Dim sMinisters As String
        Dim ds As DataSet
        Dim lwStaffFunctions As List(Of String)
        Dim ministers As List(Of LWMinister)
        Dim ministerQuery As LWMinister
        Dim rowMinisters As DataRow
        Dim arsMinister As Array
        Dim sMinister As String
        Try
            ' First read minister info from LabWare to LabWareMinisters
            '
            ministers = New List(Of LWMinister)
            ds = New DataSet
            ' getLWStaffFunctions returns Nothing on error. The For Each below then throws, and
            ' this method also returns Nothing.
            lwStaffFunctions = getLWStaffFunctions(connection)
            '
            sSQL = "SELECT * FROM tbStaffLink WHERE Serv_ID=" & _LWServiceID
            ocmSelect = New OleDbCommand(sSQL, connection)
            odaSelect = New OleDbDataAdapter(ocmSelect)
            odaSelect.Fill(ds)
            '
            If ds.Tables(0).Rows.Count > 0 Then
                ' Only the first tbStaffLink row for the service is read.
                rowMinisters = ds.Tables(0).Rows(0)
                '
                For Each sName In lwStaffFunctions
                    '
                    If Not IsDBNull(rowMinisters.Item(sName)) Then
                        sMinisters = rowMinisters.Item(sName)
                        '
                        If Len(sMinisters) > 0 Then
                            'Loop standard delimiters, may be many ministers for this Function in the service.
                            'InStr(sMinisters, ",") for multiple staff in a function.
                            'The delimiter is used to create a collection of minister
                            If InStr(sMinisters, ",") > 0 Then
                                'Multiple ministers in function

                                arsMinister = Split(sMinisters, ",")
                                ' A comma-separated value lists several staff in one function.
                                ' Each part is trimmed and looked up on its own.
                                For Each sMinister In arsMinister
                                    ministerQuery = New LWMinister
                                    ministerQuery.CaptionInServicePlan = Trim(sMinister)
                                    ministerQuery.MinisterFunction = sName
                                    'Get minister specifics from staff function or contact.
                                    ministerQuery = resolveLWMinister(ministerQuery, connection)
                                    ' resolveLWMinister returns Nothing on error or on an unknown
                                    ' insert type, and those entries are skipped.
                                    If Not ministerQuery Is Nothing Then
                                        ministers.Add(ministerQuery)
                                    End If
                                Next
                            Else
                                'One minister for function
                                ministerQuery = New LWMinister
                                ministerQuery.CaptionInServicePlan = Trim(sMinisters)
                                ministerQuery.MinisterFunction = sName
                                'Get minister specifics from staff function or contact.
                                ministerQuery = resolveLWMinister(ministerQuery, connection)
                                If Not ministerQuery Is Nothing Then
                                    ministers.Add(ministerQuery)
                                End If
                            End If
                        End If
                    End If
                Next sName
            End If
            Return ministers
        Catch ex As Exception
            MsgBox("readMinistersInLWService: " & ex.Message(), MsgBoxStyle.Critical)
            _log.Error("Error in readMinistersInLWService: " & ex.Message())
        End Try
        Return Nothing
    End Function
    ''' <summary>
    ''' Generates a list of LabWare-staff functions at runtime.
    ''' </summary>
    ''' <returns>A list of strings; name of LabWare-staff function</returns>
    ''' <remarks>
    ''' Observe that this method requires LabWare version 6.0.3.<br/>
    ''' tbStaffLink: Kontaktkategorier i LabWare funksjonsarket.<br/>
    ''' Hver lab-innstallasjon må derfor kategorisera kontaktene sine inn i fra-før kjente kategorier.<br/>
    ''' tbStaffFunctions: Our users maintains the staff functions in LabWare for each service. 
    ''' </remarks>
    Private Function getLWStaffFunctions(ByVal connection As OleDbConnection) As List(Of String)
        'tbStaffFunctions: Our users maintains the staff functions in LabWare for each service. 
        Dim ocmSelect As OleDbCommand
        Dim odaSelect As OleDbDataAdapter
        'Read what functions for which ministers are available. Check for existence and maximum staff per function
        Dim sSQL As String
        Dim rowFunctions As DataRow
        Dim ds As DataSet
        Dim lwStaffFunctions As List(Of String)
        Dim sStaffFunction As String
        Try
            ds = New DataSet
            lwStaffFunctions = New List(Of String)
            sSQL = "SELECT [Name] FROM tbStaffFunctions"
            ocmSelect = New OleDbCommand(sSQL, connection)
            odaSelect = New OleDbDataAdapter(ocmSelect)
            odaSelect.Fill(ds)
            '
            For Each rowFunctions In ds.Tables(0).Rows
                ' A NULL name becomes an empty string through the concatenation.
                sStaffFunction = "" & rowFunctions.Item("Name")
                lwStaffFunctions.Add(sStaffFunction)
            Next rowFunctions
            'Return LabWares staff functions at runtime
            Return lwStaffFunctions
        Catch ex As Exception
            MsgBox("getLWStaffFunction: " & ex.Message(), MsgBoxStyle.Critical)
            _log.Error("Error in getLWStaffFunction: " & ex.Message())
        End Try

        Return Nothing
    End Function

End Class ' TelsaLiaSyncMinisters
