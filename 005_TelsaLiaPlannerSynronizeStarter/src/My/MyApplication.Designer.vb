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
                    MsgBox(My.Resources.UIResources.MissingArguments, vbExclamation)
                    e.Cancel = True

                Else

                    Select Case UCase(e.CommandLine(0))
                        Case Global.TelsaLia.Planner.Synronize.Starter.fStarter.LABWORSHIP_PRODUCTID
                            If (e.CommandLine.Count < 5) Then
                                MsgBox(My.Resources.UIResources.TooFewArguments, vbExclamation)
                                e.Cancel = True
                            Else
                                Dim s = New TelsaLia.Planner.Syncronize.LWSession

                                With s
                                    .ConnectionString = e.CommandLine(1)
                                    .LWIniFile = e.CommandLine(4)

                                    .ProductGuid = New System.Guid("{" & e.CommandLine(0) & "}")

                                    .UserID = CInt(e.CommandLine(2))
                                    .UserName = e.CommandLine(3)
                                End With

                          
                                _SyncSession = s
                            End If

                        Case Global.TelsaLia.Planner.Synronize.Starter.fStarter.LABSAK_PRODUCTID
                            If (e.CommandLine.Count < 4) Then
                                MsgBox("Forventet flere argumenter i commandline.", vbExclamation)
                                e.Cancel = True
                            Else
                                Dim s = New TelsaLia.Planner.Syncronize.LWSession

                                With s
                                    .ConnectionString = e.CommandLine(1)
                                    .ProductGuid = New System.Guid(e.CommandLine(0))

                                    .UserID = CInt(e.CommandLine(2))
                                    .UserName = e.CommandLine(3)
                                End With
                              
                                _SyncSession = s

                            End If
                        Case Else
                            MsgBox(My.Resources.UIResources.UnknownProduct & " " & e.CommandLine(0), vbExclamation)
                            e.Cancel = True
                    End Select

                End If

            Catch ex As Exception
                MsgBox("MyApplication_Startup: " & ex.Message)
                e.Cancel = True
            End Try
        End Sub
    End Class
End Namespace
