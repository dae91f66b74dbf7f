Namespace My
    
    Partial Friend Class MyApplication
        
        Private _SyncSession As TelsaLia.Planner.Syncronize.LWSession

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = true
            Me.EnableVisualStyles = true
            Me.SaveMySettingsOnExit = true
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub
        
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.TelsaLia.Planner.Synronize.Starter.fStarter
        End Sub


        Public ReadOnly Property SyncSession() As TelsaLia.Planner.Syncronize.LWSession
            Get
                Return _SyncSession
            End Get
        End Property


        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            Try

                My.Resources.UIResources.Culture = System.Threading.Thread.CurrentThread.CurrentCulture

                If e.CommandLine.Count = 0 Then
                    MsgBox(My.Resources.UIResources.String1, vbExclamation)
                    e.Cancel = 1

                Else

                    Select Case UCase(e.CommandLine(0).ToString())
                        Case Global.TelsaLia.Planner.Synronize.Starter.fStarter.LABWORSHIP_PRODUCTID
                            If (e.CommandLine.Count < 5) Then
                                MsgBox(My.Resources.UIResources.String2, vbExclamation)
                                e.Cancel = 1
                            Else
                                Dim s = New TelsaLia.Planner.Syncronize.LWSession

                                With s
                                    .ConnectionString = e.CommandLine(1).ToString()
                                    .LWIniFile = e.CommandLine(4).ToString()

                                    Dim guid As New System.Guid("{" & e.CommandLine(0).ToString() & "}")
                                    .ProductGuid = guid

                                    .UserID = CInt(e.CommandLine(2))
                                    .UserName = e.CommandLine(3).ToString()
                                End With

                          
                                _SyncSession = s
                            End If

                        Case UCase(Global.TelsaLia.Planner.Synronize.Starter.fStarter.LABSAK_PRODUCTID)
                            If (e.CommandLine.Count < 4) Then
                                MsgBox("Forventet flere argumenter i commandline.", vbExclamation)
                                e.Cancel = 1
                            Else
                                Dim s = New TelsaLia.Planner.Syncronize.LWSession

                                With s
                                    .ConnectionString = e.CommandLine(1).ToString()
                                    Dim guid As New System.Guid(e.CommandLine(0).ToString())
                                    .ProductGuid = guid

                                    .UserID = CInt(e.CommandLine(2))
                                    .UserName = e.CommandLine(3).ToString()
                                End With
                              
                                _SyncSession = s

                            End If
                        Case Else
                            MsgBox(My.Resources.UIResources.String3 & " " & e.CommandLine(0).ToString(), vbExclamation)
                            e.Cancel = 1
                    End Select

                End If

            Catch ex As Exception
                MsgBox("MyApplication_Startup: " & ex.Message)
                e.Cancel = 1
            End Try
        End Sub
    End Class
End Namespace
