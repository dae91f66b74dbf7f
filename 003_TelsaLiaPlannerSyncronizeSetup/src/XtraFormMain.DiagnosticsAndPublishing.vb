' Manages a diagnostics and publishing tab that checks how events in the local plan table
' (tbMainPlan) are linked to events in the web planner service, and saves the publishing options.
' loadDiagnosisData counts link rows in tbTelsaLiaPlannerEvents for each event ID listed in
' DataGridView2, then fills DataGridView3 to DataGridView8. The buttons act on the row selected in
' DataGridView3: Button5 fetches and formats that event from the service, Button6 deletes it in
' the service, and Button7 deletes its local link rows. Every service call uses the shared
' _UserName, _PassWord, _ApplicationGuid and URL fields. _VersionIsSQL chooses between SQL Server
' and Access/Jet SQL syntax. The check-box handlers do nothing while mbEatCheckEvent is set, so
' code can set a box without saving it.
Imports DevExpress.XtraEditors
Imports DBUtilsMan.DBUtils
Imports System.Data.SqlClient
Imports System.Text.Encoding
Imports System.Text
Imports System.Security.Cryptography

Imports System.IO
Imports TelsaLia.Planner.Syncronize.no.medarbeideren.Resources
Imports TelsaLia.Planner.Syncronize.no.medarbeideren.WebServiceConfig
Imports TelsaLia.Planner.Syncronize.no.medarbeideren.Conflicts
Imports TelsaLia.Planner.Syncronize.no.medarbeideren.ConnectionStrings
Imports System.Linq
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports DBUtilsMan
Imports TelsaLia.Planner.Syncronize.no.medarbeideren.Events
Imports TelsaLia.Planner.Syncronize.no.medarbeideren.Users
Imports TelsaLia.Planner.Syncronize.no.medarbeideren.NotificationServices
Imports TelsaLia.Planner.Syncronize.contextLookup
Imports System.Security.Cryptography.X509Certificates

