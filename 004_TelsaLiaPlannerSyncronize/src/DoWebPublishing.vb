' Builds the publish text for one planned service and sends it to the events service. DoPublish
' reads a template file and gets the tbMainPlan row for _LWEventID as PublishingField values from
' getService. It then adds the scheduled ministers grouped by function, replaces each
' [MERGEFIELDNAME] token with its value and strips any token left over. getService stores the
' sub-language for the row's location in _CurrentSubLanguage before calling resolveFeastName and
' resolveScriptureReading, which read it to pick their tables. System and liturgy data use the
' plan connection when it names SQLOLEDB, otherwise Jet files listed in the INI file.
Imports log4net

Public Class DoWebPublishing

    ''' <summary>
    ''' Liturgical colour codes read from tbMainPlan.DayColor, where -1 is the no-colour case;
    ''' resolveDayColor turns each code into a fixed display string.
    ''' </summary>
    Private Const LIT_NONE As Integer = -1

    Private Const LIT_WHITE As Integer = 0
    Private Const LIT_VIOLET As Integer = 1
    Private Const LIT_GREEN As Integer = 2
    Private Const LIT_RED As Integer = 3
    Private Const LIT_BLACK As Integer = 4
    Private Const LIT_BLUE As Integer = 5
    Private Const LIT_SCARLET As Integer = 6

    ''' <summary>
    ''' Values returned by resolveSubLanguage. In SQL Server mode SUB_LANG_2 selects the 2068
    ''' tables, and every other value, SUB_LANG_1 included, selects the 1044 tables.
    ''' </summary>
    Private Const SUB_LANG_DEFAULT As Integer = 0
    Private Const SUB_LANG_1 As Integer = 1
    Private Const SUB_LANG_2 As Integer = 2

    ''' <summary>
    ''' Overwritten by getService for each loaded row; keeps SUB_LANG_DEFAULT when the plan row is
    ''' missing. Read only by the SQL Server branches of the feast and scripture lookups.
    ''' </summary>
    Private _CurrentSubLanguage As Integer = SUB_LANG_DEFAULT
    'fieldTypes
    Const fldTypeText = 0
    ''' <summary>
    ''' Values for PublishingField.FieldType. DoPublish treats only fldTypeBoolean specially; text,
    ''' time, date, HTML and staff values are all merged as their raw FieldValue.
    ''' </summary>
    Const fldTypeTime = 1
    Const fldTypeDate = 2
    Const fldTypeBoolean = 3
    Const fldTypeHTML = 4
    Const fldTypeStaff = 5

#Region " Private data fields "

    ''' <summary>
    ''' Service client that receives the merged text at the end of DoPublish.
    ''' </summary>
    Private _EventService As no.medarbeideren.Events.EventsService
    ''' <summary>
    ''' Template path. An empty string or a path to a missing file makes DoPublish return False
    ''' without any database or service call.
    ''' </summary>
    Private _PublishingTemplateToUse As String
    ''' <summary>
    ''' Plan database connection. A value containing SQLOLEDB puts the class in SQL Server mode,
    ''' where this same string also serves the system and liturgy queries.
    ''' </summary>
    Private _LWPlanConnectionString As String

    Private _LWEventID As Integer
    Private _User As cUser
    Private _EventGuid As Guid
    Private _Action As Integer
    ''' <summary>
    ''' Fixed identifier set in the constructor and sent with every SetExternalPublishText call.
    ''' </summary>
    Private _LWProductGuid As Guid

    Private Const LWActionNew As Integer = 1
    Private Const LWActionNewDetailPlan As Integer = 2
    Private Const LWActionEdit As Integer = 3
    Private Const LWActionEditDetailPlan As Integer = 4
    Private Const LWActionDelete As Integer = 5

    ''' <summary>
    ''' Minister entries merged by DoPublish. Must not be Nothing when a template exists, because
    ''' DoPublish loops over it outside any Try.
    ''' </summary>
    Private _LWSheduledMinisters As Collections.Generic.List(Of LWMinister)
    ''' <summary>
    ''' INI file whose Files section gives the SystemFile and LiturgyFile paths used for Jet
    ''' connections and for locating LABSYS.SYS.
    ''' </summary>
    Private _LWIniFile As String

    ''' <summary>
    ''' Win32 ANSI INI reader. It copies the key's value, or the default when the key is absent,
    ''' into the buffer and returns the character count, which ReadINI ignores.
    ''' </summary>
    Private Declare Function GetPrivateProfileStringA Lib "kernel32" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As System.Text.StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
