' Localizes the main settings form on load and saves the user's choices to two OLE DB databases.
' One holds tbOptions rows, and the other holds the label color and default event length tables.
' Every save first deletes the existing rows and then inserts new ones. _VersionIsSQL picks
' between plain DELETE and the Jet "DELETE *" form, and between _SQLConnectionString and Jet file
' paths read through ReadINI from _LWIniFile. Turning synchronization on runs
' CheckEdit1_CheckedChanged, then CheckIfEnableToSynch, then SaveSynchState. The checks read the
' _LWLocations, _LPLocations, _LWMinisters and _LPContacts collections and the location list
' boxes, which this code reads but never fills.
Imports log4net
Imports System.Data.OleDb
Imports System.IO
Imports TelsaLia.Planner.Syncronize.no.medarbeideren.Resources
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports System.Diagnostics

Partial Public Class XtraFormMain
    Inherits XtraForm

    ''' <summary>
    ''' Acts as a shared click handler for the color labels in FlowLayoutPanel1. It resets every
    ''' label's border, marks the clicked one, and copies its text, BackColor and Tag into
    ''' LabelControl14. SimpleButton3_Click later saves that BackColor and Tag, and it is enabled
    ''' only once a label has been picked. A control in the panel that is not a LabelControl makes
    ''' the loop's cast throw into the message box.
    ''' </summary>
    Private Sub LabelHandler(ByVal sender As Object, ByVal e As EventArgs)
        Try
            For Each oLabel As LabelControl In FlowLayoutPanel1.Controls
                oLabel.BorderStyle = BorderStyles.Default
            Next

            CType(sender, LabelControl).BorderStyle = BorderStyles.HotFlat
            LabelControl14.Text = CType(sender, LabelControl).Text
            LabelControl14.BackColor = CType(sender, LabelControl).BackColor
            LabelControl14.Tag = CType(sender, LabelControl).Tag
            SimpleButton3.Enabled = True
        Catch ex As Exception
            MsgBox("LabelHandler: " & ex.Message)
        End Try
    End Sub

    Private Sub XtraFormMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        
        Try


            If log.IsDebugEnabled Then log.Debug("Form.Load is starting...")
            Me.Text = My.Resources.UIResources.FormCaption
            CheckEdit1.Text = My.Resources.UIResources.EnableSynch
            XtraTabPage1.Text = My.Resources.UIResources.LogOnTab
            XtraTabPage2.Text = My.Resources.UIResources.UsersTab
            XtraTabPage3.Text = My.Resources.UIResources.LocationsTab
            XtraTabPage4.Text = My.Resources.UIResources.MinistersContactsTab
            XtraTabPage5.Text = My.Resources.UIResources.InPlannerTab
            XtraTabPage6.Text = My.Resources.UIResources.WebPublishingTab
            ' TabPages is zero-based, so index 5 is the sixth page; pages 5, 6 and 7 start
            ' disabled.
            XtraTabControl1.TabPages(5).PageEnabled = False
            XtraTabPage7.Text = My.Resources.UIResources.UsersTab
            XtraTabControl1.TabPages(6).PageEnabled = False
            XtraTabControl1.TabPages(7).PageEnabled = False


            LabelControl1.Text = My.Resources.UIResources.UserNameLabel
            LabelControl2.Text = My.Resources.UIResources.PasswordLabel
            LabelControl3.Text = My.Resources.UIResources.LogOnPrompt
            LabelControl4.Text = My.Resources.UIResources.LoggedOnUserLabel
            LabelControl5.Text = My.Resources.UIResources.UserNamePlaceholder

            LabelControl16.Text = My.Resources.UIResources.Minutes
            LabelControl7.Text = My.Resources.UIResources.WorshipLocationsLabel
            LabelControl8.Text = My.Resources.UIResources.PlannerLocationsLabel
            LabelControl9.Text = My.Resources.UIResources.ChooseLabelPrompt
            LabelControl10.Text = My.Resources.UIResources.MatchingLocationsLabel
            LabelControl11.Text = My.Resources.UIResources.PlannerContactsLabel
            LabelControl12.Text = My.Resources.UIResources.WorshipMinistersLabel
            LabelControl13.Text = My.Resources.UIResources.SelectedColorLabel
            LabelControl15.Text = My.Resources.UIResources.EventLengthLabel
            LabelControl16.Text = My.Resources.UIResources.EventLengthUnit

            CheckEdit2.Text = My.Resources.UIResources.PublishToWebCheck

            LabelControl17.Text = ""
            LabelControl18.Text = My.Resources.UIResources.PleaseWait


            SimpleButton1.Text = My.Resources.UIResources.LogOnButton

            SimpleButton2.Text = My.Resources.UIResources.CloseButton
            SimpleButton3.Text = My.Resources.UIResources.SaveLabelButton
            SimpleButton4.Text = My.Resources.UIResources.SaveLengthButton
            SimpleButton5.Text = My.Resources.UIResources.ShowMatchingLocationsButton
            SimpleButton6.Text = My.Resources.UIResources.ShowMatchingMinistersButton
            SimpleButton7.Text = My.Resources.UIResources.ShowAllLocationsButton
            SimpleButton8.Text = My.Resources.UIResources.ShowAllMinistersButton

            ' Masks the password box so the typed characters are not shown.
            TextEdit2.Properties.PasswordChar = "*"


            ' The version shown is read from the DLL in the startup folder. If that file is
            ' absent, GetVersionInfo throws into the message box, but all captions above are
            ' already set by then.
            Dim dirPath As String = System.Windows.Forms.Application.StartupPath
            Dim fileName As String = dirPath & "\TelsaLia.Planner.Syncronize.dll"
            Dim fi As FileVersionInfo = FileVersionInfo.GetVersionInfo(fileName)
            Label2.Text = fi.FileVersion


            If log.IsDebugEnabled Then log.Debug("Form.load is finished with success...")

        Catch ex As Exception
            MsgBox("XtraFormMain_Load: " & ex.Message)
        End Try
        
    End Sub

    ''' <summary>
    ''' Saves the chosen label color and label ID for the planner location whose caption equals the
    ''' item selected in ListBoxControl1. An empty connection string skips the save with no message.
    ''' </summary>
    Private Sub SimpleButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton3.Click
        Dim LabelColor As Integer
        Dim oLocation As ResourceItem
        Dim dbcnLP As OleDbConnection = Nothing
        Try
            Dim szPlannerConnection As String = getLPConnectionString()
            If Len(szPlannerConnection) > 0 Then

                ' With nothing selected, SelectedItem is Nothing, so this throws before any
                ' connection is opened.
                Dim szSelectedLWLocation As String = ListBoxControl1.SelectedItem.ToString
                '-- this is a ZalnoTia LOCATION ID that will set here

                dbcnLP = New OleDbConnection(szPlannerConnection)
                dbcnLP.Open()

                ' Only the first location whose caption matches is updated, because of Exit For.
                ' If no caption matches, nothing is written.
                For Each oLocation In _LPLocations
                    If oLocation.ResourceCaption = szSelectedLWLocation Then
                        Dim sql As String
                        If _VersionIsSQL Then
                            ' The location's previous color row is removed first, so each location
                            ' keeps at most one row from this method.
                            sql = "DELETE FROM tbTelsaLiaPlannerColors WHERE LPLocationGuid='" & oLocation.ResourceId.ToString & "'"
                        Else
                            sql = "DELETE * FROM tbTelsaLiaPlannerColors WHERE LPLocationGuid='" & oLocation.ResourceId.ToString & "'"
                        End If


                        Dim dbcmd As New OleDbCommand(sql, dbcnLP)
                        dbcmd.CommandText = sql
                        dbcmd.ExecuteNonQuery()

                        ' ToWin32 packs the color as red + green*256 + blue*65536, so pure red
                        ' (255,0,0) gives 255 and pure blue (0,0,255) gives 16711680.
                        LabelColor = System.Drawing.ColorTranslator.ToWin32(LabelControl14.BackColor)
                        sql = "INSERT INTO tbTelsaLiaPlannerColors (LPLocationGuid,LPLabelColor, LPLabelID) VALUES ('" & oLocation.ResourceId.ToString & "'," & LabelColor & ",?)"
                        dbcmd = New OleDbCommand(sql, dbcnLP)
                        dbcmd.CommandText = sql
                        ' OLE DB binds "?" placeholders by position, so this single parameter
                        ' fills the LPLabelID value whatever name it is given.
                        dbcmd.Parameters.AddWithValue("@LPLabelID", LabelControl14.Tag.ToString)
                        dbcmd.ExecuteNonQuery()
                        Exit For
                    End If
                Next
                dbcnLP.Close()

            End If
        Catch ex As Exception
            MsgBox("SimpleButton3_Click: " & ex.Message)
        Finally
            ' Closing a connection that is already closed is allowed, so this covers the early
            ' Close above and any failure path.
            If dbcnLP IsNot Nothing Then dbcnLP.Close()
        End Try

    End Sub

    Private Sub CheckEdit1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEdit1.CheckedChanged
        Try

            ' A disabled checkbox is ignored, so changing its state in code while disabled does
            ' not touch the database.
            If CheckEdit1.Enabled = False Then Exit Sub
            Dim bSynch As Boolean
            Select Case CheckEdit1.CheckState
                Case CheckState.Checked
                    If CheckIfEnableToSynch() Then
                        bSynch = True

                    Else
                        ' Unchecking here raises CheckedChanged again, and that nested call takes
                        ' the Unchecked branch and saves False as well. Any state other than
                        ' Checked or Unchecked leaves bSynch False.
                        CheckEdit1.CheckState = CheckState.Unchecked
                        bSynch = False
                    End If
                Case CheckState.Unchecked
                    bSynch = False
            End Select

            SaveSynchState(bSynch)
        Catch ex As Exception
            MsgBox("CheckEdit1_CheckedChanged: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the synchronization flag as a tbOptions row named SynchWithTelsaLiaPlanner. If the
    ''' Jet system file is missing, strConn stays empty and Open throws into the message box.
    ''' </summary>
    Private Function SaveSynchState(ByVal SynchState As Boolean) As Boolean
        Dim dbcn As OleDbConnection = Nothing
        Try

            Dim dbcmd As OleDbCommand
            Dim strConn As String = String.Empty

            If _VersionIsSQL Then
                strConn = _SQLConnectionString
            Else
                Dim sSystemFile As String = ReadINI("Files", "SystemFile", _LWIniFile)
                If Len(sSystemFile) > 0 Then
                    If File.Exists(sSystemFile) Then
                        ' The quotes keep a file name with spaces or semicolons as
                        ' one Data Source value. If the file is missing, strConn stays empty and
                        ' Open below throws into the message box.
                        strConn = "Data Source=" & ControlChars.Quote & sSystemFile & ControlChars.Quote & ";Provider=Microsoft.Jet.OLEDB.4.0"
                    End If
                End If
            End If

            Dim sql As String

            If _VersionIsSQL Then
                sql = "DELETE FROM tbOptions WHERE pName='SynchWithTelsaLiaPlanner'"
            Else
                sql = "DELETE * FROM tbOptions WHERE pName='SynchWithTelsaLiaPlanner'"
            End If


            dbcn = New OleDbConnection(strConn)
            dbcn.Open()
            dbcmd = New OleDbCommand(sql, dbcn)
            dbcmd.CommandText = sql
            dbcmd.ExecuteNonQuery()

            ' Only the enabled state gets a row with value '1'; disabled is recorded as the row's
            ' absence.
            If SynchState Then
                sql = "INSERT INTO tbOptions (pName,pValue) VALUES ('SynchWithTelsaLiaPlanner','1')"
                dbcmd = New OleDbCommand(sql, dbcn)
                dbcmd.CommandText = sql
                dbcmd.ExecuteNonQuery()
            End If

            If Not _VersionIsSQL Then
                dbcn.Close()
            End If

        Catch ex As Exception
            MsgBox("SaveSynchState: " & ex.Message)
        Finally
            If dbcn IsNot Nothing Then dbcn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Replaces the tbOptions row for szOptionName with sSetting, using positional parameters for
    ''' both values. An empty sSetting only deletes, which clears the option. A Nothing sSetting
    ''' throws at Length after the delete has already run.
    ''' </summary>
    Private Sub SaveLWSetting(ByVal szOptionName As String, ByVal sSetting As String)
        Dim dbcn As OleDbConnection = Nothing
        Try

            Dim dbcmd As OleDbCommand
            Dim strConn As String = String.Empty
            If _VersionIsSQL Then
                strConn = _SQLConnectionString
            Else
                Dim sSystemFile As String = ReadINI("Files", "SystemFile", _LWIniFile)
                If Len(sSystemFile) > 0 Then
                    If File.Exists(sSystemFile) Then
                        strConn = "Data Source=" & ControlChars.Quote & sSystemFile & ControlChars.Quote & ";Provider=Microsoft.Jet.OLEDB.4.0"
                    End If
                End If
            End If

            Dim sql As String

            If _VersionIsSQL Then
                sql = "DELETE FROM tbOptions WHERE pName=?"
            Else
                sql = "DELETE * FROM tbOptions WHERE pName=?"
            End If


            dbcn = New OleDbConnection(strConn)
            dbcn.Open()
            dbcmd = New OleDbCommand(sql, dbcn)
            dbcmd.CommandText = sql
            ' A Nothing option name is sent as an empty string, so the delete then targets rows
            ' whose pName is empty.
            dbcmd.Parameters.AddWithValue("@pName", If(szOptionName, String.Empty))
            dbcmd.ExecuteNonQuery()

            If sSetting.Length > 0 Then
                sql = "INSERT INTO tbOptions (pName,pValue) VALUES (?,?)"
                dbcmd = New OleDbCommand(sql, dbcn)
                dbcmd.CommandText = sql
                dbcmd.Parameters.AddWithValue("@pName", If(szOptionName, String.Empty))
                dbcmd.Parameters.AddWithValue("@pValue", sSetting)
                dbcmd.ExecuteNonQuery()
            End If

            If Not _VersionIsSQL Then
                dbcn.Close()
            End If
        Catch ex As Exception
            MsgBox("SaveLWSetting: " & ex.Message)
        Finally
            If dbcn IsNot Nothing Then dbcn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Like SaveLWSetting, but it stores a fixed '1' for True and only deletes for False. It
    ''' returns OptionValue on success; on an exception the message box shows and the function
    ''' returns the default False.
    ''' </summary>
    Private Function SaveLWOption(ByVal OptionValue As Boolean, ByVal szOptionName As String) As Boolean
        Dim dbcn As OleDbConnection = Nothing
        Try
            Dim dbcmd As OleDbCommand
            Dim strConn As String = String.Empty
            If _VersionIsSQL Then
                strConn = _SQLConnectionString
            Else
                Dim sSystemFile As String = ReadINI("Files", "SystemFile", _LWIniFile)
                If Len(sSystemFile) > 0 Then
                    If File.Exists(sSystemFile) Then
                        strConn = "Data Source=" & ControlChars.Quote & sSystemFile & ControlChars.Quote & ";Provider=Microsoft.Jet.OLEDB.4.0"
                    End If
                End If
            End If

            Dim sql As String
            If _VersionIsSQL Then
                sql = "DELETE FROM tbOptions WHERE pName=?"
            Else
                sql = "DELETE * FROM tbOptions WHERE pName=?"
            End If


            dbcn = New OleDbConnection(strConn)
            dbcn.Open()
            dbcmd = New OleDbCommand(sql, dbcn)
            dbcmd.CommandText = sql
            dbcmd.Parameters.AddWithValue("@pName", If(szOptionName, String.Empty))
            dbcmd.ExecuteNonQuery()

            If OptionValue Then
                sql = "INSERT INTO tbOptions (pName,pValue) VALUES (?,'1')"
                dbcmd = New OleDbCommand(sql, dbcn)
                dbcmd.CommandText = sql
                dbcmd.Parameters.AddWithValue("@pName", If(szOptionName, String.Empty))
                dbcmd.ExecuteNonQuery()
            End If

            If Not _VersionIsSQL Then
                dbcn.Close()
            End If
            SaveLWOption = OptionValue
        Catch ex As Exception
            MsgBox("SaveLWOption: " & ex.Message)
        Finally
            If dbcn IsNot Nothing Then dbcn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when every required check passes. Each early Exit Function returns the
    ''' default False after an information message. Missing ministers, missing contacts or no
    ''' matched ministers only inform and do not block.
    ''' </summary>
    Private Function CheckIfEnableToSynch() As Boolean
        Try


            If _LWLocations.Count = 0 Then
                MsgBox(My.Resources.UIResources.NoWorshipLocations, vbInformation)
                Exit Function
            End If
            'LW has something to sync

            Dim bValid As Boolean = True
            Dim bTelsaLiaHasLocations As Boolean
            ' _LPLocations is checked with Length, while _LWLocations uses Count above.
            If _LPLocations.Length = 0 Then
                MsgBox(My.Resources.UIResources.NoPlannerLocations, vbInformation)
                Exit Function
            End If
            'LP has location rows

            bTelsaLiaHasLocations = True

            ' The number of matched locations is taken from ListBoxControl1; an empty list blocks
            ' synchronization.
            Dim iLabelCounter As Integer = ListBoxControl1.Items.Count 'Load and count
            If iLabelCounter = 0 Then
                MsgBox(My.Resources.UIResources.NoMatchingLocations, vbInformation)
                Exit Function
            End If
            'There are locations defined to sync

            Dim bMinisters As Boolean
            If _LWMinisters.Count = 0 Then
                '-- May be optional
                MsgBox(My.Resources.UIResources.NoWorshipMinisters, vbInformation)
                bMinisters = True
            Else
                bMinisters = True
            End If

            Dim bContacts As Boolean
            If _LPContacts.Length = 0 Then
                '-- May be optional
                MsgBox(My.Resources.UIResources.NoPlannerContacts, vbInformation)
                bContacts = True
            Else
                bContacts = True
            End If

            ' Besides counting, this refills ListBoxControl4 and ListBoxControl5 with the matched
            ' contacts.
            Dim iLinkedAccountCount As Integer = MatchingMinisters()

            If iLinkedAccountCount = 0 Then
                MsgBox(My.Resources.UIResources.NoMatchingMinisters, vbInformation)
            End If

            Dim bLabelColors As Boolean = True
            ' Each matched location must have a saved color. LabelColor returning 0 counts as
            ' missing, stops the loop at that first location, and switches to the fifth tab (index
            ' 4).
            For Each oItem As Object In ListBoxControl1.Items
                Dim szLabel As String = oItem.ToString
                Dim iLabelColor As Integer = LabelColor(szLabel)
                If iLabelColor = 0 Then
                    MsgBox(My.Resources.UIResources.NoColorLabelFor & szLabel, vbInformation)
                    bLabelColors = False
                    XtraTabControl1.SelectedTabPage = XtraTabControl1.TabPages(4)
                    Exit For
                End If
            Next

            ' bValid is never changed from True, and iLabelCounter > 0 is already guaranteed
            ' above, so the result depends on bLabelColors, bMinisters and bContacts.
            CheckIfEnableToSynch = bValid And bMinisters And bContacts And bLabelColors And iLabelCounter > 0
        Catch ex As Exception
            MsgBox("CheckIfEnableToSynch: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Counts every minister/contact pair whose names match and lists each matched contact in both
    ''' ListBoxControl4 and ListBoxControl5.
    ''' </summary>
    Private Function MatchingMinisters() As Integer
        Try

            ListBoxControl4.Items.Clear()
            ListBoxControl5.Items.Clear()

            Dim iLinkedCounter As Integer
            For Each oLWMinister As LWMinister In _LWMinisters
                For Each oLPContact As ResourceItem In _LPContacts
                    ' The minister's name is built as "LastName, FirstName" and compared with the
                    ' trimmed contact caption. For example, LastName "A" and FirstName "B" gives
                    ' "A, B", which matches a caption " A, B ". The minister's own names are not
                    ' trimmed. A contact that matches two ministers is added and counted twice.
                    If oLWMinister.LastName & ", " & oLWMinister.FirstName = Trim(oLPContact.ResourceCaption) Then
                        '-- Linked accounts found
                        ListBoxControl4.Items.Add(Trim(oLPContact.ResourceCaption))
                        ListBoxControl5.Items.Add(Trim(oLPContact.ResourceCaption))
                        iLinkedCounter += 1
                    End If
                Next
            Next

            MatchingMinisters = iLinkedCounter
        Catch ex As Exception
            MsgBox("MatchingMinisters: " & ex.Message)
        End Try
    End Function

    Private Sub SimpleButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton6.Click
        Try

            ' The match count is discarded here; only the refreshed list boxes matter.
            MatchingMinisters()

        Catch ex As Exception
            MsgBox("SimpleButton6_Click: " & ex.Message)
        End Try
    End Sub



    Private Sub SimpleButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton5.Click
        Try


            ' Shows the matched locations from ListBoxControl1 in both side-by-side lists,
            ' replacing any earlier contents.
            ListBoxControl2.Items.Clear()
            ListBoxControl3.Items.Clear()

            Dim oObj
            For Each oObj In ListBoxControl1.Items
                ListBoxControl2.Items.Add(oObj)
                ListBoxControl3.Items.Add(oObj)
            Next

        Catch ex As Exception
            MsgBox("SimpleButton5_Click: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the default event length from the single expected row. It returns 70 when there is no
    ''' planner connection string or the table is empty, and the default 0 when an exception occurs.
    ''' </summary>
    Private Function readDefaultTimeLength() As Integer
        Dim oDataSet As New DataSet
        Dim iTimeLength As Integer
        Try
            iTimeLength = 70
            Dim szPlannerConnection As String = getLPConnectionString()
            If Len(szPlannerConnection) > 0 Then

                Dim dbcnLP As New OleDbConnection(szPlannerConnection)
                dbcnLP.Open()

                Dim dbcmds As OleDbCommand
                Dim sql As String
                Dim oDataRow As DataRow

                sql = "SELECT DefaultLength FROM tbTelsaLiaPlannerDefaultTimeLength"
                dbcmds = New OleDbCommand(sql, dbcnLP)
                Dim dsAdapter As New OleDbDataAdapter(dbcmds)
                dsAdapter.Fill(oDataSet)
                If oDataSet.Tables(0).Rows.Count > 0 Then
                    oDataRow = oDataSet.Tables(0).Rows(0)
                    ' The column value is converted to Integer implicitly, so a DBNull value
                    ' throws into the message box.
                    iTimeLength = oDataRow.Item("DefaultLength")
                Else
                    iTimeLength = 70
                End If
                dbcnLP.Close()

            End If

            readDefaultTimeLength = iTimeLength

        Catch ex As Exception
            MsgBox("readDefaultTimeLength: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Replaces the stored default event length with the value chosen in ComboBox1, so the table is
    ''' left with this one row.
    ''' </summary>
    Private Sub SimpleButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton4.Click
        Try

            Dim iTimeLength As Integer
            Dim szPlannerConnection As String = getLPConnectionString()
            If Len(szPlannerConnection) > 0 Then

                ' The selected text is converted to Integer implicitly. A non-numeric item, or none,
                ' throws into the message box before anything is deleted.
                iTimeLength = ComboBox1.SelectedItem.ToString

                Dim dbcnLP As New OleDbConnection(szPlannerConnection)
                dbcnLP.Open()

                Dim dbcmds As OleDbCommand
                Dim sql As String

                If _VersionIsSQL Then
                    sql = "DELETE FROM tbTelsaLiaPlannerDefaultTimeLength"
                Else
                    sql = "DELETE * FROM tbTelsaLiaPlannerDefaultTimeLength"
                End If

                dbcmds = New OleDbCommand(sql, dbcnLP)
                dbcmds.CommandText = sql
                dbcmds.ExecuteNonQuery()

                ' The length goes directly into the SQL text; it is already an Integer after the
                ' conversion above.
                sql = "INSERT INTO tbTelsaLiaPlannerDefaultTimeLength (DefaultLength) VALUES(" & iTimeLength & ")"
                dbcmds = New OleDbCommand(sql, dbcnLP)
                dbcmds.CommandText = sql
                dbcmds.ExecuteNonQuery()
                dbcnLP.Close()

            End If

        Catch ex As Exception
            MsgBox("SimpleButton4_Click: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Removes every user-link row for LWUserID from the planner database. It has no Try, so an
    ''' empty connection string or a database error propagates to the caller. It returns True only
    ''' after the delete has run.
    ''' </summary>
    Private Function DeleteUserLink(ByVal LWUserID As Integer) As Boolean

        Dim szPlannerConnection As String = getLPConnectionString()

        Dim sql As String
        Dim dbcmd As OleDbCommand

        Dim dbcnLP As New OleDbConnection(szPlannerConnection)
        dbcnLP.Open()
        If _VersionIsSQL Then
            sql = "DELETE FROM tbTelsaLiaPlannerUsers WHERE LWUserID=" & LWUserID
        Else
            sql = "DELETE * FROM tbTelsaLiaPlannerUsers WHERE LWUserID=" & LWUserID
        End If


        dbcmd = New OleDbCommand(sql, dbcnLP)
        dbcmd.CommandText = sql
        dbcmd.ExecuteNonQuery()
        dbcnLP.Close()
        DeleteUserLink = True

    End Function

    ''' <summary>
    ''' Returns the planner database connection string, or an empty string when the needed files are
    ''' missing, which callers treat as "skip". bIsSQL is always True, so in SQL mode the planner
    ''' and options databases share _SQLConnectionString.
    ''' </summary>
    Private Function getLPConnectionString() As String
        Dim bIsSQL As Boolean = True
        Dim szPlannerConnection As String = String.Empty
        Dim szConnectionString As String = String.Empty
        Try

            If _VersionIsSQL Then
                '-- SQL version
                If bIsSQL Then
                    '-- Must be access the CONNECTION string entary in the LW DB
                    szPlannerConnection = _SQLConnectionString
                End If

            Else
                '-- .MDB version

                Dim sPlanFile As String = ReadINI("Files", "PlanFile", _LWIniFile)
                ' If the INI has no PlanFile entry, File.Exists returns False for the empty path
                ' and the result stays empty.
                If File.Exists(sPlanFile) Then
                    '-- Read filepath for the location of the planner file
                    Dim wrkPath As String = Path.GetDirectoryName(sPlanFile)
                    ' The planner database is looked for in the plan file's folder. For example,
                    ' C:\Data\plan.mdb leads to C:\Data\LP SYNCH.MDB.
                    Dim wrkAccessDb As String = wrkPath & "\LP SYNCH.MDB"
                    If File.Exists(wrkAccessDb) Then
                        szPlannerConnection = "Data Source=" & ControlChars.Quote & wrkAccessDb & ControlChars.Quote & ";Provider=Microsoft.Jet.OLEDB.4.0"
                    End If
                End If

            End If

            ' On an exception the function returns Nothing. Callers test it with Len, which gives
            ' 0 for Nothing, so they also skip.
            getLPConnectionString = szPlannerConnection

        Catch ex As Exception
            MsgBox("getLPConnectionString: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Fills the left list with every location from _LWLocations and the right list with every
    ''' planner location caption, unmatched ones included.
    ''' </summary>
    Private Sub SimpleButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton7.Click
        Try


            ListBoxControl2.Items.Clear()
            ListBoxControl3.Items.Clear()

            For Each oLWLocation As String In _LWLocations
                ListBoxControl2.Items.Add(oLWLocation)
            Next

            For Each oLPLocation As ResourceItem In _LPLocations
                ListBoxControl3.Items.Add(oLPLocation.ResourceCaption)
            Next
        Catch ex As Exception
            MsgBox("SimpleButton7_Click: " & ex.Message)
        End Try
    End Sub


End Class
