Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Web.Services
Imports System.Drawing
Imports System.Collections.Generic

Imports System.Windows.Threading

Imports TelsaLia.Planner.Syncronize.com.mylabora.wsu
Imports TelsaLia.Planner.Syncronize.com.mylabora.wsu.Services
Imports i365


Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Data.SqlClient
Imports System.Data.OleDb


Imports TelsaLia.Planner.Syncronize.no.medarbeideren.Resources
Imports TelsaLia.Planner.Syncronize.tfk


Imports DBUtilsMan

Partial Public Class XtraFormMain
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Finds TELSALIA.INI through LastRunPath, trying CurrentUser first and then LocalMachine. The
    ''' registry key depends on whether the SQL or the Access edition is installed. Returns an empty
    ''' string when no path is stored.
    ''' </summary>
    Private Function resolveLWIniPath() As String
        Dim regKey As Microsoft.Win32.RegistryKey
        Dim LWIniPath As String = String.Empty
        ' ret starts empty, so an exception caught by the outer Try, or an unset _VersionIsSQL
        ' path, still returns an empty string.
        Dim ret As String = LWIniPath
        If log.IsDebugEnabled Then log.Debug("XtraFormMain.resolveLWIniPath: resolveLWIniPath is starting. VersionSQL: " + _VersionIsSQL.ToString())

        Try
            If (_VersionIsSQL = False) Then
                Try
                    ' OpenSubKey returns Nothing when the key does not exist, so GetValue then
                    ' throws; the inner Catch absorbs it and LWIniPath stays empty, which triggers
                    ' the LocalMachine attempt.
                    regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Fenlatia Data AS\TelsaLia Worship")
                    LWIniPath = regKey.GetValue("LastRunPath")
                Catch ex As Exception
                    If log.IsDebugEnabled Then log.Debug("XtraFormMain.resolveLWIniPath: Exception reading CurrentUser. ACCESS = True")
                End Try
                ' Len returns 0 for Nothing as well as for an empty string, so a missing
                ' LastRunPath value also falls through to LocalMachine.
                If Len(LWIniPath) = 0 Then
                    Try
                        regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Fenlatia Data AS\TelsaLia Worship")
                        LWIniPath = regKey.GetValue("LastRunPath")
                    Catch ex As Exception
                        If log.IsDebugEnabled Then log.Debug("XtraFormMain.resolveLWIniPath: Exception reading LocalMachine. ACCESS = True")
                    End Try
                End If
                If regKey IsNot Nothing Then regKey.Close()
                ' LastRunPath is joined to the file name with no separator, so the stored value
                ' must end in a backslash. For example, C:\LW\ becomes C:\LW\TELSALIA.INI.
                If (Len(LWIniPath)) > 0 Then LWIniPath = LWIniPath & "TELSALIA.INI"
                If log.IsDebugEnabled Then log.Debug("XtraFormMain.resolveLWIniPath ACCESS version: Full LWIniPath returned: '" + LWIniPath + "'")
                ret = LWIniPath
            ElseIf (_VersionIsSQL = True) Then
                If log.IsDebugEnabled Then log.Debug("XtraFormMain.resolveLWIniPath: Reading Registry.CurrentUser.OpenSubKey(Software\Fenlatia Data AS\TelsaLia Worship SQL) Key: LastRunPath")
                Try
                    regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Fenlatia Data AS\TelsaLia Worship SQL")
                    LWIniPath = regKey.GetValue("LastRunPath")
                    If log.IsDebugEnabled Then log.Debug("XtraFormMain.resolveLWIniPath: Returned CurrentUser: '" + LWIniPath + "'")
                Catch ex As Exception
                    If log.IsDebugEnabled Then log.Debug("XtraFormMain.resolveLWIniPath: Exception reading CurrentUser. SQL = True")
                End Try
                If Len(LWIniPath) = 0 Then
                    If log.IsDebugEnabled Then log.Debug("XtraFormMain.resolveLWIniPath: No value under CurrentUser. We are trying LocalMachine...")
                    ' This LocalMachine read has no inner Try; if the key is absent the exception
                    ' reaches the outer Catch, a message box is shown and the empty ret is
                    ' returned.
                    regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Fenlatia Data AS\TelsaLia Worship SQL")
                    LWIniPath = regKey.GetValue("LastRunPath")
                    If log.IsDebugEnabled Then log.Debug("XtraFormMain.resolveLWIniPath: Returned LocalMachine: '" + LWIniPath + "'")
                End If
                If regKey IsNot Nothing Then regKey.Close()
                ' Same join as the Access branch: the stored folder must already end in a
                ' backslash.
                If (Len(LWIniPath)) > 0 Then LWIniPath = LWIniPath & "TELSALIA.INI"
                If log.IsDebugEnabled Then log.Debug("XtraFormMain.resolveLWIniPath SQL version: Full LWIniPath returned: '" + LWIniPath + "'")
                ret = LWIniPath
            End If
        Catch ex As Exception
            MsgBox("resolveLWIniPath: " + ex.Message)
        End Try

        Return ret

    End Function


    ''' <summary>
    ''' Returns True only when the INI file exists and every step completes; otherwise the function
    ''' value keeps its default of False.
    ''' </summary>
    Private Function readData(ByVal UserName As String, ByVal PassWord As String) As Boolean
        Dim LWIniPath As String, sysFilePath As String, planFilePath As String
        Try
            If log.IsDebugEnabled Then log.Debug("XtraFormMain.readData: readData is starting...")
            ' Finne LaborWorship.ini
            LWIniPath = resolveLWIniPath()
            LabelControl17.Text = LWIniPath
            ' File.Exists is False for an empty path, so an unresolved registry value leads
            ' straight to the not-found message.
            If File.Exists(LWIniPath) Then
                _LWIniFile = LWIniPath
                sysFilePath = ReadINI("Files", "SystemFile", LWIniPath)
                Dim sysConnectionString As String = String.Empty
                ' For Access the system file supplies the user list; if that file is missing the
                ' connection string stays empty and is still passed to LWUsers.
                If _VersionIsSQL = True Then
                    sysConnectionString = _SQLConnectionString
                ElseIf (Len(sysFilePath) > 0) AndAlso (File.Exists(sysFilePath)) Then
                    sysConnectionString = "Data Source=""" & sysFilePath & """;Provider=Microsoft.Jet.OLEDB.4.0"
                End If

                ' List LaborWorship Users, Preselection on
                Dim oUsers As New LWUsers(UserName, PassWord, sysConnectionString)
                _Users = oUsers.getLWUsers
                CheckedListBoxControl1.Items.Clear()

                If _Users.Count > 0 Then
                    For Each _u As LWUser In _Users
                        CheckedListBoxControl1.Items.Add(New DevExpress.XtraEditors.Controls.CheckedListBoxItem(_u.UserName))
                    Next
                End If

                '' Get FileLocations
                ' List locations
                If (_VersionIsSQL = False) Then
                    planFilePath = ReadINI("Files", "PlanFile", LWIniPath)
                    If File.Exists(planFilePath) Then
                        sysConnectionString = "Data Source=""" & planFilePath & """;Provider=Microsoft.Jet.OLEDB.4.0"
                    End If
                ElseIf _VersionIsSQL = True Then
                    sysConnectionString = _SQLConnectionString
                End If

                _LWLocations = getLWLocations(sysConnectionString)
                ComboBox2.Items.Clear()
                ListBoxControl2.Items.Clear()
                ' "All" is always index 0 and is the exact value getServices tests to drop the
                ' location filter.
                ComboBox2.Items.Add("All")
                For Each _l In _LWLocations
                    ListBoxControl2.Items.Add(_l)
                    ComboBox2.Items.Add(_l)
                Next
                If ComboBox2.Items.Count > 0 Then ComboBox2.SelectedIndex = 0

                'Ministers
                ListBoxControl5.Items.Clear()
                _LWMinisters = getLWMinisters(sysConnectionString)
                For Each _m As LWMinister In _LWMinisters
                    ListBoxControl5.Items.Add(_m.LastName & ", " & _m.FirstName)
                Next

                ' Get HR / Planner Contacs. List HR Users, Preselection on
                ListBoxControl4.Items.Clear()
                _LPContacts = getLPContacts(UserName, PassWord)
                For Each _cu As ResourceItem In _LPContacts
                    Dim _sCaption As String = _cu.ResourceCaption
                    ' Replace makes one non-overlapping pass, so four spaces become two, e.g. "A
                    ' B" becomes "A  B"; Trim then removes only the outer spaces.
                    _sCaption = Replace(_sCaption, "  ", " ")
                    ListBoxControl4.Items.Add(Trim(_sCaption))
                Next

                '' Get HR / Planner Locations.
                ListBoxControl3.Items.Clear()
                ListBoxControl1.Items.Clear()
                _LPLocations = getLPLocations(UserName, PassWord)
                For Each _cu As ResourceItem In _LPLocations
                    ListBoxControl3.Items.Add(_cu.ResourceCaption)
                    ' Lets try to fill the locations to map against also
                    For Each _l As String In _LWLocations
                        If UCase(_l) = UCase(_cu.ResourceCaption) Then ListBoxControl1.Items.Add(_cu.ResourceCaption)
                    Next

                Next

                ' Get HR / Planner Organizations
                _LPOrganisations = getLPOrganizations(UserName, PassWord)
                ' The mapping grid is loaded last, after all lists are filled.
                getUsers()

                readData = True
            Else
                MsgBox(My.Resources.UIResources.IniFileNotFound, MsgBoxStyle.Exclamation) ' "LaborWorship.ini file not found, cannot start sync!"
            End If
        Catch ex As Exception
            MsgBox("readData: " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Returns the plan database connection for Access, or the shared SQL string; it stays empty
    ''' when the plan file does not exist.
    ''' </summary>
    Private Function getLWConnectionString() As String
        Dim LWIniPath As String
        Dim planFilePath As String
        Dim sqldbstr As String = String.Empty
        LWIniPath = resolveLWIniPath()
        If _VersionIsSQL = False Then
            planFilePath = ReadINI("Files", "PlanFile", LWIniPath)
            If File.Exists(planFilePath) Then
                sqldbstr = "Data Source=""" & planFilePath & """;Provider=Microsoft.Jet.OLEDB.4.0"
            End If
        ElseIf _VersionIsSQL = True Then
            sqldbstr = _SQLConnectionString
        End If
        Return sqldbstr
    End Function

    ''' <summary>
    ''' Unlike getLWConnectionString, this checks that the INI file exists before reading SystemFile
    ''' from it.
    ''' </summary>
    Private Function getLWSystemConnectionString() As String
        Dim scs As String = String.Empty
        Dim LWIniPath As String = resolveLWIniPath()
        Dim systemFilePath As String

        Try


            If _VersionIsSQL = False Then
                If File.Exists(LWIniPath) Then
                    systemFilePath = ReadINI("Files", "SystemFile", LWIniPath)
                    If File.Exists(systemFilePath) Then
                        scs = "Data Source=""" & systemFilePath & """;Provider=Microsoft.Jet.OLEDB.4.0"
                    End If
                End If
            ElseIf _VersionIsSQL = True Then
                scs = _SQLConnectionString
            End If


        Catch ex As Exception
            MsgBox("Exception in getLWSystemConnectionString: " & ex.Message)
        End Try

        Return scs
    End Function


    Private Function getServices(ByVal sStartDate As String, ByVal szLocation As String) As Boolean


        Dim sqldbstr As String = String.Empty

        sqldbstr = getLWConnectionString()

        Dim sSql As String
        ' Starts as an empty array, so LoadDataTable always receives a non-null parameter list.
        Dim parameters As IDataParameter() = New IDataParameter() {}

        ' If() turns Nothing into an empty string, and Trim with characters strips any run of #
        ' and ' at both ends, e.g. "#x#" or "'x'" becomes "x", so an Access-style literal can be
        ' passed as a plain parameter value.
        Dim startDateValue As String = If(sStartDate, String.Empty).Trim().Trim("#"c, "'"c)

        ' OLE DB parameters are positional (?), so the order of the array must match the order of
        ' the markers in the SQL.
        If szLocation = "All" Then
            sSql = "SELECT ID, Date, Time, Location, ServType FROM tbMainPlan WHERE Date >= ? ORDER BY Date"
            parameters = New IDataParameter() {New OleDbParameter("@StartDate", startDateValue)}
        Else
            sSql = "SELECT ID, Date, Time, Location, ServType FROM tbMainPlan WHERE Date >= ? AND Location=? ORDER BY Date"
            parameters = New IDataParameter() {New OleDbParameter("@StartDate", startDateValue), New OleDbParameter("@Location", szLocation)}
        End If


        Dim dbUtils As DBUtilsMan.DBUtils
        Dim dst As DataTable


        Try
            dbUtils = New DBUtilsMan.DBUtils(False, sqldbstr)
            dst = dbUtils.LoadDataTable(sSql, parameters)
            DataGridView2.DataSource = dst
        Catch ex As Exception
            ' Err.Description holds the message of the exception just caught.
            MsgBox(Err.Description)
            If log.IsDebugEnabled Then log.Debug("XtraFormMain: getServices is failing: " + Err.Description)
        End Try

    End Function

    ''' <summary>
    ''' Reads the worship-to-planner user mapping from the planner database into DataGridView1; a
    ''' failure is only logged, and only when debug logging is on, with no message to the user.
    ''' </summary>
    Private Function getUsers() As Boolean

        Dim connectionstring As String = getLPConnectionString()
        Dim sSql As String
        sSql = "SELECT LWUserID, LWUserName, LPUserName FROM tbTelsaLiaPlannerUsers ORDER BY LPUsername"


        Dim dbUtils As DBUtilsMan.DBUtils
        Dim dst As DataTable

        Try
            dbUtils = New DBUtilsMan.DBUtils(False, connectionstring)
            dst = dbUtils.LoadDataTable(sSql)
            DataGridView1.DataSource = dst
        Catch ex As Exception
            If log.IsDebugEnabled Then log.Debug("XtraFormMain: getUsers is failing: " + Err.Description)
        End Try


    End Function


    ''' <summary>
    ''' Asks the SSO service to authenticate; the result is Guid.Empty both when the logon is
    ''' rejected and after an exception, because the function's default Guid value is returned in
    ''' those paths.
    ''' </summary>
    Private Function checkSSO(ByVal sUserName As String, ByVal sPassWord As String) As Guid

        Dim ssoAuth As New SSO
        Dim sguid As System.Guid

        sguid = Nothing

        Try

            ssoAuth.Url = _SsoURL
            sguid = ssoAuth.AuthUser(sUserName, sPassWord)


            If (sguid) = Guid.Empty Then
                ' Invalid Logon, try again
            Else
                ' implant the GUID. Return the GUID.
                Return sguid
            End If

        Catch ex As Exception
            If log.IsDebugEnabled Then log.Debug("XtraFormMain: checkSSO is failing (User offline?): " + Err.Description)
            MsgBox(My.Resources.UIResources.LogOnFailed, MsgBoxStyle.Exclamation) 'invalid login - or computer offline?
        End Try

    End Function


    ''' <summary>
    ''' Returns an empty list after a message box if the planner service call fails.
    ''' </summary>
    Private Function getLPContacts(ByVal UserName As String, PassWord As String) As ResourceItem()
        ' Collects all Resources for a given GUID agreed to
        Dim items As ResourceItem()
        Dim resourceService As New ResourcesService
        ' Preset to an empty array so a failed service call yields an empty list rather than
        ' Nothing.
        items = New ResourceItem() {}

        Try
            resourceService.Url = _PlannerResourcesURL
            items = resourceService.GetUsersContacts(UserName, PassWord, _ApplicationGuid, _PlannerUserGUID)
        Catch ex As Exception
            MsgBox("getLPContacts: " & ex.Message)
        End Try

        getLPContacts = items

    End Function

    ''' <summary>
    ''' Returns an empty list after a message box if the query fails.
    ''' </summary>
    Private Function getLWMinisters(ByVal ConnectionString As String) As List(Of LWMinister)
        ' Collect all TELSALIA Ministers, many Services, many Locations
        Dim dat As New DataSet
        Dim tmplist As New List(Of LWMinister)
        Const sqlselst As String = "SELECT * FROM tbStaff ORDER BY LastName"
        ' The function result is preset to an empty list, which is what the Catch path returns.
        getLWMinisters = New List(Of LWMinister)

        Try
            Dim connection As New OleDbConnection(ConnectionString)
            Dim selcomm As New OleDbCommand(sqlselst, connection)
            Dim adapt As New OleDbDataAdapter(selcomm)
            ' Fill opens the closed connection itself and closes it again when done.
            adapt.Fill(dat)

            Dim oMinister As LWMinister
            For Each tmpr As DataRow In dat.Tables(0).Rows
                oMinister = New LWMinister
                ' Concatenating with "" turns a DBNull column into an empty string instead of
                ' throwing.
                oMinister.FirstName = "" & tmpr.Item("FirstName")
                oMinister.LastName = "" & tmpr.Item("LastName")
                ' The abbreviation comes from the Sign column.
                oMinister.Abbreviation = "" & tmpr.Item("Sign")
                tmplist.Add(oMinister)
            Next

            connection.Close()
            Return tmplist
        Catch ex As Exception
            MsgBox("getLWMinisters: " & ex.Message)
        End Try


    End Function

    ''' <summary>
    ''' Returns the church names sorted by Name, or an empty list after a message box if the query
    ''' fails.
    ''' </summary>
    Private Function getLWLocations(ByVal ConnectionString As String) As List(Of String)
        ' LaborWorship Locations
        Dim dat As New DataSet
        Dim tmplist As New List(Of String)
        Const sqlselst As String = "SELECT * FROM tbChurches ORDER BY Name"

        Try
            Dim tmpl As New List(Of String)
            Dim connection As New OleDbConnection(ConnectionString)
            Dim selcomm As New OleDbCommand(sqlselst, connection)
            Dim adapt As New OleDbDataAdapter(selcomm)
            adapt.Fill(dat)

            For Each tmpr As DataRow In dat.Tables(0).Rows
                tmpl.Add(tmpr.Item("Name"))
            Next

            connection.Close()
            Return tmpl
        Catch ex As Exception
            MsgBox("getLWLocations: " & ex.Message)
        End Try
        ' Reached only after the Catch, so it returns the still empty tmplist.
        Return tmplist

    End Function

    ''' <summary>
    ''' Returns an empty list after a message box if the planner service call fails.
    ''' </summary>
    Private Function getLPLocations(ByVal UserName As String, PassWord As String) As ResourceItem()
        ' Collects all Resources for a given GUI Agreed to
        Try
            ' Preset to an empty array so a failed call returns an empty list.
            getLPLocations = New ResourceItem() {}
            Dim resourceService As New ResourcesService
            resourceService.Url = _PlannerResourcesURL
            getLPLocations = resourceService.GetUsersLocations(UserName, PassWord, _ApplicationGuid, _PlannerUserGUID)
        Catch ex As Exception
            MsgBox("Error getting locations: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Function

    Private Function getLPOrganizations(ByVal UserName As String, PassWord As String) As ResourceItem()
        ' Collects all Resources for a given GUI Agreed to
        Try
            ' Unlike getLPLocations, a failed call here leaves Nothing, so callers of
            ' _LPOrganisations must allow for a null array.
            getLPOrganizations = Nothing
            Dim resourceService As New ResourcesService
            resourceService.Url = _PlannerResourcesURL
            getLPOrganizations = resourceService.GetUsersOrganizations(UserName, PassWord, _ApplicationGuid, _PlannerUserGUID)
        Catch ex As Exception
            MsgBox("Error getting organizations: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' Closes the form.
    ''' </summary>
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the label panel for the chosen planner location: labels are fetched by the
    ''' location's organization id, each becomes a clickable LabelControl tagged with its id, and
    ''' the label whose color matches the saved color is shown as preselected.
    ''' </summary>
    Private Sub ListBoxControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxControl1.SelectedIndexChanged

        Dim resourceService As New ResourcesService
        Dim cLS As LabelSerialized()
        Dim sysLbl As Object
        Dim cRsrc As ResourceItem
        Dim sSelectedText As String
        Dim tmpL As DevExpress.XtraEditors.LabelControl
        Dim tmpSl As DevExpress.XtraEditors.LabelControl
        Dim cColor As Integer
        Try


            ' An empty mapping list has no selection to act on.
            If ListBoxControl1.Items.Count = 0 Then Exit Sub
            resourceService.Url = _PlannerResourcesURL

            sSelectedText = ListBoxControl1.SelectedItem.ToString
            FlowLayoutPanel1.Controls.Clear()
            LabelControl14.BackColor = LabelControl13.BackColor
            LabelControl14.Text = ""
            ' Saving waits for a label of this location to be picked.
            LabelControl14.Tag = Nothing
            SimpleButton3.Enabled = False
            For Each cRsrc In _LPLocations
                If cRsrc.ResourceCaption = sSelectedText Then
                    cLS = Nothing
                    Try
                        ' Uses the stored _UserName and _PassWord fields rather than the
                        ' credentials passed to readData.
                        cLS = resourceService.GetLabels(_UserName, _PassWord, _ApplicationGuid, cRsrc.Organizationid)
                    Catch ex As Exception
                        MsgBox("Exception in call Service.GetLabels: " & ex.Message & vbNewLine & "Location: " & sSelectedText & vbNewLine & "OrgGUID: " & cRsrc.Organizationid.ToString, MsgBoxStyle.Critical)
                    End Try

                    If Not cLS Is Nothing Then 'only if we actually received any labels
                        ' sysLbl is typed Object, so labelcaption, Color and id are resolved by
                        ' late binding at run time.
                        For Each sysLbl In cLS
                            tmpL = New DevExpress.XtraEditors.LabelControl
                            tmpL.Text = " " & sysLbl.labelcaption
                            tmpL.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
                            ' The service gives colors as OLE integers; the same encoding is
                            ' compared back with ToOle below.
                            tmpL.BackColor = ColorTranslator.FromOle(sysLbl.Color)
                            tmpL.Tag = sysLbl.id.ToString
                            ' Leaves 30 pixels of the panel width free, e.g. a 250-pixel panel
                            ' gives 220-pixel labels.
                            tmpL.Width = FlowLayoutPanel1.Width - 30
                            tmpL.Height = 20
                            AddHandler tmpL.Click, AddressOf LabelHandler
                            FlowLayoutPanel1.Controls.Add(tmpL)
                        Next
                        ' The loop stops only once labels arrived; if GetLabels failed or returned
                        ' Nothing, a later location with the same caption is tried.
                        Exit For
                    End If

                End If
            Next

            ' LabelColor returns 0 when no color is saved or the lookup fails, so only positive
            ' values are matched; e.g. a saved 255 selects the label whose back color converts to
            ' OLE 255.
            cColor = LabelColor(sSelectedText)
            If cColor > 0 Then
                ' Every control in the panel was added above as a LabelControl, so the typed loop
                ' variable fits.
                For Each tmpSl In FlowLayoutPanel1.Controls
                    If ColorTranslator.ToOle(tmpSl.BackColor) = cColor Then
                        LabelControl14.BackColor = tmpSl.BackColor
                        ' The copied text keeps the leading space added when the label was built.
                        LabelControl14.Text = tmpSl.Text
                        Exit For
                    End If
                Next
            End If

        Catch ex As Exception
            MsgBox("ListBoxControl1_SelectedIndexChanged: " & ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Looks up the saved label color for a planner location in tbTelsaLiaPlannerColors by the
    ''' location's ResourceId; the result stays 0 when the connection string is empty, no caption
    ''' matches, no row exists or an error occurs.
    ''' </summary>
    Private Function LabelColor(ByVal sLocation As String) As Integer
        ' Collect the schedule label color for this locaiton
        Dim connection As OleDbConnection = Nothing
        Try


            Dim labelDataSet As New DataSet
            Dim connectionString As String
            Dim oLocation As ResourceItem

            connectionString = getLPConnectionString()
            If Len(connectionString) > 0 Then
                connection = New OleDbConnection(connectionString)
                connection.Open()
                For Each oLocation In _LPLocations
                    If oLocation.ResourceCaption = sLocation Then
                        ' The location is matched by its ResourceId GUID, not by its caption.
                        Dim ColSelectString As String = "SELECT LPLabelColor FROM tbTelsaLiaPlannerColors WHERE LPLocationGuid='" & oLocation.ResourceId.ToString & "'"
                        Dim selectCommand As New OleDbCommand(ColSelectString, connection)
                        Dim selectAdapt As New OleDbDataAdapter(selectCommand)
                        Dim tmpr As DataRow

                        selectAdapt.Fill(labelDataSet)
                        If labelDataSet.Tables(0).Rows.Count > 0 Then
                            tmpr = labelDataSet.Tables(0).Rows(0)
                            LabelColor = CInt(tmpr.Item("LPLabelColor"))
                            Exit For
                        End If
                    End If
                Next
                connection.Close()
            End If

        Catch ex As Exception
            MsgBox("LabelColor: " & ex.Message)
        Finally
            ' Closing an already closed OleDbConnection does nothing, so this also covers the
            ' exception path after Open.
            If connection IsNot Nothing Then connection.Close()
        End Try


    End Function

End Class