#End Region

    ''' <summary>
    ''' Fixed in the constructor. It chooses between SQL Server table names and the Jet liturgy file
    ''' in the two liturgy lookups.
    ''' </summary>
    Private _bIsSQL As Boolean

    ''' <summary>
    ''' Every log call in this class is guarded by IsDebugEnabled, so failures leave no trace unless
    ''' debug logging is on.
    ''' </summary>
    Private Shared log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' Only stores the arguments and derives _bIsSQL and the product GUID. No file, database or
    ''' service work happens until DoPublish.
    ''' </summary>
    Public Sub New(ByVal LWPlanConnectionString As String, ByVal PublishingTemplateToUse As String, ByVal EventService As no.medarbeideren.Events.EventsService, ByVal User As cUser, ByVal EventGuid As Guid, ByVal LWEventID As Integer, ByVal Action As Integer, ByVal LWSheduledMinisters As Collections.Generic.List(Of LWMinister), ByVal LWIniFile As String)
        _LWPlanConnectionString = LWPlanConnectionString
        _PublishingTemplateToUse = PublishingTemplateToUse
        _EventService = EventService
        _User = User
        _EventGuid = EventGuid
        _LWEventID = LWEventID
        _Action = Action
        _LWSheduledMinisters = LWSheduledMinisters
        _LWIniFile = LWIniFile
        _bIsSQL = InStr(LWPlanConnectionString, "SQLOLEDB") > 0
        _LWProductGuid = New Guid("C2F38915-7F6A-4FFB-AD8E-E25DD0D39DD6")
    End Sub

    ''' <summary>
    ''' Returns True only when SetExternalPublishText itself returns True. A missing template, a
    ''' False reply or a service exception all give False. Exceptions raised before the Try, for
    ''' example while reading the template or looping over the minister list, reach the caller.
    ''' </summary>
    Public Function DoPublish() As Boolean
        Dim bAddField As Boolean, bRetval As Boolean
        Dim oPublishingField As PublishingField

        Dim sr As System.IO.StreamReader
        Dim sPubContent As String
        Dim iCount As Integer, iStartPos As Integer, iEndPos As Integer, sMergeField As String
        Dim oMinister As LWMinister
        Dim oPF As PublishingField

        Dim leftChar As String, rightchar As String, sEtter As String, l_bRetval As Boolean

        Dim l_fieldList As Collections.Generic.List(Of PublishingField) = New Collections.Generic.List(Of PublishingField)

        ' _PublishingTemplateToUse must not be Nothing, since Length is read on it directly.
        If _PublishingTemplateToUse.Length > 0 Then
            If System.IO.File.Exists(_PublishingTemplateToUse) Then
                If log.IsDebugEnabled Then log.Debug("Found Publishing Template: " & _PublishingTemplateToUse)
                ' Reads the whole template into memory. StreamReader's default encoding is UTF-8
                ' unless a byte order mark says otherwise.
                sr = New System.IO.StreamReader(_PublishingTemplateToUse)
                sPubContent = sr.ReadToEnd
                sr.Close()
                'Load the LW values into a collection of PublishingField
                l_fieldList = getService(_LWEventID)

                ' bAddField stays True while no existing field matched. Matching compares FieldName
                ' with the function exactly, and the name is appended to every match. Example: two
                ' entries with function "Prest" give one field PREST with value "A B, C D".
                For Each oMinister In _LWSheduledMinisters
                    bAddField = True
                    For Each oPub As PublishingField In l_fieldList
                        ' Plan fields sit in the same list, so a minister function equal to one of
                        ' their FieldNames, such as "Theme", extends that plan field instead of
                        ' creating a staff field.
                        If oPub.FieldName = oMinister.MinisterFunction Then
                            oPub.FieldValue &= ", " & oMinister.FirstName & " " & oMinister.LastName
                            bAddField = False
                        End If
                    Next
                    If bAddField Then
                        oPF = New PublishingField()
                        oPF.FieldName = oMinister.MinisterFunction
                        oPF.FieldType = fldTypeStaff
                        oPF.FieldValue = oMinister.FirstName & " " & oMinister.LastName
                        ' The value joins first and last name with one space, so an empty
                        ' FirstName leaves a leading space in the merged text.
                        oPF.MergeFieldName = oMinister.MinisterFunction.ToUpper
                        l_fieldList.Add(oPF)
                    End If
                Next

                If log.IsDebugEnabled Then
                    ' Shows what each [TOKEN] will receive, before any substitution takes place.
                    For Each p As PublishingField In l_fieldList
                        log.Debug("Name: " & p.MergeFieldName & " - Value: " & p.FieldValue)
                    Next
                End If

                ' Tokens have the form [MERGEFIELDNAME], for example [LITURGICAL_DAY] for the
                ' feast name.
                leftChar = "["
                rightchar = "]"
                'Replace all values from LW in the publishing template
                For Each oPublishingField In l_fieldList
                    Select Case oPublishingField.FieldType
                        Case fldTypeBoolean
                            ' Only the exact text "True" gives "JA". A DBNull column converted
                            ' with ToString gives "", which merges as "NEI", as does any other
                            ' text.
                            Select Case oPublishingField.FieldValue
                                Case "True"
                                    sEtter = "JA"
                                Case Else
                                    sEtter = "NEI"
                            End Select
                            ' Replace acts on every occurrence, so a token repeated in the
                            ' template is filled each time. Fields are replaced in list order, so
                            ' a value containing the token of a field later in the list is filled
                            ' in as well.
                            sPubContent = sPubContent.Replace(leftChar & oPublishingField.MergeFieldName & rightchar, sEtter)
                        Case Else
                            ' HTML and staff values go in unescaped, exactly as loaded.
                            sPubContent = sPubContent.Replace(leftChar & oPublishingField.MergeFieldName & rightchar, oPublishingField.FieldValue)
                    End Select

                Next

                ' Strips every leftover [...] token, including any bracketed text inside values
                ' already merged, such as the scripture HTML. Each pass removes all copies of the
                ' first token. If a "[" remains with no "]" after it, nothing is removed, and
                ' only the 100-pass cap ends the loop.
                Do While InStr(sPubContent, "[") > 0
                    iCount += 1
                    iStartPos = InStr(sPubContent, "[")
                    If iStartPos > 0 Then
                        ' InStr is 1-based and searches from the "[" itself, so the token spans
                        ' iEndPos - iStartPos + 1 characters. For "[X]" at position 5 the "]" is
                        ' at 7, and Mid takes 3 characters.
                        iEndPos = InStr(iStartPos, sPubContent, "]")
                        If iEndPos > 0 Then
                            sMergeField = Mid(sPubContent, iStartPos, (iEndPos - iStartPos) + 1)
                            If log.IsDebugEnabled Then log.Debug("Mergefield to remove: " & sMergeField)
                            sPubContent = sPubContent.Replace(sMergeField, "")
                            sMergeField = ""
                        End If
                    End If
                    If iCount > 100 Then
                        Exit Do
                    End If
                Loop

                Try
                    ' Sends the merged text for _EventGuid together with the user's planner
                    ' credentials and the fixed product GUID; the Boolean reply becomes the method
                    ' result.
                    bRetval = _EventService.SetExternalPublishText(_User.LPUserName, _User.LPPassWord, _LWProductGuid, _EventGuid, sPubContent)
                    If log.IsDebugEnabled Then log.Debug("Retur fra  SetExternalPublishTextS: " & bRetval.ToString)
                    l_bRetval = bRetval
                Catch ex As Exception
                    ' The exception is swallowed here, so l_bRetval keeps its initial False.
                    If log.IsDebugEnabled Then log.Debug("Error in DoPublish when executing SetExternalPublishText: " & ex.Message)
                End Try

            End If
        End If

        Return l_bRetval

    End Function

    ''' <summary>
    ''' Picks the sub-language from the first source that yields a number. It tries a
    ''' ChurchSubLanguage option keyed by the church ID for sLocation, then the global
    ''' ActiveSubLanguage option, then the Sublanguage key of LABSYS.SYS beside the INI's
    ''' SystemFile. The church ID comes from the plan database through utils; both options come from
    ''' the system database.
    ''' </summary>
    Private Function resolveSubLanguage(ByVal sLocation As String, utils As DBUtilsMan.DBUtils) As Integer
        Dim retval As Integer
        Dim sSourceConnString As String = String.Empty
        sSourceConnString = getLWSystemConnectionString()

        Dim i As Integer, sSubLanguage As String, sSystemFile As String, sSQL As String, sTemp As String, sPath As String
        ' Single quotes are doubled, so a name such as "St Olav's" stays one SQL literal.
        sSQL = "SELECT ID FROM tbChurches WHERE Name='" & Replace(sLocation, "'", "''") & "'"
        i = utils.LoadScalar(Of Integer)(sSQL)

        Dim dbUtilsCustom As New DBUtilsMan.DBUtils(False, sSourceConnString)
        ' The church ID is compared as text against pParam1.
        sSQL = "SELECT pValue FROM tbOptions WHERE pName = 'ChurchSubLanguage' AND pParam1='" & i & "'"
        sTemp = dbUtilsCustom.LoadScalar(Of String)(sSQL)
        Try
            ' A Nothing value throws on Length, and a non-numeric value throws in ToInt32. The
            ' empty Catch then moves on to the next source, just as an empty string does without
            ' throwing.
            If sTemp.Length > 0 Then
                Return Convert.ToInt32(sTemp)
            End If
        Catch ex As Exception

        End Try

        sSQL = "SELECT pValue FROM tbOptions WHERE pName = 'ActiveSubLanguage' AND pParam1='SubLanguage'"
        sTemp = dbUtilsCustom.LoadScalar(Of String)(sSQL)
        Try
            If sTemp.Length > 0 Then
                Return Convert.ToInt32(sTemp)
            End If
        Catch ex As Exception

        End Try

        ' A missing SystemFile key returns "None", for which GetDirectoryName gives "". LABSYS.SYS
        ' is then read from "\LABSYS.SYS".
        sSystemFile = ReadINI("Files", "SystemFile", _LWIniFile)
        sPath = System.IO.Path.GetDirectoryName(sSystemFile)
        'Load from LABSYS.SYS
        sSubLanguage = ReadINI("Language", "Sublanguage", sPath & "\LABSYS.SYS")
        ' An unreadable file or key also yields "None", which falls to SUB_LANG_DEFAULT.
        Select Case sSubLanguage
            Case "NY"
                retval = SUB_LANG_1
            Case "BM"
                retval = SUB_LANG_2
            Case Else
                retval = SUB_LANG_DEFAULT
        End Select

        Return retval

    End Function

    ''' <summary>
    ''' Loads one tbMainPlan row by ID. Returns an empty list when the row is missing or on an early
    ''' error. An exception partway through keeps only the fields added before it. A DBNull in Date,
    ''' Time, Feast_ID, DayColor or BibTxt_ID gives an empty field.
    ''' </summary>
    Private Function getService(ByVal LWEventID As Integer) As Collections.Generic.List(Of PublishingField)
        Dim l_fieldList As Collections.Generic.List(Of PublishingField) = New Collections.Generic.List(Of PublishingField)
        Dim p As PublishingField
        Dim lData As DBUtilsMan.DBUtils, dt As DataTable, dr As DataRow

        ' The ID is concatenated as an Integer, so the WHERE clause is always a numeric
        ' comparison.
        Dim l_sSQL As String = ("SELECT Date, Time, Feast, Theme, ServType, Location, DayColor, Coffe, Donation, Music, Detail_ID, Sermon_ID, BibTxt_ID, BibRef, Template_ID, Feast_ID, Communion, Baptizm, FamilyService, OTReading, EPReading FROM tbMainPlan WHERE ID=" & LWEventID)

        Try
            lData = New DBUtilsMan.DBUtils(False, _LWPlanConnectionString)
            dt = lData.LoadDataTable(l_sSQL)
            If dt.Rows.Count > 0 Then
                dr = dt.Rows(0)
                'Resolve and store language option for liturgy
                _CurrentSubLanguage = resolveSubLanguage("" & dr("Location"), lData)
                ' FieldName is what DoPublish matches minister functions against, while
                ' MergeFieldName is the template token. The two differ for several fields, such as
                ' Feast and LITURGICAL_DAY.
                p = New PublishingField
                With p
                    .FieldName = "Location"
                    .FieldType = fldTypeText
                    .FieldValue = "" & dr("Location")
                    .MergeFieldName = "LOCATION"
                End With
                l_fieldList.Add(p)

                p = New PublishingField
                With p
                    .FieldName = "Date"
                    .FieldType = fldTypeDate
                    ' Short date and short time use the current culture's patterns, so the merged
                    ' text follows the machine's regional settings.
                    .FieldValue = If(IsDBNull(dr("Date")), "", FormatDateTime(CType(dr("Date"), Date), DateFormat.ShortDate))
                    .MergeFieldName = "DATE"
                End With
                l_fieldList.Add(p)

                p = New PublishingField
                With p
                    .FieldName = "Time"
                    .FieldType = fldTypeTime
                    .FieldValue = If(IsDBNull(dr("Time")), "", FormatDateTime(CType(dr("Time"), Date), DateFormat.ShortTime))
                    .MergeFieldName = "TIME"
                End With
                l_fieldList.Add(p)

                p = New PublishingField
                With p
                    .FieldName = "Feast"
                    .FieldType = fldTypeText
                    ' An exception from the feast lookup ends the whole row, so this field and all
                    ' later ones are missing from the result.
                    .FieldValue = If(IsDBNull(dr("Feast_ID")), "", resolveFeastName(CType(dr("Feast_ID"), Integer)))
                    .MergeFieldName = "LITURGICAL_DAY"
                End With
                l_fieldList.Add(p)

                p = New PublishingField
                With p
                    .FieldName = "Theme"
                    .FieldType = fldTypeText
                    .FieldValue = "" & dr("Theme")
                    .MergeFieldName = "THEME"
                End With
                l_fieldList.Add(p)

                p = New PublishingField
                With p
                    .FieldName = "ServType"
                    .FieldType = fldTypeText
                    .FieldValue = "" & dr("ServType")
                    .MergeFieldName = "LITURGY"
                End With
                l_fieldList.Add(p)

                p = New PublishingField
                With p
                    .FieldName = "DayColor"
                    .FieldType = fldTypeText
                    .FieldValue = If(IsDBNull(dr("DayColor")), "", resolveDayColor(CType(dr("DayColor"), Integer)))
                    .MergeFieldName = "LITURGICAL_COLOUR"
                End With
                l_fieldList.Add(p)

                p = New PublishingField
                With p
                    .FieldName = "Coffe"
                    .FieldType = fldTypeBoolean
                    ' Only Coffe maps DBNull to "False". Communion, Baptizm and FamilyService use
                    ' ToString directly, where DBNull gives "". Both cases merge as "NEI".
                    If Not dr("Coffe") Is DBNull.Value Then
                        .FieldValue = dr("Coffe").ToString
                    Else
                        .FieldValue = "False"
                    End If
                    .MergeFieldName = "COFFE"
                End With
                l_fieldList.Add(p)

                p = New PublishingField
                With p
                    .FieldName = "Donation"
                    .FieldType = fldTypeText
                    .FieldValue = "" & dr("Donation")
                    .MergeFieldName = "DONATION"
                End With
                l_fieldList.Add(p)

                p = New PublishingField
                With p
                    .FieldName = "Music"
                    .FieldType = fldTypeText
                    .FieldValue = "" & dr("Music")
                    .MergeFieldName = "MUSIC"
                End With
                l_fieldList.Add(p)

                p = New PublishingField
                With p
                    .FieldName = "BibRef"
                    .FieldType = fldTypeText
                    .FieldValue = "" & dr("BibRef")
                    .MergeFieldName = "SERMON_TEXT_REFERENCE"
                End With
                l_fieldList.Add(p)

                p = New PublishingField
                With p
                    .FieldName = "ScriptureReading"
                    .FieldType = fldTypeHTML
                    ' The stored HTML is merged verbatim, since fldTypeHTML gets no special
                    ' handling in DoPublish.
                    .FieldValue = If(IsDBNull(dr("BibTxt_ID")), "", resolveScriptureReading(CType(dr("BibTxt_ID"), Integer)))
                    .MergeFieldName = "SERMON_TEXT"
                End With
                l_fieldList.Add(p)

                p = New PublishingField
                With p
                    .FieldName = "Communion"
                    .FieldType = fldTypeBoolean
                    .FieldValue = dr("Communion").ToString
                    .MergeFieldName = "COMMUNION"
                End With
                l_fieldList.Add(p)

                p = New PublishingField
                With p
                    .FieldName = "Baptizm"
                    .FieldType = fldTypeBoolean
                    .FieldValue = dr("Baptizm").ToString
                    .MergeFieldName = "BAPTIZM"
                End With
                l_fieldList.Add(p)

                p = New PublishingField
                With p
                    .FieldName = "FamilyService"
                    .FieldType = fldTypeBoolean
                    .FieldValue = dr("FamilyService").ToString
                    .MergeFieldName = "FAMILY_SERVICE"
                End With
                l_fieldList.Add(p)

                p = New PublishingField
                With p
                    .FieldName = "OTReading"
                    .FieldType = fldTypeText
                    .FieldValue = "" & dr("OTReading")
                    .MergeFieldName = "OT_READING"
                End With
                l_fieldList.Add(p)

                p = New PublishingField
                With p
                    .FieldName = "EPReading"
                    .FieldType = fldTypeText
                    .FieldValue = "" & dr("EPReading")
                    .MergeFieldName = "EP_READING"
                End With
                l_fieldList.Add(p)

            End If

        Catch ex As Exception
            ' Within a Catch block the VB Err object describes the caught exception, so
            ' Err.Description gives the same message as ex.
            If log.IsDebugEnabled Then log.Debug("TelsaLia.Planner.Syncronize: getService failed: " & Err.Description)
        End Try

        Return l_fieldList

    End Function

    ''' <summary>
    ''' Maps each LIT_ code to its fixed display string. Any value outside -1 to 6, such as 7,
    ''' returns "Ukjent".
    ''' </summary>
    Private Function resolveDayColor(ByVal iColor As Integer) As String
        Dim sRetval As String = String.Empty

        Select Case iColor
            Case LIT_NONE
                sRetval = "Ingen"
            Case LIT_WHITE
                sRetval = "Hvit"
            Case LIT_VIOLET
                sRetval = "Fiolett"
            Case LIT_GREEN
                sRetval = "Grønn"
            Case LIT_RED
                sRetval = "Rød"
            Case LIT_BLACK
                sRetval = "Sort"
            Case LIT_BLUE
                sRetval = "Blå"
            Case LIT_SCARLET
                sRetval = "Scarlet"
            Case Else
                sRetval = "Ukjent"
        End Select

        Return sRetval

    End Function

    ''' <summary>
    ''' Gives resolveSubLanguage its tbOptions connection. In SQL Server mode it reuses the plan
    ''' connection; otherwise it builds a Jet 4.0 OLE DB string for the INI's SystemFile, quoting
    ''' the path so spaces survive. Returns "" when either file is missing, including when ReadINI
    ''' returns "None".
    ''' </summary>
    Private Function getLWSystemConnectionString() As String
        Dim l_sRetval As String = String.Empty
        Dim sFileName As String

        Try
            If InStr(_LWPlanConnectionString, "SQLOLEDB") > 0 Then
                l_sRetval = _LWPlanConnectionString
            Else
                If IO.File.Exists(_LWIniFile) Then
                    sFileName = ReadINI("Files", "SystemFile", _LWIniFile)
                    If IO.File.Exists(sFileName) Then
                        l_sRetval = "Data Source=" & Chr(34) & sFileName & Chr(34) & ";Provider=Microsoft.Jet.OLEDB.4.0"
                    End If
                End If
            End If
        Catch ex As Exception
            ' Shows a modal message box and then returns whatever l_sRetval held at the failure.
            MsgBox("getLWSystemConnectionString: " & ex.Message)
        End Try
        Return l_sRetval

    End Function

    ''' <summary>
    ''' In Jet mode it reads tbFeasts from the liturgy file. In SQL Server mode it reads
    ''' tbFeasts2068 for SUB_LANG_2 and tbFeasts1044 otherwise. The result depends on getService
    ''' having set _CurrentSubLanguage first.
    ''' </summary>
    Private Function resolveFeastName(ByVal FeastID As Integer) As String
        Dim sRetval As String = String.Empty
        Dim l_sSourceConnectionstring As String = getLWLiturgyConnectionString()
        Dim l_sSQL As String

        Dim bIsSQLServer As Boolean

        If Not _bIsSQL Then
            l_sSQL = "SELECT FeastName FROM tbFeasts WHERE ID =" & FeastID
            bIsSQLServer = False
        Else
            Select Case _CurrentSubLanguage
                Case SUB_LANG_2
                    l_sSQL = "SELECT FeastName FROM tbFeasts2068 WHERE ID =" & FeastID
                Case Else
                    l_sSQL = "SELECT FeastName FROM tbFeasts1044 WHERE ID =" & FeastID
            End Select
            bIsSQLServer = True
        End If

        Dim dbUtilsCustom = New DBUtilsMan.DBUtils(False, l_sSourceConnectionstring)
        sRetval = dbUtilsCustom.LoadScalar(Of String)(l_sSQL)
        Return sRetval

    End Function

    ''' <summary>
    ''' Uses the same table choice as resolveFeastName, applied to tbBibleText. It returns the
    ''' HTM_DATA column, which getService merges as HTML.
    ''' </summary>
    Private Function resolveScriptureReading(ByVal iBibTxtID As Integer) As String
        Dim sRetval As String = String.Empty
        Dim l_sSourceConnectionstring As String = getLWLiturgyConnectionString()
        Dim l_sSQL As String

        Dim bIsSQLServer As Boolean

        If Not _bIsSQL Then
            l_sSQL = "SELECT HTM_DATA FROM tbBibleText WHERE ID =" & iBibTxtID
            bIsSQLServer = False
        Else
            Select Case _CurrentSubLanguage
                Case SUB_LANG_2
                    l_sSQL = "SELECT HTM_DATA FROM tbBibleText2068 WHERE ID =" & iBibTxtID
                Case Else
                    l_sSQL = "SELECT HTM_DATA FROM tbBibleText1044 WHERE ID =" & iBibTxtID
            End Select
            bIsSQLServer = True
        End If

        ' A new DBUtils is built for each lookup. In Jet mode an empty connection string, from a
        ' missing INI or liturgy file, is passed on as it is.
        Dim dbUtilsCustom = New DBUtilsMan.DBUtils(False, l_sSourceConnectionstring)
        sRetval = dbUtilsCustom.LoadScalar(Of String)(l_sSQL)
        Return sRetval

    End Function

    ''' <summary>
    ''' When _bIsSQL is False the Jet LiturgyFile is used, and when True the plan connection string.
    ''' Returns "" when the INI or the liturgy file is missing.
    ''' </summary>
    Private Function getLWLiturgyConnectionString() As String
        Dim sRetval As String = String.Empty
        Dim sFileName As String = String.Empty

        Select Case _bIsSQL
            Case False
                If IO.File.Exists(_LWIniFile) Then
                    ' A missing LiturgyFile key returns "None", which fails the File.Exists check
                    ' below.
                    sFileName = ReadINI("Files", "LiturgyFile", _LWIniFile)
                    If IO.File.Exists(sFileName) Then
                        sRetval = "Data Source=" & Chr(34) & sFileName & Chr(34) & ";Provider=Microsoft.Jet.OLEDB.4.0"
                    End If
                End If
            Case True
                sRetval = _LWPlanConnectionString
        End Select
        Return sRetval

    End Function

    ''' <summary>
    ''' Returns at most 255 characters, since the 256-character buffer also holds the terminating
    ''' null. A missing file, section or key returns "None".
    ''' </summary>
    Private Function ReadINI(ByVal Section As String, ByVal Key As String, ByVal File As String) As String
        ' Allocate a string with as much space as you want to the
        ' returned value.
        Dim sReturnValue As New System.Text.StringBuilder(256)
        Dim sDef As String = "None"
        ' Get the value from the INI file.
        GetPrivateProfileStringA(Section, Key, sDef, sReturnValue, sReturnValue.Capacity, File)
        Return sReturnValue.ToString()

    End Function

End Class