Partial Public Class XtraFormMain
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Planner resource items whose captions SimpleButton8_Click lists; they must be loaded before
    ''' that button is used, or its loop throws and the Catch shows the message.
    ''' </summary>
    Private _LPContacts() As no.medarbeideren.Resources.ResourceItem
    ''' <summary>
    ''' Local ministers listed by SimpleButton8_Click as "LastName, FirstName"; like _LPContacts,
    ''' this list must be filled before that click.
    ''' </summary>
    Private _LWMinisters As List(Of LWMinister)

    Friend WithEvents ListBoxControl3 As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents ListBoxControl2 As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents ListBoxControl1 As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents ListBoxControl4 As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents ListBoxControl5 As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Column 0 of each row must hold a local event ID; loadDiagnosisData reads it as an Integer
    ''' and puts it straight into SQL text.
    ''' </summary>
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' Filled from "SELECT ID, LPEventGUID, LWEventID", and Button5, Button6 and Button7 read cells
    ''' 0 and 1 by position, so that column order must not change.
    ''' </summary>
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView5 As System.Windows.Forms.DataGridView
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView6 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView7 As System.Windows.Forms.DataGridView


    ''' <summary>
    ''' Both lists are cleared first so that repeated clicks don't duplicate entries; an exception
    ''' partway through leaves the lists partly filled.
    ''' </summary>
    Private Sub SimpleButton8_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles SimpleButton8.Click
        Try
            ListBoxControl4.Items.Clear()
            ListBoxControl5.Items.Clear()
            For Each oLWMinister As LWMinister In _LWMinisters
                ListBoxControl5.Items.Add(oLWMinister.LastName & ", " & oLWMinister.FirstName)
            Next
            For Each _LPContact In _LPContacts
                ListBoxControl4.Items.Add(Trim(_LPContact.ResourceCaption))
            Next
        Catch ex As Exception
            MsgBox("SimpleButton8_Click: " & ex.Message)
        End Try
    End Sub

    Private Sub TextEdit2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextEdit2.KeyPress
        Try
            ' Only Enter with non-empty text fires SimpleButton1, so pressing Enter in an empty
            ' box does nothing.
            If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
                If Len(TextEdit2.Text) > 0 Then
                    SimpleButton1.PerformClick()
                End If
            End If
        Catch ex As Exception
            MsgBox("TextEdit2_KeyPress: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' All five lists are cleared before readData reloads them with the stored credentials; the
    ''' cursor is reset after the Try, so it also returns to normal when the reload fails.
    ''' </summary>
    Private Sub SimpleButton9_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles SimpleButton9.Click
        Cursor.Current = Cursors.WaitCursor
        Try
            ListBoxControl2.Items.Clear()
            ListBoxControl5.Items.Clear()
            ListBoxControl4.Items.Clear()
            ListBoxControl3.Items.Clear()
            ListBoxControl1.Items.Clear()
            readData(_UserName, _PassWord)
        Catch ex As Exception
            MsgBox("SimpleButton9_Click: " & ex.Message, vbInformation)
        End Try
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub CheckEdit2_CheckedChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles CheckEdit2.CheckedChanged

        Dim bPublishToWeb As Boolean
        Dim sKeyName As String = String.Empty

        ' Set while code changes the check box itself, so a programmatic change neither saves the
        ' option nor changes visibility.
        If Me.mbEatCheckEvent = True Then Exit Sub
        sKeyName = "PublishToWeb"

        ' Any state other than Checked, including Indeterminate, counts as off.
        Select Case CheckEdit2.CheckState
            Case CheckState.Checked
                bPublishToWeb = True
            Case Else
                bPublishToWeb = False
        End Select
        ' The option is saved before the sub-options are shown or hidden; turning it off hides
        ' them but leaves the CheckEdit3 setting as stored.
        SaveLWOption(bPublishToWeb, sKeyName)
        ' if publish to web is turned off, then make sure the suboptions are hidden
        CheckEdit3.Visible = bPublishToWeb
        Label8.Visible = bPublishToWeb
        Label9.Visible = bPublishToWeb
        SimpleButton12.Visible = bPublishToWeb
        WebBrowser1.Visible = bPublishToWeb
    End Sub

    Private Sub Button1_Click1(ByVal sender As System.Object, ByVal e As EventArgs) Handles Button1.Click

    End Sub

    Private Sub SimpleButton10_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles SimpleButton10.Click
        Dim iResult As Integer
        Dim iUserLinkToDelete As Integer
        iResult = MsgBox("Are you sure you want to delete this user link?", vbOKCancel)
        ' Only OK deletes, so Cancel, or no selected row, leaves the links in place. The
        ' user grid is reloaded after the delete.
        If iResult = MsgBoxResult.Ok AndAlso DataGridView1.SelectedRows.Count > 0 Then
            ' delete link
            iUserLinkToDelete = DataGridView1.SelectedRows(0).Cells(0).Value
            ' After the link is deleted, getUsers reloads the grid so the removed row no longer
            ' shows.
            DeleteUserLink(iUserLinkToDelete)
            getUsers()
        End If
    End Sub

    Private Sub TextEdit1_EditValueChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles TextEdit1.EditValueChanged

    End Sub

    Private Sub XtraTabPage1_Paint(ByVal sender As System.Object, ByVal e As PaintEventArgs) Handles XtraTabPage1.Paint

    End Sub
    ''' <summary>
    ''' Looks up one event in the planner service by GUID and builds a multi-line text from it.
    ''' Scheduled resources are grouped by type: 1 is organization, 2 is location and 5 is contacts;
    ''' any other type is ignored. For example, organization X plus contacts P and Q, with no
    ''' location, gives "ORGANIZATION: X", "LOCATION IS MISSING" and "CONTACTS: P, Q". When the
    ''' event is not found or the call throws, a message is shown and an empty string is returned.
    ''' </summary>
    Private Function checkLPEvent(ByVal LPEventGUID As Guid) As String
        Dim oEventsService As EventsService = New EventsService()
        Dim oLPEvent As EventSerialized
        Dim sEventInfo As String = String.Empty
        Dim sOrganization As String = String.Empty
        Dim sLocation As String = String.Empty
        Dim sContacts As String = String.Empty

        ' The proxy's URL is set before the call so that it reaches the configured endpoint.
        oEventsService.Url = _PlannerEventsURL
        Try
            oLPEvent = oEventsService.GetEvent(_UserName, _PassWord, _ApplicationGuid, LPEventGUID)
            If Not oLPEvent Is Nothing Then
                For Each oResource As no.medarbeideren.Events.ResourceItem In oLPEvent.ScheduledResources
                    ' resourceType=1 (Organization)
                    ' resourceType=2 (Location)
                    ' resourceType=5 (Contact)
                    Select Case oResource.ResourceType
                        Case 1
                            ' The first item of a kind gets the label and later items are appended
                            ' after a comma.
                            If sOrganization.Length = 0 Then
                                sOrganization = "ORGANIZATION: " & oResource.ResourceCaption
                            Else
                                sOrganization &= ", " & oResource.ResourceCaption
                            End If
                        Case 2
                            If sLocation.Length = 0 Then
                                sLocation = "LOCATION: " & oResource.ResourceCaption
                            Else
                                sLocation &= ",  " & oResource.ResourceCaption
                            End If
                        Case 5
                            If sContacts.Length = 0 Then
                                sContacts = "CONTACTS: " & oResource.ResourceCaption
                            Else
                                sContacts &= ", " & oResource.ResourceCaption
                            End If
                    End Select
                Next
                ' Placeholders make a missing resource kind visible in the output instead of
                ' leaving an empty line.
                If sOrganization.Length = 0 Then sOrganization = "ORGANIZATION IS MISSING"
                If sLocation.Length = 0 Then sLocation = "LOCATION IS MISSING"
                If sContacts.Length = 0 Then sContacts = "CONTACTS ARE MISSING"

                ' The result has a DATE header, the start time, a SUBJECT header and the subject,
                ' then one line each for organization, location and contacts, all joined with
                ' CRLF.
                sEventInfo = "DATE: " & vbCrLf
                sEventInfo &= oLPEvent.StartDateTime.ToString
                sEventInfo &= vbCrLf & "SUBJECT:" & vbCrLf & oLPEvent.EventSubject
                sEventInfo &= vbCrLf & sOrganization & vbCrLf & sLocation
                sEventInfo &= vbCrLf & sContacts
            Else
                MsgBox("Event NOT found in TelsaLia Planner")
            End If
        Catch ex As Exception
            MsgBox("Error reading evnt: " & ex.Message)
        End Try
        Return sEventInfo
    End Function

    ''' <summary>
    ''' Builds a date literal in the dialect of the backend: 'yyyyMMdd' in quotes for SQL Server and
    ''' #yyyy-MM-dd# otherwise, then loads services for that day and the selected location.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles Button2.Click
        Dim sDateString As String
        Dim sLocation As String
        Cursor.Current = Cursors.WaitCursor

        ' A location must be selected; ComboBox2.SelectedItem is read with no check, and there is
        ' no Try here.
        sLocation = ComboBox2.SelectedItem.ToString

        If _VersionIsSQL Then
            sDateString = "'" & DateTimePicker1.Value.ToString("yyyyMMdd") & "'"
        Else
            sDateString = "#" & Format(DateTimePicker1.Value, "yyyy") & "-" & Format(DateTimePicker1.Value, "MM") & "-" & Format(DateTimePicker1.Value, "dd") & "#"
        End If

        getServices(sDateString, sLocation)

        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Finds duplicate links and missing links between local events and planner events. One count
    ''' query runs per row of DataGridView2 against the planner link store; events are then gathered
    ''' into two WHERE clauses, doubles and missing. The second DBUtils, on the local connection,
    ''' reads tbMainPlan. After that, the three sync tables are loaded in full whatever the counts
    ''' are.
    ''' </summary>
    Private Function loadDiagnosisData() As Boolean
        Dim sql As String
        Dim sSearchParam As String = String.Empty
        Dim sSearchParam_M As String = String.Empty
        Cursor.Current = Cursors.WaitCursor
        Dim oDBUtilsLP As DBUtils = New DBUtils(False, getLPConnectionString())
        Dim oDBUtils As DBUtils = New DBUtils(False, getLWConnectionString())
        Dim dt As DataTable
        For Each r As DataGridViewRow In DataGridView2.Rows
            Dim iLWEventID As Integer
            Dim iCnt As Integer
            iLWEventID = r.Cells(0).Value
            ' The event ID is an Integer, so concatenating it gives a plain number in the SQL
            ' text.
            sql = "SELECT COUNT(LWEventID) FROM tbTelsaLiaPlannerEvents WHERE LWEventID=" & iLWEventID
            iCnt = oDBUtilsLP.LoadScalar(Of Integer)(sql)

            ' A count above 1 means the event is linked more than once; a count of 0
            ' means it has no link. A count of exactly 1 lands in neither list. For example,
            ' events 7 (count 2) and 9 (count 0) give " WHERE LWEventID=7" and " WHERE
            ' LWEventID=9".
            If iCnt > 1 Then
                If sSearchParam.Length = 0 Then
                    sSearchParam = " WHERE LWEventID=" & iLWEventID
                Else
                    sSearchParam = sSearchParam & " OR LWEventID=" & iLWEventID
                End If
            End If
            If iCnt = 0 Then
                If sSearchParam_M.Length = 0 Then
                    sSearchParam_M = " WHERE LWEventID=" & iLWEventID
                Else
                    sSearchParam_M = sSearchParam_M & " OR LWEventID=" & iLWEventID
                End If
            End If


        Next
        ' For doubles, DataGridView3 shows every link row of those events. DataGridView4 reuses
        ' the same clause with the column renamed, so " WHERE LWEventID=4 OR LWEventID=12" becomes
        ' " WHERE ID=4 OR ID=12" against tbMainPlan.
        If sSearchParam.Length > 0 Then
            sql = "SELECT ID, LPEventGUID, LWEventID FROM tbTelsaLiaPlannerEvents" & sSearchParam & " ORDER BY LWEventID"
            dt = oDBUtilsLP.LoadDataTable(sql)
            DataGridView3.DataSource = dt


            sql = "SELECT ID, Date, Time, Location, ServType FROM tbMainPlan" & sSearchParam.Replace("LWEventID", "ID") & " ORDER BY ID"
            dt = oDBUtils.LoadDataTable(sql)
            DataGridView4.DataSource = dt

        Else
            ' The grids are cleared so that results from an earlier run don't stay on screen when
            ' none are found now.
            MsgBox("No doubles found...")
            Try
                DataGridView3.DataSource = Nothing
                DataGridView4.DataSource = Nothing
            Catch ex As Exception

            End Try

        End If
        ' Events with no link are listed from tbMainPlan, sorted by location and then date, so
        ' they can be checked per place.
        If sSearchParam_M.Length > 0 Then
            sql = "SELECT ID, Date, Time, Location, ServType FROM tbMainPlan" & sSearchParam_M.Replace("LWEventID", "ID") & " ORDER BY Location, Date"
            dt = oDBUtils.LoadDataTable(sql)
            DataGridView5.DataSource = dt
        Else
            Try
                DataGridView5.DataSource = Nothing
            Catch ex As Exception

            End Try

        End If
        ' These three grids show the whole action, link and synced-resource tables on every run,
        ' regardless of what the counts found.
        sql = "SELECT * FROM tbTelsaLiaPlannerActions ORDER BY SUCCESS"
        dt = oDBUtilsLP.LoadDataTable(sql)
        DataGridView6.DataSource = dt


        sql = "SELECT * FROM tbTelsaLiaPlannerEvents ORDER BY ID"
        dt = oDBUtilsLP.LoadDataTable(sql)
        DataGridView7.DataSource = dt

        sql = "SELECT * FROM tbTelsaLiaPlannerSyncedResources ORDER BY LWEventID"
        dt = oDBUtilsLP.LoadDataTable(sql)
        DataGridView8.DataSource = dt


        Cursor.Current = Cursors.Default
    End Function
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles Button3.Click
        loadDiagnosisData()
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles Button5.Click
        If DataGridView3.SelectedRows.Count > 0 Then
            ' Column 1 holds the planner event GUID as text; New Guid throws on text that is not a
            ' GUID, and nothing here catches it.
            Dim sLPEventUUID As String = DataGridView3.SelectedRows(0).Cells(1).Value

            Dim _LPEventGUID As Guid = New Guid(sLPEventUUID)
            If _LPEventGUID <> Guid.Empty Then
                ' The formatted event text from checkLPEvent is shown in TextBox1; an empty result
                ' leaves the box blank.
                TextBox1.Text = checkLPEvent(_LPEventGUID)
            Else
                MsgBox("GUID = Guid.Empty...")
            End If
        End If


    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles Button6.Click
        ' The user confirms before the selection is checked, so with no row selected the
        ' confirmation is followed by a "No record is selected" message.
        If MsgBox("Delete?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
            If DataGridView3.SelectedRows.Count > 0 Then
                Dim sLPEventUUID As String = DataGridView3.SelectedRows(0).Cells(1).Value
                Dim _LPEventGUID As Guid = New Guid(sLPEventUUID)
                Dim res As Boolean
                If _LPEventGUID <> Guid.Empty Then
                    Try
                        Dim oEventsService As EventsService = New EventsService()
                        oEventsService.Url = _PlannerEventsURL
                        ' Only the event in the planner service is deleted; its local link rows
                        ' stay until Button7 removes them.
                        res = oEventsService.DeleteEvent(_UserName, _PassWord, _ApplicationGuid, _LPEventGUID)
                    Catch ex As Exception
                        MsgBox("Error deleting in LP: " & ex.Message)
                    End Try


                End If
            Else
                MsgBox("No record is selected...")
            End If
        End If

    End Sub


    ''' <summary>
    ''' Removes the local link for the selected row. The row in tbTelsaLiaPlannerEvents is deleted
    ''' by its ID (cell 0), then its rows in tbTelsaLiaPlannerSyncedResources by the GUID text (cell
    ''' 1). Both deletes run on one command and one connection. The non-SQL branch uses the Jet
    ''' "DELETE *" form.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles Button7.Click
        If DataGridView3.SelectedRows.Count > 0 Then
            Dim iEventIDLP As Integer
            Dim sLPConnectionString As String = getLPConnectionString()
            Dim sLPEventUUID As String

            Dim sql As String
            Dim oConnectionLP As OleDbConnection = New OleDbConnection(sLPConnectionString)
            oConnectionLP.Open()

            iEventIDLP = DataGridView3.SelectedRows(0).Cells(0).Value
            sLPEventUUID = DataGridView3.SelectedRows(0).Cells(1).Value

            If _VersionIsSQL Then
                sql = "DELETE FROM tbTelsaLiaPlannerEvents WHERE ID=" & iEventIDLP
                Dim oDeleteCmd As OleDbCommand = New OleDbCommand(sql, oConnectionLP)
                oDeleteCmd.CommandText = sql
                oDeleteCmd.ExecuteNonQuery()

                ' OleDb binds parameters by position to each "?", so the "@LPEventGuid" name is
                ' only a label; If(...) passes an empty string instead of Nothing.
                sql = "DELETE FROM tbTelsaLiaPlannerSyncedResources WHERE LPEventGuid=?"
                oDeleteCmd.CommandText = sql
                oDeleteCmd.Parameters.AddWithValue("@LPEventGuid", If(sLPEventUUID, String.Empty))
                oDeleteCmd.ExecuteNonQuery()
                oConnectionLP.Close()
            Else
                sql = "DELETE * FROM tbTelsaLiaPlannerEvents WHERE ID=" & iEventIDLP
                Dim oDeleteCmd As OleDbCommand = New OleDbCommand(sql, oConnectionLP)
                oDeleteCmd.CommandText = sql
                oDeleteCmd.ExecuteNonQuery()

                sql = "DELETE * FROM tbTelsaLiaPlannerSyncedResources WHERE LPEventGuid=?"
                oDeleteCmd.CommandText = sql
                oDeleteCmd.Parameters.AddWithValue("@LPEventGuid", If(sLPEventUUID, String.Empty))
                oDeleteCmd.ExecuteNonQuery()
                oConnectionLP.Close()
            End If
        Else
            MsgBox("No record is selected...")
        End If
    End Sub

    ''' <summary>
    ''' Marks every pending action in tbTelsaLiaPlannerActions as successful, using 1/0 for SQL
    ''' Server and True/False text for the other backend.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles Button8.Click
        Dim sql As String
        Dim sLPConnectionString As String = getLPConnectionString()
        If _VersionIsSQL Then
            sql = "UPDATE tbTelsaLiaPlannerActions SET Success = 1 WHERE Success=0"
        Else
            ' Concatenating Boolean values inserts the words True and False, so the Access text
            ' reads "SET Success = True WHERE Success=False". The SQL Server branch uses 1 and 0
            ' instead. Every action not yet marked successful is marked successful.
            sql = "UPDATE tbTelsaLiaPlannerActions SET Success = " & True & " WHERE Success=" & False
        End If
        Dim oConnectionLP As OleDbConnection = Nothing
        Dim oUpdateCmd As OleDbCommand

        Try
            oConnectionLP = New OleDbConnection(sLPConnectionString)
            oConnectionLP.Open()
            oUpdateCmd = New OleDbCommand(sql, oConnectionLP)
            oUpdateCmd.CommandText = sql
            oUpdateCmd.ExecuteNonQuery()
            oConnectionLP.Close()
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
        Finally
            ' Finally closes the connection when ExecuteNonQuery throws; closing a connection that
            ' is already closed has no effect.
            If oConnectionLP IsNot Nothing Then oConnectionLP.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Chooses the planner context for the current user and reloads data under it. With more than
    ''' one context a selection dialog is shown; otherwise the first context is used. With zero
    ''' contexts, the index 0 access throws and the error is only logged at debug level. On success,
    ''' the planner user GUID and context name are stored, the top-level organization ID is saved as
    ''' SynchTopOrgGUID, and readData reloads everything.
    ''' </summary>
    Private Sub SimpleButton11_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles SimpleButton11.Click
        Dim bRes As Boolean


        Dim oContextService As ContextService = New ContextService()
        Dim fs As New fSelectContext
        Dim oResService As ResourcesService = New ResourcesService()
        Dim oOrgWithAddress As OrganizationWithAddress
        Dim oUserContexts As UserContext()

        Try
            oUserContexts = oContextService.GetAvailableContextsForUser(_CurrentUserGUID)
            If oUserContexts.Length > 1 Then
                fs.ComboBox1.DataSource = oUserContexts
                fs.ComboBox1.DisplayMember = "ContextName"
                fs.ShowDialog()
                Me.Refresh()
                If fs.DialogResult = System.Windows.Forms.DialogResult.OK Then
                    Dim oUserContext As UserContext = fs.ComboBox1.SelectedItem

                    ' Only the first address of the chosen context is tried; the user GUID and
                    ' name change only when resolveServerAddress succeeds.
                    If resolveServerAddress(oUserContext.ContextAddresses(0)) = True Then
                        _PlannerUserGUID = oUserContext.PlannerUserId
                        _sContextName = oUserContext.ContextName
                        bRes = True
                    End If
                End If
            Else
                If resolveServerAddress(oUserContexts(0).ContextAddresses(0)) = True Then
                    _PlannerUserGUID = oUserContexts(0).PlannerUserId
                    _sContextName = oUserContexts(0).ContextName
                    bRes = True
                End If
            End If
        Catch ex As Exception
            If log.IsDebugEnabled = True Then
                log.Debug("Exception executing ContextService.GetAvailableContextsForUser: " & ex.Message)
            End If
        End Try

        ' The label is set even when resolving failed, so it then shows the context name that was
        ' stored before.
        Label7.Text = _sContextName
        If bRes Then
            oResService.Url = _PlannerResourcesURL
            Try
                oOrgWithAddress = oResService.GetTopLevelOrg(_UserName, _PassWord, _ApplicationGuid, _PlannerUserGUID)
                ' The INI path is resolved before SaveLWSetting, which writes the organization ID
                ' into it.
                _LWIniFile = resolveLWIniPath()
                SaveLWSetting("SynchTopOrgGUID", oOrgWithAddress.Id.ToString)

                Cursor.Current = Cursors.WaitCursor
                ' Refresh paints the "working" label before the blocking readData call, which
                ' would otherwise keep it from appearing.
                LabelControl18.Visible = True
                LabelControl18.Refresh()
                readData(_UserName, _PassWord)
                LabelControl18.Visible = False
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                MsgBox("Error in resolveContext: " & ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Picks the HTML publishing template. It must be in the TemplatePath folder read from the INI
    ''' [Files] section. The folder check is case-insensitive and expects the stored path to end
    ''' with a backslash: picking D:\Tpl\a.htm with "D:\Tpl\" stored counts as a match. A file
    ''' outside that folder is copied into it, after a second prompt if a file of that name already
    ''' exists there.
    ''' </summary>
    Private Sub SimpleButton12_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles SimpleButton12.Click
        Dim odialog As OpenFileDialog
        Dim sPath As String
        Dim sExistingLWTemplatePath As String
        odialog = OpenFileDialog1
        With odialog
            .Filter = "HTM files (*.htm)|*.htm|HTML files (*.html)|*.html"
            .FileName = ""
            .Title = "Select publishing template"
        End With

        If odialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            sPath = odialog.FileName
            If File.Exists(sPath) = True Then

                sExistingLWTemplatePath = ReadINI("Files", "TemplatePath", _LWIniFile)
                If System.IO.Path.GetDirectoryName(sPath).ToUpper & "\" <> sExistingLWTemplatePath.ToUpper Then
                    If MsgBox("The template file must be in the common template-folder. Should we copy it?", vbOKCancel + vbCritical + vbQuestion) = MsgBoxResult.Ok Then
                        If System.IO.File.Exists(sExistingLWTemplatePath & System.IO.Path.GetFileName(sPath)) = True Then
                            If MsgBox("The file '" & sExistingLWTemplatePath & System.IO.Path.GetFileName(sPath) & "' exists. Replace it?", vbOKCancel + vbCritical + vbQuestion) = MsgBoxResult.Ok Then
                                System.IO.File.Delete(sExistingLWTemplatePath & System.IO.Path.GetFileName(sPath))
                                System.IO.File.Copy(sPath, sExistingLWTemplatePath & System.IO.Path.GetFileName(sPath))
                                Label9.Text = sExistingLWTemplatePath & System.IO.Path.GetFileName(sPath)
                                ' Only the file name is saved, so the template folder from the INI
                                ' decides where the template is later found.
                                SaveLWSetting("PublishingTemplatePath", System.IO.Path.GetFileName(sPath))
                                WebBrowser1.Navigate(sExistingLWTemplatePath & System.IO.Path.GetFileName(sPath))
                            End If
                        Else
                            System.IO.File.Copy(sPath, sExistingLWTemplatePath & System.IO.Path.GetFileName(sPath))
                            Label9.Text = sExistingLWTemplatePath & System.IO.Path.GetFileName(sPath)
                            SaveLWSetting("PublishingTemplatePath", System.IO.Path.GetFileName(sPath))
                            WebBrowser1.Navigate(sExistingLWTemplatePath & System.IO.Path.GetFileName(sPath))
                        End If

                    End If
                Else
                    SaveLWSetting("PublishingTemplatePath", System.IO.Path.GetFileName(sPath))
                    Label9.Text = sPath
                    WebBrowser1.Navigate(sPath)
                End If
            Else
                ' A chosen name that doesn't exist clears the saved template, the label and the
                ' preview.
                SaveLWSetting("PublishingTemplatePath", "")
                Label9.Text = ""
                WebBrowser1.Navigate("about:blank")
            End If
        End If

    End Sub

    Private Sub CheckEdit3_CheckedChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles CheckEdit3.CheckedChanged

        Dim bUseTemplate As Boolean
        Dim sKeyName As String = String.Empty

        ' Set while code changes the check box itself, so a programmatic change neither saves the
        ' option nor changes visibility.
        If Me.mbEatCheckEvent = True Then Exit Sub
        sKeyName = "UseTemplatePublishingDetails"

        Select Case CheckEdit3.CheckState
            Case CheckState.Checked
                bUseTemplate = True
            Case Else
                bUseTemplate = False
        End Select
        ' Publishing template for web is turned on or off
        Label8.Visible = bUseTemplate
        Label9.Visible = bUseTemplate
        SimpleButton12.Visible = bUseTemplate
        WebBrowser1.Visible = bUseTemplate
        SaveLWOption(bUseTemplate, sKeyName)
        ' If publishing template for web is turned off, make sure the template-file does not apear
        Select Case bUseTemplate
            Case True

                ' Do nothing at present

            Case Else
                ' Turning the option off blanks the preview and label but keeps the
                ' PublishingTemplatePath setting.
                WebBrowser1.Navigate("about:blank")
                Label9.Text = ""
        End Select

    End Sub

End Class
